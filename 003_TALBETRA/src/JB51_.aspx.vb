' Edits one summary row of table JB05000 as a grid of comma-formatted amount text boxes. The row
' is chosen by the fiscal-year date and prefecture number taken from the session's parameter
' structure. On the first request Page_Load calls Data_Set, which runs the query from
' Sql_Select_Set and hands the first row to Gamen_Set; Gamen_Set fills the boxes and saves the
' row's UPDCHK stamp in Session("UpdChk"). The register button runs Gamen_Check, which normalises
' every input and recomputes six read-only totals, and only then Data_Update, whose UPDATE from
' Sql_Update_Set_01 succeeds only while the stored stamp still matches the database. The back
' button writes a log entry and redirects, and JMsgBox and Window_Open reach the browser by
' registering script blocks.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Math
Imports System.Web.UI
Imports System.Web.UI.WebControls


''' <summary>
''' Field values last only for one request, because ASP.NET builds a new page object each time.
''' Page_Load refills them from the session on every request, postbacks included, before any button
''' handler runs.
''' </summary>
Public Class JB51画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Passed to the log writer by the back button.
    ''' </summary>
    Dim guserid As String               'ユーザーID
    ''' <summary>
    ''' Part of the row key in both the SELECT and the UPDATE, and shown zero-padded to two digits
    ''' in TCD.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer         '道府県番号
    ''' <summary>
    ''' Only 0, 999 and 888 give the back button's log entry a fixed name; any other value leaves
    ''' that name empty. It also fills three digits of gchkkey.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer           '保険者番号
    ''' <summary>
    ''' Used only to build gchkkey, as yyyyMM.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                  '年月(西暦)
    ''' <summary>
    ''' Fiscal-year date. It is the row key in both SQL statements and the source of the heading's
    ''' era text, the two period labels and the year in the specification PDF name.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date                   '年度
    ''' <summary>
    ''' Feeds only the last two digits of gchkkey.
    ''' </summary>
    Dim gdiv As Integer
    ''' <summary>
    ''' Redirect target for the back button; an empty value falls back to JMENU3.aspx.
    ''' </summary>
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    ''' <summary>
    ''' Nine slots, of which index 0 carries the stamp to be written and index 1 the stamp expected
    ''' in the database. The array round-trips through Session("UpdChk") because page fields do not
    ''' survive between requests.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs on every request. The session copy and the stamp restore happen each time, while
    ''' control setup, the data load and initial focus happen only on the first GET.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing parameter structure means the session expired or was never set up, so the user
        ' goes back to login with mode=timeout. Response.Redirect with one argument ends the
        ' response, so the copying below does not run in that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout") '再ログイン
        Else
            ' The session object is cast to the parameter structure type, and each of its values
            ' below is copied into a page field.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        'ユーザーＩＤをセッションから取得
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

        ' Concatenates fixed-width parts into a 17-character key: year of the fiscal-year date
        ' (4), yyyyMM of the year-month (6), prefecture (2), insurer (3) and gdiv (2). Example:
        ' fiscal 2023-04-01, year-month 2024-03, prefecture 13, insurer 5 and gdiv 1 give
        ' "2023"+"202403"+"13"+"005"+"01" = "20232024031300501". A number wider than its pad, such
        ' as insurer 1234, makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        'Update時のチェック用
        If Session("UpdChk") IsNot Nothing Then
            ' Restores the stamps written by Gamen_Set or Data_Update on an earlier request.
            ' Without this, a postback would see the freshly allocated array, whose slots are
            ' Nothing and concatenate as empty text in the UPDATE's WHERE clause.
            gupdchk = CType(Session("UpdChk"), String())

        End If

        ' Attributes, ReadOnly, Visible and OnClientClick set here persist through ViewState, so
        ' they need setting only on the first request. The back button's confirmation stays until
        ' a save succeeds, when 登録ボタン_Click clears it; 戻るボタン_Click later reads an empty
        ' OnClientClick as meaning the data was saved.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When gLock is 1 the register button is hidden and the back button loses its prompt,
            ' so the screen becomes view-only. The back handler then redirects straight away
            ' without logging.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' Read-only boxes ignore posted text, so NENDO, though hidden, keeps its loaded value
            ' across postbacks through ViewState for Sql_Update_Set_01 to write back. The six
            ' other read-only boxes are totals that Gamen_Check recalculates from their parts
            ' before each save.
            NENDO.ReadOnly = True
            NENDO.Visible = False
            JB0011.ReadOnly = True
            JB0051.ReadOnly = True
            JB0131.ReadOnly = True
            JB0071.ReadOnly = True
            JB0111.ReadOnly = True
            JB0091.ReadOnly = True

            ' Selecting the whole text on focus lets a user replace a formatted amount such as
            ' "1,234" just by typing. The read-only totals get the handler too.
            JB0011.Attributes.Add("onfocus", "this.select();")
            JB0012.Attributes.Add("onfocus", "this.select();")
            JB0013.Attributes.Add("onfocus", "this.select();")
            JB0015.Attributes.Add("onfocus", "this.select();")
            JB0016.Attributes.Add("onfocus", "this.select();")
            JB0017.Attributes.Add("onfocus", "this.select();")
            JB0018.Attributes.Add("onfocus", "this.select();")
            JB0019.Attributes.Add("onfocus", "this.select();")
            JB0020.Attributes.Add("onfocus", "this.select();")
            JB0022.Attributes.Add("onfocus", "this.select();")
            JB0021.Attributes.Add("onfocus", "this.select();")
            JB0051.Attributes.Add("onfocus", "this.select();")
            JB0052.Attributes.Add("onfocus", "this.select();")
            JB0053.Attributes.Add("onfocus", "this.select();")
            JB0055.Attributes.Add("onfocus", "this.select();")
            JB0056.Attributes.Add("onfocus", "this.select();")
            JB0057.Attributes.Add("onfocus", "this.select();")
            JB0058.Attributes.Add("onfocus", "this.select();")
            JB0059.Attributes.Add("onfocus", "this.select();")
            JB0060.Attributes.Add("onfocus", "this.select();")
            JB0062.Attributes.Add("onfocus", "this.select();")
            JB0063.Attributes.Add("onfocus", "this.select();")
            JB0061.Attributes.Add("onfocus", "this.select();")
            JB0131.Attributes.Add("onfocus", "this.select();")
            JB0132.Attributes.Add("onfocus", "this.select();")
            JB0133.Attributes.Add("onfocus", "this.select();")
            JB0135.Attributes.Add("onfocus", "this.select();")
            JB0136.Attributes.Add("onfocus", "this.select();")
            JB0137.Attributes.Add("onfocus", "this.select();")
            JB0141.Attributes.Add("onfocus", "this.select();")
            JB0071.Attributes.Add("onfocus", "this.select();")
            JB0072.Attributes.Add("onfocus", "this.select();")
            JB0073.Attributes.Add("onfocus", "this.select();")
            JB0075.Attributes.Add("onfocus", "this.select();")
            JB0076.Attributes.Add("onfocus", "this.select();")
            JB0077.Attributes.Add("onfocus", "this.select();")
            JB0078.Attributes.Add("onfocus", "this.select();")
            JB0079.Attributes.Add("onfocus", "this.select();")
            JB0080.Attributes.Add("onfocus", "this.select();")
            JB0082.Attributes.Add("onfocus", "this.select();")
            JB0081.Attributes.Add("onfocus", "this.select();")
            JB0111.Attributes.Add("onfocus", "this.select();")
            JB0112.Attributes.Add("onfocus", "this.select();")
            JB0113.Attributes.Add("onfocus", "this.select();")
            JB0115.Attributes.Add("onfocus", "this.select();")
            JB0116.Attributes.Add("onfocus", "this.select();")
            JB0117.Attributes.Add("onfocus", "this.select();")
            JB0118.Attributes.Add("onfocus", "this.select();")
            JB0119.Attributes.Add("onfocus", "this.select();")
            JB0121.Attributes.Add("onfocus", "this.select();")
            JB0091.Attributes.Add("onfocus", "this.select();")
            JB0092.Attributes.Add("onfocus", "this.select();")
            JB0093.Attributes.Add("onfocus", "this.select();")
            JB0095.Attributes.Add("onfocus", "this.select();")
            JB0096.Attributes.Add("onfocus", "this.select();")
            JB0097.Attributes.Add("onfocus", "this.select();")
            JB0098.Attributes.Add("onfocus", "this.select();")
            JB0099.Attributes.Add("onfocus", "this.select();")
            JB0101.Attributes.Add("onfocus", "this.select();")

            '年度
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　国民健康保険療養給付費負担（補助）金補助対象費用額集計表（その１）"
            ' Formats the prefecture number to two digits, so 5 becomes "05". The next line builds
            ' its condition from this text, giving "TCD = 05", and Gamen_Set later overwrites the
            ' box from the loaded row.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' Passes the master table name, the name column and the condition built from TCD; the
            ' result is displayed as the prefecture name.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            ' Two patterns, each with a {0} year slot. The code reads elements 0 and 1 of the
            ' helper's result into the two period labels, so the result needs at least two
            ' strings, in the order of the patterns given.
            Dim wordFormat() As String = {"{0}年 3月から", "{0}年 2月迄の"}
            Dim TitleList() As String = cm.CreateItemStringWithPeriod(wordFormat, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)
            Label1000.Text = TitleList(0)
            Label1001.Text = TitleList(1)

            ' Runs after the heading and TCD are set. When a row exists, Gamen_Set replaces NENDO
            ' and TCD with the stored values; otherwise they keep the values set above and the
            ' amount boxes keep their markup defaults.
            Data_Set()

            ' Gives focus to the first visible, editable TextBox among the children of each
            ' top-level control. Only two levels are searched, so boxes nested deeper inside
            ' panels are not seen. Exit For leaves only the inner loop, so the outer loop goes on
            ' to later containers. Members are reached through late binding on Object, and the
            ' type test, short-circuited by AndAlso, guards the Visible and ReadOnly reads.
            For Each ct As Object In Me.Page.Controls
                For Each cs As Object In ct.Controls
                    If (cs.GetType().ToString() = "System.Web.UI.WebControls.TextBox") AndAlso ((cs.Visible = True) And (cs.ReadOnly = False)) Then
                        cs.Focus()
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Reads the row for the current fiscal year and prefecture and hands it to Gamen_Set. Returns
    ''' True when the query ran, whether or not a row came back; on any exception the message is
    ''' shown through JMsgBox and the preset False is returned. With no row, no database stamp is
    ''' stored in the session.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim myReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim MyDB As New OdbcDbIf
        Data_Set = False

        '----------------------------------------------------------------
        ' ヘッダーデータを読む
        '----------------------------------------------------------------
        strSQL = Sql_Select_Set()
        Try
            MyDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            myReader = MyDB.ExecuteSql2(strSQL, -1)
            ' Only the first row is read, even if the query returns more.
            If myReader.HasRows Then
                myReader.Read()
                Call Gamen_Set(myReader)
            End If

            Data_Set = True    '正常読込

        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' Runs on success and failure alike. The reader is disposed before the connection
            ' closes, and a reader that was never created, for example because Connect threw, is
            ' skipped.
            If Not myReader Is Nothing Then myReader.Dispose()
            MyDB.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Writes the edited amounts in one transaction using optimistic locking. The UPDATE sets
    ''' UPDCHK to a new time stamp and matches only a row whose UPDCHK still equals the stamp loaded
    ''' earlier. Returns True only after commit; otherwise any begun transaction is rolled back and
    ''' the error is shown through JMsgBox. Gamen_Check must run first, because Sql_Update_Set_01
    ''' parses every amount box with Decimal.Parse and would throw on text that Gamen_Check had not
    ''' normalised.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim strSQL As String = ""
        Dim MyDB As New OdbcDbIf
        Dim blnBegin As Boolean = False
        Dim blnSts As Boolean = False
        ' Date.Now is read once, so the formatted text and the millisecond part come from the same
        ' instant.
        Dim dtmNow As Date = Date.Now

        '更新日時をキーにする
        gupdchk(0) = dtmNow.ToString("yyyy/MM/dd HH:mm:ss") & dtmNow.Millisecond.ToString("000")
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, and Millisecond adds three padded digits, so the
        ' string is always at least 20 long. Cutting to 20 keeps only the leading digit of the
        ' millisecond count, the tenths. For example, 10:20:30 and 456 ms give "2024/03/15 10:20:304".
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            MyDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Set once the connection exists, so the catch rolls back and disconnects only after
            ' Connect succeeded; if Connect itself fails, nothing is rolled back.
            blnBegin = True
            MyDB.BeginTransaction()

            ''---------------------------------------------------------------
            ' ヘッダーデータを更新する
            '----------------------------------------------------------------
            strSQL = Sql_Update_Set_01()
            ' The code treats a result of 0 as no row matching the stored stamp, that is, another
            ' session saved after this page loaded. Throwing sends control to the catch, which
            ' rolls back and shows this message telling the user to return to the menu.
            If MyDB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            MyDB.CommitTransaction()

            MyDB.Disconnect()

            ' After commit the new stamp becomes the expected one, so a second save from the same
            ' screen matches the row it just wrote instead of failing the stamp check. The array
            ' goes back into the session because the next click arrives on a new page object.
            gupdchk(1) = gupdchk(0)

            Session("UpdChk") = gupdchk
            blnSts = True

        Catch ex As Exception
            If blnBegin Then
                MyDB.RollbackTransaction()
                MyDB.Disconnect()
            End If
            ' "Data_Updatet" becomes the first line of the alert, above the exception text.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return blnSts

    End Function

    ''' <summary>
    ''' Builds the SELECT for the row keyed by fiscal year and prefecture; the insurer number and
    ''' gdiv are not part of the condition. Each column is aliased with a tb1_ prefix, and Gamen_Set
    ''' reads the reader by those aliases, so a column added here must also be read there under the
    ''' same alias.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.JB0012 as tb1_JB0012"
        strSQL = strSQL & ",tb1.JB0013 as tb1_JB0013"
        strSQL = strSQL & ",tb1.JB0015 as tb1_JB0015"
        strSQL = strSQL & ",tb1.JB0016 as tb1_JB0016"
        strSQL = strSQL & ",tb1.JB0017 as tb1_JB0017"
        strSQL = strSQL & ",tb1.JB0018 as tb1_JB0018"
        strSQL = strSQL & ",tb1.JB0019 as tb1_JB0019"
        strSQL = strSQL & ",tb1.JB0020 as tb1_JB0020"
        strSQL = strSQL & ",tb1.JB0021 as tb1_JB0021"
        strSQL = strSQL & ",tb1.JB0052 as tb1_JB0052"
        strSQL = strSQL & ",tb1.JB0053 as tb1_JB0053"
        strSQL = strSQL & ",tb1.JB0055 as tb1_JB0055"
        strSQL = strSQL & ",tb1.JB0056 as tb1_JB0056"
        strSQL = strSQL & ",tb1.JB0061 as tb1_JB0061"
        strSQL = strSQL & ",tb1.JB0072 as tb1_JB0072"
        strSQL = strSQL & ",tb1.JB0073 as tb1_JB0073"
        strSQL = strSQL & ",tb1.JB0075 as tb1_JB0075"
        strSQL = strSQL & ",tb1.JB0076 as tb1_JB0076"
        strSQL = strSQL & ",tb1.JB0077 as tb1_JB0077"
        strSQL = strSQL & ",tb1.JB0078 as tb1_JB0078"
        strSQL = strSQL & ",tb1.JB0081 as tb1_JB0081"
        strSQL = strSQL & ",tb1.JB0092 as tb1_JB0092"
        strSQL = strSQL & ",tb1.JB0093 as tb1_JB0093"
        strSQL = strSQL & ",tb1.JB0095 as tb1_JB0095"
        strSQL = strSQL & ",tb1.JB0096 as tb1_JB0096"
        strSQL = strSQL & ",tb1.JB0097 as tb1_JB0097"
        strSQL = strSQL & ",tb1.JB0098 as tb1_JB0098"
        strSQL = strSQL & ",tb1.JB0101 as tb1_JB0101"
        strSQL = strSQL & ",tb1.JB0022 as tb1_JB0022"
        strSQL = strSQL & ",tb1.JB0057 as tb1_JB0057"
        strSQL = strSQL & ",tb1.JB0079 as tb1_JB0079"
        strSQL = strSQL & ",tb1.JB0099 as tb1_JB0099"
        strSQL = strSQL & ",tb1.JB0112 as tb1_JB0112"
        strSQL = strSQL & ",tb1.JB0113 as tb1_JB0113"
        strSQL = strSQL & ",tb1.JB0115 as tb1_JB0115"
        strSQL = strSQL & ",tb1.JB0116 as tb1_JB0116"
        strSQL = strSQL & ",tb1.JB0117 as tb1_JB0117"
        strSQL = strSQL & ",tb1.JB0118 as tb1_JB0118"
        strSQL = strSQL & ",tb1.JB0119 as tb1_JB0119"
        strSQL = strSQL & ",tb1.JB0080 as tb1_JB0080"
        strSQL = strSQL & ",tb1.JB0082 as tb1_JB0082"
        strSQL = strSQL & ",tb1.JB0121 as tb1_JB0121"
        strSQL = strSQL & ",tb1.JB0132 as tb1_JB0132"
        strSQL = strSQL & ",tb1.JB0133 as tb1_JB0133"
        strSQL = strSQL & ",tb1.JB0135 as tb1_JB0135"
        strSQL = strSQL & ",tb1.JB0136 as tb1_JB0136"
        strSQL = strSQL & ",tb1.JB0141 as tb1_JB0141"
        strSQL = strSQL & ",tb1.JB0137 as tb1_JB0137"
        strSQL = strSQL & ",tb1.JB0058 as tb1_JB0058"
        strSQL = strSQL & ",tb1.JB0059 as tb1_JB0059"
        strSQL = strSQL & ",tb1.JB0060 as tb1_JB0060"
        strSQL = strSQL & ",tb1.JB0062 as tb1_JB0062"
        strSQL = strSQL & ",tb1.JB0063 as tb1_JB0063"
        strSQL = strSQL & ",tb1.JB0011 as tb1_JB0011"
        strSQL = strSQL & ",tb1.JB0051 as tb1_JB0051"
        strSQL = strSQL & ",tb1.JB0131 as tb1_JB0131"
        strSQL = strSQL & ",tb1.JB0071 as tb1_JB0071"
        strSQL = strSQL & ",tb1.JB0111 as tb1_JB0111"
        strSQL = strSQL & ",tb1.JB0091 as tb1_JB0091"
        ' UPDCHK is read so that the later UPDATE can require it to be unchanged.
        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL = strSQL & " from JB05000 as tb1"
        ' The Date is turned into text by Visual Basic's string conversion inside the quotes.
        ' Sql_Update_Set_01 builds its condition the same way, so within one request both
        ' statements address the same row. TCD is compared as a bare number, for example "and
        ' tb1.TCD = 13;".
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strSQL = strSQL & ";"

        Sql_Select_Set = strSQL

    End Function

    ''' <summary>
    ''' Copies one row into the controls and records its stamp. Each amount is shown with thousands
    ''' separators: 1234567 becomes "1,234,567", and 0 stays "0" because the last placeholder is a
    ''' 0. A NULL amount shows as "0" and a NULL NENDO as empty text. IIf evaluates both branches,
    ''' so String.Format also runs for NULL values, but that result is discarded.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean

        NENDO.Text = IIf(Not IsDBNull(Rd("tb1_NENDO")), Rd("tb1_NENDO"), "")
        JB0011.Text = IIf(Not IsDBNull(Rd("tb1_JB0011")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0011")), "0")
        JB0012.Text = IIf(Not IsDBNull(Rd("tb1_JB0012")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0012")), "0")
        JB0013.Text = IIf(Not IsDBNull(Rd("tb1_JB0013")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0013")), "0")
        JB0015.Text = IIf(Not IsDBNull(Rd("tb1_JB0015")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0015")), "0")
        JB0016.Text = IIf(Not IsDBNull(Rd("tb1_JB0016")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0016")), "0")
        JB0017.Text = IIf(Not IsDBNull(Rd("tb1_JB0017")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0017")), "0")
        JB0018.Text = IIf(Not IsDBNull(Rd("tb1_JB0018")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0018")), "0")
        JB0019.Text = IIf(Not IsDBNull(Rd("tb1_JB0019")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0019")), "0")
        JB0020.Text = IIf(Not IsDBNull(Rd("tb1_JB0020")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0020")), "0")
        JB0022.Text = IIf(Not IsDBNull(Rd("tb1_JB0022")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0022")), "0")
        JB0021.Text = IIf(Not IsDBNull(Rd("tb1_JB0021")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0021")), "0")
        JB0051.Text = IIf(Not IsDBNull(Rd("tb1_JB0051")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0051")), "0")
        JB0052.Text = IIf(Not IsDBNull(Rd("tb1_JB0052")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0052")), "0")
        JB0053.Text = IIf(Not IsDBNull(Rd("tb1_JB0053")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0053")), "0")
        JB0055.Text = IIf(Not IsDBNull(Rd("tb1_JB0055")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0055")), "0")
        JB0056.Text = IIf(Not IsDBNull(Rd("tb1_JB0056")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0056")), "0")
        JB0057.Text = IIf(Not IsDBNull(Rd("tb1_JB0057")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0057")), "0")
        JB0058.Text = IIf(Not IsDBNull(Rd("tb1_JB0058")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0058")), "0")
        JB0059.Text = IIf(Not IsDBNull(Rd("tb1_JB0059")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0059")), "0")
        JB0060.Text = IIf(Not IsDBNull(Rd("tb1_JB0060")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0060")), "0")
        JB0062.Text = IIf(Not IsDBNull(Rd("tb1_JB0062")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0062")), "0")
        JB0063.Text = IIf(Not IsDBNull(Rd("tb1_JB0063")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0063")), "0")
        JB0061.Text = IIf(Not IsDBNull(Rd("tb1_JB0061")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0061")), "0")

        ' The lines follow the on-screen groups; their order does not matter, because each reads
        ' its own column by alias.
        JB0131.Text = IIf(Not IsDBNull(Rd("tb1_JB0131")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0131")), "0")
        JB0132.Text = IIf(Not IsDBNull(Rd("tb1_JB0132")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0132")), "0")
        JB0133.Text = IIf(Not IsDBNull(Rd("tb1_JB0133")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0133")), "0")
        JB0135.Text = IIf(Not IsDBNull(Rd("tb1_JB0135")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0135")), "0")
        JB0136.Text = IIf(Not IsDBNull(Rd("tb1_JB0136")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0136")), "0")
        JB0137.Text = IIf(Not IsDBNull(Rd("tb1_JB0137")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0137")), "0")
        JB0141.Text = IIf(Not IsDBNull(Rd("tb1_JB0141")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0141")), "0")
        JB0071.Text = IIf(Not IsDBNull(Rd("tb1_JB0071")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0071")), "0")
        JB0072.Text = IIf(Not IsDBNull(Rd("tb1_JB0072")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0072")), "0")
        JB0073.Text = IIf(Not IsDBNull(Rd("tb1_JB0073")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0073")), "0")
        JB0075.Text = IIf(Not IsDBNull(Rd("tb1_JB0075")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0075")), "0")
        JB0076.Text = IIf(Not IsDBNull(Rd("tb1_JB0076")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0076")), "0")
        JB0077.Text = IIf(Not IsDBNull(Rd("tb1_JB0077")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0077")), "0")
        JB0078.Text = IIf(Not IsDBNull(Rd("tb1_JB0078")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0078")), "0")
        JB0079.Text = IIf(Not IsDBNull(Rd("tb1_JB0079")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0079")), "0")
        JB0080.Text = IIf(Not IsDBNull(Rd("tb1_JB0080")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0080")), "0")
        JB0082.Text = IIf(Not IsDBNull(Rd("tb1_JB0082")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0082")), "0")
        JB0081.Text = IIf(Not IsDBNull(Rd("tb1_JB0081")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0081")), "0")

        JB0111.Text = IIf(Not IsDBNull(Rd("tb1_JB0111")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0111")), "0")
        JB0112.Text = IIf(Not IsDBNull(Rd("tb1_JB0112")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0112")), "0")
        JB0113.Text = IIf(Not IsDBNull(Rd("tb1_JB0113")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0113")), "0")
        JB0115.Text = IIf(Not IsDBNull(Rd("tb1_JB0115")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0115")), "0")
        JB0116.Text = IIf(Not IsDBNull(Rd("tb1_JB0116")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0116")), "0")
        JB0117.Text = IIf(Not IsDBNull(Rd("tb1_JB0117")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0117")), "0")
        JB0118.Text = IIf(Not IsDBNull(Rd("tb1_JB0118")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0118")), "0")
        JB0119.Text = IIf(Not IsDBNull(Rd("tb1_JB0119")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0119")), "0")
        JB0121.Text = IIf(Not IsDBNull(Rd("tb1_JB0121")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0121")), "0")


        JB0091.Text = IIf(Not IsDBNull(Rd("tb1_JB0091")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0091")), "0")
        JB0092.Text = IIf(Not IsDBNull(Rd("tb1_JB0092")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0092")), "0")
        JB0093.Text = IIf(Not IsDBNull(Rd("tb1_JB0093")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0093")), "0")
        JB0095.Text = IIf(Not IsDBNull(Rd("tb1_JB0095")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0095")), "0")
        JB0096.Text = IIf(Not IsDBNull(Rd("tb1_JB0096")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0096")), "0")
        JB0097.Text = IIf(Not IsDBNull(Rd("tb1_JB0097")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0097")), "0")
        JB0098.Text = IIf(Not IsDBNull(Rd("tb1_JB0098")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0098")), "0")
        JB0099.Text = IIf(Not IsDBNull(Rd("tb1_JB0099")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0099")), "0")
        JB0101.Text = IIf(Not IsDBNull(Rd("tb1_JB0101")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0101")), "0")
        ' A stored 7 is shown as "07"; Sql_Update_Set_01 later parses the text back to 7.
        TCD.Text = IIf(Not IsDBNull(Rd("tb1_TCD")), String.Format("{0:00}", Rd("tb1_TCD")), "0")

        '更新用使用
        gupdchk(0) = ""
        ' Slot 0 is cleared, and slot 1 receives the stamp as stored, which Sql_Update_Set_01 puts
        ' in its WHERE clause.
        gupdchk(1) = Rd("tb1_UPDCHK")

        ' Saved at once, because the register click arrives as a new request whose Page_Load
        ' restores the array from here.
        Session("UpdChk") = gupdchk

        ' There is only this return; an exception from a missing alias propagates to Data_Set's
        ' catch.
        Return True
    End Function
    ''' <summary>
    ''' Normalises each editable box, recomputes the six totals and reports whether every box held a
    ''' number. Decimal.TryParse uses the current culture and a style that allows a sign, thousands
    ''' separators and a decimal point. Valid text is rewritten with separators, so "12345" becomes
    ''' "12,345" and "12.5" rounds to "13"; invalid or empty text becomes "0". Only the first
    ''' invalid box is remembered, for focus. NENDO and TCD are not checked.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Gamen_Check = True
        Dim err_flg As Boolean = False  'エラーフラグ
        Dim err_obj As TextBox = Nothing
        ' Full-width digits and commas are converted to half-width so that "１２３" passes Decimal.TryParse.
        JB0012.Text = StrConv(JB0012.Text, VbStrConv.Narrow)
        ' Nothing is passed for the output argument, so Visual Basic supplies a temporary. Only
        ' the Boolean result is used, and the value is parsed again by CDec below.
        If Not Decimal.TryParse(JB0012.Text, Nothing) Then
            ' The Integer 0 converts to the text "0", which later parsing accepts, so the totals
            ' below still add up with this box counted as zero.
            JB0012.Text = 0
            ' err_flg guards the assignment, so err_obj keeps the first invalid box in checking
            ' order, and that box decides where focus lands.
            If Not (err_flg) Then err_flg = True : err_obj = JB0012
        Else
            ' CDec re-parses the narrowed text. The "##0" format rounds away any fraction, so
            ' amounts saved from this screen carry no decimals.
            JB0012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0012.Text))
        End If

        JB0013.Text = StrConv(JB0013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0013.Text, Nothing) Then
            JB0013.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0013
        Else
            JB0013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0013.Text))
        End If

        JB0015.Text = StrConv(JB0015.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0015.Text, Nothing) Then
            JB0015.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0015
        Else
            JB0015.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0015.Text))
        End If

        JB0016.Text = StrConv(JB0016.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0016.Text, Nothing) Then
            JB0016.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0016
        Else
            JB0016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0016.Text))
        End If

        JB0017.Text = StrConv(JB0017.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0017.Text, Nothing) Then
            JB0017.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0017
        Else
            JB0017.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0017.Text))
        End If

        JB0018.Text = StrConv(JB0018.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0018.Text, Nothing) Then
            JB0018.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0018
        Else
            JB0018.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0018.Text))
        End If

        JB0019.Text = StrConv(JB0019.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0019.Text, Nothing) Then
            JB0019.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0019
        Else
            JB0019.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0019.Text))
        End If

        JB0020.Text = StrConv(JB0020.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0020.Text, Nothing) Then
            JB0020.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0020
        Else
            JB0020.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0020.Text))
        End If

        JB0022.Text = StrConv(JB0022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0022.Text, Nothing) Then
            JB0022.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0022
        Else
            JB0022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0022.Text))
        End If

        ' JB0021 is validated like the others but is not one of the JB0011 addends below.
        JB0021.Text = StrConv(JB0021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0021.Text, Nothing) Then
            JB0021.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0021
        Else
            JB0021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0021.Text))
        End If


        ' JB0051 is not checked here: it is a total, recomputed from its parts below.
        JB0052.Text = StrConv(JB0052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0052.Text, Nothing) Then
            JB0052.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0052
        Else
            JB0052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0052.Text))
        End If

        JB0053.Text = StrConv(JB0053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0053.Text, Nothing) Then
            JB0053.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0053
        Else
            JB0053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0053.Text))
        End If

        JB0055.Text = StrConv(JB0055.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0055.Text, Nothing) Then
            JB0055.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0055
        Else
            JB0055.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0055.Text))
        End If

        JB0056.Text = StrConv(JB0056.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0056.Text, Nothing) Then
            JB0056.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0056
        Else
            JB0056.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0056.Text))
        End If

        JB0057.Text = StrConv(JB0057.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0057.Text, Nothing) Then
            JB0057.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0057
        Else
            JB0057.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0057.Text))
        End If

        JB0058.Text = StrConv(JB0058.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0058.Text, Nothing) Then
            JB0058.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0058
        Else
            JB0058.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0058.Text))
        End If

        JB0059.Text = StrConv(JB0059.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0059.Text, Nothing) Then
            JB0059.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0059
        Else
            JB0059.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0059.Text))
        End If

        JB0060.Text = StrConv(JB0060.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0060.Text, Nothing) Then
            JB0060.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0060
        Else
            JB0060.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0060.Text))
        End If

        JB0062.Text = StrConv(JB0062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0062.Text, Nothing) Then
            JB0062.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0062
        Else
            JB0062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0062.Text))
        End If

        JB0063.Text = StrConv(JB0063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0063.Text, Nothing) Then
            JB0063.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0063
        Else
            JB0063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0063.Text))
        End If

        ' JB0061 is validated and saved but left out of the JB0051 total.
        JB0061.Text = StrConv(JB0061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0061.Text, Nothing) Then
            JB0061.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0061
        Else
            JB0061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0061.Text))
        End If

        ' JB0131 is computed below like the other group totals; JB0141, checked further down, is
        ' not one of its addends.
        JB0132.Text = StrConv(JB0132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0132.Text, Nothing) Then
            JB0132.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0132
        Else
            JB0132.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0132.Text))
        End If

        JB0133.Text = StrConv(JB0133.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0133.Text, Nothing) Then
            JB0133.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0133
        Else
            JB0133.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0133.Text))
        End If

        JB0135.Text = StrConv(JB0135.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0135.Text, Nothing) Then
            JB0135.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0135
        Else
            JB0135.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0135.Text))
        End If

        JB0136.Text = StrConv(JB0136.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0136.Text, Nothing) Then
            JB0136.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0136
        Else
            JB0136.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0136.Text))
        End If

        JB0137.Text = StrConv(JB0137.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0137.Text, Nothing) Then
            JB0137.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0137
        Else
            JB0137.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0137.Text))
        End If

        JB0141.Text = StrConv(JB0141.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0141.Text, Nothing) Then
            JB0141.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0141
        Else
            JB0141.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0141.Text))
        End If

        JB0072.Text = StrConv(JB0072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0072.Text, Nothing) Then
            JB0072.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0072
        Else
            JB0072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0072.Text))
        End If

        JB0073.Text = StrConv(JB0073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0073.Text, Nothing) Then
            JB0073.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0073
        Else
            JB0073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0073.Text))
        End If

        JB0075.Text = StrConv(JB0075.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0075.Text, Nothing) Then
            JB0075.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0075
        Else
            JB0075.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0075.Text))
        End If

        JB0076.Text = StrConv(JB0076.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0076.Text, Nothing) Then
            JB0076.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0076
        Else
            JB0076.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0076.Text))
        End If

        JB0077.Text = StrConv(JB0077.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0077.Text, Nothing) Then
            JB0077.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0077
        Else
            JB0077.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0077.Text))
        End If

        JB0078.Text = StrConv(JB0078.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0078.Text, Nothing) Then
            JB0078.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0078
        Else
            JB0078.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0078.Text))
        End If

        JB0079.Text = StrConv(JB0079.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0079.Text, Nothing) Then
            JB0079.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0079
        Else
            JB0079.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0079.Text))
        End If

        JB0080.Text = StrConv(JB0080.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0080.Text, Nothing) Then
            JB0080.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0080
        Else
            JB0080.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0080.Text))
        End If

        JB0082.Text = StrConv(JB0082.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0082.Text, Nothing) Then
            JB0082.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0082
        Else
            JB0082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0082.Text))
        End If

        ' JB0081 is validated and saved but left out of the JB0071 total.
        JB0081.Text = StrConv(JB0081.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0081.Text, Nothing) Then
            JB0081.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0081
        Else
            JB0081.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0081.Text))
        End If

        JB0112.Text = StrConv(JB0112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0112.Text, Nothing) Then
            JB0112.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0112
        Else
            JB0112.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0112.Text))
        End If

        JB0113.Text = StrConv(JB0113.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0113.Text, Nothing) Then
            JB0113.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0113
        Else
            JB0113.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0113.Text))
        End If

        JB0115.Text = StrConv(JB0115.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0115.Text, Nothing) Then
            JB0115.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0115
        Else
            JB0115.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0115.Text))
        End If

        JB0116.Text = StrConv(JB0116.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0116.Text, Nothing) Then
            JB0116.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0116
        Else
            JB0116.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0116.Text))
        End If

        JB0117.Text = StrConv(JB0117.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0117.Text, Nothing) Then
            JB0117.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0117
        Else
            JB0117.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0117.Text))
        End If

        JB0118.Text = StrConv(JB0118.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0118.Text, Nothing) Then
            JB0118.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0118
        Else
            JB0118.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0118.Text))
        End If

        JB0119.Text = StrConv(JB0119.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0119.Text, Nothing) Then
            JB0119.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0119
        Else
            JB0119.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0119.Text))
        End If

        ' JB0121 is validated and saved but left out of the JB0111 total.
        JB0121.Text = StrConv(JB0121.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0121.Text, Nothing) Then
            JB0121.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0121
        Else
            JB0121.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0121.Text))
        End If

        JB0092.Text = StrConv(JB0092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0092.Text, Nothing) Then
            JB0092.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0092
        Else
            JB0092.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0092.Text))
        End If

        JB0093.Text = StrConv(JB0093.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0093.Text, Nothing) Then
            JB0093.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0093
        Else
            JB0093.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0093.Text))
        End If

        JB0095.Text = StrConv(JB0095.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0095.Text, Nothing) Then
            JB0095.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0095
        Else
            JB0095.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0095.Text))
        End If

        JB0096.Text = StrConv(JB0096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0096.Text, Nothing) Then
            JB0096.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0096
        Else
            JB0096.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0096.Text))
        End If

        JB0097.Text = StrConv(JB0097.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0097.Text, Nothing) Then
            JB0097.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0097
        Else
            JB0097.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0097.Text))
        End If

        JB0098.Text = StrConv(JB0098.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0098.Text, Nothing) Then
            JB0098.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0098
        Else
            JB0098.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0098.Text))
        End If

        JB0099.Text = StrConv(JB0099.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0099.Text, Nothing) Then
            JB0099.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0099
        Else
            JB0099.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0099.Text))
        End If

        ' JB0101 is validated and saved but left out of the JB0091 total.
        JB0101.Text = StrConv(JB0101.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB0101.Text, Nothing) Then
            JB0101.Text = 0
            If Not (err_flg) Then err_flg = True : err_obj = JB0101
        Else
            JB0101.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0101.Text))
        End If


        ' Totals are recomputed from the normalised boxes even when an error was found, with
        ' invalid boxes counted as 0. Decimal.Parse accepts the thousands separators just written.
        ' JB0011 adds the nine boxes JB0012, 13, 15–20 and 22. For example, 1,000 in JB0012, 250
        ' in JB0013 and 0 elsewhere give "1,250".
        JB0011.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0012.Text) + Decimal.Parse(JB0013.Text) + Decimal.Parse(JB0015.Text) + Decimal.Parse(JB0016.Text) + Decimal.Parse(JB0017.Text) + Decimal.Parse(JB0018.Text) + Decimal.Parse(JB0019.Text) + Decimal.Parse(JB0020.Text) + Decimal.Parse(JB0022.Text))
        ' JB0051 adds the ten boxes JB0052, 53, 55–60, 62 and 63.
        JB0051.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0052.Text) + Decimal.Parse(JB0053.Text) + Decimal.Parse(JB0055.Text) + Decimal.Parse(JB0056.Text) + Decimal.Parse(JB0057.Text) + Decimal.Parse(JB0058.Text) + Decimal.Parse(JB0059.Text) + Decimal.Parse(JB0060.Text) + Decimal.Parse(JB0062.Text) + Decimal.Parse(JB0063.Text))

        ' JB0131 adds JB0132, 133, 135, 136 and 137. JB0071, on the next line, adds JB0072, 73,
        ' 75–80 and 82.
        JB0131.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0132.Text) + Decimal.Parse(JB0133.Text) + Decimal.Parse(JB0135.Text) + Decimal.Parse(JB0136.Text) + Decimal.Parse(JB0137.Text))
        JB0071.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0072.Text) + Decimal.Parse(JB0073.Text) + Decimal.Parse(JB0075.Text) + Decimal.Parse(JB0076.Text) + Decimal.Parse(JB0077.Text) + Decimal.Parse(JB0078.Text) + Decimal.Parse(JB0079.Text) + Decimal.Parse(JB0080.Text) + Decimal.Parse(JB0082.Text))

        ' JB0111 adds JB0112, 113 and 115–119. JB0091, on the next line, adds JB0092, 93 and
        ' 95–99.
        JB0111.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0112.Text) + Decimal.Parse(JB0113.Text) + Decimal.Parse(JB0115.Text) + Decimal.Parse(JB0116.Text) + Decimal.Parse(JB0117.Text) + Decimal.Parse(JB0118.Text) + Decimal.Parse(JB0119.Text))
        JB0091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0092.Text) + Decimal.Parse(JB0093.Text) + Decimal.Parse(JB0095.Text) + Decimal.Parse(JB0096.Text) + Decimal.Parse(JB0097.Text) + Decimal.Parse(JB0098.Text) + Decimal.Parse(JB0099.Text))


        ' By the time the alert shows, invalid boxes already read "0" and the totals count them as
        ' zero. Returning False keeps 登録ボタン_Click from calling Data_Update.
        If err_flg Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Places the cursor in the first box that failed, in checking order.
            err_obj.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds the UPDATE from the current box texts. Decimal.Parse followed by ToString strips the
    ''' separators Gamen_Check inserted, so "1,234,567" is written as 1234567; the six totals are
    ''' written too. The SET list assigns a new UPDCHK from slot 0, while the WHERE clause demands
    ''' the old one from slot 1, so only a row still carrying the loaded stamp is changed.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim strSQL As String = ""

        strSQL = "UPDATE JB05000 SET "
        ' An empty NENDO is written as SQL null; otherwise the text loaded by Gamen_Set goes back
        ' in quotes. The row key in the WHERE clause comes from the session date, not from this
        ' box.
        strSQL = strSQL & " NENDO = " & IIf(NENDO.Text = "", "null", "'" & NENDO.Text & "'")
        strSQL = strSQL & ",JB0011 =  " & Decimal.Parse(JB0011.Text).ToString()
        strSQL = strSQL & ",JB0012 =  " & Decimal.Parse(JB0012.Text).ToString()
        strSQL = strSQL & ",JB0013 =  " & Decimal.Parse(JB0013.Text).ToString()
        strSQL = strSQL & ",JB0015 =  " & Decimal.Parse(JB0015.Text).ToString()
        strSQL = strSQL & ",JB0016 =  " & Decimal.Parse(JB0016.Text).ToString()
        strSQL = strSQL & ",JB0017 =  " & Decimal.Parse(JB0017.Text).ToString()
        strSQL = strSQL & ",JB0018 =  " & Decimal.Parse(JB0018.Text).ToString()
        strSQL = strSQL & ",JB0019 =  " & Decimal.Parse(JB0019.Text).ToString()
        strSQL = strSQL & ",JB0020 =  " & Decimal.Parse(JB0020.Text).ToString()
        strSQL = strSQL & ",JB0022 =  " & Decimal.Parse(JB0022.Text).ToString()
        strSQL = strSQL & ",JB0021 =  " & Decimal.Parse(JB0021.Text).ToString()

        strSQL = strSQL & ",JB0051 =  " & Decimal.Parse(JB0051.Text).ToString()
        strSQL = strSQL & ",JB0052 =  " & Decimal.Parse(JB0052.Text).ToString()
        strSQL = strSQL & ",JB0053 =  " & Decimal.Parse(JB0053.Text).ToString()
        strSQL = strSQL & ",JB0055 =  " & Decimal.Parse(JB0055.Text).ToString()
        strSQL = strSQL & ",JB0056 =  " & Decimal.Parse(JB0056.Text).ToString()
        strSQL = strSQL & ",JB0057 =  " & Decimal.Parse(JB0057.Text).ToString()
        strSQL = strSQL & ",JB0058 =  " & Decimal.Parse(JB0058.Text).ToString()
        strSQL = strSQL & ",JB0059 =  " & Decimal.Parse(JB0059.Text).ToString()
        strSQL = strSQL & ",JB0060 =  " & Decimal.Parse(JB0060.Text).ToString()
        strSQL = strSQL & ",JB0062 =  " & Decimal.Parse(JB0062.Text).ToString()
        strSQL = strSQL & ",JB0063 =  " & Decimal.Parse(JB0063.Text).ToString()
        strSQL = strSQL & ",JB0061 =  " & Decimal.Parse(JB0061.Text).ToString()
        strSQL = strSQL & ",JB0131 =  " & Decimal.Parse(JB0131.Text).ToString()
        strSQL = strSQL & ",JB0132 =  " & Decimal.Parse(JB0132.Text).ToString()
        strSQL = strSQL & ",JB0133 =  " & Decimal.Parse(JB0133.Text).ToString()
        strSQL = strSQL & ",JB0135 =  " & Decimal.Parse(JB0135.Text).ToString()
        strSQL = strSQL & ",JB0136 =  " & Decimal.Parse(JB0136.Text).ToString()
        strSQL = strSQL & ",JB0137 =  " & Decimal.Parse(JB0137.Text).ToString()
        strSQL = strSQL & ",JB0141 =  " & Decimal.Parse(JB0141.Text).ToString()

        strSQL = strSQL & ",JB0071 =  " & Decimal.Parse(JB0071.Text).ToString()
        strSQL = strSQL & ",JB0072 =  " & Decimal.Parse(JB0072.Text).ToString()
        strSQL = strSQL & ",JB0073 =  " & Decimal.Parse(JB0073.Text).ToString()
        strSQL = strSQL & ",JB0075 =  " & Decimal.Parse(JB0075.Text).ToString()
        strSQL = strSQL & ",JB0076 =  " & Decimal.Parse(JB0076.Text).ToString()
        strSQL = strSQL & ",JB0077 =  " & Decimal.Parse(JB0077.Text).ToString()
        strSQL = strSQL & ",JB0078 =  " & Decimal.Parse(JB0078.Text).ToString()
        strSQL = strSQL & ",JB0079 =  " & Decimal.Parse(JB0079.Text).ToString()
        strSQL = strSQL & ",JB0080 =  " & Decimal.Parse(JB0080.Text).ToString()
        strSQL = strSQL & ",JB0082 =  " & Decimal.Parse(JB0082.Text).ToString()
        strSQL = strSQL & ",JB0081 =  " & Decimal.Parse(JB0081.Text).ToString()

        strSQL = strSQL & ",JB0111 =  " & Decimal.Parse(JB0111.Text).ToString()
        strSQL = strSQL & ",JB0112 =  " & Decimal.Parse(JB0112.Text).ToString()
        strSQL = strSQL & ",JB0113 =  " & Decimal.Parse(JB0113.Text).ToString()
        strSQL = strSQL & ",JB0115 =  " & Decimal.Parse(JB0115.Text).ToString()
        strSQL = strSQL & ",JB0116 =  " & Decimal.Parse(JB0116.Text).ToString()
        strSQL = strSQL & ",JB0117 =  " & Decimal.Parse(JB0117.Text).ToString()
        strSQL = strSQL & ",JB0118 =  " & Decimal.Parse(JB0118.Text).ToString()
        strSQL = strSQL & ",JB0119 =  " & Decimal.Parse(JB0119.Text).ToString()
        strSQL = strSQL & ",JB0121 =  " & Decimal.Parse(JB0121.Text).ToString()

        strSQL = strSQL & ",JB0091 =  " & Decimal.Parse(JB0091.Text).ToString()
        strSQL = strSQL & ",JB0092 =  " & Decimal.Parse(JB0092.Text).ToString()
        strSQL = strSQL & ",JB0093 =  " & Decimal.Parse(JB0093.Text).ToString()
        strSQL = strSQL & ",JB0095 =  " & Decimal.Parse(JB0095.Text).ToString()
        strSQL = strSQL & ",JB0096 =  " & Decimal.Parse(JB0096.Text).ToString()
        strSQL = strSQL & ",JB0097 =  " & Decimal.Parse(JB0097.Text).ToString()
        strSQL = strSQL & ",JB0098 =  " & Decimal.Parse(JB0098.Text).ToString()
        strSQL = strSQL & ",JB0099 =  " & Decimal.Parse(JB0099.Text).ToString()
        strSQL = strSQL & ",JB0101 =  " & Decimal.Parse(JB0101.Text).ToString()
        ' TCD text such as "05" parses to 5, so the number is written without padding.
        strSQL = strSQL & ",TCD =  " & Decimal.Parse(TCD.Text).ToString()
        strSQL = strSQL & ",UPDCHK = '" + gupdchk(0) + "'"

        ' Same key as Sql_Select_Set, built the same way, so the UPDATE targets the row that was
        ' read.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "

        strSQL = strSQL & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' While slot 1 still holds the value Gamen_Set read, only an unchanged row matches. After
        ' a successful save, Data_Update has moved the new stamp into slot 1.
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(1) & "';"

        Sql_Update_Set_01 = strSQL

    End Function

    ''' <summary>
    ''' Checking comes first, and Data_Update runs only on valid input. Its own catch shows any
    ''' error, so this handler just returns when the save fails. After a save the back button's
    ''' confirmation is cleared; ViewState carries that empty OnClientClick forward, and it tells
    ''' 戻るボタン_Click that the data was saved.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        If Gamen_Check() Then
            If Data_Update() = False Then Exit Sub
            戻るボタン.OnClientClick = ""
            ' Both possible messages use the same script key in JMsgBox, and only one is
            ' registered on this path.
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Opens the specification PDF for the fiscal year. For fiscal 2023 the path is
    ''' PDF/JB50001_2023.pdf, relative to this page.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Call Window_Open("PDF/JB50001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Locked screens redirect at once, and Response.Redirect ends the response, so no log entry is
    ''' written. Otherwise the insurer number picks a log name (0, 999 and 888 each have one;
    ''' anything else is empty). The log then records a completed entry or a cancellation before the
    ''' redirect to gmenu or JMENU3.aspx.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        Dim shichoson_name As String = ""  '222.**
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            shichoson_name = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            shichoson_name = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            shichoson_name = "組合計"
        End If
        ' An empty OnClientClick here means a save succeeded earlier on this page, because
        ' 登録ボタン_Click cleared it and ViewState carried the empty value forward. The locked case
        ' never reaches this line.
        If 戻るボタン.OnClientClick = "" Then
            'ログ出力準備 222.**
            Dim CLog As New ClsJan
            ' Called only on the saved path, with the fiscal-year date and the prefecture number,
            ' before the log entry is written.
            CLog.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' The fiscal-year date is passed twice, in two separate argument positions.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, shichoson_name, "実績報告", "入力処理　別紙５（１）", "")
        Else
            ' Written when the user leaves without saving, after accepting the browser
            ' confirmation; the entry text carries a cancellation suffix.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, shichoson_name, "実績報告", "入力処理　別紙５（１）（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new window named pTitle, 900 by 750 pixels
    ''' at the top-left corner. RegisterStartupScript ignores a second script with the same type and
    ''' key, so a random five-digit key is used. Next(99999) gives 0 to 99998, so 42 becomes
    ''' "Key00042".
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim key As New System.Random
        Dim rnd As Integer = key.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), _
            "Key" & rnd.ToString("00000"), "<script type='text/javascript'>window.open(" & _
            "'" & pName & "'" & _
            ",'" & pTitle & "'" & _
            ",'scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & _
            "</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Carriage returns, line feeds and both quote characters are removed from the second text,
        ' because any of them would end or break the single-quoted JavaScript string. For example,
        ' "can't connect" becomes "cant connect".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The two texts are joined by a JavaScript "\n" escape, so the alert shows the title on
        ' one line and the message on the next. The key is always "Mess1", and ASP.NET ignores a
        ' second block with the same type and key, so in one request only the first message
        ' reaches the browser.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), _
            "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
