' Builds fixed-width report records for a range of years and one prefecture code, optionally
' narrowed to one insurer code, and appends them to the class-level JISYFDW table. An outer ODBC
' query picks the qualifying DIV 19 rows of JISY08F41A. For each of those rows, a second query
' self-joins six copies of the same table on year, prefecture and insurer to fetch that key's DIV
' 20 to 25 rows. Values from that join are staged in a string array and copied into named locals.
' Every figure of the outer row and of the six joined rows is then formatted into numbered fields
' of one new record, with OUTCNT counting the records. Both readers are released in Finally, and
' any error is rethrown with the method name in front.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '***************************************
    '　医療費分析統計表（費用額調書）　      *
    '***************************************
    Public Function DJOY07045F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Both readers start as Nothing so the Finally block can dispose only those that were
        ' actually opened, including when the outer query itself throws.
        Dim readds As OdbcDataReader = Nothing
        Dim readds2 As OdbcDataReader = Nothing

        ' SQLSTR1 holds the outer query and is built once; SQLSTR2 is rebuilt for every outer row
        ' because it embeds that row's year, TCD and HCD.
        Dim SQLSTR1 As String = ""
        Dim SQLSTR2 As String = ""

        ' The outer query returns the key columns and the eight J-fields that are formatted
        ' directly into fields 47 and 77 to 84 of each record.
        SQLSTR1 = "Select "
        SQLSTR1 += " tb1.NENDO As tb1_NENDO"        '年度
        SQLSTR1 += ", tb1.TCD As tb1_TCD"           '統計コード
        SQLSTR1 += ", tb1.HCD As tb1_HCD"           '保険者コード
        SQLSTR1 += ", tb1.J0001 As tb1_J0001"       '費用額　件数
        SQLSTR1 += ", tb1.J0011 As tb1_J0011"       '費用額　一部負担金
        SQLSTR1 += ", tb1.J0012 As tb1_J0012"       '費用額　日数
        SQLSTR1 += ", tb1.J0013 As tb1_J0013"       '費用額　（－）払戻金
        SQLSTR1 += ", tb1.J0014 As tb1_J0014"       '費用額　（－）清算分
        SQLSTR1 += ", tb1.J0015 As tb1_J0015"       '費用額　（＋）再審査分
        SQLSTR1 += ", tb1.J0017 As tb1_J0017"       '費用額　（＋）請求額
        SQLSTR1 += ", tb1.J0018 As tb1_J0018"       '費用額　（－）返還金
        SQLSTR1 += ", tb1.J0019 As tb1_J0019"       '費用額　（＋）査定点数
        SQLSTR1 += ", tb1.NENDO  As tb1_NENDO "
        SQLSTR1 += ", tb1.TCD  As tb1_TCD "
        SQLSTR1 += ", tb1.HCD  As tb1_HCD "
        ' Every row the outer query returns leads to exactly one appended record, so the WHERE
        ' clause below decides the record count.
        SQLSTR1 += " from JISY08F41A As tb1 "
        ' An empty insurer number selects every insurer of the prefecture, and a non-empty one
        ' adds an HCD equality test. In VB, a Nothing string also compares equal to "" here.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted, with any apostrophe doubled. The prefecture code goes
            ' through Val and is inserted as a bare number, so "07" becomes 7 and a non-numeric
            ' value becomes 0. A row also needs a matching 保険者マスタ entry for the same TCD, a 報告マスタ
            ' J_FPD of 1, and an HCD outside the listed 901 to 914 codes.
            SQLSTR1 += " where " _
                     & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                     & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                     & "  and   tb1.DIV=19" _
                     & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                     & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                     & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' This branch uses the same filter plus an HCD match on Val of the insurer number, so
            ' "012" is compared as 12.
            SQLSTR1 += " where " _
                     & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                     & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                     & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                     & "   and   tb1.DIV=19" _
                     & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                     & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                     & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' A caller never observes this False, because the Catch block rethrows. A normal return
        ' always ends with True, even when no rows matched.
        DJOY07045F05 = False
        Try
            ' The outer reader is walked forward once. It stays open for the whole loop while the
            ' inner queries run through the same dbj helper.
            readds = dbj.ExecuteSql2(SQLSTR1)
            ' With no matching rows, nothing is appended and OUTCNT is unchanged.
            If readds.HasRows() Then
                While readds.Read()
                    ' NENDO is converted to DateTime by late binding so it can be rendered as
                    ' yyyy/MM/dd in the inner query's t1.NENDO literal.
                    Dim g年度 As DateTime
                    g年度 = readds("tb1_NENDO")
                    ' The inner SQL is cleared first so text from the previous outer row never
                    ' carries over.
                    SQLSTR2 = ""
                    ' The six aliases of one table are given distinct column aliases (t1_ to t6_)
                    ' so each category's nine fields can be read by name from a single joined row.
                    SQLSTR2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SQLSTR2 += " FROM JISY08F41A As t1,JISY08F41A As t2,JISY08F41A As t3,JISY08F41A As t4,JISY08F41A As t5,JISY08F41A As t6"
                    ' All six aliases are tied to t1's year, TCD and HCD. TCD and HCD are spliced
                    ' in unquoted straight from the outer row.
                    SQLSTR2 += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD " _
                             & "AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD " _
                             & "AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD " _
                             & "AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD " _
                             & "AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD " _
                             & "AND  t1.NENDO='" & g年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & readds("tb1_TCD") & " AND t1.HCD=" & readds("tb1_HCD")
                    ' SQL evaluates these sums, so t1 to t6 take DIV 20, 21, 22, 23, 24 and 25.
                    ' Because this is an inner join, a row comes back only when all six DIV rows
                    ' exist for the key. If any one is missing, no row is returned and every slot
                    ' keeps its seeded value.
                    SQLSTR2 += " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"
                    ' The previous row's inner reader is disposed before a new one is opened, so
                    ' at most one inner reader is open at a time. The last one is closed in
                    ' Finally.
                    If readds2 IsNot Nothing Then readds2.Dispose()
                    readds2 = dbj.ExecuteSql2(SQLSTR2)

                    ' Holds 55 slots, of which 0 to 53 are filled: 9 fields per category, category
                    ' k field n at (k-1)*9+n. For example, category 3 field 3 is index 21. A slot
                    ' keeps its start value when its column is DBNull, and all slots keep their start value when the
                    ' join returns no row.
                    Dim DTA(54) As String
                    ' "0" is seeded into every slot except 54 and each category's J0001 and J0017
                    ' slots (0, 6, 9, 15, 18, 24, 27, 33, 36, 42, 45, 51). Those slots start as
                    ' Nothing and are set only by a non-DBNull column.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        DTA(k0) = "0"
                    Next
                    '１件目入院外
                    If readds2.Read() Then
                        ' Only the first joined row is read; any further rows for the same key are
                        ' ignored. Reader values are stored through implicit conversion to String.
                        If Not IsDBNull(readds2("t1_J0001")) Then DTA(0) = readds2("t1_J0001")           '費用額　件数
                        If Not IsDBNull(readds2("t1_J0011")) Then DTA(1) = readds2("t1_J0011")           '費用額　一部負担金
                        If Not IsDBNull(readds2("t1_J0012")) Then DTA(2) = readds2("t1_J0012")           '費用額　日数
                        If Not IsDBNull(readds2("t1_J0013")) Then DTA(3) = readds2("t1_J0013")           '費用額　（－）払戻金
                        If Not IsDBNull(readds2("t1_J0014")) Then DTA(4) = readds2("t1_J0014")           '費用額　（－）清算分
                        If Not IsDBNull(readds2("t1_J0015")) Then DTA(5) = readds2("t1_J0015")           '費用額　（＋）再審査分
                        If Not IsDBNull(readds2("t1_J0017")) Then DTA(6) = readds2("t1_J0017")           '費用額　（＋）請求額
                        If Not IsDBNull(readds2("t1_J0018")) Then DTA(7) = readds2("t1_J0018")           '費用額　（－）返還金
                        If Not IsDBNull(readds2("t1_J0019")) Then DTA(8) = readds2("t1_J0019")           '費用額　（＋）査定点数
                        '２件目入院　医科
                        If Not IsDBNull(readds2("t2_J0001")) Then DTA(9) = readds2("t2_J0001")           '費用額　件数
                        ' Category 2 (DIV 21) fills slots 9 to 17. For example, its J0011 lands at
                        ' (2-1)*9+1 = 10.
                        If Not IsDBNull(readds2("t2_J0011")) Then DTA(10) = readds2("t2_J0011")          '費用額　一部負担金
                        If Not IsDBNull(readds2("t2_J0012")) Then DTA(11) = readds2("t2_J0012")          '費用額　日数
                        If Not IsDBNull(readds2("t2_J0013")) Then DTA(12) = readds2("t2_J0013")          '費用額　（－）払戻金
                        If Not IsDBNull(readds2("t2_J0014")) Then DTA(13) = readds2("t2_J0014")          '費用額　（－）清算分
                        If Not IsDBNull(readds2("t2_J0015")) Then DTA(14) = readds2("t2_J0015")          '費用額　（＋）再審査分
                        If Not IsDBNull(readds2("t2_J0017")) Then DTA(15) = readds2("t2_J0017")          '費用額　（＋）請求額
                        If Not IsDBNull(readds2("t2_J0018")) Then DTA(16) = readds2("t2_J0018")          '費用額　（－）返還金
                        If Not IsDBNull(readds2("t2_J0019")) Then DTA(17) = readds2("t2_J0019")          '費用額　（＋）査定点数
                        '３件目入院　歯科
                        If Not IsDBNull(readds2("t3_J0001")) Then DTA(18) = readds2("t3_J0001")           '費用額　件数
                        If Not IsDBNull(readds2("t3_J0011")) Then DTA(19) = readds2("t3_J0011")           '費用額　一部負担金
                        If Not IsDBNull(readds2("t3_J0012")) Then DTA(20) = readds2("t3_J0012")           '費用額　日数
                        If Not IsDBNull(readds2("t3_J0013")) Then DTA(21) = readds2("t3_J0013")           '費用額　（－）払戻金
                        If Not IsDBNull(readds2("t3_J0014")) Then DTA(22) = readds2("t3_J0014")           '費用額　（－）清算分
                        If Not IsDBNull(readds2("t3_J0015")) Then DTA(23) = readds2("t3_J0015")           '費用額　（＋）再審査分
                        If Not IsDBNull(readds2("t3_J0017")) Then DTA(24) = readds2("t3_J0017")           '費用額　（＋）請求額
                        If Not IsDBNull(readds2("t3_J0018")) Then DTA(25) = readds2("t3_J0018")           '費用額　（－）返還金
                        If Not IsDBNull(readds2("t3_J0019")) Then DTA(26) = readds2("t3_J0019")           '費用額　（＋）査定点数
                        '４件目　訪問看護
                        If Not IsDBNull(readds2("t4_J0001")) Then DTA(27) = readds2("t4_J0001")           '費用額　件数
                        If Not IsDBNull(readds2("t4_J0011")) Then DTA(28) = readds2("t4_J0011")           '費用額　一部負担金
                        If Not IsDBNull(readds2("t4_J0012")) Then DTA(29) = readds2("t4_J0012")           '費用額　日数
                        If Not IsDBNull(readds2("t4_J0013")) Then DTA(30) = readds2("t4_J0013")           '費用額　（－）払戻金
                        If Not IsDBNull(readds2("t4_J0014")) Then DTA(31) = readds2("t4_J0014")           '費用額　（－）清算分
                        If Not IsDBNull(readds2("t4_J0015")) Then DTA(32) = readds2("t4_J0015")           '費用額　（＋）再審査分
                        If Not IsDBNull(readds2("t4_J0017")) Then DTA(33) = readds2("t4_J0017")           '費用額　（＋）請求額
                        If Not IsDBNull(readds2("t4_J0018")) Then DTA(34) = readds2("t4_J0018")           '費用額　（－）返還金
                        If Not IsDBNull(readds2("t4_J0019")) Then DTA(35) = readds2("t4_J0019")           '費用額　（＋）査定点数
                        '５件目　療養費
                        If Not IsDBNull(readds2("t5_J0001")) Then DTA(36) = readds2("t5_J0001")           '費用額　件数
                        If Not IsDBNull(readds2("t5_J0011")) Then DTA(37) = readds2("t5_J0011")           '費用額　一部負担金
                        If Not IsDBNull(readds2("t5_J0012")) Then DTA(38) = readds2("t5_J0012")           '費用額　日数
                        If Not IsDBNull(readds2("t5_J0013")) Then DTA(39) = readds2("t5_J0013")           '費用額　（－）払戻金
                        If Not IsDBNull(readds2("t5_J0014")) Then DTA(40) = readds2("t5_J0014")           '費用額　（－）清算分
                        If Not IsDBNull(readds2("t5_J0015")) Then DTA(41) = readds2("t5_J0015")           '費用額　（＋）再審査分
                        If Not IsDBNull(readds2("t5_J0017")) Then DTA(42) = readds2("t5_J0017")           '費用額　（＋）請求額
                        If Not IsDBNull(readds2("t5_J0018")) Then DTA(43) = readds2("t5_J0018")           '費用額　（－）返還金
                        If Not IsDBNull(readds2("t5_J0019")) Then DTA(44) = readds2("t5_J0019")           '費用額　（＋）査定点数
                        '６件目　移送費
                        If Not IsDBNull(readds2("t6_J0001")) Then DTA(45) = readds2("t6_J0001")           '費用額　件数
                        If Not IsDBNull(readds2("t6_J0011")) Then DTA(46) = readds2("t6_J0011")           '費用額　一部負担金
                        If Not IsDBNull(readds2("t6_J0012")) Then DTA(47) = readds2("t6_J0012")           '費用額　日数
                        If Not IsDBNull(readds2("t6_J0013")) Then DTA(48) = readds2("t6_J0013")           '費用額　（－）払戻金
                        If Not IsDBNull(readds2("t6_J0014")) Then DTA(49) = readds2("t6_J0014")           '費用額　（－）清算分
                        If Not IsDBNull(readds2("t6_J0015")) Then DTA(50) = readds2("t6_J0015")           '費用額　（＋）再審査分
                        If Not IsDBNull(readds2("t6_J0017")) Then DTA(51) = readds2("t6_J0017")           '費用額　（＋）請求額
                        If Not IsDBNull(readds2("t6_J0018")) Then DTA(52) = readds2("t6_J0018")           '費用額　（－）返還金
                        If Not IsDBNull(readds2("t6_J0019")) Then DTA(53) = readds2("t6_J0019")           '費用額　（＋）査定点数
                    End If
                    ' Named locals are taken from DTA at (k-1)*9 plus the field position, which is
                    ' 0 to 8 in the order J0001, J0011 to J0015, J0017 to J0019. For example,
                    ' t4_J0013 is DTA(3*9+3) = DTA(30).
                    Dim t1_J0001 As String = DTA(0)
                    Dim t2_J0001 As String = DTA(9)
                    Dim t3_J0001 As String = DTA(18)
                    Dim t4_J0001 As String = DTA(27)
                    Dim t5_J0001 As String = DTA(36)
                    Dim t6_J0001 As String = DTA(45)
                    Dim t1_J0011 As String = DTA(1)
                    Dim t2_J0011 As String = DTA(10)
                    Dim t3_J0011 As String = DTA(19)
                    Dim t4_J0011 As String = DTA(28)
                    Dim t5_J0011 As String = DTA(37)
                    Dim t6_J0011 As String = DTA(46)
                    Dim t1_J0012 As String = DTA(2)
                    Dim t2_J0012 As String = DTA(11)
                    Dim t3_J0012 As String = DTA(20)
                    Dim t4_J0012 As String = DTA(29)
                    Dim t5_J0012 As String = DTA(38)
                    Dim t6_J0012 As String = DTA(47)
                    Dim t1_J0013 As String = DTA(3)
                    Dim t2_J0013 As String = DTA(12)
                    Dim t3_J0013 As String = DTA(21)
                    Dim t4_J0013 As String = DTA(30)
                    Dim t5_J0013 As String = DTA(39)
                    Dim t6_J0013 As String = DTA(48)
                    Dim t1_J0014 As String = DTA(4)
                    Dim t2_J0014 As String = DTA(13)
                    Dim t3_J0014 As String = DTA(22)
                    Dim t4_J0014 As String = DTA(31)
                    Dim t5_J0014 As String = DTA(40)
                    Dim t6_J0014 As String = DTA(49)
                    Dim t1_J0015 As String = DTA(5)
                    Dim t2_J0015 As String = DTA(14)
                    Dim t3_J0015 As String = DTA(23)
                    Dim t4_J0015 As String = DTA(32)
                    Dim t5_J0015 As String = DTA(41)
                    Dim t6_J0015 As String = DTA(50)
                    Dim t1_J0017 As String = DTA(6)
                    Dim t2_J0017 As String = DTA(15)
                    Dim t3_J0017 As String = DTA(24)
                    Dim t4_J0017 As String = DTA(33)
                    Dim t5_J0017 As String = DTA(42)
                    Dim t6_J0017 As String = DTA(51)
                    Dim t1_J0018 As String = DTA(7)
                    Dim t2_J0018 As String = DTA(16)
                    Dim t3_J0018 As String = DTA(25)
                    Dim t4_J0018 As String = DTA(34)
                    Dim t5_J0018 As String = DTA(43)
                    Dim t6_J0018 As String = DTA(52)
                    Dim t1_J0019 As String = DTA(8)
                    Dim t2_J0019 As String = DTA(17)
                    Dim t3_J0019 As String = DTA(26)
                    Dim t4_J0019 As String = DTA(35)
                    Dim t5_J0019 As String = DTA(44)
                    Dim t6_J0019 As String = DTA(53)
                    ' OUTCNT and JISYFDW are not declared in this method. Each outer row appends
                    ' one record column, and records already in the table are kept across calls.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so every record keeps
                    ' fields 0 to 200 and the new record sits at column OUTCNT.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year is re-parsed from the reader value as a date and cut to its last
                    ' two digits with "yy".
                    JISYFDW(0, OUTCNT) = Date.Parse(readds("tb1_NENDO")).ToString("yy")                     '１.データ区分　「年度」
                    ' Val then "00" zero-pads the prefecture code, so 7 becomes "07". A
                    ' three-digit code is written in full.
                    JISYFDW(1, OUTCNT) = Val(readds("tb1_TCD")).ToString("00")                              '２.統計コードは、2 ディジットで入力
                    ' The insurer code is padded to three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(readds("tb1_HCD")).ToString("000")                             '３.保険者コード
                    ' Every record produced by this method carries "05" in field 3.
                    JISYFDW(3, OUTCNT) = "05"
                    ' Field 4 is the run date as yyMMdd, so identical data produces a different
                    ' record on a different day.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    ' Refer2 is asked for the DIV column of 保険者マスタ for this row's HCD and TCD. Val
                    ' turns an empty or non-numeric result into 0, and "0" formats it without
                    ' padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & readds("tb1_HCD") & " and TCD=" & readds("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces wide.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                                '予備２
                    ' J0001 is right-padded with spaces to a width of 10 as measured by LenB, and
                    ' a longer value is left as it is. Fields 77 to 84 below then write J0011 to
                    ' J0019 as a sign character ("0" when not negative, "-" otherwise) followed by
                    ' 12 digits of the absolute value. So 1234 becomes "0000000001234" and -345
                    ' becomes "-000000000345", always 13 characters. J0017 is first multiplied by
                    ' 100000, so 1.25 becomes 125000 and is written "0000000125000".
                    JISYFDW(47, OUTCNT) = If(LenB(readds("tb1_J0001")) < 10, readds("tb1_J0001") & New String(" ", 10 - LenB(readds("tb1_J0001"))), readds("tb1_J0001"))
                    '費用額　件数
                    JISYFDW(77, OUTCNT) = If(readds("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(readds("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readds("tb1_J0011"))).ToString("000000000000"))
                    '費用額　一部負担金
                    JISYFDW(78, OUTCNT) = If(readds("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(readds("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readds("tb1_J0012"))).ToString("000000000000"))
                    '費用額　日数
                    JISYFDW(79, OUTCNT) = If(readds("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(readds("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readds("tb1_J0013"))).ToString("000000000000"))
                    '費用額　（－）払戻金
                    JISYFDW(80, OUTCNT) = If(readds("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(readds("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readds("tb1_J0014"))).ToString("000000000000"))
                    '費用額　（－）清算分
                    JISYFDW(81, OUTCNT) = If(readds("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(readds("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readds("tb1_J0015"))).ToString("000000000000"))
                    '費用額　（＋）再審査分
                    JISYFDW(82, OUTCNT) = If(readds("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(readds("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readds("tb1_J0017") * 100000)).ToString("000000000000"))
                    '費用額　（＋）請求額
                    JISYFDW(83, OUTCNT) = If(readds("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(readds("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readds("tb1_J0018"))).ToString("000000000000"))
                    '費用額　（－）返還金
                    JISYFDW(84, OUTCNT) = If(readds("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(readds("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readds("tb1_J0019"))).ToString("000000000000"))
                    '費用額　（＋）査定点数 


                    JISYFDW(48, OUTCNT) = If(LenB(t1_J0001) < 10, t1_J0001 & New String(" ", 10 - LenB(t1_J0001)), t1_J0001)
                    ' Group k (0 for the outer DIV 19 row, 1 to 6 for t1 to t6) writes J0001 to
                    ' field 47+k. Its other eight values go to fields 77+8k through 84+8k. Here
                    ' k=1 gives field 48 and fields 85 to 92. The staged strings go through CDbl
                    ' for the sign test, and any fraction left after Decimal's zero-decimal format
                    ' is rounded away.
                    JISYFDW(85, OUTCNT) = If(CDbl(t1_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(CDbl(t1_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(t1_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(t1_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(t1_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0015)).ToString("000000000000"))
                    ' J0017 is scaled by 100000 as a Double, and that Double reaches Decimal.Parse
                    ' through implicit string conversion. So "2.5" becomes 250000, written
                    ' "0000000250000", and "-0.1" becomes -10000, written "-000000010000".
                    JISYFDW(90, OUTCNT) = If(CDbl(t1_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t1_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t1_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(t1_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(t1_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0019)).ToString("000000000000"))

                    ' The t2 row (DIV 21) fills field 49 and fields 93 to 100, following 77+8*2 =
                    ' 93.
                    JISYFDW(49, OUTCNT) = If(LenB(t2_J0001) < 10, t2_J0001 & New String(" ", 10 - LenB(t2_J0001)), t2_J0001)
                    JISYFDW(93, OUTCNT) = If(CDbl(t2_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(t2_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(t2_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(t2_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(t2_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(t2_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t2_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t2_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(t2_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(t2_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0019)).ToString("000000000000"))
                    ' The t3 row (DIV 22) fills field 50 and fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(t3_J0001) < 10, t3_J0001 & New String(" ", 10 - LenB(t3_J0001)), t3_J0001)
                    JISYFDW(101, OUTCNT) = If(CDbl(t3_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(t3_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(t3_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CDbl(t3_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(t3_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(t3_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t3_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t3_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(t3_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(t3_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0019)).ToString("000000000000"))

                    ' The t4 row (DIV 23) fills field 51 and fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(t4_J0001) < 10, t4_J0001 & New String(" ", 10 - LenB(t4_J0001)), t4_J0001)
                    JISYFDW(109, OUTCNT) = If(CDbl(t4_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(t4_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(t4_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(t4_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(CDbl(t4_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(t4_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t4_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t4_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(t4_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(t4_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0019)).ToString("000000000000"))

                    ' The t5 row (DIV 24) fills field 52 and fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(t5_J0001) < 10, t5_J0001 & New String(" ", 10 - LenB(t5_J0001)), t5_J0001)
                    JISYFDW(117, OUTCNT) = If(CDbl(t5_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(t5_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(t5_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(t5_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(t5_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(CDbl(t5_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t5_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t5_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(t5_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(t5_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0019)).ToString("000000000000"))

                    ' The t6 row (DIV 25) fills field 53 and fields 125 to 132. This method writes
                    ' none of fields 7 to 46, 54 to 76 or 133 to 200.
                    JISYFDW(53, OUTCNT) = If(LenB(t6_J0001) < 10, t6_J0001 & New String(" ", 10 - LenB(t6_J0001)), t6_J0001)
                    JISYFDW(125, OUTCNT) = If(CDbl(t6_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(t6_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(t6_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(t6_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(t6_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(t6_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t6_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t6_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(CDbl(t6_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0018)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(t6_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0019)).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name so a caller can tell which report query failed.
            Throw New Exception("DJOY07045F05 " & ex.Message, ex)
        Finally
            ' The inner reader is released before the outer one. Either may still be Nothing if
            ' the failure came before it was opened.
            If readds2 IsNot Nothing Then readds2.Dispose()
            ' The readers are disposed here.
            If readds IsNot Nothing Then
                ' Disposing the outer reader ends the pass over the selected rows. A reader is not
                ' reused after this point.
                readds.Dispose()
            End If
        End Try
        '↓↓↓ >>>Function出口処理      ******************
        DJOY07045F05 = True
    End Function

End Class
