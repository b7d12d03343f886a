' Turns the in-memory rows of JISYFDW into a sorted text file of fixed-layout lines. For each row
' from 0 to OUTCNT, DJOY060115 uses the insurer master's OLDHCD when there is one. It builds a
' header followed by a data block chosen by field 3. It stores each line, together with a sort
' key, in the shared arrays keys0 to keys5 and ary. The lines are then sorted by key and written
' with code page 932, and JISCNT grows by the row count, or the file is deleted when there are no
' rows.
Partial Public Class FPDCLASSjH30


#Region " 介護 療養給付費 前分離（本体） "

    ''' <summary>
    ''' Returns True once the file is written; any failure is rethrown as an Exception whose message
    ''' starts with the method name.
    ''' </summary>
    Public Function DJOY060115(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""

        'Array,初期処理
        ReDim keys0(0)
        ' Each shared array restarts with one empty slot, so keys and lines from an earlier call
        ' cannot enter this sort.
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

        DJOY060115 = False

        Dim sw As System.IO.StreamWriter = Nothing
        Try
            Dim ENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' The second argument is False, so an existing file at gPATH is overwritten rather
            ' than appended to.
            sw = New System.IO.StreamWriter(gPATH, False, ENC)

            '分離後をセット
            Dim BUNRI1 As String
            Dim BUNRI2 As String
            Dim BUNRI3 As String
            Dim BUNRI4 As String
            Dim HOKSCD As String
            ' OUTCNT is the last row index; with -1 this loop and the two loops below do nothing.
            For S As Integer = 0 To OUTCNT

                HOKSCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, S) & " and TCD=" & JISYFDW(1, S))
                ' Refer returning "0" counts as no old code, so KYOTU1 falls back to field 2; e.g.
                ' "0" with field 2 = "27" gives "27".
                If HOKSCD = "0" Then HOKSCD = ""
                Dim KYOTU1 As String = IIf(HOKSCD <> "", HOKSCD, JISYFDW(2, S))
                'グループ化項目
                '（交換符号１地方番号（02)，交換符号’２都道府県番号(02))，被保険者番号（10)，審査年（02)，審査月（02)）

                BUNRI1 = JISYFDW(77, S) & JISYFDW(78, S) & JISYFDW(47, S) & JISYFDW(79, S) & JISYFDW(80, S) & JISYFDW(81, S) & JISYFDW(48, S) & JISYFDW(82, S) & JISYFDW(83, S) & JISYFDW(84, S) & JISYFDW(49, S) & JISYFDW(85, S) & JISYFDW(86, S) & JISYFDW(87, S) & JISYFDW(50, S) & JISYFDW(88, S) & JISYFDW(89, S) & JISYFDW(90, S) & JISYFDW(51, S) & JISYFDW(91, S) & JISYFDW(92, S) & JISYFDW(93, S) & JISYFDW(52, S) & JISYFDW(94, S) & JISYFDW(95, S) & JISYFDW(96, S) & JISYFDW(53, S) & JISYFDW(97, S) & JISYFDW(98, S) & JISYFDW(99, S) & JISYFDW(54, S) & JISYFDW(100, S) & JISYFDW(101, S) & JISYFDW(102, S) & JISYFDW(55, S) & JISYFDW(103, S) & JISYFDW(104, S) & JISYFDW(105, S) & JISYFDW(106, S) & JISYFDW(107, S) & JISYFDW(108, S) & JISYFDW(109, S) & JISYFDW(110, S)
                ' BUNRI2 repeats BUNRI1; BUNRI3 and BUNRI4 leave out fields 54 and 55, and BUNRI3
                ' ends at field 104, BUNRI4 at 107.
                BUNRI2 = JISYFDW(77, S) & JISYFDW(78, S) & JISYFDW(47, S) & JISYFDW(79, S) & JISYFDW(80, S) & JISYFDW(81, S) & JISYFDW(48, S) & JISYFDW(82, S) & JISYFDW(83, S) & JISYFDW(84, S) & JISYFDW(49, S) & JISYFDW(85, S) & JISYFDW(86, S) & JISYFDW(87, S) & JISYFDW(50, S) & JISYFDW(88, S) & JISYFDW(89, S) & JISYFDW(90, S) & JISYFDW(51, S) & JISYFDW(91, S) & JISYFDW(92, S) & JISYFDW(93, S) & JISYFDW(52, S) & JISYFDW(94, S) & JISYFDW(95, S) & JISYFDW(96, S) & JISYFDW(53, S) & JISYFDW(97, S) & JISYFDW(98, S) & JISYFDW(99, S) & JISYFDW(54, S) & JISYFDW(100, S) & JISYFDW(101, S) & JISYFDW(102, S) & JISYFDW(55, S) & JISYFDW(103, S) & JISYFDW(104, S) & JISYFDW(105, S) & JISYFDW(106, S) & JISYFDW(107, S) & JISYFDW(108, S) & JISYFDW(109, S) & JISYFDW(110, S)
                BUNRI3 = JISYFDW(77, S) & JISYFDW(78, S) & JISYFDW(47, S) & JISYFDW(79, S) & JISYFDW(80, S) & JISYFDW(81, S) & JISYFDW(48, S) & JISYFDW(82, S) & JISYFDW(83, S) & JISYFDW(84, S) & JISYFDW(49, S) & JISYFDW(85, S) & JISYFDW(86, S) & JISYFDW(87, S) & JISYFDW(50, S) & JISYFDW(88, S) & JISYFDW(89, S) & JISYFDW(90, S) & JISYFDW(51, S) & JISYFDW(91, S) & JISYFDW(92, S) & JISYFDW(93, S) & JISYFDW(52, S) & JISYFDW(94, S) & JISYFDW(95, S) & JISYFDW(96, S) & JISYFDW(53, S) & JISYFDW(97, S) & JISYFDW(98, S) & JISYFDW(99, S) & JISYFDW(100, S) & JISYFDW(101, S) & JISYFDW(102, S) & JISYFDW(103, S) & JISYFDW(104, S)
                BUNRI4 = JISYFDW(77, S) & JISYFDW(78, S) & JISYFDW(47, S) & JISYFDW(79, S) & JISYFDW(80, S) & JISYFDW(81, S) & JISYFDW(48, S) & JISYFDW(82, S) & JISYFDW(83, S) & JISYFDW(84, S) & JISYFDW(49, S) & JISYFDW(85, S) & JISYFDW(86, S) & JISYFDW(87, S) & JISYFDW(50, S) & JISYFDW(88, S) & JISYFDW(89, S) & JISYFDW(90, S) & JISYFDW(51, S) & JISYFDW(91, S) & JISYFDW(92, S) & JISYFDW(93, S) & JISYFDW(52, S) & JISYFDW(94, S) & JISYFDW(95, S) & JISYFDW(96, S) & JISYFDW(53, S) & JISYFDW(97, S) & JISYFDW(98, S) & JISYFDW(99, S) & JISYFDW(100, S) & JISYFDW(101, S) & JISYFDW(102, S) & JISYFDW(103, S) & JISYFDW(104, S) & JISYFDW(105, S) & JISYFDW(106, S) & JISYFDW(107, S)

                ' Shorter blocks are right-padded to 924 characters (900 gets 24 spaces); longer
                ' ones are kept whole.
                If BUNRI1.Length < 924 Then BUNRI1 = BUNRI1 & New String(" ", 924 - BUNRI1.Length)
                If BUNRI2.Length < 924 Then BUNRI2 = BUNRI2 & New String(" ", 924 - BUNRI2.Length)
                If BUNRI3.Length < 924 Then BUNRI3 = BUNRI3 & New String(" ", 924 - BUNRI3.Length)
                If BUNRI4.Length < 924 Then BUNRI4 = BUNRI4 & New String(" ", 924 - BUNRI4.Length)

                'ソート用KEYをセット
                sSQL = ""
                sSQL = sSQL & JISYFDW(0, S)                                 'レコード識別番号 (01)
                sSQL = sSQL & JISYFDW(1, S)                                 '交換符号１地方番号(02)
                ' Val reads the leading number and the format pads it to at least three digits:
                ' "27" gives "027", "1234" stays "1234", "" gives "000".
                sSQL = sSQL & Val(KYOTU1).ToString("000")                   '交換符号２都道府県番号(02)
                sSQL = sSQL & JISYFDW(3, S)                                 '交換符号３入力年(02)
                sSQL = sSQL & JISYFDW(4, S)                                 '交換符号４入力月(02)
                sSQL = sSQL & JISYFDW(5, S)                                 '処理識別番号(01)

                '余白色々
                sSQL = sSQL & New String(" ", 84)                           '余白(84)

                'データ
                sSQL = sSQL & IIf(JISYFDW(3, S) = "01", BUNRI1, IIf(JISYFDW(3, S) = "02", BUNRI2, IIf(JISYFDW(3, S) = "03", BUNRI3, IIf(JISYFDW(3, S) = "04", BUNRI4, ""))))

                ' If field 3 is not 01 to 04, no data block was added, so the line is just the
                ' header, 84 spaces and CrLf.
                sSQL = sSQL & vbCrLf                                        'CrLf

                ' Each array grows by one slot per row; keys4 and keys5 get no values past slot 0,
                ' so they add nothing to the key.
                ReDim Preserve keys0(S)
                ReDim Preserve keys1(S)
                ReDim Preserve keys2(S)
                ReDim Preserve keys3(S)
                ReDim Preserve keys4(S)
                ReDim Preserve keys5(S)
                ReDim Preserve ary(S)

                keys1(S) = JISYFDW(1, S)
                keys2(S) = Val(KYOTU1).ToString("000")
                keys3(S) = JISYFDW(3, S)
                ary(S) = sSQL

            Next

            ' The key is field 1, the three-digit code, then field 3; e.g. "01", "027" and "02"
            ' give "0102702".
            For S As Integer = 0 To OUTCNT
                keys0(S) = keys0(S) & keys1(S)
                keys0(S) = keys0(S) & keys2(S)
                keys0(S) = keys0(S) & keys3(S)
                keys0(S) = keys0(S) & keys4(S)
                keys0(S) = keys0(S) & keys5(S)
            Next

            ' ary is reordered to follow keys0; Array.Sort is not stable, so lines with equal keys
            ' have no fixed order.
            System.Array.Sort(keys0, ary)

            For X As Integer = 0 To OUTCNT
                If ary(X) <> "" Then
                    sw.Write(ary(X))
                End If
            Next

            ' Closing here flushes buffered text before Finally disposes the writer.
            sw.Close()

        Catch ex As Exception
            Throw New Exception("DJOY060115 " & ex.Message, ex)

        Finally
            If sw IsNot Nothing Then sw.Dispose()
            ' Finally runs on failure too: with no rows the empty file is removed, otherwise
            ' JISCNT rises by OUTCNT + 1.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If DR IsNot Nothing Then
                DR.Dispose()
            End If

        End Try

        DJOY060115 = True
    End Function

#End Region
End Class
