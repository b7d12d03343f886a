' Acts as a minimal browser for the tests. Get and Post send requests through Send, which follows
' redirects one hop at a time, stores the cookies from every response in a per-instance jar and
' records the final Url, Bytes and Html. Post and PostFile rebuild the form from the current Html
' with regular expressions, so each call works on the page returned by the previous one. Value and
' Attr read attribute values from that same Html. One HttpClient is shared by all instances, while
' the cookies and page state belong to each WebForm; TestDb opens a fresh ODBC connection for each
' call.
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' 動いているサーバーに HTTP で Web フォームの GET とポストバックをする（テストで共有する唯一のヘルパー）。
''' クッキーを持ち続け（パスごと）、リダイレクトをたどる。ポストバックは今のページの hidden 項目（__VIEWSTATE,
''' __EVENTVALIDATION ほか）と入力項目の値に、渡した値とボタン名を重ねて送る。
''' </summary>
Public Class WebForm

    ''' <summary>サーバーのアドレス（環境変数 TEST_BASE_URL、既定 http://127.0.0.1:8080）</summary>
    Public Shared ReadOnly BaseUrl As String =
        If(Environment.GetEnvironmentVariable("TEST_BASE_URL"), "http://127.0.0.1:8080").TrimEnd("/"c)

    ''' <summary>最後に受け取ったページの HTML</summary>
    Public Property Html As String = ""
    ''' <summary>最後に受け取った応答の本体（PDF などを読むとき）</summary>
    Public Property Bytes As Byte() = {}
    ''' <summary>リダイレクトのあとのアドレス</summary>
    Public Property Url As Uri

    ''' <summary>
    ''' The path is resolved against BaseUrl, and a leading slash makes it root-relative; a Nothing
    ''' body makes Send issue a GET.
    ''' </summary>
    Public Function [Get](ByVal path As String) As String
        Return Send(New Uri(New Uri(BaseUrl), path), Nothing)
    End Function

    ''' <summary>今のページのフォームを、values で上書きし button を押したものとして送る</summary>
    Public Function Post(ByVal button As String, Optional ByVal values As IDictionary(Of String, String) = Nothing) As String
        Dim fields As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>", RegexOptions.IgnoreCase)
            Dim tag As String = m.Value
            Dim name As String = Attr(tag, "name")
            If name Is Nothing Then Continue For
            ' An input with no type attribute counts as a text box.
            Dim type As String = If(Attr(tag, "type"), "text").ToLowerInvariant
            Select Case type
                ' These types are never sent; the pressed button is added separately below.
                Case "submit", "button", "image", "file"
                Case "checkbox", "radio"
                    ' Only checked boxes and radios are sent, with "on" when they have no value
                    ' attribute; for a radio group, the checked member supplies the shared name.
                    If Regex.IsMatch(tag, "\schecked\b", RegexOptions.IgnoreCase) Then fields(name) = If(Attr(tag, "value"), "on")
                Case Else
                    fields(name) = If(Attr(tag, "value"), "")
            End Select
        Next
        ' A select sends its first option marked selected; when no option is marked, the field is
        ' left out entirely.
        For Each m As Match In Regex.Matches(Html, "<select\b[^>]*>.*?</select>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim name As String = Attr(m.Value, "name")
            Dim opt As Match = Regex.Match(m.Value, "<option\b[^>]*selected[^>]*>", RegexOptions.IgnoreCase)
            If name IsNot Nothing AndAlso opt.Success Then fields(name) = Attr(opt.Value, "value")
        Next
        ' Caller values are applied after the page's own, so they win; an empty string still sends
        ' the field, with an empty value.
        If values IsNot Nothing Then
            For Each kv In values
                fields(kv.Key) = kv.Value
            Next
        End If
        ' Nothing means a pure postback driven by __EVENTTARGET; otherwise the button's own value
        ' is sent, or its name when the page has no such input.
        If button IsNot Nothing Then
            Dim b As Match = Regex.Match(Html, "<input\b[^>]*name=""" & Regex.Escape(button) & """[^>]*>", RegexOptions.IgnoreCase)
            fields(button) = If(b.Success, Attr(b.Value, "value"), button)
        End If

        Dim action As Match = Regex.Match(Html, "<form\b[^>]*action=""([^""]*)""", RegexOptions.IgnoreCase)
        ' The action is HTML-decoded before it is resolved against the current Url, because
        ' attributes write & as &amp;; with no action, the form posts back to the current address.
        Dim target As Uri = If(action.Success, New Uri(Url, WebUtility.HtmlDecode(action.Groups(1).Value)), Url)
        ' EscapeDataString percent-encodes as UTF-8, so Japanese field names and values arrive as
        ' UTF-8.
        Dim body As String = String.Join("&", fields.Select(Function(kv) Uri.EscapeDataString(kv.Key) & "=" & Uri.EscapeDataString(kv.Value)))
        Return Send(target, body)
    End Function

    ''' <summary>id の入力項目（テキストボックス）の値</summary>
    Public Function Value(ByVal id As String) As String
        ' Matches by id, not by name; it returns Nothing when no such input exists, which tests
        ' use to assert that a field is absent, and an empty string when the input has no value
        ' attribute.
        Dim m As Match = Regex.Match(Html, "<input\b[^>]*id=""" & Regex.Escape(id) & """[^>]*>", RegexOptions.IgnoreCase)
        If Not m.Success Then Return Nothing
        Return If(Attr(m.Value, "value"), "")
    End Function

    Private Function Send(ByVal target As Uri, ByVal body As String) As String
        'リダイレクトは自分でたどる（途中の Set-Cookie も受け取るため）
        For hop As Integer = 0 To 10
            Dim req As New HttpRequestMessage(If(body Is Nothing, HttpMethod.Get, HttpMethod.Post), target)
            ' Cookies are chosen for each hop's own target path, so a redirect to another path
            ' gets that path's cookies.
            Dim ck As String = CookieHeader(target)
            If ck <> "" Then req.Headers.TryAddWithoutValidation("Cookie", ck)
            If body IsNot Nothing Then req.Content = New StringContent(body, Encoding.UTF8, "application/x-www-form-urlencoded")
            Using res As HttpResponseMessage = Client.SendAsync(req).Result
                Dim sc As IEnumerable(Of String) = Nothing
                ' Cookies are stored before the status is examined, so cookies set on a redirect
                ' reach the next hop.
                If res.Headers.TryGetValues("Set-Cookie", sc) Then
                    For Each h As String In sc
                        StoreCookie(h)
                    Next
                End If
                Dim code As Integer = CInt(res.StatusCode)
                Dim loc As IEnumerable(Of String) = Nothing
                ' Only a 3xx response with a Location header is followed; a 3xx without one is
                ' treated as the final page.
                If code >= 300 AndAlso code < 400 AndAlso res.Headers.TryGetValues("Location", loc) Then
                    ' Mono は Location を UTF-8 のまま送り、HttpClient は Latin-1 として読むので、バイトに戻して読み直す
                    Dim raw As String = Uri.UnescapeDataString(loc.First())
                    ' For example, one Japanese character sent as three UTF-8 bytes is read as
                    ' three characters between 128 and 255; encoding them with code page 28591
                    ' restores the bytes, and UTF-8 decoding turns them back into the one
                    ' character.
                    If raw.Any(Function(c) AscW(c) > 127 AndAlso AscW(c) < 256) Then
                        raw = Encoding.UTF8.GetString(Encoding.GetEncoding(28591).GetBytes(raw))
                    End If
                    target = New Uri(target, raw)
                    ' The next hop after a redirect is a GET, as a browser does after a posted
                    ' form is answered with a redirect.
                    body = Nothing
                    Continue For
                End If
                ' Url, Bytes and Html change only on the final response, so a throw leaves the
                ' previous page in place.
                Url = target
                Bytes = res.Content.ReadAsByteArrayAsync().Result
                ' The body is always decoded as UTF-8, even for a PDF; binary bodies must be read
                ' from Bytes.
                Html = Encoding.UTF8.GetString(Bytes)
                Return Html
            End Using
        Next
        Throw New Exception("リダイレクトが多すぎます: " & target.ToString)
    End Function

    ''' <summary>
    ''' The handler's cookies and redirects are switched off so that Send and the jar handle both;
    ''' the five-minute timeout leaves room for slow pages.
    ''' </summary>
    Private Shared ReadOnly Client As New HttpClient(New HttpClientHandler With {.UseCookies = False, .AllowAutoRedirect = False}) With {.Timeout = TimeSpan.FromMinutes(5)}

    'クッキー（パスごと）。klparam の値にはカンマが入るので、Set-Cookie は 1 行ずつ自分で読む
    Private ReadOnly jar As New Dictionary(Of String, KeyValuePair(Of String, String))

    Private Sub StoreCookie(ByVal header As String)
        ' For example, "sid=abc; path=/; HttpOnly" is stored under "/", a tab and "sid", with the
        ' value "sid=abc".
        Dim parts() As String = header.Split(";"c)
        Dim eq As Integer = parts(0).IndexOf("="c)
        If eq < 0 Then Exit Sub
        Dim name As String = parts(0).Substring(0, eq).Trim
        ' The split is at the first '=' only, so a value containing '=' stays whole; a first part
        ' with no '=' is ignored.
        Dim val As String = parts(0).Substring(eq + 1).Trim
        Dim path As String = "/"
        Dim expired As Boolean = False
        ' Only path and expires are read from the attributes; domain, max-age and flags are
        ' skipped.
        For Each a As String In parts.Skip(1)
            Dim kv() As String = a.Split(New Char() {"="c}, 2)
            Dim k As String = kv(0).Trim.ToLowerInvariant
            If k = "path" AndAlso kv.Length = 2 Then path = kv(1).Trim
            Dim d As DateTime
            ' Expires is parsed as UTC, and a date already past removes the stored cookie instead
            ' of saving it.
            If k = "expires" AndAlso kv.Length = 2 AndAlso DateTime.TryParse(kv(1).Trim, Globalization.CultureInfo.InvariantCulture,
                    Globalization.DateTimeStyles.AdjustToUniversal Or Globalization.DateTimeStyles.AssumeUniversal, d) Then expired = d < DateTime.UtcNow
        Next
        Dim key As String = path & vbTab & name
        If expired Then jar.Remove(key) Else jar(key) = New KeyValuePair(Of String, String)(path, name & "=" & val)
    End Sub

    Private Function CookieHeader(ByVal target As Uri) As String
        ' Sends each cookie whose path is a case-insensitive prefix of the target path, longest
        ' path first; "/" matches every request.
        Return String.Join("; ", jar.Values.Where(Function(c) target.AbsolutePath.StartsWith(c.Key, StringComparison.OrdinalIgnoreCase)).
                                 OrderByDescending(Function(c) c.Key.Length).Select(Function(c) c.Value))
    End Function

    Private Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        ' Needs whitespace before the attribute and double quotes around the value, so
        ' single-quoted or unquoted values give Nothing; the value is HTML-decoded.
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""", RegexOptions.IgnoreCase)
        If Not m.Success Then Return Nothing
        Return WebUtility.HtmlDecode(m.Groups(1).Value)
    End Function

    ''' <summary>今のページのフォームを multipart/form-data で送る（Post と同じ値に、file の入力項目 fileField のファイル fileName・中身 data を添える）</summary>
    Public Function PostFile(ByVal button As String, ByVal fileField As String, ByVal fileName As String, ByVal data() As Byte,
                             Optional ByVal values As IDictionary(Of String, String) = Nothing) As String
        ' Gathers fields by the same rules as Post, written more compactly.
        Dim fields As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>", RegexOptions.IgnoreCase)
            Dim name As String = Attr(m.Value, "name")
            Dim type As String = If(Attr(m.Value, "type"), "text").ToLowerInvariant
            If name Is Nothing OrElse {"submit", "button", "image", "file"}.Contains(type) Then Continue For
            Dim check As Boolean = type = "checkbox" OrElse type = "radio"
            If check AndAlso Not Regex.IsMatch(m.Value, "\schecked\b", RegexOptions.IgnoreCase) Then Continue For
            fields(name) = If(Attr(m.Value, "value"), If(check, "on", ""))
        Next
        For Each m As Match In Regex.Matches(Html, "<select\b[^>]*>.*?</select>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim opt As Match = Regex.Match(m.Value, "<option\b[^>]*selected[^>]*>", RegexOptions.IgnoreCase)
            If Attr(m.Value, "name") IsNot Nothing AndAlso opt.Success Then fields(Attr(m.Value, "name")) = Attr(opt.Value, "value")
        Next
        If values IsNot Nothing Then
            For Each kv In values
                fields(kv.Key) = kv.Value
            Next
        End If
        ' Unlike Post, the button's value here is simply its name.
        If button IsNot Nothing Then fields(button) = button

        '本体は自分で組む（項目名は UTF-8 のまま。HttpClient の MultipartFormDataContent は日本語の名前を MIME 符号化する）
        Dim boundary As String = "----WebForm" & Guid.NewGuid.ToString("N")
        Dim body As New MemoryStream
        Dim put As Action(Of String) = Sub(t) body.Write(Encoding.UTF8.GetBytes(t), 0, Encoding.UTF8.GetByteCount(t))
        For Each kv In fields
            put("--" & boundary & vbCrLf & "Content-Disposition: form-data; name=""" & kv.Key & """" & vbCrLf & vbCrLf & kv.Value & vbCrLf)
        Next
        ' The file part comes after all the ordinary fields.
        put("--" & boundary & vbCrLf & "Content-Disposition: form-data; name=""" & fileField & """; filename=""" & fileName & """" & vbCrLf &
            "Content-Type: application/octet-stream" & vbCrLf & vbCrLf)
        body.Write(data, 0, data.Length)
        put(vbCrLf & "--" & boundary & "--" & vbCrLf)

        Dim action As Match = Regex.Match(Html, "<form\b[^>]*action=""([^""]*)""", RegexOptions.IgnoreCase)
        Dim target As Uri = If(action.Success, New Uri(Url, WebUtility.HtmlDecode(action.Groups(1).Value)), Url)
        ' The Content-Type header is added by hand, so the boundary matches the one written into
        ' the body.
        Dim req As New HttpRequestMessage(HttpMethod.Post, target) With {.Content = New ByteArrayContent(body.ToArray)}
        req.Content.Headers.TryAddWithoutValidation("Content-Type", "multipart/form-data; boundary=" & boundary)
        Dim ck As String = CookieHeader(target)
        If ck <> "" Then req.Headers.TryAddWithoutValidation("Cookie", ck)
        Using res As HttpResponseMessage = Client.SendAsync(req).Result
            Dim sc As IEnumerable(Of String) = Nothing
            If res.Headers.TryGetValues("Set-Cookie", sc) Then
                For Each h As String In sc
                    StoreCookie(h)
                Next
            End If
            'リダイレクトは GET でたどる
            If res.Headers.Location IsNot Nothing Then Return Send(New Uri(target, res.Headers.Location.OriginalString), Nothing)
            ' On a direct answer, Url and Html are updated, but Bytes keeps the previous
            ' response's body.
            Url = target
            Html = Encoding.UTF8.GetString(res.Content.ReadAsByteArrayAsync().Result)
            Return Html
        End Using
    End Function
End Class

''' <summary>テストからデータベース（DSN kokuho）を読み書きする（値は ? のパラメタ）</summary>
Public Module TestDb
    ''' <summary>
    ''' Each call opens and disposes its own connection to the kokuho DSN, and the values fill the ?
    ''' placeholders in order.
    ''' </summary>
    Public Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Using d As New NORRABEX.OdbcDbIf
            d.Connect("kokuho", "kokuho", "kokuho", -1)
            d.ExecuteParam(sql, values)
        End Using
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row, or Nothing when the query returns no rows.
    ''' </summary>
    Public Function Value(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using d As New NORRABEX.OdbcDbIf
            d.Connect("kokuho", "kokuho", "kokuho", -1)
            Dim dt As DataTable = d.ExecuteParam(sql, values)
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
        End Using
    End Function
End Module
