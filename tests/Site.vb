Imports System.Net
Imports System.Text.RegularExpressions

' Drives the running site as a browser does: one cookie session, GETs, and form postbacks carrying every
' field the page rendered (__VIEWSTATE, __EVENTVALIDATION, inputs, checked boxes, selected options).
Public Class Browser
    Public Const Root As String = "http://127.0.0.1:8089"
    Private ReadOnly cookies As New CookieContainer()
    Public Html As String = ""
    Public Url As Uri

    Public Function Open(ByVal path As String) As String
        Return Send(WebRequest.Create(Root & path))
    End Function

    ' Opens the users list and clicks the given user, which leads to edit.aspx.
    Public Shared Function EditUser(ByVal userID As String) As Browser
        Dim b As New Browser()
        b.Open("/admin/passwordresetportal/users/default.aspx")
        b.ClickUser(userID)
        Return b
    End Function

    ' Clicks the user's link on the users list that this browser shows.
    Public Sub ClickUser(ByVal userID As String)
        Dim m As Match = Regex.Match(Html, "__doPostBack\(&#39;([^&]+)&#39;,&#39;([^&]*)&#39;\)"">" & Regex.Escape(userID) & "<", RegexOptions.IgnoreCase)
        Assert.True(m.Success, "user " & userID & " is not listed")
        Post(m.Groups(1).Value, m.Groups(2).Value)
    End Sub

    ' The form's fields as the browser would post them.
    Public Function Fields() As Dictionary(Of String, String)
        Dim f As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>", RegexOptions.IgnoreCase)
            Dim tag As String = m.Value
            Dim name As String = Attr(tag, "name"), type As String = LCase(Attr(tag, "type"))
            If name Is Nothing OrElse Attr(tag, "disabled") IsNot Nothing Then Continue For
            If type = "submit" OrElse type = "button" OrElse type = "image" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Attr(tag, "checked") Is Nothing Then Continue For
            f(name) = If(Attr(tag, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each m As Match In Regex.Matches(Html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim name As String = Attr(m.Groups(1).Value, "name")
            If name Is Nothing OrElse Attr(m.Groups(1).Value, "disabled") IsNot Nothing Then Continue For
            Dim sel As Match = Regex.Match(m.Groups(2).Value, "<option\b[^>]*selected[^>]*>", RegexOptions.IgnoreCase)
            f(name) = If(sel.Success, Attr(sel.Value, "value"), "")
        Next
        Return f
    End Function

    ' A postback: __doPostBack(target, argument), or a submit button when target is its name and argument Nothing.
    Public Function Post(ByVal target As String, Optional ByVal argument As String = "", Optional ByVal changes As Dictionary(Of String, String) = Nothing) As String
        Dim f As Dictionary(Of String, String) = Fields()
        If argument Is Nothing Then
            f(target) = "x"
            f("__EVENTTARGET") = "" : f("__EVENTARGUMENT") = ""
        Else
            f("__EVENTTARGET") = target : f("__EVENTARGUMENT") = argument
        End If
        If changes IsNot Nothing Then
            For Each kv In changes
                If kv.Value Is Nothing Then f.Remove(kv.Key) Else f(kv.Key) = kv.Value
            Next
        End If
        Dim body As String = String.Join("&", f.Select(Function(kv) Uri.EscapeDataString(kv.Key) & "=" & Uri.EscapeDataString(kv.Value)))
        Dim req As HttpWebRequest = WebRequest.Create(Url)
        req.Method = "POST"
        req.ContentType = "application/x-www-form-urlencoded"
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(body)
        Using s = req.GetRequestStream() : s.Write(bytes, 0, bytes.Length) : End Using
        Return Send(req)
    End Function

    Private Function Send(ByVal req As HttpWebRequest) As String
        req.CookieContainer = cookies
        req.Timeout = 120000
        Try
            Using resp As HttpWebResponse = req.GetResponse()
                Url = resp.ResponseUri
                Using r As New IO.StreamReader(resp.GetResponseStream()) : Html = r.ReadToEnd() : End Using
            End Using
        Catch ex As WebException When ex.Response IsNot Nothing
            Url = ex.Response.ResponseUri
            Using r As New IO.StreamReader(ex.Response.GetResponseStream()) : Html = r.ReadToEnd() : End Using
            Throw New Exception("HTTP error " & CType(ex.Response, HttpWebResponse).StatusCode & " at " & Url.ToString() & ": " & Html)
        End Try
        Return Html
    End Function

    ' The value attribute of the element with the given id, or its inner text for a span.
    Public Function Value(ByVal id As String) As String
        Dim m As Match = Regex.Match(Html, "<input\b[^>]*\bid=""" & id & """[^>]*>", RegexOptions.IgnoreCase)
        If m.Success Then Return If(Attr(m.Value, "value"), "")
        m = Regex.Match(Html, "<(span|a|div|textarea)\b[^>]*\bid=""" & id & """[^>]*>(.*?)</\1>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(2).Value), Nothing)
    End Function

    Public Function Tag(ByVal id As String) As String
        Return Regex.Match(Html, "<[a-z]+\b[^>]*\bid=""" & id & """[^>]*>", RegexOptions.IgnoreCase).Value
    End Function

    ' The texts of the JavaScript alerts the page raised, in order.
    Public Function Alerts() As List(Of String)
        Return Regex.Matches(Html, "alert\(""((?:[^""\\]|\\.)*)""\)").Cast(Of Match)().Select(Function(m) Regex.Unescape(m.Groups(1).Value)).ToList()
    End Function

    ' The text of the QR code that the barcode with that id renders as SVG (one unit per module), or Nothing.
    Public Function QRText(ByVal id As String) As String
        Dim svg As String = Regex.Match(Html, "<div id=""" & id & """[^>]*>\s*(<svg.*?</svg>)", RegexOptions.Singleline).Groups(1).Value
        If svg = "" Then Return Nothing
        Dim size As Integer = CInt(Regex.Match(svg, "viewBox=""0 0 (\d+) ").Groups(1).Value), scale As Integer = 4
        Dim pixels As Byte() = Enumerable.Repeat(CByte(255), size * size * scale * scale).ToArray()
        For Each m As Match In Regex.Matches(svg, "M(\d+) (\d+)h1v1h-1z")
            For dy As Integer = 0 To scale - 1
                For dx As Integer = 0 To scale - 1
                    pixels((CInt(m.Groups(2).Value) * scale + dy) * size * scale + CInt(m.Groups(1).Value) * scale + dx) = 0
                Next
            Next
        Next
        Dim source As New ZXing.RGBLuminanceSource(pixels, size * scale, size * scale, ZXing.RGBLuminanceSource.BitmapFormat.Gray8)
        ' The svg is the code alone on its quiet zone: a pure barcode (ZXing's finder-pattern search misses some codes).
        Dim pure As New Dictionary(Of ZXing.DecodeHintType, Object) From {{ZXing.DecodeHintType.PURE_BARCODE, True}}
        Dim result = New ZXing.QrCode.QRCodeReader().decode(New ZXing.BinaryBitmap(New ZXing.Common.HybridBinarizer(source)), pure)
        Return If(result Is Nothing, "", result.Text)
    End Function

    Public Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        Dim m As Match = Regex.Match(tag, "\s" & name & "(?:\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+)))?(?=[\s/>])", RegexOptions.IgnoreCase)
        If Not m.Success Then Return Nothing
        Return WebUtility.HtmlDecode(m.Groups(1).Value & m.Groups(2).Value & m.Groups(3).Value)
    End Function
End Class
