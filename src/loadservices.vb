' Reads the installed Windows services through the WMI Win32_Service class and fills seven
' parallel string collections, with one entry per service at the same index in each, exposed by
' read-only properties. The query path is the parameterless constructor, then Initialize, then the
' properties. Any value that cannot be read is stored as Unknown, so the collections keep equal
' length. The same class also sorts ListView rows: built with a column and a direction, its
' Compare orders two ListViewItems by that column's text.
Imports System.Management
Imports System.ComponentModel


Public Class loadservices
    Implements IComparer


#Region "Enums"
    ''' <summary>
    '''Initializers used for the Initialize method
    ''' </summary>
    Enum Initializers
        ''' <summary>
        ''' GetAll and GetServiceInfo both end in the same WMI query, and GetNone leaves the
        ''' collections empty; values not listed here fall to GetAll in Initialize.
        ''' </summary>
        GetAll = 0
        GetServiceInfo = 9
        GetNone = 99
    End Enum
#End Region
    ''' <summary>
    ''' Zero-based SubItems index read by Compare; a row with fewer subitems throws
    ''' ArgumentOutOfRangeException, which Compare turns into 0, leaving that pair unordered.
    ''' </summary>
    Private col As Integer
    Private info As ManagementObject
    Const mRevision As String = "Revision"
    Private mTempDate As DateTime = New DateTime
    ''' <summary>
    ''' Stored in place of any value that cannot be read, keeping one entry per service in each
    ''' collection.
    ''' </summary>
    Const mUnknown As String = "Unknown"
    Private myApp As Type
    ''' <summary>
    ''' Entries here and in the next six collections line up by index: position i in each describes
    ''' the same service, because GetServiceInfo appends to all seven together.
    ''' </summary>
    Private _ServiceDisplayName As New Collections.ObjectModel.Collection(Of String)
    Private _ServiceStartMode As New Collections.ObjectModel.Collection(Of String)
    Private _ServiceState As New Collections.ObjectModel.Collection(Of String)
    Private _ServiceStatus As New Collections.ObjectModel.Collection(Of String)
    Private _ServicePathName As New Collections.ObjectModel.Collection(Of String)
    Private _ServiceDescription As New Collections.ObjectModel.Collection(Of String)
    Private _ServiceManufacturer As New Collections.ObjectModel.Collection(Of String)
    Private _loggedonAs As New Collections.ObjectModel.Collection(Of String)


    ''' <summary>
    ''' True compares x against y for ascending order; False swaps the operands, so the same
    ''' String.Compare turns into descending order.
    ''' </summary>
    Private sortOrder As Boolean


    ''' <summary>
    ''' Used for the service query; col and sortOrder keep their defaults of 0 and False.
    ''' </summary>
    Public Sub New()
        myApp = GetType(loadservices)
    End Sub

    ''' <summary>
    ''' Constructor for services sorting
    ''' </summary>
    ''' <param name="column">Column to sort by</param>
    ''' <param name="order">Sort order</param>
    Public Sub New(ByVal column As Integer, ByVal order As Boolean)

        col = column
        sortOrder = order

    End Sub

#Region "Interface Methods"

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        ' Return the comparison on items Col
        Try
            ' If either item is Nothing the pair counts as equal; both tests are evaluated, since
            ' And does not short-circuit.
            If Not x Is Nothing And Not y Is Nothing Then
                If sortOrder = True Then
                    ' Both arguments must be ListViewItems, as DirectCast throws
                    ' InvalidCastException otherwise and no handler here catches it. Example:
                    ' ascending on column 0, Print Spooler against DHCP Client gives a positive
                    ' result, so DHCP Client sorts first.
                    Return String.Compare(DirectCast(x, ListViewItem).SubItems(col).Text, DirectCast(y, ListViewItem).SubItems(col).Text)

                Else
                    Return String.Compare(DirectCast(y, ListViewItem).SubItems(col).Text, DirectCast(x, ListViewItem).SubItems(col).Text)
                End If
            Else
                Return 0
            End If
        Catch exc As ArgumentOutOfRangeException

            ' Reached when col is past the end of a row's SubItems; this handler must stay before
            ' the ArgumentException one, because ArgumentOutOfRangeException derives from it.
            Return 0
        Catch exc As ArgumentException

            Return 0
        End Try
    End Function

#End Region
#Region "Settings list initialization methods"

    ''' <summary>
    '''GetAll Query Initialization
    ''' </summary>
    Private Sub GetAll()
        ' Delegates entirely to GetServiceInfo, so both Initializers values produce identical
        ' collections.
        GetServiceInfo()
    End Sub

    ''' <summary>
    '''GetServiceInfo Query Initialization
    ''' </summary>
    Private Sub GetServiceInfo()
        ' Each call appends to the collections and nothing here clears them, so a second call
        ' lists every service twice; main.refreshservices makes a new instance for each refresh.
        Dim query As New SelectQuery("Win32_Service")

        ' Uses the searcher's default scope; Get runs the query and returns one ManagementObject
        ' per installed service.
        Dim services As New ManagementObjectSearcher(query)
        For Each info In services.Get()
            If Not info Is Nothing Then

                ' Each property has its own Try so one failure replaces only that value: a null
                ' property makes ToString throw, and a name the class lacks makes the indexer
                ' throw, and both store Unknown.
                Try
                    _ServiceDisplayName.Add(info("DisplayName").ToString())
                Catch ex As Exception

                    _ServiceDisplayName.Add(mUnknown)
                End Try
                Try
                    _ServiceDescription.Add(info("Description").ToString())

                Catch ex As Exception
                    _ServiceDescription.Add(mUnknown)

                End Try

                Try
                    _ServiceStartMode.Add(info("StartMode").ToString())

                Catch ex As Exception
                    _ServiceStartMode.Add(mUnknown)

                End Try
                Try
                    _ServiceState.Add(info("State").ToString())

                Catch ex As Exception
                    _ServiceState.Add(mUnknown)

                End Try
                Try
                    _ServiceStatus.Add(info("Status").ToString())

                Catch ex As Exception
                    _ServiceStatus.Add(mUnknown)

                End Try
                Try
                    _ServicePathName.Add(info("PathName").ToString())

                Catch ex As Exception
                    _ServicePathName.Add(mUnknown)

                End Try
                Try
                    _ServiceManufacturer.Add(info("Manufacturer").ToString())

                Catch ex As Exception
                    _ServiceManufacturer.Add(mUnknown)

                End Try

            End If
        Next info

        If Not services Is Nothing Then
            services.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Initialize the query method
    ''' </summary>
    Public Sub Initialize(ByVal _initializers As Initializers)

        ' Case Else handles integers cast to Initializers that match no member, for example 5, by
        ' running GetAll.
        Select Case _initializers
            Case Initializers.GetAll
                GetAll()
            Case Initializers.GetServiceInfo
                GetServiceInfo()
            Case Initializers.GetNone
                'NOTHING
            Case Else
                GetAll()

        End Select

    End Sub


