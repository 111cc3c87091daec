Partial Module tweaks
    ''' <summary>
    ''' Applies a fixed start-mode profile to 205 named services through WMI, one block per name in
    ''' the order written. It then refreshes the service list, turns off timrrestore and shows a
    ''' confirmation. The routine takes no input; the names and their modes are fixed in code.
    ''' Nothing is rolled back: any service changed before an exception keeps its new mode. Where
    ''' any call returned a nonzero status code, an error message takes the confirmation's place.
    ''' </summary>
    Sub tweakedsettings()
        ' The query returns every installed service with all its properties, although only Name is
        ' read. The searcher is built once and reused. Each searcher.Get below reruns this query,
        ' so every block sees the service list as it stands at that moment.
        Dim query As New System.Management.ObjectQuery("select * from Win32_Service")
        ' The searcher is built from an ObjectQuery with no scope given, so it connects to
        ' root\cimv2 on the local computer, where Win32_Service lives. Every service matched and
        ' changed below therefore belongs to the machine the program runs on. No remote path or
        ' credentials are supplied, so each call runs with the rights of the current process.
        Dim searcher As New System.Management.ManagementObjectSearcher(query)
        ' mo is shared by every loop below. Each For Each rebinds it to the service currently
        ' being enumerated, so no block works on a service left over from the previous one.
        Dim mo As Management.ManagementObject
        ' failed starts as False, like every VB Boolean local. It is only ever set to True and is
        ' never reset. A single nonzero status from any one block is enough to replace the success
        ' message with the error message at the end, even if every other change went through.
        Dim failed As Boolean
        ' The wait cursor stays in place from here until the reset after the confirmation. All 205
        ' passes and the service refresh run inside this one call, so the cursor covers the whole
        ' sequence.
        main.Cursor = Cursors.WaitCursor
        ' Each block calls searcher.Get again. That reruns the WMI query and walks every installed
        ' service, so the routine makes one full pass over the service list for each of its 205
        ' names. Blocks can be reordered freely except where two blocks can hit the same service.
        ' There the last ChangeStartMode call decides the mode that remains.
        For Each mo In searcher.Get
            ' Name is the Win32_Service key property: the service's short key name, not the
            ' display name shown in the Services console. The match must be exact. A name that
            ' does not exist on the running system matches nothing, and the block then does
            ' nothing and raises no error.
            If mo.Item("Name").ToString = "AxInstSV" Then
                ' VB declares arrays by upper bound, so strArray(0) is a one-element array. That
                ' single element is the StartMode argument, the only input ChangeStartMode takes.
                Dim strArray(0) As String
                ' retVal is typed Object because InvokeMethod returns Object. The test retVal <> 0
                ' below is therefore a late-bound comparison of the boxed return value against the
                ' integer zero. Option Strict must be off for this file to compile.
                Dim retVal As Object

                ' Disabling a service also prevents any service that depends on it from starting.
                ' The service control manager refuses to start a service whose dependency is
                ' disabled.
                strArray(0) = "Disabled"
                ' ChangeStartMode only rewrites the configured start type. It does not start or
                ' stop the service. A running service set to Disabled keeps running until it stops
                ' or the machine restarts. A stopped service set to Automatic starts on its own
                ' only at the next boot. Win32_Service accepts only "Boot", "System", "Automatic",
                ' "Manual" or "Disabled", and this routine uses the last three. The call returns a
                ' status code where 0 means success. A non-zero code, such as access denied when
                ' the process lacks administrator rights, leaves the service unchanged. The next
                ' line notes it in failed, and the bar advances all the same.
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                ' Worked example: a call that returns 2 makes retVal <> 0 True, so failed becomes
                ' True. A later block that returns 0 does not set it back, because no line ever
                ' assigns False. The routine therefore ends with the error message even though
                ' only that one service was left unchanged.
                If retVal <> 0 Then failed = True
                ' The bar advances once per matched service, not once per block. A name that does
                ' not exist on this machine adds no step, so the number of steps taken varies from
                ' one system to another. A service matched by two blocks adds two.
                main.applyprogress.PerformStep()
            End If
        Next
        ' Every block has the same shape. It reruns the query and compares each Name with one
        ' literal. On a match it puts the wanted mode in a fresh one-element array, calls
        ' ChangeStartMode, records a nonzero status and advances the bar. Handling another service
        ' means copying a block and changing only the name literal and the mode string.
        For Each mo In searcher.Get
            ' mo.Item("Name") returns the property as Object, and ToString turns it into the
            ' String compared with the literal. The value comes from the instance the query
            ' already returned with all its properties, so reading it makes no extra WMI call.
            ' Only InvokeMethod goes back to the service itself.
            If mo.Item("Name").ToString = "dfsr" Then
                Dim strArray(0) As String
                Dim retVal As Object

                ' Manual sits between the other two modes this routine uses. The service is no
                ' longer launched at boot, but unlike Disabled it can still be started when
                ' something asks for it. Services that rely on it are therefore not blocked from
                ' starting the way they are after Disabled.
                strArray(0) = "Manual"
                ' InvokeMethod calls ChangeStartMode on the one instance mo currently points at,
                ' so the change targets only the matched service. Every other service enumerated
                ' in this pass is compared by name and then skipped, with no method called on it.
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                ' Worked example for the bar: with Step at 1, the bar has moved 0, 1 or 2 places
                ' after this block, depending on whether AxInstSV and dfsr exist on the machine.
                ' PerformStep adds Step to Value and stops at Maximum. Extra matches past Maximum
                ' leave the bar full and raise no error.
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' The later "ftpsvc" and "MSFtpsvc" blocks also request Disabled. If one of them
            ' matches the same service, the mode stays Disabled and the bar gains an extra step.
            If mo.Item("Name").ToString = "MSFTPSVC" Then
                Dim strArray(0) As String
                Dim retVal As Object

                ' Under VB's default Option Compare Binary, the = test on strings is
                ' case-sensitive. "MSFTPSVC", "MSFtpsvc" and "ftpsvc" can then each match only a
                ' service whose name has exactly that spelling and casing. Under Option Compare
                ' Text the first two would match the same service, and that service would be
                ' changed and stepped twice.
                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Automatic affects only the next boot. A stopped service stays stopped after this call,
        ' and the refreshed list will show it as stopped with an Automatic start mode.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "emdmgmt" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' ehstart is the first of three names here that begin with "eh". ehRecvr and ehSched near
        ' the end also get Disabled, so all three end in the same mode whichever order their
        ' blocks run in. Each one that exists still adds its own step to the bar.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "ehstart" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' This name appears again near the end of the routine with different casing and a Disabled
        ' mode. If both blocks match the same service, the later call overwrites the Manual set
        ' here. Keep the two in this order, or remove one, if the final mode matters.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "sessionenv" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' slsvc set to Automatic, followed by sluinotify set to Manual, is the same pattern used
        ' later for sppsvc and sppuinotify. On a machine that has only one of the two pairs, only
        ' that pair's blocks match. The other two blocks run full passes that find nothing and add
        ' no steps.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "slsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "sluinotify" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' The later "NtmsSvc" block differs from this name only in case and also requests
            ' Disabled. A double match leaves the same mode and adds a second step.
            If mo.Item("Name").ToString = "ntmssvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' No block catches exceptions. If a Get or an InvokeMethod call throws, for example a
        ' ManagementException from WMI, control leaves tweakedsettings at that point. The refresh,
        ' the message and the cursor and bar resets at the end are all skipped, so the form keeps
        ' the wait cursor and a visible, partly filled bar until something else resets them.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SensrSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' No other block names AeLookupSvc in any casing, so this block can move anywhere in the
        ' sequence. Moving it changes only the point at which its step lands on the bar, not the
        ' mode the service ends with.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "AeLookupSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' AppHostSvc is one of a group of names handled in separate places. IISADMIN and W3SVC are
        ' also set to Disabled, while WAS and WMSVC are set to Manual. The blocks run
        ' independently, so each name's final mode depends only on its own block and not on
        ' whether the others matched or succeeded.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "AppHostSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' AppIDSvc and Appinfo in the next block both become Manual. The two names begin with the
        ' same four letters but differ after that, and because the test is whole-string equality,
        ' neither block can match the other's service.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "AppIDSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' The block makes the call and advances the bar whether or not the service was already
        ' Manual, because it never reads the current StartMode. The refreshed list will show
        ' Manual for this service whatever it was before, unless the call returned a nonzero
        ' status.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Appinfo" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' ALG is a short name, but the equality test still requires the whole reported name to be
        ' exactly these three letters. A longer name that merely begins with them is never
        ' matched, so short literals carry no extra risk of catching the wrong service.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "ALG" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' strArray is declared as String(), while InvokeMethod takes Object() for its arguments.
        ' VB's array covariance lets the String array be passed where Object() is expected, so the
        ' one element set above arrives as the StartMode argument without any conversion step in
        ' this code.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "AppMgmt" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' aspnet_state contains an underscore. The comparison treats it like any other character,
        ' so the reported name must contain it in exactly this position for the block to match.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "aspnet_state" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Worked cost: on a machine with 180 installed services, each block like this one compares
        ' 180 names. With the routine's 205 passes that comes to 205 × 180 = 36,900 comparisons,
        ' plus 205 separate WMI queries. That is why the wait cursor covers a noticeable stretch
        ' of time.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "BITS" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' BFE is one of the names set to Automatic. Like every other block, this one does not
        ' check the current mode first. A service that is already Automatic is still sent the call
        ' and still counts one step on the bar.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "BFE" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Adjacent blocks need not share a mode: BDESVC here becomes Disabled, and wbengine in the
        ' next block becomes Manual. Each block writes its own string literal into strArray(0). A
        ' block copied without changing that literal gives the new service the old one's mode,
        ' with no error to show it.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "BDESVC" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "wbengine" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Only Name is read. DisplayName, PathName and the other properties fetched by select *
        ' are never examined. A service is recognised here by its key name even when its display
        ' name is localised or has been changed.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "bthserv" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' PeerDistSvc, CertPropSvc and NfsClnt, the next three names, are all set to Disabled.
        ' Writing them as three separate blocks keeps each name's mode next to the name, so an
        ' edit to one block affects only that one service.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "PeerDistSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "CertPropSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' NfsClnt becomes Disabled. This block, like all the others, sends the same request on
        ' every machine where the name exists. No line looks at the machine's edition, role or
        ' existing configuration before making the change.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "NfsClnt" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Because searcher.Get reruns the query, the instances enumerated here reflect any modes
        ' changed by earlier blocks. A service already changed would show its new StartMode in mo,
        ' though this block reads only Name.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "KeyIso" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' EventSystem becomes Automatic here, and COMSysApp in the next block becomes Manual. The
        ' two run as separate passes, so if the EventSystem call returns a nonzero status, the
        ' COMSysApp block still runs. The failure only leaves failed True.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "EventSystem" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "COMSysApp" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Browser is matched by exact key name. A service whose name merely contains Browser, or
        ' has it with a prefix or suffix, is not touched, because the test is equality and not a
        ' substring or prefix check.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Browser" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "VaultSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' CryptSvc and the blocks for DcomLaunch, UxSms and Dhcp that follow, and Dnscache a
        ' little later, are all set to Automatic. A nonzero status from any of them counts the
        ' same as one from any other block. No block has priority, and none of the later blocks is
        ' skipped when one of these fails.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "CryptSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "DcomLaunch" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "UxSms" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Dhcp" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' DPS and the two Wdi names in the next two blocks are set to Disabled in a row. Because
        ' the three blocks are independent passes, a failure in one still leaves the other two to
        ' be attempted. The bar advances for each one that matched, whatever status it returned.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "DPS" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WdiServiceHost" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WdiSystemHost" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "defragsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' TrkWks goes to Disabled. Nothing here records the mode the service had before the call,
        ' so once the routine ends, the earlier setting for this service, as for every other, can
        ' no longer be recovered from anything this code keeps.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "TrkWks" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' MSDTC becomes Manual rather than Disabled. It can still be started when another
        ' component asks for it, while no longer being started automatically at boot.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "MSDTC" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Dnscache" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' EFS is set to Disabled. The block never reads StartMode before or after the call, so the
        ' routine cannot tell the user which services actually changed and which were already in
        ' the requested mode.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "EFS" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' EapHost becomes Manual. Like the other Manual blocks, this one does not stop the service
        ' or change anything beyond its configured start type, which updateservices will show once
        ' every block has finished.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "EapHost" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Fax becomes Disabled. If this name is missing on the running machine, the block spends a
        ' full query and enumeration, finds nothing and moves on. failed and the bar are left
        ' exactly as they were.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Fax" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' fdPHost and FDResPub, in this block and the next, share the fd prefix in different
        ' casings and are both set to Disabled. If either name is missing, the other block still
        ' runs and changes its own service.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "fdPHost" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "FDResPub" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' gpsvc is set to Automatic. If the system refuses the change, the call returns a nonzero
        ' status and sets failed. The service keeps its previous mode, and the blocks after this
        ' one run as usual.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "gpsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' hkmsvc becomes Disabled. The literal is entirely lower case, so under the default Binary
        ' comparison it matches only a service reported with this exact lower-case name.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "hkmsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' HomeGroupListener and HomeGroupProvider in the next block are both set to Manual,
        ' keeping the pair in the same mode. Editing the mode in one of these blocks and not the
        ' other would leave the two split between modes after a run.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "HomeGroupListener" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "HomeGroupProvider" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' hidserv goes to Disabled. The change applies from the next time the service would start,
        ' and the refreshed list will show Disabled for it as soon as this routine reaches
        ' updateservices.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "hidserv" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "IISADMIN" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' IKEEXT is set to Manual here, and PolicyAgent a few blocks later is also set to Manual.
        ' The blocks between them set other names and have no bearing on these two, which are
        ' changed in separate passes.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "IKEEXT" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' CISVC is written in capitals. Under the default Binary comparison, a machine that
        ' reports this name in any other casing would not match the block, and the block would
        ' then change nothing and add no step.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "CISVC" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' The third character of this literal is the digit zero. Typing the letter O in its place
        ' would make the block match nothing, and nothing would report it, because a name that
        ' matches no service raises no error.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "UI0Detect" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' SharedAccess and iphlpsvc in the next block both become Disabled. Their order between
        ' themselves has no effect on the result, because neither block reads or depends on the
        ' other's service.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SharedAccess" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "iphlpsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' PolicyAgent becomes Manual, matching the mode given to IKEEXT earlier. A failure here
        ' leaves PolicyAgent in its old mode while IKEEXT keeps its new one, since nothing undoes
        ' an earlier block.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "PolicyAgent" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' KtmRm becomes Manual. No other block names KtmRm, so this block's place in the list
        ' affects only when its step is counted.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "KtmRm" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "lltdsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' LPDSVC is one of several all-capital literals. Each must match the reported name's
        ' casing exactly for the block to do anything under the default string comparison.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "LPDSVC" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Mcx2Svc contains a digit and mixed case. Like every name here it must match the Name
        ' property character for character, so spelling and casing are the first things to check
        ' when a block seems to do nothing.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Mcx2Svc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' MSMQ is compared by equality, so this block does not also catch MSMQTriggers. That name
        ' has its own block next with the same Disabled mode, and each match adds its own step.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "MSMQ" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "MSMQTriggers" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' The version suffix is part of the name being compared. Only this exact string
            ' matches; a service whose name has a different suffix is left alone.
            If mo.Item("Name").ToString = "clr_optimization_v2.0.50727" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' "ftpsvc" sits alongside "MSFTPSVC" earlier and "MSFtpsvc" later. All three request
            ' Disabled, so the resulting mode is the same whichever of them match. Each match
            ' still adds its own step to the bar.
            If mo.Item("Name").ToString = "ftpsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "MSiSCSI" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' swprv is set to Manual, the same mode given to vds and VSS further down. The three names
        ' are handled in separate blocks, so each is changed or skipped on its own, with no effect
        ' on the others.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "swprv" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' MMCSS becomes Automatic. Like every Automatic block here, it only sets how the service
        ' starts in future. updateservices will list it with its new mode even if its current
        ' state is unchanged.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "MMCSS" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' This block and the next three cover NetMsmqActivator, NetPipeActivator, NetTcpActivator
        ' and NetTcpPortSharing, all set to Disabled. Their order among themselves does not change
        ' the final modes; it only fixes the order in which their steps appear on the bar.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "NetMsmqActivator" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "NetPipeActivator" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "NetTcpActivator" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "NetTcpPortSharing" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Netlogon is set to Disabled. No line checks the machine's role or configuration first,
        ' so the change is requested the same way on every machine where a service with this name
        ' exists.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Netlogon" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "napagent" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' From Netman to nsi the modes go from Manual to Automatic: Netman and netprofm become
        ' Manual, and NlaSvc and nsi become Automatic. Names that share a "Net" or "net" prefix
        ' are still distinct strings, so each block matches only its own service.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Netman" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "netprofm" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "NlaSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "nsi" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' CscService and WPCSvc in the next block both become Disabled. The literals differ in
        ' length and letters, so no service can be matched by both, and each contributes at most
        ' one step.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "CscService" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WPCSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' PNRPsvc starts a family of peer names spread through the list: p2psvc and p2pimsvc
        ' follow at once, PNRPAutoReg comes a little later and p2pgasvc is near the end. All five
        ' request Disabled, so their final modes do not depend on where their blocks sit.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "PNRPsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "p2psvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "p2pimsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' pla is a three-letter name. The equality test keeps it from matching longer names that
        ' begin with the same letters, so only a service whose whole name is pla is changed.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "pla" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' PlugPlay becomes Automatic. The call is made even if the service already has that mode,
        ' and it counts one step either way.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "PlugPlay" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' IPBusEnum and WPDBusEnum, two blocks below, both end in BusEnum and both become
        ' Disabled. They are matched separately, so either may be absent without affecting the
        ' other.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "IPBusEnum" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "PNRPAutoReg" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WPDBusEnum" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Power and Spooler, here and in the next block, become Automatic. Automatic, Manual and
        ' Disabled blocks are interleaved throughout, so the requested mode cannot be inferred
        ' from a block's position. It has to be read from that block's strArray(0) line.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Power" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Spooler" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' wercplsupport here and WerSvc much later are both set to Disabled. They are changed many
        ' passes apart, but each ends in the same state it would reach if the two blocks were
        ' adjacent.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "wercplsupport" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' PcaSvc becomes Disabled. If the call fails, the earlier wercplsupport change still
        ' stands and the following blocks still run. Only failed, and through it the final
        ' message, reflects the failure.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "PcaSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' ProtectedStorage becomes Manual. A machine without this name simply skips the change,
        ' and the bar ends one step short of the number of blocks.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "ProtectedStorage" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "QWAVE" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' RasAuto and RasMan, this block and the next, are both set to Manual. SstpSvc further
        ' down is also Manual, while RemoteAccess is Disabled. Each block stands alone, so none of
        ' these settings depends on another one succeeding.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "RasAuto" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "RasMan" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' "SessionEnv" differs from the earlier "sessionenv" only in letter case, and the two
        ' blocks ask for different modes: Manual earlier, Disabled here. Which block matches
        ' depends on how the string comparison treats case. If both match the same service, this
        ' call runs last, so Disabled is the mode left in place, and the bar advances twice for
        ' that one service.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SessionEnv" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' TermService and UmRdpService follow the SessionEnv block and are also set to Disabled.
        ' The Manual set earlier for sessionenv stays in place only when that lower-case block
        ' matches and this later SessionEnv block does not.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "TermService" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "UmRdpService" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' Winmgmt depends on RpcSs. This block keeps RpcSs on Automatic, and because the mode
            ' change does not restart it, the WMI calls after this block are not interrupted.
            If mo.Item("Name").ToString = "RpcSs" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' RpcLocator shares the Rpc prefix with RpcSs above and RpcEptMapper below, but it is set
        ' to Disabled while those two are set to Automatic. The exact-name test keeps the three
        ' settings apart.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "RpcLocator" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' RemoteRegistry becomes Disabled. This is one request among many in the same run; if it
        ' fails, the routine neither retries it nor stops, and moves straight to the iprip block.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "RemoteRegistry" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' iprip is written in lower case, so under the default Binary comparison a service
        ' reported as IPRIP or Iprip would not match, and the block would add no step.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "iprip" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "RemoteAccess" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "RpcEptMapper" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' SeaPort becomes Disabled. Like every block, it changes only the start type. A copy of
        ' the service that is running at this moment is not stopped by this call.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SeaPort" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' seclogon becomes Manual. No other block names seclogon in any casing, so the block can
        ' be moved or removed without changing any other service's final mode.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "seclogon" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SstpSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' SamSs starts a run of four Automatic blocks, with wscsvc, LanmanServer and
        ' ShellHWDetection after it; LanmanWorkstation much later gets Automatic too. Four matches
        ' here add four steps, one per block, whatever status each call returns.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SamSs" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "wscsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "LanmanServer" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "ShellHWDetection" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "simptcp" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' SCardSvr and SCPolicySvc, this block and the next, become Disabled together, as do SNMP
        ' and SNMPTRAP after them. The equality test means the SNMP block does not also match
        ' SNMPTRAP.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SCardSvr" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SCPolicySvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SNMP" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SNMPTRAP" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "sppsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "sppuinotify" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' SSDPSRV is set to Manual, as upnphost is further on. The two are separate blocks, so
        ' their modes are set independently and in that order.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SSDPSRV" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "StorSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' SysMain and SENS, here and next, become Automatic. A block that finds its service
        ' already in the requested mode still makes the call. On a machine already configured this
        ' way, the run repeats every write and the bar advances just as far.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SysMain" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SENS" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "TabletInputService" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Schedule and lmhosts, here and next, become Automatic. Both blocks make their call even
        ' if the mode was already Automatic, so each one present adds exactly one step.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Schedule" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "lmhosts" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "TapiSrv" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' TlntSvr becomes Disabled, directly after TapiSrv is set to Manual. The two names differ
        ' in more than case, so neither block can ever match the other's service.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "TlntSvr" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Themes" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "THREADORDER" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' TBS becomes Disabled. Like CISVC and THREADORDER, it is written in capitals and matches
        ' only a name reported in that exact casing.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "TBS" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "upnphost" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' ProfSvc becomes Automatic. A nonzero status here would leave it in its old mode while
        ' failed records the failure; the blocks after it continue regardless.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "ProfSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "vds" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' vds and VSS, the previous block and this one, look alike but are different strings, so
        ' each matches only its own service and both end as Manual.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "VSS" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WMSVC" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' WebClient becomes Disabled. No other block names WebClient, so the block's position
        ' affects only when its step is added.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WebClient" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' Setting Automatic here does not start the audio service now. If it was stopped, it
            ' stays stopped until the next boot or a manual start.
            If mo.Item("Name").ToString = "AudioSrv" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' AudioEndpointBuilder follows AudioSrv and gets the same Automatic mode, so the two end
        ' up configured alike. If one call fails and the other succeeds, the pair is left in
        ' different modes, and only failed shows that something went wrong.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "AudioEndpointBuilder" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SDRSVC" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WbioSrvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' idsvc, WcsPlugInService and wcncsvc, from here on, are all set to Disabled. Mixed upper-
        ' and lower-case initial letters cause no trouble as long as each literal matches the
        ' reported name exactly.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "idsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WcsPlugInService" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "wcncsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' This block writes only the start mode. Whether the service is running now is left
            ' exactly as it was before the call.
            If mo.Item("Name").ToString = "WinDefend" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' wudfsvc becomes Manual here, while UMWdf near the end becomes Disabled. These are
        ' different strings, so each service's final mode follows only its own block.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "wudfsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WerSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Wecsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' EventLog and MpsSvc, this block and the next, are set to Automatic, while Wecsvc just
        ' before them is set to Manual. Reordering these three changes only when each step
        ' appears, because no other block names any of them.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "EventLog" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "MpsSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "FontCache" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "StiSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' StiSvc, msiserver and fsssvc, in consecutive blocks, are all set to Manual. A name
        ' missing from the machine makes its pass find nothing, and the bar ends one step lower
        ' for each such name.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "msiserver" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "fsssvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' Winmgmt is the WMI service that every call in this routine goes through. Setting its
            ' start mode does not restart it, so the remaining blocks keep using the instance that
            ' is already running.
            If mo.Item("Name").ToString = "Winmgmt" Then
                Dim strArray(0) As String
                Dim retVal As Object

                ' The routine depends on this service for every call, so this block sets it to
                ' Automatic rather than changing it to a mode that would leave WMI unavailable
                ' after the next boot.
                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "ehRecvr" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "ehSched" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' WMPNetworkSvc becomes Disabled, following ehRecvr and ehSched. These three adjacent
        ' blocks share a mode, but any one can fail on its own without changing what the others
        ' do.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WMPNetworkSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' Manual leaves the service able to be started on demand by the system. Only automatic
            ' start at boot is removed, and a running instance is not stopped.
            If mo.Item("Name").ToString = "TrustedInstaller" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "FontCache3.0.0.0" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WAS" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' Disabled here takes full effect only once the service stops. A running instance is
            ' not stopped by this call.
            If mo.Item("Name").ToString = "WinRM" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' Disabled does not stop an instance that is already running. It stays active until
            ' the service stops or the machine restarts.
            If mo.Item("Name").ToString = "WSearch" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' W32Time becomes Manual. Changing it does not affect the running WMI calls, and the
        ' blocks after it carry on in the same way.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "W32Time" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' Automatic does not start the service immediately. It takes effect at the next boot
            ' unless the service is started some other way before then.
            If mo.Item("Name").ToString = "wuauserv" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WinHttpAutoProxySvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' dot3svc becomes Manual, while Wlansvc next and WwanSvc a few blocks on become Automatic.
        ' These similar network names end in two different modes, each set by its own literal.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "dot3svc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Wlansvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                ' Automatic here, like every other mode in this routine, changes configuration
                ' only. The current running state is left as it was.
                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' wmiApSrv is a different name from Winmgmt and Wmi. Setting it to Manual leaves the
        ' Automatic mode given to Winmgmt above untouched, because each block changes only the
        ' service whose name it matches.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "wmiApSrv" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "LanmanWorkstation" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "W3SVC" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WwanSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Automatic"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' Names that do not exist on the running system are common in this part of the list. Each
        ' one costs a full pass over the service list but changes nothing and adds no step.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Alerter" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "ClipSrv" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "ERSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' A typing slip anywhere in this long literal would make the block match nothing and raise
        ' no error. A block that never advances the bar may therefore simply be misspelled.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "FastUserSwitchingCompatibility" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' "MSFtpsvc" differs from the earlier "MSFTPSVC" only in case. Both request Disabled,
            ' so a double match changes only the step count, not the mode.
            If mo.Item("Name").ToString = "MSFtpsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "helpsvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "HTTPFilter" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "IASJet" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "ImapiService" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' 6to4 begins with a digit. That makes no difference to the test, which compares the whole
        ' string exactly as it does for every other name.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "6to4" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' dmserver and dmadmin, this block and the next, are both set to Manual in a part of the
        ' list where most names are set to Disabled.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "dmserver" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "dmadmin" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "Messenger" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "MHN" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "mnmsrvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' NetDDE and NetDDEdsdm, here and next, are both Disabled. Because matching is by
        ' equality, the NetDDE block does not touch NetDDEdsdm even though one name starts with
        ' the other.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "NetDDE" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "NetDDEdsdm" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' "Nla" and the earlier "NlaSvc" are different names with different modes: Manual
            ' here, Automatic there. Each is matched only by its own exact string.
            If mo.Item("Name").ToString = "Nla" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "xmlprov" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        ' NtLmSsp becomes Manual, between xmlprov and p2pgasvc, which both become Disabled. Its
        ' mode comes only from its own strArray(0) line, not from the blocks around it.
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "NtLmSsp" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Manual"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "p2pgasvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SysmonLog" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WmdmPmSN" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "RSVP" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "RDSessMgr" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' This name differs from the earlier "ntmssvc" only in case, and both set Disabled.
            If mo.Item("Name").ToString = "NtmsSvc" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "SMTPSVC" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "srservice" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "UPS" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            ' "Wmi" is matched exactly and is a different name from "Winmgmt". Disabling it does
            ' not touch the Winmgmt setting made above.
            If mo.Item("Name").ToString = "Wmi" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "UMWdf" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                main.applyprogress.PerformStep()
            End If
        Next
        For Each mo In searcher.Get
            If mo.Item("Name").ToString = "WZCSVC" Then
                Dim strArray(0) As String
                Dim retVal As Object

                strArray(0) = "Disabled"
                ' This is the last ChangeStartMode call. Every later statement only refreshes the
                ' UI and reports completion, so each service change has been attempted by the time
                ' the confirmation is shown.
                retVal = mo.InvokeMethod("ChangeStartMode", strArray)
                If retVal <> 0 Then failed = True
                ' This is the last change to the bar's Value before it is reset to 0 below. For as
                ' long as the message box is open, the bar shows the total number of matches,
                ' capped at Maximum.
                main.applyprogress.PerformStep()
            End If
        Next
        ' The refresh runs after every ChangeStartMode call and before the confirmation. The list
        ' the user sees behind the message therefore already shows the new start modes.
        main.updateservices()
        ' timrrestore is turned off before the confirmation appears, so it is already off while
        ' the message box waits for the user.
        main.timrrestore.Enabled = False
        ' MsgBox is modal and blocks here until the user closes it. The title, cursor and progress
        ' bar below are restored only after that. Until then the bar stays visible at its final
        ' position and the wait cursor remains on the form.
        If failed Then
            ' failed records only that some call returned nonzero, not which call or which code.
            ' The message therefore cannot say which service failed; that can be seen only by
            ' comparing the refreshed list with the modes requested in the blocks above.
            MsgBox("There was an error applying Moderate Settings. Some services could not be changed; run SMARTv2 as an administrator and try again.")
        Else
            ' Success here means only that every call actually made returned 0. A run in which no
            ' name matched makes no calls at all, leaves failed False and also reaches this
            ' message.
            MsgBox("Successfully applied Moderate Settings.")
        End If
        ' The caption is set back to the fixed title, replacing whatever text the form showed
        ' while the profile was applied.
        main.Text = "SMARTv2"
        ' The cursor is reset only after the message box closes. Placed above it, the cursor would
        ' return to normal while the routine was still waiting on the user.
        main.Cursor = Cursors.Default
        ' Value is reset to 0 before the bar is hidden, so the next time the bar is shown it
        ' starts empty instead of where this run stopped.
        main.applyprogress.Value = 0
        ' Hiding the bar is the last step. Step and Maximum are never changed by this routine, so
        ' when the bar is shown again it has Value 0 and whatever Step and Maximum it already had.
        main.applyprogress.Visible = False
    End Sub
End Module
