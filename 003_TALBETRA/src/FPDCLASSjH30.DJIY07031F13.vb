' Loads the Y07031F records of the work array JISYFDW2 into JISY08F32. Only rows within the year
' range, with identifier 01 and with a selected insurer are taken. For each, one row with DIV 0 is
' built: J0151 comes from the work row itself, and J15xx to J45xx come from the REC 02, 04, 06 and
' 08 rows fetched through ワーク参照1. FD行登録 then updates or inserts that row by CHKKEY.
Partial Public Class FPDCLASSjH30

    '**************************************************
    '処理名：附表データ読込（様式 Y07031F、識別 01 → JISY08F32）
    '関数名：DJIY07031F13
    '処理説明：DJIY07033F13（JISY08F32C）・DJIY07035F13（JISY08F32A）と同じ並びで JISY08F32 に登録する（DIV=00）
    '          J0151 は識別 01 の行の項目 78（1/100000000）、J15xx・J25xx は REC 02・04 の 20～27、
    '          J35xx・J45xx は REC 06・08 の 18～24
    '引数　：g開始年度, g終了年度, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    '復帰値：True（ワークが無いとき False）
    '**************************************************
    Public Function DJIY07031F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Const 様式 As String = "Y07031F"
        Dim 項目() As String = {"01", "02", "03", "04", "05", "06", "08", "09"}

        If JISYFDW2 Is Nothing Then
            Return False
        End If
        Try
            For J As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The scan stops at the first column whose year slot is empty; later columns are
                ' not read.
                If JISYFDW2(0, J) Is Nothing OrElse JISYFDW2(0, J) = "" Then
                    Exit For
                End If
                Dim 年度 As Date
                If Not FD対象行(J, g開始年度, g終了年度, 様式, "01", 年度) Then
                    Continue For
                End If
                If Not ワーク有(JISYFDW2(2, J), "保険者マスタ", "HCD", "SEL=1") Then
                    Continue For
                End If

                Dim 列 As New List(Of String) From {"CHKKEY", "NENDO", "TCD", "HCD", "DIV", "J0151"}
                ' CHKKEY is the year, six zeros, the prefecture code as passed, a three-digit
                ' insurer and DIV 00. For example, 2018, "13" and insurer 5 give
                ' "20180000001300500".
                Dim 値 As New List(Of Object) From {
                    年度.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & Val(JISYFDW2(2, J)).ToString("000") & "00",
                    年度, CInt(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)), CInt(Val(JISYFDW2(2, J))), 0, FD読込値(JISYFDW2(78, J), 100000000D)}

                'REC 02,04 → J15xx,J25xx（20 から 8 項目）、REC 06,08 → J35xx,J45xx（18 から 7 項目、06 なし）
                For n As Integer = 1 To 4
                    ' n from 1 to 4 gives REC 02, 04, 06 and 08, and the column prefixes J15, J25,
                    ' J35 and J45.
                    Dim REC As String = (n * 2).ToString("00")
                    Dim 明細() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & 様式 & " AND REC=" & REC & " AND NENDO=" & JISYFDW2(0, J) & " AND TCD=" & JISYFDW2(1, J) & " AND HCD=" & JISYFDW2(2, J), J + 1)
                    ' REC 06 item 08 is the sixth value taken, so it reads 明細(18 + 5) into J3508.
                    Dim 先頭 As Integer = If(n <= 2, 20, 18)
                    Dim 位置 As Integer = 0
                    For Each k As String In 項目
                        ' The skip happens before 位置 advances, so REC 06 and 08 read seven
                        ' consecutive values with no gap.
                        If n > 2 And k = "06" Then Continue For
                        列.Add("J" & n & "5" & k)
                        値.Add(FD読込値(明細(先頭 + 位置)))
                        位置 += 1
                    Next
                Next
                列.Add("SEL")
                値.Add(0)
                列.Add("CDATE")
                値.Add(Date.Today)
                ' SEL is always written as 0 and CDATE as today, whether the row is new or
                ' updated.
                FD行登録("JISY08F32", 列, 値)
            Next
        Catch ex As Exception
            Throw New Exception("DJIY07031F13 " & ex.Message, ex)
        End Try
        Return True
    End Function

End Class
