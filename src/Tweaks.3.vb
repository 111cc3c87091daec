Imports Microsoft.Win32
Imports System.Management
Module tweaks

    Public Sub customsettings()

        Dim i As Integer

        'get services
        Dim objectQuery As New ObjectQuery("select * from Win32_Service")
        Dim objectSearcher As New ManagementObjectSearcher(objectQuery)
        main.Cursor = Cursors.WaitCursor

        ' With an empty list this loop is skipped and the success message still shows.
        For i = 0 To main.listevent.Items.Count - 1 Step 1
            Dim Service As ManagementObject

            ' Get() reruns the WMI query for every list row.
            For Each Service In objectSearcher.Get()
                Dim parameters As [String]()

                If Service("Name").ToString = main.listevent.Items.Item(i).SubItems(0).Text Then

                    parameters = {main.listevent.Items.Item(i).SubItems(3).Text}
                    Dim StartMode As Object = Service.InvokeMethod("ChangeStartMode", parameters)
                    ' Steps only for rows matching a service name; unmatched rows never advance
                    ' the bar.
                    main.applyprogress.PerformStep()
                End If
            Next Service

        Next i

        main.updateservices()
        main.timrrestore.Enabled = False
        MsgBox("Successfully applied Custom Settings.")
        main.Text = "SMARTv2"
        main.Cursor = Cursors.Default
        main.applyprogress.Value = 0
        main.applyprogress.Visible = False

    End Sub

End Module
