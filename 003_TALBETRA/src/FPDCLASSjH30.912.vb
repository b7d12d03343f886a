' Copies form Y090112 data held in the two-dimensional work array JISYFDW2 into table JISY1011,
' with one key per year, region and insurer. Rows are read in order until the first blank one.
' Each row whose record type is "01" and whose year lies in the given range is checked with ワーク有.
' If accepted, its own values are merged with the matching record types 02, 03 and 04 fetched
' through ワーク参照1. The combined values go into one UPDATE keyed on CHKKEY, and an INSERT of the
' same values runs when ExecuteSql5 returns zero or less for that update. Any exception is
' rethrown with the method name prefixed.
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Diagnostics.Debug
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are inclusive bounds compared as text against each row's year-start date
    ''' text. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is the region written into TCD, into CHKKEY and into the ワーク有 filter.
    ''' The result is False only when JISYFDW2 is Nothing, and True once the loop has finished,
    ''' however many rows were written.
    ''' </summary>
    Function DJIY090112(ByVal g開始年度 As String, ByVal g終了年度 As String,
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' s is reused for each qualifying row, first holding the UPDATE text and then, when the
        ' update touches nothing, the INSERT text.
        Dim s As String = ""
        ' ret is left False only on the early exit below. Every path that reaches the end of the
        ' loop sets it to True.
        Dim ret As Boolean = False
        ' i is the row index into the second dimension of JISYFDW2.
        Dim i As Integer
        ' v holds the yyyyMMdd text for January 1 of the row's year.
        Dim v As String

        'V 010.00 

        Try
            ' Without the work array there is nothing to copy, so the method returns False before
            ' any SQL is built or run.
            If JISYFDW2 Is Nothing Then
                ret = False
                ' The jump skips the ret = True assignment, which is why this path alone yields
                ' False.
                GoTo Exit_Renamed
            End If

            s = ""
            ' JISYFDW2 is indexed (field, row), so GetLength(1) is the number of rows. If the
            ' second dimension is empty the loop body never runs and the method still returns
            ' True.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' Processing stops at the first row whose column 0 is Nothing or empty. Rows
                ' placed after a blank one are never visited, even if they hold data.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' v2 copies columns 8 through 87 of the current row, 80 values, into a flat array.
                ' Only indexes 0 to 24, which are columns 8 to 32, are written to JISY1011 below.
                Dim v2 As String() = {JISYFDW2(8, i),
                                        JISYFDW2(9, i),
                                        JISYFDW2(10, i),
                                        JISYFDW2(11, i),
                                        JISYFDW2(12, i),
                                        JISYFDW2(13, i),
                                        JISYFDW2(14, i),
                                        JISYFDW2(15, i),
                                        JISYFDW2(16, i),
                                        JISYFDW2(17, i),
                                        JISYFDW2(18, i),
                                        JISYFDW2(19, i),
                                        JISYFDW2(20, i),
                                        JISYFDW2(21, i),
                                        JISYFDW2(22, i),
                                        JISYFDW2(23, i),
                                        JISYFDW2(24, i),
                                        JISYFDW2(25, i),
                                        JISYFDW2(26, i),
                                        JISYFDW2(27, i),
                                        JISYFDW2(28, i),
                                        JISYFDW2(29, i),
                                        JISYFDW2(30, i),
                                        JISYFDW2(31, i),
                                        JISYFDW2(32, i),
                                        JISYFDW2(33, i),
                                        JISYFDW2(34, i),
                                        JISYFDW2(35, i),
                                        JISYFDW2(36, i),
                                        JISYFDW2(37, i),
                                        JISYFDW2(38, i),
                                        JISYFDW2(39, i),
                                        JISYFDW2(40, i),
                                        JISYFDW2(41, i),
                                        JISYFDW2(42, i),
                                        JISYFDW2(43, i),
                                        JISYFDW2(44, i),
                                        JISYFDW2(45, i),
                                        JISYFDW2(46, i),
                                        JISYFDW2(47, i),
                                        JISYFDW2(48, i),
                                        JISYFDW2(49, i),
                                        JISYFDW2(50, i),
                                        JISYFDW2(51, i),
                                        JISYFDW2(52, i),
                                        JISYFDW2(53, i),
                                        JISYFDW2(54, i),
                                        JISYFDW2(55, i),
                                        JISYFDW2(56, i),
                                        JISYFDW2(57, i),
                                        JISYFDW2(58, i),
                                        JISYFDW2(59, i),
                                        JISYFDW2(60, i),
                                        JISYFDW2(61, i),
                                        JISYFDW2(62, i),
                                        JISYFDW2(63, i),
                                        JISYFDW2(64, i),
                                        JISYFDW2(65, i),
                                        JISYFDW2(66, i),
                                        JISYFDW2(67, i),
                                        JISYFDW2(68, i),
                                        JISYFDW2(69, i),
                                        JISYFDW2(70, i),
                                        JISYFDW2(71, i),
                                        JISYFDW2(72, i),
                                        JISYFDW2(73, i),
                                        JISYFDW2(74, i),
                                        JISYFDW2(75, i),
                                        JISYFDW2(76, i),
                                        JISYFDW2(77, i),
                                        JISYFDW2(78, i),
                                        JISYFDW2(79, i),
                                        JISYFDW2(80, i),
                                        JISYFDW2(81, i),
                                        JISYFDW2(82, i),
                                        JISYFDW2(83, i),
                                        JISYFDW2(84, i),
                                        JISYFDW2(85, i),
                                        JISYFDW2(86, i),
                                        JISYFDW2(87, i)}
                ' Column 0 holds the year as an offset from 2000. For example "18" gives Val 18,
                ' then 2018, then "20180101". Val yields 0 for text it cannot read as a number,
                ' which gives "20000101".
                v = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                ' The text is parsed as a Date and then implicitly converted back to String for
                ' wkND. Its exact text therefore follows the current culture's short date format,
                ' for example "2018/01/01" under a yyyy/MM/dd culture. This same text is compared
                ' with the bounds and stored in NENDO.
                Dim wkND As String = DateTime.Parse(v.Substring(0, 4) & "/" & v.Substring(4, 2) & "/" & v.Substring(6, 2))
                ' Only rows whose column 7 is the form id "Y090112" and whose column 3 is record
                ' type "01" are copied. Those are the only rows that drive a write; types 02 to 04
                ' are fetched for them. All operands are Strings, so the range test is a text
                ' comparison, and the bounds must be in the same text form as wkND. VB string
                ' equality treats a Nothing cell as empty, so a missing column 7 or 3 simply fails
                ' the test. Because And is used rather than AndAlso, all four comparisons are
                ' always evaluated.
                If JISYFDW2(7, i) = "Y090112" And JISYFDW2(3, i) = "01" And
                wkND >= g開始年度 And wkND <= g終了年度 Then

                    'JISY1011を更新
                    Dim nd As String = Date.Parse(wkND).ToString("yyyy")
                    ' nd, just above, parses wkND back and keeps only the four-digit year, such as
                    ' "2018", for CHKKEY. The region comes from the parameter, not from the row's
                    ' column 1. Column 1 is used only in the lookup filters for record types 02 to
                    ' 04. div fixes the division to "02" for both CHKKEY and the DIV column.
                    Dim tcd As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim div As String = "02"

                    ' The key is year, six zeros, the region code passed in, the insurer from
                    ' column 2 as three digits, then "02". For year 2018, region "13" and insurer
                    ' "123" it is "20180000001312302". The insurer part is padded like the HCD
                    ' column, so "7" and "007" in column 2 give the same key.
                    Dim chkkey As String = nd + "000000" + tcd + Val(JISYFDW2(2, i)).ToString("000") + Integer.Parse(div).ToString("00")
                    ' The row is written only when ワーク有 returns True. It receives the insurer code
                    ' from column 2, the table name 保険者マスタ, the column HCD, and a filter combining
                    ' the passed region code with SEL=1. Rows that fail this are skipped silently,
                    ' with nothing written.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ + "  And  SEL=1") = True Then

                        ' The companion records are fetched with the same form id, year (column
                        ' 0), region (column 1) and insurer (column 2) as the current row,
                        ' differing only in REC. i + 1 is passed as the last argument. The current
                        ' row's values become the J columns ending in 1, and dt_02 values become
                        ' those ending in 2.
                        Dim dt_02 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y090112" & " AND " &
                                   "REC=" & "02" & " AND " & "NENDO=" & JISYFDW2(0, i) & " AND " &
                                   "TCD=" & JISYFDW2(1, i) & " AND " & "HCD=" & JISYFDW2(2, i), i + 1)

                        ' dt_03 and dt_04 follow the same pattern as dt_02 and fill the columns
                        ' ending in 3 and 4. Each of the three arrays is read at indexes 0 to 24.
                        ' A Nothing result or one with fewer than 25 elements therefore throws,
                        ' and the Catch below ends processing of all remaining rows.
                        Dim dt_03 As String()
                        Dim dt_04 As String()

                        dt_03 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y090112" & " AND " &
                               "REC=" & "03" & " AND " & "NENDO=" & JISYFDW2(0, i) & " AND " &
                               "TCD=" & JISYFDW2(1, i) & " AND " & "HCD=" & JISYFDW2(2, i), i + 1)

                        dt_04 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y090112" & " AND " &
                                   "REC=" & "04" & " AND " & "NENDO=" & JISYFDW2(0, i) & " AND " &
                                   "TCD=" & JISYFDW2(1, i) & " AND " & "HCD=" & JISYFDW2(2, i), i + 1)

                        ' The UPDATE runs first and matches on CHKKEY alone. A later qualifying
                        ' row that yields the same key overwrites the values written for an
                        ' earlier one, so the last such row wins.
                        s = ""
                        s += "UPDATE JISY1011"
                        s += "   SET "
                        ' NENDO receives the quoted date text from wkND, and TUKI is always
                        ' cleared to null for this form.
                        s += "NENDO = '" & wkND & "'"
                        s += ",TUKI = null"
                        ' TCD is written unquoted through Val, so leading zeros are dropped: "013"
                        ' becomes 13. HCD is written unquoted as padded text such as 007.
                        s += ",TCD = " & Val(tcd)
                        s += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is the literal 02, matching the division embedded at the end of
                        ' CHKKEY.
                        s += ",DIV = " & "02"
                        ' Doubling single quotes keeps the quoted literal closed even if the
                        ' region parameter contained a quote.
                        s += ",CHKKEY = '" & chkkey.Replace("'", "''") & "'"

                        ' The J column names follow one rule across all 100 values. For value
                        ' index k, the first digit after J0 is k \ 5 + 1 and the next is k Mod 5 +
                        ' 1. The last digit is the record type: 1 for v2, and 2, 3, 4 for dt_02,
                        ' dt_03 and dt_04. For example v2(13) gives 13 \ 5 + 1 = 3 and 13 Mod 5 +
                        ' 1 = 4, so it lands in J0341.
                        s += ",J0111 = " & Val(v2(0))
                        s += ",J0121 = " & Val(v2(1))
                        s += ",J0131 = " & Val(v2(2))
                        ' In every group of five, the fourth value (k Mod 5 = 3, columns J0x4y) is
                        ' divided by 100000000 before writing. For example "250000000" is stored
                        ' as 2.5. All other values are written as Val of the text, so empty or
                        ' non-numeric cells become 0.
                        s += ",J0141 = " & Val(v2(3)) / 100000000
                        s += ",J0151 = " & Val(v2(4))
                        s += ",J0211 = " & Val(v2(5))
                        s += ",J0221 = " & Val(v2(6))
                        s += ",J0231 = " & Val(v2(7))
                        s += ",J0241 = " & Val(v2(8)) / 100000000
                        s += ",J0251 = " & Val(v2(9))
                        s += ",J0311 = " & Val(v2(10))
                        s += ",J0321 = " & Val(v2(11))
                        s += ",J0331 = " & Val(v2(12))
                        s += ",J0341 = " & Val(v2(13)) / 100000000
                        s += ",J0351 = " & Val(v2(14))
                        s += ",J0411 = " & Val(v2(15))
                        s += ",J0421 = " & Val(v2(16))
                        s += ",J0431 = " & Val(v2(17))
                        s += ",J0441 = " & Val(v2(18)) / 100000000
                        s += ",J0451 = " & Val(v2(19))
                        s += ",J0511 = " & Val(v2(20))
                        s += ",J0521 = " & Val(v2(21))
                        s += ",J0531 = " & Val(v2(22))
                        s += ",J0541 = " & Val(v2(23)) / 100000000
                        s += ",J0551 = " & Val(v2(24))
                        ' The same 25-value layout is repeated for record type 02, filling columns
                        ' whose last digit is 2, with the same divisions at indexes 3, 8, 13, 18
                        ' and 23.
                        s += ",J0112 = " & Val(dt_02(0))
                        s += ",J0122 = " & Val(dt_02(1))
                        s += ",J0132 = " & Val(dt_02(2))
                        s += ",J0142 = " & Val(dt_02(3)) / 100000000
                        s += ",J0152 = " & Val(dt_02(4))
                        s += ",J0212 = " & Val(dt_02(5))
                        s += ",J0222 = " & Val(dt_02(6))
                        s += ",J0232 = " & Val(dt_02(7))
                        s += ",J0242 = " & Val(dt_02(8)) / 100000000
                        s += ",J0252 = " & Val(dt_02(9))
                        s += ",J0312 = " & Val(dt_02(10))
                        s += ",J0322 = " & Val(dt_02(11))
                        s += ",J0332 = " & Val(dt_02(12))
                        s += ",J0342 = " & Val(dt_02(13)) / 100000000
                        s += ",J0352 = " & Val(dt_02(14))
                        s += ",J0412 = " & Val(dt_02(15))
                        s += ",J0422 = " & Val(dt_02(16))
                        s += ",J0432 = " & Val(dt_02(17))
                        s += ",J0442 = " & Val(dt_02(18)) / 100000000
                        s += ",J0452 = " & Val(dt_02(19))
                        s += ",J0512 = " & Val(dt_02(20))
                        s += ",J0522 = " & Val(dt_02(21))
                        s += ",J0532 = " & Val(dt_02(22))
                        s += ",J0542 = " & Val(dt_02(23)) / 100000000
                        s += ",J0552 = " & Val(dt_02(24))
                        ' Record type 03 fills the columns ending in 3, using the same
                        ' index-to-column rule and divisions.
                        s += ",J0113 = " & Val(dt_03(0))
                        s += ",J0123 = " & Val(dt_03(1))
                        s += ",J0133 = " & Val(dt_03(2))
                        s += ",J0143 = " & Val(dt_03(3)) / 100000000
                        s += ",J0153 = " & Val(dt_03(4))
                        s += ",J0213 = " & Val(dt_03(5))
                        s += ",J0223 = " & Val(dt_03(6))
                        s += ",J0233 = " & Val(dt_03(7))
                        s += ",J0243 = " & Val(dt_03(8)) / 100000000
                        s += ",J0253 = " & Val(dt_03(9))
                        s += ",J0313 = " & Val(dt_03(10))
                        s += ",J0323 = " & Val(dt_03(11))
                        s += ",J0333 = " & Val(dt_03(12))
                        s += ",J0343 = " & Val(dt_03(13)) / 100000000
                        s += ",J0353 = " & Val(dt_03(14))
                        s += ",J0413 = " & Val(dt_03(15))
                        s += ",J0423 = " & Val(dt_03(16))
                        s += ",J0433 = " & Val(dt_03(17))
                        s += ",J0443 = " & Val(dt_03(18)) / 100000000
                        s += ",J0453 = " & Val(dt_03(19))
                        s += ",J0513 = " & Val(dt_03(20))
                        s += ",J0523 = " & Val(dt_03(21))
                        s += ",J0533 = " & Val(dt_03(22))
                        s += ",J0543 = " & Val(dt_03(23)) / 100000000
                        s += ",J0553 = " & Val(dt_03(24))
                        ' Record type 04 fills the columns ending in 4, completing the 100 J
                        ' columns.
                        s += ",J0114 = " & Val(dt_04(0))
                        s += ",J0124 = " & Val(dt_04(1))
                        s += ",J0134 = " & Val(dt_04(2))
                        s += ",J0144 = " & Val(dt_04(3)) / 100000000
                        s += ",J0154 = " & Val(dt_04(4))
                        s += ",J0214 = " & Val(dt_04(5))
                        s += ",J0224 = " & Val(dt_04(6))
                        s += ",J0234 = " & Val(dt_04(7))
                        s += ",J0244 = " & Val(dt_04(8)) / 100000000
                        s += ",J0254 = " & Val(dt_04(9))
                        s += ",J0314 = " & Val(dt_04(10))
                        s += ",J0324 = " & Val(dt_04(11))
                        s += ",J0334 = " & Val(dt_04(12))
                        s += ",J0344 = " & Val(dt_04(13)) / 100000000
                        s += ",J0354 = " & Val(dt_04(14))
                        s += ",J0414 = " & Val(dt_04(15))
                        s += ",J0424 = " & Val(dt_04(16))
                        s += ",J0434 = " & Val(dt_04(17))
                        s += ",J0444 = " & Val(dt_04(18)) / 100000000
                        s += ",J0454 = " & Val(dt_04(19))
                        s += ",J0514 = " & Val(dt_04(20))
                        s += ",J0524 = " & Val(dt_04(21))
                        s += ",J0534 = " & Val(dt_04(22))
                        s += ",J0544 = " & Val(dt_04(23)) / 100000000
                        s += ",J0554 = " & Val(dt_04(24))
                        ' Every write resets SEL to 0 and stamps CDATE with today's date,
                        ' converted to text implicitly and quoted.
                        s += ",SEL = 0"
                        s += ",CDATE = '" & Date.Today & "'"
                        s += " WHERE "
                        s += "CHKKEY = '" & chkkey.Replace("'", "''") & "'"
                        ' When ExecuteSql5 returns zero or less for the update, the same values
                        ' are inserted. A key already present is therefore updated in place, and a
                        ' key seen for the first time gets a new row.
                        If dbj.ExecuteSql5(s) <= 0 Then
                            s = ""
                            ' The INSERT column list and the VALUES list below must match one for
                            ' one, with 108 entries each: six key fields, 100 J columns, SEL and
                            ' CDATE. Any column added to the SET clause has to be added at the
                            ' same position in both lists.
                            s += "Insert Into JISY1011"
                            s += "  ("
                            s += "NENDO"
                            s += ",TUKI"
                            s += ",TCD"
                            s += ",HCD"
                            s += ",DIV"
                            s += ",CHKKEY"
                            s += ",J0111"
                            s += ",J0121"
                            s += ",J0131"
                            s += ",J0141"
                            s += ",J0151"
                            s += ",J0211"
                            s += ",J0221"
                            s += ",J0231"
                            s += ",J0241"
                            s += ",J0251"
                            s += ",J0311"
                            s += ",J0321"
                            s += ",J0331"
                            s += ",J0341"
                            s += ",J0351"
                            s += ",J0411"
                            s += ",J0421"
                            s += ",J0431"
                            s += ",J0441"
                            s += ",J0451"
                            s += ",J0511"
                            s += ",J0521"
                            s += ",J0531"
                            s += ",J0541"
                            s += ",J0551"
                            s += ",J0112"
                            s += ",J0122"
                            s += ",J0132"
                            s += ",J0142"
                            s += ",J0152"
                            s += ",J0212"
                            s += ",J0222"
                            s += ",J0232"
                            s += ",J0242"
                            s += ",J0252"
                            s += ",J0312"
                            s += ",J0322"
                            s += ",J0332"
                            s += ",J0342"
                            s += ",J0352"
                            s += ",J0412"
                            s += ",J0422"
                            s += ",J0432"
                            s += ",J0442"
                            s += ",J0452"
                            s += ",J0512"
                            s += ",J0522"
                            s += ",J0532"
                            s += ",J0542"
                            s += ",J0552"
                            s += ",J0113"
                            s += ",J0123"
                            s += ",J0133"
                            s += ",J0143"
                            s += ",J0153"
                            s += ",J0213"
                            s += ",J0223"
                            s += ",J0233"
                            s += ",J0243"
                            s += ",J0253"
                            s += ",J0313"
                            s += ",J0323"
                            s += ",J0333"
                            s += ",J0343"
                            s += ",J0353"
                            s += ",J0413"
                            s += ",J0423"
                            s += ",J0433"
                            s += ",J0443"
                            s += ",J0453"
                            s += ",J0513"
                            s += ",J0523"
                            s += ",J0533"
                            s += ",J0543"
                            s += ",J0553"
                            s += ",J0114"
                            s += ",J0124"
                            s += ",J0134"
                            s += ",J0144"
                            s += ",J0154"
                            s += ",J0214"
                            s += ",J0224"
                            s += ",J0234"
                            s += ",J0244"
                            s += ",J0254"
                            s += ",J0314"
                            s += ",J0324"
                            s += ",J0334"
                            s += ",J0344"
                            s += ",J0354"
                            s += ",J0414"
                            s += ",J0424"
                            s += ",J0434"
                            s += ",J0444"
                            s += ",J0454"
                            s += ",J0514"
                            s += ",J0524"
                            s += ",J0534"
                            s += ",J0544"
                            s += ",J0554"
                            s += ",SEL"
                            s += ",CDATE"
                            s += ") Values  ("
                            ' The values mirror the SET clause exactly: quoted date text, null for
                            ' TUKI, unquoted Val of the region, padded insurer, 02, and the
                            ' escaped key.
                            s += " '" & wkND & "'"
                            s += ", null"
                            s += "," & Val(tcd)
                            s += "," & Val(JISYFDW2(2, i)).ToString("000")
                            s += "," & "02"
                            s += ",'" & chkkey.Replace("'", "''") & "'"
                            ' The 100 J values follow in the column-list order, the row's own
                            ' values (v2) first and then dt_02, dt_03 and dt_04, with the same
                            ' divide-by-100000000 positions.
                            s += "," & Val(v2(0))
                            s += "," & Val(v2(1))
                            s += "," & Val(v2(2))
                            s += "," & Val(v2(3)) / 100000000
                            s += "," & Val(v2(4))
                            s += "," & Val(v2(5))
                            s += "," & Val(v2(6))
                            s += "," & Val(v2(7))
                            s += "," & Val(v2(8)) / 100000000
                            s += "," & Val(v2(9))
                            s += "," & Val(v2(10))
                            s += "," & Val(v2(11))
                            s += "," & Val(v2(12))
                            s += "," & Val(v2(13)) / 100000000
                            s += "," & Val(v2(14))
                            s += "," & Val(v2(15))
                            s += "," & Val(v2(16))
                            s += "," & Val(v2(17))
                            s += "," & Val(v2(18)) / 100000000
                            s += "," & Val(v2(19))
                            s += "," & Val(v2(20))
                            s += "," & Val(v2(21))
                            s += "," & Val(v2(22))
                            s += "," & Val(v2(23)) / 100000000
                            s += "," & Val(v2(24))
                            s += "," & Val(dt_02(0))
                            s += "," & Val(dt_02(1))
                            s += "," & Val(dt_02(2))
                            s += "," & Val(dt_02(3)) / 100000000
                            s += "," & Val(dt_02(4))
                            s += "," & Val(dt_02(5))
                            s += "," & Val(dt_02(6))
                            s += "," & Val(dt_02(7))
                            s += "," & Val(dt_02(8)) / 100000000
                            s += "," & Val(dt_02(9))
                            s += "," & Val(dt_02(10))
                            s += "," & Val(dt_02(11))
                            s += "," & Val(dt_02(12))
                            s += "," & Val(dt_02(13)) / 100000000
                            s += "," & Val(dt_02(14))
                            s += "," & Val(dt_02(15))
                            s += "," & Val(dt_02(16))
                            s += "," & Val(dt_02(17))
                            s += "," & Val(dt_02(18)) / 100000000
                            s += "," & Val(dt_02(19))
                            s += "," & Val(dt_02(20))
                            s += "," & Val(dt_02(21))
                            s += "," & Val(dt_02(22))
                            s += "," & Val(dt_02(23)) / 100000000
                            s += "," & Val(dt_02(24))
                            s += "," & Val(dt_03(0))
                            s += "," & Val(dt_03(1))
                            s += "," & Val(dt_03(2))
                            s += "," & Val(dt_03(3)) / 100000000
                            s += "," & Val(dt_03(4))
                            s += "," & Val(dt_03(5))
                            s += "," & Val(dt_03(6))
                            s += "," & Val(dt_03(7))
                            s += "," & Val(dt_03(8)) / 100000000
                            s += "," & Val(dt_03(9))
                            s += "," & Val(dt_03(10))
                            s += "," & Val(dt_03(11))
                            s += "," & Val(dt_03(12))
                            s += "," & Val(dt_03(13)) / 100000000
                            s += "," & Val(dt_03(14))
                            s += "," & Val(dt_03(15))
                            s += "," & Val(dt_03(16))
                            s += "," & Val(dt_03(17))
                            s += "," & Val(dt_03(18)) / 100000000
                            s += "," & Val(dt_03(19))
                            s += "," & Val(dt_03(20))
                            s += "," & Val(dt_03(21))
                            s += "," & Val(dt_03(22))
                            s += "," & Val(dt_03(23)) / 100000000
                            s += "," & Val(dt_03(24))
                            s += "," & Val(dt_04(0))
                            s += "," & Val(dt_04(1))
                            s += "," & Val(dt_04(2))
                            s += "," & Val(dt_04(3)) / 100000000
                            s += "," & Val(dt_04(4))
                            s += "," & Val(dt_04(5))
                            s += "," & Val(dt_04(6))
                            s += "," & Val(dt_04(7))
                            s += "," & Val(dt_04(8)) / 100000000
                            s += "," & Val(dt_04(9))
                            s += "," & Val(dt_04(10))
                            s += "," & Val(dt_04(11))
                            s += "," & Val(dt_04(12))
                            s += "," & Val(dt_04(13)) / 100000000
                            s += "," & Val(dt_04(14))
                            s += "," & Val(dt_04(15))
                            s += "," & Val(dt_04(16))
                            s += "," & Val(dt_04(17))
                            s += "," & Val(dt_04(18)) / 100000000
                            s += "," & Val(dt_04(19))
                            s += "," & Val(dt_04(20))
                            s += "," & Val(dt_04(21))
                            s += "," & Val(dt_04(22))
                            s += "," & Val(dt_04(23)) / 100000000
                            s += "," & Val(dt_04(24))
                            ' SEL starts at 0 and CDATE at today's date text, the same as in the
                            ' UPDATE.
                            s += "," & "0"
                            s += ", '" & Date.Today & "'"
                            s += ")"
                            If dbj.ExecuteSql5(s) <= 0 Then
                            End If


                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure, including a failed lookup, an out-of-range index or a database error,
            ' is rethrown with "DJIY090112 " prefixed and the original exception kept as the inner
            ' exception. This method opens no transaction, so statements already run for earlier
            ' rows are not undone here.
            Throw New Exception("DJIY090112 " & ex.Message, ex)
        End Try

        ' Reached after the loop ends, whether it ended at a blank row or at the last row. True is
        ' returned even when no row passed the filters.
        ret = True

' Only the early exit for a missing JISYFDW2 jumps here directly, with ret still False.
Exit_Renamed:
        Return ret

    End Function

End Class
