' Writes a Shift_JIS (code page 932) file of fixed-width text records, one for each row 0 through
' OUTCNT of the shared JISYFDW table, ordered by year, insurer number and form code. Each record
' is a header made from fields 0 to 5, with the insurer number resolved through a master lookup,
' then 84 spaces, then a body chosen by form code and padded to at least 924 characters, then
' CRLF. Records and their sort keys are held in the class-level arrays ary and keys0 to keys5.
' These arrays are reset at the start and sorted together before writing. When OUTCNT is -1 the
' empty file is deleted; otherwise JISCNT grows by the number of rows.
Option Explicit On

Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True only after the file is written; any error inside is rethrown, so a caller gets
    ''' an exception rather than False.
    ''' </summary>
    Public Function DJOY07035F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim wk As String = ""
        Dim a0 As Integer

        '● 2008/03/04 2008年度の改正に伴う様式番号の追加
        Dim bd, be, bf, bg, bh, bi, bj, bk As String

        ' Resets the shared staging arrays to a single empty slot each, so rows from an earlier
        ' call do not remain; slot 0 stays empty when OUTCNT is -1.
        ReDim keys0(0), keys1(0), keys2(0), keys3(0), keys4(0), keys5(0), ary(0)
        keys0(0) = ""
        keys1(0) = "" : keys2(0) = "" : keys3(0) = "" : keys4(0) = "" : keys5(0) = ""
        ary(0) = ""

        DJOY07035F09 = False

        Dim oSWFILE As StreamWriter = Nothing
        Try

            'CSVファイルオープン
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' Passing False overwrites any existing file at gPATH, and every record is encoded
            ' with code page 932.
            oSWFILE = New StreamWriter(gPATH, False, enc)
            ' The loop runs from 0 to OUTCNT inclusive, so OUTCNT is the last row index, not the
            ' row count, and a value of -1 skips the loop entirely.
            For a0 = 0 To OUTCNT

                '********************************
                'ソートキー項目の指定と作成
                '********************************

                '保険者番号の導出（取得できない場合は所在地コード）
                Dim vHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, a0) & " and TCD=" & JISYFDW(1, a0))
                ' A lookup result of "0" is treated the same as no old code, so the fallback below
                ' applies.
                If vHCD = "0" Then vHCD = ""
                ' Uses the master's OLDHCD for this row's field 2 and year (field 1) when present,
                ' otherwise field 2 itself; the chosen value feeds both the header and the sort
                ' key.
                Dim ｴﾗｰHCD As String = If(vHCD <> "", vHCD, JISYFDW(2, a0))


                '********************************
                '任意項目のセット
                '********************************

                '様式１－１～１－６(大)
                '様式１－１
                '様式１－２
                '様式１－３
                '様式１－４
                '様式１－５
                '様式１－６
                '様式２－１(大)
                '様式２－２
                '様式２－３
                '様式２－４
                '--------------
                '様式３－１～３－10(健)
                '様式３－１
                '様式３－２
                '様式３－３
                '様式３－４
                '様式３－５
                '様式３－６
                '様式３－７
                '様式３－８
                '様式３－９
                '様式３－１０
                '--------------
                '実績月別(健診)
                '様式３－１１

                bd = JISYFDW(140, a0) & JISYFDW(47, a0) & JISYFDW(77, a0) & JISYFDW(78, a0) & JISYFDW(79, a0) & JISYFDW(80, a0) & JISYFDW(81, a0) & JISYFDW(82, a0) & JISYFDW(83, a0) & JISYFDW(84, a0) & JISYFDW(85, a0) & JISYFDW(48, a0) & JISYFDW(86, a0) & JISYFDW(87, a0) & JISYFDW(88, a0) & JISYFDW(89, a0) & JISYFDW(90, a0) & JISYFDW(91, a0) & JISYFDW(92, a0) & JISYFDW(93, a0) & JISYFDW(94, a0) & JISYFDW(49, a0) & JISYFDW(95, a0) & JISYFDW(96, a0) & JISYFDW(97, a0) & JISYFDW(98, a0) & JISYFDW(99, a0) & JISYFDW(100, a0) & JISYFDW(101, a0) & JISYFDW(102, a0) & JISYFDW(103, a0) & JISYFDW(50, a0) & JISYFDW(104, a0) & JISYFDW(105, a0) & JISYFDW(106, a0) & JISYFDW(107, a0) & JISYFDW(108, a0) & JISYFDW(109, a0) & JISYFDW(110, a0) & JISYFDW(111, a0) & JISYFDW(112, a0) & JISYFDW(51, a0) & JISYFDW(113, a0) & JISYFDW(114, a0) & JISYFDW(115, a0) & JISYFDW(116, a0) & JISYFDW(117, a0) & JISYFDW(118, a0) & JISYFDW(119, a0) & JISYFDW(120, a0) & JISYFDW(121, a0) & JISYFDW(52, a0) & JISYFDW(122, a0) & JISYFDW(123, a0) & JISYFDW(124, a0) & JISYFDW(125, a0) & JISYFDW(126, a0) & JISYFDW(127, a0) & JISYFDW(128, a0) & JISYFDW(129, a0) & JISYFDW(130, a0) & JISYFDW(53, a0) & JISYFDW(131, a0) & JISYFDW(132, a0) & JISYFDW(133, a0) & JISYFDW(134, a0) & JISYFDW(135, a0) & JISYFDW(136, a0) & JISYFDW(137, a0) & JISYFDW(138, a0) & JISYFDW(139, a0)

                ' The bodies follow a few layouts. In be and bg, fields 47 and 48 each precede
                ' nine of fields 77 to 94, and fields 95 to 102 follow. bf continues with fields
                ' 49 to 53, each before a further nine fields, up to field 139; bd is the same
                ' with field 140 in front. bh and bj use groups of eight up to field 132, while bi
                ' and bk stop at field 99 after the second group.
                be = JISYFDW(47, a0) & JISYFDW(77, a0) & JISYFDW(78, a0) & JISYFDW(79, a0) & JISYFDW(80, a0) & JISYFDW(81, a0) & JISYFDW(82, a0) & JISYFDW(83, a0) & JISYFDW(84, a0) & JISYFDW(85, a0) & JISYFDW(48, a0) & JISYFDW(86, a0) & JISYFDW(87, a0) & JISYFDW(88, a0) & JISYFDW(89, a0) & JISYFDW(90, a0) & JISYFDW(91, a0) & JISYFDW(92, a0) & JISYFDW(93, a0) & JISYFDW(94, a0) & JISYFDW(95, a0) & JISYFDW(96, a0) & JISYFDW(97, a0) & JISYFDW(98, a0) & JISYFDW(99, a0) & JISYFDW(100, a0) & JISYFDW(101, a0) & JISYFDW(102, a0)

                bf = JISYFDW(47, a0) & JISYFDW(77, a0) & JISYFDW(78, a0) & JISYFDW(79, a0) & JISYFDW(80, a0) & JISYFDW(81, a0) & JISYFDW(82, a0) & JISYFDW(83, a0) & JISYFDW(84, a0) & JISYFDW(85, a0) & JISYFDW(48, a0) & JISYFDW(86, a0) & JISYFDW(87, a0) & JISYFDW(88, a0) & JISYFDW(89, a0) & JISYFDW(90, a0) & JISYFDW(91, a0) & JISYFDW(92, a0) & JISYFDW(93, a0) & JISYFDW(94, a0) & JISYFDW(49, a0) & JISYFDW(95, a0) & JISYFDW(96, a0) & JISYFDW(97, a0) & JISYFDW(98, a0) & JISYFDW(99, a0) & JISYFDW(100, a0) & JISYFDW(101, a0) & JISYFDW(102, a0) & JISYFDW(103, a0) & JISYFDW(50, a0) & JISYFDW(104, a0) & JISYFDW(105, a0) & JISYFDW(106, a0) & JISYFDW(107, a0) & JISYFDW(108, a0) & JISYFDW(109, a0) & JISYFDW(110, a0) & JISYFDW(111, a0) & JISYFDW(112, a0) & JISYFDW(51, a0) & JISYFDW(113, a0) & JISYFDW(114, a0) & JISYFDW(115, a0) & JISYFDW(116, a0) & JISYFDW(117, a0) & JISYFDW(118, a0) & JISYFDW(119, a0) & JISYFDW(120, a0) & JISYFDW(121, a0) & JISYFDW(52, a0) & JISYFDW(122, a0) & JISYFDW(123, a0) & JISYFDW(124, a0) & JISYFDW(125, a0) & JISYFDW(126, a0) & JISYFDW(127, a0) & JISYFDW(128, a0) & JISYFDW(129, a0) & JISYFDW(130, a0) & JISYFDW(53, a0) & JISYFDW(131, a0) & JISYFDW(132, a0) & JISYFDW(133, a0) & JISYFDW(134, a0) & JISYFDW(135, a0) & JISYFDW(136, a0) & JISYFDW(137, a0) & JISYFDW(138, a0) & JISYFDW(139, a0)

                bg = JISYFDW(47, a0) & JISYFDW(77, a0) & JISYFDW(78, a0) & JISYFDW(79, a0) & JISYFDW(80, a0) & JISYFDW(81, a0) & JISYFDW(82, a0) & JISYFDW(83, a0) & JISYFDW(84, a0) & JISYFDW(85, a0) & JISYFDW(48, a0) & JISYFDW(86, a0) & JISYFDW(87, a0) & JISYFDW(88, a0) & JISYFDW(89, a0) & JISYFDW(90, a0) & JISYFDW(91, a0) & JISYFDW(92, a0) & JISYFDW(93, a0) & JISYFDW(94, a0) & JISYFDW(95, a0) & JISYFDW(96, a0) & JISYFDW(97, a0) & JISYFDW(98, a0) & JISYFDW(99, a0) & JISYFDW(100, a0) & JISYFDW(101, a0) & JISYFDW(102, a0)

                bh = JISYFDW(47, a0) & JISYFDW(77, a0) & JISYFDW(78, a0) & JISYFDW(79, a0) & JISYFDW(80, a0) & JISYFDW(81, a0) & JISYFDW(82, a0) & JISYFDW(83, a0) & JISYFDW(84, a0) & JISYFDW(48, a0) & JISYFDW(85, a0) & JISYFDW(86, a0) & JISYFDW(87, a0) & JISYFDW(88, a0) & JISYFDW(89, a0) & JISYFDW(90, a0) & JISYFDW(91, a0) & JISYFDW(92, a0) & JISYFDW(49, a0) & JISYFDW(93, a0) & JISYFDW(94, a0) & JISYFDW(95, a0) & JISYFDW(96, a0) & JISYFDW(97, a0) & JISYFDW(98, a0) & JISYFDW(99, a0) & JISYFDW(100, a0) & JISYFDW(50, a0) & JISYFDW(101, a0) & JISYFDW(102, a0) & JISYFDW(103, a0) & JISYFDW(104, a0) & JISYFDW(105, a0) & JISYFDW(106, a0) & JISYFDW(107, a0) & JISYFDW(108, a0) & JISYFDW(51, a0) & JISYFDW(109, a0) & JISYFDW(110, a0) & JISYFDW(111, a0) & JISYFDW(112, a0) & JISYFDW(113, a0) & JISYFDW(114, a0) & JISYFDW(115, a0) & JISYFDW(116, a0) & JISYFDW(52, a0) & JISYFDW(117, a0) & JISYFDW(118, a0) & JISYFDW(119, a0) & JISYFDW(120, a0) & JISYFDW(121, a0) & JISYFDW(122, a0) & JISYFDW(123, a0) & JISYFDW(124, a0) & JISYFDW(53, a0) & JISYFDW(125, a0) & JISYFDW(126, a0) & JISYFDW(127, a0) & JISYFDW(128, a0) & JISYFDW(129, a0) & JISYFDW(130, a0) & JISYFDW(131, a0) & JISYFDW(132, a0)

                bi = JISYFDW(47, a0) & JISYFDW(77, a0) & JISYFDW(78, a0) & JISYFDW(79, a0) & JISYFDW(80, a0) & JISYFDW(81, a0) & JISYFDW(82, a0) & JISYFDW(83, a0) & JISYFDW(84, a0) & JISYFDW(48, a0) & JISYFDW(85, a0) & JISYFDW(86, a0) & JISYFDW(87, a0) & JISYFDW(88, a0) & JISYFDW(89, a0) & JISYFDW(90, a0) & JISYFDW(91, a0) & JISYFDW(92, a0) & JISYFDW(93, a0) & JISYFDW(94, a0) & JISYFDW(95, a0) & JISYFDW(96, a0) & JISYFDW(97, a0) & JISYFDW(98, a0) & JISYFDW(99, a0)

                bj = JISYFDW(47, a0) & JISYFDW(77, a0) & JISYFDW(78, a0) & JISYFDW(79, a0) & JISYFDW(80, a0) & JISYFDW(81, a0) & JISYFDW(82, a0) & JISYFDW(83, a0) & JISYFDW(84, a0) & JISYFDW(48, a0) & JISYFDW(85, a0) & JISYFDW(86, a0) & JISYFDW(87, a0) & JISYFDW(88, a0) & JISYFDW(89, a0) & JISYFDW(90, a0) & JISYFDW(91, a0) & JISYFDW(92, a0) & JISYFDW(49, a0) & JISYFDW(93, a0) & JISYFDW(94, a0) & JISYFDW(95, a0) & JISYFDW(96, a0) & JISYFDW(97, a0) & JISYFDW(98, a0) & JISYFDW(99, a0) & JISYFDW(100, a0) & JISYFDW(50, a0) & JISYFDW(101, a0) & JISYFDW(102, a0) & JISYFDW(103, a0) & JISYFDW(104, a0) & JISYFDW(105, a0) & JISYFDW(106, a0) & JISYFDW(107, a0) & JISYFDW(108, a0) & JISYFDW(51, a0) & JISYFDW(109, a0) & JISYFDW(110, a0) & JISYFDW(111, a0) & JISYFDW(112, a0) & JISYFDW(113, a0) & JISYFDW(114, a0) & JISYFDW(115, a0) & JISYFDW(116, a0) & JISYFDW(52, a0) & JISYFDW(117, a0) & JISYFDW(118, a0) & JISYFDW(119, a0) & JISYFDW(120, a0) & JISYFDW(121, a0) & JISYFDW(122, a0) & JISYFDW(123, a0) & JISYFDW(124, a0) & JISYFDW(53, a0) & JISYFDW(125, a0) & JISYFDW(126, a0) & JISYFDW(127, a0) & JISYFDW(128, a0) & JISYFDW(129, a0) & JISYFDW(130, a0) & JISYFDW(131, a0) & JISYFDW(132, a0)

                bk = JISYFDW(47, a0) & JISYFDW(77, a0) & JISYFDW(78, a0) & JISYFDW(79, a0) & JISYFDW(80, a0) & JISYFDW(81, a0) & JISYFDW(82, a0) & JISYFDW(83, a0) & JISYFDW(84, a0) & JISYFDW(48, a0) & JISYFDW(85, a0) & JISYFDW(86, a0) & JISYFDW(87, a0) & JISYFDW(88, a0) & JISYFDW(89, a0) & JISYFDW(90, a0) & JISYFDW(91, a0) & JISYFDW(92, a0) & JISYFDW(93, a0) & JISYFDW(94, a0) & JISYFDW(95, a0) & JISYFDW(96, a0) & JISYFDW(97, a0) & JISYFDW(98, a0) & JISYFDW(99, a0)

                '--------------
                '様式４－１(国)
                '様式４－１

                '--------------
                '様式５－１(後)
                '様式５－１

                If bd.Length < 924 Then bd = bd + New String(" ", 924 - bd.Length)
                ' Bodies shorter than 924 characters are right-padded with spaces, while longer
                ' ones are kept whole. The length counts characters, not the bytes they occupy
                ' once encoded.
                If be.Length < 924 Then be = be + New String(" ", 924 - be.Length)
                If bf.Length < 924 Then bf = bf + New String(" ", 924 - bf.Length)
                If bg.Length < 924 Then bg = bg + New String(" ", 924 - bg.Length)
                If bh.Length < 924 Then bh = bh + New String(" ", 924 - bh.Length)
                If bi.Length < 924 Then bi = bi + New String(" ", 924 - bi.Length)
                If bj.Length < 924 Then bj = bj + New String(" ", 924 - bj.Length)
                If bk.Length < 924 Then bk = bk + New String(" ", 924 - bk.Length)

                '********************************
                '必須項目のセット
                '********************************
                wk = ""
                ' The header fields are copied exactly as stored in JISYFDW, with no padding or
                ' trimming.
                wk = wk & JISYFDW(0, a0)  '0:データレコード識別情報
                wk = wk & JISYFDW(1, a0)  '1:集計年度
                ' Val reads the leading number and ToString("000") zero-pads it. For example, "7"
                ' becomes "007" and "1234" stays "1234"; text with no leading digits becomes
                ' "000".
                wk = wk & Val(ｴﾗｰHCD).ToString("000")  '2:保険者番号
                wk = wk & JISYFDW(3, a0)  '3:様式
                wk = wk & JISYFDW(4, a0)  '4:順次番号
                wk = wk & JISYFDW(5, a0)  '5:処理年月
                ' 84 blank characters separate the header fields from the body.
                wk = wk & New String(" ", 84)

                ' Field 3 selects the body: "01" through "08" map to bd through bk in order, so a
                ' form "05" row gets bh. Any other code gets no body, leaving just the header, the
                ' spaces and the line break.
                wk = wk & If(JISYFDW(3, a0) = "01", bd, _
                      If(JISYFDW(3, a0) = "02", be, _
                      If(JISYFDW(3, a0) = "03", bf, _
                      If(JISYFDW(3, a0) = "04", bg, _
                      If(JISYFDW(3, a0) = "05", bh, _
                      If(JISYFDW(3, a0) = "06", bi, _
                      If(JISYFDW(3, a0) = "07", bj, _
                      If(JISYFDW(3, a0) = "08", bk, ""))))))))

                wk = wk & vbCrLf

                ' Grows each shared array by one slot per row, and the new slots start as Nothing.
                ' keys0, keys4 and keys5 are not filled here, and VB's & treats Nothing as empty
                ' text when the keys are joined.
                ReDim Preserve keys0(a0)
                ReDim Preserve keys1(a0)
                ReDim Preserve keys2(a0)
                ReDim Preserve keys3(a0)
                ReDim Preserve keys4(a0)
                ReDim Preserve keys5(a0)
                ReDim Preserve ary(a0)

                ' The sort key parts are the year (field 1), the padded insurer number that also
                ' appears in the header, and the form code (field 3).
                keys1(a0) = JISYFDW(1, a0)
                '● 2007/05/18 保険者番号が０のままソートされていた。
                keys2(a0) = Val(ｴﾗｰHCD).ToString("000")
                keys3(a0) = JISYFDW(3, a0)
                ary(a0) = wk

            Next

            Dim i As Integer

            ' Joins the key parts in order. For example, keys1 "A", keys2 "007" and keys3 "05"
            ' give "A00705". Because the parts have no separators, a four-digit insurer number
            ' shifts the form code and changes where the row sorts.
            For i = 0 To OUTCNT
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next

            'ソート処理　Array.Sort(キー配列, 配列a)
            Array.Sort(Of String, String)(keys0, ary)

            ' Array.Sort has already reordered ary in step with keys0 using the default string
            ' comparer. That sort is not stable, so rows with equal keys, such as the same year,
            ' insurer and form, may be written in either order.
            For i = 0 To OUTCNT
                ' Every built record ends in CRLF, so only slots that were never filled are empty
                ' and skipped.
                If ary(i) <> "" Then
                    oSWFILE.Write(ary(i))
                End If
            Next
            ' Close flushes the buffered text to the file. The writer is also disposed in Finally,
            ' so the handle is released even when an exception skips this line.
            oSWFILE.Close()

        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("DJOY07035F09 " & ex.Message, ex)
        Finally
            ' Disposing first closes the file handle before the delete below.
            If oSWFILE IsNot Nothing Then oSWFILE.Dispose()
            '該当データがない場合ファイルを削除
            If OUTCNT = -1 And File.Exists(gPATH) Then
                ' With no rows the newly created file is empty, so it is removed.
                File.Delete(gPATH)
            Else
                ' JISCNT accumulates the row count across calls; for example, OUTCNT 4 adds 5.
                ' Finally also runs while an exception is being rethrown, so the count is added
                ' then as well.
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        ' This line is reached only when nothing was thrown above.
        DJOY07035F09 = True

    End Function

End Class
