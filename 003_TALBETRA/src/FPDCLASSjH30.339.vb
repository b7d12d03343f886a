' Writes one fixed-width Shift-JIS text record per row of JISYFDW (indices 0 to OUTCNT) to gPATH,
' sorts the records, then writes them out. Each record takes a facility number from the master
' table or from column 2, then a body built from columns 47–113. Records are collected into ary
' alongside the key parts in keys1–keys3. The joined keys then drive Array.Sort so the file is
' written in key order. The finally block deletes the file when there were no rows and otherwise
' adds the row count to JISCNT.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    Public Function DJOY060043(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As OdbcDataReader = Nothing
        Dim sw As System.IO.StreamWriter = Nothing
        Dim csvRow As String = ""              'csvRow(記録1行分)
        ' Shared key and record arrays are reset to one empty slot so that nothing left over from
        ' an earlier call leaks into this sort.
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
        DJOY060043 = False
        Try

            Dim lp_enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)   'Shift-JISを指定
            ' False overwrites any existing file at gPATH.
            sw = New System.IO.StreamWriter(gPATH, False, lp_enc)                '引数のパスにファイルを書き込む
            For cnt = 0 To OUTCNT


                ' Looks up OLDHCD for this row's HCD (column 2) and TCD (column 1).
                Dim 施術機関ＳＥＱ As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, cnt) & " and TCD=" & JISYFDW(1, cnt))
                If 施術機関ＳＥＱ = "0" Then
                    施術機関ＳＥＱ = ""
                End If
                ' A stored "0" was blanked above, so the value from column 2 is used when the
                ' lookup finds no number or finds zero.
                Dim 都道府県施術所番号 As String = If(施術機関ＳＥＱ <> "", 施術機関ＳＥＱ, JISYFDW(2, cnt))

                Dim 社保 As String = JISYFDW(77, cnt) & JISYFDW(78, cnt) & JISYFDW(47, cnt) & JISYFDW(79, cnt) & JISYFDW(80, cnt) & JISYFDW(81, cnt) & JISYFDW(48, cnt) & JISYFDW(82, cnt) & JISYFDW(83, cnt) & JISYFDW(84, cnt) & JISYFDW(49, cnt) & JISYFDW(85, cnt) & JISYFDW(86, cnt) & JISYFDW(87, cnt) & JISYFDW(50, cnt) & JISYFDW(88, cnt) & JISYFDW(89, cnt) & JISYFDW(90, cnt) & JISYFDW(51, cnt) & JISYFDW(91, cnt) & JISYFDW(92, cnt) & JISYFDW(93, cnt) & JISYFDW(52, cnt) & JISYFDW(94, cnt) & JISYFDW(95, cnt) & JISYFDW(96, cnt) & JISYFDW(53, cnt) & JISYFDW(97, cnt) & JISYFDW(98, cnt) & JISYFDW(99, cnt) & JISYFDW(54, cnt) & JISYFDW(100, cnt) & JISYFDW(101, cnt) & JISYFDW(102, cnt) & JISYFDW(55, cnt) & JISYFDW(103, cnt) & JISYFDW(104, cnt) & JISYFDW(105, cnt) & JISYFDW(106, cnt) & JISYFDW(107, cnt) & JISYFDW(108, cnt) & JISYFDW(109, cnt) & JISYFDW(110, cnt)
                Dim 共済 As String = JISYFDW(77, cnt) & JISYFDW(78, cnt) & JISYFDW(47, cnt) & JISYFDW(79, cnt) & JISYFDW(80, cnt) & JISYFDW(81, cnt) & JISYFDW(48, cnt) & JISYFDW(82, cnt) & JISYFDW(83, cnt) & JISYFDW(84, cnt) & JISYFDW(49, cnt) & JISYFDW(85, cnt) & JISYFDW(86, cnt) & JISYFDW(87, cnt) & JISYFDW(50, cnt) & JISYFDW(88, cnt) & JISYFDW(89, cnt) & JISYFDW(90, cnt) & JISYFDW(51, cnt) & JISYFDW(91, cnt) & JISYFDW(92, cnt) & JISYFDW(93, cnt) & JISYFDW(52, cnt) & JISYFDW(94, cnt) & JISYFDW(95, cnt) & JISYFDW(96, cnt) & JISYFDW(53, cnt) & JISYFDW(97, cnt) & JISYFDW(98, cnt) & JISYFDW(99, cnt) & JISYFDW(54, cnt) & JISYFDW(100, cnt) & JISYFDW(101, cnt) & JISYFDW(102, cnt) & JISYFDW(55, cnt) & JISYFDW(103, cnt) & JISYFDW(104, cnt) & JISYFDW(105, cnt) & JISYFDW(106, cnt) & JISYFDW(107, cnt) & JISYFDW(108, cnt) & JISYFDW(109, cnt) & JISYFDW(110, cnt) & JISYFDW(111, cnt) & JISYFDW(112, cnt) & JISYFDW(113, cnt)

                ' Short bodies are padded with trailing spaces to 924 characters (900 characters
                ' gain 24 spaces), but longer ones are left as they are.
                If 社保.Length < 924 Then
                    社保 = 社保 & New String(CChar(" "), 924 - 社保.Length)
                End If
                If 共済.Length < 924 Then
                    共済 = 共済 & New String(CChar(" "), 924 - 共済.Length)
                End If

                csvRow = ""
                csvRow = csvRow & JISYFDW(0, cnt)  'このレコードが減会社用であることを示す。"02"固定
                csvRow = csvRow & JISYFDW(1, cnt) 'レセプト種別"1"医科、"2"歯科、"3"調剤、"4"に柔整
                ' Val then "000" gives three digits: "7" becomes "007", and an empty or
                ' non-numeric value becomes "000".
                csvRow = csvRow & Val(都道府県施術所番号).ToString("000") '都道府県連番
                csvRow = csvRow & JISYFDW(3, cnt) ' 診療年月
                csvRow = csvRow & JISYFDW(4, cnt) '施術所の種類
                csvRow = csvRow & JISYFDW(5, cnt) '開業形態
                csvRow = csvRow & New String(CChar(" "), 84) '予備
                ' Column 3 picks the body: "01" appends the 社保 layout, "02" the 共済 layout (three
                ' extra columns), and any other value appends no body.
                csvRow = csvRow & If(JISYFDW(3, cnt) = "01", 社保, If(JISYFDW(3, cnt) = "02", 共済, ""))
                csvRow = csvRow & vbCrLf

                ' ReDim Preserve grows each array to cnt+1 slots so that index cnt exists, while
                ' keeping the earlier rows.
                ReDim Preserve keys0(cnt)
                ReDim Preserve keys1(cnt)
                ReDim Preserve keys2(cnt)
                ReDim Preserve keys3(cnt)
                ReDim Preserve keys4(cnt)
                ReDim Preserve keys5(cnt)
                ReDim Preserve ary(cnt)
                keys1(cnt) = JISYFDW(1, cnt) 'レセプト種別"1"医科、"2"歯科、"3"調剤、"4"に柔整
                keys2(cnt) = Val(都道府県施術所番号).ToString("000") '都道府県連番
                keys3(cnt) = JISYFDW(3, cnt) ' 診療年月
                ary(cnt) = csvRow

            Next
            ' Builds the sort key. Only keys1–keys3 are filled, so row "4", "007", "01" sorts as
            ' "400701".
            For cnt = 0 To OUTCNT
                keys0(cnt) = keys0(cnt) & keys1(cnt)
                keys0(cnt) = keys0(cnt) & keys2(cnt)
                keys0(cnt) = keys0(cnt) & keys3(cnt)
                keys0(cnt) = keys0(cnt) & keys4(cnt)
                keys0(cnt) = keys0(cnt) & keys5(cnt)
            Next
            ' Sorts ary in step with keys0. Array.Sort is not stable, so rows with equal keys may
            ' leave in any order.
            Array.Sort(Of String, String)(keys0, ary)
            For cnt = 0 To OUTCNT
                If ary(cnt) <> "" Then
                    sw.Write(ary(cnt))
                End If
            Next
            sw.Close()
            Exit Try
        Catch ex As Exception
            ' Any failure is rethrown with the function name prefixed, so the caller never gets
            ' False back.
            Throw New Exception("DJOY060043 " & ex.Message, ex)
        Finally
            If sw IsNot Nothing Then sw.Dispose()
            ' OUTCNT = -1 means the loops never ran, so the empty file just created is deleted.
            ' Otherwise OUTCNT+1 records are added to JISCNT.
            If OUTCNT = -1 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

        Return True
    End Function


End Class
