' Collects yearly summary rows for one prefecture, and optionally one insurer, and turns each into
' one row of formatted fields in the class-level array JISYFDW. DJOY07032F02 reads the qualifying
' DIV 8 rows of JISY08F111. For each row it runs two more queries on the same NENDO, TCD and HCD:
' one for the DIV 9 row of JISY08F111 and one for the JISY08F112 row. Values from all three are
' written as padded text or 13-character signed numbers at fixed column positions of row OUTCNT.
' Option Strict Off is what allows the late-bound comparisons of strings and reader items with 0,
' and the implicit conversions passed to Decimal.Parse.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.Odbc
Imports System
Imports System.Math

Partial Public Class FPDCLASSjH30

    '*********************************************************************************
    '*　処理内容　:　中間（往診、訪問の集計）結合処理 ①
    '*
    '*　引数　　　:
    '*
    '*　戻り値　　:　true   手続きＯＫ  false  手続きエラー
    '*
    '*　備考　　　:
    '*
    '*********************************************************************************
    Public Function DJOY07032F02(ByVal g開始年度 As String, ByVal g終了年度 As String,
                           ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        DJOY07032F02 = False
        ' Outer reader over the DIV 8 rows. It stays open while myReader08F runs the two follow-up
        ' queries for each of its rows.
        Dim myReader08 As OdbcDataReader = Nothing
        ' One reader variable is reused for both follow-up queries of every outer row. It is
        ' disposed before each reuse and once more in Finally.
        Dim myReader08F As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strWK As String = ""
        ' Holds the current row's NENDO as a Date, so the follow-up queries can match it with a
        ' fixed "yyyy/MM/dd" text.
        Dim wk_nendo As Date

        '*** SQL文 ***
        strSQL = "Select "
        ' Every column gets a tb1_ alias, and the loop reads values only by these alias names, so
        ' renaming an alias means changing the matching Item lookups.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "

        strSQL = strSQL & " from JISY08F111 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture. Otherwise the query is
        ' narrowed to that one HCD. All other conditions are the same in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year texts are doubled so they stay inside the SQL literals.
            ' TCD goes through Val, so non-numeric text becomes 0 and matches no prefecture 0 rows
            ' unless such rows exist. Rows must also exist in 保険者マスタ, have J_FPD = 1 in 報告マスタ, and
            ' have an HCD outside 901 to 914.
            strSQL = strSQL & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
            & " and   tb1.DIV=8" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " _
            & "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " _
            & "tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' HCD is compared as a number here, through Val. The exclusion list below still
            ' compares HCD with quoted texts.
            strSQL = strSQL & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
            & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
            & "   and   tb1.DIV=8" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " _
            & "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " _
            & "tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        Try
            myReader08 = dbj.ExecuteSql2(strSQL)

            With myReader08
                ' When no row qualifies, nothing is appended to JISYFDW and the method still
                ' returns True.
                If .HasRows = False Then

                Else
                    While .Read()
                        ' NENDO is converted to Date here. The follow-up WHERE clauses need its
                        ' exact text form to find the same year.
                        wk_nendo = .Item("tb1_NENDO")
                        '**** 外来 ***
                        strWK = ""

                        strWK = strWK & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"

                        strWK = strWK & " FROM JISY08F111 As t1"

                        ' TCD and HCD are inserted without quotes, as the values read from the
                        ' outer row, so the follow-up queries compare them as numbers.
                        strWK = strWK & " WHERE " _
                        & " t1.NENDO='" & wk_nendo.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & .Item("tb1_TCD") _
                        & " AND t1.HCD=" & .Item("tb1_HCD")
                        ' The SQL expression 1+8 evaluates to 9, so this query fetches the DIV 9
                        ' companion of the DIV 8 row being processed.
                        strWK = strWK & " AND t1.DIV=1+8"

                        ' The previous reader is disposed before the variable is reassigned.
                        ' Otherwise each loop pass would leave two readers open.
                        If myReader08F IsNot Nothing Then myReader08F.Dispose()
                        myReader08F = dbj.ExecuteSql2(strWK)

                        ' Only indexes 0 to 9 are filled. An entry keeps its start value ("0" for
                        ' an amount) when no matching row exists or the column is NULL.
                        Dim a_外来div017 As String() = New String(10) {}
                        For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                            a_外来div017(k) = "0"
                        Next
                        With myReader08F
                            ' Only the first matching row is used. Any further rows with the same
                            ' key are ignored.
                            If .HasRows = True AndAlso .Read() Then
                                If IsDBNull(myReader08F.Item("t1_J0001")) = False Then a_外来div017(0) = myReader08F.Item("t1_J0001") ' div01 = 1
                                If IsDBNull(myReader08F.Item("t1_J0011")) = False Then a_外来div017(1) = myReader08F.Item("t1_J0011") ' 入院日数
                                If IsDBNull(myReader08F.Item("t1_J0012")) = False Then a_外来div017(2) = myReader08F.Item("t1_J0012") ' 件数
                                If IsDBNull(myReader08F.Item("t1_J0013")) = False Then a_外来div017(3) = myReader08F.Item("t1_J0013") ' 日数
                                If IsDBNull(myReader08F.Item("t1_J0014")) = False Then a_外来div017(4) = myReader08F.Item("t1_J0014") ' 点数
                                If IsDBNull(myReader08F.Item("t1_J0015")) = False Then a_外来div017(5) = myReader08F.Item("t1_J0015") ' 日数
                                If IsDBNull(myReader08F.Item("t1_J0016")) = False Then a_外来div017(6) = myReader08F.Item("t1_J0016") ' 点数
                                If IsDBNull(myReader08F.Item("t1_J0017")) = False Then a_外来div017(7) = myReader08F.Item("t1_J0017") ' 平均日数
                                If IsDBNull(myReader08F.Item("t1_J0018")) = False Then a_外来div017(8) = myReader08F.Item("t1_J0018") ' 平均所用日数
                                If IsDBNull(myReader08F.Item("t1_J0019")) = False Then a_外来div017(9) = myReader08F.Item("t1_J0019") ' 1件当
                            End If
                        End With

                        '*** 入院時食事療養比 ***
                        strWK = ""
                        strWK = strWK & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"

                        strWK = strWK & " FROM JISY08F112 As t1"

                        ' This query has no DIV condition, so the first JISY08F112 row for the
                        ' year, prefecture and insurer is taken, whatever its DIV.
                        strWK = strWK & " WHERE " _
                        & " t1.NENDO='" & wk_nendo.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & .Item("tb1_TCD") _
                        & " AND t1.HCD=" & .Item("tb1_HCD")

                        If myReader08F IsNot Nothing Then myReader08F.Dispose()
                        myReader08F = dbj.ExecuteSql2(strWK)

                        ' Only indexes 0 to 7 are filled, and J1507 is not read. Entries stay
                        ' "0" when no row or a NULL column is found.
                        Dim a_食事work As String() = New String(8) {}
                        ' Every used entry starts at "0", so a missing JISY08F112 row gives eight
                        ' zero fields in columns 95 to 102.
                        For k As Integer = 0 To 7
                            a_食事work(k) = "0"
                        Next
                        With myReader08F
                            If .HasRows = True AndAlso .Read() Then
                                If IsDBNull(myReader08F.Item("t1_J1501")) = False Then a_食事work(0) = myReader08F.Item("t1_J1501") ' 食事件数
                                If IsDBNull(myReader08F.Item("t1_J1502")) = False Then a_食事work(1) = myReader08F.Item("t1_J1502") ' 食事日数
                                If IsDBNull(myReader08F.Item("t1_J1503")) = False Then a_食事work(2) = myReader08F.Item("t1_J1503") ' 食事金額
                                If IsDBNull(myReader08F.Item("t1_J1504")) = False Then a_食事work(3) = myReader08F.Item("t1_J1504") ' 特別食件数
                                If IsDBNull(myReader08F.Item("t1_J1505")) = False Then a_食事work(4) = myReader08F.Item("t1_J1505") ' 特別食日数
                                If IsDBNull(myReader08F.Item("t1_J1506")) = False Then a_食事work(5) = myReader08F.Item("t1_J1506") ' 特別食金額
                                If IsDBNull(myReader08F.Item("t1_J1508")) = False Then a_食事work(6) = myReader08F.Item("t1_J1508") ' 差額徴収件数
                                If IsDBNull(myReader08F.Item("t1_J1509")) = False Then a_食事work(7) = myReader08F.Item("t1_J1509") ' 差額徴収
                            End If
                        End With

                        ' These locals fix the mapping used below. Text index 0 goes to column 48,
                        ' indexes 1 to 9 go to columns 86 to 94, and meal indexes 0 to 7 go to
                        ' columns 95 to 102.
                        Dim div01_t1 As String = a_外来div017(0)
                        Dim div01_t2 As String = a_外来div017(1)
                        Dim div01_t3 As String = a_外来div017(2)
                        Dim div01_t4 As String = a_外来div017(3)
                        Dim div01_t5 As String = a_外来div017(4)
                        Dim div01_t6 As String = a_外来div017(5)
                        Dim div01_t7 As String = a_外来div017(6)
                        Dim div01_t8 As String = a_外来div017(7)
                        Dim div01_t9 As String = a_外来div017(8)
                        Dim div01_t10 As String = a_外来div017(9)

                        Dim div15_t1 As String = a_食事work(0)
                        Dim div15_t2 As String = a_食事work(1)
                        Dim div15_t3 As String = a_食事work(2)
                        Dim div15_t4 As String = a_食事work(3)
                        Dim div15_t5 As String = a_食事work(4)
                        Dim div15_t6 As String = a_食事work(5)
                        Dim div15_t7 As String = a_食事work(6)
                        Dim div15_t8 As String = a_食事work(7)

                        '*** データセット ***
                        OUTCNT += 1

                        ' With Preserve, only the last dimension may change. Any other ReDim of
                        ' JISYFDW must keep 200 as the first bound. Rows already stored at lower
                        ' OUTCNT indexes, including those from earlier calls, are kept.
                        ReDim Preserve JISYFDW(200, OUTCNT)
                        ' Only the two-digit year is kept. A NENDO in 2021 gives "21".
                        JISYFDW(0, OUTCNT) = Date.Parse(myReader08.Item("tb1_NENDO")).ToString("yy")                            ' 年度            c1
                        ' Prefecture number padded to two digits, so 7 becomes "07".
                        JISYFDW(1, OUTCNT) = Val(myReader08.Item("tb1_TCD")).ToString("00")                                     ' 都道府県番号    c2
                        ' Insurer number padded to three digits, so 45 becomes "045".
                        JISYFDW(2, OUTCNT) = Val(myReader08.Item("tb1_HCD")).ToString("000")                                    ' 保険者番号      ｙ5
                        JISYFDW(3, OUTCNT) = "02"                                                                               ' レコード区分    c1
                        ' The creation date is today's date when this row is built, in yyMMdd
                        ' form, not the NENDO date.
                        JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                      ' 作成年月日      ｙ5
                        ' The insurer's DIV is looked up by HCD and TCD, and formatted
                        ' with "0".
                        JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader08.Item("tb1_HCD") & " and TCD=" & myReader08.Item("tb1_TCD"))).ToString("0")             ' 区分
                        ' Column 6 is filled with 84 spaces as a fixed filler field.
                        JISYFDW(6, OUTCNT) = New String(" ", 84)                                                                ' 空白
                        ' Text fields are right-padded with spaces to a LenB of 10. A value whose
                        ' LenB is 7 gets 3 spaces, and a value with LenB of 10 or more is kept
                        ' unchanged.
                        JISYFDW(47, OUTCNT) = If(LenB(myReader08.Item("tb1_J0001")) < 10, myReader08.Item("tb1_J0001") & New String(" ", 10 - LenB(myReader08.Item("tb1_J0001"))), myReader08.Item("tb1_J0001"))
                        ' Numbers become one sign character plus 12 digits of the absolute value.
                        ' A non-negative value gets "0" and a negative one gets "-", so 1234 gives
                        ' "0000000001234" and -56 gives "-000000000056". The custom format rounds
                        ' any fraction and does not cut values longer than 12 digits.
                        JISYFDW(77, OUTCNT) = If(myReader08.Item("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(myReader08.Item("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader08.Item("tb1_J0011"))).ToString("000000000000"))
                        JISYFDW(78, OUTCNT) = If(myReader08.Item("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(myReader08.Item("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader08.Item("tb1_J0012"))).ToString("000000000000"))
                        JISYFDW(79, OUTCNT) = If(myReader08.Item("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(myReader08.Item("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader08.Item("tb1_J0013"))).ToString("000000000000"))
                        JISYFDW(80, OUTCNT) = If(myReader08.Item("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(myReader08.Item("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader08.Item("tb1_J0014"))).ToString("000000000000"))
                        JISYFDW(81, OUTCNT) = If(myReader08.Item("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(myReader08.Item("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader08.Item("tb1_J0015"))).ToString("000000000000"))
                        JISYFDW(82, OUTCNT) = If(myReader08.Item("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(myReader08.Item("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader08.Item("tb1_J0016"))).ToString("000000000000"))
                        ' J0017 alone is multiplied by 100000 before formatting, which keeps five
                        ' decimal places as whole digits. For example, 1.5 becomes
                        ' "0000000150000".
                        JISYFDW(83, OUTCNT) = If(myReader08.Item("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(myReader08.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader08.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                        JISYFDW(84, OUTCNT) = If(myReader08.Item("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(myReader08.Item("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader08.Item("tb1_J0018"))).ToString("000000000000"))
                        JISYFDW(85, OUTCNT) = If(myReader08.Item("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(myReader08.Item("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader08.Item("tb1_J0019"))).ToString("000000000000"))


                        ' The DIV 9 counterpart of column 47 uses the same padding to a LenB of
                        ' 10.
                        JISYFDW(48, OUTCNT) = If(LenB(div01_t1) < 10, div01_t1 & New String(" ", 10 - LenB(div01_t1)), div01_t1)

                        ' div01_t2 is a String, so the comparison with 0 relies on late-bound
                        ' conversion to a number. "0", set when nothing was read, gives
                        ' "0000000000000".
                        JISYFDW(86, OUTCNT) = If(div01_t2 >= 0, "0" & Abs(Decimal.Parse(div01_t2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div01_t2)).ToString("000000000000"))
                        JISYFDW(87, OUTCNT) = If(div01_t3 >= 0, "0" & Abs(Decimal.Parse(div01_t3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div01_t3)).ToString("000000000000"))
                        JISYFDW(88, OUTCNT) = If(div01_t4 >= 0, "0" & Abs(Decimal.Parse(div01_t4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div01_t4)).ToString("000000000000"))
                        JISYFDW(89, OUTCNT) = If(div01_t5 >= 0, "0" & Abs(Decimal.Parse(div01_t5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div01_t5)).ToString("000000000000"))
                        JISYFDW(90, OUTCNT) = If(div01_t6 >= 0, "0" & Abs(Decimal.Parse(div01_t6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div01_t6)).ToString("000000000000"))
                        JISYFDW(91, OUTCNT) = If(div01_t7 >= 0, "0" & Abs(Decimal.Parse(div01_t7)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div01_t7)).ToString("000000000000"))
                        ' The DIV 9 J0017 value gets the same ×100000 scaling as column 83, so
                        ' both average fields have the same layout.
                        JISYFDW(92, OUTCNT) = If(div01_t8 >= 0, "0" & Abs(Decimal.Parse(div01_t8 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div01_t8 * 100000)).ToString("000000000000"))
                        JISYFDW(93, OUTCNT) = If(div01_t9 >= 0, "0" & Abs(Decimal.Parse(div01_t9)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div01_t9)).ToString("000000000000"))
                        JISYFDW(94, OUTCNT) = If(div01_t10 >= 0, "0" & Abs(Decimal.Parse(div01_t10)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div01_t10)).ToString("000000000000"))

                        ' The meal figures from JISY08F112 use the same 13-character signed
                        ' layout, with no scaling.
                        JISYFDW(95, OUTCNT) = If(div15_t1 >= 0, "0" & Abs(Decimal.Parse(div15_t1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div15_t1)).ToString("000000000000"))
                        JISYFDW(96, OUTCNT) = If(div15_t2 >= 0, "0" & Abs(Decimal.Parse(div15_t2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div15_t2)).ToString("000000000000"))
                        JISYFDW(97, OUTCNT) = If(div15_t3 >= 0, "0" & Abs(Decimal.Parse(div15_t3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div15_t3)).ToString("000000000000"))
                        JISYFDW(98, OUTCNT) = If(div15_t4 >= 0, "0" & Abs(Decimal.Parse(div15_t4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div15_t4)).ToString("000000000000"))
                        JISYFDW(99, OUTCNT) = If(div15_t5 >= 0, "0" & Abs(Decimal.Parse(div15_t5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div15_t5)).ToString("000000000000"))
                        JISYFDW(100, OUTCNT) = If(div15_t6 >= 0, "0" & Abs(Decimal.Parse(div15_t6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div15_t6)).ToString("000000000000"))
                        JISYFDW(101, OUTCNT) = If(div15_t7 >= 0, "0" & Abs(Decimal.Parse(div15_t7)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div15_t7)).ToString("000000000000"))
                        JISYFDW(102, OUTCNT) = If(div15_t8 >= 0, "0" & Abs(Decimal.Parse(div15_t8)).ToString("000000000000"), "-" & Abs(Decimal.Parse(div15_t8)).ToString("000000000000"))

                    End While
                End If
            End With

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException. Rows already written and the OUTCNT increments stay in place.
            Throw New Exception("DJOY07032F02 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so neither the last follow-up reader nor the outer
            ' reader is left open.
            If myReader08F IsNot Nothing Then myReader08F.Dispose()
            If myReader08 IsNot Nothing Then
                myReader08.Dispose()
            End If
        End Try
        ' This line is reached only when the Try block finished without an exception. Any failure
        ' leaves the method through the rethrow instead of by returning a value.
        DJOY07032F02 = True

    End Function

End Class
