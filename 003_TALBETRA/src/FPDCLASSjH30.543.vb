' Collects DIV 10 rows of JISY08F21C for a NENDO range and one TCD, and optionally one HCD, then
' appends one fixed-width text record per matching row to the shared JISYFDW array, counting
' records in OUTCNT. For each header row read through dbj.ExecuteSql2, a second query self-joins
' the same table six times on NENDO, TCD and HCD. That join fetches the header's DIV 11 to 16 rows
' as a single record. Header and category values are then formatted into fixed columns: codes are
' left-aligned and padded to ten, and amounts are written as a sign character plus twelve
' zero-filled digits. It returns True once every header row is written, and any failure is
' rethrown with the function name prefixed.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Web.HttpContext
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True after every matching header row has been appended, and never returns False,
    ''' because exceptions are rethrown rather than swallowed. g開始年度 and g終了年度 are quoted as text
    ''' into a BETWEEN on NENDO, so they must be in a form the database can compare with NENDO.
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are reduced to numbers with Val. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' selects every HCD under the TCD.
    ''' </summary>
    Public Function DJOY07022F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' RS walks the header rows for the whole run, while RT holds the six-way join for the
        ' current header and is replaced on each iteration.
        Dim RS As OdbcDataReader = Nothing
        Dim RT As OdbcDataReader = Nothing
        ' RtnSTR accumulates the header SELECT once, and SQLWRK is rebuilt from empty for each
        ' header row.
        Dim RtnSTR As String = ""
        Dim SQLWRK As String = ""

        ' The tb1_* aliases are the names the loop reads back through RS(...), so renaming an
        ' alias here means changing each RS lookup below.
        RtnSTR = "Select "
        RtnSTR = RtnSTR & " tb1.NENDO As tb1_NENDO"
        RtnSTR = RtnSTR & ", tb1.TCD As tb1_TCD"
        RtnSTR = RtnSTR & ", tb1.HCD As tb1_HCD"
        RtnSTR = RtnSTR & ", tb1.J0001 As tb1_J0001"
        RtnSTR = RtnSTR & ", tb1.J0011 As tb1_J0011"
        RtnSTR = RtnSTR & ", tb1.J0012 As tb1_J0012"
        RtnSTR = RtnSTR & ", tb1.J0013 As tb1_J0013"
        RtnSTR = RtnSTR & ", tb1.J0014 As tb1_J0014"
        RtnSTR = RtnSTR & ", tb1.J0015 As tb1_J0015"
        RtnSTR = RtnSTR & ", tb1.J0016 As tb1_J0016"
        RtnSTR = RtnSTR & ", tb1.J0017 As tb1_J0017"
        RtnSTR = RtnSTR & ", tb1.J0018 As tb1_J0018"
        RtnSTR = RtnSTR & ", tb1.J0019 As tb1_J0019"
        ' NENDO, TCD and HCD are selected a second time under the same aliases. Both copies carry
        ' the same column value, so whichever one a lookup by name returns gives the same result.
        RtnSTR = RtnSTR & ", tb1.NENDO  As tb1_NENDO "
        RtnSTR = RtnSTR & ", tb1.TCD  As tb1_TCD "
        RtnSTR = RtnSTR & ", tb1.HCD  As tb1_HCD "
        ' Only JISY08F21C supplies header columns; 保険者マスタ and 報告マスタ appear only inside the WHERE
        ' clause as filters.
        RtnSTR = RtnSTR & " from JISY08F21C As tb1 "

        '追加------------------------------------------------------------------
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Without an HCD, the filter covers every HCD under the TCD. The year bounds have
            ' single quotes doubled so that a quote in the input stays inside the literal. TCD
            ' goes through Val, so "13" gives 13, "13x" gives 13 and "" gives 0, which keeps the
            ' SQL numeric. A header must also have DIV 10, a row in 保険者マスタ for its HCD and TCD,
            ' and J_FPD equal to 1 in 報告マスタ. When 報告マスタ has no row, the subquery yields NULL, the
            ' comparison is not true and the header is dropped.
            RtnSTR = RtnSTR & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and " _
                            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                            & "  and " _
                            & "  tb1.DIV=10" _
                            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the other branch, plus an exact HCD that also passes through Val, so
            ' "012" becomes 12 and is compared numerically with tb1.HCD. An HCD in the 901 to 914
            ' list still returns nothing, because the exclusion is kept here too.
            RtnSTR = RtnSTR & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and " _
                            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                            & "   and " _
                            & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                            & "   and " _
                            & "  tb1.DIV=10" _
                            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result starts as False, but the only ways out are the True return below or a
        ' rethrown exception.
        DJOY07022F03 = False
        Try

            RS = dbj.ExecuteSql2(RtnSTR)

            ' When no header matches, the loop is skipped, OUTCNT and JISYFDW are left as they
            ' were, and the function still returns True.
            If RS.HasRows Then
                ' Writes one output record per header row, in the order the database returns them;
                ' the header query has no ORDER BY, so that order is up to the database.
                While RS.Read
                    ' NENDO must come back convertible to Date. A value that is not convertible
                    ' raises here and ends the whole run through the Catch block.
                    Dim tb1_NENDO As Date = RS("tb1_NENDO")

                    SQLWRK = ""
                    ' Ten columns are taken from each of the aliases t1 to t6 and prefixed with
                    ' the alias name, so a lookup such as RT("t3_J0015") finds the right copy of a
                    ' column name shared by all six.
                    SQLWRK = SQLWRK & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The same table is listed six times; the WHERE clause below turns this into
                    ' an inner join of six rows that share one NENDO, TCD and HCD.
                    SQLWRK = SQLWRK & " FROM JISY08F21C As t1,JISY08F21C As t2,JISY08F21C As t3,JISY08F21C As t4,JISY08F21C As t5,JISY08F21C As t6"
                    ' t2 to t6 are tied to t1 on all three keys, and t1 is pinned to the current
                    ' header's keys, so the join can only match rows belonging to this header. TCD
                    ' and HCD are inserted unquoted, exactly as the reader returns them, which
                    ' relies on their being numeric. The '/' in the date format is the current
                    ' culture's date separator, so the NENDO literal follows the thread culture.
                    SQLWRK = SQLWRK & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" & _
                    " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" & _
                    " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" & _
                    " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" & _
                    " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" & _
                    " AND " & " t1.NENDO='" & tb1_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & RS("tb1_TCD") & " AND t1.HCD=" & RS("tb1_HCD")
                    ' Each alias is pinned to one DIV, and the database evaluates the sums: 01+10
                    ' gives 11 for t1, up to 06+10 giving 16 for t6. Changing a DIV here changes
                    ' which table row feeds which output fields.
                    SQLWRK = SQLWRK & " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"

                    ' Disposes the previous header's detail reader before opening the next one, so
                    ' at most one RT is open at a time; the Finally block disposes the last one.
                    If RT IsNot Nothing Then RT.Dispose()
                    ' Opened once per header row, so N header rows issue N detail queries.
                    RT = dbj.ExecuteSql2(SQLWRK)

                    ' Sixty-one slots, 0 to 60. Slots 0 to 59 are filled from the join, and slot
                    ' 60 is never read.
                    Dim イチバンゴウ(60) As String
                    ' Amount slots start as "0" so that the CDbl and Decimal.Parse calls below
                    ' still work when the join finds nothing. The list leaves out the code slots
                    ' 0, 10, 20, 30, 40 and 50 and the J0017 slots 7, 17, 27, 37, 47 and 57, which
                    ' stay Nothing until a row supplies them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        イチバンゴウ(k) = "0"
                    Next
                    ' Only the first row of the join is read. All six category rows (DIV 11 to 16)
                    ' must exist for the header's NENDO, TCD and HCD. If any is missing, the inner
                    ' join returns nothing and every slot keeps its start value. Duplicate category
                    ' rows multiply the join, and only one combination is used.
                    If RT.HasRows AndAlso RT.Read Then
                        ' Slot layout: category n (t1 to t6) takes slots (n-1)*10 to (n-1)*10+9.
                        ' The first slot holds its J0001 code and the next nine hold J0011 to
                        ' J0019. A NULL column leaves its slot at its start value ("0" for the
                        ' amounts).
                        If Not IsDBNull(RT("t1_J0001")) Then イチバンゴウ(0) = RT("t1_J0001")
                        ' Each non-null column is converted to String when it is assigned, so
                        ' numbers arrive in their default text form and are parsed back into
                        ' numbers when the output fields are built.
                        If Not IsDBNull(RT("t1_J0011")) Then イチバンゴウ(1) = RT("t1_J0011")
                        If Not IsDBNull(RT("t1_J0012")) Then イチバンゴウ(2) = RT("t1_J0012")
                        If Not IsDBNull(RT("t1_J0013")) Then イチバンゴウ(3) = RT("t1_J0013")
                        If Not IsDBNull(RT("t1_J0014")) Then イチバンゴウ(4) = RT("t1_J0014")
                        If Not IsDBNull(RT("t1_J0015")) Then イチバンゴウ(5) = RT("t1_J0015")
                        If Not IsDBNull(RT("t1_J0016")) Then イチバンゴウ(6) = RT("t1_J0016")
                        If Not IsDBNull(RT("t1_J0017")) Then イチバンゴウ(7) = RT("t1_J0017")
                        If Not IsDBNull(RT("t1_J0018")) Then イチバンゴウ(8) = RT("t1_J0018")
                        If Not IsDBNull(RT("t1_J0019")) Then イチバンゴウ(9) = RT("t1_J0019")
                        If Not IsDBNull(RT("t2_J0001")) Then イチバンゴウ(10) = RT("t2_J0001")
                        If Not IsDBNull(RT("t2_J0011")) Then イチバンゴウ(11) = RT("t2_J0011")
                        If Not IsDBNull(RT("t2_J0012")) Then イチバンゴウ(12) = RT("t2_J0012")
                        If Not IsDBNull(RT("t2_J0013")) Then イチバンゴウ(13) = RT("t2_J0013")
                        If Not IsDBNull(RT("t2_J0014")) Then イチバンゴウ(14) = RT("t2_J0014")
                        If Not IsDBNull(RT("t2_J0015")) Then イチバンゴウ(15) = RT("t2_J0015")
                        If Not IsDBNull(RT("t2_J0016")) Then イチバンゴウ(16) = RT("t2_J0016")
                        If Not IsDBNull(RT("t2_J0017")) Then イチバンゴウ(17) = RT("t2_J0017")
                        If Not IsDBNull(RT("t2_J0018")) Then イチバンゴウ(18) = RT("t2_J0018")
                        If Not IsDBNull(RT("t2_J0019")) Then イチバンゴウ(19) = RT("t2_J0019")
                        If Not IsDBNull(RT("t3_J0001")) Then イチバンゴウ(20) = RT("t3_J0001")
                        If Not IsDBNull(RT("t3_J0011")) Then イチバンゴウ(21) = RT("t3_J0011")
                        If Not IsDBNull(RT("t3_J0012")) Then イチバンゴウ(22) = RT("t3_J0012")
                        If Not IsDBNull(RT("t3_J0013")) Then イチバンゴウ(23) = RT("t3_J0013")
                        If Not IsDBNull(RT("t3_J0014")) Then イチバンゴウ(24) = RT("t3_J0014")
                        If Not IsDBNull(RT("t3_J0015")) Then イチバンゴウ(25) = RT("t3_J0015")
                        If Not IsDBNull(RT("t3_J0016")) Then イチバンゴウ(26) = RT("t3_J0016")
                        If Not IsDBNull(RT("t3_J0017")) Then イチバンゴウ(27) = RT("t3_J0017")
                        If Not IsDBNull(RT("t3_J0018")) Then イチバンゴウ(28) = RT("t3_J0018")
                        If Not IsDBNull(RT("t3_J0019")) Then イチバンゴウ(29) = RT("t3_J0019")
                        If Not IsDBNull(RT("t4_J0001")) Then イチバンゴウ(30) = RT("t4_J0001")
                        If Not IsDBNull(RT("t4_J0011")) Then イチバンゴウ(31) = RT("t4_J0011")
                        If Not IsDBNull(RT("t4_J0012")) Then イチバンゴウ(32) = RT("t4_J0012")
                        If Not IsDBNull(RT("t4_J0013")) Then イチバンゴウ(33) = RT("t4_J0013")
                        If Not IsDBNull(RT("t4_J0014")) Then イチバンゴウ(34) = RT("t4_J0014")
                        If Not IsDBNull(RT("t4_J0015")) Then イチバンゴウ(35) = RT("t4_J0015")
                        If Not IsDBNull(RT("t4_J0016")) Then イチバンゴウ(36) = RT("t4_J0016")
                        If Not IsDBNull(RT("t4_J0017")) Then イチバンゴウ(37) = RT("t4_J0017")
                        If Not IsDBNull(RT("t4_J0018")) Then イチバンゴウ(38) = RT("t4_J0018")
                        If Not IsDBNull(RT("t4_J0019")) Then イチバンゴウ(39) = RT("t4_J0019")
                        If Not IsDBNull(RT("t5_J0001")) Then イチバンゴウ(40) = RT("t5_J0001")
                        If Not IsDBNull(RT("t5_J0011")) Then イチバンゴウ(41) = RT("t5_J0011")
                        If Not IsDBNull(RT("t5_J0012")) Then イチバンゴウ(42) = RT("t5_J0012")
                        If Not IsDBNull(RT("t5_J0013")) Then イチバンゴウ(43) = RT("t5_J0013")
                        If Not IsDBNull(RT("t5_J0014")) Then イチバンゴウ(44) = RT("t5_J0014")
                        If Not IsDBNull(RT("t5_J0015")) Then イチバンゴウ(45) = RT("t5_J0015")
                        If Not IsDBNull(RT("t5_J0016")) Then イチバンゴウ(46) = RT("t5_J0016")
                        If Not IsDBNull(RT("t5_J0017")) Then イチバンゴウ(47) = RT("t5_J0017")
                        If Not IsDBNull(RT("t5_J0018")) Then イチバンゴウ(48) = RT("t5_J0018")
                        If Not IsDBNull(RT("t5_J0019")) Then イチバンゴウ(49) = RT("t5_J0019")
                        ' Category t6 is the last block, ending at slot 59; adding a seventh
                        ' category would need both a larger slot array and a new output field
                        ' range.
                        If Not IsDBNull(RT("t6_J0001")) Then イチバンゴウ(50) = RT("t6_J0001")
                        If Not IsDBNull(RT("t6_J0011")) Then イチバンゴウ(51) = RT("t6_J0011")
                        If Not IsDBNull(RT("t6_J0012")) Then イチバンゴウ(52) = RT("t6_J0012")
                        If Not IsDBNull(RT("t6_J0013")) Then イチバンゴウ(53) = RT("t6_J0013")
                        If Not IsDBNull(RT("t6_J0014")) Then イチバンゴウ(54) = RT("t6_J0014")
                        If Not IsDBNull(RT("t6_J0015")) Then イチバンゴウ(55) = RT("t6_J0015")
                        If Not IsDBNull(RT("t6_J0016")) Then イチバンゴウ(56) = RT("t6_J0016")
                        If Not IsDBNull(RT("t6_J0017")) Then イチバンゴウ(57) = RT("t6_J0017")
                        If Not IsDBNull(RT("t6_J0018")) Then イチバンゴウ(58) = RT("t6_J0018")
                        If Not IsDBNull(RT("t6_J0019")) Then イチバンゴウ(59) = RT("t6_J0019")
                    End If

                    ' OUTCNT is advanced before the record is written, so records occupy indexes
                    ' from its entry value plus one upward. With OUTCNT at 0 on entry, the first
                    ' header goes to column 1 and column 0 is not written here. OUTCNT is not
                    ' local, so records from an earlier call stay in place and new ones follow
                    ' them.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only change the last dimension, so the first bound must
                    ' stay 200 wherever JISYFDW is sized. Each header row costs one reallocation
                    ' and copy of the whole array.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Header fields 0 to 6 hold a two-digit year, TCD zero-padded to two digits,
                    ' HCD padded to three, a fixed "03", today's date, and a DIV looked up in
                    ' 保険者マスタ. For NENDO 2019/04/01, TCD 7 and HCD 12, the first three fields are
                    ' "19", "07" and "012".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(RS("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(RS("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"
                    ' Uses the machine's date at run time as yyMMdd, so the same data produces a
                    ' different field 4 on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Refer2 receives the table, the column and a WHERE fragment built from the
                    ' header's keys. Its result goes through Val and format "0", so an empty or
                    ' non-numeric result becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0")
                    ' Field 6 is eighty-four spaces. Fields 7 to 46, 54 to 76 and 140 to 200 are
                    ' not set by this function.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Codes are left-aligned in a ten-wide field by appending 10 - LenB spaces, so
                    ' a LenB of 6 gets four spaces. A code with a LenB of 10 or more is kept whole
                    ' rather than cut, so that field can be wider than ten.
                    JISYFDW(47, OUTCNT) = If(LenB(RS("tb1_J0001")) < 10,
                                                RS("tb1_J0001") & New String(" ", 10 - LenB(RS("tb1_J0001"))),
                                                RS("tb1_J0001"))
                    ' Amounts are written as a sign character, "0" for zero or positive and "-"
                    ' for negative, followed by the absolute value as twelve zero-filled digits,
                    ' thirteen characters in all. For example, 1234 gives "0000000001234" and
                    ' -1234 gives "-000000001234". The integer format rounds away any fraction. A
                    ' value of 10^12 or more widens the field rather than failing. Header amounts
                    ' have no DBNull check, so they must be non-null for the comparison and
                    ' Decimal.Parse to succeed.
                    JISYFDW(77, OUTCNT) = If(RS("tb1_J0011") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(RS("tb1_J0012") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RS("tb1_J0013") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RS("tb1_J0014") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS("tb1_J0015") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(RS("tb1_J0016") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0016"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting: 0.5 becomes 50000 and
                    ' is written as "0000000050000".
                    JISYFDW(83, OUTCNT) = If(RS("tb1_J0017") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(RS("tb1_J0018") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(RS("tb1_J0019") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"))

                    ' Category t1 output takes the code from slot 0 into field 48, padded the same
                    ' way as field 47. Amount slots 1 to 9 go to fields 86 to 94.
                    JISYFDW(48, OUTCNT) = If(LenB(イチバンゴウ(0)) < 10,
                                                イチバンゴウ(0) & New String(" ", 10 - LenB(イチバンゴウ(0))),
                                                イチバンゴウ(0))
                    ' Category amounts take nine consecutive fields each, starting at 86 + 9*(n-1)
                    ' for category tn, so t1 uses 86 to 94 and t6 uses 131 to 139. CDbl on the
                    ' slot text decides the sign, and Decimal.Parse supplies the digits. A slot
                    ' still holding "0" gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If(CDbl(イチバンゴウ(1)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(1))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(1))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(イチバンゴウ(2)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(2))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(2))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(イチバンゴウ(3)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(3))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(3))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(イチバンゴウ(4)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(4))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(4))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(イチバンゴウ(5)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(5))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(5))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(イチバンゴウ(6)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(6))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(6))).ToString("000000000000"))
                    ' Slot 7 holds category t1's J0017 and gets the same 100000 scaling as field
                    ' 83. The string slot is converted to a number for the multiplication, so
                    ' "0.25" becomes 25000.
                    JISYFDW(92, OUTCNT) = If(CDbl(イチバンゴウ(7)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(7) * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(7) * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(イチバンゴウ(8)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(8))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(8))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(イチバンゴウ(9)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(9))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(9))).ToString("000000000000"))

                    ' Category t2 output puts the code from slot 10 into field 49 and amount slots
                    ' 11 to 19 into fields 95 to 103, with slot 17 scaled.
                    JISYFDW(49, OUTCNT) = If(LenB(イチバンゴウ(10)) < 10,
                                                イチバンゴウ(10) & New String(" ", 10 - LenB(イチバンゴウ(10))),
                                                イチバンゴウ(10))
                    JISYFDW(95, OUTCNT) = If(CDbl(イチバンゴウ(11)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(11))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(11))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(イチバンゴウ(12)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(12))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(12))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(イチバンゴウ(13)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(13))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(13))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(イチバンゴウ(14)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(14))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(14))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(イチバンゴウ(15)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(15))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(15))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(イチバンゴウ(16)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(16))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(16))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(CDbl(イチバンゴウ(17)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(17) * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(17) * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(イチバンゴウ(18)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(18))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(18))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(イチバンゴウ(19)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(19))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(19))).ToString("000000000000"))

                    ' Category t3 output puts the code from slot 20 into field 50 and amount slots
                    ' 21 to 29 into fields 104 to 112, with slot 27 scaled.
                    JISYFDW(50, OUTCNT) = If(LenB(イチバンゴウ(20)) < 10,
                                                イチバンゴウ(20) & New String(" ", 10 - LenB(イチバンゴウ(20))),
                                                イチバンゴウ(20))
                    JISYFDW(104, OUTCNT) = If(CDbl(イチバンゴウ(21)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(21))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(21))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(イチバンゴウ(22)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(22))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(22))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(イチバンゴウ(23)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(23))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(23))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(イチバンゴウ(24)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(24))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(24))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(イチバンゴウ(25)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(25))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(25))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(イチバンゴウ(26)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(26))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(26))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(イチバンゴウ(27)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(27) * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(27) * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(イチバンゴウ(28)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(28))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(28))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(イチバンゴウ(29)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(29))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(29))).ToString("000000000000"))

                    ' Category t4 output puts the code from slot 30 into field 51 and amount slots
                    ' 31 to 39 into fields 113 to 121, with slot 37 scaled.
                    JISYFDW(51, OUTCNT) = If(LenB(イチバンゴウ(30)) < 10,
                                                イチバンゴウ(30) & New String(" ", 10 - LenB(イチバンゴウ(30))),
                                                イチバンゴウ(30))
                    JISYFDW(113, OUTCNT) = If(CDbl(イチバンゴウ(31)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(31))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(31))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(イチバンゴウ(32)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(32))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(32))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(イチバンゴウ(33)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(33))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(33))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(イチバンゴウ(34)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(34))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(34))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(イチバンゴウ(35)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(35))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(35))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(イチバンゴウ(36)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(36))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(36))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(イチバンゴウ(37)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(37) * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(37) * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(イチバンゴウ(38)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(38))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(38))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(イチバンゴウ(39)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(39))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(39))).ToString("000000000000"))

                    ' Category t5 output puts the code from slot 40 into field 52 and amount slots
                    ' 41 to 49 into fields 122 to 130, with slot 47 scaled.
                    JISYFDW(52, OUTCNT) = If(LenB(イチバンゴウ(40)) < 10,
                                                イチバンゴウ(40) & New String(" ", 10 - LenB(イチバンゴウ(40))),
                                                イチバンゴウ(40))
                    JISYFDW(122, OUTCNT) = If(CDbl(イチバンゴウ(41)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(41))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(41))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(イチバンゴウ(42)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(42))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(42))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(イチバンゴウ(43)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(43))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(43))).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(イチバンゴウ(44)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(44))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(44))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(イチバンゴウ(45)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(45))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(45))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(イチバンゴウ(46)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(46))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(46))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(イチバンゴウ(47)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(47) * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(47) * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(イチバンゴウ(48)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(48))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(48))).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(イチバンゴウ(49)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(49))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(49))).ToString("000000000000"))

                    ' Category t6 output puts the code from slot 50 into field 53 and amount slots
                    ' 51 to 59 into fields 131 to 139, with slot 57 scaled.
                    JISYFDW(53, OUTCNT) = If(LenB(イチバンゴウ(50)) < 10,
                                                イチバンゴウ(50) & New String(" ", 10 - LenB(イチバンゴウ(50))),
                                                イチバンゴウ(50))
                    JISYFDW(131, OUTCNT) = If(CDbl(イチバンゴウ(51)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(51))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(51))).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(イチバンゴウ(52)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(52))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(52))).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(イチバンゴウ(53)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(53))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(53))).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(イチバンゴウ(54)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(54))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(54))).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(イチバンゴウ(55)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(55))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(55))).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(イチバンゴウ(56)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(56))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(56))).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(CDbl(イチバンゴウ(57)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(57) * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(57) * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(イチバンゴウ(58)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(58))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(58))).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(CDbl(イチバンゴウ(59)) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(イチバンゴウ(59))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(イチバンゴウ(59))).ToString("000000000000"))

                End While
            End If

            ' Reached after all header rows are processed, including when none matched.
            DJOY07022F03 = True
            ' A Return inside Try still runs the Finally block, so both readers are disposed
            ' before the caller receives True.
            Return DJOY07022F03

        Catch ex As Exception
            ' Any failure, whether from SQL, conversion or indexing, is wrapped with the function
            ' name at the front of the message, and the original is kept as InnerException.
            ' Records already appended to JISYFDW, and the matching OUTCNT increases, stay in
            ' place.
            Throw New Exception("DJOY07022F03 " & ex.Message, ex)
        Finally
            ' RT is still Nothing if no header row was read or the first detail query threw. The
            ' check avoids a NullReferenceException here that would replace the original error.
            If RT IsNot Nothing Then RT.Dispose()

            ' RS is Nothing only when the header query itself threw.
            If Not (RS Is Nothing) Then
                RS.Dispose()
            End If

        End Try

    End Function

End Class
