' Shows one page of rows from the 訂正報 table for the month and the two codes held in the session,
' newest first, as a grid with a date column, a time column and fifteen groups of four text
' columns. Page_Load copies the session's Param values into page fields on every request, because
' a new page object serves each request and the fields start empty. Only on the first request does
' it build the grey header row, fill the month, code and name labels, and call Gamen_Set, which
' takes its query from Sql_Select_Set and appends one yellow row per record under the header.
' Errors reach the user through JMsgBox, and 終了_Click leaves for the menu page stored in the
' session.
Imports System.Data.Odbc
Imports System.Data.SqlClient

Public Class H_訂正報一覧
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each g field below that Page_Load assigns is filled from the session Param on every request,
    ''' before any event handler reads it.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Used both for the heading label and as the nengetu filter in Sql_Select_Set.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer

    ''' <summary>
    ''' Return address for 終了_Click; an empty value sends the user to GMENU11.aspx instead.
    ''' </summary>
    Dim gmenu As String

    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gCd1 As Integer
    Dim gCd2 As Integer
    Dim gCd3 As Integer
    Dim gCd4 As Integer
    Dim gCd5 As Integer

    Dim gchkkey As String
    Dim gupdchk(8) As String

    ''' <summary>
    ''' A new instance is created with each page object and is used for the month label and the two
    ''' name lookups.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' This starting value is replaced by the session object in Page_Load whenever the session
    ''' holds Param.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Response.Redirect with only a URL ends the response, so when Param is missing none of the
    ''' field copies below run.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッション情報がない場合
        If Session.Item("Param") Is Nothing = True Then
            'ログインページにリダイレクト
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            'セッション情報を取得
            pm = Session.Item("Param")
        End If
        ' These copies run on postbacks as well, so 終了_Click sees the gmenu value from the current
        ' session.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv

        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3


        ' The header and data rows are built only on the first request; a postback rebuilds
        ' nothing here.
        If IsPostBack Then
        Else
            ' The header row is added before Gamen_Set runs, so it stays row 0 and every data row
            ' is appended below it.
            Dim row1 As TableRow
            row1 = New TableRow
            tblData1.Rows.Add(row1)

            Dim cell1 As TableCell
            cell1 = New TableCell
            cell1.Text = "日付"
            cell1.Style.Add("border-style", "ridge")
            cell1.Style.Add("text-align", "center")
            cell1.Style.Add("background-color", "#C0C0C0")
            cell1.Style.Add("width", "40px")
            row1.Cells.Add(cell1)

            cell1 = New TableCell
            cell1.Text = "時間"
            cell1.Style.Add("border-style", "ridge")
            cell1.Style.Add("text-align", "center")
            cell1.Style.Add("background-color", "#C0C0C0")
            cell1.Style.Add("width", "40px")
            row1.Cells.Add(cell1)

            ' The 15 groups of four header cells here must match the 15 passes in Gamen_Set, which
            ' add four cells each. That gives 2 + 15 × 4 = 62 columns per row. The widths 100, 60,
            ' 160 and 200 px repeat on the data cells.
            For i As Integer = 1 To 15
                cell1 = New TableCell
                cell1.Text = "対象様式[" & i.ToString & "]"
                cell1.Style.Add("border-style", "ridge")
                cell1.Style.Add("text-align", "center")
                cell1.Style.Add("background-color", "#C0C0C0")
                cell1.Style.Add("width", "100px")
                row1.Cells.Add(cell1)

                cell1 = New TableCell
                cell1.Text = "対象項目[" & i.ToString & "]"
                cell1.Style.Add("border-style", "ridge")
                cell1.Style.Add("text-align", "center")
                cell1.Style.Add("background-color", "#C0C0C0")
                cell1.Style.Add("width", "60px")
                row1.Cells.Add(cell1)

                cell1 = New TableCell
                cell1.Text = "訂正カテゴリ[" & i.ToString & "]"
                cell1.Style.Add("border-style", "ridge")
                cell1.Style.Add("text-align", "center")
                cell1.Style.Add("background-color", "#C0C0C0")
                cell1.Style.Add("width", "160px")
                row1.Cells.Add(cell1)

                cell1 = New TableCell
                cell1.Text = "訂正内容[" & i.ToString & "]"
                cell1.Style.Add("border-style", "ridge")
                cell1.Style.Add("text-align", "center")
                cell1.Style.Add("background-color", "#C0C0C0")
                cell1.Style.Add("width", "200px")
                row1.Cells.Add(cell1)
            Next
            '年月１
            年月1.Text = cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")

            ' Zero-padded to two digits, so a code of 1 displays as "01".
            TCD1.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' Zero-padded to three digits, so a code of 7 displays as "007".
            HCD1.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

            ' The padded label text, not the raw integer, is placed into the condition string
            ' given to cm.Refer.
            TNAME1.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD1.Text, "")
            ' The insurer name lookup is filtered by both codes, mirroring the TCD and HCD filter
            ' in Sql_Select_Set.
            HNAME1.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD1.Text & " and TCD = " & TCD1.Text, "")

            'データ取得
            Gamen_Set()

        End If
    End Sub

    '画面表示用ＳＱＬ
    Private Function Sql_Select_Set() As String
        ' Builds the query for Gamen_Set from the month and the two codes copied in Page_Load.
        Dim strSQL As String = ""

        ' select * is relied on by Gamen_Set, which reads niti, jikan and the sixty numbered
        ' columns by name.
        strSQL = "select * "
        strSQL += " from 訂正報"
        ' The Date is joined to the string through Visual Basic's implicit conversion. The quoted
        ' literal therefore takes the current culture's short date format and drops the time part
        ' when it is midnight. The two codes go in unquoted as plain integers.
        strSQL += "  where nengetu = '" & gﾈﾝｹﾞﾂ & "' " & _
                        " and " & _
                        " TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                        "  and " & _
                        " HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        ' Sorting by niti and then jikan, both descending, puts the newest entry directly under
        ' the header row.
        strSQL += " order by niti Desc , jikan Desc;"

        Sql_Select_Set = strSQL
    End Function

    '表示処理
    Private Function Gamen_Set() As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever returned.
        Dim dbdrJ As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' A new connection object is made for each call and is released in Finally.
        Dim db As New OdbcDbIf

        strSQL = Sql_Select_Set()

        ' The info variables are reused for every row and group, so each one is cleared before it
        ' is filled.
        Dim col As String = ""
        Dim info1 As String = ""
        Dim info2 As String = ""
        Dim info3 As String = ""
        Dim info4 As String = ""
        Dim info5 As String = ""
        Try
            ' Connecting sits inside the Try, so a failure here reaches the Catch and the page
            ' keeps only its header row.
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            dbdrJ = db.ExecuteSql2(strSQL, -1)
            ' With no matching rows nothing is appended, and only the header row renders.
            If dbdrJ.HasRows Then
                Do While dbdrJ.Read = True
                    ' col and info1 are reset here, so a NULL niti or jikan leaves an empty cell
                    ' instead of the previous record's value.
                    col = ""
                    info1 = ""
                    If IsDBNull(dbdrJ("niti")) = False Then
                        ' In the custom format the "/" is the current culture's date separator,
                        ' not a fixed slash.
                        col = String.Format("{0:yyyy/MM/dd}", dbdrJ("niti"))
                    End If
                    If IsDBNull(dbdrJ("jikan")) = False Then
                        ' Keeps the first five characters of the time text, so "09:30:00" becomes
                        ' "09:30". Text shorter than five characters throws, and the Catch then
                        ' stops every remaining row.
                        info1 = dbdrJ("jikan").ToString.Substring(0, 5)
                    End If


                    Dim row1 As TableRow
                    row1 = New TableRow
                    ' Each data row is fixed at 60 px high. The header row sets no height.
                    row1.Style.Add("height", "60px")
                    tblData1.Rows.Add(row1)

                    Dim cell1 As TableCell
                    cell1 = New TableCell
                    cell1.Text = col
                    cell1.Style.Add("border-style", "ridge")
                    cell1.Style.Add("text-align", "center")
                    cell1.Style.Add("background-color", "#FFFFC0")
                    cell1.Style.Add("width", "40px")
                    row1.Cells.Add(cell1)

                    cell1 = New TableCell
                    ' TableCell.Text is written out without encoding, so database text is
                    ' HTML-encoded before it is placed in a cell.
                    cell1.Text = Server.HtmlEncode(info1)
                    cell1.Style.Add("border-style", "ridge")
                    cell1.Style.Add("text-align", "center")
                    cell1.Style.Add("background-color", "#FFFFC0")
                    cell1.Style.Add("width", "40px")
                    row1.Cells.Add(cell1)

                    ' Pass i reads the four columns whose suffix is i padded to two digits. For
                    ' example, i = 7 reads youshiki07, koumoku07, kategori07 and naiyou07.
                    For i As Integer = 1 To 15

                        ' Clearing all four values each pass keeps a NULL column in this group
                        ' from showing the previous group's text.
                        info1 = ""
                        info2 = ""
                        info3 = ""
                        info4 = ""
                        ' Each Case differs only in its column suffix. Changing the number of
                        ' groups means adding a Case here and changing both loops' upper bound and
                        ' the header loop.
                        Select Case i
                            Case 1
                                If IsDBNull(dbdrJ("youshiki01")) = False Then
                                    ' A non-NULL value of any database type is turned into a
                                    ' String through Visual Basic's implicit conversion.
                                    info1 = dbdrJ("youshiki01")
                                End If
                                If IsDBNull(dbdrJ("koumoku01")) = False Then
                                    info2 = dbdrJ("koumoku01")
                                End If
                                If IsDBNull(dbdrJ("kategori01")) = False Then
                                    info3 = dbdrJ("kategori01")
                                End If
                                If IsDBNull(dbdrJ("naiyou01")) = False Then
                                    info4 = dbdrJ("naiyou01")
                                End If
                            Case 2
                                If IsDBNull(dbdrJ("youshiki02")) = False Then
                                    info1 = dbdrJ("youshiki02")
                                End If
                                If IsDBNull(dbdrJ("koumoku02")) = False Then
                                    info2 = dbdrJ("koumoku02")
                                End If
                                If IsDBNull(dbdrJ("kategori02")) = False Then
                                    info3 = dbdrJ("kategori02")
                                End If
                                If IsDBNull(dbdrJ("naiyou02")) = False Then
                                    info4 = dbdrJ("naiyou02")
                                End If
                            Case 3
                                If IsDBNull(dbdrJ("youshiki03")) = False Then
                                    info1 = dbdrJ("youshiki03")
                                End If
                                If IsDBNull(dbdrJ("koumoku03")) = False Then
                                    info2 = dbdrJ("koumoku03")
                                End If
                                If IsDBNull(dbdrJ("kategori03")) = False Then
                                    info3 = dbdrJ("kategori03")
                                End If
                                If IsDBNull(dbdrJ("naiyou03")) = False Then
                                    info4 = dbdrJ("naiyou03")
                                End If
                            Case 4
                                If IsDBNull(dbdrJ("youshiki04")) = False Then
                                    info1 = dbdrJ("youshiki04")
                                End If
                                If IsDBNull(dbdrJ("koumoku04")) = False Then
                                    info2 = dbdrJ("koumoku04")
                                End If
                                If IsDBNull(dbdrJ("kategori04")) = False Then
                                    info3 = dbdrJ("kategori04")
                                End If
                                If IsDBNull(dbdrJ("naiyou04")) = False Then
                                    info4 = dbdrJ("naiyou04")
                                End If
                            Case 5
                                If IsDBNull(dbdrJ("youshiki05")) = False Then
                                    info1 = dbdrJ("youshiki05")
                                End If
                                If IsDBNull(dbdrJ("koumoku05")) = False Then
                                    info2 = dbdrJ("koumoku05")
                                End If
                                If IsDBNull(dbdrJ("kategori05")) = False Then
                                    info3 = dbdrJ("kategori05")
                                End If
                                If IsDBNull(dbdrJ("naiyou05")) = False Then
                                    info4 = dbdrJ("naiyou05")
                                End If
                            Case 6
                                If IsDBNull(dbdrJ("youshiki06")) = False Then
                                    info1 = dbdrJ("youshiki06")
                                End If
                                If IsDBNull(dbdrJ("koumoku06")) = False Then
                                    info2 = dbdrJ("koumoku06")
                                End If
                                If IsDBNull(dbdrJ("kategori06")) = False Then
                                    info3 = dbdrJ("kategori06")
                                End If
                                If IsDBNull(dbdrJ("naiyou06")) = False Then
                                    info4 = dbdrJ("naiyou06")
                                End If
                            Case 7
                                If IsDBNull(dbdrJ("youshiki07")) = False Then
                                    info1 = dbdrJ("youshiki07")
                                End If
                                If IsDBNull(dbdrJ("koumoku07")) = False Then
                                    info2 = dbdrJ("koumoku07")
                                End If
                                If IsDBNull(dbdrJ("kategori07")) = False Then
                                    info3 = dbdrJ("kategori07")
                                End If
                                If IsDBNull(dbdrJ("naiyou07")) = False Then
                                    info4 = dbdrJ("naiyou07")
                                End If
                            Case 8
                                If IsDBNull(dbdrJ("youshiki08")) = False Then
                                    info1 = dbdrJ("youshiki08")
                                End If
                                If IsDBNull(dbdrJ("koumoku08")) = False Then
                                    info2 = dbdrJ("koumoku08")
                                End If
                                If IsDBNull(dbdrJ("kategori08")) = False Then
                                    info3 = dbdrJ("kategori08")
                                End If
                                If IsDBNull(dbdrJ("naiyou08")) = False Then
                                    info4 = dbdrJ("naiyou08")
                                End If
                            Case 9
                                If IsDBNull(dbdrJ("youshiki09")) = False Then
                                    info1 = dbdrJ("youshiki09")
                                End If
                                If IsDBNull(dbdrJ("koumoku09")) = False Then
                                    info2 = dbdrJ("koumoku09")
                                End If
                                If IsDBNull(dbdrJ("kategori09")) = False Then
                                    info3 = dbdrJ("kategori09")
                                End If
                                If IsDBNull(dbdrJ("naiyou09")) = False Then
                                    info4 = dbdrJ("naiyou09")
                                End If
                            Case 10
                                If IsDBNull(dbdrJ("youshiki10")) = False Then
                                    info1 = dbdrJ("youshiki10")
                                End If
                                If IsDBNull(dbdrJ("koumoku10")) = False Then
                                    info2 = dbdrJ("koumoku10")
                                End If
                                If IsDBNull(dbdrJ("kategori10")) = False Then
                                    info3 = dbdrJ("kategori10")
                                End If
                                If IsDBNull(dbdrJ("naiyou10")) = False Then
                                    info4 = dbdrJ("naiyou10")
                                End If
                            Case 11
                                If IsDBNull(dbdrJ("youshiki11")) = False Then
                                    info1 = dbdrJ("youshiki11")
                                End If
                                If IsDBNull(dbdrJ("koumoku11")) = False Then
                                    info2 = dbdrJ("koumoku11")
                                End If
                                If IsDBNull(dbdrJ("kategori11")) = False Then
                                    info3 = dbdrJ("kategori11")
                                End If
                                If IsDBNull(dbdrJ("naiyou11")) = False Then
                                    info4 = dbdrJ("naiyou11")
                                End If
                            Case 12
                                If IsDBNull(dbdrJ("youshiki12")) = False Then
                                    info1 = dbdrJ("youshiki12")
                                End If
                                If IsDBNull(dbdrJ("koumoku12")) = False Then
                                    info2 = dbdrJ("koumoku12")
                                End If
                                If IsDBNull(dbdrJ("kategori12")) = False Then
                                    info3 = dbdrJ("kategori12")
                                End If
                                If IsDBNull(dbdrJ("naiyou12")) = False Then
                                    info4 = dbdrJ("naiyou12")
                                End If
                            Case 13
                                If IsDBNull(dbdrJ("youshiki13")) = False Then
                                    info1 = dbdrJ("youshiki13")
                                End If
                                If IsDBNull(dbdrJ("koumoku13")) = False Then
                                    info2 = dbdrJ("koumoku13")
                                End If
                                If IsDBNull(dbdrJ("kategori13")) = False Then
                                    info3 = dbdrJ("kategori13")
                                End If
                                If IsDBNull(dbdrJ("naiyou13")) = False Then
                                    info4 = dbdrJ("naiyou13")
                                End If
                            Case 14
                                If IsDBNull(dbdrJ("youshiki14")) = False Then
                                    info1 = dbdrJ("youshiki14")
                                End If
                                If IsDBNull(dbdrJ("koumoku14")) = False Then
                                    info2 = dbdrJ("koumoku14")
                                End If
                                If IsDBNull(dbdrJ("kategori14")) = False Then
                                    info3 = dbdrJ("kategori14")
                                End If
                                If IsDBNull(dbdrJ("naiyou14")) = False Then
                                    info4 = dbdrJ("naiyou14")
                                End If
                            Case 15
                                If IsDBNull(dbdrJ("youshiki15")) = False Then
                                    info1 = dbdrJ("youshiki15")
                                End If
                                If IsDBNull(dbdrJ("koumoku15")) = False Then
                                    info2 = dbdrJ("koumoku15")
                                End If
                                If IsDBNull(dbdrJ("kategori15")) = False Then
                                    info3 = dbdrJ("kategori15")
                                End If
                                If IsDBNull(dbdrJ("naiyou15")) = False Then
                                    info4 = dbdrJ("naiyou15")
                                End If
                        End Select

                        ' The four cells are added in header order (youshiki, koumoku, kategori,
                        ' naiyou), and each value is encoded the same way.
                        cell1 = New TableCell
                        cell1.Text = Server.HtmlEncode(info1)
                        cell1.Style.Add("border-style", "ridge")
                        cell1.Style.Add("background-color", "#FFFFC0")
                        cell1.Style.Add("width", "100px")
                        row1.Cells.Add(cell1)

                        cell1 = New TableCell
                        cell1.Text = Server.HtmlEncode(info2)
                        cell1.Style.Add("border-style", "ridge")
                        cell1.Style.Add("background-color", "#FFFFC0")
                        cell1.Style.Add("width", "60px")
                        row1.Cells.Add(cell1)

                        cell1 = New TableCell
                        cell1.Text = Server.HtmlEncode(info3)
                        cell1.Style.Add("border-style", "ridge")
                        cell1.Style.Add("background-color", "#FFFFC0")
                        cell1.Style.Add("width", "160px")
                        row1.Cells.Add(cell1)

                        cell1 = New TableCell
                        cell1.Text = Server.HtmlEncode(info4)
                        cell1.Style.Add("border-style", "ridge")
                        cell1.Style.Add("background-color", "#FFFFC0")
                        cell1.Style.Add("width", "200px")
                        row1.Cells.Add(cell1)
                    Next
                Loop
            End If
        Catch ex As Exception
            ' Any exception from connecting, querying or converting is shown as an alert. Rows
            ' already appended stay in the table.
            JMsgBox("Gamen_Set", ex.Message)
        Finally
            ' The reader is disposed before Disconnect, and both run on success and on failure.
            If dbdrJ IsNot Nothing Then
                dbdrJ.Dispose()
            End If
            db.Disconnect()
        End Try

        ' The result is always True. Page_Load does not read it.
        Return True
    End Function

    ''' <summary>
    ''' Queues script that opens pName in a new 900 × 750 window named pTitle. Both values are
    ''' placed inside single-quoted JavaScript literals, so neither may contain a single quote.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim intRnd As Integer
        ' The key is a random number from 0 to 99998, padded to five digits. RegisterStartupScript
        ' skips a second script with the same type and key, so a fresh key makes it likely each
        ' call in a request is registered.
        intRnd = New System.Random().Next(99999)

        '新しいウィンドウで開く
        Me.ClientScript.RegisterStartupScript( _
           Me.GetType(), "Key" & intRnd.ToString("00000"), _
           "<script type='text/javascript'>" & _
           "window.open('" & pName & "','" & pTitle & "'," & _
           "'scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & _
           "</script>")
    End Sub

    ''' <summary>
    ''' Writes a JavaScript alert showing pMsg1, a line break, and then pMsg2.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        ' Removing CR and LF keeps pMsg2 on one line inside the script literal.
        pMsg2 = pMsg2.Replace(Chr(13), "")
        pMsg2 = pMsg2.Replace(Chr(10), "")
        ' Single and double quotes are removed, so pMsg2 cannot close the single-quoted alert
        ' string. pMsg1 is not filtered, so callers must pass quote-free text, as Gamen_Set does.
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace(Chr(34), "")

        Dim strJScript As String
        strJScript = "<script language=javascript>"
        ' The VB string "\n" is a literal backslash-n, which JavaScript reads as a newline inside
        ' the alert text.
        strJScript = strJScript & "alert('" & pMsg1 & "\n" & pMsg2 & "');"
        strJScript = strJScript & "<" & "/script>"
        ' Response.Write during page processing puts the script ahead of the page's rendered
        ' markup, so the alert shows before the page content.
        Response.Write(strJScript)
    End Sub

    ''' <summary>
    ''' Returns to the page named in the session's gmenu value. If that value is empty, it goes to
    ''' GMENU11.aspx.
    ''' </summary>
    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        ' gmenu was copied from the session in Page_Load during this same postback.
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
            Exit Sub
        End If
        Response.Redirect(gmenu)
    End Sub
End Class
