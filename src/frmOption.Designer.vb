<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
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

    'Windowsフォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windowsフォーム デザイナーで必要です。
    'Windowsフォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOption))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ofdOption = New System.Windows.Forms.OpenFileDialog
        Me.btnWordsPath = New System.Windows.Forms.Button
        Me.btnTemplatesPath = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnAuth = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.lAuthed = New System.Windows.Forms.Label
        Me.tbAccessTokenSec = New System.Windows.Forms.TextBox
        Me.tbAccessToken = New System.Windows.Forms.TextBox
        Me.nudTwFlap = New System.Windows.Forms.NumericUpDown
        Me.nudTwInterval = New System.Windows.Forms.NumericUpDown
        Me.txbTemplatesPath = New System.Windows.Forms.TextBox
        Me.txbWordsPath = New System.Windows.Forms.TextBox
        CType(Me.nudTwFlap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTwInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "単語ファイルのパス"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "テンプレートファイルのパス"
        '
        'ofdOption
        '
        Me.ofdOption.CheckFileExists = False
        '
        'btnWordsPath
        '
        Me.btnWordsPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWordsPath.Location = New System.Drawing.Point(370, 23)
        Me.btnWordsPath.Name = "btnWordsPath"
        Me.btnWordsPath.Size = New System.Drawing.Size(27, 21)
        Me.btnWordsPath.TabIndex = 4
        Me.btnWordsPath.Text = "..."
        Me.btnWordsPath.UseVisualStyleBackColor = True
        '
        'btnTemplatesPath
        '
        Me.btnTemplatesPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTemplatesPath.Location = New System.Drawing.Point(370, 69)
        Me.btnTemplatesPath.Name = "btnTemplatesPath"
        Me.btnTemplatesPath.Size = New System.Drawing.Size(27, 21)
        Me.btnTemplatesPath.TabIndex = 5
        Me.btnTemplatesPath.Text = "..."
        Me.btnTemplatesPath.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(179, 265)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(106, 29)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(291, 265)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(106, 29)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 187)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "順次つぶやき"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(96, 204)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "分毎"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(193, 204)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "ゆらぎ幅"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(310, 204)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "分"
        '
        'btnAuth
        '
        Me.btnAuth.Location = New System.Drawing.Point(85, 141)
        Me.btnAuth.Name = "btnAuth"
        Me.btnAuth.Size = New System.Drawing.Size(111, 27)
        Me.btnAuth.TabIndex = 19
        Me.btnAuth.Text = "認証"
        Me.btnAuth.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(298, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Twitterを利用する場合は下のボタンを押して認証してください。"
        '
        'lAuthed
        '
        Me.lAuthed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAuthed.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lAuthed.Location = New System.Drawing.Point(229, 142)
        Me.lAuthed.Name = "lAuthed"
        Me.lAuthed.Size = New System.Drawing.Size(135, 21)
        Me.lAuthed.TabIndex = 22
        Me.lAuthed.Text = "未認証"
        Me.lAuthed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbAccessTokenSec
        '
        Me.tbAccessTokenSec.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ats", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbAccessTokenSec.Location = New System.Drawing.Point(12, 252)
        Me.tbAccessTokenSec.Name = "tbAccessTokenSec"
        Me.tbAccessTokenSec.Size = New System.Drawing.Size(334, 19)
        Me.tbAccessTokenSec.TabIndex = 21
        Me.tbAccessTokenSec.Text = My.MySettings.Default.ats
        '
        'tbAccessToken
        '
        Me.tbAccessToken.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "at", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbAccessToken.Location = New System.Drawing.Point(12, 227)
        Me.tbAccessToken.Name = "tbAccessToken"
        Me.tbAccessToken.Size = New System.Drawing.Size(334, 19)
        Me.tbAccessToken.TabIndex = 20
        Me.tbAccessToken.Text = My.MySettings.Default.at
        '
        'nudTwFlap
        '
        Me.nudTwFlap.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "TwFlap", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nudTwFlap.Location = New System.Drawing.Point(244, 202)
        Me.nudTwFlap.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudTwFlap.Name = "nudTwFlap"
        Me.nudTwFlap.Size = New System.Drawing.Size(60, 19)
        Me.nudTwFlap.TabIndex = 17
        Me.nudTwFlap.Value = My.MySettings.Default.TwFlap
        '
        'nudTwInterval
        '
        Me.nudTwInterval.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "TwInterval", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nudTwInterval.Location = New System.Drawing.Point(30, 202)
        Me.nudTwInterval.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudTwInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTwInterval.Name = "nudTwInterval"
        Me.nudTwInterval.Size = New System.Drawing.Size(60, 19)
        Me.nudTwInterval.TabIndex = 13
        Me.nudTwInterval.Value = My.MySettings.Default.TwInterval
        '
        'txbTemplatesPath
        '
        Me.txbTemplatesPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txbTemplatesPath.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "template_file_path", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txbTemplatesPath.Location = New System.Drawing.Point(12, 70)
        Me.txbTemplatesPath.Name = "txbTemplatesPath"
        Me.txbTemplatesPath.Size = New System.Drawing.Size(352, 19)
        Me.txbTemplatesPath.TabIndex = 3
        Me.txbTemplatesPath.Text = My.MySettings.Default.template_file_path
        '
        'txbWordsPath
        '
        Me.txbWordsPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txbWordsPath.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "word_file_path", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txbWordsPath.Location = New System.Drawing.Point(12, 24)
        Me.txbWordsPath.Name = "txbWordsPath"
        Me.txbWordsPath.Size = New System.Drawing.Size(352, 19)
        Me.txbWordsPath.TabIndex = 1
        Me.txbWordsPath.Text = My.MySettings.Default.word_file_path
        '
        'frmOption
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(409, 306)
        Me.Controls.Add(Me.lAuthed)
        Me.Controls.Add(Me.tbAccessTokenSec)
        Me.Controls.Add(Me.tbAccessToken)
        Me.Controls.Add(Me.btnAuth)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nudTwFlap)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nudTwInterval)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnTemplatesPath)
        Me.Controls.Add(Me.btnWordsPath)
        Me.Controls.Add(Me.txbTemplatesPath)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txbWordsPath)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmOption"
        CType(Me.nudTwFlap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTwInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txbWordsPath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txbTemplatesPath As System.Windows.Forms.TextBox
    Friend WithEvents ofdOption As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnWordsPath As System.Windows.Forms.Button
    Friend WithEvents btnTemplatesPath As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents nudTwInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudTwFlap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnAuth As System.Windows.Forms.Button
    Friend WithEvents tbAccessToken As System.Windows.Forms.TextBox
    Friend WithEvents tbAccessTokenSec As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lAuthed As System.Windows.Forms.Label

End Class
