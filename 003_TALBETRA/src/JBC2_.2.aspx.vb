' Loads one JBNC2 row for the year in gﾈﾝﾄﾞ, the prefecture number and the insurer number, shows
' its figures in text boxes, recomputes the derived totals and writes the row back. Page_Load
' restores the session parameters on every request; on the first request it sets up the controls
' and fills them through Data_Set, Sql_Select_Set and Gamen_Set. The register button runs
' Gamen_Check, then Data_Update with Sql_Update_Set_01. gupdchk is kept in Session("UpdChk")
' between postbacks: index 1 holds the UPDCHK stamp last read or written, and index 0 holds the
' new stamp. An empty back-button OnClientClick marks that a save succeeded.
Option Explicit On
Imports Microsoft.AspNet.Identity.Owin
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Web.UI
Imports Microsoft.Owin.Security

Public Class JBC2画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page fields do not survive between requests, so Page_Load refills these from pm on every
    ''' request, postbacks included.
    ''' </summary>
    Dim guserid As String       'ユーザＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer      '//都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer      '//保健者番号
    Dim gﾈﾝｹﾞﾂ As Date          '//処理対象年月
    Dim gﾈﾝﾄﾞ As Date          '//処理対象年度
    Dim gdiv As Integer         ' //グリッドの[DIV]列
    Dim gmenu As String         ' //呼出元メニュー
    Dim gikbn1 As Integer       ' //都道府県単独・広域連合･一部事務組合
    Dim gikbn2 As Integer       ' //A=国保, B=後期高齢, AB=両方
    Dim gikbn3 As Integer       ' //(1)=月報作成しない場合
    Dim gskbn1 As String        ' //Dbkリンク
    Dim gskbn2 As String        ' //自動入力
    Dim gskbn3 As String        ' //未使用
    Dim gchkkey As String       ' //更新キー
    ''' <summary>
    ''' Nine elements, of which only indices 0 and 1 are used here. The array is replaced by the one
    ''' in Session("UpdChk") when that exists.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the structure stored in Session("Param"), so the New value here is
    ''' only a placeholder until then.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' With no Param in the session, Response.Redirect ends the request, so nothing below runs
        ' without pm.
        If Session("Param") Is Nothing Then
            'タイムアウト
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' DirectCast needs the session value to be a ClsCommon.Param_Struct; any other type
            ' throws InvalidCastException.
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1          '// 単県･広域･一部
        gikbn2 = pm.gikbn2          '// 国保後期別
        gikbn3 = pm.gikbn3          '//  (1)参照
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Example: year 2023, month 2024/03, prefecture 13, insurer 999 and gdiv 5 give "2023" &
        ' "202403" & "13" & "999" & "05" = "20232024031399905". The widths are minimums only, so
        ' insurer 1234 still shows all four digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Restoring the array lets a postback save compare against the stamp captured when the row
        ' was read or last saved. Without a session entry the array keeps empty elements.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' Setup and loading run only on the first request. On postbacks the boxes keep the values
        ' the user posted, and OnClientClick keeps whatever was last set.
        If Not IsPostBack Then

            '戻るボタンの警告出力判定のための初期設定
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' In read-only mode saving is impossible and leaving needs no confirmation.
            ' 戻るボタン_Click also checks gLock and redirects before any logging.
            If pm.gLock = 1 Then
                '//更新不可（参照画面）
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""

            End If

            ' NENDO stays hidden but still supplies the year that Sql_Update_Set_01 writes into
            ' the SET clause.
            NENDO.ReadOnly = True
            NENDO.Visible = False
            DIV.ReadOnly = True
            DIV.Visible = False

            ' These nine boxes are filled only by the formulas in Gamen_Check, so the user cannot
            ' type into them.
            JB0015.ReadOnly = True
            JB0025.ReadOnly = True
            JB0033.ReadOnly = True
            JB0043.ReadOnly = True
            JB0051.ReadOnly = True
            JB0052.ReadOnly = True
            JB0053.ReadOnly = True
            JB0054.ReadOnly = True
            JB0055.ReadOnly = True

            ' Selecting the whole value on focus means typed digits replace the old figure instead
            ' of being appended to it.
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

            ' This is a default only; Gamen_Set overwrites NENDO when a row is found.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　国民健康保険事業年報Ｃ表別表［実績報告用］"
            ' Two-digit form, so prefecture 7 shows as "07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The suffix depends on the insurer number: 999 gives the municipal total, 888 gives
            ' the association total, and any other value gives the prefecture total.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "") & IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, "（市町村計）", IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888, "（組 合 計）", "（県　　計）"))

            県計の再計算.Visible = False

            'focus制御 
            Data_Set()

            ' Searches only the page's top-level controls and their direct children, and focuses
            ' the first visible, editable TextBox found. Boxes nested deeper are not reached.
            Dim ctlP
            Dim ctlC
            For Each ctlP In Page.Controls
                For Each ctlC In CType(ctlP, Object).Controls
                    ' Late binding on Object is used because the controls are untyped variables,
                    ' so ReadOnly is read at run time.
                    If ctlC.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctlC.Visible = True And ctlC.ReadOnly = False Then
                            ctlC.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next


        End If

    End Sub


    '/////////////////////////////////////////////////////////////////////
    '//データセット
    '/////////////////////////////////////////////////////////////////////
    Private Function Data_Set() As Boolean
        ' Returns True whenever the query ran, even when no row matched; in that case the boxes
        ' keep their defaults. Any exception is shown as an alert and gives False. The Finally
        ' block releases the reader and the connection on both paths.
        Dim lcRd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim con As New OdbcDbIf

        Dim ret As Boolean = False

        strSQL = Sql_Select_Set()

        Try
            con.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            lcRd = con.ExecuteSql2(strSQL, -1)
            ' Only the first matching row is used. With no row, Gamen_Set does not run, so
            ' gupdchk(1) keeps whatever the session already held.
            If lcRd.HasRows() Then
                lcRd.Read()
                Call Gamen_Set(lcRd)
            End If

            ret = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not lcRd Is Nothing Then lcRd.Dispose()
            '切断処理
            con.Disconnect()
        End Try

        Return ret
    End Function

    '/////////////////////////////////////////////////////////////////////
    '//データ更新
    '/////////////////////////////////////////////////////////////////////
    Private Function Data_Update() As Boolean
        ' Stamps gupdchk(0) with the current time, then runs one guarded UPDATE inside a
        ' transaction. The session copy of the stamps is updated only after the commit.
        Dim strSQL As String = ""
        Dim con As New OdbcDbIf

        ' Rollback and disconnect are attempted only when Connect succeeded; a failed Connect
        ' leaves nothing open to undo.
        Dim conFlg As Boolean = False

        Dim ret As Boolean = False

        Dim lckey As Date = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond count,
        ' which is padded to 3 digits. Cutting it to 20 characters keeps only the first millisecond
        ' digit. For example, 10:20:30 with 7 ms gives "2024/03/05 10:20:300", and 123 ms gives
        ' "...10:20:301". The millisecond count always adds at least one digit, so Substring(0,
        ' 20) cannot run short.
        gupdchk(0) = lckey.ToString("yyyy/MM/dd HH:mm:ss") & lckey.Millisecond.ToString("000")

        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            con.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            conFlg = True

            'トランザクション開始
            con.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            ' A zero return is treated as "no row matched UPDCHK = gupdchk(1)", meaning another
            ' save changed the stamp since this page read it. The exception sends control to the
            ' rollback path.
            If con.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If


            con.CommitTransaction()               '//コミット
            con.Disconnect()

            ' The just-written stamp becomes the expected one, so a second save from the same page
            ' in the same session matches the row it just wrote.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            ret = True
        Catch ex As Exception
            If conFlg = True Then
                con.RollbackTransaction()           '// ロールバック
                con.Disconnect()
            End If
            ' Every failure, including the concurrency conflict above, reaches the user only as
            ' this alert, and the method returns False.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return ret
    End Function

    '/////////////////////////////////////////////////////////////////////
    '//データセットSQL(Select)
    '/////////////////////////////////////////////////////////////////////
    Private Function Sql_Select_Set() As String
        ' Each column is aliased with a tb1_ prefix, and Gamen_Set reads the values by those
        ' aliases. A new column therefore needs an entry in both methods; the order of the list
        ' does not matter.
        Dim stSql As String = ""

        stSql = "select "

        stSql += " tb1.NENDO as tb1_NENDO"
        stSql += ",tb1.DIV as tb1_DIV"
        stSql += ",tb1.TCD as tb1_TCD"
        stSql += ",tb1.HCD as tb1_HCD"
        stSql += ",tb1.JB0011 as tb1_JB0011"
        stSql += ",tb1.JB0012 as tb1_JB0012"
        stSql += ",tb1.JB0013 as tb1_JB0013"
        stSql += ",tb1.JB0014 as tb1_JB0014"
        stSql += ",tb1.JB0021 as tb1_JB0021"
        stSql += ",tb1.JB0022 as tb1_JB0022"
        stSql += ",tb1.JB0023 as tb1_JB0023"
        stSql += ",tb1.JB0024 as tb1_JB0024"
        stSql += ",tb1.JB0031 as tb1_JB0031"
        stSql += ",tb1.JB0032 as tb1_JB0032"
        stSql += ",tb1.JB0034 as tb1_JB0034"
        stSql += ",tb1.JB0035 as tb1_JB0035"
        stSql += ",tb1.JB0041 as tb1_JB0041"
        stSql += ",tb1.JB0042 as tb1_JB0042"
        stSql += ",tb1.JB0044 as tb1_JB0044"
        stSql += ",tb1.JB0045 as tb1_JB0045"
        stSql += ",tb1.JB0015 as tb1_JB0015"
        stSql += ",tb1.JB0025 as tb1_JB0025"
        stSql += ",tb1.JB0033 as tb1_JB0033"
        stSql += ",tb1.JB0043 as tb1_JB0043"
        stSql += ",tb1.JB0051 as tb1_JB0051"
        stSql += ",tb1.JB0052 as tb1_JB0052"
        stSql += ",tb1.JB0053 as tb1_JB0053"
        stSql += ",tb1.JB0054 as tb1_JB0054"
        stSql += ",tb1.JB0055 as tb1_JB0055"
        stSql += ",tb1.UPDCHK as tb1_UPDCHK"

        stSql += " from JBNC2 as tb1"

        ' The Date gﾈﾝﾄﾞ is turned into text by Visual Basic's default Date-to-String conversion,
        ' so the literal's format follows the current culture. Sql_Update_Set_01 builds its WHERE
        ' clause the same way.
        stSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " &
                        " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " &
                        " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""

        stSql += ";"

        Return stSql
    End Function

    '/////////////////////////////////////////////////////////////////////
    '//データセット( Gamen )
    '/////////////////////////////////////////////////////////////////////
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean

        ' A NULL year becomes an empty string, which Sql_Update_Set_01 writes back as null. A NULL
        ' figure shows as "0".
        NENDO.Text = IIf(Not IsDBNull(Rd("tb1_NENDO")), Rd("tb1_NENDO"), "")
        ' The pattern adds group separators and always keeps at least one digit: 1234567 shows as
        ' "1,234,567" and 0 shows as "0".
        JB0011.Text = IIf(Not IsDBNull(Rd("tb1_JB0011")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0011")), "0")
        JB0012.Text = IIf(Not IsDBNull(Rd("tb1_JB0012")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0012")), "0")
        JB0013.Text = IIf(Not IsDBNull(Rd("tb1_JB0013")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0013")), "0")
        JB0014.Text = IIf(Not IsDBNull(Rd("tb1_JB0014")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0014")), "0")
        JB0015.Text = IIf(Not IsDBNull(Rd("tb1_JB0015")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0015")), "0")
        JB0021.Text = IIf(Not IsDBNull(Rd("tb1_JB0021")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0021")), "0")
        JB0022.Text = IIf(Not IsDBNull(Rd("tb1_JB0022")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0022")), "0")
        JB0023.Text = IIf(Not IsDBNull(Rd("tb1_JB0023")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0023")), "0")
        JB0024.Text = IIf(Not IsDBNull(Rd("tb1_JB0024")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0024")), "0")
        JB0025.Text = IIf(Not IsDBNull(Rd("tb1_JB0025")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0025")), "0")
        JB0031.Text = IIf(Not IsDBNull(Rd("tb1_JB0031")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0031")), "0")
        JB0032.Text = IIf(Not IsDBNull(Rd("tb1_JB0032")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0032")), "0")
        JB0033.Text = IIf(Not IsDBNull(Rd("tb1_JB0033")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0033")), "0")
        JB0034.Text = IIf(Not IsDBNull(Rd("tb1_JB0034")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0034")), "0")
        JB0035.Text = IIf(Not IsDBNull(Rd("tb1_JB0035")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0035")), "0")
        JB0041.Text = IIf(Not IsDBNull(Rd("tb1_JB0041")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0041")), "0")
        JB0042.Text = IIf(Not IsDBNull(Rd("tb1_JB0042")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0042")), "0")
        JB0043.Text = IIf(Not IsDBNull(Rd("tb1_JB0043")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0043")), "0")
        JB0044.Text = IIf(Not IsDBNull(Rd("tb1_JB0044")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0044")), "0")
        JB0045.Text = IIf(Not IsDBNull(Rd("tb1_JB0045")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0045")), "0")
        JB0051.Text = IIf(Not IsDBNull(Rd("tb1_JB0051")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0051")), "0")
        JB0052.Text = IIf(Not IsDBNull(Rd("tb1_JB0052")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0052")), "0")
        JB0053.Text = IIf(Not IsDBNull(Rd("tb1_JB0053")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0053")), "0")
        JB0054.Text = IIf(Not IsDBNull(Rd("tb1_JB0054")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0054")), "0")
        JB0055.Text = IIf(Not IsDBNull(Rd("tb1_JB0055")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_JB0055")), "0")
        ' TCD is padded to two digits, so 7 shows as "07". Sql_Update_Set_01 parses it back to 7.
        TCD.Text = IIf(Not IsDBNull(Rd("tb1_TCD")), String.Format("{0:00}", Rd("tb1_TCD")), "0")

        ' Clearing index 0 and storing the row's UPDCHK in index 1 sets the expected stamp for the
        ' next save's WHERE clause.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Return True
    End Function

    '/////////////////////////////////////////////////////////////////////
    '//入力チェック
    '/////////////////////////////////////////////////////////////////////
    Private Function Gamen_Check() As Boolean
        ' Checks the 16 input boxes in order. Each bad box is reset to 0, so the formulas below
        ' can still parse every box, and only the first bad box is remembered for focus.
        Dim bolError As Boolean = False
        Dim ctlError As TextBox = Nothing

        ' Full-width digits are narrowed first so that Decimal.TryParse accepts them. For example, "１２３"
        ' becomes "123".
        JB0011.Text = StrConv(JB0011.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse accepts group separators and a sign here, so values already formatted
        ' as "1,234" pass. The parsed value itself is discarded, and CDec reparses the text below.
        If Not Decimal.TryParse(JB0011.Text, Nothing) = True Then
            ' Under implicit conversion, the integer 0 becomes the text "0".
            JB0011.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0011
            End If
        Else
            ' The display pattern has no decimal places, so a fractional entry is shown rounded.
            ' That rounded text is what Sql_Update_Set_01 later parses and saves.
            JB0011.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0011.Text))
        End If
        JB0012.Text = StrConv(JB0012.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0012.Text, Nothing) = True Then
            JB0012.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0012
            End If
        Else
            JB0012.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0012.Text))
        End If
        JB0013.Text = StrConv(JB0013.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0013.Text, Nothing) = True Then
            JB0013.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0013
            End If
        Else
            JB0013.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0013.Text))
        End If
        JB0014.Text = StrConv(JB0014.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0014.Text, Nothing) = True Then
            JB0014.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0014
            End If
        Else
            JB0014.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0014.Text))
        End If

        JB0021.Text = StrConv(JB0021.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0021.Text, Nothing) = True Then
            JB0021.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0021
            End If
        Else
            JB0021.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0021.Text))
        End If
        JB0022.Text = StrConv(JB0022.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0022.Text, Nothing) = True Then
            JB0022.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0022
            End If
        Else
            JB0022.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0022.Text))
        End If
        JB0023.Text = StrConv(JB0023.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0023.Text, Nothing) = True Then
            JB0023.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0023
            End If
        Else
            JB0023.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0023.Text))
        End If
        JB0024.Text = StrConv(JB0024.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0024.Text, Nothing) = True Then
            JB0024.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0024
            End If
        Else
            JB0024.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0024.Text))
        End If


        JB0031.Text = StrConv(JB0031.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0031.Text, Nothing) = True Then
            JB0031.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0031
            End If
        Else
            JB0031.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0031.Text))
        End If
        JB0032.Text = StrConv(JB0032.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0032.Text, Nothing) = True Then
            JB0032.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0032
            End If
        Else
            JB0032.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0032.Text))
        End If
        JB0034.Text = StrConv(JB0034.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0034.Text, Nothing) = True Then
            JB0034.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0034
            End If
        Else
            JB0034.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0034.Text))
        End If
        JB0035.Text = StrConv(JB0035.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0035.Text, Nothing) = True Then
            JB0035.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0035
            End If
        Else
            JB0035.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0035.Text))
        End If
        JB0041.Text = StrConv(JB0041.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0041.Text, Nothing) = True Then
            JB0041.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0041
            End If
        Else
            JB0041.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0041.Text))
        End If
        JB0042.Text = StrConv(JB0042.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0042.Text, Nothing) = True Then
            JB0042.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0042
            End If
        Else
            JB0042.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0042.Text))
        End If
        JB0044.Text = StrConv(JB0044.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0044.Text, Nothing) = True Then
            JB0044.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0044
            End If
        Else
            JB0044.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0044.Text))
        End If
        JB0045.Text = StrConv(JB0045.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB0045.Text, Nothing) = True Then
            JB0045.Text = 0
            If bolError = False Then
                bolError = True
                ctlError = JB0045
            End If
        Else
            JB0045.Text = String.Format("{0:#,###,###,###,##0}", CDec(JB0045.Text))
        End If

        ' Example: 1,000 − 200 + 30 + 4 gives JB0015 = "834". The totals are computed even when
        ' some inputs failed, with those inputs counted as 0.
        JB0015.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(JB0011.Text) - Decimal.Parse(JB0012.Text) + Decimal.Parse(JB0013.Text) + Decimal.Parse(JB0014.Text)))
        JB0025.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(JB0021.Text) - Decimal.Parse(JB0022.Text) + Decimal.Parse(JB0023.Text) + Decimal.Parse(JB0024.Text)))
        ' In this row every term after the first is subtracted. Example: 500 − 100 − 50 − 25 gives
        ' JB0033 = "325".
        JB0033.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(JB0031.Text) - Decimal.Parse(JB0032.Text) - Decimal.Parse(JB0034.Text) - Decimal.Parse(JB0035.Text)))
        JB0043.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(JB0041.Text) - Decimal.Parse(JB0042.Text) - Decimal.Parse(JB0044.Text) - Decimal.Parse(JB0045.Text)))
        ' JB0051 to JB0055 add the third and fourth rows column by column, for example JB0051 =
        ' 500 + 300 = 800. JB0053 uses the totals computed just above, so these lines must follow
        ' them.
        JB0051.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(JB0031.Text) + Decimal.Parse(JB0041.Text)))
        JB0052.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(JB0032.Text) + Decimal.Parse(JB0042.Text)))
        JB0053.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(JB0033.Text) + Decimal.Parse(JB0043.Text)))
        JB0054.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(JB0034.Text) + Decimal.Parse(JB0044.Text)))
        JB0055.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(JB0035.Text) + Decimal.Parse(JB0045.Text)))

        ' An error still leaves the recomputed totals on screen. Returning False stops 登録ボタン_Click
        ' before anything is saved.
        If bolError = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ctlError.Focus()
            Return False
        End If

        Return True
    End Function

    '/////////////////////////////////////////////////////////////////////
    '//データ更新SQL
    '/////////////////////////////////////////////////////////////////////
    Private Function Sql_Update_Set_01() As String
        ' Decimal.Parse strips the group separators the boxes carry, so "1,234" is written as
        ' 1234. Every numeric box must already hold parseable text, which Gamen_Check ensures
        ' before this runs.
        Dim stSql As String = "UPDATE JBNC2 SET "

        ' An empty NENDO box writes SQL null instead of an empty string literal.
        stSql += IIf(NENDO.Text = "", " NENDO = null", " NENDO = " & "'" & NENDO.Text & "'")
        stSql += ",JB0011 =  " & Decimal.Parse(JB0011.Text).ToString
        stSql += ",JB0012 =  " & Decimal.Parse(JB0012.Text).ToString
        stSql += ",JB0013 =  " & Decimal.Parse(JB0013.Text).ToString
        stSql += ",JB0014 =  " & Decimal.Parse(JB0014.Text).ToString
        stSql += ",JB0015 =  " & Decimal.Parse(JB0015.Text).ToString
        stSql += ",JB0021 =  " & Decimal.Parse(JB0021.Text).ToString
        stSql += ",JB0022 =  " & Decimal.Parse(JB0022.Text).ToString
        stSql += ",JB0023 =  " & Decimal.Parse(JB0023.Text).ToString
        stSql += ",JB0024 =  " & Decimal.Parse(JB0024.Text).ToString
        stSql += ",JB0025 =  " & Decimal.Parse(JB0025.Text).ToString
        stSql += ",JB0031 =  " & Decimal.Parse(JB0031.Text).ToString
        stSql += ",JB0032 =  " & Decimal.Parse(JB0032.Text).ToString
        stSql += ",JB0033 =  " & Decimal.Parse(JB0033.Text).ToString
        stSql += ",JB0034 =  " & Decimal.Parse(JB0034.Text).ToString
        stSql += ",JB0035 =  " & Decimal.Parse(JB0035.Text).ToString
        stSql += ",JB0041 =  " & Decimal.Parse(JB0041.Text).ToString
        stSql += ",JB0042 =  " & Decimal.Parse(JB0042.Text).ToString
        stSql += ",JB0043 =  " & Decimal.Parse(JB0043.Text).ToString
        stSql += ",JB0044 =  " & Decimal.Parse(JB0044.Text).ToString
        stSql += ",JB0045 =  " & Decimal.Parse(JB0045.Text).ToString
        stSql += ",JB0051 =  " & Decimal.Parse(JB0051.Text).ToString
        stSql += ",JB0052 =  " & Decimal.Parse(JB0052.Text).ToString
        stSql += ",JB0053 =  " & Decimal.Parse(JB0053.Text).ToString
        stSql += ",JB0054 =  " & Decimal.Parse(JB0054.Text).ToString
        stSql += ",JB0055 =  " & Decimal.Parse(JB0055.Text).ToString
        stSql += ",TCD =  " & Decimal.Parse(TCD.Text).ToString
        ' The new stamp goes into the row, while the guard further down compares against the
        ' previous stamp.
        stSql += ",UPDCHK = '" & gupdchk(0) & "'"

        stSql += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " &
                        " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " &
                        " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""

        ' Optimistic check: if another session saved after this page read the row, UPDCHK no
        ' longer equals gupdchk(1) and no row is updated.
        stSql += " AND UPDCHK = '" & gupdchk(1) & "'"

        stSql += ";"

        Return stSql
    End Function

    '登録ボタン処理
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Validation must come first, because the update parses every box and relies on the
        ' recomputed totals.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' On failure, Data_Update has already shown its alert and the back button keeps its
        ' confirmation prompt.
        If Data_Update() = False Then Exit Sub

        '戻るボタンの警告出力を行わないよう設定
        戻るボタン.OnClientClick = ""

        ' The alert is registered before the page renders and appears when the page reloads in the
        ' browser.
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()

    End Sub

    '仕様ボタン処理
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name follows the year, so year 2023 opens "PDF/JBC0000B_2023.pdf".
        Call Window_Open("PDF/JBC0000B_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '戻るボタン処理
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect ends the request, so read-only sessions skip the unlock and logging
        ' below.
        If pm.gLock = 1 Then
            '//更新不可（参照画面）
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If


        ' Stays empty for any insurer number other than 0, 999 or 888, and is passed to Log_Put as
        ' it is.
        Dim lcKey As String = ""

        '都道府県計の場合の判断
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            '県計
            lcKey = "都道府県計"
        End If

        '市町村計の場合の判断
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            '市町村計
            lcKey = "市町村計"
        End If

        '組合計の場合の判断
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            '組合計
            lcKey = "組合計"
        End If

        'OnClientClick が空なら入力有
        If 戻るボタン.OnClientClick = "" Then
            'メニューロック解除
            Dim Jan As New ClsJan
            ' Runs only on the path where a save happened in this page's view state, because
            ' 登録ボタン_Click clears OnClientClick only after a successful update.
            Jan.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, lcKey, "実績報告", "入力処理　年報Ｃ別表", "")
        Else
            ' Leaving without a save is logged with a separate cancel label, and the unlock call
            ' is skipped.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, lcKey, "実績報告", "入力処理　年報Ｃ別表（キャンセル）", "")
        End If

        ' An empty caller menu falls back to JMENU3.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
            Exit Sub
        End If
        Response.Redirect(gmenu)     '//呼出元へ
    End Sub

    ''' <summary>
    ''' pTitle is passed to window.open as the window name, so opening the same name again reuses
    ''' that window.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

        Dim lsKey As Integer

        ' Next(99999) gives 0 to 99998, and padding gives keys such as "Key00042". A repeated key
        ' in the same response would make ASP.NET ignore the second script.
        lsKey = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + lsKey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert that appears when the page loads.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        '文字を置き換える場合はreplaceメソッドを使ってください。
        pMsg2 = pMsg2.Replace(vbCr, "")
        ' CR, LF and both quote characters are removed from pMsg2 so it cannot end the
        ' single-quoted script string early; pMsg1 is inserted unchanged.
        pMsg2 = pMsg2.Replace(vbLf, "")
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace("""", "")

        ' The fixed key "Mess1" means only the first message registered in a response is shown;
        ' later calls in the same request are ignored by ClientScript.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")

    End Sub

End Class
