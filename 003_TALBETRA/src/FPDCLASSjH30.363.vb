' Exports yearly figures from JISY07011 for one prefecture code into the shared two-dimensional
' buffer JISYFDW as fixed-width text fields. The export can be narrowed to one insurer code.
' DJOY060112 runs one filtered query. For each row it returns, a second query against JISY07012
' fetches J2191 for the same NENDO, TCD and HCD, and one record column is appended. The record
' counter OUTCNT and the buffer JISYFDW are class state that this code extends and never resets,
' so repeated calls add their records after those already present.
Imports JBCommon.Common
Imports JBCommon.JibanMaintenance
Imports JBCommon.FieldPropertyIO
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds go into SQL as quoted strings. An empty insurer code selects every
    ''' qualifying insurer in the prefecture instead of a single one.
    ''' </summary>
    Public Function DJOY060112(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' READER1 walks the JISY07011 rows, while READER2 is reopened for each of them and holds
        ' only that row's JISY07012 lookup.
        Dim READER1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim READER2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlState As String = ""
        Dim SqlState2 As String = ""

        ' Columns come back under tb1_ aliases, and those alias names are what the loop below
        ' reads. J2001nn, J2041nn, J2044nn and J2045nn for nn from 01 to 09 form nine groups, and
        ' each group maps to a fixed set of buffer slots.
        SqlState = "Select "

        SqlState = SqlState & " tb1.NENDO As tb1_NENDO"
        SqlState = SqlState & ", tb1.TCD As tb1_TCD"
        SqlState = SqlState & ", tb1.HCD As tb1_HCD"
        SqlState = SqlState & ", tb1.J2021 As tb1_J2021"
        SqlState = SqlState & ", tb1.J2031 As tb1_J2031"
        SqlState = SqlState & ", tb1.J200101 As tb1_J200101"
        SqlState = SqlState & ", tb1.J204101 As tb1_J204101"
        SqlState = SqlState & ", tb1.J204401 As tb1_J204401"
        SqlState = SqlState & ", tb1.J204501 As tb1_J204501"
        SqlState = SqlState & ", tb1.J200102 As tb1_J200102"
        SqlState = SqlState & ", tb1.J204102 As tb1_J204102"
        SqlState = SqlState & ", tb1.J204402 As tb1_J204402"
        SqlState = SqlState & ", tb1.J204502 As tb1_J204502"
        SqlState = SqlState & ", tb1.J200103 As tb1_J200103"
        SqlState = SqlState & ", tb1.J204103 As tb1_J204103"
        SqlState = SqlState & ", tb1.J204403 As tb1_J204403"
        SqlState = SqlState & ", tb1.J204503 As tb1_J204503"
        SqlState = SqlState & ", tb1.J200104 As tb1_J200104"
        SqlState = SqlState & ", tb1.J204104 As tb1_J204104"
        SqlState = SqlState & ", tb1.J204404 As tb1_J204404"
        SqlState = SqlState & ", tb1.J204504 As tb1_J204504"
        SqlState = SqlState & ", tb1.J200105 As tb1_J200105"
        SqlState = SqlState & ", tb1.J204105 As tb1_J204105"
        SqlState = SqlState & ", tb1.J204405 As tb1_J204405"
        SqlState = SqlState & ", tb1.J204505 As tb1_J204505"
        SqlState = SqlState & ", tb1.J200106 As tb1_J200106"
        SqlState = SqlState & ", tb1.J204106 As tb1_J204106"
        SqlState = SqlState & ", tb1.J204406 As tb1_J204406"
        SqlState = SqlState & ", tb1.J204506 As tb1_J204506"
        SqlState = SqlState & ", tb1.J200107 As tb1_J200107"
        SqlState = SqlState & ", tb1.J204107 As tb1_J204107"
        SqlState = SqlState & ", tb1.J204407 As tb1_J204407"
        SqlState = SqlState & ", tb1.J204507 As tb1_J204507"
        SqlState = SqlState & ", tb1.J200108 As tb1_J200108"
        SqlState = SqlState & ", tb1.J204108 As tb1_J204108"
        SqlState = SqlState & ", tb1.J204408 As tb1_J204408"
        SqlState = SqlState & ", tb1.J204508 As tb1_J204508"
        SqlState = SqlState & ", tb1.J200109 As tb1_J200109"
        SqlState = SqlState & ", tb1.J204109 As tb1_J204109"
        SqlState = SqlState & ", tb1.J204409 As tb1_J204409"
        SqlState = SqlState & ", tb1.J204509 As tb1_J204509"
        SqlState = SqlState & ", tb1.NENDO  As tb1_NENDO "
        SqlState = SqlState & ", tb1.TCD  As tb1_TCD "
        SqlState = SqlState & ", tb1.HCD  As tb1_HCD "
        SqlState = SqlState & ", tb1.J2201 As tb1_J2201"
        SqlState = SqlState & ", tb1.J2205 As tb1_J2205"
        SqlState = SqlState & ", tb1.J2211 As tb1_J2211"
        SqlState = SqlState & ", tb1.J2215 As tb1_J2215"
        SqlState = SqlState & " from JISY07011 As tb1 "

        ' The two branches differ only in the HCD condition. Both keep rows with NENDO inside the
        ' bounds, an existing 保険者マスタ row for the same TCD and HCD, 報告マスタ J_FPD equal to 1, HCD not
        ' among 901 to 914, and DIV 00.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the SQL literal.
            ' TCD passes through Val and is written unquoted, so "13" becomes 13 and a non-numeric
            ' value becomes 0.
            SqlState = SqlState & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                & "   and   tb1.DIV=00"
        Else
            ' The insurer code also passes through Val and is written unquoted, so "012" appears
            ' in the SQL as 12.
            SqlState = SqlState & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                & "   and   tb1.DIV=00 "
        End If
        ' Stays False until the loop has finished. The Catch rethrows, so a failed run never
        ' returns this value; in the shown code the function either returns True or throws.
        DJOY060112 = False

        Try

            ' If the query matches nothing, HasRows is False and no record is appended. OUTCNT is
            ' then unchanged and the function still returns True.
            READER1 = dbj.ExecuteSql2(SqlState)
            If READER1.HasRows = True Then
                While READER1.Read = True

                    ' NENDO is read as a Date so the second query can quote it in the yyyy/MM/dd
                    ' form.
                    Dim p As Date = READER1.Item("tb1_NENDO")

                    SqlState2 = ""
                    SqlState2 = SqlState2 & "SELECT" _
                        & " t1.J2191 As t1_J2191"
                    SqlState2 = SqlState2 & " FROM JISY07012 As t1"

                    ' TCD and HCD are taken straight from the current JISY07011 row and
                    ' concatenated unquoted, so each lookup is keyed on exactly that row's NENDO,
                    ' TCD and HCD.
                    SqlState2 = SqlState2 & " WHERE " _
                        & " t1.NENDO='" & p.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & READER1.Item("tb1_TCD") _
                        & " AND t1.HCD=" & READER1.Item("tb1_HCD")

                    SqlState2 = SqlState2 & " AND t1.DIV=00"

                    ' The reader from the previous row is disposed before this row's lookup
                    ' replaces it. The last one is disposed in Finally.
                    If READER2 IsNot Nothing Then READER2.Dispose()
                    READER2 = dbj.ExecuteSql2(SqlState2)
                    ' Only element 0 is used. If JISY07012 has no matching row, or J2191 is NULL,
                    ' syaSetai(0) stays "0", and the household count field is written as zero.
                    Dim syaSetai(1) As String
                    syaSetai(0) = "0"
                    If READER2.HasRows = True AndAlso READER2.Read = True AndAlso
                        IsDBNull(READER2.Item("t1_J2191")) = False Then
                        syaSetai(0) = READER2.Item("t1_J2191")
                    End If

                    Dim strSociology_Household_number As String
                    '〔社会福祉_活動計算書_世帯数〕1～999999999999(12桁)
                    strSociology_Household_number = syaSetai(0)

                    ' OUTCNT is raised before the resize so the new record lives at column OUTCNT.
                    ' When OUTCNT is 0 on entry, the first record of the run lands at column 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only change the last dimension. Records are therefore
                    ' indexed by the second subscript, while the field index stays fixed at 0 to
                    ' 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Slot 0 is the last two digits of the NENDO year. Slots 1 and 2 are TCD and
                    ' HCD zero-padded to two and three digits, so TCD 7 gives "07" and HCD 45
                    ' gives "045".
                    JISYFDW(0, OUTCNT) = Date.Parse(READER1.Item("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(READER1.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(READER1.Item("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    ' Slot 4 is the run day as yyMMdd, so identical data exported on different
                    ' days differs here. Slot 5 below applies Val to the DIV value Refer2 returns,
                    ' so an empty or non-numeric result is written as "0". Slot 3 above is the
                    ' constant "02" for every record this function writes.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is looked up by HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & READER1.Item("tb1_HCD") & " and TCD=" & READER1.Item("tb1_TCD"))).ToString("0")

                    ' Slot 6 is a blank area of 84 spaces. This function assigns slots 0 to 6, 47
                    ' to 55 and 77 to 110 only, and slots 7 to 46 and 56 to 76 are not touched
                    ' here.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Signed amounts, starting with J2021 and J2031 in slots 77 and 78, share one
                    ' pattern. A sign character ("0" for zero or positive, "-" for negative) is
                    ' followed by the absolute value zero-padded to 12 digits. For example, 1234
                    ' becomes "0000000001234" and -56 becomes "-000000000056". The format pads but
                    ' never truncates, so a value over 12 digits yields a longer field.
                    JISYFDW(77, OUTCNT) = If(READER1.Item("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(READER1.Item("tb1_J2031") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2031"))).ToString("000000000000"))
                    ' Text fields J200101 to J200109 go to slots 47 to 55, that is 46 plus the
                    ' group number. Each is right-padded with spaces until LenB reaches 10, and a
                    ' value whose LenB is already 10 or more is kept as is, untruncated.
                    JISYFDW(47, OUTCNT) = If(LenB(READER1.Item("tb1_J200101")) < 10,
                                                     (READER1.Item("tb1_J200101") & Space(10 - LenB(READER1.Item("tb1_J200101")))),
                                                      READER1.Item("tb1_J200101"))
                    ' Each group nn writes J2041nn, J2044nn and J2045nn to three consecutive slots
                    ' starting at 79 + 3 × (nn − 1). So group 01 fills 79 to 81, group 02 fills 82
                    ' to 84, and group 09 fills 103 to 105.
                    JISYFDW(79, OUTCNT) = If(READER1.Item("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204101"))).ToString("000000000000"))
                    ' J2044nn is scaled by 100000 and always gets the "0" prefix, because Math.Abs
                    ' drops the sign. For example, 1.5 becomes 150000 and is written
                    ' "0000000150000", while -0.25 gives "0000000025000". Digits past the fifth
                    ' decimal place are rounded away by the whole-number format.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(81, OUTCNT) = If(READER1.Item("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204501"))).ToString("000000000000"))
                    JISYFDW(48, OUTCNT) = If(LenB(READER1.Item("tb1_J200102")) < 10,
                                                     (READER1.Item("tb1_J200102") & Space(10 - LenB(READER1.Item("tb1_J200102")))),
                                                      READER1.Item("tb1_J200102"))


                    JISYFDW(82, OUTCNT) = If(READER1.Item("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204102"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(READER1.Item("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204502"))).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If(LenB(READER1.Item("tb1_J200103")) < 10,
                                                     (READER1.Item("tb1_J200103") & Space(10 - LenB(READER1.Item("tb1_J200103")))),
                                                      READER1.Item("tb1_J200103"))


                    JISYFDW(85, OUTCNT) = If(READER1.Item("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204103"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(READER1.Item("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204503"))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(READER1.Item("tb1_J200104")) < 10,
                                                     (READER1.Item("tb1_J200104") & Space(10 - LenB(READER1.Item("tb1_J200104")))),
                                                      READER1.Item("tb1_J200104"))


                    JISYFDW(88, OUTCNT) = If(READER1.Item("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204104"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(READER1.Item("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204504"))).ToString("000000000000"))
                    JISYFDW(51, OUTCNT) = If(LenB(READER1.Item("tb1_J200105")) < 10,
                                                     (READER1.Item("tb1_J200105") & Space(10 - LenB(READER1.Item("tb1_J200105")))),
                                                      READER1.Item("tb1_J200105"))


                    JISYFDW(91, OUTCNT) = If(READER1.Item("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204105"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(READER1.Item("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204505"))).ToString("000000000000"))
                    JISYFDW(52, OUTCNT) = If(LenB(READER1.Item("tb1_J200106")) < 10,
                                                     (READER1.Item("tb1_J200106") & Space(10 - LenB(READER1.Item("tb1_J200106")))),
                                                      READER1.Item("tb1_J200106"))


                    JISYFDW(94, OUTCNT) = If(READER1.Item("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204106"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(READER1.Item("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204506"))).ToString("000000000000"))
                    JISYFDW(53, OUTCNT) = If(LenB(READER1.Item("tb1_J200107")) < 10,
                                                     (READER1.Item("tb1_J200107") & Space(10 - LenB(READER1.Item("tb1_J200107")))),
                                                      READER1.Item("tb1_J200107"))


                    JISYFDW(97, OUTCNT) = If(READER1.Item("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204107"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(READER1.Item("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204507"))).ToString("000000000000"))
                    JISYFDW(54, OUTCNT) = If(LenB(READER1.Item("tb1_J200108")) < 10,
                                                     (READER1.Item("tb1_J200108") & Space(10 - LenB(READER1.Item("tb1_J200108")))),
                                                      READER1.Item("tb1_J200108"))


                    JISYFDW(100, OUTCNT) = If(READER1.Item("tb1_J204108") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204108"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204408") * 100000)).ToString("000000000000").ToString
                    JISYFDW(102, OUTCNT) = If(READER1.Item("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204508"))).ToString("000000000000"))
                    JISYFDW(55, OUTCNT) = If(LenB(READER1.Item("tb1_J200109")) < 10,
                                                     (READER1.Item("tb1_J200109") & Space(10 - LenB(READER1.Item("tb1_J200109")))),
                                                      READER1.Item("tb1_J200109"))


                    JISYFDW(103, OUTCNT) = If(READER1.Item("tb1_J204109") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204109"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(105, OUTCNT) = If(READER1.Item("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J204509"))).ToString("000000000000"))
                    ' Slot 106 holds the JISY07012 household count in the signed pattern. CDbl
                    ' decides the sign, so the stored string must be numeric, and the default "0"
                    ' is written as "0000000000000".
                    JISYFDW(106, OUTCNT) = If(CDbl(strSociology_Household_number) >= 0, "0" & Math.Abs(Decimal.Parse(strSociology_Household_number)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strSociology_Household_number)).ToString("000000000000"))
                    ' Slots 107 to 110 carry J2201, J2205, J2211 and J2215 in the same signed
                    ' 13-character pattern.
                    JISYFDW(107, OUTCNT) = If(READER1.Item("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2201"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(READER1.Item("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2205"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(READER1.Item("tb1_J2211") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2211"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(READER1.Item("tb1_J2215") >= 0, "0" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READER1.Item("tb1_J2215"))).ToString("000000000000"))


                End While
            End If

            ' Reached only after every selected row has been written, so True means the whole
            ' result set was appended.
            DJOY060112 = True
        Catch ex As Exception
            ' The rethrown exception prefixes the function name to the message and keeps the
            ' original as InnerException. Records appended before the failure remain in JISYFDW,
            ' and OUTCNT already counts them.
            Throw New Exception("DJOY060112 " & ex.Message, ex)
        Finally
            ' The inner reader is released before the outer one. Either may still be Nothing if
            ' ExecuteSql2 failed before assigning it.
            If READER2 IsNot Nothing Then READER2.Dispose()
            If READER1 IsNot Nothing Then
                READER1.Dispose()
            End If
        End Try

        Exit Function

    End Function
End Class
