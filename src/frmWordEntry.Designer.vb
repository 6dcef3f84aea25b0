<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWordEntry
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWordEntry))
Me.btnOk = New System.Windows.Forms.Button
Me.cbCategory = New System.Windows.Forms.ComboBox
Me.Label1 = New System.Windows.Forms.Label
Me.txbWord = New System.Windows.Forms.TextBox
Me.Label2 = New System.Windows.Forms.Label
Me.btnNew = New System.Windows.Forms.Button
Me.btnEntry = New System.Windows.Forms.Button
Me.btnDelete = New System.Windows.Forms.Button
Me.lvWords = New System.Windows.Forms.ListView
Me.chCategory = New System.Windows.Forms.ColumnHeader
Me.chWord = New System.Windows.Forms.ColumnHeader
Me.btnCancel = New System.Windows.Forms.Button
Me.lblWordCount = New System.Windows.Forms.Label
Me.lblCategoryCount = New System.Windows.Forms.Label
Me.Label3 = New System.Windows.Forms.Label
Me.cbSubCategory1 = New System.Windows.Forms.ComboBox
Me.cbSubCategory3 = New System.Windows.Forms.ComboBox
Me.cbSubCategory2 = New System.Windows.Forms.ComboBox
Me.cbSubCategory4 = New System.Windows.Forms.ComboBox
Me.chSubCate1 = New System.Windows.Forms.ColumnHeader
Me.chSubCate2 = New System.Windows.Forms.ColumnHeader
Me.chSubCate3 = New System.Windows.Forms.ColumnHeader
Me.chSubCate4 = New System.Windows.Forms.ColumnHeader
Me.SuspendLayout()
'
'btnOk
'
Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
Me.btnOk.Location = New System.Drawing.Point(161, 381)
Me.btnOk.Name = "btnOk"
Me.btnOk.Size = New System.Drawing.Size(106, 29)
Me.btnOk.TabIndex = 9
Me.btnOk.Text = "OK"
Me.btnOk.UseVisualStyleBackColor = True
'
'cbCategory
'
Me.cbCategory.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.cbCategory.FormattingEnabled = True
Me.cbCategory.ImeMode = System.Windows.Forms.ImeMode.[On]
Me.cbCategory.Location = New System.Drawing.Point(12, 36)
Me.cbCategory.Name = "cbCategory"
Me.cbCategory.Size = New System.Drawing.Size(156, 24)
Me.cbCategory.TabIndex = 11
'
'Label1
'
Me.Label1.AutoSize = True
Me.Label1.Location = New System.Drawing.Point(10, 21)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(49, 12)
Me.Label1.TabIndex = 12
Me.Label1.Text = "カテゴリー"
'
'txbWord
'
Me.txbWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.txbWord.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.txbWord.ImeMode = System.Windows.Forms.ImeMode.[On]
Me.txbWord.Location = New System.Drawing.Point(179, 36)
Me.txbWord.Name = "txbWord"
Me.txbWord.Size = New System.Drawing.Size(199, 23)
Me.txbWord.TabIndex = 13
'
'Label2
'
Me.Label2.AutoSize = True
Me.Label2.Location = New System.Drawing.Point(177, 21)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(29, 12)
Me.Label2.TabIndex = 14
Me.Label2.Text = "単語"
'
'btnNew
'
Me.btnNew.Location = New System.Drawing.Point(12, 149)
Me.btnNew.Name = "btnNew"
Me.btnNew.Size = New System.Drawing.Size(96, 24)
Me.btnNew.TabIndex = 15
Me.btnNew.Text = "新規作成"
Me.btnNew.UseVisualStyleBackColor = True
'
'btnEntry
'
Me.btnEntry.Location = New System.Drawing.Point(114, 149)
Me.btnEntry.Name = "btnEntry"
Me.btnEntry.Size = New System.Drawing.Size(96, 24)
Me.btnEntry.TabIndex = 16
Me.btnEntry.Text = "登録"
Me.btnEntry.UseVisualStyleBackColor = True
'
'btnDelete
'
Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.btnDelete.Location = New System.Drawing.Point(283, 149)
Me.btnDelete.Name = "btnDelete"
Me.btnDelete.Size = New System.Drawing.Size(96, 24)
Me.btnDelete.TabIndex = 17
Me.btnDelete.Text = "削除"
Me.btnDelete.UseVisualStyleBackColor = True
'
'lvWords
'
Me.lvWords.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.lvWords.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chCategory, Me.chWord, Me.chSubCate1, Me.chSubCate2, Me.chSubCate3, Me.chSubCate4})
Me.lvWords.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.lvWords.FullRowSelect = True
Me.lvWords.GridLines = True
Me.lvWords.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
Me.lvWords.HideSelection = False
Me.lvWords.Location = New System.Drawing.Point(12, 179)
Me.lvWords.Name = "lvWords"
Me.lvWords.Size = New System.Drawing.Size(366, 196)
Me.lvWords.TabIndex = 18
Me.lvWords.UseCompatibleStateImageBehavior = False
Me.lvWords.View = System.Windows.Forms.View.Details
'
'chCategory
'
Me.chCategory.Text = "カテゴリー"
Me.chCategory.Width = 120
'
'chWord
'
Me.chWord.Text = "単語"
Me.chWord.Width = 240
'
'btnCancel
'
Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.btnCancel.Location = New System.Drawing.Point(272, 381)
Me.btnCancel.Name = "btnCancel"
Me.btnCancel.Size = New System.Drawing.Size(106, 29)
Me.btnCancel.TabIndex = 19
Me.btnCancel.Text = "キャンセル"
Me.btnCancel.UseVisualStyleBackColor = True
'
'lblWordCount
'
Me.lblWordCount.AutoSize = True
Me.lblWordCount.Location = New System.Drawing.Point(212, 21)
Me.lblWordCount.Name = "lblWordCount"
Me.lblWordCount.Size = New System.Drawing.Size(19, 12)
Me.lblWordCount.TabIndex = 20
Me.lblWordCount.Text = "(0)"
'
'lblCategoryCount
'
Me.lblCategoryCount.AutoSize = True
Me.lblCategoryCount.Location = New System.Drawing.Point(65, 21)
Me.lblCategoryCount.Name = "lblCategoryCount"
Me.lblCategoryCount.Size = New System.Drawing.Size(19, 12)
Me.lblCategoryCount.TabIndex = 21
Me.lblCategoryCount.Text = "(0)"
'
'Label3
'
Me.Label3.AutoSize = True
Me.Label3.Location = New System.Drawing.Point(10, 63)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(68, 12)
Me.Label3.TabIndex = 22
Me.Label3.Text = "サブカテゴリー"
'
'cbSubCategory1
'
Me.cbSubCategory1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbSubCategory1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.cbSubCategory1.FormattingEnabled = True
Me.cbSubCategory1.ImeMode = System.Windows.Forms.ImeMode.[On]
Me.cbSubCategory1.Location = New System.Drawing.Point(12, 78)
Me.cbSubCategory1.Name = "cbSubCategory1"
Me.cbSubCategory1.Size = New System.Drawing.Size(156, 24)
Me.cbSubCategory1.TabIndex = 23
'
'cbSubCategory3
'
Me.cbSubCategory3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbSubCategory3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.cbSubCategory3.FormattingEnabled = True
Me.cbSubCategory3.ImeMode = System.Windows.Forms.ImeMode.[On]
Me.cbSubCategory3.Location = New System.Drawing.Point(12, 108)
Me.cbSubCategory3.Name = "cbSubCategory3"
Me.cbSubCategory3.Size = New System.Drawing.Size(156, 24)
Me.cbSubCategory3.TabIndex = 24
'
'cbSubCategory2
'
Me.cbSubCategory2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbSubCategory2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.cbSubCategory2.FormattingEnabled = True
Me.cbSubCategory2.ImeMode = System.Windows.Forms.ImeMode.[On]
Me.cbSubCategory2.Location = New System.Drawing.Point(174, 78)
Me.cbSubCategory2.Name = "cbSubCategory2"
Me.cbSubCategory2.Size = New System.Drawing.Size(156, 24)
Me.cbSubCategory2.TabIndex = 25
'
'cbSubCategory4
'
Me.cbSubCategory4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbSubCategory4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.cbSubCategory4.FormattingEnabled = True
Me.cbSubCategory4.ImeMode = System.Windows.Forms.ImeMode.[On]
Me.cbSubCategory4.Location = New System.Drawing.Point(174, 108)
Me.cbSubCategory4.Name = "cbSubCategory4"
Me.cbSubCategory4.Size = New System.Drawing.Size(156, 24)
Me.cbSubCategory4.TabIndex = 26
'
'chSubCate1
'
Me.chSubCate1.Text = "サブ1"
Me.chSubCate1.Width = 120
'
'chSubCate2
'
Me.chSubCate2.Text = "サブ2"
Me.chSubCate2.Width = 120
'
'chSubCate3
'
Me.chSubCate3.Text = "サブ3"
Me.chSubCate3.Width = 120
'
'chSubCate4
'
Me.chSubCate4.Text = "サブ4"
Me.chSubCate4.Width = 120
'
'frmWordEntry
'
Me.AcceptButton = Me.btnEntry
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.CancelButton = Me.btnCancel
Me.ClientSize = New System.Drawing.Size(391, 422)
Me.Controls.Add(Me.cbSubCategory4)
Me.Controls.Add(Me.cbSubCategory2)
Me.Controls.Add(Me.cbSubCategory3)
Me.Controls.Add(Me.cbSubCategory1)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.lblCategoryCount)
Me.Controls.Add(Me.lblWordCount)
Me.Controls.Add(Me.btnCancel)
Me.Controls.Add(Me.lvWords)
Me.Controls.Add(Me.btnDelete)
Me.Controls.Add(Me.btnEntry)
Me.Controls.Add(Me.btnNew)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.txbWord)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.cbCategory)
Me.Controls.Add(Me.btnOk)
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Name = "frmWordEntry"
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "frmWordEntry"
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents cbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txbWord As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnEntry As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lvWords As System.Windows.Forms.ListView
    Friend WithEvents chCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents chWord As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblWordCount As System.Windows.Forms.Label
    Friend WithEvents lblCategoryCount As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbSubCategory1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbSubCategory3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbSubCategory2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbSubCategory4 As System.Windows.Forms.ComboBox
    Friend WithEvents chSubCate1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubCate2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubCate3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubCate4 As System.Windows.Forms.ColumnHeader
End Class
