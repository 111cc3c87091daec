' Stand-in for System.ServiceProcess.ServiceController, which Mono does not implement on Linux:
' it opens, lists, starts and stops the services of the service table (ServiceTable.vb).
Imports WindowsHostStubs

Namespace Global.System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        Running = 4
    End Enum

    Public Class ServiceController

        Private ReadOnly row As String()

        Private Sub New(ByVal row As String())
            Me.row = row
        End Sub

        ''' <summary>
        ''' Opens a service by its service name or its display name.
        ''' </summary>
        Public Sub New(ByVal name As String)
            row = ServiceTable.Read().Find(Function(r) String.Equals(r(ServiceTable.Name), name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(r(ServiceTable.DisplayName), name, StringComparison.OrdinalIgnoreCase))
            If row Is Nothing Then Throw New InvalidOperationException("Service " & name & " was not found on computer '.'.")
        End Sub

        Public Shared Function GetServices() As ServiceController()
            Return ServiceTable.Read().ConvertAll(Function(r) New ServiceController(r)).ToArray()
        End Function

        Public ReadOnly Property ServiceName() As String
            Get
                Return row(ServiceTable.Name)
            End Get
        End Property

        Public ReadOnly Property DisplayName() As String
            Get
                Return row(ServiceTable.DisplayName)
            End Get
        End Property

        Public ReadOnly Property Status() As ServiceControllerStatus
            Get
                Return [Enum].Parse(GetType(ServiceControllerStatus), row(ServiceTable.State))
            End Get
        End Property

        ''' <summary>
        ''' The services that name this one among the services they depend on.
        ''' </summary>
        Public ReadOnly Property DependentServices() As ServiceController()
            Get
                Return ServiceTable.Read().FindAll(Function(r) Array.IndexOf(r(ServiceTable.DependsOn).Split(","c), ServiceName) >= 0).ConvertAll(Function(r) New ServiceController(r)).ToArray()
            End Get
        End Property

        ''' <summary>
        ''' A Disabled service can't be started, as Windows refuses it.
        ''' </summary>
        Public Sub Start()
            If row(ServiceTable.StartMode) = "Disabled" Then Throw New InvalidOperationException("Cannot start service " & ServiceName & " on computer '.'.")
            ServiceTable.Change(ServiceName, ServiceTable.State, "Running")
        End Sub

        Public Sub [Stop]()
            ServiceTable.Change(ServiceName, ServiceTable.State, "Stopped")
        End Sub

    End Class

End Namespace
