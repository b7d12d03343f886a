' Turns the yearly rows of JISY08KF711 into fixed-width text records and appends one record per
' qualifying row to the shared two-dimensional array JISYFDW. A filtered outer query finds the
' DIV=31 rows for a year range, one prefecture and, optionally, one insurer. For each row, a
' second query self-joins the same table six times to fetch the companion rows with DIV 32 to 37
' and the same NENDO, TCD, HCD and KBN. The outer row fills the header and the first block of
' figures, and the six companion rows fill six more blocks. Each record becomes a new column of
' JISYFDW at the shared counter OUTCNT, which is increased first. Both readers are disposed in
' Finally, and errors are rethrown with the method name put first.
Imports System.Math
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Start and end year are compared as text and both bounds are inclusive, and gKBN must match
    ''' exactly. The prefecture and insurer numbers go through Val, so leading zeros and any text
    ''' after the digits are dropped. An empty insurer number selects every insurer of the
    ''' prefecture that passes the other filters. The method returns True once the loop finishes,
    ''' including when no row qualifies.
    ''' </summary>
    Public Function DJOY070112F07(g開始年度 As String, g終了年度 As String, gKBN As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Sql is built once for the outer query, and Sql2 is rebuilt for every outer row because
        ' it carries that row's key values.
        Dim Sql As String = ""
        Dim Sql2 As String = ""

        ' Fields are read back by their tb1_ aliases, so renaming an alias here means changing the
        ' matching dtFPAL10("...") lookups below.
        Sql = "Select "
        Sql = Sql & " tb1.NENDO As tb1_NENDO"
        Sql = Sql & ", tb1.TCD As tb1_TCD"
        Sql = Sql & ", tb1.HCD As tb1_HCD"
        Sql = Sql & ", tb1.J0001 As tb1_J0001"
        Sql = Sql & ", tb1.J0011 As tb1_J0011"
        Sql = Sql & ", tb1.J0012 As tb1_J0012"
        Sql = Sql & ", tb1.J0013 As tb1_J0013"
        Sql = Sql & ", tb1.J0014 As tb1_J0014"
        Sql = Sql & ", tb1.J0015 As tb1_J0015"
        Sql = Sql & ", tb1.J0017 As tb1_J0017"
        Sql = Sql & ", tb1.J0018 As tb1_J0018"
        Sql = Sql & ", tb1.J0019 As tb1_J0019"

        ' tb1_KBN is read later as one of the four key values that tie the detail query to the
        ' current row.
        Sql = Sql & ", tb1.NENDO  As tb1_NENDO "
        Sql = Sql & ", tb1.TCD  As tb1_TCD "
        Sql = Sql & ", tb1.HCD  As tb1_HCD "
        Sql = Sql & ", tb1.KBN  As tb1_KBN "

        ' The same table supplies both the outer rows and the detail rows, and the DIV column
        ' tells them apart.
        Sql = Sql & " from JISY08KF711 As tb1 "

        ' The two branches differ only by the HCD condition in the Else branch. Any other filter
        ' change has to be made in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            Sql = Sql & " where "
            ' Quotes are doubled so that an apostrophe in a year value stays inside the SQL
            ' literal. If the start value sorts after the end value, BETWEEN matches nothing and
            ' no records are added.
            Sql = Sql & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and "
            ' Val turns the text into a number that is written without quotes. For example, "05"
            ' becomes 5 and "" becomes 0.
            Sql = Sql & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and "
            ' DIV=31 picks the row that feeds the first block (１欄). The detail query fetches DIV
            ' 32 to 37 for the other blocks.
            Sql = Sql & "  tb1.DIV=31" & " and "
            ' A row is kept only when 保険者マスタ has an entry with the same HCD and TCD. The header
            ' later reads DIV from this same master.
            Sql = Sql & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and "

            ' The row is kept only when the 報告マスタ value for this TCD and HCD equals 1. With no
            ' matching 報告マスタ row the subquery yields NULL, the comparison is not true, and the row
            ' is dropped.
            Sql = Sql & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " and "
            ' HCD values 901 to 914 are excluded by text comparison, one condition per code.
            Sql = Sql & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' "
            Sql = Sql & "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' "
            Sql = Sql & "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' "
            Sql = Sql & "and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and "
            ' KBN is quoted and its apostrophes are doubled in the same way as the year bounds.
            Sql = Sql & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' This branch matches the one above except for one extra condition that restricts the
            ' query to a single insurer.
            Sql = Sql & " where "
            Sql = Sql & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and "
            Sql = Sql & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and "
            ' The insurer number is turned into a number and written without quotes. For example,
            ' "0123" becomes HCD=123.
            Sql = Sql & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and "
            Sql = Sql & "  tb1.DIV=31" & " and "
            Sql = Sql & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and "

            Sql = Sql & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " and "
            Sql = Sql & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' "
            Sql = Sql & "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' "
            Sql = Sql & "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' "
            Sql = Sql & "and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and "
            Sql = Sql & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If


        ' Both readers are declared outside the Try so that Finally can dispose them. dtlFPALDT is
        ' reused for every outer row, so at most one detail reader is open at a time.
        Dim dtFPAL10 As OdbcDataReader = Nothing
        Dim dtlFPALDT As OdbcDataReader = Nothing

        ' The function name works as the return variable. It is set to True only after the Try
        ' block completes.
        DJOY070112F07 = False
        Try

            ' ExecuteSql2 returns an open OdbcDataReader over the outer query, which the loop
            ' walks row by row.
            dtFPAL10 = dbj.ExecuteSql2(Sql)

            ' sNENDO holds the current row's year as a Date for the detail query key. s_1 collects
            ' the 54 detail values for one outer row.
            Dim sNENDO As Date
            Dim s_1() As String

            ' With no matching rows the loop is skipped, nothing is appended, OUTCNT does not
            ' change, and the method still returns True.
            If dtFPAL10.HasRows Then
                Do While dtFPAL10.Read

                    ' The year field is converted implicitly to Date. A value that cannot convert
                    ' throws, and the Catch block wraps the error.
                    sNENDO = dtFPAL10("tb1_NENDO")

                    ' Sql2 is cleared so the new query does not carry text from the previous row's
                    ' query.
                    Sql2 = ""
                    ' Each alias t1 to t6 returns nine columns in this order: J0001, J0011 to
                    ' J0015, then J0017 to J0019. J0016 is not read by either query.
                    Sql2 = Sql2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015"
                    Sql2 = Sql2 & ",t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    Sql2 = Sql2 & ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015"
                    Sql2 = Sql2 & ",t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019"
                    Sql2 = Sql2 & ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015"
                    Sql2 = Sql2 & ",t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019"
                    Sql2 = Sql2 & ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015"
                    Sql2 = Sql2 & ",t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019"
                    Sql2 = Sql2 & ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015"
                    Sql2 = Sql2 & ",t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019"
                    Sql2 = Sql2 & ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015"
                    Sql2 = Sql2 & ",t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six copies of one table are joined, one copy per companion DIV value.
                    Sql2 = Sql2 & " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"

                    ' t2 to t6 must share all four key columns with t1. If any one of the six DIV
                    ' rows is missing, the join returns no row at all, and all six blocks fall
                    ' back to their start values together.
                    Sql2 = Sql2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN"
                    Sql2 = Sql2 & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN"
                    Sql2 = Sql2 & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN"
                    Sql2 = Sql2 & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN"
                    Sql2 = Sql2 & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN"

                    ' t1 is pinned to the current outer row. The year is written as 'yyyy/MM/dd',
                    ' where "/" is the current culture's date separator. TCD and HCD are written
                    ' as read and without quotes, and KBN is quoted.
                    Sql2 = Sql2 & " AND " & " t1.NENDO='" & sNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dtFPAL10("tb1_TCD") & " AND t1.HCD=" & dtFPAL10("tb1_HCD") & " AND t1.KBN   = '" & dtFPAL10("tb1_KBN") & "'"
                    ' The database evaluates 01+31 to 32, so t1 to t6 take DIV 32 to 37. Block n
                    ' (２欄 to ７欄) therefore comes from DIV 30+n; for example, ５欄 comes from t4 with
                    ' DIV 35.
                    Sql2 = Sql2 & " AND t1.DIV=01+31 AND t2.DIV=02+31 AND t3.DIV=03+31 AND t4.DIV=04+31 AND t5.DIV=05+31 AND t6.DIV=06+31"

                    ' The previous row's detail reader is disposed before the variable is pointed
                    ' at a new one, because otherwise it would never be closed.
                    If dtlFPALDT IsNot Nothing Then dtlFPALDT.Dispose()
                    dtlFPALDT = dbj.ExecuteSql2(Sql2)

                    ' s_1 is re-created for every outer row so no figure carries over from the
                    ' previous insurer or year. It has 55 slots (0 to 54), and slots 0 to 53 are
                    ' filled. A slot whose column is NULL, or whose detail row is missing, keeps
                    ' its start value: "0" for an amount read by Decimal.Parse, else Nothing.
                    ReDim s_1(54)
                    For k As Integer = 1 To 53
                        ' k Mod 9 = 0 skips slots 9, 18, 27, 36 and 45, and k Mod 9 = 6 skips
                        ' slots 6, 15, 24, 33, 42 and 51. Slot 0 is never reached, so the J0001
                        ' and J0017 slots (twelve in all) start as Nothing. The other 42 slots
                        ' start as "0".
                        If k Mod 9 <> 0 AndAlso k Mod 9 <> 6 Then s_1(k) = "0"
                    Next

                    ' Only the first joined row is read, and any further rows for the same key are
                    ' ignored. With no row, every slot keeps its start value.
                    If dtlFPALDT.HasRows AndAlso dtlFPALDT.Read Then
                        ' Column m of alias tn goes to slot 9*(n-1)+m, where m runs from 0 for
                        ' J0001 to 8 for J0019. For example, t1_J0013 goes to slot 3. Each
                        ' non-NULL value is converted to text.
                        If Not IsDBNull(dtlFPALDT("t1_J0001")) Then s_1(0) = CType(dtlFPALDT("t1_J0001"), String)
                        If Not IsDBNull(dtlFPALDT("t1_J0011")) Then s_1(1) = CType(dtlFPALDT("t1_J0011"), String)
                        If Not IsDBNull(dtlFPALDT("t1_J0012")) Then s_1(2) = CType(dtlFPALDT("t1_J0012"), String)
                        If Not IsDBNull(dtlFPALDT("t1_J0013")) Then s_1(3) = CType(dtlFPALDT("t1_J0013"), String)
                        If Not IsDBNull(dtlFPALDT("t1_J0014")) Then s_1(4) = CType(dtlFPALDT("t1_J0014"), String)
                        If Not IsDBNull(dtlFPALDT("t1_J0015")) Then s_1(5) = CType(dtlFPALDT("t1_J0015"), String)
                        If Not IsDBNull(dtlFPALDT("t1_J0017")) Then s_1(6) = CType(dtlFPALDT("t1_J0017"), String)
                        If Not IsDBNull(dtlFPALDT("t1_J0018")) Then s_1(7) = CType(dtlFPALDT("t1_J0018"), String)
                        If Not IsDBNull(dtlFPALDT("t1_J0019")) Then s_1(8) = CType(dtlFPALDT("t1_J0019"), String)

                        ' t2 starts at slot 9. For example, t2_J0015 goes to slot 9+5 = 14.
                        If Not IsDBNull(dtlFPALDT("t2_J0001")) Then s_1(9) = CType(dtlFPALDT("t2_J0001"), String)
                        If Not IsDBNull(dtlFPALDT("t2_J0011")) Then s_1(10) = CType(dtlFPALDT("t2_J0011"), String)
                        If Not IsDBNull(dtlFPALDT("t2_J0012")) Then s_1(11) = CType(dtlFPALDT("t2_J0012"), String)
                        If Not IsDBNull(dtlFPALDT("t2_J0013")) Then s_1(12) = CType(dtlFPALDT("t2_J0013"), String)
                        If Not IsDBNull(dtlFPALDT("t2_J0014")) Then s_1(13) = CType(dtlFPALDT("t2_J0014"), String)
                        If Not IsDBNull(dtlFPALDT("t2_J0015")) Then s_1(14) = CType(dtlFPALDT("t2_J0015"), String)
                        If Not IsDBNull(dtlFPALDT("t2_J0017")) Then s_1(15) = CType(dtlFPALDT("t2_J0017"), String)
                        If Not IsDBNull(dtlFPALDT("t2_J0018")) Then s_1(16) = CType(dtlFPALDT("t2_J0018"), String)
                        If Not IsDBNull(dtlFPALDT("t2_J0019")) Then s_1(17) = CType(dtlFPALDT("t2_J0019"), String)

                        If Not IsDBNull(dtlFPALDT("t3_J0001")) Then s_1(18) = CType(dtlFPALDT("t3_J0001"), String)
                        If Not IsDBNull(dtlFPALDT("t3_J0011")) Then s_1(19) = CType(dtlFPALDT("t3_J0011"), String)
                        If Not IsDBNull(dtlFPALDT("t3_J0012")) Then s_1(20) = CType(dtlFPALDT("t3_J0012"), String)
                        If Not IsDBNull(dtlFPALDT("t3_J0013")) Then s_1(21) = CType(dtlFPALDT("t3_J0013"), String)
                        If Not IsDBNull(dtlFPALDT("t3_J0014")) Then s_1(22) = CType(dtlFPALDT("t3_J0014"), String)
                        If Not IsDBNull(dtlFPALDT("t3_J0015")) Then s_1(23) = CType(dtlFPALDT("t3_J0015"), String)
                        If Not IsDBNull(dtlFPALDT("t3_J0017")) Then s_1(24) = CType(dtlFPALDT("t3_J0017"), String)
                        If Not IsDBNull(dtlFPALDT("t3_J0018")) Then s_1(25) = CType(dtlFPALDT("t3_J0018"), String)
                        If Not IsDBNull(dtlFPALDT("t3_J0019")) Then s_1(26) = CType(dtlFPALDT("t3_J0019"), String)

                        If Not IsDBNull(dtlFPALDT("t4_J0001")) Then s_1(27) = CType(dtlFPALDT("t4_J0001"), String)
                        If Not IsDBNull(dtlFPALDT("t4_J0011")) Then s_1(28) = CType(dtlFPALDT("t4_J0011"), String)
                        If Not IsDBNull(dtlFPALDT("t4_J0012")) Then s_1(29) = CType(dtlFPALDT("t4_J0012"), String)
                        If Not IsDBNull(dtlFPALDT("t4_J0013")) Then s_1(30) = CType(dtlFPALDT("t4_J0013"), String)
                        If Not IsDBNull(dtlFPALDT("t4_J0014")) Then s_1(31) = CType(dtlFPALDT("t4_J0014"), String)
                        If Not IsDBNull(dtlFPALDT("t4_J0015")) Then s_1(32) = CType(dtlFPALDT("t4_J0015"), String)
                        If Not IsDBNull(dtlFPALDT("t4_J0017")) Then s_1(33) = CType(dtlFPALDT("t4_J0017"), String)
                        If Not IsDBNull(dtlFPALDT("t4_J0018")) Then s_1(34) = CType(dtlFPALDT("t4_J0018"), String)
                        If Not IsDBNull(dtlFPALDT("t4_J0019")) Then s_1(35) = CType(dtlFPALDT("t4_J0019"), String)

                        If Not IsDBNull(dtlFPALDT("t5_J0001")) Then s_1(36) = CType(dtlFPALDT("t5_J0001"), String)
                        If Not IsDBNull(dtlFPALDT("t5_J0011")) Then s_1(37) = CType(dtlFPALDT("t5_J0011"), String)
                        If Not IsDBNull(dtlFPALDT("t5_J0012")) Then s_1(38) = CType(dtlFPALDT("t5_J0012"), String)
                        If Not IsDBNull(dtlFPALDT("t5_J0013")) Then s_1(39) = CType(dtlFPALDT("t5_J0013"), String)
                        If Not IsDBNull(dtlFPALDT("t5_J0014")) Then s_1(40) = CType(dtlFPALDT("t5_J0014"), String)
                        If Not IsDBNull(dtlFPALDT("t5_J0015")) Then s_1(41) = CType(dtlFPALDT("t5_J0015"), String)
                        If Not IsDBNull(dtlFPALDT("t5_J0017")) Then s_1(42) = CType(dtlFPALDT("t5_J0017"), String)
                        If Not IsDBNull(dtlFPALDT("t5_J0018")) Then s_1(43) = CType(dtlFPALDT("t5_J0018"), String)
                        If Not IsDBNull(dtlFPALDT("t5_J0019")) Then s_1(44) = CType(dtlFPALDT("t5_J0019"), String)

                        ' t6 starts at slot 45 and its last value lands in slot 53, so slot 54 is
                        ' never written.
                        If Not IsDBNull(dtlFPALDT("t6_J0001")) Then s_1(45) = CType(dtlFPALDT("t6_J0001"), String)
                        If Not IsDBNull(dtlFPALDT("t6_J0011")) Then s_1(46) = CType(dtlFPALDT("t6_J0011"), String)
                        If Not IsDBNull(dtlFPALDT("t6_J0012")) Then s_1(47) = CType(dtlFPALDT("t6_J0012"), String)
                        If Not IsDBNull(dtlFPALDT("t6_J0013")) Then s_1(48) = CType(dtlFPALDT("t6_J0013"), String)
                        If Not IsDBNull(dtlFPALDT("t6_J0014")) Then s_1(49) = CType(dtlFPALDT("t6_J0014"), String)
                        If Not IsDBNull(dtlFPALDT("t6_J0015")) Then s_1(50) = CType(dtlFPALDT("t6_J0015"), String)
                        If Not IsDBNull(dtlFPALDT("t6_J0017")) Then s_1(51) = CType(dtlFPALDT("t6_J0017"), String)
                        If Not IsDBNull(dtlFPALDT("t6_J0018")) Then s_1(52) = CType(dtlFPALDT("t6_J0018"), String)
                        If Not IsDBNull(dtlFPALDT("t6_J0019")) Then s_1(53) = CType(dtlFPALDT("t6_J0019"), String)
                    End If

                    ' ts1_n_ variables come from alias tn, so ts1_1_ feeds ２欄 and ts1_6_ feeds ７欄.
                    ' Each block reads slots 9*(n-1) to 9*(n-1)+8.
                    Dim ts1_1_J0001 As String = s_1(0)
                    Dim ts1_2_J0001 As String = s_1(9)
                    Dim ts1_3_J0001 As String = s_1(18)
                    Dim ts1_4_J0001 As String = s_1(27)
                    Dim ts1_5_J0001 As String = s_1(36)
                    Dim ts1_6_J0001 As String = s_1(45)

                    Dim ts1_1_J0011 As String = s_1(1)
                    Dim ts1_2_J0011 As String = s_1(10)
                    Dim ts1_3_J0011 As String = s_1(19)
                    Dim ts1_4_J0011 As String = s_1(28)
                    Dim ts1_5_J0011 As String = s_1(37)
                    Dim ts1_6_J0011 As String = s_1(46)

                    Dim ts1_1_J0012 As String = s_1(2)
                    Dim ts1_2_J0012 As String = s_1(11)
                    Dim ts1_3_J0012 As String = s_1(20)
                    Dim ts1_4_J0012 As String = s_1(29)
                    Dim ts1_5_J0012 As String = s_1(38)
                    Dim ts1_6_J0012 As String = s_1(47)

                    Dim ts1_1_J0013 As String = s_1(3)
                    Dim ts1_2_J0013 As String = s_1(12)
                    Dim ts1_3_J0013 As String = s_1(21)
                    Dim ts1_4_J0013 As String = s_1(30)
                    Dim ts1_5_J0013 As String = s_1(39)
                    Dim ts1_6_J0013 As String = s_1(48)

                    Dim ts1_1_J0014 As String = s_1(4)
                    Dim ts1_2_J0014 As String = s_1(13)
                    Dim ts1_3_J0014 As String = s_1(22)
                    Dim ts1_4_J0014 As String = s_1(31)
                    Dim ts1_5_J0014 As String = s_1(40)
                    Dim ts1_6_J0014 As String = s_1(49)

                    Dim ts1_1_J0015 As String = s_1(5)
                    Dim ts1_2_J0015 As String = s_1(14)
                    Dim ts1_3_J0015 As String = s_1(23)
                    Dim ts1_4_J0015 As String = s_1(32)
                    Dim ts1_5_J0015 As String = s_1(41)
                    Dim ts1_6_J0015 As String = s_1(50)

                    Dim ts1_1_J0017 As String = s_1(6)
                    Dim ts1_2_J0017 As String = s_1(15)
                    Dim ts1_3_J0017 As String = s_1(24)
                    Dim ts1_4_J0017 As String = s_1(33)
                    Dim ts1_5_J0017 As String = s_1(42)
                    Dim ts1_6_J0017 As String = s_1(51)

                    Dim ts1_1_J0018 As String = s_1(7)
                    Dim ts1_2_J0018 As String = s_1(16)
                    Dim ts1_3_J0018 As String = s_1(25)
                    Dim ts1_4_J0018 As String = s_1(34)
                    Dim ts1_5_J0018 As String = s_1(43)
                    Dim ts1_6_J0018 As String = s_1(52)

                    Dim ts1_1_J0019 As String = s_1(8)
                    Dim ts1_2_J0019 As String = s_1(17)
                    Dim ts1_3_J0019 As String = s_1(26)
                    Dim ts1_4_J0019 As String = s_1(35)
                    Dim ts1_5_J0019 As String = s_1(44)
                    Dim ts1_6_J0019 As String = s_1(53)

                    ' OUTCNT is not reset here. Records from earlier calls stay in place and new
                    ' records follow them. Because the increment comes first, OUTCNT is the index
                    ' of the record being written.
                    OUTCNT += 1

                    ' ReDim Preserve can change only the last dimension, so the first bound must
                    ' stay 200 wherever JISYFDW is resized, or a runtime error follows. The array
                    ' grows by one column per outer row.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year value is converted to text and parsed, and "yy" keeps only the last
                    ' two digits of the year.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dtFPAL10("tb1_NENDO")).ToString("yy")              '年度

                    ' Pads the prefecture number to two digits. For example, 1 becomes "01", and a
                    ' value of 100 or more keeps all of its digits.
                    JISYFDW(1, OUTCNT) = Val(dtFPAL10("tb1_TCD")).ToString("00")                           '都道府県番号

                    ' Pads the insurer number to three digits. For example, 12 becomes "012", and
                    ' a four-digit number stays four digits.
                    JISYFDW(2, OUTCNT) = Val(dtFPAL10("tb1_HCD")).ToString("000")                          '保険者番号

                    ' Every record from this method carries the same constant form number.
                    JISYFDW(3, OUTCNT) = "07"                                                              '様式番号

                    ' This is the run date, not a value from the data, so output from the same
                    ' data differs from one day to the next.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                     '時点

                    ' The 保険者マスタ lookup is keyed by HCD and TCD. The "0" format writes at least one
                    ' digit with no padding and rounds any fraction.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dtFPAL10("tb1_HCD") & " and TCD=" & dtFPAL10("tb1_TCD"))).ToString("0")       'DIV

                    ' The 84-space reserve field keeps the fields after it at fixed positions.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                                             'リザーブ

                    ' １欄

                    JISYFDW(47, OUTCNT) = If(LenB(dtFPAL10("tb1_J0001")) < 10, dtFPAL10("tb1_J0001") & New String(" "c, 10 - LenB(dtFPAL10("tb1_J0001"))),
                                                                                dtFPAL10("tb1_J0001"))                                 '総数：人数 

                    ' Zero and positive values get a "0" sign character and negative values get
                    ' "-", followed by the absolute value padded to 12 digits. The field is 13
                    ' characters, so 345 gives "0000000000345" and -12 gives "-000000000012".
                    ' Fractions are rounded to whole numbers, and a value of 12 or more digits
                    ' widens the field. The DIV=31 values are used directly, with no NULL default.
                    JISYFDW(77, OUTCNT) = If(dtFPAL10("tb1_J0011") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0011"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0011"))).ToString("000000000000"))           '総数：受診者数

                    ' The eight figures of 総数 fill indices 77 to 84 in column order J0011 to
                    ' J0015, J0017, J0018, J0019. In general, figure k (0 to 7) of block n (1 to
                    ' 7) sits at 77+8*(n-1)+k.
                    JISYFDW(78, OUTCNT) = If(dtFPAL10("tb1_J0012") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0012"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0012"))).ToString("000000000000"))           '総数：所見者数

                    JISYFDW(79, OUTCNT) = If(dtFPAL10("tb1_J0013") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0013"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0013"))).ToString("000000000000"))           '総数：治療中の者

                    JISYFDW(80, OUTCNT) = If(dtFPAL10("tb1_J0014") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0014"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0014"))).ToString("000000000000"))           '総数：対象者数

                    JISYFDW(81, OUTCNT) = If(dtFPAL10("tb1_J0015") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0015"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0015"))).ToString("000000000000"))           '総数：治療に着手した者

                    ' J0017 is multiplied by 100000 before formatting. The sign test uses the
                    ' unscaled value, which has the same sign. For example, 0.01234 becomes 1234
                    ' and is written as "0000000001234"; any digits past the fifth decimal are
                    ' rounded away.
                    JISYFDW(82, OUTCNT) = If(dtFPAL10("tb1_J0017") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0017") * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0017") * 100000)).ToString("000000000000"))           '総数：i

                    ' J0018 and J0019 are written without scaling, in the same 13-character layout
                    ' as J0011 to J0015.
                    JISYFDW(83, OUTCNT) = If(dtFPAL10("tb1_J0018") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0018"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0018"))).ToString("000000000000"))           '総数：ii

                    JISYFDW(84, OUTCNT) = If(dtFPAL10("tb1_J0019") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0019"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dtFPAL10("tb1_J0019"))).ToString("000000000000"))           '総数：iii


                    ' ２欄

                    JISYFDW(48, OUTCNT) = If(LenB(ts1_1_J0001) < 10, ts1_1_J0001 & New String(" "c, 10 - LenB(ts1_1_J0001)),
                                                                               ts1_1_J0001)                                 '被保険者：人数

                    ' A missing or NULL figure keeps its start value "0", so it passes the sign
                    ' test and is written as zero. The same holds for every group from ２欄 to
                    ' ７欄.
                    JISYFDW(85, OUTCNT) = If(CType(ts1_1_J0011, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_1_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_1_J0011)).ToString("000000000000"))           '被保険者：受診者数

                    ' ２欄 fills indices 85 to 92. This is the first figure block after the 総数
                    ' block, shifted by 8.
                    JISYFDW(86, OUTCNT) = If(CType(ts1_1_J0012, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_1_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_1_J0012)).ToString("000000000000"))           '被保険者：所見者数

                    JISYFDW(87, OUTCNT) = If(CType(ts1_1_J0013, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_1_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_1_J0013)).ToString("000000000000"))           '被保険者：治療中の者

                    JISYFDW(88, OUTCNT) = If(CType(ts1_1_J0014, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_1_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_1_J0014)).ToString("000000000000"))           '被保険者：対象者数

                    JISYFDW(89, OUTCNT) = If(CType(ts1_1_J0015, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_1_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_1_J0015)).ToString("000000000000"))           '被保険者：治療に着手した者

                    ' The text value is multiplied by 100000 through late-bound conversion, and
                    ' the product goes back to text for Decimal.Parse. For example, "0.5" becomes
                    ' 50000 and is written as "0000000050000".
                    JISYFDW(90, OUTCNT) = If(CType(ts1_1_J0017, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_1_J0017 * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_1_J0017 * 100000)).ToString("000000000000"))           '被保険者：i

                    JISYFDW(91, OUTCNT) = If(CType(ts1_1_J0018, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_1_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_1_J0018)).ToString("000000000000"))           '被保険者：ii

                    JISYFDW(92, OUTCNT) = If(CType(ts1_1_J0019, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_1_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_1_J0019)).ToString("000000000000"))           '被保険者：iii


                    ' ３欄

                    JISYFDW(49, OUTCNT) = If(LenB(ts1_2_J0001) < 10, ts1_2_J0001 & New String(" "c, 10 - LenB(ts1_2_J0001)),
                                                                               ts1_2_J0001)                                 '被扶養者のうち、１号被扶養者：人数

                    ' ３欄 comes from t2 (DIV 33). Its count goes to index 49 and its figures to
                    ' indices 93 to 100.
                    JISYFDW(93, OUTCNT) = If(CType(ts1_2_J0011, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_2_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_2_J0011)).ToString("000000000000"))           '被扶養者のうち、１号被扶養者：受診者数

                    JISYFDW(94, OUTCNT) = If(CType(ts1_2_J0012, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_2_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_2_J0012)).ToString("000000000000"))           '被扶養者のうち、１号被扶養者：所見者数

                    JISYFDW(95, OUTCNT) = If(CType(ts1_2_J0013, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_2_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_2_J0013)).ToString("000000000000"))           '被扶養者のうち、１号被扶養者：治療中の者

                    JISYFDW(96, OUTCNT) = If(CType(ts1_2_J0014, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_2_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_2_J0014)).ToString("000000000000"))           '被扶養者のうち、１号被扶養者：対象者数

                    JISYFDW(97, OUTCNT) = If(CType(ts1_2_J0015, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_2_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_2_J0015)).ToString("000000000000"))           '被扶養者のうち、１号被扶養者：治療に着手した者

                    ' The same 100000 scaling as in the other blocks applies to this block's
                    ' J0017.
                    JISYFDW(98, OUTCNT) = If(CType(ts1_2_J0017, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_2_J0017 * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_2_J0017 * 100000)).ToString("000000000000"))           '被扶養者のうち、１号被扶養者：i

                    JISYFDW(99, OUTCNT) = If(CType(ts1_2_J0018, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_2_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_2_J0018)).ToString("000000000000"))           '被扶養者のうち、１号被扶養者：ii

                    JISYFDW(100, OUTCNT) = If(CType(ts1_2_J0019, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_2_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_2_J0019)).ToString("000000000000"))           '被扶養者のうち、１号被扶養者：iii

                    ' ４欄

                    JISYFDW(50, OUTCNT) = If(LenB(ts1_3_J0001) < 10, ts1_3_J0001 & New String(" "c, 10 - LenB(ts1_3_J0001)),
                                                                               ts1_3_J0001)                                 '被扶養者のうち、40歳～74歳：人数

                    ' ４欄 comes from t3 (DIV 34). Its count goes to index 50 and its figures to
                    ' indices 101 to 108.
                    JISYFDW(101, OUTCNT) = If(CType(ts1_3_J0011, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_3_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_3_J0011)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳：受診者数

                    JISYFDW(102, OUTCNT) = If(CType(ts1_3_J0012, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_3_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_3_J0012)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳：所見者数

                    JISYFDW(103, OUTCNT) = If(CType(ts1_3_J0013, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_3_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_3_J0013)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳：治療中の者

                    JISYFDW(104, OUTCNT) = If(CType(ts1_3_J0014, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_3_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_3_J0014)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳：対象者数

                    JISYFDW(105, OUTCNT) = If(CType(ts1_3_J0015, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_3_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_3_J0015)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳：治療に着手した者

                    JISYFDW(106, OUTCNT) = If(CType(ts1_3_J0017, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_3_J0017 * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_3_J0017 * 100000)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳：i

                    JISYFDW(107, OUTCNT) = If(CType(ts1_3_J0018, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_3_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_3_J0018)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳：ii

                    JISYFDW(108, OUTCNT) = If(CType(ts1_3_J0019, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_3_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_3_J0019)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳：iii

                    ' ５欄

                    JISYFDW(51, OUTCNT) = If(LenB(ts1_4_J0001) < 10, ts1_4_J0001 & New String(" "c, 10 - LenB(ts1_4_J0001)),
                                                                               ts1_4_J0001)                                 '被扶養者のうち、２号被扶養者の妻：人数

                    ' ５欄 comes from t4 (DIV 35). Its count goes to index 51 and its figures to
                    ' indices 109 to 116.
                    JISYFDW(109, OUTCNT) = If(CType(ts1_4_J0011, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_4_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_4_J0011)).ToString("000000000000"))           '被扶養者のうち、２号被扶養者の妻：受診者数

                    JISYFDW(110, OUTCNT) = If(CType(ts1_4_J0012, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_4_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_4_J0012)).ToString("000000000000"))           '被扶養者のうち、２号被扶養者の妻：所見者数

                    JISYFDW(111, OUTCNT) = If(CType(ts1_4_J0013, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_4_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_4_J0013)).ToString("000000000000"))           '被扶養者のうち、２号被扶養者の妻：治療中の者

                    JISYFDW(112, OUTCNT) = If(CType(ts1_4_J0014, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_4_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_4_J0014)).ToString("000000000000"))           '被扶養者のうち、２号被扶養者の妻：対象者数

                    JISYFDW(113, OUTCNT) = If(CType(ts1_4_J0015, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_4_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_4_J0015)).ToString("000000000000"))           '被扶養者のうち、２号被扶養者の妻：治療に着手した者

                    JISYFDW(114, OUTCNT) = If(CType(ts1_4_J0017, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_4_J0017 * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_4_J0017 * 100000)).ToString("000000000000"))           '被扶養者のうち、２号被扶養者の妻：i

                    JISYFDW(115, OUTCNT) = If(CType(ts1_4_J0018, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_4_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_4_J0018)).ToString("000000000000"))           '被扶養者のうち、２号被扶養者の妻：ii

                    JISYFDW(116, OUTCNT) = If(CType(ts1_4_J0019, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_4_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_4_J0019)).ToString("000000000000"))           '被扶養者のうち、２号被扶養者の妻：iii

                    ' ６欄

                    JISYFDW(52, OUTCNT) = If(LenB(ts1_5_J0001) < 10, ts1_5_J0001 & New String(" "c, 10 - LenB(ts1_5_J0001)),
                                                                               ts1_5_J0001)                                 '被扶養者のうち、40歳～74歳の妻：人数

                    ' ６欄 comes from t5 (DIV 36). Its count goes to index 52 and its figures to
                    ' indices 117 to 124.
                    JISYFDW(117, OUTCNT) = If(CType(ts1_5_J0011, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_5_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_5_J0011)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳の妻：受診者数

                    JISYFDW(118, OUTCNT) = If(CType(ts1_5_J0012, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_5_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_5_J0012)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳の妻：所見者数

                    JISYFDW(119, OUTCNT) = If(CType(ts1_5_J0013, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_5_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_5_J0013)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳の妻：治療中の者

                    JISYFDW(120, OUTCNT) = If(CType(ts1_5_J0014, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_5_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_5_J0014)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳の妻：対象者数

                    JISYFDW(121, OUTCNT) = If(CType(ts1_5_J0015, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_5_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_5_J0015)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳の妻：治療に着手した者

                    JISYFDW(122, OUTCNT) = If(CType(ts1_5_J0017, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_5_J0017 * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_5_J0017 * 100000)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳の妻：i

                    JISYFDW(123, OUTCNT) = If(CType(ts1_5_J0018, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_5_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_5_J0018)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳の妻：ii

                    JISYFDW(124, OUTCNT) = If(CType(ts1_5_J0019, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_5_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_5_J0019)).ToString("000000000000"))           '被扶養者のうち、40歳～74歳の妻：iii

                    ' ７欄

                    JISYFDW(53, OUTCNT) = If(LenB(ts1_6_J0001) < 10, ts1_6_J0001 & New String(" "c, 10 - LenB(ts1_6_J0001)),
                                                                               ts1_6_J0001)                                 '被保険者のうち、40歳～64歳：人数

                    ' ７欄 comes from t6 (DIV 37). Its count goes to index 53 and its figures to
                    ' indices 125 to 132. This method never writes indices 7 to 46, 54 to 76 or
                    ' 133 to 200 of the record.
                    JISYFDW(125, OUTCNT) = If(CType(ts1_6_J0011, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_6_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_6_J0011)).ToString("000000000000"))           '被保険者のうち、40歳～64歳：受診者数

                    JISYFDW(126, OUTCNT) = If(CType(ts1_6_J0012, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_6_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_6_J0012)).ToString("000000000000"))           '被保険者のうち、40歳～64歳：所見者数

                    JISYFDW(127, OUTCNT) = If(CType(ts1_6_J0013, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_6_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_6_J0013)).ToString("000000000000"))           '被保険者のうち、40歳～64歳：治療中の者

                    JISYFDW(128, OUTCNT) = If(CType(ts1_6_J0014, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_6_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_6_J0014)).ToString("000000000000"))           '被保険者のうち、40歳～64歳：対象者数

                    JISYFDW(129, OUTCNT) = If(CType(ts1_6_J0015, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_6_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_6_J0015)).ToString("000000000000"))           '被保険者のうち、40歳～64歳：治療に着手した者

                    JISYFDW(130, OUTCNT) = If(CType(ts1_6_J0017, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_6_J0017 * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_6_J0017 * 100000)).ToString("000000000000"))           '被保険者のうち、40歳～64歳：i

                    JISYFDW(131, OUTCNT) = If(CType(ts1_6_J0018, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_6_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_6_J0018)).ToString("000000000000"))           '被保険者のうち、40歳～64歳：ii

                    ' Index 132 is the last field this method writes. Loop then reads the next
                    ' outer row.
                    JISYFDW(132, OUTCNT) = If(CType(ts1_6_J0019, Double) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(ts1_6_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(ts1_6_J0019)).ToString("000000000000"))           '被保険者のうち、40歳～64歳：iii


                Loop
            End If

        Catch ex As Exception

            ' The original exception is kept as InnerException, and the message begins with the
            ' method name. Records written before the failure stay in JISYFDW, and OUTCNT stays
            ' advanced.
            Throw New Exception("DJOY070112F07 " & ex.Message, ex)

        Finally
            ' This disposes the detail reader opened for the last outer row; the earlier ones were
            ' disposed inside the loop.
            If dtlFPALDT IsNot Nothing Then dtlFPALDT.Dispose()

            ' The outer reader is disposed after the detail reader, whether the loop finished or
            ' failed.
            If dtFPAL10 IsNot Nothing Then dtFPAL10.Dispose()

        End Try

        ' This line runs only when no exception was thrown, so a caller gets either True or an
        ' exception.
        DJOY070112F07 = True

    End Function

End Class
