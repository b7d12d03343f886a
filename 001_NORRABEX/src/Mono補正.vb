' Adjusts each Page request in two places. Before the handler runs, it rewrites the form and file
' keys of a multipart post. During the page's Init, it fills control properties that were left
' Nothing. Init hooks PreRequestHandlerExecute and skips handlers that are not pages. The keys are
' rewritten before the page reads posted data, and Init precedes postback data loading, so
' controls and Handles-bound events see both changes.
Imports System.Collections.Specialized
Imports System.Reflection

''' <summary>
''' Mono（fastcgi-mono-server4）で Web フォームを動かすための補正。web.config の httpModules で登録する。
''' １．マルチパートのポストバック（FileUpload のあるページ）で、Mono は項目名を 1 バイトずつ文字にするので
'''     UTF-8 の日本語の項目名（事業月報保険者, FileUp市 …）が化けてボタンも値も届かない：UTF-8 で読み直す。
''' ２．Mono の .aspx コンパイラは、全角英数字を含む ID（月報Ａ表, 読込Ｆ101, 備考１01 …）のコントロールを
'''     ページクラスのコントロール（WithEvents）に入れない（大小文字を無視した名前の検索が全角の文字で外れる）：
'''     ページの Init で、Nothing のままのそのコントロールに同じ ID のコントロールを入れる（Handles のイベントもつながる）。
''' </summary>
Public Class Mono補正
    Implements IHttpModule

    Private Const 非公開 As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub Init(ByVal app As HttpApplication) Implements IHttpModule.Init
        AddHandler app.PreRequestHandlerExecute,
            Sub(s, e)
                Dim pg As Page = TryCast(app.Context.Handler, Page)
                If pg Is Nothing Then Exit Sub
                項目名補正(app.Context.Request)
                ' This is attached to this page instance only, so it fires once for this request.
                AddHandler pg.Init, AddressOf 全角ID結合
            End Sub
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub

    ''' <summary>1 バイトずつ文字にされた名前を UTF-8 で読み直す（そうでない名前はそのまま）</summary>
    Private Shared Function 読み直し(ByVal name As String) As String
        ' The name is returned unchanged when it is Nothing, pure ASCII, or contains a character
        ' above U+00FF. Only names made entirely of U+0000–U+00FF, with at least one character at
        ' U+0080 or above, are rewritten.
        If name Is Nothing OrElse name.All(Function(c) AscW(c) < &H80) OrElse name.Any(Function(c) AscW(c) > &HFF) Then Return name
        ' Code page 28591 maps each character back to the byte of the same value, and those bytes
        ' are then read as UTF-8.
        Return Encoding.UTF8.GetString(Encoding.GetEncoding(28591).GetBytes(name))
    End Function

    Private Shared Sub 項目名補正(ByVal req As HttpRequest)
        If Not req.ContentType.StartsWith("multipart/form-data", StringComparison.OrdinalIgnoreCase) Then Exit Sub
        ' IsReadOnly is non-public, and both collections are locked after parsing, so Clear, Add
        ' and BaseAdd would throw until it is set to False.
        Dim ro As PropertyInfo = GetType(NameObjectCollectionBase).GetProperty("IsReadOnly", 非公開)
        '項目
        Dim form As NameValueCollection = req.Form
        ' Keys and values are copied out before the collection is cleared. Each value is re-added
        ' on its own, so two keys that decode to the same name merge under one key.
        Dim items As New List(Of KeyValuePair(Of String, String()))
        For Each k As String In form.AllKeys
            items.Add(New KeyValuePair(Of String, String())(読み直し(k), form.GetValues(k)))
        Next
        ro.SetValue(form, False, Nothing)
        form.Clear()
        For Each kv In items
            For Each v As String In kv.Value
                form.Add(kv.Key, v)
            Next
        Next
        ro.SetValue(form, True, Nothing)
        'アップロードファイル
        Dim files As HttpFileCollection = req.Files
        Dim t As Type = GetType(NameObjectCollectionBase)
        ' Keys and files are captured by position, so keys(i) and posted(i) stay paired when the
        ' collection is rebuilt.
        Dim keys() As String = files.AllKeys
        Dim posted As New List(Of HttpPostedFile)
        For i As Integer = 0 To keys.Length - 1
            posted.Add(files(i))
        Next
        ro.SetValue(files, False, Nothing)
        ' HttpFileCollection has no public add or remove, so the protected BaseClear and BaseAdd
        ' are called through reflection.
        t.GetMethod("BaseClear", 非公開).Invoke(files, Nothing)
        For i As Integer = 0 To keys.Length - 1
            t.GetMethod("BaseAdd", 非公開).Invoke(files, New Object() {読み直し(keys(i)), posted(i)})
        Next
        ro.SetValue(files, True, Nothing)
    End Sub

    Public Shared Sub 全角ID結合(ByVal sender As Object, ByVal e As EventArgs)
        ' The base type of the generated page type is the code-behind class. Visual Basic compiles
        ' its WithEvents members as properties whose setters attach the Handles handlers.
        Dim pg As Page = CType(sender, Page)
        'ASP.xxx_aspx の基底がコードのページクラス
        For Each p As PropertyInfo In pg.GetType.BaseType.GetProperties(非公開 Or BindingFlags.DeclaredOnly)
            ' U+FF01–U+FF5E are the full-width ASCII forms, so half-width katakana IDs such as
            ' ﾁｪｯｸボタン are not matched here. Properties that are already set are skipped.
            If p.Name.Any(Function(c) c >= ChrW(&HFF01) AndAlso c <= ChrW(&HFF5E)) AndAlso p.CanWrite AndAlso
               p.GetIndexParameters.Length = 0 AndAlso GetType(Control).IsAssignableFrom(p.PropertyType) AndAlso p.GetValue(pg, Nothing) Is Nothing Then
                Dim ctl As Control = pg.FindControl(p.Name)
                ' FindControl returns Nothing when no control has that ID, and
                ' IsInstanceOfType(Nothing) is False, so the property stays Nothing. The same
                ' check also rejects a control of another type.
                If p.PropertyType.IsInstanceOfType(ctl) Then p.SetValue(pg, ctl, Nothing)
            End If
        Next
    End Sub

End Class
