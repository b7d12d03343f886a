' Writes the JISY07011 rows of one DIV as fixed-width records in code page 932. The query keeps
' rows in the year range and prefecture that exist in 保険者マスタ, have J_FPD = 1 in 報告マスタ and lie
' outside 901–914, optionally for one insurer only. Each row becomes one CRLF-terminated line
' built with the FD helpers. OUTCNT counts the lines and is added to the shared JISCNT, and an
' empty result deletes the file.
Partial Public Class FPDCLASSjH30

    '**************************************************
    '処理名：滞納者一覧表 納税義務者別内訳表 データ出力
    '関数名：DJOY060111Z
    '処理説明：JISY07011 の DIV=gDIV の行を、DJOY06011Z（DIV=02）と同じ１行 1024 桁で gPATH に書く
    '          （督促状 Ａ～Ｄ の内訳表。呼び出し側は一覧表の DIV に１を足した 4,7,10,13 を渡す）
    '引数　：g開始年度　開始年度
    '引数　：g終了年度　終了年度
    '引数　：gPATH　出力ファイル（０件なら削除）
    '引数　：gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ　都道府県コード
    '引数　：gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ　保険者コード（"" は県内の報告対象の全保険者）
    '引数　：gDIV　JISY07011 の DIV
    '復帰値：True（エラーは例外）
    '**************************************************
    Public Function DJOY060111Z(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal gDIV As Integer) As Boolean
        ' Each block i (01–09) has four columns: name J2001ii, count J2041ii, rate J2044ii and
        ' amount J2045ii. The output loop reads them by the same names.
        Dim 項目 As New List(Of String)
        For i As Integer = 1 To 9
            項目.Add("J2001" & i.ToString("00"))
            項目.Add("J2041" & i.ToString("00"))
            項目.Add("J2044" & i.ToString("00"))
            項目.Add("J2045" & i.ToString("00"))
        Next

        ' M_OLDHCD and M_DIV are looked up in 保険者マスタ by HCD alone and limited to one row.
        Dim sql As String = "SELECT tb1.NENDO, tb1.TCD, tb1.HCD, " & String.Join(", ", 項目) & ", J2201, J2205" &
            ", (SELECT m.OLDHCD FROM 保険者マスタ m WHERE m.HCD = tb1.HCD LIMIT 1) AS M_OLDHCD" &
            ", (SELECT m.DIV FROM 保険者マスタ m WHERE m.HCD = tb1.HCD LIMIT 1) AS M_DIV" &
            " FROM JISY07011 tb1" &
            " WHERE tb1.NENDO BETWEEN ? AND ? AND tb1.TCD = ?" &
            " AND EXISTS (SELECT HCD FROM 保険者マスタ WHERE HCD = tb1.HCD AND TCD = tb1.TCD)" &
            " AND (SELECT J_FPD FROM 報告マスタ WHERE TCD = tb1.TCD AND HCD = tb1.HCD) = 1" &
            " AND tb1.HCD NOT BETWEEN 901 AND 914 AND tb1.DIV = ?"
        ' The parameters follow the order of the ? marks: start date, end date, prefecture number,
        ' DIV, and the insurer number only when one is given.
        Dim p As New List(Of Object) From {CDate(g開始年度), CDate(g終了年度), CInt(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)), gDIV}
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <> "" Then
            sql &= " AND tb1.HCD = ?"
            p.Add(CInt(Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)))
        End If
        sql &= " ORDER BY tb1.TCD ASC, tb1.HCD ASC"

        DJOY060111Z = False
        ' OUTCNT restarts at 0 on each call, while JISCNT keeps a running total across calls.
        OUTCNT = 0
        Try
            Dim dt As DataTable = FD照会(sql, p.ToArray())
            ' Passing False for append overwrites any existing file.
            Using sw As New System.IO.StreamWriter(gPATH, False, System.Text.Encoding.GetEncoding(932))
                For Each r As DataRow In dt.Rows
                    '旧保険者番号があればそれを出す（パッチNO反映）
                    Dim HOSJISNO As Decimal = If(FD数値(r("M_OLDHCD")) <> 0, FD数値(r("M_OLDHCD")), FD数値(r("HCD")))
                    ' The header is a two-digit year, two-digit prefecture, three-digit insurer,
                    ' "01", today as yyMMdd, a one-digit insurer kind and 84 blanks: 2 + 2 + 3 + 2
                    ' + 6 + 1 + 84 = 100 positions.
                    Dim sOUT As New System.Text.StringBuilder
                    sOUT.Append(CDate(r("NENDO")).ToString("yy"))
                    sOUT.Append(CInt(r("TCD")).ToString("00"))
                    sOUT.Append(HOSJISNO.ToString("000"))
                    sOUT.Append("01")
                    sOUT.Append(Date.Today.ToString("yyMMdd"))
                    sOUT.Append(FD数値(r("M_DIV")).ToString("0"))
                    sOUT.Append(New String(" "c, 84))
                    '９ブロック（事業名 10 桁、件数・率・額 各 13 桁。率は 100000 倍で符号なし）
                    For i As Integer = 1 To 9
                        sOUT.Append(FD文字10(r("J2001" & i.ToString("00"))))
                        sOUT.Append(FD符号付(r("J2041" & i.ToString("00"))))
                        ' The rate is made positive before scaling, so its sign position is always
                        ' "0". For example, -0.12345 becomes "0000000012345".
                        sOUT.Append(FD符号付(Math.Abs(FD数値(r("J2044" & i.ToString("00")))), 100000D))
                        sOUT.Append(FD符号付(r("J2045" & i.ToString("00"))))
                    Next
                    sOUT.Append(FD符号付(r("J2201")))
                    sOUT.Append(FD符号付(r("J2205")))
                    ' The line length is 100 + 9 × (10 + 3 × 13) + 2 × 13 + 457 = 1024 when every
                    ' name field comes out at 10; a longer name is kept whole and lengthens the
                    ' line.
                    sOUT.Append(New String(" "c, 457))
                    sOUT.Append(vbCrLf)
                    sw.Write(sOUT.ToString())
                    OUTCNT += 1
                Next
            End Using
        Catch ex As Exception
            Throw New Exception("DJOY060111Z " & ex.Message, ex)
        Finally
            '０件ならファイルを消す。件数は JISCNT に足す
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                ' The file is deleted only when no line was written. If an exception occurs after
                ' some lines, their count is still added to JISCNT.
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
        End Try

        DJOY060111Z = True
    End Function

End Class
