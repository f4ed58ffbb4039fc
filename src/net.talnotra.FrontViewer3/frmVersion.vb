''' <summary>
''' Shows the running assembly's version, after a Japanese label, when the dialog loads.
''' </summary>
Public Class frmVersion

    Private Sub frmVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "バージョン " & My.Application.Info.Version.ToString
    End Sub
End Class
