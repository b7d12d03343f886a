' Builds a fixed-width text file at gPATH in Shift_JIS (code page 932) from the rows 0 to OUTCNT
' of the shared JISYFDW array, one line per row. Each line is a 100-column header followed by one
' of eight monthly data layouts, chosen by the row's list-type field (3). Rows are gathered into
' the shared key and record arrays, sorted by a composite key, and written in that order. The
' Finally block deletes the output file when there are no rows, and otherwise adds the row count
' to JISCNT. The function returns True on success, and on failure it rethrows with its own name
' prefixed.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' JOY07032F09.CSV の作成
    ''' </summary>
    ''' <param name="gPATH">出力先パス</param>
    Public Function DJOY07032F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim reader As OdbcDataReader = Nothing
        Dim stb As String = ""


        ' Resets the shared sort-key and record arrays to one empty element each, so leftovers
        ' from a previous call cannot be sorted into this file.
        ReDim keys0(0)          'ソート用キー * パス
        ReDim keys1(0)          'ソート用キー * 年
        ReDim keys2(0)          'ソート用キー * 保険者コード
        ReDim keys3(0)          'ソート用キー * リスト表区分
        ReDim keys4(0)          'ソート用キー * レコード
        ReDim keys5(0)          'ソート用キー * 月

        ReDim ary(0)            'データ列を想定

        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        ' Stays False unless control reaches RET1. On an exception the function rethrows instead
        ' of returning.
        DJOY07032F09 = False

        Dim sw As System.IO.StreamWriter = Nothing
        Try


            ' Code page 932 is Shift_JIS, so every record and the padding spaces are encoded that
            ' way. False overwrites any existing file.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            sw = New System.IO.StreamWriter(gPATH, False, enc)


            'データ行編集・出力
            For i As Integer = 0 To OUTCNT


                '保険者ランダムファイルに同じ新保険者コードがあればそれを優先する
                Dim AtHokCode__ As String = Me.Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                ' A looked-up value of "0" means there is no mapping. Empty and "0" both fall back
                ' to the row's own insurer code in field 2.
                If AtHokCode__ = "0" Then
                    AtHokCode__ = ""
                End If
                Dim 出力保険者コード As String
                If AtHokCode__ <> "" Then
                    出力保険者コード = AtHokCode__
                Else
                    出力保険者コード = JISYFDW(2, i)
                End If

                ' Each ymd string joins fields in the order one list type needs. Fields 47–53 each
                ' open a block of following fields. ymd1 is field 140 followed by exactly the ymd3
                ' sequence, which uses blocks of nine fields (77–85, 86–94, … 131–139).
                Dim ymd1 As String = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                ' ymd2 and ymd4 are built from the same fields: 47, 77–85, 48, then 86–102 with no
                ' further block markers.
                Dim ymd2 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                Dim ymd3 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                Dim ymd4 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                ' ymd5 and ymd7 are identical and use blocks of eight fields (77–84, 85–92, …
                ' 125–132) after markers 47–53.
                Dim ymd5 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                ' ymd6 and ymd8 are identical: 47, 77–84, 48, then 85–99.
                Dim ymd6 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)
                Dim ymd7 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim ymd8 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)

                'レコードの長さを924バイトにするため、スペースを追加する
                If ymd1.Length < 924 Then
                    ' Pads to 924 characters so that, after the 100-column header, a line reaches
                    ' column 1024. For example, a 900-character string gets 24 spaces. Length
                    ' counts characters, and a string already at 924 or longer is left unchanged.
                    ymd1 &= New String(CType(" ", Char), 924 - ymd1.Length)
                End If
                If ymd2.Length < 924 Then
                    ymd2 &= New String(CType(" ", Char), 924 - ymd2.Length)
                End If
                If ymd3.Length < 924 Then
                    ymd3 &= New String(CType(" ", Char), 924 - ymd3.Length)
                End If
                If ymd4.Length < 924 Then
                    ymd4 &= New String(CType(" ", Char), 924 - ymd4.Length)
                End If
                If ymd5.Length < 924 Then
                    ymd5 &= New String(CType(" ", Char), 924 - ymd5.Length)
                End If
                If ymd6.Length < 924 Then
                    ymd6 &= New String(CType(" ", Char), 924 - ymd6.Length)
                End If
                If ymd7.Length < 924 Then
                    ymd7 &= New String(CType(" ", Char), 924 - ymd7.Length)
                End If
                If ymd8.Length < 924 Then
                    ymd8 &= New String(CType(" ", Char), 924 - ymd8.Length)
                End If


                stb = ""
                ' The header keeps the column positions in the trailing comments only if each
                ' JISYFDW field already has the width its range implies. Only the insurer number
                ' and the spare area are sized here.
                stb &= JISYFDW(0, i)                                '契約識別子1   01
                stb &= JISYFDW(1, i)                                '契約識別子2   02-04
                ' Val turns the code into a number and "000" left-pads it to three digits. For
                ' example, "7" becomes "007" and "12" becomes "012". A non-numeric code gives
                ' "000".
                stb &= Val(出力保険者コード).ToString("000")        '保険者番号    05-07
                stb &= JISYFDW(3, i)                                'リスト表区分  08-09
                stb &= JISYFDW(4, i)                                'データ年月    10-15
                stb &= JISYFDW(5, i)                                'ﾁｪｯｸﾃﾞｰﾀ･ｴﾗｰ 16
                ' Spare area: 84 spaces covering columns 17 to 100.
                stb &= New String(CType(" ", Char), 84)             '予備1 ･ 予備２ 17-100

                ' Maps list type "01"–"08" to ymd1–ymd8. Any other value appends nothing, so that
                ' line ends right after the header.
                stb &= If(JISYFDW(3, i) = "01", ymd1,
                        If(JISYFDW(3, i) = "02", ymd2,
                        If(JISYFDW(3, i) = "03", ymd3,
                        If(JISYFDW(3, i) = "04", ymd4,
                        If(JISYFDW(3, i) = "05", ymd5,
                        If(JISYFDW(3, i) = "06", ymd6,
                        If(JISYFDW(3, i) = "07", ymd7,
                        If(JISYFDW(3, i) = "08", ymd8, "")))))))) '月資料データ  101-1024

                ' Every record carries its own line break, which is why the write loop uses Write
                ' rather than WriteLine.
                stb &= vbNewLine

                ' The arrays grow by one slot per row, ending with OUTCNT+1 elements to match the
                ' row loop. New slots start as Nothing.
                ReDim Preserve keys0(i)    '配列の要素数変更
                ReDim Preserve keys1(i)    '配列の要素数変更
                ReDim Preserve keys2(i)    '配列の要素数変更
                ReDim Preserve keys3(i)    '配列の要素数変更
                ReDim Preserve keys4(i)    '配列の要素数変更
                ReDim Preserve keys5(i)    '配列の要素数変更
                ReDim Preserve ary(i)    '配列の要素数変更

                ' Only keys1–keys3 are filled. keys4 and keys5 stay Nothing.
                keys1(i) = JISYFDW(1, i)                  '年
                keys2(i) = Val(出力保険者コード).ToString("000")  '保険者番号
                keys3(i) = JISYFDW(3, i)                  'リスト表区分
                ary(i) = stb                                'データ列

            Next

            'キー結合
            For i As Integer = 0 To OUTCNT
                ' The sort key is field 1, then the three-digit insurer number, then the list
                ' type. For example, "ABC" + "007" + "03" gives "ABC00703". keys4 and keys5 add
                ' nothing, because joining Nothing with & yields an empty string in VB. Array.Sort
                ' then reorders ary in step with keys0 using the default string comparer. Rows
                ' with equal keys have no guaranteed relative order.
                keys0(i) &= keys1(i)
                keys0(i) &= keys2(i)
                keys0(i) &= keys3(i)
                keys0(i) &= keys4(i)
                keys0(i) &= keys5(i)
            Next

            'ソート
            Array.Sort(keys0, ary)

            'データ書込
            For i As Integer = 0 To OUTCNT
                ' Skips empty slots, such as the initial ary(0) when no row was added.
                If ary(i) <> "" Then
                    sw.Write(ary(i))
                End If
            Next

            ' Close flushes the buffered writer before the Finally block runs its Dispose and its
            ' possible file check.
            sw.Close()

            ' Jumps past the Catch to the line that sets True. The Finally block still runs on the
            ' way out.
            GoTo RET1

        Catch ex As Exception

            ' Wraps the error with the function name and keeps the original as the inner
            ' exception.
            Throw New Exception("DJOY07032F09 " & ex.Message, ex)

        Finally
            If sw IsNot Nothing Then sw.Dispose()
            ' With OUTCNT = -1 no row was written, so the empty file the writer created is removed
            ' and JISCNT is left unchanged.
            If OUTCNT = -1 And IO.File.Exists(gPATH) Then
                IO.File.Delete(gPATH)
            Else
                ' Adds this file's row count to the running total. For example, OUTCNT = 4 adds 5.
                JISCNT += OUTCNT + 1
            End If
            If reader IsNot Nothing Then reader.Dispose()

        End Try
RET1:

        ' Reached only through the GoTo, after the Finally block has run.
        DJOY07032F09 = True

    End Function

End Class
