' Builds export records from JISY08F41C for a range of years and one prefecture code, optionally
' narrowed to one insurer code, and appends them to the class-level JISYFDW table. A first query
' picks the DIV 28 rows that pass the master-table checks. For each of those rows, a second query
' fetches the six sibling rows with DIV 29 to 34 that share the same NENDO, TCD and HCD. Values
' from the base row and its six siblings are written into fixed slots of one new JISYFDW record,
' mostly as sign-prefixed, zero-padded numbers. OUTCNT is shared with other code and counts the
' records; each selected row raises it by one.
Imports System
Imports System.Data.Odbc
Imports System.Math
Imports System.Web
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Either returns True after every selected row has been appended, or throws. The start and end
    ''' years are compared against NENDO as quoted strings. The prefecture and insurer codes are
    ''' pasted into the SQL unquoted, so they are read as numeric literals.
    ''' </summary>
    Public Function DJOY07043F07(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' dt walks the base DIV 28 rows, while dt2 holds the sibling lookup for the current base
        ' row and is replaced on every iteration.
        Dim dt As OdbcDataReader = Nothing
        Dim dt2 As OdbcDataReader = Nothing
        Dim s As String = ""
        Dim s2 As String = ""
        'SQL作成
        s = "Select "
        ' Column list for the base query; the tb1_* aliases are the names read back from dt
        ' further down.
        s += " tb1.NENDO As tb1_NENDO"
        s += ", tb1.TCD As tb1_TCD"
        s += ", tb1.HCD As tb1_HCD"
        s += ", tb1.J0001 As tb1_J0001"
        s += ", tb1.J0011 As tb1_J0011"
        s += ", tb1.J0012 As tb1_J0012"
        s += ", tb1.J0013 As tb1_J0013"
        s += ", tb1.J0014 As tb1_J0014"
        s += ", tb1.J0015 As tb1_J0015"
        s += ", tb1.J0017 As tb1_J0017"
        s += ", tb1.J0018 As tb1_J0018"
        s += ", tb1.J0019 As tb1_J0019"
        s += ", tb1.NENDO  As tb1_NENDO "
        s += ", tb1.TCD  As tb1_TCD "
        s += ", tb1.HCD  As tb1_HCD "
        s += " from JISY08F41C As tb1 "
        ' An empty insurer code takes every insurer of the prefecture that passes the checks;
        ' otherwise the same filter also requires HCD to equal the given code.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Base rows must be DIV 28, have a matching insurer in 保険者マスタ for the same TCD, have
            ' J_FPD = 1 in 報告マスタ for that TCD and HCD, and have an HCD other than the string
            ' values 901 to 914. Single quotes in the year bounds are doubled so they stay inside
            ' the SQL literals.
            s += " where " _
               & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
               & "  and " _
               & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
               & " and " _
               & "  tb1.DIV=28 " _
               & "and " _
               & "  EXISTS(" _
               & "SELECT HCD FROM 保険者マスタ WHERE HCD = " _
               & " tb1.HCD and TCD=tb1.TCD) " _
               & " and " _
               & "  (" _
               & "select J_FPD from 報告マスタ where TCD=tb1.TCD " _
               & "  and " _
               & "  HCD=tb1.HCD)=1 and " _
               & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the branch above, plus tb1.HCD equal to the given insurer code.
            s += " where " _
               & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
               & "  and " _
               & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
               & "  and " _
               & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
               & "  and " _
               & "  tb1.DIV=28 " _
               & "and " _
               & "  EXISTS(" _
               & "SELECT HCD FROM 保険者マスタ WHERE HCD = " _
               & " tb1.HCD and TCD=tb1.TCD) " _
               & " and " _
               & "  (" _
               & "select J_FPD from 報告マスタ where TCD=tb1.TCD " _
               & "  and " _
               & "  HCD=tb1.HCD)=1 and " _
               & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Preset result; it is replaced by True only after the Try block completes.
        DJOY07043F07 = False
        Try
            'データセット
            dt = dbj.ExecuteSql2(s)
            ' With no rows the loop is skipped, nothing is appended, and the method still returns
            ' True.
            If dt.HasRows Then
                While dt.Read
                    ' The base row's NENDO is reformatted as yyyy/MM/dd for the sibling query, so
                    ' the stored value must convert to a Date.
                    Dim nendo As Date = dt("tb1_NENDO")
                    s2 = ""
                    ' Joins JISY08F41C to itself six times, one alias per DIV 29 to 34, all keyed
                    ' on the base row's NENDO, TCD and HCD. The nine columns of each alias come
                    ' back as tN_J00xx.
                    s2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    s2 += " FROM JISY08F41C As t1,JISY08F41C As t2,JISY08F41C As t3,JISY08F41C As t4,JISY08F41C As t5,JISY08F41C As t6"
                    ' Restricts t1 to the current base row; TCD and HCD are appended exactly as
                    ' they come from the reader, without quotes.
                    s2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dt("tb1_TCD") & " AND t1.HCD=" & dt("tb1_HCD")
                    ' The DIV values are written as 01+28 through 06+28, giving 29 to 34 for t1 to
                    ' t6. If any of the six DIV rows is missing, the inner join returns no row at
                    ' all.
                    s2 &= " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"
                    ' Disposes the reader left from the previous base row before opening a new
                    ' one, since only the latest reader is kept in dt2.
                    If dt2 IsNot Nothing Then dt2.Dispose()
                    dt2 = dbj.ExecuteSql2(s2)
                    ' Holds the 54 sibling values as text at index (table number − 1) × 9 + column
                    ' position, with columns ordered J0001, J0011–J0015, J0017, J0018, J0019. For
                    ' example, t3_J0014 goes to (3 − 1) × 9 + 4 = 22. Index 54 is never filled.
                    Dim 実施回数(54) As String
                    ' Presets to "0" every slot except the J0001 positions (0, 9, 18, …) and the
                    ' J0017 positions (6, 15, 24, …). A NULL column or a missing sibling row then
                    ' gives zero for those counts.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        実施回数(k) = "0"
                    Next
                    ' Only the first row of the sibling query is read; when there is none, the
                    ' presets above stand.
                    If dt2.Read Then
                        ' A NULL column leaves its slot at the preset value.
                        If Not IsDBNull(dt2("t1_J0001")) Then 実施回数(0) = dt2("t1_J0001")
                        If Not IsDBNull(dt2("t1_J0011")) Then 実施回数(1) = dt2("t1_J0011")
                        If Not IsDBNull(dt2("t1_J0012")) Then 実施回数(2) = dt2("t1_J0012")
                        If Not IsDBNull(dt2("t1_J0013")) Then 実施回数(3) = dt2("t1_J0013")
                        If Not IsDBNull(dt2("t1_J0014")) Then 実施回数(4) = dt2("t1_J0014")
                        If Not IsDBNull(dt2("t1_J0015")) Then 実施回数(5) = dt2("t1_J0015")
                        If Not IsDBNull(dt2("t1_J0017")) Then 実施回数(6) = dt2("t1_J0017")
                        If Not IsDBNull(dt2("t1_J0018")) Then 実施回数(7) = dt2("t1_J0018")
                        If Not IsDBNull(dt2("t1_J0019")) Then 実施回数(8) = dt2("t1_J0019")
                        If Not IsDBNull(dt2("t2_J0001")) Then 実施回数(9) = dt2("t2_J0001")
                        If Not IsDBNull(dt2("t2_J0011")) Then 実施回数(10) = dt2("t2_J0011")
                        If Not IsDBNull(dt2("t2_J0012")) Then 実施回数(11) = dt2("t2_J0012")
                        If Not IsDBNull(dt2("t2_J0013")) Then 実施回数(12) = dt2("t2_J0013")
                        If Not IsDBNull(dt2("t2_J0014")) Then 実施回数(13) = dt2("t2_J0014")
                        If Not IsDBNull(dt2("t2_J0015")) Then 実施回数(14) = dt2("t2_J0015")
                        If Not IsDBNull(dt2("t2_J0017")) Then 実施回数(15) = dt2("t2_J0017")
                        If Not IsDBNull(dt2("t2_J0018")) Then 実施回数(16) = dt2("t2_J0018")
                        If Not IsDBNull(dt2("t2_J0019")) Then 実施回数(17) = dt2("t2_J0019")
                        If Not IsDBNull(dt2("t3_J0001")) Then 実施回数(18) = dt2("t3_J0001")
                        If Not IsDBNull(dt2("t3_J0011")) Then 実施回数(19) = dt2("t3_J0011")
                        If Not IsDBNull(dt2("t3_J0012")) Then 実施回数(20) = dt2("t3_J0012")
                        If Not IsDBNull(dt2("t3_J0013")) Then 実施回数(21) = dt2("t3_J0013")
                        If Not IsDBNull(dt2("t3_J0014")) Then 実施回数(22) = dt2("t3_J0014")
                        If Not IsDBNull(dt2("t3_J0015")) Then 実施回数(23) = dt2("t3_J0015")
                        If Not IsDBNull(dt2("t3_J0017")) Then 実施回数(24) = dt2("t3_J0017")
                        If Not IsDBNull(dt2("t3_J0018")) Then 実施回数(25) = dt2("t3_J0018")
                        If Not IsDBNull(dt2("t3_J0019")) Then 実施回数(26) = dt2("t3_J0019")
                        If Not IsDBNull(dt2("t4_J0001")) Then 実施回数(27) = dt2("t4_J0001")
                        If Not IsDBNull(dt2("t4_J0011")) Then 実施回数(28) = dt2("t4_J0011")
                        If Not IsDBNull(dt2("t4_J0012")) Then 実施回数(29) = dt2("t4_J0012")
                        If Not IsDBNull(dt2("t4_J0013")) Then 実施回数(30) = dt2("t4_J0013")
                        If Not IsDBNull(dt2("t4_J0014")) Then 実施回数(31) = dt2("t4_J0014")
                        If Not IsDBNull(dt2("t4_J0015")) Then 実施回数(32) = dt2("t4_J0015")
                        If Not IsDBNull(dt2("t4_J0017")) Then 実施回数(33) = dt2("t4_J0017")
                        If Not IsDBNull(dt2("t4_J0018")) Then 実施回数(34) = dt2("t4_J0018")
                        If Not IsDBNull(dt2("t4_J0019")) Then 実施回数(35) = dt2("t4_J0019")
                        If Not IsDBNull(dt2("t5_J0001")) Then 実施回数(36) = dt2("t5_J0001")
                        If Not IsDBNull(dt2("t5_J0011")) Then 実施回数(37) = dt2("t5_J0011")
                        If Not IsDBNull(dt2("t5_J0012")) Then 実施回数(38) = dt2("t5_J0012")
                        If Not IsDBNull(dt2("t5_J0013")) Then 実施回数(39) = dt2("t5_J0013")
                        If Not IsDBNull(dt2("t5_J0014")) Then 実施回数(40) = dt2("t5_J0014")
                        If Not IsDBNull(dt2("t5_J0015")) Then 実施回数(41) = dt2("t5_J0015")
                        If Not IsDBNull(dt2("t5_J0017")) Then 実施回数(42) = dt2("t5_J0017")
                        If Not IsDBNull(dt2("t5_J0018")) Then 実施回数(43) = dt2("t5_J0018")
                        If Not IsDBNull(dt2("t5_J0019")) Then 実施回数(44) = dt2("t5_J0019")
                        If Not IsDBNull(dt2("t6_J0001")) Then 実施回数(45) = dt2("t6_J0001")
                        If Not IsDBNull(dt2("t6_J0011")) Then 実施回数(46) = dt2("t6_J0011")
                        If Not IsDBNull(dt2("t6_J0012")) Then 実施回数(47) = dt2("t6_J0012")
                        If Not IsDBNull(dt2("t6_J0013")) Then 実施回数(48) = dt2("t6_J0013")
                        If Not IsDBNull(dt2("t6_J0014")) Then 実施回数(49) = dt2("t6_J0014")
                        If Not IsDBNull(dt2("t6_J0015")) Then 実施回数(50) = dt2("t6_J0015")
                        If Not IsDBNull(dt2("t6_J0017")) Then 実施回数(51) = dt2("t6_J0017")
                        If Not IsDBNull(dt2("t6_J0018")) Then 実施回数(52) = dt2("t6_J0018")
                        If Not IsDBNull(dt2("t6_J0019")) Then 実施回数(53) = dt2("t6_J0019")
                    End If
                    ' Unpacks the array into sN_M names. N is the sibling table (DIV 28 + N) and M
                    ' is the column position 1 to 9 from the index scheme above.
                    Dim s1_1 As String = 実施回数(0)
                    Dim s2_1 As String = 実施回数(9)
                    Dim s3_1 As String = 実施回数(18)
                    Dim s4_1 As String = 実施回数(27)
                    Dim s5_1 As String = 実施回数(36)
                    Dim s6_1 As String = 実施回数(45)
                    Dim s1_2 As String = 実施回数(1)
                    Dim s2_2 As String = 実施回数(10)
                    Dim s3_2 As String = 実施回数(19)
                    Dim s4_2 As String = 実施回数(28)
                    Dim s5_2 As String = 実施回数(37)
                    Dim s6_2 As String = 実施回数(46)
                    Dim s1_3 As String = 実施回数(2)
                    Dim s2_3 As String = 実施回数(11)
                    Dim s3_3 As String = 実施回数(20)
                    Dim s4_3 As String = 実施回数(29)
                    Dim s5_3 As String = 実施回数(38)
                    Dim s6_3 As String = 実施回数(47)
                    Dim s1_4 As String = 実施回数(3)
                    Dim s2_4 As String = 実施回数(12)
                    Dim s3_4 As String = 実施回数(21)
                    Dim s4_4 As String = 実施回数(30)
                    Dim s5_4 As String = 実施回数(39)
                    Dim s6_4 As String = 実施回数(48)
                    Dim s1_5 As String = 実施回数(4)
                    Dim s2_5 As String = 実施回数(13)
                    Dim s3_5 As String = 実施回数(22)
                    Dim s4_5 As String = 実施回数(31)
                    Dim s5_5 As String = 実施回数(40)
                    Dim s6_5 As String = 実施回数(49)
                    Dim s1_6 As String = 実施回数(5)
                    Dim s2_6 As String = 実施回数(14)
                    Dim s3_6 As String = 実施回数(23)
                    Dim s4_6 As String = 実施回数(32)
                    Dim s5_6 As String = 実施回数(41)
                    Dim s6_6 As String = 実施回数(50)
                    Dim s1_7 As String = 実施回数(6)
                    Dim s2_7 As String = 実施回数(15)
                    Dim s3_7 As String = 実施回数(24)
                    Dim s4_7 As String = 実施回数(33)
                    Dim s5_7 As String = 実施回数(42)
                    Dim s6_7 As String = 実施回数(51)
                    Dim s1_8 As String = 実施回数(7)
                    Dim s2_8 As String = 実施回数(16)
                    Dim s3_8 As String = 実施回数(25)
                    Dim s4_8 As String = 実施回数(34)
                    Dim s5_8 As String = 実施回数(43)
                    Dim s6_8 As String = 実施回数(52)
                    Dim s1_9 As String = 実施回数(8)
                    Dim s2_9 As String = 実施回数(17)
                    Dim s3_9 As String = 実施回数(26)
                    Dim s4_9 As String = 実施回数(35)
                    Dim s5_9 As String = 実施回数(44)
                    Dim s6_9 As String = 実施回数(53)
                    ' Opens a new record. OUTCNT is shared state, so the first record lands at one
                    ' past whatever value it held on entry.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so records are indexed by
                    ' the second subscript and field slots 0 to 200 by the first.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Header fields are the two-digit year of NENDO, TCD padded to two digits, HCD
                    ' padded to three digits, a fixed "07", and today's date as yyMMdd. For
                    ' example, TCD 5 and HCD 12 become "05" and "012".
                    JISYFDW(0, OUTCNT) = Date.Parse(dt("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(dt("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dt("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "07"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Looks up DIV in 保険者マスタ for the base row's HCD and TCD. Val turns the result
                    ' into a number, so text with no leading number gives 0, and format "0" writes
                    ' it without padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dt("tb1_HCD") & " and TCD=" & dt("tb1_TCD"))).ToString("0")
                    ' Slot 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' The base row's J0001 goes into slot 47, right-padded with spaces until LenB
                    ' reports 10. Values already at 10 or more are copied unchanged, so nothing is
                    ' cut.
                    If LenB(dt("tb1_J0001")) < 10 Then
                        JISYFDW(47, OUTCNT) = dt("tb1_J0001") & Space(10 - LenB(dt("tb1_J0001")))
                    Else
                        JISYFDW(47, OUTCNT) = dt("tb1_J0001")
                    End If
                    ' Slots 77–84 take J0011–J0019 of the base row as one sign character followed
                    ' by 12 zero-padded digits of the absolute value. The sign is "0" for zero or
                    ' positive and "-" for negative, so -42 becomes "-000000000042" and 42 becomes
                    ' "0000000000042".
                    JISYFDW(77, OUTCNT) = If(dt("tb1_J0011") >= 0, "0", "-") & Abs(Decimal.Parse(dt("tb1_J0011"))).ToString("000000000000")
                    JISYFDW(78, OUTCNT) = If(dt("tb1_J0012") >= 0, "0", "-") & Abs(Decimal.Parse(dt("tb1_J0012"))).ToString("000000000000")
                    JISYFDW(79, OUTCNT) = If(dt("tb1_J0013") >= 0, "0", "-") & Abs(Decimal.Parse(dt("tb1_J0013"))).ToString("000000000000")
                    JISYFDW(80, OUTCNT) = If(dt("tb1_J0014") >= 0, "0", "-") & Abs(Decimal.Parse(dt("tb1_J0014"))).ToString("000000000000")
                    JISYFDW(81, OUTCNT) = If(dt("tb1_J0015") >= 0, "0", "-") & Abs(Decimal.Parse(dt("tb1_J0015"))).ToString("000000000000")
                    ' J0017 is multiplied by 100000 before formatting, so 0.12345 becomes 12345
                    ' and is written as "0000000012345".
                    JISYFDW(82, OUTCNT) = If(dt("tb1_J0017") >= 0, "0", "-") & Abs(Decimal.Parse(dt("tb1_J0017") * 100000)).ToString("000000000000")
                    JISYFDW(83, OUTCNT) = If(dt("tb1_J0018") >= 0, "0", "-") & Abs(Decimal.Parse(dt("tb1_J0018"))).ToString("000000000000")
                    JISYFDW(84, OUTCNT) = If(dt("tb1_J0019") >= 0, "0", "-") & Abs(Decimal.Parse(dt("tb1_J0019"))).ToString("000000000000")
                    ' Each sibling block repeats the base-row layout. Its J0001 label, padded to
                    ' 10, goes into one of slots 48–53, and its eight numeric values fill a run
                    ' starting at 85 + (N − 1) × 8. Sibling 1 (DIV 29) fills slot 48 and slots
                    ' 85–92.
                    JISYFDW(48, OUTCNT) = If(LenB(s1_1) < 10, s1_1 & Space(10 - LenB(s1_1)), s1_1)
                    ' The comparison s1_2 >= 0 converts the text to a number, so these strings
                    ' need numeric text; the preset "0" meets this.
                    JISYFDW(85, OUTCNT) = If(s1_2 >= 0, "0", "-") & Abs(Decimal.Parse(s1_2)).ToString("000000000000")
                    JISYFDW(86, OUTCNT) = If(s1_3 >= 0, "0", "-") & Abs(Decimal.Parse(s1_3)).ToString("000000000000")
                    JISYFDW(87, OUTCNT) = If(s1_4 >= 0, "0", "-") & Abs(Decimal.Parse(s1_4)).ToString("000000000000")
                    JISYFDW(88, OUTCNT) = If(s1_5 >= 0, "0", "-") & Abs(Decimal.Parse(s1_5)).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = If(s1_6 >= 0, "0", "-") & Abs(Decimal.Parse(s1_6)).ToString("000000000000")
                    ' The seventh value of each sibling, J0017, is multiplied by 100000 in the
                    ' same way as slot 82.
                    JISYFDW(90, OUTCNT) = If(s1_7 >= 0, "0", "-") & Abs(Decimal.Parse(s1_7 * 100000)).ToString("000000000000")
                    JISYFDW(91, OUTCNT) = If(s1_8 >= 0, "0", "-") & Abs(Decimal.Parse(s1_8)).ToString("000000000000")
                    JISYFDW(92, OUTCNT) = If(s1_9 >= 0, "0", "-") & Abs(Decimal.Parse(s1_9)).ToString("000000000000")
                    ' Sibling 2 (DIV 30) fills slot 49 and slots 93–100.
                    JISYFDW(49, OUTCNT) = If(LenB(s2_1) < 10, s2_1 & Space(10 - LenB(s2_1)), s2_1)
                    JISYFDW(93, OUTCNT) = If(s2_2 >= 0, "0", "-") & Abs(Decimal.Parse(s2_2)).ToString("000000000000")
                    JISYFDW(94, OUTCNT) = If(s2_3 >= 0, "0", "-") & Abs(Decimal.Parse(s2_3)).ToString("000000000000")
                    JISYFDW(95, OUTCNT) = If(s2_4 >= 0, "0", "-") & Abs(Decimal.Parse(s2_4)).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = If(s2_5 >= 0, "0", "-") & Abs(Decimal.Parse(s2_5)).ToString("000000000000")
                    JISYFDW(97, OUTCNT) = If(s2_6 >= 0, "0", "-") & Abs(Decimal.Parse(s2_6)).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = If(s2_7 >= 0, "0", "-") & Abs(Decimal.Parse(s2_7 * 100000)).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = If(s2_8 >= 0, "0", "-") & Abs(Decimal.Parse(s2_8)).ToString("000000000000")
                    JISYFDW(100, OUTCNT) = If(s2_9 >= 0, "0", "-") & Abs(Decimal.Parse(s2_9)).ToString("000000000000")
                    ' Sibling 3 (DIV 31) fills slot 50 and slots 101–108.
                    JISYFDW(50, OUTCNT) = If(LenB(s3_1) < 10, s3_1 & Space(10 - LenB(s3_1)), s3_1)
                    JISYFDW(101, OUTCNT) = If(s3_2 >= 0, "0", "-") & Abs(Decimal.Parse(s3_2)).ToString("000000000000")
                    JISYFDW(102, OUTCNT) = If(s3_3 >= 0, "0", "-") & Abs(Decimal.Parse(s3_3)).ToString("000000000000")
                    JISYFDW(103, OUTCNT) = If(s3_4 >= 0, "0", "-") & Abs(Decimal.Parse(s3_4)).ToString("000000000000")
                    JISYFDW(104, OUTCNT) = If(s3_5 >= 0, "0", "-") & Abs(Decimal.Parse(s3_5)).ToString("000000000000")
                    JISYFDW(105, OUTCNT) = If(s3_6 >= 0, "0", "-") & Abs(Decimal.Parse(s3_6)).ToString("000000000000")
                    JISYFDW(106, OUTCNT) = If(s3_7 >= 0, "0", "-") & Abs(Decimal.Parse(s3_7 * 100000)).ToString("000000000000")
                    JISYFDW(107, OUTCNT) = If(s3_8 >= 0, "0", "-") & Abs(Decimal.Parse(s3_8)).ToString("000000000000")
                    JISYFDW(108, OUTCNT) = If(s3_9 >= 0, "0", "-") & Abs(Decimal.Parse(s3_9)).ToString("000000000000")
                    ' Sibling 4 (DIV 32) fills slot 51 and slots 109–116.
                    JISYFDW(51, OUTCNT) = If(LenB(s4_1) < 10, s4_1 & Space(10 - LenB(s4_1)), s4_1)
                    JISYFDW(109, OUTCNT) = If(s4_2 >= 0, "0", "-") & Abs(Decimal.Parse(s4_2)).ToString("000000000000")
                    JISYFDW(110, OUTCNT) = If(s4_3 >= 0, "0", "-") & Abs(Decimal.Parse(s4_3)).ToString("000000000000")
                    JISYFDW(111, OUTCNT) = If(s4_4 >= 0, "0", "-") & Abs(Decimal.Parse(s4_4)).ToString("000000000000")
                    JISYFDW(112, OUTCNT) = If(s4_5 >= 0, "0", "-") & Abs(Decimal.Parse(s4_5)).ToString("000000000000")
                    JISYFDW(113, OUTCNT) = If(s4_6 >= 0, "0", "-") & Abs(Decimal.Parse(s4_6)).ToString("000000000000")
                    JISYFDW(114, OUTCNT) = If(s4_7 >= 0, "0", "-") & Abs(Decimal.Parse(s4_7 * 100000)).ToString("000000000000")
                    JISYFDW(115, OUTCNT) = If(s4_8 >= 0, "0", "-") & Abs(Decimal.Parse(s4_8)).ToString("000000000000")
                    JISYFDW(116, OUTCNT) = If(s4_9 >= 0, "0", "-") & Abs(Decimal.Parse(s4_9)).ToString("000000000000")
                    ' Sibling 5 (DIV 33) fills slot 52 and slots 117–124.
                    JISYFDW(52, OUTCNT) = If(LenB(s5_1) < 10, s5_1 & Space(10 - LenB(s5_1)), s5_1)
                    JISYFDW(117, OUTCNT) = If(s5_2 >= 0, "0", "-") & Abs(Decimal.Parse(s5_2)).ToString("000000000000")
                    JISYFDW(118, OUTCNT) = If(s5_3 >= 0, "0", "-") & Abs(Decimal.Parse(s5_3)).ToString("000000000000")
                    JISYFDW(119, OUTCNT) = If(s5_4 >= 0, "0", "-") & Abs(Decimal.Parse(s5_4)).ToString("000000000000")
                    JISYFDW(120, OUTCNT) = If(s5_5 >= 0, "0", "-") & Abs(Decimal.Parse(s5_5)).ToString("000000000000")
                    JISYFDW(121, OUTCNT) = If(s5_6 >= 0, "0", "-") & Abs(Decimal.Parse(s5_6)).ToString("000000000000")
                    JISYFDW(122, OUTCNT) = If(s5_7 >= 0, "0", "-") & Abs(Decimal.Parse(s5_7 * 100000)).ToString("000000000000")
                    JISYFDW(123, OUTCNT) = If(s5_8 >= 0, "0", "-") & Abs(Decimal.Parse(s5_8)).ToString("000000000000")
                    JISYFDW(124, OUTCNT) = If(s5_9 >= 0, "0", "-") & Abs(Decimal.Parse(s5_9)).ToString("000000000000")
                    ' Sibling 6 (DIV 34) fills slot 53 and slots 125–132, the highest slot
                    ' written.
                    JISYFDW(53, OUTCNT) = If(LenB(s6_1) < 10, s6_1 & Space(10 - LenB(s6_1)), s6_1)
                    JISYFDW(125, OUTCNT) = If(s6_2 >= 0, "0", "-") & Abs(Decimal.Parse(s6_2)).ToString("000000000000")
                    JISYFDW(126, OUTCNT) = If(s6_3 >= 0, "0", "-") & Abs(Decimal.Parse(s6_3)).ToString("000000000000")
                    JISYFDW(127, OUTCNT) = If(s6_4 >= 0, "0", "-") & Abs(Decimal.Parse(s6_4)).ToString("000000000000")
                    JISYFDW(128, OUTCNT) = If(s6_5 >= 0, "0", "-") & Abs(Decimal.Parse(s6_5)).ToString("000000000000")
                    JISYFDW(129, OUTCNT) = If(s6_6 >= 0, "0", "-") & Abs(Decimal.Parse(s6_6)).ToString("000000000000")
                    JISYFDW(130, OUTCNT) = If(s6_7 >= 0, "0", "-") & Abs(Decimal.Parse(s6_7 * 100000)).ToString("000000000000")
                    JISYFDW(131, OUTCNT) = If(s6_8 >= 0, "0", "-") & Abs(Decimal.Parse(s6_8)).ToString("000000000000")
                    JISYFDW(132, OUTCNT) = If(s6_9 >= 0, "0", "-") & Abs(Decimal.Parse(s6_9)).ToString("000000000000")
                End While
            End If
            ' Leaves the Try so control passes through Finally and on to the True result.
            Exit Try
        Catch ex As Exception
            ' Rethrows any failure with the method name prefixed to the message and the original
            ' kept as the inner exception, so callers get an exception rather than False.
            Throw New Exception("DJOY07043F07 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw; dt2 is still Nothing
            ' if no base row was read.
            If dt2 IsNot Nothing Then dt2.Dispose()
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
        End Try
        ' Reached only when the Try block finished without an exception.
        DJOY07043F07 = True
    End Function
End Class
