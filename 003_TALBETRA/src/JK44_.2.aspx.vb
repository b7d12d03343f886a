' Shows one JISK04 record on a form and lets the user save it back, keyed by the session's gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Page_Load restores these keys from Session("Param") and fills
' the form through Data_Set, Sql_Select_Set and Gamen_Set. The register button runs Gamen_Check
' and then, in one transaction, Data_Update, ClsKousin and a re-read. Saves are guarded by a stamp
' in the UPDCHK column: gupdchk(1) holds the stamp last read and gupdchk(0) the new one. The array
' lives in Session("UpdChk") because page fields are rebuilt on every request.
Imports System.Data.Odbc

''' <summary>
''' Code-behind for the entry form; every g-prefixed field is refilled from session state at the
''' start of each request.
''' </summary>
Public Class JK44画
    Inherits System.Web.UI.Page

#Region " 変数宣言 "
    Private guserid As String                               'ユーザーＩＤ
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                               '道府県コード
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                                 '保険者コード
    Private gﾈﾝｹﾞﾂ As Date                                  '年月
    Private gﾈﾝﾄﾞ As Date                               '年度
    Private gdiv As Integer       '健保総括表用内訳番号
    Private gmenu As String                     '遷移元
    Private gikbn1 As Integer                                '医療分担金内訳番号1
    Private gikbn2 As Integer                                '医療分担金内訳番号2
    Private gikbn3 As Integer                                '医療分担金内訳番号3
    Private gskbn1 As String                               '総括表選択区分1
    Private gskbn2 As String                               '総括表選択区分2
    Private gskbn3 As String                               '総括表選択区分3
    ''' <summary>
    ''' Built in Page_Load as 17 characters: four-digit year of gﾈﾝﾄﾞ, yyyyMM of gﾈﾝｹﾞﾂ, then
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv zero-padded to 2, 3 and 2 digits.
    ''' </summary>
    Private gchkkey As String
    ''' <summary>
    ''' Nine-slot stamp array (indexes 0 to 8). Slot 0 holds the stamp this save will write and slot
    ''' 1 the stamp expected in the database. It is copied to and from Session("UpdChk") so the
    ''' values survive between postbacks.
    ''' </summary>
    Private gupdchk(8) As String

    Private cm As New ClsCommon
    ''' <summary>
    ''' Session parameter block; it is replaced by the stored Session("Param") object on each load.
    ''' </summary>
    Private pm As New ClsCommon.Param_Struct

#End Region
#Region "Page_Load"
    ''' <summary>
    ''' ページロードの処理(最初に行う処理)
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Response.Redirect ends the response, so an expired session never reaches the field
        ' copies below.
        If Session("Param") Is Nothing Then
            'Session が終了している場合
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")   'Session情報の復元
        End If
        guserid = pm.guserid                            'ユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                    '道府県コード
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                      '保険者コード
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                            '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1                             '医療分担金内訳番号1
        gikbn2 = pm.gikbn2                             '医療分担金内訳番号2
        gikbn3 = pm.gikbn3                             '医療分担金内訳番号3
        gskbn1 = pm.gskbn1                   '総括表選択区分1
        gskbn2 = pm.gskbn2                   '総括表選択区分2
        gskbn3 = pm.gskbn3                   '総括表選択区分3
        ' Zero-padding keeps the width fixed: code 7 with "d2" gives "07", and 45 with "d3" gives
        ' "045".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
            gdiv.ToString("d2")
        ' Reloads the stamp pair that Gamen_Set or Data_Update saved on an earlier request.
        ' Without it, gupdchk(1) would be empty on postback and the guarded UPDATE would match no
        ' row.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If
        If IsPostBack = False Then
            ' The confirm prompt stays on the back button until a save succeeds. The back handler
            ' later tests for an empty OnClientClick to tell a saved visit from a cancelled one.
            ' OnClientClick is kept in view state, so the value survives postbacks.
            Me.戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When gLock is 1 the form is view-only. Saving is hidden, and clearing the prompt
            ' lets the back button leave without asking.
            If pm.gLock = 1 Then
                Me.登録ボタン.Visible = False
                Me.戻るボタン.OnClientClick = ""
            End If

            'コントロールの制御
            J0011.ReadOnly = True
            ' These fields are shown but not typed into. They are still posted back and re-parsed
            ' by Sql_Update_Set_01, so their text must stay in a number format that Decimal.Parse
            ' accepts.
            J0012.ReadOnly = True
            J0013.ReadOnly = True
            J0014.ReadOnly = True
            J0051.ReadOnly = True
            J0052.ReadOnly = True
            J0053.ReadOnly = True
            J0054.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0063.ReadOnly = True
            J0064.ReadOnly = True
            J0111.ReadOnly = True
            J0112.ReadOnly = True
            J0113.ReadOnly = True
            J0114.ReadOnly = True
            J0131.ReadOnly = True
            J0132.ReadOnly = True
            J0133.ReadOnly = True
            J0134.ReadOnly = True
            J0041.ReadOnly = True
            J0042.ReadOnly = True
            J0043.ReadOnly = True
            J0044.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True

            ' Selecting the whole text on focus lets a typed value replace the old one rather than
            ' append to it.
            J0002.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0003.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0004.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0151.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0152.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0153.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0154.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0011.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0012.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0013.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0014.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0051.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0052.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0053.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0054.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0061.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0062.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0063.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0064.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0111.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0112.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0113.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0114.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0131.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0132.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0133.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0134.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0041.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0042.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0043.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択
            J0044.Attributes.Add("onfocus", "this.select();") 'フォーカス時の選択

            ' NENDO uses GetWarekiR and 年度 uses GetWareki here. Gamen_Set later sets both with
            ' GetWarekiR whenever a row is found.
            NENDO.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            年度.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"

            ' Codes are padded to the widths the master tables are filtered on, e.g. 5 becomes
            ' "05" and 12 becomes "012".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Runs only on the first request. On a postback, the form values come from view state
            ' and the posted text, not the database.
            Call Data_Set()

            ' Looks two levels below the page for a visible, editable TextBox to give focus. Exit
            ' For leaves only the inner loop.
            For Each Obj In Me.Page.Controls

                For Each Obj2 In Obj.Controls

                    If Obj2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If Obj2.Visible = True And Obj2.ReadOnly = False Then
                            Obj2.Focus()
                            Exit For
                        End If
                    End If

                Next

            Next

        End If

    End Sub
#End Region

#Region "データ設定"

    ''' <summary>データの設定</summary>
    Private Function Data_Set() As Boolean
        'OLE/ODBCデータリーダー
        Dim Rd As OdbcDataReader = Nothing
        'SQL文格納域
        Dim strSQLcmd As String = ""

        ' This overload opens and closes its own connection; the overload taking a db argument
        ' reuses the caller's transaction.
        Dim db As New OdbcDbIf

        ' Stays False if the connect or query throws. In that case the error is only shown as an
        ' alert, not rethrown.
        Data_Set = False

        'SQL文の設定
        strSQLcmd = Sql_Select_Set()

        Try
            'データベースへ接続
            db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)

            'レコードセットＯＰＥＮ＆データ取得
            Rd = db.ExecuteSql2(strSQLcmd, -1)

            ' With no matching row (for example an HCD outside 300 to 887), the controls keep
            ' their markup defaults and no stamp is loaded.
            If Rd.HasRows Then

                'カレントレコードへ
                Rd.Read()

                Call Gamen_Set(Rd)
            End If

            ' 戻り値の設定
            Data_Set = True

        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            'オブジェクト廃棄
            If Not Rd Is Nothing Then Rd.Dispose()
            'データベースのクローズ処理
            db.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Used after the save, inside the caller's open transaction, so the form and gupdchk(1) show
    ''' the just-written row and stamp before commit. Unlike the other overload, it logs and
    ''' rethrows, which makes the caller roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        '----------------------------------------------------------------------------
        '　機能：データの取得
        '　引数：db
        '　戻値：True  = 正常
        '　　　：False = 取得失敗
        '----------------------------------------------------------------------------    
        'OLE/ODBCデータリーダー
        Dim Rd As OdbcDataReader = Nothing
        'SQL文格納域
        Dim strSQLcmd As String = ""

        Data_Set = False
        ' The method name is captured for the error log line.
        Dim sb As String = System.Reflection.MethodBase.GetCurrentMethod().Name       ' MethodBaseクラスのGetCurrentMethod()メソッドでメソッド名を取得

        'SQL文の設定
        strSQLcmd = Sql_Select_Set()

        Try
            'レコードセットＯＰＥＮ＆データ取得
            Rd = db.ExecuteSql2(strSQLcmd, -1)

            If Rd.HasRows Then

                'カレントレコードへ
                Rd.Read()

                Call Gamen_Set(Rd)
            End If

            'オブジェクト廃棄
            Rd.Dispose()

            ' 戻り値の設定
            Data_Set = True

        Catch ex As Exception
            ' Disposes the reader before rethrowing so it does not hold the caller's connection.
            If Rd IsNot Nothing Then Rd.Dispose()
            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            ' Log fields are client address, browser name plus version, user id, screen name,
            ' method name, exception source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, browser, guserid, "JK44画", sb, ex.Source, ex.Message))
            Throw ex                                              ' 例外をスロー
        End Try

    End Function

