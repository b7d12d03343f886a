' Copies yearly records from the two-dimensional work array JISYFDW2 into table JISY07012, one
' table row for each record that passes the filters. DJIY06012112 walks the array record by record
' along its second dimension. It keeps records whose form code, record type and year match its
' arguments, and builds a key, CHKKEY, from year, the given TCD, HCD and DIV. For each kept record
' it first runs an UPDATE keyed on CHKKEY and, when that reports no rows, an INSERT with the same
' values. Values also come from companion REC=04 and REC=06 records read through ワーク参照1, and from
' single REC=01, 03 and 05 values read through ワーク参照2, so JISYFDW2 must be filled before the call.
Option Strict Off
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO

Imports System.Drawing.Printing
Imports TALBETRA.CLASS_ASSIGN
Imports TALBETRA.CLS99_LIB
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class FPDCLASSjH30
    '総合事業(予防サービス分)実績の件数２(H30追加)
    Function DJIY06012112(ByVal g開始年度 As String, ByVal g終了年度 As String,
                          ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal gDIV As Integer) As Boolean
        ' j indexes records along the second dimension of JISYFDW2, where JISYFDW2(n, j) is field
        ' n of record j; s holds the SQL text and is rebuilt for each statement.
        Dim j As Integer
        Dim s As String
        ' y日付西暦 is the year start date converted to string text; it is what gets compared with the
        ' year bounds and written as NENDO.
        Dim y日付西暦 As String
        ' y日付和暦 is the eight-character yyyyMMdd text built from field 0 of the record.
        Dim y日付和暦 As String

        ' These hold the code fields 10, 14, 22, 26, 30 and 34; pK holds field 18. Each code is
        ' written whole, written again as three two-character parts, and used to look up a name in
        ' 附表事業名.
        Dim pJ3024 As String
        Dim pJ3034 As String
        Dim pJ300104 As String
        Dim pJ300105 As String
        Dim pJ300106 As String
        Dim pJ300107 As String

        ' pI is the TCD argument, pR the CHKKEY built for the current record, pK the code from
        ' field 18.
        Dim pI As String
        Dim pR As String
        Dim pK As String

        ' data5 and data6 receive the field arrays of the companion REC=04 and REC=06 records;
        ' indexes 0 to 23 are read from each.
        Dim data5() As String
        Dim data6() As String
        Try

            ' When the work array was never loaded, the method returns False and touches no table;
            ' this is the only path that returns False.
            If JISYFDW2 Is Nothing Then
                DJIY06012112 = False
                Exit Function
            End If

            ' s is cleared here and again before each statement, so text from an earlier record
            ' never carries into the next one.
            s = ""
            ''更新
            For j = 0 To JISYFDW2.GetLength(1) - 1
                ' The loop ends at the first record whose field 0 is Nothing or empty, so records
                ' must be packed from index 0 with no gaps; any records after such a gap are
                ' ignored.
                If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then
                    Exit For
                End If
                ' Field 0 is read as a number offset from 2000 and given a January 1 day, for
                ' example "18" becomes 18 + 2000 = 2018 and then "20180101"; because of the fixed
                ' formats this text is always eight characters.
                y日付和暦 = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") & "0101"

                ' The text is rebuilt as "2018/01/01" and parsed to a Date. Under Option Strict
                ' Off the Date is then converted back to a String for the assignment, which uses
                ' the current culture's short date form and drops the midnight time, giving for
                ' example "2018/01/01" under Japanese culture.
                y日付西暦 = DateTime.Parse(y日付和暦.Substring(0, 4) + "/" + y日付和暦.Substring(4, 2) + "/" + y日付和暦.Substring(6, 2))

                ' A record is kept only when field 7 equals g様式, field 3 is "02" and the date text
                ' falls within the bounds. The bounds test compares strings, not dates, so g開始年度
                ' and g終了年度 must use the same text form; for example "2017/01/01" <= "2018/01/01"
                ' <= "2019/01/01" passes. Every part of the condition is evaluated because And
                ' does not short-circuit.
                If JISYFDW2(7, j) = g様式 And JISYFDW2(3, j) = "02" And y日付西暦 >= g開始年度 And y日付西暦 <= g終了年度 Then
                    pI = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' CHKKEY is the four-digit year, six zeros, the TCD, HCD padded to three
                    ' digits and DIV padded to two. For example, year 2018, TCD "13", field 2 "5"
                    ' and DIV 1 give "2018" & "000000" & "13" & "005" & "01" =
                    ' "20180000001300501". Val makes "5" and "005" produce the same key.
                    pR = DateTime.Parse(y日付西暦).ToString("yyyy") & "000000" & pI & Val(JISYFDW2(2, j)).ToString("000") & gDIV.ToString("00")

                    ' The first four codes are read before the gate on the next line, but the last
                    ' three are read only inside it; every one of them is used only inside it.
                    pJ3024 = JISYFDW2(10, j)
                    pJ3034 = JISYFDW2(14, j)
                    pK = JISYFDW2(18, j)
                    pJ300104 = JISYFDW2(22, j)

                    ' Writing goes ahead only when ワーク有 returns True for this record's HCD (field
                    ' 2), checked against 保険者マスタ with the condition TCD equals the given TCD and
                    ' SEL=1. Records that fail the check are skipped silently.
                    If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then            '保険者
                        pJ300105 = JISYFDW2(26, j)  '訪問
                        pJ300106 = JISYFDW2(30, j)  '通所
                        pJ300107 = JISYFDW2(34, j)  '２次予防事業

                        ' The filter picks the REC=04 record with the same form, NENDO, TCD and
                        ' HCD as the current record, and j + 1 is passed as the starting position.
                        ' The statements below read indexes 0 to 23, so the returned array must
                        ' have at least 24 elements; otherwise an exception is raised and the
                        ' Catch below wraps it.
                        data5 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=04 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)       '訪問（介護予防訪問介護相当サービス）
                        ' Same lookup for the REC=06 companion record; its array must also have at
                        ' least 24 elements.
                        data6 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=06 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)       '訪問（その他の生活援助中心型）

                        s = ""
                        s &= "UPDATE JISY07012"
                        s &= "   SET "
                        ' NENDO receives the date text from the culture-dependent conversion
                        ' above, in quotes; TUKI is always set to NULL for these yearly rows.
                        s &= "NENDO = '" & y日付西暦 & "'"
                        s &= ",TUKI = null"
                        s &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' HCD is written as Val of field 2 formatted to three digits, the same
                        ' form used inside CHKKEY.
                        s &= ",HCD = " & Val(JISYFDW2(2, j)).ToString("000")
                        s &= ",DIV = " & gDIV
                        s &= ",CHKKEY = '" & SqlText(pR) & "'"
                        ' Val turns blank or non-numeric text into 0, so empty numeric fields are
                        ' stored as 0 rather than NULL.
                        s &= ",J3021 = " & Val(JISYFDW2(8, j))
                        s &= ",J3031 = " & Val(JISYFDW2(9, j))
                        ' First of seven code groups, with suffixes 01 to 07. Each group takes
                        ' four consecutive fields starting at 10, 14, 18, 22, 26, 30 and 34: the
                        ' code, then three numbers.
                        s &= ",J300101 = '" & SqlText(JISYFDW2(10, j)) & "'"
                        ' The code is split into two-character parts at positions 1, 3 and 5. For
                        ' example "123456" gives "12", "34", "56"; a four-character code "1234"
                        ' gives "12", "34" and ""; a blank code gives three empty strings.
                        s &= ",J300201 = '" & SqlText(If(pJ3024.Trim() <> "", Mid(pJ3024, 1, 2), "")) & "'"
                        s &= ",J300301 = '" & SqlText(If(pJ3024.Trim() <> "", Mid(pJ3024, 3, 2), "")) & "'"
                        s &= ",J300401 = '" & SqlText(If(pJ3024.Trim() <> "", Mid(pJ3024, 5, 2), "")) & "'"
                        ' Because y日付和暦 is always eight characters, the name lookup runs exactly
                        ' when the code is non-blank. It uses Refer against 附表事業名 with the same
                        ' NENDO text, 区分=2 and the trimmed code; otherwise J304001 is written as
                        ' an empty string.
                        If y日付和暦.Trim() <> "" And pJ3024.Trim() <> "" Then
                            s &= ",J304001 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ3024.Trim()) & "'")) & "'"
                        Else
                            s &= ",J304001 = ''"
                        End If
                        s &= ",J304101 = " & Val(JISYFDW2(11, j))
                        ' The second number of each group is divided by 100000, so a field of
                        ' "250000" is stored as 2.5 and "1234567" as 12.34567.
                        s &= ",J304401 = " & Val(JISYFDW2(12, j)) / 100000
                        s &= ",J304501 = " & Val(JISYFDW2(13, j))

                        ' Group 02 repeats the group 01 pattern using fields 14 to 17.
                        s &= ",J300102 = '" & SqlText(JISYFDW2(14, j)) & "'"
                        s &= ",J300202 = '" & SqlText(If(pJ3034.Trim() <> "", Mid(pJ3034, 1, 2), "")) & "'"
                        s &= ",J300302 = '" & SqlText(If(pJ3034.Trim() <> "", Mid(pJ3034, 3, 2), "")) & "'"
                        s &= ",J300402 = '" & SqlText(If(pJ3034.Trim() <> "", Mid(pJ3034, 5, 2), "")) & "'"
                        If y日付和暦.Trim() <> "" And pJ3034.Trim() <> "" Then
                            s &= ",J304002 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ3034.Trim()) & "'")) & "'"
                        Else
                            s &= ",J304002 = ''"
                        End If
                        s &= ",J304102 = " & Val(JISYFDW2(15, j))
                        s &= ",J304402 = " & Val(JISYFDW2(16, j)) / 100000
                        s &= ",J304502 = " & Val(JISYFDW2(17, j))

                        ' Group 03 uses fields 18 to 21, with its code held in pK.
                        s &= ",J300103 = '" & SqlText(JISYFDW2(18, j)) & "'"
                        s &= ",J300203 = '" & SqlText(If(pK.Trim() <> "", Mid(pK, 1, 2), "")) & "'"
                        s &= ",J300303 = '" & SqlText(If(pK.Trim() <> "", Mid(pK, 3, 2), "")) & "'"
                        s &= ",J300403 = '" & SqlText(If(pK.Trim() <> "", Mid(pK, 5, 2), "")) & "'"
                        If y日付和暦.Trim() <> "" And pK.Trim() <> "" Then
                            s &= ",J304003 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pK.Trim()) & "'")) & "'"
                        Else
                            s &= ",J304003 = ''"
                        End If
                        s &= ",J304103 = " & Val(JISYFDW2(19, j))
                        s &= ",J304403 = " & Val(JISYFDW2(20, j)) / 100000
                        s &= ",J304503 = " & Val(JISYFDW2(21, j))

                        ' Group 04 uses fields 22 to 25.
                        s &= ",J300104 = '" & SqlText(JISYFDW2(22, j)) & "'"
                        s &= ",J300204 = '" & SqlText(If(pJ300104.Trim() <> "", Mid(pJ300104, 1, 2), "")) & "'"
                        s &= ",J300304 = '" & SqlText(If(pJ300104.Trim() <> "", Mid(pJ300104, 3, 2), "")) & "'"
                        s &= ",J300404 = '" & SqlText(If(pJ300104.Trim() <> "", Mid(pJ300104, 5, 2), "")) & "'"
                        If y日付和暦.Trim() <> "" And pJ300104.Trim() <> "" Then
                            s &= ",J304004 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ300104.Trim()) & "'")) & "'"
                        Else
                            s &= ",J304004 = ''"
                        End If
                        s &= ",J304104 = " & Val(JISYFDW2(23, j))
                        s &= ",J304404 = " & Val(JISYFDW2(24, j)) / 100000
                        s &= ",J304504 = " & Val(JISYFDW2(25, j))

                        ' Groups 05 to 07 use fields 26 to 37; their codes are read only after the
                        ' insurer check passed.
                        s &= ",J300105 = '" & SqlText(JISYFDW2(26, j)) & "'"
                        s &= ",J300205 = '" & SqlText(If(pJ300105.Trim() <> "", Mid(pJ300105, 1, 2), "")) & "'"
                        s &= ",J300305 = '" & SqlText(If(pJ300105.Trim() <> "", Mid(pJ300105, 3, 2), "")) & "'"
                        s &= ",J300405 = '" & SqlText(If(pJ300105.Trim() <> "", Mid(pJ300105, 5, 2), "")) & "'"
                        If y日付和暦.Trim() <> "" And pJ300105.Trim() <> "" Then
                            s &= ",J304005 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ300105.Trim()) & "'")) & "'"
                        Else
                            s &= ",J304005 = ''"
                        End If
                        s &= ",J304105 = " & Val(JISYFDW2(27, j))
                        s &= ",J304405 = " & Val(JISYFDW2(28, j)) / 100000
                        s &= ",J304505 = " & Val(JISYFDW2(29, j))

                        s &= ",J300106 = '" & SqlText(JISYFDW2(30, j)) & "'"
                        s &= ",J300206 = '" & SqlText(If(pJ300106.Trim() <> "", Mid(pJ300106, 1, 2), "")) & "'"
                        s &= ",J300306 = '" & SqlText(If(pJ300106.Trim() <> "", Mid(pJ300106, 3, 2), "")) & "'"
                        s &= ",J300406 = '" & SqlText(If(pJ300106.Trim() <> "", Mid(pJ300106, 5, 2), "")) & "'"
                        If y日付和暦.Trim() <> "" And pJ300106.Trim() <> "" Then
                            s &= ",J304006 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ300106.Trim()) & "'")) & "'"
                        Else
                            s &= ",J304006 = ''"
                        End If
                        s &= ",J304106 = " & Val(JISYFDW2(31, j))
                        s &= ",J304406 = " & Val(JISYFDW2(32, j)) / 100000
                        s &= ",J304506 = " & Val(JISYFDW2(33, j))

                        s &= ",J300107 = '" & SqlText(JISYFDW2(34, j)) & "'"
                        s &= ",J300207 = '" & SqlText(If(pJ300107.Trim() <> "", Mid(pJ300107, 1, 2), "")) & "'"
                        s &= ",J300307 = '" & SqlText(If(pJ300107.Trim() <> "", Mid(pJ300107, 3, 2), "")) & "'"
                        s &= ",J300407 = '" & SqlText(If(pJ300107.Trim() <> "", Mid(pJ300107, 5, 2), "")) & "'"
                        If y日付和暦.Trim() <> "" And pJ300107.Trim() <> "" Then
                            s &= ",J304007 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ300107.Trim()) & "'")) & "'"
                        Else
                            s &= ",J304007 = ''"
                        End If
                        s &= ",J304107 = " & Val(JISYFDW2(35, j))
                        s &= ",J304407 = " & Val(JISYFDW2(36, j)) / 100000
                        s &= ",J304507 = " & Val(JISYFDW2(37, j))

                        ' Fields 39 to 42, 44 and 45 of the current record are written directly;
                        ' fields 38 and 43 are written further down next to the lookup totals.
                        s &= ",J3201 = " & Val(JISYFDW2(39, j))
                        s &= ",J3205 = " & Val(JISYFDW2(40, j))
                        s &= ",J3211 = " & Val(JISYFDW2(41, j))
                        s &= ",J3215 = " & Val(JISYFDW2(42, j))
                        s &= ",J5211 = " & Val(JISYFDW2(44, j))
                        s &= ",J5215 = " & Val(JISYFDW2(45, j))

                        ' Indexes 0 to 15 of the REC=04 companion fill J3321, J3331 and seven
                        ' pairs of J3341nn and J3345nn. Indexes 16 and 21 are held back for J3491
                        ' and J5491.
                        s &= ",J3321 = " & Val(data5(0))
                        s &= ",J3331 = " & Val(data5(1))
                        s &= ",J334101 = " & Val(data5(2))
                        s &= ",J334501 = " & Val(data5(3))
                        s &= ",J334102 = " & Val(data5(4))
                        s &= ",J334502 = " & Val(data5(5))
                        s &= ",J334103 = " & Val(data5(6))
                        s &= ",J334503 = " & Val(data5(7))
                        s &= ",J334104 = " & Val(data5(8))
                        s &= ",J334504 = " & Val(data5(9))
                        s &= ",J334105 = " & Val(data5(10))
                        s &= ",J334505 = " & Val(data5(11))
                        s &= ",J334106 = " & Val(data5(12))
                        s &= ",J334506 = " & Val(data5(13))
                        s &= ",J334107 = " & Val(data5(14))
                        s &= ",J334507 = " & Val(data5(15))

                        ' Indexes 17 to 20, 22 and 23 of the REC=04 companion fill the J35 and J55
                        ' columns.
                        s &= ",J3501 = " & Val(data5(17))
                        s &= ",J3505 = " & Val(data5(18))
                        s &= ",J3511 = " & Val(data5(19))
                        s &= ",J3515 = " & Val(data5(20))
                        s &= ",J5511 = " & Val(data5(22))
                        s &= ",J5515 = " & Val(data5(23))

                        ' The REC=06 companion array is mapped index for index in the same layout
                        ' as data5, into the J36, J38 and J58 columns, with indexes 16 and 21
                        ' going to J3791 and J5791.
                        s &= ",J3621 = " & Val(data6(0))
                        s &= ",J3631 = " & Val(data6(1))
                        s &= ",J364101 = " & Val(data6(2))
                        s &= ",J364501 = " & Val(data6(3))
                        s &= ",J364102 = " & Val(data6(4))
                        s &= ",J364502 = " & Val(data6(5))
                        s &= ",J364103 = " & Val(data6(6))
                        s &= ",J364503 = " & Val(data6(7))
                        s &= ",J364104 = " & Val(data6(8))
                        s &= ",J364504 = " & Val(data6(9))
                        s &= ",J364105 = " & Val(data6(10))
                        s &= ",J364505 = " & Val(data6(11))
                        s &= ",J364106 = " & Val(data6(12))
                        s &= ",J364506 = " & Val(data6(13))
                        s &= ",J364107 = " & Val(data6(14))
                        s &= ",J364507 = " & Val(data6(15))

                        s &= ",J3801 = " & Val(data6(17))
                        s &= ",J3805 = " & Val(data6(18))
                        s &= ",J3811 = " & Val(data6(19))
                        s &= ",J3815 = " & Val(data6(20))
                        s &= ",J5811 = " & Val(data6(22))
                        s &= ",J5815 = " & Val(data6(23))

                        ' These columns come from single values: DATA31 of the REC=01 record, and
                        ' DATA17 of the REC=03 and REC=05 records, each matched on the same form,
                        ' NENDO, TCD and HCD with 1 passed as the last argument.
                        s &= ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA31", "様式=" & g様式 & " AND REC=01 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), 1))
                        s &= ",J3191 = " & Val(JISYFDW2(38, j))
                        s &= ",J5191 = " & Val(JISYFDW2(43, j))

                        s &= ",J2491 = " & Val(ワーク参照2("JISYFDW2", "DATA17", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), 1))
                        s &= ",J3491 = " & Val(data5(16))
                        s &= ",J5491 = " & Val(data5(21))
                        s &= ",J2791 = " & Val(ワーク参照2("JISYFDW2", "DATA17", "様式=" & g様式 & " AND REC=05 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), 1))
                        s &= ",J3791 = " & Val(data6(16))
                        s &= ",J5791 = " & Val(data6(21))

                        ' Every written row gets SEL set to 0 and CDATE set to today's date in the
                        ' culture's date text.
                        s &= ",SEL = 0"
                        s &= ",CDATE = '" & Date.Today & "'"
                        ' The UPDATE targets every row whose CHKKEY equals pR, so if several rows
                        ' share the key they are all overwritten.
                        s &= " WHERE "
                        s &= "CHKKEY = '" & SqlText(pR) & "'"
                        ' The result of ExecuteSql5 is converted with CInt; zero or less is taken
                        ' to mean no row had this key, and the same values are then inserted as a
                        ' new row.
                        If CInt(dbj.ExecuteSql5(s)) <= 0 Then
                            s = ""
                            ' The column list here and the VALUES list below must stay in the same
                            ' order, one for one, and must match the SET list above; a new column
                            ' needs all three places changed together.
                            s &= "Insert Into JISY07012"
                            s &= "  ("
                            s &= "NENDO"
                            s &= ",TUKI"
                            s &= ",TCD"
                            s &= ",HCD"
                            s &= ",DIV"
                            s &= ",CHKKEY"

                            s &= ",J3021"
                            s &= ",J3031"

                            s &= ",J300101"
                            s &= ",J300201"
                            s &= ",J300301"
                            s &= ",J300401"
                            s &= ",J304001"
                            s &= ",J304101"
                            s &= ",J304401"
                            s &= ",J304501"

                            s &= ",J300102"
                            s &= ",J300202"
                            s &= ",J300302"
                            s &= ",J300402"
                            s &= ",J304002"
                            s &= ",J304102"
                            s &= ",J304402"
                            s &= ",J304502"

                            s &= ",J300103"
                            s &= ",J300203"
                            s &= ",J300303"
                            s &= ",J300403"
                            s &= ",J304003"
                            s &= ",J304103"
                            s &= ",J304403"
                            s &= ",J304503"

                            s &= ",J300104"
                            s &= ",J300204"
                            s &= ",J300304"
                            s &= ",J300404"
                            s &= ",J304004"
                            s &= ",J304104"
                            s &= ",J304404"
                            s &= ",J304504"

                            s &= ",J300105"
                            s &= ",J300205"
                            s &= ",J300305"
                            s &= ",J300405"
                            s &= ",J304005"
                            s &= ",J304105"
                            s &= ",J304405"
                            s &= ",J304505"

                            s &= ",J300106"
                            s &= ",J300206"
                            s &= ",J300306"
                            s &= ",J300406"
                            s &= ",J304006"
                            s &= ",J304106"
                            s &= ",J304406"
                            s &= ",J304506"

                            s &= ",J300107"
                            s &= ",J300207"
                            s &= ",J300307"
                            s &= ",J300407"
                            s &= ",J304007"
                            s &= ",J304107"
                            s &= ",J304407"
                            s &= ",J304507"

                            s &= ",J3201"
                            s &= ",J3205"
                            s &= ",J3211"
                            s &= ",J3215"
                            s &= ",J5211"
                            s &= ",J5215"

                            s &= ",J3321"
                            s &= ",J3331"

                            s &= ",J334101"
                            s &= ",J334501"
                            s &= ",J334102"
                            s &= ",J334502"
                            s &= ",J334103"
                            s &= ",J334503"
                            s &= ",J334104"
                            s &= ",J334504"
                            s &= ",J334105"
                            s &= ",J334505"
                            s &= ",J334106"
                            s &= ",J334506"
                            s &= ",J334107"
                            s &= ",J334507"

                            s &= ",J3501"
                            s &= ",J3505"
                            s &= ",J3511"
                            s &= ",J3515"
                            s &= ",J5511"
                            s &= ",J5515"

                            s &= ",J3621"
                            s &= ",J3631"

                            s &= ",J364101"
                            s &= ",J364501"
                            s &= ",J364102"
                            s &= ",J364502"
                            s &= ",J364103"
                            s &= ",J364503"
                            s &= ",J364104"
                            s &= ",J364504"
                            s &= ",J364105"
                            s &= ",J364505"
                            s &= ",J364106"
                            s &= ",J364506"
                            s &= ",J364107"
                            s &= ",J364507"

                            s &= ",J3801"
                            s &= ",J3805"
                            s &= ",J3811"
                            s &= ",J3815"
                            s &= ",J5811"
                            s &= ",J5815"

                            s &= ",J2191"
                            s &= ",J3191"
                            s &= ",J5191"

                            s &= ",J2491"
                            s &= ",J3491"
                            s &= ",J5491"

                            s &= ",J2791"
                            s &= ",J3791"
                            s &= ",J5791"

                            s &= ",SEL"
                            s &= ",CDATE"
                            s &= ") Values  ("
                            ' The values use the same expressions, in the same order, as the SET
                            ' clause above: date text, NULL month, TCD, padded HCD, DIV and
                            ' CHKKEY.
                            s &= " '" & y日付西暦 & "'"
                            s &= ", null"
                            s &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            s &= "," & Val(JISYFDW2(2, j)).ToString("000")
                            s &= "," & gDIV
                            s &= ",'" & SqlText(pR) & "'"

                            s &= "," & Val(JISYFDW2(8, j))
                            s &= "," & Val(JISYFDW2(9, j))

                            ' The seven code groups follow with the same splitting, name lookups
                            ' and numbers as in the UPDATE.
                            s &= ", '" & SqlText(JISYFDW2(10, j)) & "'"
                            s &= ",'" & SqlText(If(pJ3024.Trim() <> "", Mid(pJ3024, 1, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ3024.Trim() <> "", Mid(pJ3024, 3, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ3024.Trim() <> "", Mid(pJ3024, 5, 2), "")) & "'"
                            If y日付和暦.Trim() <> "" And pJ3024.Trim() <> "" Then
                                s &= ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ3024.Trim()) & "'")) & "'"
                            Else
                                s &= ",''"
                            End If
                            s &= "," & Val(JISYFDW2(11, j))
                            ' Same scaling by 100000 as in the UPDATE, for example 250000 becomes
                            ' 2.5.
                            s &= "," & Val(JISYFDW2(12, j)) / 100000
                            s &= "," & Val(JISYFDW2(13, j))

                            s &= ", '" & SqlText(JISYFDW2(14, j)) & "'"
                            s &= ",'" & SqlText(If(pJ3034.Trim() <> "", Mid(pJ3034, 1, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ3034.Trim() <> "", Mid(pJ3034, 3, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ3034.Trim() <> "", Mid(pJ3034, 5, 2), "")) & "'"
                            If y日付和暦.Trim() <> "" And pJ3034.Trim() <> "" Then
                                s &= ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ3034.Trim()) & "'")) & "'"
                            Else
                                s &= ",''"
                            End If
                            s &= "," & Val(JISYFDW2(15, j))
                            s &= "," & Val(JISYFDW2(16, j)) / 100000
                            s &= "," & Val(JISYFDW2(17, j))

                            s &= ", '" & SqlText(JISYFDW2(18, j)) & "'"
                            s &= ",'" & SqlText(If(pK.Trim() <> "", Mid(pK, 1, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pK.Trim() <> "", Mid(pK, 3, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pK.Trim() <> "", Mid(pK, 5, 2), "")) & "'"
                            If y日付和暦.Trim() <> "" And pK.Trim() <> "" Then
                                s &= ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pK.Trim()) & "'")) & "'"
                            Else
                                s &= ",''"
                            End If
                            s &= "," & Val(JISYFDW2(19, j))
                            s &= "," & Val(JISYFDW2(20, j)) / 100000
                            s &= "," & Val(JISYFDW2(21, j))

                            s &= ", '" & SqlText(JISYFDW2(22, j)) & "'"
                            s &= ",'" & SqlText(If(pJ300104.Trim() <> "", Mid(pJ300104, 1, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ300104.Trim() <> "", Mid(pJ300104, 3, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ300104.Trim() <> "", Mid(pJ300104, 5, 2), "")) & "'"
                            If y日付和暦.Trim() <> "" And pJ300104.Trim() <> "" Then
                                s &= ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ300104.Trim()) & "'")) & "'"
                            Else
                                s &= ",''"
                            End If
                            s &= "," & Val(JISYFDW2(23, j))
                            s &= "," & Val(JISYFDW2(24, j)) / 100000
                            s &= "," & Val(JISYFDW2(25, j))

                            s &= ", '" & SqlText(JISYFDW2(26, j)) & "'"
                            s &= ",'" & SqlText(If(pJ300105.Trim() <> "", Mid(pJ300105, 1, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ300105.Trim() <> "", Mid(pJ300105, 3, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ300105.Trim() <> "", Mid(pJ300105, 5, 2), "")) & "'"
                            If y日付和暦.Trim() <> "" And pJ300105.Trim() <> "" Then
                                s &= ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ300105.Trim()) & "'")) & "'"
                            Else
                                s &= ",''"
                            End If
                            s &= "," & Val(JISYFDW2(27, j))
                            s &= "," & Val(JISYFDW2(28, j)) / 100000
                            s &= "," & Val(JISYFDW2(29, j))

                            s &= ", '" & SqlText(JISYFDW2(30, j)) & "'"
                            s &= ",'" & SqlText(If(pJ300106.Trim() <> "", Mid(pJ300106, 1, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ300106.Trim() <> "", Mid(pJ300106, 3, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ300106.Trim() <> "", Mid(pJ300106, 5, 2), "")) & "'"
                            If y日付和暦.Trim() <> "" And pJ300106.Trim() <> "" Then
                                s &= ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ300106.Trim()) & "'")) & "'"
                            Else
                                s &= ",''"
                            End If
                            s &= "," & Val(JISYFDW2(31, j))
                            s &= "," & Val(JISYFDW2(32, j)) / 100000
                            s &= "," & Val(JISYFDW2(33, j))

                            s &= ", '" & SqlText(JISYFDW2(34, j)) & "'"
                            s &= ",'" & SqlText(If(pJ300107.Trim() <> "", Mid(pJ300107, 1, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ300107.Trim() <> "", Mid(pJ300107, 3, 2), "")) & "'"
                            s &= ",'" & SqlText(If(pJ300107.Trim() <> "", Mid(pJ300107, 5, 2), "")) & "'"
                            If y日付和暦.Trim() <> "" And pJ300107.Trim() <> "" Then
                                s &= ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & y日付西暦 & "' AND 区分=2 AND CD='" & SqlText(pJ300107.Trim()) & "'")) & "'"
                            Else
                                s &= ",''"
                            End If
                            s &= "," & Val(JISYFDW2(35, j))
                            s &= "," & Val(JISYFDW2(36, j)) / 100000
                            s &= "," & Val(JISYFDW2(37, j))

                            ' Direct fields 39 to 42, 44 and 45, in the order of the J3201 to
                            ' J5215 columns.
                            s &= "," & Val(JISYFDW2(39, j))
                            s &= "," & Val(JISYFDW2(40, j))
                            s &= "," & Val(JISYFDW2(41, j))
                            s &= "," & Val(JISYFDW2(42, j))
                            s &= "," & Val(JISYFDW2(44, j))
                            s &= "," & Val(JISYFDW2(45, j))

                            ' REC=04 companion values, indexes 0 to 15 then 17 to 20, 22 and 23,
                            ' matching the column order above.
                            s &= "," & Val(data5(0))
                            s &= "," & Val(data5(1))
                            s &= "," & Val(data5(2))
                            s &= "," & Val(data5(3))
                            s &= "," & Val(data5(4))
                            s &= "," & Val(data5(5))
                            s &= "," & Val(data5(6))
                            s &= "," & Val(data5(7))
                            s &= "," & Val(data5(8))
                            s &= "," & Val(data5(9))
                            s &= "," & Val(data5(10))
                            s &= "," & Val(data5(11))
                            s &= "," & Val(data5(12))
                            s &= "," & Val(data5(13))
                            s &= "," & Val(data5(14))
                            s &= "," & Val(data5(15))

                            s &= "," & Val(data5(17))
                            s &= "," & Val(data5(18))
                            s &= "," & Val(data5(19))
                            s &= "," & Val(data5(20))
                            s &= "," & Val(data5(22))
                            s &= "," & Val(data5(23))

                            ' REC=06 companion values in the same index order as the REC=04 ones.
                            s &= "," & Val(data6(0))
                            s &= "," & Val(data6(1))
                            s &= "," & Val(data6(2))
                            s &= "," & Val(data6(3))
                            s &= "," & Val(data6(4))
                            s &= "," & Val(data6(5))
                            s &= "," & Val(data6(6))
                            s &= "," & Val(data6(7))
                            s &= "," & Val(data6(8))
                            s &= "," & Val(data6(9))
                            s &= "," & Val(data6(10))
                            s &= "," & Val(data6(11))
                            s &= "," & Val(data6(12))
                            s &= "," & Val(data6(13))
                            s &= "," & Val(data6(14))
                            s &= "," & Val(data6(15))

                            s &= "," & Val(data6(17))
                            s &= "," & Val(data6(18))
                            s &= "," & Val(data6(19))
                            s &= "," & Val(data6(20))
                            s &= "," & Val(data6(22))
                            s &= "," & Val(data6(23))

                            ' The ワーク参照2 lookups are called again here rather than reused, so on
                            ' the insert path each one runs twice for a record.
                            s &= "," & Val(ワーク参照2("JISYFDW2", "DATA31", "様式=" & g様式 & " AND REC=01 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), 1))
                            s &= "," & Val(JISYFDW2(38, j))
                            s &= "," & Val(JISYFDW2(43, j))

                            s &= "," & Val(ワーク参照2("JISYFDW2", "DATA17", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), 1))
                            s &= "," & Val(data5(16))
                            s &= "," & Val(data5(21))
                            s &= "," & Val(ワーク参照2("JISYFDW2", "DATA17", "様式=" & g様式 & " AND REC=05 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), 1))
                            s &= "," & Val(data6(16))
                            s &= "," & Val(data6(21))

                            ' SEL is inserted as 0 and CDATE as today's date text, the same as in
                            ' the UPDATE.
                            s &= "," & "0"
                            s &= ", '" & Date.Today & "'"
                            s &= ")"
                            ' The result of the INSERT is not checked; failures surface only as
                            ' exceptions caught below.
                            dbj.ExecuteSql5(s)
                        End If
                    End If
                End If
            Next j

        Catch ex As Exception
            ' Any exception from parsing, array indexing, the lookups or the database stops the
            ' loop. It is rethrown with the method name added to the message and the original kept
            ' as the inner exception. Rows already written for earlier records are not undone by
            ' this method.
            Throw New Exception("DJIY06012112 " & ex.Message, ex)
        End Try

        ' True is returned after the loop completes, including when no record matched the filters
        ' and nothing was written.
        DJIY06012112 = True

    End Function

End Class
