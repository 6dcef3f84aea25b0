''' <summary>
''' Form whose load handler sets the window caption from TITLE.
''' </summary>
Public Class frmRepeat

   Private Const TITLE As String = "連続実行回数の指定"

   Private Sub frmRepeat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

      Me.Text = TITLE

   End Sub

End Class
