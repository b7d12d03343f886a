Imports System.Text

Partial Public Class ClsKousin

    ''' <summary>
    ''' 附表合計更 附表の明細表（p明細表）を DIV の組ごとに合計し、合計表（p合計表）の合計欄を更新する（…F更2 の共通処理）
    ''' 1組目は DIV 1～p組行数、2組目はその次の p組行数 行、…（4組まで）。
    ''' 組 n の Jn5xx には明細の J0011～J0016・J0018・J0019 の合計を書く（xx = 01～06・08・09、J0017 は率なので合計しない。
    ''' 3・4組目には 06 がない）。p査定減 が True のときは J0161（査定減点数）の1・2組目の合計を J1311・J2311 に書く。
    ''' 対象の保険者は …F更1 と同じ（gikbn1 = 0 は gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ のみ、1 は 保険者マスタ.SEL = 1 の保険者、HCD は pHCD下限～pHCD上限）。
    ''' </summary>
    ''' <returns>正常終了の場合True</returns>
    Private Function 附表合計更(ByVal p明細表 As String, ByVal p合計表 As String, ByVal p組行数 As Integer,
                             ByVal pHCD下限 As Integer, ByVal pHCD上限 As Integer, ByVal gikbn1 As Integer,
                             Optional ByVal g区分 As String = Nothing, Optional ByVal p査定減 As Boolean = False) As Boolean

        Dim 項目() As String = {"01", "02", "03", "04", "05", "06", "08", "09"}
        Dim 値 As New List(Of Object)
        Dim sql As New StringBuilder

        ' gikbn1 が 0・1 以外のときは …F更1 と同じく対象なし
        If gikbn1 <> 0 And gikbn1 <> 1 Then
            Return True
        End If

        sql.Append("UPDATE " & p合計表 & " AS tb2 SET ")
        Dim 先頭 As Boolean = True
        For n As Integer = 1 To 4
            Dim 下限 As Integer = (n - 1) * p組行数 + 1
            Dim 上限 As Integer = n * p組行数
            For Each k As String In 項目
                If n > 2 And k = "06" Then Continue For
                sql.Append(If(先頭, "", ",") & "J" & n & "5" & k & " = " & 明細合計("J001" & k.Substring(1, 1), p明細表, 下限, 上限, g区分))
                先頭 = False
            Next
            If p査定減 And n <= 2 Then
                sql.Append(",J" & n & "311 = " & 明細合計("J0161", p明細表, 下限, 上限, g区分))
            End If
        Next

        sql.Append(" where tb2.NENDO = ? and tb2.TCD = ?")
        値.Add(gﾈﾝﾄﾞ)
        値.Add(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        If gikbn1 = 0 Then
            sql.Append(" and tb2.HCD = ?")
            値.Add(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        Else
            sql.Append(" and (select SEL from 保険者マスタ where TCD = tb2.TCD and HCD = tb2.HCD) = 1")
        End If
        sql.Append(" and tb2.HCD between " & pHCD下限 & " and " & pHCD上限)
        If g区分 IsNot Nothing Then
            sql.Append(" and tb2.KBN = ?")
            値.Add(g区分)
        End If

        Try
            DirectCast(db, OdbcDbIf2).ExecuteParam(sql.ToString, 値.ToArray)
        Catch ex As Exception
            Throw New Exception("附表合計更 " & ex.Message, ex)
        End Try
        Return True

    End Function

    ''' <summary>
    ''' 合計表の行と同じ NENDO・TCD・HCD（区分があれば KBN も）の明細のうち、DIV が p下限～p上限 の行の p列 の合計（行がなければ 0）
    ''' </summary>
    Private Function 明細合計(ByVal p列 As String, ByVal p明細表 As String, ByVal p下限 As Integer, ByVal p上限 As Integer, ByVal g区分 As String) As String
        Return "(select coalesce(sum(tb1." & p列 & "), 0) from " & p明細表 & " as tb1" &
               " where tb1.NENDO = tb2.NENDO and tb1.TCD = tb2.TCD and tb1.HCD = tb2.HCD" &
               If(g区分 IsNot Nothing, " and tb1.KBN = tb2.KBN", "") &
               " and tb1.DIV between " & p下限 & " and " & p上限 & ")"
    End Function

End Class
