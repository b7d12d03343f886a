' Builds a fixed-width Shift_JIS text file at gPATH, with one CRLF-terminated record for each row
' 0 to OUTCNT of the shared JISYFDW table. For each row it picks an insurer code, writes a header
' and an 84-space filler, then adds one of eight detail layouts chosen by the record code in
' column 3. Each finished record goes into ary, and its sort-key parts go into keys1 to keys3. A
' second pass joins those parts into keys0, Array.Sort reorders ary to match, and the records are
' written in that order. Afterwards JISCNT grows by the row count, or the file is deleted when
' there were no rows.
Imports System.Text
Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjH30

    '柔整協仕様（国保・後期:冊子）

    Public Function DJOY07026F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mykey As String = ""

        'キー項目初期化
        ReDim keys0(0) : ReDim keys1(0) : ReDim keys2(0) : ReDim keys3(0) : ReDim keys4(0) : ReDim keys5(0) : ReDim ary(0)
        ' The shared key arrays are reset to a single empty element on every call. keys0 is later
        ' built by appending, so without this reset it would still hold text from an earlier call
        ' and every sort key would carry stale text in front.
        keys0(0) = "" : keys1(0) = "" : keys2(0) = "" : keys3(0) = "" : keys4(0) = "" : keys5(0) = "" : ary(0) = ""

        ' On success the function ends by returning True. Any failure is rethrown from the Catch
        ' block, so a caller never actually receives this False.
        DJOY07026F09 = False

        Dim listWriter As StreamWriter = Nothing
        Try

            Dim enc As Encoding
            ' Code page 932 is Shift_JIS. Padding below counts .NET characters, not bytes, so a
            ' double-byte character in a column makes the written record longer in bytes than its
            ' character count.
            enc = Encoding.GetEncoding(932)
            ' Passing False overwrites any existing file at gPATH rather than appending to it.
            listWriter = New StreamWriter(gPATH, False, enc)

            ' The bound is inclusive, so OUTCNT is the last row index. A value of -1 means there
            ' are no rows and the loop body never runs.
            For i As Integer = 0 To OUTCNT
                ' The lookup condition is built from column 2 as HCD and column 1 as TCD. Whatever
                ' Refer returns is treated as text, and "0" is mapped to empty on the next line.
                Dim w_OldHcd As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                If w_OldHcd = "0" Then w_OldHcd = ""
                ' The old code wins when one exists. Otherwise the row's own column 2 is used, so
                ' one of the two always feeds the key and the header.
                Dim w_Hcd As String = If(w_OldHcd <> "", w_OldHcd, JISYFDW(2, i))

                '冊子用（国保・後期高齢）
                Dim hit公費なし_1 As String = JISYFDW(140, i) + JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) _
                                                                   + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) _
                                                                   + JISYFDW(49, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) _
                                                                   + JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) _
                                                                   + JISYFDW(51, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) _
                                                                   + JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) _
                                                                   + JISYFDW(53, i) + JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)

                ' Each layout joins one column from 47 to 53 with a run of columns from 77 upward.
                ' Layout _1 also starts with column 140. Layouts _2 and _4 join the same columns
                ' in the same order, as do _5 and _7, and _6 and _8. All eight are built for every
                ' row, but only one is used.
                Dim hit公費なし_2 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) _
                                            + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) _
                                            + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i)

                Dim hit公費なし_3 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) _
                                            + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) _
                                            + JISYFDW(49, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) _
                                            + JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) _
                                            + JISYFDW(51, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) _
                                            + JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) _
                                            + JISYFDW(53, i) + JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)

                Dim hit公費なし_4 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) _
                                            + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) _
                                            + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i)

                Dim hit公費なし_5 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) _
                                            + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(49, i) + JISYFDW(93, i) _
                                            + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) _
                                            + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) _
                                            + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) _
                                            + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) _
                                            + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)

                Dim hit公費なし_6 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) _
                                  + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) _
                                  + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i)

                Dim hit公費なし_7 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) _
                                  + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(49, i) + JISYFDW(93, i) _
                                  + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) _
                                  + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) _
                                  + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) _
                                  + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) _
                                  + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)

                Dim hit公費なし_8 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) _
                                  + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) _
                                  + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i)

                ' Any layout shorter than 924 characters is padded on the right with spaces. For
                ' example, a 900-character layout gains 24 spaces. A layout longer than 924
                ' characters is left as it is and is not cut.
                If hit公費なし_1.Length < 924 Then hit公費なし_1 += New String(" "c, 924 - hit公費なし_1.Length)
                If hit公費なし_2.Length < 924 Then hit公費なし_2 += New String(" "c, 924 - hit公費なし_2.Length)
                If hit公費なし_3.Length < 924 Then hit公費なし_3 += New String(" "c, 924 - hit公費なし_3.Length)
                If hit公費なし_4.Length < 924 Then hit公費なし_4 += New String(" "c, 924 - hit公費なし_4.Length)
                If hit公費なし_5.Length < 924 Then hit公費なし_5 += New String(" "c, 924 - hit公費なし_5.Length)
                If hit公費なし_6.Length < 924 Then hit公費なし_6 += New String(" "c, 924 - hit公費なし_6.Length)
                If hit公費なし_7.Length < 924 Then hit公費なし_7 += New String(" "c, 924 - hit公費なし_7.Length)
                If hit公費なし_8.Length < 924 Then hit公費なし_8 += New String(" "c, 924 - hit公費なし_8.Length)

                ' mykey is reused across rows, so it is cleared before each record is built.
                mykey = ""

                '通し番号
                mykey += JISYFDW(0, i)

                '都道府県コード
                mykey += JISYFDW(1, i)

                '保険者コード
                mykey += Val(w_Hcd).ToString("000")

                'レコード識別項目
                mykey += JISYFDW(3, i)

                '0(8)-->77(1)
                mykey += JISYFDW(4, i)
                '78(2)
                mykey += JISYFDW(5, i)

                'FILLER
                mykey += New String(" "c, 84)

                '明細部分
                mykey += If(JISYFDW(3, i) = "01", hit公費なし_1,
                                    If(JISYFDW(3, i) = "02", hit公費なし_2,
                                    If(JISYFDW(3, i) = "03", hit公費なし_3,
                                    If(JISYFDW(3, i) = "04", hit公費なし_4,
                                    If(JISYFDW(3, i) = "05", hit公費なし_5,
                                    If(JISYFDW(3, i) = "06", hit公費なし_6,
                                    If(JISYFDW(3, i) = "07", hit公費なし_7,
                                    If(JISYFDW(3, i) = "08", hit公費なし_8,
                                    ""))))))))

                '改行コード
                mykey += vbCrLf

                ' The arrays grow by one slot per row, keeping earlier values. keys4 and keys5
                ' grow too but are never assigned here, so their new slots stay Nothing.
                ReDim Preserve keys0(i) : ReDim Preserve keys1(i) : ReDim Preserve keys2(i) : ReDim Preserve keys3(i) : ReDim Preserve keys4(i) : ReDim Preserve keys5(i) : ReDim Preserve ary(i)

                '基金コード
                keys1(i) = JISYFDW(1, i)

                '事業所コード
                keys2(i) = Val(w_Hcd).ToString("000")

                'UPDATA区分
                keys3(i) = JISYFDW(3, i)

                'ソートキー
                ary(i) = mykey

            Next

            'ソートキーの作成
            For i As Integer = 0 To OUTCNT
                ' In VB, & treats Nothing as empty text, so each key is simply keys1, keys2 and
                ' keys3 joined. For example, "13", "012" and "03" give "1301203". The insurer part
                ' is Val(...).ToString("000"): "12" becomes "012", "1234" stays "1234", and
                ' non-numeric text becomes "000".
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next

            '配列の昇順(Ascending)でソート
            Array.Sort(keys0, ary)

            'データを書き込む
            For i As Integer = 0 To OUTCNT
                ' ary is now in ascending keys0 order. Array.Sort is not stable, so rows with
                ' equal keys (same prefecture, insurer and record code) may come out in a
                ' different order than they had in JISYFDW.
                If ary(i) <> "" Then
                    listWriter.Write(ary(i))
                End If
            Next

            ' Closing flushes the buffered text to gPATH before the Finally block checks the row
            ' count and may delete the file.
            listWriter.Close()

        Catch ex As Exception
            ' The method name is added to the front of the message, and the original exception is
            ' kept as the inner exception for callers.
            Throw New Exception("DJOY07026F09 " & ex.Message, ex)

        Finally
            ' This runs whether or not writing succeeded, so the file handle is released before
            ' File.Exists and File.Delete touch the same path.
            If listWriter IsNot Nothing Then listWriter.Dispose()

            ' With no rows, StreamWriter has still created an empty file, so it is removed here
            ' rather than left at gPATH. Because this sits in Finally, the count update below also
            ' runs when an exception is being rethrown.
            If OUTCNT = -1 And File.Exists(gPATH) = True Then
                File.Delete(gPATH)
            Else
                ' The row count, OUTCNT + 1, is added to the running JISCNT total.
                JISCNT = CInt(JISCNT) + OUTCNT + 1
            End If

            If Not objReader Is Nothing Then
                objReader.Dispose()
            End If

        End Try

        ' This is reached only when nothing was thrown, since the Catch block always rethrows.
        DJOY07026F09 = True

    End Function

End Class
