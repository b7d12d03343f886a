Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.IO
Imports System.Text
Imports DORNENIA_DSP.UT.FileUt


Partial Public Class FPDCLASSjH30

    '介護交換情報ファイルの読み込み　JISYFDW2

    Public Function DJIY06011104(ByVal gFILE As String) As Boolean '成功すればTrue
        DJIY06011104 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            'テキストファイルの存在確認を行う
            If File.Exists(gFILE) = False Then
                DJIY06011104 = False
                Exit Try
            End If


            Dim VBparts() As String
            Dim XR As String = ""

            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)
            Dim reader As New System.IO.StreamReader(gFILE, enc)
            Dim tempData1 As String = reader.ReadToEnd()
            Dim num As Integer = 0
            Dim rsu As Integer = -1

            Dim NA As Integer

            reader.Close()
            ' Only CRLF separates lines. A trailing CRLF leaves a final empty element, which both
            ' passes skip.
            VBparts = Split(tempData1, vbCrLf) '行に分割する

            NA = 0
            For ia = 0 To VBparts.Length - 1
                Select Case VBparts(ia) <> ""
                    Case True
                        ' A non-empty line shorter than 9 characters throws here, and the whole
                        ' read returns False.
                        Select Case VBparts(ia).Substring(7, 2)
                            Case "05", "06", "07", "08", "09", "10", "11", "12"
                                NA += 1
                        End Select
                End Select
            Next

            ' With no matching records the table is left untouched and the read still counts as
            ' success.
            Select Case NA
                Case Is = 0 ' レコードがなければ
                    DJIY06011104 = True
                    Exit Try
            End Select
            '提供年月日単位で異なる変数

            Select Case JISYFDW2 Is Nothing
                Case Is = True
                    ' ReDim Preserve can only resize the last dimension, so records run along the
                    ' second dimension and the 201 fields along the first.
                    ReDim JISYFDW2(200, NA - 1)
                    wKEEP = -1
                    num = 0
                Case Else
                    ' New records are appended after existing ones. For example, 3 loaded columns
                    ' and NA = 2 give num = 3 and fill columns 3 and 4.
                    num = JISYFDW2.GetLength(1)
                    ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + NA)
                    wKEEP = num
            End Select


            For ia = 0 To VBparts.Length - 1
                Select Case VBparts(ia) <> ""
                    Case False
                        ' Empty lines are skipped, including the one a final CRLF leaves.
                        Continue For
                End Select
                XR = VBparts(ia)
                ' "実際の文字列"

                Select Case XR.Substring(7, 2)

                    Case "05", "06", "07", "08", "09", "10", "11", "12"
                        rsu += 1

                        ' ReDim leaves new slots as Nothing, so each field of the column is set to
                        ' "" first. Field 7 stays "".
                        For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(j, rsu + num) = ""
                        Next
                        XR = PadNameField(XR, enc)
                        JISYFDW2(0, rsu + num) = XR.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '0 提供年月
                        JISYFDW2(1, rsu + num) = XR.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '1 保険者番号
                        JISYFDW2(2, rsu + num) = XR.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '2 交換情報識別番号
                        JISYFDW2(3, rsu + num) = XR.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '8 レコード種別
                        JISYFDW2(4, rsu + num) = XR.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '9 被保険者番号
                        JISYFDW2(5, rsu + num) = XR.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '15 被保険者状態区分
                        JISYFDW2(6, rsu + num) = XR.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '16 認定審査会意見

                        'レコード種別単位で異なる変数
                        JISYFDW2(8, rsu + num) = XR.Substring(100, 13).TrimEnd
                        ' Fields 8 to 32 are only trimmed, without the character stripping applied
                        ' to fields 0 to 6. A line needs at least 425 bytes.
                        JISYFDW2(9, rsu + num) = XR.Substring(113, 13).TrimEnd
                        JISYFDW2(10, rsu + num) = XR.Substring(126, 13).TrimEnd
                        JISYFDW2(11, rsu + num) = XR.Substring(139, 13).TrimEnd
                        JISYFDW2(12, rsu + num) = XR.Substring(152, 13).TrimEnd
                        JISYFDW2(13, rsu + num) = XR.Substring(165, 13).TrimEnd
                        JISYFDW2(14, rsu + num) = XR.Substring(178, 13).TrimEnd
                        JISYFDW2(15, rsu + num) = XR.Substring(191, 13).TrimEnd
                        JISYFDW2(16, rsu + num) = XR.Substring(204, 13).TrimEnd
                        JISYFDW2(17, rsu + num) = XR.Substring(217, 13).TrimEnd
                        JISYFDW2(18, rsu + num) = XR.Substring(230, 13).TrimEnd
                        JISYFDW2(19, rsu + num) = XR.Substring(243, 13).TrimEnd
                        JISYFDW2(20, rsu + num) = XR.Substring(256, 13).TrimEnd
                        JISYFDW2(21, rsu + num) = XR.Substring(269, 13).TrimEnd
                        JISYFDW2(22, rsu + num) = XR.Substring(282, 13).TrimEnd
                        JISYFDW2(23, rsu + num) = XR.Substring(295, 13).TrimEnd
                        JISYFDW2(24, rsu + num) = XR.Substring(308, 13).TrimEnd
                        JISYFDW2(25, rsu + num) = XR.Substring(321, 13).TrimEnd
                        JISYFDW2(26, rsu + num) = XR.Substring(334, 13).TrimEnd
                        JISYFDW2(27, rsu + num) = XR.Substring(347, 13).TrimEnd
                        JISYFDW2(28, rsu + num) = XR.Substring(360, 13).TrimEnd
                        JISYFDW2(29, rsu + num) = XR.Substring(373, 13).TrimEnd
                        JISYFDW2(30, rsu + num) = XR.Substring(386, 13).TrimEnd
                        JISYFDW2(31, rsu + num) = XR.Substring(399, 13).TrimEnd
                        JISYFDW2(32, rsu + num) = XR.Substring(412, 13).TrimEnd
                End Select
            Next

            ' If no record is stored, rsu stays -1 and the result is False, although the table
            ' was already enlarged.
            If rsu >= 0 Then DJIY06011104 = True
            Exit Try ' 正しく終了した場合

        Catch e As Exception
            ' The table is put back as it was before the call.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY06011104 = False
        Finally

        End Try

    End Function


End Class
