' Builds fixed-width report fields from table JISY07021 and appends them, one record per matched
' row, to the shared two-dimensional JISYFDW array, raising OUTCNT as it goes. DJOY060212 first
' selects rows for a range of years and one prefecture, optionally one insurer, keeping only
' insurers present in 保険者マスタ whose 報告マスタ J_FPD flag is 1 and whose HCD is not 901 through 914. For
' each row it runs a second query on JISY07022 for J2191 and a Refer2 lookup for DIV, then writes
' the header slots and the padded numeric fields. Callers read the output from JISYFDW and OUTCNT
' afterwards, because the Boolean result only shows that the run finished.
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Fills JISYFDW with one column per qualifying JISY07021 row for years g開始年度 to g終了年度 in
    ''' prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. When gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is not empty, the rows are narrowed to that
    ''' insurer.
    ''' </summary>
    Public Function DJOY060212(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the main query; it stays open while the per-row lookups run, and it is
        ' disposed in Finally.
        Dim myReader As OdbcDataReader = Nothing
        ' Reader for the per-row JISY07022 query; it is reused for every row, so the previous one
        ' is disposed before each new query and the last one in Finally.
        Dim myReader1 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Holds the text of the per-row JISY07022 query; it is rebuilt from empty on each row.
        Dim Yobi As String = ""

        ' Column list of the main query; every column gets an alias with a tb1_ prefix, and the
        ' loop reads values by those aliases rather than by position.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"

        ' J2021 and J2031 are written later to slots 77 and 78 as signed 13-character amounts.
        strSQL += ", tb1.J2021 As tb1_J2021"
        strSQL += ", tb1.J2031 As tb1_J2031"

        ' Nine groups of four columns, suffixed 01 to 09; group n feeds slot 46+n (J2001, padded
        ' text) and slots 76+3n, 77+3n and 78+3n (J2041, J2044, J2045). For example group 01 lands
        ' in slots 47, 79, 80 and 81, and group 09 in slots 55, 103, 104 and 105.
        strSQL += ", tb1.J200101 As tb1_J200101"
        strSQL += ", tb1.J204101 As tb1_J204101"
        strSQL += ", tb1.J204401 As tb1_J204401"
        strSQL += ", tb1.J204501 As tb1_J204501"
        strSQL += ", tb1.J200102 As tb1_J200102"
        strSQL += ", tb1.J204102 As tb1_J204102"
        strSQL += ", tb1.J204402 As tb1_J204402"
        strSQL += ", tb1.J204502 As tb1_J204502"
        strSQL += ", tb1.J200103 As tb1_J200103"
        strSQL += ", tb1.J204103 As tb1_J204103"
        strSQL += ", tb1.J204403 As tb1_J204403"
        strSQL += ", tb1.J204503 As tb1_J204503"
        strSQL += ", tb1.J200104 As tb1_J200104"
        strSQL += ", tb1.J204104 As tb1_J204104"
        strSQL += ", tb1.J204404 As tb1_J204404"
        strSQL += ", tb1.J204504 As tb1_J204504"
        strSQL += ", tb1.J200105 As tb1_J200105"
        strSQL += ", tb1.J204105 As tb1_J204105"
        strSQL += ", tb1.J204405 As tb1_J204405"
        strSQL += ", tb1.J204505 As tb1_J204505"
        strSQL += ", tb1.J200106 As tb1_J200106"
        strSQL += ", tb1.J204106 As tb1_J204106"
        strSQL += ", tb1.J204406 As tb1_J204406"
        strSQL += ", tb1.J204506 As tb1_J204506"
        strSQL += ", tb1.J200107 As tb1_J200107"
        strSQL += ", tb1.J204107 As tb1_J204107"
        strSQL += ", tb1.J204407 As tb1_J204407"
        strSQL += ", tb1.J204507 As tb1_J204507"
        strSQL += ", tb1.J200108 As tb1_J200108"
        strSQL += ", tb1.J204108 As tb1_J204108"
        strSQL += ", tb1.J204408 As tb1_J204408"
        strSQL += ", tb1.J204508 As tb1_J204508"
        strSQL += ", tb1.J200109 As tb1_J200109"
        strSQL += ", tb1.J204109 As tb1_J204109"
        strSQL += ", tb1.J204409 As tb1_J204409"
        strSQL += ", tb1.J204509 As tb1_J204509"

        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        ' J2201, J2205, J2211 and J2215 fill slots 107 to 110 as signed amounts.
        strSQL += ", tb1.J2201 As tb1_J2201"
        strSQL += ", tb1.J2205 As tb1_J2205"
        strSQL += ", tb1.J2211 As tb1_J2211"
        strSQL += ", tb1.J2215 As tb1_J2215"
        ' Only JISY07021 is read by this query; J2191 comes from JISY07022 in a separate query per
        ' row.
        strSQL += " from JISY07021 As tb1 "

        ' An empty insurer number selects every qualifying insurer in the prefecture; otherwise
        ' the same filter is built with one extra HCD condition.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with single quotes doubled, while the prefecture number
            ' is inserted without quotes as given. A row is kept only if its HCD and TCD pair
            ' exists in 保険者マスタ, its 報告マスタ row has J_FPD equal to 1, its HCD is none of '901'
            ' through '914', and DIV is 00. When no 報告マスタ row exists for the pair, the subquery
            ' yields NULL, the comparison is not true and the row is dropped.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                                & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                                & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                                 & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                                & "   and   tb1.DIV=00"
        Else
            ' Same filter as the other branch, plus HCD equal to the insurer number, which is also
            ' inserted without quotes.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                                & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                                & "  and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                                & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                                 & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                                & "   and   tb1.DIV=00 "
        End If

        DJOY060212 = False

        Try

            ' The reader returned here is walked row by row; the HasRows test lets an empty result
            ' skip the loop, leaving JISYFDW and OUTCNT unchanged.
            myReader = dbj.ExecuteSql2(strSQL)

            If myReader.HasRows Then
                ' Each row read produces exactly one new column in JISYFDW.
                Do While myReader.Read
                    ' NENDO is read as a Date so it can be formatted as yyyy/MM/dd for the lookup
                    ' query's key.
                    Dim WK As Date = myReader("tb1_NENDO")
                    Yobi = ""
                    Yobi += "SELECT t1.J2191 As t1_J2191"
                    Yobi += " FROM JISY07022 As t1"
                    ' TCD and HCD are copied from the current row without quotes, and DIV is fixed
                    ' at 00, matching the main query's filter.
                    Yobi += (" WHERE  t1.NENDO='" & WK.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & myReader("tb1_TCD") & " AND t1.HCD=" & myReader("tb1_HCD"))
                    Yobi += " AND t1.DIV=00"

                    ' Disposing the previous row's reader before reassigning keeps only one lookup
                    ' reader open at a time.
                    If myReader1 IsNot Nothing Then myReader1.Dispose()
                    myReader1 = dbj.ExecuteSql2(Yobi)
                    ' Only element 0 of this two-element array is used; it defaults to "0" so that
                    ' a missing JISY07022 row or a NULL J2191 still yields a numeric string.
                    Dim JISY02(1) As String
                    JISY02(0) = "0"
                    ' Only the first matching row is read; any further rows for the same key are
                    ' ignored.
                    If myReader1.HasRows AndAlso myReader1.Read() Then
                        If Not IsDBNull(myReader1("t1_J2191")) Then
                            JISY02(0) = CStr(myReader1("t1_J2191"))
                        End If
                    End If
                    ' CHIHOUH is later tested with CDbl and parsed with Decimal.Parse for slot
                    ' 106; with the default "0" that slot becomes thirteen zeros.
                    Dim CHIHOUH As String = JISY02(0)

                    ' OUTCNT is incremented before use, so if it starts at 0 the first row goes
                    ' into column 1 and column 0 is not written by this method.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so the slot range stays 0
                    ' to 200 while the record index grows by one per row and earlier columns are
                    ' kept. This method writes slots 0 to 6, 47 to 55 and 77 to 110 and leaves the
                    ' other slots of each new column as Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Slot 0 is the last two digits of the year of NENDO.
                    JISYFDW(0, OUTCNT) = System.DateTime.Parse(myReader("tb1_NENDO")).ToString("yy")   '04
                    ' Val makes the prefecture code numeric so it can be zero-padded to two
                    ' digits: 7 becomes "07", and a value of 100 or more prints all its digits.
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00")                    '06
                    ' Insurer code zero-padded to three digits, so 45 becomes "045".
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000")                   '09
                    JISYFDW(3, OUTCNT) = "02"                                                       '11
                    ' Slot 4 is the run date in yyMMdd form, taken from the machine clock rather
                    ' than from the data.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")                   '12
                    ' The insurer's DIV is looked up again per row through Refer2 with an unquoted
                    ' HCD and TCD condition; Val turns a non-numeric result into 0, and format "0"
                    ' prints the whole number, so 1 becomes "1".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", ("HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD")))).ToString("0")   '18
                    ' Slot 6 is 84 spaces. In the slots that follow, each signed amount is a sign
                    ' character followed by the absolute value zero-padded to 12 digits. The sign
                    ' is "0" for zero or positive and "-" for negative, so -1234 becomes
                    ' "-000000001234" and 56 becomes "0000000000056". Values of 13 or more digits
                    ' print all their digits, making the field longer. J2044xx values are first
                    ' multiplied by 100000 and always take the "0" prefix, so 0.00123 becomes
                    ' "0000000000123" and a negative value loses its sign. J2001xx values stay as
                    ' text, padded on the right with spaces when LenB reports fewer than 10, and
                    ' are never truncated.
                    JISYFDW(6, OUTCNT) = Space(84)

                    '2021        L=12 	転入時,外傷,不明等に係る拠出金見込額	1 0000 0000 0000
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2021")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2021")))).ToString("000000000000"))          '1       102
                    '2031	L=12	転入時,外傷,不明等に係る拠出金見込額	1 0000 0000 0000	36	12
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J2031") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2031")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2031")))).ToString("000000000000"))          '1       102

                    '2001	L=10	被保険者数(平均) 	0	2001	12	被保険者数(平均) 	0	24	10
                    JISYFDW(47, OUTCNT) = If(LenB(myReader("tb1_J200101")) < 10, myReader("tb1_J200101") & Space(10 - LenB(myReader("tb1_J200101"))), myReader("tb1_J200101"))       '1 10     102

                    '2041	L=12	納付額	※2041   ↔	1 0000 0000 0000	4001	12	一般被保険者	納付額(捕捉分)	1 0000 0000 0000	48	12
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204101")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204101")))).ToString("000000000000"))          '1       102
                    '2044   L=12 調整額段数（金額）	⇔	1 0000 0000 0000	4004	12	一般被保険者	調整額段数(金額)	1 0000 0000 0000	48	12
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204401") * 100000))).ToString("000000000000").ToString      '1       102

                    '2045	L=12	納付額	※2045   ↔	1 0000 0000 0000	4005	12	一般被保険者	納付額(老人費用) 	1 0000 0000 0000	48	12
                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204501")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204501")))).ToString("000000000000"))          '1       102

                    '2002	L=10	被保険者数(平均) 	0	2002	12	被保険者数(平均) 	0	24	10
                    JISYFDW(48, OUTCNT) = If(LenB(myReader("tb1_J200102")) < 10, myReader("tb1_J200102") & Space(10 - LenB(myReader("tb1_J200102"))), myReader("tb1_J200102"))       '1 10     102

                    '2042   L=12	納付額	※2042   ↔	1 0000 0000 0000	4002	12	退職被保険者等	納付額(捕捉分)	1 0000 0000 0000	48	12
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204102")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204102")))).ToString("000000000000"))          '1       102
                    '2044   L=12 調整額段数（金額）	⇔	1 0000 0000 0000	4004	12	一般被保険者	調整額段数(金額)	1 0000 0000 0000	48	12
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204402") * 100000))).ToString("000000000000").ToString      '1       102

                    '2045	L=12	納付額	※2045   ↔	1 0000 0000 0000	4005	12	一般被保険者	納付額(老人費用) 	1 0000 0000 0000	48	12
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204502")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204502")))).ToString("000000000000"))          '1       102

                    '2003	L=10	被保険者数(平均) 	0	2003	12	被保険者数(平均) 	0	12	10
                    JISYFDW(49, OUTCNT) = If(LenB(myReader("tb1_J200103")) < 10, myReader("tb1_J200103") & Space(10 - LenB(myReader("tb1_J200103"))), myReader("tb1_J200103"))       '1 10     102

                    '2043   L=12	納付額	※2043   ↔	1 0000 0000 0000	4003	12	被扶養者	納付額(捕捉分)	1 0000 0000 0000	55	12
                    JISYFDW(85, OUTCNT) = If(myReader("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204103")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204103")))).ToString("000000000000"))          '1       102
                    '2044   L=12 調整額段数（金額）	⇔	1 0000 0000 0000	4004	12	一般被保険者	調整額段数(金額)	1 0000 0000 0000	48	12
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204403") * 100000))).ToString("000000000000").ToString      '1       102

                    '2045	L=12	納付額	※2045   ↔	1 0000 0000 0000	4005	12	一般被保険者	納付額(老人費用) 	1 0000 0000 0000	48	12
                    JISYFDW(87, OUTCNT) = If(myReader("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204503")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204503")))).ToString("000000000000"))          '1       102

                    '2004	L=10	被保険者数(平均) 	0	2004	12	被保険者数(平均) 	0	12	10
                    JISYFDW(50, OUTCNT) = If(LenB(myReader("tb1_J200104")) < 10, myReader("tb1_J200104") & Space(10 - LenB(myReader("tb1_J200104"))), myReader("tb1_J200104"))       '1 10     102

                    '2044   L=12	納付額	×	1 0000 0000 0000	4004	12	一般被保険者	納付額(捕捉分)	1 0000 0000 0000	55	12
                    JISYFDW(88, OUTCNT) = If(myReader("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204104")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204104")))).ToString("000000000000"))          '1       102
                    '2044   L=12 調整額段数（金額）	⇔	1 0000 0000 0000	4004	12	一般被保険者	調整額段数(金額)	1 0000 0000 0000	48	12
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204404") * 100000))).ToString("000000000000").ToString      '1       102

                    '2044   L=12	納付額	×	1 0000 0000 0000	4004	12	一般被保険者	納付額(老人費用)	1 0000 0000 0000	48	12
                    JISYFDW(90, OUTCNT) = If(myReader("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204504")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204504")))).ToString("000000000000"))          '1       102

                    '2005	L=10	被保険者数(平均) 	0	2005	12	被保険者数(平均) 	0	12	10
                    JISYFDW(51, OUTCNT) = If(LenB(myReader("tb1_J200105")) < 10, myReader("tb1_J200105") & Space(10 - LenB(myReader("tb1_J200105"))), myReader("tb1_J200105"))       '1 10     102

                    '2045	L=12	納付額	×	1 0000 0000 0000	4005	12	一般被保険者	納付額(捕捉分)	1 0000 0000 0000	55	12
                    JISYFDW(91, OUTCNT) = If(myReader("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204105")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204105")))).ToString("000000000000"))          '1       102
                    '2044   L=12 調整額段数（金額）	⇔	1 0000 0000 0000	4004	12	一般被保険者	調整額段数(金額)	1 0000 0000 0000	48	12
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204405") * 100000))).ToString("000000000000").ToString      '1       102

                    '2045	L=12	納付額	×	1 0000 0000 0000	4005	12	一般被保険者	納付額(老人費用)	1 0000 0000 0000	48	12
                    JISYFDW(93, OUTCNT) = If(myReader("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204505")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204505")))).ToString("000000000000"))          '1       102

                    '2006	L=10	被保険者数(平均) 	0	2006	12	被保険者数(平均) 	0	12	10
                    JISYFDW(52, OUTCNT) = If(LenB(myReader("tb1_J200106")) < 10, myReader("tb1_J200106") & Space(10 - LenB(myReader("tb1_J200106"))), myReader("tb1_J200106"))       '1 10     102
                    '2046	L=12	納付額	×	1 0000 0000 0000	4006	12	一般被保険者	納付額(捕捉分)	1 0000 0000 0000	55	12
                    JISYFDW(94, OUTCNT) = If(myReader("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204106")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204106")))).ToString("000000000000"))          '1       102
                    '2046	L=12	調整額段数(金額)	×	1 0000 0000 0000	4006	12	一般被保険者	調整額段数(金額)	1 0000 0000 0000	48	12
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204406") * 100000))).ToString("000000000000").ToString      '1       102
                    '2046	L=12	納付額	×	1 0000 0000 0000	4006	12	一般被保険者	納付額(老人費用)	1 0000 0000 0000	48	12
                    JISYFDW(96, OUTCNT) = If(myReader("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204506")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204506")))).ToString("000000000000"))          '1       102

                    '2007	L=10	被保険者数(平均) 	0	2007	12	被保険者数(平均) 	0	12	10
                    JISYFDW(53, OUTCNT) = If(LenB(myReader("tb1_J200107")) < 10, myReader("tb1_J200107") & Space(10 - LenB(myReader("tb1_J200107"))), myReader("tb1_J200107"))       '1 10     102
                    '2047	L=12	納付額	×	1 0000 0000 0000	4007	12	一般被保険者	納付額(捕捉分)	1 0000 0000 0000	55	12
                    JISYFDW(97, OUTCNT) = If(myReader("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204107")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204107")))).ToString("000000000000"))          '1       102
                    '2047	L=12	調整額段数(金額)	×	1 0000 0000 0000	4007	12	一般被保険者	調整額段数(金額)	1 0000 0000 0000	48	12
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204407") * 100000))).ToString("000000000000").ToString      '1       102
                    '2047	L=12	納付額	×	1 0000 0000 0000	4007	12	一般被保険者	納付額(老人費用)	1 0000 0000 0000	48	12
                    JISYFDW(99, OUTCNT) = If(myReader("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204507")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204507")))).ToString("000000000000"))          '1       102

                    '2008	L=10	被保険者数(平均) 	0	2008	12	被保険者数(平均) 	0	12	10
                    JISYFDW(54, OUTCNT) = If(LenB(myReader("tb1_J200108")) < 10, myReader("tb1_J200108") & Space(10 - LenB(myReader("tb1_J200108"))), myReader("tb1_J200108"))       '1 10     102
                    '2048	L=12	納付額	×	1 0000 0000 0000	4008	12	一般被保険者	納付額(捕捉分)	1 0000 0000 0000	55	12
                    JISYFDW(100, OUTCNT) = If(myReader("tb1_J204108") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204108")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204108")))).ToString("000000000000"))          '1       102
                    '2048	L=12	調整額段数(金額)	×	1 0000 0000 0000	4008	12	一般被保険者	調整額段数(金額)	1 0000 0000 0000	48	12
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204408") * 100000))).ToString("000000000000").ToString      '1       102
                    '2048	L=12	納付額	×	1 0000 0000 0000	4008	12	一般被保険者	納付額(老人費用)	1 0000 0000 0000	48	12
                    JISYFDW(102, OUTCNT) = If(myReader("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204508")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204508")))).ToString("000000000000"))          '1       102

                    '2009	L=10	被保険者数(平均) 	0	2009	12	被保険者数(平均) 	0	12	10
                    JISYFDW(55, OUTCNT) = If(LenB(myReader("tb1_J200109")) < 10, myReader("tb1_J200109") & Space(10 - LenB(myReader("tb1_J200109"))), myReader("tb1_J200109"))       '1 10     102
                    '2049	L=12	納付額	×	1 0000 0000 0000	4008	12	一般被保険者	納付額(捕捉分)	1 0000 0000 0000	55	12
                    JISYFDW(103, OUTCNT) = If(myReader("tb1_J204109") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204109")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204109")))).ToString("000000000000"))          '1       102
                    '2049	L=12	調整額段数(金額)	×	1 0000 0000 0000	4008	12	一般被保険者	調整額段数(金額)	1 0000 0000 0000	48	12
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204409") * 100000))).ToString("000000000000").ToString      '1       102
                    '2049	L=12	納付額	×	1 0000 0000 0000	4008	12	一般被保険者	納付額(老人費用)	1 0000 0000 0000	48	12
                    JISYFDW(105, OUTCNT) = If(myReader("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204509")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J204509")))).ToString("000000000000"))          '1       102

                    '2191	L=12
                    JISYFDW(106, OUTCNT) = If(CDbl(CHIHOUH) >= 0, "0" & Math.Abs(Decimal.Parse(CHIHOUH)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CHIHOUH)).ToString("000000000000"))          '1       102

                    '2201 前期年度の最終更新時点の後期高齢者関係退職被保険者等見込数【被用者】(平均)
                    JISYFDW(107, OUTCNT) = If(myReader("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2201")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2201")))).ToString("000000000000"))          '1       102

                    '2205 前々期年度の最終更新時点の後期高齢者関係退職被保険者等見込数【被用者】(平均)
                    JISYFDW(108, OUTCNT) = If(myReader("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2205")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2205")))).ToString("000000000000"))          '1       102

                    '2211 前期年度の最終更新時点の後期高齢者関係退職被保険者等見込数【非被用者】(平均)
                    JISYFDW(109, OUTCNT) = If(myReader("tb1_J2211") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2211")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2211")))).ToString("000000000000"))          '1       102

                    '2215 前々期年度の最終更新時点の後期高齢者関係退職被保険者等見込数【非被用者】(平均)
                    JISYFDW(110, OUTCNT) = If(myReader("tb1_J2215") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2215")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(myReader("tb1_J2215")))).ToString("000000000000"))          '1       102

                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException and its message is prefixed with
            ' the method name. Finally still disposes both readers. Columns already appended to
            ' JISYFDW and the raised OUTCNT stay in place after the failure.
            Throw New Exception("DJOY060212 " + ex.Message, ex)
        Finally
            ' The lookup reader is disposed first, then the main reader; either may be Nothing if
            ' the failure came before it was opened.
            If myReader1 IsNot Nothing Then myReader1.Dispose()
            If myReader Is Nothing = False Then
                myReader.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped, so True means the run finished, not
        ' that any rows were found. The False set earlier is never what a caller receives, because
        ' every error leaves the method through the rethrow.
        DJOY060212 = True

    End Function


End Class
