' Builds fixed-layout output records from JISY08F31C rows into the shared array JISYFDW, one
' record per qualifying row. A first query finds header rows with DIV 19 for a year range, a
' prefecture number and, optionally, one insurer. For each header row a second query fetches the
' six companion rows with DIV 20 to 25 for the same NENDO, TCD and HCD. The values of all seven
' rows are then written into fixed slots of a new JISYFDW column, counted by the shared OUTCNT.
' Errors are rethrown with the method name in front, and both readers are disposed on every path.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The two year arguments are quoted into SQL after each single quote is doubled, while the
    ''' prefecture and insurer numbers are concatenated unquoted, so the database compares those two
    ''' numerically. Passing "" for the insurer number selects every insurer in the prefecture. Each
    ''' header row found appends exactly one column to JISYFDW and raises OUTCNT by one. Rows from
    ''' earlier calls are kept.
    ''' </summary>
    Public Function DJOY07033F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim MySqlCmd As String = ""
        Dim MySqlCmd2 As String = ""

        ' The header query reads NENDO, TCD, HCD and the eight value columns J0001, J0011 to J0015
        ' and J0017 to J0019. These are the same eight columns the companion query reads for each
        ' of t1 to t6.
        MySqlCmd = "Select "

        MySqlCmd += " tb1.NENDO As tb1_NENDO"
        MySqlCmd += ", tb1.TCD As tb1_TCD"
        MySqlCmd += ", tb1.HCD As tb1_HCD"
        MySqlCmd += ", tb1.J0001 As tb1_J0001"
        MySqlCmd += ", tb1.J0011 As tb1_J0011"
        MySqlCmd += ", tb1.J0012 As tb1_J0012"
        MySqlCmd += ", tb1.J0013 As tb1_J0013"
        MySqlCmd += ", tb1.J0014 As tb1_J0014"
        MySqlCmd += ", tb1.J0015 As tb1_J0015"
        MySqlCmd += ", tb1.J0017 As tb1_J0017"
        MySqlCmd += ", tb1.J0018 As tb1_J0018"
        MySqlCmd += ", tb1.J0019 As tb1_J0019"

        MySqlCmd += ", tb1.NENDO  As tb1_NENDO "
        MySqlCmd += ", tb1.TCD  As tb1_TCD "
        MySqlCmd += ", tb1.HCD  As tb1_HCD "

        ' Both WHERE branches apply the same filters. The row must have DIV 19 and NENDO inside
        ' the inclusive year range. Its TCD/HCD pair must exist in 保険者マスタ, and 報告マスタ must hold
        ' J_FPD = 1 for that pair. HCD must not be one of the fourteen codes 901 to 914. A pair
        ' with no 報告マスタ row gives NULL from the subquery and is therefore excluded.
        MySqlCmd += " from JISY08F31C As tb1 "
        ' An empty insurer number means no HCD filter. Any other value adds tb1.HCD equal to that
        ' number, so a call for one insurer returns only that insurer's rows within the range.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            MySqlCmd += " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                      & "  and " _
                      & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                      & " and " _
                      & "  tb1.DIV=19 and " _
                      & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                      & " and " _
                      & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                      & "  and " _
                      & "  HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            MySqlCmd += " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                      & "  and " _
                      & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                      & "  and " _
                      & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                      & "  and " _
                      & "  tb1.DIV=19 and " _
                      & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                      & " and " _
                      & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                      & "  and " _
                      & "  HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' MyReadFlg is only set after the Try block finishes, so the method either returns True or
        ' throws. It never returns False.
        Dim MyReadFlg As Boolean = False
        Dim MySqlDr As OdbcDataReader = Nothing
        Dim MySqlDr2 As OdbcDataReader = Nothing

        Try
            ' The header reader stays open for the whole loop, while a second reader is opened for
            ' each header row through the same dbj.ExecuteSql2 call.
            MySqlDr = dbj.ExecuteSql2(MySqlCmd)

            ' If no header row qualifies, nothing is appended, OUTCNT is unchanged and the method
            ' still returns True.
            If MySqlDr.HasRows Then
                Do While MySqlDr.Read() = True
                    ' NENDO is read as a date so it can be rewritten in a fixed yyyy/MM/dd text
                    ' form for the companion query. In a .NET custom format the slash is the
                    ' current culture's date separator.
                    Dim ww年度 As DateTime = CDate(MySqlDr("tb1_NENDO"))
                    MySqlCmd2 = ""

                    ' Six aliases of the same table give one wide result row. t1 to t6 each
                    ' contribute the eight value columns, renamed with their alias as prefix,
                    ' which is how the hdata copy below tells them apart.
                    MySqlCmd2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    MySqlCmd2 += " FROM JISY08F31C As t1,JISY08F31C As t2,JISY08F31C As t3,JISY08F31C As t4,JISY08F31C As t5,JISY08F31C As t6"

                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current header row's key. The result can therefore only combine rows that
                    ' belong to that one header.
                    MySqlCmd2 += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & ww年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & MySqlDr("tb1_TCD") & " AND t1.HCD=" & MySqlDr("tb1_HCD")
                    ' The SQL evaluates each sum, so t1 needs DIV 20 and t6 needs DIV 25; for
                    ' example, 04+19 selects DIV 23 for t4. Because this is an inner join, if any
                    ' one of the six DIV rows is missing, no row comes back and the defaults set
                    ' below are used for all six.
                    MySqlCmd2 += " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"

                    ' The previous header row's companion reader is disposed before the variable
                    ' is replaced, so only one is open at a time. The last one is disposed in
                    ' Finally.
                    If MySqlDr2 IsNot Nothing Then MySqlDr2.Dispose()
                    MySqlDr2 = dbj.ExecuteSql2(MySqlCmd2)

                    ' Declared with upper bound 54, the array has 55 entries, of which indexes 0
                    ' to 53 are used. They form six blocks of nine, one per alias. Within a block,
                    ' offset 0 holds J0001 and offsets 1 to 8 hold J0011 to J0015, then J0017 to
                    ' J0019.
                    Dim hdata(54) As String
                    ' Only the numeric slots are defaulted to "0", so a missing companion row or a
                    ' NULL value still formats as zero below. Offsets that are a multiple of 9 (0,
                    ' 9, 18, 27, 36, 45) are the J0001 text slots and stay Nothing. For example, k
                    ' = 9 gives 9 Mod 9 = 0 and is skipped, while k = 10 becomes "0".
                    For k As Integer = 0 To 53
                        If k Mod 9 <> 0 Then hdata(k) = "0"
                    Next
                    ' Only the first result row is read. Each non-NULL column overwrites its
                    ' default, and a NULL column keeps "0", or Nothing in the J0001 slots.
                    If MySqlDr2.HasRows = True AndAlso MySqlDr2.Read() Then
                        If IsDBNull(MySqlDr2("t1_J0001")) = False Then hdata(0) = MySqlDr2("t1_J0001")
                        If IsDBNull(MySqlDr2("t1_J0011")) = False Then hdata(1) = MySqlDr2("t1_J0011")
                        If IsDBNull(MySqlDr2("t1_J0012")) = False Then hdata(2) = MySqlDr2("t1_J0012")
                        If IsDBNull(MySqlDr2("t1_J0013")) = False Then hdata(3) = MySqlDr2("t1_J0013")
                        If IsDBNull(MySqlDr2("t1_J0014")) = False Then hdata(4) = MySqlDr2("t1_J0014")
                        If IsDBNull(MySqlDr2("t1_J0015")) = False Then hdata(5) = MySqlDr2("t1_J0015")
                        If IsDBNull(MySqlDr2("t1_J0017")) = False Then hdata(6) = MySqlDr2("t1_J0017")
                        If IsDBNull(MySqlDr2("t1_J0018")) = False Then hdata(7) = MySqlDr2("t1_J0018")
                        If IsDBNull(MySqlDr2("t1_J0019")) = False Then hdata(8) = MySqlDr2("t1_J0019")
                        '↑１行目
                        If IsDBNull(MySqlDr2("t2_J0001")) = False Then hdata(9) = MySqlDr2("t2_J0001")
                        If IsDBNull(MySqlDr2("t2_J0011")) = False Then hdata(10) = MySqlDr2("t2_J0011")
                        If IsDBNull(MySqlDr2("t2_J0012")) = False Then hdata(11) = MySqlDr2("t2_J0012")
                        If IsDBNull(MySqlDr2("t2_J0013")) = False Then hdata(12) = MySqlDr2("t2_J0013")
                        If IsDBNull(MySqlDr2("t2_J0014")) = False Then hdata(13) = MySqlDr2("t2_J0014")
                        If IsDBNull(MySqlDr2("t2_J0015")) = False Then hdata(14) = MySqlDr2("t2_J0015")
                        If IsDBNull(MySqlDr2("t2_J0017")) = False Then hdata(15) = MySqlDr2("t2_J0017")
                        If IsDBNull(MySqlDr2("t2_J0018")) = False Then hdata(16) = MySqlDr2("t2_J0018")
                        If IsDBNull(MySqlDr2("t2_J0019")) = False Then hdata(17) = MySqlDr2("t2_J0019")
                        '↑2行目
                        If IsDBNull(MySqlDr2("t3_J0001")) = False Then hdata(18) = MySqlDr2("t3_J0001")
                        If IsDBNull(MySqlDr2("t3_J0011")) = False Then hdata(19) = MySqlDr2("t3_J0011")
                        If IsDBNull(MySqlDr2("t3_J0012")) = False Then hdata(20) = MySqlDr2("t3_J0012")
                        If IsDBNull(MySqlDr2("t3_J0013")) = False Then hdata(21) = MySqlDr2("t3_J0013")
                        If IsDBNull(MySqlDr2("t3_J0014")) = False Then hdata(22) = MySqlDr2("t3_J0014")
                        If IsDBNull(MySqlDr2("t3_J0015")) = False Then hdata(23) = MySqlDr2("t3_J0015")
                        If IsDBNull(MySqlDr2("t3_J0017")) = False Then hdata(24) = MySqlDr2("t3_J0017")
                        If IsDBNull(MySqlDr2("t3_J0018")) = False Then hdata(25) = MySqlDr2("t3_J0018")
                        If IsDBNull(MySqlDr2("t3_J0019")) = False Then hdata(26) = MySqlDr2("t3_J0019")
                        '↑3行目
                        If IsDBNull(MySqlDr2("t4_J0001")) = False Then hdata(27) = MySqlDr2("t4_J0001")
                        If IsDBNull(MySqlDr2("t4_J0011")) = False Then hdata(28) = MySqlDr2("t4_J0011")
                        If IsDBNull(MySqlDr2("t4_J0012")) = False Then hdata(29) = MySqlDr2("t4_J0012")
                        If IsDBNull(MySqlDr2("t4_J0013")) = False Then hdata(30) = MySqlDr2("t4_J0013")
                        If IsDBNull(MySqlDr2("t4_J0014")) = False Then hdata(31) = MySqlDr2("t4_J0014")
                        If IsDBNull(MySqlDr2("t4_J0015")) = False Then hdata(32) = MySqlDr2("t4_J0015")
                        If IsDBNull(MySqlDr2("t4_J0017")) = False Then hdata(33) = MySqlDr2("t4_J0017")
                        If IsDBNull(MySqlDr2("t4_J0018")) = False Then hdata(34) = MySqlDr2("t4_J0018")
                        If IsDBNull(MySqlDr2("t4_J0019")) = False Then hdata(35) = MySqlDr2("t4_J0019")
                        '↑4行目
                        If IsDBNull(MySqlDr2("t5_J0001")) = False Then hdata(36) = MySqlDr2("t5_J0001")
                        If IsDBNull(MySqlDr2("t5_J0011")) = False Then hdata(37) = MySqlDr2("t5_J0011")
                        If IsDBNull(MySqlDr2("t5_J0012")) = False Then hdata(38) = MySqlDr2("t5_J0012")
                        If IsDBNull(MySqlDr2("t5_J0013")) = False Then hdata(39) = MySqlDr2("t5_J0013")
                        If IsDBNull(MySqlDr2("t5_J0014")) = False Then hdata(40) = MySqlDr2("t5_J0014")
                        If IsDBNull(MySqlDr2("t5_J0015")) = False Then hdata(41) = MySqlDr2("t5_J0015")
                        If IsDBNull(MySqlDr2("t5_J0017")) = False Then hdata(42) = MySqlDr2("t5_J0017")
                        If IsDBNull(MySqlDr2("t5_J0018")) = False Then hdata(43) = MySqlDr2("t5_J0018")
                        If IsDBNull(MySqlDr2("t5_J0019")) = False Then hdata(44) = MySqlDr2("t5_J0019")
                        '↑5行目
                        If IsDBNull(MySqlDr2("t6_J0001")) = False Then hdata(45) = MySqlDr2("t6_J0001")
                        If IsDBNull(MySqlDr2("t6_J0011")) = False Then hdata(46) = MySqlDr2("t6_J0011")
                        If IsDBNull(MySqlDr2("t6_J0012")) = False Then hdata(47) = MySqlDr2("t6_J0012")
                        If IsDBNull(MySqlDr2("t6_J0013")) = False Then hdata(48) = MySqlDr2("t6_J0013")
                        If IsDBNull(MySqlDr2("t6_J0014")) = False Then hdata(49) = MySqlDr2("t6_J0014")
                        If IsDBNull(MySqlDr2("t6_J0015")) = False Then hdata(50) = MySqlDr2("t6_J0015")
                        If IsDBNull(MySqlDr2("t6_J0017")) = False Then hdata(51) = MySqlDr2("t6_J0017")
                        If IsDBNull(MySqlDr2("t6_J0018")) = False Then hdata(52) = MySqlDr2("t6_J0018")
                        If IsDBNull(MySqlDr2("t6_J0019")) = False Then hdata(53) = MySqlDr2("t6_J0019")
                        '↑6行目
                    End If

                    ' These locals repeat the hdata layout by alias. h頭ソート1 to 6 take the J0001
                    ' slot of each block, and wJxxxx_n takes column Jxxxx of alias tn. For
                    ' example, wJ0013_4 is hdata(3 + 27) = hdata(30).
                    Dim h頭ソート1 As String = hdata(0)
                    Dim h頭ソート2 As String = hdata(9)
                    Dim h頭ソート3 As String = hdata(18)
                    Dim h頭ソート4 As String = hdata(27)
                    Dim h頭ソート5 As String = hdata(36)
                    Dim h頭ソート6 As String = hdata(45)

                    ' wJ0011_1 to wJ0011_6 come from offset 1 of each nine-slot block: indexes 1,
                    ' 10, 19, 28, 37 and 46.
                    Dim wJ0011_1 As String = hdata(1)
                    Dim wJ0011_2 As String = hdata(10)
                    Dim wJ0011_3 As String = hdata(19)
                    Dim wJ0011_4 As String = hdata(28)
                    Dim wJ0011_5 As String = hdata(37)
                    Dim wJ0011_6 As String = hdata(46)

                    Dim wJ0012_1 As String = hdata(2)
                    Dim wJ0012_2 As String = hdata(11)
                    Dim wJ0012_3 As String = hdata(20)
                    Dim wJ0012_4 As String = hdata(29)
                    Dim wJ0012_5 As String = hdata(38)
                    Dim wJ0012_6 As String = hdata(47)

                    Dim wJ0013_1 As String = hdata(3)
                    Dim wJ0013_2 As String = hdata(12)
                    Dim wJ0013_3 As String = hdata(21)
                    Dim wJ0013_4 As String = hdata(30)
                    Dim wJ0013_5 As String = hdata(39)
                    Dim wJ0013_6 As String = hdata(48)

                    Dim wJ0014_1 As String = hdata(4)
                    Dim wJ0014_2 As String = hdata(13)
                    Dim wJ0014_3 As String = hdata(22)
                    Dim wJ0014_4 As String = hdata(31)
                    Dim wJ0014_5 As String = hdata(40)
                    Dim wJ0014_6 As String = hdata(49)

                    Dim wJ0015_1 As String = hdata(5)
                    Dim wJ0015_2 As String = hdata(14)
                    Dim wJ0015_3 As String = hdata(23)
                    Dim wJ0015_4 As String = hdata(32)
                    Dim wJ0015_5 As String = hdata(41)
                    Dim wJ0015_6 As String = hdata(50)

                    Dim wJ0017_1 As String = hdata(6)
                    Dim wJ0017_2 As String = hdata(15)
                    Dim wJ0017_3 As String = hdata(24)
                    Dim wJ0017_4 As String = hdata(33)
                    Dim wJ0017_5 As String = hdata(42)
                    Dim wJ0017_6 As String = hdata(51)

                    Dim wJ0018_1 As String = hdata(7)
                    Dim wJ0018_2 As String = hdata(16)
                    Dim wJ0018_3 As String = hdata(25)
                    Dim wJ0018_4 As String = hdata(34)
                    Dim wJ0018_5 As String = hdata(43)
                    Dim wJ0018_6 As String = hdata(52)

                    Dim wJ0019_1 As String = hdata(8)
                    Dim wJ0019_2 As String = hdata(17)
                    Dim wJ0019_3 As String = hdata(26)
                    Dim wJ0019_4 As String = hdata(35)
                    Dim wJ0019_5 As String = hdata(44)
                    Dim wJ0019_6 As String = hdata(53)

                    ' OUTCNT is raised before use, so each new record goes into the column
                    ' numbered by the updated count. The caller reads records up to OUTCNT.
                    OUTCNT += 1
                    ' ReDim Preserve may only change the last dimension, so the first bound stays
                    ' at 200, giving field slots 0 to 200. The record axis grows by one column per
                    ' header row, and earlier records are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the two-digit year of NENDO; for example, a NENDO of 2019/04/01
                    ' gives "19".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(MySqlDr("tb1_NENDO")).ToString("yy")
                    ' Val turns TCD into a number before padding, so a TCD of 7 becomes "07".
                    ' Field 2 does the same for HCD with three digits, so 45 becomes "045".
                    JISYFDW(1, OUTCNT) = Val(MySqlDr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(MySqlDr("tb1_HCD")).ToString("000")
                    ' Field 3 is always the constant "05" for records built here, and field 4 is
                    ' the date of the run as yyMMdd, not a value from the data.
                    JISYFDW(3, OUTCNT) = "05"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Field 5 is the DIV value that Refer2 looks up in 保険者マスタ for this HCD and
                    ' TCD. Val makes it numeric and it is written with at least one digit, so an
                    ' empty result gives "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MySqlDr("tb1_HCD") & " and TCD=" & MySqlDr("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces. Fields 7 to 46, 54 to 76 and 133 to 200 are not
                    ' assigned in this method.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' The header row's J0001 is padded on the right with spaces until LenB reaches
                    ' 10. A value whose LenB is already 10 or more is stored unchanged and is not
                    ' cut. Fields 47 to 53 hold J0001 for the header and for t1 to t6, in that
                    ' order.
                    JISYFDW(47, OUTCNT) = If(LenB(MySqlDr("tb1_J0001")) < 10, MySqlDr("tb1_J0001") & New String(" ", 10 - LenB(MySqlDr("tb1_J0001"))), MySqlDr("tb1_J0001"))

                    ' Every numeric field here is 13 characters: a sign character, "0" for zero or
                    ' positive and "-" for negative, followed by the absolute value padded to 12
                    ' digits. For example, 56 becomes "0000000000056" and -1234 becomes
                    ' "-000000001234". The 12-digit format has no decimals, so any fraction is
                    ' rounded to a whole number.
                    JISYFDW(77, OUTCNT) = If((MySqlDr("tb1_J0011")) >= 0, "0" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0011"))).ToString("000000000000"))

                    JISYFDW(78, OUTCNT) = If((MySqlDr("tb1_J0012")) >= 0, "0" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0012"))).ToString("000000000000"))

                    JISYFDW(79, OUTCNT) = If((MySqlDr("tb1_J0013")) >= 0, "0" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0013"))).ToString("000000000000"))

                    JISYFDW(80, OUTCNT) = If((MySqlDr("tb1_J0014")) >= 0, "0" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0014"))).ToString("000000000000"))

                    JISYFDW(81, OUTCNT) = If((MySqlDr("tb1_J0015")) >= 0, "0" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0015"))).ToString("000000000000"))

                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' survive as digits. For example, 0.12345 becomes 12345 and is written as
                    ' "0000000012345", while 1.5 becomes "0000000150000".
                    JISYFDW(82, OUTCNT) = If((MySqlDr("tb1_J0017")) >= 0, "0" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0017") * 100000)).ToString("000000000000"))

                    JISYFDW(83, OUTCNT) = If((MySqlDr("tb1_J0018")) >= 0, "0" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0018"))).ToString("000000000000"))

                    JISYFDW(84, OUTCNT) = If((MySqlDr("tb1_J0019")) >= 0, "0" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MySqlDr("tb1_J0019"))).ToString("000000000000"))
                    '↑１行目
                    JISYFDW(48, OUTCNT) = If(LenB(h頭ソート1) < 10, h頭ソート1 & New String(" ", 10 - LenB(h頭ソート1)), h頭ソート1)

                    ' The fields advance in groups of eight per row. The header row uses 77 to 84,
                    ' t1 uses 85 to 92, and row i uses 77+8i to 84+8i, ending with t6 at 125 to
                    ' 132. The text field for row i is 47+i, so t3 (i = 3) has text field 50 and
                    ' numbers 101 to 108.
                    JISYFDW(85, OUTCNT) = If((wJ0011_1) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011_1)).ToString("000000000000"))

                    JISYFDW(86, OUTCNT) = If((wJ0012_1) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012_1)).ToString("000000000000"))

                    JISYFDW(87, OUTCNT) = If((wJ0013_1) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013_1)).ToString("000000000000"))

                    JISYFDW(88, OUTCNT) = If((wJ0014_1) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014_1)).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = If((wJ0015_1) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015_1)).ToString("000000000000"))

                    ' The t1 values are strings from hdata, either "0" or the column's text. The
                    ' >= 0 test and the multiplication by 100000 convert them to numbers at run
                    ' time, in the same way as the header row's J0017.
                    JISYFDW(90, OUTCNT) = If((wJ0017_1) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017_1 * 100000)).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If((wJ0018_1) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018_1)).ToString("000000000000"))

                    JISYFDW(92, OUTCNT) = If((wJ0019_1) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019_1)).ToString("000000000000"))

                    '↑2行目
                    JISYFDW(49, OUTCNT) = If(LenB(h頭ソート2) < 10, h頭ソート2 & New String(" ", 10 - LenB(h頭ソート2)), h頭ソート2)

                    ' t2 fields 93 to 100 are built the same way as the header fields. The ↑
                    ' marker comments count the header row as row 1, so t2 is labelled as row 3.
                    JISYFDW(93, OUTCNT) = If((wJ0011_2) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011_2)).ToString("000000000000"))

                    JISYFDW(94, OUTCNT) = If((wJ0012_2) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012_2)).ToString("000000000000"))

                    JISYFDW(95, OUTCNT) = If((wJ0013_2) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013_2)).ToString("000000000000"))

                    JISYFDW(96, OUTCNT) = If((wJ0014_2) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014_2)).ToString("000000000000"))

                    JISYFDW(97, OUTCNT) = If((wJ0015_2) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015_2)).ToString("000000000000"))

                    JISYFDW(98, OUTCNT) = If((wJ0017_2) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017_2 * 100000)).ToString("000000000000"))

                    JISYFDW(99, OUTCNT) = If((wJ0018_2) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018_2)).ToString("000000000000"))

                    JISYFDW(100, OUTCNT) = If((wJ0019_2) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019_2)).ToString("000000000000"))
                    '↑3行目

                    JISYFDW(50, OUTCNT) = If(LenB(h頭ソート3) < 10, h頭ソート3 & New String(" ", 10 - LenB(h頭ソート3)), h頭ソート3)

                    ' t3 fills fields 101 to 108. A missing companion row leaves every value "0",
                    ' so all eight fields become "0000000000000".
                    JISYFDW(101, OUTCNT) = If((wJ0011_3) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011_3)).ToString("000000000000"))

                    JISYFDW(102, OUTCNT) = If((wJ0012_3) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012_3)).ToString("000000000000"))

                    JISYFDW(103, OUTCNT) = If((wJ0013_3) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013_3)).ToString("000000000000"))

                    JISYFDW(104, OUTCNT) = If((wJ0014_3) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014_3)).ToString("000000000000"))

                    JISYFDW(105, OUTCNT) = If((wJ0015_3) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015_3)).ToString("000000000000"))

                    JISYFDW(106, OUTCNT) = If((wJ0017_3) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017_3 * 100000)).ToString("000000000000"))

                    JISYFDW(107, OUTCNT) = If((wJ0018_3) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018_3)).ToString("000000000000"))

                    JISYFDW(108, OUTCNT) = If((wJ0019_3) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019_3)).ToString("000000000000"))
                    '↑4行目
                    JISYFDW(51, OUTCNT) = If(LenB(h頭ソート4) < 10, h頭ソート4 & New String(" ", 10 - LenB(h頭ソート4)), h頭ソート4)

                    ' t4 fills fields 109 to 116, with J0017 at 114 scaled by 100000 like the
                    ' other J0017 fields.
                    JISYFDW(109, OUTCNT) = If((wJ0011_4) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011_4)).ToString("000000000000"))

                    JISYFDW(110, OUTCNT) = If((wJ0012_4) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012_4)).ToString("000000000000"))

                    JISYFDW(111, OUTCNT) = If((wJ0013_4) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013_4)).ToString("000000000000"))

                    JISYFDW(112, OUTCNT) = If((wJ0014_4) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014_4)).ToString("000000000000"))

                    JISYFDW(113, OUTCNT) = If((wJ0015_4) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015_4)).ToString("000000000000"))

                    JISYFDW(114, OUTCNT) = If((wJ0017_4) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017_4 * 100000)).ToString("000000000000"))

                    JISYFDW(115, OUTCNT) = If((wJ0018_4) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018_4)).ToString("000000000000"))

                    JISYFDW(116, OUTCNT) = If((wJ0019_4) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019_4)).ToString("000000000000"))
                    '↑5行目

                    JISYFDW(52, OUTCNT) = If(LenB(h頭ソート5) < 10, h頭ソート5 & New String(" ", 10 - LenB(h頭ソート5)), h頭ソート5)

                    ' t5 fills fields 117 to 124, whose values come from hdata indexes 37 to 44.
                    JISYFDW(117, OUTCNT) = If((wJ0011_5) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011_5)).ToString("000000000000"))

                    JISYFDW(118, OUTCNT) = If((wJ0012_5) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012_5)).ToString("000000000000"))

                    JISYFDW(119, OUTCNT) = If((wJ0013_5) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013_5)).ToString("000000000000"))

                    JISYFDW(120, OUTCNT) = If((wJ0014_5) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014_5)).ToString("000000000000"))

                    JISYFDW(121, OUTCNT) = If((wJ0015_5) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015_5)).ToString("000000000000"))

                    JISYFDW(122, OUTCNT) = If((wJ0017_5) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017_5 * 100000)).ToString("000000000000"))

                    JISYFDW(123, OUTCNT) = If((wJ0018_5) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018_5)).ToString("000000000000"))

                    JISYFDW(124, OUTCNT) = If((wJ0019_5) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019_5)).ToString("000000000000"))
                    '↑6行目

                    JISYFDW(53, OUTCNT) = If(LenB(h頭ソート6) < 10, h頭ソート6 & New String(" ", 10 - LenB(h頭ソート6)), h頭ソート6)

                    ' t6 fills the last block, fields 125 to 132, from hdata indexes 46 to 53.
                    ' This ends the 56 numeric fields for the record.
                    JISYFDW(125, OUTCNT) = If((wJ0011_6) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011_6)).ToString("000000000000"))

                    JISYFDW(126, OUTCNT) = If((wJ0012_6) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012_6)).ToString("000000000000"))

                    JISYFDW(127, OUTCNT) = If((wJ0013_6) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013_6)).ToString("000000000000"))

                    JISYFDW(128, OUTCNT) = If((wJ0014_6) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014_6)).ToString("000000000000"))

                    JISYFDW(129, OUTCNT) = If((wJ0015_6) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015_6)).ToString("000000000000"))

                    JISYFDW(130, OUTCNT) = If((wJ0017_6) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017_6 * 100000)).ToString("000000000000"))

                    JISYFDW(131, OUTCNT) = If((wJ0018_6) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018_6)).ToString("000000000000"))

                    JISYFDW(132, OUTCNT) = If((wJ0019_6) >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019_6)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Any failure from the queries, the date parsing or the number conversions is rethrown
            ' with the method name in front and the original exception kept as inner. OUTCNT and
            ' any records already appended are not rolled back.
            Throw New Exception("DJOY07033F05 " & ex.Message, ex)
        Finally
            ' The readers are disposed here whether the loop finished or threw. The companion
            ' reader goes first, then the header reader.
            If MySqlDr2 IsNot Nothing Then MySqlDr2.Dispose()
            If MySqlDr IsNot Nothing Then MySqlDr.Dispose()
        End Try
        ' Reached only when no exception escaped, which makes True the only value this function
        ' can return.
        MyReadFlg = True
        Return MyReadFlg
    End Function


End Class
