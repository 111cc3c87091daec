' Stand-in for System.Management (WMI), which Mono does not implement on Linux: it serves the
' class Win32_Service from the service table (ServiceTable.vb).
Imports WindowsHostStubs

Namespace Global.System.Management

    Public Class ManagementException
        Inherits SystemException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

    End Class

    Public Class ObjectQuery

        Friend ReadOnly QueryString As String

        Public Sub New(ByVal queryString As String)
            Me.QueryString = queryString
        End Sub

    End Class

    Public Class SelectQuery
        Inherits ObjectQuery

        Public Sub New(ByVal className As String)
            MyBase.New("select * from " & className)
        End Sub

    End Class

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private ReadOnly query As ObjectQuery

        Public Sub New(ByVal query As ObjectQuery)
            Me.query = query
        End Sub

        ''' <summary>
        ''' Runs the query anew at each call. Only "select * from Win32_Service" is served.
        ''' </summary>
        Public Function [Get]() As ManagementObject()
            If Not String.Equals(query.QueryString, "select * from Win32_Service", StringComparison.OrdinalIgnoreCase) Then Throw New ManagementException("Invalid query")
            Return ServiceTable.Read().ConvertAll(Function(row) New ManagementObject(row)).ToArray()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Public Class ManagementObject

        Private ReadOnly row As String()

        Friend Sub New(ByVal row As String())
            Me.row = row
        End Sub

        ''' <summary>
        ''' The Win32_Service properties that the table holds; a property that the class lacks
        ''' throws, as WMI does.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Select Case propertyName
                    Case "Name" : Return row(ServiceTable.Name)
                    Case "DisplayName" : Return row(ServiceTable.DisplayName)
                    Case "State" : Return row(ServiceTable.State)
                    Case "StartMode" : Return row(ServiceTable.StartMode)
                    Case "PathName" : Return row(ServiceTable.PathName)
                    Case "Description" : Return row(ServiceTable.Description)
                    Case "Status" : Return "OK"
                End Select
                Throw New ManagementException("Not found")
            End Get
        End Property

        ''' <summary>
        ''' ChangeStartMode stores args(0) and returns 0 when it is a start mode; otherwise it
        ''' changes nothing and returns 21, WMI's code for an invalid parameter. For a user who isn't
        ''' an administrator it changes nothing and returns 2, WMI's code for access denied.
        ''' </summary>
        Public Function InvokeMethod(ByVal methodName As String, ByVal args As Object()) As Object
            If methodName <> "ChangeStartMode" Then Throw New ManagementException("Method not found")
            If Array.IndexOf(New String() {"Boot", "System", "Automatic", "Manual", "Disabled"}, args(0)) < 0 Then Return 21UI
            If Not ServiceTable.Administrator Then Return 2UI
            row(ServiceTable.StartMode) = args(0)
            ServiceTable.Change(row(ServiceTable.Name), ServiceTable.StartMode, args(0))
            Return 0UI
        End Function

    End Class

End Namespace
