' Produces one appendix CSV per insurer row found in all four JISYFINP1–4 tables. The detail
' columns come from those tables, and J0151 plus the per-区分 totals come from pTable. The row
' layout is driven by two jagged arrays, 区分項目 and 合計項目, so the SELECT list, the header and each
' data line are built from the same loops in the same order. For every row, a second query reads
' the totals, with KBN added when g区分 is given. The shared helpers 合計値 and 保険者名 turn missing data
' into 0 or an empty name.
Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 附表ＣＳＶの共通出力（JY07022F1CV などと同じ列構成）
    ''' 印刷準備（ClsPrtput の …FS1～FS4）が作った JISYFINP1～4 を保険者番号で結合し、見出し１行と
    ''' １行／保険者を pPATH に Shift-JIS で書く。J0151 と各区分の合計欄 Jn5xx は pTable（附表の第２テーブル）
    ''' から年度・都道府県・保険者（g区分 があれば KBN も）で読む。データ行が無いときはファイルを消す。
    ''' </summary>
    Private Function 附表F1CV出力(ByVal pName As String, ByVal pPATH As String, ByVal pTable As String, ByVal g区分 As String) As Boolean

        ' 区分ごとの項目（JISYFINP の Jn01k0g の k）と合計欄（Jn5xx の xx）：区分１・２は 0～9、区分３・４は 6 が無い
        Dim 区分項目()() As Integer = {New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}, New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9},
                                     New Integer() {0, 1, 2, 3, 4, 5, 7, 8, 9}, New Integer() {0, 1, 2, 3, 4, 5, 7, 8, 9}}
        ' 合計項目 lists the xx of the Jb5xx total columns per 区分: eight for 区分 1 and 2, seven for 3
        ' and 4.
        Dim 合計項目()() As Integer = {New Integer() {1, 2, 3, 4, 5, 6, 8, 9}, New Integer() {1, 2, 3, 4, 5, 6, 8, 9},
                                     New Integer() {1, 2, 3, 4, 5, 8, 9}, New Integer() {1, 2, 3, 4, 5, 8, 9}}
        ' b and g are reused by every loop below, so each loop must reset them through its own For
        ' statement.
        Dim b As Integer, g As Integer
        Dim cnt As Integer = 0
        Dim writeFlag As Boolean = False

        ' ****************** <<SQL文の編集>> ******************
        Dim sqlstr As New System.Text.StringBuilder("SELECT tb1.TCD As tb1_TCD,tb1.NENDO As tb1_NENDO,tb1.HCD As tb1_HCD")
        For b = 1 To 4
            For g = 1 To 9
                For Each k As Integer In 区分項目(b - 1)
                    ' Database names are J{b}01{k}0{g}: b = 1, k = 7, g = 3 selects J101703 under
                    ' the alias tb1_J101703.
                    sqlstr.AppendFormat(",tb{0}.J{0}01{1}0{2} As tb{0}_J{0}01{1}0{2}", b, k, g)
                Next
            Next
        Next
        sqlstr.Append(" from JISYFINP1 As tb1 ")
        sqlstr.Append(" inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD")
        sqlstr.Append(" inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD")
        sqlstr.Append(" inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD")
        ' This query has no parameters, so it returns every year, prefecture and insurer that the
        ' four tables share.
        sqlstr.Append(" ORDER BY tb1.NENDO ASC , tb1.HCD ASC ")

        ' 合計欄の参照（１行／保険者）
        Dim 合計sql As New System.Text.StringBuilder("SELECT J0151")
        For b = 1 To 4
            For Each x As Integer In 合計項目(b - 1)
                合計sql.AppendFormat(",J{0}5{1:00}", b, x)
            Next
        Next
        合計sql.Append(" FROM " & pTable & " WHERE NENDO = ? AND TCD = ? AND HCD = ?")
        ' The wrappers pass If(g区分, ""), so an empty string still adds a KBN = '' condition; only
        ' Nothing omits it.
        If g区分 IsNot Nothing Then 合計sql.Append(" AND KBN = ?")

        ' ****************** <<SQL文の実行(CSV情報抽出)>> ******************
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        'ファイルが既に存在している場合は、上書きする
        Dim sw As New StreamWriter(pPATH, False, enc)
        writeFlag = True

        Try
            ' 見出し部の書き込み
            Dim s As New System.Text.StringBuilder("""年度"",""保険者番号"",""保険者名"",""J0151""")
            For b = 1 To 4
                For g = 1 To 9
                    For Each k As Integer In 区分項目(b - 1)
                        ' Header names are shorter than the database names: J101703 is written
                        ' under J1037. The order must match the line loop at 435.
                        s.AppendFormat(",""J{0}0{1}{2}""", b, g, k)
                    Next
                Next
                For Each x As Integer In 合計項目(b - 1)
                    s.AppendFormat(",""J{0}5{1:00}""", b, x)
                Next
            Next
            sw.WriteLine(s.ToString)

            ' The header is written before the query, so an empty result leaves a header-only file
            ' for the Finally block to delete.
            Dim dt As DataTable = DBJ.ExecuteParam(sqlstr.ToString)

            For Each r As DataRow In dt.Rows
                Dim 合計 As DataRow = Nothing
                Dim wt As DataTable
                If g区分 Is Nothing Then
                    ' One totals query runs per insurer row, and the parameter order matches
                    ' NENDO, TCD, HCD, KBN in 合計sql.
                    wt = DBJ.ExecuteParam(合計sql.ToString, r("tb1_NENDO"), r("tb1_TCD"), r("tb1_HCD"))
                Else
                    wt = DBJ.ExecuteParam(合計sql.ToString, r("tb1_NENDO"), r("tb1_TCD"), r("tb1_HCD"), g区分)
                End If
                ' Only the first totals row is used; with none, 合計 stays Nothing and every total
                ' becomes 0 through 合計値.
                If wt.Rows.Count > 0 Then 合計 = wt.Rows(0)

                Dim line As New System.Text.StringBuilder
                '年度
                line.Append("""" & GetWareki2(r("tb1_NENDO"), "ggJJ年度") & """")
                '保険者番号・保険者名
                line.Append("," & Val(r("tb1_HCD")).ToString("000"))
                Dim wHNM As String = 保険者名(r("tb1_TCD"), r("tb1_HCD"))
                ' 保険者名 queries the master once per row and returns "" when the name is missing.
                line.Append("," & If(wHNM <> "", """" & Replace(wHNM, """", """""") & """", ""))
                'J0151 は小数８桁で切り捨て
                line.Append("," & (Fix(合計値(合計, "J0151") * 100000000) / 100000000).ToString("0.00000000"))

                For b = 1 To 4
                    For g = 1 To 9
                        For Each k As Integer In 区分項目(b - 1)
                            Dim v As Object = r(String.Format("tb{0}_J{0}01{1}0{2}", b, k, g))
                            If IsDBNull(v) Then
                                line.Append(",")
                            ElseIf k = 0 Then
                                '名称は文字があるときだけ括る
                                line.Append("," & If(CStr(v) <> "", """" & Replace(v, """", """""") & """", ""))
                            ElseIf k = 7 Then
                                '割合は小数４桁で切り捨て
                                line.Append("," & (Fix(CDec(v) * 10000) / 10000).ToString("0.0000"))
                            Else
                                ' Remaining item kinds are written with default string conversion
                                ' and no quoting.
                                line.Append("," & v)
                            End If
                        Next
                    Next
                    For Each x As Integer In 合計項目(b - 1)
                        ' Totals are Decimals, written without a fixed number of decimals.
                        line.Append("," & 合計値(合計, String.Format("J{0}5{1:00}", b, x)))
                    Next
                Next

                'ﾃﾞｰﾀ出力
                sw.WriteLine(CNM_CUT(line.ToString))
                cnt += 1
            Next

            ' Clearing writeFlag after Close keeps Finally from closing the writer again.
            sw.Close()
            writeFlag = False

        Catch ex As Exception
            Throw New Exception(pName & " " & ex.Message, ex)

        Finally
            If writeFlag = True Then sw.Close()

            ' データ行が無いときは見出しだけのファイルを消す
            If cnt = 0 And File.Exists(pPATH) = True Then
                ' Runs on success and on failure: no data rows removes the file, otherwise cnt is
                ' added to JISCNT.
                File.Delete(pPATH)
            Else
                JISCNT += cnt
            End If
        End Try

        Return True

    End Function

    ''' <summary>
    ''' 合計欄の値（行が無い・値が空のときは 0）
    ''' </summary>
    Private Shared Function 合計値(ByVal pRow As DataRow, ByVal pItem As String) As Decimal
        ' OrElse keeps pRow(pItem) from being read when the row is Nothing.
        If pRow Is Nothing OrElse IsDBNull(pRow(pItem)) Then Return 0
        Return CDec(pRow(pItem))
    End Function

    ''' <summary>
    ''' 保険者マスタの保険者名（無いときは空文字）
    ''' </summary>
    Private Function 保険者名(ByVal pTCD As Object, ByVal pHCD As Object) As String
        ' Shared with 様式6CV出力; TCD and HCD are passed as read from the result row.
        Dim wt As DataTable = DBJ.ExecuteParam("SELECT HNM FROM 保険者マスタ WHERE TCD = ? AND HCD = ?", pTCD, pHCD)
        If wt.Rows.Count = 0 OrElse IsDBNull(wt.Rows(0)(0)) Then Return ""
        Return CStr(wt.Rows(0)(0))
    End Function

End Class
