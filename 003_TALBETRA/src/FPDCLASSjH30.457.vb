' Turns rows of JISY08F11C into fixed-width text records, one record for each DIV 23 row that
' matches the chosen year range and prefecture, and optionally a single insurer. DJOY07013F05
' builds and runs that outer query first. For each row it returns, a second query fetches the DIV
' 24 to 29 rows with the same year, prefecture and insurer, and their values are gathered into a
' 60-slot array. The outer row's values and the gathered values are then written as padded text or
' signed, zero-filled numbers into a new row of JISYFDW at index OUTCNT. Both of those live
' outside the method, so they keep growing across calls, and this method never resets them.
Option Explicit On

Imports System
Imports System.Linq
Imports System.Web
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ' * 月報_疾病別内訳
    Public Function DJOY07013F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Both readers start as Nothing so the Finally block can tell whether a query actually
        ' ran. If the first ExecuteSql2 throws, neither reader is disposed.
        Dim odrJISY As OdbcDataReader = Nothing
        ' odrJISY2 is reused for the six-table query of every outer row. The previous reader is
        ' disposed before each new query, and the last one is disposed in Finally.
        Dim odrJISY2 As OdbcDataReader = Nothing
        ' StrSQL_top holds the outer query. It is fully built before the Try starts and is not
        ' changed after that.
        Dim StrSQL_top As String = ""                      'SQL文編集
        ' StrSQL_sub is rebuilt from empty for each outer row, because its WHERE part carries that
        ' row's year, prefecture and insurer.
        Dim StrSQL_sub As String = ""                      'SQL文編集

        ' These aliases are the names read back from odrJISY below. Renaming one means changing
        ' those reads as well.
        StrSQL_top = "Select "                      'SQL文編集(基本部分)
        ' NENDO, TCD and HCD identify the row. They are read back to fill fields 0 to 2, to pin
        ' the inner query to the same row key, and to build the lookup for field 5.
        StrSQL_top += " tb1.NENDO As tb1_NENDO"
        StrSQL_top += ", tb1.TCD As tb1_TCD"
        StrSQL_top += ", tb1.HCD As tb1_HCD"
        ' J0001 is treated as text and padded by LenB into field 47. J0011 to J0019 are treated as
        ' numbers.
        StrSQL_top += ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0019 fill fields 77 to 85 in this same order, one field each, with J0017
        ' scaled before formatting.
        StrSQL_top += ", tb1.J0011 As tb1_J0011"
        StrSQL_top += ", tb1.J0012 As tb1_J0012"
        StrSQL_top += ", tb1.J0013 As tb1_J0013"
        StrSQL_top += ", tb1.J0014 As tb1_J0014"
        StrSQL_top += ", tb1.J0015 As tb1_J0015"
        StrSQL_top += ", tb1.J0016 As tb1_J0016"
        StrSQL_top += ", tb1.J0017 As tb1_J0017"
        StrSQL_top += ", tb1.J0018 As tb1_J0018"
        StrSQL_top += ", tb1.J0019 As tb1_J0019"
        StrSQL_top += ", tb1.NENDO  As tb1_NENDO "
        StrSQL_top += ", tb1.TCD  As tb1_TCD "
        StrSQL_top += ", tb1.HCD  As tb1_HCD "
        ' Only JISY08F11C is read here. The WHERE clause is appended below in one of two forms,
        ' depending on whether an insurer number was given.
        StrSQL_top += " from JISY08F11C As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise only that
        ' insurer is selected. Both branches keep the same year range, DIV 23, master-table checks
        ' and list of excluded HCD values.
        If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "") Then        '全支部
            ' Single quotes in the year strings are doubled so that they stay inside the SQL
            ' literals. Val turns the prefecture number into a number, so leading zeros are
            ' dropped and text that does not start with digits becomes 0. InvariantCulture keeps
            ' that number free of culture-specific separators. The EXISTS requires the insurer to
            ' be in 保険者マスタ, and the 報告マスタ subquery must yield 1. When that subquery yields no row,
            ' the comparison is not true and the row is left out.
            StrSQL_top = StrSQL_top & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) _
                & "  and " & "  tb1.DIV=23" _
                & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else                                '１支部
            ' The insurer number also goes through Val, so "012" and "12" select the same HCD.
            StrSQL_top = StrSQL_top & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) _
                & "   and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) _
                & "   and " & "  tb1.DIV=23" _
                & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The result only becomes True after the loop. Any failure leaves through the rethrow
        ' below, so a caller sees either True or an exception.
        DJOY07013F05 = False

        ' Everything that touches the database or formats a field is inside this block, so any
        ' failure there is wrapped with the method name.
        Try

            ' The finished SQL text is passed to dbj.ExecuteSql2, and its result is used as an
            ' OdbcDataReader. The reader only moves forward, so each column is read from the
            ' current row inside the loop.
            odrJISY = dbj.ExecuteSql2(StrSQL_top)               'DBからのデータ取得処理

            ' With no rows the loop is skipped, nothing is appended, and True is still returned.
            If (odrJISY.HasRows) Then              'レコード有り

                ' Each Read moves to the next DIV 23 row, and each row produces exactly one new
                ' JISYFDW row, even when the six-table query finds nothing. The outer query has no
                ' ORDER BY, so the order of output rows follows whatever the database returns.
                While (odrJISY.Read)

                    ' NENDO is converted to Date here and reformatted for the inner query. The "/"
                    ' in that format is the current culture's date separator.
                    Dim g年度 As Date = odrJISY("tb1_NENDO")

                    StrSQL_sub = ""                      'SQL文編集
                    ' Six aliases of the same table, one per DIV, so a single query returns all
                    ' six breakdowns side by side for the current outer row.
                    StrSQL_sub = StrSQL_sub & "SELECT" &
                        " t1.J0001 As t1_J0001" _
                        & ",t1.J0011 As t1_J0011" _
                        & ",t1.J0012 As t1_J0012" _
                        & ",t1.J0013 As t1_J0013" _
                        & ",t1.J0014 As t1_J0014" _
                        & ",t1.J0015 As t1_J0015" _
                        & ",t1.J0016 As t1_J0016" _
                        & ",t1.J0017 As t1_J0017" _
                        & ",t1.J0018 As t1_J0018" _
                        & ",t1.J0019 As t1_J0019" _
                        & ",t2.J0001 As t2_J0001" _
                        & ",t2.J0011 As t2_J0011" _
                        & ",t2.J0012 As t2_J0012" _
                        & ",t2.J0013 As t2_J0013" _
                        & ",t2.J0014 As t2_J0014" _
                        & ",t2.J0015 As t2_J0015" _
                        & ",t2.J0016 As t2_J0016" _
                        & ",t2.J0017 As t2_J0017" _
                        & ",t2.J0018 As t2_J0018" _
                        & ",t2.J0019 As t2_J0019" _
                        & ",t3.J0001 As t3_J0001" _
                        & ",t3.J0011 As t3_J0011" _
                        & ",t3.J0012 As t3_J0012" _
                        & ",t3.J0013 As t3_J0013" _
                        & ",t3.J0014 As t3_J0014" _
                        & ",t3.J0015 As t3_J0015" _
                        & ",t3.J0016 As t3_J0016" _
                        & ",t3.J0017 As t3_J0017" _
                        & ",t3.J0018 As t3_J0018" _
                        & ",t3.J0019 As t3_J0019" _
                        & ",t4.J0001 As t4_J0001" _
                        & ",t4.J0011 As t4_J0011" _
                        & ",t4.J0012 As t4_J0012" _
                        & ",t4.J0013 As t4_J0013" _
                        & ",t4.J0014 As t4_J0014" _
                        & ",t4.J0015 As t4_J0015" _
                        & ",t4.J0016 As t4_J0016" _
                        & ",t4.J0017 As t4_J0017" _
                        & ",t4.J0018 As t4_J0018" _
                        & ",t4.J0019 As t4_J0019" _
                        & ",t5.J0001 As t5_J0001" _
                        & ",t5.J0011 As t5_J0011" _
                        & ",t5.J0012 As t5_J0012" _
                        & ",t5.J0013 As t5_J0013" _
                        & ",t5.J0014 As t5_J0014" _
                        & ",t5.J0015 As t5_J0015" _
                        & ",t5.J0016 As t5_J0016" _
                        & ",t5.J0017 As t5_J0017" _
                        & ",t5.J0018 As t5_J0018" _
                        & ",t5.J0019 As t5_J0019" _
                        & ",t6.J0001 As t6_J0001" _
                        & ",t6.J0011 As t6_J0011" _
                        & ",t6.J0012 As t6_J0012" _
                        & ",t6.J0013 As t6_J0013" _
                        & ",t6.J0014 As t6_J0014" _
                        & ",t6.J0015 As t6_J0015" _
                        & ",t6.J0016 As t6_J0016" _
                        & ",t6.J0017 As t6_J0017" _
                        & ",t6.J0018 As t6_J0018" _
                        & ",t6.J0019 As t6_J0019"

                    ' The six aliases are listed with commas, so the whole join is expressed in
                    ' the WHERE clause below. Without those conditions, the result would be every
                    ' combination of rows from the six copies.
                    StrSQL_sub = StrSQL_sub & " FROM " &
                        "JISY08F11C As t1," _
                        & "JISY08F11C As t2," _
                        & "JISY08F11C As t3," _
                        & "JISY08F11C As t4," _
                        & "JISY08F11C As t5," _
                        & "JISY08F11C As t6"
                    ' t2 to t6 are tied to t1 on NENDO, TCD and HCD, and t1 is then fixed to the
                    ' outer row. The year is compared as quoted 'yyyy/MM/dd' text. TCD and HCD are
                    ' placed unquoted, as the outer reader returns them, so TCD 13 and HCD 5 give
                    ' t1.TCD=13 AND t1.HCD=5.
                    StrSQL_sub = StrSQL_sub & " WHERE " &
                        "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND" _
                        & " t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND" _
                        & " t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND" _
                        & " t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND" _
                        & " t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
                        & " t1.NENDO='" & g年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & odrJISY("tb1_TCD") & " AND t1.HCD=" & odrJISY("tb1_HCD")
                    ' Each alias is pinned to a different DIV: 01+23 through 06+23 gives 24 to 29,
                    ' while the outer query reads DIV 23. The join needs all six DIV rows for the
                    ' same year, prefecture and insurer. If any one of them is missing, the query
                    ' returns no row at all.
                    StrSQL_sub = StrSQL_sub & " AND t1.DIV=01+23 AND t2.DIV=02+23 AND t3.DIV=03+23 AND t4.DIV=04+23 AND t5.DIV=05+23 AND t6.DIV=06+23"

                    ' Disposing before reassigning keeps at most one inner reader alive at a time.
                    ' Without this step, each earlier row's reader would stay open, because
                    ' Finally only disposes the last one.
                    If odrJISY2 IsNot Nothing Then odrJISY2.Dispose()
                    ' If JISY08F11C holds more than one row for the same year, prefecture, insurer
                    ' and DIV, the join returns several combinations. Only the first of them is
                    ' used below.
                    odrJISY2 = dbj.ExecuteSql2(StrSQL_sub)               'DBからのデータ取得処理

                    ' Slots 0 to 59 are filled as (table number - 1) * 10 + column position. J0001
                    ' is at position 0 and J0011 to J0019 are at positions 1 to 9. For example,
                    ' t3_J0014 lands in slot 20 + 4 = 24. Slot 60 is never written.
                    Dim J0001(60) As String
                    ' The list holds 48 indices: positions 1 to 6, 8 and 9 of each block of ten.
                    ' Positions 0 (J0001) and 7 (J0017) are not in it, so those slots stay Nothing
                    ' unless a non-null value is read into them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ' The text "0" is what CDbl and Decimal.Parse later turn into zero. When
                        ' no inner row exists, the amounts in fields 86 to 139 therefore come out
                        ' as zero-filled values.
                        J0001(k) = "0"
                    Next

                    ' Only the first matching row is read and any further rows are ignored. A null
                    ' column leaves its slot at its start value ("0" for the amounts).
                    If (odrJISY2.HasRows) Then
                        ' The return value of Read is not checked. Because HasRows is true, this
                        ' first Read lands on a row.
                        odrJISY2.Read()
                        ' t1 is the DIV 24 row, and its ten columns go to slots 0 to 9.
                        If Not (IsDBNull(odrJISY2("t1_J0001"))) Then
                            ' The reader's Object is converted to String on assignment. A number
                            ' is therefore stored as its text form under the current culture, and
                            ' CDbl and Decimal.Parse read it back under that same culture.
                            J0001(0) = odrJISY2("t1_J0001")
                        End If
                        If Not (IsDBNull(odrJISY2("t1_J0011"))) Then
                            J0001(1) = odrJISY2("t1_J0011")
                        End If
                        If Not (IsDBNull(odrJISY2("t1_J0012"))) Then
                            J0001(2) = odrJISY2("t1_J0012")
                        End If
                        If Not (IsDBNull(odrJISY2("t1_J0013"))) Then
                            J0001(3) = odrJISY2("t1_J0013")
                        End If
                        If Not (IsDBNull(odrJISY2("t1_J0014"))) Then
                            J0001(4) = odrJISY2("t1_J0014")
                        End If
                        If Not (IsDBNull(odrJISY2("t1_J0015"))) Then
                            J0001(5) = odrJISY2("t1_J0015")
                        End If
                        If Not (IsDBNull(odrJISY2("t1_J0016"))) Then
                            J0001(6) = odrJISY2("t1_J0016")
                        End If
                        If Not (IsDBNull(odrJISY2("t1_J0017"))) Then
                            ' Slot 7 is outside the "0" initialisation, so a null t1_J0017 leaves
                            ' this slot as Nothing.
                            J0001(7) = odrJISY2("t1_J0017")
                        End If
                        If Not (IsDBNull(odrJISY2("t1_J0018"))) Then
                            J0001(8) = odrJISY2("t1_J0018")
                        End If
                        If Not (IsDBNull(odrJISY2("t1_J0019"))) Then
                            J0001(9) = odrJISY2("t1_J0019")
                        End If
                        ' t2 is the DIV 25 row, and its columns go to slots 10 to 19.
                        If Not (IsDBNull(odrJISY2("t2_J0001"))) Then
                            J0001(10) = odrJISY2("t2_J0001")
                        End If
                        If Not (IsDBNull(odrJISY2("t2_J0011"))) Then
                            J0001(11) = odrJISY2("t2_J0011")
                        End If
                        If Not (IsDBNull(odrJISY2("t2_J0012"))) Then
                            J0001(12) = odrJISY2("t2_J0012")
                        End If
                        If Not (IsDBNull(odrJISY2("t2_J0013"))) Then
                            J0001(13) = odrJISY2("t2_J0013")
                        End If
                        If Not (IsDBNull(odrJISY2("t2_J0014"))) Then
                            J0001(14) = odrJISY2("t2_J0014")
                        End If
                        If Not (IsDBNull(odrJISY2("t2_J0015"))) Then
                            J0001(15) = odrJISY2("t2_J0015")
                        End If
                        If Not (IsDBNull(odrJISY2("t2_J0016"))) Then
                            J0001(16) = odrJISY2("t2_J0016")
                        End If
                        If Not (IsDBNull(odrJISY2("t2_J0017"))) Then
                            J0001(17) = odrJISY2("t2_J0017")
                        End If
                        If Not (IsDBNull(odrJISY2("t2_J0018"))) Then
                            J0001(18) = odrJISY2("t2_J0018")
                        End If
                        If Not (IsDBNull(odrJISY2("t2_J0019"))) Then
                            J0001(19) = odrJISY2("t2_J0019")
                        End If
                        ' t3 is the DIV 26 row, and its columns go to slots 20 to 29.
                        If Not (IsDBNull(odrJISY2("t3_J0001"))) Then
                            J0001(20) = odrJISY2("t3_J0001")
                        End If
                        If Not (IsDBNull(odrJISY2("t3_J0011"))) Then
                            J0001(21) = odrJISY2("t3_J0011")
                        End If
                        If Not (IsDBNull(odrJISY2("t3_J0012"))) Then
                            J0001(22) = odrJISY2("t3_J0012")
                        End If
                        If Not (IsDBNull(odrJISY2("t3_J0013"))) Then
                            J0001(23) = odrJISY2("t3_J0013")
                        End If
                        If Not (IsDBNull(odrJISY2("t3_J0014"))) Then
                            J0001(24) = odrJISY2("t3_J0014")
                        End If
                        If Not (IsDBNull(odrJISY2("t3_J0015"))) Then
                            J0001(25) = odrJISY2("t3_J0015")
                        End If
                        If Not (IsDBNull(odrJISY2("t3_J0016"))) Then
                            J0001(26) = odrJISY2("t3_J0016")
                        End If
                        If Not (IsDBNull(odrJISY2("t3_J0017"))) Then
                            J0001(27) = odrJISY2("t3_J0017")
                        End If
                        If Not (IsDBNull(odrJISY2("t3_J0018"))) Then
                            J0001(28) = odrJISY2("t3_J0018")
                        End If
                        If Not (IsDBNull(odrJISY2("t3_J0019"))) Then
                            J0001(29) = odrJISY2("t3_J0019")
                        End If
                        ' t4 is the DIV 27 row, and its columns go to slots 30 to 39.
                        If Not (IsDBNull(odrJISY2("t4_J0001"))) Then
                            J0001(30) = odrJISY2("t4_J0001")
                        End If
                        If Not (IsDBNull(odrJISY2("t4_J0011"))) Then
                            J0001(31) = odrJISY2("t4_J0011")
                        End If
                        If Not (IsDBNull(odrJISY2("t4_J0012"))) Then
                            J0001(32) = odrJISY2("t4_J0012")
                        End If
                        If Not (IsDBNull(odrJISY2("t4_J0013"))) Then
                            J0001(33) = odrJISY2("t4_J0013")
                        End If
                        If Not (IsDBNull(odrJISY2("t4_J0014"))) Then
                            J0001(34) = odrJISY2("t4_J0014")
                        End If
                        If Not (IsDBNull(odrJISY2("t4_J0015"))) Then
                            J0001(35) = odrJISY2("t4_J0015")
                        End If
                        If Not (IsDBNull(odrJISY2("t4_J0016"))) Then
                            J0001(36) = odrJISY2("t4_J0016")
                        End If
                        If Not (IsDBNull(odrJISY2("t4_J0017"))) Then
                            J0001(37) = odrJISY2("t4_J0017")
                        End If
                        If Not (IsDBNull(odrJISY2("t4_J0018"))) Then
                            J0001(38) = odrJISY2("t4_J0018")
                        End If
                        If Not (IsDBNull(odrJISY2("t4_J0019"))) Then
                            J0001(39) = odrJISY2("t4_J0019")
                        End If
                        ' t5 is the DIV 28 row, and its columns go to slots 40 to 49.
                        If Not (IsDBNull(odrJISY2("t5_J0001"))) Then
                            J0001(40) = odrJISY2("t5_J0001")
                        End If
                        If Not (IsDBNull(odrJISY2("t5_J0011"))) Then
                            J0001(41) = odrJISY2("t5_J0011")
                        End If
                        If Not (IsDBNull(odrJISY2("t5_J0012"))) Then
                            J0001(42) = odrJISY2("t5_J0012")
                        End If
                        If Not (IsDBNull(odrJISY2("t5_J0013"))) Then
                            J0001(43) = odrJISY2("t5_J0013")
                        End If
                        If Not (IsDBNull(odrJISY2("t5_J0014"))) Then
                            J0001(44) = odrJISY2("t5_J0014")
                        End If
                        If Not (IsDBNull(odrJISY2("t5_J0015"))) Then
                            J0001(45) = odrJISY2("t5_J0015")
                        End If
                        If Not (IsDBNull(odrJISY2("t5_J0016"))) Then
                            J0001(46) = odrJISY2("t5_J0016")
                        End If
                        If Not (IsDBNull(odrJISY2("t5_J0017"))) Then
                            J0001(47) = odrJISY2("t5_J0017")
                        End If
                        If Not (IsDBNull(odrJISY2("t5_J0018"))) Then
                            J0001(48) = odrJISY2("t5_J0018")
                        End If
                        If Not (IsDBNull(odrJISY2("t5_J0019"))) Then
                            J0001(49) = odrJISY2("t5_J0019")
                        End If
                        ' t6 is the DIV 29 row, and its columns go to slots 50 to 59.
                        If Not (IsDBNull(odrJISY2("t6_J0001"))) Then
                            J0001(50) = odrJISY2("t6_J0001")
                        End If
                        If Not (IsDBNull(odrJISY2("t6_J0011"))) Then
                            J0001(51) = odrJISY2("t6_J0011")
                        End If
                        If Not (IsDBNull(odrJISY2("t6_J0012"))) Then
                            J0001(52) = odrJISY2("t6_J0012")
                        End If
                        If Not (IsDBNull(odrJISY2("t6_J0013"))) Then
                            J0001(53) = odrJISY2("t6_J0013")
                        End If
                        If Not (IsDBNull(odrJISY2("t6_J0014"))) Then
                            J0001(54) = odrJISY2("t6_J0014")
                        End If
                        If Not (IsDBNull(odrJISY2("t6_J0015"))) Then
                            J0001(55) = odrJISY2("t6_J0015")
                        End If
                        If Not (IsDBNull(odrJISY2("t6_J0016"))) Then
                            J0001(56) = odrJISY2("t6_J0016")
                        End If
                        If Not (IsDBNull(odrJISY2("t6_J0017"))) Then
                            J0001(57) = odrJISY2("t6_J0017")
                        End If
                        If Not (IsDBNull(odrJISY2("t6_J0018"))) Then
                            J0001(58) = odrJISY2("t6_J0018")
                        End If
                        If Not (IsDBNull(odrJISY2("t6_J0019"))) Then
                            ' t6_J0019 fills slot 59, the last slot that receives data.
                            J0001(59) = odrJISY2("t6_J0019")
                        End If
                    End If

                    ' Each in_ group takes one column position across the six tables, stepping by
                    ' 10. The number after in_ is not the source column: in_J0014 takes J0001,
                    ' in_J0015 to in_J0019 take J0011 to J0015, in_J0028 takes J0016, in_J0029
                    ' takes J0017, in_J0031 takes J0018 and in_J0032 takes J0019.
                    Dim in_J0014_01 As String = J0001(0)
                    ' The suffix _01 to _06 is the table number, and the slot is (suffix - 1) * 10
                    ' plus the column position. So in_J0014_02 reads slot 10, which is t2.J0001.
                    Dim in_J0014_02 As String = J0001(10)
                    Dim in_J0014_03 As String = J0001(20)
                    Dim in_J0014_04 As String = J0001(30)
                    Dim in_J0014_05 As String = J0001(40)
                    Dim in_J0014_06 As String = J0001(50)

                    ' in_J0015 takes position 1 (J0011) of each table, from slots 1, 11, 21, 31,
                    ' 41 and 51.
                    Dim in_J0015_01 As String = J0001(1)
                    Dim in_J0015_02 As String = J0001(11)
                    Dim in_J0015_03 As String = J0001(21)
                    Dim in_J0015_04 As String = J0001(31)
                    Dim in_J0015_05 As String = J0001(41)
                    Dim in_J0015_06 As String = J0001(51)

                    ' in_J0016 takes position 2 (J0012), from slots 2, 12, 22, 32, 42 and 52.
                    Dim in_J0016_01 As String = J0001(2)
                    Dim in_J0016_02 As String = J0001(12)
                    Dim in_J0016_03 As String = J0001(22)
                    Dim in_J0016_04 As String = J0001(32)
                    Dim in_J0016_05 As String = J0001(42)
                    Dim in_J0016_06 As String = J0001(52)

                    ' in_J0017 takes position 3 (J0013), not the J0017 column. It reads slots 3,
                    ' 13, 23, 33, 43 and 53.
                    Dim in_J0017_01 As String = J0001(3)
                    Dim in_J0017_02 As String = J0001(13)
                    Dim in_J0017_03 As String = J0001(23)
                    Dim in_J0017_04 As String = J0001(33)
                    Dim in_J0017_05 As String = J0001(43)
                    Dim in_J0017_06 As String = J0001(53)

                    ' in_J0018 takes position 4 (J0014), from slots 4, 14, 24, 34, 44 and 54.
                    Dim in_J0018_01 As String = J0001(4)
                    Dim in_J0018_02 As String = J0001(14)
                    Dim in_J0018_03 As String = J0001(24)
                    Dim in_J0018_04 As String = J0001(34)
                    Dim in_J0018_05 As String = J0001(44)
                    Dim in_J0018_06 As String = J0001(54)

                    ' in_J0019 takes position 5 (J0015), from slots 5, 15, 25, 35, 45 and 55.
                    Dim in_J0019_01 As String = J0001(5)
                    Dim in_J0019_02 As String = J0001(15)
                    Dim in_J0019_03 As String = J0001(25)
                    Dim in_J0019_04 As String = J0001(35)
                    Dim in_J0019_05 As String = J0001(45)
                    Dim in_J0019_06 As String = J0001(55)

                    ' in_J0028 takes position 6 (J0016), from slots 6, 16, 26, 36, 46 and 56.
                    Dim in_J0028_01 As String = J0001(6)
                    Dim in_J0028_02 As String = J0001(16)
                    Dim in_J0028_03 As String = J0001(26)
                    Dim in_J0028_04 As String = J0001(36)
                    Dim in_J0028_05 As String = J0001(46)
                    Dim in_J0028_06 As String = J0001(56)

                    ' in_J0029 takes position 7 (J0017), from slots 7, 17, 27, 37, 47 and 57.
                    ' These are the slots left out of the "0" initialisation.
                    Dim in_J0029_01 As String = J0001(7)
                    Dim in_J0029_02 As String = J0001(17)
                    Dim in_J0029_03 As String = J0001(27)
                    Dim in_J0029_04 As String = J0001(37)
                    Dim in_J0029_05 As String = J0001(47)
                    Dim in_J0029_06 As String = J0001(57)

                    ' in_J0031 takes position 8 (J0018), from slots 8, 18, 28, 38, 48 and 58.
                    Dim in_J0031_01 As String = J0001(8)
                    Dim in_J0031_02 As String = J0001(18)
                    Dim in_J0031_03 As String = J0001(28)
                    Dim in_J0031_04 As String = J0001(38)
                    Dim in_J0031_05 As String = J0001(48)
                    Dim in_J0031_06 As String = J0001(58)

                    ' in_J0032 takes position 9 (J0019), from slots 9, 19, 29, 39, 49 and 59.
                    Dim in_J0032_01 As String = J0001(9)
                    Dim in_J0032_02 As String = J0001(19)
                    Dim in_J0032_03 As String = J0001(29)
                    Dim in_J0032_04 As String = J0001(39)
                    Dim in_J0032_05 As String = J0001(49)
                    Dim in_J0032_06 As String = J0001(59)

                    ' Incrementing before the ReDim makes OUTCNT the index of the new row. After
                    ' the call, OUTCNT is the index of the last row written. For example, a
                    ' starting value of 4 and three outer rows leave rows 5, 6 and 7 filled and
                    ' OUTCNT at 7.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, so the row index is the
                    ' second one and every row has fields 0 to 200. OUTCNT and JISYFDW are not
                    ' local, so rows written before this call stay and the new rows follow them.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO goes through Date.Parse and only the two-digit year is kept, so a date
                    ' in 2018 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(odrJISY("tb1_NENDO")).ToString("yy")                 '年度
                    ' Zero-pads to two digits, so 7 gives "07". Larger values are not cut.
                    JISYFDW(1, OUTCNT) = Val(odrJISY("tb1_TCD")).ToString("00")                          '都道府県番号
                    ' Zero-pads to three digits, so 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(odrJISY("tb1_HCD")).ToString("000")                         '保険者番号
                    ' The table number is the constant "05" for every row this method writes.
                    JISYFDW(3, OUTCNT) = "05"                                                           '表番号
                    ' Taken from the server clock at run time, so the same data exported on
                    ' different days differs in this field.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")                       '報告年月日
                    ' Val turns an empty or non-numeric lookup result into 0, and this field is
                    ' then "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & odrJISY("tb1_HCD") & " and TCD=" & odrJISY("tb1_TCD"))).ToString("0")
                    ' Fills field 6 with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(Chr(&H20), 84)

                    ' Pads on the right with spaces until LenB reaches 10, so a value with a LenB
                    ' of 4 gets 6 spaces. Values with a LenB of 10 or more pass through unchanged
                    ' and are not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(odrJISY("tb1_J0001")) < 10, odrJISY("tb1_J0001") & New String(Chr(&H20), 10 - LenB(odrJISY("tb1_J0001"))), odrJISY("tb1_J0001"))

                    ' Each numeric field is 13 characters: "0" for zero or positive values, "-"
                    ' for negative ones, then the absolute value in 12 zero-padded digits. 1234
                    ' gives "0000000001234" and -56 gives "-000000000056". The format rounds any
                    ' fraction to a whole number. Values of 13 or more digits make the field
                    ' longer rather than being cut.
                    JISYFDW(77, OUTCNT) = If(odrJISY("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0011"))).ToString("000000000000"))
                    ' Fields 78 to 85 follow field 77's pattern for J0012 to J0019 in order. The
                    ' sign test compares the reader's Object with 0 late-bound. The magnitude goes
                    ' through Decimal.Parse of the value's text form, which uses the current
                    ' culture.
                    JISYFDW(78, OUTCNT) = If(odrJISY("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0012"))).ToString("000000000000"))
                    ' Field 79 is tb1_J0013, with no scaling.
                    JISYFDW(79, OUTCNT) = If(odrJISY("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0013"))).ToString("000000000000"))
                    ' Field 80 is tb1_J0014, with no scaling.
                    JISYFDW(80, OUTCNT) = If(odrJISY("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0014"))).ToString("000000000000"))
                    ' Field 81 is tb1_J0015, with no scaling.
                    JISYFDW(81, OUTCNT) = If(odrJISY("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0015"))).ToString("000000000000"))
                    ' Field 82 is tb1_J0016, with no scaling. Only the next field, J0017, is
                    ' scaled.
                    JISYFDW(82, OUTCNT) = If(odrJISY("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting so that five decimal places
                    ' survive as digits. For example, 0.12345 becomes 12345 and the field becomes
                    ' "0000000012345".
                    JISYFDW(83, OUTCNT) = If(odrJISY("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' Field 84 is tb1_J0018, back to the unscaled pattern.
                    JISYFDW(84, OUTCNT) = If(odrJISY("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0018"))).ToString("000000000000"))
                    ' After this line, the row's fields 7 to 46, 54 to 76 and 140 to 200 are not
                    ' assigned by this method.
                    JISYFDW(85, OUTCNT) = If(odrJISY("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrJISY("tb1_J0019"))).ToString("000000000000"))

                    ' Field layout: 47 holds the DIV 23 J0001 text and 48 to 53 hold the J0001
                    ' text of tables 1 to 6. The nine DIV 23 numbers go to fields 77 to 85. The
                    ' nine numbers of table k start at 86 + 9 * (k - 1), so table 6 fills fields
                    ' 131 to 139.
                    JISYFDW(48, OUTCNT) = If(LenB(in_J0014_01) < 10, in_J0014_01 & New String(Chr(&H20), 10 - LenB(in_J0014_01)), in_J0014_01)

                    ' If the six-table query returned no row or this column was null, the string
                    ' here is still "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(CDbl(in_J0015_01) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0015_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0015_01)).ToString("000000000000"))
                    ' Field 87 is t1.J0012 (DIV 24), taken through in_J0016_01.
                    JISYFDW(87, OUTCNT) = If(CDbl(in_J0016_01) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0016_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0016_01)).ToString("000000000000"))
                    ' Field 88 is t1.J0013, taken through in_J0017_01. Here the number in the
                    ' variable name and the source column differ by four.
                    JISYFDW(88, OUTCNT) = If(CDbl(in_J0017_01) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0017_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0017_01)).ToString("000000000000"))
                    ' Field 89 is t1.J0014, taken through in_J0018_01.
                    JISYFDW(89, OUTCNT) = If(CDbl(in_J0018_01) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0018_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0018_01)).ToString("000000000000"))
                    ' Field 90 is t1.J0015, taken through in_J0019_01.
                    JISYFDW(90, OUTCNT) = If(CDbl(in_J0019_01) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0019_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0019_01)).ToString("000000000000"))
                    ' Field 91 is t1.J0016, taken through in_J0028_01.
                    JISYFDW(91, OUTCNT) = If(CDbl(in_J0028_01) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0028_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0028_01)).ToString("000000000000"))
                    ' in_J0029 holds the J0017 columns, so it is scaled by 100000 here in the same
                    ' way tb1_J0017 is for field 83. Changing one scale without the other makes
                    ' these fields disagree with the DIV 23 fields.
                    JISYFDW(92, OUTCNT) = If(CDbl(in_J0029_01) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0029_01 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0029_01 * 100000)).ToString("000000000000"))
                    ' Fields 93 and 94 are t1.J0018 and t1.J0019, which ends table 1's numbers at
                    ' 86 + 8 = 94.
                    JISYFDW(93, OUTCNT) = If(CDbl(in_J0031_01) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0031_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0031_01)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(in_J0032_01) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0032_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0032_01)).ToString("000000000000"))

                    ' Table 2's J0001 text goes to field 49 with the same right padding to a LenB
                    ' of 10.
                    JISYFDW(49, OUTCNT) = If(LenB(in_J0014_02) < 10, in_J0014_02 & New String(Chr(&H20), 10 - LenB(in_J0014_02)), in_J0014_02)

                    ' Table 2's nine numbers start at 86 + 9 = 95 and run to 103, in the same
                    ' column order as table 1.
                    JISYFDW(95, OUTCNT) = If(CDbl(in_J0015_02) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0015_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0015_02)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(in_J0016_02) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0016_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0016_02)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(in_J0017_02) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0017_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0017_02)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(in_J0018_02) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0018_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0018_02)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(in_J0019_02) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0019_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0019_02)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(in_J0028_02) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0028_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0028_02)).ToString("000000000000"))
                    ' As with field 92, t2.J0017 is scaled, so a value of 2.5 becomes 250000 and
                    ' the field becomes "0000000250000".
                    JISYFDW(101, OUTCNT) = If(CDbl(in_J0029_02) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0029_02 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0029_02 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(in_J0031_02) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0031_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0031_02)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(in_J0032_02) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0032_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0032_02)).ToString("000000000000"))

                    ' Table 3's J0001 text goes to field 50.
                    JISYFDW(50, OUTCNT) = If(LenB(in_J0014_03) < 10, in_J0014_03 & New String(Chr(&H20), 10 - LenB(in_J0014_03)), in_J0014_03)

                    ' Table 3's numbers start at 86 + 18 = 104 and run to 112.
                    JISYFDW(104, OUTCNT) = If(CDbl(in_J0015_03) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0015_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0015_03)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(in_J0016_03) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0016_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0016_03)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(in_J0017_03) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0017_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0017_03)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(in_J0018_03) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0018_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0018_03)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(in_J0019_03) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0019_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0019_03)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(in_J0028_03) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0028_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0028_03)).ToString("000000000000"))
                    ' A negative value keeps its sign through the scaling. For example, -0.5
                    ' becomes -50000 and the field becomes "-000000050000".
                    JISYFDW(110, OUTCNT) = If(CDbl(in_J0029_03) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0029_03 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0029_03 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(in_J0031_03) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0031_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0031_03)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(in_J0032_03) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0032_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0032_03)).ToString("000000000000"))

                    ' Table 4's J0001 text goes to field 51.
                    JISYFDW(51, OUTCNT) = If(LenB(in_J0014_04) < 10, in_J0014_04 & New String(Chr(&H20), 10 - LenB(in_J0014_04)), in_J0014_04)

                    ' Table 4's numbers start at 86 + 27 = 113 and run to 121.
                    JISYFDW(113, OUTCNT) = If(CDbl(in_J0015_04) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0015_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0015_04)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(in_J0016_04) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0016_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0016_04)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(in_J0017_04) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0017_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0017_04)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(in_J0018_04) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0018_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0018_04)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(in_J0019_04) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0019_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0019_04)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(in_J0028_04) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0028_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0028_04)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(in_J0029_04) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0029_04 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0029_04 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(in_J0031_04) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0031_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0031_04)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(in_J0032_04) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0032_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0032_04)).ToString("000000000000"))

                    ' Table 5's J0001 text goes to field 52.
                    JISYFDW(52, OUTCNT) = If(LenB(in_J0014_05) < 10, in_J0014_05 & New String(Chr(&H20), 10 - LenB(in_J0014_05)), in_J0014_05)

                    ' Table 5's numbers start at 86 + 36 = 122 and run to 130.
                    JISYFDW(122, OUTCNT) = If(CDbl(in_J0015_05) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0015_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0015_05)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(in_J0016_05) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0016_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0016_05)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(in_J0017_05) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0017_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0017_05)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(in_J0018_05) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0018_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0018_05)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(in_J0019_05) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0019_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0019_05)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(in_J0028_05) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0028_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0028_05)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(in_J0029_05) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0029_05 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0029_05 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(in_J0031_05) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0031_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0031_05)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(in_J0032_05) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0032_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0032_05)).ToString("000000000000"))

                    ' Table 6's J0001 text goes to field 53, the last of the text fields 47 to 53.
                    JISYFDW(53, OUTCNT) = If(LenB(in_J0014_06) < 10, in_J0014_06 & New String(Chr(&H20), 10 - LenB(in_J0014_06)), in_J0014_06)

                    ' Table 6's values come from slots 51 to 59 and fill fields 131 onward.
                    JISYFDW(131, OUTCNT) = If(CDbl(in_J0015_06) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0015_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0015_06)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(in_J0016_06) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0016_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0016_06)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(in_J0017_06) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0017_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0017_06)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(in_J0018_06) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0018_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0018_06)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(in_J0019_06) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0019_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0019_06)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(in_J0028_06) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0028_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0028_06)).ToString("000000000000"))
                    ' The scaled J0017 of table 6 (DIV 29) lands in field 137, nine fields after
                    ' table 5's field 128.
                    JISYFDW(137, OUTCNT) = If(CDbl(in_J0029_06) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0029_06 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0029_06 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(in_J0031_06) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0031_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0031_06)).ToString("000000000000"))
                    ' Field 139 is the last field this method writes for a row. The next Read then
                    ' moves to the following DIV 23 row.
                    JISYFDW(139, OUTCNT) = If(CDbl(in_J0032_06) >= 0, "0" & Math.Abs(Decimal.Parse(in_J0032_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(in_J0032_06)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' Rows appended before a failure stay in JISYFDW, and OUTCNT keeps counting them. The
            ' original exception is kept as InnerException, and the method name is put in front of
            ' its message.
            Throw New Exception("DJOY07013F05 " + ex.Message, ex)
        Finally
            ' Only the inner reader from the last outer row can still be open here, because
            ' earlier ones were disposed before each new query.
            If odrJISY2 IsNot Nothing Then odrJISY2.Dispose()
            ' Disposes the outer reader whether the loop ended normally or through an exception.
            If odrJISY IsNot Nothing Then
                odrJISY.Dispose()
            End If
        End Try

        ' Also reached when the outer query found no rows, in which case nothing is appended.
        DJOY07013F05 = True
    End Function

End Class
