' Shows and saves one JBNB row, chosen by the fiscal-year date, prefecture number and insurer
' number copied from the session's Param structure, as forty numeric input boxes plus ten computed
' total boxes. On the first request Page_Load sets up the controls and calls Data_Set, which runs
' the query from Sql_Select_Set and passes the row to Gamen_Set for display. On the register
' postback, Gamen_Check cleans and validates the inputs and recomputes the totals. Data_Update
' then writes them in a transaction, using the statement from Sql_Update_Set_01. The UPDCHK stamp
' read by Gamen_Set is kept in Session("UpdChk") until the update's WHERE clause, so a row changed
' by another save in between is not overwritten. The return button logs the visit and redirects;
' whether its client-side confirm text is empty tells it whether a save happened.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports ClassLibrary1.DBIF.Odbc

Partial Public Class JBB0画
    Inherits System.Web.UI.Page

    Dim guserid As String   'ﾕｰｻﾞｰID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer      ' 処理対象県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer        '処理対象(現在処理中の)保険者番号
    Dim gﾈﾝｹﾞﾂ As Date        '処理対象年月
    Dim gﾈﾝﾄﾞ As Date        '処理対象年度
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String   'チェックキー
    ''' <summary>
    ''' Index 0 holds the stamp about to be written and index 1 the stamp last read from or written
    ''' to the row. The array is kept in Session("UpdChk") because page fields are rebuilt on every
    ''' request, and indexes 0 and 1 are the ones this page reads and writes.
    ''' </summary>
    Dim gupdchk(8) As String   '更新チェック用

    ''' <summary>
    ''' Helper used for the heading year text, the prefecture-name lookup, the year label and the
    ''' operation log.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the structure stored under Session("Param"). The New instance only
    ''' stands in until that copy is taken.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs on every request. It reloads the context from the session first, so postback handlers
    ''' see the same year, prefecture and insurer as the first display. Only on the first request
    ''' does it configure the controls, load the row and set the focus.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A missing Param entry means the session expired or was never set up. Response.Redirect
        ' with one argument ends the response, so the copying below only runs when the structure
        ' is present.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' The fields are copied on every request because page instance fields do not survive
        ' between requests; the handlers below read these copies, not pm.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '都道府県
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
            gdiv.ToString("d2")

        ' Restores the stamps saved by Gamen_Set or Data_Update, so an update on this postback
        ' compares against the UPDCHK value loaded earlier. On a first request Gamen_Set
        ' overwrites the array once the row is read.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Control setup and loading run only once. On postbacks, view state and the posted form
        ' carry the typed values, the read-only flags, the hidden boxes and the confirm text set
        ' here.
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' A locked period hides the register button and drops the leave-without-saving
            ' confirm, making the page view-only. The return handler also checks gLock and
            ' redirects before any logging.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO and DIV are kept as hidden fields. NENDO's text is the value Sql_Update_Set_01
            ' writes back to the NENDO column.
            NENDO.ReadOnly = True
            NENDO.Visible = False

            DIV.ReadOnly = True
            DIV.Visible = False

            ' Box 5 of each row is a total that Gamen_Check recomputes from boxes 1 to 4, so it is
            ' not typed into. Its value always comes from that calculation or from the loaded row.
            JB0015.ReadOnly = True
            JB0025.ReadOnly = True
            JB0035.ReadOnly = True
            JB0095.ReadOnly = True
            JB0045.ReadOnly = True
            JB0055.ReadOnly = True
            JB0065.ReadOnly = True
            JB0075.ReadOnly = True
            JB0105.ReadOnly = True
            JB0085.ReadOnly = True

            ' Selecting all the text on focus lets a typed value replace the formatted number,
            ' such as "1,234", instead of being inserted into it.
            DIV.Attributes.Add("onfocus", "this.select();")
            JB0011.Attributes.Add("onfocus", "this.select();")
            JB0012.Attributes.Add("onfocus", "this.select();")
            JB0013.Attributes.Add("onfocus", "this.select();")
            JB0014.Attributes.Add("onfocus", "this.select();")
            JB0015.Attributes.Add("onfocus", "this.select();")
            JB0021.Attributes.Add("onfocus", "this.select();")
            JB0022.Attributes.Add("onfocus", "this.select();")
            JB0023.Attributes.Add("onfocus", "this.select();")
            JB0024.Attributes.Add("onfocus", "this.select();")
            JB0025.Attributes.Add("onfocus", "this.select();")
            JB0031.Attributes.Add("onfocus", "this.select();")
            JB0032.Attributes.Add("onfocus", "this.select();")
            JB0033.Attributes.Add("onfocus", "this.select();")
            JB0034.Attributes.Add("onfocus", "this.select();")
            JB0035.Attributes.Add("onfocus", "this.select();")
            JB0091.Attributes.Add("onfocus", "this.select();")
            JB0092.Attributes.Add("onfocus", "this.select();")
            JB0093.Attributes.Add("onfocus", "this.select();")
            JB0094.Attributes.Add("onfocus", "this.select();")
            JB0095.Attributes.Add("onfocus", "this.select();")
            JB0041.Attributes.Add("onfocus", "this.select();")
            JB0042.Attributes.Add("onfocus", "this.select();")
            JB0043.Attributes.Add("onfocus", "this.select();")
            JB0044.Attributes.Add("onfocus", "this.select();")
            JB0045.Attributes.Add("onfocus", "this.select();")
            JB0051.Attributes.Add("onfocus", "this.select();")
            JB0052.Attributes.Add("onfocus", "this.select();")
            JB0053.Attributes.Add("onfocus", "this.select();")
            JB0054.Attributes.Add("onfocus", "this.select();")
            JB0055.Attributes.Add("onfocus", "this.select();")
            JB0061.Attributes.Add("onfocus", "this.select();")
            JB0062.Attributes.Add("onfocus", "this.select();")
            JB0063.Attributes.Add("onfocus", "this.select();")
            JB0064.Attributes.Add("onfocus", "this.select();")
            JB0065.Attributes.Add("onfocus", "this.select();")
            JB0071.Attributes.Add("onfocus", "this.select();")
            JB0072.Attributes.Add("onfocus", "this.select();")
            JB0073.Attributes.Add("onfocus", "this.select();")
            JB0074.Attributes.Add("onfocus", "this.select();")
            JB0075.Attributes.Add("onfocus", "this.select();")
            JB0101.Attributes.Add("onfocus", "this.select();")
            JB0102.Attributes.Add("onfocus", "this.select();")
            JB0103.Attributes.Add("onfocus", "this.select();")
            JB0104.Attributes.Add("onfocus", "this.select();")
            JB0105.Attributes.Add("onfocus", "this.select();")
            JB0081.Attributes.Add("onfocus", "this.select();")
            JB0082.Attributes.Add("onfocus", "this.select();")
            JB0083.Attributes.Add("onfocus", "this.select();")
            JB0084.Attributes.Add("onfocus", "this.select();")
            JB0085.Attributes.Add("onfocus", "this.select();")

            ' Default for the hidden NENDO box. Gamen_Set replaces it with the stored column value
            ' when a row is found.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　国民健康保険事業年報Ｂ表（１）［実績報告用］"
            ' Two-digit prefecture code; for example, 7 becomes "07". The same text is spliced
            ' into the master lookup condition on the next line.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The name from the prefecture master gets a suffix chosen by insurer number: 999 adds
            ' the municipal total, 888 the union total, and any other number, including 0, the
            ' prefecture total. IIf evaluates both branches, which is harmless here because both
            ' are literals.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "") &
                IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, "（市町村計）", IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888, "（組 合 計）", "（県　　計）"))

            県計の再計算.Visible = False

            ' For insurer 999, rows 5, 6, 7, 10 and 8 (twenty-five boxes) are hidden. Hiding does
            ' not exclude them from Gamen_Check or the UPDATE, which still read their Text.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
                JB0051.Visible = False
                JB0052.Visible = False
                JB0053.Visible = False
                JB0054.Visible = False
                JB0055.Visible = False
                JB0061.Visible = False
                JB0062.Visible = False
                JB0063.Visible = False
                JB0064.Visible = False
                JB0065.Visible = False
                JB0071.Visible = False
                JB0072.Visible = False
                JB0073.Visible = False
                JB0074.Visible = False
                JB0075.Visible = False
                JB0101.Visible = False
                JB0102.Visible = False
                JB0103.Visible = False
                JB0104.Visible = False
                JB0105.Visible = False
                JB0081.Visible = False
                JB0082.Visible = False
                JB0083.Visible = False
                JB0084.Visible = False
                JB0085.Visible = False

            End If
            Dim gengou As String = String.Empty
            ' The {0} placeholder is filled by cm.CreateItemStringWithYear from the fiscal-year
            ' date. StrConv with VbStrConv.Wide then turns the result into full-width characters
            ' for the label.
            gengou = "{0}年"
            Label1000.Text = StrConv(cm.CreateItemStringWithYear(gengou, gﾈﾝﾄﾞ.ToString("yyyyMMdd")), VbStrConv.Wide, 0)

            ' The Boolean result is not checked. On a database error Data_Set has already queued
            ' an alert, and the boxes are left as they were.
            Call Data_Set()

            ' Gives focus to the first visible, editable TextBox among the page's top-level
            ' controls and their direct children; deeper nesting is not searched. The members are
            ' late-bound through Object, which Option Strict Off allows. AndAlso ensures Visible
            ' and ReadOnly are read only after the type name confirms a TextBox.
            For Each con1 As Object In Me.Page.Controls
                For Each con As Object In con1.Controls
                    If con.GetType.ToString = "System.Web.UI.WebControls.TextBox" _
                    AndAlso (con.Visible = True And con.ReadOnly = False) Then
                        con.Focus()
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Loads the single JBNB row for the current year, prefecture and insurer into the screen. It
    ''' returns True even when no row matches; then Gamen_Set is not called and the stamps in
    ''' gupdchk stay as restored from the session. False means an exception was caught and shown as
    ''' an alert.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim objReader As OdbcDataReader = Nothing
        Dim strSelect As String = ""

        Dim dbIF As New OdbcDbIf
        Data_Set = False

        strSelect = Sql_Select_Set()

        Try
            dbIF.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

            objReader = dbIF.ExecuteSql2(strSelect, -1)
            ' Only the first row is read, and any further rows from the query are ignored.
            If objReader.HasRows = True Then
                objReader.Read()
                Gamen_Set(objReader)
            End If

            ' Set after the read and the screen fill, so True only means no exception occurred,
            ' with or without a row.
            Data_Set = True
        Catch ex As Exception
            ' Errors become a browser alert instead of an error page, and the function returns its
            ' initial False.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' Runs on success and failure alike, releasing the reader before the connection it was
            ' read from is closed.
            If Not objReader Is Nothing Then objReader.Dispose()
            dbIF.Disconnect()
        End Try

    End Function


    ''' <summary>
    ''' Writes the screen values to the row in one transaction, using UPDCHK as an optimistic lock.
    ''' The UPDATE matches only if the row still carries the stamp this page last saw, and it
    ''' replaces that stamp with a fresh one. Returns True only after a commit; a failure rolls
    ''' back, shows an alert and returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim strUpdate As String = ""
        Dim dbIF As New OdbcDbIf
        Dim blnTran As Boolean = False

        Dim dtNow As DateTime = DateTime.Now
        ' Builds the new UPDCHK stamp. The date-time part is 19 characters, and the millisecond
        ' count is padded to 3 digits.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        ' Only the first 20 characters are kept, which is the 19-character time plus the first
        ' millisecond digit, the tenths. A millisecond of 457 adds "4" and a millisecond of 7 adds "0".
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'DB接続
            dbIF.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

            'トランザクション開始
            blnTran = True
            ' blnTran tells the Catch block that a transaction may be open and needs rolling back
            ' before the error is shown.
            dbIF.BeginTransaction()

            ' Sql_Update_Set_01 reads the box texts as cleaned by Gamen_Check. Its Decimal.Parse
            ' calls would throw on text that was not cleaned, and the Catch would then roll back.
            strUpdate = Sql_Update_Set_01()
            ' A zero result from ExecuteSql5 is treated as the WHERE clause finding no row with
            ' the old stamp, that is, another save changed it after this page loaded. Throwing
            ' sends control to the rollback and shows this message to the user.
            If dbIF.ExecuteSql5(strUpdate, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新完了->コミット
            dbIF.CommitTransaction()

            'DB切断
            dbIF.Disconnect()
            ' Makes the stamp just written the expected one, so pressing register again on the
            ' same page still matches the row. Example: the first save writes stamp S1 and sets
            ' index 1 to S1, so the second save's WHERE looks for S1.
            gupdchk(1) = gupdchk(0)
            ' Stored in the session because the next postback creates a new page instance, which
            ' restores the array in Page_Load.
            Session("UpdChk") = gupdchk

            ' Reached only after the commit and the session update, so True means the row and the
            ' stored stamp agree.
            Data_Update = True

        Catch ex As Exception
            'エラー->ロールバック
            If blnTran = True Then
                ' Rollback and disconnect happen here only on failure; on success the Disconnect
                ' above has already run.
                dbIF.RollbackTransaction()
                dbIF.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Builds the SELECT for the current row. Each column gets a tb1_ alias, and Gamen_Set reads
    ''' the reader by exactly those names, so a column added here needs the same alias there.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSelect As String = ""

        strSelect = "select "
        strSelect &= " tb1.NENDO as tb1_NENDO"
        strSelect &= ",tb1.DIV as tb1_DIV"
        strSelect &= ",tb1.TCD as tb1_TCD"
        strSelect &= ",tb1.HCD as tb1_HCD"
        strSelect &= ",tb1.JB0011 as tb1_JB0011"
        strSelect &= ",tb1.JB0012 as tb1_JB0012"
        strSelect &= ",tb1.JB0013 as tb1_JB0013"
        strSelect &= ",tb1.JB0014 as tb1_JB0014"
        strSelect &= ",tb1.JB0021 as tb1_JB0021"
        strSelect &= ",tb1.JB0022 as tb1_JB0022"
        strSelect &= ",tb1.JB0023 as tb1_JB0023"
        strSelect &= ",tb1.JB0024 as tb1_JB0024"
        strSelect &= ",tb1.JB0031 as tb1_JB0031"
        strSelect &= ",tb1.JB0032 as tb1_JB0032"
        strSelect &= ",tb1.JB0033 as tb1_JB0033"
        strSelect &= ",tb1.JB0034 as tb1_JB0034"
        strSelect &= ",tb1.JB0041 as tb1_JB0041"
        strSelect &= ",tb1.JB0042 as tb1_JB0042"
        strSelect &= ",tb1.JB0043 as tb1_JB0043"
        strSelect &= ",tb1.JB0044 as tb1_JB0044"
        strSelect &= ",tb1.JB0051 as tb1_JB0051"
        strSelect &= ",tb1.JB0052 as tb1_JB0052"
        strSelect &= ",tb1.JB0053 as tb1_JB0053"
        strSelect &= ",tb1.JB0054 as tb1_JB0054"
        strSelect &= ",tb1.JB0061 as tb1_JB0061"
        strSelect &= ",tb1.JB0062 as tb1_JB0062"
        strSelect &= ",tb1.JB0063 as tb1_JB0063"
        strSelect &= ",tb1.JB0064 as tb1_JB0064"
        strSelect &= ",tb1.JB0071 as tb1_JB0071"
        strSelect &= ",tb1.JB0072 as tb1_JB0072"
        strSelect &= ",tb1.JB0073 as tb1_JB0073"
        strSelect &= ",tb1.JB0074 as tb1_JB0074"
        strSelect &= ",tb1.JB0081 as tb1_JB0081"
        strSelect &= ",tb1.JB0082 as tb1_JB0082"
        strSelect &= ",tb1.JB0083 as tb1_JB0083"
        strSelect &= ",tb1.JB0084 as tb1_JB0084"
        strSelect &= ",tb1.JB0094 as tb1_JB0094"
        strSelect &= ",tb1.JB0093 as tb1_JB0093"
        strSelect &= ",tb1.JB0092 as tb1_JB0092"
        strSelect &= ",tb1.JB0091 as tb1_JB0091"
        strSelect &= ",tb1.JB0101 as tb1_JB0101"
        strSelect &= ",tb1.JB0102 as tb1_JB0102"
        strSelect &= ",tb1.JB0103 as tb1_JB0103"
        strSelect &= ",tb1.JB0104 as tb1_JB0104"
        strSelect &= ",tb1.JB0015 as tb1_JB0015"
        strSelect &= ",tb1.JB0025 as tb1_JB0025"
        strSelect &= ",tb1.JB0035 as tb1_JB0035"
        strSelect &= ",tb1.JB0095 as tb1_JB0095"
        strSelect &= ",tb1.JB0045 as tb1_JB0045"
        strSelect &= ",tb1.JB0055 as tb1_JB0055"
        strSelect &= ",tb1.JB0065 as tb1_JB0065"
        strSelect &= ",tb1.JB0075 as tb1_JB0075"
        strSelect &= ",tb1.JB0105 as tb1_JB0105"
        strSelect &= ",tb1.JB0085 as tb1_JB0085"
        ' UPDCHK is read with the values so the row's current stamp reaches Gamen_Set and, through
        ' the session, the later UPDATE.
        strSelect &= ",tb1.UPDCHK as tb1_UPDCHK"
        strSelect &= " from JBNB as tb1"
        ' gﾈﾝﾄﾞ is a Date joined to a string, so VB's implicit Date-to-String conversion decides
        ' the literal's format, not the yyyy/MM/dd text put into NENDO.Text. Sql_Update_Set_01
        ' builds the same condition the same way, so both statements address the same row. TCD and
        ' HCD are compared as unquoted integers.
        strSelect &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                    & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        strSelect &= ";"
        Return strSelect
    End Function

    ''' <summary>
    ''' Copies one reader row into the boxes. A null numeric column shows as "0" and a null NENDO as
    ''' empty text. Numbers get group separators and at least one digit: 1234567 gives "1,234,567"
    ''' and 0 gives "0". The custom format has no decimal places, so a fractional value such as 12.6
    ''' is shown rounded as "13".
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        NENDO.Text = IIf(IsDBNull(Rd("tb1_NENDO")) = False, Rd("tb1_NENDO"), "")
        JB0011.Text = IIf(IsDBNull(Rd("tb1_JB0011")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0011")), "0")
        JB0012.Text = IIf(IsDBNull(Rd("tb1_JB0012")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0012")), "0")
        JB0013.Text = IIf(IsDBNull(Rd("tb1_JB0013")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0013")), "0")
        JB0014.Text = IIf(IsDBNull(Rd("tb1_JB0014")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0014")), "0")
        JB0015.Text = IIf(IsDBNull(Rd("tb1_JB0015")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0015")), "0")
        JB0021.Text = IIf(IsDBNull(Rd("tb1_JB0021")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0021")), "0")
        JB0022.Text = IIf(IsDBNull(Rd("tb1_JB0022")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0022")), "0")
        JB0023.Text = IIf(IsDBNull(Rd("tb1_JB0023")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0023")), "0")
        JB0024.Text = IIf(IsDBNull(Rd("tb1_JB0024")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0024")), "0")
        JB0025.Text = IIf(IsDBNull(Rd("tb1_JB0025")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0025")), "0")
        JB0031.Text = IIf(IsDBNull(Rd("tb1_JB0031")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0031")), "0")
        JB0032.Text = IIf(IsDBNull(Rd("tb1_JB0032")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0032")), "0")
        JB0033.Text = IIf(IsDBNull(Rd("tb1_JB0033")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0033")), "0")
        JB0034.Text = IIf(IsDBNull(Rd("tb1_JB0034")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0034")), "0")
        JB0035.Text = IIf(IsDBNull(Rd("tb1_JB0035")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0035")), "0")
        JB0091.Text = IIf(IsDBNull(Rd("tb1_JB0091")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0091")), "0")
        JB0092.Text = IIf(IsDBNull(Rd("tb1_JB0092")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0092")), "0")
        JB0093.Text = IIf(IsDBNull(Rd("tb1_JB0093")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0093")), "0")
        JB0094.Text = IIf(IsDBNull(Rd("tb1_JB0094")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0094")), "0")
        JB0095.Text = IIf(IsDBNull(Rd("tb1_JB0095")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0095")), "0")
        JB0041.Text = IIf(IsDBNull(Rd("tb1_JB0041")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0041")), "0")
        JB0042.Text = IIf(IsDBNull(Rd("tb1_JB0042")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0042")), "0")
        JB0043.Text = IIf(IsDBNull(Rd("tb1_JB0043")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0043")), "0")
        JB0044.Text = IIf(IsDBNull(Rd("tb1_JB0044")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0044")), "0")
        JB0045.Text = IIf(IsDBNull(Rd("tb1_JB0045")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0045")), "0")
        JB0051.Text = IIf(IsDBNull(Rd("tb1_JB0051")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0051")), "0")
        JB0052.Text = IIf(IsDBNull(Rd("tb1_JB0052")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0052")), "0")
        JB0053.Text = IIf(IsDBNull(Rd("tb1_JB0053")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0053")), "0")
        JB0054.Text = IIf(IsDBNull(Rd("tb1_JB0054")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0054")), "0")
        JB0055.Text = IIf(IsDBNull(Rd("tb1_JB0055")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0055")), "0")
        JB0061.Text = IIf(IsDBNull(Rd("tb1_JB0061")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0061")), "0")
        JB0062.Text = IIf(IsDBNull(Rd("tb1_JB0062")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0062")), "0")
        JB0063.Text = IIf(IsDBNull(Rd("tb1_JB0063")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0063")), "0")
        JB0064.Text = IIf(IsDBNull(Rd("tb1_JB0064")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0064")), "0")
        JB0065.Text = IIf(IsDBNull(Rd("tb1_JB0065")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0065")), "0")
        JB0071.Text = IIf(IsDBNull(Rd("tb1_JB0071")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0071")), "0")
        JB0072.Text = IIf(IsDBNull(Rd("tb1_JB0072")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0072")), "0")
        JB0073.Text = IIf(IsDBNull(Rd("tb1_JB0073")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0073")), "0")
        JB0074.Text = IIf(IsDBNull(Rd("tb1_JB0074")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0074")), "0")
        JB0075.Text = IIf(IsDBNull(Rd("tb1_JB0075")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0075")), "0")
        JB0101.Text = IIf(IsDBNull(Rd("tb1_JB0101")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0101")), "0")
        JB0102.Text = IIf(IsDBNull(Rd("tb1_JB0102")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0102")), "0")
        JB0103.Text = IIf(IsDBNull(Rd("tb1_JB0103")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0103")), "0")
        JB0104.Text = IIf(IsDBNull(Rd("tb1_JB0104")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0104")), "0")
        JB0105.Text = IIf(IsDBNull(Rd("tb1_JB0105")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0105")), "0")
        JB0081.Text = IIf(IsDBNull(Rd("tb1_JB0081")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0081")), "0")
        JB0082.Text = IIf(IsDBNull(Rd("tb1_JB0082")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0082")), "0")
        JB0083.Text = IIf(IsDBNull(Rd("tb1_JB0083")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0083")), "0")
        JB0084.Text = IIf(IsDBNull(Rd("tb1_JB0084")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0084")), "0")
        JB0085.Text = IIf(IsDBNull(Rd("tb1_JB0085")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0085")), "0")
        ' TCD is shown with at least two digits; for example, 7 becomes "07". Sql_Update_Set_01
        ' parses it back to a number before writing.
        TCD.Text = IIf(IsDBNull(Rd("tb1_TCD")) = False, String.Format("{0:00}", Rd("tb1_TCD")), "0")
        ' Clearing index 0 and loading index 1 with the row's UPDCHK sets the stamp that the next
        ' UPDATE will require in its WHERE clause.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Saved to the session so the register postback, handled by a new page instance, still
        ' knows the stamp that was loaded.
        Session("UpdChk") = gupdchk

        ' Always True; the caller relies on exceptions, caught in Data_Set, to signal a failed
        ' read.
        Return True

    End Function

    ''' <summary>
    ''' Cleans and validates the forty input boxes in place, then recomputes the ten total boxes.
    ''' Each invalid box is reset to 0 and checking continues, so every box is cleaned and the
    ''' totals are computed even when validation fails. The Boolean result tells the register
    ''' handler whether to save.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        Dim blnERR As Boolean = False
        Dim txtERR As TextBox = Nothing

        'チェック
        JB0011.Text = StrConv(JB0011.Text, VbStrConv.Narrow, 0)
        ' Full-width input is narrowed first, so full-width digits pass Decimal.TryParse. An invalid
        ' entry is replaced with 0, and only the first invalid box is remembered for focus.
        If Decimal.TryParse(JB0011.Text, Nothing) = False Then
            ' The Integer 0 becomes "0" by implicit conversion. Decimal.TryParse uses the number
            ' style, so group separators left by earlier formatting, a leading sign and a decimal
            ' point are accepted. An empty box fails and is flagged.
            JB0011.Text = 0
            ' Only the first failing box is remembered. Focus goes to the earliest error in
            ' checking order, which is rows 1, 2, 3, 9, 4, 5, 6, 7, 10, 8.
            If blnERR = False Then
                blnERR = True
                txtERR = JB0011
            End If
        Else
            ' Reformatting drops decimals with rounding. Example: "1234.5" parses and is shown as
            ' "1,235", and Sql_Update_Set_01 parses that displayed text, so 1235 is what gets
            ' saved.
            JB0011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0011.Text))
        End If
        JB0012.Text = StrConv(JB0012.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0012.Text, Nothing) = False Then
            JB0012.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0012
            End If
        Else
            JB0012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0012.Text))
        End If
        JB0013.Text = StrConv(JB0013.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0013.Text, Nothing) = False Then
            JB0013.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0013
            End If
        Else
            JB0013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0013.Text))
        End If
        JB0014.Text = StrConv(JB0014.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0014.Text, Nothing) = False Then
            JB0014.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0014
            End If
        Else
            JB0014.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0014.Text))
        End If

        JB0021.Text = StrConv(JB0021.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0021.Text, Nothing) = False Then
            JB0021.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0021
            End If
        Else
            JB0021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0021.Text))
        End If
        JB0022.Text = StrConv(JB0022.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0022.Text, Nothing) = False Then
            JB0022.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0022
            End If
        Else
            JB0022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0022.Text))
        End If
        JB0023.Text = StrConv(JB0023.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0023.Text, Nothing) = False Then
            JB0023.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0023
            End If
        Else
            JB0023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0023.Text))
        End If
        JB0024.Text = StrConv(JB0024.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0024.Text, Nothing) = False Then
            JB0024.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0024
            End If
        Else
            JB0024.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0024.Text))
        End If

        JB0031.Text = StrConv(JB0031.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0031.Text, Nothing) = False Then
            JB0031.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0031
            End If
        Else
            JB0031.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0031.Text))
        End If
        JB0032.Text = StrConv(JB0032.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0032.Text, Nothing) = False Then
            JB0032.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0032
            End If
        Else
            JB0032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0032.Text))
        End If
        JB0033.Text = StrConv(JB0033.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0033.Text, Nothing) = False Then
            JB0033.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0033
            End If
        Else
            JB0033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0033.Text))
        End If
        JB0034.Text = StrConv(JB0034.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0034.Text, Nothing) = False Then
            JB0034.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0034
            End If
        Else
            JB0034.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0034.Text))
        End If

        ' Row 9 is checked between rows 3 and 4, the same order used for its total below and in
        ' Page_Load's setup.
        JB0091.Text = StrConv(JB0091.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0091.Text, Nothing) = False Then
            JB0091.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0091
            End If
        Else
            JB0091.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0091.Text))
        End If
        JB0092.Text = StrConv(JB0092.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0092.Text, Nothing) = False Then
            JB0092.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0092
            End If
        Else
            JB0092.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0092.Text))
        End If
        JB0093.Text = StrConv(JB0093.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0093.Text, Nothing) = False Then
            JB0093.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0093
            End If
        Else
            JB0093.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0093.Text))
        End If
        JB0094.Text = StrConv(JB0094.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0094.Text, Nothing) = False Then
            JB0094.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0094
            End If
        Else
            JB0094.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0094.Text))
        End If

        JB0041.Text = StrConv(JB0041.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0041.Text, Nothing) = False Then
            JB0041.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0041
            End If
        Else
            JB0041.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0041.Text))
        End If
        JB0042.Text = StrConv(JB0042.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0042.Text, Nothing) = False Then
            JB0042.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0042
            End If
        Else
            JB0042.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0042.Text))
        End If
        JB0043.Text = StrConv(JB0043.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0043.Text, Nothing) = False Then
            JB0043.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0043
            End If
        Else
            JB0043.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0043.Text))
        End If
        JB0044.Text = StrConv(JB0044.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0044.Text, Nothing) = False Then
            JB0044.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0044
            End If
        Else
            JB0044.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0044.Text))
        End If

        ' Rows 5, 6, 7, 10 and 8 are checked even when insurer 999 hides them, using the text they
        ' hold from loading.
        JB0051.Text = StrConv(JB0051.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0051.Text, Nothing) = False Then
            JB0051.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0051
            End If
        Else
            JB0051.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0051.Text))
        End If
        JB0052.Text = StrConv(JB0052.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0052.Text, Nothing) = False Then
            JB0052.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0052
            End If
        Else
            JB0052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0052.Text))
        End If
        JB0053.Text = StrConv(JB0053.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0053.Text, Nothing) = False Then
            JB0053.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0053
            End If
        Else
            JB0053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0053.Text))
        End If
        JB0054.Text = StrConv(JB0054.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0054.Text, Nothing) = False Then
            JB0054.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0054
            End If
        Else
            JB0054.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0054.Text))
        End If

        JB0061.Text = StrConv(JB0061.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0061.Text, Nothing) = False Then
            JB0061.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0061
            End If
        Else
            JB0061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0061.Text))
        End If
        JB0062.Text = StrConv(JB0062.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0062.Text, Nothing) = False Then
            JB0062.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0062
            End If
        Else
            JB0062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0062.Text))
        End If
        JB0063.Text = StrConv(JB0063.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0063.Text, Nothing) = False Then
            JB0063.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0063
            End If
        Else
            JB0063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0063.Text))
        End If
        JB0064.Text = StrConv(JB0064.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0064.Text, Nothing) = False Then
            JB0064.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0064
            End If
        Else
            JB0064.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0064.Text))
        End If

        JB0071.Text = StrConv(JB0071.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0071.Text, Nothing) = False Then
            JB0071.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0071
            End If
        Else
            JB0071.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0071.Text))
        End If
        JB0072.Text = StrConv(JB0072.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0072.Text, Nothing) = False Then
            JB0072.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0072
            End If
        Else
            JB0072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0072.Text))
        End If
        JB0073.Text = StrConv(JB0073.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0073.Text, Nothing) = False Then
            JB0073.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0073
            End If
        Else
            JB0073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0073.Text))
        End If
        JB0074.Text = StrConv(JB0074.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0074.Text, Nothing) = False Then
            JB0074.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0074
            End If
        Else
            JB0074.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0074.Text))
        End If

        JB0101.Text = StrConv(JB0101.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0101.Text, Nothing) = False Then
            JB0101.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0101
            End If
        Else
            JB0101.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0101.Text))
        End If
        JB0102.Text = StrConv(JB0102.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0102.Text, Nothing) = False Then
            JB0102.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0102
            End If
        Else
            JB0102.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0102.Text))
        End If
        JB0103.Text = StrConv(JB0103.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0103.Text, Nothing) = False Then
            JB0103.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0103
            End If
        Else
            JB0103.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0103.Text))
        End If
        JB0104.Text = StrConv(JB0104.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0104.Text, Nothing) = False Then
            JB0104.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0104
            End If
        Else
            JB0104.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0104.Text))
        End If

        JB0081.Text = StrConv(JB0081.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0081.Text, Nothing) = False Then
            JB0081.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0081
            End If
        Else
            JB0081.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0081.Text))
        End If
        JB0082.Text = StrConv(JB0082.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0082.Text, Nothing) = False Then
            JB0082.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0082
            End If
        Else
            JB0082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0082.Text))
        End If
        JB0083.Text = StrConv(JB0083.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0083.Text, Nothing) = False Then
            JB0083.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0083
            End If
        Else
            JB0083.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0083.Text))
        End If
        JB0084.Text = StrConv(JB0084.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB0084.Text, Nothing) = False Then
            JB0084.Text = 0
            If blnERR = False Then
                blnERR = True
                txtERR = JB0084
            End If
        Else
            JB0084.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0084.Text))
        End If

        ' Each total is box 1 minus box 2 plus boxes 3 and 4. Example: 1,000 - 200 + 50 + 30 gives
        ' "880". The inputs are valid or reset to 0 above, so these Parse calls accept the
        ' formatted text. A negative result keeps its sign, for example "-1,500".
        JB0015.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0011.Text) - Decimal.Parse(JB0012.Text) + Decimal.Parse(JB0013.Text) + Decimal.Parse(JB0014.Text))
        JB0025.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0021.Text) - Decimal.Parse(JB0022.Text) + Decimal.Parse(JB0023.Text) + Decimal.Parse(JB0024.Text))
        JB0035.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0031.Text) - Decimal.Parse(JB0032.Text) + Decimal.Parse(JB0033.Text) + Decimal.Parse(JB0034.Text))
        JB0095.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0091.Text) - Decimal.Parse(JB0092.Text) + Decimal.Parse(JB0093.Text) + Decimal.Parse(JB0094.Text))
        JB0045.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0041.Text) - Decimal.Parse(JB0042.Text) + Decimal.Parse(JB0043.Text) + Decimal.Parse(JB0044.Text))
        JB0055.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0051.Text) - Decimal.Parse(JB0052.Text) + Decimal.Parse(JB0053.Text) + Decimal.Parse(JB0054.Text))
        JB0065.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0061.Text) - Decimal.Parse(JB0062.Text) + Decimal.Parse(JB0063.Text) + Decimal.Parse(JB0064.Text))
        JB0075.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0071.Text) - Decimal.Parse(JB0072.Text) + Decimal.Parse(JB0073.Text) + Decimal.Parse(JB0074.Text))
        JB0105.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0101.Text) - Decimal.Parse(JB0102.Text) + Decimal.Parse(JB0103.Text) + Decimal.Parse(JB0104.Text))
        JB0085.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0081.Text) - Decimal.Parse(JB0082.Text) + Decimal.Parse(JB0083.Text) + Decimal.Parse(JB0084.Text))

        ' The alert and focus go to the first invalid box, while the replacement zeros and
        ' recomputed totals stay on screen for the user to review.
        If blnERR = True Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            txtERR.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If


    End Function


    ''' <summary>
    ''' Builds the UPDATE from the current box texts. Decimal.Parse removes the group separators, so
    ''' "1,234,567" is written as 1234567. UPDCHK is set to the new stamp in index 0, while the
    ''' WHERE clause requires the old stamp in index 1; Data_Update and Gamen_Set fill both before
    ''' this is called.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim strUpdate As String = ""

        strUpdate = "UPDATE JBNB SET "
        ' An empty NENDO box writes SQL null. Otherwise the hidden box's text is quoted, and that
        ' text is the value loaded from the row or the yyyy/MM/dd default, not gﾈﾝﾄﾞ itself.
        strUpdate += " NENDO = " & IIf(NENDO.Text = "", "null", "'" & NENDO.Text & "'")
        strUpdate &= ",JB0011 =  " + Decimal.Parse(JB0011.Text).ToString()
        strUpdate &= ",JB0012 =  " + Decimal.Parse(JB0012.Text).ToString()
        strUpdate &= ",JB0013 =  " + Decimal.Parse(JB0013.Text).ToString()
        strUpdate &= ",JB0014 =  " + Decimal.Parse(JB0014.Text).ToString()
        strUpdate &= ",JB0015 =  " + Decimal.Parse(JB0015.Text).ToString()
        strUpdate &= ",JB0021 =  " + Decimal.Parse(JB0021.Text).ToString()
        strUpdate &= ",JB0022 =  " + Decimal.Parse(JB0022.Text).ToString()
        strUpdate &= ",JB0023 =  " + Decimal.Parse(JB0023.Text).ToString()
        strUpdate &= ",JB0024 =  " + Decimal.Parse(JB0024.Text).ToString()
        strUpdate &= ",JB0025 =  " + Decimal.Parse(JB0025.Text).ToString()
        strUpdate &= ",JB0031 =  " + Decimal.Parse(JB0031.Text).ToString()
        strUpdate &= ",JB0032 =  " + Decimal.Parse(JB0032.Text).ToString()
        strUpdate &= ",JB0033 =  " + Decimal.Parse(JB0033.Text).ToString()
        strUpdate &= ",JB0034 =  " + Decimal.Parse(JB0034.Text).ToString()
        strUpdate &= ",JB0035 =  " + Decimal.Parse(JB0035.Text).ToString()
        strUpdate &= ",JB0091 =  " + Decimal.Parse(JB0091.Text).ToString()
        strUpdate &= ",JB0092 =  " + Decimal.Parse(JB0092.Text).ToString()
        strUpdate &= ",JB0093 =  " + Decimal.Parse(JB0093.Text).ToString()
        strUpdate &= ",JB0094 =  " + Decimal.Parse(JB0094.Text).ToString()
        strUpdate &= ",JB0095 =  " + Decimal.Parse(JB0095.Text).ToString()
        strUpdate &= ",JB0041 =  " + Decimal.Parse(JB0041.Text).ToString()
        strUpdate &= ",JB0042 =  " + Decimal.Parse(JB0042.Text).ToString()
        strUpdate &= ",JB0043 =  " + Decimal.Parse(JB0043.Text).ToString()
        strUpdate &= ",JB0044 =  " + Decimal.Parse(JB0044.Text).ToString()
        strUpdate &= ",JB0045 =  " + Decimal.Parse(JB0045.Text).ToString()
        strUpdate &= ",JB0051 =  " + Decimal.Parse(JB0051.Text).ToString()
        strUpdate &= ",JB0052 =  " + Decimal.Parse(JB0052.Text).ToString()
        strUpdate &= ",JB0053 =  " + Decimal.Parse(JB0053.Text).ToString()
        strUpdate &= ",JB0054 =  " + Decimal.Parse(JB0054.Text).ToString()
        strUpdate &= ",JB0055 =  " + Decimal.Parse(JB0055.Text).ToString()
        strUpdate &= ",JB0061 =  " + Decimal.Parse(JB0061.Text).ToString()
        strUpdate &= ",JB0062 =  " + Decimal.Parse(JB0062.Text).ToString()
        strUpdate &= ",JB0063 =  " + Decimal.Parse(JB0063.Text).ToString()
        strUpdate &= ",JB0064 =  " + Decimal.Parse(JB0064.Text).ToString()
        strUpdate &= ",JB0065 =  " + Decimal.Parse(JB0065.Text).ToString()
        strUpdate &= ",JB0071 =  " + Decimal.Parse(JB0071.Text).ToString()
        strUpdate &= ",JB0072 =  " + Decimal.Parse(JB0072.Text).ToString()
        strUpdate &= ",JB0073 =  " + Decimal.Parse(JB0073.Text).ToString()
        strUpdate &= ",JB0074 =  " + Decimal.Parse(JB0074.Text).ToString()
        strUpdate &= ",JB0075 =  " + Decimal.Parse(JB0075.Text).ToString()
        strUpdate &= ",JB0101 =  " + Decimal.Parse(JB0101.Text).ToString()
        strUpdate &= ",JB0102 =  " + Decimal.Parse(JB0102.Text).ToString()
        strUpdate &= ",JB0103 =  " + Decimal.Parse(JB0103.Text).ToString()
        strUpdate &= ",JB0104 =  " + Decimal.Parse(JB0104.Text).ToString()
        strUpdate &= ",JB0105 =  " + Decimal.Parse(JB0105.Text).ToString()
        strUpdate &= ",JB0081 =  " + Decimal.Parse(JB0081.Text).ToString()
        strUpdate &= ",JB0082 =  " + Decimal.Parse(JB0082.Text).ToString()
        strUpdate &= ",JB0083 =  " + Decimal.Parse(JB0083.Text).ToString()
        strUpdate &= ",JB0084 =  " + Decimal.Parse(JB0084.Text).ToString()
        strUpdate &= ",JB0085 =  " + Decimal.Parse(JB0085.Text).ToString()
        ' TCD.Text was formatted as "00" by Gamen_Set or Page_Load, and parsing turns "07" back
        ' into 7.
        strUpdate &= ",TCD =  " + Decimal.Parse(TCD.Text).ToString()
        strUpdate &= ",UPDCHK = '" + gupdchk(0) + "'"
        strUpdate &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                    & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' With the stamp condition, the statement affects no row if another save has changed
        ' UPDCHK, and Data_Update reports that as a conflict.
        strUpdate &= " AND UPDCHK = '" + gupdchk(1) + "';"


        Return strUpdate
    End Function

    ''' <summary>
    ''' Runs validation, then the transactional save. Each step has already queued its own alert on
    ''' failure, so the handler just stops without a second message.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' After a successful save, the return button's confirm is cleared. Leaving then no longer
        ' warns, and the return handler takes the empty text as proof of a save; view state
        ' carries the cleared value to the next postback.
        If Data_Update() = False Then Exit Sub
        戻るボタン.OnClientClick = ""

        ' JMsgBox uses one fixed script key, so this is the only alert emitted in this request
        ' when the save succeeds.
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()

    End Sub

    ''' <summary>
    ''' Opens the calculation-formula PDF for the fiscal year in a new window. The path is relative
    ''' to this page: "PDF/JBB0001_", then the four-digit year of gﾈﾝﾄﾞ, then ".pdf".
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        Call Window_Open("PDF/JBB0001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Logs the visit and returns to the calling menu: gmenu when set, JMENU3.aspx otherwise. The
    ''' postback only arrives if the user accepted the client-side confirm or no confirm was set.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click

        ' In a locked period nothing could be saved, so the page leaves before any logging.
        ' Redirect ends the response, so nothing below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        Dim HCNAME As String = ""

        ' HCNAME names the aggregate for the log: 0 is the prefecture total, 999 the municipal
        ' total and 888 the union total. Any other insurer number leaves it empty.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            HCNAME = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            HCNAME = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            HCNAME = "組合計"
        End If

        ' Empty confirm text means the register button saved during this visit. In that case
        ' ClsJan.JSK画 is called with the year and prefecture before a normal completion is logged;
        ' otherwise the exit is logged as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim clsJkey As New ClsJan
            clsJkey.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

            '操作ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HCNAME, "実績報告", "入力処理　年報Ｂ（１）", "")
        Else

            '操作ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HCNAME, "実績報告", "入力処理　年報Ｂ（１）（キャンセル）", "")

        End If

        ' Same destination rule as the locked branch above, applied after the log entry is
        ' written.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Queues a startup script that opens pName in a new window whose target name is pTitle. The
    ''' key includes a random number from 0 to 99998, formatted to five digits as in "Key00042".
    ''' RegisterStartupScript ignores a second script with the same type and key in one response.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim Rnd As System.Random = New System.Random
        Dim key As Integer
        key = Rnd.Next(99999)
        Me.ClientScript.RegisterStartupScript(Me.GetType(), "Key" + key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub


    ''' <summary>
    ''' Queues a browser alert with pMsg1 as the first line and pMsg2 as the second; the VB text
    ''' "\n" reaches the script as a JavaScript newline escape. The key "Mess1" is fixed, so only
    ''' the first alert registered in a request is emitted.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Carriage returns, line feeds and both quote characters would end or split the JavaScript
        ' string literal. An exception message containing an apostrophe, for example, would stop
        ' the alert from showing, so they are removed first.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        'MSGBOXを表示
        Me.ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
