Imports System.IO

Public Class ServiceTests
    Inherits WindowTests

    <Fact>
    Public Sub StatusItemsStartAStoppedServiceAndStopARunningOne()
        ' Start Service on a stopped row starts it; the new state shows both in the list and in
        ' the table's state field.
        SelectRow("Fax")
        Window.StartServiceToolStripMenuItem.PerformClick()
        Assert.Equal("Running", Row("Fax").SubItems(2).Text)
        ' Field 2 of the table line is the state.
        Assert.Equal("Running", Table("Fax", 2))
        SelectRow("Fax")
        Window.StopServiceToolStripMenuItem.PerformClick()
        Assert.Equal("Stopped", Row("Fax").SubItems(2).Text)

        ' Each item toggles: Start Service stops a running service, Stop Service starts a stopped one.
        SelectRow("Themes")
        Window.StartServiceToolStripMenuItem.PerformClick()
        Assert.Equal("Stopped", Row("Themes").SubItems(2).Text)
        SelectRow("sshd")
        Window.StopServiceToolStripMenuItem.PerformClick()
        Assert.Equal("Running", Row("sshd").SubItems(2).Text)
        ' Neither toggle may raise a message box.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub StartingADisabledServiceSaysToEnableIt()
        ' TlntSvr is Disabled in the fresh table, so ServiceController.Start throws; the window
        ' shows its own message instead and the state stays Stopped.
        SelectRow("TlntSvr")
        Window.StartServiceToolStripMenuItem.PerformClick()
        Assert.Equal({"If Service is Disabled, Enable it then try again"}, Messages)
        Assert.Equal("Stopped", Table("TlntSvr", 2))
    End Sub

    <Fact>
    Public Sub StartupItemsSetTheStartTypeAndItLastsAfterARestart()
        For Each item In {Window.DisabledToolStripMenuItem, Window.ManualToolStripMenuItem, Window.AutomaticToolStripMenuItem}
            SelectRow("sshd")
            item.PerformClick()
            ' refreshservices reloads the list from the table, so the check reads the stored mode
            ' rather than what the click wrote into the row.
            Window.refreshservices()
            AssertStartModes("sshd", item.Text)
        Next
        Assert.Empty(Messages)

        ' A change that the service manager refuses shows the error and keeps the shown mode.
        NotAnAdministrator()
        ' Under a read-only table ChangeStartMode returns 2 without writing anything.
        For Each item In {Window.DisabledToolStripMenuItem, Window.ManualToolStripMenuItem}
            SelectRow("sshd")
            item.PerformClick()
            Assert.Equal("Error Changing Startup to " & item.Text, Messages.Last())
        Next
        ' Fax keeps Manual from the fresh table, so the refusal also holds for a service not
        ' changed before.
        SelectRow("Fax")
        Window.AutomaticToolStripMenuItem.PerformClick()
        Assert.Equal("Error Changing Startup to Automatic", Messages.Last())
        ' sshd keeps Automatic, the mode of the last allowed change in the first loop.
        AssertStartModes("sshd", "Automatic", "Fax", "Manual")
    End Sub

    <Fact>
    Public Sub StartupItemWithNoRowSelectedShowsAnError()
        ' With no row selected the item reports the same error text as a refused change.
        Window.listservices.SelectedItems.Clear()
        Window.DisabledToolStripMenuItem.PerformClick()
        Assert.Equal({"Error Changing Startup to Disabled"}, Messages)
    End Sub

    <Fact>
    Public Sub ApplySafeWithRestorePointSavesTheTableThenChangesTheStartModes()
        Dim before As String = File.ReadAllText(TablePath)
        Window.chkrestore.Checked = True
        Window.cbotweaks.SelectedItem = "Safe Tweaks (The most common)"
        Window.btnapply.PerformClick()
        WaitFor("Successfully applied Safe Settings.")
        ' The confirmation box comes before the restore point is made.
        Assert.Equal("Are you sure you want to Apply the Service Tweaks?", Messages(0))
        ' The restore point is a copy of the table taken before any start mode changed, so it
        ' matches the text read first.
        Assert.Equal(before, File.ReadAllText(RestorePointPath))
        AssertStartModes("BITS", "Manual", "RemoteRegistry", "Disabled", "TrkWks", "Disabled", "WSearch", "Disabled", "Fax", "Manual", "Themes", "Automatic", "sshd", "Manual", "WpnService", "Automatic")
        Assert.Equal("SMARTv2", Window.Text)
        ' Once applying ends, the progress bar is hidden and the title is back to its normal text.
        Assert.False(Window.applyprogress.Visible)

        ' Where no restore point can be made, nothing is applied.
        Messages.Clear()
        NotAnAdministrator()
        ' The first run's restore point is removed so that the check below can show the refused
        ' attempt wrote none.
        File.Delete(RestorePointPath)
        Window.btnapply.PerformClick()
        WaitFor("There was a problem creating a Restore Point. Check your settings and try again")
        ' Two messages: the confirmation and the restore-point error, with no success message
        ' after them.
        Assert.Equal(2, Messages.Count)
        Assert.False(File.Exists(RestorePointPath))
        Assert.Equal("SMARTv2", Window.Text)
    End Sub

End Class
