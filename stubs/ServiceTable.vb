' Stand-in for the Windows service database: the service table that the stand-ins for
' System.ServiceProcess, System.Management and System Restore read at each query and write
' back at each change. It is the file services.txt beside the program, one service a line:
' name|display name|state|start mode|path|description|names of the services it depends on, comma-separated
Imports System.IO

Namespace Global.WindowsHostStubs

    Friend Module ServiceTable

        Friend Const Name As Integer = 0
        Friend Const DisplayName As Integer = 1
        Friend Const State As Integer = 2
        Friend Const StartMode As Integer = 3
        Friend Const PathName As Integer = 4
        Friend Const Description As Integer = 5
        Friend Const DependsOn As Integer = 6

        Friend ReadOnly Property TablePath() As String
            Get
                Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "services.txt")
            End Get
        End Property

        ''' <summary>
        ''' The service table is read-only to a user who isn't an administrator, as the service
        ''' database is on Windows.
        ''' </summary>
        Friend ReadOnly Property Administrator() As Boolean
            Get
                Return Not File.GetAttributes(TablePath).HasFlag(FileAttributes.ReadOnly)
            End Get
        End Property

        Friend Function Read() As List(Of String())
            Dim rows As New List(Of String())
            For Each line As String In File.ReadAllLines(TablePath)
                If line <> "" Then rows.Add(line.Split("|"c))
            Next
            Return rows
        End Function

        ''' <summary>
        ''' Sets one field of the named service's row and writes the table back.
        ''' </summary>
        Friend Sub Change(ByVal service As String, ByVal field As Integer, ByVal value As String)
            Dim rows As List(Of String()) = Read()
            rows.Find(Function(row) row(Name) = service)(field) = value
            File.WriteAllLines(TablePath, rows.ConvertAll(Function(row) String.Join("|", row)))
        End Sub

    End Module

End Namespace
