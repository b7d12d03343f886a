' Builds fixed-width output records of kind "05" for one prefecture over a range of years, either
' for every insurer in it or for a single insurer, by reading table JISY08F221. An outer query
' picks each qualifying DIV 23 row. For each of those rows, a second query fetches the DIV 24 to
' 29 rows that share its year, prefecture and insurer, all in one joined row. The values of these
' seven DIV rows are formatted as text and appended as one new column of the shared
' two-dimensional array JISYFDW, at the index given by the shared counter OUTCNT. The method only
' increments OUTCNT and grows JISYFDW, so both start from whatever state the caller left them in.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.Math
Partial Public Class FPDCLASSjH30

    '都道府県・保険者指定
    Public Function DJOY07021F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rsdj1 walks the outer DIV 23 rows for the whole call, while rsdj2 is reopened once per
        ' outer row; both are open at the same time inside the loop and both are released in the
        ' Finally block.
        Dim rsdj1 As OdbcDataReader = Nothing
        Dim rsdj2 As OdbcDataReader = Nothing

        ' Holds the outer query, which is built once before the loop.
        Dim strSQL As String = ""

        ' Holds the per-row query, which is rebuilt from empty for every outer row because it
        ' embeds that row's year, prefecture and insurer.
        Dim FukuSQL As String = ""

        strSQL = "Select "

        ' The loop reads columns back by these tb1_ aliases. J0001 becomes the 10-byte text field
        ' of the DIV 23 part of each record, and J0011 to J0019 become its nine 13-character
        ' number fields.
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0016 As tb1_J0016"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "
        strSQL &= " from JISY08F221 As tb1 "
        ' An empty insurer code selects every insurer of the prefecture, and any other value
        ' narrows the query to that one insurer; apart from that, both branches add the same
        ' filters in the same order.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Years are compared as quoted literals, with both ends of the range included; each
            ' single quote inside them is doubled so it cannot end the literal early.
            strSQL = strSQL + " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            ' Val keeps only the leading number of the code, so "07" becomes 7, and an empty or
            ' non-numeric string becomes 0, which then matches only rows whose TCD is 0.
            strSQL = strSQL + "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' Only DIV 23 rows drive the loop; the DIV 24 to 29 rows are fetched later by the
            ' per-row query.
            strSQL = strSQL + "  and   tb1.DIV=23"
            ' A row is kept only when its insurer and prefecture pair is present in 保険者マスタ.
            strSQL = strSQL + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' The scalar sub-query must yield exactly 1; when 報告マスタ has no row for the pair, it
            ' yields NULL, the comparison is not true, and the row is dropped.
            strSQL = strSQL + " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' Insurer codes 901 to 914 are left out, compared here as quoted text.
            strSQL += " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQL = strSQL + " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            strSQL = strSQL + "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' Val drops leading zeros, so an insurer code "012" is written into the query as 12.
            strSQL = strSQL + "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            strSQL = strSQL + "   and   tb1.DIV=23"
            strSQL = strSQL + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strSQL = strSQL + " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            strSQL += " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result starts as False, but every failure below is rethrown, so any call that
        ' returns normally ends with True and callers learn of errors only through the exception.
        DJOY07021F05 = False
        Try
            ' Runs the outer query; dbj.ExecuteSql2 hands back a reader over its rows.
            rsdj1 = dbj.ExecuteSql2(strSQL)

            ' With no rows, nothing is appended, OUTCNT keeps its value, and the method still
            ' returns True.
            If rsdj1.HasRows Then
                While rsdj1.Read
                    ' NENDO is converted to Date here under Option Strict Off, so a value that
                    ' cannot be converted throws and aborts the whole call through the Catch
                    ' below.
                    Dim YY13 As Date = rsdj1("tb1_NENDO")

                    '-1════════■■■■■■■■■══════════-
                    FukuSQL = ""
                    '1
                    FukuSQL = FukuSQL + "SELECT"
                    '11
                    FukuSQL = FukuSQL + " t1.J0001 As t1_J0001"
                    ' Each of the six joined rows supplies the same ten columns, renamed with its
                    ' table alias, so t1 to t6 carry DIV 24 to 29 in that order.
                    FukuSQL = FukuSQL + ",t1.J0011 As t1_J0011"
                    FukuSQL = FukuSQL + ",t1.J0012 As t1_J0012"
                    FukuSQL = FukuSQL + ",t1.J0013 As t1_J0013"
                    FukuSQL = FukuSQL + ",t1.J0014 As t1_J0014"
                    FukuSQL = FukuSQL + ",t1.J0015 As t1_J0015"
                    FukuSQL = FukuSQL + ",t1.J0016 As t1_J0016"
                    FukuSQL = FukuSQL + ",t1.J0017 As t1_J0017"
                    FukuSQL = FukuSQL + ",t1.J0018 As t1_J0018"
                    FukuSQL = FukuSQL + ",t1.J0019 As t1_J0019"
                    '21
                    FukuSQL = FukuSQL + ",t2.J0001 As t2_J0001"
                    FukuSQL = FukuSQL + ",t2.J0011 As t2_J0011"
                    FukuSQL = FukuSQL + ",t2.J0012 As t2_J0012"
                    FukuSQL = FukuSQL + ",t2.J0013 As t2_J0013"
                    FukuSQL = FukuSQL + ",t2.J0014 As t2_J0014"
                    FukuSQL = FukuSQL + ",t2.J0015 As t2_J0015"
                    FukuSQL = FukuSQL + ",t2.J0016 As t2_J0016"
                    FukuSQL = FukuSQL + ",t2.J0017 As t2_J0017"
                    FukuSQL = FukuSQL + ",t2.J0018 As t2_J0018"
                    FukuSQL = FukuSQL + ",t2.J0019 As t2_J0019"
                    '31
                    FukuSQL = FukuSQL + ",t3.J0001 As t3_J0001"
                    FukuSQL = FukuSQL + ",t3.J0011 As t3_J0011"
                    FukuSQL = FukuSQL + ",t3.J0012 As t3_J0012"
                    FukuSQL = FukuSQL + ",t3.J0013 As t3_J0013"
                    FukuSQL = FukuSQL + ",t3.J0014 As t3_J0014"
                    FukuSQL = FukuSQL + ",t3.J0015 As t3_J0015"
                    FukuSQL = FukuSQL + ",t3.J0016 As t3_J0016"
                    FukuSQL = FukuSQL + ",t3.J0017 As t3_J0017"
                    FukuSQL = FukuSQL + ",t3.J0018 As t3_J0018"
                    FukuSQL = FukuSQL + ",t3.J0019 As t3_J0019"
                    '41
                    FukuSQL = FukuSQL + ",t4.J0001 As t4_J0001"
                    FukuSQL = FukuSQL + ",t4.J0011 As t4_J0011"
                    FukuSQL = FukuSQL + ",t4.J0012 As t4_J0012"
                    FukuSQL = FukuSQL + ",t4.J0013 As t4_J0013"
                    FukuSQL = FukuSQL + ",t4.J0014 As t4_J0014"
                    FukuSQL = FukuSQL + ",t4.J0015 As t4_J0015"
                    FukuSQL = FukuSQL + ",t4.J0016 As t4_J0016"
                    FukuSQL = FukuSQL + ",t4.J0017 As t4_J0017"
                    FukuSQL = FukuSQL + ",t4.J0018 As t4_J0018"
                    FukuSQL = FukuSQL + ",t4.J0019 As t4_J0019"
                    '51
                    FukuSQL = FukuSQL + ",t5.J0001 As t5_J0001"
                    FukuSQL = FukuSQL + ",t5.J0011 As t5_J0011"
                    FukuSQL = FukuSQL + ",t5.J0012 As t5_J0012"
                    FukuSQL = FukuSQL + ",t5.J0013 As t5_J0013"
                    FukuSQL = FukuSQL + ",t5.J0014 As t5_J0014"
                    FukuSQL = FukuSQL + ",t5.J0015 As t5_J0015"
                    FukuSQL = FukuSQL + ",t5.J0016 As t5_J0016"
                    FukuSQL = FukuSQL + ",t5.J0017 As t5_J0017"
                    FukuSQL = FukuSQL + ",t5.J0018 As t5_J0018"
                    FukuSQL = FukuSQL + ",t5.J0019 As t5_J0019"
                    '61
                    FukuSQL = FukuSQL + ",t6.J0001 As t6_J0001"
                    FukuSQL = FukuSQL + ",t6.J0011 As t6_J0011"
                    FukuSQL = FukuSQL + ",t6.J0012 As t6_J0012"
                    FukuSQL = FukuSQL + ",t6.J0013 As t6_J0013"
                    FukuSQL = FukuSQL + ",t6.J0014 As t6_J0014"
                    FukuSQL = FukuSQL + ",t6.J0015 As t6_J0015"
                    FukuSQL = FukuSQL + ",t6.J0016 As t6_J0016"
                    FukuSQL = FukuSQL + ",t6.J0017 As t6_J0017"
                    FukuSQL = FukuSQL + ",t6.J0018 As t6_J0018"
                    FukuSQL = FukuSQL + ",t6.J0019 As t6_J0019"

                    ' The comma list plus the equalities below acts as an inner join. A row comes
                    ' back only when all six DIV rows (24 to 29) exist for this year, prefecture
                    ' and insurer. If any one is missing, no row is returned and every MapDIM slot
                    ' keeps its start value.
                    FukuSQL = FukuSQL + " FROM JISY08F221 As t1,JISY08F221 As t2,JISY08F221 As t3,JISY08F221 As t4,JISY08F221 As t5,JISY08F221 As t6"

                    FukuSQL = FukuSQL + " WHERE"
                    ' t2 to t6 are tied to t1 on year, prefecture and insurer, so all six rows
                    ' describe the same key as the outer DIV 23 row.
                    FukuSQL = FukuSQL + " t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD"
                    FukuSQL = FukuSQL + " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD"
                    FukuSQL = FukuSQL + " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD"
                    FukuSQL = FukuSQL + " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD"
                    FukuSQL = FukuSQL + " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD"
                    ' t1 is pinned to the outer row. The year is written as yyyy/MM/dd, where the
                    ' slash is the current culture's date separator, and TCD and HCD are placed
                    ' unquoted, exactly as read from rsdj1.
                    FukuSQL = FukuSQL + " AND  t1.NENDO='" & YY13.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rsdj1("tb1_TCD") & " AND t1.HCD=" & rsdj1("tb1_HCD")
                    ' The sums evaluate to DIV 24, 25, 26, 27, 28 and 29 for t1 to t6; changing
                    ' one pairing changes which block of output slots that DIV fills.
                    FukuSQL = FukuSQL + " AND t1.DIV=01+23 AND t2.DIV=02+23 AND t3.DIV=03+23 AND t4.DIV=04+23 AND t5.DIV=05+23 AND t6.DIV=06+23"

                    ' The previous row's reader is released before a new one is opened, so at most
                    ' one per-row reader is open at a time.
                    If rsdj2 IsNot Nothing Then rsdj2.Dispose()
                    rsdj2 = dbj.ExecuteSql2(FukuSQL)
                    ' Declares 61 slots, numbered 0 to 60. Slots 0 to 59 take the six blocks of
                    ' ten columns, and slot 60 is never written.
                    Dim MapDIM(60) As String
                    ' Slots in this list start as "0". The slots left out of it start as Nothing:
                    ' 0, 10, 20, 30, 40 and 50, which hold the J0001 texts, and 7, 17, 27, 37, 47
                    ' and 57, which hold the J0017 values.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        MapDIM(k) = "0"
                    Next


                    If rsdj2.HasRows Then
                        ' Only the first joined row is read, and any further rows are ignored.
                        rsdj2.Read()
                        ' A NULL column leaves its slot at its start value.
                        If Not IsDBNull(rsdj2("t1_J0001")) Then MapDIM(0) = rsdj2("t1_J0001")
                        If Not IsDBNull(rsdj2("t1_J0011")) Then MapDIM(1) = rsdj2("t1_J0011")
                        If Not IsDBNull(rsdj2("t1_J0012")) Then MapDIM(2) = rsdj2("t1_J0012")
                        If Not IsDBNull(rsdj2("t1_J0013")) Then MapDIM(3) = rsdj2("t1_J0013")
                        If Not IsDBNull(rsdj2("t1_J0014")) Then MapDIM(4) = rsdj2("t1_J0014")
                        If Not IsDBNull(rsdj2("t1_J0015")) Then MapDIM(5) = rsdj2("t1_J0015")
                        If Not IsDBNull(rsdj2("t1_J0016")) Then MapDIM(6) = rsdj2("t1_J0016")
                        If Not IsDBNull(rsdj2("t1_J0017")) Then MapDIM(7) = rsdj2("t1_J0017")
                        If Not IsDBNull(rsdj2("t1_J0018")) Then MapDIM(8) = rsdj2("t1_J0018")
                        If Not IsDBNull(rsdj2("t1_J0019")) Then MapDIM(9) = rsdj2("t1_J0019")

                        ' Table tN fills slots 10*(N-1) to 10*(N-1)+9, with J0001 at offset 0 and
                        ' J0011 to J0019 at offsets 1 to 9; for example, t3_J0014 lands in slot
                        ' 20+4 = 24.
                        If Not IsDBNull(rsdj2("t2_J0001")) Then MapDIM(10) = rsdj2("t2_J0001")
                        If Not IsDBNull(rsdj2("t2_J0011")) Then MapDIM(11) = rsdj2("t2_J0011")
                        If Not IsDBNull(rsdj2("t2_J0012")) Then MapDIM(12) = rsdj2("t2_J0012")
                        If Not IsDBNull(rsdj2("t2_J0013")) Then MapDIM(13) = rsdj2("t2_J0013")
                        If Not IsDBNull(rsdj2("t2_J0014")) Then MapDIM(14) = rsdj2("t2_J0014")
                        If Not IsDBNull(rsdj2("t2_J0015")) Then MapDIM(15) = rsdj2("t2_J0015")
                        If Not IsDBNull(rsdj2("t2_J0016")) Then MapDIM(16) = rsdj2("t2_J0016")
                        If Not IsDBNull(rsdj2("t2_J0017")) Then MapDIM(17) = rsdj2("t2_J0017")
                        If Not IsDBNull(rsdj2("t2_J0018")) Then MapDIM(18) = rsdj2("t2_J0018")
                        If Not IsDBNull(rsdj2("t2_J0019")) Then MapDIM(19) = rsdj2("t2_J0019")


                        If Not IsDBNull(rsdj2("t3_J0001")) Then MapDIM(20) = rsdj2("t3_J0001")
                        If Not IsDBNull(rsdj2("t3_J0011")) Then MapDIM(21) = rsdj2("t3_J0011")
                        If Not IsDBNull(rsdj2("t3_J0012")) Then MapDIM(22) = rsdj2("t3_J0012")
                        If Not IsDBNull(rsdj2("t3_J0013")) Then MapDIM(23) = rsdj2("t3_J0013")
                        If Not IsDBNull(rsdj2("t3_J0014")) Then MapDIM(24) = rsdj2("t3_J0014")
                        If Not IsDBNull(rsdj2("t3_J0015")) Then MapDIM(25) = rsdj2("t3_J0015")
                        If Not IsDBNull(rsdj2("t3_J0016")) Then MapDIM(26) = rsdj2("t3_J0016")
                        If Not IsDBNull(rsdj2("t3_J0017")) Then MapDIM(27) = rsdj2("t3_J0017")
                        If Not IsDBNull(rsdj2("t3_J0018")) Then MapDIM(28) = rsdj2("t3_J0018")
                        If Not IsDBNull(rsdj2("t3_J0019")) Then MapDIM(29) = rsdj2("t3_J0019")

                        If Not IsDBNull(rsdj2("t4_J0001")) Then MapDIM(30) = rsdj2("t4_J0001")
                        If Not IsDBNull(rsdj2("t4_J0011")) Then MapDIM(31) = rsdj2("t4_J0011")
                        If Not IsDBNull(rsdj2("t4_J0012")) Then MapDIM(32) = rsdj2("t4_J0012")
                        If Not IsDBNull(rsdj2("t4_J0013")) Then MapDIM(33) = rsdj2("t4_J0013")
                        If Not IsDBNull(rsdj2("t4_J0014")) Then MapDIM(34) = rsdj2("t4_J0014")
                        If Not IsDBNull(rsdj2("t4_J0015")) Then MapDIM(35) = rsdj2("t4_J0015")
                        If Not IsDBNull(rsdj2("t4_J0016")) Then MapDIM(36) = rsdj2("t4_J0016")
                        If Not IsDBNull(rsdj2("t4_J0017")) Then MapDIM(37) = rsdj2("t4_J0017")
                        If Not IsDBNull(rsdj2("t4_J0018")) Then MapDIM(38) = rsdj2("t4_J0018")
                        If Not IsDBNull(rsdj2("t4_J0019")) Then MapDIM(39) = rsdj2("t4_J0019")


                        If Not IsDBNull(rsdj2("t5_J0001")) Then MapDIM(40) = rsdj2("t5_J0001")
                        If Not IsDBNull(rsdj2("t5_J0011")) Then MapDIM(41) = rsdj2("t5_J0011")
                        If Not IsDBNull(rsdj2("t5_J0012")) Then MapDIM(42) = rsdj2("t5_J0012")
                        If Not IsDBNull(rsdj2("t5_J0013")) Then MapDIM(43) = rsdj2("t5_J0013")
                        If Not IsDBNull(rsdj2("t5_J0014")) Then MapDIM(44) = rsdj2("t5_J0014")
                        If Not IsDBNull(rsdj2("t5_J0015")) Then MapDIM(45) = rsdj2("t5_J0015")
                        If Not IsDBNull(rsdj2("t5_J0016")) Then MapDIM(46) = rsdj2("t5_J0016")
                        If Not IsDBNull(rsdj2("t5_J0017")) Then MapDIM(47) = rsdj2("t5_J0017")
                        If Not IsDBNull(rsdj2("t5_J0018")) Then MapDIM(48) = rsdj2("t5_J0018")
                        If Not IsDBNull(rsdj2("t5_J0019")) Then MapDIM(49) = rsdj2("t5_J0019")

                        If Not IsDBNull(rsdj2("t6_J0001")) Then MapDIM(50) = rsdj2("t6_J0001")
                        If Not IsDBNull(rsdj2("t6_J0011")) Then MapDIM(51) = rsdj2("t6_J0011")
                        If Not IsDBNull(rsdj2("t6_J0012")) Then MapDIM(52) = rsdj2("t6_J0012")
                        If Not IsDBNull(rsdj2("t6_J0013")) Then MapDIM(53) = rsdj2("t6_J0013")
                        If Not IsDBNull(rsdj2("t6_J0014")) Then MapDIM(54) = rsdj2("t6_J0014")
                        If Not IsDBNull(rsdj2("t6_J0015")) Then MapDIM(55) = rsdj2("t6_J0015")
                        If Not IsDBNull(rsdj2("t6_J0016")) Then MapDIM(56) = rsdj2("t6_J0016")
                        If Not IsDBNull(rsdj2("t6_J0017")) Then MapDIM(57) = rsdj2("t6_J0017")
                        If Not IsDBNull(rsdj2("t6_J0018")) Then MapDIM(58) = rsdj2("t6_J0018")
                        If Not IsDBNull(rsdj2("t6_J0019")) Then MapDIM(59) = rsdj2("t6_J0019")
                    End If

                    ' Each WK name is WK plus a column number plus a block digit. The leading
                    ' digits give the column (1 for J0001, 2 for J0011, up to 10 for J0019), and
                    ' the last digit gives the block, 1 to 6. For example, WK23 is MapDIM(21),
                    ' column J0011 of t3 (DIV 26), and WK106 is MapDIM(59), column J0019 of t6.
                    Dim WK11 As String = MapDIM(0)
                    Dim WK12 As String = MapDIM(10)
                    Dim WK13 As String = MapDIM(20)
                    Dim WK14 As String = MapDIM(30)
                    Dim WK15 As String = MapDIM(40)
                    Dim WK16 As String = MapDIM(50)
                    Dim WK21 As String = MapDIM(1)
                    Dim WK22 As String = MapDIM(11)
                    Dim WK23 As String = MapDIM(21)
                    Dim WK24 As String = MapDIM(31)
                    Dim WK25 As String = MapDIM(41)
                    Dim WK26 As String = MapDIM(51)
                    Dim WK31 As String = MapDIM(2)
                    Dim WK32 As String = MapDIM(12)
                    Dim WK33 As String = MapDIM(22)
                    Dim WK34 As String = MapDIM(32)
                    Dim WK35 As String = MapDIM(42)
                    Dim WK36 As String = MapDIM(52)
                    Dim WK41 As String = MapDIM(3)
                    Dim WK42 As String = MapDIM(13)
                    Dim WK43 As String = MapDIM(23)
                    Dim WK44 As String = MapDIM(33)
                    Dim WK45 As String = MapDIM(43)
                    Dim WK46 As String = MapDIM(53)
                    Dim WK51 As String = MapDIM(4)
                    Dim WK52 As String = MapDIM(14)
                    Dim WK53 As String = MapDIM(24)
                    Dim WK54 As String = MapDIM(34)
                    Dim WK55 As String = MapDIM(44)
                    Dim WK56 As String = MapDIM(54)
                    Dim WK61 As String = MapDIM(5)
                    Dim WK62 As String = MapDIM(15)
                    Dim WK63 As String = MapDIM(25)
                    Dim WK64 As String = MapDIM(35)
                    Dim WK65 As String = MapDIM(45)
                    Dim WK66 As String = MapDIM(55)
                    Dim WK71 As String = MapDIM(6)
                    Dim WK72 As String = MapDIM(16)
                    Dim WK73 As String = MapDIM(26)
                    Dim WK74 As String = MapDIM(36)
                    Dim WK75 As String = MapDIM(46)
                    Dim WK76 As String = MapDIM(56)
                    Dim WK81 As String = MapDIM(7)
                    Dim WK82 As String = MapDIM(17)
                    Dim WK83 As String = MapDIM(27)
                    Dim WK84 As String = MapDIM(37)
                    Dim WK85 As String = MapDIM(47)
                    Dim WK86 As String = MapDIM(57)
                    Dim WK91 As String = MapDIM(8)
                    Dim WK92 As String = MapDIM(18)
                    Dim WK93 As String = MapDIM(28)
                    Dim WK94 As String = MapDIM(38)
                    Dim WK95 As String = MapDIM(48)
                    Dim WK96 As String = MapDIM(58)
                    Dim WK101 As String = MapDIM(9)
                    Dim WK102 As String = MapDIM(19)
                    Dim WK103 As String = MapDIM(29)
                    Dim WK104 As String = MapDIM(39)
                    Dim WK105 As String = MapDIM(49)
                    Dim WK106 As String = MapDIM(59)

                    '******************************************************************************************************************************
                    OUTCNT += 1
                    ' ReDim Preserve may change only the last bound, so the first bound must stay
                    ' 200 wherever JISYFDW is resized. Each outer row adds one column at index
                    ' OUTCNT. In that column, slots 0 to 6 get the two-digit year, the TCD as two
                    ' digits, the HCD as three digits, kind "05", today's date as yyMMdd, the DIV
                    ' that Refer2 returns from 保険者マスタ, and 84 spaces. Slots this method never
                    ' assigns stay Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '１　年度
                    JISYFDW(0, OUTCNT) = Date.Parse(rsdj1("tb1_NENDO")).ToString("yy")
                    '２　都道府県番号
                    JISYFDW(1, OUTCNT) = Val(rsdj1("tb1_TCD")).ToString("00")
                    '３　保険者番号
                    JISYFDW(2, OUTCNT) = Val(rsdj1("tb1_HCD")).ToString("000")
                    '４　種類
                    JISYFDW(3, OUTCNT) = "05"
                    '５　作成年月日　西暦年下二桁（YYMMDD）
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '６　保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsdj1("tb1_HCD") & " and TCD=" & rsdj1("tb1_TCD"))).ToString("0")
                    '７　ブランク
                    JISYFDW(6, OUTCNT) = New String(" ", 84)


                    ' Text fields are padded on the right with spaces up to 10 bytes as LenB
                    ' counts them; a 6-byte value gets 4 spaces, and a value of 10 bytes or more
                    ' is kept whole and never cut.
                    JISYFDW(47, OUTCNT) = If(LenB(rsdj1("tb1_J0001")) < 10, rsdj1("tb1_J0001") & New String(" ", 10 - LenB(rsdj1("tb1_J0001"))), rsdj1("tb1_J0001"))
                    ' Number fields start with a sign character, "0" for zero or positive and "-"
                    ' for negative, followed by the absolute value in at least 12 digits: 1234
                    ' becomes "0000000001234" and -1234 becomes "-000000001234". Under Option
                    ' Strict Off, the >= 0 test converts the value to a number, and any fraction
                    ' is rounded by the 12-zero format.
                    JISYFDW(77, OUTCNT) = If(rsdj1("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(rsdj1("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsdj1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rsdj1("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(rsdj1("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsdj1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rsdj1("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(rsdj1("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsdj1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rsdj1("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(rsdj1("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsdj1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rsdj1("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(rsdj1("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsdj1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rsdj1("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(rsdj1("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsdj1("tb1_J0016"))).ToString("000000000000"))
                    ' Only J0017 is multiplied by 100000 before formatting, so its first five
                    ' decimal places become whole digits: 1.23456 becomes 123456, written
                    ' "0000000123456".
                    JISYFDW(83, OUTCNT) = If(rsdj1("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(rsdj1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsdj1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rsdj1("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(rsdj1("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsdj1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(rsdj1("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(rsdj1("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsdj1("tb1_J0019"))).ToString("000000000000"))

                    ' Block 1 (DIV 24) repeats the DIV 23 layout in slot 48 and slots 86 to 94. It
                    ' reads the WK copies rather than reader columns, so a missing joined row
                    ' leaves the start values set above instead of data.
                    JISYFDW(48, OUTCNT) = If(LenB(WK11) < 10, WK11 & New String(" ", 10 - LenB(WK11)), WK11)
                    JISYFDW(86, OUTCNT) = If(WK21 >= 0, "0" & Abs(Decimal.Parse(WK21)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK21)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(WK31 >= 0, "0" & Abs(Decimal.Parse(WK31)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK31)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(WK41 >= 0, "0" & Abs(Decimal.Parse(WK41)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK41)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(WK51 >= 0, "0" & Abs(Decimal.Parse(WK51)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK51)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(WK61 >= 0, "0" & Abs(Decimal.Parse(WK61)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK61)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(WK71 >= 0, "0" & Abs(Decimal.Parse(WK71)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK71)).ToString("000000000000"))
                    ' The same 100000 scaling used for tb1_J0017 applies to the J0017 value of
                    ' every block.
                    JISYFDW(92, OUTCNT) = If(WK81 >= 0, "0" & Abs(Decimal.Parse(WK81 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK81 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(WK91 >= 0, "0" & Abs(Decimal.Parse(WK91)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK91)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(WK101 >= 0, "0" & Abs(Decimal.Parse(WK101)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK101)).ToString("000000000000"))


                    ' In general, block N puts its text in slot 47+N and its nine numbers in slots
                    ' 77+9N to 85+9N, with N=0 being the DIV 23 part. For block 2 (DIV 25), that
                    ' is slot 49 and slots 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(WK12) < 10, WK12 & New String(" ", 10 - LenB(WK12)), WK12)
                    JISYFDW(95, OUTCNT) = If(WK22 >= 0, "0" & Abs(Decimal.Parse(WK22)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK22)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(WK32 >= 0, "0" & Abs(Decimal.Parse(WK32)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK32)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(WK42 >= 0, "0" & Abs(Decimal.Parse(WK42)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK42)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(WK52 >= 0, "0" & Abs(Decimal.Parse(WK52)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK52)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(WK62 >= 0, "0" & Abs(Decimal.Parse(WK62)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK62)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(WK72 >= 0, "0" & Abs(Decimal.Parse(WK72)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK72)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(WK82 >= 0, "0" & Abs(Decimal.Parse(WK82 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK82 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(WK92 >= 0, "0" & Abs(Decimal.Parse(WK92)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK92)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(WK102 >= 0, "0" & Abs(Decimal.Parse(WK102)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK102)).ToString("000000000000"))

                    ' Block 3 (DIV 26) fills slot 50 and slots 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(WK13) < 10, WK13 & New String(" ", 10 - LenB(WK13)), WK13)
                    JISYFDW(104, OUTCNT) = If(WK23 >= 0, "0" & Abs(Decimal.Parse(WK23)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK23)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(WK33 >= 0, "0" & Abs(Decimal.Parse(WK33)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK33)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(WK43 >= 0, "0" & Abs(Decimal.Parse(WK43)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK43)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(WK53 >= 0, "0" & Abs(Decimal.Parse(WK53)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK53)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(WK63 >= 0, "0" & Abs(Decimal.Parse(WK63)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK63)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(WK73 >= 0, "0" & Abs(Decimal.Parse(WK73)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK73)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(WK83 >= 0, "0" & Abs(Decimal.Parse(WK83 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK83 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(WK93 >= 0, "0" & Abs(Decimal.Parse(WK93)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK93)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(WK103 >= 0, "0" & Abs(Decimal.Parse(WK103)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK103)).ToString("000000000000"))

                    ' Block 4 (DIV 27) fills slot 51 and slots 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(WK14) < 10, WK14 & New String(" ", 10 - LenB(WK14)), WK14)
                    JISYFDW(113, OUTCNT) = If(WK24 >= 0, "0" & Abs(Decimal.Parse(WK24)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK24)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(WK34 >= 0, "0" & Abs(Decimal.Parse(WK34)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK34)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(WK44 >= 0, "0" & Abs(Decimal.Parse(WK44)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK44)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(WK54 >= 0, "0" & Abs(Decimal.Parse(WK54)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK54)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(WK64 >= 0, "0" & Abs(Decimal.Parse(WK64)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK64)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(WK74 >= 0, "0" & Abs(Decimal.Parse(WK74)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK74)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(WK84 >= 0, "0" & Abs(Decimal.Parse(WK84 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK84 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(WK94 >= 0, "0" & Abs(Decimal.Parse(WK94)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK94)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(WK104 >= 0, "0" & Abs(Decimal.Parse(WK104)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK104)).ToString("000000000000"))

                    ' Block 5 (DIV 28) fills slot 52 and slots 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(WK15) < 10, WK15 & New String(" ", 10 - LenB(WK15)), WK15)
                    JISYFDW(122, OUTCNT) = If(WK25 >= 0, "0" & Abs(Decimal.Parse(WK25)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK25)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(WK35 >= 0, "0" & Abs(Decimal.Parse(WK35)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK35)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(WK45 >= 0, "0" & Abs(Decimal.Parse(WK45)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK45)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(WK55 >= 0, "0" & Abs(Decimal.Parse(WK55)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK55)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(WK65 >= 0, "0" & Abs(Decimal.Parse(WK65)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK65)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(WK75 >= 0, "0" & Abs(Decimal.Parse(WK75)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK75)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(WK85 >= 0, "0" & Abs(Decimal.Parse(WK85 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK85 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(WK95 >= 0, "0" & Abs(Decimal.Parse(WK95)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK95)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(WK105 >= 0, "0" & Abs(Decimal.Parse(WK105)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK105)).ToString("000000000000"))

                    ' Block 6 (DIV 29) fills slot 53 and slots 131 to 139.
                    JISYFDW(53, OUTCNT) = If(LenB(WK16) < 10, WK16 & New String(" ", 10 - LenB(WK16)), WK16)
                    JISYFDW(131, OUTCNT) = If(WK26 >= 0, "0" & Abs(Decimal.Parse(WK26)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK26)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(WK36 >= 0, "0" & Abs(Decimal.Parse(WK36)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK36)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(WK46 >= 0, "0" & Abs(Decimal.Parse(WK46)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK46)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(WK56 >= 0, "0" & Abs(Decimal.Parse(WK56)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK56)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(WK66 >= 0, "0" & Abs(Decimal.Parse(WK66)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK66)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(WK76 >= 0, "0" & Abs(Decimal.Parse(WK76)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK76)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(WK86 >= 0, "0" & Abs(Decimal.Parse(WK86 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK86 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(WK96 >= 0, "0" & Abs(Decimal.Parse(WK96)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK96)).ToString("000000000000"))
                    ' Slot 139 is the last slot this method fills, so slots 140 to 200 of each new
                    ' column stay unset here.
                    JISYFDW(139, OUTCNT) = If(WK106 >= 0, "0" & Abs(Decimal.Parse(WK106)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK106)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' Any failure, whether from a query, a date conversion or a number parse, is rethrown
            ' with the method name prefixed and the original kept as the inner exception. Records
            ' appended before the failure stay in JISYFDW and remain counted in OUTCNT.
            Throw New Exception("DJOY07021F05 " + ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop ends normally or by exception; here rsdj2
            ' is the reader of the last outer row, if any was opened.
            If rsdj2 IsNot Nothing Then rsdj2.Dispose()
            If (Not rsdj1 Is Nothing) Then rsdj1.Dispose()
        End Try
        '-----
        DJOY07021F05 = True

    End Function

End Class
