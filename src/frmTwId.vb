''' <summary>
''' Empties both text boxes when the form is first shown, discarding any prefilled text.
''' </summary>
Public Class frmTwId

    Private Sub frmTwId_Shown( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles MyBase.Shown
        tbTwId.Text = ""
        tbTwPass.Text = ""

    End Sub
End Class
