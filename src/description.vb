''' <summary>
''' Form whose search buttons take the first-column text of the row selected in main.listservices,
''' put it into a web address and pass it to Process.Start, which opens it with the default handler;
''' the close button hides the form.
''' </summary>
Public Class description


    Private Sub description_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub btnwebsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnwebsearch.Click
        Dim webquery As String
        ' Needs a selected row in main.listservices; the first column of the first selected row
        ' becomes the search term.
        webquery = "http://www.bing.com/search?q=" & "What is " & main.listservices.SelectedItems.Item(0).SubItems(0).Text & " Windows Service"
        Process.Start(webquery)
    End Sub

    Private Sub btnvipers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvipers.Click
        Dim serchQuery = "http://www.blackviper.com/wiki/" & (main.listservices.SelectedItems.Item(0).SubItems(0).Text)
        Process.Start(serchQuery)
    End Sub

    Private Sub btnclosethis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclosethis.Click
        ' Hiding rather than closing keeps the form instance for reuse.
        Me.Hide()
    End Sub
End Class