#End Region

#Region "データの更新(一時)"
    ''' <summary>データの更新(一時)</summary>
    ''' <remarks>データの更新を行うサブルーチン</remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Writes the form back with optimistic locking. A new stamp goes into gupdchk(0), and the
        ' UPDATE only matches a row whose UPDCHK still equals gupdchk(1).
        Dim strSQLcmd As String = ""             'SQL文格納域
        Dim Ret As Boolean = False
        Dim sb As String = System.Reflection.MethodBase.GetCurrentMethod().Name       ' MethodBaseクラスのGetCurrentMethod()メソッドでメソッド名を取得

#Region "共通処理(UPDCHK)"
        Dim wrktime As DateTime = System.DateTime.Now
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, and the millisecond is padded to 3 digits.
        ' The cut to 20 therefore keeps only its first digit: 123 ms keeps "1", 7 ms keeps "0".
        ' The text is never shorter than 20, so Substring cannot fail.
        gupdchk(0) = wrktime.ToString("yyyy/MM/dd HH:mm:ss") & wrktime.Millisecond.ToString("000")
        ' This truncated text is the value later compared against UPDCHK, so every writer of the
        ' column must use the same 20-character form.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

#End Region
        Try

#Region "SQL文の設定"
            strSQLcmd = Sql_Update_Set_01()

            ' Zero rows affected means the stored UPDCHK no longer equals gupdchk(1): the row was
            ' changed since it was read, or it is gone.
            If db.ExecuteSql5(strSQLcmd, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

#End Region

            ' After the write succeeds, the new stamp becomes the expected one, so a second save
            ' from the same page matches again.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Ret = True

        Catch ex As Exception
            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, browser, guserid, "JK44画", sb, ex.Source, ex.Message))
            Throw ex
        End Try

        ' Returns True only when the UPDATE hit a row; every failure path throws instead.
        Data_Update = Ret

    End Function

