' Reads rows of JISY07001 for a NENDO range and one TCD code, optionally narrowed to one HCD code,
' and appends each row to the shared array JISYFDW as a set of fixed-width text fields, advancing
' the shared counter OUTCNT. DJOY060013 builds the SQL text, checking the codes through
' NumericCode before they are spliced into it, then walks the reader from dbj.ExecuteSql2 and
' formats one array column per row. Header fields, nine repeating groups of seven values and two
' standalone amounts land at fixed first-dimension indexes, so whatever later reads JISYFDW
' depends on that layout. Neither the array nor the counter is reset here, so repeated calls keep
' appending after earlier records.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 go into a BETWEEN as quoted literals, so both bounds are inclusive, while
    ''' the two code arguments must be digit strings. A caller sees True once every row is appended;
    ''' any failure arrives as an exception instead, because each error path throws before the final
    ''' assignment.
    ''' </summary>
    Public Function DJOY060013(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim myReader As OdbcDataReader = Nothing
        Dim SQLStr As String = ""

        ' Nine column groups follow, suffixes 01 to 09, each holding J2001nn, J2041nn, J2042nn,
        ' J2044nn, J2045nn, J2047nn and J2048nn. Every column is aliased with a tb1_ prefix
        ' because the read loop fetches values by those alias names, so a rename here must be
        ' matched below.
        SQLStr = "Select "
        SQLStr += " tb1.NENDO As tb1_NENDO"
        SQLStr += ", tb1.TCD As tb1_TCD"
        SQLStr += ", tb1.HCD As tb1_HCD"
        SQLStr += ", tb1.J2021 As tb1_J2021"
        SQLStr += ", tb1.J2031 As tb1_J2031"
        SQLStr += ", tb1.J200101 As tb1_J200101"
        SQLStr += ", tb1.J204101 As tb1_J204101"
        SQLStr += ", tb1.J204201 As tb1_J204201"
        SQLStr += ", tb1.J204401 As tb1_J204401"
        SQLStr += ", tb1.J204501 As tb1_J204501"
        SQLStr += ", tb1.J204701 As tb1_J204701"
        SQLStr += ", tb1.J204801 As tb1_J204801"
        SQLStr += ", tb1.J200102 As tb1_J200102"
        SQLStr += ", tb1.J204102 As tb1_J204102"
        SQLStr += ", tb1.J204202 As tb1_J204202"
        SQLStr += ", tb1.J204402 As tb1_J204402"
        SQLStr += ", tb1.J204502 As tb1_J204502"
        SQLStr += ", tb1.J204702 As tb1_J204702"
        SQLStr += ", tb1.J204802 As tb1_J204802"
        SQLStr += ", tb1.J200103 As tb1_J200103"
        SQLStr += ", tb1.J204103 As tb1_J204103"
        SQLStr += ", tb1.J204203 As tb1_J204203"
        SQLStr += ", tb1.J204403 As tb1_J204403"
        SQLStr += ", tb1.J204503 As tb1_J204503"
        SQLStr += ", tb1.J204703 As tb1_J204703"
        SQLStr += ", tb1.J204803 As tb1_J204803"
        SQLStr += ", tb1.J200104 As tb1_J200104"
        SQLStr += ", tb1.J204104 As tb1_J204104"
        SQLStr += ", tb1.J204204 As tb1_J204204"
        SQLStr += ", tb1.J204404 As tb1_J204404"
        SQLStr += ", tb1.J204504 As tb1_J204504"
        SQLStr += ", tb1.J204704 As tb1_J204704"
        SQLStr += ", tb1.J204804 As tb1_J204804"
        SQLStr += ", tb1.J200105 As tb1_J200105"
        SQLStr += ", tb1.J204105 As tb1_J204105"
        SQLStr += ", tb1.J204205 As tb1_J204205"
        SQLStr += ", tb1.J204405 As tb1_J204405"
        SQLStr += ", tb1.J204505 As tb1_J204505"
        SQLStr += ", tb1.J204705 As tb1_J204705"
        SQLStr += ", tb1.J204805 As tb1_J204805"
        SQLStr += ", tb1.J200106 As tb1_J200106"
        SQLStr += ", tb1.J204106 As tb1_J204106"
        SQLStr += ", tb1.J204206 As tb1_J204206"
        SQLStr += ", tb1.J204406 As tb1_J204406"
        SQLStr += ", tb1.J204506 As tb1_J204506"
        SQLStr += ", tb1.J204706 As tb1_J204706"
        SQLStr += ", tb1.J204806 As tb1_J204806"
        SQLStr += ", tb1.J200107 As tb1_J200107"
        SQLStr += ", tb1.J204107 As tb1_J204107"
        SQLStr += ", tb1.J204207 As tb1_J204207"
        SQLStr += ", tb1.J204407 As tb1_J204407"
        SQLStr += ", tb1.J204507 As tb1_J204507"
        SQLStr += ", tb1.J204707 As tb1_J204707"
        SQLStr += ", tb1.J204807 As tb1_J204807"
        SQLStr += ", tb1.J200108 As tb1_J200108"
        SQLStr += ", tb1.J204108 As tb1_J204108"
        SQLStr += ", tb1.J204208 As tb1_J204208"
        SQLStr += ", tb1.J204408 As tb1_J204408"
        SQLStr += ", tb1.J204508 As tb1_J204508"
        SQLStr += ", tb1.J204708 As tb1_J204708"
        SQLStr += ", tb1.J204808 As tb1_J204808"
        SQLStr += ", tb1.J200109 As tb1_J200109"
        SQLStr += ", tb1.J204109 As tb1_J204109"
        SQLStr += ", tb1.J204209 As tb1_J204209"
        SQLStr += ", tb1.J204409 As tb1_J204409"
        SQLStr += ", tb1.J204509 As tb1_J204509"
        SQLStr += ", tb1.J204709 As tb1_J204709"
        SQLStr += ", tb1.J204809 As tb1_J204809"

        ' Rows come only from JISY07001; the master tables are reached through subqueries in the
        ' WHERE clause rather than joins, so they filter rows without multiplying them.
        SQLStr += " from JISY07001 As tb1 "
        ' An empty HCD argument drops the HCD filter and returns every qualifying HCD under the
        ' TCD. In Visual Basic a Nothing string also equals "", so Nothing takes this branch too,
        ' while a code made only of spaces goes to the other branch and is rejected there by
        ' NumericCode.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' NENDO bounds are quoted with embedded single quotes doubled, whereas the TCD code is
            ' spliced unquoted once NumericCode confirms it holds only digits. That check runs
            ' here, before the Try, so its ArgumentException reaches the caller without the
            ' method-name prefix. The remaining conditions keep only rows whose HCD and TCD pair
            ' exists in 保険者マスタ, whose 報告マスタ J_FPD equals 1, whose HCD is not 901 through 914, and
            ' whose DIV is 0.
            SQLStr = SQLStr & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & NumericCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") _
                        & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & " HCD=tb1.HCD)=1" _
                        & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                        & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                        & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                        & " " & "  and " & "  tb1.DIV=00"
        Else
            ' Same conditions as the other branch plus an exact HCD match, also checked by
            ' NumericCode; a change to any shared condition has to be made in both branches.
            SQLStr = SQLStr & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & NumericCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") _
                        & " " & "  and " & "  tb1.HCD=" & NumericCode(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString, "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ") _
                        & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & " HCD=tb1.HCD)=1" _
                        & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                        & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                        & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                        & " " & "  and " & "  tb1.DIV=00 "
        End If

        DJOY060013 = False

        Try
            ' The returned OdbcDataReader is read forward once; the Finally block disposes it
            ' whether reading succeeds or fails.
            myReader = dbj.ExecuteSql2(SQLStr)

            ' With no rows nothing is appended and OUTCNT is unchanged, yet the method still
            ' returns True.
            If myReader.HasRows = True Then
                Do While myReader.Read()
                    Dim wNENDO = CDate(myReader("tb1_NENDO"))
                    ' OUTCNT is incremented before the resize, so each record lands at the new
                    ' OUTCNT; if it is 0 on entry, the first record goes to index 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why records run
                    ' along the second index while the field index stays fixed at 0 to 200; the
                    ' array is reallocated and its contents copied once per row.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the two-digit year of NENDO, so a NENDO of 2023-04-01 gives 23; a
                    ' value Date.Parse cannot read throws and is rewrapped by the Catch.
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yy")
                    ' Fields 1 and 2 zero-pad the codes to two and three digits, e.g. TCD 7 gives
                    ' 07 and HCD 45 gives 045; Val reads only a leading number, so a value without
                    ' one becomes 0.
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000")
                    ' Field 3 is the fixed text 03, and field 4 is the run date as yyMMdd rather
                    ' than any value from the row.
                    JISYFDW(3, OUTCNT) = "03"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Field 5 is DIV from 保険者マスタ for this row's HCD and TCD, fetched through
                    ' Refer2 with one extra lookup per row. The format pads nothing and cuts
                    ' nothing, so a DIV of 12 stays 12.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0")
                    ' Field 6 is a run of 84 spaces; fields 7 to 46, 56 to 76 and 133 to 200 are
                    ' not assigned by this method.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Signed amounts take thirteen characters: a leading 0 for zero or positive
                    ' values or a minus sign for negative ones, then the absolute value padded to
                    ' twelve digits. So 1234 gives 0000000001234 and -56 gives -000000000056, and
                    ' a fractional value is rounded by the format to a whole number.
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J2021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J2021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J2031") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J2031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J2031"))).ToString("000000000000"))

                    ' Group n, for suffixes 01 to 09, puts its J2001nn text in field 46+n and its
                    ' six amounts in fields 73+6n to 78+6n, so group 3 uses field 49 and fields 91
                    ' to 96. The text is padded on the right with spaces to a width of 10 as
                    ' counted by LenB, so a value measuring 6 gets 4 spaces; a value measuring 10
                    ' or more passes through unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(myReader("tb1_J200101")) < 10, myReader("tb1_J200101") & Space(10 - LenB(myReader("tb1_J200101"))), myReader("tb1_J200101"))
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204101"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J204201") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204201"))).ToString("000000000000"))
                    ' Unlike the other amounts, J2044nn is multiplied by 100000 and written from
                    ' its absolute value with a leading 0 whatever its sign. So 1.23456 gives
                    ' 0000000123456 and -0.5 gives 0000000050000, and digits beyond the fifth
                    ' decimal place are rounded away by the format.
                    JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204501"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J204701") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204701"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204701"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J204801") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204801"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204801"))).ToString("000000000000"))
                    ' Group 02 follows the same order, J2041, J2042, J2044, J2045, J2047 then
                    ' J2048, into fields 85 to 90, with its text in field 48.
                    JISYFDW(48, OUTCNT) = If(LenB(myReader("tb1_J200102")) < 10, myReader("tb1_J200102") & Space(10 - LenB(myReader("tb1_J200102"))), myReader("tb1_J200102"))
                    JISYFDW(85, OUTCNT) = If(myReader("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204102"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(myReader("tb1_J204202") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204202"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(88, OUTCNT) = If(myReader("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204502"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(myReader("tb1_J204702") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204702"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204702"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(myReader("tb1_J204802") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204802"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204802"))).ToString("000000000000"))
                    ' Group 03 writes field 49 and fields 91 to 96; each later group moves the
                    ' text field up by one and the amount fields up by six.
                    JISYFDW(49, OUTCNT) = If(LenB(myReader("tb1_J200103")) < 10, myReader("tb1_J200103") & Space(10 - LenB(myReader("tb1_J200103"))), myReader("tb1_J200103"))
                    JISYFDW(91, OUTCNT) = If(myReader("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204103"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(myReader("tb1_J204203") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204203"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204203"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(94, OUTCNT) = If(myReader("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204503"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(myReader("tb1_J204703") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204703"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204703"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(myReader("tb1_J204803") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204803"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204803"))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(myReader("tb1_J200104")) < 10, myReader("tb1_J200104") & Space(10 - LenB(myReader("tb1_J200104"))), myReader("tb1_J200104"))
                    JISYFDW(97, OUTCNT) = If(myReader("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204104"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(myReader("tb1_J204204") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204204"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204204"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(100, OUTCNT) = If(myReader("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204504"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(myReader("tb1_J204704") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204704"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204704"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(myReader("tb1_J204804") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204804"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204804"))).ToString("000000000000"))
                    JISYFDW(51, OUTCNT) = If(LenB(myReader("tb1_J200105")) < 10, myReader("tb1_J200105") & Space(10 - LenB(myReader("tb1_J200105"))), myReader("tb1_J200105"))
                    JISYFDW(103, OUTCNT) = If(myReader("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204105"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(myReader("tb1_J204205") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204205"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(106, OUTCNT) = If(myReader("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204505"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(myReader("tb1_J204705") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204705"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204705"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(myReader("tb1_J204805") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204805"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204805"))).ToString("000000000000"))
                    JISYFDW(52, OUTCNT) = If(LenB(myReader("tb1_J200106")) < 10, myReader("tb1_J200106") & Space(10 - LenB(myReader("tb1_J200106"))), myReader("tb1_J200106"))
                    JISYFDW(109, OUTCNT) = If(myReader("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204106"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(myReader("tb1_J204206") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204206"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204206"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(112, OUTCNT) = If(myReader("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204506"))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(myReader("tb1_J204706") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204706"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204706"))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(myReader("tb1_J204806") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204806"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204806"))).ToString("000000000000"))
                    JISYFDW(53, OUTCNT) = If(LenB(myReader("tb1_J200107")) < 10, myReader("tb1_J200107") & Space(10 - LenB(myReader("tb1_J200107"))), myReader("tb1_J200107"))
                    JISYFDW(115, OUTCNT) = If(myReader("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204107"))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(myReader("tb1_J204207") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204207"))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(118, OUTCNT) = If(myReader("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204507"))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(myReader("tb1_J204707") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204707"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204707"))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(myReader("tb1_J204807") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204807"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204807"))).ToString("000000000000"))
                    JISYFDW(54, OUTCNT) = If(LenB(myReader("tb1_J200108")) < 10, myReader("tb1_J200108") & Space(10 - LenB(myReader("tb1_J200108"))), myReader("tb1_J200108"))
                    JISYFDW(121, OUTCNT) = If(myReader("tb1_J204108") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204108"))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(myReader("tb1_J204208") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204208"))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204408") * 100000)).ToString("000000000000").ToString
                    JISYFDW(124, OUTCNT) = If(myReader("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204508"))).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(myReader("tb1_J204708") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204708"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204708"))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(myReader("tb1_J204808") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204808"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204808"))).ToString("000000000000"))
                    ' Group 09 ends the layout, with text in field 55 and amounts in fields 127 to
                    ' 132, the highest field this method fills.
                    JISYFDW(55, OUTCNT) = If(LenB(myReader("tb1_J200109")) < 10, myReader("tb1_J200109") & Space(10 - LenB(myReader("tb1_J200109"))), myReader("tb1_J200109"))
                    JISYFDW(127, OUTCNT) = If(myReader("tb1_J204109") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204109"))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(myReader("tb1_J204209") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204209"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204209"))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(130, OUTCNT) = If(myReader("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204509"))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(myReader("tb1_J204709") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204709"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204709"))).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(myReader("tb1_J204809") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J204809"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J204809"))).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Any failure inside the Try, from executing the query to converting a field, is
            ' rethrown with the method name prepended and the original kept as InnerException.
            ' Records appended before the failing row stay in JISYFDW and in OUTCNT, and the
            ' failing row itself may be only partly filled, since the resize happens before its
            ' fields are written.
            Throw New Exception("DJOY060013 " & ex.Message, ex)
        Finally
            ' The Nothing check covers a failure that happens before ExecuteSql2 has returned a
            ' reader.
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Reached only when the Try block completes without an exception.
        DJOY060013 = True


    End Function

    ''' <summary>
    ''' Accepts a code only if, after trimming, it is non-empty and every character is an ASCII
    ''' digit 0 to 9; otherwise it throws ArgumentException naming paramName. That guarantee is what
    ''' allows DJOY060013 to splice the code into SQL without quotes.
    ''' </summary>
    Private Shared Function NumericCode(ByVal value As String, ByVal paramName As String) As String
        ' Trim on a Nothing value throws NullReferenceException rather than ArgumentException;
        ' empty or whitespace-only input fails the length test below.
        Dim s As String = value.Trim()
        If s.Length = 0 Then
            Throw New ArgumentException("Code must be numeric.", paramName)
        End If
        For Each c As Char In s
            ' Comparing characters against the digit range rejects full-width digits, signs and
            ' decimal points, so -1 and 1.0 throw while 013 passes.
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("Code must be numeric.", paramName)
            End If
        Next
        ' The untrimmed original is returned, so surrounding spaces, as in " 13 ", reach the SQL
        ' text, where they only separate tokens.
        Return value
    End Function

End Class
