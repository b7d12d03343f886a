' Marks per-year progress rows in the tables 状況F and 状況県F through FD.dbj.ExecuteSql5. JSFD2, JSFD3
' and JTFD2 each walk a two-dimensional string array on FD, keep the records whose year matches
' NENDO and pass the ワーク有 check, and then write a finished row. Each of those three tries an
' UPDATE first and falls back to an INSERT when the UPDATE reports no rows. JSKCL does the reverse
' on 状況県F, clearing the flags for one NENDO and TCD. All four rethrow any exception with their own
' name as a prefix and the original kept as InnerException.
Partial Public Class 実行中
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 状況ファイル更新 保険者：柔整
    ''' </summary>
    ''' <param name="FD"></param>
    ''' <param name="NENDO"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function JSFD2(ByVal FD As FPDCLASSjH30, ByVal NENDO As String) As Boolean

        ' rtn is set to True only when the source array is Nothing; after the loop runs it stays
        ' False however many rows were written, so the result tells only whether the array was
        ' absent.
        Dim rtn As Boolean = False

        Try

            ' A Nothing array means there is nothing to process; Exit Try leaves the block and
            ' goes straight to the Return.
            If FD.JISY01W1 Is Nothing Then
                rtn = True
                Exit Try
            End If

            Dim i As Integer


            ' Records lie along the second dimension, so GetLength(1) is the record count: (0,i)
            ' holds the year as an offset from 2000, (1,i) the TCD and (2,i) the HCD.
            For i = 0 To FD.JISY01W1.GetLength(1) - 1

                ' Builds a January 1 key from the offset: "19" gives Val 19, then 2019, then
                ' "2019/01/01"; a blank or non-numeric cell gives Val 0 and so "2000/01/01".
                Dim NENDO2 As String = (Val(FD.JISY01W1(0, i)) + 2000).ToString("0000") + "/01/01"

                ' This is an exact string comparison, so NENDO must arrive in the same
                ' "yyyy/01/01" form; "2019/1/1", for example, matches no record and nothing is
                ' written.
                If NENDO2 = NENDO Then


                    '保険者コード存在チェック（ワーク内にまだ20をもつ）
                    If FD.ワーク有(FD.JISY01W1(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                        Dim sql As String = ""

                        '状況Fの該当レコード更新
                        sql = ""
                        ' Sets the flags to their finished values (1 for most, 0 for ﾁｪｯｸ未F and
                        ' 集計F) and stamps the check and print date and time from the current
                        ' clock.
                        sql += "UPDATE 状況F "
                        sql += " SET 前処理F = 1"
                        sql += ",画面F = 1"
                        sql += ",更新F = 1"
                        sql += ",ﾁｪｯｸF = 1"
                        sql += ",ﾁｪｯｸ未F = 0"
                        sql += ",印刷F = 1"
                        sql += ",集計F = 0"
                        sql += ",ﾌﾛｯﾋﾟｨF = 1"
                        sql += ",完了F = 1"
                        sql += ",ﾁｪｯｸ日付 = '" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"
                        sql += ",ﾁｪｯｸ時間 = '" & System.DateTime.Now.ToString("HH:mm:ss") & "'"
                        sql += ",印刷日付 = '" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"
                        sql += ",印刷時間 = '" & System.DateTime.Now.ToString("HH:mm:ss") & "'"
                        ' The row key is NENDO, TCD, HCD and DIV 'J'; TCD and HCD go through Val,
                        ' so text such as "012" is matched as the number 12 and a blank as 0.
                        sql += "WHERE NENDO = '" & NENDO2 & "'"
                        sql += "  AND TCD   = " & Val(FD.JISY01W1(1, i))
                        sql += "  AND HCD   = " & Val(FD.JISY01W1(2, i))
                        sql += "  AND DIV   = 'J'"

                        '更新できたかをチェック
                        If CInt(FD.dbj.ExecuteSql5(sql)) <= 0 Then
                            '更新できなかった場合追加を行う
                            sql = ""
                            ' Reached when ExecuteSql5 returns zero or less for the UPDATE, which
                            ' is read as the row not existing yet; the INSERT creates it with the
                            ' same flags and stamps and leaves TUKI NULL, making each record an
                            ' update-or-insert.
                            sql += "INSERT INTO 状況F"
                            sql += "  ("
                            sql += "NENDO"
                            sql += ",TUKI"
                            sql += ",TCD"
                            sql += ",HCD"
                            sql += ",DIV"
                            sql += ",前処理F"
                            sql += ",画面F"
                            sql += ",更新F"
                            sql += ",ﾁｪｯｸF"
                            sql += ",ﾁｪｯｸ未F"
                            sql += ",印刷F"
                            sql += ",集計F"
                            sql += ",ﾌﾛｯﾋﾟｨF"
                            sql += ",完了F"
                            sql += ",ﾁｪｯｸ日付"
                            sql += ",ﾁｪｯｸ時間"
                            sql += ",印刷日付"
                            sql += ",印刷時間"
                            sql += ") Values  ("
                            sql += "'" & NENDO2 & "'"     'NENDO
                            sql += ",NULL"                      'TUKI
                            sql += "," & Val(FD.JISY01W1(1, i))   'TCD
                            sql += "," & Val(FD.JISY01W1(2, i))   'HCD
                            sql += ",'J'"                       'DIV
                            sql += ",1"                         '前処理F
                            sql += ",1"                         '画面F
                            sql += ",1"                         '更新F
                            sql += ",1"                         'ﾁｪｯｸF
                            sql += ",0"                         'ﾁｪｯｸ未F
                            sql += ",1"                         '印刷F
                            sql += ",0"                         '集計F
                            sql += ",1"                         'ﾌﾛｯﾋﾟｨF
                            sql += ",1"                         '完了F
                            sql += ",'" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"   'ﾁｪｯｸ日付
                            sql += ",'" & System.DateTime.Now.ToString("HH:mm:ss") & "'"     'ﾁｪｯｸ時間
                            sql += ",'" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"   '印刷日付
                            sql += ",'" & System.DateTime.Now.ToString("HH:mm:ss") & "'"     '印刷時間
                            sql += ")"
                            '追加更新
                            Dim cnt As Integer = FD.dbj.ExecuteSql5(sql)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Rows written before the failure stay written, because nothing here rolls them back;
            ' the prefix names this method in the rethrown message.
            Throw New Exception("JSFD2 " & ex.Message, ex)
        End Try

ExitTry:
        Return rtn
    End Function
    ''' <summary>
    ''' 状況ファイル更新（一般）
    ''' </summary>
    ''' <param name="FD"></param>
    ''' <param name="NENDO"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function JSFD3(ByVal FD As FPDCLASSjH30, ByVal NENDO As String) As Boolean
        ' Same rule as in JSFD2: True comes back only when JISYFDW2 is Nothing.
        Dim rtn As Boolean = False

        Try
            If FD.JISYFDW2 Is Nothing Then
                rtn = True
                Exit Try
            End If

            Dim i As Integer

            ' csk is read before the loop, so a value Convert.ToInt32 cannot convert throws before
            ' any row is written, and the error surfaces with the "JSFD3 " prefix.
            Dim csk As Integer = Convert.ToInt32(FD.Refer2("WORK変数", "和暦西暦変換変数", ""))
            ' Indexes 0 to 2 use the same layout as JISY01W1; only records whose index 7 equals
            ' "Y07011" go on to the year comparison.
            For i = 0 To FD.JISYFDW2.GetLength(1) - 1
                If FD.JISYFDW2(7, i) = "Y07011" Then

                    ' The same derivation as in JSFD2: the offset at (0,i) plus 2000, followed by
                    ' "/01/01".
                    Dim NENDO2 As String = (Val(FD.JISYFDW2(0, i)) + 2000).ToString("0000") + "/01/01"

                    If NENDO2 = NENDO Then

                        '保険者コード存在チェック（ワーク内にまだ20をもつ）
                        If FD.ワーク有(FD.JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            Dim sql As String = ""

                            '状況Fの該当レコード更新
                            sql = ""
                            ' Writes the same DIV 'J' row with the same flag values as JSFD2, so a
                            ' record present in both arrays ends up in the same state, with the
                            ' stamps taken from whichever method runs later.
                            sql += "UPDATE 状況F "
                            sql += " SET 前処理F = 1"
                            sql += ",画面F = 1"
                            sql += ",更新F = 1"
                            sql += ",ﾁｪｯｸF = 1"
                            sql += ",ﾁｪｯｸ未F = 0"
                            sql += ",印刷F = 1"
                            sql += ",集計F = 0"
                            sql += ",ﾌﾛｯﾋﾟｨF = 1"
                            sql += ",完了F = 1"
                            sql += ",ﾁｪｯｸ日付 = '" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"
                            sql += ",ﾁｪｯｸ時間 = '" & System.DateTime.Now.ToString("HH:mm:ss") & "'"
                            sql += ",印刷日付 = '" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"
                            sql += ",印刷時間 = '" & System.DateTime.Now.ToString("HH:mm:ss") & "'"
                            sql += "WHERE NENDO = '" & NENDO2 & "'"
                            sql += "  AND TCD   = " & Val(FD.JISYFDW2(1, i))
                            sql += "  AND HCD   = " & Val(FD.JISYFDW2(2, i))
                            sql += "  AND DIV   = 'J'"

                            '更新できたかをチェック
                            If CInt(FD.dbj.ExecuteSql5(sql)) <= 0 Then
                                '更新できなかった場合追加を行う
                                sql = ""
                                ' Used only when the UPDATE matched no row; the values mirror the
                                ' UPDATE, with TUKI NULL.
                                sql += "INSERT INTO 状況F"
                                sql += "  ("
                                sql += "NENDO"
                                sql += ",TUKI"
                                sql += ",TCD"
                                sql += ",HCD"
                                sql += ",DIV"
                                sql += ",前処理F"
                                sql += ",画面F"
                                sql += ",更新F"
                                sql += ",ﾁｪｯｸF"
                                sql += ",ﾁｪｯｸ未F"
                                sql += ",印刷F"
                                sql += ",集計F"
                                sql += ",ﾌﾛｯﾋﾟｨF"
                                sql += ",完了F"
                                sql += ",ﾁｪｯｸ日付"
                                sql += ",ﾁｪｯｸ時間"
                                sql += ",印刷日付"
                                sql += ",印刷時間"
                                sql += ") Values  ("
                                sql += "'" & NENDO2 & "'"     'NENDO
                                sql += ",NULL"                      'TUKI
                                sql += "," & Val(FD.JISYFDW2(1, i))   'TCD
                                sql += "," & Val(FD.JISYFDW2(2, i))   'HCD
                                sql += ",'J'"                       'DIV
                                sql += ",1"                         '前処理F
                                sql += ",1"                         '画面F
                                sql += ",1"                         '更新F
                                sql += ",1"                         'ﾁｪｯｸF
                                sql += ",0"                         'ﾁｪｯｸ未F
                                sql += ",1"                         '印刷F
                                sql += ",0"                         '集計F
                                sql += ",1"                         'ﾌﾛｯﾋﾟｨF
                                sql += ",1"                         '完了F
                                sql += ",'" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"   'ﾁｪｯｸ日付
                                sql += ",'" & System.DateTime.Now.ToString("HH:mm:ss") & "'"     'ﾁｪｯｸ時間
                                sql += ",'" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"   '印刷日付
                                sql += ",'" & System.DateTime.Now.ToString("HH:mm:ss") & "'"     '印刷時間
                                sql += ")"
                                '追加更新
                                Dim cnt As Integer = FD.dbj.ExecuteSql5(sql)
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Wraps the exception with this method's name and keeps the original as
            ' InnerException.
            Throw New Exception("JSFD3 " & ex.Message, ex)
        End Try

ExitTry:
        Return rtn
    End Function

    ''' <summary>
    ''' 状況ファイル更新 保険者：鍼灸 着実施＊マッサージ
    ''' </summary>
    ''' <param name="FD"></param>
    ''' <param name="NENDO"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function JTFD2(ByVal FD As FPDCLASSjH30, ByVal NENDO As String) As Boolean

        ' True comes back only when JISY01W1 is Nothing; otherwise the result stays False.
        Dim rtn As Boolean = False

        Try

            If FD.JISY01W1 Is Nothing Then
                rtn = True
                Exit Try
            End If

            Dim i As Integer

            ' Each record passes four checks in order before any write: HCD between 300 and 887
            ' inclusive by Val ("0300" qualifies, "888" or a blank does not), the year equal to
            ' NENDO, ワーク有 returning True, and a nonzero Refer2 result on JISKT02.
            For i = 0 To FD.JISY01W1.GetLength(1) - 1

                '保険者コードが対象範囲内の場合
                If Val(FD.JISY01W1(2, i)) >= 300 And Val(FD.JISY01W1(2, i)) <= 887 Then

                    ' Year key as in JSFD2, for example "20" gives "2020/01/01"; it is computed
                    ' only for records inside the HCD range.
                    Dim NENDO2 As String = (Val(FD.JISY01W1(0, i)) + 2000).ToString("0000") + "/01/01"
                    If NENDO2 = NENDO Then

                        '保険者コード存在チェック（ワーク内にまだ20をもつ）
                        If FD.ワーク有(FD.JISY01W1(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            '照会対象レコード有？
                            If FD.Refer2("JISKT02", "HCD", "NENDO='" & NENDO2 & "' AND TCD=" & Val(FD.JISY01W1(1, i)) & " AND HCD=" & Val(FD.JISY01W1(2, i))) <> 0 Then
                                ' Reached only when Refer2 on JISKT02, filtered by this record's
                                ' NENDO2, TCD and HCD, gives a value other than 0.
                                Dim sql As String = ""

                                '状況Fの該当レコード更新
                                sql = ""
                                ' Differs from JSFD2 only in the key DIV 'S' and in ﾌﾛｯﾋﾟｨF being
                                ' 0; the other flags and the stamps are the same, so the rows this
                                ' method writes never overlap the DIV 'J' rows.
                                sql += "UPDATE 状況F "
                                sql += " SET 前処理F = 1"
                                sql += ",画面F = 1"
                                sql += ",更新F = 1"
                                sql += ",ﾁｪｯｸF = 1"
                                sql += ",ﾁｪｯｸ未F = 0"
                                sql += ",印刷F = 1"
                                sql += ",集計F = 0"
                                sql += ",ﾌﾛｯﾋﾟｨF = 0"
                                sql += ",完了F = 1"
                                sql += ",ﾁｪｯｸ日付 = '" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"
                                sql += ",ﾁｪｯｸ時間 = '" & System.DateTime.Now.ToString("HH:mm:ss") & "'"
                                sql += ",印刷日付 = '" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"
                                sql += ",印刷時間 = '" & System.DateTime.Now.ToString("HH:mm:ss") & "'"
                                sql += "WHERE NENDO = '" & NENDO2 & "'"
                                sql += "  AND TCD   = " & Val(FD.JISY01W1(1, i))
                                sql += "  AND HCD   = " & Val(FD.JISY01W1(2, i))
                                sql += "  AND DIV   = 'S'"

                                '更新できたかをチェック
                                If CInt(FD.dbj.ExecuteSql5(sql)) <= 0 Then
                                    '更新できなかった場合追加を行う
                                    sql = ""
                                    ' Inserts the DIV 'S' row when the UPDATE affected none; its
                                    ' values match the UPDATE, including ﾌﾛｯﾋﾟｨF 0, and TUKI is
                                    ' left NULL.
                                    sql += "INSERT INTO 状況F"
                                    sql += "  ("
                                    sql += "NENDO"
                                    sql += ",TUKI"
                                    sql += ",TCD"
                                    sql += ",HCD"
                                    sql += ",DIV"
                                    sql += ",前処理F"
                                    sql += ",画面F"
                                    sql += ",更新F"
                                    sql += ",ﾁｪｯｸF"
                                    sql += ",ﾁｪｯｸ未F"
                                    sql += ",印刷F"
                                    sql += ",集計F"
                                    sql += ",ﾌﾛｯﾋﾟｨF"
                                    sql += ",完了F"
                                    sql += ",ﾁｪｯｸ日付"
                                    sql += ",ﾁｪｯｸ時間"
                                    sql += ",印刷日付"
                                    sql += ",印刷時間"
                                    sql += ") Values  ("
                                    sql += "'" & NENDO2 & "'"     'NENDO
                                    sql += ",NULL"                      'TUKI
                                    sql += "," & Val(FD.JISY01W1(1, i))   'TCD
                                    sql += "," & Val(FD.JISY01W1(2, i))   'HCD
                                    sql += ",'S'"                       'DIV
                                    sql += ",1"                         '前処理F
                                    sql += ",1"                         '画面F
                                    sql += ",1"                         '更新F
                                    sql += ",1"                         'ﾁｪｯｸF
                                    sql += ",0"                         'ﾁｪｯｸ未F
                                    sql += ",1"                         '印刷F
                                    sql += ",0"                         '集計F
                                    sql += ",0"                         'ﾌﾛｯﾋﾟｨF
                                    sql += ",1"                         '完了F
                                    sql += ",'" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"   'ﾁｪｯｸ日付
                                    sql += ",'" & System.DateTime.Now.ToString("HH:mm:ss") & "'"     'ﾁｪｯｸ時間
                                    sql += ",'" & System.DateTime.Now.ToString("yyyy/MM/dd") & "'"   '印刷日付
                                    sql += ",'" & System.DateTime.Now.ToString("HH:mm:ss") & "'"     '印刷時間
                                    sql += ")"
                                    '追加更新
                                    Dim cnt As Integer = FD.dbj.ExecuteSql5(sql)
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Wraps the exception with this method's name and keeps the original as
            ' InnerException.
            Throw New Exception("JTFD2 " & ex.Message, ex)
        End Try

ExitTry:
        Return rtn
    End Function

    ''' <summary>
    ''' 照会処理 状況県F更新 保険者：柔整
    ''' </summary>
    ''' <param name="FD"></param>
    ''' <param name="NENDO"></param>
    ''' <param name="TCD"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function JSKCL(ByVal FD As FPDCLASSjH30, ByVal NENDO As String, ByVal TCD As String) As Boolean

        Dim sql As String = ""
        ' Because the Catch rethrows, the function either returns True or throws; the False
        ' assigned here is never the value a caller receives.
        JSKCL = False
        Try
            '状況県Fの該当レコード更新
            sql += "UPDATE 状況県F AS J SET "
            ' Clears all six flags to 0 and the four stamp columns to NULL, the opposite of the
            ' finished state the other methods write.
            sql += " 保険者F = 0"
            sql += ",ﾁｪｯｸF   = 0"
            sql += ",集計F   = 0"
            sql += ",印刷F   = 0"
            sql += ",ﾌﾛｯﾋﾟｨF = 0"
            sql += ",完了F   = 0"
            sql += ",ﾁｪｯｸ日付 = NULL"
            sql += ",ﾁｪｯｸ時間 = NULL"
            sql += ",印刷日付 = NULL"
            sql += ",印刷時間 = NULL"
            ' Single quotes inside NENDO are doubled so the value stays inside its literal; TCD
            ' goes through Val, so a non-numeric TCD becomes 0 and matches TCD 0 rows.
            sql += " WHERE NENDO = '" & Replace(NENDO, "'", "''") & "'"
            sql += "   AND TCD   = " & Val(TCD)
            sql += "   AND DIV   = 'J'"
            ' The correlated EXISTS uses the alias J: a row is reset only when 報告マスタ has at least
            ' one row with the same TCD and J_ADD=1; otherwise nothing changes.
            sql += "   AND EXISTS(SELECT HCD FROM 報告マスタ WHERE TCD=J.TCD And J_ADD=1)"    '報告マスタ出力分のみ
            '１レコード（該当レコード）は必ず存在するのでINSERTは行わない
            Dim cnt As Integer = FD.dbj.ExecuteSql5(sql)
            ' The result does not depend on cnt, so a call that affects zero rows still returns
            ' True.
            JSKCL = True

        Catch ex As Exception
            Throw New Exception("JSKCL " & ex.Message, ex)
        End Try

    End Function

End Class