#End Region

#Region "SQL文の設定(SELECT)"
    ''' <summary>SQL文の設定(SELECT) </summary>
    Private Function Sql_Select_Set() As String
        'SQL文格納域 
        Dim strSQLcmd As String = ""

        'SQL文作成  
        strSQLcmd = "select "

        ' Column aliases carry a tb1_ prefix, and Gamen_Set reads them by these exact names.
        ' Renaming one side breaks the other.
        strSQLcmd += " tb1.TCD as tb1_TCD"             '都道府県コード
        strSQLcmd += ",tb1.HCD as tb1_HCD"            '保険者コード
        strSQLcmd += ",tb1.J0002 as tb1_J0002"
        strSQLcmd += ",tb1.J0003 as tb1_J0003"
        strSQLcmd += ",tb1.J0004 as tb1_J0004"
        strSQLcmd += ",tb1.J0153 as tb1_J0153"
        strSQLcmd += ",tb1.J0154 as tb1_J0154"
        strSQLcmd += ",tb1.NENDO as tb1_NENDO"
        strSQLcmd += ",tb1.J0151 as tb1_J0151"
        strSQLcmd += ",tb1.J0152 as tb1_J0152"

        strSQLcmd += ",tb1.J0011 as tb1_J0011"
        strSQLcmd += ",tb1.J0012 as tb1_J0012"
        strSQLcmd += ",tb1.J0013 as tb1_J0013"
        strSQLcmd += ",tb1.J0014 as tb1_J0014"
        strSQLcmd += ",tb1.J0051 as tb1_J0051"
        strSQLcmd += ",tb1.J0052 as tb1_J0052"
        strSQLcmd += ",tb1.J0053 as tb1_J0053"
        strSQLcmd += ",tb1.J0054 as tb1_J0054"
        strSQLcmd += ",tb1.J0061 as tb1_J0061"
        strSQLcmd += ",tb1.J0062 as tb1_J0062"
        strSQLcmd += ",tb1.J0063 as tb1_J0063"
        strSQLcmd += ",tb1.J0064 as tb1_J0064"
        strSQLcmd += ",tb1.J0111 as tb1_J0111"
        strSQLcmd += ",tb1.J0112 as tb1_J0112"
        strSQLcmd += ",tb1.J0113 as tb1_J0113"
        strSQLcmd += ",tb1.J0114 as tb1_J0114"
        strSQLcmd += ",tb1.J0131 as tb1_J0131"
        strSQLcmd += ",tb1.J0132 as tb1_J0132"
        strSQLcmd += ",tb1.J0133 as tb1_J0133"
        strSQLcmd += ",tb1.J0134 as tb1_J0134"
        strSQLcmd += ",tb1.J0041 as tb1_J0041"
        strSQLcmd += ",tb1.J0042 as tb1_J0042"
        strSQLcmd += ",tb1.J0043 as tb1_J0043"
        strSQLcmd += ",tb1.J0044 as tb1_J0044"

        ' UPDCHK is selected so Gamen_Set can store it in gupdchk(1) as the expected stamp.
        strSQLcmd += ",tb1.UPDCHK as tb1_UPDCHK"

        strSQLcmd += " from JISK04 as tb1"

        ' NENDO is compared as quoted text made by concatenating a Date, so its format follows the
        ' current culture. The same text is produced in Sql_Update_Set_01 and the back-button
        ' delete, and it must match the stored value.
        strSQLcmd += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
 " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
 " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
 " and  tb1.HCD between 300 and 887"
        strSQLcmd += ";"

        Return strSQLcmd
    End Function

#End Region

#Region "画面項目への転送"
    ''' <summary>画面項目への転送 </summary>
    ''' <param name="Rd">DBから取得した値の格納先</param>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' Text columns become an empty string when NULL, so the page never shows "DBNull".
        J0002.Text = IIf(Not IsDBNull(Rd("tb1_J0002")), Rd("tb1_J0002"), "")
        J0003.Text = IIf(Not IsDBNull(Rd("tb1_J0003")), Rd("tb1_J0003"), "")
        J0004.Text = IIf(Not IsDBNull(Rd("tb1_J0004")), Rd("tb1_J0004"), "")
        J0151.Text = IIf(Not IsDBNull(Rd("tb1_J0151")), Rd("tb1_J0151"), "")
        J0152.Text = IIf(Not IsDBNull(Rd("tb1_J0152")), Rd("tb1_J0152"), "")
        J0153.Text = IIf(Not IsDBNull(Rd("tb1_J0153")), Rd("tb1_J0153"), "")
        J0154.Text = IIf(Not IsDBNull(Rd("tb1_J0154")), Rd("tb1_J0154"), "")

        ' Amounts are grouped with commas and NULL shows as "0". For example, 1234567 displays as
        ' "1,234,567" and 0 displays as "0" because of the trailing "0" placeholder.
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0013.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
        J0014.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(Not IsDBNull(Rd("tb1_J0052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0053.Text = IIf(Not IsDBNull(Rd("tb1_J0053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        J0054.Text = IIf(Not IsDBNull(Rd("tb1_J0054")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0054")), "0")
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0063.Text = IIf(Not IsDBNull(Rd("tb1_J0063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")
        J0064.Text = IIf(Not IsDBNull(Rd("tb1_J0064")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0064")), "0")
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0113.Text = IIf(Not IsDBNull(Rd("tb1_J0113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")
        J0114.Text = IIf(Not IsDBNull(Rd("tb1_J0114")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0114")), "0")
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_J0131")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")
        J0133.Text = IIf(Not IsDBNull(Rd("tb1_J0133")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")
        J0134.Text = IIf(Not IsDBNull(Rd("tb1_J0134")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0134")), "0")
        J0041.Text = IIf(Not IsDBNull(Rd("tb1_J0041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")
        J0042.Text = IIf(Not IsDBNull(Rd("tb1_J0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J0043.Text = IIf(Not IsDBNull(Rd("tb1_J0043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")
        J0044.Text = IIf(Not IsDBNull(Rd("tb1_J0044")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0044")), "0")

        ' The J0151 and J0152 values just read are overwritten from the master table's ADD1 and
        ' ADD2. The form therefore shows the master values, not what JISK04 held.
        J0151.Text = cm.Refer("保険者マスタ", "ADD1", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
        J0152.Text = cm.Refer("保険者マスタ", "ADD2", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        NENDO.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
        年度.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"

        'UPDTIMEを格納(排他制御)
        gupdchk(0) = ""
        ' Stamp expected by the next UPDATE. Slot 0 is cleared because no new stamp exists until
        ' Data_Update makes one.
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Gamen_Set = True
    End Function

#End Region

#Region "入力チェック"

    ''' <summary>入力チェック</summary>
    ''' <remarks>画面に入力された値をチェックする</remarks>
    Private Function Gamen_Check() As Boolean
        ' Starts as passing; only a counted error switches it to False.
        Gamen_Check = True

        '　チェック処理
        Const ERR_COLOR As String = "#FFff66"
        Dim intErrCount As Integer = 0              ' エラーの数を格納
        Dim txtBox As TextBox = Nothing             ' テキストボックス格納域

        'テキスト長のリセット
        J0002.Text = cm.StrCut(J0002.Text, J0002.MaxLength)
        ' Text longer than MaxLength is cut before being put into SQL, which keeps the stored
        ' values within the control limits.
        J0003.Text = cm.StrCut(J0003.Text, J0003.MaxLength)
        J0153.Text = cm.StrCut(J0153.Text, J0153.MaxLength)
        J0154.Text = cm.StrCut(J0154.Text, J0154.MaxLength)

        ' An error count above zero needs txtBox set to the offending control, or Focus cannot be
        ' called on it.
        If intErrCount <> 0 Then
            'エラーメッセージ
            Call JMsgBox("データチェック", _
                   "入力内容を確認して下さい。")
            '対象のテキストボックスにカーソルをあてる
            txtBox.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If
    End Function

#End Region

#Region "SQL文の設定(UPDATE)"

    ''' <summary>
    ''' Builds the guarded UPDATE from the current control text. It must run after Data_Update has
    ''' put the new stamp in gupdchk(0).
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        '//////////////
        ' UPDATE文  
        '//////////////
        Dim strSQLcmd As String = "UPDATE JISK04 SET "

        ' Text values go through SanitizeSQL before being quoted into the statement.
        strSQLcmd += " J0002 = '" & cm.SanitizeSQL(J0002.Text) & "'"
        strSQLcmd += ",J0003 = '" & cm.SanitizeSQL(J0003.Text) & "'"
        ' An empty J0004 is stored as NULL; the other text fields store an empty string.
        strSQLcmd += ",J0004 = " & IIf(J0004.Text = "", "null", "'" & cm.SanitizeSQL(J0004.Text) & "'")
        strSQLcmd += ",J0151 = '" & cm.SanitizeSQL(J0151.Text) & "'"
        strSQLcmd += ",J0152 = '" & cm.SanitizeSQL(J0152.Text) & "'"
        strSQLcmd += ",J0153 = '" & cm.SanitizeSQL(J0153.Text) & "'"
        strSQLcmd += ",J0154 = '" & cm.SanitizeSQL(J0154.Text) & "'"
        ' Decimal.Parse accepts the thousands separators added by Gamen_Set, so "1,234,567" is
        ' written as 1234567. Empty or non-numeric text throws, and the save is then rolled back.
        strSQLcmd += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        strSQLcmd += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        strSQLcmd += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString()
        strSQLcmd += ",J0014 =  " & Decimal.Parse(J0014.Text).ToString()
        strSQLcmd += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        strSQLcmd += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString()
        strSQLcmd += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString()
        strSQLcmd += ",J0054 =  " & Decimal.Parse(J0054.Text).ToString()
        strSQLcmd += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        strSQLcmd += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()
        strSQLcmd += ",J0063 =  " & Decimal.Parse(J0063.Text).ToString()
        strSQLcmd += ",J0064 =  " & Decimal.Parse(J0064.Text).ToString()
        strSQLcmd += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        strSQLcmd += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()
        strSQLcmd += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString()
        strSQLcmd += ",J0114 =  " & Decimal.Parse(J0114.Text).ToString()
        strSQLcmd += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString()
        strSQLcmd += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString()
        strSQLcmd += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString()
        strSQLcmd += ",J0134 =  " & Decimal.Parse(J0134.Text).ToString()
        strSQLcmd += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString()
        strSQLcmd += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString()
        strSQLcmd += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString()
        strSQLcmd += ",J0044 =  " & Decimal.Parse(J0044.Text).ToString()

        strSQLcmd += ",UPDCHK = '" & gupdchk(0) & "'"
        strSQLcmd += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
 " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
 " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
 " and  HCD between 300 and 887"
        ' Compares the stored stamp with the one this page last read; this is the clause that lets
        ' Data_Update detect a concurrent change.
        strSQLcmd += " AND UPDCHK = '" & gupdchk(1) & "';"

        Return strSQLcmd

    End Function

