' Code-behind for the J04画 page that saves a record, runs its input checks and builds the text of
' its select query. Data_Update stamps gupdchk(0) with the current time, runs the statement from
' Sql_Update_Set_01 through the given connection, and only after a nonzero result copies the stamp
' to gupdchk(1) and stores the array in Session("UpdChk"). Data_Check hands the page's gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ and gdiv values to a ClsCheck, reruns its checks, flags
' J0219MK on error EJ04001 and opens the error print window. Sql_Select_Set filters JISY05 on
' three of those same key values.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class J04画
    Inherits System.Web.UI.Page

    '共通クラス

#Region " Webフォーム デザイナで生成されたコード "

#End Region

#Region " データ更新 "

    ''' <summary>
    ''' Returns True on success and otherwise throws, so callers must handle the exception rather
    ''' than test for False.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        ' Only the normal path reaches the True assignment below; the Catch rethrows, so this
        ' False is never what a caller receives.
        Data_Update = False

        Dim strSQL As String = ""
        ' Reflection yields "Data_Update", which goes into the error log line so failures can be
        ' traced to this method.
        Dim strFUNC As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新チェック用変数設定
        Dim NOWTIME As Date = Date.Now
        ' The "yyyy/MM/dd HH:mm:ss" part is 19 characters, and the millisecond is appended padded
        ' to 3 digits, so the text is always at least 20 long.
        gupdchk(0) = NOWTIME.ToString("yyyy/MM/dd HH:mm:ss") & NOWTIME.Millisecond.ToString("000")
        ' Keeps the 19-character time plus the first digit of the padded millisecond. A millisecond of 7
        ' leaves "0" and one of 457 leaves "4", so two saves in the same tenth of a second can produce the
        ' same stamp.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            ' The stamp in gupdchk(0) is set before the statement text is built and run.
            strSQL = Sql_Update_Set_01()

            ' A result of zero is treated as a conflict: the row was not changed, so the user gets
            ' the "another user has processed this" message instead of a silent no-op.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック用変数設定
            gupdchk(1) = gupdchk(0)
            ' Storing the array in session happens only after a successful update, so a failed
            ' save leaves the previous session stamp in place.
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            ' The client address and browser name plus version are gathered only on failure, as
            ' context for the log entry.
            Dim strUserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version

            ' The arguments fill the format in this order: address, browser, user id, page name,
            ' method name, exception source, exception message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strUserHostAddress, strBrowser,
                                       guserid, "J04画", strFUNC, ex.Source, ex.Message))      'V2.3

            ' Rethrowing after logging hands the failure to the caller.
            Throw ex
        End Try

    End Function
#End Region

#Region " データチェック "
    ''' <summary>
    ''' Returns True when the checks ran and the print window was requested, or False when any step
    ''' threw, after showing the message through JMsgBox.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False

        ' The key values are copied onto the checker before any call, so every check below works
        ' on the same year, month and number values as the page.
        Dim chk As New ClsCheck
        chk.Open()
        chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        chk.gdiv = gdiv

        Try

            '画面上のエラーチェックボックスのクリア
            J0219MK.Text = ""
            ' Both clear calls run before J04CHK(0) and HJERR作(1), so the Exist test below sees
            ' only what this run produced.
            chk.HJERR削()
            chk.HJERRW削()
            '入力チェック
            chk.J04CHK(0)
            chk.HJERR作(1)
            ' J0219MK gets "ERR" only when Exist reports true for code EJ04001 with 正誤 = '×';
            ' otherwise it stays empty from the clear above.
            If (chk.Exist(1, "EJ04001", "HJERR", "ERRCD", "正誤 = '×' ")) Then
                J0219MK.Text = "ERR"
            End If

            ' pm.gikbn1 is set and pm is stored in session before the window opens, so JPRINT.aspx
            ' can read them; the window opens whether or not an error was flagged.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True
        Catch ex As Exception
            ' Any failure from the clears, checks or window call ends here and leaves the result
            ' False.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on every path that got past Open, including a failed check.
            chk.Close()
        End Try

    End Function

#End Region

