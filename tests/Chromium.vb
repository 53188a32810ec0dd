Imports System.Net
Imports System.Web.Script.Serialization

' Headless Debian Chromium driven through chromedriver's WebDriver protocol, for what runs in the browser:
' the page's head script, the validators' client checks and the AJAX manager's client object.
Public Class Chromium
    Implements IDisposable
    ''' <summary>
    ''' This address must match the --port given to chromedriver in the constructor.
    ''' </summary>
    Private Const Driver As String = "http://127.0.0.1:9515"
    Private Shared ReadOnly Json As New JavaScriptSerializer()
    Private ReadOnly driverProcess As Process
    Private ReadOnly session As String

    Public Sub New()
        ' This polls /status up to 50 times at 200 ms, about ten seconds, until chromedriver
        ' reports ready. A WebException with no response while the driver is not yet listening is
        ' swallowed. If the driver never becomes ready, the loop just ends and the session request
        ' below fails.
        driverProcess = Process.Start(New ProcessStartInfo("chromedriver", "--port=9515") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        For i As Integer = 1 To 50
            Try
                If Call_("GET", "/status", Nothing)("ready") Then Exit For
            Catch ex As WebException
            End Try
            Threading.Thread.Sleep(200)
        Next
        Dim args As String() = {"--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking", "--disable-component-update", "--disable-sync"}
        ' With unhandledPromptBehavior set to "ignore", an alert raised by the page stays open
        ' instead of being dismissed by the driver. AcceptAlert can then read its text, and other
        ' commands fail with an alert error while it is open.
        Dim caps = New Dictionary(Of String, Object) From {{"capabilities", New Dictionary(Of String, Object) From {{"alwaysMatch", New Dictionary(Of String, Object) From {
            {"browserName", "chrome"}, {"unhandledPromptBehavior", "ignore"}, {"goog:chromeOptions", New Dictionary(Of String, Object) From {{"binary", "/usr/bin/chromium"}, {"args", args}}}}}}}}
        ' Every later command goes through [Do] under this session id, so the constructor must
        ' finish before any other method is called.
        session = Call_("POST", "/session", caps)("sessionId")
    End Sub

    ''' <summary>
    ''' This returns only the "value" member of the driver's JSON reply. A WebException that has a
    ''' response body is rethrown as a plain Exception carrying the driver's error JSON, which
    ''' AcceptAlert and WaitFor match on by message text. A WebException without a response, such as
    ''' a refused connection, propagates unchanged.
    ''' </summary>
    Private Function Call_(ByVal method As String, ByVal path As String, ByVal body As Object) As Object
        Dim req As HttpWebRequest = WebRequest.Create(Driver & path)
        req.Method = method
        req.Timeout = 120000
        If body IsNot Nothing Then
            req.ContentType = "application/json"
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(Json.Serialize(body))
            Using s = req.GetRequestStream() : s.Write(bytes, 0, bytes.Length) : End Using
        End If
        Try
            Using resp = req.GetResponse(), r As New IO.StreamReader(resp.GetResponseStream())
                Return Json.DeserializeObject(r.ReadToEnd())("value")
            End Using
        Catch ex As WebException When ex.Response IsNot Nothing
            Using r As New IO.StreamReader(ex.Response.GetResponseStream())
                Throw New Exception("WebDriver " & path & ": " & r.ReadToEnd())
            End Using
        End Try
    End Function

    Private Function [Do](ByVal method As String, ByVal path As String, Optional ByVal body As Object = Nothing) As Object
        ' A POST with no body still sends an empty JSON object, because WebDriver requires a JSON
        ' body on POST commands; GET and DELETE send none.
        Return Call_(method, "/session/" & session & path, If(body, If(method = "POST", New Dictionary(Of String, Object), Nothing)))
    End Function

    Public Sub Open(ByVal path As String)
        [Do]("POST", "/url", New Dictionary(Of String, Object) From {{"url", Browser.Root & path}})
    End Sub

    Private Function Find(ByVal using_ As String, ByVal value As String) As String
        Dim el = [Do]("POST", "/element", New Dictionary(Of String, Object) From {{"using", using_}, {"value", value}})
        ' WebDriver returns the element reference under the standard W3C web element identifier
        ' key.
        Return el("element-6066-11e4-a52e-4f735466cecf")
    End Function

    Public Sub Click(ByVal id As String)
        ' The id becomes a CSS "#id" selector, so it must be a valid CSS identifier.
        [Do]("POST", "/element/" & Find("css selector", "#" & id) & "/click")
    End Sub

    Public Sub ClickLink(ByVal text As String)
        [Do]("POST", "/element/" & Find("link text", text) & "/click")
    End Sub

    Public Sub Type(ByVal id As String, ByVal text As String)
        Dim el As String = Find("css selector", "#" & id)
        ' The field is cleared first, so the typed text replaces its value rather than being
        ' appended to it.
        [Do]("POST", "/element/" & el & "/clear")
        [Do]("POST", "/element/" & el & "/value", New Dictionary(Of String, Object) From {{"text", text}})
    End Sub

    Public Function Run(ByVal script As String) As Object
        Return [Do]("POST", "/execute/sync", New Dictionary(Of String, Object) From {{"script", script}, {"args", New Object() {}}})
    End Function

    ' The open alert's text, accepted; Nothing when no alert opens within a few seconds.
    Public Function AcceptAlert() As String
        ' This tries 25 times at 200 ms, about five seconds. Reading the text fails with "no such
        ' alert" until a dialog opens, and other errors propagate.
        For i As Integer = 1 To 25
            Try
                Dim text As String = [Do]("GET", "/alert/text")
                [Do]("POST", "/alert/accept")
                Return text
            Catch ex As Exception When ex.Message.Contains("no such alert")
                Threading.Thread.Sleep(200)
            End Try
        Next
        Return Nothing
    End Function

    ' Waits until the script's value is true, as a page that posts back loads again.
    Public Sub WaitFor(ByVal script As String)
        ' This tries 100 times at 200 ms, about twenty seconds, and then throws a TimeoutException
        ' that carries the script.
        For i As Integer = 1 To 100
            Try
                ' "return " is prefixed so that the expression's value comes back from
                ' /execute/sync.
                If Run("return " & script) Then Return
            Catch ex As Exception When Not ex.Message.Contains("alert")
            End Try
            Threading.Thread.Sleep(200)
        Next
        Throw New TimeoutException(script)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' Deleting the session closes the browser, and Finally kills chromedriver even if that
            ' delete fails.
            [Do]("DELETE", "")
        Finally
            driverProcess.Kill()
        End Try
    End Sub
End Class
