''' <summary>
''' Lets the user review and change the words-file and template-file paths, restore the stored
''' settings, and run account authentication through cTwitter. Load seeds the path boxes from
''' strWordPath and strTemplatePath and sets the status label from cTwitter.AccessToken. The two
''' browse buttons share ofdOption, so each resets its title and default name before showing it.
''' Cancel copies the stored values back into the four controls, and btnAuth gets credentials from
''' frmTwId and reflects the outcome in lAuthed and the hidden token boxes.
''' </summary>
Public Class frmOption

    Const TITLE As String = "オプション"
    Const OFD_TITLE_WORD As String = "単語ファイルの変更"
    Const OFD_TITLE_TEMPLATE As String = "テンプレートファイルの変更"

    Private Sub frmOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = TITLE
        ' Only an empty box is seeded, so a path already typed into the box stays when the form
        ' loads again.
        If txbWordsPath.TextLength <= 0 Then txbWordsPath.Text = strWordPath
        If txbTemplatesPath.TextLength <= 0 Then txbTemplatesPath.Text = strTemplatePath

        tbAccessToken.Visible = False
        tbAccessTokenSec.Visible = False
        ' A zero-length token is treated as not authenticated.
        If cTwitter.AccessToken.Length > 0 Then
            lAuthed.Text = MSG_AUTHED
        Else
            lAuthed.Text = MSG_NOT_AUTHED
        End If

    End Sub

    Private Sub btnWordsPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordsPath.Click
        ofdOption.Title = OFD_TITLE_WORD
        ' The dialog always opens on the default file name, not on the path currently in the box.
        ofdOption.FileName = WORDS_FILE
        If ofdOption.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' CompareTo is case-sensitive, so the same path in different case still replaces the
            ' text.
            If txbWordsPath.Text.CompareTo(ofdOption.FileName) = 0 Then Exit Sub
            txbWordsPath.Text = ofdOption.FileName
        End If
    End Sub

    Private Sub btnTemplatesPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplatesPath.Click
        ofdOption.Title = OFD_TITLE_TEMPLATE
        ofdOption.FileName = TEMPLATE_FILE
        If ofdOption.ShowDialog = Windows.Forms.DialogResult.OK Then
            If txbTemplatesPath.Text.CompareTo(ofdOption.FileName) = 0 Then Exit Sub
            txbTemplatesPath.Text = ofdOption.FileName
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        txbWordsPath.Text = strWordPath
        txbTemplatesPath.Text = strTemplatePath
        nudTwInterval.Value = iTwInterval
        nudTwFlap.Value = iTwFlap
    End Sub

    Const MSG_AUTHED As String = "認証済"
    Const MSG_NOT_AUTHED As String = "未認証"
    Public Const DEBUG As Boolean = False

    Private Sub btnAuth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuth.Click
        Try

            If frmTwId.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The token boxes are cleared before the input checks, so an empty ID or password
                ' leaves them blank with the label unchanged.
                tbAccessToken.Text = ""
                tbAccessTokenSec.Text = ""
                Dim strId As String = frmTwId.tbTwId.Text
                Dim strPass As String = frmTwId.tbTwPass.Text
                If strId.Length <= 0 Then Exit Sub
                If strPass.Length <= 0 Then Exit Sub

                Const strErMsg As String = "認証に失敗しました"
                Dim strBuf As String = ""

                If cTwitter.TwitterAuth(strId, strPass, strBuf) Then
                    lAuthed.Text = MSG_AUTHED
                    ' With cbNotSaveAt checked, the boxes stay empty even though authentication
                    ' succeeded.
                    If Not frmTwId.cbNotSaveAt.Checked Then
                        tbAccessToken.Text = cTwitter.AccessToken
                        tbAccessTokenSec.Text = cTwitter.AccessTokenSecret
                    End If
                    MsgBox("認証に成功しました")
                Else
                    lAuthed.Text = MSG_NOT_AUTHED
                    MsgBox(strErMsg)
                End If
            End If

        Catch ex As Exception
            ' Any exception is shown as its message only, and lAuthed keeps its previous text.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
