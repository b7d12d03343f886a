' Copies rows of the in-memory two-dimensional work array JISYFDW2 into table JISY07022 as an
' upsert. DJIY0602212 walks the array record by record and keeps records whose column 7 is Y06022,
' whose column 3 is 02 and whose derived year date falls between the two bounds. For each kept
' record that passes the ワーク有 check against 保険者マスタ, it builds one UPDATE keyed on CHKKEY. When
' dbj.ExecuteSql5 returns zero or less for that UPDATE, the same values are written by an INSERT.
' Refer and ワーク参照2 supply looked-up text and cross-record values, and QuoteSqlText wraps each
' quoted text literal.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.HttpContext
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web.UI.Page
Imports System.Net.Mail

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are compared as strings against the record's formatted date, so they must be
    ''' in the same text form that CStr gives a Date under the current culture. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is
    ''' spliced unquoted into the SQL and into the key. The method returns False when JISYFDW2 is
    ''' Nothing and True after the loop ends. Any exception is rethrown rather than turned into
    ''' False.
    ''' </summary>
    Public Function DJIY0602212(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY0602212 = False
        Try
            ' With no work array there is nothing to copy, so the method returns False without
            ' touching the database.
            If JISYFDW2 Is Nothing Then
                DJIY0602212 = False
                Exit Function
            End If

            Dim sql As String = ""

            ' JISYFDW2 is indexed (column, record): the first index picks a field and the second a
            ' record, so the loop runs over dimension 1, the record count.
            For r = 0 To JISYFDW2.GetLength(1) - 1
                ' The first record whose column 0 is Nothing or empty ends the whole scan. Records
                ' after such a gap are never read, so filled records must be packed from index 0.
                If JISYFDW2(0, r) Is Nothing Then Exit For
                If JISYFDW2(0, r) = "" Then Exit For

                ' Column 0 holds a year offset from 2000, and Val turns it into a number, so "24"
                ' gives 2024 and str1 becomes "20240101", January 1 of that year. Non-numeric text
                ' gives Val 0 and so the year 2000.
                Dim str1 As String = (Val(JISYFDW2(0, r)) + 2000).ToString("0000") + "0101"
                ' str1 is reshaped to "2024/01/01" for Date.Parse, and CStr turns the parsed date
                ' back into text in the current culture's date form. That text is what NENDO
                ' stores and what the range test and the Refer filters use.
                Dim str2 As String = CStr(Date.Parse(str1.Substring(0, 4) + "/" + str1.Substring(4, 2) + "/" + str1.Substring(6, 2)))

                ' A record is copied when its column 7 is Y06022, its column 3 is "02" and its
                ' date string lies between the two bounds, inclusive. The bounds test compares
                ' strings, not dates, so both sides must share one fixed-width format for string
                ' order to match date order.
                If JISYFDW2(7, r) = "Y06022" And JISYFDW2(3, r) = "02" And (str2 >= g開始年度) And (str2 <= g終了年度) Then

                    Dim Gtcd As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Ghcd is assigned the Integer 1 and converted to the string "1". It feeds
                    ' only the last two key digits through Integer.Parse, giving "01".
                    Dim Ghcd As String = 1
                    Const Gdiv As Integer = 1
                    ' CHKKEY is the upsert identity: the four-digit year, six zeros, the
                    ' prefecture code as passed (not padded), column 2 as three digits, then "01".
                    ' Example: year 2024, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ "13" and column 2 "5" give "2024000000" +
                    ' "13" + "005" + "01" = "20240000001300501". Two records with the same year,
                    ' prefecture and column 2 map to one key, so the later record overwrites the
                    ' earlier one.
                    Dim wkey As String = Date.Parse(str2).ToString("yyyy") + "000000" + Gtcd + Val(JISYFDW2(2, r)).ToString("000") + Integer.Parse(Ghcd).ToString("00")
                    ' Columns 10, 14, 18 and 22 hold the codes of the first four of seven groups.
                    ' Each group takes four consecutive columns (a code, then three numbers), so
                    ' group n starts at column 10 + 4*(n-1).
                    Dim g介護給付費算定に係る体制等状況一覧表_事業所数１ As String = JISYFDW2(10, r)
                    Dim g介護給付費算定に係る体制等状況一覧表_事業所数２ As String = JISYFDW2(14, r)
                    Dim g介護給付費算定に係る体制等状況一覧表_事業所数３ As String = JISYFDW2(18, r)
                    Dim g介護給付費算定に係る体制等状況一覧表_事業所数４ As String = JISYFDW2(22, r)
                    ' A record reaches the database only when ワーク有 returns True for its column 2
                    ' against 保険者マスタ HCD, under this prefecture and SEL=1. Otherwise the record is
                    ' skipped with no UPDATE, no INSERT and no error.
                    If ワーク有(JISYFDW2(2, r), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                        ' Groups five to seven (columns 26, 30 and 34) are read only inside this
                        ' branch, after the ワーク有 test.
                        Dim g介護給付費算定に係る体制等状況一覧表_事業所数５ As String = JISYFDW2(26, r)
                        Dim g介護給付費算定に係る体制等状況一覧表_事業所数６ As String = JISYFDW2(30, r)
                        Dim g介護給付費算定に係る体制等状況一覧表_事業所数７ As String = JISYFDW2(34, r)

                        '★JISY07022
                        sql = ""
                        ' The UPDATE sets every column, including NENDO, TCD, HCD, DIV and CHKKEY,
                        ' to the values the INSERT below would write, so either path leaves the
                        ' same row contents. A column added here must also be added to the INSERT
                        ' column list and to its value list, in the same position.
                        sql += "UPDATE JISY07022"
                        sql += "   SET "
                        ' NENDO stores the culture-formatted date text, not the year number, and
                        ' it does not go through QuoteSqlText.
                        sql += "NENDO = '" & str2 & "'"
                        sql += ",TUKI = null"
                        sql += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        sql += ",HCD = " & Val(JISYFDW2(2, r)).ToString("000")
                        sql += ",DIV = " & Gdiv
                        sql += ",CHKKEY = '" & QuoteSqlText(wkey) & "'"
                        sql += ",J3021 = " & Val(JISYFDW2(8, r))
                        sql += ",J3031 = " & Val(JISYFDW2(9, r))
                        ' J3001nn keeps the whole code text from the group's first column. The
                        ' next three fields split that code into two-character pieces.
                        sql += ",J300101 = '" & QuoteSqlText(JISYFDW2(10, r)) & "'"
                        ' Mid is 1-based, so the code "123456" yields "12", "34" and "56" for
                        ' J3002nn, J3003nn and J3004nn. A shorter code gives shorter or empty
                        ' pieces instead of an error, and a code that is blank after Trim writes
                        ' three empty strings.
                        sql += ",J300201 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数１.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数１, 1, 2), "")) & "'"
                        sql += ",J300301 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数１.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数１, 3, 2), "")) & "'"
                        sql += ",J300401 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数１.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数１, 5, 2), "")) & "'"

                        ' str1 is always eight characters, so this test depends on the code alone.
                        ' For a non-blank code, Refer looks up the group's name J3040nn in 附表事業名
                        ' (中名称) for the same NENDO text with 区分=2. A blank code stores an empty
                        ' string and skips the lookup.
                        If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数１.Trim <> "" Then
                            sql += ",J304001 = '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数１.Trim) & "'")) & "'"
                        Else
                            sql += ",J304001 = ''"
                        End If

                        sql += ",J304101 = " & Val(JISYFDW2(11, r)) 'デフォルト値として、[別紙8-1@地域密着C65-1を入れる]
                        ' J3044nn stores the raw number divided by 100000, so a source value of
                        ' 1250000 is written as 12.5. The quotient is concatenated as text, so it
                        ' takes the current culture's number format.
                        sql += ",J304401 = " & Val(JISYFDW2(12, r)) / 100000
                        sql += ",J304501 = " & Val(JISYFDW2(13, r))
                        sql += ",J300102 = '" & QuoteSqlText(JISYFDW2(14, r)) & "'"
                        sql += ",J300202 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数２.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数２, 1, 2), "")) & "'"
                        sql += ",J300302 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数２.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数２, 3, 2), "")) & "'"
                        sql += ",J300402 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数２.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数２, 5, 2), "")) & "'"
                        If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数２.Trim <> "" Then
                            sql += ",J304002 = '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数２.Trim) & "'")) & "'"
                        Else
                            sql += ",J304002 = ''"
                        End If
                        ' Group two repeats the group-one pattern with columns 14 to 17. Groups
                        ' three to seven follow at columns 18-21, 22-25, 26-29, 30-33 and 34-37.
                        sql += ",J304102 = " & Val(JISYFDW2(15, r))
                        sql += ",J304402 = " & Val(JISYFDW2(16, r)) / 100000
                        sql += ",J304502 = " & Val(JISYFDW2(17, r))
                        sql += ",J300103 = '" & QuoteSqlText(JISYFDW2(18, r)) & "'"
                        sql += ",J300203 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数３.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数３, 1, 2), "")) & "'"
                        sql += ",J300303 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数３.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数３, 3, 2), "")) & "'"
                        sql += ",J300403 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数３.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数３, 5, 2), "")) & "'"
                        If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数３.Trim <> "" Then
                            sql += ",J304003 = '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数３.Trim) & "'")) & "'"
                        Else
                            sql += ",J304003 = ''"
                        End If
                        sql += ",J304103 = " & Val(JISYFDW2(19, r))
                        sql += ",J304403 = " & Val(JISYFDW2(20, r)) / 100000
                        sql += ",J304503 = " & Val(JISYFDW2(21, r))
                        sql += ",J300104 = '" & QuoteSqlText(JISYFDW2(22, r)) & "'"
                        sql += ",J300204 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数４.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数４, 1, 2), "")) & "'"
                        sql += ",J300304 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数４.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数４, 3, 2), "")) & "'"
                        sql += ",J300404 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数４.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数４, 5, 2), "")) & "'"
                        If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数４.Trim <> "" Then
                            sql += ",J304004 = '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数４.Trim) & "'")) & "'"
                        Else
                            sql += ",J304004 = ''"
                        End If
                        sql += ",J304104 = " & Val(JISYFDW2(23, r))
                        sql += ",J304404 = " & Val(JISYFDW2(24, r)) / 100000
                        sql += ",J304504 = " & Val(JISYFDW2(25, r))
                        sql += ",J300105 = '" & QuoteSqlText(JISYFDW2(26, r)) & "'"
                        sql += ",J300205 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数５.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数５, 1, 2), "")) & "'"
                        sql += ",J300305 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数５.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数５, 3, 2), "")) & "'"
                        sql += ",J300405 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数５.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数５, 5, 2), "")) & "'"
                        If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数５.Trim <> "" Then
                            sql += ",J304005 = '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数５.Trim) & "'")) & "'"
                        Else
                            sql += ",J304005 = ''"
                        End If
                        sql += ",J304105 = " & Val(JISYFDW2(27, r))
                        sql += ",J304405 = " & Val(JISYFDW2(28, r)) / 100000
                        sql += ",J304505 = " & Val(JISYFDW2(29, r))
                        sql += ",J300106 = '" & QuoteSqlText(JISYFDW2(30, r)) & "'"
                        sql += ",J300206 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数６.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数６, 1, 2), "")) & "'"
                        sql += ",J300306 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数６.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数６, 3, 2), "")) & "'"
                        sql += ",J300406 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数６.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数６, 5, 2), "")) & "'"
                        If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数６.Trim <> "" Then
                            sql += ",J304006 = '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数６.Trim) & "'")) & "'"
                        Else
                            sql += ",J304006 = ''"
                        End If
                        sql += ",J304106 = " & Val(JISYFDW2(31, r))
                        sql += ",J304406 = " & Val(JISYFDW2(32, r)) / 100000
                        sql += ",J304506 = " & Val(JISYFDW2(33, r))
                        sql += ",J300107 = '" & QuoteSqlText(JISYFDW2(34, r)) & "'"
                        sql += ",J300207 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数７.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数７, 1, 2), "")) & "'"
                        sql += ",J300307 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数７.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数７, 3, 2), "")) & "'"
                        sql += ",J300407 = '" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数７.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数７, 5, 2), "")) & "'"
                        If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数７.Trim <> "" Then
                            sql += ",J304007 = '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数７.Trim) & "'")) & "'"
                        Else
                            sql += ",J304007 = ''"
                        End If
                        sql += ",J304107 = " & Val(JISYFDW2(35, r))
                        sql += ",J304407 = " & Val(JISYFDW2(36, r)) / 100000
                        sql += ",J304507 = " & Val(JISYFDW2(37, r))


                        ' J2191 is not read from this record. ワーク参照2 fetches field DATA31 from the
                        ' JISYFDW2 work data for the Y06022 entry with REC=01 and the same NENDO,
                        ' TCD and HCD as this record (columns 0, 1 and 2, spliced unquoted). Val
                        ' turns the result into a number, which is 0 for empty or non-numeric
                        ' text.
                        sql += ",J2191 = " & Val(ワーク参照2("JISYFDW2",
                                        "DATA31",
                                        "様式=Y06022 AND REC=01 AND NENDO=" & JISYFDW2(0, r) & " AND TCD=" & JISYFDW2(1, r) & " AND HCD=" & JISYFDW2(2, r), 1))
                        ' Columns 38 to 45 hold eight plain numeric fields after the seven groups.
                        ' Val maps blank and non-numeric text to 0.
                        sql += ",J3191 = " & Val(JISYFDW2(38, r))
                        sql += ",J3201 = " & Val(JISYFDW2(39, r))
                        sql += ",J3205 = " & Val(JISYFDW2(40, r))
                        sql += ",J3211 = " & Val(JISYFDW2(41, r))
                        sql += ",J3215 = " & Val(JISYFDW2(42, r))


                        sql += ",J5191 = " & Val(JISYFDW2(43, r))
                        sql += ",J5211 = " & Val(JISYFDW2(44, r))
                        sql += ",J5215 = " & Val(JISYFDW2(45, r))


                        ' SEL is reset to 0 on every write, and CDATE gets today's date
                        ' concatenated as culture-formatted text.
                        sql += ",SEL = 0"
                        sql += ",CDATE = '" & Date.Today & "'"
                        sql += " WHERE "
                        ' Matching is on CHKKEY alone, so an existing row with this key is
                        ' overwritten whatever its other columns hold.
                        sql += "CHKKEY = '" & QuoteSqlText(wkey) & "'"
                        ' The result of ExecuteSql5 is treated as an affected-row count: zero or
                        ' less means no row had this key, so an INSERT follows. A later record in
                        ' the same call with the same key then takes the UPDATE path.
                        If dbj.ExecuteSql5(sql) <= 0 Then
                            sql = ""
                            ' The column list and the value list below must line up one for one.
                            ' The values are built by the same expressions as the SET clause, in
                            ' the same order.
                            sql += "Insert Into JISY07022"
                            sql += "  ("
                            sql += "NENDO"
                            sql += ",TUKI"
                            sql += ",TCD"
                            sql += ",HCD"
                            sql += ",DIV"
                            sql += ",CHKKEY"
                            sql += ",J3021"
                            sql += ",J3031"
                            sql += ",J300101"
                            sql += ",J300201"
                            sql += ",J300301"
                            sql += ",J300401"
                            sql += ",J304001"
                            sql += ",J304101"
                            sql += ",J304401"
                            sql += ",J304501"
                            sql += ",J300102"
                            sql += ",J300202"
                            sql += ",J300302"
                            sql += ",J300402"
                            sql += ",J304002"
                            sql += ",J304102"
                            sql += ",J304402"
                            sql += ",J304502"
                            sql += ",J300103"
                            sql += ",J300203"
                            sql += ",J300303"
                            sql += ",J300403"
                            sql += ",J304003"
                            sql += ",J304103"
                            sql += ",J304403"
                            sql += ",J304503"
                            sql += ",J300104"
                            sql += ",J300204"
                            sql += ",J300304"
                            sql += ",J300404"
                            sql += ",J304004"
                            sql += ",J304104"
                            sql += ",J304404"
                            sql += ",J304504"
                            sql += ",J300105"
                            sql += ",J300205"
                            sql += ",J300305"
                            sql += ",J300405"
                            sql += ",J304005"
                            sql += ",J304105"
                            sql += ",J304405"
                            sql += ",J304505"
                            sql += ",J300106"
                            sql += ",J300206"
                            sql += ",J300306"
                            sql += ",J300406"
                            sql += ",J304006"
                            sql += ",J304106"
                            sql += ",J304406"
                            sql += ",J304506"
                            sql += ",J300107"
                            sql += ",J300207"
                            sql += ",J300307"
                            sql += ",J300407"
                            sql += ",J304007"
                            sql += ",J304107"
                            sql += ",J304407"
                            sql += ",J304507"

                            sql += ",J2191"
                            sql += ",J3191"
                            sql += ",J3201"
                            sql += ",J3205"
                            sql += ",J3211"
                            sql += ",J3215"

                            sql += ",J5191"
                            sql += ",J5211"
                            sql += ",J5215"
                            sql += ",SEL"
                            sql += ",CDATE"
                            sql += ") Values "
                            sql += " ("
                            ' Values start with NENDO as quoted date text. TUKI is null, and TCD
                            ' and HCD are written unquoted, as in the UPDATE.
                            sql += " '" & str2 & "'"
                            sql += ", null"
                            sql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sql += "," & Val(JISYFDW2(2, r)).ToString("000")
                            sql += "," & Gdiv
                            sql += ",'" & QuoteSqlText(wkey) & "'"
                            sql += "," & Val(JISYFDW2(8, r))
                            sql += "," & Val(JISYFDW2(9, r))
                            sql += ", '" & QuoteSqlText(JISYFDW2(10, r)) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数１.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数１, 1, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数１.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数１, 3, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数１.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数１, 5, 2), "")) & "'"
                            ' This is the same name lookup as in the UPDATE. Refer runs only for a
                            ' non-blank code; otherwise an empty string is inserted.
                            If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数１.Trim <> "" Then
                                sql += ", '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数１.Trim) & "'")) & "'"
                            Else
                                sql += ",''"
                            End If
                            sql += "," & Val(JISYFDW2(11, r)) 'デフォルト値として、[別紙8-1@地域密着C65-1を入れる]
                            sql += "," & Val(JISYFDW2(12, r)) / 100000
                            sql += "," & Val(JISYFDW2(13, r))
                            sql += ", '" & QuoteSqlText(JISYFDW2(14, r)) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数２.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数２, 1, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数２.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数２, 3, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数２.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数２, 5, 2), "")) & "'"
                            If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数２.Trim <> "" Then
                                sql += ", '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数２.Trim) & "'")) & "'"
                            Else
                                sql += ",''"
                            End If
                            sql += "," & Val(JISYFDW2(15, r))
                            sql += "," & Val(JISYFDW2(16, r)) / 100000
                            sql += "," & Val(JISYFDW2(17, r))
                            sql += ", '" & QuoteSqlText(JISYFDW2(18, r)) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数３.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数３, 1, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数３.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数３, 3, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数３.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数３, 5, 2), "")) & "'"
                            If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数３.Trim <> "" Then
                                sql += ", '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数３.Trim) & "'")) & "'"
                            Else
                                sql += ",''"
                            End If
                            sql += "," & Val(JISYFDW2(19, r))
                            sql += "," & Val(JISYFDW2(20, r)) / 100000
                            sql += "," & Val(JISYFDW2(21, r))
                            sql += ", '" & QuoteSqlText(JISYFDW2(22, r)) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数４.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数４, 1, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数４.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数４, 3, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数４.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数４, 5, 2), "")) & "'"
                            If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数４.Trim <> "" Then
                                sql += ", '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数４.Trim) & "'")) & "'"
                            Else
                                sql += ",''"
                            End If
                            sql += "," & Val(JISYFDW2(23, r))
                            sql += "," & Val(JISYFDW2(24, r)) / 100000
                            sql += "," & Val(JISYFDW2(25, r))
                            sql += ", '" & QuoteSqlText(JISYFDW2(26, r)) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数５.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数５, 1, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数５.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数５, 3, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数５.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数５, 5, 2), "")) & "'"
                            If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数５.Trim <> "" Then
                                sql += ", '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数５.Trim) & "'")) & "'"
                            Else
                                sql += ",''"
                            End If
                            sql += "," & Val(JISYFDW2(27, r))
                            sql += "," & Val(JISYFDW2(28, r)) / 100000
                            sql += "," & Val(JISYFDW2(29, r))
                            sql += ", '" & QuoteSqlText(JISYFDW2(30, r)) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数６.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数６, 1, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数６.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数６, 3, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数６.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数６, 5, 2), "")) & "'"
                            If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数６.Trim <> "" Then
                                sql += ", '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数６.Trim) & "'")) & "'"
                            Else
                                sql += ",''"
                            End If
                            sql += "," & Val(JISYFDW2(31, r))
                            sql += "," & Val(JISYFDW2(32, r)) / 100000
                            sql += "," & Val(JISYFDW2(33, r))
                            sql += ", '" & QuoteSqlText(JISYFDW2(34, r)) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数７.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数７, 1, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数７.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数７, 3, 2), "")) & "'"
                            sql += ",'" & QuoteSqlText(If(g介護給付費算定に係る体制等状況一覧表_事業所数７.Trim <> "", Mid(g介護給付費算定に係る体制等状況一覧表_事業所数７, 5, 2), "")) & "'"
                            If str1.Trim <> "" And g介護給付費算定に係る体制等状況一覧表_事業所数７.Trim <> "" Then
                                sql += ", '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & str2 & "' AND 区分=2 AND CD='" & QuoteSqlText(g介護給付費算定に係る体制等状況一覧表_事業所数７.Trim) & "'")) & "'"
                            Else
                                sql += ",''"
                            End If
                            sql += "," & Val(JISYFDW2(35, r))
                            sql += "," & Val(JISYFDW2(36, r)) / 100000
                            sql += "," & Val(JISYFDW2(37, r))


                            ' This is the J2191 value, fetched again from the REC=01 entry with
                            ' the same filter as the SET clause.
                            sql += "," & Val(ワーク参照2("JISYFDW2",
                                        "DATA31",
                                        "様式=Y06022 AND REC=01 AND NENDO=" & JISYFDW2(0, r) & " AND TCD=" & JISYFDW2(1, r) & " AND HCD=" & JISYFDW2(2, r), 1))
                            sql += "," & Val(JISYFDW2(38, r))
                            sql += "," & Val(JISYFDW2(39, r))
                            sql += "," & Val(JISYFDW2(40, r))
                            sql += "," & Val(JISYFDW2(41, r))
                            sql += "," & Val(JISYFDW2(42, r))


                            sql += "," & Val(JISYFDW2(43, r))
                            sql += "," & Val(JISYFDW2(44, r))
                            sql += "," & Val(JISYFDW2(45, r))

                            ' SEL 0 and today's date, matching the UPDATE's last two fields.
                            sql += "," & "0"
                            sql += ", '" & Date.Today & "'"
                            sql += ")"
                            Dim insCount As Integer = dbj.ExecuteSql5(sql)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure stops the loop at that record, whether it is an unparsable date built
            ' from column 0, a lookup error or a database error. The new message is prefixed with
            ' the method name, and the original exception is kept as InnerException.
            Throw New Exception("DJIY0602212 " + ex.Message, ex)
        End Try
        ' This line is reached only when every record up to the first blank was processed without
        ' an exception, including the case where no record matched.
        DJIY0602212 = True
    End Function

End Class
