' Writes a fixed-layout text file in code page 932 from the rows held column-by-row in JISYFDW,
' where OUTCNT is the last row index and -1 means no rows. Each row becomes one CRLF-terminated
' record whose tail is chosen by the row's type code in field 3. Records are collected into the
' shared ary array alongside composite sort keys, sorted together, then written in key order.
' After the write the shared JISCNT total grows by the number of rows, or the file is deleted when
' there were none.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.Odbc


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Only the output path is read among the parameters; every record field comes from JISYFDW and
    ''' the master lookup done through Refer. Any exception is rethrown with the function name
    ''' prefixed, so a caller sees either True or an exception.
    ''' </summary>
    Public Function DJOY060215(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbRead As OdbcDataReader = Nothing

        '変換
        Dim JISKOJIN As String
        Dim JISKOUSE As String
        Dim JISKOUIK As String
        Dim JISKOHOK As String
        Dim JISREC As String = ""

        ' The key and record arrays are class fields, so they are reset to one empty slot each
        ' call to drop rows left from an earlier run before being regrown per row below.
        keys0 = New String(0) {}
        keys1 = New String(0) {}
        keys2 = New String(0) {}
        keys3 = New String(0) {}
        keys4 = New String(0) {}
        keys5 = New String(0) {}
        ary = New String(0) {}
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        DJOY060215 = False

        Dim st As StreamWriter = Nothing
        Try

            Dim enc As System.Text.Encoding
            ' Code page 932 is the Japanese Shift-JIS encoding; the 924-character padding below
            ' counts characters, not the bytes this encoding writes.
            enc = System.Text.Encoding.GetEncoding(932)
            st = New StreamWriter(gPATH, False, enc)
            For j As Integer = 0 To OUTCNT

                '旧保険者番号に変換
                Dim old As String
                ' A stored former insurer number replaces the current one from field 2, and a
                ' stored "0" is treated as no former number.
                old = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, j) & " and TCD=" & JISYFDW(1, j))
                If old = "0" Then old = ""
                Dim JISHCD0 As String
                JISHCD0 = IIf(old <> "", old, JISYFDW(2, j))

                '抽出データセット
                JISKOJIN = JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(47, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(48, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(49, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(50, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(51, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(52, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(53, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(54, j) & JISYFDW(100, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(55, j) & JISYFDW(103, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) & JISYFDW(109, j) & JISYFDW(110, j)

                ' Both this body and the one above are built from the same column sequence; the
                ' two that follow each omit some columns, for example 54 and 55.
                JISKOUSE = JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(47, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(48, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(49, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(50, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(51, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(52, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(53, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(54, j) & JISYFDW(100, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(55, j) & JISYFDW(103, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) & JISYFDW(109, j) & JISYFDW(110, j)

                JISKOUIK = JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(47, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(48, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(49, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(50, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(51, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(52, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(53, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(104, j)

                JISKOHOK = JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(47, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(48, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(49, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(50, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(51, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(52, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(53, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j)

                ' Short bodies are right-padded with spaces to 924 characters, so 900 characters
                ' gain 24; longer ones are kept whole, not cut.
                If JISKOJIN.Length < 924 Then JISKOJIN = JISKOJIN & New String(" ", 924 - JISKOJIN.Length)
                If JISKOUSE.Length < 924 Then JISKOUSE = JISKOUSE & New String(" ", 924 - JISKOUSE.Length)
                If JISKOUIK.Length < 924 Then JISKOUIK = JISKOUIK & New String(" ", 924 - JISKOUIK.Length)
                If JISKOHOK.Length < 924 Then JISKOHOK = JISKOHOK & New String(" ", 924 - JISKOHOK.Length)

                'ファイル作成
                JISREC = ""
                JISREC = JISREC & JISYFDW(0, j)
                JISREC = JISREC & JISYFDW(1, j)
                ' Val turns the insurer number into a number and it is written as three digits, so
                ' "7" becomes "007" and an empty value becomes "000".
                JISREC = JISREC & Val(JISHCD0).ToString("000")
                JISREC = JISREC & JISYFDW(3, j)
                JISREC = JISREC & JISYFDW(4, j)
                JISREC = JISREC & JISYFDW(5, j)
                JISREC = JISREC & New String(" ", 84)
                ' Type "01" appends the first body, "02" the second, "03" the third and "04" the
                ' fourth; any other code leaves the record with no body. IIf evaluates all four
                ' bodies whatever the code.
                JISREC = JISREC & IIf(JISYFDW(3, j) = "01", JISKOJIN, IIf(JISYFDW(3, j) = "02", JISKOUSE, IIf(JISYFDW(3, j) = "03", JISKOUIK, IIf(JISYFDW(3, j) = "04", JISKOHOK, ""))))
                JISREC = JISREC & vbCrLf

                ' Each array grows by one slot per row, so index j lines up with row j; keys0,
                ' keys4 and keys5 get no value here and add nothing to the key.
                ReDim Preserve keys0(j)
                ReDim Preserve keys1(j)
                ReDim Preserve keys2(j)
                ReDim Preserve keys3(j)
                ReDim Preserve keys4(j)
                ReDim Preserve keys5(j)
                ReDim Preserve ary(j)
                keys1(j) = JISYFDW(1, j)
                keys2(j) = Val(JISHCD0).ToString("000")
                keys3(j) = JISYFDW(3, j)
                ary(j) = JISREC

            Next

            ' Sort key = field 1 + three-digit insurer number + type code; for example "13" +
            ' "007" + "02" gives "1300702".
            For j As Integer = 0 To OUTCNT
                keys0(j) = keys0(j) & keys1(j)
                keys0(j) = keys0(j) & keys2(j)
                keys0(j) = keys0(j) & keys3(j)
                keys0(j) = keys0(j) & keys4(j)
                keys0(j) = keys0(j) & keys5(j)
            Next

            ' Sorting the keys reorders ary in step, so records come out ascending by key; rows
            ' sharing a key have no guaranteed order.
            Array.Sort(keys0, ary)

            For j As Integer = 0 To OUTCNT
                ' Only non-empty records are written, which skips the single empty slot left by
                ' the reset when the array was not regrown.
                If ary(j) <> "" Then
                    st.Write(ary(j))
                End If
            Next

            st.Close()

        Catch ex As Exception
            Throw New Exception("DJOY060215 " & ex.Message, ex)
        Finally
            If st IsNot Nothing Then st.Dispose()
            ' With no rows the loops never run and an empty file was created, so it is removed.
            If OUTCNT = -1 And File.Exists(gPATH) = True Then

                File.Delete(gPATH)
            Else
                ' OUTCNT is a last index, so OUTCNT + 1 rows were written, for example 5 when
                ' OUTCNT is 4.
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If dbRead IsNot Nothing Then
                dbRead.Dispose()
            End If
        End Try

        DJOY060215 = True
    End Function
End Class
