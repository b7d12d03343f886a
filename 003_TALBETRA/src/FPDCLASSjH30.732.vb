' Builds fixed-width record fields from table JISY09F21. One query picks the rows with DIV 31 for
' a year range, one prefecture code and, optionally, one insurer code. For each of those rows, a
' second query fetches the six rows with DIV 32 to 37 that share its NENDO, TCD and HCD. The
' values are flattened into a 55-slot string array, copied into named locals, formatted to fixed
' widths, and written into the class-level array JISYFDW at the column given by the counter
' OUTCNT. OUTCNT and JISYFDW are grown and not reset here, so each call appends its records after
' whatever was already there. Both readers come from dbj.ExecuteSql2 and are disposed in the
' Finally block whether the loop finishes or fails.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds are compared as text in a BETWEEN, so both ends are inclusive. The
    ''' prefecture and insurer codes go through Long.Parse while the SQL is built, which happens
    ''' before the Try. A non-numeric code therefore throws a FormatException without the
    ''' method-name prefix that the Catch adds. An empty insurer code selects every insurer in the
    ''' prefecture. The method returns True after all rows are processed; any failure inside the Try
    ''' reaches the caller as an exception.
    ''' </summary>
    Public Function DJOY08021F05(g開始年度 As String,
                                    g終了年度 As String,
                                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                    gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' DR1 is the outer reader over the DIV 31 rows and DR2 is the inner reader for each row's
        ' companions. Both are declared outside the Try so that Finally can dispose them.
        Dim DR1 As OdbcDataReader = Nothing
        Dim DR2 As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSubSQL As String = ""

        ' Every column gets a tb1_ alias, and the loop reads the row only through these aliases,
        ' so renaming an alias means changing each DR1 lookup as well.
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        ' These repeat the aliases of the first three columns over the same source columns, so a
        ' lookup by name gets the same value whichever copy the reader finds.
        strSQL &= ", tb1.NENDO  As tb1_NENDO "       'ﾁｪｯｸ用
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "

        strSQL &= " from JISY09F21 As tb1 "
        ' The two branches differ only in the extra HCD condition. Any change to the shared
        ' conditions has to be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year text are doubled so that they stay inside the SQL
            ' literals. The TCD is emitted as a bare number, so "013" becomes 13. A row is kept
            ' only if 保険者マスタ has a row with its HCD and TCD, its 報告マスタ row has J_FPD = 1, and its
            ' HCD is none of the fourteen values 901 to 914 listed one by one.
            strSQL &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "  and   tb1.DIV=31" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This branch is the same as the one above plus an exact HCD match. The insurer code
            ' is normalised by Long.Parse, so "0042" becomes HCD=42.
            strSQL &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "   and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                & "   and   tb1.DIV=31" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result stays False until the assignment after the Try. Because the Catch rethrows, a
        ' caller only ever sees True or an exception.
        DJOY08021F05 = False

        Try
            ' A failure here or anywhere in the loop is caught below and rethrown with the method
            ' name in front.
            DR1 = dbj.ExecuteSql2(strSQL)

            ' When no row matches, nothing is appended, OUTCNT is left unchanged and the method
            ' still returns True.
            If DR1.HasRows = True Then
                Do While DR1.Read
                    ' D1_NENDO is used only to put the year into the companion query as
                    ' yyyy/MM/dd. In a .NET custom format the "/" becomes the current culture's
                    ' date separator, so the literal depends on the thread culture.
                    Dim D1_NENDO As Date = CDate(DR1("tb1_NENDO"))

                    strSubSQL = ""

                    'DIV=01-06を連結
                    strSubSQL &= "" _
                        & "SELECT" _
                            & " t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019" _
                            & ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019" _
                            & ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019" _
                            & ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019" _
                            & ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019" _
                            & ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The same table is joined six times, with one alias per DIV value, so a
                    ' single row carries all six companion records side by side.
                    strSubSQL &= "" _
                        & " FROM JISY09F21 As t1,JISY09F21 As t2,JISY09F21 As t3,JISY09F21 As t4,JISY09F21 As t5,JISY09F21 As t6"
                    ' t2 to t6 are tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current outer row. The TCD and HCD values are concatenated unquoted, exactly
                    ' as DR1 returns them.
                    strSubSQL &= "" _
                        & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                        & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                        & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                        & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                        & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                        & " AND  t1.NENDO='" & D1_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR1("tb1_TCD") & " AND t1.HCD=" & DR1("tb1_HCD")
                    ' Each DIV=31 row is expected to have matching rows with DIV 32 through 37
                    ' (01+31 … 06+31) for the same NENDO, TCD and HCD. These are inner joins, so
                    ' if any one of the six is absent the query returns no row and every slot of
                    ' W_J0001 keeps its start value.
                    strSubSQL &= " AND t1.DIV=01+31 AND t2.DIV=02+31 AND t3.DIV=03+31 AND t4.DIV=04+31 AND t5.DIV=05+31 AND t6.DIV=06+31"
                    ' This releases the reader from the previous outer row before a new one
                    ' replaces it. The reader from the last row is released in Finally.
                    If DR2 IsNot Nothing Then DR2.Dispose()
                    DR2 = dbj.ExecuteSql2(strSubSQL)

                    ' The slots run from 0 to 54, and each alias fills nine consecutive slots in
                    ' the order J0001, J0011 to J0015, J0017, J0018, J0019. The slot number is 9 ×
                    ' (alias number − 1) + position. For example, t4_J0015 lands in 9 × 3 + 5 =
                    ' 32. Slot 54 is never written.
                    Dim W_J0001() As String = New String(54) {}
                    ' Only the listed slots start as "0". The six J0001 slots (0, 9, 18, 27, 36,
                    ' 45), the six J0017 slots (6, 15, 24, 33, 42, 51) and slot 54 start as
                    ' Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        W_J0001(k) = "0"
                    Next
                    ' Only the first joined row is read. If the join yields more than one row, the
                    ' others are ignored.
                    If DR2.HasRows = True AndAlso DR2.Read() Then
                        ' A NULL column leaves its slot at the start value ("0" for an amount)
                        ' rather than storing DBNull.
                        If Not IsDBNull(DR2("t1_J0001")) Then W_J0001(0) = DR2("t1_J0001")
                        If Not IsDBNull(DR2("t1_J0011")) Then W_J0001(1) = DR2("t1_J0011")
                        If Not IsDBNull(DR2("t1_J0012")) Then W_J0001(2) = DR2("t1_J0012")
                        If Not IsDBNull(DR2("t1_J0013")) Then W_J0001(3) = DR2("t1_J0013")
                        If Not IsDBNull(DR2("t1_J0014")) Then W_J0001(4) = DR2("t1_J0014")
                        If Not IsDBNull(DR2("t1_J0015")) Then W_J0001(5) = DR2("t1_J0015")
                        If Not IsDBNull(DR2("t1_J0017")) Then W_J0001(6) = DR2("t1_J0017")
                        If Not IsDBNull(DR2("t1_J0018")) Then W_J0001(7) = DR2("t1_J0018")
                        If Not IsDBNull(DR2("t1_J0019")) Then W_J0001(8) = DR2("t1_J0019")

                        ' The t2 block starts at slot 9; each later alias starts nine slots
                        ' further on.
                        If Not IsDBNull(DR2("t2_J0001")) Then W_J0001(9) = DR2("t2_J0001")
                        If Not IsDBNull(DR2("t2_J0011")) Then W_J0001(10) = DR2("t2_J0011")
                        If Not IsDBNull(DR2("t2_J0012")) Then W_J0001(11) = DR2("t2_J0012")
                        If Not IsDBNull(DR2("t2_J0013")) Then W_J0001(12) = DR2("t2_J0013")
                        If Not IsDBNull(DR2("t2_J0014")) Then W_J0001(13) = DR2("t2_J0014")
                        If Not IsDBNull(DR2("t2_J0015")) Then W_J0001(14) = DR2("t2_J0015")
                        If Not IsDBNull(DR2("t2_J0017")) Then W_J0001(15) = DR2("t2_J0017")
                        If Not IsDBNull(DR2("t2_J0018")) Then W_J0001(16) = DR2("t2_J0018")
                        If Not IsDBNull(DR2("t2_J0019")) Then W_J0001(17) = DR2("t2_J0019")

                        If Not IsDBNull(DR2("t3_J0001")) Then W_J0001(18) = DR2("t3_J0001")
                        If Not IsDBNull(DR2("t3_J0011")) Then W_J0001(19) = DR2("t3_J0011")
                        If Not IsDBNull(DR2("t3_J0012")) Then W_J0001(20) = DR2("t3_J0012")
                        If Not IsDBNull(DR2("t3_J0013")) Then W_J0001(21) = DR2("t3_J0013")
                        If Not IsDBNull(DR2("t3_J0014")) Then W_J0001(22) = DR2("t3_J0014")
                        If Not IsDBNull(DR2("t3_J0015")) Then W_J0001(23) = DR2("t3_J0015")
                        If Not IsDBNull(DR2("t3_J0017")) Then W_J0001(24) = DR2("t3_J0017")
                        If Not IsDBNull(DR2("t3_J0018")) Then W_J0001(25) = DR2("t3_J0018")
                        If Not IsDBNull(DR2("t3_J0019")) Then W_J0001(26) = DR2("t3_J0019")

                        If Not IsDBNull(DR2("t4_J0001")) Then W_J0001(27) = DR2("t4_J0001")
                        If Not IsDBNull(DR2("t4_J0011")) Then W_J0001(28) = DR2("t4_J0011")
                        If Not IsDBNull(DR2("t4_J0012")) Then W_J0001(29) = DR2("t4_J0012")
                        If Not IsDBNull(DR2("t4_J0013")) Then W_J0001(30) = DR2("t4_J0013")
                        If Not IsDBNull(DR2("t4_J0014")) Then W_J0001(31) = DR2("t4_J0014")
                        If Not IsDBNull(DR2("t4_J0015")) Then W_J0001(32) = DR2("t4_J0015")
                        If Not IsDBNull(DR2("t4_J0017")) Then W_J0001(33) = DR2("t4_J0017")
                        If Not IsDBNull(DR2("t4_J0018")) Then W_J0001(34) = DR2("t4_J0018")
                        If Not IsDBNull(DR2("t4_J0019")) Then W_J0001(35) = DR2("t4_J0019")

                        If Not IsDBNull(DR2("t5_J0001")) Then W_J0001(36) = DR2("t5_J0001")
                        If Not IsDBNull(DR2("t5_J0011")) Then W_J0001(37) = DR2("t5_J0011")
                        If Not IsDBNull(DR2("t5_J0012")) Then W_J0001(38) = DR2("t5_J0012")
                        If Not IsDBNull(DR2("t5_J0013")) Then W_J0001(39) = DR2("t5_J0013")
                        If Not IsDBNull(DR2("t5_J0014")) Then W_J0001(40) = DR2("t5_J0014")
                        If Not IsDBNull(DR2("t5_J0015")) Then W_J0001(41) = DR2("t5_J0015")
                        If Not IsDBNull(DR2("t5_J0017")) Then W_J0001(42) = DR2("t5_J0017")
                        If Not IsDBNull(DR2("t5_J0018")) Then W_J0001(43) = DR2("t5_J0018")
                        If Not IsDBNull(DR2("t5_J0019")) Then W_J0001(44) = DR2("t5_J0019")

                        If Not IsDBNull(DR2("t6_J0001")) Then W_J0001(45) = DR2("t6_J0001")
                        If Not IsDBNull(DR2("t6_J0011")) Then W_J0001(46) = DR2("t6_J0011")
                        If Not IsDBNull(DR2("t6_J0012")) Then W_J0001(47) = DR2("t6_J0012")
                        If Not IsDBNull(DR2("t6_J0013")) Then W_J0001(48) = DR2("t6_J0013")
                        If Not IsDBNull(DR2("t6_J0014")) Then W_J0001(49) = DR2("t6_J0014")
                        If Not IsDBNull(DR2("t6_J0015")) Then W_J0001(50) = DR2("t6_J0015")
                        If Not IsDBNull(DR2("t6_J0017")) Then W_J0001(51) = DR2("t6_J0017")
                        If Not IsDBNull(DR2("t6_J0018")) Then W_J0001(52) = DR2("t6_J0018")
                        If Not IsDBNull(DR2("t6_J0019")) Then W_J0001(53) = DR2("t6_J0019")
                    End If

                    ' These locals copy the slots by name. The suffix after J0001_ names the
                    ' source column, and no suffix means J0001 itself. For example, t3_J0001_14 is
                    ' W_J0001(22), which is 9 × 2 + 4.
                    Dim t1_J0001 As String = W_J0001(0)
                    Dim t2_J0001 As String = W_J0001(9)
                    Dim t3_J0001 As String = W_J0001(18)
                    Dim t4_J0001 As String = W_J0001(27)
                    Dim t5_J0001 As String = W_J0001(36)
                    Dim t6_J0001 As String = W_J0001(45)

                    Dim t1_J0001_11 As String = W_J0001(1)
                    Dim t2_J0001_11 As String = W_J0001(10)
                    Dim t3_J0001_11 As String = W_J0001(19)
                    Dim t4_J0001_11 As String = W_J0001(28)
                    Dim t5_J0001_11 As String = W_J0001(37)
                    Dim t6_J0001_11 As String = W_J0001(46)

                    Dim t1_J0001_12 As String = W_J0001(2)
                    Dim t2_J0001_12 As String = W_J0001(11)
                    Dim t3_J0001_12 As String = W_J0001(20)
                    Dim t4_J0001_12 As String = W_J0001(29)
                    Dim t5_J0001_12 As String = W_J0001(38)
                    Dim t6_J0001_12 As String = W_J0001(47)

                    Dim t1_J0001_13 As String = W_J0001(3)
                    Dim t2_J0001_13 As String = W_J0001(12)
                    Dim t3_J0001_13 As String = W_J0001(21)
                    Dim t4_J0001_13 As String = W_J0001(30)
                    Dim t5_J0001_13 As String = W_J0001(39)
                    Dim t6_J0001_13 As String = W_J0001(48)

                    Dim t1_J0001_14 As String = W_J0001(4)
                    Dim t2_J0001_14 As String = W_J0001(13)
                    Dim t3_J0001_14 As String = W_J0001(22)
                    Dim t4_J0001_14 As String = W_J0001(31)
                    Dim t5_J0001_14 As String = W_J0001(40)
                    Dim t6_J0001_14 As String = W_J0001(49)

                    Dim t1_J0001_15 As String = W_J0001(5)
                    Dim t2_J0001_15 As String = W_J0001(14)
                    Dim t3_J0001_15 As String = W_J0001(23)
                    Dim t4_J0001_15 As String = W_J0001(32)
                    Dim t5_J0001_15 As String = W_J0001(41)
                    Dim t6_J0001_15 As String = W_J0001(50)

                    Dim t1_J0001_17 As String = W_J0001(6)
                    Dim t2_J0001_17 As String = W_J0001(15)
                    Dim t3_J0001_17 As String = W_J0001(24)
                    Dim t4_J0001_17 As String = W_J0001(33)
                    Dim t5_J0001_17 As String = W_J0001(42)
                    Dim t6_J0001_17 As String = W_J0001(51)

                    Dim t1_J0001_18 As String = W_J0001(7)
                    Dim t2_J0001_18 As String = W_J0001(16)
                    Dim t3_J0001_18 As String = W_J0001(25)
                    Dim t4_J0001_18 As String = W_J0001(34)
                    Dim t5_J0001_18 As String = W_J0001(43)
                    Dim t6_J0001_18 As String = W_J0001(52)

                    Dim t1_J0001_19 As String = W_J0001(8)
                    Dim t2_J0001_19 As String = W_J0001(17)
                    Dim t3_J0001_19 As String = W_J0001(26)
                    Dim t4_J0001_19 As String = W_J0001(35)
                    Dim t5_J0001_19 As String = W_J0001(44)
                    Dim t6_J0001_19 As String = W_J0001(53)
                    '-----------------------------------------------------------------

                    OUTCNT += 1
                    ' OUTCNT is incremented on the line above, so this record goes into the column
                    ' numbered by the new count. ReDim Preserve can change only the last
                    ' dimension. The first dimension therefore stays at fields 0 to 200, records
                    ' are columns, and earlier columns are copied into the resized array.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the two-digit year is kept, so NENDO 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(DR1("tb1_NENDO")).ToString("yy")                '年度
                    ' Val turns the code into a number and "00" pads it, so 5 becomes "05" and 13
                    ' stays "13". Codes longer than two digits keep all their digits.
                    JISYFDW(1, OUTCNT) = Val(DR1("tb1_TCD")).ToString("00")                         '都道府県
                    ' The same padding to three digits applies here, so 42 becomes "042".
                    JISYFDW(2, OUTCNT) = Val(DR1("tb1_HCD")).ToString("000")                        '保険者
                    JISYFDW(3, OUTCNT) = "05"                                                       'レコード番号(05)
                    ' This date is taken from the system clock for each record as it is written,
                    ' not once per call.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                              '作成年月日
                    '20140425著作権対応
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR1("tb1_HCD") & " and TCD=" & DR1("tb1_TCD"))).ToString("0")                        '著作権(0.契約書　1.なし)20140425
                    ' This field is always 84 spaces for every record.
                    JISYFDW(6, OUTCNT) = Space(84)                                                  '保険者サイン

                    ' The name is padded up to ten as measured by LenB. If LenB returns 6, four
                    ' spaces are appended. A value measuring ten or more is left as is, not
                    ' truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(DR1("tb1_J0001")) < 10, DR1("tb1_J0001") & Space(10 - LenB(DR1("tb1_J0001"))), DR1("tb1_J0001"))    '看護請求書単位の名称
                    ' Each numeric field is a sign character followed by the absolute value padded
                    ' to twelve digits. The sign is "0" for zero or positive and "-" for negative.
                    ' For example, 1234 becomes "0000000001234" and −56 becomes "-000000000056".
                    ' The field is thirteen characters while the value is below 10^12; larger
                    ' values produce more digits because the custom format does not cut them.
                    JISYFDW(77, OUTCNT) = If(DR1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0011"))).ToString("000000000000"))    '(当月)件数
                    JISYFDW(78, OUTCNT) = If(DR1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0012"))).ToString("000000000000"))    '(当月)日数(訪問回数)
                    JISYFDW(79, OUTCNT) = If(DR1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0013"))).ToString("000000000000"))    '(当月)請求明細書点数
                    JISYFDW(80, OUTCNT) = If(DR1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0014"))).ToString("000000000000"))    '(当月)請求書点数
                    JISYFDW(81, OUTCNT) = If(DR1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0015"))).ToString("000000000000"))    '(当月)公費対象額
                    ' J0017 is multiplied by 100000 before the sign-and-twelve-digit formatting.
                    ' For example, 0.25 becomes 25000, written as "0000000025000".
                    JISYFDW(82, OUTCNT) = If(DR1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0017") * 100000)).ToString("000000000000"))    '(当月)利用者負担額
                    JISYFDW(83, OUTCNT) = If(DR1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0018"))).ToString("000000000000"))    '(当月)利用者負担対象者数
                    JISYFDW(84, OUTCNT) = If(DR1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0019"))).ToString("000000000000"))    '(当月)訪問看護療養費対象者数
                    '-----
                    JISYFDW(48, OUTCNT) = If(LenB(t1_J0001) < 10, t1_J0001 & Space(10 - LenB(t1_J0001)), t1_J0001)                                  '看護請求書単位の名称
                    ' The fields follow one layout for blocks k = 0 to 6. Block k has its name at
                    ' 47 + k and its eight numbers at 77 + 8k to 84 + 8k. k = 0 is the outer DIV
                    ' 31 row, and k = 1 to 6 are t1 to t6 (DIV 32 to 37). For example, t3 is k =
                    ' 3, which gives name field 50 and numbers 101 to 108.
                    JISYFDW(85, OUTCNT) = If(t1_J0001_11 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0001_11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0001_11)).ToString("000000000000"))    '(当月)件数
                    JISYFDW(86, OUTCNT) = If(t1_J0001_12 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0001_12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0001_12)).ToString("000000000000"))    '(当月)日数(訪問回数)
                    JISYFDW(87, OUTCNT) = If(t1_J0001_13 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0001_13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0001_13)).ToString("000000000000"))    '(当月)請求明細書点数
                    JISYFDW(88, OUTCNT) = If(t1_J0001_14 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0001_14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0001_14)).ToString("000000000000"))    '(当月)請求書点数
                    JISYFDW(89, OUTCNT) = If(t1_J0001_15 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0001_15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0001_15)).ToString("000000000000"))    '(当月)公費対象額
                    ' The J0017 value of each companion block is scaled by 100000, the same as the
                    ' outer row's.
                    JISYFDW(90, OUTCNT) = If(t1_J0001_17 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0001_17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0001_17 * 100000)).ToString("000000000000"))    '(当月)利用者負担額
                    JISYFDW(91, OUTCNT) = If(t1_J0001_18 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0001_18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0001_18)).ToString("000000000000"))    '(当月)利用者負担対象者数
                    JISYFDW(92, OUTCNT) = If(t1_J0001_19 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0001_19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0001_19)).ToString("000000000000"))    '(当月)訪問看護療養費対象者数
                    '-----
                    JISYFDW(49, OUTCNT) = If(LenB(t2_J0001) < 10, t2_J0001 & Space(10 - LenB(t2_J0001)), t2_J0001)                                  '看護請求書単位の名称
                    ' This t2 block reads slots 10 to 17 of W_J0001 and writes fields 93 to 100.
                    JISYFDW(93, OUTCNT) = If(t2_J0001_11 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0001_11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0001_11)).ToString("000000000000"))    '(当月)件数
                    JISYFDW(94, OUTCNT) = If(t2_J0001_12 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0001_12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0001_12)).ToString("000000000000"))    '(当月)日数(訪問回数)
                    JISYFDW(95, OUTCNT) = If(t2_J0001_13 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0001_13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0001_13)).ToString("000000000000"))    '(当月)請求明細書点数
                    JISYFDW(96, OUTCNT) = If(t2_J0001_14 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0001_14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0001_14)).ToString("000000000000"))    '(当月)請求書点数
                    JISYFDW(97, OUTCNT) = If(t2_J0001_15 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0001_15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0001_15)).ToString("000000000000"))    '(当月)公費対象額
                    JISYFDW(98, OUTCNT) = If(t2_J0001_17 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0001_17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0001_17 * 100000)).ToString("000000000000"))    '(当月)利用者負担額
                    JISYFDW(99, OUTCNT) = If(t2_J0001_18 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0001_18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0001_18)).ToString("000000000000"))    '(当月)利用者負担対象者数
                    JISYFDW(100, OUTCNT) = If(t2_J0001_19 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0001_19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0001_19)).ToString("000000000000"))    '(当月)訪問看護療養費対象者数
                    '-----
                    JISYFDW(50, OUTCNT) = If(LenB(t3_J0001) < 10, t3_J0001 & Space(10 - LenB(t3_J0001)), t3_J0001)                                  '看護請求書単位の名称
                    JISYFDW(101, OUTCNT) = If(t3_J0001_11 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0001_11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0001_11)).ToString("000000000000"))    '(当月)件数
                    JISYFDW(102, OUTCNT) = If(t3_J0001_12 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0001_12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0001_12)).ToString("000000000000"))    '(当月)日数(訪問回数)
                    JISYFDW(103, OUTCNT) = If(t3_J0001_13 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0001_13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0001_13)).ToString("000000000000"))    '(当月)請求明細書点数
                    JISYFDW(104, OUTCNT) = If(t3_J0001_14 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0001_14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0001_14)).ToString("000000000000"))    '(当月)請求書点数
                    JISYFDW(105, OUTCNT) = If(t3_J0001_15 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0001_15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0001_15)).ToString("000000000000"))    '(当月)公費対象額
                    JISYFDW(106, OUTCNT) = If(t3_J0001_17 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0001_17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0001_17 * 100000)).ToString("000000000000"))    '(当月)利用者負担額
                    JISYFDW(107, OUTCNT) = If(t3_J0001_18 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0001_18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0001_18)).ToString("000000000000"))    '(当月)利用者負担対象者数
                    JISYFDW(108, OUTCNT) = If(t3_J0001_19 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0001_19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0001_19)).ToString("000000000000"))    '(当月)訪問看護療養費対象者数
                    '-----
                    JISYFDW(51, OUTCNT) = If(LenB(t4_J0001) < 10, t4_J0001 & Space(10 - LenB(t4_J0001)), t4_J0001)                                  '看護請求書単位の名称
                    JISYFDW(109, OUTCNT) = If(t4_J0001_11 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0001_11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0001_11)).ToString("000000000000"))    '(当月)件数
                    JISYFDW(110, OUTCNT) = If(t4_J0001_12 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0001_12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0001_12)).ToString("000000000000"))    '(当月)日数(訪問回数)
                    JISYFDW(111, OUTCNT) = If(t4_J0001_13 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0001_13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0001_13)).ToString("000000000000"))    '(当月)請求明細書点数
                    JISYFDW(112, OUTCNT) = If(t4_J0001_14 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0001_14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0001_14)).ToString("000000000000"))    '(当月)請求書点数
                    JISYFDW(113, OUTCNT) = If(t4_J0001_15 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0001_15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0001_15)).ToString("000000000000"))    '(当月)公費対象額
                    JISYFDW(114, OUTCNT) = If(t4_J0001_17 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0001_17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0001_17 * 100000)).ToString("000000000000"))    '(当月)利用者負担額
                    JISYFDW(115, OUTCNT) = If(t4_J0001_18 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0001_18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0001_18)).ToString("000000000000"))    '(当月)利用者負担対象者数
                    JISYFDW(116, OUTCNT) = If(t4_J0001_19 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0001_19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0001_19)).ToString("000000000000"))    '(当月)訪問看護療養費対象者数
                    '-----
                    JISYFDW(52, OUTCNT) = If(LenB(t5_J0001) < 10, t5_J0001 & Space(10 - LenB(t5_J0001)), t5_J0001)                                  '看護請求書単位の名称
                    JISYFDW(117, OUTCNT) = If(t5_J0001_11 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0001_11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0001_11)).ToString("000000000000"))    '(当月)件数
                    JISYFDW(118, OUTCNT) = If(t5_J0001_12 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0001_12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0001_12)).ToString("000000000000"))    '(当月)日数(訪問回数)
                    JISYFDW(119, OUTCNT) = If(t5_J0001_13 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0001_13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0001_13)).ToString("000000000000"))    '(当月)請求明細書点数
                    JISYFDW(120, OUTCNT) = If(t5_J0001_14 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0001_14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0001_14)).ToString("000000000000"))    '(当月)請求書点数
                    JISYFDW(121, OUTCNT) = If(t5_J0001_15 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0001_15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0001_15)).ToString("000000000000"))    '(当月)公費対象額
                    JISYFDW(122, OUTCNT) = If(t5_J0001_17 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0001_17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0001_17 * 100000)).ToString("000000000000"))    '(当月)利用者負担額
                    JISYFDW(123, OUTCNT) = If(t5_J0001_18 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0001_18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0001_18)).ToString("000000000000"))    '(当月)利用者負担対象者数
                    JISYFDW(124, OUTCNT) = If(t5_J0001_19 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0001_19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0001_19)).ToString("000000000000"))    '(当月)訪問看護療養費対象者数
                    '-----
                    JISYFDW(53, OUTCNT) = If(LenB(t6_J0001) < 10, t6_J0001 & Space(10 - LenB(t6_J0001)), t6_J0001)                                  '看護請求書単位の名称
                    ' The t6 block is the last one, filling fields 125 to 132. Fields 7 to 46, 54
                    ' to 76 and 133 to 200 are not assigned by this method.
                    JISYFDW(125, OUTCNT) = If(t6_J0001_11 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0001_11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0001_11)).ToString("000000000000"))    '(当月)件数
                    JISYFDW(126, OUTCNT) = If(t6_J0001_12 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0001_12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0001_12)).ToString("000000000000"))    '(当月)日数(訪問回数)
                    JISYFDW(127, OUTCNT) = If(t6_J0001_13 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0001_13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0001_13)).ToString("000000000000"))    '(当月)請求明細書点数
                    JISYFDW(128, OUTCNT) = If(t6_J0001_14 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0001_14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0001_14)).ToString("000000000000"))    '(当月)請求書点数
                    JISYFDW(129, OUTCNT) = If(t6_J0001_15 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0001_15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0001_15)).ToString("000000000000"))    '(当月)公費対象額
                    JISYFDW(130, OUTCNT) = If(t6_J0001_17 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0001_17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0001_17 * 100000)).ToString("000000000000"))    '(当月)利用者負担額
                    JISYFDW(131, OUTCNT) = If(t6_J0001_18 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0001_18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0001_18)).ToString("000000000000"))    '(当月)利用者負担対象者数
                    JISYFDW(132, OUTCNT) = If(t6_J0001_19 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0001_19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0001_19)).ToString("000000000000"))    '(当月)訪問看護療養費対象者数

                Loop

            End If

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception. Finally still disposes both readers before the exception leaves
            ' the method.
            Throw New Exception("DJOY08021F05 " & ex.Message, ex)
        Finally
            ' DR2 holds the inner reader from the last outer row processed, or Nothing if no row
            ' was read.
            If DR2 IsNot Nothing Then DR2.Dispose()
            If DR1 IsNot Nothing Then
                DR1.Dispose()
            End If
        End Try

        ' This line is reached only when the query and every row were processed without an
        ' exception.
        DJOY08021F05 = True

    End Function

End Class
