' Compares each selected JISY10 row with figures taken from five related tables, and appends one
' result row per record to the shared HJERRW grid. J09002CHK builds a single joined query filtered
' by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the selection flag, then reads it through
' dbj.ExecuteSql2. Missing joined values are replaced with zero, and each row gets fourteen
' side-by-side comparisons marked ○ or ×. OUTCNT and HJERRW are state outside the method, so each
' call extends them rather than starting fresh. Option Strict Off is what lets the reader's Object
' values be added and compared directly.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' g選択 picks the row filter: 0 keeps only the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every
    ''' insurer whose 保険者マスタ SEL is 1. Any other value matches no rows. The function returns True
    ''' once all rows are processed; failures come back as exceptions, not as False.
    ''' </summary>
    Public Function J09002CHK(ByVal g選択 As Integer) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        SQLSTR = "SELECT "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.TUKI As tb1_TUKI"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ", tb1.J0051 As tb1_J0051"
        SQLSTR = SQLSTR & ", tb1.J0061 As tb1_J0061"
        SQLSTR = SQLSTR & ", tb1.J0311 As tb1_J0311"
        SQLSTR = SQLSTR & ", tb1.J0321 As tb1_J0321"
        SQLSTR = SQLSTR & ", tb1.J0332 As tb1_J0332"
        SQLSTR = SQLSTR & ", tb1.J0333 As tb1_J0333"
        SQLSTR = SQLSTR & ", tb1.J0511 As tb1_J0511"
        SQLSTR = SQLSTR & ", tb1.J0521 As tb1_J0521"
        SQLSTR = SQLSTR & ", tb1.J0211 As tb1_J0211"
        SQLSTR = SQLSTR & ", tb1.J0221 As tb1_J0221"
        SQLSTR = SQLSTR & ", tb1.J0232 As tb1_J0232"
        SQLSTR = SQLSTR & ", tb1.J0233 As tb1_J0233"
        SQLSTR = SQLSTR & ", tb1.J0261 As tb1_J0261"
        SQLSTR = SQLSTR & ", tb1.J0361 As tb1_J0361"

        ' The difference is computed in SQL. If either operand is NULL, or the JISY06 row is
        ' absent, the result is NULL and later falls back to "0".
        SQLSTR = SQLSTR & ", tb2.J0151-tb2.J0154 As tb2_J0151W"
        SQLSTR = SQLSTR & ", tb2.J0162 As tb2_J0162"

        SQLSTR = SQLSTR & ", tb3.J3215 As tb3_J3215"
        SQLSTR = SQLSTR & ", tb3.J3191 As tb3_J3191"
        SQLSTR = SQLSTR & ", tb3.J5215 As tb3_J5215"
        SQLSTR = SQLSTR & ", tb3.J5191 As tb3_J5191"
        SQLSTR = SQLSTR & ", tb3.J2191 As tb3_J2191"
        SQLSTR = SQLSTR & ", tb3.J3221 As tb3_J3221"

        SQLSTR = SQLSTR & ", tb4.J0193 As tb4_J0193"
        SQLSTR = SQLSTR & ", tb4.J0192 As tb4_J0192"
        SQLSTR = SQLSTR & ", tb5.J2215 As tb5_J2215"
        SQLSTR = SQLSTR & ", tb5.J2221 As tb5_J2221"
        SQLSTR = SQLSTR & ", tb6.J0193 As tb6_J0193"
        SQLSTR = SQLSTR & ", tb6.J0192 As tb6_J0192"

        ' tb1 drives the result, so every JISY10 row that passes the filter appears once, even
        ' when the joined tables have no matching data. Only tb2, tb3 and tb5 also require DIV=01.
        SQLSTR = SQLSTR & " FROM JISY10 As tb1 "
        SQLSTR = SQLSTR & " LEFT JOIN JISY06 As tb2"
        SQLSTR = SQLSTR & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=01)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY07002 As tb3"
        SQLSTR = SQLSTR & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=01)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY08A As tb4"
        SQLSTR = SQLSTR & " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY07001 As tb5"
        SQLSTR = SQLSTR & " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.DIV=01)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY0812A As tb6"
        SQLSTR = SQLSTR & " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"

        ' g選択 is pasted in as a literal, so the filter reads like "1=0" or "1=1" and SQL evaluates
        ' the choice. Because AND binds tighter than OR, the clause is (single HCD AND flag=0) OR
        ' (SEL=1 AND flag=1). NENDO is quoted, while TCD and HCD go in unquoted as numbers.
        SQLSTR = SQLSTR & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'" _
                & " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & " AND " & g選択 & "=0" _
                & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1" _
                & " AND " & g選択 & "=1))" _
                & " AND tb1.HCD between 001 AND 299 AND tb1.DIV=01 "

        ' This False is overwritten by True at the end, since every error path rethrows.
        J09002CHK = False
        Try
            dr = dbj.ExecuteSql2(SQLSTR)

            ' With no rows the loop is skipped, nothing is added to HJERRW, and the function still
            ' returns True.
            If dr.HasRows Then
                ' Loops for as long as Read returns True, so each row is visited once.
                Do Until dr.Read <> True

                    Dim NENDO As Date = dr.Item("tb1_NENDO")

                    ' Every slot starts as "0", so a NULL or absent joined value becomes zero. A
                    ' row missing from a side table is then compared as 0 against the JISY10
                    ' figure.
                    Dim ARRY(14) As String
                    Dim I As Integer
                    For I = 0 To 14
                        ARRY(I) = "0"
                    Next

                    If dr.HasRows Then

                        If Not IsDBNull(dr.Item("tb2_J0151W")) Then
                            ARRY(0) = dr.Item("tb2_J0151W")
                        End If

                        If Not IsDBNull(dr.Item("tb2_J0162")) Then
                            ARRY(1) = dr.Item("tb2_J0162")
                        End If

                        If Not IsDBNull(dr.Item("tb3_J3215")) Then
                            ARRY(2) = dr.Item("tb3_J3215")
                        End If

                        If Not IsDBNull(dr.Item("tb3_J3191")) Then
                            ARRY(3) = dr.Item("tb3_J3191")
                        End If

                        If Not IsDBNull(dr.Item("tb3_J5215")) Then
                            ARRY(4) = dr.Item("tb3_J5215")
                        End If

                        If Not IsDBNull(dr.Item("tb3_J5191")) Then
                            ARRY(5) = dr.Item("tb3_J5191")
                        End If

                        If Not IsDBNull(dr.Item("tb3_J2191")) Then
                            ARRY(6) = dr.Item("tb3_J2191")
                        End If

                        If Not IsDBNull(dr.Item("tb3_J3221")) Then
                            ARRY(7) = dr.Item("tb3_J3221")
                        End If

                        If Not IsDBNull(dr.Item("tb4_J0193")) Then
                            ARRY(8) = dr.Item("tb4_J0193")
                        End If

                        If Not IsDBNull(dr.Item("tb4_J0192")) Then
                            ARRY(9) = dr.Item("tb4_J0192")
                        End If

                        If Not IsDBNull(dr.Item("tb5_J2215")) Then
                            ARRY(10) = dr.Item("tb5_J2215")
                        End If

                        If Not IsDBNull(dr.Item("tb5_J2221")) Then
                            ARRY(11) = dr.Item("tb5_J2221")
                        End If

                        If Not IsDBNull(dr.Item("tb6_J0193")) Then
                            ARRY(12) = dr.Item("tb6_J0193")
                        End If

                        If Not IsDBNull(dr.Item("tb6_J0192")) Then
                            ARRY(13) = dr.Item("tb6_J0192")
                        End If

                    End If

                    '当該ページに関するエラーチェック
                    Dim J0151W As Decimal = Val(ARRY(0))
                    ' Val turns each stored string into a number, so "0" defaults and real values
                    ' go through the same path.
                    Dim J0162 As Decimal = Val(ARRY(1))
                    Dim J3215 As Decimal = Val(ARRY(2))
                    Dim J3191 As Decimal = Val(ARRY(3))

                    ' The ARRY indexes do not follow the declaration order. J0193_3 and J0192_3
                    ' come from tb4 (JISY08A), and J0193_5 and J0192_5 come from tb6 (JISY0812A).
                    ' This mapping must be kept if items are added or reordered.
                    Dim J0193_3 As Decimal = Val(ARRY(8))
                    Dim J0192_3 As Decimal = Val(ARRY(9))
                    Dim J5215 As Decimal = Val(ARRY(4))
                    Dim J5191 As Decimal = Val(ARRY(5))

                    Dim J2215 As Decimal = Val(ARRY(10))
                    Dim J2191 As Decimal = Val(ARRY(6))
                    Dim J0193_5 As Decimal = Val(ARRY(12))
                    Dim J0192_5 As Decimal = Val(ARRY(13))
                    Dim J2221 As Decimal = Val(ARRY(11))
                    Dim J3221 As Decimal = Val(ARRY(7))


                    'エラー該当レコードを他のテーブルから取得
                    OUTCNT += 1
                    ' ReDim Preserve can only resize the last dimension, so the first stays fixed
                    ' at 400 and each record becomes a new column index. The first entry lands one
                    ' past OUTCNT's value on entry. Every row read gets an entry, whether its
                    ' checks pass or fail.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    'キー(0-5)
                    HJERRW(0, OUTCNT) = dr.Item("tb1_NENDO").ToString
                    ' A NULL TUKI is stored as an empty string, so the key columns never hold
                    ' DBNull.
                    If Not IsDBNull(dr.Item("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = dr.Item("tb1_TUKI").ToString
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr.Item("tb1_TCD").ToString
                    HJERRW(3, OUTCNT) = dr.Item("tb1_HCD").ToString
                    ' Columns 0 to 5 are the key: year, month, TCD, HCD, the fixed number 752 and
                    ' the form title. These are shared by every entry this method writes.
                    HJERRW(4, OUTCNT) = CInt(752)
                    HJERRW(5, OUTCNT) = "様式第９（その２）"
                    'データ(86-99)
                    Dim I_TEKI As String
                    '①
                    I_TEKI = "EJ09202"
                    ' Each check follows the same layout with a fixed offset of 80. Row 6+n holds
                    ' the check code, 86+n the JISY10 value, 166+n the comparison value, and 246+n
                    ' the ○/× mark. For check ⑤, n is 4, which gives rows 10, 90, 170 and 250.
                    HJERRW(6, OUTCNT) = I_TEKI
                    ' "#,0" shows a whole number with thousands separators, so 1234567 is shown as
                    ' "1,234,567".
                    HJERRW(86, OUTCNT) = Val(dr.Item("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(J0151W).ToString("#,0")
                    ' The test compares the unformatted values. For example, 1234.4 against 1234
                    ' both display as "1,234" but still get ×.
                    If dr.Item("tb1_J0051") + 0 = J0151W Then
                        HJERRW(246, OUTCNT) = "○"
                    Else
                        HJERRW(246, OUTCNT) = "×"
                    End If
                    '②
                    I_TEKI = "EJ09203"
                    HJERRW(7, OUTCNT) = I_TEKI
                    HJERRW(87, OUTCNT) = Val(dr.Item("tb1_J0061") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(J0162).ToString("#,0")
                    If dr.Item("tb1_J0061") + 0 = J0162 Then
                        HJERRW(247, OUTCNT) = "○"
                    Else
                        HJERRW(247, OUTCNT) = "×"
                    End If
                    '③
                    I_TEKI = "EJ09213"
                    HJERRW(8, OUTCNT) = I_TEKI
                    HJERRW(88, OUTCNT) = Val(dr.Item("tb1_J0311") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(J3215).ToString("#,0")
                    If dr.Item("tb1_J0311") + 0 = J3215 Then
                        HJERRW(248, OUTCNT) = "○"
                    Else
                        HJERRW(248, OUTCNT) = "×"
                    End If
                    '④
                    I_TEKI = "EJ09214"
                    HJERRW(9, OUTCNT) = I_TEKI
                    HJERRW(89, OUTCNT) = Val(dr.Item("tb1_J0321") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(J3191).ToString("#,0")
                    If dr.Item("tb1_J0321") + 0 = J3191 Then
                        HJERRW(249, OUTCNT) = "○"
                    Else
                        HJERRW(249, OUTCNT) = "×"
                    End If
                    '⑤
                    I_TEKI = "EJ09215"
                    HJERRW(10, OUTCNT) = I_TEKI
                    ' Checks ⑤ and ⑪ are shown with eight fixed decimal places, e.g. 0.125 becomes
                    ' "0.12500000". Their match test still uses full precision.
                    HJERRW(90, OUTCNT) = Val(dr.Item("tb1_J0332") + 0).ToString("0.00000000")
                    HJERRW(170, OUTCNT) = Val(J0193_3).ToString("0.00000000")
                    If dr.Item("tb1_J0332") + 0 = J0193_3 Then
                        HJERRW(250, OUTCNT) = "○"
                    Else
                        HJERRW(250, OUTCNT) = "×"
                    End If
                    '⑥
                    I_TEKI = "EJ09216"
                    HJERRW(11, OUTCNT) = I_TEKI
                    HJERRW(91, OUTCNT) = Val(dr.Item("tb1_J0333") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(J0192_3).ToString("#,0")
                    If dr.Item("tb1_J0333") + 0 = J0192_3 Then
                        HJERRW(251, OUTCNT) = "○"
                    Else
                        HJERRW(251, OUTCNT) = "×"
                    End If
                    '⑦
                    I_TEKI = "EJ09221"
                    HJERRW(12, OUTCNT) = I_TEKI
                    HJERRW(92, OUTCNT) = Val(dr.Item("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(J5215).ToString("#,0")
                    If dr.Item("tb1_J0511") + 0 = J5215 Then
                        HJERRW(252, OUTCNT) = "○"
                    Else
                        HJERRW(252, OUTCNT) = "×"
                    End If
                    '⑧
                    I_TEKI = "EJ09222"
                    HJERRW(13, OUTCNT) = I_TEKI
                    ' The pairings do not follow the source-table order. ⑦ and ⑧ compare against
                    ' tb3 values, while ⑨ uses tb5 and ⑩ uses tb3 again.
                    HJERRW(93, OUTCNT) = Val(dr.Item("tb1_J0521") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(J5191).ToString("#,0")
                    If dr.Item("tb1_J0521") + 0 = J5191 Then
                        HJERRW(253, OUTCNT) = "○"
                    Else
                        HJERRW(253, OUTCNT) = "×"
                    End If
                    '⑨
                    I_TEKI = "EJ09204"
                    HJERRW(14, OUTCNT) = I_TEKI
                    HJERRW(94, OUTCNT) = Val(dr.Item("tb1_J0211") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(J2215).ToString("#,0")
                    If dr.Item("tb1_J0211") + 0 = J2215 Then
                        HJERRW(254, OUTCNT) = "○"
                    Else
                        HJERRW(254, OUTCNT) = "×"
                    End If
                    '⑩
                    I_TEKI = "EJ09205"
                    HJERRW(15, OUTCNT) = I_TEKI
                    HJERRW(95, OUTCNT) = Val(dr.Item("tb1_J0221") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(J2191).ToString("#,0")
                    If dr.Item("tb1_J0221") + 0 = J2191 Then
                        HJERRW(255, OUTCNT) = "○"
                    Else
                        HJERRW(255, OUTCNT) = "×"
                    End If
                    '⑪
                    I_TEKI = "EJ09206"
                    HJERRW(16, OUTCNT) = I_TEKI
                    HJERRW(96, OUTCNT) = Val(dr.Item("tb1_J0232") + 0).ToString("0.00000000")
                    HJERRW(176, OUTCNT) = Val(J0193_5).ToString("0.00000000")
                    If dr.Item("tb1_J0232") + 0 = J0193_5 Then
                        HJERRW(256, OUTCNT) = "○"
                    Else
                        HJERRW(256, OUTCNT) = "×"
                    End If
                    '⑫
                    I_TEKI = "EJ09207"
                    HJERRW(17, OUTCNT) = I_TEKI
                    HJERRW(97, OUTCNT) = Val(dr.Item("tb1_J0233") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(J0192_5).ToString("#,0")
                    If dr.Item("tb1_J0233") + 0 = J0192_5 Then
                        HJERRW(257, OUTCNT) = "○"
                    Else
                        HJERRW(257, OUTCNT) = "×"
                    End If
                    '⑬
                    I_TEKI = "EJ09223"
                    HJERRW(18, OUTCNT) = I_TEKI
                    HJERRW(98, OUTCNT) = Val(dr.Item("tb1_J0261") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(J2221).ToString("#,0")
                    If dr.Item("tb1_J0261") + 0 = J2221 Then
                        HJERRW(258, OUTCNT) = "○"
                    Else
                        HJERRW(258, OUTCNT) = "×"
                    End If
                    '⑭
                    I_TEKI = "EJ09224"
                    HJERRW(19, OUTCNT) = I_TEKI
                    ' ⑭ is the last check and fills rows 19, 99, 179 and 259, so rows 20 to 85 and
                    ' those above 259 are left unset by this method.
                    HJERRW(99, OUTCNT) = Val(dr.Item("tb1_J0361") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(J3221).ToString("#,0")
                    If dr.Item("tb1_J0361") + 0 = J3221 Then
                        HJERRW(259, OUTCNT) = "○"
                    Else
                        HJERRW(259, OUTCNT) = "×"
                    End If

                Loop
            End If

            ' Setting dr to Nothing after disposing it stops the Finally block from disposing it a
            ' second time.
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            ' The method name is added to the message and the original exception is kept as the
            ' inner exception, so callers can tell which check failed. The function then never
            ' reaches its True result.
            Throw New Exception("J09002CHK " & ex.Message, ex)
        Finally
            ' This covers the error path, where the reader was opened but not yet disposed.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Reached only when the query and every row were processed without an exception.
        J09002CHK = True
    End Function

End Class