#End Region

#Region "登録ボタンクリック"
    ''' <summary>
    ''' Saves the form in one transaction: update, ClsKousin.JK44更, then re-read. Any exception
    ''' rolls everything back and restores the stamp state from before the click.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim db As New OdbcDbIf
        ' Same nine-slot size as gupdchk, so a full snapshot can be restored if the save fails.
        Dim keepchk(8) As String
        Dim sb As String = System.Reflection.MethodBase.GetCurrentMethod().Name    ' MethodBaseクラスのGetCurrentMethod()メソッドでメソッド名を取得

        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' Snapshot taken before Data_Update changes slots 0 and 1, so a failed save cannot leave
        ' the new, uncommitted stamp as the expected one.
        Array.Copy(gupdchk, keepchk, 9)
        Try

            ' The same db object is passed to each step below so they all share one transaction.
            db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            db.BeginTransaction()

            Call Data_Update(db)              'データの更新(一時)

            'ロック制御
            Dim lc As New ClsKousin(db)
            lc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            lc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            lc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Runs inside the same transaction as the UPDATE, so its work is committed or rolled
            ' back with it.
            lc.JK44更(0)

            ' Re-reads the row on this connection. After it returns, gupdchk(1) holds the
            ' committed stamp and the form shows the stored values.
            Call Data_Set(db)                               'データの設定
            '処理終了
            db.CommitTransaction()
            ' Clearing the prompt marks the visit as saved; the back handler then takes its ClsJan
            ' branch instead of the delete branch.
            Me.戻るボタン.OnClientClick = ""

            Call JMsgBox("データ登録", _
                         "入力したデータを登録しました。")
            Me.戻るボタン.Focus()

        Catch ex As Exception
            ' Restores the pre-click stamps and saves them to session, so a retry still compares
            ' against the last committed UPDCHK.
            Array.Copy(keepchk, gupdchk, 9)
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk
            ' Rollback comes after the session restore, so the in-memory stamp state is reset even
            ' if the rollback itself throws.
            db.RollbackTransaction()

            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, browser, guserid, "JK44画", sb, ex.Source, ex.Message))
            ' The user sees the exception message, such as the other-user text raised by
            ' Data_Update.
            Call JMsgBox(sb, ex.Message)
        Finally
            db.Disconnect()
        End Try

    End Sub

#End Region

#Region "計算式表示ボタンクリック"
    ''' <summary>
    ''' Opens a per-year PDF named from the four-digit year of gﾈﾝﾄﾞ, e.g. "PDF/JK40400_" plus that
    ''' year plus ".pdf".
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        Dim strFile As String

        strFile = "PDF/JK40400_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf"

        Call Window_Open(strFile, "計算式表示")

    End Sub

