' Builds one record of padded text fields for each matching year, prefecture and insurer. The
' record is taken from the DIV 1 row of JISY08F211, its DIV 2 to 7 rows in the same table, and one
' J0151 value from JISY08F212. An outer ODBC query picks the DIV 1 rows. For each one, two inner
' queries run through the same dbj object while the outer reader stays open. Results go into the
' shared array JISYFDW, one column per record with slots 0 to 200, and OUTCNT holds the index of
' the last record filled. Each call clears both first, so results from an earlier call are
' discarded.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Parameters arrive as text. The start and end year go into a BETWEEN on NENDO, so both bounds
    ''' are inclusive. The prefecture number and, when not empty, the insurer number pass through
    ''' Val, so "13" and "013" both match 13, and text that Val cannot read becomes 0. The function
    ''' returns True once every row is processed. Any failure is rethrown, so a caller sees either
    ''' True or an exception.
    ''' </summary>
    Function DJOY08032F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim myReader As OdbcDataReader = Nothing
        Dim tReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim w_strSQL As String = ""

        ' OUTCNT is -1 until the first record is written, and afterwards it is the column index of
        ' the last one, so the record count is OUTCNT + 1. With no matching rows it stays -1.
        OUTCNT = -1
        ' ReDim without Preserve drops whatever JISYFDW held before. The first dimension stays 200
        ' through every later ReDim Preserve, because Preserve can only change the last dimension,
        ' so each record has slots 0 to 200.
        ReDim JISYFDW(200, 0)

        ' The outer query returns DIV 1 rows. Their J0001 and J0011 to J0019 fill slots 47 and 77
        ' to 85 of each record, and their NENDO, TCD and HCD key both inner queries.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"

        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "

        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"

        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "

        strSQL = strSQL & " from JISY08F211 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise only that HCD
        ' is selected. Apart from that test both WHERE clauses are the same: an inclusive year
        ' range with single quotes doubled, DIV = 1, a 保険者マスタ row with the same HCD and TCD, J_FPD
        ' = 1 in 報告マスタ for the pair, and HCD not one of the text values '901' to '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & "  and " _
                & "  tb1.DIV=1 and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                & "  and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Val turns the insurer number into a bare number, so "007" is written into the SQL as
            ' 7.
            strSQL = strSQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                & "  and " _
                & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                & "  and " _
                & "  tb1.DIV=1 and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                & "  and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        DJOY08032F01 = False

        Try

            ' The outer reader stays open for the whole loop while the inner queries for each row
            ' run through the same dbj object.
            myReader = dbj.ExecuteSql2(strSQL)
            ' With no rows the loop is skipped, OUTCNT stays -1, and JISYFDW keeps only its empty
            ' column 0.
            If (myReader.HasRows) Then
                While myReader.Read()

                    ' CDate throws if NENDO cannot be read as a date, and the Catch below wraps
                    ' that error. The date is then written back as yyyy/MM/dd text, so the inner
                    ' queries match NENDO to the same day.
                    Dim tb1NENDO As Date = CDate(myReader("tb1_NENDO"))

                    w_strSQL = ""
                    ' This self-joins the same year, prefecture and insurer six times, one alias
                    ' per DIV 2 to 7 (01+1 through 06+1). A row comes back only when all six DIV
                    ' rows exist. If any is missing, SEG keeps its start values.
                    w_strSQL += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    w_strSQL += " FROM JISY08F211 As t1,JISY08F211 As t2,JISY08F211 As t3,JISY08F211 As t4,JISY08F211 As t5,JISY08F211 As t6"
                    ' t1 is pinned to the current outer row: NENDO as that text date, and TCD and
                    ' HCD as the reader's values placed into the SQL without quotes. t2 to t6
                    ' follow t1 through the equal NENDO, TCD and HCD conditions.
                    w_strSQL = w_strSQL & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & tb1NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & myReader("tb1_TCD") & " AND t1.HCD=" & myReader("tb1_HCD")
                    w_strSQL += " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' Disposes the JISY08F212 reader left from the previous outer row; on the
                    ' first row tReader is still Nothing.
                    If tReader IsNot Nothing Then tReader.Dispose()
                    ' Each outer row runs two inner queries, so n matching rows cost 2n extra
                    ' round trips.
                    tReader = dbj.ExecuteSql2(w_strSQL)
                    ' The layout is 10 slots per group, SEG(10*(g-1)+k) for t1..t6, with k = 0 for
                    ' J0001 and 1 to 9 for J0011..J0019. Slot 60 is never filled. A null column,
                    ' or no joined row at all, leaves the slot at its start value ("0" for the
                    ' amounts).
                    Dim SEG(60) As String
                    ' The list covers k = 1 to 9, except 7, in each group of ten, so those amount
                    ' slots start as "0". The J0001 slots (k = 0) and the J0017 slots (k = 7) are
                    ' not in the list and start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        SEG(k) = "0"
                    Next
                    ' Only the first joined row is read. If the self-join returns more than one
                    ' row, the rest are ignored.
                    If (tReader.HasRows()) Then
                        tReader.Read()

                        ' Assigning the column value to a String slot stores its text form, which
                        ' the formatting further down parses back into a number.
                        If Not IsDBNull(tReader("t1_J0001")) Then SEG(0) = tReader("t1_J0001")
                        If Not IsDBNull(tReader("t1_J0011")) Then SEG(1) = tReader("t1_J0011")
                        If Not IsDBNull(tReader("t1_J0012")) Then SEG(2) = tReader("t1_J0012")
                        If Not IsDBNull(tReader("t1_J0013")) Then SEG(3) = tReader("t1_J0013")
                        If Not IsDBNull(tReader("t1_J0014")) Then SEG(4) = tReader("t1_J0014")
                        If Not IsDBNull(tReader("t1_J0015")) Then SEG(5) = tReader("t1_J0015")
                        If Not IsDBNull(tReader("t1_J0016")) Then SEG(6) = tReader("t1_J0016")
                        If Not IsDBNull(tReader("t1_J0017")) Then SEG(7) = tReader("t1_J0017")
                        If Not IsDBNull(tReader("t1_J0018")) Then SEG(8) = tReader("t1_J0018")
                        If Not IsDBNull(tReader("t1_J0019")) Then SEG(9) = tReader("t1_J0019")
                        ' The same pattern repeats with a base offset of 10 per alias: t2 fills 10
                        ' to 19, t3 fills 20 to 29, and so on up to t6 at 50 to 59.
                        If Not IsDBNull(tReader("t2_J0001")) Then SEG(10) = tReader("t2_J0001")
                        If Not IsDBNull(tReader("t2_J0011")) Then SEG(11) = tReader("t2_J0011")
                        If Not IsDBNull(tReader("t2_J0012")) Then SEG(12) = tReader("t2_J0012")
                        If Not IsDBNull(tReader("t2_J0013")) Then SEG(13) = tReader("t2_J0013")
                        If Not IsDBNull(tReader("t2_J0014")) Then SEG(14) = tReader("t2_J0014")
                        If Not IsDBNull(tReader("t2_J0015")) Then SEG(15) = tReader("t2_J0015")
                        If Not IsDBNull(tReader("t2_J0016")) Then SEG(16) = tReader("t2_J0016")
                        If Not IsDBNull(tReader("t2_J0017")) Then SEG(17) = tReader("t2_J0017")
                        If Not IsDBNull(tReader("t2_J0018")) Then SEG(18) = tReader("t2_J0018")
                        If Not IsDBNull(tReader("t2_J0019")) Then SEG(19) = tReader("t2_J0019")
                        If Not IsDBNull(tReader("t3_J0001")) Then SEG(20) = tReader("t3_J0001")
                        If Not IsDBNull(tReader("t3_J0011")) Then SEG(21) = tReader("t3_J0011")
                        If Not IsDBNull(tReader("t3_J0012")) Then SEG(22) = tReader("t3_J0012")
                        If Not IsDBNull(tReader("t3_J0013")) Then SEG(23) = tReader("t3_J0013")
                        If Not IsDBNull(tReader("t3_J0014")) Then SEG(24) = tReader("t3_J0014")
                        If Not IsDBNull(tReader("t3_J0015")) Then SEG(25) = tReader("t3_J0015")
                        If Not IsDBNull(tReader("t3_J0016")) Then SEG(26) = tReader("t3_J0016")
                        If Not IsDBNull(tReader("t3_J0017")) Then SEG(27) = tReader("t3_J0017")
                        If Not IsDBNull(tReader("t3_J0018")) Then SEG(28) = tReader("t3_J0018")
                        If Not IsDBNull(tReader("t3_J0019")) Then SEG(29) = tReader("t3_J0019")
                        If Not IsDBNull(tReader("t4_J0001")) Then SEG(30) = tReader("t4_J0001")
                        If Not IsDBNull(tReader("t4_J0011")) Then SEG(31) = tReader("t4_J0011")
                        If Not IsDBNull(tReader("t4_J0012")) Then SEG(32) = tReader("t4_J0012")
                        If Not IsDBNull(tReader("t4_J0013")) Then SEG(33) = tReader("t4_J0013")
                        If Not IsDBNull(tReader("t4_J0014")) Then SEG(34) = tReader("t4_J0014")
                        If Not IsDBNull(tReader("t4_J0015")) Then SEG(35) = tReader("t4_J0015")
                        If Not IsDBNull(tReader("t4_J0016")) Then SEG(36) = tReader("t4_J0016")
                        If Not IsDBNull(tReader("t4_J0017")) Then SEG(37) = tReader("t4_J0017")
                        If Not IsDBNull(tReader("t4_J0018")) Then SEG(38) = tReader("t4_J0018")
                        If Not IsDBNull(tReader("t4_J0019")) Then SEG(39) = tReader("t4_J0019")
                        If Not IsDBNull(tReader("t5_J0001")) Then SEG(40) = tReader("t5_J0001")
                        If Not IsDBNull(tReader("t5_J0011")) Then SEG(41) = tReader("t5_J0011")
                        If Not IsDBNull(tReader("t5_J0012")) Then SEG(42) = tReader("t5_J0012")
                        If Not IsDBNull(tReader("t5_J0013")) Then SEG(43) = tReader("t5_J0013")
                        If Not IsDBNull(tReader("t5_J0014")) Then SEG(44) = tReader("t5_J0014")
                        If Not IsDBNull(tReader("t5_J0015")) Then SEG(45) = tReader("t5_J0015")
                        If Not IsDBNull(tReader("t5_J0016")) Then SEG(46) = tReader("t5_J0016")
                        If Not IsDBNull(tReader("t5_J0017")) Then SEG(47) = tReader("t5_J0017")
                        If Not IsDBNull(tReader("t5_J0018")) Then SEG(48) = tReader("t5_J0018")
                        If Not IsDBNull(tReader("t5_J0019")) Then SEG(49) = tReader("t5_J0019")
                        If Not IsDBNull(tReader("t6_J0001")) Then SEG(50) = tReader("t6_J0001")
                        If Not IsDBNull(tReader("t6_J0011")) Then SEG(51) = tReader("t6_J0011")
                        If Not IsDBNull(tReader("t6_J0012")) Then SEG(52) = tReader("t6_J0012")
                        If Not IsDBNull(tReader("t6_J0013")) Then SEG(53) = tReader("t6_J0013")
                        If Not IsDBNull(tReader("t6_J0014")) Then SEG(54) = tReader("t6_J0014")
                        If Not IsDBNull(tReader("t6_J0015")) Then SEG(55) = tReader("t6_J0015")
                        If Not IsDBNull(tReader("t6_J0016")) Then SEG(56) = tReader("t6_J0016")
                        If Not IsDBNull(tReader("t6_J0017")) Then SEG(57) = tReader("t6_J0017")
                        If Not IsDBNull(tReader("t6_J0018")) Then SEG(58) = tReader("t6_J0018")
                        If Not IsDBNull(tReader("t6_J0019")) Then SEG(59) = tReader("t6_J0019")
                    End If

                    ' The second inner query reads J0151 from JISY08F212 for the same year,
                    ' prefecture and insurer, and the result becomes slot 140.
                    w_strSQL = ""
                    w_strSQL += "SELECT t1.J0151 As t1_J0151"
                    w_strSQL += " FROM JISY08F212 As t1"
                    w_strSQL = w_strSQL & " WHERE  t1.NENDO='" & tb1NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & myReader("tb1_TCD") & " AND t1.HCD=" & myReader("tb1_HCD")

                    ' Disposes the self-join reader before tReader is pointed at the new query.
                    If tReader IsNot Nothing Then tReader.Dispose()
                    tReader = dbj.ExecuteSql2(w_strSQL)

                    Dim SEG2(1) As String
                    ' AndAlso stops at the first False, so Read is not called on an empty result,
                    ' and the null test runs only after a row was read. With no row, or a null
                    ' J0151, SEG2(0) stays Nothing.
                    If (tReader.HasRows()) AndAlso tReader.Read() AndAlso Not IsDBNull(tReader("t1_J0151")) Then SEG2(0) = tReader("t1_J0151")

                    ' The SH names regroup SEG by column. SH00 and SH02 to SH10 (even) are J0001
                    ' of DIV 2 to 7, and SH01 and SH03 to SH11 (odd) are J0011. Each later column
                    ' takes the next pair of six: J0012 in SH12 to SH22 (even), J0013 in SH13 to
                    ' SH23 (odd), and so on up to J0019 in SH49 to SH59 (odd). Example: SH27 is
                    ' SEG(15), which is J0015 of t2, DIV 3.
                    Dim W01 As String = SEG2(0)
                    Dim SH00 As String = SEG(0)
                    Dim SH02 As String = SEG(10)
                    Dim SH04 As String = SEG(20)
                    Dim SH06 As String = SEG(30)
                    Dim SH08 As String = SEG(40)
                    Dim SH10 As String = SEG(50)

                    Dim SH01 As String = SEG(1)
                    Dim SH03 As String = SEG(11)
                    Dim SH05 As String = SEG(21)
                    Dim SH07 As String = SEG(31)
                    Dim SH09 As String = SEG(41)
                    Dim SH11 As String = SEG(51)

                    Dim SH12 As String = SEG(2)
                    Dim SH14 As String = SEG(12)
                    Dim SH16 As String = SEG(22)
                    Dim SH18 As String = SEG(32)
                    Dim SH20 As String = SEG(42)
                    Dim SH22 As String = SEG(52)

                    Dim SH13 As String = SEG(3)
                    Dim SH15 As String = SEG(13)
                    Dim SH17 As String = SEG(23)
                    Dim SH19 As String = SEG(33)
                    Dim SH21 As String = SEG(43)
                    Dim SH23 As String = SEG(53)

                    Dim SH24 As String = SEG(4)
                    Dim SH26 As String = SEG(14)
                    Dim SH28 As String = SEG(24)
                    Dim SH30 As String = SEG(34)
                    Dim SH32 As String = SEG(44)
                    Dim SH34 As String = SEG(54)

                    Dim SH25 As String = SEG(5)
                    Dim SH27 As String = SEG(15)
                    Dim SH29 As String = SEG(25)
                    Dim SH31 As String = SEG(35)
                    Dim SH33 As String = SEG(45)
                    Dim SH35 As String = SEG(55)

                    Dim SH36 As String = SEG(6)
                    Dim SH38 As String = SEG(16)
                    Dim SH40 As String = SEG(26)
                    Dim SH42 As String = SEG(36)
                    Dim SH44 As String = SEG(46)
                    Dim SH46 As String = SEG(56)

                    Dim SH37 As String = SEG(7)
                    Dim SH39 As String = SEG(17)
                    Dim SH41 As String = SEG(27)
                    Dim SH43 As String = SEG(37)
                    Dim SH45 As String = SEG(47)
                    Dim SH47 As String = SEG(57)

                    Dim SH48 As String = SEG(8)
                    Dim SH50 As String = SEG(18)
                    Dim SH52 As String = SEG(28)
                    Dim SH54 As String = SEG(38)
                    Dim SH56 As String = SEG(48)
                    Dim SH58 As String = SEG(58)

                    Dim SH49 As String = SEG(9)
                    Dim SH51 As String = SEG(19)
                    Dim SH53 As String = SEG(29)
                    Dim SH55 As String = SEG(39)
                    Dim SH57 As String = SEG(49)
                    Dim SH59 As String = SEG(59)

                    ' Each outer row appends one record column, and Preserve keeps the records
                    ' already written. For the third matching row, OUTCNT goes from 1 to 2 and
                    ' JISYFDW grows to columns 0 to 2.
                    OUTCNT += +1
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' Slot 0 is the two-digit year of NENDO.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(myReader("tb1_NENDO")).ToString("yy")
                    ' TCD is written as two zero-padded digits and HCD as three. A TCD of 5 gives
                    ' "05" and an HCD of 7 gives "007"; larger values are written in full.
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "01"
                    ' Slot 4 is the run date in yyMMdd form, taken from the machine clock rather
                    ' than from NENDO.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' 保険者マスタ is looked up by HCD and TCD, as the EXISTS filter above matched HCD
                    ' and TCD. The "0" format rounds to a whole number and writes it in full, so
                    ' 10 or more takes more than one character.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0")

                    ' Slot 6 is 84 spaces. Slots this method never assigns (7 to 46, 54 to 76 and
                    ' 141 to 200) stay Nothing in each new record.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Slot 140 is W01 scaled by 100000000. It is written as a sign character, "0"
                    ' for zero or more and "-" below zero, followed by the absolute value in at
                    ' least 12 digits. Example: a J0151 of 0.25 gives 25000000 and the text
                    ' "0000025000000".
                    JISYFDW(140, OUTCNT) = If(CDbl(W01) >= 0.0, "0" & Math.Abs(Decimal.Parse(CDbl(W01) * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(W01) * 100000000)).ToString("000000000000"))


                    ' Slot 47 is tb1 J0001 padded on the right with spaces until LenB reaches 10;
                    ' if LenB returns 3, seven spaces are added. A value whose LenB is 10 or more
                    ' passes through unchanged, so the field can be longer than 10.
                    JISYFDW(47, OUTCNT) = If(modString.LenB(myReader("tb1_J0001")) < 10, myReader("tb1_J0001") & New String(" "c, 10 - modString.LenB(myReader("tb1_J0001"))), myReader("tb1_J0001"))


                    ' Slots 77 to 85 hold the DIV 1 amounts J0011 to J0019, in the same
                    ' sign-plus-12-digits form as slot 140. Example: -1234 becomes
                    ' "-000000001234". Any fractional part is rounded to a whole number by the
                    ' digit format.
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0016"))).ToString("000000000000"))

                    ' J0017 alone is multiplied by 100000 before formatting, which keeps five
                    ' decimal places as digits. Example: 0.5 becomes 50000 and the text
                    ' "0000000050000".
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"))

                    JISYFDW(85, OUTCNT) = If(myReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"))

                    ' Each of DIV 2 to 7 gets the same layout as DIV 1: a padded J0001 in slot 47
                    ' + n, and nine amounts starting at slot 86 + 9 × (n - 1), for n = 1 (DIV 2)
                    ' to 6 (DIV 7). So DIV 2 uses 48 and 86 to 94, and DIV 7 uses 53 and 131 to
                    ' 139.
                    JISYFDW(48, OUTCNT) = If(modString.LenB(SH00) < 10, SH00 & New String(" "c, 10 - modString.LenB(SH00)), SH00)


                    ' Decimal.Parse reads the text itself; an SH value not filled (a null column,
                    ' or no DIV 2 to 7 row) is still "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(CDbl(SH01) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH01)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(SH12) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH12)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(SH13) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH13)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(SH24) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH24)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(SH25) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH25)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(SH36) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH36)).ToString("000000000000"))

                    ' As for DIV 1, only the J0017 value (SH37 here) is scaled by 100000 before
                    ' formatting.
                    JISYFDW(92, OUTCNT) = If(CDbl(SH37) >= 0.0, "0" & Math.Abs(Decimal.Parse(CDbl(SH37) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(SH37) * 100000)).ToString("000000000000"))

                    JISYFDW(93, OUTCNT) = If(CDbl(SH48) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH48)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH48)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(SH49) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH49)).ToString("000000000000"))


                    ' DIV 3 block: slot 49 and amounts 95 to 103, in the same column order J0011
                    ' to J0019.
                    JISYFDW(49, OUTCNT) = If(modString.LenB(SH02) < 10, SH02 & New String(" "c, 10 - modString.LenB(SH02)), SH02)


                    JISYFDW(95, OUTCNT) = If(CDbl(SH03) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH03)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(SH14) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH14)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(SH15) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH15)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(SH26) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH26)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(SH27) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH27)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(SH38) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH38)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH38)).ToString("000000000000"))

                    JISYFDW(101, OUTCNT) = If(CDbl(SH39) >= 0.0, "0" & Math.Abs(Decimal.Parse(CDbl(SH39) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(SH39) * 100000)).ToString("000000000000"))

                    JISYFDW(102, OUTCNT) = If(CDbl(SH50) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH50)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(SH51) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH51)).ToString("000000000000"))


                    ' DIV 4 block: slot 50 and amounts 104 to 112.
                    JISYFDW(50, OUTCNT) = If(modString.LenB(SH04) < 10, SH04 & New String(" "c, 10 - modString.LenB(SH04)), SH04)

                    JISYFDW(104, OUTCNT) = If(CDbl(SH05) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH05)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(SH16) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH16)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(SH17) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH17)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(SH28) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH28)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(SH29) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH29)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(SH40) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH40)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH40)).ToString("000000000000"))

                    JISYFDW(110, OUTCNT) = If(CDbl(SH41) >= 0.0, "0" & Math.Abs(Decimal.Parse(CDbl(SH41) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(SH41) * 100000)).ToString("000000000000"))

                    JISYFDW(111, OUTCNT) = If(CDbl(SH52) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH52)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(SH53) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH53)).ToString("000000000000"))

                    ' DIV 5 block: slot 51 and amounts 113 to 121.
                    JISYFDW(51, OUTCNT) = If(modString.LenB(SH06) < 10, SH06 & New String(" "c, 10 - modString.LenB(SH06)), SH06)

                    JISYFDW(113, OUTCNT) = If(CDbl(SH07) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH07)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(SH18) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH18)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(SH19) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH19)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(SH30) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH30)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(SH31) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH31)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(SH42) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH42)).ToString("000000000000"))

                    JISYFDW(119, OUTCNT) = If(CDbl(SH43) >= 0.0, "0" & Math.Abs(Decimal.Parse(CDbl(SH43) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(SH43) * 100000)).ToString("000000000000"))

                    JISYFDW(120, OUTCNT) = If(CDbl(SH54) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH54)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(SH55) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH55)).ToString("000000000000"))

                    ' DIV 6 block: slot 52 and amounts 122 to 130.
                    JISYFDW(52, OUTCNT) = If(modString.LenB(SH08) < 10, SH08 & New String(" "c, 10 - modString.LenB(SH08)), SH08)

                    JISYFDW(122, OUTCNT) = If(CDbl(SH09) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH09)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(SH20) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH20)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(SH21) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH21)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(SH32) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH32)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(SH33) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH33)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(SH44) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH44)).ToString("000000000000"))

                    JISYFDW(128, OUTCNT) = If(CDbl(SH45) >= 0.0, "0" & Math.Abs(Decimal.Parse(CDbl(SH45) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(SH45) * 100000)).ToString("000000000000"))

                    JISYFDW(129, OUTCNT) = If(CDbl(SH56) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH56)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(SH57) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH57)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH57)).ToString("000000000000"))


                    ' DIV 7 block, the last one: slot 53 and amounts 131 to 139, which run
                    ' straight on to slot 140 written above.
                    JISYFDW(53, OUTCNT) = If(modString.LenB(SH10) < 10, SH10 & New String(" "c, 10 - modString.LenB(SH10)), SH10)

                    JISYFDW(131, OUTCNT) = If(CDbl(SH11) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH11)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(SH22) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH22)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(SH23) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH23)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(SH34) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH34)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(SH35) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH35)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(SH46) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH46)).ToString("000000000000"))

                    ' SH47 is J0017 of DIV 7 and, like the other J0017 values, is scaled by
                    ' 100000.
                    JISYFDW(137, OUTCNT) = If(CDbl(SH47) >= 0.0, "0" & Math.Abs(Decimal.Parse(CDbl(SH47) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(SH47) * 100000)).ToString("000000000000"))

                    JISYFDW(138, OUTCNT) = If(CDbl(SH58) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH58)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH58)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(CDbl(SH59) >= 0.0, "0" & Math.Abs(Decimal.Parse(SH59)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SH59)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' Any error, whether from SQL, conversion or parsing, is rethrown with the method name
            ' in front of its message and the original as InnerException. Records written before
            ' the failure stay in JISYFDW, and OUTCNT may then point at a partly filled record,
            ' because it is incremented before the slots are assigned.
            Throw New Exception("DJOY08032F01 " & ex.Message, ex)
        Finally
            ' This runs on both paths, so the inner reader of the last processed row is released
            ' even when the loop stops with an exception.
            If tReader IsNot Nothing Then tReader.Dispose()
            ' The readers are disposed here.
            If (myReader IsNot Nothing) Then myReader.Dispose()
        End Try

        ' Reached only when the Try block finishes without an exception, since the Catch always
        ' throws.
        DJOY08032F01 = True

    End Function

End Class
