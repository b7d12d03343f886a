' Shared helpers for the FD export and import routines. On the export side, FD数値, FD符号付 and FD文字10
' turn database values into fixed-width text. On the import side, FD対象行 filters the rows of the
' work array JISYFDW2, FD読込値 parses their numbers, and 附表事業名取得 looks up business names. FD行登録
' writes one row by CHKKEY as an update or an insert, and 附表明細読込 chains these steps to turn each
' work row into one table row per DIV. All SQL goes through FD照会, which binds values to the ?
' marks in order.
Partial Public Class FPDCLASSjH30

    '**************************************************
    'ＦＤ出力・読込の共通部品（DJOY070411F03, DJOY060111Z, DJIY07031F13, DJIY07035F12, DJIY08021F12 が使う）
    '**************************************************

    '値を ? のパラメタで渡して SQL を実行する（dbj は OdbcDbIf または OdbcDbIf2）
    Private Function FD照会(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        ' dbj is cast on every call; an object of any other type makes the cast throw.
        Return CType(dbj, OdbcDbIf2).ExecuteParam(sql, values)
    End Function

    'NULL は 0
    Private Shared Function FD数値(ByVal 値 As Object) As Decimal
        ' Unlike 数値 in ClsSumm, a blank string is not mapped to 0 here, and CDec throws on it.
        If 値 Is Nothing OrElse IsDBNull(値) Then Return 0D
        Return CDec(値)
    End Function

    '符号付き 13 桁：符号（0 または -）＋絶対値 12 桁　例 -1234 → "-000000001234"
    '倍率 100000 は率の項目（小数 5 桁を整数にする）
    Private Shared Function FD符号付(ByVal 値 As Object, Optional ByVal 倍率 As Decimal = 1D) As String
        ' The multiplier is applied before rounding: 0.123456 × 100000 = 12345.6, which the format
        ' below rounds to 12346.
        Dim d As Decimal = FD数値(値) * 倍率
        ' Zero gets the sign "0". A magnitude of 10^12 or more gives more than 12 digits and
        ' widens the field.
        Return If(d >= 0, "0", "-") & Math.Abs(d).ToString("000000000000")
    End Function

    '読込んだ数字の項目（Val と同じく数字でなければ 0）。率は 除数 で割る（小数 5 桁）
    Private Shared Function FD読込値(ByVal 値 As String, Optional ByVal 除数 As Decimal = 1D) As Decimal
        ' Val stops at the first non-numeric character, so "12a" reads as 12 and "" as 0. For
        ' example, "12345" with 除数 100000 gives 0.12345.
        Return CDec(Val(値)) / 除数
    End Function

    '文字 10 桁：バイト数が 10 未満なら空白で埋める（長いものはそのまま）
    Private Shared Function FD文字10(ByVal 値 As Object) As String
        Dim s As String = If(値 Is Nothing OrElse IsDBNull(値), "", CStr(値))
        Return If(LenB(s) < 10, s & New String(" "c, 10 - LenB(s)), s)
    End Function

    '附表事業名の中名称（区分=2）。無ければ ""
    Private Function 附表事業名取得(ByVal 年度 As Date, ByVal CD As String) As String
        Dim dt As DataTable = FD照会("SELECT 中名称 FROM 附表事業名 WHERE NENDO = ? AND 区分 = 2 AND CD = ?", 年度, CD)
        ' Only the first returned row is used. A null 中名称 gives "", the same as no row.
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return ""
        Return CStr(dt.Rows(0)(0))
    End Function

    'CHKKEY の行があれば UPDATE、無ければ INSERT（列(0) は CHKKEY）。TUKI は NULL
    Private Sub FD行登録(ByVal テーブル As String, ByVal 列 As List(Of String), ByVal 値 As List(Of Object))
        ' Rows are matched only on 値(0), so 列(0) must be CHKKEY. The existence check and the write
        ' run as two separate statements.
        If FD照会("SELECT 1 FROM " & テーブル & " WHERE CHKKEY = ?", 値(0)).Rows.Count > 0 Then
            Dim 設定 As New List(Of String)
            For Each c As String In 列
                設定.Add(c & " = ?")
            Next
            ' The UPDATE sets every column in 列, CHKKEY included, and then adds 値(0) once more for
            ' the WHERE, so it has one more parameter than 列.
            Dim p As New List(Of Object)(値)
            p.Add(値(0))
            FD照会("UPDATE " & テーブル & " SET TUKI = NULL, " & String.Join(", ", 設定) & " WHERE CHKKEY = ?", p.ToArray())
        Else
            ' Each of 列.Count commas is replaced with ", ?". For example, three columns give
            ' "(NULL, ?, ?, ?)": TUKI gets the literal NULL, and the rest bind to 値 in order.
            FD照会("INSERT INTO " & テーブル & " (TUKI, " & String.Join(", ", 列) & ") VALUES (NULL" & New String(","c, 列.Count).Replace(",", ", ?") & ")", 値.ToArray())
        End If
    End Sub

    'ワーク JISYFDW2 の１行（年度・様式・識別）が対象か。対象なら年度（yyyy/01/01）を返す
    Private Function FD対象行(ByVal i As Integer, ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal 様式 As String, ByVal 識別 As String, ByRef 年度 As Date) As Boolean
        年度 = New Date(CInt(Val(JISYFDW2(0, i))) + 2000, 1, 1)
        ' The year is 2000 plus the value in slot 0, so "18" gives 2018-01-01. Slot 7 holds the
        ' form, slot 3 the identifier, and both ends of the range are inclusive.
        Return JISYFDW2(7, i) = 様式 And JISYFDW2(3, i) = 識別 And 年度 >= CDate(g開始年度) And 年度 <= CDate(g終了年度)
    End Function

    '**************************************************
    '附表明細の読込（DJIY07035F12, DJIY08021F12）
    'ワーク JISYFDW2 の 様式・識別 の行ごと、DIV 区切り(0)～終了DIV の各事業を テーブル に登録する（CHKKEY で更新／追加）
    '事業ごとの項目は 幅（9 または 10）項目ずつ並ぶ。区切り(s) の DIV からは 参照(s) の REC の行（"" は識別の行そのもの）を使う
    '　幅 9 ：事業CD, J0011～J0015, J0017(率), J0018, J0019（J0016 は 0）
    '　幅 10：事業CD, J0011～J0016, J0017(率), J0018, J0019
    '**************************************************
    Private Function 附表明細読込(ByVal 処理名 As String, ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               ByVal 様式 As String, ByVal 識別 As String, ByVal テーブル As String,
                               ByVal 終了DIV As Integer, ByVal 幅 As Integer, ByVal 区切り() As Integer, ByVal 参照() As String) As Boolean
        ' Returns False only when JISYFDW2 was never filled; otherwise it returns True once every
        ' row has been processed.
        If JISYFDW2 Is Nothing Then
            Return False
        End If
        Try
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                Dim 年度 As Date
                If Not FD対象行(i, g開始年度, g終了年度, 様式, 識別, 年度) Then
                    Continue For
                End If
                'チェック用保険者が選択されているか
                If Not ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                    Continue For
                End If

                ' There is one detail array per 区切り entry. For the identifier's own row (参照 ""),
                ' the array holds the 80 items in slots 8–87 of JISYFDW2.
                Dim データ(区切り.Length - 1)() As String
                For s As Integer = 0 To 区切り.Length - 1
                    If 参照(s) = "" Then
                        Dim 行(79) As String
                        For c As Integer = 0 To 79
                            行(c) = JISYFDW2(8 + c, i)
                        Next
                        データ(s) = 行
                    Else
                        データ(s) = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & 様式 & " AND REC=" & 参照(s) & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                    End If
                Next

                For d As Integer = 区切り(0) To 終了DIV
                    Dim s As Integer = 0
                    ' Picks the last 区切り entry that starts at or below d. With {19, 26, 28, 35},
                    ' DIV 27 uses entry 1 (REC 06) and DIV 35 uses entry 3 (REC 08).
                    Do While s < 区切り.Length - 1 AndAlso d >= 区切り(s + 1)
                        s += 1
                    Loop
                    ' The offset counts from the entry's first DIV. For width 9, DIV 21 in entry 0
                    ' starts at (21 − 19) × 9 = 18 and covers items 18–26.
                    Dim 位置 As Integer = (d - 区切り(s)) * 幅
                    Dim b(幅 - 1) As String
                    ' A detail array shorter than 位置 + 幅 makes Array.Copy throw, and the error is
                    ' rethrown with 処理名.
                    Array.Copy(データ(s), 位置, b, 0, 幅)
                    ' A null code becomes "", so J0001–J0004 are blank and no name lookup is made.
                    Dim 事業CD As String = If(b(0), "")

                    Dim 列 As New List(Of String) From {"CHKKEY", "NENDO", "TCD", "HCD", "DIV", "J0001", "J0002", "J0003", "J0004", "J0010",
                                                     "J0011", "J0012", "J0013", "J0014", "J0015", "J0016", "J0017", "J0018", "J0019", "SEL", "CDATE"}
                    ' The code is cut into two-character parts for J0002–J0004, so "010203" gives
                    ' "01", "02" and "03". J0010 gets the 中名称 looked up by the trimmed code.
                    Dim 値 As New List(Of Object) From {
                        年度.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & Val(JISYFDW2(2, i)).ToString("000") & d.ToString("00"),
                        年度, CInt(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)), CInt(Val(JISYFDW2(2, i))), d,
                        事業CD.Trim, Mid(事業CD, 1, 2).Trim, Mid(事業CD, 3, 2).Trim, Mid(事業CD, 5, 2).Trim,
                        If(事業CD.Trim <> "", 附表事業名取得(年度, 事業CD.Trim), "")}
                    ' Width 9 has no J0016 item, so 0 is inserted there to keep 値 aligned with 列.
                    ' In both layouts, the rate item is divided by 100000.
                    If 幅 = 9 Then
                        値.AddRange(New Object() {FD読込値(b(1)), FD読込値(b(2)), FD読込値(b(3)), FD読込値(b(4)), FD読込値(b(5)), 0, FD読込値(b(6), 100000D), FD読込値(b(7)), FD読込値(b(8))})
                    Else
                        値.AddRange(New Object() {FD読込値(b(1)), FD読込値(b(2)), FD読込値(b(3)), FD読込値(b(4)), FD読込値(b(5)), FD読込値(b(6)), FD読込値(b(7), 100000D), FD読込値(b(8)), FD読込値(b(9))})
                    End If
                    値.Add(0)
                    値.Add(Date.Today)
                    ' Each DIV is written on its own, keyed by its own CHKKEY, which ends in the
                    ' two-digit DIV.
                    FD行登録(テーブル, 列, 値)
                Next
            Next
        Catch ex As Exception
            Throw New Exception(処理名 & " " & ex.Message, ex)
        End Try
        Return True
    End Function

End Class
