' Runs a batch check on the target named by pPara(2) through a ClsCheck object. After Open, three
' stages each call HJERRW削2, a J01CHK step and HJERR作, with a progress line written before and
' after them through cm2.TaskWrite. A final log line is then written, and the function returns
' "ok", or "ng" if any step throws.
Partial Public Class JCHECK
    Inherits System.Web.UI.Page

    Private Function Check02(ByVal pPara() As String) As String

        Dim cm As New ClsCheck
        Dim cmJan As New ClsJan

        ' pPara needs at least four elements: index 2 is opened and index 3 keys every TaskWrite.
        Dim m_hjf As String = pPara(2) '//Input Param

        cm.gBack = True
        Dim ReStr As String = "ok"

        ' Progress lines read "M,count,total"; four are written, so the count reaches 4 of 10.
        Dim TotalCnt As Integer = 10
        Dim ReadCnt As Integer = 0

        Dim WfOpen As Boolean = False
        Try

            '//Open
            cm.Open(m_hjf)
            ' Set only after Open returns, so Finally closes only an opened object.
            WfOpen = True
            cm.HJERRW削()

            cm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ 'パラメータ追加
            cm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

            'チェック処理呼出

            '//TaskWrite
            ReadCnt += 1 : cm2.TaskWrite("M," & ReadCnt.ToString & "," & TotalCnt.ToString, pPara(3))

            '// HJERRW 削除
            cm.HJERRW削2()

            ' 訪問/訓練情報
            cm.J01CHK3()
            ' 居宅介護支援計画
            cm.HJERR作(7)

            '//TaskWrite
            ReadCnt += 1 : cm2.TaskWrite("M," & ReadCnt.ToString & "," & TotalCnt.ToString, pPara(3))

            '// HJERRW 削除
            cm.HJERRW削2()

            ' 介護保険情報
            cm.J01CHK4()
            ' 介護保険の様式（月間サービス計画書）～（再アセスメント理由書
            cm.HJERR作(13)

            '//TaskWrite
            ReadCnt += 1 : cm2.TaskWrite("M," & ReadCnt.ToString & "," & TotalCnt.ToString, pPara(3))

            '// HJERRW 削除
            cm.HJERRW削2()

            ' その他
            cm.J01CHK5()
            ' その他の様式（適応除外調整加算）～（特定事業所集中減算
            cm.HJERR作(7)

            '//TaskWrite
            ReadCnt += 1 : cm2.TaskWrite("M," & ReadCnt.ToString & "," & TotalCnt.ToString, pPara(3))

            cm.ERRCD削()

            Dim LogBuf As String = "0,一括チェック処理,"

            'パラメータログ作成
            Prs_JSKCK(pPara, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            LogBuf &= "JMENU3.aspx,"

            LogBuf &= "HCD選択.aspx,HCD選択.aspx,HJERR様.aspx,JMENU3.aspx,J,F,"
            cm2.TaskWrite(LogBuf, pPara(3))

        Catch ex As Exception
            ' Any exception skips the remaining stages and logs "9," with its message.
            ReStr = "ng"
            cm2.TaskWrite("9," & ex.Message, pPara(3)) 'キャンセル
        Finally
            If WfOpen = True Then cm.Close()
        End Try

        Return ReStr

    End Function

End Class
