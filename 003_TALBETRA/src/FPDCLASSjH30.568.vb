' Writes the rows held in JISYFDW, columns 0 to OUTCNT, to a Shift_JIS text file as fixed-width
' records, one per line ending in CRLF. For each row it picks a sending insurer number and builds
' a header from fields 0 to 5 plus 84 spaces. It then appends a body whose field order depends on
' the form number in field 3. The finished lines go into the class-level array ary, with a
' matching sort key in keys0 built from keys1 to keys5, and Array.Sort reorders ary by those keys
' before anything is written. JISYFDW and OUTCNT must be filled before the call, and JISCNT
' accumulates the row count across calls.
Option Strict Off
Imports System
Imports System.Data.OleDb
Imports System.Text

Partial Public Class FPDCLASSjH30

    '通常 -----------------------------------------------------------------------
    '(A.産保連毎の解消サービス管理保険者のみが対象とならないもの)
    '---------------------------------------------------------------------------
    Public Function DJOY07024F09(ByVal g開始年度 As String _
                                , ByVal g終了年度 As String _
                                , ByVal gPATH As String _
                                , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                                , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim 出力データ As String = ""
        Dim i As Integer 'ループカウンタ
        Dim ix As Integer 'ループカウンタ1
        Dim 旧保険者 As String
        Dim 送信保険者 As String

        ' The key arrays and ary are class fields; resetting each to a single empty element clears
        ' whatever a previous call left, so stale lines are not sorted or written together with
        ' this call's rows.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)

        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        ' The caller only ever gets True: any failure is rethrown from the Catch block, so the
        ' method either reaches the True assignment at its end or raises an exception.
        DJOY07024F09 = False

        Dim writer As System.IO.StreamWriter = Nothing
        Try


            'SJISで書き込む
            Dim sjisEnc As Encoding = Encoding.GetEncoding(932)
            ' Passing False overwrites any existing file at gPATH rather than appending. Code page
            ' 932 is Shift_JIS, so the widths below count characters, and a line's byte length
            ' grows with any double-byte text it holds.
            writer = New System.IO.StreamWriter(gPATH, False, sjisEnc)

            'データ行の書き込み
            For i = 0 To OUTCNT

                '出力
                '保険者別にしない必要がある
                '前処理のJISYFDWと書き込みデータは同じでＯＫ
                ''-----------------------------------
                旧保険者 = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                ' Refer reads OLDHCD from the insurer master for this row's HCD (field 2) and TCD
                ' (field 1). A result of "0" is handled the same as an empty one, meaning no old
                ' code; when an old code exists it replaces field 2 as the insurer that is written
                ' and sorted on.
                If 旧保険者 = "0" Then
                    旧保険者 = ""
                End If
                If 旧保険者 <> "" Then
                    送信保険者 = 旧保険者
                Else
                    送信保険者 = JISYFDW(2, i)
                End If
                '------------------------------

                Dim 内容１ As String = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) _
                & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) _
                & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) _
                & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) _
                & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) _
                & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) _
                & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) _
                & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) _
                & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) _
                & JISYFDW(138, i) & JISYFDW(139, i)
                ' Bodies for forms 02 to 08 start at field 47 and draw on fields 47 to 53 and 77
                ' onward, in different orders and lengths. Forms 02 and 04 build the same
                ' sequence, as do 05 and 07, and 06 and 08; form 01 is the only body led by field
                ' 140.
                Dim 内容２１ As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) _
                & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) _
                & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                ' Form 03 uses the same field sequence as form 01, minus the leading field 140.
                Dim 内容２２ As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) _
                & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) _
                & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) _
                & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) _
                & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) _
                & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) _
                & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                Dim 内容２３ As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) _
                & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) _
                & JISYFDW(102, i)
                Dim 内容２４ As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) _
                & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) _
                & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) _
                & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim 内容２５ As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) _
                & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)
                Dim 内容２６ As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) _
                & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) _
                & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) _
                & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) _
                & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim 内容２７ As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) _
                & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)

                ' Each body is padded with spaces to at least 924 characters, and a longer body is
                ' left as is rather than cut. For example, a 900-character body gets 24 spaces
                ' added.
                If 内容１.Length < 924 Then
                    内容１ += New String(" ", 924 - 内容１.Length)
                End If
                If 内容２１.Length < 924 Then
                    内容２１ += New String(" ", 924 - 内容２１.Length)
                End If
                If 内容２２.Length < 924 Then
                    内容２２ += New String(" ", 924 - 内容２２.Length)
                End If
                If 内容２３.Length < 924 Then
                    内容２３ += New String(" ", 924 - 内容２３.Length)
                End If
                If 内容２４.Length < 924 Then
                    内容２４ += New String(" ", 924 - 内容２４.Length)
                End If
                If 内容２５.Length < 924 Then
                    内容２５ += New String(" ", 924 - 内容２５.Length)
                End If
                If 内容２６.Length < 924 Then
                    内容２６ += New String(" ", 924 - 内容２６.Length)
                End If
                If 内容２７.Length < 924 Then
                    内容２７ += New String(" ", 924 - 内容２７.Length)
                End If

                出力データ = ""
                出力データ = 出力データ + JISYFDW(0, i) '0:レコード区分
                出力データ = 出力データ + JISYFDW(1, i) '1:データ識別番号
                出力データ = 出力データ + Val(送信保険者).ToString("000") '2:保険者番号
                出力データ = 出力データ + JISYFDW(3, i) '3:様式番号
                出力データ = 出力データ + JISYFDW(4, i) '4:版数
                出力データ = 出力データ + JISYFDW(5, i) '5:事業所番号
                出力データ = 出力データ + New String(" ", 84)

                ' Field 3 selects the body: 01 uses 内容１, and 02 to 08 use 内容２１ to 内容２７ in order.
                ' Any other value leaves only the header and CRLF, so that line is still stored,
                ' sorted, written and counted.
                Select Case JISYFDW(3, i)
                    Case "01"
                        出力データ = 出力データ + 内容１
                    Case "02"
                        出力データ = 出力データ + 内容２１
                    Case "03"
                        出力データ = 出力データ + 内容２２
                    Case "04"
                        出力データ = 出力データ + 内容２３
                    Case "05"
                        出力データ = 出力データ + 内容２４
                    Case "06"
                        出力データ = 出力データ + 内容２５
                    Case "07"
                        出力データ = 出力データ + 内容２６
                    Case "08"
                        出力データ = 出力データ + 内容２７
                    Case Else
                        出力データ = 出力データ + ""
                End Select
                出力データ = 出力データ + vbCrLf
                'データ数だけ繰り返し
                ReDim Preserve keys0(i)
                ' ary and each key array grow to i + 1 elements with earlier entries kept, so
                ' after the loop they all hold OUTCNT + 1 entries. Array.Sort needs this, because
                ' it rejects an items array shorter than its keys array.
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' Only keys1 to keys3 are set. The new slots of keys4 and keys5 stay Nothing,
                ' which VB string concatenation treats as an empty string, so they add nothing to
                ' the key.
                keys1(i) = JISYFDW(1, i)
                ' Val turns the insurer text into a number and ToString("000") pads it to three
                ' digits: "27" gives "027", "1234" stays "1234", and text that Val cannot read as
                ' a number becomes "000". The header uses the same expression, so the key matches
                ' what is written.
                keys2(i) = Val(送信保険者).ToString("000")
                keys3(i) = JISYFDW(3, i)

                ary(i) = 出力データ
            Next
            'ソートキーの連結
            For ix = 0 To OUTCNT
                ' The parts are joined with no separator. Data identification "A1", insurer "027"
                ' and form "02" give the key "A102702", so rows group cleanly by each part only
                ' when field 1 has the same width in every row.
                keys0(ix) = keys0(ix) + keys1(ix)
                keys0(ix) = keys0(ix) + keys2(ix)
                keys0(ix) = keys0(ix) + keys3(ix)
                keys0(ix) = keys0(ix) + keys4(ix)
                keys0(ix) = keys0(ix) + keys5(ix)
            Next

            '対象処理件数分を並び替える
            Array.Sort(keys0, ary)

            '並び替えた順にデータを取り出す
            '対象処理件数分を書き込む
            For ix = 0 To OUTCNT
                ' Array.Sort reordered ary in step with keys0, so lines come out in ascending key
                ' order under the default string comparison. Rows with equal keys are not
                ' guaranteed to keep their original relative order.
                If ary(ix) <> "" Then
                    writer.Write(ary(ix))
                End If
            Next

            ' Close flushes the buffered text to the file; setting writer to Nothing stops the
            ' Finally block from disposing it a second time.
            writer.Close()
            writer = Nothing


        Catch ex As Exception
            ' The caller sees the method name in front of the original message, with the original
            ' exception kept as InnerException. The Finally block still runs before control leaves
            ' the method.
            Throw New Exception("DJOY07024F09 " + ex.Message, ex)
        Finally
            ' The writer is still set here only when an exception came before Close; disposing it
            ' releases the file handle.
            If writer IsNot Nothing Then writer.Dispose()

            ' This also runs when writing failed. With no rows, the StreamWriter has already
            ' created an empty file, so that file is deleted. Otherwise OUTCNT + 1 is added to JISCNT,
            ' even after a failure partway through.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                '全体のダウンロード件数
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If DR IsNot Nothing Then DR.Dispose()
        End Try
        ' Reached only when the Try block finished without an exception.
        DJOY07024F09 = True
    End Function
End Class
