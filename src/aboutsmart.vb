''' <summary>
''' Fills the title, version and description labels from the application's assembly info when the
''' form loads. The close button hides the form rather than closing it.
''' </summary>
Public Class aboutsmart


    Private Sub aboutsmart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbltitle.Text = My.Application.Info.Title
        lblversion.Text = "Version " & My.Application.Info.Version.ToString
        lbldescription.Text = My.Application.Info.Description
    End Sub

    Private Sub btnclosethis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclosethis.Click
        Me.Hide()
    End Sub
End Class
