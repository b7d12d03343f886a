' Checks one report form by comparing ten figures stored on each JISY102 row with figures taken
' from four other tables for the same year, prefecture code and insurer code. J09022CHK builds one
' SQL query that joins these tables, reads each row and converts the comparison figures to
' numbers. It then appends one row per record to the shared HJERRW grid, using the shared OUTCNT
' counter. Each row holds the identifying keys, and for each of the ten items it holds an item
' code, both values and a ○/× match mark.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsCheck

    '09022
    Public Function J09022CHK(ByVal g選択 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can still dispose the reader when the
        ' query or the row loop throws.
        Dim dbReader As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim i As Integer

        ' Every column is aliased with its table prefix so the reader can tell apart same-named
        ' columns, since tb3 and tb5 both return J0193 and J0192.
        strSQL = "SELECT "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TUKI As tb1_TUKI"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0311 As tb1_J0311"
        strSQL += ", tb1.J0321 As tb1_J0321"
        strSQL += ", tb1.J0332 As tb1_J0332"
        strSQL += ", tb1.J0333 As tb1_J0333"
        strSQL += ", tb1.J0511 As tb1_J0511"
        strSQL += ", tb1.J0521 As tb1_J0521"
        strSQL += ", tb1.J0211 As tb1_J0211"
        strSQL += ", tb1.J0221 As tb1_J0221"
        strSQL += ", tb1.J0232 As tb1_J0232"
        strSQL += ", tb1.J0233 As tb1_J0233"
        strSQL += ", tb2.J3215 As tb2_J3215"
        strSQL += ", tb2.J3191 As tb2_J3191"
        strSQL += ", tb2.J5215 As tb2_J5215"
        strSQL += ", tb2.J5191 As tb2_J5191"
        strSQL += ", tb2.J2191 As tb2_J2191"
        strSQL += ", tb3.J0193 As tb3_J0193"
        strSQL += ", tb3.J0192 As tb3_J0192"
        strSQL += ", tb4.J2215 As tb4_J2215"
        strSQL += ", tb5.J0193 As tb5_J0193"
        strSQL += ", tb5.J0192 As tb5_J0192"

        strSQL += " FROM JISY102 As tb1 "

        ' LEFT JOINs keep each JISY102 row even when a comparison table has no matching row; those
        ' columns then come back null and later count as "0".
        strSQL += " LEFT JOIN JISY07022 As tb2"
        strSQL += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=01)"

        strSQL += " LEFT JOIN JISY08B As tb3"
        strSQL += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"

        strSQL += " LEFT JOIN JISY07021 As tb4"
        strSQL += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.DIV=01)"

        strSQL += " LEFT JOIN JISY0912A As tb5"
        strSQL += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"

        ' g選択 is pasted in as a literal, so the database evaluates the branch: with 0 the test
        ' becomes "HCD=<global insurer> AND 0=0 OR SEL=1 AND 0=1", which selects only the current
        ' insurer; with 1 it selects every insurer whose master SEL is 1. AND binds tighter than
        ' OR here, and either branch is further limited to HCD 300 through 887 and DIV 01.
        strSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" & " AND tb1.HCD between 300 AND 887" & " AND tb1.DIV=01 "

        ' On normal completion True is returned; any failure is rethrown below, so callers never
        ' see False from a completed call.
        J09022CHK = False

        Try
            'SQL文の実行
            dbReader = dbj.ExecuteSql2(strSQL)

            If dbReader.HasRows = True Then
                ' Each row read adds exactly one output row, so the number of rows added equals
                ' the number of matching JISY102 records.
                While (dbReader.Read())

                    Dim p_年度 As Date = dbReader.Item("tb1_NENDO")

                    '付加給付制度による一部負担額還元
                    Dim buf_J02(10) As String
                    Dim av_J02(10) As Decimal

                    'check情報初期化
                    For i = 0 To 10
                        ' Every slot starts as "0", so a missing or null comparison value is
                        ' compared as zero.
                        buf_J02(i) = "0"
                    Next
                    If dbReader.HasRows = True Then
                        If IsDBNull(dbReader.Item("tb2_J3215")) = False Then
                            buf_J02(0) = dbReader.Item("tb2_J3215")
                        End If
                        If IsDBNull(dbReader.Item("tb2_J3191")) = False Then
                            buf_J02(1) = dbReader.Item("tb2_J3191")
                        End If
                        If IsDBNull(dbReader.Item("tb2_J5215")) = False Then
                            buf_J02(2) = dbReader.Item("tb2_J5215")
                        End If
                        If IsDBNull(dbReader.Item("tb2_J5191")) = False Then
                            buf_J02(3) = dbReader.Item("tb2_J5191")
                        End If
                        If IsDBNull(dbReader.Item("tb2_J2191")) = False Then
                            buf_J02(4) = dbReader.Item("tb2_J2191")
                        End If
                        If IsDBNull(dbReader.Item("tb3_J0193")) = False Then
                            buf_J02(5) = dbReader.Item("tb3_J0193")
                        End If
                        If IsDBNull(dbReader.Item("tb3_J0192")) = False Then
                            buf_J02(6) = dbReader.Item("tb3_J0192")
                        End If
                        If IsDBNull(dbReader.Item("tb4_J2215")) = False Then
                            buf_J02(7) = dbReader.Item("tb4_J2215")
                        End If
                        If IsDBNull(dbReader.Item("tb5_J0193")) = False Then
                            buf_J02(8) = dbReader.Item("tb5_J0193")
                        End If
                        If IsDBNull(dbReader.Item("tb5_J0192")) = False Then
                            buf_J02(9) = dbReader.Item("tb5_J0192")
                        End If
                    End If
                    'check データセット
                    av_J02(0) = Val(buf_J02(0))
                    ' Val reads only the leading numeric part of each string, e.g. "1.5x" becomes
                    ' 1.5 and "0" stays 0, and the result is stored as Decimal.
                    av_J02(1) = Val(buf_J02(1))
                    av_J02(5) = Val(buf_J02(5))
                    av_J02(6) = Val(buf_J02(6))
                    av_J02(2) = Val(buf_J02(2))
                    av_J02(3) = Val(buf_J02(3))
                    av_J02(7) = Val(buf_J02(7))
                    av_J02(4) = Val(buf_J02(4))
                    av_J02(8) = Val(buf_J02(8))
                    av_J02(9) = Val(buf_J02(9))

                    ' OUTCNT is shared state outside this method, so this row lands one past
                    ' whatever any earlier check has already written.
                    OUTCNT = OUTCNT + 1

                    ' Preserve can only grow the last dimension, so the grid keeps 401 fixed
                    ' columns and grows by one row per record.
                    ReDim Preserve HJERRW(0 To 400, 0 To OUTCNT + 0)

                    ' Columns 0–3 hold year, month (blank when null), prefecture code and insurer
                    ' code, and they identify the row.
                    HJERRW(0, OUTCNT) = dbReader.Item("tb1_NENDO")
                    If IsDBNull(dbReader.Item("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = dbReader.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dbReader.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = dbReader.Item("tb1_HCD")
                    ' Columns 4 and 5 hold a fixed number and the form title, which every row
                    ' produced by this check shares.
                    HJERRW(4, OUTCNT) = 768
                    HJERRW(5, OUTCNT) = "様式第９－２（その２）"
                    HJERRW(6, OUTCNT) = "EJ92211"
                    ' Each item uses four columns 80 apart: code at 6–15, JISY102 value at 86–95,
                    ' comparison value at 166–175 and match mark at 246–255, e.g. EJ92211 uses
                    ' 6/86/166/246. The grouped "#,0" format turns 1234567 into "1,234,567".
                    HJERRW(86, OUTCNT) = Val(dbReader.Item("tb1_J0311") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(av_J02(0)).ToString("#,0")
                    ' The comparison is numeric, so a JISY102 value of 0 with no joined row still
                    ' shows ○.
                    HJERRW(246, OUTCNT) = If(dbReader.Item("tb1_J0311") + 0 = av_J02(0), "○", "×")
                    HJERRW(7, OUTCNT) = "EJ92212"
                    HJERRW(87, OUTCNT) = Val(dbReader.Item("tb1_J0321") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(av_J02(1)).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(dbReader.Item("tb1_J0321") + 0 = av_J02(1), "○", "×")
                    HJERRW(8, OUTCNT) = "EJ92213"
                    ' Ratio items EJ92213 and EJ92203 use eight fixed decimals, e.g. 0.123456789
                    ' is shown as "0.12345679".
                    HJERRW(88, OUTCNT) = Val(dbReader.Item("tb1_J0332") + 0).ToString("0.00000000")
                    HJERRW(168, OUTCNT) = Val(av_J02(5)).ToString("0.00000000")
                    HJERRW(248, OUTCNT) = If(dbReader.Item("tb1_J0332") + 0 = av_J02(5), "○", "×")
                    HJERRW(9, OUTCNT) = "EJ92214"
                    HJERRW(89, OUTCNT) = Val(dbReader.Item("tb1_J0333") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(av_J02(6)).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(dbReader.Item("tb1_J0333") + 0 = av_J02(6), "○", "×")
                    HJERRW(10, OUTCNT) = "EJ92219"
                    HJERRW(90, OUTCNT) = Val(dbReader.Item("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(av_J02(2)).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(dbReader.Item("tb1_J0511") + 0 = av_J02(2), "○", "×")
                    HJERRW(11, OUTCNT) = "EJ92220"
                    HJERRW(91, OUTCNT) = Val(dbReader.Item("tb1_J0521") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(av_J02(3)).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(dbReader.Item("tb1_J0521") + 0 = av_J02(3), "○", "×")
                    HJERRW(12, OUTCNT) = "EJ92201"
                    HJERRW(92, OUTCNT) = Val(dbReader.Item("tb1_J0211") + 0).ToString("#,0")
                    ' Item EJ92201 is checked against tb4.J2215, unlike most items, which are
                    ' checked against tb2 or tb3 figures.
                    HJERRW(172, OUTCNT) = Val(av_J02(7)).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(dbReader.Item("tb1_J0211") + 0 = av_J02(7), "○", "×")
                    HJERRW(13, OUTCNT) = "EJ92202"
                    HJERRW(93, OUTCNT) = Val(dbReader.Item("tb1_J0221") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(av_J02(4)).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(dbReader.Item("tb1_J0221") + 0 = av_J02(4), "○", "×")
                    HJERRW(14, OUTCNT) = "EJ92203"
                    HJERRW(94, OUTCNT) = Val(dbReader.Item("tb1_J0232") + 0).ToString("0.00000000")
                    HJERRW(174, OUTCNT) = Val(av_J02(8)).ToString("0.00000000")
                    HJERRW(254, OUTCNT) = If(dbReader.Item("tb1_J0232") + 0 = av_J02(8), "○", "×")
                    HJERRW(15, OUTCNT) = "EJ92204"
                    HJERRW(95, OUTCNT) = Val(dbReader.Item("tb1_J0233") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(av_J02(9)).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(dbReader.Item("tb1_J0233") + 0 = av_J02(9), "○", "×")

                End While
            End If

            ' Setting the reader to Nothing after disposing it stops the Finally block from
            ' disposing it a second time.
            dbReader.Dispose()
            dbReader = Nothing

        Catch e As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner one, so the caller can see which check failed.
            Throw New Exception("J09022CHK " & e.Message, e)
        Finally
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try

        ' Reached even when no rows matched, in which case HJERRW and OUTCNT are left unchanged.
        J09022CHK = True

    End Function


End Class
