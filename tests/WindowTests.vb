Imports System.IO
Imports System.Reflection

''' <summary>
''' Drives the program's own main window, the default instance that the tweaks module and the
''' description form read, on the tests' one thread, and answers its message boxes.
''' </summary>
Public MustInherit Class WindowTests

    Protected Shared ReadOnly Messages As New List(Of String)
    Protected Shared Answer As DialogResult
    Private Shared WithEvents answerer As New Timer With {.Interval = 50}

    Protected Shared ReadOnly TablePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "services.txt")
    Protected Shared ReadOnly RestorePointPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SMARTv2 Generated.restorepoint")
    Protected Shared ReadOnly CustomListPath As String = Path.Combine(Application.StartupPath, "Custom_DONOTMODIFY.txt")

    ''' <summary>
    ''' Each test starts from a fresh copy of the stand-in's service table, writable as for an
    ''' administrator, with no restore point and no custom list, and the window showing that table.
    ''' </summary>
    Protected Sub New()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fresh-services.txt"), TablePath, True)
        File.SetAttributes(TablePath, FileAttributes.Normal)
        File.Delete(RestorePointPath)
        File.Delete(CustomListPath)
        Messages.Clear()
        Answer = DialogResult.Yes
        answerer.Start()
        Window.Show()
        Window.cbotweaks.SelectedIndex = -1
        Window.cbotweaks.Text = "Choose Service Tweaks"
        Window.chkrestore.Checked = False
        Window.refreshservices()
    End Sub

    Protected Shared ReadOnly Property Window() As SMARTv2.main
        Get
            Return SMARTv2.My.MyProject.Forms.main
        End Get
    End Property

    ' Answers each open message box, keeping its text.
    Private Shared Sub answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If box.Modal Then
                Messages.Add(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
                box.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lets the window's timers and message boxes run until the message shows.
    ''' </summary>
    Protected Shared Sub WaitFor(ByVal message As String)
        Dim until As DateTime = DateTime.Now.AddSeconds(20)
        While Not Messages.Contains(message) And DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.Contains(message, Messages)
    End Sub

    ''' <summary>
    ''' Raises an event that a user's mouse raises, through the control's protected On method.
    ''' </summary>
    Protected Shared Sub Raise(ByVal control As Control, ByVal onEvent As String, ByVal e As EventArgs)
        control.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, New Object() {e})
    End Sub

    ''' <summary>
    ''' A read-only service table stands for a user who isn't an administrator.
    ''' </summary>
    Protected Shared Sub NotAnAdministrator()
        File.SetAttributes(TablePath, FileAttributes.ReadOnly)
    End Sub

    Protected Shared Function Row(ByVal serviceName As String) As ListViewItem
        Return Window.listservices.Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = serviceName)
    End Function

    Protected Shared Sub SelectRow(ByVal serviceName As String)
        Window.listservices.SelectedItems.Clear()
        Row(serviceName).Selected = True
    End Sub

    ''' <summary>
    ''' The field of a service in the stand-in's table file: 2 is its state, 3 its start mode.
    ''' </summary>
    Protected Shared Function Table(ByVal serviceName As String, ByVal field As Integer) As String
        Return File.ReadAllLines(TablePath).Select(Function(line) line.Split("|"c)).Single(Function(fields) fields(0) = serviceName)(field)
    End Function

    ''' <summary>
    ''' Each service holds its start mode both in the table and in the list's Startup Type column.
    ''' </summary>
    Protected Shared Sub AssertStartModes(ByVal ParamArray modes As String())
        For i As Integer = 0 To modes.Length - 1 Step 2
            Assert.Equal(modes(i + 1), Table(modes(i), 3))
            Assert.Equal(modes(i + 1), Row(modes(i)).SubItems(3).Text)
        Next
    End Sub

End Class
