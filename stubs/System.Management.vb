' Stand-in for WMI (System.Management), whose Mono copy throws "not implemented". Only the members
' USB2COMM calls. Every device file on the simulated USB bus ($OPN_USB) is one plug-and-play device,
' its Name=Value lines its properties. The searcher evaluates its query over those properties; the
' watcher polls the bus every WithinInterval and raises EventArrived on a background thread for each
' device that appeared (__InstanceCreationEvent) or went (__InstanceDeletionEvent).
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace System.Management

    Public Class ConnectionOptions
        Public Property EnablePrivileges As Boolean
    End Class

    Public Class ManagementScope
        Public ReadOnly Property Options As New ConnectionOptions

        ''' <summary>
        ''' The path is ignored here, while the real ManagementScope keeps it as its Path.
        ''' </summary>
        Public Sub New(ByVal path As String)
        End Sub
    End Class

    Public Class WqlEventQuery
        Public Property EventClassName As String
        Public Property WithinInterval As TimeSpan
        Public Property Condition As String
    End Class

    ''' <summary>
    ''' Carries nothing here, while the real EventArrivedEventArgs has a NewEvent property holding
    ''' the event that fired.
    ''' </summary>
    Public Class EventArrivedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub EventArrivedEventHandler(ByVal sender As Object, ByVal e As EventArrivedEventArgs)

    Public Class ManagementEventWatcher
        Implements IDisposable

        Private ReadOnly query As WqlEventQuery
        Private running As Boolean

        Public Event EventArrived As EventArrivedEventHandler

        Public Sub New(ByVal scope As ManagementScope, ByVal query As WqlEventQuery)
            Me.query = query
        End Sub

        Public Sub Start()
            running = True
            Dim known As String() = UsbBus.DeviceFiles()
            Dim poll As New Thread(
                Sub()
                    While running
                        Thread.Sleep(query.WithinInterval)
                        Dim now As String() = UsbBus.DeviceFiles()
                        ' The query's Condition is never read, so an event is raised for any file
                        ' added to or removed from the bus, whatever device it is; real WMI raises
                        ' only for instances that match the condition.
                        Dim changed As String() = If(query.EventClassName = "__InstanceCreationEvent", now.Except(known), known.Except(now)).ToArray()
                        known = now
                        For Each device As String In changed
                            If running Then RaiseEvent EventArrived(Me, New EventArrivedEventArgs())
                        Next
                    End While
                End Sub)
            poll.IsBackground = True
            poll.Start()
        End Sub

        Public Sub [Stop]()
            running = False
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            [Stop]()
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal lines As List(Of String()), ByVal selected As String())
            For Each p As String() In lines
                If selected.Contains("*") OrElse selected.Contains(p(0), StringComparer.OrdinalIgnoreCase) Then properties(p(0)) = p(1)
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return If(properties.ContainsKey(propertyName), properties(propertyName), Nothing)
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly query As String

        Public Sub New(ByVal queryString As String)
            query = queryString
        End Sub

        ' Select <props> From <class> [Where <prop> Like '<pattern>'], % and _ the wildcards, any case.
        Public Function [Get]() As ManagementObjectCollection
            Dim q As Match = Regex.Match(query, "^\s*Select\s+(?<props>.+?)\s+From\s+\w+(\s+Where\s+(?<prop>\w+)\s+Like\s+'(?<like>[^']*)')?\s*$", RegexOptions.IgnoreCase)
            If Not q.Success Then Throw New ArgumentException("Invalid query: " & query)
            Dim selected As String() = q.Groups("props").Value.Split(","c).Select(Function(p) p.Trim()).ToArray()
            Dim pattern As New Regex("^" & Regex.Escape(q.Groups("like").Value).Replace("%", ".*").Replace("_", ".") & "$", RegexOptions.IgnoreCase)
            Dim found As New ManagementObjectCollection()
            For Each file As String In UsbBus.DeviceFiles()
                Dim lines As List(Of String()) = UsbBus.ReadDevice(file)
                If lines Is Nothing Then Continue For
                If q.Groups("prop").Success AndAlso Not pattern.IsMatch(If(UsbBus.Value(lines, q.Groups("prop").Value), "")) Then Continue For
                found.Add(New ManagementObject(lines, selected))
            Next
            Return found
        End Function
    End Class

End Namespace
