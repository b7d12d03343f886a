' Builds fixed-width records with record number 07 from the table JISY08F21C. Each record goes
' into the two-dimensional array JISYFDW, at column OUTCNT. A first query selects DIV 28 rows for
' a year range and a prefecture, and optionally one insurer. For each of those rows, a second
' query joins the same table six times on year, prefecture and insurer to fetch the matching DIV
' 29 to 34 rows. The values are flattened into a string array and then written to fixed slots as
' zero-padded or space-padded text. JISYFDW and OUTCNT are not declared here, so each call appends
' after whatever earlier calls already stored.
Imports System.Web.UI.WebControls

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Start and end years are compared with BETWEEN as quoted text. The prefecture and insurer
    ''' numbers are pasted into the SQL as bare numbers, so they must be numeric text. An empty
    ''' insurer number selects every insurer of the prefecture. Returns True whenever no exception
    ''' escapes, including when nothing matched. Any failure is rethrown, so the False value is
    ''' never returned to the caller.
    ''' </summary>
    Public Function DJOY07022F07(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Rs reads the outer DIV 28 rows and Rs2 is reused for one joined lookup per outer row.
        ' Both are closed in Finally, whether the function succeeds or fails.
        Dim Rs As Odbc.OdbcDataReader = Nothing
        Dim Rs2 As Odbc.OdbcDataReader = Nothing

        Dim SQL As String = ""
        Dim SQL2 As String = ""

        ' The tb1_ aliases are the names the loop later uses to read columns from Rs, so renaming
        ' an alias means changing every matching Rs.Item call.
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '対象年度
        SQL = SQL & ", tb1.TCD As tb1_TCD" '都道府県番号
        SQL = SQL & ", tb1.HCD As tb1_HCD" '保険者番号
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO " '2017/09/06 NENDO 保険者ユーザファイルにはNENDOフィールドはない？
        SQL = SQL & ", tb1.TCD  As tb1_TCD " '2017/09/06 TCD 保険者ユーザファイルにはTCDフィールドはない？
        SQL = SQL & ", tb1.HCD  As tb1_HCD " '2017/09/06 HCD 保険者ユーザファイルにはHCDフィールドはない？
        SQL = SQL & " from JISY08F21C As tb1 "
        '２０１８年６月２２日　修正　取りまとめ
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year strings are doubled before quoting, but the prefecture
            ' number is not escaped. The 報告マスタ subquery is compared to 1, so only insurers whose
            ' J_FPD equals 1 pass. Insurer codes 901 to 914 are always excluded.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                         "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                         " and   tb1.DIV=28" & " and " & _
                         "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                         " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                          " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the other branch, narrowed to the single insurer number given, which
            ' is also inserted unquoted.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                         "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                         "  and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                         "  and   tb1.DIV=28" & " and " & _
                         "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                         " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                          " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Set before the Try, but every normal path ends at the True assignment after Finally.
        DJOY07022F07 = False
        Try
            Rs = dbj.ExecuteSql2(SQL)

            ' Leaving the Try still runs Finally and the True assignment, so an empty result
            ' returns True and appends no records.
            If Not Rs.HasRows Then
                Exit Try
            End If
            ' Each outer row produces exactly one new record column in JISYFDW.
            Do While Rs.Read
                Dim YY As Date
                ' NENDO is converted implicitly to Date here. A value that cannot be read as a
                ' date raises an error, which the Catch wraps.
                YY = Rs.Item("tb1_NENDO") '対象年度
                SQL2 = ""
                ' The aliases follow the pattern tN_Jxxxx, where N is the join copy from 1 to 6.
                ' Each copy supplies the same nine columns in the same order that the strs array
                ' relies on.
                SQL2 = SQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                SQL2 = SQL2 & ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019"
                SQL2 = SQL2 & ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019"
                SQL2 = SQL2 & ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019"
                SQL2 = SQL2 & ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019"
                SQL2 = SQL2 & ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                ' The six copies are inner-joined. If any of the DIV 29 to 34 rows is missing for
                ' this year, prefecture and insurer, the query returns no row and every slot keeps
                ' its default.
                SQL2 = SQL2 & " FROM JISY08F21C As t1" & ",JISY08F21C As t2" & ",JISY08F21C As t3" & ",JISY08F21C As t4" & ",JISY08F21C As t5" & ",JISY08F21C As t6"
                ' The year is re-rendered as yyyy/MM/dd text for the comparison. The outer row's
                ' TCD and HCD are appended unquoted.
                SQL2 = SQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" & " AND  t1.NENDO='" & YY.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & Rs.Item("tb1_TCD") & " AND t1.HCD=" & Rs.Item("tb1_HCD")
                ' The offsets written as 01+28 up to 06+28 give DIV values 29 to 34, one per join
                ' copy t1 to t6.
                SQL2 = SQL2 & " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"
                ' Closes the previous row's reader before the variable is reassigned, so only one
                ' inner reader is open at a time.
                If Rs2 IsNot Nothing Then Rs2.Dispose()
                Rs2 = dbj.ExecuteSql2(SQL2)

                ' Declared with upper bound 54, giving indexes 0 to 54. Index 54 is never written
                ' or read.
                Dim strs(54) As String
                ' Only the numeric columns J0011 to J0015, J0018 and J0019 are defaulted to "0".
                ' The J0001 slots (0, 9, 18, ...) and J0017 slots (6, 15, 24, ...) get no default
                ' and stay Nothing unless the joined row supplies them.
                For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                    strs(k) = "0"
                Next

                ' Only the first joined row is read. Null columns keep the default value set
                ' above.
                If Rs2.HasRows AndAlso Rs2.Read Then
                    ' Slot index = (copy number − 1) × 9 + column position, where the positions of
                    ' J0001, J0011, J0012, J0013, J0014, J0015, J0017, J0018 and J0019 are 0 to 8.
                    ' For example, t3_J0014 goes to (3−1)×9+4 = 22.
                    If Not IsDBNull(Rs2("t1_J0001")) Then strs(0) = Rs2("t1_J0001")
                    If Not IsDBNull(Rs2("t1_J0011")) Then strs(1) = Rs2("t1_J0011")
                    If Not IsDBNull(Rs2("t1_J0012")) Then strs(2) = Rs2("t1_J0012")
                    If Not IsDBNull(Rs2("t1_J0013")) Then strs(3) = Rs2("t1_J0013")
                    If Not IsDBNull(Rs2("t1_J0014")) Then strs(4) = Rs2("t1_J0014")
                    If Not IsDBNull(Rs2("t1_J0015")) Then strs(5) = Rs2("t1_J0015")
                    If Not IsDBNull(Rs2("t1_J0017")) Then strs(6) = Rs2("t1_J0017")
                    If Not IsDBNull(Rs2("t1_J0018")) Then strs(7) = Rs2("t1_J0018")
                    If Not IsDBNull(Rs2("t1_J0019")) Then strs(8) = Rs2("t1_J0019")
                    If Not IsDBNull(Rs2("t2_J0001")) Then strs(9) = Rs2("t2_J0001")
                    If Not IsDBNull(Rs2("t2_J0011")) Then strs(10) = Rs2("t2_J0011")
                    If Not IsDBNull(Rs2("t2_J0012")) Then strs(11) = Rs2("t2_J0012")
                    If Not IsDBNull(Rs2("t2_J0013")) Then strs(12) = Rs2("t2_J0013")
                    If Not IsDBNull(Rs2("t2_J0014")) Then strs(13) = Rs2("t2_J0014")
                    If Not IsDBNull(Rs2("t2_J0015")) Then strs(14) = Rs2("t2_J0015")
                    If Not IsDBNull(Rs2("t2_J0017")) Then strs(15) = Rs2("t2_J0017")
                    If Not IsDBNull(Rs2("t2_J0018")) Then strs(16) = Rs2("t2_J0018")
                    If Not IsDBNull(Rs2("t2_J0019")) Then strs(17) = Rs2("t2_J0019")
                    If Not IsDBNull(Rs2("t3_J0001")) Then strs(18) = Rs2("t3_J0001")
                    If Not IsDBNull(Rs2("t3_J0011")) Then strs(19) = Rs2("t3_J0011")
                    If Not IsDBNull(Rs2("t3_J0012")) Then strs(20) = Rs2("t3_J0012")
                    If Not IsDBNull(Rs2("t3_J0013")) Then strs(21) = Rs2("t3_J0013")
                    If Not IsDBNull(Rs2("t3_J0014")) Then strs(22) = Rs2("t3_J0014")
                    If Not IsDBNull(Rs2("t3_J0015")) Then strs(23) = Rs2("t3_J0015")
                    If Not IsDBNull(Rs2("t3_J0017")) Then strs(24) = Rs2("t3_J0017")
                    If Not IsDBNull(Rs2("t3_J0018")) Then strs(25) = Rs2("t3_J0018")
                    If Not IsDBNull(Rs2("t3_J0019")) Then strs(26) = Rs2("t3_J0019")
                    If Not IsDBNull(Rs2("t4_J0001")) Then strs(27) = Rs2("t4_J0001")
                    If Not IsDBNull(Rs2("t4_J0011")) Then strs(28) = Rs2("t4_J0011")
                    If Not IsDBNull(Rs2("t4_J0012")) Then strs(29) = Rs2("t4_J0012")
                    If Not IsDBNull(Rs2("t4_J0013")) Then strs(30) = Rs2("t4_J0013")
                    If Not IsDBNull(Rs2("t4_J0014")) Then strs(31) = Rs2("t4_J0014")
                    If Not IsDBNull(Rs2("t4_J0015")) Then strs(32) = Rs2("t4_J0015")
                    If Not IsDBNull(Rs2("t4_J0017")) Then strs(33) = Rs2("t4_J0017")
                    If Not IsDBNull(Rs2("t4_J0018")) Then strs(34) = Rs2("t4_J0018")
                    If Not IsDBNull(Rs2("t4_J0019")) Then strs(35) = Rs2("t4_J0019")
                    If Not IsDBNull(Rs2("t5_J0001")) Then strs(36) = Rs2("t5_J0001")
                    If Not IsDBNull(Rs2("t5_J0011")) Then strs(37) = Rs2("t5_J0011")
                    If Not IsDBNull(Rs2("t5_J0012")) Then strs(38) = Rs2("t5_J0012")
                    If Not IsDBNull(Rs2("t5_J0013")) Then strs(39) = Rs2("t5_J0013")
                    If Not IsDBNull(Rs2("t5_J0014")) Then strs(40) = Rs2("t5_J0014")
                    If Not IsDBNull(Rs2("t5_J0015")) Then strs(41) = Rs2("t5_J0015")
                    If Not IsDBNull(Rs2("t5_J0017")) Then strs(42) = Rs2("t5_J0017")
                    If Not IsDBNull(Rs2("t5_J0018")) Then strs(43) = Rs2("t5_J0018")
                    If Not IsDBNull(Rs2("t5_J0019")) Then strs(44) = Rs2("t5_J0019")
                    If Not IsDBNull(Rs2("t6_J0001")) Then strs(45) = Rs2("t6_J0001")
                    If Not IsDBNull(Rs2("t6_J0011")) Then strs(46) = Rs2("t6_J0011")
                    If Not IsDBNull(Rs2("t6_J0012")) Then strs(47) = Rs2("t6_J0012")
                    If Not IsDBNull(Rs2("t6_J0013")) Then strs(48) = Rs2("t6_J0013")
                    If Not IsDBNull(Rs2("t6_J0014")) Then strs(49) = Rs2("t6_J0014")
                    If Not IsDBNull(Rs2("t6_J0015")) Then strs(50) = Rs2("t6_J0015")
                    If Not IsDBNull(Rs2("t6_J0017")) Then strs(51) = Rs2("t6_J0017")
                    If Not IsDBNull(Rs2("t6_J0018")) Then strs(52) = Rs2("t6_J0018")
                    If Not IsDBNull(Rs2("t6_J0019")) Then strs(53) = Rs2("t6_J0019")
                End If

                ' Named copies of the flattened slots, grouped by column, so the formatting below
                ' can refer to each copy and column directly.
                Dim T1_J0001 As String = strs(0)
                Dim T2_J0001 As String = strs(9)
                Dim T3_J0001 As String = strs(18)
                Dim T4_J0001 As String = strs(27)
                Dim T5_J0001 As String = strs(36)
                Dim T6_J0001 As String = strs(45)

                Dim T1_J0011 As String = strs(1)
                Dim T2_J0011 As String = strs(10)
                Dim T3_J0011 As String = strs(19)
                Dim T4_J0011 As String = strs(28)
                Dim T5_J0011 As String = strs(37)
                Dim T6_J0011 As String = strs(46)

                Dim T1_J0012 As String = strs(2)
                Dim T2_J0012 As String = strs(11)
                Dim T3_J0012 As String = strs(20)
                Dim T4_J0012 As String = strs(29)
                Dim T5_J0012 As String = strs(38)
                Dim T6_J0012 As String = strs(47)

                Dim T1_J0013 As String = strs(3)
                Dim T2_J0013 As String = strs(12)
                Dim T3_J0013 As String = strs(21)
                Dim T4_J0013 As String = strs(30)
                Dim T5_J0013 As String = strs(39)
                Dim T6_J0013 As String = strs(48)

                Dim T1_J0014 As String = strs(4)
                Dim T2_J0014 As String = strs(13)
                Dim T3_J0014 As String = strs(22)
                Dim T4_J0014 As String = strs(31)
                Dim T5_J0014 As String = strs(40)
                Dim T6_J0014 As String = strs(49)

                Dim T1_J0015 As String = strs(5)
                Dim T2_J0015 As String = strs(14)
                Dim T3_J0015 As String = strs(23)
                Dim T4_J0015 As String = strs(32)
                Dim T5_J0015 As String = strs(41)
                Dim T6_J0015 As String = strs(50)

                Dim T1_J0017 As String = strs(6)
                Dim T2_J0017 As String = strs(15)
                Dim T3_J0017 As String = strs(24)
                Dim T4_J0017 As String = strs(33)
                Dim T5_J0017 As String = strs(42)
                Dim T6_J0017 As String = strs(51)

                Dim T1_J0018 As String = strs(7)
                Dim T2_J0018 As String = strs(16)
                Dim T3_J0018 As String = strs(25)
                Dim T4_J0018 As String = strs(34)
                Dim T5_J0018 As String = strs(43)
                Dim T6_J0018 As String = strs(52)

                Dim T1_J0019 As String = strs(8)
                Dim T2_J0019 As String = strs(17)
                Dim T3_J0019 As String = strs(26)
                Dim T4_J0019 As String = strs(35)
                Dim T5_J0019 As String = strs(44)
                Dim T6_J0019 As String = strs(53)

                ' Incremented before use, so the new record occupies column OUTCNT after the
                ' increment.
                OUTCNT = OUTCNT + 1
                ' Preserve may only grow the last dimension, which is why records are columns and
                ' the 201 field slots (0 to 200) form the first dimension.
                ReDim Preserve JISYFDW(200, OUTCNT)

                ' Two-digit year of NENDO. For example, a NENDO of 2019/04/01 gives "19".
                JISYFDW(0, OUTCNT) = Date.Parse(Rs.Item("tb1_NENDO")).ToString("yy") '②年コード"18"
                ' Val tolerates non-numeric text by returning 0. For example, TCD 5 becomes "05"
                ' and HCD 12 becomes "012".
                JISYFDW(1, OUTCNT) = Val(Rs.Item("tb1_TCD")).ToString("00") '③都道府県番号
                JISYFDW(2, OUTCNT) = Val(Rs.Item("tb1_HCD")).ToString("000") '④保険者等番号
                JISYFDW(3, OUTCNT) = "07" '⑤レコード番号
                ' Uses the machine's current date at run time, not a value from the data.
                JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '⑥作成年月日("YYMMDD")
                ' DIV is taken from the value Refer2 returns for 保険者マスタ at this insurer and
                ' prefecture. Val turns an empty or non-numeric result into 0, so this field is
                ' then "0".
                JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Rs.Item("tb1_HCD") & " and TCD=" & Rs.Item("tb1_TCD"))).ToString("0") '⑦保険者区分
                ' Slot 6 holds one 84-space filler field; slots 7 to 46 are not set here.
                JISYFDW(6, OUTCNT) = New String(" ", 84)

                ' Pads with spaces until modString.LenB reaches 10. If LenB is 6, four spaces are
                ' appended. A value already at 10 or more is kept whole, not cut.
                JISYFDW(47, OUTCNT) = If(modString.LenB(Rs.Item("tb1_J0001")) < 10, Rs.Item("tb1_J0001") & New String(" ", 10 - modString.LenB(Rs.Item("tb1_J0001"))), Rs.Item("tb1_J0001"))

                ' Each numeric field is a sign character followed by 12 zero-padded digits: "0"
                ' for zero or positive, "-" for negative. For example, 56 becomes "0000000000056"
                ' and −1234 becomes "-000000001234". The format has no decimal places, so any
                ' fraction is rounded to a whole number. A value with more than 12 digits widens
                ' the field.
                JISYFDW(77, OUTCNT) = If(Rs.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0011"))).ToString("000000000000"))
                JISYFDW(78, OUTCNT) = If(Rs.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0012"))).ToString("000000000000"))
                JISYFDW(79, OUTCNT) = If(Rs.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0013"))).ToString("000000000000"))
                JISYFDW(80, OUTCNT) = If(Rs.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0014"))).ToString("000000000000"))
                JISYFDW(81, OUTCNT) = If(Rs.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0015"))).ToString("000000000000"))
                ' J0017 is multiplied by 100000 before formatting, which keeps five decimal places
                ' as integer digits. For example, 0.12345 becomes 12345, written as
                ' "0000000012345".
                JISYFDW(82, OUTCNT) = If(Rs.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                JISYFDW(83, OUTCNT) = If(Rs.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0018"))).ToString("000000000000"))
                JISYFDW(84, OUTCNT) = If(Rs.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J0019"))).ToString("000000000000"))

                '②被共済組合員・事務職員
                JISYFDW(48, OUTCNT) = If(modString.LenB(T1_J0001) < 10, T1_J0001 & New String(" ", 10 - modString.LenB(T1_J0001)), T1_J0001)

                ' Slots 85 to 92 hold the t1 (DIV 29) values in the same column order as slots 77
                ' to 84. A defaulted "0" is written as "0000000000000".
                JISYFDW(85, OUTCNT) = If(T1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0011)).ToString("000000000000"))
                JISYFDW(86, OUTCNT) = If(T1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0012)).ToString("000000000000"))
                JISYFDW(87, OUTCNT) = If(T1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0013)).ToString("000000000000"))
                JISYFDW(88, OUTCNT) = If(T1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0014)).ToString("000000000000"))
                JISYFDW(89, OUTCNT) = If(T1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0015)).ToString("000000000000"))
                JISYFDW(90, OUTCNT) = If(T1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0017 * 100000)).ToString("000000000000"))
                JISYFDW(91, OUTCNT) = If(T1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0018)).ToString("000000000000"))
                JISYFDW(92, OUTCNT) = If(T1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0019)).ToString("000000000000"))

                '③現役世帯員
                JISYFDW(49, OUTCNT) = If(modString.LenB(T2_J0001) < 10, T2_J0001 & New String(" ", 10 - modString.LenB(T2_J0001)), T2_J0001)

                ' Slots 93 to 100 use the t2 (DIV 30) values. The string is compared with 0 after
                ' a numeric conversion, so non-numeric text raises an error.
                JISYFDW(93, OUTCNT) = If(T2_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0011)).ToString("000000000000"))
                JISYFDW(94, OUTCNT) = If(T2_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0012)).ToString("000000000000"))
                JISYFDW(95, OUTCNT) = If(T2_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0013)).ToString("000000000000"))
                JISYFDW(96, OUTCNT) = If(T2_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0014)).ToString("000000000000"))
                JISYFDW(97, OUTCNT) = If(T2_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0015)).ToString("000000000000"))
                JISYFDW(98, OUTCNT) = If(T2_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0017 * 100000)).ToString("000000000000"))
                JISYFDW(99, OUTCNT) = If(T2_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0018)).ToString("000000000000"))
                JISYFDW(100, OUTCNT) = If(T2_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0019)).ToString("000000000000"))

                '④現役世帯員外
                JISYFDW(50, OUTCNT) = If(modString.LenB(T3_J0001) < 10, T3_J0001 & New String(" ", 10 - modString.LenB(T3_J0001)), T3_J0001)

                ' Slots 101 to 108 use the t3 (DIV 31) values, with the same sign, padding and
                ' J0017 scaling.
                JISYFDW(101, OUTCNT) = If(T3_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0011)).ToString("000000000000"))
                JISYFDW(102, OUTCNT) = If(T3_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0012)).ToString("000000000000"))
                JISYFDW(103, OUTCNT) = If(T3_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0013)).ToString("000000000000"))
                JISYFDW(104, OUTCNT) = If(T3_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0014)).ToString("000000000000"))
                JISYFDW(105, OUTCNT) = If(T3_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0015)).ToString("000000000000"))
                JISYFDW(106, OUTCNT) = If(T3_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0017 * 100000)).ToString("000000000000"))
                JISYFDW(107, OUTCNT) = If(T3_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0018)).ToString("000000000000"))
                JISYFDW(108, OUTCNT) = If(T3_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0019)).ToString("000000000000"))

                '⑤世帯主(本人)
                '　        ※持っている資産でも貸付金の回収金に充てることが
                '　          できる財産を計上してください
                '　※住宅貸付資産額(不動産額)
                JISYFDW(51, OUTCNT) = If(modString.LenB(T4_J0001) < 10, T4_J0001 & New String(" ", 10 - modString.LenB(T4_J0001)), T4_J0001)

                ' Slots 109 to 116 use the t4 (DIV 32) values.
                JISYFDW(109, OUTCNT) = If(T4_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0011)).ToString("000000000000"))
                JISYFDW(110, OUTCNT) = If(T4_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0012)).ToString("000000000000"))
                JISYFDW(111, OUTCNT) = If(T4_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0013)).ToString("000000000000"))
                JISYFDW(112, OUTCNT) = If(T4_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0014)).ToString("000000000000"))
                JISYFDW(113, OUTCNT) = If(T4_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0015)).ToString("000000000000"))
                JISYFDW(114, OUTCNT) = If(T4_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0017 * 100000)).ToString("000000000000"))
                JISYFDW(115, OUTCNT) = If(T4_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0018)).ToString("000000000000"))
                JISYFDW(116, OUTCNT) = If(T4_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0019)).ToString("000000000000"))

                '⑥世帯主(共済組合員・事務職員)
                '　        ※持っている資産でも貸付金の回収金に充てることが
                '　          できる財産を計上してください
                '　※住宅貸付資産額(不動産額)
                JISYFDW(52, OUTCNT) = If(modString.LenB(T5_J0001) < 10, T5_J0001 & New String(" ", 10 - modString.LenB(T5_J0001)), T5_J0001)

                ' Slots 117 to 124 use the t5 (DIV 33) values.
                JISYFDW(117, OUTCNT) = If(T5_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0011)).ToString("000000000000"))
                JISYFDW(118, OUTCNT) = If(T5_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0012)).ToString("000000000000"))
                JISYFDW(119, OUTCNT) = If(T5_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0013)).ToString("000000000000"))
                JISYFDW(120, OUTCNT) = If(T5_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0014)).ToString("000000000000"))
                JISYFDW(121, OUTCNT) = If(T5_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0015)).ToString("000000000000"))
                JISYFDW(122, OUTCNT) = If(T5_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0017 * 100000)).ToString("000000000000"))
                JISYFDW(123, OUTCNT) = If(T5_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0018)).ToString("000000000000"))
                JISYFDW(124, OUTCNT) = If(T5_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0019)).ToString("000000000000"))

                '　        ※持っている資産でも貸付金の回収金に充てることが
                '　          できる財産を計上してください
                '　※住宅貸付資産額(不動産額)
                JISYFDW(53, OUTCNT) = If(modString.LenB(T6_J0001) < 10, T6_J0001 & New String(" ", 10 - modString.LenB(T6_J0001)), T6_J0001)

                ' Slots 125 to 132 use the t6 (DIV 34) values. Slot 132 is the highest one
                ' written, so slots 133 to 200 of the record stay as ReDim left them.
                JISYFDW(125, OUTCNT) = If(T6_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0011)).ToString("000000000000"))
                JISYFDW(126, OUTCNT) = If(T6_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0012)).ToString("000000000000"))
                JISYFDW(127, OUTCNT) = If(T6_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0013)).ToString("000000000000"))
                JISYFDW(128, OUTCNT) = If(T6_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0014)).ToString("000000000000"))
                JISYFDW(129, OUTCNT) = If(T6_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0015)).ToString("000000000000"))
                JISYFDW(130, OUTCNT) = If(T6_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0017 * 100000)).ToString("000000000000"))
                JISYFDW(131, OUTCNT) = If(T6_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0018)).ToString("000000000000"))
                JISYFDW(132, OUTCNT) = If(T6_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0019)).ToString("000000000000"))

            Loop
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException for its stack trace.
            Throw New Exception("DJOY07022F07 " & ex.Message, ex)
        Finally
            ' Runs on success, on the early exit and on error. The inner reader is closed before
            ' the outer one.
            If Rs2 IsNot Nothing Then Rs2.Dispose()
            If Rs IsNot Nothing Then Rs.Dispose()
        End Try
        ' Reached only when no exception escaped, including when the outer query returned no rows.
        DJOY07022F07 = True
    End Function


End Class
