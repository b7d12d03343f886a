' Copies annual plan records of form Y06002 from the work array JISYFDW2 into table JISY07001, one
' row per year, prefecture and insurer code. DJIY0600211 walks the array's records and keeps those
' whose field 7 is "Y06002", whose field 3 is "01" and whose year text lies between the two given
' bounds. For each kept record it builds a composite CHKKEY and fetches the matching REC=02 and
' REC=03 records through ワーク参照1. It also turns the plan start and end dates from two-digit-year
' form into full dates, and looks up a name in 附表事業名 for each of nine codes. It then runs an
' UPDATE keyed on CHKKEY and, when that reports no rows, an INSERT of the same values. JISYFDW2
' must be loaded before the call, and the two WORK変数 values are read once and shared by every
' record.
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 年間計画調書【加算率】
    ''' </summary>
    Public Function DJIY0600211(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The method returns False only when the work array is missing. Every other failure is
        ' thrown rather than returned, so callers must handle both outcomes.
        Dim rtn As Boolean = False

        Try

            ' Nothing to copy without the loaded array, so the method returns before touching the
            ' database.
            If JISYFDW2 Is Nothing Then
                rtn = False
                Return rtn
            End If

            ' This one buffer holds each UPDATE and then, when needed, the INSERT. It is cleared
            ' before each statement is built.
            Dim s As String = ""
            ' Both values are read once, before the loop, and then applied to every record's start
            ' and end dates. Convert.ToInt32 throws on non-numeric text, and the Catch below
            ' rewraps that exception.
            Dim g和暦西暦変換変数 As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変換変数", ""))
            Dim g和暦変数年 As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変数年", ""))
            ' This is declared outside the loop, so it keeps the last chosen year base until the
            ' next date reassigns it.
            Dim 和暦変数年 As String = ""


            ' The array's second dimension indexes records and the first indexes fields, so
            ' JISYFDW2(f, i) is field f of record i.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first record whose field 0 is Nothing or empty ends the scan, so any filled
                ' records after it are never processed.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                ' Field 0 is a two-digit year. For "22", Val gives 22, plus 2000 gives "2022", and
                ' "0101" gives "20220101". Text with no leading digits gives Val 0 and therefore
                ' year 2000.
                Dim sNENDO As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The parsed date goes back to text in the current culture's date format. That
                ' text is used both in the range test and in the NENDO values written to SQL.
                Dim nendo As String = CStr(Date.Parse(sNENDO.Substring(0, 4) & "/" & sNENDO.Substring(4, 2) & "/" & sNENDO.Substring(6, 2)))

                ' The year test compares strings, not dates. So g開始年度 and g終了年度 must be in the
                ' same text format that CStr produces for nendo, or the range test will not match
                ' as expected.
                If JISYFDW2(7, i) = "Y06002" And JISYFDW2(3, i) = "01" And nendo >= g開始年度 And nendo <= g終了年度 Then

                    ' The prefecture code goes into CHKKEY as given, but into TCD through Val. So
                    ' "01" appears as "01" in the key and as 1 in the column.
                    Dim s事業所番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' DIV is fixed at 1 here. It appears as "01" in CHKKEY and as the number 1 in
                    ' the DIV column.
                    Dim sDIV As String = CStr(1)

                    ' For example, year 2022, prefecture "13" and insurer "005" give "2022" &
                    ' "000000" & "13" & "005" & "01" = "20220000001300501". The insurer code goes
                    ' into the key as three digits, so "5" and "005" give the same key.
                    Dim sKEY As String = Date.Parse(nendo).ToString("yyyy") & "000000" & s事業所番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(sDIV).ToString("00")

                    ' The start date is the first two characters of fields 9, 10 and 11, in yymmdd
                    ' order. For "22", "04", "01" it is "220401". Any of those fields shorter than
                    ' two characters makes Substring throw.
                    Dim s計画開始日 As String = JISYFDW2(9, i).Substring(0, 2) & JISYFDW2(10, i).Substring(0, 2) & JISYFDW2(11, i).Substring(0, 2)
                    If s計画開始日 <> "" Then
                        ' The first two digits select which WORK変数 value serves as the year base.
                        ' A value of 20 or more picks the 和暦西暦変換変数 value, and anything lower picks
                        ' the 和暦西暦変数年 value.
                        If Val(s計画開始日.Substring(0, 2)) >= 20 Then
                            和暦変数年 = CStr(g和暦西暦変換変数)
                        Else
                            和暦変数年 = CStr(g和暦変数年)
                        End If
                    End If
                    ' The full date is base * 10000 + yymmdd. With a base of 2000 and "220401",
                    ' 2000 * 10000 + 220401 = 20220401, formatted as "20220401". An all-zero or
                    ' blank date gives an empty string instead.
                    Dim sJ0012 As String = If(s計画開始日.Trim = "" Or s計画開始日.Trim = "000000", "", (Val(和暦変数年) * 10000 + Val(s計画開始日)).ToString("00000000"))
                    ' The eight digits are split into year, month and day and parsed. An invalid
                    ' day such as "20220231" makes Date.Parse throw. The date is then stored back
                    ' as culture-formatted text for the SQL literal.
                    Dim s計画開始日_ As String = If(s計画開始日.Trim = "" Or s計画開始日.Trim = "000000", "", Date.Parse(sJ0012.Substring(0, 4) & "/" & sJ0012.Substring(4, 2) & "/" & sJ0012.Substring(6, 2)))


                    ' The end date is built in the same way from fields 16, 17 and 18, with the
                    ' same two-character minimum per field.
                    Dim s計画終了日 As String = JISYFDW2(16, i).Substring(0, 2) & JISYFDW2(17, i).Substring(0, 2) & JISYFDW2(18, i).Substring(0, 2)
                    If s計画終了日 <> "" Then
                        ' The same threshold of 20 chooses the year base for the end date. This
                        ' choice is made separately from the start date's choice.
                        If Val(s計画終了日.Substring(0, 2)) >= 20 Then
                            和暦変数年 = CStr(g和暦西暦変換変数)
                        Else
                            和暦変数年 = CStr(g和暦変数年)
                        End If
                    End If
                    ' The same base * 10000 + yymmdd arithmetic as for the start date. Blank or
                    ' "000000" gives an empty string.
                    Dim sJ0019 As String = If(s計画終了日.Trim = "" Or s計画終了日.Trim = "000000", "", (Val(和暦変数年) * 10000 + Val(s計画終了日)).ToString("00000000"))
                    ' The parsed end date as culture-formatted text. It is empty when the source
                    ' is blank or all zeros.
                    Dim s計画終了日_ As String = If(s計画終了日.Trim = "" Or s計画終了日.Trim = "000000", "", Date.Parse(sJ0019.Substring(0, 4) & "/" & sJ0019.Substring(4, 2) & "/" & sJ0019.Substring(6, 2)))


                    ' A record is written only when ワーク有 returns True for its insurer code (field
                    ' 2), with a filter on the prefecture code and SEL=1. Otherwise the record is
                    ' skipped silently.
                    If (ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1")) Then

                        ' This fetches the REC=02 record with the same NENDO, TCD and HCD as the
                        ' current record, passing i + 1. Its elements 0 and 1 feed J2021 and
                        ' J2031. After that it holds month blocks of seven values each: a code
                        ' followed by six numbers.
                        Dim s月1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06002 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The month codes in the REC=02 record sit seven apart, at indexes 2, 9,
                        ' 16, 23 and 30.
                        Dim sJ20220101 As String = s月1(2)
                        Dim sJ20220102 As String = s月1(9)
                        Dim sJ20220103 As String = s月1(16)
                        Dim sJ20220104 As String = s月1(23)
                        ' Block 5's code is the last element taken from s月1. Its six numbers
                        ' continue at the start of s月2, indexes 0 to 5.
                        Dim sJ20220105 As String = s月1(30)

                        ' This fetches the matching REC=03 record. It continues the block layout
                        ' after block 5's numbers and then carries the values for the J22 columns.
                        Dim s月2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06002 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The codes for blocks 6 to 9 sit at indexes 6, 13, 20 and 27 of the
                        ' REC=03 record, again seven apart.
                        Dim sJ20220106 As String = s月2(6)
                        Dim sJ20220107 As String = s月2(13)
                        Dim sJ20220108 As String = s月2(20)
                        Dim sJ20220109 As String = s月2(27)


                        s = ""
                        ' The UPDATE is tried first so that an existing row for this CHKKEY is
                        ' overwritten rather than duplicated. The INSERT below runs only when the
                        ' UPDATE reports no rows.
                        s += "UPDATE JISY07001"
                        s += "   SET "

                        'UPDATEセット
                        s += "NENDO = '" & nendo & "'"
                        ' TUKI is always cleared, so these rows carry a yearly plan with no month.
                        s += ",TUKI = null"
                        ' TCD is written as an unquoted number, so any leading zeros of the
                        ' prefecture code are dropped.
                        s += ",TCD = " & Val(s事業所番号) & ""
                        ' HCD is written unquoted in three-digit form, for example "005" for an
                        ' insurer field of "5".
                        s += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000") & ""
                        s += ",DIV = " & sDIV & ""
                        ' CHKKEY is rewritten with the same value the WHERE clause matches, which
                        ' keeps the key stable across updates.
                        s += ",CHKKEY = '" & SqlLiteral(sKEY) & "'"

                        ' Header numbers from the main record's fields 8, 12, 19, 23, 24 and 25
                        ' pass through Val. Blank or non-numeric fields therefore become 0 instead
                        ' of failing.
                        s += ",J0011 = " & Val(JISYFDW2(8, i))
                        s += ",J0012 = " & If(s計画開始日.Trim = "" Or s計画開始日 = "000000", "NULL", "'" & s計画開始日_ & "'")
                        s += ",J0015 = " & Val(JISYFDW2(12, i))
                        ' The end date follows the same rule: NULL when blank or "000000",
                        ' otherwise the quoted date text.
                        s += ",J0019 = " & If(s計画終了日.Trim = "" Or s計画終了日 = "000000", "NULL", "'" & s計画終了日_ & "'")
                        s += ",J0022 = " & Val(JISYFDW2(19, i))
                        s += ",J1212 = " & Val(JISYFDW2(23, i))
                        s += ",J1217 = " & Val(JISYFDW2(24, i))
                        s += ",J1218 = " & Val(JISYFDW2(25, i))

                        ' The first two elements of the REC=02 record are the only non-block
                        ' values taken from it.
                        s += ",J2021 = " & Val(s月1(0))
                        s += ",J2031 = " & Val(s月1(1))

                        ' The unsplit code is stored in J2001nn, while J2002nn to J2004nn receive
                        ' its two-character parts.
                        s += ",J200101 = '" & SqlLiteral(s月1(2)) & "'"
                        ' A non-blank code is split into three two-character parts. A shorter
                        ' one gives shorter or empty parts.
                        s += ",J200201 = '" & SqlLiteral(If(sJ20220101.Trim <> "", Mid(sJ20220101, 1, 2), "")) & "'"
                        ' Mid is one-based, so positions 3 and 5 take the second and third pairs.
                        ' A code "123456" gives "12", "34" and "56".
                        s += ",J200301 = '" & SqlLiteral(If(sJ20220101.Trim <> "", Mid(sJ20220101, 3, 2), "")) & "'"
                        s += ",J200401 = '" & SqlLiteral(If(sJ20220101.Trim <> "", Mid(sJ20220101, 5, 2), "")) & "'"
                        ' The name comes from 附表事業名 for the same year text, with 区分=2 and the
                        ' trimmed code. A blank code writes an empty name and makes no lookup.
                        If (sNENDO.Trim <> "" And sJ20220101.Trim <> "") Then
                            s += ",J204001 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220101.Trim) & "'")) & "'"
                        Else
                            s += ",J204001 = ''"
                        End If
                        ' The six numbers that follow each code map in order to J2041nn, J2042nn,
                        ' J2044nn, J2045nn, J2047nn and J2048nn.
                        s += ",J204101 = " & Val(s月1(3))
                        s += ",J204201 = " & Val(s月1(4))
                        ' The J2044nn value is stored divided by 100000. A source value "12345"
                        ' becomes 0.12345, and blank text becomes 0.
                        s += ",J204401 = " & Val(s月1(5)) / 100000
                        s += ",J204501 = " & Val(s月1(6))
                        s += ",J204701 = " & Val(s月1(7))
                        s += ",J204801 = " & Val(s月1(8))

                        ' Block 2 repeats block 1's pattern, starting seven elements later, at
                        ' index 9.
                        s += ",J200102 = '" & SqlLiteral(s月1(9)) & "'"
                        s += ",J200202 = '" & SqlLiteral(If(sJ20220102.Trim <> "", Mid(sJ20220102, 1, 2), "")) & "'"
                        s += ",J200302 = '" & SqlLiteral(If(sJ20220102.Trim <> "", Mid(sJ20220102, 3, 2), "")) & "'"
                        s += ",J200402 = '" & SqlLiteral(If(sJ20220102.Trim <> "", Mid(sJ20220102, 5, 2), "")) & "'"
                        If (sNENDO.Trim <> "" And sJ20220102.Trim <> "") Then
                            s += ",J204002 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220102.Trim) & "'")) & "'"
                        Else
                            s += ",J204002 = ''"
                        End If
                        s += ",J204102 = " & Val(s月1(10))
                        s += ",J204202 = " & Val(s月1(11))
                        s += ",J204402 = " & Val(s月1(12)) / 100000
                        s += ",J204502 = " & Val(s月1(13))
                        s += ",J204702 = " & Val(s月1(14))
                        s += ",J204802 = " & Val(s月1(15))

                        ' Block 3 starts at index 16 of the REC=02 record.
                        s += ",J200103 = '" & SqlLiteral(s月1(16)) & "'"
                        s += ",J200203 = '" & SqlLiteral(If(sJ20220103.Trim <> "", Mid(sJ20220103, 1, 2), "")) & "'"
                        s += ",J200303 = '" & SqlLiteral(If(sJ20220103.Trim <> "", Mid(sJ20220103, 3, 2), "")) & "'"
                        s += ",J200403 = '" & SqlLiteral(If(sJ20220103.Trim <> "", Mid(sJ20220103, 5, 2), "")) & "'"
                        If (sNENDO.Trim <> "" And sJ20220103.Trim <> "") Then
                            s += ",J204003 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220103.Trim) & "'")) & "'"
                        Else
                            s += ",J204003 = ''"
                        End If
                        s += ",J204103 = " & Val(s月1(17))
                        s += ",J204203 = " & Val(s月1(18))
                        s += ",J204403 = " & Val(s月1(19)) / 100000
                        s += ",J204503 = " & Val(s月1(20))
                        s += ",J204703 = " & Val(s月1(21))
                        s += ",J204803 = " & Val(s月1(22))

                        ' Block 4 starts at index 23 of the REC=02 record.
                        s += ",J200104 = '" & SqlLiteral(s月1(23)) & "'"
                        s += ",J200204 = '" & SqlLiteral(If(sJ20220104.Trim <> "", Mid(sJ20220104, 1, 2), "")) & "'"
                        s += ",J200304 = '" & SqlLiteral(If(sJ20220104.Trim <> "", Mid(sJ20220104, 3, 2), "")) & "'"
                        s += ",J200404 = '" & SqlLiteral(If(sJ20220104.Trim <> "", Mid(sJ20220104, 5, 2), "")) & "'"
                        If (sNENDO.Trim <> "" And sJ20220104.Trim <> "") Then
                            s += ",J204004 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220104.Trim) & "'")) & "'"
                        Else
                            s += ",J204004 = ''"
                        End If
                        s += ",J204104 = " & Val(s月1(24))
                        s += ",J204204 = " & Val(s月1(25))
                        s += ",J204404 = " & Val(s月1(26)) / 100000
                        s += ",J204504 = " & Val(s月1(27))
                        s += ",J204704 = " & Val(s月1(28))
                        s += ",J204804 = " & Val(s月1(29))

                        ' Block 5's code comes from the REC=02 record, but its numbers below come
                        ' from the REC=03 record.
                        s += ",J200105 = '" & SqlLiteral(s月1(30)) & "'"
                        s += ",J200205 = '" & SqlLiteral(If(sJ20220105.Trim <> "", Mid(sJ20220105, 1, 2), "")) & "'"
                        s += ",J200305 = '" & SqlLiteral(If(sJ20220105.Trim <> "", Mid(sJ20220105, 3, 2), "")) & "'"
                        s += ",J200405 = '" & SqlLiteral(If(sJ20220105.Trim <> "", Mid(sJ20220105, 5, 2), "")) & "'"
                        If (sNENDO.Trim <> "" And sJ20220105.Trim <> "") Then
                            s += ",J204005 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220105.Trim) & "'")) & "'"
                        Else
                            s += ",J204005 = ''"
                        End If
                        ' Block 5's six numbers are the first six elements of the REC=03 record,
                        ' so this block spans both records.
                        s += ",J204105 = " & Val(s月2(0))
                        s += ",J204205 = " & Val(s月2(1))
                        s += ",J204405 = " & Val(s月2(2)) / 100000
                        s += ",J204505 = " & Val(s月2(3))
                        s += ",J204705 = " & Val(s月2(4))
                        s += ",J204805 = " & Val(s月2(5))

                        ' Block 6 starts at index 6 of the REC=03 record and follows the same
                        ' seven-value pattern.
                        s += ",J200106 = '" & SqlLiteral(s月2(6)) & "'"
                        s += ",J200206 = '" & SqlLiteral(If(sJ20220106.Trim <> "", Mid(sJ20220106, 1, 2), "")) & "'"
                        s += ",J200306 = '" & SqlLiteral(If(sJ20220106.Trim <> "", Mid(sJ20220106, 3, 2), "")) & "'"
                        s += ",J200406 = '" & SqlLiteral(If(sJ20220106.Trim <> "", Mid(sJ20220106, 5, 2), "")) & "'"
                        If (sNENDO.Trim <> "" And sJ20220106.Trim <> "") Then
                            s += ",J204006 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220106.Trim) & "'")) & "'"
                        Else
                            s += ",J204006 = ''"
                        End If
                        s += ",J204106 = " & Val(s月2(7))
                        s += ",J204206 = " & Val(s月2(8))
                        s += ",J204406 = " & Val(s月2(9)) / 100000
                        s += ",J204506 = " & Val(s月2(10))
                        s += ",J204706 = " & Val(s月2(11))
                        s += ",J204806 = " & Val(s月2(12))

                        ' Block 7 starts at index 13 of the REC=03 record.
                        s += ",J200107 = '" & SqlLiteral(s月2(13)) & "'"
                        s += ",J200207 = '" & SqlLiteral(If(sJ20220107.Trim <> "", Mid(sJ20220107, 1, 2), "")) & "'"
                        s += ",J200307 = '" & SqlLiteral(If(sJ20220107.Trim <> "", Mid(sJ20220107, 3, 2), "")) & "'"
                        s += ",J200407 = '" & SqlLiteral(If(sJ20220107.Trim <> "", Mid(sJ20220107, 5, 2), "")) & "'"
                        If (sNENDO.Trim <> "" And sJ20220107.Trim <> "") Then
                            s += ",J204007 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220107.Trim) & "'")) & "'"
                        Else
                            s += ",J204007 = ''"
                        End If
                        s += ",J204107 = " & Val(s月2(14))
                        s += ",J204207 = " & Val(s月2(15))
                        s += ",J204407 = " & Val(s月2(16)) / 100000
                        s += ",J204507 = " & Val(s月2(17))
                        s += ",J204707 = " & Val(s月2(18))
                        s += ",J204807 = " & Val(s月2(19))

                        ' Block 8 starts at index 20 of the REC=03 record.
                        s += ",J200108 = '" & SqlLiteral(s月2(20)) & "'"
                        s += ",J200208 = '" & SqlLiteral(If(sJ20220108.Trim <> "", Mid(sJ20220108, 1, 2), "")) & "'"
                        s += ",J200308 = '" & SqlLiteral(If(sJ20220108.Trim <> "", Mid(sJ20220108, 3, 2), "")) & "'"
                        s += ",J200408 = '" & SqlLiteral(If(sJ20220108.Trim <> "", Mid(sJ20220108, 5, 2), "")) & "'"
                        If (sNENDO.Trim <> "" And sJ20220108.Trim <> "") Then
                            s += ",J204008 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220108.Trim) & "'")) & "'"
                        Else
                            s += ",J204008 = ''"
                        End If
                        s += ",J204108 = " & Val(s月2(21))
                        s += ",J204208 = " & Val(s月2(22))
                        s += ",J204408 = " & Val(s月2(23)) / 100000
                        s += ",J204508 = " & Val(s月2(24))
                        s += ",J204708 = " & Val(s月2(25))
                        s += ",J204808 = " & Val(s月2(26))

                        ' Block 9 starts at index 27 of the REC=03 record, and its last number is
                        ' at index 33.
                        s += ",J200109 = '" & SqlLiteral(s月2(27)) & "'"
                        s += ",J200209 = '" & SqlLiteral(If(sJ20220109.Trim <> "", Mid(sJ20220109, 1, 2), "")) & "'"
                        s += ",J200309 = '" & SqlLiteral(If(sJ20220109.Trim <> "", Mid(sJ20220109, 3, 2), "")) & "'"
                        s += ",J200409 = '" & SqlLiteral(If(sJ20220109.Trim <> "", Mid(sJ20220109, 5, 2), "")) & "'"
                        If (sNENDO.Trim <> "" And sJ20220109.Trim <> "") Then
                            s += ",J204009 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220109.Trim) & "'")) & "'"
                        Else
                            s += ",J204009 = ''"
                        End If
                        s += ",J204109 = " & Val(s月2(28))
                        s += ",J204209 = " & Val(s月2(29))
                        s += ",J204409 = " & Val(s月2(30)) / 100000
                        s += ",J204509 = " & Val(s月2(31))
                        s += ",J204709 = " & Val(s月2(32))
                        s += ",J204809 = " & Val(s月2(33))

                        ' REC=03 elements 35 to 45 feed the eleven J22 columns in this order. The
                        ' INSERT below repeats the same mapping.
                        s += ",J2201 = " & Val(s月2(35))
                        s += ",J2202 = " & Val(s月2(36))
                        s += ",J2205 = " & Val(s月2(37))
                        s += ",J2207 = " & Val(s月2(38))
                        s += ",J2208 = " & Val(s月2(39))
                        s += ",J2211 = " & Val(s月2(40))
                        s += ",J2212 = " & Val(s月2(41))
                        s += ",J2215 = " & Val(s月2(42))
                        s += ",J2217 = " & Val(s月2(43))
                        s += ",J2218 = " & Val(s月2(44))
                        s += ",J2221 = " & Val(s月2(45))

                        ' Each write resets SEL to 0 and stamps CDATE with today's date as
                        ' culture-formatted text.
                        s += ",SEL = 0"
                        s += ",CDATE = '" & Date.Today & "'"
                        ' Only CHKKEY selects the row, so the year, prefecture, insurer and DIV
                        ' encoded in the key fully identify which row is overwritten.
                        s += " WHERE "
                        s += "CHKKEY = '" & SqlLiteral(sKEY) & "'"
                        ' A result of zero or less is treated as "no existing row", and the record
                        ' is then inserted with the same values.
                        If CInt(dbj.ExecuteSql5(s)) <= 0 Then

                            s = ""
                            ' The column list here must stay in the same order as the value list
                            ' that starts after "Values". A new column needs matching edits here,
                            ' in that value list and in the UPDATE above.
                            s += "Insert Into JISY07001"
                            s += "  ("
                            'INSERTセット
                            s += "NENDO"
                            s += ",TUKI"
                            s += ",TCD"
                            s += ",HCD"
                            s += ",DIV"
                            s += ",CHKKEY"

                            s += ",J0011"
                            s += ",J0012"
                            s += ",J0015"
                            s += ",J0019"
                            s += ",J0022"
                            s += ",J1212"
                            s += ",J1217"
                            s += ",J1218"
                            s += ",J2021"
                            s += ",J2031"

                            s += ",J200101"
                            s += ",J200201"
                            s += ",J200301"
                            s += ",J200401"
                            s += ",J204001"
                            s += ",J204101"
                            s += ",J204201"
                            s += ",J204401"
                            s += ",J204501"
                            s += ",J204701"
                            s += ",J204801"

                            s += ",J200102"
                            s += ",J200202"
                            s += ",J200302"
                            s += ",J200402"
                            s += ",J204002"
                            s += ",J204102"
                            s += ",J204202"
                            s += ",J204402"
                            s += ",J204502"
                            s += ",J204702"
                            s += ",J204802"

                            s += ",J200103"
                            s += ",J200203"
                            s += ",J200303"
                            s += ",J200403"
                            s += ",J204003"
                            s += ",J204103"
                            s += ",J204203"
                            s += ",J204403"
                            s += ",J204503"
                            s += ",J204703"
                            s += ",J204803"

                            s += ",J200104"
                            s += ",J200204"
                            s += ",J200304"
                            s += ",J200404"
                            s += ",J204004"
                            s += ",J204104"
                            s += ",J204204"
                            s += ",J204404"
                            s += ",J204504"
                            s += ",J204704"
                            s += ",J204804"

                            s += ",J200105"
                            s += ",J200205"
                            s += ",J200305"
                            s += ",J200405"
                            s += ",J204005"
                            s += ",J204105"
                            s += ",J204205"
                            s += ",J204405"
                            s += ",J204505"
                            s += ",J204705"
                            s += ",J204805"

                            s += ",J200106"
                            s += ",J200206"
                            s += ",J200306"
                            s += ",J200406"
                            s += ",J204006"
                            s += ",J204106"
                            s += ",J204206"
                            s += ",J204406"
                            s += ",J204506"
                            s += ",J204706"
                            s += ",J204806"

                            s += ",J200107"
                            s += ",J200207"
                            s += ",J200307"
                            s += ",J200407"
                            s += ",J204007"
                            s += ",J204107"
                            s += ",J204207"
                            s += ",J204407"
                            s += ",J204507"
                            s += ",J204707"
                            s += ",J204807"

                            s += ",J200108"
                            s += ",J200208"
                            s += ",J200308"
                            s += ",J200408"
                            s += ",J204008"
                            s += ",J204108"
                            s += ",J204208"
                            s += ",J204408"
                            s += ",J204508"
                            s += ",J204708"
                            s += ",J204808"

                            s += ",J200109"
                            s += ",J200209"
                            s += ",J200309"
                            s += ",J200409"
                            s += ",J204009"
                            s += ",J204109"
                            s += ",J204209"
                            s += ",J204409"
                            s += ",J204509"
                            s += ",J204709"
                            s += ",J204809"

                            s += ",J2201"
                            s += ",J2202"
                            s += ",J2205"
                            s += ",J2207"
                            s += ",J2208"
                            s += ",J2211"
                            s += ",J2212"
                            s += ",J2215"
                            s += ",J2217"
                            s += ",J2218"
                            s += ",J2221"

                            s += ",SEL"
                            s += ",CDATE"
                            s += ") Values  ("

                            'INSERTセット
                            s += " '" & nendo & "'"
                            ' TUKI is inserted as null, matching the UPDATE path.
                            s += ", null"
                            ' The INSERT writes TCD, HCD and DIV in the same unquoted numeric
                            ' forms the UPDATE uses.
                            s += "," & Val(s事業所番号) & ""
                            s += "," & Val(JISYFDW2(2, i)).ToString("000") & ""
                            s += "," & sDIV & ""
                            ' The inserted CHKKEY equals the key the UPDATE searched for, so a
                            ' later run of this method updates this row instead of inserting
                            ' again.
                            s += ",'" & SqlLiteral(sKEY) & "'"


                            ' The header numbers and the NULL-or-date choices mirror the UPDATE
                            ' path field for field.
                            s += "," & Val(JISYFDW2(8, i))
                            s += "," & If(s計画開始日.Trim = "" Or s計画開始日 = "000000", "NULL", "'" & s計画開始日_ & "'")
                            s += "," & Val(JISYFDW2(12, i))
                            s += "," & If(s計画終了日.Trim = "" Or s計画終了日 = "000000", "NULL", "'" & s計画終了日_ & "'")
                            s += "," & Val(JISYFDW2(19, i))
                            s += "," & Val(JISYFDW2(23, i))
                            s += "," & Val(JISYFDW2(24, i))
                            s += "," & Val(JISYFDW2(25, i))

                            s += "," & Val(s月1(0))
                            s += "," & Val(s月1(1))

                            ' From here the nine month blocks follow the same element indexes as
                            ' the UPDATE path: codes at 2, 9, 16, 23 and 30 of REC=02, and at 6,
                            ' 13, 20 and 27 of REC=03.
                            s += ", '" & SqlLiteral(s月1(2)) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220101.Trim <> "", Mid(sJ20220101, 1, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220101.Trim <> "", Mid(sJ20220101, 3, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220101.Trim <> "", Mid(sJ20220101, 5, 2), "")) & "'"
                            If (sNENDO.Trim <> "" And sJ20220101.Trim <> "") Then
                                s += ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220101.Trim) & "'")) & "'"
                            Else
                                s += ",''"
                            End If
                            s += "," & Val(s月1(3))
                            s += "," & Val(s月1(4))
                            ' Divided by 100000, just as the matching UPDATE value is.
                            s += "," & Val(s月1(5)) / 100000
                            s += "," & Val(s月1(6))
                            s += "," & Val(s月1(7))
                            s += "," & Val(s月1(8))

                            s += ", '" & SqlLiteral(s月1(9)) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220102.Trim <> "", Mid(sJ20220102, 1, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220102.Trim <> "", Mid(sJ20220102, 3, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220102.Trim <> "", Mid(sJ20220102, 5, 2), "")) & "'"
                            If (sNENDO.Trim <> "" And sJ20220102.Trim <> "") Then
                                s += ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220102.Trim) & "'")) & "'"
                            Else
                                s += ",''"
                            End If
                            s += "," & Val(s月1(10))
                            s += "," & Val(s月1(11))
                            s += "," & Val(s月1(12)) / 100000
                            s += "," & Val(s月1(13))
                            s += "," & Val(s月1(14))
                            s += "," & Val(s月1(15))

                            s += ", '" & SqlLiteral(s月1(16)) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220103.Trim <> "", Mid(sJ20220103, 1, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220103.Trim <> "", Mid(sJ20220103, 3, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220103.Trim <> "", Mid(sJ20220103, 5, 2), "")) & "'"
                            If (sNENDO.Trim <> "" And sJ20220103.Trim <> "") Then
                                s += ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220103.Trim) & "'")) & "'"
                            Else
                                s += ",''"
                            End If
                            s += "," & Val(s月1(17))
                            s += "," & Val(s月1(18))
                            s += "," & Val(s月1(19)) / 100000
                            s += "," & Val(s月1(20))
                            s += "," & Val(s月1(21))
                            s += "," & Val(s月1(22))

                            s += ", '" & SqlLiteral(s月1(23)) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220104.Trim <> "", Mid(sJ20220104, 1, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220104.Trim <> "", Mid(sJ20220104, 3, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220104.Trim <> "", Mid(sJ20220104, 5, 2), "")) & "'"
                            If (sNENDO.Trim <> "" And sJ20220104.Trim <> "") Then
                                s += ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220104.Trim) & "'")) & "'"
                            Else
                                s += ",''"
                            End If
                            s += "," & Val(s月1(24))
                            s += "," & Val(s月1(25))
                            s += "," & Val(s月1(26)) / 100000
                            s += "," & Val(s月1(27))
                            s += "," & Val(s月1(28))
                            s += "," & Val(s月1(29))

                            s += ", '" & SqlLiteral(s月1(30)) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220105.Trim <> "", Mid(sJ20220105, 1, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220105.Trim <> "", Mid(sJ20220105, 3, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220105.Trim <> "", Mid(sJ20220105, 5, 2), "")) & "'"
                            If (sNENDO.Trim <> "" And sJ20220105.Trim <> "") Then
                                s += ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220105.Trim) & "'")) & "'"
                            Else
                                s += ",''"
                            End If
                            ' Block 5's numbers again come from REC=03 elements 0 to 5, matching
                            ' the UPDATE.
                            s += "," & Val(s月2(0))
                            s += "," & Val(s月2(1))
                            s += "," & Val(s月2(2)) / 100000
                            s += "," & Val(s月2(3))
                            s += "," & Val(s月2(4))
                            s += "," & Val(s月2(5))

                            s += ", '" & SqlLiteral(s月2(6)) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220106.Trim <> "", Mid(sJ20220106, 1, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220106.Trim <> "", Mid(sJ20220106, 3, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220106.Trim <> "", Mid(sJ20220106, 5, 2), "")) & "'"
                            If (sNENDO.Trim <> "" And sJ20220106.Trim <> "") Then
                                s += ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220106.Trim) & "'")) & "'"
                            Else
                                s += ",''"
                            End If
                            s += "," & Val(s月2(7))
                            s += "," & Val(s月2(8))
                            s += "," & Val(s月2(9)) / 100000
                            s += "," & Val(s月2(10))
                            s += "," & Val(s月2(11))
                            s += "," & Val(s月2(12))

                            s += ", '" & SqlLiteral(s月2(13)) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220107.Trim <> "", Mid(sJ20220107, 1, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220107.Trim <> "", Mid(sJ20220107, 3, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220107.Trim <> "", Mid(sJ20220107, 5, 2), "")) & "'"
                            If (sNENDO.Trim <> "" And sJ20220107.Trim <> "") Then
                                s += ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220107.Trim) & "'")) & "'"
                            Else
                                s += ",''"
                            End If
                            s += "," & Val(s月2(14))
                            s += "," & Val(s月2(15))
                            s += "," & Val(s月2(16)) / 100000
                            s += "," & Val(s月2(17))
                            s += "," & Val(s月2(18))
                            s += "," & Val(s月2(19))

                            s += ", '" & SqlLiteral(s月2(20)) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220108.Trim <> "", Mid(sJ20220108, 1, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220108.Trim <> "", Mid(sJ20220108, 3, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220108.Trim <> "", Mid(sJ20220108, 5, 2), "")) & "'"
                            If (sNENDO.Trim <> "" And sJ20220108.Trim <> "") Then
                                s += ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220108.Trim) & "'")) & "'"
                            Else
                                s += ",''"
                            End If
                            s += "," & Val(s月2(21))
                            s += "," & Val(s月2(22))
                            s += "," & Val(s月2(23)) / 100000
                            s += "," & Val(s月2(24))
                            s += "," & Val(s月2(25))
                            s += "," & Val(s月2(26))

                            s += ", '" & SqlLiteral(s月2(27)) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220109.Trim <> "", Mid(sJ20220109, 1, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220109.Trim <> "", Mid(sJ20220109, 3, 2), "")) & "'"
                            s += ",'" & SqlLiteral(If(sJ20220109.Trim <> "", Mid(sJ20220109, 5, 2), "")) & "'"
                            If (sNENDO.Trim <> "" And sJ20220109.Trim <> "") Then
                                s += ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(sJ20220109.Trim) & "'")) & "'"
                            Else
                                s += ",''"
                            End If
                            s += "," & Val(s月2(28))
                            s += "," & Val(s月2(29))
                            s += "," & Val(s月2(30)) / 100000
                            s += "," & Val(s月2(31))
                            s += "," & Val(s月2(32))
                            s += "," & Val(s月2(33))

                            ' REC=03 elements 35 to 45 fill the J22 columns in the same order as
                            ' the UPDATE.
                            s += "," & Val(s月2(35))
                            s += "," & Val(s月2(36))
                            s += "," & Val(s月2(37))
                            s += "," & Val(s月2(38))
                            s += "," & Val(s月2(39))
                            s += "," & Val(s月2(40))
                            s += "," & Val(s月2(41))
                            s += "," & Val(s月2(42))
                            s += "," & Val(s月2(43))
                            s += "," & Val(s月2(44))
                            s += "," & Val(s月2(45))

                            ' SEL starts at 0 for an inserted row, just as the UPDATE path sets
                            ' it.
                            s += "," & "0"
                            s += ", '" & Date.Today & "'"

                            s += ")"
                            ' The INSERT's result is not checked. A failed statement surfaces only
                            ' if ExecuteSql5 throws.
                            Dim nCNT As Integer = CInt(dbj.ExecuteSql5(s))

                        End If

                    End If

                End If

            Next
        Catch ex As Exception
            ' Any failure inside the loop, from parsing, Substring or SQL, is rethrown with the
            ' method name prefixed and the original kept as the inner exception. Rows already
            ' written for earlier records stay written.
            Throw New Exception("DJIY0600211 " & ex.Message, ex)
        End Try

        ' True means the scan finished. It is also returned when no record matched the filters, so
        ' it does not mean that any row was written.
        rtn = True

        Return rtn

    End Function

End Class
