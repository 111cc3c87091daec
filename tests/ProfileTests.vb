Imports System.IO

Public Class ProfileTests
    Inherits WindowTests

    <Fact>
    Public Sub ApplyModerateSetsTheModerateModesAndTheListShowsThem()
        ' The item must match the combo box text exactly; the confirmation box is answered Yes by
        ' the base constructor's Answer, and applying finishes later, so WaitFor pumps events
        ' until the success message arrives.
        Window.cbotweaks.SelectedItem = "Moderate Tweaks (Slightly Advanced)"
        Window.btnapply.PerformClick()
        WaitFor("Successfully applied Moderate Settings.")
        ' Arguments come in pairs of service name and start mode, each checked in both the table
        ' file and the list.
        AssertStartModes("Fax", "Disabled", "BITS", "Manual", "TrkWks", "Disabled", "Browser", "Manual", "SysMain", "Automatic", "sshd", "Manual")
        ' The base constructor clears chkrestore, so no restore point file may appear.
        Assert.False(File.Exists(RestorePointPath))
    End Sub

    <Fact>
    Public Sub ApplyAdvancedSetsTheAdvancedModesAndLeavesUnnamedServicesAlone()
        Window.cbotweaks.SelectedItem = "Advanced Tweaks (Only for Advanced Users)"
        Window.btnapply.PerformClick()
        WaitFor("Successfully applied Advanced Settings.")
        AssertStartModes("Browser", "Disabled", "SysMain", "Disabled", "Fax", "Disabled", "BITS", "Manual", "Themes", "Automatic", "WpnService", "Automatic", "sshd", "Manual")
    End Sub

    <Fact>
    Public Sub DefaultsSetsTheDefaultModesAndLeavesUnnamedServicesAlone()
        ' Disabling these first makes the defaults visible: the services that Defaults names are
        ' set back, while sshd, which it doesn't name, stays Disabled.
        For Each service In {"BITS", "TrkWks", "Browser", "sshd"}
            SelectRow(service)
            Window.DisabledToolStripMenuItem.PerformClick()
        Next
        Window.btndefaults.PerformClick()
        WaitFor("Successfully applied Default Settings.")
        AssertStartModes("BITS", "Automatic", "TrkWks", "Automatic", "Browser", "Manual", "TlntSvr", "Disabled", "sshd", "Disabled")
        Assert.False(File.Exists(RestorePointPath))
    End Sub

    <Fact>
    Public Sub DefaultsWithRestorePointSavesTheTableFirst()
        SelectRow("BITS")
        Window.ManualToolStripMenuItem.PerformClick()
        ' The table is read after the Manual change, so the restore point must hold that state;
        ' this shows the copy is made before the defaults overwrite BITS.
        Dim before As String = File.ReadAllText(TablePath)
        Window.chkrestore.Checked = True
        Window.btndefaults.PerformClick()
        WaitFor("Successfully applied Default Settings.")
        Assert.Equal(before, File.ReadAllText(RestorePointPath))
        AssertStartModes("BITS", "Automatic")

        ' Where no restore point can be made, nothing is applied.
        Messages.Clear()
        ' With a read-only table CreateRestorePoint returns the access-denied code without
        ' copying; Assert.Single shows the restore-point error is the only message box, so nothing
        ' was applied, and the title is back to its normal text.
        NotAnAdministrator()
        Window.btndefaults.PerformClick()
        WaitFor("There was a problem creating a Restore Point. Check your settings and try again")
        Assert.Single(Messages)
        Assert.Equal("SMARTv2", Window.Text)
    End Sub

    <Fact>
    Public Sub EachProfileTellsOfTheChangesThatTheServiceManagerRefused()
        ' The custom list is saved while the table is still writable; after that a read-only table
        ' makes each ChangeStartMode return 2, so every profile must end with its error message.
        Window.btncustom.PerformClick()
        NotAnAdministrator()
        For Each profile In {"Safe", "Moderate", "Advanced", "Custom"}
            ' Each combo item begins with its profile's name, so the first match is that profile's
            ' entry.
            Window.cbotweaks.SelectedItem = Window.cbotweaks.Items.Cast(Of String)().First(Function(item) item.StartsWith(profile))
            Window.btnapply.PerformClick()
            WaitFor("There was an error applying " & profile & " Settings. Some services could not be changed; run SMARTv2 as an administrator and try again.")
        Next
        Assert.DoesNotContain(Messages, Function(message) message.StartsWith("Successfully applied"))
        ' Refused changes never reach the table, so BITS and Fax keep their fresh-table modes.
        AssertStartModes("BITS", "Automatic", "Fax", "Manual")
    End Sub

    <Fact>
    Public Sub ApplyChangesNothingWithoutAProfileOrWhenNotConfirmed()
        Dim before As String = File.ReadAllText(TablePath)
        ' With no profile selected, apply only warns, and that warning is the only message box.
        Window.btnapply.PerformClick()
        Assert.Equal({"You must select a Setting to use before trying to Apply!"}, Messages)

        ' The confirmation box is answered No, so the table file must stay exactly as it was read
        ' above.
        Answer = DialogResult.No
        Window.cbotweaks.SelectedItem = "Safe Tweaks (The most common)"
        Window.btnapply.PerformClick()
        Assert.Equal("Are you sure you want to Apply the Service Tweaks?", Messages.Last())
        Assert.Equal(before, File.ReadAllText(TablePath))
    End Sub

    <Fact>
    Public Sub SavedCustomListIsLoadedAndApplied()
        ' The list stores one line per row with fields joined by #: service name, display name,
        ' status and startup type.
        Window.btncustom.PerformClick()
        Assert.Equal({"Successfully created Custom List"}, Messages)
        Assert.Contains("Themes#Themes#Running#Automatic", File.ReadAllLines(CustomListPath))
        SelectRow("Themes")
        ' Disabling Themes after saving makes the table differ from the saved list.
        Window.DisabledToolStripMenuItem.PerformClick()

        ' Choosing Custom loads the saved list into the view, so Themes shows Automatic again
        ' although the table now holds Disabled, and the details form shows the list's value too.
        Window.cbotweaks.SelectedItem = "Custom (User Defined)"
        Assert.Equal(20, Window.listservices.Items.Count)
        Assert.Equal("Automatic", Row("Themes").SubItems(3).Text)
        SelectRow("Themes")
        Raise(Window.listservices, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("Startup Type: Automatic", SMARTv2.My.MyProject.Forms.description.lblstartuptype.Text)
        SMARTv2.My.MyProject.Forms.description.Hide()
        ' Applying Custom writes the saved modes back to the table, restoring Themes and leaving
        ' TlntSvr Disabled.
        Window.btnapply.PerformClick()
        WaitFor("Successfully applied Custom Settings.")
        AssertStartModes("Themes", "Automatic", "TlntSvr", "Disabled")
    End Sub

    <Fact>
    Public Sub ChoosingCustomWithoutAListOffersToSaveTheCurrentOne()
        ' Declining the offer must leave no list file behind.
        Answer = DialogResult.No
        Window.cbotweaks.SelectedItem = "Custom (User Defined)"
        Assert.Equal({"You must create a Custom List before using Custom. Would you like to save the current list as Custom?"}, Messages)
        Assert.False(File.Exists(CustomListPath))

        Answer = DialogResult.Yes
        ' Clearing the selection first makes the next assignment a change again, so the selection
        ' handler runs and asks anew.
        Window.cbotweaks.SelectedIndex = -1
        Window.cbotweaks.SelectedItem = "Custom (User Defined)"
        Assert.Equal("Successfully created Custom List", Messages.Last())
        ' One line for each of the 20 rows in the list.
        Assert.Equal(20, File.ReadAllLines(CustomListPath).Length)
    End Sub

End Class
