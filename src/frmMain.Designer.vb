<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cmbTemplate = New System.Windows.Forms.ComboBox()
        Me.btnMake = New System.Windows.Forms.Button()
        Me.txbText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbMain = New System.Windows.Forms.ListBox()
        Me.cmsStock = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmiDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmiTwitter = New System.Windows.Forms.ToolStripMenuItem()
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.miFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEditWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEditTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.miExportStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.miOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.miExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.miOperate = New System.Windows.Forms.ToolStripMenuItem()
        Me.miRepeat = New System.Windows.Forms.ToolStripMenuItem()
        Me.miOptimumStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.miAutoTwitter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.miDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.miHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.miVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnMoveStock = New System.Windows.Forms.Button()
        Me.sfdMain = New System.Windows.Forms.SaveFileDialog()
        Me.lblStockCount = New System.Windows.Forms.Label()
        Me.timMain = New System.Windows.Forms.Timer(Me.components)
        Me.ssMain = New System.Windows.Forms.StatusStrip()
        Me.sslMain = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cbAutoStock = New System.Windows.Forms.CheckBox()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.miWebLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsStock.SuspendLayout()
        Me.msMain.SuspendLayout()
        Me.ssMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbTemplate
        '
        Me.cmbTemplate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplate.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTemplate.FormattingEnabled = True
        Me.cmbTemplate.Location = New System.Drawing.Point(12, 51)
        Me.cmbTemplate.Name = "cmbTemplate"
        Me.cmbTemplate.Size = New System.Drawing.Size(348, 24)
        Me.cmbTemplate.TabIndex = 0
        '
        'btnMake
        '
        Me.btnMake.Location = New System.Drawing.Point(12, 81)
        Me.btnMake.Name = "btnMake"
        Me.btnMake.Size = New System.Drawing.Size(100, 23)
        Me.btnMake.TabIndex = 1
        Me.btnMake.Text = "文章作成"
        Me.btnMake.UseVisualStyleBackColor = True
        '
        'txbText
        '
        Me.txbText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txbText.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txbText.Location = New System.Drawing.Point(12, 110)
        Me.txbText.Multiline = True
        Me.txbText.Name = "txbText"
        Me.txbText.Size = New System.Drawing.Size(348, 51)
        Me.txbText.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "テンプレート選択"
        '
        'lbMain
        '
        Me.lbMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbMain.ContextMenuStrip = Me.cmsStock
        Me.lbMain.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbMain.FormattingEnabled = True
        Me.lbMain.ItemHeight = 16
        Me.lbMain.Location = New System.Drawing.Point(14, 192)
        Me.lbMain.Name = "lbMain"
        Me.lbMain.Size = New System.Drawing.Size(346, 132)
        Me.lbMain.TabIndex = 4
        '
        'cmsStock
        '
        Me.cmsStock.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiCopy, Me.cmiMoveUp, Me.cmiMoveDown, Me.ToolStripMenuItem3, Me.cmiDelete, Me.ToolStripMenuItem4, Me.cmiTwitter})
        Me.cmsStock.Name = "cmsStock"
        Me.cmsStock.Size = New System.Drawing.Size(209, 126)
        '
        'cmiCopy
        '
        Me.cmiCopy.Name = "cmiCopy"
        Me.cmiCopy.Size = New System.Drawing.Size(208, 22)
        Me.cmiCopy.Text = "クリップボードへコピー"
        '
        'cmiMoveUp
        '
        Me.cmiMoveUp.Name = "cmiMoveUp"
        Me.cmiMoveUp.Size = New System.Drawing.Size(208, 22)
        Me.cmiMoveUp.Text = "上へ移動"
        '
        'cmiMoveDown
        '
        Me.cmiMoveDown.Name = "cmiMoveDown"
        Me.cmiMoveDown.Size = New System.Drawing.Size(208, 22)
        Me.cmiMoveDown.Text = "下へ移動"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(205, 6)
        '
        'cmiDelete
        '
        Me.cmiDelete.Name = "cmiDelete"
        Me.cmiDelete.Size = New System.Drawing.Size(208, 22)
        Me.cmiDelete.Text = "削除"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(205, 6)
        '
        'cmiTwitter
        '
        Me.cmiTwitter.Name = "cmiTwitter"
        Me.cmiTwitter.Size = New System.Drawing.Size(208, 22)
        Me.cmiTwitter.Text = "この文章をつぶやく"
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFile, Me.miOperate, Me.miHelp})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(372, 26)
        Me.msMain.TabIndex = 5
        Me.msMain.Text = "MenuStrip1"
        '
        'miFile
        '
        Me.miFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miEditWord, Me.miEditTemplate, Me.miExportStock, Me.miOption, Me.ToolStripMenuItem2, Me.miExit})
        Me.miFile.Name = "miFile"
        Me.miFile.Size = New System.Drawing.Size(85, 22)
        Me.miFile.Text = "ファイル(&F)"
        '
        'miEditWord
        '
        Me.miEditWord.Name = "miEditWord"
        Me.miEditWord.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.miEditWord.Size = New System.Drawing.Size(254, 22)
        Me.miEditWord.Text = "単語の登録"
        '
        'miEditTemplate
        '
        Me.miEditTemplate.Name = "miEditTemplate"
        Me.miEditTemplate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.miEditTemplate.Size = New System.Drawing.Size(254, 22)
        Me.miEditTemplate.Text = "テンプレートの登録"
        '
        'miExportStock
        '
        Me.miExportStock.Name = "miExportStock"
        Me.miExportStock.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.miExportStock.Size = New System.Drawing.Size(254, 22)
        Me.miExportStock.Text = "ストックをエクスポート"
        '
        'miOption
        '
        Me.miOption.Name = "miOption"
        Me.miOption.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.miOption.Size = New System.Drawing.Size(254, 22)
        Me.miOption.Text = "オプション"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(251, 6)
        '
        'miExit
        '
        Me.miExit.Name = "miExit"
        Me.miExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.miExit.Size = New System.Drawing.Size(254, 22)
        Me.miExit.Text = "終了"
        '
        'miOperate
        '
        Me.miOperate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miRepeat, Me.miOptimumStock, Me.miAutoTwitter, Me.ToolStripMenuItem1, Me.miDeleteAll})
        Me.miOperate.Name = "miOperate"
        Me.miOperate.Size = New System.Drawing.Size(63, 22)
        Me.miOperate.Text = "操作(&O)"
        '
        'miRepeat
        '
        Me.miRepeat.Name = "miRepeat"
        Me.miRepeat.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.miRepeat.Size = New System.Drawing.Size(257, 22)
        Me.miRepeat.Text = "連続文章作成"
        '
        'miOptimumStock
        '
        Me.miOptimumStock.Name = "miOptimumStock"
        Me.miOptimumStock.Size = New System.Drawing.Size(257, 22)
        Me.miOptimumStock.Text = "重複したストックを削除"
        '
        'miAutoTwitter
        '
        Me.miAutoTwitter.Name = "miAutoTwitter"
        Me.miAutoTwitter.Size = New System.Drawing.Size(257, 22)
        Me.miAutoTwitter.Text = "順次つぶやき"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(254, 6)
        '
        'miDeleteAll
        '
        Me.miDeleteAll.Name = "miDeleteAll"
        Me.miDeleteAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.miDeleteAll.Size = New System.Drawing.Size(257, 22)
        Me.miDeleteAll.Text = "ストックを全削除"
        '
        'miHelp
        '
        Me.miHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miVersion, Me.ToolStripMenuItem5, Me.miWebLink})
        Me.miHelp.Name = "miHelp"
        Me.miHelp.Size = New System.Drawing.Size(75, 22)
        Me.miHelp.Text = "ヘルプ(&H)"
        '
        'miVersion
        '
        Me.miVersion.Name = "miVersion"
        Me.miVersion.Size = New System.Drawing.Size(173, 22)
        Me.miVersion.Text = "バージョン情報"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 177)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "ストック"
        '
        'btnMoveStock
        '
        Me.btnMoveStock.Location = New System.Drawing.Point(129, 81)
        Me.btnMoveStock.Name = "btnMoveStock"
        Me.btnMoveStock.Size = New System.Drawing.Size(108, 22)
        Me.btnMoveStock.TabIndex = 8
        Me.btnMoveStock.Text = "ストックへ追加"
        Me.btnMoveStock.UseVisualStyleBackColor = True
        '
        'sfdMain
        '
        Me.sfdMain.DefaultExt = "txt"
        '
        'lblStockCount
        '
        Me.lblStockCount.AutoSize = True
        Me.lblStockCount.Location = New System.Drawing.Point(55, 177)
        Me.lblStockCount.Name = "lblStockCount"
        Me.lblStockCount.Size = New System.Drawing.Size(19, 12)
        Me.lblStockCount.TabIndex = 9
        Me.lblStockCount.Text = "(0)"
        '
        'timMain
        '
        Me.timMain.Interval = 10000
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sslMain})
        Me.ssMain.Location = New System.Drawing.Point(0, 336)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(372, 23)
        Me.ssMain.TabIndex = 11
        Me.ssMain.Text = "StatusStrip1"
        '
        'sslMain
        '
        Me.sslMain.Name = "sslMain"
        Me.sslMain.Size = New System.Drawing.Size(50, 18)
        Me.sslMain.Text = "sslMain"
        '
        'cbAutoStock
        '
        Me.cbAutoStock.AutoSize = True
        Me.cbAutoStock.Checked = My.MySettings.Default.autostock
        Me.cbAutoStock.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "autostock", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cbAutoStock.Location = New System.Drawing.Point(260, 85)
        Me.cbAutoStock.Name = "cbAutoStock"
        Me.cbAutoStock.Size = New System.Drawing.Size(83, 16)
        Me.cbAutoStock.TabIndex = 7
        Me.cbAutoStock.Text = "オートストック"
        Me.cbAutoStock.UseVisualStyleBackColor = True
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(170, 6)
        '
        'miWebLink
        '
        Me.miWebLink.Name = "miWebLink"
        Me.miWebLink.Size = New System.Drawing.Size(173, 22)
        Me.miWebLink.Text = "Webサイトを開く"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 359)
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.lblStockCount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnMoveStock)
        Me.Controls.Add(Me.lbMain)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbAutoStock)
        Me.Controls.Add(Me.cmbTemplate)
        Me.Controls.Add(Me.btnMake)
        Me.Controls.Add(Me.msMain)
        Me.Controls.Add(Me.txbText)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Main"
        Me.cmsStock.ResumeLayout(False)
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents btnMake As System.Windows.Forms.Button
    Friend WithEvents txbText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbMain As System.Windows.Forms.ListBox
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents miFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEditWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEditTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents miOperate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbAutoStock As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnMoveStock As System.Windows.Forms.Button
    Friend WithEvents cmsStock As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miExportStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miRepeat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sfdMain As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiTwitter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStockCount As System.Windows.Forms.Label
    Friend WithEvents miOptimumStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miAutoTwitter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timMain As System.Windows.Forms.Timer
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents sslMain As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miWebLink As System.Windows.Forms.ToolStripMenuItem

End Class
