' Lists the machine's Windows services in a ListView and lets the user inspect one, change its
' start mode through WMI, start or stop it, and apply a tweak profile. refreshservices rebuilds
' the list from ServiceController.GetServices and a new loadservices, and runs on load and after
' every start or stop. Column order is shared state: Populate, the custom-list save and load, and
' the start-mode handlers all read sub-items by index (0 name, 1 display name, 2 status, 3 start
' mode, 4 description, 5 path). Applying a profile runs at once, or, when chkrestore is checked,
' enables a timer whose Tick first creates a restore point and only then calls the matching tweaks
' method.
Imports System.ServiceProcess
Imports System.Management

Public Class main
    ''' <summary>
    ''' Text file beside the executable holding the custom list, one service per line as
    ''' name#display name#status#start mode; btncustom_Click and the Custom branch of
    ''' cbotweaks_SelectedIndexChanged write it, and the same branch reads it back.
    ''' </summary>
    Dim customfilelocation As String = Application.StartupPath & "\Custom_DONOTMODIFY.txt"



    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This code runs when the form is loaded.
        refreshservices()

    End Sub
    Private _Collection As New Collection
    ''' <summary>
    ''' Rebuilt by every refreshservices call; its lists are read by position, so entry i describes
    ''' the same row as GetServices element i.
    ''' </summary>
    Private _info As loadservices


    ''' <summary>
    ''' Clears the rows, then adds one row per service in GetServices order, with status from the
    ''' controller and the other details from _info at the same index, and sorts the finished list
    ''' ascending. Any exception ends the loop, leaves the rows added so far and shows a single
    ''' message.
    ''' </summary>
    Public Sub refreshservices()
        listservices.Items.Clear()

        Try
            ' A fresh loadservices each time, as Initialize adds to its lists at every call.
            _info = New loadservices
            _info.Initialize(loadservices.Initializers.GetAll)

            Dim services As ServiceController() = ServiceController.GetServices
            For i As Integer = 0 To services.Length - 1

                ' The order of these sub-items fixes the column indexes used everywhere else: 0
                ' name, 1 display name, 2 status, 3 start mode, 4 description, 5 path, 6
                ' manufacturer.
                With listservices.Items.Add(services(i).ServiceName)
                    .SubItems.Add(services(i).DisplayName)
                    .SubItems.Add(services(i).Status.ToString)
                    .SubItems.Add(_info.ServiceStartMode(i))
                    .SubItems.Add(_info.ServiceDescription(i))
                    .SubItems.Add(_info.ServicePathName(i))
                    .SubItems.Add(_info.ServiceManufacturer(i))
                End With

            Next

            listservices.Sorting = Windows.Forms.SortOrder.Ascending
            listservices.Sort()
        Catch ex As Exception
            MsgBox("There was an error retrieiving Services")
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point for other forms; it does nothing beyond a full refreshservices.
    ''' </summary>
    Public Sub updateservices()
        refreshservices()
    End Sub


    Private Sub listservices_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles listservices.DoubleClick, AdditionalInfoToolStripMenuItem.Click

        ' Additional Info can be chosen with no row selected, where SelectedItems(0) would throw.
        If listservices.SelectedItems.Count > 0 Then
            Call Populate()
            description.Show()
        End If

    End Sub
    ''' <summary>
    ''' Direction trace: with sortcolumn at -1, a click on column 2 gives ascending; a second click
    ''' on column 2 finds the same column and ascending, so it flips to descending; a third flips
    ''' back. Clicking any other column restarts at ascending.
    ''' </summary>
    Private Sub listservices_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles listservices.ColumnClick
        ' A second click on the same header sorts the other way.
        sortascending = Not (e.Column = sortcolumn And sortascending)
        sortcolumn = e.Column
        ' Assigning a new ListViewItemSorter makes the ListView re-sort immediately with the
        ' loadservices comparer for this column and direction.
        listservices.ListViewItemSorter = New loadservices(e.Column, sortascending)
    End Sub
    ''' <summary>
    ''' -1 matches no real column, so the first header click always sorts ascending.
    ''' </summary>
    Private sortcolumn As Integer = -1
    Private sortascending As Boolean
    Private Sub listservices_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listservices.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Copies the selected row's columns into the description form's labels, then fills dependents
    ''' and publisher. The caller must make sure a row is selected, as every line reads
    ''' SelectedItems(0).
    ''' </summary>
    Public Sub Populate()
        description.lbldisplayname.Text = "Display Name: " & listservices.SelectedItems(0).SubItems(1).Text
        description.lblservicename.Text = "Service Name: " & listservices.SelectedItems(0).SubItems(0).Text
        description.lblstatus.Text = "Current Status: " & listservices.SelectedItems(0).SubItems(2).Text
        description.lblstartuptype.Text = "Startup Type: " & listservices.SelectedItems(0).SubItems(3).Text
        description.lblloggedon.Text = "Location: " & listservices.SelectedItems(0).SubItems(5).Text
        description.txtdescript.Text = listservices.SelectedItems(0).SubItems(4).Text
        Call dependents()
        Call author()


    End Sub
    ''' <summary>
    ''' Asks the Service Control Manager for the live dependents of the service named in column 0,
    ''' not a cached value. Each display name is followed by ", ", so two dependents A and B give
    ''' "Dependent(s): A, B, ".
    ''' </summary>
    Public Sub dependents()
        Dim sc As New ServiceController(listservices.SelectedItems(0).SubItems(0).Text)
        Dim d As ServiceController() = sc.DependentServices
        If d.Length = 0 Then
            description.lbldependent.Text = "Dependent(s): None"
        Else
            description.lbldependent.Text = "Dependent(s): "
            Dim a As ServiceController
            For Each a In d
                description.lbldependent.Text &= (a.DisplayName) & (", ")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reads the version resource of the file whose path is in column 5 and shows its company name.
    ''' Any exception, such as a path that doesn't name an existing file, shows the fixed fallback
    ''' text instead.
    ''' </summary>
    Public Sub author()

        Try

            Dim versioninfo As System.Diagnostics.FileVersionInfo
            versioninfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(listservices.SelectedItems(0).SubItems(5).Text)
            description.lblauthor.Text = "Distributed by: " & versioninfo.CompanyName
        Catch
            description.lblauthor.Text = "Distributed by: Microsoft Corporation"
        End Try



    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        'This Button closes the Application when clicked.
        Application.Exit()

    End Sub

    ''' <summary>
    ''' Only the Custom item does anything here; the other profiles wait for btnapply_Click. An
    ''' existing custom file replaces the visible list, and a missing one offers to save the current
    ''' list as the custom file.
    ''' </summary>
    Private Sub cbotweaks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbotweaks.SelectedIndexChanged

        If cbotweaks.SelectedItem = "Custom (User Defined)" Then

            If System.IO.File.Exists(customfilelocation) Then


                ' The saved list replaces the WMI-built list, so only the four saved columns are
                ' shown afterwards; description, path and manufacturer are left empty.
                listservices.Items.Clear()
                Dim lineArray() As String = System.IO.File.ReadAllLines(customfilelocation)
                For Each entry As String In lineArray
                    ' Each line must hold at least four '#'-separated fields, or data(3) throws;
                    ' this handler has no Try.
                    Dim data() As String = entry.Split(New Char() {"#"c})
                    Dim lvItem As New ListViewItem(data(0))
                    lvItem.SubItems.Add(data(1))
                    lvItem.SubItems.Add(data(2))
                    lvItem.SubItems.Add(data(3))
                    ' Three empty sub-items keep seven columns per row, so Populate's reads of
                    ' indexes 4 and 5 still find a sub-item.
                    lvItem.SubItems.AddRange(New String() {"", "", ""})
                    listservices.Items.Add(lvItem)
                Next
            Else

                ' Button2 makes No the default, so pressing Enter doesn't write the file.
                If MessageBox.Show("You must create a Custom List before using Custom. Would you like to save the current list as Custom?", "SMARTv2", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                    Using sw As New System.IO.StreamWriter(customfilelocation)

                        For Each lvi As ListViewItem In listservices.Items

                            ' A '#' inside any field would split into extra fields on reload and
                            ' shift the columns read at data(1) to data(3).
                            sw.WriteLine(lvi.Text & "#" & lvi.SubItems(1).Text & "#" & lvi.SubItems(2).Text & "#" & lvi.SubItems(3).Text)
                        Next

                    End Using

                    MsgBox("Successfully created Custom List")

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Overwrites the custom file with every current row in display order, in the same four-field
    ''' format read back in cbotweaks_SelectedIndexChanged.
    ''' </summary>
    Private Sub btncustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncustom.Click

        Using sw As New System.IO.StreamWriter(customfilelocation)

            For Each lvi As ListViewItem In listservices.Items

                sw.WriteLine(lvi.Text & "#" & lvi.SubItems(1).Text & "#" & lvi.SubItems(2).Text & "#" & lvi.SubItems(3).Text)

            Next

        End Using
        MsgBox("Successfully created Custom List")


    End Sub

    Private Sub btnapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnapply.Click

        Try

            If cbotweaks.Text = "Choose Service Tweaks" Then
                MsgBox("You must select a Setting to use before trying to Apply!")
            Else


                If MessageBox.Show("Are you sure you want to Apply the Service Tweaks?", "SMARTv2", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                    ' With chkrestore checked, only the timer is started here; timrrestore_Tick
                    ' makes the restore point and then repeats the profile choice below.
                    If chkrestore.Checked = True Then
                        timrrestore.Enabled = True
                    ElseIf chkrestore.Checked = False Then

                        If cbotweaks.Text = "Choose Service Tweaks" Then
                            MsgBox("You must select a Setting to use before trying to Apply!")

                            'ONLY APPLIES USER SETTINGS
                        ElseIf cbotweaks.Text = "Safe Tweaks (The most common)" Then
                            safesettings()


                        ElseIf cbotweaks.Text = "Moderate Tweaks (Slightly Advanced)" Then
                            moderatesettings()


                        ElseIf cbotweaks.Text = "Advanced Tweaks (Only for Advanced Users)" Then
                            advancedsettings()


                        ElseIf cbotweaks.Text = "Custom (User Defined)" Then
                            customsettings()

                        End If
                    End If

                End If
            End If

        Catch
            MsgBox("There was an error applying Tweaks. Make sure your settings are correct and try again")
        End Try
    End Sub


    'This will change the Startup Type to Automatic, Disabled, Manual, or Start or Stop the Service.


    Private Sub AutomaticToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutomaticToolStripMenuItem.Click
        ' Walks every Win32_Service instance and matches its Name against column 0 of the selected
        ' row. A nonzero ChangeStartMode result is thrown, so the Catch shows the message and
        ' column 3 keeps its old text; no selection also lands in the Catch through
        ' SelectedItems(0).
        Try
            ' Define your query.
            Dim objQuery As New ObjectQuery("select * from Win32_Service")

            ' Create a ManagementObjectSearcher object.
            Dim objManagementObjectSearcher As New ManagementObjectSearcher(objQuery)

            For Each objMgmt As ManagementObject In objManagementObjectSearcher.Get
                If objMgmt("Name").ToString = listservices.SelectedItems(0).SubItems(0).Text Then
                    Dim params(0) As String
                    params(0) = "Automatic"
                    Dim result As Object
                    result = objMgmt.InvokeMethod("ChangeStartMode", params)
                    If result <> 0 Then Throw New ManagementException("ChangeStartMode returned " & result)
                End If
            Next
            ' Only the displayed start mode changes here; the list isn't refreshed from the
            ' system.
            listservices.SelectedItems(0).SubItems(3).Text = "Automatic"

        Catch ex As Exception
            MsgBox("Error Changing Startup to Automatic")
        End Try
    End Sub

    ''' <summary>
    ''' Same WMI lookup and result check as AutomaticToolStripMenuItem_Click, with the start mode
    ''' "Disabled".
    ''' </summary>
    Private Sub DisabledToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisabledToolStripMenuItem.Click
        Try
            ' Define your query.
            Dim objQuery As New ObjectQuery("select * from Win32_Service")

            ' Create a ManagementObjectSearcher object.
            Dim objManagementObjectSearcher As New ManagementObjectSearcher(objQuery)

            For Each objMgmt As ManagementObject In objManagementObjectSearcher.Get
                If objMgmt("Name").ToString = listservices.SelectedItems(0).SubItems(0).Text Then
                    Dim params(0) As String
                    params(0) = "Disabled"
                    Dim result As Object
                    result = objMgmt.InvokeMethod("ChangeStartMode", params)
                    If result <> 0 Then Throw New ManagementException("ChangeStartMode returned " & result)
                End If
            Next
            listservices.SelectedItems(0).SubItems(3).Text = "Disabled"

        Catch ex As Exception
            MsgBox("Error Changing Startup to Disabled")
        End Try
    End Sub

    ''' <summary>
    ''' Same WMI lookup and result check as AutomaticToolStripMenuItem_Click, with the start mode
    ''' "Manual".
    ''' </summary>
    Private Sub ManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualToolStripMenuItem.Click
        Try
            ' Define your query.
            Dim objQuery As New ObjectQuery("select * from Win32_Service")

            ' Create a ManagementObjectSearcher object.
            Dim objManagementObjectSearcher As New ManagementObjectSearcher(objQuery)

            For Each objMgmt As ManagementObject In objManagementObjectSearcher.Get
                If objMgmt("Name").ToString = listservices.SelectedItems(0).SubItems(0).Text Then
                    Dim params(0) As String
                    params(0) = "Manual"
                    Dim result As Object
                    result = objMgmt.InvokeMethod("ChangeStartMode", params)
                    If result <> 0 Then Throw New ManagementException("ChangeStartMode returned " & result)
                End If
            Next

            listservices.SelectedItems(0).SubItems(3).Text = "Manual"

        Catch ex As Exception
            MsgBox("Error Changing Startup to Manual")
        End Try
    End Sub


    ''' <summary>
    ''' Acts on the status text in column 2: "Stopped" starts the service and "Running" stops it;
    ''' any other status, such as a pending one, does nothing.
    ''' </summary>
    Private Sub StartServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartServiceToolStripMenuItem.Click

        If listservices.SelectedItems.Count > 0 Then
            Try

                If listservices.SelectedItems(0).SubItems(2).Text = "Stopped" Then
                    ' The ServiceController constructor accepts either the display name or the
                    ' service name, so column 1 here and column 0 below both identify the service.
                    Dim sc As New ServiceController(listservices.SelectedItems(0).SubItems(1).Text)
                    ' Start and Stop return without waiting for the new status, so the refreshed
                    ' row may still show a pending state.
                    sc.Start()
                    listservices.Items.Clear()
                    refreshservices()
                    sc = Nothing

                ElseIf listservices.SelectedItems(0).SubItems(2).Text = "Running" Then

                    Dim sc As New ServiceController(listservices.SelectedItems(0).SubItems(0).Text)
                    sc.Stop()
                    listservices.Items.Clear()
                    refreshservices()
                    sc = Nothing
                End If


            Catch ex As Exception
                MsgBox("If Service is Disabled, Enable it then try again")
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Mirrors StartServiceToolStripMenuItem_Click: "Running" stops the service, "Stopped" starts
    ''' it, then the whole list is rebuilt.
    ''' </summary>
    Private Sub StopServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopServiceToolStripMenuItem.Click

        If listservices.SelectedItems.Count > 0 Then
            Try

                If listservices.SelectedItems(0).SubItems(2).Text = "Running" Then

                    Dim sc As New ServiceController(listservices.SelectedItems(0).SubItems(1).Text)
                    sc.Stop()
                    listservices.Items.Clear()
                    refreshservices()
                    sc = Nothing

                ElseIf listservices.SelectedItems(0).SubItems(2).Text = "Stopped" Then

                    Dim sc As New ServiceController(listservices.SelectedItems(0).SubItems(0).Text)
                    sc.Start()
                    listservices.Items.Clear()
                    refreshservices()
                    sc = Nothing
                End If


            Catch ex As Exception
                MsgBox("If Service is Disabled, Enable it then try again")
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Recursive product with a three-second pause at the base case. Trace for 3: 3 * Restoring(2)
    ''' = 3 * 2 * Restoring(1) = 3 * 2 * 1 * Restoring(0), which sleeps and returns 1, giving 6. For
    ''' 2.5, Ceiling(1.5) = 2, giving 2.5 * 2 * 1 * 1 = 5. Negative input never reaches 0, so the
    ''' recursion doesn't end.
    ''' </summary>
    Function Restoring(ByVal Value As Double) As Double




        If Value = 0 Then
            System.Threading.Thread.Sleep(3000)
            Restoring = 1
        Else

            Restoring = Value * Restoring(Math.Ceiling(Value - 1))
        End If

    End Function

    ''' <summary>
    ''' Each profile method resets and shows the progress bar, sets the title, then hands the work
    ''' to tweaks; the UI work stays here and the service changes are left to tweaks.
    ''' </summary>
    Sub defaultsettings()
        applyprogress.Value = 0
        applyprogress.Visible = True
        Me.Text = "Applying Default Settings, Please Wait"
        tweaks.defaultsettings()
    End Sub

    Sub safesettings()
        applyprogress.Value = 0
        applyprogress.Visible = True
        Me.Text = "Applying Safe Settings, Please Wait"
        tweaks.safesettings()
    End Sub

    Sub moderatesettings()
        applyprogress.Value = 0
        applyprogress.Visible = True
        Me.Text = "Applying Moderate Settings, Please Wait"
        ' The Moderate profile maps to tweakedsettings.
        tweaks.tweakedsettings()
    End Sub

    Sub advancedsettings()
        applyprogress.Value = 0
        applyprogress.Visible = True
        Me.Text = "Applying Advanced Settings, Please Wait"
        ' The Advanced profile maps to supertweakedsettings.
        tweaks.supertweakedsettings()
    End Sub

    Sub customsettings()
        applyprogress.Value = 0
        applyprogress.Visible = True
        Me.Text = "Applying Custom Settings, Please Wait"
        tweaks.customsettings()
    End Sub


    ''' <summary>
    ''' Unlike btnapply_Click, there is no confirmation prompt and no combo check; the restore
    ''' option alone decides between the timer and an immediate apply.
    ''' </summary>
    Private Sub btndefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndefaults.Click


        If chkrestore.Checked = True Then
            tmrdefaultrestore.Enabled = True


            'if the checked options is false we don't need to create a system restore point
        ElseIf chkrestore.Checked = False Then
            Call defaultsettings()


        End If


    End Sub


    ''' <summary>
    ''' The timer is switched off first, so this Tick runs once for each button press.
    ''' </summary>
    Private Sub tmrdefaultrestore_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrdefaultrestore.Tick
        tmrdefaultrestore.Enabled = False
        Me.Text = "Generating Restore Point"
        Try
            ' Late-bound binding to the WMI SystemRestore class; a failure here, or in
            ' CreateRestorePoint, ends in the Catch below.
            Dim objWMIService As Object = GetObject("winmgmts:\\.\root\default:Systemrestore")

            ' If binding returned Nothing, the late-bound call below throws, and the Catch shows
            ' the System Restore message.
            If objWMIService IsNot Nothing Then
                applyprogress.Visible = True
                applyprogress.Value = 25
                Me.Cursor = Cursors.WaitCursor
                applyprogress.Value = 60
                Me.Cursor = Cursors.WaitCursor
            End If

            ' CreateRestorePoint returns 0 on success; any other value resets the progress bar and
            ' title and returns without applying the defaults.
            If objWMIService.CreateRestorePoint("SMARTv2 Generated", 16, 100) = 0 Then
                applyprogress.Value = 85
            Else
                MsgBox("There was a problem creating a Restore Point. Check your settings and try again")
                Me.Cursor = Cursors.Default
                tmrdefaultrestore.Enabled = False
                applyprogress.Value = 0
                applyprogress.Visible = False
                Me.Text = "SMARTv2"
                Return

            End If

        Catch exc As Exception
            MsgBox("System Restore is currently disabled, enable System Restore to use this program")
            Me.Cursor = Cursors.Default
            tmrdefaultrestore.Enabled = False
            applyprogress.Value = 0
            applyprogress.Visible = False
            Me.Text = "SMARTv2"
            Return

        End Try

        Try

            ' Runs only once the restore point was created; the handlers above show a message,
            ' reset the progress bar and return.
            defaultsettings()

        Catch
            MsgBox("There was an error applying Default Settings. Try closing the application and reloading.")
        End Try

    End Sub


    ''' <summary>
    ''' Same restore-point steps as tmrdefaultrestore_Tick, with 55 instead of 60 as the middle
    ''' progress value, followed by the profile chosen in cbotweaks.
    ''' </summary>
    Private Sub timrrestore_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timrrestore.Tick
        timrrestore.Enabled = False
        Me.Text = "Generating Restore Point"

        Try
            Dim objWMIService As Object = GetObject("winmgmts:\\.\root\default:Systemrestore")

            If objWMIService IsNot Nothing Then
                applyprogress.Visible = True
                applyprogress.Value = 25
                Me.Cursor = Cursors.WaitCursor
                applyprogress.Value = 55
                Me.Cursor = Cursors.WaitCursor
            End If

            If objWMIService.CreateRestorePoint("SMARTv2 Generated", 16, 100) = 0 Then
                applyprogress.Value = 85
            Else
                MsgBox("There was a problem creating a Restore Point. Check your settings and try again")
                Me.Cursor = Cursors.Default
                timrrestore.Enabled = False
                applyprogress.Value = 0
                applyprogress.Visible = False
                Me.Text = "SMARTv2"
                Return
            End If

        Catch exc As Exception
            MsgBox("System Restore is currently disabled, enable System Restore to use this program")
            Me.Cursor = Cursors.Default
            timrrestore.Enabled = False
            applyprogress.Value = 0
            applyprogress.Visible = False
            Me.Text = "SMARTv2"
            Return

        End Try


        ' Runs only once the restore point was created, repeating the profile choice from
        ' btnapply_Click.
        Try
            If cbotweaks.Text = "Choose Service Tweaks" Then
                MsgBox("You must select a Setting to use before trying to Apply!")
                ' The Return inside the Try ends the handler, so nothing is applied while no
                ' profile is chosen.
                Return
            ElseIf cbotweaks.Text = "Safe Tweaks (The most common)" Then
                safesettings()
            ElseIf cbotweaks.Text = "Moderate Tweaks (Slightly Advanced)" Then
                moderatesettings()
            ElseIf cbotweaks.Text = "Advanced Tweaks (Only for Advanced Users)" Then
                advancedsettings()
            ElseIf cbotweaks.Text = "Custom (User Defined)" Then
                customsettings()
            End If

        Catch
            MsgBox("There was an error Applying Settings. Make sure your settings are correct and try again")
        End Try

    End Sub

    ''' <summary>
    ''' Opens the donation page in the default browser through the shell.
    ''' </summary>
    Private Sub picdonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picdonate.Click
        System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donate@mail.example&item_name=Image//www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donate@mail.example&item_name=SMARTv2 Donation Page    Thank You for your Contribution&&no_shipping=0&no_note=0&currency_code=USD&lc=US&bn=PP%2dDonationsBF&charset=UTF%2d8")
    End Sub

    Private Sub pictwc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictwc.Click
        ' Opens the publisher's web site in the default browser through the shell.
        System.Diagnostics.Process.Start("http://www.publisher.example")
    End Sub

    Private Sub pichelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pichelp.Click
        ' Shows the about form's default instance, so repeated clicks reuse the same window.
        aboutsmart.Show()
    End Sub
End Class
