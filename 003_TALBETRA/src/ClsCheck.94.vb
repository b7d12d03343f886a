' Cross-checks the figures on JISY10 rows for one year and prefecture against the matching amounts
' in four other tables, and appends one result row per JISY10 row to HJERRW. J09004CHK builds a
' single joined query, reads each row, turns absent joined values into zero, and fills fixed slots
' of HJERRW with the row's keys, ten line codes, both sides of each compared pair and a ○/× mark.
' It reads gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as its selection keys, so they must be set
' before the call. OUTCNT must hold the number of rows already in HJERRW, because new rows
' continue from it.
Imports System.Data.Odbc

Partial Public Class ClsCheck

#Region "J09004CHK"

    ''' <summary>
    ''' g選択 chooses the scope: 0 checks only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 checks every insurer
    ''' whose 保険者マスタ SEL is 1, and any other value matches no rows.
    ''' </summary>
    Public Function J09004CHK(ByVal g選択 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' Every column is aliased with its table prefix, so the same column name from tb4 and tb5
        ' (J0193, J0192) can be read separately.
        strSQL = "SELECT "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TUKI As tb1_TUKI"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0211 As tb1_J0211"
        strSQL &= ", tb1.J0221 As tb1_J0221"
        strSQL &= ", tb1.J0232 As tb1_J0232"
        strSQL &= ", tb1.J0233 As tb1_J0233"
        strSQL &= ", tb1.J0311 As tb1_J0311"
        strSQL &= ", tb1.J0321 As tb1_J0321"
        strSQL &= ", tb1.J0332 As tb1_J0332"
        strSQL &= ", tb1.J0333 As tb1_J0333"
        strSQL &= ", tb1.J0511 As tb1_J0511"
        strSQL &= ", tb1.J0521 As tb1_J0521"
        strSQL &= ", tb2.J2215 As tb2_J2215"
        strSQL &= ", tb3.J2191 As tb3_J2191"
        strSQL &= ", tb3.J3215 As tb3_J3215"
        strSQL &= ", tb3.J3191 As tb3_J3191"
        strSQL &= ", tb3.J5215 As tb3_J5215"
        strSQL &= ", tb3.J5191 As tb3_J5191"
        strSQL &= ", tb4.J0193 As tb4_J0193"
        strSQL &= ", tb4.J0192 As tb4_J0192"
        strSQL &= ", tb5.J0193 As tb5_J0193"
        strSQL &= ", tb5.J0192 As tb5_J0192"
        strSQL &= " FROM JISY10 As tb1 "

        strSQL &= " LEFT JOIN JISY07001 As tb2"
        ' tb2 and tb3 are joined only on their DIV 03 rows, while tb4 and tb5 are joined on year,
        ' prefecture and insurer alone. LEFT JOINs keep a JISY10 row even when a side table has no
        ' match.
        strSQL &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=03)"

        strSQL &= " LEFT JOIN JISY07002 As tb3"
        strSQL &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=03)"

        strSQL &= " LEFT JOIN JISY0923 As tb4"
        strSQL &= " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"

        strSQL &= " LEFT JOIN JISY0933 As tb5"
        strSQL &= " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"

        ' AND binds tighter than OR, so this reads (HCD = given insurer AND g選択=0) OR (SEL=1 AND
        ' g選択=1). For example, g選択=1 ignores gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ entirely, and HCD is still limited to
        ' 001–299.
        strSQL &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 AND tb1.DIV=03 "

        ' The result is True whenever reading finishes; any failure is rethrown below, so callers
        ' get an exception rather than False.
        J09004CHK = False
        Try
            rs = dbj.ExecuteSql2(strSQL)
            If rs.HasRows Then                                              '該当データ有り
                Do Until rs.Read <> True
                    Dim DNENDO As Date = rs("tb1_NENDO")
                    'マスタ計上金額
                    Dim Disp(10) As String
                    ' Every slot starts as "0", so a NULL or absent joined value is compared as
                    ' zero instead of failing in Val.
                    For L = 0 To 10
                        Disp(L) = "0"
                    Next
                    If rs.HasRows Then
                        If Not IsDBNull(rs("tb2_J2215")) Then Disp(0) = rs("tb2_J2215")
                        If Not IsDBNull(rs("tb3_J2191")) Then Disp(1) = rs("tb3_J2191")
                        If Not IsDBNull(rs("tb3_J3215")) Then Disp(2) = rs("tb3_J3215")
                        If Not IsDBNull(rs("tb3_J3191")) Then Disp(3) = rs("tb3_J3191")
                        If Not IsDBNull(rs("tb3_J5215")) Then Disp(4) = rs("tb3_J5215")
                        If Not IsDBNull(rs("tb3_J5191")) Then Disp(5) = rs("tb3_J5191")
                        If Not IsDBNull(rs("tb4_J0193")) Then Disp(6) = rs("tb4_J0193")
                        If Not IsDBNull(rs("tb4_J0192")) Then Disp(7) = rs("tb4_J0192")
                        If Not IsDBNull(rs("tb5_J0193")) Then Disp(8) = rs("tb5_J0193")
                        If Not IsDBNull(rs("tb5_J0192")) Then Disp(9) = rs("tb5_J0192")
                    End If
                    ' Val parses the text into a number, which is then held as Decimal for the
                    ' equality tests below.
                    Dim J2215 As Decimal = Val(Disp(0))
                    Dim J2191 As Decimal = Val(Disp(1))
                    Dim J0193_1 As Decimal = Val(Disp(6))
                    Dim J0192_1 As Decimal = Val(Disp(7))

                    Dim J3215 As Decimal = Val(Disp(2))
                    Dim J3191 As Decimal = Val(Disp(3))
                    Dim J0193_2 As Decimal = Val(Disp(8))
                    Dim J0192_2 As Decimal = Val(Disp(9))

                    Dim J5215 As Decimal = Val(Disp(4))
                    Dim J5191 As Decimal = Val(Disp(5))

                    'チェック処理
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can grow only the last dimension, so each result is a column
                    ' OUTCNT and the 401 slots per row stay fixed.
                    ReDim Preserve HJERRW(400, OUTCNT)                              'エラーメッセージ件数
                    'エラー内容情報セット
                    HJERRW(0, OUTCNT) = rs("tb1_NENDO")                             '処理年度
                    If Not IsDBNull(rs("tb1_TUKI")) Then                            '処理月
                        HJERRW(1, OUTCNT) = rs("tb1_TUKI")
                    Else
                        ' A NULL month is stored as an empty string.
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = rs("tb1_TCD")                               '都道府県番号
                    HJERRW(3, OUTCNT) = rs("tb1_HCD")                               '保険者番号
                    HJERRW(4, OUTCNT) = "754"                                       '機能コード
                    HJERRW(5, OUTCNT) = "様式第９（その４）"                        '帳票名
                    ' Slots 6–15 hold the line codes. Each line code at slot n has the JISY10
                    ' value at n+80, the joined-table value at n+160, and the mark at n+240 (for
                    ' example, 6, 86, 166, 246).
                    HJERRW(6, OUTCNT) = "EJ09409"                                   '行番号
                    'コード情報

                    HJERRW(86, OUTCNT) = Val(rs("tb1_J0211") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(J2215).ToString("#,0")
                    ' ○ means equal, × means different. For example, if J0211 is 1500 and there is
                    ' no tb2 row, J2215 is 0, so slots 86/166/246 become "1,500", "0" and "×".
                    HJERRW(246, OUTCNT) = If(rs("tb1_J0211") + 0 = J2215, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ09410"                                   '行番号
                    HJERRW(87, OUTCNT) = Val(rs("tb1_J0221") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(J2191).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(rs("tb1_J0221") + 0 = J2191, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ09411"                                   '行番号
                    ' These ratio-like pairs are shown with eight decimal places, so 0.125 becomes
                    ' "0.12500000". The other pairs use "#,0", so 1234567 becomes "1,234,567".
                    HJERRW(88, OUTCNT) = Val(rs("tb1_J0232") + 0).ToString("0.00000000")
                    HJERRW(168, OUTCNT) = Val(J0193_1).ToString("0.00000000")
                    HJERRW(248, OUTCNT) = If(rs("tb1_J0232") + 0 = J0193_1, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ09412"                                   '行番号
                    HJERRW(89, OUTCNT) = Val(rs("tb1_J0233") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(J0192_1).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(rs("tb1_J0233") + 0 = J0192_1, "○", "×")
                    HJERRW(10, OUTCNT) = "EJ09413"                                  '行番号
                    HJERRW(90, OUTCNT) = Val(rs("tb1_J0311") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(J3215).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(rs("tb1_J0311") + 0 = J3215, "○", "×")
                    HJERRW(11, OUTCNT) = "EJ09414"                                  '行番号
                    HJERRW(91, OUTCNT) = Val(rs("tb1_J0321") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(J3191).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(rs("tb1_J0321") + 0 = J3191, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ09415"                                  '行番号
                    HJERRW(92, OUTCNT) = Val(rs("tb1_J0332") + 0).ToString("0.00000000")
                    HJERRW(172, OUTCNT) = Val(J0193_2).ToString("0.00000000")
                    HJERRW(252, OUTCNT) = If(rs("tb1_J0332") + 0 = J0193_2, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ09416"                                  '行番号
                    HJERRW(93, OUTCNT) = Val(rs("tb1_J0333") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(J0192_2).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(rs("tb1_J0333") + 0 = J0192_2, "○", "×")
                    HJERRW(14, OUTCNT) = "EJ09421"                                  '行番号
                    HJERRW(94, OUTCNT) = Val(rs("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(J5215).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(rs("tb1_J0511") + 0 = J5215, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ09422"                                  '行番号
                    HJERRW(95, OUTCNT) = Val(rs("tb1_J0521") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(J5191).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(rs("tb1_J0521") + 0 = J5191, "○", "×")

                Loop
            End If
            ' Setting rs to Nothing after disposing keeps the Finally block from disposing it a
            ' second time.
            rs.Dispose()
            rs = Nothing
        Catch MyEx As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J09004CHK " & MyEx.Message, MyEx)
        Finally
            ' Only reached with a live reader when an exception occurred before the normal dispose
            ' above.
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try

        ' This is reached only after every row has been appended to HJERRW.
        J09004CHK = True

    End Function

#End Region

End Class
