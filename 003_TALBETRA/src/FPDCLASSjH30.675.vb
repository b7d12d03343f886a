' Reads business-report rows for a range of years, a prefecture and a KBN value from JISY08KF741,
' and adds each row as a fixed-width record to the class array JISYFDW, with OUTCNT counting the
' records. For each summary row, two more queries use the same year, TCD, HCD and KBN keys. One
' fetches income detail from the same table with DIV 36, and the other fetches expense detail from
' JISY08KF742. Each record holds header fields, a padded text value, and signed 13-character
' amounts for summary, income and expense. The function only returns True, so callers read the
' results from JISYFDW and OUTCNT.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 事業報告データ取得
    ''' </summary>
    Public Function DJOY070411F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader for the summary query. It stays open while the loop runs the detail queries.
        Dim RS As OdbcDataReader = Nothing
        ' A single reader is reused for both detail queries in every iteration. It is disposed
        ' before each reuse and again in Finally.
        Dim RS1 As OdbcDataReader = Nothing

        Dim x As String = ""
        Dim wNENDO As Date
        Dim SQL1 As String = ""

        ' The select list returns the summary columns under tb1_ aliases, and the loop reads them
        ' back by those names.
        x = "Select "
        x = x & " tb1.NENDO As tb1_NENDO"
        x = x & ", tb1.TCD As tb1_TCD"
        x = x & ", tb1.HCD As tb1_HCD"
        x = x & ", tb1.J0001 As tb1_J0001"  'tb1==JISy08==
        x = x & ", tb1.J0011 As tb1_J0011"
        x = x & ", tb1.J0012 As tb1_J0012"
        x = x & ", tb1.J0013 As tb1_J0013"
        x = x & ", tb1.J0014 As tb1_J0014"
        x = x & ", tb1.J0015 As tb1_J0015"
        x = x & ", tb1.J0017 As tb1_J0017"
        x = x & ", tb1.J0018 As tb1_J0018"
        x = x & ", tb1.J0019 As tb1_J0019"

        x = x & ", tb1.NENDO  As tb1_NENDO "
        x = x & ", tb1.TCD  As tb1_TCD "
        x = x & ", tb1.HCD  As tb1_HCD "
        x = x & ", tb1.KBN  As tb1_KBN "
        x = x & ", tb1.KBN As tb1_KBN"
        x = x & " from JISY08KF741 As tb1 "

        ' An empty insurer number selects every qualifying insurer in the prefecture. Any other
        ' value limits the query to that one HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            x = x & " where "
            ' Quotes in the year bounds are doubled so they stay inside the SQL string literals.
            x = x & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            x = x & "   and "
            ' Val turns the prefecture text into a number, so "07" becomes TCD=7 and non-numeric
            ' text becomes TCD=0.
            x = x & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            x = x & "  and "
            x = x & "  tb1.DIV=35"
            x = x & " and "
            x = x & " "
            ' A row qualifies only if its HCD and TCD pair exists in the insurer master.
            x = x & " EXISTS"
            x = x & "(SELECT HCD FROM 保険者マスタ WHERE "
            x = x & "HCD =  tb1.HCD and TCD=tb1.TCD" & ")"
            x = x & "  and "
            x = x & "  "
            ' The scalar subquery must return 1. When no report-master row exists it yields NULL,
            ' and NULL = 1 is not true, so the row is dropped.
            x = x & "(select J_FPD from 報告マスタ"
            x = x & " where TCD=tb1.TCD "
            x = x & "  and "
            x = x & "  "
            x = x & "HCD=tb1.HCD" & ")" & "=1"
            x = x & " and "
            ' Insurer codes 901 through 914 are always excluded, whichever branch is taken.
            x = x & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
            x = x & "   and "
            x = x & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        Else
            x = x & " where "
            x = x & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            x = x & "   and "
            x = x & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            x = x & "   and "
            ' This branch differs from the one above only by this HCD filter. Any change to the
            ' shared conditions must be made in both branches.
            x = x & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            x = x & "   and "
            x = x & "  tb1.DIV=35"
            x = x & " and "
            x = x & " "
            x = x & " EXISTS"
            x = x & "(SELECT HCD FROM 保険者マスタ WHERE "
            x = x & "HCD =  tb1.HCD and TCD=tb1.TCD" & ")"
            x = x & "  and "
            x = x & "  "
            x = x & "(select J_FPD from 報告マスタ"
            x = x & " where TCD=tb1.TCD "
            x = x & "  and "
            x = x & "  "
            x = x & "HCD=tb1.HCD" & ")" & "=1"
            x = x & " and "
            x = x & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
            x = x & "   and "
            x = x & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If

        Try
            ' The result is cast to OdbcDataReader. Any other type fails the cast and is handled
            ' by the Catch below.
            RS = CType(dbj.ExecuteSql2(x), OdbcDataReader)

            ' With no matching rows, nothing is added, and JISYFDW and OUTCNT keep their previous
            ' contents.
            If RS.HasRows Then

                While RS.Read
                    ' The year column must hold a date value. It is reused as the key for both
                    ' detail queries.
                    wNENDO = CType(RS("tb1_NENDO"), Date)

                    SQL1 = ""
                    SQL1 = SQL1 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQL1 = SQL1 & " FROM JISY08KF741 As t1"

                    SQL1 = SQL1 & " WHERE " & " "
                    ' The slash in this custom format is replaced by the current culture's date
                    ' separator.
                    SQL1 = SQL1 & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "'"
                    ' The keys come from the current summary row, so the detail rows match the
                    ' same year, prefecture, insurer and KBN.
                    SQL1 = SQL1 & " AND t1.TCD=" & RS("tb1_TCD")
                    SQL1 = SQL1 & " AND t1.HCD=" & RS("tb1_HCD")

                    SQL1 = SQL1 & " AND t1.KBN " & "  = '" & RS("tb1_KBN") & "'"

                    ' The income detail sits in the same table under DIV 36, next to the summary's
                    ' DIV 35.
                    SQL1 = SQL1 & " AND t1.DIV=1+35"

                    ' Releases the previous reader, which holds the last iteration's expense
                    ' query, before a new query opens.
                    If RS1 IsNot Nothing Then RS1.Dispose()
                    RS1 = CType(dbj.ExecuteSql2(SQL1), OdbcDataReader)

                    ' The array holds ten slots, but only 0 to 8 are used. A slot keeps its start value
                    ' when no detail row exists or the column is DBNull. The formatting below
                    ' parses every slot, so each one must hold a number by then.
                    Dim wDATA1(9) As String '収入
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        wDATA1(k) = "0"
                    Next
                    ' Only the first matching detail row is read and any further rows are ignored.
                    ' If no row exists, the slots keep their start values.
                    If RS1.HasRows AndAlso RS1.Read() Then
                        If IsDBNull(RS1("t1_J0001")) = False Then
                            wDATA1(0) = RS1("t1_J0001")
                        End If
                        If IsDBNull(RS1("t1_J0011")) = False Then
                            wDATA1(1) = RS1("t1_J0011")
                        End If
                        If IsDBNull(RS1("t1_J0012")) = False Then
                            wDATA1(2) = RS1("t1_J0012")
                        End If
                        If IsDBNull(RS1("t1_J0013")) = False Then
                            wDATA1(3) = RS1("t1_J0013")
                        End If
                        If IsDBNull(RS1("t1_J0014")) = False Then
                            wDATA1(4) = RS1("t1_J0014")
                        End If
                        If IsDBNull(RS1("t1_J0015")) = False Then
                            wDATA1(5) = RS1("t1_J0015")
                        End If
                        If IsDBNull(RS1("t1_J0017")) = False Then
                            wDATA1(6) = RS1("t1_J0017")
                        End If
                        If IsDBNull(RS1("t1_J0018")) = False Then
                            wDATA1(7) = RS1("t1_J0018")
                        End If
                        If IsDBNull(RS1("t1_J0019")) = False Then
                            wDATA1(8) = RS1("t1_J0019")
                        End If
                    End If


                    SQL1 = ""
                    SQL1 = SQL1 & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    SQL1 = SQL1 & " FROM JISY08KF742 As t1"

                    SQL1 = SQL1 & " WHERE " & " "
                    SQL1 = SQL1 & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "'"
                    SQL1 = SQL1 & " AND t1.TCD=" & RS("tb1_TCD")
                    SQL1 = SQL1 & " AND t1.HCD=" & RS("tb1_HCD")
                    ' The expense table is filtered only by year, TCD, HCD and KBN, with no DIV
                    ' condition.
                    SQL1 = SQL1 & " AND t1.KBN " & "  = '" & RS("tb1_KBN") & "'"

                    If RS1 IsNot Nothing Then RS1.Dispose()
                    RS1 = CType(dbj.ExecuteSql2(SQL1), OdbcDataReader)

                    ' This array holds eight slots, but only 0 to 6 are used. The rule about
                    ' start values and parsing from the income array applies here too.
                    Dim wDATA2(7) As String '支出
                    For k As Integer = 0 To 6
                        wDATA2(k) = "0"
                    Next
                    ' As with income, only the first expense row counts, and a missing row leaves
                    ' every slot at "0".
                    If RS1.HasRows AndAlso RS1.Read() Then
                        If IsDBNull(RS1("t1_J4501")) = False Then
                            wDATA2(0) = RS1("t1_J4501")
                        End If
                        If IsDBNull(RS1("t1_J4502")) = False Then
                            wDATA2(1) = RS1("t1_J4502")
                        End If
                        If IsDBNull(RS1("t1_J4503")) = False Then
                            wDATA2(2) = RS1("t1_J4503")
                        End If
                        If IsDBNull(RS1("t1_J4504")) = False Then
                            wDATA2(3) = RS1("t1_J4504")
                        End If
                        If IsDBNull(RS1("t1_J4505")) = False Then
                            wDATA2(4) = RS1("t1_J4505")
                        End If
                        If IsDBNull(RS1("t1_J4508")) = False Then
                            wDATA2(5) = RS1("t1_J4508")
                        End If
                        If IsDBNull(RS1("t1_J4509")) = False Then
                            wDATA2(6) = RS1("t1_J4509")
                        End If
                    End If


                    '収入内容  
                    Dim w1収入1 As String = wDATA1(0)
                    Dim w1収入2 As String = wDATA1(1)
                    Dim w1収入3 As String = wDATA1(2)
                    Dim w1収入4 As String = wDATA1(3)
                    Dim w1収入5 As String = wDATA1(4)
                    Dim w1収入6 As String = wDATA1(5)
                    Dim w1収入7 As String = wDATA1(6)
                    Dim w1収入8 As String = wDATA1(7)
                    Dim w1収入9 As String = wDATA1(8)
                    '支出内容 
                    Dim w2支出1 As String = wDATA2(0)
                    Dim w2支出2 As String = wDATA2(1)
                    Dim w2支出3 As String = wDATA2(2)
                    Dim w2支出4 As String = wDATA2(3)
                    Dim w2支出5 As String = wDATA2(4)
                    Dim w2支出6 As String = wDATA2(5)
                    Dim w2支出7 As String = wDATA2(6)

                    ' Each summary row adds one record. The record is written at the incremented
                    ' OUTCNT, which therefore always names the last filled column.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can resize only the last dimension, so fields 0 to 200 run
                    ' down the first index and each record is a column. After resizing, the header
                    ' fields are set as follows: a two-digit year (2023 gives "23"), TCD padded to
                    ' two digits (7 gives "07"), HCD padded to three digits (5 gives "005"), the
                    ' fixed kind "08", today's date as yyMMdd, the insurer master's DIV (or "0"
                    ' when empty), and 84 spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '"年度"
                    JISYFDW(0, OUTCNT) = Date.Parse(RS("tb1_NENDO")).ToString("yy")
                    '都道府県"
                    JISYFDW(1, OUTCNT) = (Val(RS("tb1_TCD"))).ToString("00")
                    '保険者"
                    JISYFDW(2, OUTCNT) = (Val(RS("tb1_HCD"))).ToString("000")
                    '基金種類
                    JISYFDW(3, OUTCNT) = "08"
                    '出力年月日
                    JISYFDW(4, OUTCNT) = Date.Today().ToString("yyMMdd")
                    'データ区分
                    '  すべてのデータについて、以下を設定する。

                    '   0：管掌地域の合計 　

                    '   1：地域における被保険者の合計(本表が地域の場合のみ）

                    '   2：地域における被保険者の合計(本表が組合の場合のみ）
                    'データ区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0")
                    '予備
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Text shorter than 10 by LenB's measure is padded with spaces to 10. Longer
                    ' text is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(RS("tb1_J0001")) < 10, RS("tb1_J0001") & New String(" "c, 10 - LenB(RS("tb1_J0001"))), RS("tb1_J0001"))

                    ' Each amount becomes a sign character ("0" when not negative, "-" when
                    ' negative) followed by 12 digits of its absolute value. So 1234 gives
                    ' "0000000001234", and -56 gives "-000000000056". The integer-only format
                    ' rounds off any fraction.
                    JISYFDW(77, OUTCNT) = If(RS("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(RS("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RS("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RS("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 1.23456 gives
                    ' "0000000123456". The same scaling applies to the matching income field 90.
                    JISYFDW(82, OUTCNT) = If(RS("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(RS("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(RS("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"))

                    '収入内容
                    JISYFDW(48, OUTCNT) = If(LenB(w1収入1) < 10, w1収入1 & New String(" "c, 10 - LenB(w1収入1)), w1収入1)
                    ' The income fields (48, 85 to 92) follow the summary fields (47, 77 to 84)
                    ' position by position, with the same padding and sign-plus-12-digit format.
                    ' Late-bound comparison converts the string slot to a number, so the start
                    ' value "0" gives "0000000000000".
                    JISYFDW(85, OUTCNT) = If(w1収入2 >= 0, "0" & Math.Abs(Decimal.Parse(w1収入2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1収入2)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(w1収入3 >= 0, "0" & Math.Abs(Decimal.Parse(w1収入3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1収入3)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(w1収入4 >= 0, "0" & Math.Abs(Decimal.Parse(w1収入4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1収入4)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w1収入5 >= 0, "0" & Math.Abs(Decimal.Parse(w1収入5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1収入5)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w1収入6 >= 0, "0" & Math.Abs(Decimal.Parse(w1収入6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1収入6)).ToString("000000000000"))
                    ' This slot holds the J0017 income value. It is scaled by 100000 to match
                    ' summary field 82.
                    JISYFDW(90, OUTCNT) = If(w1収入7 >= 0, "0" & Math.Abs(Decimal.Parse(w1収入7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1収入7 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(w1収入8 >= 0, "0" & Math.Abs(Decimal.Parse(w1収入8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1収入8)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(w1収入9 >= 0, "0" & Math.Abs(Decimal.Parse(w1収入9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1収入9)).ToString("000000000000"))
                    '支出内容
                    JISYFDW(93, OUTCNT) = If(w2支出1 >= 0, "0" & Math.Abs(Decimal.Parse(w2支出1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2支出1)).ToString("000000000000"))
                    ' The expense fields 93 to 99 take J4501 to J4505, J4508 and J4509 in that
                    ' order, in the same signed 13-character format.
                    JISYFDW(94, OUTCNT) = If(w2支出2 >= 0, "0" & Math.Abs(Decimal.Parse(w2支出2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2支出2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(w2支出3 >= 0, "0" & Math.Abs(Decimal.Parse(w2支出3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2支出3)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(w2支出4 >= 0, "0" & Math.Abs(Decimal.Parse(w2支出4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2支出4)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(w2支出5 >= 0, "0" & Math.Abs(Decimal.Parse(w2支出5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2支出5)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(w2支出6 >= 0, "0" & Math.Abs(Decimal.Parse(w2支出6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2支出6)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(w2支出7 >= 0, "0" & Math.Abs(Decimal.Parse(w2支出7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2支出7)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' The method name is added to the message, and the original exception is kept as the
            ' inner exception.
            Throw New Exception("DJOY070411F08 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on success or failure. RS1 is whichever reader the last
            ' detail query left open.
            If RS1 IsNot Nothing Then RS1.Dispose()
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        ' The function reaches this line only without an error, because failures are rethrown
        ' rather than reported as False.
        Return True
    End Function


End Class
