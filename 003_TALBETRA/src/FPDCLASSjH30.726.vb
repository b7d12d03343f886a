' Writes one fixed-layout Shift-JIS text file at gPATH from the class-level JISYFDW table, one
' CRLF-terminated line per record index 0 through OUTCNT, so JISYFDW and OUTCNT must be filled
' before DJOY0801F10 is called. For each record it resolves the insurer code through Refer against
' 保険者マスタ, builds a header, and appends one of nine body layouts chosen by JISYFDW(3, i). All lines
' are staged in the class-level ary array with sort keys in keys0 to keys5, sorted by key, then
' written. Afterwards the file is removed if there were no records; otherwise the shared counter
' JISCNT is advanced. Errors are rethrown with the function name prefixed, so a caller sees True
' or an exception.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' JYFDW"DJOY080110.txt"編集
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gPATH"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ"></param>
    Public Function DJOY0801F10(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim iODBCRS1 As Odbc.OdbcDataReader = Nothing

        Dim 旧保険者番号 As String
        Dim DATASTR As String = ""

        Dim ir As Integer

        ' ReDim without Preserve discards whatever the shared arrays held from an earlier call;
        ' keys0(0) must start as "" because the loop's ReDim Preserve keeps element 0 and each key
        ' is later built by appending to it, so a stale value would become a prefix of the first
        ' key.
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

        ' Stays False only until the end of the Try; because the Catch rethrows, the function
        ' either returns True or throws.
        DJOY0801F10 = False

        Dim destination As System.IO.StreamWriter = Nothing
        Try
            'ファイルオープン(出力)
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' False overwrites any existing file; code page 932 is Shift-JIS, so a full-width
            ' character takes two bytes on disk while String.Length below counts it as one.
            destination = New System.IO.StreamWriter(gPATH, False, enc)

            ' Inclusive upper bound: OUTCNT = 4 processes five records, OUTCNT = -1 processes
            ' none.
            For i As Integer = 0 To OUTCNT

                '旧保険者番号取得
                Dim wk As String
                ' HCD is matched against column 2 of the record and TCD against column 1.
                wk = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i)) ' HCD＝住所地特例者も検索対象とする
                ' A "0" result is treated like no result, so the next line falls back to the
                ' record's own column 2 code.
                If wk = "0" Then wk = ""

                旧保険者番号 = If(wk <> "", wk, JISYFDW(2, i))

                '様式No.
                Dim データ1 As String = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) &
                JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) &
                JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) &
                JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) &
                JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) &
                JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) &
                JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)

                ' Body variants interleave columns 47 to 53 between runs of later columns: データ3 is
                ' 47, 77–85, 48, 86–94, and so on up to 53, 131–139, and データ1 is that same
                ' sequence with column 140 in front. データ2 here stops after column 102 and has no
                ' column 49.
                Dim データ2 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) &
                JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)

                Dim データ3 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) &
                JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) &
                JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) &
                JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) &
                JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) &
                JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) &
                JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)

                ' Same column sequence as データ2.
                Dim データ4 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) &
                JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)

                ' Uses runs of eight instead of nine: 47, 77–84, 48, 85–92, 49, and so on up to
                ' 53, 125–132.
                Dim データ5 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) &
                JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) &
                JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) &
                JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) &
                JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) &
                JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) &
                JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)

                ' Columns 47, 77–84, 48, then 85–99 with no further separator columns.
                Dim データ6 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) &
                JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)

                ' Same column sequence as データ5.
                Dim データ7 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) &
                JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) &
                JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) &
                JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) &
                JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) &
                JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) &
                JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)

                ' Same column sequence as データ6.
                Dim データ8 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) &
                JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)

                ' Only columns 47 and 77, so this body is mostly padding.
                Dim データ9 As String = JISYFDW(47, i) & JISYFDW(77, i)

                ' Right-pads each body to 924 characters; a body already longer is left as is, not
                ' truncated. For example, a 10-character データ9 gets 914 spaces. Counts are in
                ' characters, so the byte width in code page 932 grows by one for each full-width
                ' character.
                If データ1.Length < 924 Then
                    データ1 = データ1 & New String(" "c, 924 - データ1.Length)
                End If
                If データ2.Length < 924 Then
                    データ2 = データ2 & New String(" "c, 924 - データ2.Length)
                End If
                If データ3.Length < 924 Then
                    データ3 = データ3 & New String(" "c, 924 - データ3.Length)
                End If
                If データ4.Length < 924 Then
                    データ4 = データ4 & New String(" "c, 924 - データ4.Length)
                End If
                If データ5.Length < 924 Then
                    データ5 = データ5 & New String(" "c, 924 - データ5.Length)
                End If
                If データ6.Length < 924 Then
                    データ6 = データ6 & New String(" "c, 924 - データ6.Length)
                End If
                If データ7.Length < 924 Then
                    データ7 = データ7 & New String(" "c, 924 - データ7.Length)
                End If
                If データ8.Length < 924 Then
                    データ8 = データ8 & New String(" "c, 924 - データ8.Length)
                End If
                If データ9.Length < 924 Then
                    データ9 = データ9 & New String(" "c, 924 - データ9.Length)
                End If

                DATASTR = ""
                ' Header: columns 0 and 1, the resolved insurer code, then columns 3, 4 and 5,
                ' followed by 84 spaces before the body.
                DATASTR = DATASTR & JISYFDW(0, i) '	1	ﾚｺｰﾄ区分①
                DATASTR = DATASTR & JISYFDW(1, i) '	2	ﾚｺｰﾄ区分②
                ' Val reads the leading numeric part, and "000" pads to at least three digits:
                ' "12" gives "012", "1234" stays "1234", and a non-numeric code gives "000".
                DATASTR = DATASTR & Val(旧保険者番号).ToString("000") '	5	保険者（支部）コード①
                DATASTR = DATASTR & JISYFDW(3, i) '	2	保険者（支部）コード②
                DATASTR = DATASTR & JISYFDW(4, i) '	2	様式番号
                DATASTR = DATASTR & JISYFDW(5, i) '	6	様式枝番
                DATASTR = DATASTR & New String(" "c, 84)
                ' Exact string match on column 3: "1" or " 1" falls to Case Else, so that line
                ' carries only the header, the filler and CRLF.
                Select Case JISYFDW(3, i)
                    Case "01"
                        DATASTR = DATASTR & データ1 '	924	様式データ
                    Case "02"
                        DATASTR = DATASTR & データ2
                    Case "03"
                        DATASTR = DATASTR & データ3
                    Case "04"
                        DATASTR = DATASTR & データ4
                    Case "05"
                        DATASTR = DATASTR & データ5
                    Case "06"
                        DATASTR = DATASTR & データ6
                    Case "07"
                        DATASTR = DATASTR & データ7
                    Case "08"
                        DATASTR = DATASTR & データ8
                    Case "09"
                        DATASTR = DATASTR & データ9
                    Case Else
                        DATASTR = DATASTR & ""
                End Select
                DATASTR = DATASTR & vbCrLf

                ' Grows the shared arrays to i + 1 elements each pass, keeping earlier entries;
                ' new String elements start as Nothing, which & treats as empty. keys0, keys4 and
                ' keys5 receive no values here.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                keys1(i) = JISYFDW(1, i)
                keys2(i) = Val(旧保険者番号).ToString("000")
                keys3(i) = JISYFDW(3, i)
                ary(i) = DATASTR

            Next

            ' Builds each sort key from column 1, the formatted insurer code and column 3; with
            ' keys4 and keys5 empty, a record with values "1", "012" and "03" gets the key
            ' "101203".
            For ir = 0 To OUTCNT
                keys0(ir) = keys0(ir) & keys1(ir)
                keys0(ir) = keys0(ir) & keys2(ir)
                keys0(ir) = keys0(ir) & keys3(ir)
                keys0(ir) = keys0(ir) & keys4(ir)
                keys0(ir) = keys0(ir) & keys5(ir)
            Next

            ' Reorders ary in step with keys0 using the default string comparison; Array.Sort is
            ' not stable, so lines with equal keys may come out in any order.
            Array.Sort(keys0, ary)

            For ir = 0 To OUTCNT
                ' Entries built in the loop always end in CRLF, so only an element the loop never
                ' filled can be empty.
                If ary(ir) <> "" Then destination.Write(ary(ir))
            Next

            ' Flushes the buffered lines here; the Dispose in Finally also closes the writer when
            ' an exception skipped this line.
            destination.Close()

        Catch ex As Exception
            ' The prefix names the failing function, and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOY0801F10 " & ex.Message, ex)
        Finally
            If destination IsNot Nothing Then destination.Dispose()
            ' Runs after success or after an exception. When there are no records, the file just
            ' created is deleted. Otherwise JISCNT grows by OUTCNT + 1: five for five
            ' records.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If iODBCRS1 IsNot Nothing Then
                iODBCRS1.Dispose()
            End If
        End Try

        ' Reached only when nothing was thrown.
        DJOY0801F10 = True
    End Function
End Class
