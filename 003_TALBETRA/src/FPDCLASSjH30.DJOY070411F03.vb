' Appends one record for each selected insurer to the shared FD array JISYFDW. The outer query
' takes the total rows (DIV 10) of JISY08KF741 for one KBN in the year range, with the same master
' and 901–914 filters as DJOY060111Z. For each total row, a second query fetches the DIV 11–16
' rows of the same year, prefecture, insurer and KBN. The header goes to slots 0–6, the names to
' 47–53 and nine values per row to 77–139, all as text. OUTCNT is the column index, so it must
' already equal the number of records in JISYFDW.
Partial Public Class FPDCLASSjH30

    '**************************************************
    '処理名：事業年報・個別票データ出力（表番号 03）
    '関数名：DJOY070411F03
    '処理説明：JISY08KF741 の合計行（DIV=10）と区分１～６の行（DIV=11～16）から
    '          １レコードを JISYFDW に追加する。並びは DJOY070321F03（JISY08KF731）と同じ
    '引数　：g開始年度　開始年度
    '引数　：g終了年度　終了年度
    '引数　：gKBN　表の区分（7411～741A）
    '引数　：gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ　都道府県コード
    '引数　：gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ　保険者コード（"" は県内の報告対象の全保険者）
    '復帰値：True（エラーは例外）
    '**************************************************
    Public Function DJOY070411F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Const 項目 As String = "J0001, J0011, J0012, J0013, J0014, J0015, J0016, J0017, J0018, J0019"

        DJOY070411F03 = False

        Try
            '合計行（保険者マスタにあり、報告マスタ.J_FPD=1、901～914 を除く）
            Dim sql As String = "SELECT tb1.NENDO, tb1.TCD, tb1.HCD, tb1.KBN, " & 項目 &
                ", (SELECT m.DIV FROM 保険者マスタ m WHERE m.HCD = tb1.HCD LIMIT 1) AS M_DIV" &
                " FROM JISY08KF741 tb1" &
                " WHERE tb1.NENDO BETWEEN ? AND ? AND tb1.TCD = ? AND tb1.DIV = 10 AND tb1.KBN = ?" &
                " AND EXISTS (SELECT HCD FROM 保険者マスタ WHERE HCD = tb1.HCD AND TCD = tb1.TCD)" &
                " AND (SELECT J_FPD FROM 報告マスタ WHERE TCD = tb1.TCD AND HCD = tb1.HCD) = 1" &
                " AND tb1.HCD NOT BETWEEN 901 AND 914"
            ' The parameters follow the order of the ? marks: start, end, prefecture, KBN, then
            ' the insurer number only when one is given.
            Dim p As New List(Of Object) From {CDate(g開始年度), CDate(g終了年度), CInt(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)), gKBN}
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <> "" Then
                sql &= " AND tb1.HCD = ?"
                p.Add(CInt(Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)))
            End If

            For Each r As DataRow In FD照会(sql, p.ToArray()).Rows

                '区分１～６の行（DIV=11～16）
                Dim 区分(6) As DataRow
                ' Each detail row goes to 区分(DIV − 10), that is index 1–6. Index 0 is unused, and
                ' a DIV with no row leaves its slot Nothing.
                For Each r2 As DataRow In FD照会("SELECT DIV, " & 項目 & " FROM JISY08KF741 WHERE NENDO = ? AND TCD = ? AND HCD = ? AND KBN = ? AND DIV BETWEEN 11 AND 16",
                                                 r("NENDO"), r("TCD"), r("HCD"), r("KBN")).Rows
                    区分(CInt(r2("DIV")) - 10) = r2
                Next

                OUTCNT += 1
                ' OUTCNT is raised first, so the first record of an empty array goes to column 1.
                ' ReDim Preserve may change only the last dimension, which is why records are
                ' stored as columns.
                ReDim Preserve JISYFDW(200, OUTCNT)

                '共通部
                JISYFDW(0, OUTCNT) = CDate(r("NENDO")).ToString("yy")                  '年度
                JISYFDW(1, OUTCNT) = CInt(r("TCD")).ToString("00")                     '都道府県番号
                JISYFDW(2, OUTCNT) = CInt(r("HCD")).ToString("000")                    '保険者番号
                JISYFDW(3, OUTCNT) = "03"                                              '様式選択
                JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                     '作成日
                JISYFDW(5, OUTCNT) = FD数値(r("M_DIV")).ToString("0")                  '保険者種別
                JISYFDW(6, OUTCNT) = New String(" "c, 84)                              '空白

                '合計：47 と 77～85、区分 n：47+n と 86+9(n-1)～（J0017 は率、100000 倍）
                For n As Integer = 0 To 6
                    ' A missing detail row still writes its fields: a blank-padded name and
                    ' thirteen-character zeros, because FD文字10 and FD符号付 turn Nothing into "" and
                    ' 0.
                    Dim 行 As DataRow = If(n = 0, r, 区分(n))
                    JISYFDW(47 + n, OUTCNT) = FD文字10(If(行 Is Nothing, Nothing, 行("J0001")))
                    For k As Integer = 1 To 9
                        ' k = 7 is J0017, the rate, which is scaled by 100000. For example, 区分 2
                        ' fills slots 95–103, with the rate in 101.
                        JISYFDW(76 + 9 * n + k, OUTCNT) = FD符号付(If(行 Is Nothing, Nothing, 行("J001" & k)), If(k = 7, 100000D, 1D))
                    Next
                Next
            Next

        Catch ex As Exception
            Throw New Exception("DJOY070411F03 " & ex.Message, ex)
        End Try

        DJOY070411F03 = True
    End Function

End Class
