' Writes one fixed-width text line for each row of the class's JISYFDW table to the file at gPATH,
' encoded in code page 932. Each line has identifying header fields, 84 spaces and a 924-character
' body chosen by the form type code. The lines are sorted by prefecture, insurer number and form
' type before writing. Rows 0 through OUTCNT are read, and JISCNT keeps a running total of rows
' handled, except when OUTCNT is -1 and the empty file is removed instead.
Option Explicit On
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30
#Region "サブルーチン DJOY060223 データ項目出力(02 02 23)　介護サービス実績報告書"
    ''' <summary>
    ''' Returns True after the file is written; any failure is rethrown with the method name
    ''' prefixed, so callers get an exception rather than False.
    ''' </summary>
    Public Function DJOY060223(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                            ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim odrDR As OdbcDataReader = Nothing
        Dim WT As String = ""
        Dim i As Integer

        ' Resets the shared key and line arrays to one empty element so rows from an earlier call
        ' never reach the sort below.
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

        DJOY060223 = False

        Dim sw1 As System.IO.StreamWriter = Nothing
        Try

            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            sw1 = New System.IO.StreamWriter(gPATH, False, enc)

            For i = 0 To OUTCNT
                ' Looks up the insurer's older code in the insurer master for this insurer and
                ' prefecture; a result of "0" counts as no match, and the row's own insurer number
                ' is used.
                Dim wk As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                If wk = "0" Then wk = ""
                Dim w保険者番号 As String = If(wk <> "", wk, JISYFDW(2, i))
                Dim wREC1 As String
                Dim wREC2 As String

                ' 第一面
                wREC1 = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i)
                ' 第二面
                wREC2 = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i)
                ' Pads the body to a fixed 924 characters, so a 900-character body gets 24 spaces;
                ' a longer body is kept whole.
                If wREC1.Length < 924 Then
                    wREC1 += New String(" "c, 924 - wREC1.Length)
                End If
                If wREC2.Length < 924 Then
                    wREC2 += New String(" "c, 924 - wREC2.Length)
                End If
                WT = ""
                WT += JISYFDW(0, i)                               'レコード識別番号
                WT += JISYFDW(1, i)                               '都道府県番号
                ' Val turns the number into a Double and "000" zero-pads it, so "12" becomes
                ' "012".
                WT += Val(w保険者番号).ToString("000")            '保険者番号
                WT += JISYFDW(3, i)                               '帳票種別コード
                WT += JISYFDW(4, i)                               '取込ファイル番号
                WT += JISYFDW(5, i)                               '帳票ページ数
                WT += New String(" "c, 84)
                ' Form type "01" takes the first-side body and "02" the second-side body with its
                ' three extra fields; any other code leaves the line with the header only.
                WT += If(JISYFDW(3, i) = "01", wREC1, If(JISYFDW(3, i) = "02", wREC2, ""))
                WT += vbCrLf

                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' keys4 and keys5 are never filled, so only prefecture, insurer number and form
                ' type shape the sort key.
                keys1(i) = JISYFDW(1, i)                               '都道府県番号
                keys2(i) = Val(w保険者番号).ToString("000")            '保険者番号
                keys3(i) = JISYFDW(3, i)                          '帳票種類

                ary(i) = WT
            Next

            For i = 0 To OUTCNT
                ' Joins the parts into one key; elements left unset act as empty strings under &.
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next
            ' Sorts the lines in step with their keys, so ary ends up in key order.
            Array.Sort(keys0, ary)

            For i = 0 To OUTCNT
                If ary(i) <> "" Then
                    sw1.Write(ary(i))
                End If
            Next

            sw1.Close()

        Catch ex As Exception
            Throw New Exception("DJOY060223 " & ex.Message, ex)
        Finally
            If sw1 IsNot Nothing Then sw1.Dispose()
            ' With OUTCNT at -1 there are no rows, and the empty file just created is deleted;
            ' otherwise OUTCNT + 1 rows are added to JISCNT, which also happens when an exception
            ' was thrown.
            If OUTCNT = -1 And IO.File.Exists(gPATH) Then
                IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If Not (odrDR Is Nothing) Then
                odrDR.Dispose()
            End If
        End Try

        DJOY060223 = True

    End Function
#End Region

End Class
