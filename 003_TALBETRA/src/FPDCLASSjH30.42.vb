' Copies records from the two-dimensional work array JISYFDW2 into table JISY07002 for the code
' given in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each column of the array is one record and the first index picks the
' field, here called the row. Row 0 holds a two-digit year and row 2 the HCD value. Rows 10 to 45
' hold nine repeating groups of code, count, cost and number, and rows 46 to 53 hold further
' totals. For each column that passes the filters, the method builds an UPDATE keyed on a composed
' CHKKEY string; if ExecuteSql5 returns zero or less for it, the method sends an INSERT carrying
' the same values. Refer, ワーク有 and ワーク参照2 are called along the way for a name per code, a gate per
' column and one extra total, and JISYFDW2 must be filled before the call.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. Otherwise it returns True once the loop ends,
    ''' even when no column matched, and any exception is rethrown wrapped, so callers learn of
    ''' failures through exceptions and not through a False result. g開始年度 and g終了年度 are compared
    ''' with gNENDO as strings, so they must be passed in the same text form that a Date converts to
    ''' here.
    ''' </summary>
    Public Function DJIY0600412(ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean = False

        Try

            ' Exit Function leaves with the function's own default return value, which is False;
            ' rtn is never returned on this path.
            If JISYFDW2 Is Nothing Then
                rtn = False
                Exit Function
            End If

            Dim Text As String = ""
            ' Each column of the second dimension is one record. Fields are read up to row 53, so
            ' the first dimension needs at least 54 rows, or the reads throw and surface through
            ' the Catch.
            For I = 0 To JISYFDW2.GetLength(1) - 1

                ' The first column with a missing or empty year ends the whole loop, so filled
                ' columns that come after such a gap are never written.
                If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then Exit For

                ' Row 0 is read as a year counted from 2000 and turned into a January 1 date text.
                ' For example, "30" gives 2030, formatted "2030" plus "0101", which is "20300101".
                ' Val yields 0 for non-numeric text, which would give "20000101".
                Dim gyymm As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                ' The parsed Date is stored in a String by implicit conversion under Option Strict
                ' Off, so gNENDO holds the Date's default string form and not "20300101". That
                ' text is compared with the bounds, written to NENDO and used in every Refer
                ' filter.
                Dim gNENDO As String = Date.Parse(gyymm.Substring(0, 4) & "/" & gyymm.Substring(4, 2) & "/" & gyymm.Substring(6, 2))

                ' Only columns whose row 7 is "Y06004", whose row 3 is "02" and whose year lies
                ' inside the inclusive bounds are written; all others are skipped without any
                ' error.
                If JISYFDW2(7, I) = "Y06004" And
                   JISYFDW2(3, I) = "02" And
                   gNENDO >= g開始年度 And
                   gNENDO <= g終了年度 Then

                    Dim g都道府県コード As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' gDIV is a String made from the number 3, so DIV is written as 3, while the
                    ' key below reformats it as "03".
                    Dim gDIV As String = 3
                    ' CHKKEY is joined from the four-digit year, six zeros, the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' text, row 2 padded to three digits and DIV padded to two. For example, year
                    ' 2030, code "13" and row 2 value "5" give "20300000001300503". Two columns
                    ' with the same year, code and row 2 therefore target the same table row, and
                    ' the later one overwrites the earlier.
                    Dim g開始時刻 As String = Date.Parse(gNENDO).ToString("yyyy") & "000000" _
                        & g都道府県コード & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(gDIV).ToString("00")
                    ' The nine code fields sit four rows apart, at rows 10, 14 and so on up to 42.
                    ' Each code is followed by its count, cost and number rows, and each code is
                    ' used both whole and split into three two-character pieces.
                    Dim hoken分類 As String = JISYFDW2(10, I)       '"事業名略称"
                    Dim hoken分類1 As String = JISYFDW2(14, I)      '"事業名略称1"
                    Dim hoken分類2 As String = JISYFDW2(18, I)      '"事業名略称2"
                    Dim hoken分類3 As String = JISYFDW2(22, I)      '"事業名略称3"

                    ' All SQL for this column runs only when ワーク有 returns True for the row 2
                    ' value, the table name, column HCD and a filter on the given TCD with SEL=1.
                    ' A False result skips the column silently.
                    If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD",
                                "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        ' The last five code fields are read only inside this branch, keeping the
                        ' same four-row spacing up to row 42.
                        Dim hoken分類4 As String = JISYFDW2(26, I)  '"事業名略称4"
                        Dim hoken分類5 As String = JISYFDW2(30, I)  '"事業名略称5"
                        Dim hoken分類6 As String = JISYFDW2(34, I)  '"事業名略称6"
                        Dim hoken分類7 As String = JISYFDW2(38, I)  '"事業名略称7"
                        Dim hoken分類8 As String = JISYFDW2(42, I)  '"事業名略称8"

                        ' Text is cleared for each column, so each statement carries only the
                        ' current column's values.
                        Text = ""
                        Text &= "UPDATE JISY07002"
                        Text &= "   SET "     '更新
                        Text &= "NENDO = '" & gNENDO & "'"
                        Text &= ",TUKI = null"
                        ' TCD and HCD go into the statement unquoted. HCD is padded to three
                        ' digits, so a row 2 value of 5 is written as 005.
                        Text &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Text &= ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                        Text &= ",DIV = " & gDIV
                        Text &= ",CHKKEY = '" & g開始時刻 & "'"
                        ' Val turns each numeric field into a Double and gives 0 for empty or
                        ' non-numeric text, so missing values are stored as zero instead of
                        ' stopping the run.
                        Text &= ",J3021 = " & Val(JISYFDW2(8, I))
                        Text &= ",J3031 = " & Val(JISYFDW2(9, I))
                        ' Every text value has its single quotes doubled before being wrapped in
                        ' quotes, so a value O'K is written as 'O''K' in the statement.
                        Text &= ",J300101 = '" & Replace(JISYFDW2(10, I), "'", "''") & "'"
                        ' Mid splits the code into characters 1-2, 3-4 and 5-6 and returns an
                        ' empty string past the end. For example, "0102" gives "01", "02" and "".
                        ' A blank code skips the split, so all three pieces are written as empty
                        ' strings.
                        Text &= ",J300201 = '" & If(hoken分類.Trim <> "", Mid(hoken分類, 1, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300301 = '" & If(hoken分類.Trim <> "", Mid(hoken分類, 3, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300401 = '" & If(hoken分類.Trim <> "", Mid(hoken分類, 5, 2).Replace("'", "''"), "") & "'"
                        ' gyymm is always non-empty here, because it is built from a formatted
                        ' number plus "0101". In practice only the code decides whether Refer is
                        ' called, and a blank code stores an empty J304001.
                        If gyymm.Trim <> "" And hoken分類.Trim <> "" Then
                            ' Refer is given 附表事業名, 中名称 and a filter on this year's text, 区分=2 and
                            ' the trimmed code. Its result has its own quotes doubled before
                            ' insertion. The same lookup is repeated for each of the nine codes,
                            ' and again in the INSERT.
                            Text &= ",J304001 = '" & Replace(Refer("附表事業名", "中名称",
                                        "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Text &= ",J304001 = ''"
                        End If
                        Text &= ",J304101 = " & Val(JISYFDW2(11, I))        '"事業名回数"
                        ' The cost field is divided by 100000 before it is written, so 12345678
                        ' becomes 123.45678. The Double quotient is joined as text through default
                        ' conversion, so its digits follow the current culture's number format.
                        Text &= ",J304401 = " & Val(JISYFDW2(12, I)) / 100000
                        Text &= ",J304501 = " & Val(JISYFDW2(13, I))
                        ' Groups two to nine repeat the first group's pattern, with the source row
                        ' moved on by four and the column suffix by one. This maps J3xxx01 through
                        ' J3xxx09 to rows 10 through 45.
                        Text &= ",J300102 = '" & Replace(JISYFDW2(14, I), "'", "''") & "'"
                        Text &= ",J300202 = '" & If(hoken分類1.Trim <> "", Mid(hoken分類1, 1, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300302 = '" & If(hoken分類1.Trim <> "", Mid(hoken分類1, 3, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300402 = '" & If(hoken分類1.Trim <> "", Mid(hoken分類1, 5, 2).Replace("'", "''"), "") & "'"
                        If gyymm.Trim <> "" And hoken分類1.Trim <> "" Then
                            Text &= ",J304002 = '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類1.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Text &= ",J304002 = ''"
                        End If
                        Text &= ",J304102 = " & Val(JISYFDW2(15, I))
                        Text &= ",J304402 = " & Val(JISYFDW2(16, I)) / 100000
                        Text &= ",J304502 = " & Val(JISYFDW2(17, I))
                        Text &= ",J300103 = '" & Replace(JISYFDW2(18, I), "'", "''") & "'"
                        Text &= ",J300203 = '" & If(hoken分類2.Trim <> "", Mid(hoken分類2, 1, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300303 = '" & If(hoken分類2.Trim <> "", Mid(hoken分類2, 3, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300403 = '" & If(hoken分類2.Trim <> "", Mid(hoken分類2, 5, 2).Replace("'", "''"), "") & "'"
                        If gyymm.Trim <> "" And hoken分類2.Trim <> "" Then
                            Text &= ",J304003 = '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類2.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Text &= ",J304003 = ''"
                        End If
                        Text &= ",J304103 = " & Val(JISYFDW2(19, I))
                        Text &= ",J304403 = " & Val(JISYFDW2(20, I)) / 100000
                        Text &= ",J304503 = " & Val(JISYFDW2(21, I))
                        Text &= ",J300104 = '" & Replace(JISYFDW2(22, I), "'", "''") & "'"
                        Text &= ",J300204 = '" & If(hoken分類3.Trim <> "", Mid(hoken分類3, 1, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300304 = '" & If(hoken分類3.Trim <> "", Mid(hoken分類3, 3, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300404 = '" & If(hoken分類3.Trim <> "", Mid(hoken分類3, 5, 2).Replace("'", "''"), "") & "'"
                        If gyymm.Trim <> "" And hoken分類3.Trim <> "" Then
                            Text &= ",J304004 = '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類3.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Text &= ",J304004 = ''"
                        End If
                        Text &= ",J304104 = " & Val(JISYFDW2(23, I))
                        Text &= ",J304404 = " & Val(JISYFDW2(24, I)) / 100000
                        Text &= ",J304504 = " & Val(JISYFDW2(25, I))

                        Text &= ",J300105 = '" & Replace(JISYFDW2(26, I), "'", "''") & "'"
                        Text &= ",J300205 = '" & If(hoken分類4.Trim <> "", Mid(hoken分類4, 1, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300305 = '" & If(hoken分類4.Trim <> "", Mid(hoken分類4, 3, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300405 = '" & If(hoken分類4.Trim <> "", Mid(hoken分類4, 5, 2).Replace("'", "''"), "") & "'"
                        If gyymm.Trim <> "" And hoken分類4.Trim <> "" Then
                            Text &= ",J304005 = '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類4.Trim.Replace("'", "''") & "'"), "'", "''") & "'"     '"事業名コード4"
                        Else
                            Text &= ",J304005 = ''"
                        End If
                        Text &= ",J304105 = " & Val(JISYFDW2(27, I))   '"事業名回数4"
                        Text &= ",J304405 = " & Val(JISYFDW2(28, I)) / 100000
                        Text &= ",J304505 = " & Val(JISYFDW2(29, I))

                        Text &= ",J300106 = '" & Replace(JISYFDW2(30, I), "'", "''") & "'"    '"事業名コード5"
                        Text &= ",J300206 = '" & If(hoken分類5.Trim <> "", Mid(hoken分類5, 1, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300306 = '" & If(hoken分類5.Trim <> "", Mid(hoken分類5, 3, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300406 = '" & If(hoken分類5.Trim <> "", Mid(hoken分類5, 5, 2).Replace("'", "''"), "") & "'"
                        If gyymm.Trim <> "" And hoken分類5.Trim <> "" Then
                            Text &= ",J304006 = '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類5.Trim.Replace("'", "''") & "'"), "'", "''") & "'"     '"事業名コード5"
                        Else
                            Text &= ",J304006 = ''"
                        End If
                        Text &= ",J304106 = " & Val(JISYFDW2(31, I))   '"事業名回数5"
                        Text &= ",J304406 = " & Val(JISYFDW2(32, I)) / 100000
                        Text &= ",J304506 = " & Val(JISYFDW2(33, I))

                        Text &= ",J300107 = '" & Replace(JISYFDW2(34, I), "'", "''") & "'"    '"事業名コード6"
                        Text &= ",J300207 = '" & If(hoken分類6.Trim <> "", Mid(hoken分類6, 1, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300307 = '" & If(hoken分類6.Trim <> "", Mid(hoken分類6, 3, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300407 = '" & If(hoken分類6.Trim <> "", Mid(hoken分類6, 5, 2).Replace("'", "''"), "") & "'"
                        If gyymm.Trim <> "" And hoken分類6.Trim <> "" Then
                            Text &= ",J304007 = '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類6.Trim.Replace("'", "''") & "'"), "'", "''") & "'"     '"事業名コード6"
                        Else
                            Text &= ",J304007 = ''"
                        End If
                        Text &= ",J304107 = " & Val(JISYFDW2(35, I))   '"事業名回数6"
                        Text &= ",J304407 = " & Val(JISYFDW2(36, I)) / 100000
                        Text &= ",J304507 = " & Val(JISYFDW2(37, I))

                        Text &= ",J300108 = '" & Replace(JISYFDW2(38, I), "'", "''") & "'"    '"事業名コード7"
                        Text &= ",J300208 = '" & If(hoken分類7.Trim <> "", Mid(hoken分類7, 1, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300308 = '" & If(hoken分類7.Trim <> "", Mid(hoken分類7, 3, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300408 = '" & If(hoken分類7.Trim <> "", Mid(hoken分類7, 5, 2).Replace("'", "''"), "") & "'"
                        If gyymm.Trim <> "" And hoken分類7.Trim <> "" Then
                            Text &= ",J304008 = '" & Replace(Refer("附表事業名", "中名称",
                                       "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類7.Trim.Replace("'", "''") & "'"), "'", "''") & "'"   '"事業名コード7"
                        Else
                            Text &= ",J304008 = ''"
                        End If
                        Text &= ",J304108 = " & Val(JISYFDW2(39, I))   '"事業名回数7"
                        Text &= ",J304408 = " & Val(JISYFDW2(40, I)) / 100000
                        Text &= ",J304508 = " & Val(JISYFDW2(41, I))

                        Text &= ",J300109 = '" & Replace(JISYFDW2(42, I), "'", "''") & "'"    '"事業名コード8"
                        Text &= ",J300209 = '" & If(hoken分類8.Trim <> "", Mid(hoken分類8, 1, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300309 = '" & If(hoken分類8.Trim <> "", Mid(hoken分類8, 3, 2).Replace("'", "''"), "") & "'"
                        Text &= ",J300409 = '" & If(hoken分類8.Trim <> "", Mid(hoken分類8, 5, 2).Replace("'", "''"), "") & "'"
                        If gyymm.Trim <> "" And hoken分類8.Trim <> "" Then
                            Text &= ",J304009 = '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類8.Trim.Replace("'", "''") & "'"), "'", "''") & "'"     '"事業名コード8"
                        Else
                            Text &= ",J304009 = ''"
                        End If

                        Text &= ",J304109 = " & Val(JISYFDW2(43, I))   '"事業名回数8"
                        Text &= ",J304409 = " & Val(JISYFDW2(44, I)) / 100000

                        ' Row 45 closes the ninth group. The fields after it are single totals and
                        ' are not read in row order: 47 to 50 first, then a looked-up value, then
                        ' 46, then 51 to 53.
                        Text &= ",J304509 = " & Val(JISYFDW2(45, I))

                        '"前年度自己負担"
                        Text &= ",J3201 = " & Val(JISYFDW2(47, I))
                        '"本年度6月入院"
                        Text &= ",J3205 = " & Val(JISYFDW2(48, I))
                        '"本年度11月入院"
                        Text &= ",J3211 = " & Val(JISYFDW2(49, I))
                        '"自己負担額2月未満"
                        Text &= ",J3215 = " & Val(JISYFDW2(50, I))
                        '"計78"
                        Text &= ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA39",
                                   "様式=Y06004 AND REC=01 AND NENDO=" & JISYFDW2(0, I) &
                                   " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))
                        '"その他(特掲自己負担額"
                        Text &= ",J3191 = " & Val(JISYFDW2(46, I))
                        '"医科合計7"
                        Text &= ",J5191 = " & Val(JISYFDW2(51, I))
                        '"10月分レセ合計7"
                        Text &= ",J5211 = " & Val(JISYFDW2(52, I))
                        '"重複1"
                        Text &= ",J5215 = " & Val(JISYFDW2(53, I))

                        ' SEL is set to 0 here and the INSERT writes 0 too, so every row this
                        ' method touches leaves with SEL at 0.
                        Text &= ",SEL = 0"     '"データ位置フラグ"

                        ' CDATE receives today's date in its default string form, so each run
                        ' restamps the rows it updates.
                        Text &= ",CDATE = '" & Date.Today & "'"
                        Text &= " WHERE "
                        ' The WHERE clause matches only on CHKKEY. NENDO, TCD, HCD and DIV are
                        ' rewritten from the same parts that form the key, so a matched row keeps
                        ' consistent values.
                        Text &= "CHKKEY = '" & g開始時刻 & "'"        'CHECK KEY 

                        ' The INSERT runs only when ExecuteSql5's result, converted with CInt, is
                        ' zero or less, which makes the pair an update-or-insert on CHKKEY. A
                        ' result that CInt cannot convert throws, and the run ends through the
                        ' Catch.
                        If CInt(dbj.ExecuteSql5(Text)) <= 0 Then
                            Text = ""
                            ' The INSERT names the same columns the UPDATE sets. The value list
                            ' below must stay in exactly this order, because values are matched to
                            ' columns by position only.
                            Text &= "Insert Into JISY07002"
                            Text &= "  ("
                            Text &= "NENDO"
                            Text &= ",TUKI"
                            Text &= ",TCD"
                            Text &= ",HCD"
                            Text &= ",DIV"
                            Text &= ",CHKKEY"
                            Text &= ",J3021"
                            Text &= ",J3031"
                            Text &= ",J300101"
                            Text &= ",J300201"
                            Text &= ",J300301"
                            Text &= ",J300401"
                            Text &= ",J304001"
                            Text &= ",J304101"
                            Text &= ",J304401"
                            Text &= ",J304501"
                            Text &= ",J300102"
                            Text &= ",J300202"
                            Text &= ",J300302"
                            Text &= ",J300402"
                            Text &= ",J304002"
                            Text &= ",J304102"
                            Text &= ",J304402"
                            Text &= ",J304502"
                            Text &= ",J300103"
                            Text &= ",J300203"
                            Text &= ",J300303"
                            Text &= ",J300403"
                            Text &= ",J304003"
                            Text &= ",J304103"
                            Text &= ",J304403"
                            Text &= ",J304503"
                            Text &= ",J300104"
                            Text &= ",J300204"
                            Text &= ",J300304"
                            Text &= ",J300404"
                            Text &= ",J304004"
                            Text &= ",J304104"
                            Text &= ",J304404"
                            Text &= ",J304504"
                            Text &= ",J300105"
                            Text &= ",J300205"
                            Text &= ",J300305"
                            Text &= ",J300405"
                            Text &= ",J304005"
                            Text &= ",J304105"
                            Text &= ",J304405"
                            Text &= ",J304505"
                            Text &= ",J300106"
                            Text &= ",J300206"
                            Text &= ",J300306"
                            Text &= ",J300406"
                            Text &= ",J304006"
                            Text &= ",J304106"
                            Text &= ",J304406"
                            Text &= ",J304506"
                            Text &= ",J300107"
                            Text &= ",J300207"
                            Text &= ",J300307"
                            Text &= ",J300407"
                            Text &= ",J304007"
                            Text &= ",J304107"
                            Text &= ",J304407"
                            Text &= ",J304507"
                            Text &= ",J300108"
                            Text &= ",J300208"
                            Text &= ",J300308"
                            Text &= ",J300408"
                            Text &= ",J304008"
                            Text &= ",J304108"
                            Text &= ",J304408"
                            Text &= ",J304508"
                            Text &= ",J300109"
                            Text &= ",J300209"
                            Text &= ",J300309"
                            Text &= ",J300409"
                            Text &= ",J304009"
                            Text &= ",J304109"
                            Text &= ",J304409"
                            Text &= ",J304509"
                            ' These totals are listed in a different order from their source rows.
                            ' J3201 to J3215 come from rows 47 to 50, J2191 comes from ワーク参照2,
                            ' then J3191 comes from row 46 and J5191 to J5215 from rows 51 to 53.
                            Text &= ",J3201"    '"前年度自己負担"
                            Text &= ",J3205"    '"本年度6月入院"
                            Text &= ",J3211"    '"本年度11月入院"
                            Text &= ",J3215"    '"自己負担額2月未満"
                            Text &= ",J2191"    '"計78"
                            Text &= ",J3191"    '"その他(特掲自己負担額"
                            Text &= ",J5191"    '"医科合計7"
                            Text &= ",J5211"    '"10月分レセ合計7"
                            Text &= ",J5215"    '"重複1"

                            Text &= ",SEL"
                            Text &= ",CDATE"
                            Text &= ") Values  ("
                            ' Values follow the column order above. NENDO is quoted text and TUKI
                            ' is left null, the same as in the UPDATE.
                            Text &= " '" & gNENDO & "'"                         'DATA年度
                            Text &= ", null"                                    'DATA月
                            ' g都道府県コード holds the same text as gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and, like TCD in the
                            ' UPDATE, is written unquoted.
                            Text &= "," & g都道府県コード
                            ' The row 2 value is padded the same way as HCD and CHKKEY above, so a
                            ' value of 5 gives 005 in all three places.
                            Text &= "," & Val(JISYFDW2(2, I)).ToString("000")   'DATA保険者番号
                            Text &= "," & gDIV                                  '区分
                            Text &= ",'" & g開始時刻 & "'"
                            Text &= "," & Val(JISYFDW2(8, I))                   '（介護）変更表示
                            Text &= "," & Val(JISYFDW2(9, I))                   '（高額介護）変更表示
                            ' Each group of seven values mirrors the UPDATE: the whole code, its
                            ' three two-character pieces, the looked-up name, the count, the cost
                            ' divided by 100000 and the number.
                            Text &= ", '" & Replace(JISYFDW2(10, I), "'", "''") & "'"               '"事業名コード"
                            Text &= ",'" & If(hoken分類.Trim <> "", Mid(hoken分類, 1, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類.Trim <> "", Mid(hoken分類, 3, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類.Trim <> "", Mid(hoken分類, 5, 2).Replace("'", "''"), "") & "'"
                            If gyymm.Trim <> "" And hoken分類.Trim <> "" Then
                                Text &= ", '" & Replace(Refer("附表事業名", "中名称",
                                            "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                '"事業名コード"
                            Else
                                Text &= ",''"
                            End If
                            Text &= "," & Val(JISYFDW2(11, I))          '"事業名回数"
                            Text &= "," & Val(JISYFDW2(12, I)) / 100000 '"事業名費用額"
                            Text &= "," & Val(JISYFDW2(13, I))          '"事業名件数"

                            ' The second group starts four rows later, at row 14, and the
                            ' remaining groups step by four through row 42, matching the column
                            ' suffixes 02 through 09.
                            Text &= ", '" & Replace(JISYFDW2(14, I), "'", "''") & "'"               '"事業名コード１"
                            Text &= ",'" & If(hoken分類1.Trim <> "", Mid(hoken分類1, 1, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類1.Trim <> "", Mid(hoken分類1, 3, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類1.Trim <> "", Mid(hoken分類1, 5, 2).Replace("'", "''"), "") & "'"
                            If gyymm.Trim <> "" And hoken分類1.Trim <> "" Then
                                Text &= ", '" & Replace(Refer("附表事業名", "中名称",
                                       "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類1.Trim.Replace("'", "''") & "'"), "'", "''") & "'"   '"事業名コード１"
                            Else
                                Text &= ",''"
                            End If

                            Text &= "," & Val(JISYFDW2(15, I)) '"事業名回数１"
                            Text &= "," & Val(JISYFDW2(16, I)) / 100000 '"事業名費用額１"
                            Text &= "," & Val(JISYFDW2(17, I)) '"事業名件数１"

                            Text &= ", '" & Replace(JISYFDW2(18, I), "'", "''") & "'"      '"事業名コード２"
                            Text &= ",'" & If(hoken分類2.Trim <> "", Mid(hoken分類2, 1, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類2.Trim <> "", Mid(hoken分類2, 3, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類2.Trim <> "", Mid(hoken分類2, 5, 2).Replace("'", "''"), "") & "'"
                            If gyymm.Trim <> "" And hoken分類2.Trim <> "" Then
                                Text &= ", '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類2.Trim.Replace("'", "''") & "'"), "'", "''") & "'"     '"事業名コード２"
                            Else
                                Text &= ",''"
                            End If

                            Text &= "," & Val(JISYFDW2(19, I)) '"事業名回数２"
                            Text &= "," & Val(JISYFDW2(20, I)) / 100000 '"事業名費用額２"
                            Text &= "," & Val(JISYFDW2(21, I)) '"事業名件数２"

                            Text &= ", '" & Replace(JISYFDW2(22, I), "'", "''") & "'"      '"事業名コード3"
                            Text &= ",'" & If(hoken分類3.Trim <> "", Mid(hoken分類3, 1, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類3.Trim <> "", Mid(hoken分類3, 3, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類3.Trim <> "", Mid(hoken分類3, 5, 2).Replace("'", "''"), "") & "'"
                            If gyymm.Trim <> "" And hoken分類3.Trim <> "" Then
                                Text &= ", '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類3.Trim.Replace("'", "''") & "'"), "'", "''") & "'"     '"事業名コード3"
                            Else
                                Text &= ",''"
                            End If
                            Text &= "," & Val(JISYFDW2(23, I)) '"事業名回数3"
                            Text &= "," & Val(JISYFDW2(24, I)) / 100000 '"事業名費用額3"
                            Text &= "," & Val(JISYFDW2(25, I)) '"事業名件数3"

                            Text &= ", '" & Replace(JISYFDW2(26, I), "'", "''") & "'"        '"事業名コード4"
                            Text &= ",'" & If(hoken分類4.Trim <> "", Mid(hoken分類4, 1, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類4.Trim <> "", Mid(hoken分類4, 3, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類4.Trim <> "", Mid(hoken分類4, 5, 2).Replace("'", "''"), "") & "'"
                            If gyymm.Trim <> "" And hoken分類4.Trim <> "" Then
                                Text &= ", '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類4.Trim.Replace("'", "''") & "'"), "'", "''") & "'"   '"事業名コード4"
                            Else
                                Text &= ",''"
                            End If
                            Text &= "," & Val(JISYFDW2(27, I)) '"事業名回数4"
                            Text &= "," & Val(JISYFDW2(28, I)) / 100000         '"事業名費用額4"
                            Text &= "," & Val(JISYFDW2(29, I))                  '"事業名件数4"

                            Text &= ", '" & Replace(JISYFDW2(30, I), "'", "''") & "'"   '"事業名コード5"
                            Text &= ",'" & If(hoken分類5.Trim <> "", Mid(hoken分類5, 1, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類5.Trim <> "", Mid(hoken分類5, 3, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類5.Trim <> "", Mid(hoken分類5, 5, 2).Replace("'", "''"), "") & "'"
                            If gyymm.Trim <> "" And hoken分類5.Trim <> "" Then
                                Text &= ", '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類5.Trim.Replace("'", "''") & "'"), "'", "''") & "'"  '"事業名コード5"
                            Else
                                Text &= ",''"
                            End If
                            Text &= "," & Val(JISYFDW2(31, I))                      '"事業名回数5"
                            Text &= "," & Val(JISYFDW2(32, I)) / 100000             '"事業名費用額5"
                            Text &= "," & Val(JISYFDW2(33, I))                      '"事業名件数5"

                            Text &= ", '" & Replace(JISYFDW2(34, I), "'", "''") & "'"   '"事業名コード6"
                            Text &= ",'" & If(hoken分類6.Trim <> "", Mid(hoken分類6, 1, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類6.Trim <> "", Mid(hoken分類6, 3, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類6.Trim <> "", Mid(hoken分類6, 5, 2).Replace("'", "''"), "") & "'"
                            If gyymm.Trim <> "" And hoken分類6.Trim <> "" Then
                                Text &= ", '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類6.Trim.Replace("'", "''") & "'"), "'", "''") & "'"  '"事業名コード6"
                            Else
                                Text &= ",''"
                            End If

                            Text &= "," & Val(JISYFDW2(35, I))              '"事業名回数6"
                            Text &= "," & Val(JISYFDW2(36, I)) / 100000     '"事業名費用額6"
                            Text &= "," & Val(JISYFDW2(37, I))              '"事業名件数6"

                            Text &= ", '" & Replace(JISYFDW2(38, I), "'", "''") & "'"   '"事業名コード7"
                            Text &= ",'" & If(hoken分類7.Trim <> "", Mid(hoken分類7, 1, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類7.Trim <> "", Mid(hoken分類7, 3, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類7.Trim <> "", Mid(hoken分類7, 5, 2).Replace("'", "''"), "") & "'"
                            If gyymm.Trim <> "" And hoken分類7.Trim <> "" Then
                                Text &= ", '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類7.Trim.Replace("'", "''") & "'"), "'", "''") & "'"  '"事業名コード7"
                            Else
                                Text &= ",''"
                            End If

                            Text &= "," & Val(JISYFDW2(39, I)) '"事業名回数7"
                            Text &= "," & Val(JISYFDW2(40, I)) / 100000 '"事業名費用額7"
                            Text &= "," & Val(JISYFDW2(41, I)) '"事業名件数7"

                            Text &= ", '" & Replace(JISYFDW2(42, I), "'", "''") & "'"   '"事業名コード8"
                            Text &= ",'" & If(hoken分類8.Trim <> "", Mid(hoken分類8, 1, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類8.Trim <> "", Mid(hoken分類8, 3, 2).Replace("'", "''"), "") & "'"
                            Text &= ",'" & If(hoken分類8.Trim <> "", Mid(hoken分類8, 5, 2).Replace("'", "''"), "") & "'"
                            If gyymm.Trim <> "" And hoken分類8.Trim <> "" Then
                                Text &= ", '" & Replace(Refer("附表事業名", "中名称",
                                    "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & hoken分類8.Trim.Replace("'", "''") & "'"), "'", "''") & "'"  '"事業名コード8"
                            Else
                                Text &= ",''"
                            End If
                            Text &= "," & Val(JISYFDW2(43, I)) '"事業名回数8"
                            Text &= "," & Val(JISYFDW2(44, I)) / 100000 '"事業名費用額8"
                            Text &= "," & Val(JISYFDW2(45, I)) '"事業名件数8"

                            ' Rows 47 to 50 come first here to line up with J3201 to J3215 in the
                            ' column list. Row 46 follows only after the looked-up J2191, in the
                            ' J3191 position.
                            Text &= "," & Val(JISYFDW2(47, I))  '"前年度自己負担"
                            Text &= "," & Val(JISYFDW2(48, I)) '"本年度6月入院"
                            Text &= "," & Val(JISYFDW2(49, I)) '"本年度11月入院"
                            Text &= "," & Val(JISYFDW2(50, I)) '"自己負担額2月未満"
                            ' J2191 is not read from this column. ワーク参照2 is asked for DATA39 of
                            ' JISYFDW2, filtered on Y06004, REC=01 and this column's raw row 0, 1
                            ' and 2 values. The filter uses the two-digit year itself, not gNENDO.
                            Text &= "," & Val(ワーク参照2("JISYFDW2", "DATA39",
                                            "様式=Y06004 AND REC=01 AND NENDO=" & JISYFDW2(0, I) &
                                            " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))  '"計78"
                            Text &= "," & Val(JISYFDW2(46, I)) '"その他(特掲自己負担額7"
                            Text &= "," & Val(JISYFDW2(51, I)) '"医科合計7"
                            Text &= "," & Val(JISYFDW2(52, I)) '"10月分レセ合計7"
                            Text &= "," & Val(JISYFDW2(53, I)) '"重複5"

                            ' A new row starts with SEL at 0, the same value the UPDATE branch
                            ' sets.
                            Text &= "," & "0"       'データ位置フラグ

                            ' CDATE is today's date in its default string form, quoted; the next
                            ' line closes the value list.
                            Text &= ", '" & Date.Today & "'"
                            Text &= ")"
                            Dim cnt As Integer = dbj.ExecuteSql5(Text)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Errors from parsing, array reads, lookups or SQL are rethrown with the method name
            ' before the message and the original kept as the inner exception, so failures never
            ' come back as False.
            Throw New Exception("DJIY0600412 " & ex.Message, ex)
        End Try

        ' This point is reached whether the loop stopped at an empty year or ran through every
        ' column. True only means the array was present, not that any row was written.
        rtn = True
        Return rtn
    End Function
End Class
