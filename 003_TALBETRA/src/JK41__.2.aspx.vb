' Loads one row of table JISK04公, selected by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and HCD 999, into text boxes,
' lets the user edit some of them, and writes the row back. On every request Page_Load reads the
' session Param struct and the session "UpdChk" token array. On the first request it also sets up
' the controls and calls Data_Set, which keeps the row's UPDCHK token. 登録ボタン_Click runs
' Gamen_Check and then, in one transaction, Data_Update (a guarded UPDATE), ClsKousin.JK41公集2 and
' Data_Set(db) to reload; on failure it rolls back and restores the token array. 戻るボタン_Click
' writes a log entry and redirects to gmenu, or to JMENU3.aspx when gmenu is empty.
Imports System.Data.SqlTypes
Imports System.Data.Odbc
Imports System.Reflection
Imports System.Web.UI.WebControls

Public Class JK41公画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' This field and those down to gskbn3 are copied from the session Param struct on every
    ''' request, so they never carry values over from an earlier postback.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String

    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    ''' <summary>
    ''' Built as year of gﾈﾝﾄﾞ, then gﾈﾝｹﾞﾂ as yyyyMM, then the prefecture number in 2 digits,
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ in 3 digits and gdiv in 2 digits; for example prefecture 7, number 5 and gdiv 3
    ''' give the suffix "0700503".
    ''' </summary>
    Dim gchkkey As String                   '2017.01.27
    ''' <summary>
    ''' Nine-slot token array shared across requests through Session "UpdChk". Slot 0 holds the new
    ''' UPDCHK token being written and slot 1 the token the row had when it was last read; the other
    ''' slots are only copied here.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Filled from Session "Param" in Page_Load; every other member reads its values through the
    ''' g-fields or directly, as 戻るボタン_Click does with gLock.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = Nothing

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with only a URL ends the response, so pm is never read when the
        ' session has expired.
        If Session.Item("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session.Item("Param")
        End If

        guserid = pm.guserid                    'ﾕｰｻﾞｰID保持

        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '[01]       '都道府県番号保持(Prefecture)
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ          '[01]       '報告者番号保持
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                        ':ﾈﾝｹﾞﾂ保持
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                          ':年度保持
        gdiv = pm.gdiv                          ':区分保持
        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1                      ' 遷移元SESSSION項目取得
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1                      ' 入力画面ｿｰｽKEY取得
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") _
              & gﾈﾝｹﾞﾂ.ToString("yyyyMM") _
              & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
              & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") _
              & gdiv.ToString("d2")             '2017.01.27
        ' Replaces the empty default with the array saved by the previous request, so the UPDATE
        ' compares against the token read when the row was loaded, not against an empty string.
        If Not Session.Item("UpdChk") Is Nothing Then
            gupdchk = Session.Item("UpdChk")            '2017.01.27
        End If

        ' Control setup and the first read happen only on the initial GET; postbacks keep the text
        ' box values and the OnClientClick the user last saw.
        If Not IsPostBack Then
            '戻るボタン用 可変メッセージセット
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'ロックがかかっている場合、登録更新不可とする
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '非入力項目の制御
            J0011.ReadOnly = True
            J0012.ReadOnly = True
            J0013.ReadOnly = True
            J0014.ReadOnly = True

            ' The J001x, J002x, J003x, J010x and J011x groups are display-only: they are filled
            ' from the database by Gamen_Set and sent back unchanged by Sql_Update_Set_01.
            J0021.ReadOnly = True
            J0022.ReadOnly = True
            J0023.ReadOnly = True
            J0024.ReadOnly = True

            J0031.ReadOnly = True
            J0032.ReadOnly = True
            J0033.ReadOnly = True
            J0034.ReadOnly = True

            J0101.ReadOnly = True
            J0102.ReadOnly = True
            J0103.ReadOnly = True
            J0104.ReadOnly = True

            J0111.ReadOnly = True
            J0112.ReadOnly = True
            J0113.ReadOnly = True
            J0114.ReadOnly = True

            ' HCD stays hidden but is still filled below, so its value is present on the page.
            HCD.Visible = False

            ''金額項目にフォーカス時に全選択属性付加
            J0002.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole text on focus lets a typed value replace the old one instead of
            ' being appended to it.
            J0003.Attributes.Add("onfocus", "this.select();")
            J0004.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0153.Attributes.Add("onfocus", "this.select();")
            J0154.Attributes.Add("onfocus", "this.select();")

            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0014.Attributes.Add("onfocus", "this.select();")

            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0024.Attributes.Add("onfocus", "this.select();")

            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0034.Attributes.Add("onfocus", "this.select();")

            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0104.Attributes.Add("onfocus", "this.select();")

            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0114.Attributes.Add("onfocus", "this.select();")

            '表示年度設定
            NENDO.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            年度.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            ' Two-digit text, e.g. 7 becomes "07"; the same text is placed unquoted into the Refer
            ' condition "TCD = 07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
            ' Three-digit text, e.g. 5 becomes "005".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")   '[01]

            '初期フォーカス項目でデータ取得を行うことで同時にフォーカスセットも行う。
            Data_Set()

            ' Scans two levels of the control tree and focuses the first visible, editable TextBox
            ' in each top-level container; Exit For leaves only the inner loop, so the scan goes
            ' on with the next top-level control.
            For Each ctr As Object In Page.Controls 'Page内に存在するオブジェクトの繰り返し
                For Each ctrl As Object In ctr.Controls  'aspx内に存在するオブジェクトの繰り返し
                    ' The exact type-name match excludes controls derived from TextBox; Visible
                    ' and ReadOnly are late-bound on Object.
                    If ctrl.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then        'テキストボックスに限る
                        If (ctrl.Visible = True And
                            ctrl.ReadOnly = False) Then         '表示項目 かつ 非ReadOnly項目
                            ctrl.Focus()                    'フォーカスセット
                            Exit For                        '終了
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads the row on a connection of its own and passes it to Gamen_Set. Any exception is shown
    ''' as an alert and the function returns False; the reader and connection are released in every
    ''' case.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Data_Set = False
        Dim dr As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim db As New OdbcDbIf

        sSql = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            dr = db.ExecuteSql2(sSql, -1)

            ' With no matching row the text boxes keep their markup values and gupdchk keeps the
            ' token taken from the session.
            If dr.HasRows Then
                dr.Read()

                Gamen_Set(dr)
            End If
            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Builds the SELECT for the single row the page edits; its WHERE clause must stay identical to
    ''' the one in Sql_Update_Set_01 so that the read and the guarded update address the same row.
    ''' HCD is fixed at 999 whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds, and gﾈﾝﾄﾞ is inserted through the default
    ''' Date-to-String conversion.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""
        Dim strsql As String = ""

        strsql = "select "
        strsql += " tb1.TCD as tb1_TCD"
        strsql += ",tb1.HCD as tb1_HCD"

        strsql += ",tb1.J0002 as tb1_J0002"
        strsql += ",tb1.J0003 as tb1_J0003"
        strsql += ",tb1.J0004 as tb1_J0004"

        strsql += ",tb1.J0151 as tb1_J0151"
        strsql += ",tb1.J0152 as tb1_J0152"
        strsql += ",tb1.J0153 as tb1_J0153"
        strsql += ",tb1.J0154 as tb1_J0154"

        strsql += ",tb1.NENDO as tb1_NENDO"

        strsql += ",tb1.J0011 as tb1_J0011"
        strsql += ",tb1.J0012 as tb1_J0012"
        strsql += ",tb1.J0013 as tb1_J0013"
        strsql += ",tb1.J0014 as tb1_J0014"

        strsql += ",tb1.J0021 as tb1_J0021"
        strsql += ",tb1.J0022 as tb1_J0022"
        strsql += ",tb1.J0023 as tb1_J0023"
        strsql += ",tb1.J0024 as tb1_J0024"

        strsql += ",tb1.J0031 as tb1_J0031"
        strsql += ",tb1.J0032 as tb1_J0032"
        strsql += ",tb1.J0033 as tb1_J0033"
        strsql += ",tb1.J0034 as tb1_J0034"

        strsql += ",tb1.J0101 as tb1_J0101"
        strsql += ",tb1.J0102 as tb1_J0102"
        strsql += ",tb1.J0103 as tb1_J0103"
        strsql += ",tb1.J0104 as tb1_J0104"

        strsql += ",tb1.J0111 as tb1_J0111"
        strsql += ",tb1.J0112 as tb1_J0112"
        strsql += ",tb1.J0113 as tb1_J0113"
        strsql += ",tb1.J0114 as tb1_J0114"

        ' UPDCHK is selected only to hold the optimistic-lock token; Gamen_Set moves it into
        ' gupdchk(1).
        strsql += ",tb1.UPDCHK as tb1_UPDCHK"

        strsql += " from JISK04公 as tb1"
        strsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999"

        strsql += ";"
        Sql_Select_Set = strsql

    End Function
    ''' <summary>
    ''' Copies the current reader row into the controls. A null text column becomes "" and a null
    ''' amount column becomes "0". Amounts are shown with thousands separators, and Decimal.Parse in
    ''' Sql_Update_Set_01 reads them back in that form.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        J0002.Text = IIf(Not IsDBNull(Rd("tb1_J0002")), Rd("tb1_J0002"), "")
        J0003.Text = IIf(Not IsDBNull(Rd("tb1_J0003")), Rd("tb1_J0003"), "")
        J0004.Text = IIf(Not IsDBNull(Rd("tb1_J0004")), Rd("tb1_J0004"), "")

        J0151.Text = IIf(Not IsDBNull(Rd("tb1_J0151")), Rd("tb1_J0151"), "")
        J0152.Text = IIf(Not IsDBNull(Rd("tb1_J0152")), Rd("tb1_J0152"), "")
        J0153.Text = IIf(Not IsDBNull(Rd("tb1_J0153")), Rd("tb1_J0153"), "")
        J0154.Text = IIf(Not IsDBNull(Rd("tb1_J0154")), Rd("tb1_J0154"), "")

        ' Example: 1234567 is shown as "1,234,567" and 0 as "0", because the last format digit is
        ' "0".
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0011")), "0")
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0013.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0013")), "0")
        J0014.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0014")), "0")

        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0022")), "0")
        J0023.Text = IIf(Not IsDBNull(Rd("tb1_J0023")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0023")), "0")
        J0024.Text = IIf(Not IsDBNull(Rd("tb1_J0024")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0024")), "0")

        J0031.Text = IIf(Not IsDBNull(Rd("tb1_J0031")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0031")), "0")
        J0032.Text = IIf(Not IsDBNull(Rd("tb1_J0032")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0032")), "0")
        J0033.Text = IIf(Not IsDBNull(Rd("tb1_J0033")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0033")), "0")
        J0034.Text = IIf(Not IsDBNull(Rd("tb1_J0034")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0034")), "0")

        J0101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0103.Text = IIf(Not IsDBNull(Rd("tb1_J0103")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0103")), "0")
        J0104.Text = IIf(Not IsDBNull(Rd("tb1_J0104")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0104")), "0")

        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0113.Text = IIf(Not IsDBNull(Rd("tb1_J0113")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0113")), "0")
        J0114.Text = IIf(Not IsDBNull(Rd("tb1_J0114")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0114")), "0")

        '表示年度設定
        NENDO.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
        年度.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"

        ' Slot 0 is cleared and slot 1 takes the row's current token; storing the array in the
        ' session lets the next postback's UPDATE require exactly this token.
        gupdchk(0) = ""                                                         'update時排他制御keyをｾｯﾄ()
        gupdchk(1) = Rd.Item("tb1_UPDCHK")
        Session.Item("UpdChk") = gupdchk

        Return True
    End Function
    ''' <summary>
    ''' Cuts J0002, J0003 and J0151 to J0154 to each box's MaxLength through cm.StrCut before they
    ''' are saved. On the path shown it returns True, and 登録ボタン_Click goes on to save.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim ret As Integer = 0
        Dim errpoint As TextBox = Nothing
        Gamen_Check = False

        '文字位置調整を行う
        J0002.Text = cm.StrCut(J0002.Text, J0002.MaxLength)
        J0003.Text = cm.StrCut(J0003.Text, J0003.MaxLength)

        J0151.Text = cm.StrCut(J0151.Text, J0151.MaxLength)
        J0152.Text = cm.StrCut(J0152.Text, J0152.MaxLength)
        J0153.Text = cm.StrCut(J0153.Text, J0153.MaxLength)
        J0154.Text = cm.StrCut(J0154.Text, J0154.MaxLength)

        ' 初期フォーカス項目のエラーセット
        If ret <> 0 Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            errpoint.Focus()
            Return False
        End If
        Gamen_Check = True
    End Function

    ''' <summary>
    ''' Builds the UPDATE from the controls. Text columns are quoted after cm.SanitizeSQL, and an
    ''' empty J0004 is written as null. Amount columns are parsed with Decimal.Parse, which accepts
    ''' group separators, so "1,234,567" is written as 1234567. Text that is not a number throws
    ''' FormatException, which reaches 登録ボタン_Click and causes a rollback and an alert.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Sql_Update_Set_01 = "UPDATE JISK04公 SET "
        Sql_Update_Set_01 += " J0002 = " + "'" & cm.SanitizeSQL(J0002.Text) & "'"
        Sql_Update_Set_01 += ",J0003 = " + "'" & cm.SanitizeSQL(J0003.Text) & "'"

        Sql_Update_Set_01 += ",J0004 = " & IIf(J0004.Text = "", "null", "'" & cm.SanitizeSQL(J0004.Text) & "'")
        Sql_Update_Set_01 += ",J0151 = " + "'" & cm.SanitizeSQL(J0151.Text) & "'"
        Sql_Update_Set_01 += ",J0152 = " + "'" & cm.SanitizeSQL(J0152.Text) & "'"
        Sql_Update_Set_01 += ",J0153 = " + "'" & cm.SanitizeSQL(J0153.Text) & "'"
        Sql_Update_Set_01 += ",J0154 = " + "'" & cm.SanitizeSQL(J0154.Text) & "'"

        Sql_Update_Set_01 += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        Sql_Update_Set_01 += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        Sql_Update_Set_01 += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString()
        Sql_Update_Set_01 += ",J0014 =  " & Decimal.Parse(J0014.Text).ToString()

        Sql_Update_Set_01 += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString()
        Sql_Update_Set_01 += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()
        Sql_Update_Set_01 += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString()
        Sql_Update_Set_01 += ",J0024 =  " & Decimal.Parse(J0024.Text).ToString()

        Sql_Update_Set_01 += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        Sql_Update_Set_01 += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()
        Sql_Update_Set_01 += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString()
        Sql_Update_Set_01 += ",J0034 =  " & Decimal.Parse(J0034.Text).ToString()

        Sql_Update_Set_01 += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString()
        Sql_Update_Set_01 += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString()
        Sql_Update_Set_01 += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString()
        Sql_Update_Set_01 += ",J0104 =  " & Decimal.Parse(J0104.Text).ToString()

        Sql_Update_Set_01 += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        Sql_Update_Set_01 += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()
        Sql_Update_Set_01 += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString()
        Sql_Update_Set_01 += ",J0114 =  " & Decimal.Parse(J0114.Text).ToString()

        ' Writes the new token that Data_Update placed in slot 0 before calling this function.
        Sql_Update_Set_01 += ",UPDCHK = " & "'" & gupdchk(0) & "'"

        Sql_Update_Set_01 += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  HCD = 999"
        ' The old token in slot 1 makes the UPDATE match no row if another session has changed
        ' UPDCHK since this page read it.
        Sql_Update_Set_01 += " AND UPDCHK = " & "'" & gupdchk(1) & "'" & ";"
    End Function

    ''' <summary>
    ''' Re-reads the row on the caller's connection and transaction, so it sees the changes made
    ''' there before commit. Errors are logged with client address, browser and user, then rethrown
    ''' so the caller rolls back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Data_Set = False
        Dim dr As OdbcDataReader = Nothing
        Dim strsql As String = ""
        ' The method name is recorded in the error log entry.
        Dim strMirror As String = MethodBase.GetCurrentMethod().Name
        strsql = Sql_Select_Set()
        Try
            dr = db.ExecuteSql2(strsql, -1)
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            Dim AddressIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, AddressIP, Browser,
                        guserid, "JK41公画", strMirror, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Optimistic locking: a new token is written to UPDCHK, but only where UPDCHK still equals the
    ''' token read with the row. A timestamp of 19 characters plus 3-digit milliseconds, e.g. "…12:34:56"
    ''' &amp; "345", is cut to 20 characters, so only the first millisecond digit is kept.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Data_Update = False
        Dim strsql As String = ""
        Dim strMirror As String = MethodBase.GetCurrentMethod().Name

        Dim dtNow As DateTime = DateTime.Now                                                                        'update時排他制御
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            strsql = Sql_Update_Set_01()
            ' A result of 0 is treated as no row matched, i.e. the token changed; the message in
            ' this exception becomes the alert text shown by 登録ボタン_Click.
            If db.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The written token becomes the expected one, so a second save on the same page still
            ' matches the row.
            gupdchk(1) = gupdchk(0)
            Session.Item("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            Dim AddressIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, AddressIP, Browser,
                        guserid, "JK41公画", strMirror, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Order matters: check input, snapshot the token array, then update, recalculate through
    ''' ClsKousin and reload inside one transaction, and commit only after all three succeed.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        Dim db As New OdbcDbIf
        Dim wk_gupdchk(8) As String
        Dim strMirror As String = MethodBase.GetCurrentMethod().Name
        If Gamen_Check() = False Then
            Return
        End If
        ' The snapshot lets the catch block put back the tokens from before this attempt, because
        ' Data_Update and Data_Set change gupdchk and the session copy.
        Array.Copy(gupdchk, wk_gupdchk, 9)

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            db.BeginTransaction()

            'データ更新
            Data_Update(db)

            'JM調用
            Dim knh1 As New ClsKousin(db)
            ' ClsKousin receives the same db, so its work joins this transaction and rolls back
            ' with the update.
            knh1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            knh1.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            knh1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            knh1.JK41公集2()

            'データセット
            Call Data_Set(db)
            ' Committing after the reload means a failure in the reload also undoes the update and
            ' the recalculation.
            db.CommitTransaction()
            '可変メッセージをクリア
            戻るボタン.OnClientClick = ""

            ' After success OnClientClick is empty, so 戻るボタン no longer asks for confirmation and
            ' 戻るボタン_Click takes its saved branch.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            '登録後初期フォーカス項目へフォーカスセット
            戻るボタン.Focus()
        Catch ex As Exception
            ' Restores the pre-attempt tokens, then clears slot 0, so the session again holds the
            ' token read before this attempt and the user can retry.
            System.Array.Copy(wk_gupdchk, gupdchk, 9)
            gupdchk(0) = String.Empty
            Session.Item("UpdChk") = gupdchk
            db.RollbackTransaction()
            Dim AddressIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, AddressIP, Browser,
                        guserid, "JK41公画", strMirror, ex.Source, ex.Message))
            JMsgBox(strMirror, ex.Message)
        Finally
            db.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the PDF for the year of gﾈﾝﾄﾞ in a new window, e.g. "PDF/JK40100T_" plus that
    ''' four-digit year plus ".pdf".
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/JK40100T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub


    ''' <summary>
    ''' When locked, the redirect ends the response at once, so nothing below runs and no log entry
    ''' is written.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' The label depends on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ: 0, 999 and 888 each select a text, and any other
        ' number leaves it empty.
        Dim shikuchouson = ""
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            shikuchouson = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            shikuchouson = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            shikuchouson = "組合計"
        End If
        ' An empty OnClientClick means a save succeeded on this page, so ClsJan.JSK画 runs and a
        ' normal log entry is written; otherwise the entry records a cancellation.
        If 戻るボタン.OnClientClick = "" Then
            Dim obj As New ClsJan
            'JSK
            obj.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, shikuchouson, "実績報告", "入力処理　交付要綱様式第４－１（公）", "")

        Else
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, shikuchouson, "実績報告", "入力処理　交付要綱様式第４－１（公）（キャンセル）", "")
        End If
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new 900x750 window named pTitle.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim rnd As New Random
        ' The random number, 0 to 99998 and padded as in "Key00042", gives each registration its
        ' own key so one response can open more than one window.
        Dim vl As Integer = rnd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), _
                "Key" & vl.ToString("00000"), _
                "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert. Line breaks and both quote characters
    ''' are removed from pMsg2 so it cannot end the JavaScript string early. With the fixed key
    ''' "Mess1", only the first message registered in a response is emitted.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), _
                "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
