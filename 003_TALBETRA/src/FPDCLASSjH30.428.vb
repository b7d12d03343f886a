' Turns JISY08F121 rows into padded text fields for a range of NENDO values under one TCD, and
' optionally one HCD, and appends one record per matching row to the class-level JISYFDW array. A
' filtered main query picks the DIV 8 rows. For each of them, a second query joins the same table
' six times to fetch the DIV 9 to 14 rows that share its NENDO, TCD and HCD. The main reader stays
' open while each detail query runs and is read. The main row and the six detail rows then become
' zero-padded codes, space-padded labels and signed 13-character numbers. JISYFDW and OUTCNT
' belong to the partial class, so each call adds records after any that are already there.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Reports failure only by throwing. A call that matches no rows still returns True and appends
    ''' nothing. g開始年度 and g終了年度 are placed in the SQL as quoted text, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are placed as numbers after passing through Val.
    ''' </summary>
    Public Function DJOY07011F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Both readers are declared outside the Try so that the Finally block can dispose of
        ' whichever ones were opened, even when a query or a conversion fails partway through.
        Dim reader As OdbcDataReader = Nothing
        Dim detailReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim sql2 As String = ""

        ' The aliases given here (tb1_NENDO, tb1_TCD and so on) are the names that the loop later
        ' uses to read the main reader by column name, so renaming one here means changing every
        ' lookup below.
        sql = "Select "
        sql &= " tb1.NENDO As tb1_NENDO"
        sql &= ", tb1.TCD As tb1_TCD"
        sql &= ", tb1.HCD As tb1_HCD"
        sql &= ", tb1.J0001 As tb1_J0001"
        sql &= ", tb1.J0011 As tb1_J0011"
        sql &= ", tb1.J0012 As tb1_J0012"
        sql &= ", tb1.J0013 As tb1_J0013"
        sql &= ", tb1.J0014 As tb1_J0014"
        sql &= ", tb1.J0015 As tb1_J0015"
        sql &= ", tb1.J0016 As tb1_J0016"
        sql &= ", tb1.J0017 As tb1_J0017"
        sql &= ", tb1.J0018 As tb1_J0018"
        sql &= ", tb1.J0019 As tb1_J0019"
        sql &= ", tb1.NENDO  As tb1_NENDO "
        sql &= ", tb1.TCD  As tb1_TCD "
        sql &= ", tb1.HCD  As tb1_HCD "
        ' In both branches the WHERE clause keeps only DIV 8 rows whose HCD and TCD pair exists in
        ' 保険者マスタ and whose 報告マスタ entry has J_FPD equal to 1. It also drops HCD codes 901 through
        ' 914, which are compared as quoted text.
        sql &= " from JISY08F121 As tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ leaves out the HCD filter, so every HCD under the TCD is taken.
        ' Any other value is passed through Val first. For example, "12" gives tb1.HCD=12, and
        ' text with no leading digits gives tb1.HCD=0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' BETWEEN includes both end years. Doubling each single quote keeps a quote inside the
            ' year text as a literal character. Val reads only the leading digits of the TCD text,
            ' so "07" becomes TCD=7.
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "  and   tb1.DIV=8 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "   and   tb1.DIV=8 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07011F02 = False
        Try
            ' The main result set is kept open for the whole loop. Every detail query below is run
            ' while it is still being read.
            reader = dbj.ExecuteSql2(sql)
            ' When the main query matches nothing, the loop is skipped, no record is appended and
            ' OUTCNT is unchanged.
            If reader.HasRows Then
                While reader.Read()
                    ' Converting NENDO to a Date lets the detail query below compare it through a
                    ' fixed yyyy/MM/dd text form instead of whatever form the driver returns.
                    Dim nendo As Date = CDate(reader("tb1_NENDO"))
                    ' sql2 is rebuilt from empty for each main row, so the detail query always
                    ' matches only the current row's key.
                    sql2 = ""
                    sql2 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    sql2 &= " FROM JISY08F121 As t1,JISY08F121 As t2,JISY08F121 As t3,JISY08F121 As t4,JISY08F121 As t5,JISY08F121 As t6"
                    ' The conditions on t2 to t6 tie every alias to t1's NENDO, TCD and HCD. The
                    ' last three conditions pin t1 to the current main row. TCD and HCD are
                    ' concatenated unquoted, exactly as the main reader returns them.
                    sql2 = sql2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & reader("tb1_TCD") & " AND t1.HCD=" & reader("tb1_HCD")
                    ' The six aliases take divisions 9 through 14 (01+8 … 06+8) of the same year,
                    ' prefecture and insurer. Because this is an inner join, a year missing any
                    ' one of those six rows yields no detail row at all, and every slot of values
                    ' keeps its start value.
                    sql2 &= " AND t1.DIV=01+8 AND t2.DIV=02+8 AND t3.DIV=03+8 AND t4.DIV=04+8 AND t5.DIV=05+8 AND t6.DIV=06+8"
                    ' Disposing of the previous row's detail reader before opening the next one
                    ' means at most one detail reader is held at a time. The one left after the
                    ' last row is disposed of in Finally.
                    If detailReader IsNot Nothing Then detailReader.Dispose()
                    detailReader = dbj.ExecuteSql2(sql2)

                    ' values(60) declares 61 slots, 0 to 60. Slot 10*(n-1)+k holds alias tn, where
                    ' k is 0 for J0001 and 1 to 9 for J0011 to J0019. For example, t4_J0015 goes
                    ' to 30+5 = 35. Slot 60 is never written.
                    Dim values(60) As String
                    ' The 48 pre-set slots are offsets 1 to 6, 8 and 9 of each of the six groups,
                    ' so J0011 to J0016, J0018 and J0019 start as "0". Offsets 0 (J0001) and 7
                    ' (J0017) are not pre-set and stay Nothing unless the detail row fills them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        values(k) = "0"
                    Next
                    ' When the join returns no row, none of the assignments below run, and every
                    ' slot keeps the start value set just above.
                    If detailReader.HasRows Then
                        ' Only the first detail row is read. If the join returned more than one
                        ' row, the others are ignored.
                        detailReader.Read()
                        ' Each column is copied only when it is not DBNull, so a null column keeps
                        ' the slot's start value: "0" for the pre-set offsets and Nothing for
                        ' J0001 and J0017.
                        If Not IsDBNull(detailReader("t1_J0001")) Then values(0) = CStr(detailReader("t1_J0001"))
                        If Not IsDBNull(detailReader("t1_J0011")) Then values(1) = CStr(detailReader("t1_J0011"))
                        If Not IsDBNull(detailReader("t1_J0012")) Then values(2) = CStr(detailReader("t1_J0012"))
                        If Not IsDBNull(detailReader("t1_J0013")) Then values(3) = CStr(detailReader("t1_J0013"))
                        If Not IsDBNull(detailReader("t1_J0014")) Then values(4) = CStr(detailReader("t1_J0014"))
                        If Not IsDBNull(detailReader("t1_J0015")) Then values(5) = CStr(detailReader("t1_J0015"))
                        If Not IsDBNull(detailReader("t1_J0016")) Then values(6) = CStr(detailReader("t1_J0016"))
                        If Not IsDBNull(detailReader("t1_J0017")) Then values(7) = CStr(detailReader("t1_J0017"))
                        If Not IsDBNull(detailReader("t1_J0018")) Then values(8) = CStr(detailReader("t1_J0018"))
                        If Not IsDBNull(detailReader("t1_J0019")) Then values(9) = CStr(detailReader("t1_J0019"))
                        ' From here the same pattern repeats for t2 through t6, each alias shifted
                        ' by 10 slots. t2 fills slots 10 to 19, t3 fills 20 to 29, and so on up to
                        ' t6 at 50 to 59.
                        If Not IsDBNull(detailReader("t2_J0001")) Then values(10) = CStr(detailReader("t2_J0001"))
                        If Not IsDBNull(detailReader("t2_J0011")) Then values(11) = CStr(detailReader("t2_J0011"))
                        If Not IsDBNull(detailReader("t2_J0012")) Then values(12) = CStr(detailReader("t2_J0012"))
                        If Not IsDBNull(detailReader("t2_J0013")) Then values(13) = CStr(detailReader("t2_J0013"))
                        If Not IsDBNull(detailReader("t2_J0014")) Then values(14) = CStr(detailReader("t2_J0014"))
                        If Not IsDBNull(detailReader("t2_J0015")) Then values(15) = CStr(detailReader("t2_J0015"))
                        If Not IsDBNull(detailReader("t2_J0016")) Then values(16) = CStr(detailReader("t2_J0016"))
                        If Not IsDBNull(detailReader("t2_J0017")) Then values(17) = CStr(detailReader("t2_J0017"))
                        If Not IsDBNull(detailReader("t2_J0018")) Then values(18) = CStr(detailReader("t2_J0018"))
                        If Not IsDBNull(detailReader("t2_J0019")) Then values(19) = CStr(detailReader("t2_J0019"))
                        If Not IsDBNull(detailReader("t3_J0001")) Then values(20) = CStr(detailReader("t3_J0001"))
                        If Not IsDBNull(detailReader("t3_J0011")) Then values(21) = CStr(detailReader("t3_J0011"))
                        If Not IsDBNull(detailReader("t3_J0012")) Then values(22) = CStr(detailReader("t3_J0012"))
                        If Not IsDBNull(detailReader("t3_J0013")) Then values(23) = CStr(detailReader("t3_J0013"))
                        If Not IsDBNull(detailReader("t3_J0014")) Then values(24) = CStr(detailReader("t3_J0014"))
                        If Not IsDBNull(detailReader("t3_J0015")) Then values(25) = CStr(detailReader("t3_J0015"))
                        If Not IsDBNull(detailReader("t3_J0016")) Then values(26) = CStr(detailReader("t3_J0016"))
                        If Not IsDBNull(detailReader("t3_J0017")) Then values(27) = CStr(detailReader("t3_J0017"))
                        If Not IsDBNull(detailReader("t3_J0018")) Then values(28) = CStr(detailReader("t3_J0018"))
                        If Not IsDBNull(detailReader("t3_J0019")) Then values(29) = CStr(detailReader("t3_J0019"))
                        If Not IsDBNull(detailReader("t4_J0001")) Then values(30) = CStr(detailReader("t4_J0001"))
                        If Not IsDBNull(detailReader("t4_J0011")) Then values(31) = CStr(detailReader("t4_J0011"))
                        If Not IsDBNull(detailReader("t4_J0012")) Then values(32) = CStr(detailReader("t4_J0012"))
                        If Not IsDBNull(detailReader("t4_J0013")) Then values(33) = CStr(detailReader("t4_J0013"))
                        If Not IsDBNull(detailReader("t4_J0014")) Then values(34) = CStr(detailReader("t4_J0014"))
                        If Not IsDBNull(detailReader("t4_J0015")) Then values(35) = CStr(detailReader("t4_J0015"))
                        If Not IsDBNull(detailReader("t4_J0016")) Then values(36) = CStr(detailReader("t4_J0016"))
                        If Not IsDBNull(detailReader("t4_J0017")) Then values(37) = CStr(detailReader("t4_J0017"))
                        If Not IsDBNull(detailReader("t4_J0018")) Then values(38) = CStr(detailReader("t4_J0018"))
                        If Not IsDBNull(detailReader("t4_J0019")) Then values(39) = CStr(detailReader("t4_J0019"))
                        If Not IsDBNull(detailReader("t5_J0001")) Then values(40) = CStr(detailReader("t5_J0001"))
                        If Not IsDBNull(detailReader("t5_J0011")) Then values(41) = CStr(detailReader("t5_J0011"))
                        If Not IsDBNull(detailReader("t5_J0012")) Then values(42) = CStr(detailReader("t5_J0012"))
                        If Not IsDBNull(detailReader("t5_J0013")) Then values(43) = CStr(detailReader("t5_J0013"))
                        If Not IsDBNull(detailReader("t5_J0014")) Then values(44) = CStr(detailReader("t5_J0014"))
                        If Not IsDBNull(detailReader("t5_J0015")) Then values(45) = CStr(detailReader("t5_J0015"))
                        If Not IsDBNull(detailReader("t5_J0016")) Then values(46) = CStr(detailReader("t5_J0016"))
                        If Not IsDBNull(detailReader("t5_J0017")) Then values(47) = CStr(detailReader("t5_J0017"))
                        If Not IsDBNull(detailReader("t5_J0018")) Then values(48) = CStr(detailReader("t5_J0018"))
                        If Not IsDBNull(detailReader("t5_J0019")) Then values(49) = CStr(detailReader("t5_J0019"))
                        If Not IsDBNull(detailReader("t6_J0001")) Then values(50) = CStr(detailReader("t6_J0001"))
                        If Not IsDBNull(detailReader("t6_J0011")) Then values(51) = CStr(detailReader("t6_J0011"))
                        If Not IsDBNull(detailReader("t6_J0012")) Then values(52) = CStr(detailReader("t6_J0012"))
                        If Not IsDBNull(detailReader("t6_J0013")) Then values(53) = CStr(detailReader("t6_J0013"))
                        If Not IsDBNull(detailReader("t6_J0014")) Then values(54) = CStr(detailReader("t6_J0014"))
                        If Not IsDBNull(detailReader("t6_J0015")) Then values(55) = CStr(detailReader("t6_J0015"))
                        If Not IsDBNull(detailReader("t6_J0016")) Then values(56) = CStr(detailReader("t6_J0016"))
                        If Not IsDBNull(detailReader("t6_J0017")) Then values(57) = CStr(detailReader("t6_J0017"))
                        If Not IsDBNull(detailReader("t6_J0018")) Then values(58) = CStr(detailReader("t6_J0018"))
                        If Not IsDBNull(detailReader("t6_J0019")) Then values(59) = CStr(detailReader("t6_J0019"))
                    End If

                    ' The flat slots are unpacked into named locals so that the formatting below
                    ' can refer to each value by alias and column. For example, values(31) becomes
                    ' t4J0011.
                    Dim t1J0001 As String = values(0)
                    Dim t2J0001 As String = values(10)
                    Dim t3J0001 As String = values(20)
                    Dim t4J0001 As String = values(30)
                    Dim t5J0001 As String = values(40)
                    Dim t6J0001 As String = values(50)
                    Dim t1J0011 As String = values(1)
                    Dim t2J0011 As String = values(11)
                    Dim t3J0011 As String = values(21)
                    Dim t4J0011 As String = values(31)
                    Dim t5J0011 As String = values(41)
                    Dim t6J0011 As String = values(51)
                    Dim t1J0012 As String = values(2)
                    Dim t2J0012 As String = values(12)
                    Dim t3J0012 As String = values(22)
                    Dim t4J0012 As String = values(32)
                    Dim t5J0012 As String = values(42)
                    Dim t6J0012 As String = values(52)
                    Dim t1J0013 As String = values(3)
                    Dim t2J0013 As String = values(13)
                    Dim t3J0013 As String = values(23)
                    Dim t4J0013 As String = values(33)
                    Dim t5J0013 As String = values(43)
                    Dim t6J0013 As String = values(53)
                    Dim t1J0014 As String = values(4)
                    Dim t2J0014 As String = values(14)
                    Dim t3J0014 As String = values(24)
                    Dim t4J0014 As String = values(34)
                    Dim t5J0014 As String = values(44)
                    Dim t6J0014 As String = values(54)
                    Dim t1J0015 As String = values(5)
                    Dim t2J0015 As String = values(15)
                    Dim t3J0015 As String = values(25)
                    Dim t4J0015 As String = values(35)
                    Dim t5J0015 As String = values(45)
                    Dim t6J0015 As String = values(55)
                    Dim t1J0016 As String = values(6)
                    Dim t2J0016 As String = values(16)
                    Dim t3J0016 As String = values(26)
                    Dim t4J0016 As String = values(36)
                    Dim t5J0016 As String = values(46)
                    Dim t6J0016 As String = values(56)
                    Dim t1J0017 As String = values(7)
                    Dim t2J0017 As String = values(17)
                    Dim t3J0017 As String = values(27)
                    Dim t4J0017 As String = values(37)
                    Dim t5J0017 As String = values(47)
                    Dim t6J0017 As String = values(57)
                    Dim t1J0018 As String = values(8)
                    Dim t2J0018 As String = values(18)
                    Dim t3J0018 As String = values(28)
                    Dim t4J0018 As String = values(38)
                    Dim t5J0018 As String = values(48)
                    Dim t6J0018 As String = values(58)
                    Dim t1J0019 As String = values(9)
                    Dim t2J0019 As String = values(19)
                    Dim t3J0019 As String = values(29)
                    Dim t4J0019 As String = values(39)
                    Dim t5J0019 As String = values(49)
                    Dim t6J0019 As String = values(59)

                    ' OUTCNT is incremented before the record is written. A record that fails
                    ' partway is therefore already counted and left partly filled in JISYFDW, even
                    ' though the exception goes to the caller.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can resize only the last dimension. That is why the record
                    ' number is the second index and the field number, fixed at 0 to 200, is the
                    ' first. If OUTCNT came in at 0, the first record lands at index 1.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the last two digits of NENDO's year, taken by parsing the value's
                    ' text form back into a Date.
                    JISYFDW(0, OUTCNT) = Date.Parse(CStr(reader("tb1_NENDO"))).ToString("yy")
                    ' Field 1 is TCD padded to two digits, so 7 gives "07". A TCD above 99 prints
                    ' all of its digits.
                    JISYFDW(1, OUTCNT) = Val(reader("tb1_TCD")).ToString("00")
                    ' Field 2 is HCD padded to three digits, so 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(reader("tb1_HCD")).ToString("000")
                    ' Field 3 is always the fixed code "02".
                    JISYFDW(3, OUTCNT) = "02"
                    ' Field 4 is the run date, not NENDO: six digits for year, month and day.
                    ' Records made on different days therefore differ here.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The master lookup filters by HCD and TCD, like the main query, which also
                    ' matches TCD. The result goes through Val and is written as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Field 47 is the main row's J0001, with spaces appended until modString.LenB
                    ' gives 10. If LenB gives 7, three spaces are added. A value at or above 10 is
                    ' passed on unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(modString.LenB(reader("tb1_J0001")) < 10, reader("tb1_J0001") & New String(" "c, 10 - modString.LenB(reader("tb1_J0001"))), reader("tb1_J0001"))
                    ' Fields 77 to 85 hold the main row's J0011 to J0019. The first character is
                    ' "0" for zero or above and "-" below zero, followed by the absolute value in
                    ' at least 12 digits. So 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234". Fractional digits are rounded away by the format, and more
                    ' than 12 integer digits make the field longer.
                    JISYFDW(77, OUTCNT) = If(reader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0011")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0011")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(reader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0012")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0012")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(reader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0013")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0013")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(reader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0014")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0014")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(reader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0015")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0015")))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(reader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0016")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0016")))).ToString("000000000000"))
                    ' J0017 alone is scaled by 100000 before formatting, while the sign test uses
                    ' the unscaled value. For example, 0.5 becomes 50000, which gives
                    ' "0000000050000".
                    JISYFDW(83, OUTCNT) = If(reader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(reader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0018")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0018")))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(reader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0019")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(reader("tb1_J0019")))).ToString("000000000000"))

                    ' Fields 48 to 53 take J0001 from t1 to t6 in order, padded the same way as
                    ' field 47. Each value comes from the detail slot, not from the main reader.
                    JISYFDW(48, OUTCNT) = If(modString.LenB(t1J0001) < 10, t1J0001 & New String(" "c, 10 - modString.LenB(t1J0001)), t1J0001)
                    ' Each detail number is checked for sign with CDbl and formatted from
                    ' Decimal.Parse of the same text. A column left at its "0" start value
                    ' therefore gives "0000000000000". The nine-field block for alias n starts at
                    ' 86 + 9*(n-1), so t1 starts at 86 and t6 at 131.
                    JISYFDW(86, OUTCNT) = If(CDbl(t1J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t1J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0011)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(t1J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t1J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0012)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(t1J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t1J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(t1J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t1J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(t1J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t1J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(t1J0016) >= 0, "0" & Math.Abs(Decimal.Parse(t1J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0016)).ToString("000000000000"))
                    ' As in field 83, J0017 is multiplied by 100000. Here the text goes through
                    ' CDbl first and the product is turned back into text for Decimal.Parse. This
                    ' is field 92, six places into t1's block.
                    JISYFDW(92, OUTCNT) = If(CDbl(t1J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(t1J0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(t1J0017) * 100000))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(t1J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t1J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(t1J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t1J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0019)).ToString("000000000000"))

                    ' The t2 values go to field 49 and to fields 95 to 103, with J0017 scaled at
                    ' 101.
                    JISYFDW(49, OUTCNT) = If(modString.LenB(t2J0001) < 10, t2J0001 & New String(" "c, 10 - modString.LenB(t2J0001)), t2J0001)
                    JISYFDW(95, OUTCNT) = If(CDbl(t2J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t2J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0011)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(t2J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t2J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0012)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(t2J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t2J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0013)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(t2J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t2J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0014)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(t2J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t2J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0015)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(t2J0016) >= 0, "0" & Math.Abs(Decimal.Parse(t2J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0016)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(CDbl(t2J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(t2J0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(t2J0017) * 100000))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(t2J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t2J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0018)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(t2J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t2J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0019)).ToString("000000000000"))

                    ' The t3 values go to field 50 and to fields 104 to 112, with J0017 scaled at
                    ' 110.
                    JISYFDW(50, OUTCNT) = If(modString.LenB(t3J0001) < 10, t3J0001 & New String(" "c, 10 - modString.LenB(t3J0001)), t3J0001)
                    JISYFDW(104, OUTCNT) = If(CDbl(t3J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t3J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0011)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(t3J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t3J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0012)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(t3J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t3J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0013)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(t3J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t3J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0014)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(t3J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t3J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0015)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(t3J0016) >= 0, "0" & Math.Abs(Decimal.Parse(t3J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0016)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(t3J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(t3J0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(t3J0017) * 100000))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(t3J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t3J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0018)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(t3J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t3J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0019)).ToString("000000000000"))

                    ' The t4 values go to field 51 and to fields 113 to 121, with J0017 scaled at
                    ' 119.
                    JISYFDW(51, OUTCNT) = If(modString.LenB(t4J0001) < 10, t4J0001 & New String(" "c, 10 - modString.LenB(t4J0001)), t4J0001)
                    JISYFDW(113, OUTCNT) = If(CDbl(t4J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t4J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0011)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(t4J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t4J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0012)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(t4J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t4J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0013)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(t4J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t4J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0014)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(t4J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t4J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0015)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(t4J0016) >= 0, "0" & Math.Abs(Decimal.Parse(t4J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0016)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(t4J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(t4J0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(t4J0017) * 100000))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(t4J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t4J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0018)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(t4J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t4J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0019)).ToString("000000000000"))

                    ' The t5 values go to field 52 and to fields 122 to 130, with J0017 scaled at
                    ' 128.
                    JISYFDW(52, OUTCNT) = If(modString.LenB(t5J0001) < 10, t5J0001 & New String(" "c, 10 - modString.LenB(t5J0001)), t5J0001)
                    JISYFDW(122, OUTCNT) = If(CDbl(t5J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t5J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0011)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(t5J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t5J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0012)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(t5J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t5J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0013)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(t5J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t5J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0014)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(t5J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t5J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0015)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(t5J0016) >= 0, "0" & Math.Abs(Decimal.Parse(t5J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0016)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(t5J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(t5J0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(t5J0017) * 100000))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(t5J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t5J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0018)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(t5J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t5J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0019)).ToString("000000000000"))

                    ' The t6 values go to field 53 and to fields 131 to 139, with J0017 scaled at
                    ' 137.
                    JISYFDW(53, OUTCNT) = If(modString.LenB(t6J0001) < 10, t6J0001 & New String(" "c, 10 - modString.LenB(t6J0001)), t6J0001)
                    JISYFDW(131, OUTCNT) = If(CDbl(t6J0011) >= 0, "0" & Math.Abs(Decimal.Parse(t6J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0011)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(t6J0012) >= 0, "0" & Math.Abs(Decimal.Parse(t6J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0012)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(t6J0013) >= 0, "0" & Math.Abs(Decimal.Parse(t6J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0013)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(t6J0014) >= 0, "0" & Math.Abs(Decimal.Parse(t6J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0014)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(t6J0015) >= 0, "0" & Math.Abs(Decimal.Parse(t6J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0015)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(t6J0016) >= 0, "0" & Math.Abs(Decimal.Parse(t6J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0016)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(CDbl(t6J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(t6J0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(t6J0017) * 100000))).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(t6J0018) >= 0, "0" & Math.Abs(Decimal.Parse(t6J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0018)).ToString("000000000000"))
                    ' Field 139 is the last one written. Fields 7 to 46, 54 to 76 and 140 to 200
                    ' of each new record are not set by this method.
                    JISYFDW(139, OUTCNT) = If(CDbl(t6J0019) >= 0, "0" & Math.Abs(Decimal.Parse(t6J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0019)).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' Every failure, from either query or from any conversion, is rethrown with the method
            ' name in front of the message and the original exception kept as InnerException.
            ' Records appended before the failure stay in JISYFDW.
            Throw New Exception("DJOY07011F02 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike. It disposes of the last detail reader before
            ' the main reader it was opened under.
            If detailReader IsNot Nothing Then detailReader.Dispose()
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try

        ' Reached only when nothing threw, so the caller sees True whether zero or many records
        ' were appended. OUTCNT is the way to tell how many were added.
        Return True

    End Function

End Class
