' Backs an ASP.NET entry page that loads one JISKT02 row into numeric text boxes, lets the user
' edit and save it, and runs server-side error checks. The row's key is gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, taken from Session("Param"). On first load Page_Load sets up the controls and
' calls Data_Set, which reads the row through Sql_Select_Set and fills the boxes in Gamen_Set. A
' save runs Gamen_Check to normalise, validate and total the boxes, then Data_Update writes them
' with Sql_Update_Set_01 inside a transaction, guarded by the UPDCHK stamp that gupdchk and
' Session("UpdChk") carry from read to write. Data_Check runs the ClsCheck error checks, and
' 戻るボタン_Click either finalises the entry or deletes the row before returning to the menu.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
''' <summary>
''' Keeps all page state in fields that are empty at the start of each request; Page_Load refills
''' them from Session("Param") and Session("UpdChk") before any button handler runs, so the handlers
''' can rely on them.
''' </summary>
Public Class JT02画6
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Taken from pm on every load; it is used only as the user argument of cm.Log_Put when the
    ''' page is left.
    ''' </summary>
    Dim guserid As String
    '**　共通項目
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer     '道府県番号（表示）
    ''' <summary>
    ''' Shown in HCD with three digits ("000"), but unpadded in the JISKT02 WHERE clauses, in the
    ''' same way as gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer       '保険者番号（表示）
    Dim gﾈﾝｹﾞﾂ As Date              '年月
    Dim gﾈﾝﾄﾞ As Date               '年度
    ''' <summary>
    ''' Fills the last two digits of gchkkey and is passed to ClsCheck in Data_Check; it is not part
    ''' of any JISKT02 WHERE clause.
    ''' </summary>
    Dim gdiv As Integer 'データ区分
    ''' <summary>
    ''' Return URL for 戻るボタン_Click; an empty string sends the user to B2MENU61.aspx instead.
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
    ''' Slot 0 holds the stamp a save is about to write and slot 1 the UPDCHK value the row is
    ''' expected to hold now; these are the only two slots this page touches. The array is stored in
    ''' Session("UpdChk") so the stamp survives postbacks.
    ''' </summary>
    Dim gupdchk(8) As String '排他制御用    
    Dim cm As New ClsCommon

    ''' <summary>
    ''' Replaced by Session("Param") on every load. gLock decides whether editing is allowed, gB2
    ''' decides whether the row is deleted on cancel, and Data_Check changes gikbn1 and stores pm
    ''' back into the session.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        'ページロード
        Dim ctl As Object
        ' Without Param there is no key to load, so the user is sent to the login page;
        ' Response.Redirect(url) ends the response, so the rest of Page_Load does not run.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Param is read again on every request, postbacks included, and is the only source of
            ' the key fields copied below.
            pm = Session("Param")
        End If
        '
        'ユーザーID
        guserid = pm.guserid
        '共通変数取得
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

        ' Joins the year of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ as yyyyMM, and the three codes zero-padded to 2, 3 and 2
        ' digits. For example, gﾈﾝﾄﾞ in 2023, gﾈﾝｹﾞﾂ June 2023, codes 7 and 12, and gdiv 3 give
        ' "2023" "202306" "07" "012" "03" = "20232023060701203". A code wider than its padding
        ' simply makes the string longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' With no UpdChk in the session, gupdchk stays the new 9-slot array declared above, with
        ' Nothing in every slot.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        '画面の初期化
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' Under gLock = 1 the save and check buttons are hidden and the back button's confirm
            ' is emptied, and 戻るボタン_Click then redirects at once. Otherwise the confirm stays in
            ' view state until a save succeeds, and 戻るボタン_Click reads its emptiness as "saved".
            If pm.gLock = 1 Then
                '集計中は入力禁止
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            '隠しフィールド
            DIV.ReadOnly = True
            ' Invisible controls are not rendered, so their text survives postbacks only through
            ' view state; STUKI and ETUKI still hold the dates that Gamen_Set parses for the range
            ' label.
            DIV.Visible = False
            月S.Visible = False
            STUKI.ReadOnly = True
            STUKI.Visible = False
            ETUKI.ReadOnly = True
            ETUKI.Visible = False
           
            ' J065, J075, J085, J145 and J095 are read-only because Gamen_Check recomputes each of
            ' them from the four boxes in its row.
            J065.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False

            J075.ReadOnly = True
            J085.ReadOnly = True
            J145.ReadOnly = True
            J095.ReadOnly = True
            エラー表示.ReadOnly = True
            エラー表示.Visible = False
            エラー表示.Visible = False


            ' Selecting the contents on focus lets a typed number replace the old value instead of
            ' being appended to it.
            DIV.Attributes.Add("onfocus", "this.select();")
            月S.Attributes.Add("onfocus", "this.select();")
            STUKI.Attributes.Add("onfocus", "this.select();")
            ETUKI.Attributes.Add("onfocus", "this.select();")

            J004.Attributes.Add("onfocus", "this.select();")
            J014.Attributes.Add("onfocus", "this.select();")
            J101.Attributes.Add("onfocus", "this.select();")
            J105.Attributes.Add("onfocus", "this.select();")
            J102.Attributes.Add("onfocus", "this.select();")
            J103.Attributes.Add("onfocus", "this.select();")
            J294.Attributes.Add("onfocus", "this.select();")
            J005.Attributes.Add("onfocus", "this.select();")
            J015.Attributes.Add("onfocus", "this.select();")
            J121.Attributes.Add("onfocus", "this.select();")
            J122.Attributes.Add("onfocus", "this.select();")
            J123.Attributes.Add("onfocus", "this.select();")
            J124.Attributes.Add("onfocus", "this.select();")
            J295.Attributes.Add("onfocus", "this.select();")
            J061.Attributes.Add("onfocus", "this.select();")
            J062.Attributes.Add("onfocus", "this.select();")
            J063.Attributes.Add("onfocus", "this.select();")
            J064.Attributes.Add("onfocus", "this.select();")
            J065.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            J071.Attributes.Add("onfocus", "this.select();")
            J072.Attributes.Add("onfocus", "this.select();")
            J073.Attributes.Add("onfocus", "this.select();")
            J074.Attributes.Add("onfocus", "this.select();")
            J075.Attributes.Add("onfocus", "this.select();")
            J081.Attributes.Add("onfocus", "this.select();")
            J082.Attributes.Add("onfocus", "this.select();")
            J083.Attributes.Add("onfocus", "this.select();")
            J084.Attributes.Add("onfocus", "this.select();")
            J085.Attributes.Add("onfocus", "this.select();")
            J141.Attributes.Add("onfocus", "this.select();")
            J142.Attributes.Add("onfocus", "this.select();")
            J143.Attributes.Add("onfocus", "this.select();")
            J144.Attributes.Add("onfocus", "this.select();")
            J145.Attributes.Add("onfocus", "this.select();")
            J091.Attributes.Add("onfocus", "this.select();")
            J092.Attributes.Add("onfocus", "this.select();")
            J093.Attributes.Add("onfocus", "this.select();")
            J094.Attributes.Add("onfocus", "this.select();")
            J095.Attributes.Add("onfocus", "this.select();")
            Me.Text001.Attributes.Add("onfocus", "this.select();")
            エラー表示.Attributes.Add("onfocus", "this.select();")


            ' Provisional text only; when the row exists, Gamen_Set overwrites it and hides NENDO.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' TCD.Text is already padded, so the condition passed to Refer reads like "TCD = 07".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' With the padded texts the condition reads like "HCD = 012 and TCD = 07".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' The Boolean result is discarded; a failure surfaces only as Data_Set's own alert,
            ' and the boxes keep whatever they held before.
            Call Data_Set()

            '先頭のコントロールへフォーカスセット
            For Each ctl In Me.Page.Controls
                ' Only direct children of each top-level page control are scanned. Exit For leaves
                ' only this inner loop, so the outer loop goes on, and a later container can also
                ' call Focus.
                For Each item In ctl.Controls

                    ' The type is compared by its full name, so a subclass of TextBox is skipped;
                    ' item is late-bound, which Option Strict Off allows.
                    If item.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        If item.Visible = True And item.ReadOnly = False Then
                            item.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub
    ''' <summary>
    ''' Reads the JISKT02 row for the key and, when one exists, passes the reader to Gamen_Set while
    ''' positioned on it. Returns True even when no row matched, and False only after an exception
    ''' and its alert. With no row, gupdchk is not refreshed and keeps whatever Session("UpdChk")
    ''' held.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim Rd As OdbcDataReader = Nothing
        Dim SqlStr As String = ""

        Dim cn As New OdbcDbIf   'DB操作クラス
        Dim result As Boolean = False
        Dim cnst As Boolean = False

        SqlStr = Sql_Select_Set()
        Try
            'DB Open
            cn.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            cnst = True

            Rd = cn.ExecuteSql2(SqlStr, -1)

            ' Only the first row is read, even if the key matches several.
            If (Rd.HasRows) Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If
            ' When the query throws, these lines are skipped and the Catch closes the reader and
            ' connection and shows the error.
            cn.Disconnect()
            Rd.Dispose()
            result = True
        Catch ex As Exception
            ' Rd is still Nothing when Connect or the query threw, hence the check before
            ' disposing it.
            If Rd IsNot Nothing Then Rd.Dispose()
            If cnst Then cn.Disconnect()
            JMsgBox("Data_Set", ex.Message)
        End Try
        Return result

    End Function

    ''' <summary>
    ''' Writes the edited values under an optimistic lock: the UPDATE matches only while UPDCHK
    ''' still equals gupdchk(1), and it sets UPDCHK to the fresh stamp in gupdchk(0). Zero affected
    ''' rows means the stamp has changed since the read, so it throws, the transaction is rolled
    ''' back and the message is shown. Returns True only after commit, which 登録ボタン_Click needs
    ''' before it clears the back-button confirm.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim SqlStr As String = ""
        Dim cn As New OdbcDbIf   'DB操作クラス
        Dim cnst As Boolean = False
        Dim result As Boolean = False

        '更新日付用（ミリ秒まで合致で行う）
        Dim DT As DateTime = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) plus the millisecond padded to 3 digits,
        ' cut to 20 characters, so the 20th character is the tenths of a second. For example, 10:20:30
        ' and 457 ms gives "2024/05/01 10:20:30457", which becomes "2024/05/01 10:20:304"; 7 ms
        ' ends in "0" and 700 ms in "7". The joined string always has at least 20 characters, so
        ' Substring cannot fail.
        gupdchk(0) = DT.ToString("yyyy/MM/dd HH:mm:ss") & DT.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            cn.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            cnst = True

            ' The single UPDATE runs inside a transaction so the Catch can undo it when the
            ' row-count check throws.
            cn.BeginTransaction()

            SqlStr = Sql_Update_Set_01()
            ' The return value of ExecuteSql5 is treated as the affected row count; 0 means the
            ' WHERE on key and UPDCHK matched nothing.
            If cn.ExecuteSql5(SqlStr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If


            cn.CommitTransaction()
            cn.Disconnect()

            'UpdChk配列のへ退避
            gupdchk(1) = gupdchk(0)
            ' Slot 1 now equals the stamp just written, so a second save from the same page
            ' matches the row again. Without that copy, the next save would look for the old stamp
            ' and always hit the zero-row error.
            Session("UpdChk") = gupdchk

            result = True
        Catch ex As Exception
            ' Rollback runs whenever the connection opened, including when the row-count check was
            ' what threw.
            If cnst Then
                'DB RollBack
                cn.RollbackTransaction()
                'DB Close 
                cn.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Runs the server-side error checks for the current key through ClsCheck and marks each
    ''' failing group with "ERR". cn.HJERRW削, cn.JT02CHK3(0) and cn.HJERR作(6) run in that order
    ''' before any cn.Exist lookup against HJERR. No text box value is passed to cn, only the key
    ''' fields set below. Afterwards it sets pm.gikbn1 to 2, saves Param and opens the
    ''' BPRINT.aspx?P=ERR1 window.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim rtn As Boolean = False
        ' This cn is a ClsCheck, not the OdbcDbIf that the other methods keep under the same name.
        Dim cn As New ClsCheck
        cn.Open()
        cn.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cn.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cn.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cn.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cn.gdiv = gdiv

        Dim firstTextBox As System.Web.UI.WebControls.TextBox = Nothing
        Dim nErr As Integer = 0
        Try

            ' Markers are cleared first so that a group passing on this run loses an "ERR" left
            ' over from an earlier run.
            nErr = 0
            J14MK.Text = ""
            J24MK.Text = ""
            J54MK.Text = ""
            J61MK.Text = ""
            J71MK.Text = ""
            J91MK.Text = ""
            firstTextBox = Nothing

            'エラーワークの削除
            cn.HJERRW削()
            cn.JT02CHK3(0)
            cn.HJERR作(6)

            'エラーチェック
            If cn.Exist(1, "EJB2004", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J14MK.Text = "ERR"
                nErr += 1
                If firstTextBox Is Nothing Then firstTextBox = J004
            End If
            If cn.Exist(1, "EJB2005", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J24MK.Text = "ERR"
                nErr += 1
                If firstTextBox Is Nothing Then firstTextBox = J014
            End If
            If cn.Exist(1, "EJB2008", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J54MK.Text = "ERR"
                nErr += 1
                If firstTextBox Is Nothing Then firstTextBox = J294
            End If
            If cn.Exist(1, "EJB2001", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J61MK.Text = "ERR"
                nErr += 1
                If firstTextBox Is Nothing Then firstTextBox = J061
            End If
            If cn.Exist(1, "EJB2002", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J71MK.Text = "ERR"
                nErr += 1
                If firstTextBox Is Nothing Then firstTextBox = J071
            End If
            If cn.Exist(1, "EJB2003", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J91MK.Text = "ERR"
                nErr += 1
                If firstTextBox Is Nothing Then firstTextBox = J091
            End If

            エラー表示.Visible = True
            エラー数.Text = nErr


            ' With no failing group, focus is left where the page set it.
            If Not firstTextBox Is Nothing Then
                firstTextBox.Focus()
            End If
           
            ' Param is written back whole, so the request for BPRINT.aspx reads gikbn1 = 2 from
            ' the session.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The report window opens even when nErr is 0.
            Window_Open("BPRINT.aspx?P=ERR1", "エラー印刷")
            エラー表示.Text = ("エラー" & "　" & nErr.ToString("#0") & " 件")

            rtn = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' cn.Close runs whether or not a check threw.
            cn.Close()
        End Try
        Return rtn
    End Function
    ''' <summary>
    ''' Builds the SELECT for this key's JISKT02 row, aliasing every column with the tb1_ prefix
    ''' that Gamen_Set reads by name. gﾈﾝﾄﾞ goes in quotes as VB converts a Date to String, and the
    ''' two codes go in unpadded. Sql_Update_Set_01 and the delete in 戻るボタン_Click build their WHERE
    ''' the same way, so all three address the same row. A column added here needs a matching read
    ''' in Gamen_Set.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim SqlStr As String = ""
        SqlStr = "select "
        SqlStr = SqlStr & " tb1.DIV as tb1_DIV"
        SqlStr = SqlStr & ",tb1.STUKI as tb1_STUKI"
        SqlStr = SqlStr & ",tb1.NENDO as tb1_NENDO"
        SqlStr = SqlStr & ",tb1.ETUKI as tb1_ETUKI"
        SqlStr = SqlStr & ",tb1.TCD as tb1_TCD"
        SqlStr = SqlStr & ",tb1.HCD as tb1_HCD"
        SqlStr = SqlStr & ",tb1.J0004 as tb1_J0004"
        SqlStr = SqlStr & ",tb1.J0014 as tb1_J0014"
        SqlStr = SqlStr & ",tb1.J0294 as tb1_J0294"
        SqlStr = SqlStr & ",tb1.J0061 as tb1_J0061"
        SqlStr = SqlStr & ",tb1.J0062 as tb1_J0062"
        SqlStr = SqlStr & ",tb1.J0063 as tb1_J0063"
        SqlStr = SqlStr & ",tb1.J0071 as tb1_J0071"
        SqlStr = SqlStr & ",tb1.J0072 as tb1_J0072"
        SqlStr = SqlStr & ",tb1.J0073 as tb1_J0073"
        SqlStr = SqlStr & ",tb1.J0081 as tb1_J0081"
        SqlStr = SqlStr & ",tb1.J0082 as tb1_J0082"
        SqlStr = SqlStr & ",tb1.J0083 as tb1_J0083"
        SqlStr = SqlStr & ",tb1.J0091 as tb1_J0091"
        SqlStr = SqlStr & ",tb1.J0092 as tb1_J0092"
        SqlStr = SqlStr & ",tb1.J0093 as tb1_J0093"
        SqlStr = SqlStr & ",tb1.J0064 as tb1_J0064"
        SqlStr = SqlStr & ",tb1.J0074 as tb1_J0074"
        SqlStr = SqlStr & ",tb1.J0084 as tb1_J0084"
        SqlStr = SqlStr & ",tb1.J0094 as tb1_J0094"
        SqlStr = SqlStr & ",tb1.J0101 as tb1_J0101"
        SqlStr = SqlStr & ",tb1.J0102 as tb1_J0102"
        SqlStr = SqlStr & ",tb1.J0103 as tb1_J0103"
        SqlStr = SqlStr & ",tb1.J0005 as tb1_J0005"
        SqlStr = SqlStr & ",tb1.J0015 as tb1_J0015"
        SqlStr = SqlStr & ",tb1.J0295 as tb1_J0295"
        SqlStr = SqlStr & ",tb1.J0105 as tb1_J0105"
        SqlStr = SqlStr & ",tb1.J0121 as tb1_J0121"
        SqlStr = SqlStr & ",tb1.J0122 as tb1_J0122"
        SqlStr = SqlStr & ",tb1.J0123 as tb1_J0123"
        SqlStr = SqlStr & ",tb1.J0124 as tb1_J0124"
        SqlStr = SqlStr & ",tb1.J0141 as tb1_J0141"
        SqlStr = SqlStr & ",tb1.J0142 as tb1_J0142"
        SqlStr = SqlStr & ",tb1.J0143 as tb1_J0143"
        SqlStr = SqlStr & ",tb1.J0144 as tb1_J0144"
        SqlStr = SqlStr & ",tb1.J0065 as tb1_J0065"
        SqlStr = SqlStr & ",tb1.J0075 as tb1_J0075"
        SqlStr = SqlStr & ",tb1.J0085 as tb1_J0085"
        SqlStr = SqlStr & ",tb1.J0145 as tb1_J0145"
        SqlStr = SqlStr & ",tb1.J0095 as tb1_J0095"
        ' UPDCHK is read so that Gamen_Set can keep the stamp Data_Update must match.
        SqlStr = SqlStr & ",tb1.UPDCHK as tb1_UPDCHK"
        SqlStr = SqlStr & " from JISKT02 as tb1"
        SqlStr = SqlStr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        SqlStr = SqlStr & ";"
        Return SqlStr
    End Function
    ''' <summary>
    ''' Copies the reader's current row into the page: the amounts as grouped integers, STUKI and
    ''' ETUKI as yyyy/MM/dd text, the NENDO and range labels, and the master names. It also clears
    ''' gupdchk(0), takes UPDCHK into gupdchk(1) and saves the array to Session("UpdChk"), which
    ''' lets a later Data_Update match the row. Always returns True; any exception goes back to
    ''' Data_Set's Catch.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' A null column shows "0". The format groups thousands and drops decimals: 1234567 gives
        ' "1,234,567", 0 gives "0", -1500 gives "-1,500" and 12.4 gives "12". IIf evaluates both
        ' branches, and formatting a DBNull yields an empty string, so the null case still ends up
        ' as "0".
        J004.Text = IIf(Not IsDBNull(Rd("tb1_J0004")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0004")), "0")
        J014.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
        J101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J105.Text = IIf(Not IsDBNull(Rd("tb1_J0105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")
        J102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J103.Text = IIf(Not IsDBNull(Rd("tb1_J0103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")
        J294.Text = IIf(Not IsDBNull(Rd("tb1_J0294")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0294")), "0")
        J005.Text = IIf(Not IsDBNull(Rd("tb1_J0005")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0005")), "0")
        J015.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
        J121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J123.Text = IIf(Not IsDBNull(Rd("tb1_J0123")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")
        J124.Text = IIf(Not IsDBNull(Rd("tb1_J0124")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0124")), "0")
        J295.Text = IIf(Not IsDBNull(Rd("tb1_J0295")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0295")), "0")
        J061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J063.Text = IIf(Not IsDBNull(Rd("tb1_J0063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")
        J064.Text = IIf(Not IsDBNull(Rd("tb1_J0064")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0064")), "0")
        J065.Text = IIf(Not IsDBNull(Rd("tb1_J0065")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0065")), "0")
        J071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        J072.Text = IIf(Not IsDBNull(Rd("tb1_J0072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J073.Text = IIf(Not IsDBNull(Rd("tb1_J0073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        J074.Text = IIf(Not IsDBNull(Rd("tb1_J0074")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0074")), "0")
        J075.Text = IIf(Not IsDBNull(Rd("tb1_J0075")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")
        J081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J083.Text = IIf(Not IsDBNull(Rd("tb1_J0083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        J084.Text = IIf(Not IsDBNull(Rd("tb1_J0084")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0084")), "0")
        J085.Text = IIf(Not IsDBNull(Rd("tb1_J0085")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")
        J141.Text = IIf(Not IsDBNull(Rd("tb1_J0141")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")
        J142.Text = IIf(Not IsDBNull(Rd("tb1_J0142")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")
        J143.Text = IIf(Not IsDBNull(Rd("tb1_J0143")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")
        J144.Text = IIf(Not IsDBNull(Rd("tb1_J0144")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0144")), "0")
        J145.Text = IIf(Not IsDBNull(Rd("tb1_J0145")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")
        J091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J093.Text = IIf(Not IsDBNull(Rd("tb1_J0093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")
        J094.Text = IIf(Not IsDBNull(Rd("tb1_J0094")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0094")), "0")
        J095.Text = IIf(Not IsDBNull(Rd("tb1_J0095")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")

        ' These texts fill the hidden STUKI and ETUKI boxes that the range label below parses
        ' back.
        STUKI.Text = IIf(Not IsDBNull(Rd("tb1_STUKI")), String.Format("{0:yyyy/MM/dd}", Rd("tb1_STUKI")), "")
        ETUKI.Text = IIf(Not IsDBNull(Rd("tb1_ETUKI")), String.Format("{0:yyyy/MM/dd}", Rd("tb1_ETUKI")), "")

        ' cm.GetWareki receives the year date as eight digits, for example "20230401", and "年度" is
        ' appended to its result.
        NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
        '隠し
        NENDO.Visible = False
        ' A null STUKI or ETUKI leaves the range label empty.
        If STUKI.Text <> "" And ETUKI.Text <> "" Then
            年月範囲1.Text = "（" & cm.GetWareki(DateTime.Parse(STUKI.Text).ToString("yyyyMMdd")) & DateTime.Parse(STUKI.Text).ToString("年MM月分") _
                & "　～　" & cm.GetWareki(DateTime.Parse(ETUKI.Text).ToString("yyyyMMdd")) & DateTime.Parse(ETUKI.Text).ToString("年MM月分") & "）"
        End If

        ' The names are looked up again from the padded TCD and HCD texts, with the conditions
        ' written without spaces, e.g. "TCD=07 And HCD=012".
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" & TCD.Text, "")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & TCD.Text & " And HCD=" & HCD.Text, "")

        ' Clearing slot 0 leaves no new stamp pending until Data_Update creates one.
        gupdchk(0) = ""
        ' Option Strict Off converts the column to String here. A null UPDCHK cannot be converted,
        ' and the exception reaches Data_Set's Catch after the boxes above are already filled.
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Return True
    End Function
    ''' <summary>
    ''' Normalises and validates every editable amount box, then recomputes the five row totals.
    ''' Each box is narrowed to half-width characters; text that Decimal.TryParse accepts is
    ''' rewritten in the grouped format, and anything else becomes "0" and is flagged. Returns True
    ''' when every box parsed. Otherwise it alerts, focuses the first bad box in the fixed order
    ''' below and returns False, which stops 登録ボタン_Click before Data_Update.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        Gamen_Check = True

        Dim firstTextBox As System.Web.UI.WebControls.TextBox = Nothing
        '半角変換＆カンマ編集
        Dim lErr As Boolean 'エラー判定用

        lErr = False
        firstTextBox = Nothing

        ' Narrow turns full-width input into half-width, so "１２３" becomes "123". Decimal.TryParse and
        ' Decimal.Parse both accept thousands separators, so reformatted text like "1,234" passes
        ' again on the next save.
        J004.Text = StrConv(J004.Text, VbStrConv.Narrow)
        ' An empty box fails TryParse, so a blank field counts as an error and becomes "0".
        ' "1,234.4" passes and is rewritten as "1,234", so the fraction is gone before
        ' Sql_Update_Set_01 reads the box; "-50" stays "-50".
        If Not Decimal.TryParse(J004.Text, Nothing) Then
            ' Option Strict Off converts the Integer 0 to the text "0".
            J004.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J004
            End If
        Else
            J004.Text = String.Format("{0:###,###,###,##0}", CDec(J004.Text))
        End If
        J014.Text = StrConv(J014.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J014.Text, Nothing) Then
            J014.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J014
            End If
        Else
            J014.Text = String.Format("{0:###,###,###,##0}", CDec(J014.Text))
        End If
        J101.Text = StrConv(J101.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J101.Text, Nothing) Then
            J101.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J101
            End If
        Else
            J101.Text = String.Format("{0:###,###,###,##0}", CDec(J101.Text))
        End If
        J105.Text = StrConv(J105.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J105.Text, Nothing) Then
            J105.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J105
            End If
        Else
            J105.Text = String.Format("{0:###,###,###,##0}", CDec(J105.Text))
        End If
        J102.Text = StrConv(J102.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J102.Text, Nothing) Then
            J102.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J102
            End If
        Else
            J102.Text = String.Format("{0:###,###,###,##0}", CDec(J102.Text))
        End If
        J103.Text = StrConv(J103.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J103.Text, Nothing) Then
            J103.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J103
            End If
        Else
            J103.Text = String.Format("{0:###,###,###,##0}", CDec(J103.Text))
        End If
        J294.Text = StrConv(J294.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J294.Text, Nothing) Then
            J294.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J294
            End If
        Else
            J294.Text = String.Format("{0:###,###,###,##0}", CDec(J294.Text))
        End If
        J005.Text = StrConv(J005.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J005.Text, Nothing) Then
            J005.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J005
            End If
        Else
            J005.Text = String.Format("{0:###,###,###,##0}", CDec(J005.Text))
        End If
        J015.Text = StrConv(J015.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J015.Text, Nothing) Then
            J015.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J015
            End If
        Else
            J015.Text = String.Format("{0:###,###,###,##0}", CDec(J015.Text))
        End If
        J121.Text = StrConv(J121.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J121.Text, Nothing) Then
            J121.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J121
            End If
        Else
            J121.Text = String.Format("{0:###,###,###,##0}", CDec(J121.Text))
        End If
        J122.Text = StrConv(J122.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J122.Text, Nothing) Then
            J122.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J122
            End If
        Else
            J122.Text = String.Format("{0:###,###,###,##0}", CDec(J122.Text))
        End If
        J123.Text = StrConv(J123.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J123.Text, Nothing) Then
            J123.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J123
            End If
        Else
            J123.Text = String.Format("{0:###,###,###,##0}", CDec(J123.Text))
        End If
        J124.Text = StrConv(J124.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J124.Text, Nothing) Then
            J124.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J124
            End If
        Else
            J124.Text = String.Format("{0:###,###,###,##0}", CDec(J124.Text))
        End If
        J295.Text = StrConv(J295.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J295.Text, Nothing) Then
            J295.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J295
            End If
        Else
            J295.Text = String.Format("{0:###,###,###,##0}", CDec(J295.Text))
        End If
        J061.Text = StrConv(J061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J061.Text, Nothing) Then
            J061.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J061
            End If
        Else
            J061.Text = String.Format("{0:###,###,###,##0}", CDec(J061.Text))
        End If
        J062.Text = StrConv(J062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J062.Text, Nothing) Then
            J062.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J062
            End If
        Else
            J062.Text = String.Format("{0:###,###,###,##0}", CDec(J062.Text))
        End If
        J063.Text = StrConv(J063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J063.Text, Nothing) Then
            J063.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J063
            End If
        Else
            J063.Text = String.Format("{0:###,###,###,##0}", CDec(J063.Text))
        End If
        J064.Text = StrConv(J064.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J064.Text, Nothing) Then
            J064.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J064
            End If
        Else
            J064.Text = String.Format("{0:###,###,###,##0}", CDec(J064.Text))
        End If
        J071.Text = StrConv(J071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J071.Text, Nothing) Then
            J071.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J071
            End If
        Else
            J071.Text = String.Format("{0:###,###,###,##0}", CDec(J071.Text))
        End If
        J072.Text = StrConv(J072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J072.Text, Nothing) Then
            J072.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J072
            End If
        Else
            J072.Text = String.Format("{0:###,###,###,##0}", CDec(J072.Text))
        End If
        J073.Text = StrConv(J073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J073.Text, Nothing) Then
            J073.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J073
            End If
        Else
            J073.Text = String.Format("{0:###,###,###,##0}", CDec(J073.Text))
        End If
        J074.Text = StrConv(J074.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J074.Text, Nothing) Then
            J074.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J074
            End If
        Else
            J074.Text = String.Format("{0:###,###,###,##0}", CDec(J074.Text))
        End If
        J081.Text = StrConv(J081.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J081.Text, Nothing) Then
            J081.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J081
            End If
        Else
            J081.Text = String.Format("{0:###,###,###,##0}", CDec(J081.Text))
        End If
        J082.Text = StrConv(J082.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J082.Text, Nothing) Then
            J082.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J082
            End If
        Else
            J082.Text = String.Format("{0:###,###,###,##0}", CDec(J082.Text))
        End If
        J083.Text = StrConv(J083.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J083.Text, Nothing) Then
            J083.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J083
            End If
        Else
            J083.Text = String.Format("{0:###,###,###,##0}", CDec(J083.Text))
        End If
        J084.Text = StrConv(J084.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J084.Text, Nothing) Then
            J084.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J084
            End If
        Else
            J084.Text = String.Format("{0:###,###,###,##0}", CDec(J084.Text))
        End If
        J141.Text = StrConv(J141.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J141.Text, Nothing) Then
            J141.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J141
            End If
        Else
            J141.Text = String.Format("{0:###,###,###,##0}", CDec(J141.Text))
        End If
        J142.Text = StrConv(J142.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J142.Text, Nothing) Then
            J142.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J142
            End If
        Else
            J142.Text = String.Format("{0:###,###,###,##0}", CDec(J142.Text))
        End If
        J143.Text = StrConv(J143.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J143.Text, Nothing) Then
            J143.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J143
            End If
        Else
            J143.Text = String.Format("{0:###,###,###,##0}", CDec(J143.Text))
        End If
        J144.Text = StrConv(J144.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J144.Text, Nothing) Then
            J144.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J144
            End If
        Else
            J144.Text = String.Format("{0:###,###,###,##0}", CDec(J144.Text))
        End If
        J091.Text = StrConv(J091.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J091.Text, Nothing) Then
            J091.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J091
            End If
        Else
            J091.Text = String.Format("{0:###,###,###,##0}", CDec(J091.Text))
        End If
        J092.Text = StrConv(J092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J092.Text, Nothing) Then
            J092.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J092
            End If
        Else
            J092.Text = String.Format("{0:###,###,###,##0}", CDec(J092.Text))
        End If
        J093.Text = StrConv(J093.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J093.Text, Nothing) Then
            J093.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J093
            End If
        Else
            J093.Text = String.Format("{0:###,###,###,##0}", CDec(J093.Text))
        End If
        J094.Text = StrConv(J094.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J094.Text, Nothing) Then
            J094.Text = 0 'ERR
            If lErr = False Then
                lErr = True
                firstTextBox = J094
            End If
        Else
            J094.Text = String.Format("{0:###,###,###,##0}", CDec(J094.Text))
        End If

        ' Each total is the row's first box minus the second plus the third and fourth: J061
        ' 1,000, J062 200, J063 50 and J064 30 give J065 "880". Every operand was rewritten or set
        ' to "0" above, so Decimal.Parse succeeds even when lErr is set, and the totals are
        ' refreshed before the error alert.
        J065.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J061.Text) - Decimal.Parse(J062.Text) + Decimal.Parse(J063.Text) + Decimal.Parse(J064.Text))
        J075.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J071.Text) - Decimal.Parse(J072.Text) + Decimal.Parse(J073.Text) + Decimal.Parse(J074.Text))
        J085.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J081.Text) - Decimal.Parse(J082.Text) + Decimal.Parse(J083.Text) + Decimal.Parse(J084.Text))
        J145.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J141.Text) - Decimal.Parse(J142.Text) + Decimal.Parse(J143.Text) + Decimal.Parse(J144.Text))
        J095.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J091.Text) - Decimal.Parse(J092.Text) + Decimal.Parse(J093.Text) + Decimal.Parse(J094.Text))
        ' Only the first bad box gets focus; later bad boxes have still been reset to "0" without
        ' their own notice.
        If lErr = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            firstTextBox.Focus()
            Return False
        End If

    End Function
    ''' <summary>
    ''' Builds the UPDATE that writes every amount, totals included, and the new stamp.
    ''' Decimal.Parse removes the grouping again, so "1,234" is written as 1234. This relies on
    ''' Gamen_Check having run first, because box text it has not vetted makes Decimal.Parse throw
    ''' here. The WHERE repeats Sql_Select_Set's key and adds UPDCHK = gupdchk(1), so nothing
    ''' matches once another save has changed the stamp.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim SqlStr As String = "UPDATE JISKT02 SET "
        SqlStr = SqlStr & " J0004 =  " & Decimal.Parse(J004.Text).ToString
        SqlStr = SqlStr & ",J0014 =  " & Decimal.Parse(J014.Text).ToString
        SqlStr = SqlStr & ",J0101 =  " & Decimal.Parse(J101.Text).ToString
        SqlStr = SqlStr & ",J0105 =  " & Decimal.Parse(J105.Text).ToString
        SqlStr = SqlStr & ",J0102 =  " & Decimal.Parse(J102.Text).ToString
        SqlStr = SqlStr & ",J0103 =  " & Decimal.Parse(J103.Text).ToString
        SqlStr = SqlStr & ",J0294 =  " & Decimal.Parse(J294.Text).ToString
        SqlStr = SqlStr & ",J0005 =  " & Decimal.Parse(J005.Text).ToString
        SqlStr = SqlStr & ",J0015 =  " & Decimal.Parse(J015.Text).ToString
        SqlStr = SqlStr & ",J0121 =  " & Decimal.Parse(J121.Text).ToString
        SqlStr = SqlStr & ",J0122 =  " & Decimal.Parse(J122.Text).ToString
        SqlStr = SqlStr & ",J0123 =  " & Decimal.Parse(J123.Text).ToString
        SqlStr = SqlStr & ",J0124 =  " & Decimal.Parse(J124.Text).ToString
        SqlStr = SqlStr & ",J0295 =  " & Decimal.Parse(J295.Text).ToString
        SqlStr = SqlStr & ",J0061 =  " & Decimal.Parse(J061.Text).ToString
        SqlStr = SqlStr & ",J0062 =  " & Decimal.Parse(J062.Text).ToString
        SqlStr = SqlStr & ",J0063 =  " & Decimal.Parse(J063.Text).ToString
        SqlStr = SqlStr & ",J0064 =  " & Decimal.Parse(J064.Text).ToString
        SqlStr = SqlStr & ",J0065 =  " & Decimal.Parse(J065.Text).ToString
        SqlStr = SqlStr & ",J0071 =  " & Decimal.Parse(J071.Text).ToString
        SqlStr = SqlStr & ",J0072 =  " & Decimal.Parse(J072.Text).ToString
        SqlStr = SqlStr & ",J0073 =  " & Decimal.Parse(J073.Text).ToString
        SqlStr = SqlStr & ",J0074 =  " & Decimal.Parse(J074.Text).ToString
        SqlStr = SqlStr & ",J0075 =  " & Decimal.Parse(J075.Text).ToString
        SqlStr = SqlStr & ",J0081 =  " & Decimal.Parse(J081.Text).ToString
        SqlStr = SqlStr & ",J0082 =  " & Decimal.Parse(J082.Text).ToString
        SqlStr = SqlStr & ",J0083 =  " & Decimal.Parse(J083.Text).ToString
        SqlStr = SqlStr & ",J0084 =  " & Decimal.Parse(J084.Text).ToString
        SqlStr = SqlStr & ",J0085 =  " & Decimal.Parse(J085.Text).ToString
        SqlStr = SqlStr & ",J0141 =  " & Decimal.Parse(J141.Text).ToString
        SqlStr = SqlStr & ",J0142 =  " & Decimal.Parse(J142.Text).ToString
        SqlStr = SqlStr & ",J0143 =  " & Decimal.Parse(J143.Text).ToString
        SqlStr = SqlStr & ",J0144 =  " & Decimal.Parse(J144.Text).ToString
        SqlStr = SqlStr & ",J0145 =  " & Decimal.Parse(J145.Text).ToString
        SqlStr = SqlStr & ",J0091 =  " & Decimal.Parse(J091.Text).ToString
        SqlStr = SqlStr & ",J0092 =  " & Decimal.Parse(J092.Text).ToString
        SqlStr = SqlStr & ",J0093 =  " & Decimal.Parse(J093.Text).ToString
        SqlStr = SqlStr & ",J0094 =  " & Decimal.Parse(J094.Text).ToString
        SqlStr = SqlStr & ",J0095 =  " & Decimal.Parse(J095.Text).ToString
        SqlStr = SqlStr & ",UPDCHK = '" & gupdchk(0) & "'"
        SqlStr = SqlStr & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        SqlStr = SqlStr & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return SqlStr
    End Function

    ''' <summary>
    ''' Checking saves nothing from the boxes, and the Boolean result is discarded.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()

    End Sub

    ''' <summary>
    ''' Gamen_Check has to pass first because Data_Update builds its SQL from the box texts; a
    ''' failed update exits here and leaves the unsaved-data confirm in place.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        If Not Gamen_Check() Then Exit Sub
        If Not Data_Update() Then Exit Sub
        '+++++++++++++++++++++
        '　更新時処理（全半共通）
        '+++++++++++++++++++++
        戻るボタン.OnClientClick = ""
        JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Window_Open shows the PDF in a new browser window named 計算式表示.
        Window_Open("PDF/JT02画6.pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaving the page ends one of two ways, chosen by whether the back-button confirm has been
    ''' cleared. It either finalises through ClsBan.JT2画 and logs, or deletes this key's JISKT02 row
    ''' when pm.gB2 is 0 and logs a cancellation. Either way the user goes to gmenu, or to
    ''' B2MENU61.aspx when gmenu is empty.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click


        ' Under gLock the redirect ends the response, so neither finalising nor deleting happens.
        If pm.gLock = 1 Then
            '集計中は入力禁止
            If gmenu = "" Then
                Response.Redirect("B2MENU61.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' OnClientClick is kept in view state. It is empty only after 登録ボタン_Click has saved, or
        ' under gLock, which has already redirected. So an empty value here means the entry is
        ' being finalised.
        If 戻るボタン.OnClientClick = "" Then
            Dim cb As New ClsBan
            cb.JT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２（実績報告）", "")

        Else
            Dim cn As New OdbcDbIf   'DB操作クラス
            ' Uses the same key text as the SELECT and UPDATE but no UPDCHK condition, so the row
            ' is removed whatever stamp it holds.
            Dim SqlStr As String = "Delete From JISKT02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            'B2の時DBUpdateを行わない
            If pm.gB2 = 0 Then
                ' Connect runs outside the Try, so Disconnect and Dispose run only once the
                ' connection has opened.
                cn.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                Try
                    cn.ExecuteSql5(SqlStr, -1)
                Finally
                    cn.Disconnect()
                    cn.Dispose()
                End Try
            End If
            ' The cancellation is logged even when pm.gB2 skipped the delete.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２（実績報告）（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("B2MENU61.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub
    ''' <summary>
    ''' Registers a startup script that opens pName in a new window named pTitle, 900 by 750 at the
    ''' top left, with scrollbars and resizing. The script key is "Key" plus a random number from 0
    ''' to 99998 padded to five digits, e.g. "Key00042", so two calls in one response normally give
    ''' two scripts. ClientScript ignores a second registration under a key already used, so a
    ''' repeated number drops the second window.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim rnd As New System.Random
        Dim Wname As String = "Key" & rnd.Next(99999).ToString("00000")
        ClientScript.RegisterStartupScript(Me.GetType(), Wname, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub
    ''' <summary>
    ''' Shows an alert of pMsg1, a line break and pMsg2. CR, LF, single and double quotes are
    ''' removed from pMsg2 so the text stays inside the single-quoted JavaScript string, e.g. "can't
    ''' open" becomes "cant open"; pMsg1 is used as given. The key is always "Mess1", so within one
    ''' response only the first registered alert is emitted.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

    Protected Sub J004_TextChanged(sender As Object, e As EventArgs) Handles J004.TextChanged

    End Sub

    Protected Sub J005_TextChanged(sender As Object, e As EventArgs) Handles J005.TextChanged

    End Sub

    Protected Sub J015_TextChanged(sender As Object, e As EventArgs) Handles J015.TextChanged

    End Sub

    Protected Sub J071_TextChanged(sender As Object, e As EventArgs) Handles J071.TextChanged

    End Sub

    Protected Sub J072_TextChanged(sender As Object, e As EventArgs) Handles J072.TextChanged

    End Sub
End Class
