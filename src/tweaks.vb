Imports System.Management
Partial Module tweaks
    ''' <summary>
    ''' Applies a fixed start mode to each listed Windows service, one name per block, in source
    ''' order. A name the system does not have matches nothing, makes no call and advances no
    ''' progress step. ChangeStartMode changes only the start type; it neither starts nor stops a
    ''' service, so a service set to Disabled keeps running until it is stopped or the machine
    ''' restarts.
    ''' </summary>
    Sub safesettings()
        ' All properties of every service are selected, but only Name is read and only
        ' ChangeStartMode is invoked on the returned objects.
        Dim selectQuery As New ObjectQuery("select * from Win32_Service")
        ' Each search.Get call below runs the query again and returns a fresh collection, so every
        ' block walks the full service list. The cost is blocks times installed services; for
        ' example, 200 blocks over 250 services is 50,000 name comparisons plus 200 WMI queries.
        Dim search As New ManagementObjectSearcher(selectQuery)
        ' One variable serves every loop below; each For Each reassigns it, so after a loop ends
        ' it holds whatever object the enumeration last produced, and no block reads it outside
        ' its own loop.
        Dim service As ManagementObject
        ' Holds the return value of each ChangeStartMode call. It is overwritten by the next call;
        ' a nonzero code, a change that failed, sets failed and does not stop the remaining blocks.
        Dim output As Object
        ' A Boolean starts as False and is only ever set to True below, never cleared, so a single
        ' nonzero return in any one of the blocks is enough to choose the error message at the
        ' end.
        Dim failed As Boolean
        ' The wait cursor is restored only at the end of the method. Nothing here catches
        ' exceptions, so a ManagementException from any query or call leaves the cursor set and
        ' skips every later block and all the closing steps.
        main.Cursor = Cursors.WaitCursor
        ' Every block below follows one pattern: match the exact service key name, pass a
        ' one-element argument array holding the StartMode string, then step the progress bar.
        ' Name is the key of Win32_Service, so a name occurs at most once per enumeration and a
        ' block steps the bar at most once.
        For Each service In search.Get
            ' This string equality follows the project's Option Compare setting. With the default
            ' binary compare it is case-sensitive, so the literal must match the service's key
            ' name exactly, casing included.
            If service("Name").ToString() = "AxInstSV" Then
                ' The array has one element because ChangeStartMode takes a single in-parameter,
                ' which WMI maps from args(0) to StartMode. Automatic, Manual and Disabled are the
                ' only values used in this method.
                Dim args(0) As String
                ' Manual here matches the defaultprofile entry for this name; supertweakedprofile
                ' gives Disabled, so Safe and Advanced differ from the first block on.
                args(0) = "Manual"
                ' Changing a start mode needs administrative rights. Without them, WMI reports the
                ' failure through the returned code rather than by throwing, so execution
                ' continues to the next block.
                output = service.InvokeMethod("ChangeStartMode", args)
                ' Output is declared as Object, so this comparison is resolved at run time against
                ' the returned value; a zero return leaves failed as it was, whatever earlier
                ' blocks set.
                If output <> 0 Then failed = True
                ' The bar steps whenever a call was made, whether or not it succeeded. It
                ' therefore counts services found, not services changed, and advances less on
                ' systems where some listed names are absent.
                main.applyprogress.PerformStep()
            End If
        Next
        ' Like the first block, this one requests Manual, the same mode as defaultprofile; only
        ' supertweakedprofile moves this name to Disabled.
        For Each service In search.Get
            If service("Name").ToString() = "dfsr" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            ' The MSFTPSVC block here and the MSFtpsvc block later both request Disabled, so the
            ' result is the same whichever casing matches. Under a text compare the service
            ' receives two calls and two progress steps.
            If service("Name").ToString() = "MSFTPSVC" Then
                Dim args(0) As String
                ' Disabled here, while defaultprofile lists this name as Automatic; safesettings
                ' therefore turns it off where Defaults would start it with the system.
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in this method and in defaultprofile; supertweakedprofile disables it, so the
        ' three profiles agree only between Safe and Defaults here.
        For Each service In search.Get
            If service("Name").ToString() = "emdmgmt" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Same split as the previous block: Automatic for Safe and Defaults, Disabled for
        ' Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "ehstart" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            ' This block and the SessionEnv block later both request Manual. Under a
            ' case-sensitive compare, only the literal that matches the installed key name acts.
            ' Under a text compare, both act and the service advances the bar by two steps.
            If service("Name").ToString() = "sessionenv" Then
                Dim args(0) As String
                ' Manual agrees with defaultprofile for both this casing and the later SessionEnv
                ' entry; supertweakedprofile disables both, so Advanced reaches the same result
                ' whichever literal matches.
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in every profile shown in this module, so running Safe, Defaults or Advanced
        ' leaves this name with the same start type.
        For Each service In search.Get
            If service("Name").ToString() = "slsvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles; the call still runs, and still steps the bar, even when
        ' the service already has that mode.
        For Each service In search.Get
            If service("Name").ToString() = "sluinotify" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            ' The ntmssvc block here requests Disabled and the NtmsSvc block later requests
            ' Manual. If both literals match one service, the later block runs last and Manual is
            ' the mode that remains.
            If service("Name").ToString() = "ntmssvc" Then
                Dim args(0) As String
                ' Disabled here, yet defaultprofile gives Manual to both this entry and the later
                ' NtmsSvc entry, and supertweakedprofile gives Disabled to both, so only Safe
                ' sends two different modes.
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "SensrSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced; the pattern of this block is
        ' identical to the one before it.
        For Each service In search.Get
            If service("Name").ToString() = "AeLookupSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and in supertweakedprofile, but Automatic in defaultprofile, so this is
        ' one of the names Safe already turns off.
        For Each service In search.Get
            If service("Name").ToString() = "AppHostSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "AppIDSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles, so no profile shown here changes this name away from
        ' Manual.
        For Each service In search.Get
            If service("Name").ToString() = "Appinfo" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults; supertweakedprofile disables it.
        For Each service In search.Get
            If service("Name").ToString() = "ALG" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile restores it to Manual.
        For Each service In search.Get
            If service("Name").ToString() = "AppMgmt" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile restores Manual.
        For Each service In search.Get
            If service("Name").ToString() = "aspnet_state" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual here and in supertweakedprofile, while defaultprofile gives Automatic; Safe and
        ' Advanced agree on this name and both lower it from the Defaults mode.
        For Each service In search.Get
            If service("Name").ToString() = "BITS" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "BFE" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "BDESVC" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "wbengine" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "bthserv" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "PeerDistSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "CertPropSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced, whereas defaultprofile gives Automatic, a jump of two
        ' levels when switching from Defaults to Safe.
        For Each service In search.Get
            If service("Name").ToString() = "NfsClnt" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "KeyIso" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "EventSystem" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "COMSysApp" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults; supertweakedprofile disables it.
        For Each service In search.Get
            If service("Name").ToString() = "Browser" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults; supertweakedprofile disables it.
        For Each service In search.Get
            If service("Name").ToString() = "VaultSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles; this block and the next three form a run of names that
        ' no profile here changes from Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "CryptSvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "DcomLaunch" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "UxSms" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Dhcp" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic for Safe and Defaults; supertweakedprofile disables it, one of the few
        ' Automatic entries that Advanced drops straight to Disabled.
        For Each service In search.Get
            If service("Name").ToString() = "DPS" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "WdiServiceHost" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced, matching the block above.
        For Each service In search.Get
            If service("Name").ToString() = "WdiSystemHost" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "defragsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "TrkWks" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "MSDTC" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Dnscache" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "EFS" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "EapHost" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "Fax" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "fdPHost" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "FDResPub" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "gpsvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "hkmsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults; supertweakedprofile disables it, as it does the provider
        ' entry in the next block.
        For Each service In search.Get
            If service("Name").ToString() = "HomeGroupListener" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "HomeGroupProvider" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "hidserv" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "IISADMIN" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "IKEEXT" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "CISVC" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "UI0Detect" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled in all three profiles, so even applying Defaults leaves this name Disabled.
        For Each service In search.Get
            If service("Name").ToString() = "SharedAccess" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "iphlpsvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "PolicyAgent" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "KtmRm" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "lltdsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "LPDSVC" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Mcx2Svc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic, as it does for the next
        ' block.
        For Each service In search.Get
            If service("Name").ToString() = "MSMQ" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "MSMQTriggers" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            ' The version suffix is part of the literal. A service of the same family with a
            ' different suffix is not matched and keeps its current mode.
            If service("Name").ToString() = "clr_optimization_v2.0.50727" Then
                Dim args(0) As String
                ' Manual in all three profiles; each profile carries the same suffixed literal, so
                ' all three miss a differently suffixed service alike.
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "ftpsvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "MSiSCSI" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "swprv" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "MMCSS" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic, the first of three
        ' activator names handled the same way.
        For Each service In search.Get
            If service("Name").ToString() = "NetMsmqActivator" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "NetPipeActivator" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next

        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "NetTcpActivator" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "NetTcpPortSharing" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "Netlogon" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "napagent" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Netman" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "netprofm" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles; a later block matches a different, shorter name and is
        ' not affected by this one, since the compare is on the whole string.
        For Each service In search.Get
            If service("Name").ToString() = "NlaSvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "nsi" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "CscService" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "WPCSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced; the next two blocks follow the same
        ' split.
        For Each service In search.Get
            If service("Name").ToString() = "PNRPsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "p2psvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "p2pimsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "pla" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "PlugPlay" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "IPBusEnum" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "PNRPAutoReg" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "WPDBusEnum" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Power" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Spooler" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "wercplsupport" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual here, while defaultprofile gives Automatic and supertweakedprofile gives
        ' Disabled, so each of the three profiles sets a different mode for this name.
        For Each service In search.Get
            If service("Name").ToString() = "PcaSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "ProtectedStorage" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "QWAVE" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "RasAuto" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "RasMan" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Same mode as the sessionenv block; under a case-sensitive compare, whichever of the two
        ' literals matches the installed key name is the one that steps the bar.
        For Each service In search.Get
            If service("Name").ToString() = "SessionEnv" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "TermService" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "UmRdpService" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "RpcSs" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "RpcLocator" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "RemoteRegistry" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "iprip" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "RemoteAccess" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "RpcEptMapper" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "SeaPort" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "seclogon" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "SstpSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "SamSs" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "wscsvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "LanmanServer" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "ShellHWDetection" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "simptcp" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual, as it does for the next
        ' block.
        For Each service In search.Get
            If service("Name").ToString() = "SCardSvr" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "SCPolicySvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic, while the trap entry in
        ' the next block is Manual there.
        For Each service In search.Get
            If service("Name").ToString() = "SNMP" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "SNMPTRAP" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "sppsvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "sppuinotify" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "SSDPSRV" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "StorSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "SysMain" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "SENS" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "TabletInputService" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Schedule" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "lmhosts" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "TapiSrv" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "TlntSvr" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Themes" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles; the literal is upper case, so under a binary compare a
        ' service whose key differs only in casing is not matched.
        For Each service In search.Get
            If service("Name").ToString() = "THREADORDER" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "TBS" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "upnphost" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "ProfSvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "vds" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "VSS" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "WMSVC" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "WebClient" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles, together with the endpoint entry in the next block.
        For Each service In search.Get
            If service("Name").ToString() = "AudioSrv" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "AudioEndpointBuilder" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "SDRSVC" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "WbioSrvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "idsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "WcsPlugInService" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "wcncsvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "WinDefend" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "wudfsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "WerSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "Wecsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "EventLog" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "MpsSvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual here and in supertweakedprofile, while defaultprofile gives Automatic; the
        ' suffixed name in a later block is a separate literal with Manual in all three.
        For Each service In search.Get
            If service("Name").ToString() = "FontCache" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "StiSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "msiserver" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "fsssvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles; this service is reached through the same WMI query that
        ' enumerates it.
        For Each service In search.Get
            If service("Name").ToString() = "Winmgmt" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "ehRecvr" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "ehSched" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "WMPNetworkSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "TrustedInstaller" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles; the dotted suffix is part of the key name being compared,
        ' so it must match character for character.
        For Each service In search.Get
            If service("Name").ToString() = "FontCache3.0.0.0" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "WAS" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "WinRM" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "WSearch" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "W32Time" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "wuauserv" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "WinHttpAutoProxySvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "dot3svc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Wlansvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "wmiApSrv" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "LanmanWorkstation" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual here, Automatic in defaultprofile and Disabled in supertweakedprofile, so the
        ' three profiles again each choose a different mode.
        For Each service In search.Get
            If service("Name").ToString() = "W3SVC" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic here, higher than the Manual in defaultprofile; supertweakedprofile disables
        ' it, so this is a name that Safe raises above Defaults.
        For Each service In search.Get
            If service("Name").ToString() = "WwanSvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Alerter" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "ClipSrv" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "ERSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "FastUserSwitchingCompatibility" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic to this casing and to the
        ' MSFTPSVC casing alike.
        For Each service In search.Get
            If service("Name").ToString() = "MSFtpsvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "helpsvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "HTTPFilter" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "IASJet" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "ImapiService" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic. The literal starts with
        ' a digit, which has no effect on the string compare.
        For Each service In search.Get
            If service("Name").ToString() = "6to4" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual here and in supertweakedprofile; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "dmserver" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "dmadmin" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Messenger" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "MHN" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "mnmsrvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled in all three profiles, as is the longer name in the next block, which is
        ' compared as a separate whole string.
        For Each service In search.Get
            If service("Name").ToString() = "NetDDE" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "NetDDEdsdm" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "Nla" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "xmlprov" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual in all three profiles.
        For Each service In search.Get
            If service("Name").ToString() = "NtLmSsp" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "p2pgasvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "SysmonLog" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "WmdmPmSN" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "RSVP" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "RDSessMgr" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Under a text compare this block matches the same service as the ntmssvc block, so that
        ' service is set twice in one run and steps the bar twice.
        For Each service In search.Get
            If service("Name").ToString() = "NtmsSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Automatic.
        For Each service In search.Get
            If service("Name").ToString() = "SMTPSVC" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "srservice" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Disabled here and for Advanced; defaultprofile gives Manual.
        For Each service In search.Get
            If service("Name").ToString() = "UPS" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced; the compare is on the whole name,
        ' so services whose names only begin with these letters do not match.
        For Each service In search.Get
            If service("Name").ToString() = "Wmi" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Manual for Safe and Defaults, Disabled for Advanced.
        For Each service In search.Get
            If service("Name").ToString() = "UMWdf" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic for Safe and Defaults, Disabled for Advanced; this is the last block, so its
        ' step is the final one before the closing steps.
        For Each service In search.Get
            If service("Name").ToString() = "WZCSVC" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                If output <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Refreshing after the last block lets the displayed list show every start mode changed
        ' above.
        main.updateservices()
        ' The timer is disabled before the message box opens. The modal box keeps pumping
        ' messages, so an enabled Windows Forms timer could still tick while the box waits.
        main.timrrestore.Enabled = False
        ' This message appears once every block has run; it tells of the failure where any block's
        ' call returned a nonzero code. The box is modal, so the title, cursor and progress reset
        ' below wait until it is dismissed.
        If failed Then
            ' The text names only one likely cause, missing rights, though any nonzero return from
            ' any block leads here; the box does not say which services failed.
            MsgBox("There was an error applying Safe Settings. Some services could not be changed; run SMARTv2 as an administrator and try again.")
        Else
            ' Shown only when failed stayed False, which also holds when none of the listed names
            ' exist and no call was made at all.
            MsgBox("Successfully applied Safe Settings.")
        End If
        ' Puts the window title back to its plain form.
        main.Text = "SMARTv2"
        ' Undoes the wait cursor set before the first block.
        main.Cursor = Cursors.Default
        ' Zeroing before hiding makes the next run start from an empty bar rather than from
        ' wherever this run stopped.
        main.applyprogress.Value = 0
        ' This method never sets the bar's maximum or makes it visible; it only steps it and,
        ' here, hides it.
        main.applyprogress.Visible = False
    End Sub

    ''' <summary>
    ''' The Defaults profile, in the order of safesettings: the start type that Windows gives each
    ''' service, or the one it is installed with where it comes with a feature.
    ''' </summary>
    Private ReadOnly defaultprofile As String(,) = {
        {"AxInstSV", "Manual"},
        {"dfsr", "Manual"},
        {"MSFTPSVC", "Automatic"},
        {"emdmgmt", "Automatic"},
        {"ehstart", "Automatic"},
        {"sessionenv", "Manual"},
        {"slsvc", "Automatic"},
        {"sluinotify", "Manual"},
        {"ntmssvc", "Manual"},
        {"SensrSvc", "Manual"},
        {"AeLookupSvc", "Manual"},
        {"AppHostSvc", "Automatic"},
        {"AppIDSvc", "Manual"},
        {"Appinfo", "Manual"},
        {"ALG", "Manual"},
        {"AppMgmt", "Manual"},
        {"aspnet_state", "Manual"},
        {"BITS", "Automatic"},
        {"BFE", "Automatic"},
        {"BDESVC", "Manual"},
        {"wbengine", "Manual"},
        {"bthserv", "Manual"},
        {"PeerDistSvc", "Manual"},
        {"CertPropSvc", "Manual"},
        {"NfsClnt", "Automatic"},
        {"KeyIso", "Manual"},
        {"EventSystem", "Automatic"},
        {"COMSysApp", "Manual"},
        {"Browser", "Manual"},
        {"VaultSvc", "Manual"},
        {"CryptSvc", "Automatic"},
        {"DcomLaunch", "Automatic"},
        {"UxSms", "Automatic"},
        {"Dhcp", "Automatic"},
        {"DPS", "Automatic"},
        {"WdiServiceHost", "Manual"},
        {"WdiSystemHost", "Manual"},
        {"defragsvc", "Manual"},
        {"TrkWks", "Automatic"},
        {"MSDTC", "Manual"},
        {"Dnscache", "Automatic"},
        {"EFS", "Manual"},
        {"EapHost", "Manual"},
        {"Fax", "Manual"},
        {"fdPHost", "Manual"},
        {"FDResPub", "Automatic"},
        {"gpsvc", "Automatic"},
        {"hkmsvc", "Manual"},
        {"HomeGroupListener", "Manual"},
        {"HomeGroupProvider", "Manual"},
        {"hidserv", "Manual"},
        {"IISADMIN", "Automatic"},
        {"IKEEXT", "Manual"},
        {"CISVC", "Manual"},
        {"UI0Detect", "Manual"},
        {"SharedAccess", "Disabled"},
        {"iphlpsvc", "Automatic"},
        {"PolicyAgent", "Manual"},
        {"KtmRm", "Manual"},
        {"lltdsvc", "Manual"},
        {"LPDSVC", "Automatic"},
        {"Mcx2Svc", "Disabled"},
        {"MSMQ", "Automatic"},
        {"MSMQTriggers", "Automatic"},
        {"clr_optimization_v2.0.50727", "Manual"},
        {"ftpsvc", "Automatic"},
        {"MSiSCSI", "Manual"},
        {"swprv", "Manual"},
        {"MMCSS", "Automatic"},
        {"NetMsmqActivator", "Automatic"},
        {"NetPipeActivator", "Automatic"},
        {"NetTcpActivator", "Automatic"},
        {"NetTcpPortSharing", "Disabled"},
        {"Netlogon", "Manual"},
        {"napagent", "Manual"},
        {"Netman", "Manual"},
        {"netprofm", "Manual"},
        {"NlaSvc", "Automatic"},
        {"nsi", "Automatic"},
        {"CscService", "Automatic"},
        {"WPCSvc", "Manual"},
        {"PNRPsvc", "Manual"},
        {"p2psvc", "Manual"},
        {"p2pimsvc", "Manual"},
        {"pla", "Manual"},
        {"PlugPlay", "Automatic"},
        {"IPBusEnum", "Manual"},
        {"PNRPAutoReg", "Manual"},
        {"WPDBusEnum", "Manual"},
        {"Power", "Automatic"},
        {"Spooler", "Automatic"},
        {"wercplsupport", "Manual"},
        {"PcaSvc", "Automatic"},
        {"ProtectedStorage", "Manual"},
        {"QWAVE", "Manual"},
        {"RasAuto", "Manual"},
        {"RasMan", "Manual"},
        {"SessionEnv", "Manual"},
        {"TermService", "Manual"},
        {"UmRdpService", "Manual"},
        {"RpcSs", "Automatic"},
        {"RpcLocator", "Manual"},
        {"RemoteRegistry", "Manual"},
        {"iprip", "Automatic"},
        {"RemoteAccess", "Disabled"},
        {"RpcEptMapper", "Automatic"},
        {"SeaPort", "Automatic"},
        {"seclogon", "Manual"},
        {"SstpSvc", "Manual"},
        {"SamSs", "Automatic"},
        {"wscsvc", "Automatic"},
        {"LanmanServer", "Automatic"},
        {"ShellHWDetection", "Automatic"},
        {"simptcp", "Automatic"},
        {"SCardSvr", "Manual"},
        {"SCPolicySvc", "Manual"},
        {"SNMP", "Automatic"},
        {"SNMPTRAP", "Manual"},
        {"sppsvc", "Automatic"},
        {"sppuinotify", "Manual"},
        {"SSDPSRV", "Manual"},
        {"StorSvc", "Manual"},
        {"SysMain", "Automatic"},
        {"SENS", "Automatic"},
        {"TabletInputService", "Manual"},
        {"Schedule", "Automatic"},
        {"lmhosts", "Automatic"},
        {"TapiSrv", "Manual"},
        {"TlntSvr", "Disabled"},
        {"Themes", "Automatic"},
        {"THREADORDER", "Manual"},
        {"TBS", "Manual"},
        {"upnphost", "Manual"},
        {"ProfSvc", "Automatic"},
        {"vds", "Manual"},
        {"VSS", "Manual"},
        {"WMSVC", "Manual"},
        {"WebClient", "Manual"},
        {"AudioSrv", "Automatic"},
        {"AudioEndpointBuilder", "Automatic"},
        {"SDRSVC", "Manual"},
        {"WbioSrvc", "Manual"},
        {"idsvc", "Manual"},
        {"WcsPlugInService", "Manual"},
        {"wcncsvc", "Manual"},
        {"WinDefend", "Automatic"},
        {"wudfsvc", "Manual"},
        {"WerSvc", "Manual"},
        {"Wecsvc", "Manual"},
        {"EventLog", "Automatic"},
        {"MpsSvc", "Automatic"},
        {"FontCache", "Automatic"},
        {"StiSvc", "Manual"},
        {"msiserver", "Manual"},
        {"fsssvc", "Manual"},
        {"Winmgmt", "Automatic"},
        {"ehRecvr", "Manual"},
        {"ehSched", "Manual"},
        {"WMPNetworkSvc", "Manual"},
        {"TrustedInstaller", "Manual"},
        {"FontCache3.0.0.0", "Manual"},
        {"WAS", "Manual"},
        {"WinRM", "Manual"},
        {"WSearch", "Automatic"},
        {"W32Time", "Manual"},
        {"wuauserv", "Automatic"},
        {"WinHttpAutoProxySvc", "Manual"},
        {"dot3svc", "Manual"},
        {"Wlansvc", "Automatic"},
        {"wmiApSrv", "Manual"},
        {"LanmanWorkstation", "Automatic"},
        {"W3SVC", "Automatic"},
        {"WwanSvc", "Manual"},
        {"Alerter", "Disabled"},
        {"ClipSrv", "Disabled"},
        {"ERSvc", "Automatic"},
        {"FastUserSwitchingCompatibility", "Manual"},
        {"MSFtpsvc", "Automatic"},
        {"helpsvc", "Automatic"},
        {"HTTPFilter", "Manual"},
        {"IASJet", "Manual"},
        {"ImapiService", "Manual"},
        {"6to4", "Automatic"},
        {"dmserver", "Automatic"},
        {"dmadmin", "Manual"},
        {"Messenger", "Disabled"},
        {"MHN", "Manual"},
        {"mnmsrvc", "Manual"},
        {"NetDDE", "Disabled"},
        {"NetDDEdsdm", "Disabled"},
        {"Nla", "Manual"},
        {"xmlprov", "Manual"},
        {"NtLmSsp", "Manual"},
        {"p2pgasvc", "Manual"},
        {"SysmonLog", "Manual"},
        {"WmdmPmSN", "Manual"},
        {"RSVP", "Manual"},
        {"RDSessMgr", "Manual"},
        {"NtmsSvc", "Manual"},
        {"SMTPSVC", "Automatic"},
        {"srservice", "Automatic"},
        {"UPS", "Manual"},
        {"Wmi", "Manual"},
        {"UMWdf", "Manual"},
        {"WZCSVC", "Automatic"}
    }

    ''' <summary>
    ''' The Advanced profile, in the order of safesettings: the Moderate profile of
    ''' tweakedsettings with 26 more services Disabled.
    ''' </summary>
    Private ReadOnly supertweakedprofile As String(,) = {
        {"AxInstSV", "Disabled"},
        {"dfsr", "Disabled"},
        {"MSFTPSVC", "Disabled"},
        {"emdmgmt", "Disabled"},
        {"ehstart", "Disabled"},
        {"sessionenv", "Disabled"},
        {"slsvc", "Automatic"},
        {"sluinotify", "Manual"},
        {"ntmssvc", "Disabled"},
        {"SensrSvc", "Disabled"},
        {"AeLookupSvc", "Disabled"},
        {"AppHostSvc", "Disabled"},
        {"AppIDSvc", "Manual"},
        {"Appinfo", "Manual"},
        {"ALG", "Disabled"},
        {"AppMgmt", "Disabled"},
        {"aspnet_state", "Disabled"},
        {"BITS", "Manual"},
        {"BFE", "Automatic"},
        {"BDESVC", "Disabled"},
        {"wbengine", "Disabled"},
        {"bthserv", "Disabled"},
        {"PeerDistSvc", "Disabled"},
        {"CertPropSvc", "Disabled"},
        {"NfsClnt", "Disabled"},
        {"KeyIso", "Manual"},
        {"EventSystem", "Automatic"},
        {"COMSysApp", "Manual"},
        {"Browser", "Disabled"},
        {"VaultSvc", "Disabled"},
        {"CryptSvc", "Automatic"},
        {"DcomLaunch", "Automatic"},
        {"UxSms", "Automatic"},
        {"Dhcp", "Automatic"},
        {"DPS", "Disabled"},
        {"WdiServiceHost", "Disabled"},
        {"WdiSystemHost", "Disabled"},
        {"defragsvc", "Manual"},
        {"TrkWks", "Disabled"},
        {"MSDTC", "Manual"},
        {"Dnscache", "Automatic"},
        {"EFS", "Disabled"},
        {"EapHost", "Manual"},
        {"Fax", "Disabled"},
        {"fdPHost", "Disabled"},
        {"FDResPub", "Disabled"},
        {"gpsvc", "Automatic"},
        {"hkmsvc", "Disabled"},
        {"HomeGroupListener", "Disabled"},
        {"HomeGroupProvider", "Disabled"},
        {"hidserv", "Disabled"},
        {"IISADMIN", "Disabled"},
        {"IKEEXT", "Disabled"},
        {"CISVC", "Disabled"},
        {"UI0Detect", "Disabled"},
        {"SharedAccess", "Disabled"},
        {"iphlpsvc", "Disabled"},
        {"PolicyAgent", "Disabled"},
        {"KtmRm", "Manual"},
        {"lltdsvc", "Disabled"},
        {"LPDSVC", "Disabled"},
        {"Mcx2Svc", "Disabled"},
        {"MSMQ", "Disabled"},
        {"MSMQTriggers", "Disabled"},
        {"clr_optimization_v2.0.50727", "Manual"},
        {"ftpsvc", "Disabled"},
        {"MSiSCSI", "Disabled"},
        {"swprv", "Manual"},
        {"MMCSS", "Automatic"},
        {"NetMsmqActivator", "Disabled"},
        {"NetPipeActivator", "Disabled"},
        {"NetTcpActivator", "Disabled"},
        {"NetTcpPortSharing", "Disabled"},
        {"Netlogon", "Disabled"},
        {"napagent", "Disabled"},
        {"Netman", "Manual"},
        {"netprofm", "Manual"},
        {"NlaSvc", "Automatic"},
        {"nsi", "Automatic"},
        {"CscService", "Disabled"},
        {"WPCSvc", "Disabled"},
        {"PNRPsvc", "Disabled"},
        {"p2psvc", "Disabled"},
        {"p2pimsvc", "Disabled"},
        {"pla", "Disabled"},
        {"PlugPlay", "Automatic"},
        {"IPBusEnum", "Disabled"},
        {"PNRPAutoReg", "Disabled"},
        {"WPDBusEnum", "Disabled"},
        {"Power", "Automatic"},
        {"Spooler", "Automatic"},
        {"wercplsupport", "Disabled"},
        {"PcaSvc", "Disabled"},
        {"ProtectedStorage", "Manual"},
        {"QWAVE", "Disabled"},
        {"RasAuto", "Disabled"},
        {"RasMan", "Manual"},
        {"SessionEnv", "Disabled"},
        {"TermService", "Disabled"},
        {"UmRdpService", "Disabled"},
        {"RpcSs", "Automatic"},
        {"RpcLocator", "Disabled"},
        {"RemoteRegistry", "Disabled"},
        {"iprip", "Disabled"},
        {"RemoteAccess", "Disabled"},
        {"RpcEptMapper", "Automatic"},
        {"SeaPort", "Disabled"},
        {"seclogon", "Manual"},
        {"SstpSvc", "Disabled"},
        {"SamSs", "Automatic"},
        {"wscsvc", "Disabled"},
        {"LanmanServer", "Automatic"},
        {"ShellHWDetection", "Automatic"},
        {"simptcp", "Disabled"},
        {"SCardSvr", "Disabled"},
        {"SCPolicySvc", "Disabled"},
        {"SNMP", "Disabled"},
        {"SNMPTRAP", "Disabled"},
        {"sppsvc", "Automatic"},
        {"sppuinotify", "Manual"},
        {"SSDPSRV", "Disabled"},
        {"StorSvc", "Disabled"},
        {"SysMain", "Disabled"},
        {"SENS", "Automatic"},
        {"TabletInputService", "Disabled"},
        {"Schedule", "Automatic"},
        {"lmhosts", "Automatic"},
        {"TapiSrv", "Disabled"},
        {"TlntSvr", "Disabled"},
        {"Themes", "Automatic"},
        {"THREADORDER", "Manual"},
        {"TBS", "Disabled"},
        {"upnphost", "Disabled"},
        {"ProfSvc", "Automatic"},
        {"vds", "Manual"},
        {"VSS", "Manual"},
        {"WMSVC", "Disabled"},
        {"WebClient", "Disabled"},
        {"AudioSrv", "Automatic"},
        {"AudioEndpointBuilder", "Automatic"},
        {"SDRSVC", "Disabled"},
        {"WbioSrvc", "Disabled"},
        {"idsvc", "Disabled"},
        {"WcsPlugInService", "Disabled"},
        {"wcncsvc", "Disabled"},
        {"WinDefend", "Automatic"},
        {"wudfsvc", "Manual"},
        {"WerSvc", "Disabled"},
        {"Wecsvc", "Disabled"},
        {"EventLog", "Automatic"},
        {"MpsSvc", "Automatic"},
        {"FontCache", "Manual"},
        {"StiSvc", "Manual"},
        {"msiserver", "Manual"},
        {"fsssvc", "Disabled"},
        {"Winmgmt", "Automatic"},
        {"ehRecvr", "Disabled"},
        {"ehSched", "Disabled"},
        {"WMPNetworkSvc", "Disabled"},
        {"TrustedInstaller", "Manual"},
        {"FontCache3.0.0.0", "Manual"},
        {"WAS", "Disabled"},
        {"WinRM", "Disabled"},
        {"WSearch", "Disabled"},
        {"W32Time", "Manual"},
        {"wuauserv", "Automatic"},
        {"WinHttpAutoProxySvc", "Disabled"},
        {"dot3svc", "Manual"},
        {"Wlansvc", "Automatic"},
        {"wmiApSrv", "Manual"},
        {"LanmanWorkstation", "Automatic"},
        {"W3SVC", "Disabled"},
        {"WwanSvc", "Disabled"},
        {"Alerter", "Disabled"},
        {"ClipSrv", "Disabled"},
        {"ERSvc", "Disabled"},
        {"FastUserSwitchingCompatibility", "Disabled"},
        {"MSFtpsvc", "Disabled"},
        {"helpsvc", "Disabled"},
        {"HTTPFilter", "Disabled"},
        {"IASJet", "Disabled"},
        {"ImapiService", "Disabled"},
        {"6to4", "Disabled"},
        {"dmserver", "Manual"},
        {"dmadmin", "Manual"},
        {"Messenger", "Disabled"},
        {"MHN", "Disabled"},
        {"mnmsrvc", "Disabled"},
        {"NetDDE", "Disabled"},
        {"NetDDEdsdm", "Disabled"},
        {"Nla", "Manual"},
        {"xmlprov", "Disabled"},
        {"NtLmSsp", "Manual"},
        {"p2pgasvc", "Disabled"},
        {"SysmonLog", "Disabled"},
        {"WmdmPmSN", "Disabled"},
        {"RSVP", "Disabled"},
        {"RDSessMgr", "Disabled"},
        {"NtmsSvc", "Disabled"},
        {"SMTPSVC", "Disabled"},
        {"srservice", "Disabled"},
        {"UPS", "Disabled"},
        {"Wmi", "Disabled"},
        {"UMWdf", "Disabled"},
        {"WZCSVC", "Disabled"}
    }

    ''' <summary>
    ''' Runs the Defaults profile through the shared walker; the word passed in is placed in both
    ''' the success and the error message.
    ''' </summary>
    Sub defaultsettings()
        ' With "Default", a clean run shows "Successfully applied Default Settings."
        applyprofile(defaultprofile, "Default")
    End Sub

    ''' <summary>
    ''' Runs the Advanced profile through the same walker as Defaults, so both share the cost,
    ''' ordering and closing steps of applyprofile.
    ''' </summary>
    Sub supertweakedsettings()
        ' With "Advanced", a run in which any call returns nonzero shows "There was an error
        ' applying Advanced Settings." followed by the advice about administrator rights.
        applyprofile(supertweakedprofile, "Advanced")
    End Sub

    ''' <summary>
    ''' Walks a profile as safesettings walks its blocks: each name in order, matched exactly,
    ''' gets ChangeStartMode with its mode and one progress step; then the list is refreshed and
    ''' the success message shown, or the error message where a call returned a nonzero code,
    ''' with the same closing steps.
    ''' </summary>
    Private Sub applyprofile(ByVal profile As String(,), ByVal name As String)
        ' A single searcher serves every row; each search.Get below reruns the query, so a profile
        ' of 3 rows over 250 services makes 3 queries and 750 name comparisons.
        Dim search As New ManagementObjectSearcher(New ObjectQuery("select * from Win32_Service"))
        ' Starts False and is only set to True, so one failing row decides the message for the
        ' whole profile.
        Dim failed As Boolean
        ' As in safesettings, nothing here catches exceptions, so a WMI exception leaves this
        ' cursor set and skips every later row and the closing steps.
        main.Cursor = Cursors.WaitCursor
        ' GetUpperBound(0) is the last row index: a 3-row profile runs i from 0 to 2, and a
        ' profile with no rows gives -1, so the loop body never runs and the success message
        ' appears.
        For i As Integer = 0 To profile.GetUpperBound(0)
            ' The outer loop is rows and the inner loop is services, so profile order is the order
            ' in which modes are applied; a name listed twice is set twice, the later row last.
            For Each service As ManagementObject In search.Get
                ' Column 0 of the row is the service key name, compared exactly as in
                ' safesettings, so casing rules and duplicate-casing effects carry over unchanged.
                If service("Name").ToString() = profile(i, 0) Then
                    ' Column 1 is the mode, wrapped in a one-element array as ChangeStartMode
                    ' needs; the return value is compared with 0 directly instead of being kept.
                    If service.InvokeMethod("ChangeStartMode", New String() {profile(i, 1)}) <> 0 Then failed = True
                    ' One step per call made, counting services found rather than services
                    ' changed, the same as safesettings.
                    main.applyprogress.PerformStep()
                End If
            Next
        Next
        ' Called only after every row has been walked, so the refresh happens once rather than per
        ' service.
        main.updateservices()
        ' Disabled before the modal box opens, for the same reason as in safesettings.
        main.timrrestore.Enabled = False
        If failed Then
            ' The profile word is placed between fixed text, so "Advanced" yields "There was an
            ' error applying Advanced Settings."
            MsgBox("There was an error applying " & name & " Settings. Some services could not be changed; run SMARTv2 as an administrator and try again.")
        Else
            ' Shown when no call returned nonzero, including when no row matched any installed
            ' service.
            MsgBox("Successfully applied " & name & " Settings.")
        End If
        ' Restores the same plain title that safesettings sets.
        main.Text = "SMARTv2"
        main.Cursor = Cursors.Default
        ' Zeroed before hiding so the next run, by any profile, starts from an empty bar.
        main.applyprogress.Value = 0
        main.applyprogress.Visible = False
    End Sub
End Module
