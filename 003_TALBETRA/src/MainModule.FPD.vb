' Reads yearly rows for one TCD value, and optionally one HCD value, from JISY07002 and pairs each
' with the JISY07001 row for the same NENDO, TCD and HCD. Each pair is appended as a new column of
' fixed-width text fields to the shared two-dimensional array JISYFDW, and the shared counter
' OUTCNT advances once per column. The two small helpers escape text and normalise numbers before
' DJOY060015 splices them into its SQL strings. The outer reader stays open while an inner query
' runs for each of its rows, and the Finally block disposes whichever readers are still open.
' Amounts become a sign character followed by twelve zero-padded digits, and text values are
' padded with spaces to a width of ten.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System
Imports System.Globalization
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.FileIO

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Prepares a value for use inside a single-quoted SQL literal by doubling each apostrophe, so
    ''' a'b becomes a''b and the quote cannot end the literal early.
    ''' </summary>
    Private Shared Function SqlTextDJOY060015(ByVal value As String) As String
        ' Nothing gives an empty result, so the surrounding quotes produce an empty literal rather
        ' than failing.
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Turns numeric text into the invariant-culture text of a Decimal, so only a number can reach
    ''' the unquoted spots in the SQL. NumberStyles.Float accepts surrounding spaces, a leading
    ''' sign, a decimal point and an exponent; for example " 13 " gives 13 and "1e2" gives 100.
    ''' </summary>
    Private Shared Function SqlNumberDJOY060015(ByVal value As String) As String
        ' Any other text, including an empty string, throws FormatException, and Nothing throws
        ' ArgumentNullException. Decimal keeps the written scale, so 1.50 stays 1.50.
        Return Decimal.Parse(value, NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Returns True once every selected row has been appended. Any failure inside the Try is
    ''' rethrown instead, so a caller never receives False. NENDO is bounded inclusively by g開始年度
    ''' and g終了年度, and an empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD under the given TCD.
    ''' </summary>
    Public Function DJOY060015(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '更新用ＳＱＬ文の編集
        Dim rs1 As OdbcDataReader = Nothing
        ' rs2 is declared outside the loop so the Finally block can still reach an inner reader
        ' that was left open by a failing row.
        Dim rs2 As OdbcDataReader = Nothing
        ' strSQL holds the single outer query, while strSQL1 is rebuilt for every outer row.
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""

        ' The number trailing each column line is the JISYFDW slot its value fills, so the first
        ' three columns feed slots 0 to 2.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"               '0
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"                  '1
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"                  '2

        ' NENDO, TCD and HCD are selected a second time under the same aliases. Both copies hold
        ' the same value, so a read by name gives the same result whichever copy it matches.
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        ' J3021 and J3031 are single amounts that end up in slots 88 and 89.
        strSQL = strSQL & ", tb1.J3021 As tb1_J3021"
        strSQL = strSQL & ", tb1.J3031 As tb1_J3031"
        ' Each of the eight groups, with suffixes 01 to 08, has one text column J3001nn and six
        ' amounts: J3041nn, J3042nn, J3044nn, J3045nn, J3047nn and J3048nn. Group n fills slot
        ' 46+n and slots 90+6(n-1) to 95+6(n-1), so group 03 fills slot 49 and slots 102 to 107.
        strSQL = strSQL & ", tb1.J300101 As tb1_J300101"          '47
        strSQL = strSQL & ", tb1.J304101 As tb1_J304101"          '90
        strSQL = strSQL & ", tb1.J304201 As tb1_J304201"          '91
        strSQL = strSQL & ", tb1.J304401 As tb1_J304401"          '92
        strSQL = strSQL & ", tb1.J304501 As tb1_J304501"          '93
        strSQL = strSQL & ", tb1.J304701 As tb1_J304701"          '94
        strSQL = strSQL & ", tb1.J304801 As tb1_J304801"          '95

        ' Group 02 feeds text slot 48 and amount slots 96 to 101.
        strSQL = strSQL & ", tb1.J300102 As tb1_J300102"          '48
        strSQL = strSQL & ", tb1.J304102 As tb1_J304102"          '96
        strSQL = strSQL & ", tb1.J304202 As tb1_J304202"          '97
        strSQL = strSQL & ", tb1.J304402 As tb1_J304402"          '98
        strSQL = strSQL & ", tb1.J304502 As tb1_J304502"          '99
        strSQL = strSQL & ", tb1.J304702 As tb1_J304702"          '100
        strSQL = strSQL & ", tb1.J304802 As tb1_J304802"          '101

        ' Group 03 feeds text slot 49 and amount slots 102 to 107.
        strSQL = strSQL & ", tb1.J300103 As tb1_J300103"          '49
        strSQL = strSQL & ", tb1.J304103 As tb1_J304103"          '102
        strSQL = strSQL & ", tb1.J304203 As tb1_J304203"          '103
        strSQL = strSQL & ", tb1.J304403 As tb1_J304403"          '104
        strSQL = strSQL & ", tb1.J304503 As tb1_J304503"          '105
        strSQL = strSQL & ", tb1.J304703 As tb1_J304703"          '106
        strSQL = strSQL & ", tb1.J304803 As tb1_J304803"          '107

        ' Group 04 feeds text slot 50 and amount slots 108 to 113.
        strSQL = strSQL & ", tb1.J300104 As tb1_J300104"          '50
        strSQL = strSQL & ", tb1.J304104 As tb1_J304104"          '108
        strSQL = strSQL & ", tb1.J304204 As tb1_J304204"          '109
        strSQL = strSQL & ", tb1.J304404 As tb1_J304404"          '110
        strSQL = strSQL & ", tb1.J304504 As tb1_J304504"          '111
        strSQL = strSQL & ", tb1.J304704 As tb1_J304704"          '112
        strSQL = strSQL & ", tb1.J304804 As tb1_J304804"          '113

        ' Group 05 feeds text slot 51 and amount slots 114 to 119.
        strSQL = strSQL & ", tb1.J300105 As tb1_J300105"          '51
        strSQL = strSQL & ", tb1.J304105 As tb1_J304105"          '114
        strSQL = strSQL & ", tb1.J304205 As tb1_J304205"          '115
        strSQL = strSQL & ", tb1.J304405 As tb1_J304405"          '116
        strSQL = strSQL & ", tb1.J304505 As tb1_J304505"          '117
        strSQL = strSQL & ", tb1.J304705 As tb1_J304705"          '118
        strSQL = strSQL & ", tb1.J304805 As tb1_J304805"          '119

        ' Group 06 feeds text slot 52 and amount slots 120 to 125.
        strSQL = strSQL & ", tb1.J300106 As tb1_J300106"          '52
        strSQL = strSQL & ", tb1.J304106 As tb1_J304106"          '120
        strSQL = strSQL & ", tb1.J304206 As tb1_J304206"          '121
        strSQL = strSQL & ", tb1.J304406 As tb1_J304406"          '122
        strSQL = strSQL & ", tb1.J304506 As tb1_J304506"          '123
        strSQL = strSQL & ", tb1.J304706 As tb1_J304706"          '124
        strSQL = strSQL & ", tb1.J304806 As tb1_J304806"          '125

        ' Group 07 feeds text slot 53 and amount slots 126 to 131.
        strSQL = strSQL & ", tb1.J300107 As tb1_J300107"          '53
        strSQL = strSQL & ", tb1.J304107 As tb1_J304107"          '126
        strSQL = strSQL & ", tb1.J304207 As tb1_J304207"          '127
        strSQL = strSQL & ", tb1.J304407 As tb1_J304407"          '128
        strSQL = strSQL & ", tb1.J304507 As tb1_J304507"          '129
        strSQL = strSQL & ", tb1.J304707 As tb1_J304707"          '130
        strSQL = strSQL & ", tb1.J304807 As tb1_J304807"          '131

        ' Group 08 ends at slot 137, the highest slot this method writes, which is well inside the
        ' first bound of 200 used by the ReDim below.
        strSQL = strSQL & ", tb1.J300108 As tb1_J300108"          '54
        strSQL = strSQL & ", tb1.J304108 As tb1_J304108"          '132
        strSQL = strSQL & ", tb1.J304208 As tb1_J304208"          '133
        strSQL = strSQL & ", tb1.J304408 As tb1_J304408"          '134
        strSQL = strSQL & ", tb1.J304508 As tb1_J304508"          '135
        strSQL = strSQL & ", tb1.J304708 As tb1_J304708"          '136
        strSQL = strSQL & ", tb1.J304808 As tb1_J304808"          '137


        ' Each JISY07002 row that passes the filters below yields exactly one output column.
        strSQL = strSQL & " from JISY07002 As tb1 "

        ' An HCD argument of Nothing also takes this branch, because VB string comparison treats
        ' Nothing as equal to an empty string.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row qualifies only when all of these hold: NENDO lies between the two year
            ' arguments, a 保険者マスタ row exists with the same HCD and TCD, J_FPD is 1 in the 報告マスタ
            ' row for that pair, HCD is none of the fourteen text codes '901' to '914', and DIV is
            ' 0. A pair with no 報告マスタ row makes the subquery yield NULL, so that pair is left out.
            ' As a scalar subquery it expects at most one such row.
            strSQL = strSQL & " where " _
                 & " tb1.NENDO between '" & SqlTextDJOY060015(g開始年度) & "' and '" & SqlTextDJOY060015(g終了年度) & "'  " _
                 & " and   tb1.TCD=" & SqlNumberDJOY060015(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                 & "   and   HCD=tb1.HCD)=1 and " _
                 & " (tb1.HCD<>'901'" _
                 & " and tb1.HCD<>'902'" _
                 & " and tb1.HCD<>'903'" _
                 & " and tb1.HCD<>'904'" _
                 & " and tb1.HCD<>'905'" _
                 & " and tb1.HCD<>'906'" _
                 & " and tb1.HCD<>'907'" _
                 & " and tb1.HCD<>'908'" _
                 & " and tb1.HCD<>'909'" _
                 & " and tb1.HCD<>'910'" _
                 & " and tb1.HCD<>'911'" _
                 & " and tb1.HCD<>'912'" _
                 & " and tb1.HCD<>'913'" _
                 & " and tb1.HCD<>'914')" _
                 & "   and   tb1.DIV=00"

        Else
            ' This branch uses the same filters plus an exact HCD match. TCD and HCD pass through
            ' SqlNumberDJOY060015 and are spliced in unquoted, so non-numeric text fails here with
            ' FormatException, and a Nothing TCD argument fails on ToString. Both failures occur
            ' before the Try, so they reach the caller without the DJOY060015 prefix.
            strSQL = strSQL & " where " _
                 & " tb1.NENDO between '" & SqlTextDJOY060015(g開始年度) & "' and '" & SqlTextDJOY060015(g終了年度) & "'  " _
                 & " and   tb1.TCD=" & SqlNumberDJOY060015(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) _
                 & "   and   tb1.HCD=" & SqlNumberDJOY060015(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) _
                 & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                 & "   and   HCD=tb1.HCD)=1 and " _
                 & " (tb1.HCD<>'901'" _
                 & " and tb1.HCD<>'902'" _
                 & " and tb1.HCD<>'903'" _
                 & " and tb1.HCD<>'904'" _
                 & " and tb1.HCD<>'905'" _
                 & " and tb1.HCD<>'906'" _
                 & " and tb1.HCD<>'907'" _
                 & " and tb1.HCD<>'908'" _
                 & " and tb1.HCD<>'909'" _
                 & " and tb1.HCD<>'910'" _
                 & " and tb1.HCD<>'911'" _
                 & " and tb1.HCD<>'912'" _
                 & " and tb1.HCD<>'913'" _
                 & " and tb1.HCD<>'914')" _
                 & "   and   tb1.DIV=00 "

        End If

        ' The function name doubles as its result variable. Because the Catch rethrows, the caller
        ' only ever sees True from the end of the method or an exception.
        DJOY060015 = False
        Try
            ' rs1 stays open for the whole loop, while rs2 is opened and disposed once for each of
            ' its rows.
            rs1 = dbj.ExecuteSql2(strSQL)
            ' With no matching rows nothing is appended, OUTCNT is unchanged and the method still
            ' returns True.
            If rs1.HasRows Then
                '更新処理
                While rs1.Read
                    ' NENDO is converted to a Date so the lookup below can re-emit it in a fixed
                    ' layout. A value that CDate cannot read throws and ends the call.
                    Dim wNENDO As Date = CDate(rs1("tb1_NENDO"))

                    strSQL1 = ""
                    ' Eleven amounts are read for the same NENDO, TCD and HCD. Their order here
                    ' matches wJ2201 indices 0 to 10 and output slots 77 to 87.
                    strSQL1 = strSQL1 & "SELECT t1.J2201 As t1_J2201,t1.J2202 As t1_J2202,t1.J2205 As t1_J2205,t1.J2207 As t1_J2207,t1.J2208 As t1_J2208,t1.J2211 As t1_J2211,t1.J2212 As t1_J2212,t1.J2215 As t1_J2215,t1.J2217 As t1_J2217,t1.J2218 As t1_J2218,t1.J2221 As t1_J2221"
                    strSQL1 = strSQL1 & " FROM JISY07001 As t1"
                    ' In a custom date format each / is replaced by the current culture's date
                    ' separator. TCD and HCD come back from rs1 and go through SqlNumberDJOY060015
                    ' again before being spliced in unquoted.
                    strSQL1 = strSQL1 & " WHERE  t1.NENDO='" & SqlTextDJOY060015(wNENDO.ToString("yyyy/MM/dd")) & "' AND t1.TCD=" & SqlNumberDJOY060015(CStr(rs1("tb1_TCD"))) & " AND t1.HCD=" & SqlNumberDJOY060015(CStr(rs1("tb1_HCD")))
                    strSQL1 = strSQL1 & " AND t1.DIV=00"

                    rs2 = dbj.ExecuteSql2(strSQL1)

                    ' A bound of 11 gives twelve elements. Indices 0 to 10 are preset to "0" and
                    ' used, while index 11 is never set or read.
                    Dim wJ2201(11) As String
                    Dim wIDX As Integer
                    For wIDX = 0 To 10
                        wJ2201(wIDX) = "0"
                    Next

                    ' Only the first JISY07001 row is read. When no row matches, or a column is
                    ' NULL, that amount stays "0" and is later written as 0000000000000.
                    If rs2.HasRows AndAlso rs2.Read() Then
                        '更新処理
                        If Not IsDBNull(rs2("t1_J2201")) Then wJ2201(0) = CStr(rs2("t1_J2201"))
                        ' Non-null values are kept as the text CStr produces. That text later goes
                        ' through CDbl and Decimal.Parse, both in the current culture.
                        If Not IsDBNull(rs2("t1_J2202")) Then wJ2201(1) = CStr(rs2("t1_J2202"))
                        If Not IsDBNull(rs2("t1_J2205")) Then wJ2201(2) = CStr(rs2("t1_J2205"))
                        If Not IsDBNull(rs2("t1_J2207")) Then wJ2201(3) = CStr(rs2("t1_J2207"))
                        If Not IsDBNull(rs2("t1_J2208")) Then wJ2201(4) = CStr(rs2("t1_J2208"))
                        If Not IsDBNull(rs2("t1_J2211")) Then wJ2201(5) = CStr(rs2("t1_J2211"))
                        If Not IsDBNull(rs2("t1_J2212")) Then wJ2201(6) = CStr(rs2("t1_J2212"))
                        If Not IsDBNull(rs2("t1_J2215")) Then wJ2201(7) = CStr(rs2("t1_J2215"))
                        If Not IsDBNull(rs2("t1_J2217")) Then wJ2201(8) = CStr(rs2("t1_J2217"))
                        If Not IsDBNull(rs2("t1_J2218")) Then wJ2201(9) = CStr(rs2("t1_J2218"))
                        If Not IsDBNull(rs2("t1_J2221")) Then wJ2201(10) = CStr(rs2("t1_J2221"))

                    End If
                    ' Setting rs2 to Nothing right after disposing it keeps the Finally block from
                    ' disposing this reader again if a later step fails.
                    rs2.Dispose()
                    rs2 = Nothing

                    ' wWORK01 to wWORK11 are plain copies of the array, and wWORKnn feeds slot
                    ' 76+nn.
                    Dim wWORK01 As String = wJ2201(0)   '(J2201)
                    Dim wWORK02 As String = wJ2201(1)   '(J2202)
                    Dim wWORK03 As String = wJ2201(2)   '(J2205)
                    Dim wWORK04 As String = wJ2201(3)   '(J2207)
                    Dim wWORK05 As String = wJ2201(4)  '(J2208)
                    Dim wWORK06 As String = wJ2201(5)   '(J2211)
                    Dim wWORK07 As String = wJ2201(6)   '(J2212)
                    Dim wWORK08 As String = wJ2201(7)   '(J2215)
                    Dim wWORK09 As String = wJ2201(8)   '(J2217)
                    Dim wWORK10 As String = wJ2201(9)   '(J2218)
                    Dim wWORK11 As String = wJ2201(10)  '(J2221)

                    ' OUTCNT and JISYFDW are class state that this method never resets, so each
                    ' call appends after any columns already present. OUTCNT is raised before use,
                    ' so the first column written is one past its starting value.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only change the last dimension, so it throws if JISYFDW
                    ' already has a first bound other than 200. Slots of the new column that this
                    ' method does not assign, such as 7 to 46 and 55 to 76, keep their default
                    ' value.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is read again as text and parsed with the current culture. The "yy"
                    ' format keeps the last two digits of the year, so a year of 2005 gives 05.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(CStr(rs1("tb1_NENDO"))).ToString("yy")
                    ' Val returns a Double and the 00 format pads it to two digits, so 7 gives 07.
                    ' A value above 99 keeps all its digits.
                    JISYFDW(1, OUTCNT) = Val(rs1("tb1_TCD")).ToString("00")
                    ' HCD is padded the same way to three digits, so 12 gives 012.
                    JISYFDW(2, OUTCNT) = Val(rs1("tb1_HCD")).ToString("000")

                    ' Every column this method writes carries this same constant in slot 3.
                    JISYFDW(3, OUTCNT) = "05"
                    ' Slot 4 holds the local current date as six digits: two-digit year, then
                    ' month, then day.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' DIV is looked up in 保険者マスタ by HCD and TCD and written with at least one digit.
                    ' Val gives 0 when the result has no leading number.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & SqlNumberDJOY060015(CStr(rs1("tb1_HCD"))) & " AND TCD=" & SqlNumberDJOY060015(CStr(rs1("tb1_TCD"))))).ToString("0")

                    ' Slot 6 is a fixed run of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Each JISY07001 amount becomes thirteen characters: a sign character (0 for
                    ' zero or positive, - for negative) followed by the absolute value as twelve
                    ' zero-padded digits. For example, "1234" gives 0000000001234 and "-345" gives
                    ' -000000000345. The format rounds a fraction to a whole number, and a value
                    ' of more than twelve digits widens the field instead of being cut.
                    JISYFDW(77, OUTCNT) = If(CDbl(wWORK01) >= 0, "0" & Math.Abs(Decimal.Parse(wWORK01)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(wWORK01)).ToString("000000000000"))

                    ' The same layout is applied to wWORK02, which holds J2202.
                    JISYFDW(78, OUTCNT) = If(CDbl(wWORK02) >= 0, "0" & Math.Abs(Decimal.Parse(wWORK02)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(wWORK02)).ToString("000000000000"))

                    JISYFDW(79, OUTCNT) = If(CDbl(wWORK03) >= 0, "0" & Math.Abs(Decimal.Parse(wWORK03)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(wWORK03)).ToString("000000000000"))

                    ' Decimal.Parse without a style uses NumberStyles.Number, which allows a sign,
                    ' a decimal point and group separators but no exponent.
                    JISYFDW(80, OUTCNT) = If(CDbl(wWORK04) >= 0, "0" & Math.Abs(Decimal.Parse(wWORK04)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(wWORK04)).ToString("000000000000"))

                    JISYFDW(81, OUTCNT) = If(CDbl(wWORK05) >= 0, "0" & Math.Abs(Decimal.Parse(wWORK05)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(wWORK05)).ToString("000000000000"))

                    ' The sign test goes through CDbl while the digits come from Decimal.Parse, so
                    ' the text has to satisfy both conversions.
                    JISYFDW(82, OUTCNT) = If(CDbl(wWORK06) >= 0, "0" & Math.Abs(Decimal.Parse(wWORK06)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(wWORK06)).ToString("000000000000"))

                    JISYFDW(83, OUTCNT) = If(CDbl(wWORK07) >= 0, "0" & Math.Abs(Decimal.Parse(wWORK07)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(wWORK07)).ToString("000000000000"))

                    ' wWORK08, which holds J2215, goes into slot 84 in the same layout.
                    JISYFDW(84, OUTCNT) = If(CDbl(wWORK08) >= 0, "0" & Math.Abs(Decimal.Parse(wWORK08)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(wWORK08)).ToString("000000000000"))

                    JISYFDW(85, OUTCNT) = If(CDbl(wWORK09) >= 0, "0" & Math.Abs(Decimal.Parse(wWORK09)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(wWORK09)).ToString("000000000000"))

                    JISYFDW(86, OUTCNT) = If(CDbl(wWORK10) >= 0, "0" & Math.Abs(Decimal.Parse(wWORK10)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(wWORK10)).ToString("000000000000"))

                    ' This is the last JISY07001 amount, so slots 77 to 87 are now filled.
                    JISYFDW(87, OUTCNT) = If(CDbl(wWORK11) >= 0, "0" & Math.Abs(Decimal.Parse(wWORK11)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(wWORK11)).ToString("000000000000"))


                    ' The rs1 amounts use the same thirteen-character layout. The sign test
                    ' compares the raw column value late-bound with 0, and both branches apply
                    ' CStr, so a NULL in any of these columns throws and ends the call, unlike the
                    ' JISY07001 amounts, which fall back to "0".
                    JISYFDW(88, OUTCNT) = If(rs1("tb1_J3021") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J3021")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J3021")))).ToString("000000000000"))


                    ' J3031 is formatted the same way into slot 89.
                    JISYFDW(89, OUTCNT) = If(rs1("tb1_J3031") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J3031")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J3031")))).ToString("000000000000"))

                    ' Text slots 47 to 54 are padded on the right with spaces until LenB reports
                    ' 10, so a value whose LenB is 6 gets four spaces. A value at 10 or more is
                    ' stored unchanged rather than cut, and a NULL fails in CStr.
                    JISYFDW(47, OUTCNT) = If(LenB(CStr(rs1("tb1_J300101"))) < 10, rs1("tb1_J300101") & New String(" ", 10 - LenB(CStr(rs1("tb1_J300101")))), rs1("tb1_J300101"))


                    ' Group 01 amounts fill slots 90 to 95, in the column order J3041, J3042,
                    ' J3044, J3045, J3047, J3048.
                    JISYFDW(90, OUTCNT) = If(rs1("tb1_J304101") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304101")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304101")))).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If(rs1("tb1_J304201") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304201")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304201")))).ToString("000000000000"))

                    ' J3044 values are multiplied by 100000 before formatting and have no negative
                    ' branch: the lead character is always 0 and Math.Abs drops any sign. So 1.5
                    ' gives 0000000150000, and -0.5 gives 0000000050000.
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304401") * 100000))).ToString("000000000000").ToString

                    JISYFDW(93, OUTCNT) = If(rs1("tb1_J304501") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304501")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304501")))).ToString("000000000000"))

                    JISYFDW(94, OUTCNT) = If(rs1("tb1_J304701") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304701")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304701")))).ToString("000000000000"))

                    JISYFDW(95, OUTCNT) = If(rs1("tb1_J304801") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304801")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304801")))).ToString("000000000000"))

                    ' Group 02 follows the same rules, with text in slot 48 and amounts in slots
                    ' 96 to 101.
                    JISYFDW(48, OUTCNT) = If(LenB(CStr(rs1("tb1_J300102"))) < 10, rs1("tb1_J300102") & New String(" ", 10 - LenB(CStr(rs1("tb1_J300102")))), rs1("tb1_J300102"))

                    JISYFDW(96, OUTCNT) = If(rs1("tb1_J304102") >= 0,
                                              "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304102")))).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304102")))).ToString("000000000000"))

                    JISYFDW(97, OUTCNT) = If(rs1("tb1_J304202") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304202")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304202")))).ToString("000000000000"))

                    ' This value is scaled by 100000 and written without a sign, like slot 92.
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304402") * 100000))).ToString("000000000000").ToString

                    JISYFDW(99, OUTCNT) = If(rs1("tb1_J304502") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304502")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304502")))).ToString("000000000000"))

                    JISYFDW(100, OUTCNT) = If(rs1("tb1_J304702") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304702")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304702")))).ToString("000000000000"))

                    JISYFDW(101, OUTCNT) = If(rs1("tb1_J304802") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304802")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304802")))).ToString("000000000000"))

                    ' Group 03 has text in slot 49 and amounts in slots 102 to 107.
                    JISYFDW(49, OUTCNT) = If(LenB(CStr(rs1("tb1_J300103"))) < 10, rs1("tb1_J300103") & New String(" ", 10 - LenB(CStr(rs1("tb1_J300103")))), rs1("tb1_J300103"))

                    JISYFDW(102, OUTCNT) = If(rs1("tb1_J304103") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304103")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304103")))).ToString("000000000000"))

                    JISYFDW(103, OUTCNT) = If(rs1("tb1_J304203") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304203")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304203")))).ToString("000000000000"))

                    ' This value is scaled by 100000 and unsigned, like slot 92.
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304403") * 100000))).ToString("000000000000").ToString

                    JISYFDW(105, OUTCNT) = If(rs1("tb1_J304503") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304503")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304503")))).ToString("000000000000"))

                    JISYFDW(106, OUTCNT) = If(rs1("tb1_J304703") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304703")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304703")))).ToString("000000000000"))

                    JISYFDW(107, OUTCNT) = If(rs1("tb1_J304803") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304803")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304803")))).ToString("000000000000"))

                    ' Group 04 has text in slot 50 and amounts in slots 108 to 113.
                    JISYFDW(50, OUTCNT) = If(LenB(CStr(rs1("tb1_J300104"))) < 10, rs1("tb1_J300104") & New String(" ", 10 - LenB(CStr(rs1("tb1_J300104")))), rs1("tb1_J300104"))

                    JISYFDW(108, OUTCNT) = If(rs1("tb1_J304104") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304104")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304104")))).ToString("000000000000"))

                    JISYFDW(109, OUTCNT) = If(rs1("tb1_J304204") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304204")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304204")))).ToString("000000000000"))

                    ' This value is scaled by 100000 and unsigned, like slot 92.
                    JISYFDW(110, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304404") * 100000))).ToString("000000000000").ToString

                    JISYFDW(111, OUTCNT) = If(rs1("tb1_J304504") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304504")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304504")))).ToString("000000000000"))

                    JISYFDW(112, OUTCNT) = If(rs1("tb1_J304704") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304704")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304704")))).ToString("000000000000"))

                    JISYFDW(113, OUTCNT) = If(rs1("tb1_J304804") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304804")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304804")))).ToString("000000000000"))

                    ' Group 05 has text in slot 51 and amounts in slots 114 to 119.
                    JISYFDW(51, OUTCNT) = If(LenB(CStr(rs1("tb1_J300105"))) < 10, rs1("tb1_J300105") & New String(" ", 10 - LenB(CStr(rs1("tb1_J300105")))), rs1("tb1_J300105"))

                    JISYFDW(114, OUTCNT) = If(rs1("tb1_J304105") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304105")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304105")))).ToString("000000000000"))

                    JISYFDW(115, OUTCNT) = If(rs1("tb1_J304205") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304205")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304205")))).ToString("000000000000"))

                    ' This value is scaled by 100000 and unsigned, like slot 92.
                    JISYFDW(116, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304405") * 100000))).ToString("000000000000").ToString

                    JISYFDW(117, OUTCNT) = If(rs1("tb1_J304505") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304505")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304505")))).ToString("000000000000"))

                    JISYFDW(118, OUTCNT) = If(rs1("tb1_J304705") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304705")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304705")))).ToString("000000000000"))

                    JISYFDW(119, OUTCNT) = If(rs1("tb1_J304805") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304805")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304805")))).ToString("000000000000"))

                    ' Group 06 has text in slot 52 and amounts in slots 120 to 125.
                    JISYFDW(52, OUTCNT) = If(LenB(CStr(rs1("tb1_J300106"))) < 10, rs1("tb1_J300106") & New String(" ", 10 - LenB(CStr(rs1("tb1_J300106")))), rs1("tb1_J300106"))

                    JISYFDW(120, OUTCNT) = If(rs1("tb1_J304106") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304106")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304106")))).ToString("000000000000"))

                    JISYFDW(121, OUTCNT) = If(rs1("tb1_J304206") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304206")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304206")))).ToString("000000000000"))

                    ' This value is scaled by 100000 and unsigned, like slot 92.
                    JISYFDW(122, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304406") * 100000))).ToString("000000000000").ToString

                    JISYFDW(123, OUTCNT) = If(rs1("tb1_J304506") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304506")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304506")))).ToString("000000000000"))

                    JISYFDW(124, OUTCNT) = If(rs1("tb1_J304706") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304706")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304706")))).ToString("000000000000"))

                    JISYFDW(125, OUTCNT) = If(rs1("tb1_J304806") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304806")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304806")))).ToString("000000000000"))

                    ' Group 07 has text in slot 53 and amounts in slots 126 to 131.
                    JISYFDW(53, OUTCNT) = If(LenB(CStr(rs1("tb1_J300107"))) < 10, rs1("tb1_J300107") & New String(" ", 10 - LenB(CStr(rs1("tb1_J300107")))), rs1("tb1_J300107"))

                    JISYFDW(126, OUTCNT) = If(rs1("tb1_J304107") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304107")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304107")))).ToString("000000000000"))

                    JISYFDW(127, OUTCNT) = If(rs1("tb1_J304207") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304207")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304207")))).ToString("000000000000"))

                    ' This value is scaled by 100000 and unsigned, like slot 92.
                    JISYFDW(128, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304407") * 100000))).ToString("000000000000").ToString

                    JISYFDW(129, OUTCNT) = If(rs1("tb1_J304507") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304507")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304507")))).ToString("000000000000"))

                    JISYFDW(130, OUTCNT) = If(rs1("tb1_J304707") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304707")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304707")))).ToString("000000000000"))

                    JISYFDW(131, OUTCNT) = If(rs1("tb1_J304807") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304807")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304807")))).ToString("000000000000"))

                    ' Group 08 has text in slot 54 and amounts in slots 132 to 137.
                    JISYFDW(54, OUTCNT) = If(LenB(CStr(rs1("tb1_J300108"))) < 10, rs1("tb1_J300108") & New String(" ", 10 - LenB(CStr(rs1("tb1_J300108")))), rs1("tb1_J300108"))

                    JISYFDW(132, OUTCNT) = If(rs1("tb1_J304108") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304108")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304108")))).ToString("000000000000"))

                    JISYFDW(133, OUTCNT) = If(rs1("tb1_J304208") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304208")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304208")))).ToString("000000000000"))

                    ' This value is scaled by 100000 and unsigned, like slot 92.
                    JISYFDW(134, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304408") * 100000))).ToString("000000000000").ToString

                    JISYFDW(135, OUTCNT) = If(rs1("tb1_J304508") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304508")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304508")))).ToString("000000000000"))

                    JISYFDW(136, OUTCNT) = If(rs1("tb1_J304708") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304708")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304708")))).ToString("000000000000"))

                    ' This is the last slot written for the column, so slots 138 to 200 keep their
                    ' default value.
                    JISYFDW(137, OUTCNT) = If(rs1("tb1_J304808") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304808")))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(rs1("tb1_J304808")))).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' Any failure inside the Try is wrapped with the method name prefixed to the message,
            ' and the original is kept as the inner exception. Columns appended before the failure
            ' remain in JISYFDW, and so does the partly filled column of the failing row, whose
            ' OUTCNT step has already been taken.
            Throw New Exception("DJOY060015 " & ex.Message, ex)
        Finally
            ' rs2 is non-Nothing here only when a failure came after it was opened and before it
            ' was cleared.
            If rs2 IsNot Nothing Then
                rs2.Dispose()
            End If
            ' rs1 is disposed whether the loop finished normally or threw.
            If rs1 IsNot Nothing Then
                rs1.Dispose()
            End If
        End Try

        ' This is reached only when every rs1 row has been converted without an exception.
        DJOY060015 = True

    End Function
End Class
