' Builds fixed-width output records from the JISY08F221 table for a range of NENDO values and one
' TCD, optionally narrowed to one HCD. An outer query picks the DIV 31 rows that pass the
' master-table filters. For each such row, a second query self-joins the same key six times to
' fetch the DIV 32 to 37 rows. The measures of all seven DIV rows are then written as padded text
' into the shared two-dimensional array JISYFDW, and OUTCNT is advanced by one record per outer
' row. The second reader is replaced on every outer row, and both readers are released in the
' Finally block.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every qualifying row has been written into JISYFDW, and throws on any
    ''' failure. Callers read the output from JISYFDW columns 1 to OUTCNT, not from the return
    ''' value. Within each record, row index 0 to 6 hold header fields, 47 to 53 hold seven J0001
    ''' texts, and 77 to 132 hold seven blocks of eight signed 13-character numbers. The first block
    ''' in each group comes from the DIV 31 row and the next six from DIV 32 to 37.
    ''' </summary>
    Public Function DJOY07021F07(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' OdrINP walks the outer DIV 31 rows. OdrINP2 holds the joined DIV 32 to 37 row for the
        ' current outer row. Both start as Nothing so the Finally block can test them before
        ' disposing.
        Dim OdrINP As OdbcDataReader = Nothing
        Dim OdrINP2 As OdbcDataReader = Nothing
        Dim SqlSt As String = ""
        Dim SqlSt2 As String = ""
        ' The outer select returns the key columns NENDO, TCD and HCD, which are used later in the
        ' second query and in the header fields. It also returns the measures J0001, J0011 to
        ' J0015 and J0017 to J0019, which fill the first text slot and the first numeric block of
        ' each record.
        SqlSt = "Select "
        SqlSt += " tb1.NENDO As tb1_NENDO"
        SqlSt += ", tb1.TCD As tb1_TCD"
        SqlSt += ", tb1.HCD As tb1_HCD"
        SqlSt += ", tb1.J0001 As tb1_J0001"
        SqlSt += ", tb1.J0011 As tb1_J0011"
        SqlSt += ", tb1.J0012 As tb1_J0012"
        SqlSt += ", tb1.J0013 As tb1_J0013"
        SqlSt += ", tb1.J0014 As tb1_J0014"
        SqlSt += ", tb1.J0015 As tb1_J0015"
        SqlSt += ", tb1.J0017 As tb1_J0017"
        SqlSt += ", tb1.J0018 As tb1_J0018"
        SqlSt += ", tb1.J0019 As tb1_J0019"
        SqlSt += ", tb1.NENDO  As tb1_NENDO "
        SqlSt += ", tb1.TCD  As tb1_TCD "
        SqlSt += ", tb1.HCD  As tb1_HCD "
        SqlSt += " from JISY08F221 As tb1 "
        ' With an empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, every HCD under the given TCD is selected. Only rows with
        ' DIV 31 qualify. The row's HCD and TCD must also exist in 保険者マスタ, J_FPD in 報告マスタ must
        ' equal 1, and HCD must not be any of '901' to '914'. The two NENDO bounds are quoted and
        ' have single quotes doubled, and SQL between includes both ends. TCD is inserted
        ' unquoted, so it must be numeric text.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SqlSt += " where " & _
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
            " and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
            " and   tb1.DIV=31" & _
            " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
            " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
            " and   HCD=tb1.HCD)=1" & _
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the empty case, plus an exact match on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. That value is
            ' inserted unquoted like TCD, so it must be numeric text.
            SqlSt += " where " & _
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
            " and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " & _
            " and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  " & _
            " and   tb1.DIV=31" & _
            " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
            " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
            " and   HCD=tb1.HCD)=1" & _
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The function result is False until the loop finishes. The only path that reaches the
        ' final True assignment is one where no exception was raised.
        DJOY07021F07 = False
        Try
            ' The query runs through dbj.ExecuteSql2, which returns an open reader. When there are
            ' no rows, JISYFDW and OUTCNT are left untouched.
            OdrINP = dbj.ExecuteSql2(SqlSt)
            If OdrINP.HasRows = True Then
                While OdrINP.Read
                    ' NENDO is converted to a Date here so it can be written back into the second
                    ' query in the yyyy/MM/dd form. This means the column must convert to a Date,
                    ' or this line throws and the whole call fails.
                    Dim ws2 As Date = OdrINP("tb1_NENDO")
                    SqlSt2 = ""
                    ' The columns are aliased t1_ to t6_ so the six copies of each measure can be
                    ' told apart by name. Each alias carries the same nine measures, in the same
                    ' order, as the outer row.
                    SqlSt2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," & _
                    "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," & _
                    "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," & _
                    "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," & _
                    "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," & _
                    "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' JISY08F221 is joined to itself six times. Each copy is expected to supply
                    ' the row of one DIV value for the current NENDO, TCD and HCD.
                    SqlSt2 += " FROM JISY08F221 As t1,JISY08F221 As t2,JISY08F221 As t3,JISY08F221 As t4,JISY08F221 As t5,JISY08F221 As t6"
                    ' All six copies are pinned to t1's NENDO, TCD and HCD, and t1 is pinned to
                    ' the current outer row's key. The inner join therefore returns a row only
                    ' when all six DIV rows exist for that key. If even one is missing, nothing
                    ' comes back.
                    SqlSt2 = SqlSt2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & _
                    " t1.NENDO='" & ws2.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & OdrINP("tb1_TCD") & " AND t1.HCD=" & OdrINP("tb1_HCD")
                    ' The database evaluates these sums, giving DIV 32 for t1 through DIV 37 for
                    ' t6. For example, 03+31 gives 34 for t3.
                    SqlSt2 += " AND t1.DIV=01+31" & _
                    " AND t2.DIV=02+31" & _
                    " AND t3.DIV=03+31" & _
                    " AND t4.DIV=04+31" & _
                    " AND t5.DIV=05+31" & _
                    " AND t6.DIV=06+31"
                    ' The reader from the previous outer row is disposed before the next one
                    ' replaces it. Otherwise only the last reader would reach the Finally block.
                    If OdrINP2 IsNot Nothing Then OdrINP2.Dispose()
                    OdrINP2 = dbj.ExecuteSql2(SqlSt2)
                    ' ret flattens the joined row with a stride of nine per alias. The slot is 9 ×
                    ' (alias number − 1) + column position, where the positions run J0001=0,
                    ' J0011=1 to J0015=5, J0017=6, J0018=7 and J0019=8. For example, t3_J0013
                    ' lands in 9 × 2 + 3 = 21.
                    Dim ret(54) As String
                    ' The listed indexes are the numeric measures other than J0017, preset to "0".
                    ' They keep that value when the joined row is missing or a column is DBNull.
                    ' The J0001 slots (0, 9, 18, 27, 36, 45) and J0017 slots (6, 15, 24, 33, 42,
                    ' 51) get no preset, so they stay Nothing in those cases.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        ret(k) = "0"
                    Next
                    ' Only the first joined row is read. Because the key matches one outer row,
                    ' the join is expected to give at most one row here.
                    If OdrINP2.HasRows = True AndAlso OdrINP2.Read() Then
                        ' Each copy from the reader is guarded by its own DBNull test. A null
                        ' column leaves whatever was preset, "0" or Nothing, in that slot.
                        If IsDBNull(OdrINP2("t1_J0001")) = False Then ret(0) = OdrINP2("t1_J0001")
                        If IsDBNull(OdrINP2("t1_J0011")) = False Then ret(1) = OdrINP2("t1_J0011")
                        If IsDBNull(OdrINP2("t1_J0012")) = False Then ret(2) = OdrINP2("t1_J0012")
                        If IsDBNull(OdrINP2("t1_J0013")) = False Then ret(3) = OdrINP2("t1_J0013")
                        If IsDBNull(OdrINP2("t1_J0014")) = False Then ret(4) = OdrINP2("t1_J0014")
                        If IsDBNull(OdrINP2("t1_J0015")) = False Then ret(5) = OdrINP2("t1_J0015")
                        If IsDBNull(OdrINP2("t1_J0017")) = False Then ret(6) = OdrINP2("t1_J0017")
                        If IsDBNull(OdrINP2("t1_J0018")) = False Then ret(7) = OdrINP2("t1_J0018")
                        If IsDBNull(OdrINP2("t1_J0019")) = False Then ret(8) = OdrINP2("t1_J0019")
                        If IsDBNull(OdrINP2("t2_J0001")) = False Then ret(9) = OdrINP2("t2_J0001")
                        If IsDBNull(OdrINP2("t2_J0011")) = False Then ret(10) = OdrINP2("t2_J0011")
                        If IsDBNull(OdrINP2("t2_J0012")) = False Then ret(11) = OdrINP2("t2_J0012")
                        If IsDBNull(OdrINP2("t2_J0013")) = False Then ret(12) = OdrINP2("t2_J0013")
                        If IsDBNull(OdrINP2("t2_J0014")) = False Then ret(13) = OdrINP2("t2_J0014")
                        If IsDBNull(OdrINP2("t2_J0015")) = False Then ret(14) = OdrINP2("t2_J0015")
                        If IsDBNull(OdrINP2("t2_J0017")) = False Then ret(15) = OdrINP2("t2_J0017")
                        If IsDBNull(OdrINP2("t2_J0018")) = False Then ret(16) = OdrINP2("t2_J0018")
                        If IsDBNull(OdrINP2("t2_J0019")) = False Then ret(17) = OdrINP2("t2_J0019")
                        If IsDBNull(OdrINP2("t3_J0001")) = False Then ret(18) = OdrINP2("t3_J0001")
                        If IsDBNull(OdrINP2("t3_J0011")) = False Then ret(19) = OdrINP2("t3_J0011")
                        If IsDBNull(OdrINP2("t3_J0012")) = False Then ret(20) = OdrINP2("t3_J0012")
                        If IsDBNull(OdrINP2("t3_J0013")) = False Then ret(21) = OdrINP2("t3_J0013")
                        If IsDBNull(OdrINP2("t3_J0014")) = False Then ret(22) = OdrINP2("t3_J0014")
                        If IsDBNull(OdrINP2("t3_J0015")) = False Then ret(23) = OdrINP2("t3_J0015")
                        If IsDBNull(OdrINP2("t3_J0017")) = False Then ret(24) = OdrINP2("t3_J0017")
                        If IsDBNull(OdrINP2("t3_J0018")) = False Then ret(25) = OdrINP2("t3_J0018")
                        If IsDBNull(OdrINP2("t3_J0019")) = False Then ret(26) = OdrINP2("t3_J0019")
                        If IsDBNull(OdrINP2("t4_J0001")) = False Then ret(27) = OdrINP2("t4_J0001")
                        If IsDBNull(OdrINP2("t4_J0011")) = False Then ret(28) = OdrINP2("t4_J0011")
                        If IsDBNull(OdrINP2("t4_J0012")) = False Then ret(29) = OdrINP2("t4_J0012")
                        If IsDBNull(OdrINP2("t4_J0013")) = False Then ret(30) = OdrINP2("t4_J0013")
                        If IsDBNull(OdrINP2("t4_J0014")) = False Then ret(31) = OdrINP2("t4_J0014")
                        If IsDBNull(OdrINP2("t4_J0015")) = False Then ret(32) = OdrINP2("t4_J0015")
                        If IsDBNull(OdrINP2("t4_J0017")) = False Then ret(33) = OdrINP2("t4_J0017")
                        If IsDBNull(OdrINP2("t4_J0018")) = False Then ret(34) = OdrINP2("t4_J0018")
                        If IsDBNull(OdrINP2("t4_J0019")) = False Then ret(35) = OdrINP2("t4_J0019")
                        If IsDBNull(OdrINP2("t5_J0001")) = False Then ret(36) = OdrINP2("t5_J0001")
                        If IsDBNull(OdrINP2("t5_J0011")) = False Then ret(37) = OdrINP2("t5_J0011")
                        If IsDBNull(OdrINP2("t5_J0012")) = False Then ret(38) = OdrINP2("t5_J0012")
                        If IsDBNull(OdrINP2("t5_J0013")) = False Then ret(39) = OdrINP2("t5_J0013")
                        If IsDBNull(OdrINP2("t5_J0014")) = False Then ret(40) = OdrINP2("t5_J0014")
                        If IsDBNull(OdrINP2("t5_J0015")) = False Then ret(41) = OdrINP2("t5_J0015")
                        If IsDBNull(OdrINP2("t5_J0017")) = False Then ret(42) = OdrINP2("t5_J0017")
                        If IsDBNull(OdrINP2("t5_J0018")) = False Then ret(43) = OdrINP2("t5_J0018")
                        If IsDBNull(OdrINP2("t5_J0019")) = False Then ret(44) = OdrINP2("t5_J0019")
                        If IsDBNull(OdrINP2("t6_J0001")) = False Then ret(45) = OdrINP2("t6_J0001")
                        If IsDBNull(OdrINP2("t6_J0011")) = False Then ret(46) = OdrINP2("t6_J0011")
                        If IsDBNull(OdrINP2("t6_J0012")) = False Then ret(47) = OdrINP2("t6_J0012")
                        If IsDBNull(OdrINP2("t6_J0013")) = False Then ret(48) = OdrINP2("t6_J0013")
                        If IsDBNull(OdrINP2("t6_J0014")) = False Then ret(49) = OdrINP2("t6_J0014")
                        If IsDBNull(OdrINP2("t6_J0015")) = False Then ret(50) = OdrINP2("t6_J0015")
                        If IsDBNull(OdrINP2("t6_J0017")) = False Then ret(51) = OdrINP2("t6_J0017")
                        If IsDBNull(OdrINP2("t6_J0018")) = False Then ret(52) = OdrINP2("t6_J0018")
                        If IsDBNull(OdrINP2("t6_J0019")) = False Then ret(53) = OdrINP2("t6_J0019")
                    End If

                    ' These locals unpack ret by measure and alias. The suffix _n means alias tn,
                    ' so J13_3 is ret(9 × 2 + 3) = ret(21).
                    Dim J01_1 As String = ret(0)
                    Dim J01_2 As String = ret(9)
                    Dim J01_3 As String = ret(18)
                    Dim J01_4 As String = ret(27)
                    Dim J01_5 As String = ret(36)
                    Dim J01_6 As String = ret(45)
                    Dim J11_1 As String = ret(1)
                    Dim J11_2 As String = ret(10)
                    Dim J11_3 As String = ret(19)
                    Dim J11_4 As String = ret(28)
                    Dim J11_5 As String = ret(37)
                    Dim J11_6 As String = ret(46)
                    Dim J12_1 As String = ret(2)
                    Dim J12_2 As String = ret(11)
                    Dim J12_3 As String = ret(20)
                    Dim J12_4 As String = ret(29)
                    Dim J12_5 As String = ret(38)
                    Dim J12_6 As String = ret(47)
                    Dim J13_1 As String = ret(3)
                    Dim J13_2 As String = ret(12)
                    Dim J13_3 As String = ret(21)
                    Dim J13_4 As String = ret(30)
                    Dim J13_5 As String = ret(39)
                    Dim J13_6 As String = ret(48)
                    Dim J14_1 As String = ret(4)
                    Dim J14_2 As String = ret(13)
                    Dim J14_3 As String = ret(22)
                    Dim J14_4 As String = ret(31)
                    Dim J14_5 As String = ret(40)
                    Dim J14_6 As String = ret(49)
                    Dim J15_1 As String = ret(5)
                    Dim J15_2 As String = ret(14)
                    Dim J15_3 As String = ret(23)
                    Dim J15_4 As String = ret(32)
                    Dim J15_5 As String = ret(41)
                    Dim J15_6 As String = ret(50)
                    Dim J17_1 As String = ret(6)
                    Dim J17_2 As String = ret(15)
                    Dim J17_3 As String = ret(24)
                    Dim J17_4 As String = ret(33)
                    Dim J17_5 As String = ret(42)
                    Dim J17_6 As String = ret(51)
                    Dim J18_1 As String = ret(7)
                    Dim J18_2 As String = ret(16)
                    Dim J18_3 As String = ret(25)
                    Dim J18_4 As String = ret(34)
                    Dim J18_5 As String = ret(43)
                    Dim J18_6 As String = ret(52)
                    Dim J19_1 As String = ret(8)
                    Dim J19_2 As String = ret(17)
                    Dim J19_3 As String = ret(26)
                    Dim J19_4 As String = ret(35)
                    Dim J19_5 As String = ret(44)
                    Dim J19_6 As String = ret(53)
                    ' OUTCNT is advanced before anything is written. A call that starts with
                    ' OUTCNT at n therefore fills record columns n+1 onward, and earlier records
                    ' are kept.
                    OUTCNT += 1
                    ' ReDim Preserve can only change the last dimension of an array. That is why
                    ' the record counter is the second index and the field position the first,
                    ' fixed at 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the last two digits of NENDO's year. For example, a year ending
                    ' in 19 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(OdrINP("tb1_NENDO")).ToString("yy") 'DB登録情報
                    ' Val turns the key into a number, which is then zero-padded. TCD 7 gives
                    ' "07", and HCD 12 in the next line gives "012". A non-numeric value becomes
                    ' 0.
                    JISYFDW(1, OUTCNT) = Val(OdrINP("tb1_TCD")).ToString("00") 'DB登録情報
                    JISYFDW(2, OUTCNT) = Val(OdrINP("tb1_HCD")).ToString("000") 'DB登録情報
                    ' Field 3 is the fixed text "07" for every record this method writes.
                    JISYFDW(3, OUTCNT) = "07"
                    ' Field 4 is the run date in yyMMdd form. It comes from the machine clock, not
                    ' the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Field 5 is the DIV of the matching 保険者マスタ row, fetched through Refer2 and
                    ' formatted as a single digit or more. Val maps an empty or non-numeric result
                    ' to 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdrINP("tb1_HCD") & " and TCD=" & OdrINP("tb1_TCD"))).ToString("0") 'DB登録情報
                    ' Field 6 is 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' The J0001 text is right-padded with spaces until modString.LenB reports 10.
                    ' For example, a value measured as 3 gets 7 spaces. A value measured at 10 or
                    ' more is stored unchanged, not cut. Unlike the joined values, tb1's values
                    ' are read straight from the row without a DBNull test.
                    JISYFDW(47, OUTCNT) = If(modString.LenB(OdrINP("tb1_J0001")) < 10, OdrINP("tb1_J0001") & New String(" "c, 10 - modString.LenB(OdrINP("tb1_J0001"))), OdrINP("tb1_J0001"))
                    ' Each number becomes a sign character plus 12 zero-padded digits of its
                    ' absolute value. The sign is "0" for zero or positive and "-" for negative.
                    ' For example, 1234 gives "0000000001234" and −56 gives "-000000000056". The
                    ' value must parse as a Decimal, and a magnitude of 10^12 or more yields 13
                    ' digits, widening the field.
                    JISYFDW(77, OUTCNT) = If(OdrINP("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(OdrINP("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(OdrINP("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(OdrINP("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(OdrINP("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, which keeps five
                    ' decimal places as whole digits. For example, 0.12345 becomes 12345 and then
                    ' "0000000012345". The product is formed before Decimal.Parse, so any digits
                    ' beyond the fifth decimal place survive into the formatted text.
                    JISYFDW(82, OUTCNT) = If(OdrINP("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(OdrINP("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(OdrINP("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrINP("tb1_J0019"))).ToString("000000000000"))

                    ' This block covers t1, the DIV 32 row. Its J0001 text goes to field 48 and
                    ' its eight numbers to fields 85 to 92, keeping the 8-field stride begun by
                    ' tb1 at 77.
                    JISYFDW(48, OUTCNT) = If(modString.LenB(J01_1) < 10, J01_1 & New String(" "c, 10 - modString.LenB(J01_1)), J01_1)
                    ' The joined values are strings, so the >= 0 test and the multiplication rely
                    ' on VB converting the string to a number at run time. A preset "0" compares
                    ' as zero and formats as "0000000000000".
                    JISYFDW(85, OUTCNT) = If(J11_1 >= 0, "0" & Math.Abs(Decimal.Parse(J11_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J11_1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(J12_1 >= 0, "0" & Math.Abs(Decimal.Parse(J12_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J12_1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J13_1 >= 0, "0" & Math.Abs(Decimal.Parse(J13_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J13_1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J14_1 >= 0, "0" & Math.Abs(Decimal.Parse(J14_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J14_1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J15_1 >= 0, "0" & Math.Abs(Decimal.Parse(J15_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J15_1)).ToString("000000000000"))
                    ' The J0017 string is scaled by 100000 the same way as tb1's at field 82. For
                    ' example, "0.5" becomes 50000.
                    JISYFDW(90, OUTCNT) = If(J17_1 >= 0, "0" & Math.Abs(Decimal.Parse(J17_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J17_1 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J18_1 >= 0, "0" & Math.Abs(Decimal.Parse(J18_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J18_1)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(J19_1 >= 0, "0" & Math.Abs(Decimal.Parse(J19_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J19_1)).ToString("000000000000"))

                    ' The DIV 33 row from t2 fills field 49 and fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(modString.LenB(J01_2) < 10, J01_2 & New String(" "c, 10 - modString.LenB(J01_2)), J01_2)
                    JISYFDW(93, OUTCNT) = If(J11_2 >= 0, "0" & Math.Abs(Decimal.Parse(J11_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J11_2)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J12_2 >= 0, "0" & Math.Abs(Decimal.Parse(J12_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J12_2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(J13_2 >= 0, "0" & Math.Abs(Decimal.Parse(J13_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J13_2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J14_2 >= 0, "0" & Math.Abs(Decimal.Parse(J14_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J14_2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J15_2 >= 0, "0" & Math.Abs(Decimal.Parse(J15_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J15_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J17_2 >= 0, "0" & Math.Abs(Decimal.Parse(J17_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J17_2 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J18_2 >= 0, "0" & Math.Abs(Decimal.Parse(J18_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J18_2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J19_2 >= 0, "0" & Math.Abs(Decimal.Parse(J19_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J19_2)).ToString("000000000000"))

                    ' The DIV 34 row from t3 fills field 50 and fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(modString.LenB(J01_3) < 10, J01_3 & New String(" "c, 10 - modString.LenB(J01_3)), J01_3)
                    JISYFDW(101, OUTCNT) = If(J11_3 >= 0, "0" & Math.Abs(Decimal.Parse(J11_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J11_3)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J12_3 >= 0, "0" & Math.Abs(Decimal.Parse(J12_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J12_3)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(J13_3 >= 0, "0" & Math.Abs(Decimal.Parse(J13_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J13_3)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(J14_3 >= 0, "0" & Math.Abs(Decimal.Parse(J14_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J14_3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(J15_3 >= 0, "0" & Math.Abs(Decimal.Parse(J15_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J15_3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(J17_3 >= 0, "0" & Math.Abs(Decimal.Parse(J17_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J17_3 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(J18_3 >= 0, "0" & Math.Abs(Decimal.Parse(J18_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J18_3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(J19_3 >= 0, "0" & Math.Abs(Decimal.Parse(J19_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J19_3)).ToString("000000000000"))

                    ' The DIV 35 row from t4 fills field 51 and fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(modString.LenB(J01_4) < 10, J01_4 & New String(" "c, 10 - modString.LenB(J01_4)), J01_4)
                    JISYFDW(109, OUTCNT) = If(J11_4 >= 0, "0" & Math.Abs(Decimal.Parse(J11_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J11_4)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(J12_4 >= 0, "0" & Math.Abs(Decimal.Parse(J12_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J12_4)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(J13_4 >= 0, "0" & Math.Abs(Decimal.Parse(J13_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J13_4)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(J14_4 >= 0, "0" & Math.Abs(Decimal.Parse(J14_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J14_4)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(J15_4 >= 0, "0" & Math.Abs(Decimal.Parse(J15_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J15_4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(J17_4 >= 0, "0" & Math.Abs(Decimal.Parse(J17_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J17_4 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(J18_4 >= 0, "0" & Math.Abs(Decimal.Parse(J18_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J18_4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(J19_4 >= 0, "0" & Math.Abs(Decimal.Parse(J19_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J19_4)).ToString("000000000000"))

                    ' The DIV 36 row from t5 fills field 52 and fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(modString.LenB(J01_5) < 10, J01_5 & New String(" "c, 10 - modString.LenB(J01_5)), J01_5)
                    JISYFDW(117, OUTCNT) = If(J11_5 >= 0, "0" & Math.Abs(Decimal.Parse(J11_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J11_5)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(J12_5 >= 0, "0" & Math.Abs(Decimal.Parse(J12_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J12_5)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(J13_5 >= 0, "0" & Math.Abs(Decimal.Parse(J13_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J13_5)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(J14_5 >= 0, "0" & Math.Abs(Decimal.Parse(J14_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J14_5)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(J15_5 >= 0, "0" & Math.Abs(Decimal.Parse(J15_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J15_5)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(J17_5 >= 0, "0" & Math.Abs(Decimal.Parse(J17_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J17_5 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(J18_5 >= 0, "0" & Math.Abs(Decimal.Parse(J18_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J18_5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(J19_5 >= 0, "0" & Math.Abs(Decimal.Parse(J19_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J19_5)).ToString("000000000000"))

                    ' The DIV 37 row from t6 fills field 53 and fields 125 to 132, the last field
                    ' this method writes. Fields 7 to 46, 54 to 76 and 133 to 200 are not touched
                    ' here.
                    JISYFDW(53, OUTCNT) = If(modString.LenB(J01_6) < 10, J01_6 & New String(" "c, 10 - modString.LenB(J01_6)), J01_6)
                    JISYFDW(125, OUTCNT) = If(J11_6 >= 0, "0" & Math.Abs(Decimal.Parse(J11_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J11_6)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(J12_6 >= 0, "0" & Math.Abs(Decimal.Parse(J12_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J12_6)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(J13_6 >= 0, "0" & Math.Abs(Decimal.Parse(J13_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J13_6)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(J14_6 >= 0, "0" & Math.Abs(Decimal.Parse(J14_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J14_6)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(J15_6 >= 0, "0" & Math.Abs(Decimal.Parse(J15_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J15_6)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(J17_6 >= 0, "0" & Math.Abs(Decimal.Parse(J17_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J17_6 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(J18_6 >= 0, "0" & Math.Abs(Decimal.Parse(J18_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J18_6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(J19_6 >= 0, "0" & Math.Abs(Decimal.Parse(J19_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J19_6)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' Any failure, whether in SQL, type conversion or parsing, is rethrown with the method
            ' name prepended and the original kept as InnerException. Records already written for
            ' earlier rows stay in JISYFDW, and OUTCNT stays advanced.
            Throw New Exception("DJOY07021F07 " & ex.Message, ex)
        Finally
            ' The second reader is disposed before the outer one, on both success and failure.
            ' Both are checked for Nothing because either query may not have run.
            If OdrINP2 IsNot Nothing Then OdrINP2.Dispose()
            If OdrINP IsNot Nothing Then
                OdrINP.Dispose()
            End If
        End Try

        ' True is reached only after the loop and the Finally block complete without an exception,
        ' including when no rows qualified.
        DJOY07021F07 = True
    End Function

End Class
