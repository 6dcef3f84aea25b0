Public Class abVersion

    Private Sub abVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title and the version come from the assembly, through My.Application.Info.
        Me.Text = My.Application.Info.Title & " のバージョン情報"
        lblTitle.Text = My.Application.Info.Title
        lblVersion.Text = "バージョン " & My.Application.Info.Version.ToString
    End Sub

End Class
