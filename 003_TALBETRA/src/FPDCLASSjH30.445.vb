' Builds fixed-width text records from the DIV 31 rows of JISY08F121Z for one prefecture number
' and a range of NENDO values, optionally limited to one insurer number. For each such row, a
' second query joins the DIV 32 to 37 rows that have the same NENDO, TCD and HCD. Values from both
' queries are formatted into one new record of the shared two-dimensional array JISYFDW, whose
' last index is advanced through the shared counter OUTCNT. ToDigitLiteral checks the prefecture
' and insurer numbers before they are placed unquoted into the SQL. Option Strict Off lets the
' late-bound comparisons and arithmetic on reader values and strings below compile.
Option Strict Off
Imports System.Data.Odbc


Partial Public Class FPDCLASSjH30

    '---------------------------------------------------------------------
    '　機能：事業所台帳(31)の調整額データ編集
    '　引数：g開始年度　　：開始年度
    '　　　：g終了年度　　：終了年度
    '　　　：gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ　：都道府県番号
    '　　　：gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ　：保険者番号
    '　戻値：True-OK
    '---------------------------------------------------------------------
    Public Function DJOY07011FZ07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the DIV 31 rows. It stays open while a join reader is opened for each
        ' of its rows, so both readers are disposed in Finally.
        Dim adoRS As OdbcDataReader = Nothing
        ' Join reader for the current outer row. The previous one is disposed before each new
        ' query, and the last one is disposed in Finally.
        Dim adoRS2 As OdbcDataReader = Nothing
        ' Outer SQL text, built once before the Try and never changed afterwards.
        Dim strSql As String = ""
        ' Join SQL text, rebuilt from empty for every outer row.
        Dim strSql2 As String = ""
        Dim i As Integer

        '事業所台帳(31)データ
        strSql = "Select "
        ' tb1_NENDO, tb1_TCD and tb1_HCD give the key for the join query and record columns 0 to
        ' 2. J0001 and J0011 to J0019 (J0016 is not selected) fill record columns 47 and 77 to 84.
        strSql = strSql & " tb1.NENDO As tb1_NENDO"
        strSql = strSql & ", tb1.TCD As tb1_TCD"
        strSql = strSql & ", tb1.HCD As tb1_HCD"
        strSql = strSql & ", tb1.J0001 As tb1_J0001"
        strSql = strSql & ", tb1.J0011 As tb1_J0011"
        strSql = strSql & ", tb1.J0012 As tb1_J0012"
        strSql = strSql & ", tb1.J0013 As tb1_J0013"
        strSql = strSql & ", tb1.J0014 As tb1_J0014"
        strSql = strSql & ", tb1.J0015 As tb1_J0015"
        strSql = strSql & ", tb1.J0017 As tb1_J0017"
        strSql = strSql & ", tb1.J0018 As tb1_J0018"
        strSql = strSql & ", tb1.J0019 As tb1_J0019"
        strSql = strSql & ", tb1.NENDO  As tb1_NENDO "
        strSql = strSql & ", tb1.TCD  As tb1_TCD "
        strSql = strSql & ", tb1.HCD  As tb1_HCD "
        ' The join query pairs rows by NENDO, TCD and HCD and picks each row kind by DIV, so this
        ' outer query keeps only the DIV 31 rows that drive the output.
        strSql = strSql & " from JISY08F121Z As tb1 "

        ' An empty insurer number selects every insurer of the prefecture that passes the filters,
        ' and a non-empty one selects only that HCD. In VB a Nothing string also equals "", so
        ' Nothing takes this branch too.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' NENDO must lie between the two years inclusive, and single quotes in them are
            ' doubled so they stay inside the literals. The insurer must exist in 保険者マスタ for the
            ' same TCD, and its 報告マスタ row must have J_FPD = 1. If that subquery finds no row, the
            ' comparison is not true and the row is dropped. HCD codes 901 through 914 are left
            ' out.
            strSql = strSql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and  " & " tb1.TCD=" & ToDigitLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and  " & " tb1.DIV=31 and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1 and " &
             " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This branch uses the same filters plus HCD equal to the checked insurer number.
            ' ToDigitLiteral runs while the text is built, before the Try, so an ArgumentException
            ' for a bad number reaches the caller without the method-name prefix added in Catch.
            strSql = strSql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and  " & " tb1.TCD=" & ToDigitLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and  " & " tb1.HCD=" & ToDigitLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  " & " and  " & " tb1.DIV=31 and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1 and " &
             " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result only becomes True after the Try ends without an exception, and any failure
        ' leaves by the rethrow in Catch. A caller therefore sees True or an exception, never
        ' False.
        DJOY07011FZ07 = False

        Try

            ' dbj.ExecuteSql2 returns an OdbcDataReader for the built text, which this method
            ' reads forward only once.
            adoRS = dbj.ExecuteSql2(strSql)

            ' With no matching rows nothing is appended, OUTCNT keeps its value, and the function
            ' still returns True.
            If adoRS.HasRows = True Then
                Do While adoRS.Read()
                    ' NENDO is read as a Date so it can be written back into the join query as
                    ' yyyy/MM/dd. A NULL or non-date NENDO throws here and ends the whole run
                    ' through Catch.
                    Dim wDate As Date = CType(adoRS.Item("tb1_NENDO"), Date)

                    strSql2 = ""
                    ' Every column gets a tN_Jxxxx alias so that the reads below can address the
                    ' six copies of the same column name separately.
                    strSql2 = strSql2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of the same table, tied together by the WHERE clause instead of
                    ' JOIN syntax.
                    strSql2 = strSql2 & " FROM JISY08F121Z As t1,JISY08F121Z As t2,JISY08F121Z As t3,JISY08F121Z As t4,JISY08F121Z As t5,JISY08F121Z As t6"
                    ' All six aliases must share t1's NENDO, TCD and HCD, and t1 is pinned to the
                    ' current outer row. TCD and HCD are taken straight from the reader and placed
                    ' unquoted, so they must render as plain numbers. This is an inner join, so if
                    ' any one of the six DIV rows is missing the result is empty.
                    strSql2 = strSql2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & " t1.NENDO='" & wDate.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & adoRS.Item("tb1_TCD") & " AND t1.HCD=" & adoRS.Item("tb1_HCD")
                    ' The DIV values are written as sums: 01+31 through 06+31 evaluate to 32
                    ' through 37, so t1 reads DIV 32 and t6 reads DIV 37.
                    strSql2 = strSql2 & " AND t1.DIV=01+31 AND t2.DIV=02+31 AND t3.DIV=03+31 AND t4.DIV=04+31 AND t5.DIV=05+31 AND t6.DIV=06+31"
                    ' Disposing the previous join reader before the variable is reused keeps at
                    ' most one join reader open at a time.
                    If adoRS2 IsNot Nothing Then adoRS2.Dispose()
                    adoRS2 = dbj.ExecuteSql2(strSql2)
                    ' Slots 0 to 53 hold the 54 joined values, nine per table in the order J0001,
                    ' J0011 to J0015, J0017 to J0019. Table tN starts at 9×(N−1), so t3_J0013
                    ' lands at 18+3 = 21. Slot 54 is never filled or read.
                    Dim bufBigTenHoSei(0 To 54) As String
                    ' Every slot except the J0001 slots (0, 9, 18, 27, 36, 45), the J0017 slots
                    ' (6, 15, 24, 33, 42, 51) and slot 54 starts as "0". The slots left out stay
                    ' Nothing unless the join supplies a value.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        bufBigTenHoSei(k) = "0"
                    Next
                    ' When the join returns no row, every buffer slot keeps its start value and the record
                    ' is still appended with those values.
                    If adoRS2.HasRows = True AndAlso adoRS2.Read() Then
                        ' Only the first joined row is read, and any further rows for the same key
                        ' are ignored. Values are converted to String here and turned back into
                        ' numbers later by comparison and Decimal.Parse.
                        If IsDBNull(adoRS2.Item("t1_J0001")) = False Then bufBigTenHoSei(0) = CType(adoRS2.Item("t1_J0001"), String)
                        If IsDBNull(adoRS2.Item("t1_J0011")) = False Then bufBigTenHoSei(1) = CType(adoRS2.Item("t1_J0011"), String)
                        If IsDBNull(adoRS2.Item("t1_J0012")) = False Then bufBigTenHoSei(2) = CType(adoRS2.Item("t1_J0012"), String)
                        If IsDBNull(adoRS2.Item("t1_J0013")) = False Then bufBigTenHoSei(3) = CType(adoRS2.Item("t1_J0013"), String)
                        If IsDBNull(adoRS2.Item("t1_J0014")) = False Then bufBigTenHoSei(4) = CType(adoRS2.Item("t1_J0014"), String)
                        If IsDBNull(adoRS2.Item("t1_J0015")) = False Then bufBigTenHoSei(5) = CType(adoRS2.Item("t1_J0015"), String)
                        If IsDBNull(adoRS2.Item("t1_J0017")) = False Then bufBigTenHoSei(6) = CType(adoRS2.Item("t1_J0017"), String)
                        If IsDBNull(adoRS2.Item("t1_J0018")) = False Then bufBigTenHoSei(7) = CType(adoRS2.Item("t1_J0018"), String)
                        If IsDBNull(adoRS2.Item("t1_J0019")) = False Then bufBigTenHoSei(8) = CType(adoRS2.Item("t1_J0019"), String)
                        ' t2 (DIV 33) starts its nine-slot block at 9.
                        If IsDBNull(adoRS2.Item("t2_J0001")) = False Then bufBigTenHoSei(9) = CType(adoRS2.Item("t2_J0001"), String)
                        If IsDBNull(adoRS2.Item("t2_J0011")) = False Then bufBigTenHoSei(10) = CType(adoRS2.Item("t2_J0011"), String)
                        If IsDBNull(adoRS2.Item("t2_J0012")) = False Then bufBigTenHoSei(11) = CType(adoRS2.Item("t2_J0012"), String)
                        If IsDBNull(adoRS2.Item("t2_J0013")) = False Then bufBigTenHoSei(12) = CType(adoRS2.Item("t2_J0013"), String)
                        If IsDBNull(adoRS2.Item("t2_J0014")) = False Then bufBigTenHoSei(13) = CType(adoRS2.Item("t2_J0014"), String)
                        If IsDBNull(adoRS2.Item("t2_J0015")) = False Then bufBigTenHoSei(14) = CType(adoRS2.Item("t2_J0015"), String)
                        If IsDBNull(adoRS2.Item("t2_J0017")) = False Then bufBigTenHoSei(15) = CType(adoRS2.Item("t2_J0017"), String)
                        If IsDBNull(adoRS2.Item("t2_J0018")) = False Then bufBigTenHoSei(16) = CType(adoRS2.Item("t2_J0018"), String)
                        If IsDBNull(adoRS2.Item("t2_J0019")) = False Then bufBigTenHoSei(17) = CType(adoRS2.Item("t2_J0019"), String)
                        ' t3 (DIV 34) starts its block at 18.
                        If IsDBNull(adoRS2.Item("t3_J0001")) = False Then bufBigTenHoSei(18) = CType(adoRS2.Item("t3_J0001"), String)
                        If IsDBNull(adoRS2.Item("t3_J0011")) = False Then bufBigTenHoSei(19) = CType(adoRS2.Item("t3_J0011"), String)
                        If IsDBNull(adoRS2.Item("t3_J0012")) = False Then bufBigTenHoSei(20) = CType(adoRS2.Item("t3_J0012"), String)
                        If IsDBNull(adoRS2.Item("t3_J0013")) = False Then bufBigTenHoSei(21) = CType(adoRS2.Item("t3_J0013"), String)
                        If IsDBNull(adoRS2.Item("t3_J0014")) = False Then bufBigTenHoSei(22) = CType(adoRS2.Item("t3_J0014"), String)
                        If IsDBNull(adoRS2.Item("t3_J0015")) = False Then bufBigTenHoSei(23) = CType(adoRS2.Item("t3_J0015"), String)
                        If IsDBNull(adoRS2.Item("t3_J0017")) = False Then bufBigTenHoSei(24) = CType(adoRS2.Item("t3_J0017"), String)
                        If IsDBNull(adoRS2.Item("t3_J0018")) = False Then bufBigTenHoSei(25) = CType(adoRS2.Item("t3_J0018"), String)
                        If IsDBNull(adoRS2.Item("t3_J0019")) = False Then bufBigTenHoSei(26) = CType(adoRS2.Item("t3_J0019"), String)
                        ' t4 (DIV 35) starts its block at 27.
                        If IsDBNull(adoRS2.Item("t4_J0001")) = False Then bufBigTenHoSei(27) = CType(adoRS2.Item("t4_J0001"), String)
                        If IsDBNull(adoRS2.Item("t4_J0011")) = False Then bufBigTenHoSei(28) = CType(adoRS2.Item("t4_J0011"), String)
                        If IsDBNull(adoRS2.Item("t4_J0012")) = False Then bufBigTenHoSei(29) = CType(adoRS2.Item("t4_J0012"), String)
                        If IsDBNull(adoRS2.Item("t4_J0013")) = False Then bufBigTenHoSei(30) = CType(adoRS2.Item("t4_J0013"), String)
                        If IsDBNull(adoRS2.Item("t4_J0014")) = False Then bufBigTenHoSei(31) = CType(adoRS2.Item("t4_J0014"), String)
                        If IsDBNull(adoRS2.Item("t4_J0015")) = False Then bufBigTenHoSei(32) = CType(adoRS2.Item("t4_J0015"), String)
                        If IsDBNull(adoRS2.Item("t4_J0017")) = False Then bufBigTenHoSei(33) = CType(adoRS2.Item("t4_J0017"), String)
                        If IsDBNull(adoRS2.Item("t4_J0018")) = False Then bufBigTenHoSei(34) = CType(adoRS2.Item("t4_J0018"), String)
                        If IsDBNull(adoRS2.Item("t4_J0019")) = False Then bufBigTenHoSei(35) = CType(adoRS2.Item("t4_J0019"), String)
                        ' t5 (DIV 36) starts its block at 36.
                        If IsDBNull(adoRS2.Item("t5_J0001")) = False Then bufBigTenHoSei(36) = CType(adoRS2.Item("t5_J0001"), String)
                        If IsDBNull(adoRS2.Item("t5_J0011")) = False Then bufBigTenHoSei(37) = CType(adoRS2.Item("t5_J0011"), String)
                        If IsDBNull(adoRS2.Item("t5_J0012")) = False Then bufBigTenHoSei(38) = CType(adoRS2.Item("t5_J0012"), String)
                        If IsDBNull(adoRS2.Item("t5_J0013")) = False Then bufBigTenHoSei(39) = CType(adoRS2.Item("t5_J0013"), String)
                        If IsDBNull(adoRS2.Item("t5_J0014")) = False Then bufBigTenHoSei(40) = CType(adoRS2.Item("t5_J0014"), String)
                        If IsDBNull(adoRS2.Item("t5_J0015")) = False Then bufBigTenHoSei(41) = CType(adoRS2.Item("t5_J0015"), String)
                        If IsDBNull(adoRS2.Item("t5_J0017")) = False Then bufBigTenHoSei(42) = CType(adoRS2.Item("t5_J0017"), String)
                        If IsDBNull(adoRS2.Item("t5_J0018")) = False Then bufBigTenHoSei(43) = CType(adoRS2.Item("t5_J0018"), String)
                        If IsDBNull(adoRS2.Item("t5_J0019")) = False Then bufBigTenHoSei(44) = CType(adoRS2.Item("t5_J0019"), String)
                        ' t6 (DIV 37) starts its block at 45, ending at 53.
                        If IsDBNull(adoRS2.Item("t6_J0001")) = False Then bufBigTenHoSei(45) = CType(adoRS2.Item("t6_J0001"), String)
                        If IsDBNull(adoRS2.Item("t6_J0011")) = False Then bufBigTenHoSei(46) = CType(adoRS2.Item("t6_J0011"), String)
                        If IsDBNull(adoRS2.Item("t6_J0012")) = False Then bufBigTenHoSei(47) = CType(adoRS2.Item("t6_J0012"), String)
                        If IsDBNull(adoRS2.Item("t6_J0013")) = False Then bufBigTenHoSei(48) = CType(adoRS2.Item("t6_J0013"), String)
                        If IsDBNull(adoRS2.Item("t6_J0014")) = False Then bufBigTenHoSei(49) = CType(adoRS2.Item("t6_J0014"), String)
                        If IsDBNull(adoRS2.Item("t6_J0015")) = False Then bufBigTenHoSei(50) = CType(adoRS2.Item("t6_J0015"), String)
                        If IsDBNull(adoRS2.Item("t6_J0017")) = False Then bufBigTenHoSei(51) = CType(adoRS2.Item("t6_J0017"), String)
                        If IsDBNull(adoRS2.Item("t6_J0018")) = False Then bufBigTenHoSei(52) = CType(adoRS2.Item("t6_J0018"), String)
                        If IsDBNull(adoRS2.Item("t6_J0019")) = False Then bufBigTenHoSei(53) = CType(adoRS2.Item("t6_J0019"), String)
                    End If
                    ' These reads undo the slot layout above: J0001 sits at 0, 9, 18, 27, 36, 45,
                    ' and each later column is shifted by its position within the nine-slot block.
                    ' A NULL column, or no joined row at all, leaves the slot at its start value.
                    Dim w_T1_J0001 As String = bufBigTenHoSei(0)
                    ' w_TN_J0001 goes to record column 47+N: w_T1_J0001 goes to 48 and w_T6_J0001
                    ' to 53. Column 47 itself comes from the outer DIV 31 row.
                    Dim w_T2_J0001 As String = bufBigTenHoSei(9)
                    Dim w_T3_J0001 As String = bufBigTenHoSei(18)
                    Dim w_T4_J0001 As String = bufBigTenHoSei(27)
                    Dim w_T5_J0001 As String = bufBigTenHoSei(36)
                    Dim w_T6_J0001 As String = bufBigTenHoSei(45)

                    ' The eight numeric values of table tN go to record columns 77+8N through
                    ' 84+8N in the order J0011 to J0015, J0017 to J0019. For N=1 that is 85 to 92,
                    ' and for N=6 it is 125 to 132. The outer row uses 77 to 84.
                    Dim w_T1_J0011 As String = bufBigTenHoSei(1)
                    Dim w_T2_J0011 As String = bufBigTenHoSei(10)
                    Dim w_T3_J0011 As String = bufBigTenHoSei(19)
                    Dim w_T4_J0011 As String = bufBigTenHoSei(28)
                    Dim w_T5_J0011 As String = bufBigTenHoSei(37)
                    Dim w_T6_J0011 As String = bufBigTenHoSei(46)

                    Dim w_T1_J0012 As String = bufBigTenHoSei(2)
                    Dim w_T2_J0012 As String = bufBigTenHoSei(11)
                    Dim w_T3_J0012 As String = bufBigTenHoSei(20)
                    Dim w_T4_J0012 As String = bufBigTenHoSei(29)
                    Dim w_T5_J0012 As String = bufBigTenHoSei(38)
                    Dim w_T6_J0012 As String = bufBigTenHoSei(47)

                    Dim w_T1_J0013 As String = bufBigTenHoSei(3)
                    Dim w_T2_J0013 As String = bufBigTenHoSei(12)
                    Dim w_T3_J0013 As String = bufBigTenHoSei(21)
                    Dim w_T4_J0013 As String = bufBigTenHoSei(30)
                    Dim w_T5_J0013 As String = bufBigTenHoSei(39)
                    Dim w_T6_J0013 As String = bufBigTenHoSei(48)

                    Dim w_T1_J0014 As String = bufBigTenHoSei(4)
                    Dim w_T2_J0014 As String = bufBigTenHoSei(13)
                    Dim w_T3_J0014 As String = bufBigTenHoSei(22)
                    Dim w_T4_J0014 As String = bufBigTenHoSei(31)
                    Dim w_T5_J0014 As String = bufBigTenHoSei(40)
                    Dim w_T6_J0014 As String = bufBigTenHoSei(49)

                    Dim w_T1_J0015 As String = bufBigTenHoSei(5)
                    Dim w_T2_J0015 As String = bufBigTenHoSei(14)
                    Dim w_T3_J0015 As String = bufBigTenHoSei(23)
                    Dim w_T4_J0015 As String = bufBigTenHoSei(32)
                    Dim w_T5_J0015 As String = bufBigTenHoSei(41)
                    Dim w_T6_J0015 As String = bufBigTenHoSei(50)

                    ' Unlike the other numeric values, the J0017 values are multiplied by 100000
                    ' before they are formatted.
                    Dim w_T1_J0017 As String = bufBigTenHoSei(6)
                    Dim w_T2_J0017 As String = bufBigTenHoSei(15)
                    Dim w_T3_J0017 As String = bufBigTenHoSei(24)
                    Dim w_T4_J0017 As String = bufBigTenHoSei(33)
                    Dim w_T5_J0017 As String = bufBigTenHoSei(42)
                    Dim w_T6_J0017 As String = bufBigTenHoSei(51)

                    Dim w_T1_J0018 As String = bufBigTenHoSei(7)
                    Dim w_T2_J0018 As String = bufBigTenHoSei(16)
                    Dim w_T3_J0018 As String = bufBigTenHoSei(25)
                    Dim w_T4_J0018 As String = bufBigTenHoSei(34)
                    Dim w_T5_J0018 As String = bufBigTenHoSei(43)
                    Dim w_T6_J0018 As String = bufBigTenHoSei(52)

                    Dim w_T1_J0019 As String = bufBigTenHoSei(8)
                    Dim w_T2_J0019 As String = bufBigTenHoSei(17)
                    Dim w_T3_J0019 As String = bufBigTenHoSei(26)
                    Dim w_T4_J0019 As String = bufBigTenHoSei(35)
                    Dim w_T5_J0019 As String = bufBigTenHoSei(44)
                    Dim w_T6_J0019 As String = bufBigTenHoSei(53)

                    ' OUTCNT is advanced before the write, so the new record sits at index OUTCNT
                    ' after the increment. Records already in JISYFDW from earlier rows or earlier
                    ' calls keep their places.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only change the last bound, so the first dimension must
                    ' stay 0 To 200 for every writer of JISYFDW or this line throws. This method
                    ' fills only columns 0 to 6, 47 to 53 and 77 to 132 of each record.
                    ReDim Preserve JISYFDW(0 To 200, 0 To OUTCNT)
                    ' NENDO is parsed again, this time only for its two-digit year, which the yy
                    ' format takes from the last two digits.
                    Dim dt As DateTime = DateTime.Parse(adoRS.Item("tb1_NENDO"))
                    JISYFDW(0, OUTCNT) = dt.ToString("yy") '処理年

                    ' Val reads the leading number, and the format pads it with zeros: a TCD of 7
                    ' becomes "07". On the next line an HCD of 45 becomes "045".
                    JISYFDW(1, OUTCNT) = Val(adoRS.Item("tb1_TCD")).ToString("00")   '都道府県番号

                    JISYFDW(2, OUTCNT) = Val(adoRS.Item("tb1_HCD")).ToString("000")      '保険者（区市町村）番号

                    ' This constant is the same in every record this method appends.
                    JISYFDW(3, OUTCNT) = "07"          'データ種別
                    ' This is the run date, not NENDO, so the same data produces different output
                    ' on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '処理年月日
                    ' Refer2 looks up DIV in 保険者マスタ for this HCD and TCD. Val turns the result
                    ' into a number, giving 0 for text with no leading number, and the "0" format
                    ' writes it without padding, so 12 stays "12".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & adoRS.Item("tb1_HCD") & " and TCD=" & adoRS.Item("tb1_TCD"))).ToString("0")

                    ' The fields after this spacer follow two patterns. A J0001 value whose LenB
                    ' is below 10 gets 10 minus LenB spaces appended (LenB 7 gives 3 spaces), and
                    ' one of 10 or more is kept uncut. A numeric value becomes a sign character
                    ' ("0" for zero or more, "-" otherwise) plus its absolute value in at least 12
                    ' digits, with any fraction rounded off: −123 gives "-000000000123" and 45
                    ' gives "0000000000045". A J0017 value of 1.5 is scaled first and gives
                    ' "0000000150000".
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) '84 予備

                    '47 支給額（施設分）（県）
                    JISYFDW(47, OUTCNT) = If(LenB(adoRS.Item("tb1_J0001")) < 10, adoRS.Item("tb1_J0001") & New String(" "c, 10 - LenB(adoRS.Item("tb1_J0001"))), adoRS.Item("tb1_J0001"))
                    '77 1)現に居宅において生活している者100床当たりの人員
                    JISYFDW(77, OUTCNT) = If(adoRS.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0011"))).ToString("000000000000"))
                    '78 2)当該年度中の新規入所者１００人当たりの人員
                    JISYFDW(78, OUTCNT) = If(adoRS.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0012"))).ToString("000000000000"))
                    '79 3)現に施設内で生活している要介護度別の者１００人当たりの人員（：8は、要支援者１及び要支援者２、特養特例出の要介護度１）
                    JISYFDW(79, OUTCNT) = If(adoRS.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0013"))).ToString("000000000000"))
                    '80 A加算指数
                    JISYFDW(80, OUTCNT) = If(adoRS.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0014"))).ToString("000000000000"))
                    '81 B加算指数
                    JISYFDW(81, OUTCNT) = If(adoRS.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0015"))).ToString("000000000000"))
                    '82 支払件数（利用者数）
                    JISYFDW(82, OUTCNT) = If(adoRS.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    '83 　うちサテライト型小規模特養へ入所する者の人数
                    JISYFDW(83, OUTCNT) = If(adoRS.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0018"))).ToString("000000000000"))
                    '84 総数
                    JISYFDW(84, OUTCNT) = If(adoRS.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoRS.Item("tb1_J0019"))).ToString("000000000000"))

                    '48  県・支給費（在宅）
                    JISYFDW(48, OUTCNT) = If(LenB(w_T1_J0001) < 10, w_T1_J0001 & New String(" "c, 10 - LenB(w_T1_J0001)), w_T1_J0001)
                    '85 1)現に居宅において生活している者100床当たりの人員
                    JISYFDW(85, OUTCNT) = If(w_T1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_T1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T1_J0011)).ToString("000000000000"))
                    '86 (2)当該年度中の新規入所者１００人当たりの人員 
                    JISYFDW(86, OUTCNT) = If(w_T1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_T1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T1_J0012)).ToString("000000000000"))
                    '87 3)現に施設内で生活している要介護度別の者１００人当たりの人員（：8は、要支援者１及び要支援者２、特養特例出の要介護度１） 
                    JISYFDW(87, OUTCNT) = If(w_T1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_T1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T1_J0013)).ToString("000000000000"))
                    '88 A加算指数
                    JISYFDW(88, OUTCNT) = If(w_T1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_T1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T1_J0014)).ToString("000000000000"))
                    '89 B加算指数
                    JISYFDW(89, OUTCNT) = If(w_T1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_T1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T1_J0015)).ToString("000000000000"))
                    '90 支払件数（利用者数）
                    JISYFDW(90, OUTCNT) = If(w_T1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_T1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T1_J0017 * 100000)).ToString("000000000000"))
                    '91 　うちサテライト型小規模特養へ入所する者の人数
                    JISYFDW(91, OUTCNT) = If(w_T1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_T1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T1_J0018)).ToString("000000000000"))
                    '92 総数
                    JISYFDW(92, OUTCNT) = If(w_T1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_T1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T1_J0019)).ToString("000000000000"))

                    '49  県・介護費（在所所）
                    JISYFDW(49, OUTCNT) = If(LenB(w_T2_J0001) < 10, w_T2_J0001 & New String(" "c, 10 - LenB(w_T2_J0001)), w_T2_J0001)
                    '93 1)現に居宅において生活している者100床当たりの人員
                    JISYFDW(93, OUTCNT) = If(w_T2_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_T2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T2_J0011)).ToString("000000000000"))
                    '94 (2)当該年度中の新規入所者１００人当たりの人員 
                    JISYFDW(94, OUTCNT) = If(w_T2_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_T2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T2_J0012)).ToString("000000000000"))
                    '95 3)現に施設内で生活している要介護度別の者１００人当たりの人員（：8は、要支援者１及び要支援者２、特養特例出の要介護度１） 
                    JISYFDW(95, OUTCNT) = If(w_T2_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_T2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T2_J0013)).ToString("000000000000"))
                    '96 A加算指数
                    JISYFDW(96, OUTCNT) = If(w_T2_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_T2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T2_J0014)).ToString("000000000000"))
                    '97 B加算指数
                    JISYFDW(97, OUTCNT) = If(w_T2_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_T2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T2_J0015)).ToString("000000000000"))
                    '98 支払件数（利用者数）
                    JISYFDW(98, OUTCNT) = If(w_T2_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_T2_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T2_J0017 * 100000)).ToString("000000000000"))
                    '99 　うちサテライト型小規模特養へ入所する者の人数
                    JISYFDW(99, OUTCNT) = If(w_T2_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_T2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T2_J0018)).ToString("000000000000"))
                    '100 総数
                    JISYFDW(100, OUTCNT) = If(w_T2_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_T2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T2_J0019)).ToString("000000000000"))

                    '50  市町村・支給費（在宅）
                    JISYFDW(50, OUTCNT) = If(LenB(w_T3_J0001) < 10, w_T3_J0001 & New String(" "c, 10 - LenB(w_T3_J0001)), w_T3_J0001)
                    '101 1)現に居宅において生活している者100床当たりの人員
                    JISYFDW(101, OUTCNT) = If(w_T3_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_T3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T3_J0011)).ToString("000000000000"))
                    '102 (2)当該年度中の新規入所者１００人当たりの人員 
                    JISYFDW(102, OUTCNT) = If(w_T3_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_T3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T3_J0012)).ToString("000000000000"))
                    '103 3)現に施設内で生活している要介護度別の者１００人当たりの人員（：8は、要支援者１及び要支援者２、特養特例出の要介護度１） 
                    JISYFDW(103, OUTCNT) = If(w_T3_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_T3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T3_J0013)).ToString("000000000000"))
                    '104 A加算指数
                    JISYFDW(104, OUTCNT) = If(w_T3_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_T3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T3_J0014)).ToString("000000000000"))
                    '105 B加算指数
                    JISYFDW(105, OUTCNT) = If(w_T3_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_T3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T3_J0015)).ToString("000000000000"))
                    '106 支払件数（利用者数）
                    JISYFDW(106, OUTCNT) = If(w_T3_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_T3_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T3_J0017 * 100000)).ToString("000000000000"))
                    '107 　うちサテライト型小規模特養へ入所する者の人数
                    JISYFDW(107, OUTCNT) = If(w_T3_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_T3_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T3_J0018)).ToString("000000000000"))
                    '108 総数
                    JISYFDW(108, OUTCNT) = If(w_T3_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_T3_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T3_J0019)).ToString("000000000000"))

                    '51  市町村・介護費（在所所）
                    JISYFDW(51, OUTCNT) = If(LenB(w_T4_J0001) < 10, w_T4_J0001 & New String(" "c, 10 - LenB(w_T4_J0001)), w_T4_J0001)
                    '109 1)現に居宅において生活している者100床当たりの人員
                    JISYFDW(109, OUTCNT) = If(w_T4_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_T4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T4_J0011)).ToString("000000000000"))
                    '110 (2)当該年度中の新規入所者１００人当たりの人員 
                    JISYFDW(110, OUTCNT) = If(w_T4_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_T4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T4_J0012)).ToString("000000000000"))
                    '111 3)現に施設内で生活している要介護度別の者１００人当たりの人員（：8は、要支援者１及び要支援者２、特養特例出の要介護度１） 
                    JISYFDW(111, OUTCNT) = If(w_T4_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_T4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T4_J0013)).ToString("000000000000"))
                    '112 A加算指数
                    JISYFDW(112, OUTCNT) = If(w_T4_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_T4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T4_J0014)).ToString("000000000000"))
                    '113 B加算指数
                    JISYFDW(113, OUTCNT) = If(w_T4_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_T4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T4_J0015)).ToString("000000000000"))
                    '114 支払件数（利用者数）
                    JISYFDW(114, OUTCNT) = If(w_T4_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_T4_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T4_J0017 * 100000)).ToString("000000000000"))
                    '115 　うちサテライト型小規模特養へ入所する者の人数
                    JISYFDW(115, OUTCNT) = If(w_T4_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_T4_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T4_J0018)).ToString("000000000000"))
                    '116 総数
                    JISYFDW(116, OUTCNT) = If(w_T4_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_T4_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T4_J0019)).ToString("000000000000"))


                    '52  国・給付費（在宅）
                    JISYFDW(52, OUTCNT) = If(LenB(w_T5_J0001) < 10, w_T5_J0001 & New String(" "c, 10 - LenB(w_T5_J0001)), w_T5_J0001)
                    '117 1)現に居宅において生活している者100床当たりの人員
                    JISYFDW(117, OUTCNT) = If(w_T5_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_T5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T5_J0011)).ToString("000000000000"))
                    '118 (2)当該年度中の新規入所者１００人当たりの人員 
                    JISYFDW(118, OUTCNT) = If(w_T5_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_T5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T5_J0012)).ToString("000000000000"))
                    '119 3)現に施設内で生活している要介護度別の者１００人当たりの人員（：8は、要支援者１及び要支援者２、特養特例出の要介護度１） 
                    JISYFDW(119, OUTCNT) = If(w_T5_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_T5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T5_J0013)).ToString("000000000000"))
                    '120 A加算指数
                    JISYFDW(120, OUTCNT) = If(w_T5_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_T5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T5_J0014)).ToString("000000000000"))
                    '121 B加算指数
                    JISYFDW(121, OUTCNT) = If(w_T5_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_T5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T5_J0015)).ToString("000000000000"))
                    '122 支払件数（利用者数）
                    JISYFDW(122, OUTCNT) = If(w_T5_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_T5_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T5_J0017 * 100000)).ToString("000000000000"))
                    '123 　うちサテライト型小規模特養へ入所する者の人数
                    JISYFDW(123, OUTCNT) = If(w_T5_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_T5_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T5_J0018)).ToString("000000000000"))
                    '124 総数
                    JISYFDW(124, OUTCNT) = If(w_T5_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_T5_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T5_J0019)).ToString("000000000000"))

                    '53  国・介護費（在所所）
                    JISYFDW(53, OUTCNT) = If(LenB(w_T6_J0001) < 10, w_T6_J0001 & New String(" "c, 10 - LenB(w_T6_J0001)), w_T6_J0001)
                    '125 1)現に居宅において生活している者100床当たりの人員
                    JISYFDW(125, OUTCNT) = If(w_T6_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_T6_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T6_J0011)).ToString("000000000000"))
                    '126 (2)当該年度中の新規入所者１００人当たりの人員 
                    JISYFDW(126, OUTCNT) = If(w_T6_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_T6_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T6_J0012)).ToString("000000000000"))
                    '127 3)現に施設内で生活している要介護度別の者１００人当たりの人員（：8は、要支援者１及び要支援者２、特養特例出の要介護度１） 
                    JISYFDW(127, OUTCNT) = If(w_T6_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_T6_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T6_J0013)).ToString("000000000000"))
                    '128 A加算指数
                    JISYFDW(128, OUTCNT) = If(w_T6_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_T6_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T6_J0014)).ToString("000000000000"))
                    '129 B加算指数
                    JISYFDW(129, OUTCNT) = If(w_T6_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_T6_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T6_J0015)).ToString("000000000000"))
                    '130 支払件数（利用者数）
                    JISYFDW(130, OUTCNT) = If(w_T6_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_T6_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T6_J0017 * 100000)).ToString("000000000000"))
                    '131 　うちサテライト型小規模特養へ入所する者の人数
                    JISYFDW(131, OUTCNT) = If(w_T6_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_T6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T6_J0018)).ToString("000000000000"))
                    '132 総数
                    JISYFDW(132, OUTCNT) = If(w_T6_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_T6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_T6_J0019)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' A failure anywhere in the Try, including one bad field in one row, aborts the whole
            ' run. The new message starts with the method name, and the original exception is kept
            ' as InnerException. Records and OUTCNT increments made before the failure stay in
            ' place.
            Throw New System.Exception("DJOY07011FZ07 " + ex.Message(), ex)
        Finally
            ' Finally runs on both the normal path and the exception path, and closes the join
            ' reader before the outer reader.
            If adoRS2 IsNot Nothing Then adoRS2.Dispose()
            If adoRS IsNot Nothing Then adoRS.Dispose()
        End Try
        GoTo EndSub

EndSub:

        ' This is reached only after the Try has finished without an exception.
        DJOY07011FZ07 = True

    End Function

    ''' <summary>
    ''' Checks the numbers that are placed into the SQL without quotes. Nothing counts as empty,
    ''' surrounding whitespace is trimmed, and the rest must be one or more digits. " 12 " returns
    ''' "12", "007" keeps its leading zeros, and "" or all spaces throws ArgumentException.
    ''' </summary>
    Private Shared Function ToDigitLiteral(ByVal value As String) As String
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then Throw New System.ArgumentException("番号は数字で指定してください。")
        For Each c As Char In s
            ' Chars are compared by code point, so only ASCII '0' to '9' pass. "1 2", "-1" and
            ' full-width digits such as "１２" all throw.
            If c < "0"c OrElse c > "9"c Then Throw New System.ArgumentException("番号は数字で指定してください。")
        Next
        Return s
    End Function

End Class
