' Checks each insurer's row of one form for the selected year and prefecture against figures held
' in five related tables, and appends a pass/fail row per record to the shared grid HJERRW. One
' query left-joins every source on year, prefecture code and insurer code, so each record arrives
' with its own values beside the values it must match. Missing joined values count as zero. Each
' appended row extends HJERRW by one column and advances the shared counter OUTCNT, so results
' pile up after whatever earlier checks already wrote.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Math


Partial Public Class ClsCheck

    ''' <summary>
    ''' Runs the comparison query and records twelve value pairs per insurer row, each with a ○ or ×
    ''' verdict. g選択 chooses the scope: 0 checks only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 checks every
    ''' insurer flagged SEL=1 in 保険者マスタ.
    ''' </summary>
    Public Function J09012CHK(ByVal g選択 As Integer) As Boolean

        Dim SQLSTR As String
        Dim dbdr As System.Data.Odbc.OdbcDataReader = Nothing

        SQLSTR = ""
        SQLSTR = "SELECT "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ", tb1.TUKI As tb1_TUKI"
        SQLSTR += ", tb1.TCD As tb1_TCD"
        SQLSTR += ", tb1.HCD As tb1_HCD"
        SQLSTR += ", tb1.J0051 As tb1_J0051"
        SQLSTR += ", tb1.J0061 As tb1_J0061"
        SQLSTR += ", tb1.J0311 As tb1_J0311"
        SQLSTR += ", tb1.J0321 As tb1_J0321"
        SQLSTR += ", tb1.J0332 As tb1_J0332"
        SQLSTR += ", tb1.J0333 As tb1_J0333"
        SQLSTR += ", tb1.J0511 As tb1_J0511"
        SQLSTR += ", tb1.J0521 As tb1_J0521"
        SQLSTR += ", tb1.J0211 As tb1_J0211"
        SQLSTR += ", tb1.J0221 As tb1_J0221"
        SQLSTR += ", tb1.J0232 As tb1_J0232"
        SQLSTR += ", tb1.J0233 As tb1_J0233"
        ' The difference is taken in SQL, so if either operand is NULL the column is NULL and is
        ' later read as zero.
        SQLSTR += ", tb2.J0151-tb2.J0154 As tb2_J0151W"
        SQLSTR += ", tb2.J0162 As tb2_J0162"
        SQLSTR += ", tb3.J3215 As tb3_J3215"
        SQLSTR += ", tb3.J3191 As tb3_J3191"
        SQLSTR += ", tb3.J5215 As tb3_J5215"
        SQLSTR += ", tb3.J5191 As tb3_J5191"
        SQLSTR += ", tb3.J2191 As tb3_J2191"
        SQLSTR += ", tb4.J0193 As tb4_J0193"
        SQLSTR += ", tb4.J0192 As tb4_J0192"
        SQLSTR += ", tb5.J2215 As tb5_J2215"
        SQLSTR += ", tb6.J0193 As tb6_J0193"
        SQLSTR += ", tb6.J0192 As tb6_J0192"

        SQLSTR += " FROM JISY101 As tb1 "

        ' LEFT JOINs keep the tb1 row even when a source table has no match, and the unmatched
        ' columns then come back as NULL.
        SQLSTR += " LEFT JOIN JISY061 As tb2"
        SQLSTR += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=01)"

        SQLSTR += " LEFT JOIN JISY07012 As tb3"
        SQLSTR += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=01)"

        SQLSTR += " LEFT JOIN JISY08A As tb4"
        SQLSTR += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"

        SQLSTR += " LEFT JOIN JISY07011 As tb5"
        SQLSTR += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.DIV=01)"

        SQLSTR += " LEFT JOIN JISY0812A As tb6"
        SQLSTR += " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"

        ' The year is compared as a quoted string, while the prefecture and insurer codes are
        ' inserted as bare numbers.
        SQLSTR += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'"
        SQLSTR += " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & ""
        ' g選択 is pasted in as a literal, and AND binds tighter than OR. With g選択=0 the clause
        ' reads (HCD=code AND 0=0) OR (SEL=1 AND 0=0... AND 0=1), so only the single-insurer
        ' branch can hold. With g選択=1 only the subquery branch can hold.
        SQLSTR += " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 "
        SQLSTR += "OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))"
        ' Insurer codes outside 300–887 are never checked, even when they are flagged or passed
        ' in.
        SQLSTR += " AND tb1.HCD between 300 AND 887"
        SQLSTR += " AND tb1.DIV=01 "


        ' Any failure is rethrown, so a caller that gets a return value always gets True.
        J09012CHK = False
        Try
            'レコードの取得
            dbdr = dbj.ExecuteSql2(SQLSTR)
            If dbdr.HasRows = True Then
                Do Until dbdr.Read() = False
                    Dim w1_NENDO As Date = dbdr("tb1_NENDO")
                    Dim w1_Value(12) As String
                    Dim w_J0151W As Decimal
                    Dim w_J0162 As Decimal
                    Dim wJ3215 As Decimal
                    Dim wJ3191 As Decimal
                    Dim w_J0193 As Decimal
                    Dim w_J0192 As Decimal
                    Dim wJ5215 As Decimal
                    Dim wJ5191 As Decimal
                    Dim wJ2215 As Decimal
                    Dim wJ2191 As Decimal
                    Dim w_J0193_k As Decimal
                    Dim w_J0192_k As Decimal

                    ' Every slot starts as "0" so that a NULL joined value turns into zero and not
                    ' an error.
                    For i = 0 To 12
                        w1_Value(i) = "0"
                    Next
                    If dbdr.HasRows = True Then
                        If IsDBNull(dbdr("tb2_J0151W")) = False Then
                            w1_Value(0) = dbdr("tb2_J0151W")
                        End If
                        If IsDBNull(dbdr("tb2_J0162")) = False Then
                            w1_Value(1) = dbdr("tb2_J0162")
                        End If
                        If IsDBNull(dbdr("tb3_J3215")) = False Then
                            w1_Value(2) = dbdr("tb3_J3215")
                        End If
                        If IsDBNull(dbdr("tb3_J3191")) = False Then
                            w1_Value(3) = dbdr("tb3_J3191")
                        End If
                        If IsDBNull(dbdr("tb3_J5215")) = False Then
                            w1_Value(4) = dbdr("tb3_J5215")
                        End If
                        If IsDBNull(dbdr("tb3_J5191")) = False Then
                            w1_Value(5) = dbdr("tb3_J5191")
                        End If
                        If IsDBNull(dbdr("tb3_J2191")) = False Then
                            w1_Value(6) = dbdr("tb3_J2191")
                        End If
                        If IsDBNull(dbdr("tb4_J0193")) = False Then
                            w1_Value(7) = dbdr("tb4_J0193")
                        End If
                        If IsDBNull(dbdr("tb4_J0192")) = False Then
                            w1_Value(8) = dbdr("tb4_J0192")
                        End If
                        If IsDBNull(dbdr("tb5_J2215")) = False Then
                            w1_Value(9) = dbdr("tb5_J2215")
                        End If

                        If IsDBNull(dbdr("tb6_J0193")) = False Then
                            w1_Value(10) = dbdr("tb6_J0193")
                        End If
                        If IsDBNull(dbdr("tb6_J0192")) = False Then
                            w1_Value(11) = dbdr("tb6_J0192")
                        End If

                    End If

                    ' Val parses the stored text back to a number; "0" from a missing join yields
                    ' 0.
                    w_J0151W = Val(w1_Value(0))
                    w_J0162 = Val(w1_Value(1))
                    wJ3215 = Val(w1_Value(2))
                    wJ3191 = Val(w1_Value(3))
                    w_J0193_k = Val(w1_Value(7))
                    w_J0192_k = Val(w1_Value(8))
                    wJ5215 = Val(w1_Value(4))
                    wJ5191 = Val(w1_Value(5))
                    wJ2215 = Val(w1_Value(9))
                    wJ2191 = Val(w1_Value(6))
                    w_J0193 = Val(w1_Value(10))
                    w_J0192 = Val(w1_Value(11))

                    ' ReDim Preserve may resize only the last dimension, so rows are the second
                    ' subscript and the first stays fixed at 0–400. OUTCNT is incremented before
                    ' writing and never reset here, so this method's rows follow any earlier ones.
                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = dbdr("tb1_NENDO")
                    If IsDBNull(dbdr("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = dbdr("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dbdr("tb1_TCD")
                    HJERRW(3, OUTCNT) = dbdr("tb1_HCD")
                    ' Columns 0–5 identify the record: year, month (blank when NULL), prefecture,
                    ' insurer, a fixed 762, and the form title.
                    HJERRW(4, OUTCNT) = 762
                    HJERRW(5, OUTCNT) = "様式第９－１（その２）"

                    ' Each check k (6–17) uses four columns: its code at k, this form's value at
                    ' k+80, the compared value at k+160, and ○/× at k+240. For example, EJ91202
                    ' sits in columns 6, 86, 166 and 246.
                    HJERRW(6, OUTCNT) = "EJ91202"
                    ' "#,0" rounds to a whole number with separators for display only. The verdict
                    ' compares the unrounded values, so 1234567.4 against 1234567 shows
                    ' "1,234,567" twice but gets ×.
                    HJERRW(86, OUTCNT) = Val(dbdr("tb1_J0051") + 0).ToString("#,0")
                    ' This value is the difference column from the query, not a single stored
                    ' field.
                    HJERRW(166, OUTCNT) = Val(w_J0151W).ToString("#,0")
                    HJERRW(246, OUTCNT) = If((dbdr("tb1_J0051") + 0) = w_J0151W, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ91203"
                    HJERRW(87, OUTCNT) = Val(dbdr("tb1_J0061") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(w_J0162).ToString("#,0")
                    HJERRW(247, OUTCNT) = If((dbdr("tb1_J0061") + 0) = w_J0162, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ91213"
                    HJERRW(88, OUTCNT) = Val(dbdr("tb1_J0311") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(wJ3215).ToString("#,0")
                    HJERRW(248, OUTCNT) = If((dbdr("tb1_J0311") + 0) = wJ3215, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ91214"
                    HJERRW(89, OUTCNT) = Val(dbdr("tb1_J0321") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(wJ3191).ToString("#,0")
                    HJERRW(249, OUTCNT) = If((dbdr("tb1_J0321") + 0) = wJ3191, "○", "×")
                    HJERRW(10, OUTCNT) = "EJ91215"
                    ' These ratio-like fields use eight fixed decimals, so 0.5 displays as
                    ' "0.50000000".
                    HJERRW(90, OUTCNT) = Val(dbdr("tb1_J0332") + 0).ToString("0.00000000")
                    HJERRW(170, OUTCNT) = Val(w_J0193_k).ToString("0.00000000")
                    ' J0332 is compared with J0193 from JISY08A (tb4), while J0232 further down is
                    ' compared with J0193 from JISY0812A (tb6).
                    HJERRW(250, OUTCNT) = If((dbdr("tb1_J0332") + 0) = w_J0193_k, "○", "×")

                    HJERRW(11, OUTCNT) = "EJ91216"
                    HJERRW(91, OUTCNT) = Val(dbdr("tb1_J0333") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(w_J0192_k).ToString("#,0")
                    HJERRW(251, OUTCNT) = If((dbdr("tb1_J0333") + 0) = w_J0192_k, "○", "×")


                    HJERRW(12, OUTCNT) = "EJ91221"
                    HJERRW(92, OUTCNT) = Val(dbdr("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(wJ5215).ToString("#,0")
                    HJERRW(252, OUTCNT) = If((dbdr("tb1_J0511") + 0) = wJ5215, "○", "×")


                    HJERRW(13, OUTCNT) = "EJ91222"
                    HJERRW(93, OUTCNT) = Val(dbdr("tb1_J0521") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(wJ5191).ToString("#,0")
                    HJERRW(253, OUTCNT) = If((dbdr("tb1_J0521") + 0) = wJ5191, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ91204"
                    HJERRW(94, OUTCNT) = Val(dbdr("tb1_J0211") + 0).ToString("#,0")
                    ' J0211 is matched to J2215 from JISY07011 (tb5), whereas J0221 below uses
                    ' J2191 from JISY07012 (tb3).
                    HJERRW(174, OUTCNT) = Val(wJ2215).ToString("#,0")
                    HJERRW(254, OUTCNT) = If((dbdr("tb1_J0211") + 0) = wJ2215, "○", "×")


                    HJERRW(15, OUTCNT) = "EJ91205"
                    HJERRW(95, OUTCNT) = Val(dbdr("tb1_J0221") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(wJ2191).ToString("#,0")
                    HJERRW(255, OUTCNT) = If((dbdr("tb1_J0221") + 0) = wJ2191, "○", "×")


                    HJERRW(16, OUTCNT) = "EJ91206"
                    HJERRW(96, OUTCNT) = Val(dbdr("tb1_J0232") + 0).ToString("0.00000000")
                    HJERRW(176, OUTCNT) = Val(w_J0193).ToString("0.00000000")
                    HJERRW(256, OUTCNT) = If((dbdr("tb1_J0232") + 0) = w_J0193, "○", "×")


                    HJERRW(17, OUTCNT) = "EJ91207"
                    HJERRW(97, OUTCNT) = Val(dbdr("tb1_J0233") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(w_J0192).ToString("#,0")
                    HJERRW(257, OUTCNT) = If((dbdr("tb1_J0233") + 0) = w_J0192, "○", "×")

                Loop
            End If
            ' Setting the reader to Nothing after disposing it stops the Finally block from
            ' disposing it a second time on the normal path.
            dbdr.Dispose()
            dbdr = Nothing

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception for tracing.
            Throw New Exception("J09012CHK " & ex.Message, ex)

        Finally
            ' Cleanup reaches this block only when an exception left the reader open.
            If dbdr Is Nothing = False Then
                dbdr.Dispose()
            End If
        End Try

        ' Reached only when the loop completed without an exception, whether or not any rows
        ' matched.
        J09012CHK = True

    End Function

End Class
