' Turns the DIV 10 rows of JISY08F31D for a span of years, one prefecture code and, optionally,
' one insurer code into fixed-width field strings, one output column per row. For each such row it
' runs a second query that joins the DIV 11 to 16 rows sharing that row's year, prefecture and
' insurer. It gathers their columns in the array ALL and writes them beside the DIV 10 values. All
' output goes into JISYFDW at column OUTCNT, which is raised before each write; both live outside
' the method and it never resets OUTCNT, so each call appends after whatever column was last
' written. DJOY07034F03DigitCode checks every code that is put into the first query without
' quotes, and any failure during the query run or the loop is rethrown with the method name in
' front of its message.
Imports System.Data.Odbc
Imports System.Runtime.InteropServices.Marshal

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The start and end years are compared with tb1.NENDO by BETWEEN, so both ends are included,
    ''' and they are only quote-escaped, so their text must match how NENDO compares in the
    ''' database. The prefecture code is required. For the insurer code, an empty string or Nothing
    ''' (VB treats Nothing = "" as True) selects every insurer. The method returns True once every
    ''' row has been written; on an error it throws instead, so False is never returned.
    ''' </summary>
    Public Function DJOY07034F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rtn As Boolean

        ' Reader over the DIV 10 rows; it stays open for the whole loop and is released in
        ' Finally.
        Dim MyOdrTB1 As OdbcDataReader
        ' Reader for the joined DIV 11 to 16 row of the current DIV 10 row; it is replaced on
        ' every pass.
        Dim MyOdrTB2 As OdbcDataReader

        Dim SQL As String = ""
        ' Rebuilt from empty for each DIV 10 row inside the loop.
        Dim SQL_2 As String = ""


        SQL = "Select "
        ' The tb1_ aliases are the names the loop reads back from MyOdrTB1, so renaming one here
        ' also needs the matching read changed.
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J0001 As tb1_J0001"
        SQL += ", tb1.J0011 As tb1_J0011"
        SQL += ", tb1.J0012 As tb1_J0012"
        SQL += ", tb1.J0013 As tb1_J0013"
        SQL += ", tb1.J0014 As tb1_J0014"
        SQL += ", tb1.J0015 As tb1_J0015"
        SQL += ", tb1.J0016 As tb1_J0016"
        SQL += ", tb1.J0017 As tb1_J0017"
        SQL += ", tb1.J0018 As tb1_J0018"
        SQL += ", tb1.J0019 As tb1_J0019"

        ' NENDO, TCD and HCD are selected a second time under the same aliases; both copies carry
        ' the same value, so a lookup by alias reads the same data whichever copy is found.
        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
        SQL += ", tb1.HCD  As tb1_HCD "

        ' Only the DIV 10 rows of this table are read here; the DIV 11 to 16 rows are fetched per
        ' row inside the loop.
        SQL += " from JISY08F31D As tb1 "
        ' An empty or Nothing insurer code reads every insurer of the prefecture; any other value
        ' also fixes tb1.HCD. A code made only of spaces is not empty here, so it takes the second
        ' branch and DigitCode throws on it after trimming. Both branches keep only rows whose HCD
        ' and TCD pair exists in 保険者マスタ, whose 報告マスタ row has J_FPD 1 (a missing row gives NULL and
        ' drops the row), and whose HCD is not one of 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '--------------------------- 2006/02/06

            SQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & DJOY07034F03DigitCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and " & "  tb1.DIV=10 and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            '--------------------------- 2006/02/06

            SQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & DJOY07034F03DigitCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and " & "  tb1.HCD=" & DJOY07034F03DigitCode(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  " & " and " & "  tb1.DIV=10 and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' This text is built before the Try, so an ArgumentException from DJOY07034F03DigitCode
        ' reaches the caller as is, without the method-name wrapping done in Catch.
        rtn = False

        ' Covers the query run and the whole loop, so any error from reading or formatting a row
        ' goes through Catch and Finally.
        Try

            MyOdrTB1 = dbj.ExecuteSql2(SQL)

            ' With no DIV 10 rows, the loop is skipped, nothing is written to JISYFDW, OUTCNT is
            ' unchanged and True is still returned.
            If MyOdrTB1.HasRows Then

                ' One pass per DIV 10 row: build and run the DIV 11 to 16 query, fill ALL, then
                ' raise OUTCNT and write one column of JISYFDW.
                Do Until MyOdrTB1.Read() = False

                    '2019/11/04 年度で開始日を決める
                    Dim 開始日年度 As Date = MyOdrTB1("tb1_NENDO")
                    ' The year key is read as a Date and written back as text for the t1.NENDO
                    ' literal of the second query; the slashes in the format come from the current
                    ' culture's date separator. A NENDO that will not convert to Date throws, and
                    ' Catch rethrows it.
                    Dim 開始年月F1 As String = 開始日年度.ToString("yyyy/MM/dd")

                    ' Reset so each DIV 10 row gets a query of its own.
                    SQL_2 = ""
                    SQL_2 += "SELECT "
                    ' Each of t1 to t6 returns the same ten columns, aliased with its own prefix
                    ' so that the reads below can tell them apart.
                    SQL_2 += "t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019" & ","
                    SQL_2 += "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019" & ","
                    SQL_2 += "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019" & ","
                    SQL_2 += "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019" & ","
                    SQL_2 += "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019" & ","
                    SQL_2 += "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of the same table, tied to one key by the WHERE that follows.
                    SQL_2 += " FROM JISY08F31D As t1,JISY08F31D As t2,JISY08F31D As t3,JISY08F31D As t4,JISY08F31D As t5,JISY08F31D As t6"
                    ' Every alias must share NENDO, TCD and HCD with t1, which pins all six rows
                    ' to a single key; the trailing AND joins this part to the next.
                    SQL_2 += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" & " AND "
                    ' The key comes from the current DIV 10 row, so any joined row found always
                    ' shares that row's year, prefecture and insurer.
                    SQL_2 += " t1.NENDO='" & 開始年月F1 & "' AND t1.TCD=" & MyOdrTB1("tb1_TCD") & " AND t1.HCD=" & MyOdrTB1("tb1_HCD")
                    ' SQL evaluates 01+10 through 06+10 as 11 through 16, so t1 to t6 are the
                    ' DIV 11 to 16 rows of one year, prefecture and insurer. The join yields a
                    ' row only when all six exist. If any is missing, every slot of ALL keeps its
                    ' start value.
                    SQL_2 += " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"

                    ' A reader left from the previous pass is released before the next query opens
                    ' a new one; Finally releases the last one.
                    If MyOdrTB2 IsNot Nothing Then MyOdrTB2.Dispose()
                    MyOdrTB2 = dbj.ExecuteSql2(SQL_2)

                    ' Slots 0 to 59 are used, in six blocks of ten. Each DIV 10 row starts with a
                    ' fresh array, so no value carries over from the previous row.
                    Dim ALL(0 To 60) As String
                    ' Only the amount slots are preset to "0". The J0001 slots (10k) and the J0017
                    ' slots (10k+7) get no start value and stay Nothing when the joined row is
                    ' missing or the column is null.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ALL(k) = "0"
                    Next
                    ' ALL layout: the row for DIV 11+k fills slots 10*k to 10*k+9. Slot 10*k
                    ' holds J0001, and slots 10*k+1 to 10*k+9 hold J0011 to J0019. For
                    ' example, t4_J0015 (DIV 14) goes to 30+5 = 35. A null column leaves its
                    ' slot at its start value ("0" for the amounts). Slot 60 is never written.
                    If MyOdrTB2.HasRows AndAlso MyOdrTB2.Read() Then
                        ' Only the first joined row is read. Each value assigned from the reader
                        ' is converted to String on the way into ALL.
                        If Not IsDBNull(MyOdrTB2("t1_J0001")) Then ALL(0) = MyOdrTB2("t1_J0001")
                        If Not IsDBNull(MyOdrTB2("t1_J0011")) Then ALL(1) = MyOdrTB2("t1_J0011")
                        If Not IsDBNull(MyOdrTB2("t1_J0012")) Then ALL(2) = MyOdrTB2("t1_J0012")
                        If Not IsDBNull(MyOdrTB2("t1_J0013")) Then ALL(3) = MyOdrTB2("t1_J0013")
                        If Not IsDBNull(MyOdrTB2("t1_J0014")) Then ALL(4) = MyOdrTB2("t1_J0014")
                        If Not IsDBNull(MyOdrTB2("t1_J0015")) Then ALL(5) = MyOdrTB2("t1_J0015")
                        If Not IsDBNull(MyOdrTB2("t1_J0016")) Then ALL(6) = MyOdrTB2("t1_J0016")
                        If Not IsDBNull(MyOdrTB2("t1_J0017")) Then ALL(7) = MyOdrTB2("t1_J0017")
                        If Not IsDBNull(MyOdrTB2("t1_J0018")) Then ALL(8) = MyOdrTB2("t1_J0018")
                        If Not IsDBNull(MyOdrTB2("t1_J0019")) Then ALL(9) = MyOdrTB2("t1_J0019")

                        If Not IsDBNull(MyOdrTB2("t2_J0001")) Then ALL(10) = MyOdrTB2("t2_J0001")
                        If Not IsDBNull(MyOdrTB2("t2_J0011")) Then ALL(11) = MyOdrTB2("t2_J0011")
                        If Not IsDBNull(MyOdrTB2("t2_J0012")) Then ALL(12) = MyOdrTB2("t2_J0012")
                        If Not IsDBNull(MyOdrTB2("t2_J0013")) Then ALL(13) = MyOdrTB2("t2_J0013")
                        If Not IsDBNull(MyOdrTB2("t2_J0014")) Then ALL(14) = MyOdrTB2("t2_J0014")
                        If Not IsDBNull(MyOdrTB2("t2_J0015")) Then ALL(15) = MyOdrTB2("t2_J0015")
                        If Not IsDBNull(MyOdrTB2("t2_J0016")) Then ALL(16) = MyOdrTB2("t2_J0016")
                        If Not IsDBNull(MyOdrTB2("t2_J0017")) Then ALL(17) = MyOdrTB2("t2_J0017")
                        If Not IsDBNull(MyOdrTB2("t2_J0018")) Then ALL(18) = MyOdrTB2("t2_J0018")
                        If Not IsDBNull(MyOdrTB2("t2_J0019")) Then ALL(19) = MyOdrTB2("t2_J0019")

                        If Not IsDBNull(MyOdrTB2("t3_J0001")) Then ALL(20) = MyOdrTB2("t3_J0001")
                        If Not IsDBNull(MyOdrTB2("t3_J0011")) Then ALL(21) = MyOdrTB2("t3_J0011")
                        If Not IsDBNull(MyOdrTB2("t3_J0012")) Then ALL(22) = MyOdrTB2("t3_J0012")
                        If Not IsDBNull(MyOdrTB2("t3_J0013")) Then ALL(23) = MyOdrTB2("t3_J0013")
                        If Not IsDBNull(MyOdrTB2("t3_J0014")) Then ALL(24) = MyOdrTB2("t3_J0014")
                        If Not IsDBNull(MyOdrTB2("t3_J0015")) Then ALL(25) = MyOdrTB2("t3_J0015")
                        If Not IsDBNull(MyOdrTB2("t3_J0016")) Then ALL(26) = MyOdrTB2("t3_J0016")
                        If Not IsDBNull(MyOdrTB2("t3_J0017")) Then ALL(27) = MyOdrTB2("t3_J0017")
                        If Not IsDBNull(MyOdrTB2("t3_J0018")) Then ALL(28) = MyOdrTB2("t3_J0018")
                        If Not IsDBNull(MyOdrTB2("t3_J0019")) Then ALL(29) = MyOdrTB2("t3_J0019")

                        If Not IsDBNull(MyOdrTB2("t4_J0001")) Then ALL(30) = MyOdrTB2("t4_J0001")
                        If Not IsDBNull(MyOdrTB2("t4_J0011")) Then ALL(31) = MyOdrTB2("t4_J0011")
                        If Not IsDBNull(MyOdrTB2("t4_J0012")) Then ALL(32) = MyOdrTB2("t4_J0012")
                        If Not IsDBNull(MyOdrTB2("t4_J0013")) Then ALL(33) = MyOdrTB2("t4_J0013")
                        If Not IsDBNull(MyOdrTB2("t4_J0014")) Then ALL(34) = MyOdrTB2("t4_J0014")
                        If Not IsDBNull(MyOdrTB2("t4_J0015")) Then ALL(35) = MyOdrTB2("t4_J0015")
                        If Not IsDBNull(MyOdrTB2("t4_J0016")) Then ALL(36) = MyOdrTB2("t4_J0016")
                        If Not IsDBNull(MyOdrTB2("t4_J0017")) Then ALL(37) = MyOdrTB2("t4_J0017")
                        If Not IsDBNull(MyOdrTB2("t4_J0018")) Then ALL(38) = MyOdrTB2("t4_J0018")
                        If Not IsDBNull(MyOdrTB2("t4_J0019")) Then ALL(39) = MyOdrTB2("t4_J0019")

                        If Not IsDBNull(MyOdrTB2("t5_J0001")) Then ALL(40) = MyOdrTB2("t5_J0001")
                        If Not IsDBNull(MyOdrTB2("t5_J0011")) Then ALL(41) = MyOdrTB2("t5_J0011")
                        If Not IsDBNull(MyOdrTB2("t5_J0012")) Then ALL(42) = MyOdrTB2("t5_J0012")
                        If Not IsDBNull(MyOdrTB2("t5_J0013")) Then ALL(43) = MyOdrTB2("t5_J0013")
                        If Not IsDBNull(MyOdrTB2("t5_J0014")) Then ALL(44) = MyOdrTB2("t5_J0014")
                        If Not IsDBNull(MyOdrTB2("t5_J0015")) Then ALL(45) = MyOdrTB2("t5_J0015")
                        If Not IsDBNull(MyOdrTB2("t5_J0016")) Then ALL(46) = MyOdrTB2("t5_J0016")
                        If Not IsDBNull(MyOdrTB2("t5_J0017")) Then ALL(47) = MyOdrTB2("t5_J0017")
                        If Not IsDBNull(MyOdrTB2("t5_J0018")) Then ALL(48) = MyOdrTB2("t5_J0018")
                        If Not IsDBNull(MyOdrTB2("t5_J0019")) Then ALL(49) = MyOdrTB2("t5_J0019")

                        If Not IsDBNull(MyOdrTB2("t6_J0001")) Then ALL(50) = MyOdrTB2("t6_J0001")
                        If Not IsDBNull(MyOdrTB2("t6_J0011")) Then ALL(51) = MyOdrTB2("t6_J0011")
                        If Not IsDBNull(MyOdrTB2("t6_J0012")) Then ALL(52) = MyOdrTB2("t6_J0012")
                        If Not IsDBNull(MyOdrTB2("t6_J0013")) Then ALL(53) = MyOdrTB2("t6_J0013")
                        If Not IsDBNull(MyOdrTB2("t6_J0014")) Then ALL(54) = MyOdrTB2("t6_J0014")
                        If Not IsDBNull(MyOdrTB2("t6_J0015")) Then ALL(55) = MyOdrTB2("t6_J0015")
                        If Not IsDBNull(MyOdrTB2("t6_J0016")) Then ALL(56) = MyOdrTB2("t6_J0016")
                        If Not IsDBNull(MyOdrTB2("t6_J0017")) Then ALL(57) = MyOdrTB2("t6_J0017")
                        If Not IsDBNull(MyOdrTB2("t6_J0018")) Then ALL(58) = MyOdrTB2("t6_J0018")
                        If Not IsDBNull(MyOdrTB2("t6_J0019")) Then ALL(59) = MyOdrTB2("t6_J0019")

                    End If

                    ' The J0001 values of DIV 11 to 16, from slots 0, 10, 20, 30, 40 and 50, feed
                    ' lot fields 48 to 53 in that order.
                    Dim t_PC As String = ALL(0)
                    Dim t_W1 As String = ALL(10)
                    Dim t_W2 As String = ALL(20)
                    Dim t_W3 As String = ALL(30)
                    Dim t_W4 As String = ALL(40)
                    Dim t_W5 As String = ALL(50)

                    ' The group letter gives the DIV: P for 11, S for 12, A for 13, B for 14, C
                    ' for 15 and D for 16. The last digit n gives column J001n, read from slot
                    ' 10k+n; for example, t_B13 is slot 33, J0013 of DIV 14.
                    Dim t_P1 As String = ALL(1)
                    Dim t_S1 As String = ALL(11)
                    Dim t_A11 As String = ALL(21)
                    Dim t_B11 As String = ALL(31)
                    Dim t_C11 As String = ALL(41)
                    Dim t_D11 As String = ALL(51)

                    Dim t_P2 As String = ALL(2)
                    Dim t_S2 As String = ALL(12)
                    Dim t_A12 As String = ALL(22)
                    Dim t_B12 As String = ALL(32)
                    Dim t_C12 As String = ALL(42)
                    Dim t_D12 As String = ALL(52)

                    Dim t_P3 As String = ALL(3)
                    Dim t_S3 As String = ALL(13)
                    Dim t_A13 As String = ALL(23)
                    Dim t_B13 As String = ALL(33)
                    Dim t_C13 As String = ALL(43)
                    Dim t_D13 As String = ALL(53)

                    Dim t_P4 As String = ALL(4)
                    Dim t_S4 As String = ALL(14)
                    Dim t_A14 As String = ALL(24)
                    Dim t_B14 As String = ALL(34)
                    Dim t_C14 As String = ALL(44)
                    Dim t_D14 As String = ALL(54)

                    Dim t_P5 As String = ALL(5)
                    Dim t_S5 As String = ALL(15)
                    Dim t_A15 As String = ALL(25)
                    Dim t_B15 As String = ALL(35)
                    Dim t_C15 As String = ALL(45)
                    Dim t_D15 As String = ALL(55)

                    Dim t_P6 As String = ALL(6)
                    Dim t_S6 As String = ALL(16)
                    Dim t_A16 As String = ALL(26)
                    Dim t_B16 As String = ALL(36)
                    Dim t_C16 As String = ALL(46)
                    Dim t_D16 As String = ALL(56)

                    Dim t_P7 As String = ALL(7)
                    Dim t_S7 As String = ALL(17)
                    Dim t_A17 As String = ALL(27)
                    Dim t_B17 As String = ALL(37)
                    Dim t_C17 As String = ALL(47)
                    Dim t_D17 As String = ALL(57)

                    Dim t_P8 As String = ALL(8)
                    Dim t_S8 As String = ALL(18)
                    Dim t_A18 As String = ALL(28)
                    Dim t_B18 As String = ALL(38)
                    Dim t_C18 As String = ALL(48)
                    Dim t_D18 As String = ALL(58)

                    Dim t_P9 As String = ALL(9)
                    Dim t_S9 As String = ALL(19)
                    Dim t_A19 As String = ALL(29)
                    Dim t_B19 As String = ALL(39)
                    Dim t_C19 As String = ALL(49)
                    Dim t_D19 As String = ALL(59)

                    ' One output column per DIV 10 row. OUTCNT is raised before any field is
                    ' written, so a failure partway through a row leaves a partly filled column
                    ' counted.
                    OUTCNT += 1
                    ' ReDim Preserve may change only the last bound, so the rows stay 0 to 200
                    ' while the column count grows by one on each pass. Earlier columns keep their
                    ' values, and the array is reallocated each time.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year taken from NENDO; for example, a date in 2019 gives "19".
                    ' Date.Parse reads the raw value by the current culture.
                    JISYFDW(0, OUTCNT) = Date.Parse(MyOdrTB1("tb1_NENDO")).ToString("yy")                                               '年度(西暦)
                    ' Val reads the leading number of the code, so "7" gives "07" and "13" stays
                    ' "13"; a value of three or more digits keeps all its digits.
                    JISYFDW(1, OUTCNT) = Val(MyOdrTB1("tb1_TCD")).ToString("00")                                                        '都道府県コード
                    ' Same for the insurer code: 12 gives "012", while 1234 keeps all four digits.
                    JISYFDW(2, OUTCNT) = Val(MyOdrTB1("tb1_HCD")).ToString("000")                                                       '保険者コード
                    ' The same constant is written for every column this method produces.
                    JISYFDW(3, OUTCNT) = "03"                                                                                           'データ識別
                    ' The day the method runs, not a date from the data. It is read again for each
                    ' row, so a run that crosses midnight can mix two values.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                                                  '作成年月日
                    ' The 保険者マスタ DIV is read by HCD and TCD. A result Val cannot read as a number
                    ' becomes "0", and a value of 10 or more keeps all its digits.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MyOdrTB1("tb1_HCD") & " and TCD=" & MyOdrTB1("tb1_TCD"))).ToString("0")                '市町村コード
                    ' Fields 7 to 46, 54 to 76 and 140 to 200 of the column get no value from this
                    ' method.
                    JISYFDW(6, OUTCNT) = Space(84)                                                                                      '予備


                    ' Lot field of the DIV 10 row. A value measured by LenB at under 10 gets
                    ' trailing spaces up to 10, and a longer value is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(MyOdrTB1("tb1_J0001")) < 10,
                                              MyOdrTB1("tb1_J0001") & Space(10 - LenB(MyOdrTB1("tb1_J0001"))),
                                              MyOdrTB1("tb1_J0001"))                                                                    'ロットバン
                    ' Sign layout of every amount field: "0" and then 12 digits when the value is
                    ' zero or more, otherwise "-" and then 12 digits of the absolute value. For
                    ' example, 56 gives "0000000000056" and -1234 gives "-000000001234". The
                    ' format pads but never cuts, so a value of 13 or more digits makes the field
                    ' longer, and any fraction is rounded away.
                    JISYFDW(77, OUTCNT) = If(MyOdrTB1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0011"))).ToString("000000000000"))                                           '療養の給付（件数）
                    JISYFDW(78, OUTCNT) = If(MyOdrTB1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0012"))).ToString("000000000000"))                                           '療養の給付（日数）
                    JISYFDW(79, OUTCNT) = If(MyOdrTB1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0013"))).ToString("000000000000"))                                           '療養の給付（金額）
                    JISYFDW(80, OUTCNT) = If(MyOdrTB1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0014"))).ToString("000000000000"))                                           '２０条（件数）
                    JISYFDW(81, OUTCNT) = If(MyOdrTB1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0015"))).ToString("000000000000"))                                           '２０条（日数）
                    JISYFDW(82, OUTCNT) = If(MyOdrTB1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0016"))).ToString("000000000000"))                                           '２０条（金額）
                    ' The value is multiplied by 100000 before formatting, so five decimal places
                    ' become whole digits: 0.9 becomes 90000 and is written as "0000000090000". A
                    ' sixth decimal place or beyond is rounded away by the format.
                    JISYFDW(83, OUTCNT) = If(MyOdrTB1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0017") * 100000)).ToString("000000000000"))              'キョウテイバイリツ
                    JISYFDW(84, OUTCNT) = If(MyOdrTB1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0018"))).ToString("000000000000"))                                           'ジュウイチジョウ（件数）
                    JISYFDW(85, OUTCNT) = If(MyOdrTB1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyOdrTB1("tb1_J0019"))).ToString("000000000000"))                                           'ジュウイチジョウ（日数）

                    ' Same padding as field 47, applied to J0001 of DIV 11.
                    JISYFDW(48, OUTCNT) = If(LenB(t_PC) < 10,
                                              t_PC & Space(10 - LenB(t_PC)),
                                              t_PC)                                                                                     'ロットバン
                    ' Fields 86 to 94 hold J0011 to J0019 of DIV 11. Each later block of nine
                    ' moves on one DIV: 95 for DIV 12, 104 for DIV 13, 113 for DIV 14, 122 for
                    ' DIV 15 and 131 for DIV 16, ending at 139. An amount not filled, from a null
                    ' column or a missing DIV row, is still "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(t_P1 >= 0, "0" & Math.Abs(Decimal.Parse(t_P1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_P1)).ToString("000000000000"))                                                           '療養の給付（件数）
                    JISYFDW(87, OUTCNT) = If(t_P2 >= 0, "0" & Math.Abs(Decimal.Parse(t_P2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_P2)).ToString("000000000000"))                                                           '療養の給付（日数）
                    JISYFDW(88, OUTCNT) = If(t_P3 >= 0, "0" & Math.Abs(Decimal.Parse(t_P3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_P3)).ToString("000000000000"))                                                           '療養の給付（金額）
                    JISYFDW(89, OUTCNT) = If(t_P4 >= 0, "0" & Math.Abs(Decimal.Parse(t_P4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_P4)).ToString("000000000000"))                                                           '２０条（件数）
                    JISYFDW(90, OUTCNT) = If(t_P5 >= 0, "0" & Math.Abs(Decimal.Parse(t_P5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_P5)).ToString("000000000000"))                                                           '２０条（日数）
                    JISYFDW(91, OUTCNT) = If(t_P6 >= 0, "0" & Math.Abs(Decimal.Parse(t_P6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_P6)).ToString("000000000000"))                                                           '２０条（金額）
                    ' Rate of DIV 11, scaled by 100000 like field 83.
                    JISYFDW(92, OUTCNT) = If(t_P7 >= 0, "0" & Math.Abs(Decimal.Parse(t_P7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_P7 * 100000)).ToString("000000000000"))                                               'キョウテイバイリツ
                    JISYFDW(93, OUTCNT) = If(t_P8 >= 0, "0" & Math.Abs(Decimal.Parse(t_P8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_P8)).ToString("000000000000"))                                                           'ジュウイチジョウ（件数）
                    JISYFDW(94, OUTCNT) = If(t_P9 >= 0, "0" & Math.Abs(Decimal.Parse(t_P9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_P9)).ToString("000000000000"))                                                           'ジュウイチジョウ（日数）

                    ' Lot field for DIV 12; fields 49 to 53 follow DIV 12 to 16 in order.
                    JISYFDW(49, OUTCNT) = If(LenB(t_W1) < 10,
                                              t_W1 & Space(10 - LenB(t_W1)),
                                              t_W1)                                                                                     'ロットバン
                    ' Amounts of DIV 12, from slots 11 to 19, in the same order and sign layout as
                    ' fields 77 to 85.
                    JISYFDW(95, OUTCNT) = If(t_S1 >= 0, "0" & Math.Abs(Decimal.Parse(t_S1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_S1)).ToString("000000000000"))                                                           '療養の給付（件数）
                    JISYFDW(96, OUTCNT) = If(t_S2 >= 0, "0" & Math.Abs(Decimal.Parse(t_S2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_S2)).ToString("000000000000"))                                                           '療養の給付（日数）
                    JISYFDW(97, OUTCNT) = If(t_S3 >= 0, "0" & Math.Abs(Decimal.Parse(t_S3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_S3)).ToString("000000000000"))                                                           '療養の給付（金額）
                    JISYFDW(98, OUTCNT) = If(t_S4 >= 0, "0" & Math.Abs(Decimal.Parse(t_S4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_S4)).ToString("000000000000"))                                                           '２０条（件数）
                    JISYFDW(99, OUTCNT) = If(t_S5 >= 0, "0" & Math.Abs(Decimal.Parse(t_S5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_S5)).ToString("000000000000"))                                                           '２０条（日数）
                    JISYFDW(100, OUTCNT) = If(t_S6 >= 0, "0" & Math.Abs(Decimal.Parse(t_S6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_S6)).ToString("000000000000"))                                                          '２０条（金額）
                    ' Rate of DIV 12, scaled by 100000 like the other rate fields.
                    JISYFDW(101, OUTCNT) = If(t_S7 >= 0, "0" & Math.Abs(Decimal.Parse(t_S7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_S7 * 100000)).ToString("000000000000"))                                              'キョウテイバイリツ
                    JISYFDW(102, OUTCNT) = If(t_S8 >= 0, "0" & Math.Abs(Decimal.Parse(t_S8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_S8)).ToString("000000000000"))                                                          'ジュウイチジョウ（件数）
                    JISYFDW(103, OUTCNT) = If(t_S9 >= 0, "0" & Math.Abs(Decimal.Parse(t_S9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_S9)).ToString("000000000000"))                                                          'ジュウイチジョウ（日数）

                    ' Lot field for DIV 13, from slot 20.
                    JISYFDW(50, OUTCNT) = If(LenB(t_W2) < 10,
                                              t_W2 & Space(10 - LenB(t_W2)),
                                              t_W2)                                                                                     'ロットバン
                    ' Nine amounts of DIV 13, from slots 21 to 29.
                    JISYFDW(104, OUTCNT) = If(t_A11 >= 0, "0" & Math.Abs(Decimal.Parse(t_A11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_A11)).ToString("000000000000"))                                                       '療養の給付（件数）
                    JISYFDW(105, OUTCNT) = If(t_A12 >= 0, "0" & Math.Abs(Decimal.Parse(t_A12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_A12)).ToString("000000000000"))                                                       '療養の給付（日数）
                    JISYFDW(106, OUTCNT) = If(t_A13 >= 0, "0" & Math.Abs(Decimal.Parse(t_A13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_A13)).ToString("000000000000"))                                                       '療養の給付（金額）
                    JISYFDW(107, OUTCNT) = If(t_A14 >= 0, "0" & Math.Abs(Decimal.Parse(t_A14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_A14)).ToString("000000000000"))                                                       '２０条（件数）
                    JISYFDW(108, OUTCNT) = If(t_A15 >= 0, "0" & Math.Abs(Decimal.Parse(t_A15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_A15)).ToString("000000000000"))                                                       '２０条（日数）
                    JISYFDW(109, OUTCNT) = If(t_A16 >= 0, "0" & Math.Abs(Decimal.Parse(t_A16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_A16)).ToString("000000000000"))                                                       '２０条（金額）
                    ' Rate of DIV 13, scaled by 100000.
                    JISYFDW(110, OUTCNT) = If(t_A17 >= 0, "0" & Math.Abs(Decimal.Parse(t_A17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_A17 * 100000)).ToString("000000000000"))                                           'キョウテイバイリツ
                    JISYFDW(111, OUTCNT) = If(t_A18 >= 0, "0" & Math.Abs(Decimal.Parse(t_A18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_A18)).ToString("000000000000"))                                                       'ジュウイチジョウ（件数）
                    JISYFDW(112, OUTCNT) = If(t_A19 >= 0, "0" & Math.Abs(Decimal.Parse(t_A19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_A19)).ToString("000000000000"))                                                       'ジュウイチジョウ（日数）

                    ' Lot field for DIV 14, from slot 30.
                    JISYFDW(51, OUTCNT) = If(LenB(t_W3) < 10,
                                              t_W3 & Space(10 - LenB(t_W3)),
                                              t_W3)                                                                                     'ロットバン
                    ' Nine amounts of DIV 14, from slots 31 to 39.
                    JISYFDW(113, OUTCNT) = If(t_B11 >= 0, "0" & Math.Abs(Decimal.Parse(t_B11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_B11)).ToString("000000000000"))                                                       '療養の給付（件数）
                    JISYFDW(114, OUTCNT) = If(t_B12 >= 0, "0" & Math.Abs(Decimal.Parse(t_B12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_B12)).ToString("000000000000"))                                                       '療養の給付（日数）
                    JISYFDW(115, OUTCNT) = If(t_B13 >= 0, "0" & Math.Abs(Decimal.Parse(t_B13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_B13)).ToString("000000000000"))                                                       '療養の給付（金額）
                    JISYFDW(116, OUTCNT) = If(t_B14 >= 0, "0" & Math.Abs(Decimal.Parse(t_B14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_B14)).ToString("000000000000"))                                                       '２０条（件数）
                    JISYFDW(117, OUTCNT) = If(t_B15 >= 0, "0" & Math.Abs(Decimal.Parse(t_B15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_B15)).ToString("000000000000"))                                                       '２０条（日数）
                    JISYFDW(118, OUTCNT) = If(t_B16 >= 0, "0" & Math.Abs(Decimal.Parse(t_B16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_B16)).ToString("000000000000"))                                                       '２０条（金額）
                    ' Rate of DIV 14, scaled by 100000.
                    JISYFDW(119, OUTCNT) = If(t_B17 >= 0, "0" & Math.Abs(Decimal.Parse(t_B17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_B17 * 100000)).ToString("000000000000"))                                           'キョウテイバイリツ
                    JISYFDW(120, OUTCNT) = If(t_B18 >= 0, "0" & Math.Abs(Decimal.Parse(t_B18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_B18)).ToString("000000000000"))                                                       'ジュウイチジョウ（件数）
                    JISYFDW(121, OUTCNT) = If(t_B19 >= 0, "0" & Math.Abs(Decimal.Parse(t_B19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_B19)).ToString("000000000000"))                                                       'ジュウイチジョウ（日数）

                    ' Lot field for DIV 15, from slot 40.
                    JISYFDW(52, OUTCNT) = If(LenB(t_W4) < 10,
                                              t_W4 & Space(10 - LenB(t_W4)),
                                              t_W4)                                                                                     'ロットバン
                    ' Nine amounts of DIV 15, from slots 41 to 49.
                    JISYFDW(122, OUTCNT) = If(t_C11 >= 0, "0" & Math.Abs(Decimal.Parse(t_C11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_C11)).ToString("000000000000"))                                                       '療養の給付（件数）
                    JISYFDW(123, OUTCNT) = If(t_C12 >= 0, "0" & Math.Abs(Decimal.Parse(t_C12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_C12)).ToString("000000000000"))                                                       '療養の給付（日数）
                    JISYFDW(124, OUTCNT) = If(t_C13 >= 0, "0" & Math.Abs(Decimal.Parse(t_C13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_C13)).ToString("000000000000"))                                                       '療養の給付（金額）
                    JISYFDW(125, OUTCNT) = If(t_C14 >= 0, "0" & Math.Abs(Decimal.Parse(t_C14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_C14)).ToString("000000000000"))                                                       '２０条（件数）
                    JISYFDW(126, OUTCNT) = If(t_C15 >= 0, "0" & Math.Abs(Decimal.Parse(t_C15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_C15)).ToString("000000000000"))                                                       '２０条（日数）
                    JISYFDW(127, OUTCNT) = If(t_C16 >= 0, "0" & Math.Abs(Decimal.Parse(t_C16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_C16)).ToString("000000000000"))                                                       '２０条（金額）
                    ' Rate of DIV 15, scaled by 100000.
                    JISYFDW(128, OUTCNT) = If(t_C17 >= 0, "0" & Math.Abs(Decimal.Parse(t_C17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_C17 * 100000)).ToString("000000000000"))                                           'キョウテイバイリツ
                    JISYFDW(129, OUTCNT) = If(t_C18 >= 0, "0" & Math.Abs(Decimal.Parse(t_C18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_C18)).ToString("000000000000"))                                                       'ジュウイチジョウ（件数）
                    JISYFDW(130, OUTCNT) = If(t_C19 >= 0, "0" & Math.Abs(Decimal.Parse(t_C19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_C19)).ToString("000000000000"))                                                       'ジュウイチジョウ（日数）

                    ' Lot field for DIV 16, from slot 50.
                    JISYFDW(53, OUTCNT) = If(LenB(t_W5) < 10,
                                              t_W5 & Space(10 - LenB(t_W5)),
                                              t_W5)                                                                                     'ロットバン
                    ' Nine amounts of DIV 16, from slots 51 to 59.
                    JISYFDW(131, OUTCNT) = If(t_D11 >= 0, "0" & Math.Abs(Decimal.Parse(t_D11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_D11)).ToString("000000000000"))                                                       '療養の給付（件数）
                    JISYFDW(132, OUTCNT) = If(t_D12 >= 0, "0" & Math.Abs(Decimal.Parse(t_D12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_D12)).ToString("000000000000"))                                                       '療養の給付（日数）
                    JISYFDW(133, OUTCNT) = If(t_D13 >= 0, "0" & Math.Abs(Decimal.Parse(t_D13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_D13)).ToString("000000000000"))                                                       '療養の給付（金額）
                    JISYFDW(134, OUTCNT) = If(t_D14 >= 0, "0" & Math.Abs(Decimal.Parse(t_D14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_D14)).ToString("000000000000"))                                                       '２０条（件数）
                    JISYFDW(135, OUTCNT) = If(t_D15 >= 0, "0" & Math.Abs(Decimal.Parse(t_D15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_D15)).ToString("000000000000"))                                                       '２０条（日数）
                    JISYFDW(136, OUTCNT) = If(t_D16 >= 0, "0" & Math.Abs(Decimal.Parse(t_D16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_D16)).ToString("000000000000"))                                                       '２０条（金額）
                    ' Rate of DIV 16, scaled by 100000.
                    JISYFDW(137, OUTCNT) = If(t_D17 >= 0, "0" & Math.Abs(Decimal.Parse(t_D17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_D17 * 100000)).ToString("000000000000"))                                           'キョウテイバイリツ
                    JISYFDW(138, OUTCNT) = If(t_D18 >= 0, "0" & Math.Abs(Decimal.Parse(t_D18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_D18)).ToString("000000000000"))                                                       'ジュウイチジョウ（件数）
                    ' Last field written for the column; the loop then reads the next DIV 10 row.
                    JISYFDW(139, OUTCNT) = If(t_D19 >= 0, "0" & Math.Abs(Decimal.Parse(t_D19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t_D19)).ToString("000000000000"))                                                       'ジュウイチジョウ（日数）

                Loop

            End If

            '### 20130820 著しく長い処理
        Catch oExcept As Exception

            ' Keeps the original exception as InnerException and puts the method name before its
            ' message. Nothing is undone, so columns already written to JISYFDW and the raised
            ' OUTCNT remain.
            Throw New Exception("DJOY07034F03 " & oExcept.Message, oExcept)

        Finally
            ' Runs on success and on failure. It releases the last DIV 11 to 16 reader first, then
            ' the DIV 10 reader.
            If MyOdrTB2 IsNot Nothing Then MyOdrTB2.Dispose()

            If MyOdrTB1 IsNot Nothing Then
                MyOdrTB1.Dispose()
            End If

        End Try
        ' Reached only when the Try finished without error.
        rtn = True
        Return rtn

    End Function

    ''' <summary>
    ''' Checks a prefecture or insurer code before it is placed without quotes into the first query.
    ''' After trimming, it must be non-empty and made only of the characters 0 to 9. For example, "
    ''' 13 " returns "13", while "1a", "" and Nothing throw ArgumentException with the raw code in
    ''' the message.
    ''' </summary>
    Private Shared Function DJOY07034F03DigitCode(ByVal code As String) As String
        ' Nothing is read as empty, so it reaches the empty check instead of failing on Trim.
        Dim s As String = If(code, "").Trim()
        If s.Length = 0 Then
            Throw New ArgumentException("DJOY07034F03 code: " & code)
        End If
        ' Compares character codes, so only the ASCII digits pass; a sign, a decimal point, an
        ' inner space or a full-width digit is rejected.
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("DJOY07034F03 code: " & code)
            End If
        Next
        ' The trimmed text is returned, not a number, so a leading zero such as in "013" reaches
        ' the SQL as written.
        Return s
    End Function


End Class
