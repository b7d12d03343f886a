' Builds the year-by-year records of output table "07" for one prefecture, and for one insurer
' when one is given, and appends them to the shared JISYFDW array. A first query selects the DIV
' 46 rows of JISY09F21B that fall in the year range and pass the insurer and report-master
' filters. For each of those rows, a second query joins the same table to itself six times to
' fetch the DIV 47 to 52 rows for the same year, prefecture and insurer. The seven rows' J columns
' become fixed-width text fields in a new JISYFDW column, indexed by the incremented OUTCNT.
Imports System.Data.Odbc
Imports CLASSLIB
Imports JBSHARED01.Spreadsheet
Imports System.Web.UI.WebControls
Imports JBCOMMON02.WNE

Partial Public Class FPDCLASSjH30

    '　データセット作成２１－Ｆ　人工費及び物件費等（年度別推移）

    Function DJOY08021FZ07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        '---------------------------------------------------------------------------------------------------- 年度別推移
        Dim dr09, drjy As OdbcDataReader
        ' SQL01 is built once before the loop. SQLJY01 is rebuilt from scratch for every outer
        ' row, because its WHERE clause embeds that row's year, prefecture and insurer.
        Dim SQL01, SQLJY01 As String
        ' This only becomes True after the outer loop has finished. Any failure inside the Try is
        ' rethrown instead of returning False, so a caller never actually receives False.
        Dim kekka As Boolean = False            '取得結果

        ' Both readers start as Nothing so the Finally block can tell whether each was ever
        ' opened. A failure before the first ExecuteSql2 then disposes nothing.
        dr09 = Nothing
        drjy = Nothing
        SQL01 = ""
        SQLJY01 = ""

        'SQL作成 ----------------------------------------------------------------------------------------------------
        'テーブル
        SQL01 = "Select "
        ' These columns are read back later by their tb1_ aliases. NENDO, TCD and HCD key the
        ' inner lookup. J0001 goes into text field 47. J0011 to J0015 and J0017 to J0019 go into
        ' the eight amount fields 77 to 84. J0016 is not among them.
        SQL01 += " tb1.NENDO As tb1_NENDO"  '年度
        SQL01 += ", tb1.TCD As tb1_TCD"     '都道府県
        SQL01 += ", tb1.HCD As tb1_HCD"     '保険者
        SQL01 += ", tb1.J0001 As tb1_J0001"
        SQL01 += ", tb1.J0011 As tb1_J0011"
        SQL01 += ", tb1.J0012 As tb1_J0012"
        SQL01 += ", tb1.J0013 As tb1_J0013"
        SQL01 += ", tb1.J0014 As tb1_J0014"
        SQL01 += ", tb1.J0015 As tb1_J0015"
        SQL01 += ", tb1.J0017 As tb1_J0017"
        SQL01 += ", tb1.J0018 As tb1_J0018"
        SQL01 += ", tb1.J0019 As tb1_J0019"
        SQL01 += ", tb1.NENDO  As tb1_NENDO "
        SQL01 += ", tb1.TCD  As tb1_TCD "
        SQL01 += ", tb1.HCD  As tb1_HCD "
        ' JISY09F21B serves both queries. This outer query reads only its DIV 46 rows, and the
        ' inner query reads DIV 47 to 52 rows from the same table.
        SQL01 += " from JISY09F21B As tb1 "
        'WHERE
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' This branch runs when the insurer number is the empty string, and it covers every
            ' insurer of the prefecture. Single quotes in the year strings are doubled so they
            ' stay inside the SQL literals. The prefecture number goes through Long.Parse and back
            ' to text, so "013" becomes 13. Text that is not a number, including an empty string,
            ' throws FormatException here. That happens before the Try, so the error is not
            ' prefixed with the method name. Insurer codes 901 to 914 are excluded.
            SQL01 += " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and " _
            & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & " " _
            & " and " _
            & "  tb1.DIV=46" _
            & " and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
            & "  and " _
            & "  HCD=tb1.HCD)=1 " _
            & "and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This branch filters on one insurer. Both codes are normalised through Long.Parse, so
            ' an insurer of "0012" becomes HCD=12. The year range, DIV 46, the master-table checks
            ' and the 901 to 914 exclusion are the same as in the other branch. If the 報告マスタ
            ' subquery finds no row, it yields NULL, and NULL fails the "=1" test, so that insurer
            ' is dropped. Any other J_FPD value also drops it.
            SQL01 += " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and " _
            & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & " " _
            & "  and " _
            & "  tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & " " _
            & "  and " _
            & "  tb1.DIV=46" _
            & " and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
            & "  and " _
            & "  HCD=tb1.HCD)=1 " _
            & "and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Only the query execution and the record writing are inside the Try. The SQL text built
        ' above is assembled outside it.
        Try

            'データセットSQL実行
            dr09 = dbj.ExecuteSql2(SQL01)
            ' With no matching DIV 46 rows, the loop is skipped. The method then returns True with
            ' JISYFDW and OUTCNT unchanged.
            If dr09.HasRows Then
                ' Each outer row yields exactly one output record, whether or not its DIV 47 to 52
                ' rows exist.
                Do While dr09.Read = True

                    ' NENDO is converted to DateTime so it can be written back into the inner
                    ' WHERE clause. The "/" in the "yyyy/MM/dd" format below is the current
                    ' culture's date separator.
                    Dim YYYY As DateTime = dr09("tb1_NENDO")

                    '事業
                    SQLJY01 = ""
                    ' Six aliases, t1 to t6, each bring ten columns: J0001 and J0011 to J0019.
                    ' That gives sixty values, which land in A(0) to A(59).
                    SQLJY01 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' This is a six-way self join. The conditions that follow tie every copy to
                    ' t1's year, prefecture and insurer. Each copy is then restricted to its own
                    ' DIV, from 47 to 52.
                    SQLJY01 += " FROM JISY09F21B As t1,JISY09F21B As t2,JISY09F21B As t3,JISY09F21B As t4,JISY09F21B As t5,JISY09F21B As t6"
                    'WHERE
                    SQLJY01 &= " WHERE t1.NENDO = t2.NENDO " _
                    & "AND t1.TCD   = t2.TCD " _
                    & "AND t1.HCD   = t2.HCD " _
                    & "AND t1.NENDO = t3.NENDO " _
                    & "AND t1.TCD   = t3.TCD " _
                    & "AND t1.HCD   = t3.HCD " _
                    & "AND t1.NENDO = t4.NENDO " _
                    & "AND t1.TCD   = t4.TCD " _
                    & "AND t1.HCD   = t4.HCD " _
                    & "AND t1.NENDO = t5.NENDO " _
                    & "AND t1.TCD   = t5.TCD " _
                    & "AND t1.HCD   = t5.HCD " _
                    & "AND t1.NENDO = t6.NENDO " _
                    & "AND t1.TCD   = t6.TCD " _
                    & "AND t1.HCD   = t6.HCD " _
                    & "AND " _
                    & " t1.NENDO='" & YYYY.ToString("yyyy/MM/dd") & "' " _
                    & "AND t1.TCD=" & dr09("tb1_TCD") _
                    & " AND t1.HCD=" & dr09("tb1_HCD")
                    'AND
                    SQLJY01 += " AND t1.DIV=01+46" _
                    & " AND t2.DIV=02+46" _
                    & " AND t3.DIV=03+46" _
                    & " AND t4.DIV=04+46" _
                    & " AND t5.DIV=05+46" _
                    & " AND t6.DIV=06+46"


                    ' The previous row's inner reader is disposed before a new one replaces it, so
                    ' only one inner reader is open at a time. The last one is left for the
                    ' Finally block.
                    If drjy IsNot Nothing Then drjy.Dispose()
                    drjy = dbj.ExecuteSql2(SQLJY01)
                    ' A holds the six DIV rows side by side, ten values each, at index 10 × (row −
                    ' 1) + position, where positions 0 to 9 are J0001 and J0011 to J0019. For
                    ' example, t3_J0014 goes to A(24). A null leaves its slot at its start value.
                    Dim A(60) As String                         '金额
                    ' Only the amount slots, positions 1 to 5, 8 and 9 of each ten-slot row, start
                    ' as "0". Positions 0 (J0001), 6 (J0016) and 7 (J0017) of every row start as
                    ' Nothing. They stay Nothing when the join returns no row or the column is
                    ' NULL.
                    For Each k As Integer In {1, 2, 3, 4, 5, 8, 9, 11, 12, 13, 14, 15, 18, 19, 21, 22, 23, 24, 25, 28, 29, 31, 32, 33, 34, 35, 38, 39, 41, 42, 43, 44, 45, 48, 49, 51, 52, 53, 54, 55, 58, 59}
                        A(k) = "0"
                    Next
                    ' The inner join returns a row only when all six DIV rows 47 to 52 exist for
                    ' this year, prefecture and insurer. If any one is absent, no row comes back
                    ' and every entry of A keeps its start value ("0" for the amounts).
                    If drjy.HasRows AndAlso drjy.Read() Then

                        '１行目
                        If IsDBNull(drjy("t1_J0001")) = False Then
                            ' Row 1 is the DIV 47 copy and fills A(0) to A(9). Each value becomes
                            ' a String through VB's implicit conversion. Later, Decimal.Parse and
                            ' numeric comparisons turn these strings back into numbers.
                            A(0) = drjy("t1_J0001")
                        End If
                        If IsDBNull(drjy("t1_J0011")) = False Then
                            A(1) = drjy("t1_J0011")
                        End If
                        If IsDBNull(drjy("t1_J0012")) = False Then
                            A(2) = drjy("t1_J0012")
                        End If
                        If IsDBNull(drjy("t1_J0013")) = False Then
                            A(3) = drjy("t1_J0013")
                        End If
                        If IsDBNull(drjy("t1_J0014")) = False Then
                            A(4) = drjy("t1_J0014")
                        End If
                        If IsDBNull(drjy("t1_J0015")) = False Then
                            A(5) = drjy("t1_J0015")
                        End If
                        If IsDBNull(drjy("t1_J0016")) = False Then
                            A(6) = drjy("t1_J0016")
                        End If
                        If IsDBNull(drjy("t1_J0017")) = False Then
                            A(7) = drjy("t1_J0017")
                        End If
                        If IsDBNull(drjy("t1_J0018")) = False Then
                            A(8) = drjy("t1_J0018")
                        End If
                        If IsDBNull(drjy("t1_J0019")) = False Then
                            A(9) = drjy("t1_J0019")
                        End If
                        '２行目
                        If IsDBNull(drjy("t2_J0001")) = False Then
                            ' Row 2 is the DIV 48 copy and fills A(10) to A(19). For example,
                            ' t2_J0013 lands in A(13).
                            A(10) = drjy("t2_J0001")
                        End If
                        If IsDBNull(drjy("t2_J0011")) = False Then
                            A(11) = drjy("t2_J0011")
                        End If
                        If IsDBNull(drjy("t2_J0012")) = False Then
                            A(12) = drjy("t2_J0012")
                        End If
                        If IsDBNull(drjy("t2_J0013")) = False Then
                            A(13) = drjy("t2_J0013")
                        End If
                        If IsDBNull(drjy("t2_J0014")) = False Then
                            A(14) = drjy("t2_J0014")
                        End If
                        If IsDBNull(drjy("t2_J0015")) = False Then
                            A(15) = drjy("t2_J0015")
                        End If
                        If IsDBNull(drjy("t2_J0016")) = False Then
                            A(16) = drjy("t2_J0016")
                        End If
                        If IsDBNull(drjy("t2_J0017")) = False Then
                            A(17) = drjy("t2_J0017")
                        End If
                        If IsDBNull(drjy("t2_J0018")) = False Then
                            A(18) = drjy("t2_J0018")
                        End If
                        If IsDBNull(drjy("t2_J0019")) = False Then
                            A(19) = drjy("t2_J0019")
                        End If
                        '３
                        If IsDBNull(drjy("t3_J0001")) = False Then
                            ' Row 3 is the DIV 49 copy and fills A(20) to A(29).
                            A(20) = drjy("t3_J0001")
                        End If
                        If IsDBNull(drjy("t3_J0011")) = False Then
                            A(21) = drjy("t3_J0011")
                        End If
                        If IsDBNull(drjy("t3_J0012")) = False Then
                            A(22) = drjy("t3_J0012")
                        End If
                        If IsDBNull(drjy("t3_J0013")) = False Then
                            A(23) = drjy("t3_J0013")
                        End If
                        If IsDBNull(drjy("t3_J0014")) = False Then
                            A(24) = drjy("t3_J0014")
                        End If
                        If IsDBNull(drjy("t3_J0015")) = False Then
                            A(25) = drjy("t3_J0015")
                        End If
                        If IsDBNull(drjy("t3_J0016")) = False Then
                            A(26) = drjy("t3_J0016")
                        End If
                        If IsDBNull(drjy("t3_J0017")) = False Then
                            A(27) = drjy("t3_J0017")
                        End If
                        If IsDBNull(drjy("t3_J0018")) = False Then
                            A(28) = drjy("t3_J0018")
                        End If
                        If IsDBNull(drjy("t3_J0019")) = False Then
                            A(29) = drjy("t3_J0019")
                        End If
                        '４
                        If IsDBNull(drjy("t4_J0001")) = False Then
                            ' Row 4 is the DIV 50 copy and fills A(30) to A(39).
                            A(30) = drjy("t4_J0001")
                        End If
                        If IsDBNull(drjy("t4_J0011")) = False Then
                            A(31) = drjy("t4_J0011")
                        End If
                        If IsDBNull(drjy("t4_J0012")) = False Then
                            A(32) = drjy("t4_J0012")
                        End If
                        If IsDBNull(drjy("t4_J0013")) = False Then
                            A(33) = drjy("t4_J0013")
                        End If
                        If IsDBNull(drjy("t4_J0014")) = False Then
                            A(34) = drjy("t4_J0014")
                        End If
                        If IsDBNull(drjy("t4_J0015")) = False Then
                            A(35) = drjy("t4_J0015")
                        End If
                        If IsDBNull(drjy("t4_J0016")) = False Then
                            A(36) = drjy("t4_J0016")
                        End If
                        If IsDBNull(drjy("t4_J0017")) = False Then
                            A(37) = drjy("t4_J0017")
                        End If
                        If IsDBNull(drjy("t4_J0018")) = False Then
                            A(38) = drjy("t4_J0018")
                        End If
                        If IsDBNull(drjy("t4_J0019")) = False Then
                            A(39) = drjy("t4_J0019")
                        End If
                        '５
                        If IsDBNull(drjy("t5_J0001")) = False Then
                            ' Row 5 is the DIV 51 copy and fills A(40) to A(49).
                            A(40) = drjy("t5_J0001")
                        End If
                        If IsDBNull(drjy("t5_J0011")) = False Then
                            A(41) = drjy("t5_J0011")
                        End If
                        If IsDBNull(drjy("t5_J0012")) = False Then
                            A(42) = drjy("t5_J0012")
                        End If
                        If IsDBNull(drjy("t5_J0013")) = False Then
                            A(43) = drjy("t5_J0013")
                        End If
                        If IsDBNull(drjy("t5_J0014")) = False Then
                            A(44) = drjy("t5_J0014")
                        End If
                        If IsDBNull(drjy("t5_J0015")) = False Then
                            A(45) = drjy("t5_J0015")
                        End If
                        If IsDBNull(drjy("t5_J0016")) = False Then
                            A(46) = drjy("t5_J0016")
                        End If
                        If IsDBNull(drjy("t5_J0017")) = False Then
                            A(47) = drjy("t5_J0017")
                        End If
                        If IsDBNull(drjy("t5_J0018")) = False Then
                            A(48) = drjy("t5_J0018")
                        End If
                        If IsDBNull(drjy("t5_J0019")) = False Then
                            A(49) = drjy("t5_J0019")
                        End If
                        '６
                        If IsDBNull(drjy("t6_J0001")) = False Then
                            ' Row 6 is the DIV 52 copy and fills A(50) to A(59).
                            A(50) = drjy("t6_J0001")
                        End If
                        If IsDBNull(drjy("t6_J0011")) = False Then
                            A(51) = drjy("t6_J0011")
                        End If
                        If IsDBNull(drjy("t6_J0012")) = False Then
                            A(52) = drjy("t6_J0012")
                        End If
                        If IsDBNull(drjy("t6_J0013")) = False Then
                            A(53) = drjy("t6_J0013")
                        End If
                        If IsDBNull(drjy("t6_J0014")) = False Then
                            A(54) = drjy("t6_J0014")
                        End If
                        If IsDBNull(drjy("t6_J0015")) = False Then
                            A(55) = drjy("t6_J0015")
                        End If
                        If IsDBNull(drjy("t6_J0016")) = False Then
                            A(56) = drjy("t6_J0016")
                        End If
                        If IsDBNull(drjy("t6_J0017")) = False Then
                            A(57) = drjy("t6_J0017")
                        End If
                        If IsDBNull(drjy("t6_J0018")) = False Then
                            A(58) = drjy("t6_J0018")
                        End If
                        If IsDBNull(drjy("t6_J0019")) = False Then
                            A(59) = drjy("t6_J0019")
                        End If

                    End If

                    ' The jw names use two schemes. For J0001 and J0011 to J0015, the letter A to
                    ' F is the row (DIV 47 to 52) and the digit 1 to 6 is the column. For J0016 to
                    ' J0019, the letter G to J is the column and the digit 1 to 6 is the row.
                    Dim jwA1 As String = ""
                    Dim jwB1 As String = ""
                    Dim jwC1 As String = ""
                    Dim jwD1 As String = ""
                    Dim jwE1 As String = ""
                    Dim jwF1 As String = ""
                    Dim jwG1 As String = ""
                    Dim jwH1 As String = ""
                    Dim jwI1 As String = ""
                    Dim jwJ1 As String = ""
                    Dim jwA2 As String = ""
                    Dim jwB2 As String = ""
                    Dim jwC2 As String = ""
                    Dim jwD2 As String = ""
                    Dim jwE2 As String = ""
                    Dim jwF2 As String = ""
                    Dim jwG2 As String = ""
                    Dim jwH2 As String = ""
                    Dim jwI2 As String = ""
                    Dim jwJ2 As String = ""
                    Dim jwA3 As String = ""
                    Dim jwB3 As String = ""
                    Dim jwC3 As String = ""
                    Dim jwD3 As String = ""
                    Dim jwE3 As String = ""
                    Dim jwF3 As String = ""
                    Dim jwG3 As String = ""
                    Dim jwH3 As String = ""
                    Dim jwI3 As String = ""
                    Dim jwJ3 As String = ""
                    Dim jwA4 As String = ""
                    Dim jwB4 As String = ""
                    Dim jwC4 As String = ""
                    Dim jwD4 As String = ""
                    Dim jwE4 As String = ""
                    Dim jwF4 As String = ""
                    Dim jwG4 As String = ""
                    Dim jwH4 As String = ""
                    Dim jwI4 As String = ""
                    Dim jwJ4 As String = ""
                    Dim jwA5 As String = ""
                    Dim jwB5 As String = ""
                    Dim jwC5 As String = ""
                    Dim jwD5 As String = ""
                    Dim jwE5 As String = ""
                    Dim jwF5 As String = ""
                    Dim jwG5 As String = ""
                    Dim jwH5 As String = ""
                    Dim jwI5 As String = ""
                    Dim jwJ5 As String = ""
                    Dim jwA6 As String = ""
                    Dim jwB6 As String = ""
                    Dim jwC6 As String = ""
                    Dim jwD6 As String = ""
                    Dim jwE6 As String = ""
                    Dim jwF6 As String = ""
                    Dim jwG6 As String = ""
                    Dim jwH6 As String = ""
                    Dim jwI6 As String = ""
                    Dim jwJ6 As String = ""
                    ' Here the letter names the row and the digit names the column position plus
                    ' one. For example, jwC4 = A(23) = t3_J0013, the DIV 49 row's J0013.
                    jwA1 = A(0)
                    jwB1 = A(10)
                    jwC1 = A(20)
                    jwD1 = A(30)
                    jwE1 = A(40)
                    jwF1 = A(50)
                    jwA2 = A(1)
                    jwB2 = A(11)
                    jwC2 = A(21)
                    jwD2 = A(31)
                    jwE2 = A(41)
                    jwF2 = A(51)
                    jwA3 = A(2)
                    jwB3 = A(12)
                    jwC3 = A(22)
                    jwD3 = A(32)
                    jwE3 = A(42)
                    jwF3 = A(52)
                    jwA4 = A(3)
                    jwB4 = A(13)
                    jwC4 = A(23)
                    jwD4 = A(33)
                    jwE4 = A(43)
                    jwF4 = A(53)
                    jwA5 = A(4)
                    jwB5 = A(14)
                    jwC5 = A(24)
                    jwD5 = A(34)
                    jwE5 = A(44)
                    jwF5 = A(54)
                    jwA6 = A(5)
                    jwB6 = A(15)
                    jwC6 = A(25)
                    jwD6 = A(35)
                    jwE6 = A(45)
                    jwF6 = A(55)
                    jwG1 = A(6)
                    jwH1 = A(7)
                    jwI1 = A(8)
                    jwJ1 = A(9)
                    jwG2 = A(16)
                    jwH2 = A(17)
                    jwI2 = A(18)
                    jwJ2 = A(19)
                    jwG3 = A(26)
                    jwH3 = A(27)
                    jwI3 = A(28)
                    jwJ3 = A(29)
                    jwG4 = A(36)
                    jwH4 = A(37)
                    jwI4 = A(38)
                    jwJ4 = A(39)
                    jwG5 = A(46)
                    jwH5 = A(47)
                    jwI5 = A(48)
                    jwJ5 = A(49)
                    jwG6 = A(56)
                    jwH6 = A(57)
                    jwI6 = A(58)
                    jwJ6 = A(59)


                    ' OUTCNT is shared state of the class. It is incremented before use, so a call
                    ' starting with OUTCNT at 0 writes its first record at column 1 and leaves
                    ' column 0 untouched. Records from earlier calls are kept.
                    OUTCNT += 1
                    ' ReDim Preserve may only change the last dimension of an array. The first
                    ' bound must therefore stay 200 on every call, or VB throws. Field indexes 0
                    ' to 200 are fixed while the record count grows.
                    ReDim Preserve JISYFDW(200, OUTCNT)                                                         '１ｓｔレベル拡張

                    'ファイル編集-------------------------------------------------------------------------------------------
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dr09("tb1_NENDO")).ToString("yy")                       '1.年度 1
                    ' Val turns the code into a number and the format zero-pads it to two digits,
                    ' so TCD 5 gives "05". Longer values are not cut.
                    JISYFDW(1, OUTCNT) = Val(dr09("tb1_TCD")).ToString("00")                                    '2.都道府県ｺｰﾄﾞ 2
                    ' HCD is zero-padded to three digits, so 7 gives "007" and 123 stays "123".
                    JISYFDW(2, OUTCNT) = Val(dr09("tb1_HCD")).ToString("000")                                   '3.保険者ｺｰﾄﾞ 3
                    ' Every record written by this method carries the same table number, "07".
                    JISYFDW(3, OUTCNT) = "07"                                                                   '4.表の番号 4
                    ' Field 4 is the run date, not data from the tables, so the same input
                    ' produces different records on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                          '5.磁気番号 5
                    ' DIV is looked up in 保険者マスタ by HCD and TCD. The "0" format writes
                    ' at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr09("tb1_HCD") & " and TCD=" & dr09("tb1_TCD"))).ToString("0")  '6.区分ｺｰﾄﾞ 6
                    ' Field 6 is a fixed block of 84 spaces that keeps the record layout aligned.
                    JISYFDW(6, OUTCNT) = Space(84)                                                               '7.予備 7
                    '1,2,4,5,6,7,8,9,
                    JISYFDW(47, OUTCNT) = If(LenB(dr09("tb1_J0001")) < 10, dr09("tb1_J0001") & Space(10 - LenB(dr09("tb1_J0001"))), dr09("tb1_J0001"))
                    '1行目
                    JISYFDW(77, OUTCNT) = If(dr09("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr09("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr09("tb1_J0011"))).ToString("000000000000"))
                    ' Every amount field uses the same encoding: a sign character ("0" for zero or
                    ' positive, "-" for negative), then the absolute value padded to 12 digits. So
                    ' 1234 becomes "0000000001234" and -1234 becomes "-000000001234", always 13
                    ' characters when the value fits in 12 digits.
                    JISYFDW(78, OUTCNT) = If(dr09("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr09("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr09("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr09("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr09("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr09("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr09("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr09("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr09("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr09("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr09("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr09("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, which shifts five
                    ' decimal places into the integer. So 0.12345 becomes "0000000012345". The
                    ' format rounds away any further decimals.
                    JISYFDW(82, OUTCNT) = If(dr09("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr09("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr09("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dr09("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr09("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr09("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr09("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr09("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr09("tb1_J0019"))).ToString("000000000000"))
                    ' The seven blocks share one layout. Block k is DIV 46+k, with k from 0 to 6
                    ' and k=0 meaning the outer tb1 row. Its J0001 goes to field 47+k, padded to
                    ' 10 by LenB, and its eight amounts go to fields 77+8k to 84+8k. For example,
                    ' DIV 49 (k=3) uses field 50 and fields 101 to 108. Values whose LenB is
                    ' already 10 or more pass through unchanged.
                    JISYFDW(48, OUTCNT) = If(LenB(jwA1) < 10, jwA1 & Space(10 - LenB(jwA1)), jwA1)
                    ' The ">= 0" test compares a String with a number, so VB converts the string
                    ' to a number first. A slot left at its "0" start value therefore encodes as
                    ' "0000000000000".
                    JISYFDW(85, OUTCNT) = If(jwA2 >= 0, "0" & Math.Abs(Decimal.Parse(jwA2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwA2)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(jwA3 >= 0, "0" & Math.Abs(Decimal.Parse(jwA3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwA3)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(jwA4 >= 0, "0" & Math.Abs(Decimal.Parse(jwA4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwA4)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(jwA5 >= 0, "0" & Math.Abs(Decimal.Parse(jwA5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwA5)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(jwA6 >= 0, "0" & Math.Abs(Decimal.Parse(jwA6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwA6)).ToString("000000000000"))
                    ' Like tb1_J0017 in field 82, the row's J0017 (jwH) is scaled by 100000 before
                    ' the sign and 12-digit formatting.
                    JISYFDW(90, OUTCNT) = If(jwH1 >= 0, "0" & Math.Abs(Decimal.Parse(jwH1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwH1 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(jwI1 >= 0, "0" & Math.Abs(Decimal.Parse(jwI1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwI1)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(jwJ1 >= 0, "0" & Math.Abs(Decimal.Parse(jwJ1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwJ1)).ToString("000000000000"))
                    '2行目
                    JISYFDW(49, OUTCNT) = If(LenB(jwB1) < 10, jwB1 & Space(10 - LenB(jwB1)), jwB1)
                    ' This is block k=2, the DIV 48 row. Its amounts fill fields 93 to 100 in the
                    ' order J0011 to J0015, J0017 (scaled), J0018, J0019.
                    JISYFDW(93, OUTCNT) = If(jwB2 >= 0, "0" & Math.Abs(Decimal.Parse(jwB2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwB2)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(jwB3 >= 0, "0" & Math.Abs(Decimal.Parse(jwB3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwB3)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(jwB4 >= 0, "0" & Math.Abs(Decimal.Parse(jwB4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwB4)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(jwB5 >= 0, "0" & Math.Abs(Decimal.Parse(jwB5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwB5)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(jwB6 >= 0, "0" & Math.Abs(Decimal.Parse(jwB6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwB6)).ToString("000000000000"))
                    ' The DIV 48 row's J0017 is scaled by 100000, the same as every J0017 field.
                    JISYFDW(98, OUTCNT) = If(jwH2 >= 0, "0" & Math.Abs(Decimal.Parse(jwH2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwH2 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(jwI2 >= 0, "0" & Math.Abs(Decimal.Parse(jwI2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwI2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(jwJ2 >= 0, "0" & Math.Abs(Decimal.Parse(jwJ2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwJ2)).ToString("000000000000"))
                    '3行目
                    JISYFDW(50, OUTCNT) = If(LenB(jwC1) < 10, jwC1 & Space(10 - LenB(jwC1)), jwC1)
                    ' This is block k=3, the DIV 49 row, filling fields 101 to 108.
                    JISYFDW(101, OUTCNT) = If(jwC2 >= 0, "0" & Math.Abs(Decimal.Parse(jwC2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwC2)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(jwC3 >= 0, "0" & Math.Abs(Decimal.Parse(jwC3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwC3)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(jwC4 >= 0, "0" & Math.Abs(Decimal.Parse(jwC4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwC4)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(jwC5 >= 0, "0" & Math.Abs(Decimal.Parse(jwC5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwC5)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(jwC6 >= 0, "0" & Math.Abs(Decimal.Parse(jwC6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwC6)).ToString("000000000000"))
                    ' The DIV 49 row's J0017 is scaled by 100000 before formatting.
                    JISYFDW(106, OUTCNT) = If(jwH3 >= 0, "0" & Math.Abs(Decimal.Parse(jwH3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwH3 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(jwI3 >= 0, "0" & Math.Abs(Decimal.Parse(jwI3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwI3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(jwJ3 >= 0, "0" & Math.Abs(Decimal.Parse(jwJ3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwJ3)).ToString("000000000000"))
                    '4行目
                    JISYFDW(51, OUTCNT) = If(LenB(jwD1) < 10, jwD1 & Space(10 - LenB(jwD1)), jwD1)
                    ' This is block k=4, the DIV 50 row, filling fields 109 to 116.
                    JISYFDW(109, OUTCNT) = If(jwD2 >= 0, "0" & Math.Abs(Decimal.Parse(jwD2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwD2)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(jwD3 >= 0, "0" & Math.Abs(Decimal.Parse(jwD3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwD3)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(jwD4 >= 0, "0" & Math.Abs(Decimal.Parse(jwD4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwD4)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(jwD5 >= 0, "0" & Math.Abs(Decimal.Parse(jwD5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwD5)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(jwD6 >= 0, "0" & Math.Abs(Decimal.Parse(jwD6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwD6)).ToString("000000000000"))
                    ' The DIV 50 row's J0017 is scaled by 100000 before formatting.
                    JISYFDW(114, OUTCNT) = If(jwH4 >= 0, "0" & Math.Abs(Decimal.Parse(jwH4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwH4 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(jwI4 >= 0, "0" & Math.Abs(Decimal.Parse(jwI4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwI4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(jwJ4 >= 0, "0" & Math.Abs(Decimal.Parse(jwJ4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwJ4)).ToString("000000000000"))
                    '5行目
                    JISYFDW(52, OUTCNT) = If(LenB(jwE1) < 10, jwE1 & Space(10 - LenB(jwE1)), jwE1)
                    ' This is block k=5, the DIV 51 row, filling fields 117 to 124.
                    JISYFDW(117, OUTCNT) = If(jwE2 >= 0, "0" & Math.Abs(Decimal.Parse(jwE2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwE2)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(jwE3 >= 0, "0" & Math.Abs(Decimal.Parse(jwE3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwE3)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(jwE4 >= 0, "0" & Math.Abs(Decimal.Parse(jwE4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwE4)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(jwE5 >= 0, "0" & Math.Abs(Decimal.Parse(jwE5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwE5)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(jwE6 >= 0, "0" & Math.Abs(Decimal.Parse(jwE6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwE6)).ToString("000000000000"))
                    ' The DIV 51 row's J0017 is scaled by 100000 before formatting.
                    JISYFDW(122, OUTCNT) = If(jwH5 >= 0, "0" & Math.Abs(Decimal.Parse(jwH5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwH5 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(jwI5 >= 0, "0" & Math.Abs(Decimal.Parse(jwI5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwI5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(jwJ5 >= 0, "0" & Math.Abs(Decimal.Parse(jwJ5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwJ5)).ToString("000000000000"))
                    '6行目
                    JISYFDW(53, OUTCNT) = If(LenB(jwF1) < 10, jwF1 & Space(10 - LenB(jwF1)), jwF1)
                    ' This is block k=6, the DIV 52 row, filling fields 125 to 132. Field 132 is
                    ' the highest index this method writes, well inside the fixed bound of 200.
                    JISYFDW(125, OUTCNT) = If(jwF2 >= 0, "0" & Math.Abs(Decimal.Parse(jwF2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwF2)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(jwF3 >= 0, "0" & Math.Abs(Decimal.Parse(jwF3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwF3)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(jwF4 >= 0, "0" & Math.Abs(Decimal.Parse(jwF4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwF4)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(jwF5 >= 0, "0" & Math.Abs(Decimal.Parse(jwF5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwF5)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(jwF6 >= 0, "0" & Math.Abs(Decimal.Parse(jwF6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwF6)).ToString("000000000000"))
                    ' The DIV 52 row's J0017 is scaled by 100000 before formatting.
                    JISYFDW(130, OUTCNT) = If(jwH6 >= 0, "0" & Math.Abs(Decimal.Parse(jwH6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwH6 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(jwI6 >= 0, "0" & Math.Abs(Decimal.Parse(jwI6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwI6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(jwJ6 >= 0, "0" & Math.Abs(Decimal.Parse(jwJ6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jwJ6)).ToString("000000000000"))

                Loop

            End If

            ' This is reached only after every outer row has produced its record.
            kekka = True

            ' The Finally block still runs after this Return, so both readers are disposed before
            ' the caller sees True.
            Return (kekka)

        Catch ex As Exception

            ' The new exception puts the method name before the message and keeps the original as
            ' its inner exception. Records already appended to JISYFDW, and the OUTCNT increments
            ' for them, are not rolled back.
            Throw New Exception("DJOY08021FZ07 " & ex.Message, ex)

        Finally
            ' This disposes the inner reader from the last loop pass, or from the pass that
            ' failed.
            If drjy IsNot Nothing Then drjy.Dispose()

            ' The outer reader is disposed after the inner one.
            If dr09 IsNot Nothing Then
                dr09.Dispose()
            End If


        End Try

    End Function

End Class