#End Region

#Region "戻るボタンクリック"

    ''' <summary>
    ''' Leaves the form by one of three paths. A locked form redirects at once; a saved visit calls
    ''' ClsJan.JS画; a cancelled visit may delete the row first. Each path ends with a redirect to
    ''' gmenu, or to JMENU1.aspx when gmenu is empty.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        'ロック処理
        If pm.gLock = 1 Then
            '遷移元へジャンプ 
            If gmenu = "" Then
                ' Response.Redirect ends the response, so a locked form never reaches the update
                ' or delete code below.
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        Dim strSQLcmd As String = ""             'SQL文格納域
        ' Empty only after a successful save in this page (the locked case has already left). The
        ' value still set from Page_Load means the user is cancelling.
        If 戻るボタン.OnClientClick = "" Then
            Dim ct As New ClsJan

            ' Called with the record keys plus 0, 0, 300 and 887. The last two match the HCD range
            ' used by the SELECT and UPDATE.
            ct.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text.ToString, "実績報告", "入力処理　交付要綱様式第４－４", "")
        Else
            Dim db As New OdbcDbIf

            ' On cancel, the row for these keys is deleted only when Refer2 returns 0 for FLG37 in
            ' 実績有無表. This delete has no HCD range and no UPDCHK check.
            strSQLcmd = "Delete From JISK04 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            If cm.Refer2("実績有無表", "FLG37", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                'データベースへ接続
                db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)

                'レコードセットＯＰＥＮ＆データ取得
                Try
                    ' The affected-row count is ignored; a delete that matches nothing passes
                    ' silently.
                    db.ExecuteSql5(strSQLcmd, -1)

                    'データベースのクローズ処理
                Finally
                    db.Disconnect()
                    ' Disconnect runs before Dispose in the Finally block, so the connection is
                    ' released even when the delete throws.
                    db.Dispose()
                End Try
            End If

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text.ToString, "実績報告", "入力処理　交付要綱様式第４－４（キャンセル）", "")

        End If
        '遷移元へジャンプ 
        If gmenu = "" Then
            ' Same exit as the locked path: JMENU1.aspx when gmenu is empty, otherwise the page
            ' recorded in gmenu.
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub
#End Region

#Region "ウィンドウオープン(関数)"
    ''' <summary>
    ''' ウィンドウオープン（関数）
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        '同時に印刷プレビュー制御
        Dim intKey As Integer

        ' A random key lets each call register its own startup script. Registering a second script
        ' under an existing key would be ignored for this response.
        Dim myRandom As New Random
        ' Next(99999) gives 0 to 99998, padded to five digits, e.g. 42 becomes "Key00042".
        intKey = myRandom.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & intKey.ToString("00000"),
                                           "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
#End Region

#Region "アラートメッセージ"
    ''' <summary>
    ''' アラートメッセージの出力
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'pMsg2内の改行と引用符を除去
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Line breaks and quotes are removed from pMsg2 so it cannot end the JavaScript string
        ' early. The key "Mess1" is fixed, so only the first alert registered in one response is
        ' emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
#End Region

End Class
