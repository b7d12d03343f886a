' Copies records of type Y06021Z from the two-dimensional work array JISYFDW2 into table JISY07021
' for one prefecture number and a year range. Each column of the array is one record and each
' first-dimension index is a field: index 0 holds a two-digit year, 2 the code written to HCD, 7
' the record type, 8 to 43 nine groups of four fields, and 44 and 45 two further values. A record
' is written by first running an UPDATE keyed on a composite CHKKEY and, when that touches no row,
' an INSERT with the same values, so a key already present is overwritten rather than added again.
' Name columns come from Refer lookups in 附表事業名, and records failing the ワーク有 check against 保険者マスタ
' are skipped. JISYFDW2 must be filled before the call.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Walks the columns of JISYFDW2 and upserts each matching one into JISY07021. It returns False
    ''' only when JISYFDW2 is Nothing; otherwise it returns True even if no record matched or an
    ''' INSERT affected no row, and any exception is rethrown rather than turned into False. The
    ''' start and end years are compared as text with the converted record date, so they must be in
    ''' the same textual form.
    ''' </summary>
    Public Function DJIY06021Z11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Set to True only after the loop completes without an exception.
        Dim myRet As Boolean = False
        Dim strSQL As String = ""
        Dim strNENDO As String = ""
        Dim strTCD As String = ""
        Dim strDIV As String = ""
        ' Composite key that the UPDATE matches on; the INSERT stores the same value so a later
        ' run finds the row.
        Dim strCHKKEY As String = ""

        ' Raw codes of the nine field groups, taken from indexes 8, 12, 16 … 40; each is split
        ' into two-character parts and used for a name lookup.
        Dim strJ200101 As String = ""
        Dim strJ200102 As String = ""
        Dim strJ200103 As String = ""
        Dim strJ200104 As String = ""
        Dim strJ200105 As String = ""
        Dim strJ200106 As String = ""
        Dim strJ200107 As String = ""
        Dim strJ200108 As String = ""
        Dim strJ200109 As String = ""

        ' Any failure inside, including a bad year in index 0 or an index beyond the array's first
        ' dimension, is rethrown with the method name prefixed.
        Try

            ' 配列チェック
            If JISYFDW2 Is Nothing Then
                ' A missing array is the only case reported as False instead of raising an error.
                Return False
            End If

            ' Eight-digit yyyyMMdd text built from the record's year; it is always non-empty once
            ' set, because it comes from a formatted number.
            Dim strNENDO_wrk As String = ""

            '対象データを一覧に設定
            For ix = 0 To JISYFDW2.GetLength(1) - 1

                ' The first column with an empty or Nothing year ends the scan, so any records
                ' placed after such a gap are never read.
                If JISYFDW2(0, ix) Is Nothing OrElse JISYFDW2(0, ix) = "" Then
                    Exit For
                End If

                ' Val turns the two-digit year into a number and 2000 is added, so "19" gives
                ' "20190101"; a non-numeric year gives Val 0 and so "20000101".
                strNENDO_wrk = (Val(JISYFDW2(0, ix)) + 2000).ToString("0000") & "0101"
                ' Date.Parse returns a Date that is implicitly converted to the String strNENDO,
                ' so its text follows the current culture's short date pattern, for example
                ' "2019/01/01" under a yyyy/MM/dd culture.
                strNENDO = Date.Parse(strNENDO_wrk.Substring(0, 4) & "/" & strNENDO_wrk.Substring(4, 2) & "/" & strNENDO_wrk.Substring(6, 2))

                ' Only records whose index 7 is exactly "Y06021Z" and whose date text lies between
                ' the two year arguments, by string comparison, are written; every other column is
                ' passed over.
                If JISYFDW2(7, ix) = "Y06021Z" And strNENDO >= g開始年度 And strNENDO <= g終了年度 Then

                    ' The prefecture number comes from the argument for every record, not from the
                    ' array.
                    strTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division is fixed at 2 for this record type, and the same constant is
                    ' written to DIV in both statements.
                    strDIV = CStr(2)
                    ' Key example: year "19", prefecture "13" and index 2 "5" give "2019" &
                    ' "000000" & "13" & "005" & "02" = "20190000001300502". The date text is
                    ' parsed back only to take its four-digit year, and a code of four or more
                    ' digits widens the key.
                    strCHKKEY = Date.Parse(strNENDO).ToString("yyyy") & "000000" & strTCD & Val(JISYFDW2(2, ix)).ToString("000") & Integer.Parse(strDIV).ToString("00")
                    ' A record whose index 2 value fails the ワーク有 check against HCD in 保険者マスタ,
                    ' filtered by this prefecture and SEL=1, gets neither an UPDATE nor an INSERT.
                    If ワーク有(JISYFDW2(2, ix), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = False Then
                        ' Jumps to the label at the end of the record's block, so nothing is
                        ' written for this column.
                        GoTo SKIP01
                    End If

                    ' Each group occupies four consecutive indexes: code, then three numeric
                    ' fields, so group n starts at 8 + 4 × (n − 1).
                    strJ200101 = JISYFDW2(8, ix)
                    strJ200102 = JISYFDW2(12, ix)
                    strJ200103 = JISYFDW2(16, ix)
                    strJ200104 = JISYFDW2(20, ix)
                    strJ200105 = JISYFDW2(24, ix)
                    strJ200106 = JISYFDW2(28, ix)
                    strJ200107 = JISYFDW2(32, ix)
                    strJ200108 = JISYFDW2(36, ix)
                    strJ200109 = JISYFDW2(40, ix)

                    ' An UPDATE is tried first; the INSERT below runs only when it reports no
                    ' affected row.
                    strSQL = ""
                    strSQL = strSQL & "UPDATE JISY07021"
                    strSQL = strSQL & "   SET "

                    ' The date text from the culture-dependent conversion is stored as it stands.
                    strSQL = strSQL & "NENDO = '" & strNENDO & "'"
                    ' TUKI is always cleared, since these records carry only a year.
                    strSQL = strSQL & ",TUKI = null"

                    ' The prefecture number is placed in the SQL without quotes, so it must be
                    ' numeric text.
                    strSQL = strSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The code is written unquoted as a three-digit number, so "5" becomes 005.
                    strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, ix)).ToString("000")
                    strSQL = strSQL & ",DIV = " & 2
                    ' CHKKEY is rewritten with the same value the WHERE clause matches.
                    strSQL = strSQL & ",CHKKEY = '" & SqlText(strCHKKEY) & "'"

                    ' The full code of group 1 is stored unchanged; the next three columns hold
                    ' its pieces.
                    strSQL = strSQL & ",J200101 = '" & SqlText(JISYFDW2(8, ix)) & "'"
                    ' Mid is 1-based and takes characters 1–2, 3–4 and 5–6 of the untrimmed code:
                    ' "010203" gives "01", "02" and "03", while "0102" gives "01", "02" and an
                    ' empty third part. A blank code stores empty strings instead.
                    strSQL = strSQL & ",J200201 = '" & SqlText(If(strJ200101.Trim <> "", Mid(strJ200101, 1, 2), "")) & "'"
                    strSQL = strSQL & ",J200301 = '" & SqlText(If(strJ200101.Trim <> "", Mid(strJ200101, 3, 2), "")) & "'"
                    strSQL = strSQL & ",J200401 = '" & SqlText(If(strJ200101.Trim <> "", Mid(strJ200101, 5, 2), "")) & "'"

                    ' The name lookup runs only when the code is non-blank; the lookup is filtered
                    ' by the record's date text, division 2 and the trimmed code.
                    If strNENDO_wrk.Trim <> "" And strJ200101.Trim <> "" Then
                        strSQL = strSQL & ",J204001 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200101.Trim) & "'")) & "'"
                    Else
                        ' A blank code stores an empty name rather than running the lookup.
                        strSQL = strSQL & ",J204001 = ''"
                    End If

                    ' Val reads leading digits and yields 0 for blank or non-numeric text, so
                    ' these numeric columns never receive an empty value.
                    strSQL = strSQL & ",J204101 = " & Val(JISYFDW2(9, ix))
                    ' The middle field is scaled down by 100000, so "250000" is stored as 2.5 and
                    ' "12345" as 0.12345. The quotient is turned into text by concatenation, so it
                    ' uses the current culture's number format.
                    strSQL = strSQL & ",J204401 = " & Val(JISYFDW2(10, ix)) / 100000.0
                    strSQL = strSQL & ",J204501 = " & Val(JISYFDW2(11, ix))

                    ' Group 2 repeats the group 1 pattern with indexes 12 to 15.
                    strSQL = strSQL & ",J200102 = '" & SqlText(JISYFDW2(12, ix)) & "'"
                    strSQL = strSQL & ",J200202 = '" & SqlText(If(strJ200102.Trim <> "", Mid(strJ200102, 1, 2), "")) & "'"
                    strSQL = strSQL & ",J200302 = '" & SqlText(If(strJ200102.Trim <> "", Mid(strJ200102, 3, 2), "")) & "'"
                    strSQL = strSQL & ",J200402 = '" & SqlText(If(strJ200102.Trim <> "", Mid(strJ200102, 5, 2), "")) & "'"

                    If strNENDO_wrk.Trim <> "" And strJ200102.Trim <> "" Then
                        strSQL = strSQL & ",J204002 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200102.Trim) & "'")) & "'"
                    Else
                        strSQL = strSQL & ",J204002 = ''"
                    End If

                    strSQL = strSQL & ",J204102 = " & Val(JISYFDW2(13, ix))
                    strSQL = strSQL & ",J204402 = " & Val(JISYFDW2(14, ix)) / 100000.0
                    strSQL = strSQL & ",J204502 = " & Val(JISYFDW2(15, ix))

                    ' Group 3 uses indexes 16 to 19.
                    strSQL = strSQL & ",J200103 = '" & SqlText(JISYFDW2(16, ix)) & "'"
                    strSQL = strSQL & ",J200203 = '" & SqlText(If(strJ200103.Trim <> "", Mid(strJ200103, 1, 2), "")) & "'"
                    strSQL = strSQL & ",J200303 = '" & SqlText(If(strJ200103.Trim <> "", Mid(strJ200103, 3, 2), "")) & "'"
                    strSQL = strSQL & ",J200403 = '" & SqlText(If(strJ200103.Trim <> "", Mid(strJ200103, 5, 2), "")) & "'"

                    If strNENDO_wrk.Trim <> "" And strJ200103.Trim <> "" Then
                        strSQL = strSQL & ",J204003 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200103.Trim) & "'")) & "'"
                    Else
                        strSQL = strSQL & ",J204003 = ''"
                    End If

                    strSQL = strSQL & ",J204103 = " & Val(JISYFDW2(17, ix))
                    strSQL = strSQL & ",J204403 = " & Val(JISYFDW2(18, ix)) / 100000.0
                    strSQL = strSQL & ",J204503 = " & Val(JISYFDW2(19, ix))

                    ' Group 4 uses indexes 20 to 23.
                    strSQL = strSQL & ",J200104 = '" & SqlText(JISYFDW2(20, ix)) & "'"
                    strSQL = strSQL & ",J200204 = '" & SqlText(If(strJ200104.Trim <> "", Mid(strJ200104, 1, 2), "")) & "'"
                    strSQL = strSQL & ",J200304 = '" & SqlText(If(strJ200104.Trim <> "", Mid(strJ200104, 3, 2), "")) & "'"
                    strSQL = strSQL & ",J200404 = '" & SqlText(If(strJ200104.Trim <> "", Mid(strJ200104, 5, 2), "")) & "'"

                    If strNENDO_wrk.Trim <> "" And strJ200104.Trim <> "" Then
                        strSQL = strSQL & ",J204004 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200104.Trim) & "'")) & "'"
                    Else
                        strSQL = strSQL & ",J204004 = ''"
                    End If

                    strSQL = strSQL & ",J204104 = " & Val(JISYFDW2(21, ix))
                    strSQL = strSQL & ",J204404 = " & Val(JISYFDW2(22, ix)) / 100000.0
                    strSQL = strSQL & ",J204504 = " & Val(JISYFDW2(23, ix))

                    ' Group 5 uses indexes 24 to 27.
                    strSQL = strSQL & ",J200105 = '" & SqlText(JISYFDW2(24, ix)) & "'"
                    strSQL = strSQL & ",J200205 = '" & SqlText(If(strJ200105.Trim <> "", Mid(strJ200105, 1, 2), "")) & "'"
                    strSQL = strSQL & ",J200305 = '" & SqlText(If(strJ200105.Trim <> "", Mid(strJ200105, 3, 2), "")) & "'"
                    strSQL = strSQL & ",J200405 = '" & SqlText(If(strJ200105.Trim <> "", Mid(strJ200105, 5, 2), "")) & "'"

                    If strNENDO_wrk.Trim <> "" And strJ200105.Trim <> "" Then
                        strSQL = strSQL & ",J204005 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200105.Trim) & "'")) & "'"
                    Else
                        strSQL = strSQL & ",J204005 = ''"
                    End If

                    strSQL = strSQL & ",J204105 = " & Val(JISYFDW2(25, ix))
                    strSQL = strSQL & ",J204405 = " & Val(JISYFDW2(26, ix)) / 100000.0
                    strSQL = strSQL & ",J204505 = " & Val(JISYFDW2(27, ix))

                    ' Group 6 uses indexes 28 to 31.
                    strSQL = strSQL & ",J200106 = '" & SqlText(JISYFDW2(28, ix)) & "'"
                    strSQL = strSQL & ",J200206 = '" & SqlText(If(strJ200106.Trim <> "", Mid(strJ200106, 1, 2), "")) & "'"
                    strSQL = strSQL & ",J200306 = '" & SqlText(If(strJ200106.Trim <> "", Mid(strJ200106, 3, 2), "")) & "'"
                    strSQL = strSQL & ",J200406 = '" & SqlText(If(strJ200106.Trim <> "", Mid(strJ200106, 5, 2), "")) & "'"

                    If strNENDO_wrk.Trim <> "" And strJ200106.Trim <> "" Then
                        strSQL = strSQL & ",J204006 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200106.Trim) & "'")) & "'"
                    Else
                        strSQL = strSQL & ",J204006 = ''"
                    End If

                    strSQL = strSQL & ",J204106 = " & Val(JISYFDW2(29, ix))
                    strSQL = strSQL & ",J204406 = " & Val(JISYFDW2(30, ix)) / 100000.0
                    strSQL = strSQL & ",J204506 = " & Val(JISYFDW2(31, ix))

                    ' Group 7 uses indexes 32 to 35.
                    strSQL = strSQL & ",J200107 = '" & SqlText(JISYFDW2(32, ix)) & "'"
                    strSQL = strSQL & ",J200207 = '" & SqlText(If(strJ200107.Trim <> "", Mid(strJ200107, 1, 2), "")) & "'"
                    strSQL = strSQL & ",J200307 = '" & SqlText(If(strJ200107.Trim <> "", Mid(strJ200107, 3, 2), "")) & "'"
                    strSQL = strSQL & ",J200407 = '" & SqlText(If(strJ200107.Trim <> "", Mid(strJ200107, 5, 2), "")) & "'"

                    If strNENDO_wrk.Trim <> "" And strJ200107.Trim <> "" Then
                        strSQL = strSQL & ",J204007 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200107.Trim) & "'")) & "'"
                    Else
                        strSQL = strSQL & ",J204007 = ''"
                    End If

                    strSQL = strSQL & ",J204107 = " & Val(JISYFDW2(33, ix))
                    strSQL = strSQL & ",J204407 = " & Val(JISYFDW2(34, ix)) / 100000.0
                    strSQL = strSQL & ",J204507 = " & Val(JISYFDW2(35, ix))

                    ' Group 8 uses indexes 36 to 39.
                    strSQL = strSQL & ",J200108 = '" & SqlText(JISYFDW2(36, ix)) & "'"
                    strSQL = strSQL & ",J200208 = '" & SqlText(If(strJ200108.Trim <> "", Mid(strJ200108, 1, 2), "")) & "'"
                    strSQL = strSQL & ",J200308 = '" & SqlText(If(strJ200108.Trim <> "", Mid(strJ200108, 3, 2), "")) & "'"
                    strSQL = strSQL & ",J200408 = '" & SqlText(If(strJ200108.Trim <> "", Mid(strJ200108, 5, 2), "")) & "'"

                    If strNENDO_wrk.Trim <> "" And strJ200108.Trim <> "" Then
                        strSQL = strSQL & ",J204008 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200108.Trim) & "'")) & "'"
                    Else
                        strSQL = strSQL & ",J204008 = ''"
                    End If

                    strSQL = strSQL & ",J204108 = " & Val(JISYFDW2(37, ix))
                    strSQL = strSQL & ",J204408 = " & Val(JISYFDW2(38, ix)) / 100000.0
                    strSQL = strSQL & ",J204508 = " & Val(JISYFDW2(39, ix))

                    ' Group 9 uses indexes 40 to 43, the last of the grouped fields.
                    strSQL = strSQL & ",J200109 = '" & SqlText(JISYFDW2(40, ix)) & "'"
                    strSQL = strSQL & ",J200209 = '" & SqlText(If(strJ200109.Trim <> "", Mid(strJ200109, 1, 2), "")) & "'"
                    strSQL = strSQL & ",J200309 = '" & SqlText(If(strJ200109.Trim <> "", Mid(strJ200109, 3, 2), "")) & "'"
                    strSQL = strSQL & ",J200409 = '" & SqlText(If(strJ200109.Trim <> "", Mid(strJ200109, 5, 2), "")) & "'"

                    If strNENDO_wrk.Trim <> "" And strJ200109.Trim <> "" Then
                        strSQL = strSQL & ",J204009 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200109.Trim) & "'")) & "'"
                    Else
                        strSQL = strSQL & ",J204009 = ''"
                    End If

                    strSQL = strSQL & ",J204109 = " & Val(JISYFDW2(41, ix))
                    strSQL = strSQL & ",J204409 = " & Val(JISYFDW2(42, ix)) / 100000.0
                    strSQL = strSQL & ",J204509 = " & Val(JISYFDW2(43, ix))

                    ' Indexes 44 and 45 go to the two columns outside the nine groups, also
                    ' through Val.
                    strSQL = strSQL & ",J2201 = " & Val(JISYFDW2(44, ix))
                    strSQL = strSQL & ",J2205 = " & Val(JISYFDW2(45, ix))

                    ' SEL is reset to 0 on every written row.
                    strSQL = strSQL & ",SEL = 0"
                    ' Today's date is concatenated as text, so its form follows the current
                    ' culture just like NENDO.
                    strSQL = strSQL & ",CDATE = '" & Date.Today & "'"
                    strSQL = strSQL & " WHERE "
                    ' Only CHKKEY is matched, so every existing row with that key is overwritten.
                    strSQL = strSQL & "CHKKEY = '" & SqlText(strCHKKEY) & "'"

                    ' A result of zero or less means no row held this key yet, which triggers the
                    ' INSERT.
                    If dbj.ExecuteSql5(strSQL) <= 0 Then

                        strSQL = ""
                        ' The column list and the VALUES list below are built separately and must
                        ' stay in the same order and count. Adding a column to one without the
                        ' other shifts every later value into the wrong column.
                        strSQL = strSQL & "Insert Into JISY07021"
                        strSQL = strSQL & "  ("

                        ' Key columns come first, in the same order as their values.
                        strSQL = strSQL & "NENDO"
                        strSQL = strSQL & ",TUKI"
                        strSQL = strSQL & ",TCD"
                        strSQL = strSQL & ",HCD"
                        strSQL = strSQL & ",DIV"
                        strSQL = strSQL & ",CHKKEY"

                        ' Each group lists code, three pieces, name and three numeric fields,
                        ' matching the order of its values.
                        strSQL = strSQL & ",J200101"
                        strSQL = strSQL & ",J200201"
                        strSQL = strSQL & ",J200301"
                        strSQL = strSQL & ",J200401"
                        strSQL = strSQL & ",J204001"
                        strSQL = strSQL & ",J204101"
                        strSQL = strSQL & ",J204401"
                        strSQL = strSQL & ",J204501"

                        strSQL = strSQL & ",J200102"
                        strSQL = strSQL & ",J200202"
                        strSQL = strSQL & ",J200302"
                        strSQL = strSQL & ",J200402"
                        strSQL = strSQL & ",J204002"
                        strSQL = strSQL & ",J204102"
                        strSQL = strSQL & ",J204402"
                        strSQL = strSQL & ",J204502"
                        strSQL = strSQL & ",J200103"
                        strSQL = strSQL & ",J200203"
                        strSQL = strSQL & ",J200303"
                        strSQL = strSQL & ",J200403"
                        strSQL = strSQL & ",J204003"
                        strSQL = strSQL & ",J204103"
                        strSQL = strSQL & ",J204403"
                        strSQL = strSQL & ",J204503"
                        strSQL = strSQL & ",J200104"
                        strSQL = strSQL & ",J200204"
                        strSQL = strSQL & ",J200304"
                        strSQL = strSQL & ",J200404"
                        strSQL = strSQL & ",J204004"
                        strSQL = strSQL & ",J204104"
                        strSQL = strSQL & ",J204404"
                        strSQL = strSQL & ",J204504"
                        strSQL = strSQL & ",J200105"
                        strSQL = strSQL & ",J200205"
                        strSQL = strSQL & ",J200305"
                        strSQL = strSQL & ",J200405"
                        strSQL = strSQL & ",J204005"
                        strSQL = strSQL & ",J204105"
                        strSQL = strSQL & ",J204405"
                        strSQL = strSQL & ",J204505"
                        strSQL = strSQL & ",J200106"
                        strSQL = strSQL & ",J200206"
                        strSQL = strSQL & ",J200306"
                        strSQL = strSQL & ",J200406"
                        strSQL = strSQL & ",J204006"
                        strSQL = strSQL & ",J204106"
                        strSQL = strSQL & ",J204406"
                        strSQL = strSQL & ",J204506"
                        strSQL = strSQL & ",J200107"
                        strSQL = strSQL & ",J200207"
                        strSQL = strSQL & ",J200307"
                        strSQL = strSQL & ",J200407"
                        strSQL = strSQL & ",J204007"
                        strSQL = strSQL & ",J204107"
                        strSQL = strSQL & ",J204407"
                        strSQL = strSQL & ",J204507"
                        strSQL = strSQL & ",J200108"
                        strSQL = strSQL & ",J200208"
                        strSQL = strSQL & ",J200308"
                        strSQL = strSQL & ",J200408"
                        strSQL = strSQL & ",J204008"
                        strSQL = strSQL & ",J204108"
                        strSQL = strSQL & ",J204408"
                        strSQL = strSQL & ",J204508"

                        ' Group 9 columns close the grouped section.
                        strSQL = strSQL & ",J200109"
                        strSQL = strSQL & ",J200209"
                        strSQL = strSQL & ",J200309"
                        strSQL = strSQL & ",J200409"
                        strSQL = strSQL & ",J204009"
                        strSQL = strSQL & ",J204109"
                        strSQL = strSQL & ",J204409"
                        strSQL = strSQL & ",J204509"

                        ' The two values outside the groups follow.
                        strSQL = strSQL & ",J2201"
                        strSQL = strSQL & ",J2205"

                        ' SEL and CDATE end the list, matching the last two values.
                        strSQL = strSQL & ",SEL"
                        strSQL = strSQL & ",CDATE"
                        strSQL = strSQL & ") Values  ("

                        ' Values start with the same date text the UPDATE used.
                        strSQL = strSQL & " '" & strNENDO & "'"
                        ' TUKI is inserted as null, as in the UPDATE.
                        strSQL = strSQL & ", null"

                        ' Prefecture number, unquoted as in the UPDATE.
                        strSQL = strSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The same three-digit code that went into the key and the UPDATE.
                        strSQL = strSQL & "," & Val(JISYFDW2(2, ix)).ToString("000")
                        ' DIV is 2, matching the "02" at the end of the key.
                        strSQL = strSQL & "," & CStr(2)
                        ' The key stored here is what a later UPDATE will match.
                        strSQL = strSQL & ",'" & SqlText(strCHKKEY) & "'"

                        ' Group 1 values are built exactly as in the UPDATE, so the inserted row
                        ' equals what an update would have written.
                        strSQL = strSQL & ", '" & SqlText(JISYFDW2(8, ix)) & "'"

                        strSQL = strSQL & ",'" & SqlText(If(strJ200101.Trim <> "", Mid(strJ200101, 1, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200101.Trim <> "", Mid(strJ200101, 3, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200101.Trim <> "", Mid(strJ200101, 5, 2), "")) & "'"

                        ' Same rule as in the UPDATE: a blank code stores an empty name without a
                        ' lookup.
                        If strNENDO_wrk.Trim <> "" And strJ200101.Trim <> "" Then
                            strSQL = strSQL & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200101.Trim) & "'")) & "'"
                        Else
                            strSQL = strSQL & ",''"
                        End If

                        ' The three numeric fields of group 1, including the division by 100000
                        ' for the middle one.
                        strSQL = strSQL & "," & Val(JISYFDW2(9, ix))
                        strSQL = strSQL & "," & Val(JISYFDW2(10, ix)) / 100000.0
                        strSQL = strSQL & "," & Val(JISYFDW2(11, ix))

                        ' Groups 2 to 9 follow the same pattern, moving up four indexes per group.
                        strSQL = strSQL & ", '" & SqlText(JISYFDW2(12, ix)) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200102.Trim <> "", Mid(strJ200102, 1, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200102.Trim <> "", Mid(strJ200102, 3, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200102.Trim <> "", Mid(strJ200102, 5, 2), "")) & "'"

                        If strNENDO_wrk.Trim <> "" And strJ200102.Trim <> "" Then
                            strSQL = strSQL & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200102.Trim) & "'")) & "'"
                        Else
                            strSQL = strSQL & ",''"
                        End If

                        strSQL = strSQL & "," & Val(JISYFDW2(13, ix))
                        strSQL = strSQL & "," & Val(JISYFDW2(14, ix)) / 100000.0
                        strSQL = strSQL & "," & Val(JISYFDW2(15, ix))

                        strSQL = strSQL & ", '" & SqlText(JISYFDW2(16, ix)) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200103.Trim <> "", Mid(strJ200103, 1, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200103.Trim <> "", Mid(strJ200103, 3, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200103.Trim <> "", Mid(strJ200103, 5, 2), "")) & "'"

                        If strNENDO_wrk.Trim <> "" And strJ200103.Trim <> "" Then
                            strSQL = strSQL & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200103.Trim) & "'")) & "'"
                        Else
                            strSQL = strSQL & ",''"
                        End If

                        strSQL = strSQL & "," & Val(JISYFDW2(17, ix))
                        strSQL = strSQL & "," & Val(JISYFDW2(18, ix)) / 100000.0
                        strSQL = strSQL & "," & Val(JISYFDW2(19, ix))

                        strSQL = strSQL & ", '" & SqlText(JISYFDW2(20, ix)) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200104.Trim <> "", Mid(strJ200104, 1, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200104.Trim <> "", Mid(strJ200104, 3, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200104.Trim <> "", Mid(strJ200104, 5, 2), "")) & "'"

                        If strNENDO_wrk.Trim <> "" And strJ200104.Trim <> "" Then
                            strSQL = strSQL & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200104.Trim) & "'")) & "'"
                        Else
                            strSQL = strSQL & ",''"
                        End If

                        strSQL = strSQL & "," & Val(JISYFDW2(21, ix))
                        strSQL = strSQL & "," & Val(JISYFDW2(22, ix)) / 100000.0
                        strSQL = strSQL & "," & Val(JISYFDW2(23, ix))

                        strSQL = strSQL & ", '" & SqlText(JISYFDW2(24, ix)) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200105.Trim <> "", Mid(strJ200105, 1, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200105.Trim <> "", Mid(strJ200105, 3, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200105.Trim <> "", Mid(strJ200105, 5, 2), "")) & "'"

                        If strNENDO_wrk.Trim <> "" And strJ200105.Trim <> "" Then
                            strSQL = strSQL & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200105.Trim) & "'")) & "'"
                        Else
                            strSQL = strSQL & ",''"
                        End If

                        strSQL = strSQL & "," & Val(JISYFDW2(25, ix))
                        strSQL = strSQL & "," & Val(JISYFDW2(26, ix)) / 100000.0
                        strSQL = strSQL & "," & Val(JISYFDW2(27, ix))

                        strSQL = strSQL & ", '" & SqlText(JISYFDW2(28, ix)) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200106.Trim <> "", Mid(strJ200106, 1, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200106.Trim <> "", Mid(strJ200106, 3, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200106.Trim <> "", Mid(strJ200106, 5, 2), "")) & "'"

                        If strNENDO_wrk.Trim <> "" And strJ200106.Trim <> "" Then
                            strSQL = strSQL & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200106.Trim) & "'")) & "'"
                        Else
                            strSQL = strSQL & ",''"
                        End If

                        strSQL = strSQL & "," & Val(JISYFDW2(29, ix))
                        strSQL = strSQL & "," & Val(JISYFDW2(30, ix)) / 100000.0
                        strSQL = strSQL & "," & Val(JISYFDW2(31, ix))

                        strSQL = strSQL & ", '" & SqlText(JISYFDW2(32, ix)) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200107.Trim <> "", Mid(strJ200107, 1, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200107.Trim <> "", Mid(strJ200107, 3, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200107.Trim <> "", Mid(strJ200107, 5, 2), "")) & "'"

                        If strNENDO_wrk.Trim <> "" And strJ200107.Trim <> "" Then
                            strSQL = strSQL & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200107.Trim) & "'")) & "'"
                        Else
                            strSQL = strSQL & ",''"
                        End If

                        strSQL = strSQL & "," & Val(JISYFDW2(33, ix))
                        strSQL = strSQL & "," & Val(JISYFDW2(34, ix)) / 100000.0
                        strSQL = strSQL & "," & Val(JISYFDW2(35, ix))

                        strSQL = strSQL & ", '" & SqlText(JISYFDW2(36, ix)) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200108.Trim <> "", Mid(strJ200108, 1, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200108.Trim <> "", Mid(strJ200108, 3, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200108.Trim <> "", Mid(strJ200108, 5, 2), "")) & "'"

                        If strNENDO_wrk.Trim <> "" And strJ200108.Trim <> "" Then
                            strSQL = strSQL & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200108.Trim) & "'")) & "'"
                        Else
                            strSQL = strSQL & ",''"
                        End If

                        strSQL = strSQL & "," & Val(JISYFDW2(37, ix))
                        strSQL = strSQL & "," & Val(JISYFDW2(38, ix)) / 100000.0
                        strSQL = strSQL & "," & Val(JISYFDW2(39, ix))

                        ' Group 9 values, indexes 40 to 43.
                        strSQL = strSQL & ", '" & SqlText(JISYFDW2(40, ix)) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200109.Trim <> "", Mid(strJ200109, 1, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200109.Trim <> "", Mid(strJ200109, 3, 2), "")) & "'"
                        strSQL = strSQL & ",'" & SqlText(If(strJ200109.Trim <> "", Mid(strJ200109, 5, 2), "")) & "'"

                        If strNENDO_wrk.Trim <> "" And strJ200109.Trim <> "" Then
                            strSQL = strSQL & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlText(strJ200109.Trim) & "'")) & "'"
                        Else
                            strSQL = strSQL & ",''"
                        End If

                        strSQL = strSQL & "," & Val(JISYFDW2(41, ix))
                        strSQL = strSQL & "," & Val(JISYFDW2(42, ix)) / 100000.0
                        strSQL = strSQL & "," & Val(JISYFDW2(43, ix))

                        ' Values for J2201 and J2205 from indexes 44 and 45.
                        strSQL = strSQL & "," & Val(JISYFDW2(44, ix))
                        strSQL = strSQL & "," & Val(JISYFDW2(45, ix))

                        ' SEL starts at 0, the same as after an update.
                        strSQL = strSQL & "," & "0"

                        ' Creation date as culture-formatted text, followed by the closing
                        ' parenthesis.
                        strSQL = strSQL & ", '" & Date.Today & "'"
                        strSQL = strSQL & ")"

                        ' The INSERT result is not checked, so a record that inserts no row still
                        ' leaves the method returning True.
                        If dbj.ExecuteSql5(strSQL) > 0 Then
                        Else
                        End If

                    Else

' Target of the ワーク有 skip; reaching it writes nothing and moves to the next column.
SKIP01:

                    End If

                End If

            Next

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message is prefixed
            ' with the method name to show where it arose.
            Throw New Exception("DJIY06021Z11 " & ex.Message, ex)
        End Try

        ' Reached only after every column has been processed without an exception.
        myRet = True
        Return myRet

    End Function

End Class
