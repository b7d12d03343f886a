' Builds a Shift_JIS fixed-width text file at gPATH with one record for each row 0 to OUTCNT of
' the shared JISYFDW table, where the first index picks a field and the second picks the row. Each
' record is a header of fields 0 to 5, then 84 spaces, then a body of joined fields chosen by the
' value of field 3. The insurer number in the header may be replaced through a master lookup.
' Records are gathered in the shared ary array, sorted by keys built in the parallel keys arrays,
' and written in key order. On success JISCNT grows by the row count, and with no rows the created
' file is removed.
Imports System.IO
Imports System.Text
Partial Public Class FPDCLASSjH30

    ''' <summary>[概要]　J030_提供データを作成する
    ''' </summary>
    ''' <param name="g開始年度">[in]処理開始年度</param>
    ''' <param name="g終了年度">[in]処理終了年度</param>
    ''' <returns>終了コード True:終了 False:例外発生</returns>
    Public Function DJOY060035(g開始年度 As String, g終了年度 As String, gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing  ''　Odbc用リーダークラス
        Dim 出力行 As String = ""               ''　CSV出力
        Dim 種別 As String
        Dim i As Integer
        Dim writer As StreamWriter = Nothing

        '種別 = 1:10本人　2:20本人　3:院内　4:院外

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

        ' The result stays False until the write completes, and the Finally block reads it to
        ' decide whether to add to JISCNT.
        DJOY060035 = False

        Try
            '出力SJISテキストエンコード
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' Code page 932 is Shift_JIS, and False overwrites any existing file at gPATH rather
            ' than appending. The file is created here even when there are no rows.
            writer = New StreamWriter(gPATH, False, enc)

            ' Rows are 0-based, so OUTCNT is the last row index and OUTCNT + 1 is the row count;
            ' OUTCNT = -1 means no rows.
            For i = 0 To OUTCNT

                Dim 新保険者番号 As String
                新保険者番号 = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                If 新保険者番号 = "0" Then
                    新保険者番号 = ""
                End If

                Dim 保険者番号 As String
                If 新保険者番号 <> "" Then
                    保険者番号 = 新保険者番号
                Else
                    保険者番号 = JISYFDW(2, i)
                End If

                ' The four candidate bodies start with the same field order. "01" runs through
                ' field 128, "02" and "03" through field 110 with identical content, and "04"
                ' through field 113. Only the one matching field 3 is used.
                Dim wk01 As String
                Dim wk02 As String
                Dim wk03 As String
                Dim wk04 As String

                '診療年月
                wk01 = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) &
                        JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) &
                        JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(54, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(55, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                        JISYFDW(105, i) & JISYFDW(56, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(57, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(58, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) &
                        JISYFDW(59, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(60, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(61, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i)

                wk02 = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) &
                        JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) &
                        JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(54, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(55, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                        JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i)

                wk03 = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) &
                        JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) &
                        JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(54, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(55, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                        JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i)

                wk04 = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) &
                        JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) &
                        JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(54, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(55, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                        JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i)

                ' Each body is right-padded with spaces to 924 characters, and a longer body is
                ' not cut. Lengths count .NET characters, so a double-byte Shift_JIS character
                ' makes the written byte length exceed 924.
                If wk01.Length < 924 Then
                    wk01 &= New String(" ", 924 - wk01.Length)
                End If
                If wk02.Length < 924 Then
                    wk02 &= New String(" ", 924 - wk02.Length)
                End If
                If wk03.Length < 924 Then
                    wk03 &= New String(" ", 924 - wk03.Length)
                End If
                If wk04.Length < 924 Then
                    wk04 &= New String(" ", 924 - wk04.Length)
                End If

                出力行 = ""

                出力行 &= JISYFDW(0, i)                     '種別コード
                出力行 &= JISYFDW(1, i)                     '区分コード
                出力行 &= Val(保険者番号).ToString("000")             '保険者番号
                出力行 &= JISYFDW(3, i)                     '診療年月コード
                出力行 &= JISYFDW(4, i)                     '入院外来コード	   
                出力行 &= JISYFDW(5, i)                     '事業所　保険者整理番号
                出力行 &= New String(" ", 84)

                ' Field 3 chooses the body. Any value other than "01" to "04" leaves the record as
                ' header, 84 spaces and line break only.
                Select Case JISYFDW(3, i)
                    Case "01"
                        出力行 &= wk01
                    Case "02"
                        出力行 &= wk02
                    Case "03"
                        出力行 &= wk03
                    Case "04"
                        出力行 &= wk04
                    Case Else
                        出力行 &= ""
                End Select

                出力行 &= vbNewLine


                ' Grow each array by one while keeping earlier entries. New elements of keys0,
                ' keys4 and keys5 stay Nothing because they are never assigned here, and & treats
                ' Nothing as an empty string in the key loop below.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                keys1(i) = JISYFDW(1, i)
                ' Val reads the leading number and ToString("000") pads it to at least three
                ' digits. For example, "7" gives "007", "1234" stays "1234", and an empty or
                ' non-numeric value gives "000". The header uses the same form, so key and record
                ' agree.
                keys2(i) = Val(保険者番号).ToString("000")
                keys3(i) = JISYFDW(3, i)

                ary(i) = 出力行

            Next

            ' The sort key is field 1, then the padded insurer number, then field 3. For example,
            ' field 1 "1", insurer "5" and field 3 "02" give "100502"; keys4 and keys5 add
            ' nothing.
            For i = 0 To OUTCNT
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next

            ' Sorts keys0 and moves the entries of ary in step, using the default
            ' culture-sensitive string comparison. Array.Sort is not stable, so rows with equal
            ' keys may come out in any order.
            Array.Sort(keys0, ary)

            For i = 0 To OUTCNT
                If ary(i) <> "" Then
                    writer.Write(ary(i))
                End If
            Next

            ' Closing here flushes the buffered text before success is flagged. The second Close
            ' in Finally has no effect on an already closed writer.
            writer.Close()
            DJOY060035 = True

        Catch ex As Exception
            ' Wraps any failure with the method name prefixed and the original as the inner
            ' exception, so the caller gets an exception rather than a False result.
            Throw New Exception("DJOY060035 " & ex.Message, ex)
        Finally
            If writer IsNot Nothing Then
                writer.Close()
            End If
            ' With no rows, the just-created empty file is deleted. Otherwise JISCNT adds the
            ' written row count, but only when the flag set after the successful Close is True.
            If OUTCNT = -1 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            ElseIf DJOY060035 Then
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so a normal return is always True.
        DJOY060035 = True

    End Function
End Class
