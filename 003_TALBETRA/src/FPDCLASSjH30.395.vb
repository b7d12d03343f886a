' Writes the rows of the shared JISYFDW table, rows 0 through OUTCNT, as fixed-layout CRLF records
' into a Shift_JIS text file, ordered by year, insurer number and data type. Each row becomes a
' record in ary and a sort key in keys0, built from keys1 to keys5. The two arrays are sorted
' together, and the records are then written in key order. OUTCNT and JISYFDW must be filled
' before the call. With OUTCNT = -1 the empty file is deleted; otherwise JISCNT grows by the row
' count.
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' It returns True on completion, and any failure surfaces as an exception, so callers never
    ''' see False.
    ''' </summary>
    Function DJOY060325(ByVal g開始年度 As String,
                        ByVal g終了年度 As String,
                        ByVal gPATH As String,
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                        ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim fn_rtn As Boolean
        Dim SQLcmd As System.Data.Odbc.OdbcDataReader = Nothing

        Dim bufx As String = ""
        ' The shared arrays are reset to one empty element so that keys and records from an
        ' earlier call cannot mix with this run.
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

        fn_rtn = False

        Dim sw1 As System.IO.StreamWriter = Nothing
        Try
            '出力先は作成済みのものを指定
            Dim enc1 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' The file opens in overwrite mode, so earlier content at gPATH is replaced. Code page
            ' 932 is Shift_JIS.
            sw1 = New System.IO.StreamWriter(gPATH, False, enc1)
            For i As Integer = 0 To OUTCNT
                Dim tmp保険者番号 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                ' A lookup result of "0" counts as no result, so the row's own column 2 value is
                ' used as the insurer number.
                If tmp保険者番号 = "0" Then tmp保険者番号 = ""
                Dim strhno As String = If(tmp保険者番号 <> "", tmp保険者番号, JISYFDW(2, i))
                Dim w予防status As String = JISYFDW(77, i) & JISYFDW(27, i) & JISYFDW(78, i) & JISYFDW(28, i) & JISYFDW(7, i) & JISYFDW(8, i) & JISYFDW(29, i) & JISYFDW(79, i) & JISYFDW(30, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(47, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(48, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(49, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(50, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i)
                Dim w利用status As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(48, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(49, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i)
                Dim w給付status As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(49, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(50, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                Dim w介護status As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(48, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(49, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(67, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(68, i) & JISYFDW(114, i) & JISYFDW(69, i)

                ' Short layouts are padded with spaces to 924 characters, so 900 characters gain
                ' 24. Longer ones are not cut.
                If w予防status.Length < 924 Then w予防status += New String(" "c, 924 - w予防status.Length)
                If w利用status.Length < 924 Then w利用status += New String(" "c, 924 - w利用status.Length)
                If w給付status.Length < 924 Then w給付status += New String(" "c, 924 - w給付status.Length)
                If w介護status.Length < 924 Then w介護status += New String(" "c, 924 - w介護status.Length)
                bufx = ""
                bufx &= JISYFDW(0, i)                               'データ交換識別（Ａ、Ｃ15）
                bufx &= JISYFDW(1, i)                               '取込年度 (N04)
                ' Val takes the leading number and the format zero-pads it, so "5" becomes "005"
                ' and non-numeric text becomes "000". The same value is used as a sort key.
                bufx &= Val(strhno).ToString("000")                '保険者番号 (N03)
                bufx &= JISYFDW(3, i)                               'データ種別 (NO2)
                bufx &= JISYFDW(4, i)                               '取込月（N02）
                bufx &= JISYFDW(5, i)                               '被保険者氏名カナ
                bufx &= New String(" "c, 84)                             '被保険者男女区分～介護起因、救護の種類
                ' Data types 01 to 04 each pick one of the four column orders built above. Any
                ' other type gets no status block and a shorter record.
                bufx &= If(JISYFDW(3, i) = "01", w予防status, If(JISYFDW(3, i) = "02", w利用status, If(JISYFDW(3, i) = "03", w給付status, If(JISYFDW(3, i) = "04", w介護status, ""))))  '特定保健
                bufx &= vbCrLf

                ' Slots added here in keys0, keys4 and keys5 stay Nothing, which concatenates as
                ' an empty string below.
                ReDim Preserve keys0(i) : ReDim Preserve keys1(i) : ReDim Preserve keys2(i) : ReDim Preserve keys3(i) : ReDim Preserve keys4(i) : ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                keys1(i) = JISYFDW(1, i)                               '取込年度 (N04)
                keys2(i) = Val(strhno).ToString("000")      '保険者番号 (N03)
                keys3(i) = JISYFDW(3, i)                               'データ種別 (NO2)
                ary(i) = bufx

            Next

            For i As Integer = 0 To OUTCNT
                ' The key becomes year, then insurer number, then data type, for example "2024" &
                ' "005" & "01".
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next

            ' Array.Sort reorders ary in step with keys0. It is not a stable sort, so records with
            ' equal keys may swap places.
            Array.Sort(keys0, ary)

            For i As Integer = 0 To OUTCNT
                If ary(i) <> "" Then
                    sw1.Write(ary(i))
                End If
            Next
            sw1.Close()

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY060325" & " " & ex.Message, ex)
        Finally
            If sw1 IsNot Nothing Then sw1.Dispose()
            ' This runs after both success and failure. With no rows, the file the writer created
            ' is empty and is removed.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                'データがない場合
                System.IO.File.Delete(gPATH)
            Else
                ' The count is added even when an exception is propagating, as long as OUTCNT is
                ' not -1.
                JISCNT += OUTCNT + 1
            End If
            If SQLcmd IsNot Nothing Then SQLcmd.Dispose()
        End Try
        fn_rtn = True
        Return fn_rtn

    End Function

    '他サブルーチンで必要なﾃﾞｰﾀ台数設定
End Class
