' Copies the Y090121 form figures from the shared two-dimensional string array JISYFDW2 into the
' JISY1011 table, one table row per insurer and year. Each column of the array is one source
' record: row 0 is the year, row 2 the insurer code, row 3 the record number, row 7 the form code
' and rows 8 onward the figures. For each REC 01 column that falls in the requested year range and
' passes the ワーク有 check against 保険者マスタ, the matching REC 02 to 06 columns are fetched with ワーク参照1.
' The six sets of 15 figures then fill 90 J columns, written by UPDATE on CHKKEY, or by INSERT
' when ExecuteSql5 returns zero or less. JISYFDW2 must be filled before the call.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.EntityFramework
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.Owin.Security
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' 第３表３　地域支援事業（介護予防事業）の執行状況（平成２７年４月モデル
    ''' </summary>
    Public Function DJIY090121(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                       ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' False is only the starting value. It stays the result only when JISYFDW2 is Nothing,
        ' because errors are rethrown and a completed loop sets True at the end.
        DJIY090121 = False

        ' Any failure in the loop, such as a short array from a lookup, ends in the Catch below.
        ' Rows already written before the failure stay in the table.
        Try

            ' With no source array there is nothing to copy, so the function returns False without
            ' touching the database.
            If JISYFDW2 Is Nothing Then
                DJIY090121 = False
                Exit Function
            End If

            ' The same SQL variable is rebuilt for each UPDATE and each INSERT.
            Dim SQL As String = ""

            For I As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first column with an empty year ends the whole scan. Columns after it are
                ' ignored even if they hold data, so the array must be packed from column 0.
                If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then
                    Exit For
                End If

                ' Rows 8 to 87 give 80 values, but only DATA(0) to DATA(14), that is rows 8 to 22,
                ' are written below.
                Dim DATA() As String = {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I),
                                        JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I), JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I),
                                        JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I),
                                        JISYFDW2(27, I), JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I),
                                        JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I), JISYFDW2(38, I),
                                        JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I),
                                        JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I), JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I),
                                        JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I),
                                        JISYFDW2(57, I), JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I),
                                        JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I), JISYFDW2(68, I),
                                        JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I),
                                        JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I), JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I),
                                        JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I),
                                        JISYFDW2(87, I)}

                ' Row 0 holds the year as an offset from 2000. For example, "17" gives 17 + 2000 =
                ' 2017, which becomes "20170101".
                Dim wDATE As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") + "0101"
                ' Date.Parse("2017/01/01") gives 1 January 2017. Since wNENDO is a String and
                ' Option Strict is Off, the date is turned back into text in the current culture's
                ' date format. That text is what the range test compares and what the SQL stores
                ' in NENDO.
                Dim wNENDO As String = Date.Parse(wDATE.Substring(0, 4) + "/" + wDATE.Substring(4, 2) + "/" + wDATE.Substring(6, 2))

                ' The range test compares strings, not dates. g開始年度 and g終了年度 must therefore be in
                ' the same text form as wNENDO for the bounds to work. Only REC 01 columns start a
                ' table row; the REC 02 to 06 columns for the same key are fetched below rather
                ' than handled by this loop.
                If JISYFDW2(7, I) = "Y090121" And _
                JISYFDW2(3, I) = "01" And _
                wNENDO >= g開始年度 And _
                wNENDO <= g終了年度 Then

                    ' The prefecture code comes from the parameter, not from row 1. Row 1 is used
                    ' only to find the companion records.
                    Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' wDIV is a String holding "1". It is written as 1 in the SQL and as "01" in
                    ' CHKKEY.
                    Dim wDIV As String = 1
                    ' Example: year 2017, prefecture "13" and HCD "001" give "2017" & "000000" &
                    ' "13" & "001" & "01", which is "20170000001300101". The prefecture text must
                    ' keep its width between imports, or an earlier row will not be matched and a
                    ' second row is inserted. The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    Dim wCHKKEY As String = Date.Parse(wNENDO).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(wDIV).ToString("00")

                    ' A record is written only when ワーク有 returns True for its insurer code. The
                    ' lookup is against 保険者マスタ on HCD, with the filter TCD equal to the prefecture
                    ' parameter and SEL=1. Otherwise the column is skipped silently.
                    If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") = True Then

                        ' Each of the five lookups asks for the DATA[] of one record number,
                        ' REC=02 to 06, using the same year, prefecture and insurer text as the
                        ' current column. Each passes I + 1, the column that follows the REC 01
                        ' column. Every result is read at indexes 0 to 14, so it must hold at
                        ' least 15 entries, or the access throws and the Catch rethrows.
                        Dim DATA02() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090121 AND REC=02 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" &
                                                   JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        Dim DATA03() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090121 AND REC=03 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" &
                                                   JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        Dim DATA04() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090121 AND REC=04 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" &
                                                   JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        Dim DATA05() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090121 AND REC=05 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" &
                                                   JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        Dim DATA06() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090121 AND REC=06 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" &
                                                   JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)

                        ' Both statements are built by joining text, and Val turns each cell into
                        ' a number. Val reads only leading numeric characters, so an empty cell
                        ' gives 0 and "12abc" gives 12.
                        SQL = ""
                        SQL = SQL & "UPDATE JISY1011"
                        SQL = SQL & "   SET "
                        ' NENDO is quoted because it holds the culture-formatted date text from
                        ' wNENDO.
                        SQL = SQL & "NENDO = '" & wNENDO & "'"
                        SQL = SQL & ",TUKI = null"
                        ' TCD is written as a bare number, so a prefecture text of "08" is stored
                        ' as 8.
                        SQL = SQL & ",TCD = " & Val(wTCD)
                        ' The "000" format adds leading zeros, but the value is not quoted. The
                        ' database therefore reads "005" as the number 5.
                        SQL = SQL & ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                        SQL = SQL & ",DIV = " & wDIV
                        ' Single quotes are doubled so the key stays a valid SQL string literal.
                        SQL = SQL & ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' Column names follow one pattern. Within a record, indexes 0 to 4 go to
                        ' J021n to J025n, indexes 5 to 9 go to J031n to J035n, and indexes 10 to
                        ' 14 go to J051n to J055n. The final digit n is the record number, which
                        ' is 1 here for REC 01.
                        SQL = SQL & ",J0211 = " & Val(DATA(0))
                        SQL = SQL & ",J0221 = " & Val(DATA(1))
                        SQL = SQL & ",J0231 = " & Val(DATA(2))
                        ' In every record, indexes 3, 8 and 13 are divided by 100000000 before
                        ' storage. For example, a cell of "250000000" is stored as 2.5.
                        SQL = SQL & ",J0241 = " & Val(DATA(3)) / 100000000
                        SQL = SQL & ",J0251 = " & Val(DATA(4))
                        SQL = SQL & ",J0311 = " & Val(DATA(5))
                        SQL = SQL & ",J0321 = " & Val(DATA(6))
                        SQL = SQL & ",J0331 = " & Val(DATA(7))
                        SQL = SQL & ",J0341 = " & Val(DATA(8)) / 100000000
                        SQL = SQL & ",J0351 = " & Val(DATA(9))
                        SQL = SQL & ",J0511 = " & Val(DATA(10))
                        SQL = SQL & ",J0521 = " & Val(DATA(11))
                        SQL = SQL & ",J0531 = " & Val(DATA(12))
                        SQL = SQL & ",J0541 = " & Val(DATA(13)) / 100000000
                        SQL = SQL & ",J0551 = " & Val(DATA(14))
                        ' DATA02, the REC 02 figures, fill the columns ending in 2, following the
                        ' same index pattern.
                        SQL = SQL & ",J0212 = " & Val(DATA02(0))
                        SQL = SQL & ",J0222 = " & Val(DATA02(1))
                        SQL = SQL & ",J0232 = " & Val(DATA02(2))
                        SQL = SQL & ",J0242 = " & Val(DATA02(3)) / 100000000
                        SQL = SQL & ",J0252 = " & Val(DATA02(4))
                        SQL = SQL & ",J0312 = " & Val(DATA02(5))
                        SQL = SQL & ",J0322 = " & Val(DATA02(6))
                        SQL = SQL & ",J0332 = " & Val(DATA02(7))
                        SQL = SQL & ",J0342 = " & Val(DATA02(8)) / 100000000
                        SQL = SQL & ",J0352 = " & Val(DATA02(9))
                        SQL = SQL & ",J0512 = " & Val(DATA02(10))
                        SQL = SQL & ",J0522 = " & Val(DATA02(11))
                        SQL = SQL & ",J0532 = " & Val(DATA02(12))
                        SQL = SQL & ",J0542 = " & Val(DATA02(13)) / 100000000
                        SQL = SQL & ",J0552 = " & Val(DATA02(14))
                        ' The REC 03 figures fill the columns ending in 3.
                        SQL = SQL & ",J0213 = " & Val(DATA03(0))
                        SQL = SQL & ",J0223 = " & Val(DATA03(1))
                        SQL = SQL & ",J0233 = " & Val(DATA03(2))
                        SQL = SQL & ",J0243 = " & Val(DATA03(3)) / 100000000
                        SQL = SQL & ",J0253 = " & Val(DATA03(4))
                        SQL = SQL & ",J0313 = " & Val(DATA03(5))
                        SQL = SQL & ",J0323 = " & Val(DATA03(6))
                        SQL = SQL & ",J0333 = " & Val(DATA03(7))
                        SQL = SQL & ",J0343 = " & Val(DATA03(8)) / 100000000
                        SQL = SQL & ",J0353 = " & Val(DATA03(9))
                        SQL = SQL & ",J0513 = " & Val(DATA03(10))
                        SQL = SQL & ",J0523 = " & Val(DATA03(11))
                        SQL = SQL & ",J0533 = " & Val(DATA03(12))
                        SQL = SQL & ",J0543 = " & Val(DATA03(13)) / 100000000
                        SQL = SQL & ",J0553 = " & Val(DATA03(14))
                        ' The REC 04 figures fill the columns ending in 4.
                        SQL = SQL & ",J0214 = " & Val(DATA04(0))
                        SQL = SQL & ",J0224 = " & Val(DATA04(1))
                        SQL = SQL & ",J0234 = " & Val(DATA04(2))
                        SQL = SQL & ",J0244 = " & Val(DATA04(3)) / 100000000
                        SQL = SQL & ",J0254 = " & Val(DATA04(4))
                        SQL = SQL & ",J0314 = " & Val(DATA04(5))
                        SQL = SQL & ",J0324 = " & Val(DATA04(6))
                        SQL = SQL & ",J0334 = " & Val(DATA04(7))
                        SQL = SQL & ",J0344 = " & Val(DATA04(8)) / 100000000
                        SQL = SQL & ",J0354 = " & Val(DATA04(9))
                        SQL = SQL & ",J0514 = " & Val(DATA04(10))
                        SQL = SQL & ",J0524 = " & Val(DATA04(11))
                        SQL = SQL & ",J0534 = " & Val(DATA04(12))
                        SQL = SQL & ",J0544 = " & Val(DATA04(13)) / 100000000
                        SQL = SQL & ",J0554 = " & Val(DATA04(14))
                        ' The REC 05 figures fill the columns ending in 5.
                        SQL = SQL & ",J0215 = " & Val(DATA05(0))
                        SQL = SQL & ",J0225 = " & Val(DATA05(1))
                        SQL = SQL & ",J0235 = " & Val(DATA05(2))
                        SQL = SQL & ",J0245 = " & Val(DATA05(3)) / 100000000
                        SQL = SQL & ",J0255 = " & Val(DATA05(4))
                        SQL = SQL & ",J0315 = " & Val(DATA05(5))
                        SQL = SQL & ",J0325 = " & Val(DATA05(6))
                        SQL = SQL & ",J0335 = " & Val(DATA05(7))
                        SQL = SQL & ",J0345 = " & Val(DATA05(8)) / 100000000
                        SQL = SQL & ",J0355 = " & Val(DATA05(9))
                        SQL = SQL & ",J0515 = " & Val(DATA05(10))
                        SQL = SQL & ",J0525 = " & Val(DATA05(11))
                        SQL = SQL & ",J0535 = " & Val(DATA05(12))
                        SQL = SQL & ",J0545 = " & Val(DATA05(13)) / 100000000
                        SQL = SQL & ",J0555 = " & Val(DATA05(14))
                        ' The REC 06 figures fill the columns ending in 6.
                        SQL = SQL & ",J0216 = " & Val(DATA06(0))
                        SQL = SQL & ",J0226 = " & Val(DATA06(1))
                        SQL = SQL & ",J0236 = " & Val(DATA06(2))
                        SQL = SQL & ",J0246 = " & Val(DATA06(3)) / 100000000
                        SQL = SQL & ",J0256 = " & Val(DATA06(4))
                        SQL = SQL & ",J0316 = " & Val(DATA06(5))
                        SQL = SQL & ",J0326 = " & Val(DATA06(6))
                        SQL = SQL & ",J0336 = " & Val(DATA06(7))
                        SQL = SQL & ",J0346 = " & Val(DATA06(8)) / 100000000
                        SQL = SQL & ",J0356 = " & Val(DATA06(9))
                        SQL = SQL & ",J0516 = " & Val(DATA06(10))
                        SQL = SQL & ",J0526 = " & Val(DATA06(11))
                        SQL = SQL & ",J0536 = " & Val(DATA06(12))
                        SQL = SQL & ",J0546 = " & Val(DATA06(13)) / 100000000
                        SQL = SQL & ",J0556 = " & Val(DATA06(14))
                        ' Each written row gets SEL 0, whether it was updated or inserted.
                        SQL = SQL & ",SEL = 0"
                        ' CDATE takes today's date as culture-formatted text in quotes.
                        SQL = SQL & ",CDATE = '" & Date.Today & "'"
                        SQL = SQL & " WHERE "
                        ' The match is on CHKKEY alone, so every existing row with that key gets
                        ' these values.
                        SQL = SQL & "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"

                        ' An update that returns zero or less falls through to an INSERT of the
                        ' same values. A rerun over the same years therefore replaces figures
                        ' instead of adding a second row, as long as the key is rebuilt
                        ' identically.
                        If dbj.ExecuteSql5(SQL) <= 0 Then

                            SQL = ""
                            ' The column list must stay in the same order as the VALUES list. A
                            ' column added to one list and not the other shifts every later figure
                            ' into the wrong column.
                            SQL = SQL & "Insert Into JISY1011"
                            SQL = SQL & "  ("
                            SQL = SQL & "NENDO"
                            SQL = SQL & ",TUKI"
                            SQL = SQL & ",TCD"
                            SQL = SQL & ",HCD"
                            SQL = SQL & ",DIV"
                            SQL = SQL & ",CHKKEY"
                            SQL = SQL & ",J0211"
                            SQL = SQL & ",J0221"
                            SQL = SQL & ",J0231"
                            SQL = SQL & ",J0241"
                            SQL = SQL & ",J0251"
                            SQL = SQL & ",J0311"
                            SQL = SQL & ",J0321"
                            SQL = SQL & ",J0331"
                            SQL = SQL & ",J0341"
                            SQL = SQL & ",J0351"
                            SQL = SQL & ",J0511"
                            SQL = SQL & ",J0521"
                            SQL = SQL & ",J0531"
                            SQL = SQL & ",J0541"
                            SQL = SQL & ",J0551"
                            SQL = SQL & ",J0212"
                            SQL = SQL & ",J0222"
                            SQL = SQL & ",J0232"
                            SQL = SQL & ",J0242"
                            SQL = SQL & ",J0252"
                            SQL = SQL & ",J0312"
                            SQL = SQL & ",J0322"
                            SQL = SQL & ",J0332"
                            SQL = SQL & ",J0342"
                            SQL = SQL & ",J0352"
                            SQL = SQL & ",J0512"
                            SQL = SQL & ",J0522"
                            SQL = SQL & ",J0532"
                            SQL = SQL & ",J0542"
                            SQL = SQL & ",J0552"
                            SQL = SQL & ",J0213"
                            SQL = SQL & ",J0223"
                            SQL = SQL & ",J0233"
                            SQL = SQL & ",J0243"
                            SQL = SQL & ",J0253"
                            SQL = SQL & ",J0313"
                            SQL = SQL & ",J0323"
                            SQL = SQL & ",J0333"
                            SQL = SQL & ",J0343"
                            SQL = SQL & ",J0353"
                            SQL = SQL & ",J0513"
                            SQL = SQL & ",J0523"
                            SQL = SQL & ",J0533"
                            SQL = SQL & ",J0543"
                            SQL = SQL & ",J0553"
                            SQL = SQL & ",J0214"
                            SQL = SQL & ",J0224"
                            SQL = SQL & ",J0234"
                            SQL = SQL & ",J0244"
                            SQL = SQL & ",J0254"
                            SQL = SQL & ",J0314"
                            SQL = SQL & ",J0324"
                            SQL = SQL & ",J0334"
                            SQL = SQL & ",J0344"
                            SQL = SQL & ",J0354"
                            SQL = SQL & ",J0514"
                            SQL = SQL & ",J0524"
                            SQL = SQL & ",J0534"
                            SQL = SQL & ",J0544"
                            SQL = SQL & ",J0554"
                            SQL = SQL & ",J0215"
                            SQL = SQL & ",J0225"
                            SQL = SQL & ",J0235"
                            SQL = SQL & ",J0245"
                            SQL = SQL & ",J0255"
                            SQL = SQL & ",J0315"
                            SQL = SQL & ",J0325"
                            SQL = SQL & ",J0335"
                            SQL = SQL & ",J0345"
                            SQL = SQL & ",J0355"
                            SQL = SQL & ",J0515"
                            SQL = SQL & ",J0525"
                            SQL = SQL & ",J0535"
                            SQL = SQL & ",J0545"
                            SQL = SQL & ",J0555"
                            SQL = SQL & ",J0216"
                            SQL = SQL & ",J0226"
                            SQL = SQL & ",J0236"
                            SQL = SQL & ",J0246"
                            SQL = SQL & ",J0256"
                            SQL = SQL & ",J0316"
                            SQL = SQL & ",J0326"
                            SQL = SQL & ",J0336"
                            SQL = SQL & ",J0346"
                            SQL = SQL & ",J0356"
                            SQL = SQL & ",J0516"
                            SQL = SQL & ",J0526"
                            SQL = SQL & ",J0536"
                            SQL = SQL & ",J0546"
                            SQL = SQL & ",J0556"
                            SQL = SQL & ",SEL"
                            SQL = SQL & ",CDATE"
                            SQL = SQL & ") Values  ("
                            ' These values mirror the UPDATE field for field, with the same Val
                            ' conversions, divisions and formatting.
                            SQL = SQL & " '" & wNENDO & "'"
                            ' TUKI is always null, as in the UPDATE.
                            SQL = SQL & ", null"
                            SQL = SQL & "," & Val(wTCD)
                            SQL = SQL & "," & Val(JISYFDW2(2, I)).ToString("000")
                            SQL = SQL & "," & wDIV
                            SQL = SQL & ",'" & wCHKKEY.Replace("'", "''") & "'"
                            SQL = SQL & "," & Val(DATA(0))
                            SQL = SQL & "," & Val(DATA(1))
                            SQL = SQL & "," & Val(DATA(2))
                            SQL = SQL & "," & Val(DATA(3)) / 100000000
                            SQL = SQL & "," & Val(DATA(4))
                            SQL = SQL & "," & Val(DATA(5))
                            SQL = SQL & "," & Val(DATA(6))
                            SQL = SQL & "," & Val(DATA(7))
                            SQL = SQL & "," & Val(DATA(8)) / 100000000
                            SQL = SQL & "," & Val(DATA(9))
                            SQL = SQL & "," & Val(DATA(10))
                            SQL = SQL & "," & Val(DATA(11))
                            SQL = SQL & "," & Val(DATA(12))
                            SQL = SQL & "," & Val(DATA(13)) / 100000000
                            SQL = SQL & "," & Val(DATA(14))
                            SQL = SQL & "," & Val(DATA02(0))
                            SQL = SQL & "," & Val(DATA02(1))
                            SQL = SQL & "," & Val(DATA02(2))
                            SQL = SQL & "," & Val(DATA02(3)) / 100000000
                            SQL = SQL & "," & Val(DATA02(4))
                            SQL = SQL & "," & Val(DATA02(5))
                            SQL = SQL & "," & Val(DATA02(6))
                            SQL = SQL & "," & Val(DATA02(7))
                            SQL = SQL & "," & Val(DATA02(8)) / 100000000
                            SQL = SQL & "," & Val(DATA02(9))
                            SQL = SQL & "," & Val(DATA02(10))
                            SQL = SQL & "," & Val(DATA02(11))
                            SQL = SQL & "," & Val(DATA02(12))
                            SQL = SQL & "," & Val(DATA02(13)) / 100000000
                            SQL = SQL & "," & Val(DATA02(14))
                            SQL = SQL & "," & Val(DATA03(0))
                            SQL = SQL & "," & Val(DATA03(1))
                            SQL = SQL & "," & Val(DATA03(2))
                            SQL = SQL & "," & Val(DATA03(3)) / 100000000
                            SQL = SQL & "," & Val(DATA03(4))
                            SQL = SQL & "," & Val(DATA03(5))
                            SQL = SQL & "," & Val(DATA03(6))
                            SQL = SQL & "," & Val(DATA03(7))
                            SQL = SQL & "," & Val(DATA03(8)) / 100000000
                            SQL = SQL & "," & Val(DATA03(9))
                            SQL = SQL & "," & Val(DATA03(10))
                            SQL = SQL & "," & Val(DATA03(11))
                            SQL = SQL & "," & Val(DATA03(12))
                            SQL = SQL & "," & Val(DATA03(13)) / 100000000
                            SQL = SQL & "," & Val(DATA03(14))
                            SQL = SQL & "," & Val(DATA04(0))
                            SQL = SQL & "," & Val(DATA04(1))
                            SQL = SQL & "," & Val(DATA04(2))
                            SQL = SQL & "," & Val(DATA04(3)) / 100000000
                            SQL = SQL & "," & Val(DATA04(4))
                            SQL = SQL & "," & Val(DATA04(5))
                            SQL = SQL & "," & Val(DATA04(6))
                            SQL = SQL & "," & Val(DATA04(7))
                            SQL = SQL & "," & Val(DATA04(8)) / 100000000
                            SQL = SQL & "," & Val(DATA04(9))
                            SQL = SQL & "," & Val(DATA04(10))
                            SQL = SQL & "," & Val(DATA04(11))
                            SQL = SQL & "," & Val(DATA04(12))
                            SQL = SQL & "," & Val(DATA04(13)) / 100000000
                            SQL = SQL & "," & Val(DATA04(14))
                            SQL = SQL & "," & Val(DATA05(0))
                            SQL = SQL & "," & Val(DATA05(1))
                            SQL = SQL & "," & Val(DATA05(2))
                            SQL = SQL & "," & Val(DATA05(3)) / 100000000
                            SQL = SQL & "," & Val(DATA05(4))
                            SQL = SQL & "," & Val(DATA05(5))
                            SQL = SQL & "," & Val(DATA05(6))
                            SQL = SQL & "," & Val(DATA05(7))
                            SQL = SQL & "," & Val(DATA05(8)) / 100000000
                            SQL = SQL & "," & Val(DATA05(9))
                            SQL = SQL & "," & Val(DATA05(10))
                            SQL = SQL & "," & Val(DATA05(11))
                            SQL = SQL & "," & Val(DATA05(12))
                            SQL = SQL & "," & Val(DATA05(13)) / 100000000
                            SQL = SQL & "," & Val(DATA05(14))
                            SQL = SQL & "," & Val(DATA06(0))
                            SQL = SQL & "," & Val(DATA06(1))
                            SQL = SQL & "," & Val(DATA06(2))
                            SQL = SQL & "," & Val(DATA06(3)) / 100000000
                            SQL = SQL & "," & Val(DATA06(4))
                            SQL = SQL & "," & Val(DATA06(5))
                            SQL = SQL & "," & Val(DATA06(6))
                            SQL = SQL & "," & Val(DATA06(7))
                            SQL = SQL & "," & Val(DATA06(8)) / 100000000
                            SQL = SQL & "," & Val(DATA06(9))
                            SQL = SQL & "," & Val(DATA06(10))
                            SQL = SQL & "," & Val(DATA06(11))
                            SQL = SQL & "," & Val(DATA06(12))
                            SQL = SQL & "," & Val(DATA06(13)) / 100000000
                            SQL = SQL & "," & Val(DATA06(14))
                            ' SEL is 0 here, matching the UPDATE.
                            SQL = SQL & "," & "0"
                            SQL = SQL & ", '" & Date.Today & "'"
                            SQL = SQL & ")"

                            ' The INSERT's return value is not checked, so the loop goes on to the
                            ' next column either way.
                            dbj.ExecuteSql5(SQL)

                        End If

                    End If

                End If

            Next

        Catch ex As Exception
            ' The exception is rethrown with the method name added in front of its message and the
            ' original kept as the inner exception. For example, a short lookup array surfaces as
            ' "DJIY090121 Index was outside the bounds of the array." The caller gets an
            ' exception, not False.
            Throw New Exception("DJIY090121 " & ex.Message, ex)
        End Try

        ' The function reaches True only after the scan has ended at the last column or at the
        ' first empty year with no exception raised.
        DJIY090121 = True


    End Function

End Class
