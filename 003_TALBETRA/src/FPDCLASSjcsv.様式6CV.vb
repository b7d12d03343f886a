' Builds the column list, header row and SELECT list of a form 6 CSV in one pass, so all three
' stay aligned. It joins two report tables per insurer and writes one line per result row. The
' query is narrowed to the requested year and prefecture, then to either one insurer or the
' selected ones, and optionally to one DIV. Each value is formatted according to its column's
' format tag. The number of written rows is added to JISCNT, or the file is deleted when no row
' was written.
Imports System.IO

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 様式６（１０～４０区分）ＣＳＶの共通出力（JY06005CV と同じ列構成）
    ''' pTable1（区分１・２）と pTable2（区分３・４と合計）を年度・都道府県・保険者で結合して、見出し１行と
    ''' １行／保険者を pPATH に Shift-JIS で書く。g選択 0 = pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ の保険者、1 = 保険者マスタ.SEL = 1 の保険者
    ''' （いずれも市町村 001～299）。pDIV が 0 以上のときは両テーブルの DIV でも絞り込む。
    ''' データ行が無いときはファイルを消す。
    ''' </summary>
    Private Function 様式6CV出力(ByVal pName As String, ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String,
                                 ByVal pTable1 As String, ByVal pTable2 As String, ByVal pDIV As Integer) As Boolean

        ' 出力する列（見出し名, 別名）と書式（q = 文字は括る, f4 = 小数４桁切捨て, 空 = そのまま）
        Dim 見出し As New List(Of String) From {"年度", "保険者番号", "保険者名"}
        ' 列 and 書式 are index-aligned: entry i describes CSV column i + 3, after the year, insurer
        ' number and name.
        Dim 列 As New List(Of String)
        Dim 書式 As New List(Of String)
        Dim sel As New System.Text.StringBuilder("SELECT tb1.TCD As tb1_TCD,tb1.NENDO As tb1_NENDO,tb1.HCD As tb1_HCD")

        ' Every column must be added through this lambda so that the header, the result alias, the
        ' format and the SELECT clause are appended in the same order.
        Dim 追加 = Sub(pHead As String, pTb As Integer, pCol As String, pFmt As String)
                     見出し.Add(pHead)
                     列.Add("tb" & pTb & "_" & pCol)
                     書式.Add(pFmt)
                     sel.AppendFormat(",tb{0}.{1} As tb{0}_{1}", pTb, pCol)
                 End Sub

        ' 区分１（１５行）・区分２（９行）は pTable1、区分３・４（９行）は pTable2
        For Each blk As Integer() In {New Integer() {1, 1, 15}, New Integer() {2, 1, 9}, New Integer() {3, 2, 9}, New Integer() {4, 2, 9}}
            ' Each block is {区分, table, row count}. Block 1 yields 2 + 15×4 + 4 = 66 columns and
            ' the others 42 each, 199 in total with the seven trailing columns.
            Dim b As Integer = blk(0), tb As Integer = blk(1)
            追加("J" & b & "021", tb, "J" & b & "021", "")
            追加("J" & b & "031", tb, "J" & b & "031", "")
            ' Header and source names differ. For b = 1, g = 1, k = 0 the header is J1040 and the
            ' column is J10401. k = 0 is quoted, k = 4 is truncated to four decimals, and k = 1
            ' and 5 are written as is.
            For g As Integer = 1 To blk(2)
                For Each k As Integer In {0, 1, 4, 5}
                    追加(String.Format("J{0}{1:00}{2}", b, 3 + g, k), tb, String.Format("J{0}04{1}{2:00}", b, k, g),
                         If(k = 0, "q", If(k = 4, "f4", "")))
                Next
            Next
            For Each c As String In {"201", "205", "211", "215"}
                追加("J" & b & c, tb, "J" & b & c, "")
            Next
        Next
        For Each c As String In {"J5211", "J5215", "J1191", "J2191", "J3191", "J4191", "J5191"}
            追加(c, 2, c, "")
        Next

        ' ****************** <<SQL文の編集>> ******************
        Dim prm As New List(Of Object) From {pﾈﾝﾄﾞ, CInt(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))}
        sel.Append(" from " & pTable1 & " As tb1 ")
        sel.Append(" inner join " & pTable2 & " As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD")
        sel.Append(" where tb1.NENDO = ? and tb1.TCD = ?")
        If g選択 = 0 Then
            sel.Append(" and tb1.HCD = ?")
            prm.Add(CInt(Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)))
        Else
            ' Selection mode compares the master's SEL for the same TCD and HCD with 1.
            sel.Append(" and (select SEL from 保険者マスタ where TCD=tb1.TCD and HCD=tb1.HCD) = 1")
        End If
        sel.Append(" and tb1.HCD between 1 and 299")
        If pDIV >= 0 Then
            sel.Append(" and tb1.DIV = ? and tb2.DIV = ?")
            prm.Add(pDIV)
            prm.Add(pDIV)
        End If
        sel.Append(" ORDER BY tb1.NENDO ASC , tb1.HCD ASC ")

        ' ****************** <<SQL文の実行(CSV情報抽出)>> ******************
        Dim cnt As Integer = 0
        'ファイルが既に存在している場合は、上書きする
        Dim sw As New StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))
        Dim writeFlag As Boolean = True

        Try
            ' 見出し部の書き込み
            sw.WriteLine("""" & String.Join(""",""", 見出し) & """")

            Dim dt As DataTable = DBJ.ExecuteParam(sel.ToString, prm.ToArray)

            For Each r As DataRow In dt.Rows
                Dim line As New System.Text.StringBuilder
                ' The year goes through GetWareki2 with the ggJJ年度 pattern and is quoted.
                line.Append("""" & GetWareki2(r("tb1_NENDO"), "ggJJ年度") & """")
                line.Append("," & Val(r("tb1_HCD")).ToString("000"))
                Dim wHNM As String = 保険者名(r("tb1_TCD"), r("tb1_HCD"))
                ' Embedded double quotes are doubled; an empty name leaves the field unquoted and
                ' empty.
                line.Append("," & If(wHNM <> "", """" & Replace(wHNM, """", """""") & """", ""))
                For i As Integer = 0 To 列.Count - 1
                    Dim v As Object = r(列(i))
                    If IsDBNull(v) Then
                        line.Append(",")
                    ElseIf 書式(i) = "q" Then
                        line.Append("," & If(CStr(v) <> "", """" & Replace(v, """", """""") & """", ""))
                    ElseIf 書式(i) = "f4" Then
                        ' Fix truncates toward zero: 0.123456 gives 0.1234 and -0.12345 gives
                        ' -0.1234.
                        line.Append("," & (Fix(CDec(v) * 10000) / 10000).ToString("0.0000"))
                    Else
                        line.Append("," & v)
                    End If
                Next

                'ﾃﾞｰﾀ出力
                sw.WriteLine(CNM_CUT(line.ToString))
                cnt += 1
            Next

            ' Closing here and clearing writeFlag keeps the Finally block from closing the writer
            ' a second time.
            sw.Close()
            writeFlag = False

        Catch ex As Exception
            ' The form name is prefixed to the message so the caller can tell which output failed.
            Throw New Exception(pName & " " & ex.Message, ex)

        Finally
            If writeFlag Then sw.Close()

            ' データ行が無いときは見出しだけのファイルを消す
            If cnt = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT += cnt
            End If
        End Try

        Return True

    End Function

End Class
