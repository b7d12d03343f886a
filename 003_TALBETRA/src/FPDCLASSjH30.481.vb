' Builds one fixed-width output record for each qualifying insurer and year. It reads a base row
' from JISY08F11B, then pulls the matching rows for DIV 2 through 7 and a single value from
' JISY08F12B, and writes the formatted fields into the class-level JISYFDW array. DJOY07016F01
' runs the whole path: it checks the prefecture and insurer numbers through ToDigitLiteral, runs
' the outer query, and for each row issues two follow-up queries on a second reader before filling
' one record slot (the second index) of JISYFDW. OUTCNT and JISYFDW are reset at the start of
' every call, so a caller must read the results before calling again. Numbers are written as a
' sign character followed by twelve zero-padded digits, and the J0001 fields are space-padded to
' ten.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '地域の医療
    Public Function DJOY07016F01(ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' The result starts as False and is set to True only after the Try block finishes. Any
        ' failure inside it is rethrown, so a caller sees an exception rather than a False result.
        DJOY07016F01 = False

        Dim rsaD As OdbcDataReader = Nothing
        Dim rsaM As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQL1 As String = ""

        ' OUTCNT is the index of the last record written. Starting at -1 makes the first increment
        ' land on slot 0, and if the query returns no rows it stays -1 to show that nothing was
        ' produced.
        OUTCNT = -1
        ' Field number is the first dimension and record number the second because ReDim Preserve
        ' can only grow the last dimension. This clears any records from an earlier call and
        ' leaves one empty slot for the first record to fill.
        ReDim JISYFDW(200, 0)

        ' The outer query returns the DIV 1 base row. Its J columns go straight into field 47 and
        ' fields 77 to 85, and its NENDO, TCD and HCD key the follow-up queries.
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"

        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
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

        SQL += ", tb1.HCD  As tb1_HCD "
        SQL += " from " _
                 & "JISY08F11B As tb1 "

        ' An empty insurer number selects every qualifying insurer in the prefecture; otherwise
        ' the same filter is narrowed to one HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' Year bounds are quoted with apostrophes doubled, while TCD goes in unquoted only
            ' after ToDigitLiteral has confirmed it is plain digits. The row must be DIV 1, its
            ' insurer must exist in 保険者マスタ for the same prefecture, 報告マスタ must flag it with J_FPD
            ' = 1, and insurer codes 901 to 914 are excluded.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & ToDigitLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") & " " _
                 & " and   tb1.DIV=1" _
                 & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                 & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the branch above, plus tb1.HCD equal to the given insurer number.
            ' A non-digit number throws ArgumentException here, before the Try, so it is not
            ' wrapped with the method name and no reader has been opened yet.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & ToDigitLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") & "   and   tb1.HCD=" & ToDigitLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ") & "  " _
                 & " and   tb1.DIV=1" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        Try

            ' rsaD stays open for the whole loop. Follow-up queries use the separate rsaM reader,
            ' so the outer row position is kept.
            rsaD = dbj.ExecuteSql2(SQL)

            ' When the outer query finds nothing, the loop is skipped and the method still returns
            ' True with OUTCNT at -1.
            If rsaD.HasRows = True Then
                Do Until rsaD.Read = False

                    Dim JJJ1 As Date

                    ' Option Strict Off lets the NENDO value convert implicitly to Date. It is
                    ' rendered as yyyy/MM/dd text below so both follow-up queries match the same
                    ' year value as this row.
                    JJJ1 = rsaD("tb1_NENDO")

                    SQL1 = ""
                    ' Six aliases of JISY08F11B each pick up the same ten J columns; the prefixes
                    ' t1 to t6 keep the column names apart in the reader.
                    SQL1 = SQL1 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SQL1 = SQL1 & " FROM JISY08F11B As t1,JISY08F11B As t2,JISY08F11B As t3,JISY08F11B As t4,JISY08F11B As t5,JISY08F11B As t6"

                    ' All six aliases are joined on NENDO, TCD and HCD, then pinned to the current
                    ' outer row. Because these are inner joins, a row comes back only when DIV 2
                    ' through 7 all exist for that key. If any one is missing, R1 keeps the
                    ' defaults set below.
                    SQL1 = SQL1 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                    & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                    & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                    & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                    & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                    & " AND " _
                    & " t1.NENDO='" & JJJ1.ToString("yyyy/MM/dd") & "'" _
                    & " AND t1.TCD=" & rsaD("tb1_TCD") _
                    & " AND t1.HCD=" & rsaD("tb1_HCD")

                    ' 01+1 to 06+1 evaluate to DIV 2 through 7, so t1 is DIV 2 and t6 is DIV 7.
                    SQL1 = SQL1 & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' The reader left from the previous iteration's last query is released before
                    ' the variable is reused.
                    If rsaM IsNot Nothing Then rsaM.Dispose()
                    rsaM = dbj.ExecuteSql2(SQL1)

                    ' R1 holds ten values per DIV block at index 10*d + j, where d is 0 for DIV 2
                    ' up to 5 for DIV 7. j = 0 is J0001, and j = 1 to 9 are J0011 to J0019. Index
                    ' 60 is not used.
                    Dim R1(60) As String
                    For k As Integer = 0 To 59
                        ' Only the numeric slots default to "0". Slots 0, 10, 20, 30, 40 and 50
                        ' carry J0001, which is later padded as text rather than formatted as a
                        ' number, so they start as Nothing.
                        If k Mod 10 <> 0 Then R1(k) = "0"
                    Next


                    ' Only the first joined row is read, and a NULL column leaves its default in
                    ' place.
                    If rsaM.HasRows = True AndAlso rsaM.Read() Then
                        ' t1 block: DIV 2 fills R1(0) to R1(9).
                        If IsDBNull(rsaM("t1_J0001")) = False Then R1(0) = rsaM("t1_J0001")
                        If IsDBNull(rsaM("t1_J0011")) = False Then R1(1) = rsaM("t1_J0011")
                        If IsDBNull(rsaM("t1_J0012")) = False Then R1(2) = rsaM("t1_J0012")
                        If IsDBNull(rsaM("t1_J0013")) = False Then R1(3) = rsaM("t1_J0013")
                        If IsDBNull(rsaM("t1_J0014")) = False Then R1(4) = rsaM("t1_J0014")
                        If IsDBNull(rsaM("t1_J0015")) = False Then R1(5) = rsaM("t1_J0015")
                        If IsDBNull(rsaM("t1_J0016")) = False Then R1(6) = rsaM("t1_J0016")
                        If IsDBNull(rsaM("t1_J0017")) = False Then R1(7) = rsaM("t1_J0017")
                        If IsDBNull(rsaM("t1_J0018")) = False Then R1(8) = rsaM("t1_J0018")
                        If IsDBNull(rsaM("t1_J0019")) = False Then R1(9) = rsaM("t1_J0019")

                        ' t2 block: DIV 3 fills R1(10) to R1(19).
                        If IsDBNull(rsaM("t2_J0001")) = False Then R1(10) = rsaM("t2_J0001")
                        If IsDBNull(rsaM("t2_J0011")) = False Then R1(11) = rsaM("t2_J0011")
                        If IsDBNull(rsaM("t2_J0012")) = False Then R1(12) = rsaM("t2_J0012")
                        If IsDBNull(rsaM("t2_J0013")) = False Then R1(13) = rsaM("t2_J0013")
                        If IsDBNull(rsaM("t2_J0014")) = False Then R1(14) = rsaM("t2_J0014")
                        If IsDBNull(rsaM("t2_J0015")) = False Then R1(15) = rsaM("t2_J0015")
                        If IsDBNull(rsaM("t2_J0016")) = False Then R1(16) = rsaM("t2_J0016")
                        If IsDBNull(rsaM("t2_J0017")) = False Then R1(17) = rsaM("t2_J0017")
                        If IsDBNull(rsaM("t2_J0018")) = False Then R1(18) = rsaM("t2_J0018")
                        If IsDBNull(rsaM("t2_J0019")) = False Then R1(19) = rsaM("t2_J0019")

                        ' t3 block, DIV 4: for example t3_J0014 lands in R1(24), which is 10*2 +
                        ' 4.
                        If IsDBNull(rsaM("t3_J0001")) = False Then R1(20) = rsaM("t3_J0001")
                        If IsDBNull(rsaM("t3_J0011")) = False Then R1(21) = rsaM("t3_J0011")
                        If IsDBNull(rsaM("t3_J0012")) = False Then R1(22) = rsaM("t3_J0012")
                        If IsDBNull(rsaM("t3_J0013")) = False Then R1(23) = rsaM("t3_J0013")
                        If IsDBNull(rsaM("t3_J0014")) = False Then R1(24) = rsaM("t3_J0014")
                        If IsDBNull(rsaM("t3_J0015")) = False Then R1(25) = rsaM("t3_J0015")
                        If IsDBNull(rsaM("t3_J0016")) = False Then R1(26) = rsaM("t3_J0016")
                        If IsDBNull(rsaM("t3_J0017")) = False Then R1(27) = rsaM("t3_J0017")
                        If IsDBNull(rsaM("t3_J0018")) = False Then R1(28) = rsaM("t3_J0018")
                        If IsDBNull(rsaM("t3_J0019")) = False Then R1(29) = rsaM("t3_J0019")

                        If IsDBNull(rsaM("t4_J0001")) = False Then R1(30) = rsaM("t4_J0001")
                        If IsDBNull(rsaM("t4_J0011")) = False Then R1(31) = rsaM("t4_J0011")
                        If IsDBNull(rsaM("t4_J0012")) = False Then R1(32) = rsaM("t4_J0012")
                        If IsDBNull(rsaM("t4_J0013")) = False Then R1(33) = rsaM("t4_J0013")
                        If IsDBNull(rsaM("t4_J0014")) = False Then R1(34) = rsaM("t4_J0014")
                        If IsDBNull(rsaM("t4_J0015")) = False Then R1(35) = rsaM("t4_J0015")
                        If IsDBNull(rsaM("t4_J0016")) = False Then R1(36) = rsaM("t4_J0016")
                        If IsDBNull(rsaM("t4_J0017")) = False Then R1(37) = rsaM("t4_J0017")
                        If IsDBNull(rsaM("t4_J0018")) = False Then R1(38) = rsaM("t4_J0018")
                        If IsDBNull(rsaM("t4_J0019")) = False Then R1(39) = rsaM("t4_J0019")

                        If IsDBNull(rsaM("t5_J0001")) = False Then R1(40) = rsaM("t5_J0001")
                        If IsDBNull(rsaM("t5_J0011")) = False Then R1(41) = rsaM("t5_J0011")
                        If IsDBNull(rsaM("t5_J0012")) = False Then R1(42) = rsaM("t5_J0012")
                        If IsDBNull(rsaM("t5_J0013")) = False Then R1(43) = rsaM("t5_J0013")
                        If IsDBNull(rsaM("t5_J0014")) = False Then R1(44) = rsaM("t5_J0014")
                        If IsDBNull(rsaM("t5_J0015")) = False Then R1(45) = rsaM("t5_J0015")
                        If IsDBNull(rsaM("t5_J0016")) = False Then R1(46) = rsaM("t5_J0016")
                        If IsDBNull(rsaM("t5_J0017")) = False Then R1(47) = rsaM("t5_J0017")
                        If IsDBNull(rsaM("t5_J0018")) = False Then R1(48) = rsaM("t5_J0018")
                        If IsDBNull(rsaM("t5_J0019")) = False Then R1(49) = rsaM("t5_J0019")

                        ' t6 block: DIV 7 fills R1(50) to R1(59).
                        If IsDBNull(rsaM("t6_J0001")) = False Then R1(50) = rsaM("t6_J0001")
                        If IsDBNull(rsaM("t6_J0011")) = False Then R1(51) = rsaM("t6_J0011")
                        If IsDBNull(rsaM("t6_J0012")) = False Then R1(52) = rsaM("t6_J0012")
                        If IsDBNull(rsaM("t6_J0013")) = False Then R1(53) = rsaM("t6_J0013")
                        If IsDBNull(rsaM("t6_J0014")) = False Then R1(54) = rsaM("t6_J0014")
                        If IsDBNull(rsaM("t6_J0015")) = False Then R1(55) = rsaM("t6_J0015")
                        If IsDBNull(rsaM("t6_J0016")) = False Then R1(56) = rsaM("t6_J0016")
                        If IsDBNull(rsaM("t6_J0017")) = False Then R1(57) = rsaM("t6_J0017")
                        If IsDBNull(rsaM("t6_J0018")) = False Then R1(58) = rsaM("t6_J0018")
                        If IsDBNull(rsaM("t6_J0019")) = False Then R1(59) = rsaM("t6_J0019")

                    End If


                    ' The second follow-up query fetches the single J0151 value from JISY08F12B.
                    SQL1 = ""
                    SQL1 = SQL1 & "SELECT t1.J0151 As t1_J0151"
                    SQL1 = SQL1 & " FROM JISY08F12B As t1"

                    ' The key is the same as for the join, so the J0151 value belongs to the
                    ' record being built.
                    SQL1 = SQL1 & " WHERE " _
                    & " t1.NENDO='" & JJJ1.ToString("yyyy/MM/dd") & "'" _
                    & " AND t1.TCD=" & rsaD("tb1_TCD") _
                    & " AND t1.HCD=" & rsaD("tb1_HCD")

                    If rsaM IsNot Nothing Then rsaM.Dispose()
                    rsaM = dbj.ExecuteSql2(SQL1)

                    ' R2(0) defaults to "0", so a missing row or a NULL J0151 still formats as
                    ' zero in field 140.
                    Dim R2(1) As String
                    R2(0) = "0"

                    ' rsaM was replaced just above, so this reads the JISY08F12B result, not the
                    ' join.
                    If rsaM.HasRows = True AndAlso rsaM.Read() Then
                        If IsDBNull(rsaM("t1_J0151")) = False Then R2(0) = rsaM("t1_J0151")
                    End If

                    ' wa01 to wa61 re-index R1 column by column: wa(6*j + d + 1) = R1(10*d + j).
                    ' For example, wa08 = R1(11), with j = 1 and d = 1, and wa61 carries J0151.
                    Dim wa01 As String
                    Dim wa02 As String
                    Dim wa03 As String
                    Dim wa04 As String
                    Dim wa05 As String
                    Dim wa06 As String
                    Dim wa07 As String
                    Dim wa08 As String
                    Dim wa09 As String
                    Dim wa10 As String
                    Dim wa11 As String
                    Dim wa12 As String
                    Dim wa13 As String
                    Dim wa14 As String
                    Dim wa15 As String
                    Dim wa16 As String
                    Dim wa17 As String
                    Dim wa18 As String
                    Dim wa19 As String
                    Dim wa20 As String
                    Dim wa21 As String
                    Dim wa22 As String
                    Dim wa23 As String
                    Dim wa24 As String
                    Dim wa25 As String
                    Dim wa26 As String
                    Dim wa27 As String
                    Dim wa28 As String
                    Dim wa29 As String
                    Dim wa30 As String
                    Dim wa31 As String
                    Dim wa32 As String
                    Dim wa33 As String
                    Dim wa34 As String
                    Dim wa35 As String
                    Dim wa36 As String
                    Dim wa37 As String
                    Dim wa38 As String
                    Dim wa39 As String
                    Dim wa40 As String
                    Dim wa41 As String
                    Dim wa42 As String
                    Dim wa43 As String
                    Dim wa44 As String
                    Dim wa45 As String
                    Dim wa46 As String
                    Dim wa47 As String
                    Dim wa48 As String
                    Dim wa49 As String
                    Dim wa50 As String
                    Dim wa51 As String
                    Dim wa52 As String
                    Dim wa53 As String
                    Dim wa54 As String
                    Dim wa55 As String
                    Dim wa56 As String
                    Dim wa57 As String
                    Dim wa58 As String
                    Dim wa59 As String
                    Dim wa60 As String
                    Dim wa61 As String

                    ' wa01 to wa06 are the six J0001 values, one per DIV. Each later group of six
                    ' holds one J column across DIV 2 to 7.
                    wa01 = R1(0)
                    wa02 = R1(10)
                    wa03 = R1(20)
                    wa04 = R1(30)
                    wa05 = R1(40)
                    wa06 = R1(50)
                    wa07 = R1(1)
                    wa08 = R1(11)
                    wa09 = R1(21)
                    wa10 = R1(31)
                    wa11 = R1(41)
                    wa12 = R1(51)
                    wa13 = R1(2)
                    wa14 = R1(12)
                    wa15 = R1(22)
                    wa16 = R1(32)
                    wa17 = R1(42)
                    wa18 = R1(52)
                    wa19 = R1(3)
                    wa20 = R1(13)
                    wa21 = R1(23)
                    wa22 = R1(33)
                    wa23 = R1(43)
                    wa24 = R1(53)
                    wa25 = R1(4)
                    wa26 = R1(14)
                    wa27 = R1(24)
                    wa28 = R1(34)
                    wa29 = R1(44)
                    wa30 = R1(54)
                    wa31 = R1(5)
                    wa32 = R1(15)
                    wa33 = R1(25)
                    wa34 = R1(35)
                    wa35 = R1(45)
                    wa36 = R1(55)
                    wa37 = R1(6)
                    wa38 = R1(16)
                    wa39 = R1(26)
                    wa40 = R1(36)
                    wa41 = R1(46)
                    wa42 = R1(56)
                    wa43 = R1(7)
                    wa44 = R1(17)
                    wa45 = R1(27)
                    wa46 = R1(37)
                    wa47 = R1(47)
                    wa48 = R1(57)
                    wa49 = R1(8)
                    wa50 = R1(18)
                    wa51 = R1(28)
                    wa52 = R1(38)
                    wa53 = R1(48)
                    wa54 = R1(58)
                    wa55 = R1(9)
                    wa56 = R1(19)
                    wa57 = R1(29)
                    wa58 = R1(39)
                    wa59 = R1(49)
                    wa60 = R1(59)
                    wa61 = R2(0)

                    '出力
                    OUTCNT = OUTCNT + 1
                    ' Growing only the last dimension keeps all earlier records. Fields 0 to 6
                    ' form the header: a two-digit year from NENDO, TCD as two digits (1 gives
                    ' "01"), HCD as three digits, a fixed "01", today's date as yyMMdd, the
                    ' insurer's DIV looked up in 保険者マスタ through Refer2 as one digit, and 84
                    ' spaces. Field 140 is J0151 multiplied by 100000000, so 0.5 becomes
                    ' "0000050000000".
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    'ﾚｺｰﾄ識別
                    JISYFDW(0, OUTCNT) = Date.Parse(rsaD("tb1_NENDO")).ToString("yy")
                    '道府県番号
                    JISYFDW(1, OUTCNT) = Val(rsaD("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(rsaD("tb1_HCD")).ToString("000")
                    '情報区分
                    JISYFDW(3, OUTCNT) = "01"
                    '処理年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '保険制度区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsaD("tb1_HCD") & " and TCD=" & rsaD("tb1_TCD"))).ToString("0")
                    'フィラー
                    JISYFDW(6, OUTCNT) = New String(" ", 84)


                    ' 一般分
                    JISYFDW(140, OUTCNT) = If(wa61 >= 0, "0" & Math.Abs(Decimal.Parse(wa61 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa61 * 100000000)).ToString("000000000000"))
                    ' The base row's J0001 is space-padded on the right to a width of 10 as
                    ' measured by LenB. A value already 10 or longer by that measure is written
                    ' unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(rsaD("tb1_J0001")) < 10, rsaD("tb1_J0001") & New String(" ", 10 - LenB(rsaD("tb1_J0001"))), rsaD("tb1_J0001"))
                    ' Numbers become a sign character followed by the absolute value in twelve
                    ' zero-padded digits. The sign is "0" for zero or positive and "-" for
                    ' negative, so -1234 gives "-000000001234". The >= 0 test compares the value
                    ' numerically under Option Strict Off. A value with more than twelve integer
                    ' digits is not cut, so the field comes out longer than 13 characters.
                    JISYFDW(77, OUTCNT) = If(rsaD("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rsaD("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsaD("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rsaD("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rsaD("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsaD("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rsaD("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rsaD("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsaD("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rsaD("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rsaD("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsaD("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rsaD("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rsaD("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsaD("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rsaD("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rsaD("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsaD("tb1_J0016"))).ToString("000000000000"))
                    ' Here only J0017 is multiplied by 100000 before formatting, so 1.5 becomes
                    ' "0000000150000". The other J columns are written as whole numbers, with any
                    ' fraction rounded by the format string.
                    JISYFDW(83, OUTCNT) = If(rsaD("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rsaD("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsaD("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rsaD("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rsaD("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsaD("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(rsaD("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rsaD("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsaD("tb1_J0019"))).ToString("000000000000"))

                    ' 前期
                    JISYFDW(48, OUTCNT) = If(LenB(wa01) < 10, wa01 & New String(" ", 10 - LenB(wa01)), wa01)
                    ' Field 48 and fields 86 to 94 are the DIV 2 block. Each following DIV moves
                    ' the numeric range up by nine, so field 86 + 9*d + (j - 1) receives R1(10*d +
                    ' j).
                    JISYFDW(86, OUTCNT) = If(wa07 >= 0, "0" & Math.Abs(Decimal.Parse(wa07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa07)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wa13 >= 0, "0" & Math.Abs(Decimal.Parse(wa13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa13)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wa19 >= 0, "0" & Math.Abs(Decimal.Parse(wa19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa19)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wa25 >= 0, "0" & Math.Abs(Decimal.Parse(wa25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa25)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wa31 >= 0, "0" & Math.Abs(Decimal.Parse(wa31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa31)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wa37 >= 0, "0" & Math.Abs(Decimal.Parse(wa37)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa37)).ToString("000000000000"))
                    ' As with field 83, the J0017 position in each block (wa43 to wa48) is scaled
                    ' by 100000.
                    JISYFDW(92, OUTCNT) = If(wa43 >= 0, "0" & Math.Abs(Decimal.Parse(wa43 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa43 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(wa49 >= 0, "0" & Math.Abs(Decimal.Parse(wa49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa49)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wa55 >= 0, "0" & Math.Abs(Decimal.Parse(wa55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa55)).ToString("000000000000"))

                    ' DIV 3 block: text field 49 and numeric fields 95 to 103. Field 95, for
                    ' example, gets wa08 = R1(11), the DIV 3 J0011.
                    JISYFDW(49, OUTCNT) = If(LenB(wa02) < 10, wa02 & New String(" ", 10 - LenB(wa02)), wa02)
                    JISYFDW(95, OUTCNT) = If(wa08 >= 0, "0" & Math.Abs(Decimal.Parse(wa08)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa08)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wa14 >= 0, "0" & Math.Abs(Decimal.Parse(wa14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa14)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wa20 >= 0, "0" & Math.Abs(Decimal.Parse(wa20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa20)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wa26 >= 0, "0" & Math.Abs(Decimal.Parse(wa26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa26)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wa32 >= 0, "0" & Math.Abs(Decimal.Parse(wa32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa32)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(wa38 >= 0, "0" & Math.Abs(Decimal.Parse(wa38)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa38)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(wa44 >= 0, "0" & Math.Abs(Decimal.Parse(wa44 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa44 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(wa50 >= 0, "0" & Math.Abs(Decimal.Parse(wa50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa50)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(wa56 >= 0, "0" & Math.Abs(Decimal.Parse(wa56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa56)).ToString("000000000000"))

                    ' DIV 4 block: fields 50 and 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(wa03) < 10, wa03 & New String(" ", 10 - LenB(wa03)), wa03)
                    JISYFDW(104, OUTCNT) = If(wa09 >= 0, "0" & Math.Abs(Decimal.Parse(wa09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa09)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(wa15 >= 0, "0" & Math.Abs(Decimal.Parse(wa15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa15)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(wa21 >= 0, "0" & Math.Abs(Decimal.Parse(wa21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa21)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(wa27 >= 0, "0" & Math.Abs(Decimal.Parse(wa27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa27)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(wa33 >= 0, "0" & Math.Abs(Decimal.Parse(wa33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa33)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(wa39 >= 0, "0" & Math.Abs(Decimal.Parse(wa39)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa39)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(wa45 >= 0, "0" & Math.Abs(Decimal.Parse(wa45 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa45 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(wa51 >= 0, "0" & Math.Abs(Decimal.Parse(wa51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa51)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(wa57 >= 0, "0" & Math.Abs(Decimal.Parse(wa57)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa57)).ToString("000000000000"))

                    ' DIV 5 block: fields 51 and 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(wa04) < 10, wa04 & New String(" ", 10 - LenB(wa04)), wa04)
                    JISYFDW(113, OUTCNT) = If(wa10 >= 0, "0" & Math.Abs(Decimal.Parse(wa10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa10)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(wa16 >= 0, "0" & Math.Abs(Decimal.Parse(wa16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa16)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(wa22 >= 0, "0" & Math.Abs(Decimal.Parse(wa22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa22)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(wa28 >= 0, "0" & Math.Abs(Decimal.Parse(wa28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa28)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(wa34 >= 0, "0" & Math.Abs(Decimal.Parse(wa34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa34)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(wa40 >= 0, "0" & Math.Abs(Decimal.Parse(wa40)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa40)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(wa46 >= 0, "0" & Math.Abs(Decimal.Parse(wa46 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa46 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(wa52 >= 0, "0" & Math.Abs(Decimal.Parse(wa52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa52)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(wa58 >= 0, "0" & Math.Abs(Decimal.Parse(wa58)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa58)).ToString("000000000000"))

                    ' DIV 6 block: fields 52 and 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(wa05) < 10, wa05 & New String(" ", 10 - LenB(wa05)), wa05)
                    JISYFDW(122, OUTCNT) = If(wa11 >= 0, "0" & Math.Abs(Decimal.Parse(wa11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa11)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(wa17 >= 0, "0" & Math.Abs(Decimal.Parse(wa17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa17)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(wa23 >= 0, "0" & Math.Abs(Decimal.Parse(wa23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa23)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(wa29 >= 0, "0" & Math.Abs(Decimal.Parse(wa29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa29)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(wa35 >= 0, "0" & Math.Abs(Decimal.Parse(wa35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa35)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(wa41 >= 0, "0" & Math.Abs(Decimal.Parse(wa41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa41)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(wa47 >= 0, "0" & Math.Abs(Decimal.Parse(wa47 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa47 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(wa53 >= 0, "0" & Math.Abs(Decimal.Parse(wa53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa53)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(wa59 >= 0, "0" & Math.Abs(Decimal.Parse(wa59)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa59)).ToString("000000000000"))

                    ' DIV 7 block: fields 53 and 131 to 139. If the join returned no row, all nine
                    ' numeric fields here read as zero from the R1 defaults.
                    JISYFDW(53, OUTCNT) = If(LenB(wa06) < 10, wa06 & New String(" ", 10 - LenB(wa06)), wa06)
                    JISYFDW(131, OUTCNT) = If(wa12 >= 0, "0" & Math.Abs(Decimal.Parse(wa12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa12)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(wa18 >= 0, "0" & Math.Abs(Decimal.Parse(wa18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa18)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(wa24 >= 0, "0" & Math.Abs(Decimal.Parse(wa24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa24)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(wa30 >= 0, "0" & Math.Abs(Decimal.Parse(wa30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa30)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(wa36 >= 0, "0" & Math.Abs(Decimal.Parse(wa36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa36)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(wa42 >= 0, "0" & Math.Abs(Decimal.Parse(wa42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa42)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(wa48 >= 0, "0" & Math.Abs(Decimal.Parse(wa48 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa48 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(wa54 >= 0, "0" & Math.Abs(Decimal.Parse(wa54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa54)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(wa60 >= 0, "0" & Math.Abs(Decimal.Parse(wa60)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wa60)).ToString("000000000000"))

                Loop
            End If

        Catch er As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name so the caller can see which method failed.
            Throw New Exception("DJOY07016F01 " & er.Message, er)
        Finally
            ' Both readers are released whether the loop finished or threw.
            If rsaM IsNot Nothing Then rsaM.Dispose()
            If rsaD IsNot Nothing Then
                rsaD.Dispose()
            End If
        End Try

        ' Reached only when nothing was thrown. OUTCNT then gives the last filled index, or -1
        ' when no row qualified.
        DJOY07016F01 = True

    End Function

    ''' <summary>
    ''' Checks a code that is placed unquoted into SQL and returns it trimmed. For example, " 13 "
    ''' returns "13", and leading zeros are kept, so "013" returns "013".
    ''' </summary>
    Private Shared Function ToDigitLiteral(ByVal value As String, ByVal paramName As String) As String
        ' A Nothing value is treated as an empty string, so it is rejected by the length check
        ' that follows.
        Dim v As String = If(value, "").Trim()
        If v.Length = 0 Then
            Throw New ArgumentException("Numeric value required.", paramName)
        End If
        For Each c As Char In v
            ' Char comparison checks code points, so only ASCII 0 to 9 pass. A sign, a decimal
            ' point or a full-width digit throws ArgumentException naming the given parameter.
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("Numeric value required.", paramName)
            End If
        Next
        Return v
    End Function


End Class