#Region " Sql文字列作成Select "

    ''' <summary>
    ''' Builds select text over JISY05 aliased tb1 for the current year and the two numeric keys; it
    ''' does not run the query.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        Dim strSQL As String

        '抽出に必要なカラムを記述
        strSQL = "select "
        ' Each column is aliased with a tb1_ prefix, so readers of the result must use names such
        ' as tb1_NENDO rather than the bare column names.
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"       'V2.3
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"       'V2.3
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"       'V2.3
        'V2.3
        strSQL = strSQL & ",tb1.J001101 as tb1_J001101"
        strSQL = strSQL & ",tb1.J001102 as tb1_J001102"
        strSQL = strSQL & ",tb1.J001103 as tb1_J001103"
        strSQL = strSQL & ",tb1.J001104 as tb1_J001104"
        strSQL = strSQL & ",tb1.J001105 as tb1_J001105"
        strSQL = strSQL & ",tb1.J001106 as tb1_J001106"
        strSQL = strSQL & ",tb1.J001107 as tb1_J001107"
        strSQL = strSQL & ",tb1.J001108 as tb1_J001108"
        strSQL = strSQL & ",tb1.J001109 as tb1_J001109"
        strSQL = strSQL & ",tb1.J001110 as tb1_J001110"
        strSQL = strSQL & ",tb1.J001111 as tb1_J001111"
        strSQL = strSQL & ",tb1.J001112 as tb1_J001112"
        strSQL = strSQL & ",tb1.J001113 as tb1_J001113"
        strSQL = strSQL & ",tb1.J001114 as tb1_J001114"
        strSQL = strSQL & ",tb1.J001115 as tb1_J001115"
        strSQL = strSQL & ",tb1.J001116 as tb1_J001116"
        strSQL = strSQL & ",tb1.J001117 as tb1_J001117"
        strSQL = strSQL & ",tb1.J001118 as tb1_J001118"
        strSQL = strSQL & ",tb1.J001119 as tb1_J001119"
        strSQL = strSQL & ",tb1.J001120 as tb1_J001120"
        strSQL = strSQL & ",tb1.J001001 as tb1_J001001"
        strSQL = strSQL & ",tb1.J001002 as tb1_J001002"
        strSQL = strSQL & ",tb1.J001003 as tb1_J001003"
        strSQL = strSQL & ",tb1.J001004 as tb1_J001004"
        strSQL = strSQL & ",tb1.J001005 as tb1_J001005"
        strSQL = strSQL & ",tb1.J001006 as tb1_J001006"
        strSQL = strSQL & ",tb1.J001007 as tb1_J001007"
        strSQL = strSQL & ",tb1.J001008 as tb1_J001008"
        strSQL = strSQL & ",tb1.J001009 as tb1_J001009"
        strSQL = strSQL & ",tb1.J001010 as tb1_J001010"
        strSQL = strSQL & ",tb1.J001011 as tb1_J001011"
        strSQL = strSQL & ",tb1.J001012 as tb1_J001012"
        strSQL = strSQL & ",tb1.J001013 as tb1_J001013"
        strSQL = strSQL & ",tb1.J001014 as tb1_J001014"
        strSQL = strSQL & ",tb1.J001015 as tb1_J001015"
        strSQL = strSQL & ",tb1.J001016 as tb1_J001016"
        strSQL = strSQL & ",tb1.J001017 as tb1_J001017"
        strSQL = strSQL & ",tb1.J001018 as tb1_J001018"
        strSQL = strSQL & ",tb1.J001019 as tb1_J001019"
        strSQL = strSQL & ",tb1.J001020 as tb1_J001020"
        strSQL = strSQL & ",tb1.J001201 as tb1_J001201"
        strSQL = strSQL & ",tb1.J001202 as tb1_J001202"
        strSQL = strSQL & ",tb1.J001203 as tb1_J001203"
        strSQL = strSQL & ",tb1.J001204 as tb1_J001204"
        strSQL = strSQL & ",tb1.J001205 as tb1_J001205"
        strSQL = strSQL & ",tb1.J001206 as tb1_J001206"
        strSQL = strSQL & ",tb1.J001207 as tb1_J001207"
        strSQL = strSQL & ",tb1.J001208 as tb1_J001208"
        strSQL = strSQL & ",tb1.J001209 as tb1_J001209"
        strSQL = strSQL & ",tb1.J001210 as tb1_J001210"
        strSQL = strSQL & ",tb1.J001211 as tb1_J001211"
        strSQL = strSQL & ",tb1.J001212 as tb1_J001212"
        strSQL = strSQL & ",tb1.J001213 as tb1_J001213"
        strSQL = strSQL & ",tb1.J001214 as tb1_J001214"
        strSQL = strSQL & ",tb1.J001215 as tb1_J001215"
        strSQL = strSQL & ",tb1.J001216 as tb1_J001216"
        strSQL = strSQL & ",tb1.J001217 as tb1_J001217"
        strSQL = strSQL & ",tb1.J001218 as tb1_J001218"
        strSQL = strSQL & ",tb1.J001219 as tb1_J001219"
        strSQL = strSQL & ",tb1.J001220 as tb1_J001220"
        strSQL = strSQL & ",tb1.J001301 as tb1_J001301"
        strSQL = strSQL & ",tb1.J001302 as tb1_J001302"
        strSQL = strSQL & ",tb1.J001303 as tb1_J001303"
        strSQL = strSQL & ",tb1.J001304 as tb1_J001304"
        strSQL = strSQL & ",tb1.J001305 as tb1_J001305"
        strSQL = strSQL & ",tb1.J001306 as tb1_J001306"
        strSQL = strSQL & ",tb1.J001307 as tb1_J001307"
        strSQL = strSQL & ",tb1.J001308 as tb1_J001308"
        strSQL = strSQL & ",tb1.J001309 as tb1_J001309"
        strSQL = strSQL & ",tb1.J001310 as tb1_J001310"
        strSQL = strSQL & ",tb1.J001311 as tb1_J001311"
        strSQL = strSQL & ",tb1.J001312 as tb1_J001312"
        strSQL = strSQL & ",tb1.J001313 as tb1_J001313"
        strSQL = strSQL & ",tb1.J001314 as tb1_J001314"
        strSQL = strSQL & ",tb1.J001315 as tb1_J001315"
        strSQL = strSQL & ",tb1.J001316 as tb1_J001316"
        strSQL = strSQL & ",tb1.J001317 as tb1_J001317"
        strSQL = strSQL & ",tb1.J001318 as tb1_J001318"
        strSQL = strSQL & ",tb1.J001319 as tb1_J001319"
        strSQL = strSQL & ",tb1.J001320 as tb1_J001320"
        strSQL = strSQL & ",tb1.J001401 as tb1_J001401"
        strSQL = strSQL & ",tb1.J001402 as tb1_J001402"
        strSQL = strSQL & ",tb1.J001403 as tb1_J001403"
        strSQL = strSQL & ",tb1.J001404 as tb1_J001404"
        strSQL = strSQL & ",tb1.J001405 as tb1_J001405"
        strSQL = strSQL & ",tb1.J001406 as tb1_J001406"
        strSQL = strSQL & ",tb1.J001407 as tb1_J001407"
        strSQL = strSQL & ",tb1.J001408 as tb1_J001408"
        strSQL = strSQL & ",tb1.J001409 as tb1_J001409"
        strSQL = strSQL & ",tb1.J001410 as tb1_J001410"
        strSQL = strSQL & ",tb1.J001411 as tb1_J001411"
        strSQL = strSQL & ",tb1.J001412 as tb1_J001412"
        strSQL = strSQL & ",tb1.J001413 as tb1_J001413"
        strSQL = strSQL & ",tb1.J001414 as tb1_J001414"
        strSQL = strSQL & ",tb1.J001415 as tb1_J001415"
        strSQL = strSQL & ",tb1.J001416 as tb1_J001416"
        strSQL = strSQL & ",tb1.J001417 as tb1_J001417"
        strSQL = strSQL & ",tb1.J001418 as tb1_J001418"
        strSQL = strSQL & ",tb1.J001419 as tb1_J001419"
        strSQL = strSQL & ",tb1.J001420 as tb1_J001420"
        strSQL = strSQL & ",tb1.J001501 as tb1_J001501"
        strSQL = strSQL & ",tb1.J001502 as tb1_J001502"
        strSQL = strSQL & ",tb1.J001503 as tb1_J001503"
        strSQL = strSQL & ",tb1.J001504 as tb1_J001504"
        strSQL = strSQL & ",tb1.J001505 as tb1_J001505"
        strSQL = strSQL & ",tb1.J001506 as tb1_J001506"
        strSQL = strSQL & ",tb1.J001507 as tb1_J001507"
        strSQL = strSQL & ",tb1.J001508 as tb1_J001508"
        strSQL = strSQL & ",tb1.J001509 as tb1_J001509"
        strSQL = strSQL & ",tb1.J001510 as tb1_J001510"
        strSQL = strSQL & ",tb1.J001511 as tb1_J001511"
        strSQL = strSQL & ",tb1.J001512 as tb1_J001512"
        strSQL = strSQL & ",tb1.J001513 as tb1_J001513"
        strSQL = strSQL & ",tb1.J001514 as tb1_J001514"
        strSQL = strSQL & ",tb1.J001515 as tb1_J001515"
        strSQL = strSQL & ",tb1.J001516 as tb1_J001516"
        strSQL = strSQL & ",tb1.J001517 as tb1_J001517"
        strSQL = strSQL & ",tb1.J001518 as tb1_J001518"
        strSQL = strSQL & ",tb1.J001519 as tb1_J001519"
        strSQL = strSQL & ",tb1.J001520 as tb1_J001520"
        strSQL = strSQL & ",tb1.J001601 as tb1_J001601"
        strSQL = strSQL & ",tb1.J001602 as tb1_J001602"
        strSQL = strSQL & ",tb1.J001603 as tb1_J001603"
        strSQL = strSQL & ",tb1.J001604 as tb1_J001604"
        strSQL = strSQL & ",tb1.J001605 as tb1_J001605"
        strSQL = strSQL & ",tb1.J001606 as tb1_J001606"
        strSQL = strSQL & ",tb1.J001607 as tb1_J001607"
        strSQL = strSQL & ",tb1.J001608 as tb1_J001608"
        strSQL = strSQL & ",tb1.J001609 as tb1_J001609"
        strSQL = strSQL & ",tb1.J001610 as tb1_J001610"
        strSQL = strSQL & ",tb1.J001611 as tb1_J001611"
        strSQL = strSQL & ",tb1.J001612 as tb1_J001612"
        strSQL = strSQL & ",tb1.J001613 as tb1_J001613"
        strSQL = strSQL & ",tb1.J001614 as tb1_J001614"
        strSQL = strSQL & ",tb1.J001615 as tb1_J001615"
        strSQL = strSQL & ",tb1.J001616 as tb1_J001616"
        strSQL = strSQL & ",tb1.J001617 as tb1_J001617"
        strSQL = strSQL & ",tb1.J001618 as tb1_J001618"
        strSQL = strSQL & ",tb1.J001619 as tb1_J001619"
        strSQL = strSQL & ",tb1.J001620 as tb1_J001620"
        strSQL = strSQL & ",tb1.J001801 as tb1_J001801"
        strSQL = strSQL & ",tb1.J001802 as tb1_J001802"
        strSQL = strSQL & ",tb1.J001803 as tb1_J001803"
        strSQL = strSQL & ",tb1.J001804 as tb1_J001804"
        strSQL = strSQL & ",tb1.J001805 as tb1_J001805"
        strSQL = strSQL & ",tb1.J001806 as tb1_J001806"
        strSQL = strSQL & ",tb1.J001807 as tb1_J001807"
        strSQL = strSQL & ",tb1.J001808 as tb1_J001808"
        strSQL = strSQL & ",tb1.J001809 as tb1_J001809"
        strSQL = strSQL & ",tb1.J001810 as tb1_J001810"
        strSQL = strSQL & ",tb1.J001811 as tb1_J001811"
        strSQL = strSQL & ",tb1.J001812 as tb1_J001812"
        strSQL = strSQL & ",tb1.J001813 as tb1_J001813"
        strSQL = strSQL & ",tb1.J001814 as tb1_J001814"
        strSQL = strSQL & ",tb1.J001815 as tb1_J001815"
        strSQL = strSQL & ",tb1.J001816 as tb1_J001816"
        strSQL = strSQL & ",tb1.J001817 as tb1_J001817"
        strSQL = strSQL & ",tb1.J001818 as tb1_J001818"
        strSQL = strSQL & ",tb1.J001819 as tb1_J001819"
        strSQL = strSQL & ",tb1.J001820 as tb1_J001820"
        ' J0210 sits alone between the twenty-column groups and the paired groups that follow.
        strSQL = strSQL & ",tb1.J0210 as tb1_J0210"
        ' From here J0017xx and J0019xx alternate by suffix (1701, 1901, 1702, 1902 ... 1720,
        ' 1920), so each pair shares its last two digits.
        strSQL = strSQL & ",tb1.J001701 as tb1_J001701"
        strSQL = strSQL & ",tb1.J001901 as tb1_J001901"
        strSQL = strSQL & ",tb1.J001702 as tb1_J001702"
        strSQL = strSQL & ",tb1.J001902 as tb1_J001902"
        strSQL = strSQL & ",tb1.J001703 as tb1_J001703"
        strSQL = strSQL & ",tb1.J001903 as tb1_J001903"
        strSQL = strSQL & ",tb1.J001704 as tb1_J001704"
        strSQL = strSQL & ",tb1.J001904 as tb1_J001904"
        strSQL = strSQL & ",tb1.J001705 as tb1_J001705"
        strSQL = strSQL & ",tb1.J001905 as tb1_J001905"
        strSQL = strSQL & ",tb1.J001706 as tb1_J001706"
        strSQL = strSQL & ",tb1.J001906 as tb1_J001906"
        strSQL = strSQL & ",tb1.J001707 as tb1_J001707"
        strSQL = strSQL & ",tb1.J001907 as tb1_J001907"
        strSQL = strSQL & ",tb1.J001708 as tb1_J001708"
        strSQL = strSQL & ",tb1.J001908 as tb1_J001908"
        strSQL = strSQL & ",tb1.J001709 as tb1_J001709"
        strSQL = strSQL & ",tb1.J001909 as tb1_J001909"
        strSQL = strSQL & ",tb1.J001710 as tb1_J001710"
        strSQL = strSQL & ",tb1.J001910 as tb1_J001910"
        strSQL = strSQL & ",tb1.J001711 as tb1_J001711"
        strSQL = strSQL & ",tb1.J001911 as tb1_J001911"
        strSQL = strSQL & ",tb1.J001712 as tb1_J001712"
        strSQL = strSQL & ",tb1.J001912 as tb1_J001912"
        strSQL = strSQL & ",tb1.J001713 as tb1_J001713"
        strSQL = strSQL & ",tb1.J001913 as tb1_J001913"
        strSQL = strSQL & ",tb1.J001714 as tb1_J001714"
        strSQL = strSQL & ",tb1.J001914 as tb1_J001914"
        strSQL = strSQL & ",tb1.J001715 as tb1_J001715"
        strSQL = strSQL & ",tb1.J001915 as tb1_J001915"
        strSQL = strSQL & ",tb1.J001716 as tb1_J001716"
        strSQL = strSQL & ",tb1.J001916 as tb1_J001916"
        strSQL = strSQL & ",tb1.J001717 as tb1_J001717"
        strSQL = strSQL & ",tb1.J001917 as tb1_J001917"
        strSQL = strSQL & ",tb1.J001718 as tb1_J001718"
        strSQL = strSQL & ",tb1.J001918 as tb1_J001918"
        strSQL = strSQL & ",tb1.J001719 as tb1_J001719"
        strSQL = strSQL & ",tb1.J001919 as tb1_J001919"
        strSQL = strSQL & ",tb1.J001720 as tb1_J001720"
        strSQL = strSQL & ",tb1.J001920 as tb1_J001920"
        'V2.3 END
        strSQL = strSQL & ",tb1.J0211 as tb1_J0211"
        strSQL = strSQL & ",tb1.J0217 as tb1_J0217"
        strSQL = strSQL & ",tb1.J0219 as tb1_J0219"
        strSQL = strSQL & ",tb1.J0220 as tb1_J0220"
        ' UPDCHK is fetched along with the data fields, after J0211, J0217, J0219 and J0220.
        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"
        'V2.0 Start
        '抽出に必要なテーブルを記述
        strSQL = strSQL & " from JISY05 as tb1"

        '抽出条件値を記述
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " &
                                " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and " &
                                " tb1.HCD between 300 and 887"
        ' The where clause above quotes only the NENDO value; TCD and HCD are inserted as bare
        ' numbers, and HCD must also lie between 300 and 887 inclusive, so with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 500
        ' a matching row is returned, while 299 or 900 gives an empty result even when the row
        ' exists.
        strSQL = strSQL & ";"
        'V2.0 End

        Sql_Select_Set = strSQL

    End Function
#End Region

End Class
