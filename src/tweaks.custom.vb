' Applies the start mode chosen in each row of main.listservices to the matching Windows service
' through WMI, then refreshes the list and resets the cursor, title and progress bar. Any nonzero
' ChangeStartMode result marks the run as failed for the closing message.
Imports Microsoft.Win32
Imports System.Management
Module tweaks

    Public Sub customsettings()

        Dim i As Integer
        Dim failed As Boolean

        'get services
        Dim objectQuery As New ObjectQuery("select * from Win32_Service")
        Dim objectSearcher As New ManagementObjectSearcher(objectQuery)
        main.Cursor = Cursors.WaitCursor

        For i = 0 To main.listservices.Items.Count - 1 Step 1
            Dim Service As ManagementObject

            ' Get runs the WMI query again for every list row, and a service is changed only when
            ' its name equals the row's first column.
            For Each Service In objectSearcher.Get()
                Dim parameters As String()

                If Service("Name").ToString = main.listservices.Items.Item(i).SubItems(0).Text Then

                    parameters = {main.listservices.Items.Item(i).SubItems(3).Text}
                    Dim result As Object = Service.InvokeMethod("ChangeStartMode", parameters)
                    ' ChangeStartMode returns zero on success, and failed stays True once it is
                    ' set.
                    If result <> 0 Then failed = True
                    main.applyprogress.PerformStep()
                End If
            Next Service

        Next i

        main.updateservices()
        main.timrrestore.Enabled = False
        If failed Then
            MsgBox("There was an error applying Custom Settings. Some services could not be changed; run SMARTv2 as an administrator and try again.")
        Else
            MsgBox("Successfully applied Custom Settings.")
        End If
        main.Text = "SMARTv2"
        main.Cursor = Cursors.Default
        main.applyprogress.Value = 0
        main.applyprogress.Visible = False

    End Sub

End Module
