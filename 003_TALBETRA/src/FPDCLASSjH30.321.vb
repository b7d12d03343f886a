' Writes the rows of the class-level table JISYFDW, indexed as (column, row), to a text file in
' code page 932 as fixed-layout records with one record per line. Each record is a header taken
' from the row's own columns, an insurer number looked up through Refer in 保険者マスタ, 84 spaces of
' filler, and one of seven payload layouts chosen by the record-type code in column 3. Records are
' first built into the shared array ary, with sort keys in keys0 to keys5. The two arrays are then
' sorted together and written out. The caller must set OUTCNT to the last row index beforehand,
' and JISCNT accumulates the number of rows handled across calls.
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30   '(20180424)'
    '#開始年度、終了年度、出力フォルダ、データ配列 により、実際の出力処理を実行

    Public Function DJOY060018(ByVal g開始年度 As String, _
                               ByVal g終了年度 As String, _
                               ByVal gPATH As String, _
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                               ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim READSTR As OdbcDataReader = Nothing
        Dim dummy As String = ""
        Dim sr As StreamWriter = Nothing

        ' These shared arrays must be cleared on every call because keys0 is appended to in place
        ' at the key-building loop. Without the reset, keys left over from an earlier call would
        ' be prefixed to the new ones.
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
        ' The method either returns True or throws, because the Catch rethrows. Callers therefore
        ' never actually receive this False.
        DJOY060018 = False
        Try


            ' Code page 932 is the Windows Japanese (Shift_JIS) encoding. Passing False for append
            ' makes the writer overwrite any existing file at gPATH.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            sr = New StreamWriter(gPATH, False, enc)

            ' OUTCNT is the last row index, not a count, so OUTCNT = -1 means there are no rows
            ' and this loop body never runs.
            For ii As Integer = 0 To OUTCNT
                'データ作成
                Dim cHokenjyaNo As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, ii) & " and TCD=" & JISYFDW(1, ii))
                ' A lookup result of "0" is treated the same as no mapping. In that case the row's
                ' own insurer number in column 2 is used.
                If cHokenjyaNo = "0" Then
                    cHokenjyaNo = ""
                End If
                Dim HKNJANUMBER As String = If(cHokenjyaNo <> "", cHokenjyaNo, JISYFDW(2, ii))


                ' All seven payload layouts are built for every row, although only the one
                ' matching the record type is used. Each joins columns of the same row in its own
                ' order. Layout 1_1 also takes columns 27 to 30, and layout 13_42_14 ends with
                ' columns 67 to 69.
                Dim hoge1_1 As String = JISYFDW(77, ii) & JISYFDW(27, ii) & JISYFDW(78, ii) & JISYFDW(28, ii) & JISYFDW(29, ii) & JISYFDW(79, ii) & JISYFDW(30, ii) & JISYFDW(80, ii) & JISYFDW(81, ii) & JISYFDW(47, ii) & JISYFDW(82, ii) & JISYFDW(83, ii) & JISYFDW(84, ii) & JISYFDW(85, ii) & JISYFDW(86, ii) & JISYFDW(87, ii) & JISYFDW(48, ii) & JISYFDW(88, ii) & JISYFDW(89, ii) & JISYFDW(90, ii) & JISYFDW(91, ii) & JISYFDW(92, ii) & JISYFDW(93, ii) & JISYFDW(49, ii) & JISYFDW(94, ii) & JISYFDW(95, ii) & JISYFDW(96, ii) & JISYFDW(97, ii) & JISYFDW(98, ii) & JISYFDW(99, ii) & JISYFDW(50, ii) & JISYFDW(100, ii) & JISYFDW(101, ii) & JISYFDW(102, ii) & JISYFDW(103, ii) & JISYFDW(104, ii) & JISYFDW(105, ii) & JISYFDW(51, ii) & JISYFDW(106, ii) & JISYFDW(107, ii) & JISYFDW(108, ii) & JISYFDW(109, ii) & JISYFDW(110, ii) & JISYFDW(111, ii) & JISYFDW(52, ii) & JISYFDW(112, ii) & JISYFDW(113, ii) & JISYFDW(114, ii) & JISYFDW(115, ii) & JISYFDW(116, ii) & JISYFDW(117, ii) & JISYFDW(53, ii) & JISYFDW(118, ii) & JISYFDW(119, ii) & JISYFDW(120, ii) & JISYFDW(121, ii) & JISYFDW(122, ii) & JISYFDW(123, ii) & JISYFDW(54, ii) & JISYFDW(124, ii) & JISYFDW(125, ii) & JISYFDW(126, ii) & JISYFDW(127, ii) & JISYFDW(128, ii) & JISYFDW(129, ii) & JISYFDW(55, ii) & JISYFDW(130, ii) & JISYFDW(131, ii) & JISYFDW(132, ii) & JISYFDW(133, ii) & JISYFDW(134, ii) & JISYFDW(135, ii)
                Dim hoge1_2 As String = JISYFDW(47, ii) & JISYFDW(77, ii) & JISYFDW(78, ii) & JISYFDW(79, ii) & JISYFDW(80, ii) & JISYFDW(81, ii) & JISYFDW(82, ii) & JISYFDW(48, ii) & JISYFDW(83, ii) & JISYFDW(84, ii) & JISYFDW(85, ii) & JISYFDW(86, ii) & JISYFDW(87, ii) & JISYFDW(88, ii) & JISYFDW(49, ii) & JISYFDW(89, ii) & JISYFDW(90, ii) & JISYFDW(91, ii) & JISYFDW(92, ii) & JISYFDW(93, ii) & JISYFDW(94, ii) & JISYFDW(50, ii) & JISYFDW(95, ii) & JISYFDW(96, ii) & JISYFDW(97, ii) & JISYFDW(98, ii) & JISYFDW(99, ii) & JISYFDW(100, ii) & JISYFDW(51, ii) & JISYFDW(101, ii) & JISYFDW(102, ii) & JISYFDW(103, ii) & JISYFDW(104, ii) & JISYFDW(105, ii) & JISYFDW(106, ii) & JISYFDW(52, ii) & JISYFDW(107, ii) & JISYFDW(108, ii) & JISYFDW(109, ii) & JISYFDW(110, ii) & JISYFDW(111, ii) & JISYFDW(112, ii) & JISYFDW(113, ii) & JISYFDW(114, ii) & JISYFDW(115, ii) & JISYFDW(116, ii) & JISYFDW(117, ii) & JISYFDW(118, ii) & JISYFDW(119, ii) & JISYFDW(120, ii) & JISYFDW(121, ii) & JISYFDW(122, ii) & JISYFDW(123, ii) & JISYFDW(124, ii)
                Dim hoge3_1 As String = JISYFDW(77, ii) & JISYFDW(78, ii) & JISYFDW(47, ii) & JISYFDW(79, ii) & JISYFDW(80, ii) & JISYFDW(81, ii) & JISYFDW(82, ii) & JISYFDW(83, ii) & JISYFDW(84, ii) & JISYFDW(48, ii) & JISYFDW(85, ii) & JISYFDW(86, ii) & JISYFDW(87, ii) & JISYFDW(88, ii) & JISYFDW(89, ii) & JISYFDW(90, ii) & JISYFDW(49, ii) & JISYFDW(91, ii) & JISYFDW(92, ii) & JISYFDW(93, ii) & JISYFDW(94, ii) & JISYFDW(95, ii) & JISYFDW(96, ii) & JISYFDW(50, ii) & JISYFDW(97, ii) & JISYFDW(98, ii) & JISYFDW(99, ii) & JISYFDW(100, ii) & JISYFDW(101, ii) & JISYFDW(102, ii) & JISYFDW(51, ii) & JISYFDW(103, ii) & JISYFDW(104, ii) & JISYFDW(105, ii) & JISYFDW(106, ii) & JISYFDW(107, ii) & JISYFDW(108, ii) & JISYFDW(52, ii) & JISYFDW(109, ii) & JISYFDW(110, ii) & JISYFDW(111, ii) & JISYFDW(112, ii) & JISYFDW(113, ii) & JISYFDW(114, ii) & JISYFDW(53, ii) & JISYFDW(115, ii) & JISYFDW(116, ii) & JISYFDW(117, ii) & JISYFDW(118, ii) & JISYFDW(119, ii) & JISYFDW(120, ii) & JISYFDW(54, ii) & JISYFDW(121, ii) & JISYFDW(122, ii) & JISYFDW(123, ii) & JISYFDW(124, ii) & JISYFDW(125, ii) & JISYFDW(126, ii) & JISYFDW(55, ii) & JISYFDW(127, ii) & JISYFDW(128, ii) & JISYFDW(129, ii) & JISYFDW(130, ii) & JISYFDW(131, ii) & JISYFDW(132, ii)
                Dim hoge5_40 As String = JISYFDW(47, ii) & JISYFDW(77, ii) & JISYFDW(78, ii) & JISYFDW(79, ii) & JISYFDW(80, ii) & JISYFDW(81, ii) & JISYFDW(82, ii) & JISYFDW(48, ii) & JISYFDW(83, ii) & JISYFDW(84, ii) & JISYFDW(85, ii) & JISYFDW(86, ii) & JISYFDW(87, ii) & JISYFDW(88, ii) & JISYFDW(49, ii) & JISYFDW(89, ii) & JISYFDW(90, ii) & JISYFDW(91, ii) & JISYFDW(92, ii) & JISYFDW(93, ii) & JISYFDW(94, ii) & JISYFDW(50, ii) & JISYFDW(95, ii) & JISYFDW(96, ii) & JISYFDW(97, ii) & JISYFDW(98, ii) & JISYFDW(99, ii) & JISYFDW(100, ii) & JISYFDW(51, ii) & JISYFDW(101, ii) & JISYFDW(102, ii) & JISYFDW(103, ii) & JISYFDW(104, ii) & JISYFDW(105, ii) & JISYFDW(106, ii) & JISYFDW(52, ii) & JISYFDW(107, ii) & JISYFDW(108, ii) & JISYFDW(109, ii) & JISYFDW(110, ii) & JISYFDW(111, ii) & JISYFDW(112, ii) & JISYFDW(113, ii)
                Dim hoge6_4_5 As String = JISYFDW(77, ii) & JISYFDW(78, ii) & JISYFDW(79, ii) & JISYFDW(80, ii) & JISYFDW(81, ii) & JISYFDW(82, ii) & JISYFDW(83, ii) & JISYFDW(84, ii) & JISYFDW(85, ii) & JISYFDW(86, ii) & JISYFDW(87, ii) & JISYFDW(88, ii) & JISYFDW(89, ii) & JISYFDW(47, ii) & JISYFDW(90, ii) & JISYFDW(91, ii) & JISYFDW(92, ii) & JISYFDW(93, ii) & JISYFDW(94, ii) & JISYFDW(95, ii) & JISYFDW(48, ii) & JISYFDW(96, ii) & JISYFDW(97, ii) & JISYFDW(98, ii) & JISYFDW(99, ii) & JISYFDW(100, ii) & JISYFDW(101, ii) & JISYFDW(49, ii) & JISYFDW(102, ii) & JISYFDW(103, ii) & JISYFDW(104, ii) & JISYFDW(105, ii) & JISYFDW(106, ii) & JISYFDW(107, ii) & JISYFDW(50, ii) & JISYFDW(108, ii) & JISYFDW(109, ii) & JISYFDW(110, ii) & JISYFDW(111, ii) & JISYFDW(112, ii) & JISYFDW(113, ii) & JISYFDW(51, ii) & JISYFDW(114, ii) & JISYFDW(115, ii) & JISYFDW(116, ii) & JISYFDW(117, ii) & JISYFDW(118, ii) & JISYFDW(119, ii) & JISYFDW(52, ii) & JISYFDW(120, ii) & JISYFDW(121, ii) & JISYFDW(122, ii) & JISYFDW(123, ii) & JISYFDW(124, ii) & JISYFDW(125, ii) & JISYFDW(53, ii) & JISYFDW(126, ii) & JISYFDW(127, ii) & JISYFDW(128, ii) & JISYFDW(129, ii) & JISYFDW(130, ii) & JISYFDW(131, ii) & JISYFDW(54, ii) & JISYFDW(132, ii) & JISYFDW(133, ii) & JISYFDW(134, ii) & JISYFDW(135, ii) & JISYFDW(136, ii) & JISYFDW(137, ii)
                Dim hoge7_8_9_10_11_12 As String = JISYFDW(47, ii) & JISYFDW(77, ii) & JISYFDW(78, ii) & JISYFDW(79, ii) & JISYFDW(80, ii) & JISYFDW(81, ii) & JISYFDW(82, ii) & JISYFDW(83, ii) & JISYFDW(84, ii) & JISYFDW(85, ii) & JISYFDW(86, ii) & JISYFDW(87, ii) & JISYFDW(88, ii) & JISYFDW(89, ii) & JISYFDW(90, ii) & JISYFDW(91, ii) & JISYFDW(92, ii) & JISYFDW(93, ii) & JISYFDW(94, ii) & JISYFDW(95, ii) & JISYFDW(96, ii) & JISYFDW(48, ii) & JISYFDW(97, ii) & JISYFDW(98, ii) & JISYFDW(99, ii) & JISYFDW(100, ii) & JISYFDW(101, ii) & JISYFDW(102, ii) & JISYFDW(49, ii) & JISYFDW(103, ii) & JISYFDW(104, ii) & JISYFDW(105, ii) & JISYFDW(106, ii) & JISYFDW(107, ii) & JISYFDW(108, ii) & JISYFDW(50, ii) & JISYFDW(109, ii) & JISYFDW(110, ii) & JISYFDW(111, ii) & JISYFDW(112, ii) & JISYFDW(113, ii) & JISYFDW(114, ii) & JISYFDW(51, ii) & JISYFDW(115, ii) & JISYFDW(116, ii) & JISYFDW(117, ii) & JISYFDW(118, ii) & JISYFDW(119, ii) & JISYFDW(120, ii) & JISYFDW(52, ii) & JISYFDW(121, ii) & JISYFDW(122, ii) & JISYFDW(123, ii) & JISYFDW(124, ii) & JISYFDW(125, ii) & JISYFDW(126, ii) & JISYFDW(53, ii) & JISYFDW(127, ii) & JISYFDW(128, ii) & JISYFDW(129, ii) & JISYFDW(130, ii) & JISYFDW(131, ii) & JISYFDW(132, ii) & JISYFDW(54, ii) & JISYFDW(133, ii) & JISYFDW(134, ii) & JISYFDW(135, ii) & JISYFDW(136, ii) & JISYFDW(137, ii) & JISYFDW(138, ii)
                Dim hoge13_42_14 As String = JISYFDW(47, ii) & JISYFDW(77, ii) & JISYFDW(78, ii) & JISYFDW(79, ii) & JISYFDW(80, ii) & JISYFDW(81, ii) & JISYFDW(82, ii) & JISYFDW(48, ii) & JISYFDW(83, ii) & JISYFDW(84, ii) & JISYFDW(85, ii) & JISYFDW(86, ii) & JISYFDW(87, ii) & JISYFDW(88, ii) & JISYFDW(89, ii) & JISYFDW(90, ii) & JISYFDW(91, ii) & JISYFDW(92, ii) & JISYFDW(93, ii) & JISYFDW(94, ii) & JISYFDW(95, ii) & JISYFDW(96, ii) & JISYFDW(97, ii) & JISYFDW(98, ii) & JISYFDW(99, ii) & JISYFDW(100, ii) & JISYFDW(101, ii) & JISYFDW(102, ii) & JISYFDW(103, ii) & JISYFDW(67, ii) & JISYFDW(104, ii) & JISYFDW(105, ii) & JISYFDW(68, ii) & JISYFDW(106, ii) & JISYFDW(69, ii)

                '#データ全項目長に満たない場合は半角スペースをPAD追加
                If hoge1_1.Length < 924 Then hoge1_1 = hoge1_1 + New String(" "c, 924 - hoge1_1.Length)
                ' Each payload is right-padded with spaces to 924 characters, and longer payloads
                ' are left as they are. For example, a 900-character payload gets 24 spaces.
                ' Length counts characters, not bytes, so any double-byte characters make the
                ' encoded payload wider than 924 bytes.
                If hoge1_2.Length < 924 Then hoge1_2 = hoge1_2 + New String(" "c, 924 - hoge1_2.Length)
                If hoge3_1.Length < 924 Then hoge3_1 = hoge3_1 + New String(" "c, 924 - hoge3_1.Length)
                If hoge5_40.Length < 924 Then hoge5_40 = hoge5_40 + New String(" "c, 924 - hoge5_40.Length)
                If hoge6_4_5.Length < 924 Then hoge6_4_5 = hoge6_4_5 + New String(" "c, 924 - hoge6_4_5.Length)
                If hoge7_8_9_10_11_12.Length < 924 Then hoge7_8_9_10_11_12 = hoge7_8_9_10_11_12 + New String(" "c, 924 - hoge7_8_9_10_11_12.Length)
                If hoge13_42_14.Length < 924 Then hoge13_42_14 = hoge13_42_14 + New String(" "c, 924 - hoge13_42_14.Length)


                ' dummy is rebuilt from empty for each row and ends up holding one complete output
                ' line.
                dummy = ""
                dummy = dummy & JISYFDW(0, ii) '#データ区分
                dummy = dummy & JISYFDW(1, ii) '#都道府県番号
                ' Val parses the leading number and the format pads it to at least three digits.
                ' For example, "7" becomes "007" and a non-numeric value becomes "000". The format
                ' does not cap the width, so 1234 stays "1234".
                dummy = dummy & Val(HKNJANUMBER).ToString("000")             '#保険者番号
                dummy = dummy & JISYFDW(3, ii)                               '#レコード種別
                dummy = dummy & JISYFDW(4, ii) '#空白（共通編集）
                dummy = dummy & JISYFDW(5, ii) '#監査管理番号

                ' A fixed block of 84 spaces always separates the header from the payload.
                dummy = dummy & New String(" "c, 84)

                ' A record type other than "01" to "07" gets an empty payload, so that line holds
                ' only the header and the filler.
                dummy = dummy & If(JISYFDW(3, ii) = "01", hoge1_1,
                    If(JISYFDW(3, ii) = "02", hoge1_2,
                    If(JISYFDW(3, ii) = "03", hoge3_1,
                    If(JISYFDW(3, ii) = "04", hoge5_40,
                    If(JISYFDW(3, ii) = "05", hoge6_4_5,
                    If(JISYFDW(3, ii) = "06", hoge7_8_9_10_11_12, If(JISYFDW(3, ii) = "07", hoge13_42_14, ""))))))) '#保険者性情報

                ' vbNewLine is CR+LF. It is the only record separator, because Write adds none.
                dummy = dummy & vbNewLine

                ' The arrays grow by one slot per row and keep earlier entries. keys0, keys4 and
                ' keys5 are not assigned here, so their new slots stay Nothing, which the &
                ' operator treats as an empty string when the keys are joined.
                ReDim Preserve keys0(ii)
                ReDim Preserve keys1(ii)
                ReDim Preserve keys2(ii)
                ReDim Preserve keys3(ii)
                ReDim Preserve keys4(ii)
                ReDim Preserve keys5(ii)
                ReDim Preserve ary(ii)
                'ソート作成
                keys1(ii) = JISYFDW(1, ii)
                ' The sort key uses the same three-digit formatting as the output field, so
                ' ordering follows the printed insurer number.
                keys2(ii) = Val(HKNJANUMBER).ToString("000")
                keys3(ii) = JISYFDW(3, ii)
                ary(ii) = dummy
            Next ii

            ' The sort key is prefecture, insurer number and record type joined as strings. For
            ' example, prefecture "13", insurer "005" and type "02" give "1300502".
            For ii As Integer = 0 To OUTCNT
                keys0(ii) = keys0(ii) & keys1(ii)
                keys0(ii) = keys0(ii) & keys2(ii)
                keys0(ii) = keys0(ii) & keys3(ii)
                keys0(ii) = keys0(ii) & keys4(ii)
                keys0(ii) = keys0(ii) & keys5(ii)
            Next ii

            ' Array.Sort(keys, items) reorders ary in step with keys0 using the default string
            ' comparison. The sort is not stable, so rows with identical keys can come out in any
            ' relative order.
            Array.Sort(keys0, ary)

            For ii As Integer = 0 To OUTCNT
                ' Entries that are empty strings are not written. Built rows always end with
                ' CR+LF, so none of them is empty.
                If ary(ii) <> "" Then
                    sr.Write(ary(ii))
                End If
            Next ii

            ' Close flushes the buffered text to disk. The Dispose in Finally then has nothing
            ' left to do on this path.
            sr.Close()

        Catch ex As Exception
            ' The exception is rethrown with the method name prefixed to its message, and the
            ' original is kept as the inner exception.
            Throw New Exception("DJOY060018 " + ex.Message, ex)
        Finally
            ' The Finally block runs on both success and failure.
            If IsNothing(sr) = False Then sr.Dispose()
            ' When there are no rows, the StreamWriter has already created an empty file, so that
            ' file is deleted rather than left behind.
            If OUTCNT = -1 And File.Exists(gPATH) = True Then
                File.Delete(gPATH)
            Else
                ' The row count OUTCNT + 1 is added to JISCNT, for example 5 when OUTCNT is 4.
                ' Because this sits in Finally, the count is added even when writing failed.
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If IsNothing(READSTR) = False Then READSTR.Dispose()
        End Try
        ' This line is reached only when no exception was thrown.
        DJOY060018 = True

    End Function

End Class
