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
        Dim service As ManagementObject
        ' Holds the return value of each ChangeStartMode call. It is overwritten by the next call
        ' and not read, so a failed change does not stop the remaining blocks.
        Dim output As Object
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
                args(0) = "Manual"
                ' Changing a start mode needs administrative rights. Without them, WMI reports the
                ' failure through the returned code rather than by throwing, so execution
                ' continues to the next block.
                output = service.InvokeMethod("ChangeStartMode", args)
                ' The bar steps whenever a call was made, whether or not it succeeded. It
                ' therefore counts services found, not services changed, and advances less on
                ' systems where some listed names are absent.
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "dfsr" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            ' The MSFTPSVC block here and the MSFtpsvc block later both request Disabled, so the
            ' result is the same whichever casing matches. Under a text compare the service
            ' receives two calls and two progress steps.
            If service("Name").ToString() = "MSFTPSVC" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "emdmgmt" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "ehstart" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            ' This block and the SessionEnv block later both request Manual. Under a
            ' case-sensitive compare, only the literal that matches the installed key name acts.
            ' Under a text compare, both act and the service advances the bar by two steps.
            If service("Name").ToString() = "sessionenv" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "slsvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "sluinotify" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            ' The ntmssvc block here requests Disabled and the NtmsSvc block later requests
            ' Manual. If both literals match one service, the later block runs last and Manual is
            ' the mode that remains.
            If service("Name").ToString() = "ntmssvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SensrSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "AeLookupSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "AppHostSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "AppIDSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Appinfo" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "ALG" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "AppMgmt" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "aspnet_state" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "BITS" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "BFE" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "BDESVC" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "wbengine" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "bthserv" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "PeerDistSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "CertPropSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "NfsClnt" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "KeyIso" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "EventSystem" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "COMSysApp" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Browser" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "VaultSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "CryptSvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "DcomLaunch" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "UxSms" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Dhcp" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "DPS" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WdiServiceHost" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WdiSystemHost" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "defragsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "TrkWks" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "MSDTC" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Dnscache" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "EFS" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "EapHost" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Fax" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "fdPHost" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "FDResPub" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "gpsvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "hkmsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "HomeGroupListener" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "HomeGroupProvider" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "hidserv" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "IISADMIN" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "IKEEXT" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "CISVC" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "UI0Detect" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SharedAccess" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "iphlpsvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "PolicyAgent" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "KtmRm" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "lltdsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "LPDSVC" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Mcx2Svc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "MSMQ" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "MSMQTriggers" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            ' The version suffix is part of the literal. A service of the same family with a
            ' different suffix is not matched and keeps its current mode.
            If service("Name").ToString() = "clr_optimization_v2.0.50727" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "ftpsvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "MSiSCSI" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "swprv" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "MMCSS" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "NetMsmqActivator" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "NetPipeActivator" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next

        For Each service In search.Get
            If service("Name").ToString() = "NetTcpActivator" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "NetTcpPortSharing" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Netlogon" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "napagent" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Netman" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "netprofm" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "NlaSvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "nsi" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "CscService" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WPCSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "PNRPsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "p2psvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "p2pimsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "pla" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "PlugPlay" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "IPBusEnum" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "PNRPAutoReg" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WPDBusEnum" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Power" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Spooler" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "wercplsupport" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "PcaSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "ProtectedStorage" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "QWAVE" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "RasAuto" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "RasMan" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SessionEnv" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "TermService" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "UmRdpService" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "RpcSs" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "RpcLocator" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "RemoteRegistry" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "iprip" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "RemoteAccess" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "RpcEptMapper" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SeaPort" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "seclogon" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SstpSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SamSs" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "wscsvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "LanmanServer" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "ShellHWDetection" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "simptcp" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SCardSvr" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SCPolicySvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SNMP" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SNMPTRAP" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "sppsvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "sppuinotify" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SSDPSRV" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "StorSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SysMain" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SENS" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "TabletInputService" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Schedule" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "lmhosts" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "TapiSrv" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "TlntSvr" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Themes" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "THREADORDER" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "TBS" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "upnphost" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "ProfSvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "vds" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "VSS" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WMSVC" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WebClient" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "AudioSrv" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "AudioEndpointBuilder" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SDRSVC" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WbioSrvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "idsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WcsPlugInService" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "wcncsvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WinDefend" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "wudfsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WerSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Wecsvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "EventLog" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "MpsSvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "FontCache" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "StiSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "msiserver" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "fsssvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Winmgmt" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "ehRecvr" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "ehSched" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WMPNetworkSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "TrustedInstaller" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "FontCache3.0.0.0" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WAS" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WinRM" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WSearch" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "W32Time" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "wuauserv" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WinHttpAutoProxySvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "dot3svc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Wlansvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "wmiApSrv" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "LanmanWorkstation" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "W3SVC" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WwanSvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Alerter" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "ClipSrv" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "ERSvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "FastUserSwitchingCompatibility" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "MSFtpsvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "helpsvc" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "HTTPFilter" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "IASJet" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "ImapiService" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "6to4" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "dmserver" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "dmadmin" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Messenger" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "MHN" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "mnmsrvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "NetDDE" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "NetDDEdsdm" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Nla" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "xmlprov" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "NtLmSsp" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "p2pgasvc" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SysmonLog" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WmdmPmSN" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "RSVP" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "RDSessMgr" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "NtmsSvc" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "SMTPSVC" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "srservice" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "UPS" Then
                Dim args(0) As String
                args(0) = "Disabled"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "Wmi" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "UMWdf" Then
                Dim args(0) As String
                args(0) = "Manual"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        For Each service In search.Get
            If service("Name").ToString() = "WZCSVC" Then
                Dim args(0) As String
                args(0) = "Automatic"
                output = service.InvokeMethod("ChangeStartMode", args)
                main.applyprogress.PerformStep()
            End If
        Next
        ' Refreshing after the last block lets the displayed list show every start mode changed
        ' above.
        main.updateservices()
        ' The timer is disabled before the message box opens. The modal box keeps pumping
        ' messages, so an enabled Windows Forms timer could still tick while the box waits.
        main.timrrestore.Enabled = False
        ' This message appears once every block has run, whatever the individual return codes held
        ' in output were. The box is modal, so the title, cursor and progress reset below wait
        ' until it is dismissed.
        MsgBox("Successfully applied Safe Settings.")
        ' Puts the window title back to its plain form.
        main.Text = "SMARTv2"
        ' Undoes the wait cursor set before the first block.
        main.Cursor = Cursors.Default
        ' Zeroing before hiding makes the next run start from an empty bar rather than from
        ' wherever this run stopped.
        main.applyprogress.Value = 0
        main.applyprogress.Visible = False
    End Sub
End Module