#End Region

#Region "Properties"


    ''' <summary>
    ''' Description of service
    ''' </summary>
    <Category("Services")> _
    <Description("Description of service")> _
    <Browsable(True)> _
    Public ReadOnly Property ServiceDescription() As Collections.ObjectModel.Collection(Of String)
        Get
            ' Each property returns the live internal collection rather than a copy, so changes a
            ' caller makes to it are seen by every later reader of this instance.
            Return _ServiceDescription
        End Get
    End Property

    ''' <summary>
    ''' Display Name for Service
    ''' </summary>
    <Category("Services")> _
    <Description("Display Name for service")> _
    <Browsable(True)> _
    Public ReadOnly Property ServiceDisplayName() As Collections.ObjectModel.Collection(Of String)
        Get
            Return _ServiceDisplayName
        End Get
    End Property

    ''' <summary>
    ''' Manufacturer for Service
    ''' </summary>
    <Category("Manufacturer")> _
    <Description("Manufacturer of Service")> _
    <Browsable(True)> _
    Public ReadOnly Property ServiceManufacturer() As Collections.ObjectModel.Collection(Of String)
        Get
            Return _ServiceManufacturer
        End Get
    End Property
    ''' <summary>
    ''' Path name for Service
    ''' </summary>
    <Category("Service")> _
    <Description("Path name for service")> _
    <Browsable(True)> _
    Public ReadOnly Property ServicePathName() As Collections.ObjectModel.Collection(Of String)
        Get
            Return _ServicePathName
        End Get
    End Property
    ''' <summary>
    ''' Start mode for Service
    ''' </summary>
    <Category("Service")> _
    <Description("Start mode of service")> _
    <Browsable(True)> _
    Public ReadOnly Property ServiceStartMode() As Collections.ObjectModel.Collection(Of String)
        Get
            Return _ServiceStartMode
        End Get
    End Property
    ''' <summary>
    ''' State for Service
    ''' </summary>
    <Category("Service")> _
    <Description("State of service")> _
    <Browsable(True)> _
    Public ReadOnly Property ServiceState() As Collections.ObjectModel.Collection(Of String)
        Get
            Return _ServiceState
        End Get
    End Property
    ''' <summary>
    ''' Status for Service
    ''' </summary>
    <Category("Service")> _
    <Description("Status of Service")> _
    <Browsable(True)> _
    Public ReadOnly Property ServiceStatus() As Collections.ObjectModel.Collection(Of String)
        Get
            Return _ServiceStatus
        End Get
    End Property
#End Region

End Class
