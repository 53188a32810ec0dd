' Plain stand-in for System.Diagnostics.Eventing.Reader, the Windows-only remote event-log API (absent from Mono).
' Only the members the page calls. The Security log of controller NAME is the file <EventLogFolder>\NAME.xml
' (appSetting EventLogFolder): <Events> holding Windows event XML <Event> elements. A controller without a file
' fails as an unreachable one does.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace System.Diagnostics.Eventing.Reader

    Public Enum SessionAuthentication
        [Default] = 0
    End Enum

    Public Enum PathType
        LogName = 1
        FilePath = 2
    End Enum

    Public Class EventLogException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class EventLogSession
        Implements IDisposable
        Friend ReadOnly ComputerName As String

        ' The credentials are taken and not checked: the log is a file.
        Public Sub New(computerName As String, domain As String, user As String, password As Security.SecureString, logOnType As SessionAuthentication)
            Me.ComputerName = computerName
        End Sub

        ' No remote connection to close: the log is a file.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class EventLogQuery
        Friend ReadOnly Path As String
        Friend ReadOnly Type As PathType
        Friend ReadOnly Query As String
        Public Property Session As EventLogSession

        Public Sub New(path As String, pathType As PathType, query As String)
            Me.Path = path
            Me.Type = pathType
            Me.Query = query
        End Sub
    End Class

    Public Class EventRecord
        Implements IDisposable
        Friend Const EventNamespace As String = "http://schemas.microsoft.com/win/2004/08/events/event"
        Private ReadOnly element As XmlElement

        Friend Sub New(element As XmlElement)
            Me.element = element
        End Sub

        Public ReadOnly Property Id As Integer
            Get
                Return CInt(element("System", EventNamespace)("EventID", EventNamespace).InnerText)
            End Get
        End Property

        ' Windows gives the creation time in local time.
        Public ReadOnly Property TimeCreated As Nullable(Of DateTime)
            Get
                Return SystemTime.ToLocalTime()
            End Get
        End Property

        Friend ReadOnly Property SystemTime As DateTime
            Get
                Return ParseUtc(element("System", EventNamespace)("TimeCreated", EventNamespace).GetAttribute("SystemTime"))
            End Get
        End Property

        Public Function ToXml() As String
            Return element.OuterXml
        End Function

        ' Holds no handle: the event is an element of the file read.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Friend Shared Function ParseUtc(text As String) As DateTime
            Return DateTime.Parse(text, CultureInfo.InvariantCulture, DateTimeStyles.AssumeUniversal Or DateTimeStyles.AdjustToUniversal)
        End Function
    End Class

    Public Class EventLogReader
        Implements IDisposable
        Private ReadOnly events As New Queue(Of EventRecord)

        ' Reads the controller's file and keeps the events that meet the query's conditions, oldest first:
        ' TimeCreated[@SystemTime >= 'time'] and System/EventID=n or System/EventID=m ...
        Public Sub New(eventQuery As EventLogQuery)
            If eventQuery.Type <> PathType.LogName OrElse Not String.Equals(eventQuery.Path, "Security", StringComparison.OrdinalIgnoreCase) Then
                Throw New EventLogException("The specified channel could not be found.")
            End If

            Dim folder As String = Configuration.ConfigurationManager.AppSettings("EventLogFolder")
            If folder.StartsWith("~") Then folder = Web.Hosting.HostingEnvironment.MapPath(folder)
            Dim file As String = IO.Path.Combine(folder, eventQuery.Session.ComputerName & ".xml")
            If Not IO.File.Exists(file) Then Throw New EventLogException("The RPC server is unavailable.")

            Dim fromTime As DateTime = DateTime.MinValue
            Dim timeMatch As Match = Regex.Match(eventQuery.Query, "@SystemTime\s*>=\s*'([^']+)'")
            If timeMatch.Success Then fromTime = EventRecord.ParseUtc(timeMatch.Groups(1).Value)
            Dim ids As New List(Of Integer)
            For Each idMatch As Match In Regex.Matches(eventQuery.Query, "EventID\s*=\s*(\d+)")
                ids.Add(CInt(idMatch.Groups(1).Value))
            Next

            Dim log As New XmlDocument()
            log.Load(file)
            Dim records As New List(Of EventRecord)
            For Each element As XmlElement In log.GetElementsByTagName("Event", EventRecord.EventNamespace)
                Dim record As New EventRecord(element)
                If record.SystemTime >= fromTime AndAlso (ids.Count = 0 OrElse ids.Contains(record.Id)) Then records.Add(record)
            Next
            For Each record As EventRecord In records.OrderBy(Function(r) r.SystemTime)
                events.Enqueue(record)
            Next
        End Sub

        ' The next event, or Nothing at the end.
        Public Function ReadEvent() As EventRecord
            If events.Count = 0 Then Return Nothing
            Return events.Dequeue()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            events.Clear()
        End Sub
    End Class

End Namespace
