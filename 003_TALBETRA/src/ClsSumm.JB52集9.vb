' Sums one numeric block of JISY07031 into the daily-report rows. JB52集9 runs the shared JB52集段
' for block 1 with DIV 0. JB52集段 reads the matching insurer rows and sorts each into one of 15
' (J0020, J0019) groups. It adds the per-group amounts into a 16 × 9 array, derives the group and
' grand totals, and writes them with one parameterised UPDATE per target table, keyed by gchkkey.
' 数値 turns blank database values into 0 so that the sums never see DBNull.
Partial Public Class ClsSumm

    '1段目
    'JB052集9()    JISY07031（DIV = 00）の第１区分（J1021・J1031・J1004nn/J1041nn・J1215）を集計する
    '集計の組・書き込み先（JB05001 / JB050012 の JB1031～JB1290）は JB52集B と同じ

    Public Function JB52集9() As Boolean
        ' Block 1 reads columns J1021, J1031, J100401–J100407 with J104101–J104107, and J1215; DIV
        ' 0 selects the source rows.
        Return JB52集段("JB52集9", 1, 0)
    End Function

    ''' <summary>
    ''' JB52集B と同じ形の集計：JISY07031 の pDIV の行（保険者 300～887、報告マスタ.J_ADD = 1）を
    ''' J0020・J0019 の１５組に分けて、区分 pBlock の Jb021・Jb031・Jb215 と、加算欄 Jb0040n の区分ごとの
    ''' 額 Jb0410n（n = 1～7）を足し込み、組ごとの合計・総計を gchkkey の行（JB52集1 が作成）へ書く。
    ''' 行が無いときは書かない。
    ''' </summary>
    Private Function JB52集段(ByVal pName As String, ByVal pBlock As Integer, ByVal pDIV As Integer) As Boolean

        '集計の組（J0020, J0019）
        Dim 組(,) As Integer = {{1, 0}, {2, 0}, {2, 3}, {2, 5}, {2, 8}, {3, 0}, {3, 3}, {3, 5}, {3, 8},
                               {3, 10}, {3, 13}, {3, 15}, {3, 18}, {3, 20}, {3, 23}}
        '加算欄の区分（JB52集B と同じ：１つ目 → 区分１、２つ目 → 区分２）
        Dim 区分() As String = {"18", "16"}

        '集計値（組 0～14、15 = 総計）× 項目（0 合計, 1 Jb021, 2 Jb031, 3 区分１, 4 区分２, 5 予備1, 6 予備2, 7 Jb215, 8 予備3）
        Dim 値(15, 8) As Decimal
        ' b is the block digit inside column names. For example, pBlock 2 and n = 3 give J2021,
        ' J2031, J200403, J204103 and J2215.
        Dim b As String = pBlock.ToString
        Dim i As Integer, k As Integer

        '日計表検索キー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "000" & gdiv.ToString("d2")

        Try
            ' db must actually be an OdbcDbIf2; otherwise the cast throws, and the error is
            ' rethrown with pName.
            Dim dbi As OdbcDbIf2 = CType(db, OdbcDbIf2)
            Dim dt As DataTable = dbi.ExecuteParam("Select tb1.* From JISY07031 As tb1" &
                                                  " Where tb1.NENDO = ? And tb1.TCD = ?" &
                                                  "   And tb1.HCD Between 300 And 887" &
                                                  "   And tb1.DIV = ?" &
                                                  "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1" &
                                                  " Order By tb1.HCD", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pDIV)

            ' With no source rows, no UPDATE runs, so the target row keeps whatever totals it
            ' already had instead of being set to zero.
            If dt.Rows.Count = 0 Then Return True

            For Each r As DataRow In dt.Rows
                For i = 0 To 14
                    ' A row whose (J0020, J0019) pair matches no entry of 組 is left out of every
                    ' total, including the grand total. For example, the pair (2, 4) is not
                    ' counted.
                    If 数値(r("J0020")) = 組(i, 0) And 数値(r("J0019")) = 組(i, 1) Then
                        値(i, 1) += 数値(r("J" & b & "021"))
                        値(i, 2) += 数値(r("J" & b & "031"))
                        For n As Integer = 1 To 7
                            ' Each row has seven add-on slots. A slot whose trimmed code is "18"
                            ' adds its amount to item 3 and one with "16" adds to item 4; a null
                            ' or any other code adds nothing.
                            Dim wKbn As String = If(IsDBNull(r("J" & b & "0040" & n)), "", CStr(r("J" & b & "0040" & n)).Trim)
                            If wKbn = 区分(0) Then 値(i, 3) += 数値(r("J" & b & "0410" & n))
                            If wKbn = 区分(1) Then 値(i, 4) += 数値(r("J" & b & "0410" & n))
                        Next
                        値(i, 7) += 数値(r("J" & b & "215"))
                        ' The pairs in 組 are distinct, so stopping at the first match cannot miss
                        ' a second group.
                        Exit For
                    End If
                Next
            Next

            '組ごとの合計（Jb215 は含めない）と総計
            For i = 0 To 14
                値(i, 0) = 値(i, 1) + 値(i, 2) + 値(i, 3) + 値(i, 4) + 値(i, 5) + 値(i, 6) + 値(i, 8)
                ' Row 15 sums all nine items over the groups, so unlike a group total it also
                ' carries Jb215 in item 7. Items 5, 6 and 8 are never filled here and stay 0.
                For k = 0 To 8
                    値(15, k) += 値(i, k)
                Next
            Next

            '更新：組 i は JB(1031 + 10 * i) から１０欄（４欄目は触らない）、組 0～7 は JB05001、組 8～14 と総計（JB1281～）は JB050012
            Dim 欄() As Integer = {0, 1, 2, 4, 5, 6, 7, 8, 9}
            For Each tbl As String In {"JB05001", "JB050012"}
                Dim sql As New System.Text.StringBuilder("Update " & tbl & " Set ")
                Dim prm As New List(Of Object)
                For i = 0 To 15
                    ' Row i belongs to JB05001 when i < 8 and to JB050012 otherwise; rows of the
                    ' other table are skipped.
                    If (tbl = "JB05001") <> (i < 8) Then Continue For
                    ' Worked example: group 3 has base 1061, and through 欄 its nine items go to
                    ' JB1061, JB1062, JB1063 and JB1065 through JB1070, leaving JB1064 unchanged.
                    ' The grand total uses base 1281.
                    Dim base As Integer = If(i = 15, 1281, 1031 + 10 * i)
                    For k = 0 To 8
                        ' The comma is written before every assignment except the first, which is
                        ' why prm is tested before the value is added; this keeps the parameters
                        ' in the same order as the ? marks.
                        If prm.Count > 0 Then sql.Append(",")
                        sql.Append("JB" & (base + 欄(k)) & " = ?")
                        prm.Add(値(i, k))
                    Next
                Next
                sql.Append(" Where CHKKEY = ?")
                prm.Add(gchkkey)
                ' The CHKKEY value is the last parameter, matching the final ?. If no row has that
                ' key, the UPDATE changes nothing.
                dbi.ExecuteParam(sql.ToString, prm.ToArray)
            Next

        Catch ex As Exception
            Throw New Exception(pName & " " & ex.Message, ex)
        End Try

        Return True

    End Function

    ''' <summary>
    ''' 読んだ値を数値に（空は 0）
    ''' </summary>
    Private Shared Function 数値(ByVal pValue As Object) As Decimal
        ' Blank or whitespace-only text counts as 0, like null. Any other text goes to CDec, which
        ' throws when it is not a number.
        If pValue Is Nothing OrElse IsDBNull(pValue) OrElse CStr(pValue).Trim = "" Then Return 0
        Return CDec(pValue)
    End Function

End Class
