''' <summary>
''' Checks the main window's service list and the forms it opens: the rows loaded from the fresh
''' service table, the details form that a double click or the Additional Info item fills from the
''' selected row, sorting by a column header, and the about window. Mouse events are raised through
''' Raise, and every form read here is the program's own default instance, so a form shown in one
''' step is the same object that a later step checks and refills.
''' </summary>
Public Class MainWindowTests
    Inherits WindowTests

    <Fact>
    Public Sub ListsTheServicesOfTheTableWithStatusAndStartupType()
        Assert.Equal("SMARTv2", Window.Text)
        Assert.Equal("Choose Service Tweaks", Window.cbotweaks.Text)
        ' The count comes from the rows of fresh-services.txt, which the base constructor copies
        ' over the table before each test; Read skips empty lines.
        Assert.Equal(20, Window.listservices.Items.Count)
        Assert.Equal({"Service Name", "Display Name", "Current Status", "Startup Type"}, Window.listservices.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text))
        ' Take(4) compares only the four named columns, so any further subitems on the item don't
        ' enter the comparison.
        Assert.Equal({"TlntSvr", "Telnet", "Stopped", "Disabled"}, Row("TlntSvr").SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(4).Select(Function(s) s.Text))
        ' The status column shows the table's state field, which ServiceController.Status parses
        ' into the enum by name.
        Assert.Equal({"Running", "Automatic"}, {Row("Spooler").SubItems(2).Text, Row("Spooler").SubItems(3).Text})
    End Sub

    <Fact>
    Public Sub DoubleClickShowsTheDetailsOfTheRow()
        SelectRow("Spooler")
        ' The handler acts on the row that SelectRow left selected; the form is fetched after the
        ' event so that its labels hold what the handler wrote.
        Raise(Window.listservices, "OnDoubleClick", EventArgs.Empty)
        Dim details As SMARTv2.description = SMARTv2.My.MyProject.Forms.description
        Assert.True(details.Visible)
        Assert.Equal("Display Name: Print Spooler", details.lbldisplayname.Text)
        Assert.Equal("Service Name: Spooler", details.lblservicename.Text)
        Assert.Equal("Current Status: Running", details.lblstatus.Text)
        Assert.Equal("Startup Type: Automatic", details.lblstartuptype.Text)
        Assert.Equal("Location: C:\Windows\System32\spoolsv.exe", details.lblloggedon.Text)
        Assert.Equal("Loads files to memory for later printing.", details.txtdescript.Text)
        ' Fax names Spooler among the services it depends on, so Spooler's DependentServices
        ' returns Fax; each name is followed by a comma and space, hence the trailing separator.
        Assert.Equal("Dependent(s): Fax, ", details.lbldependent.Text)
        Assert.Equal("Distributed by: Microsoft Corporation", details.lblauthor.Text)

        ' A second double click refills the same form; no row names Fax as a dependency, so the
        ' label shows None.
        SelectRow("Fax")
        Raise(Window.listservices, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("Dependent(s): None", details.lbldependent.Text)
        details.btnclosethis.PerformClick()
        Assert.False(details.Visible)
    End Sub

    <Fact>
    Public Sub AdditionalInfoShowsTheDetailsOfTheSelectedRow()
        SelectRow("Themes")
        Window.AdditionalInfoToolStripMenuItem.PerformClick()
        Dim details As SMARTv2.description = SMARTv2.My.MyProject.Forms.description
        Assert.True(details.Visible)
        Assert.Equal("Service Name: Themes", details.lblservicename.Text)
        details.Hide()

        ' The form was hidden first, so Visible staying false shows that the item does nothing
        ' with no row selected.
        Window.listservices.SelectedItems.Clear()
        Window.AdditionalInfoToolStripMenuItem.PerformClick()
        Assert.False(details.Visible)
    End Sub

    <Fact>
    Public Sub HeaderClickSortsByItsColumnAndASecondClickReversesIt()
        ' A function, so each call reads the list as it stands after the latest header click; the
        ' statuses compare as text, so Running sorts before Stopped.
        Dim statuses = Function() Window.listservices.Items.Cast(Of ListViewItem)().Select(Function(item) item.SubItems(2).Text).ToList()
        ' Column 2 is Current Status, the third of the four headers.
        Raise(Window.listservices, "OnColumnClick", New ColumnClickEventArgs(2))
        Assert.Equal(statuses().OrderBy(Function(s) s), statuses())
        Assert.Equal("Running", statuses().First())
        Raise(Window.listservices, "OnColumnClick", New ColumnClickEventArgs(2))
        Assert.Equal("Stopped", statuses().First())
        Assert.Equal(statuses().OrderByDescending(Function(s) s), statuses())
        ' A click on another column sorts ascending again, so the first service name in text order
        ' leads.
        Raise(Window.listservices, "OnColumnClick", New ColumnClickEventArgs(0))
        Assert.Equal("AudioEndpointBuilder", Window.listservices.Items(0).Text)
    End Sub

    <Fact>
    Public Sub HelpPictureOpensTheAboutWindowWithTheVersion()
        Raise(Window.pichelp, "OnClick", EventArgs.Empty)
        Dim about As SMARTv2.aboutsmart = SMARTv2.My.MyProject.Forms.aboutsmart
        Assert.True(about.Visible)
        Assert.Equal("SMARTv2", about.lbltitle.Text)
        ' The label is built from the version of the assembly holding the main form.
        Assert.Equal("Version " & GetType(SMARTv2.main).Assembly.GetName().Version.ToString, about.lblversion.Text)
        about.btnclosethis.PerformClick()
        Assert.False(about.Visible)
    End Sub

End Class
