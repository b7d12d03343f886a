' Runs one query that pairs each selected JISY12 row with its JISY07041 row for the same NENDO,
' TCD and HCD, then appends one column per row to the shared HJERRW table. Each column holds the
' row's keys, eight EJ labels, the eight JISY12 values, the eight values taken or derived from
' JISY07041, and a ○ or × for whether each pair agrees. OUTCNT is advanced before each write, so
' columns from earlier calls stay and new ones follow them. The function either returns True or
' throws, since a failure is rethrown.
Option Strict Off
Imports System.Data.Odbc
Partial Public Class ClsCheck

    Public Function J112CHK(g選択 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        SQL = "SELECT "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TUKI As tb1_TUKI"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0091 As tb1_J0091"
        SQL = SQL & ", tb1.J0101 As tb1_J0101"
        SQL = SQL & ", tb1.J0121 As tb1_J0121"
        SQL = SQL & ", tb1.J0161 As tb1_J0161"
        SQL = SQL & ", tb1.J0221 As tb1_J0221"
        SQL = SQL & ", tb1.J0301 As tb1_J0301"
        SQL = SQL & ", tb1.J0501 As tb1_J0501"
        SQL = SQL & ", tb1.J0511 As tb1_J0511"
        SQL = SQL & ", tb2.J5222 As tb2_J5222"
        SQL = SQL & ", tb2.J5232 As tb2_J5232"
        SQL = SQL & ", tb2.J5263 As tb2_J5263"
        SQL = SQL & ", tb2.J5303 As tb2_J5303"
        SQL = SQL & ", tb2.J5453 As tb2_J5453"
        SQL = SQL & ", tb2.J5381*tb2.J5434 As tb2_J5381W"
        SQL = SQL & ", tb2.J5411*tb2.J5434 As tb2_J5411W"
        SQL = SQL & ", tb2.J5382*tb2.J5434 As tb2_J5382W"
        SQL = SQL & ", tb2.J5412*tb2.J5434 As tb2_J5412W"
        SQL = SQL & ", tb2.J5473 As tb2_J5473"
        SQL = SQL & ", tb2.J5541 As tb2_J5541"
        SQL = SQL & ", tb2.J5551 As tb2_J5551"
        SQL = SQL & " FROM JISY12 As tb1 "
        ' With a LEFT JOIN, a JISY12 row that has no JISY07041 match still comes back, but with
        ' every tb2 column null; the loop turns those nulls into zero.
        SQL = SQL & " LEFT JOIN JISY07041 As tb2"
        SQL = SQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' NENDO is compared as quoted text, while TCD and HCD are inserted as bare numbers.
        SQL = SQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'"
        SQL = SQL & " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' AND binds tighter than OR, so g選択 = 0 keeps only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and g選択
        ' = 1 keeps every HCD whose 保険者マスタ row has SEL = 1; any other g選択 matches no row.
        SQL = SQL & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & CStr(g選択) & "=0"
        SQL = SQL & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1" & " AND " & CStr(g選択) & "=1))"
        ' Rows are also limited to HCD from 300 through 887 inclusive, with DIV equal to 01.
        SQL = SQL & " AND tb1.HCD between 300 AND 887 AND tb1.DIV=01"
        J112CHK = False
        Try
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows Then
                ' Loops while Read returns True, so each result row is handled exactly once.
                Do Until dr.Read <> True
                    Dim w年度日付 As Date = dr("tb1_NENDO")
                    Dim DSPARY(11) As String
                    Dim J5222 As Decimal
                    Dim J5232 As Decimal
                    Dim J5263 As Decimal
                    Dim J5303 As Decimal
                    Dim J5453 As Decimal
                    Dim J5381W As Decimal
                    Dim J5411W As Decimal
                    Dim J5382W As Decimal
                    Dim J5412W As Decimal
                    Dim J5473 As Decimal
                    Dim J5541 As Decimal
                    Dim J5551 As Decimal
                    ' Every slot starts as "0", so a null tb2 column later reads as zero through
                    ' Val.
                    For i As Integer = 0 To 11
                        DSPARY(i) = "0"
                    Next
                    If dr.HasRows = True Then
                        If Not (IsDBNull(dr("tb2_J5222"))) Then
                            DSPARY(0) = dr("tb2_J5222")
                        End If
                        If Not (IsDBNull(dr("tb2_J5232"))) Then
                            DSPARY(1) = dr("tb2_J5232")
                        End If
                        If Not (IsDBNull(dr("tb2_J5263"))) Then
                            DSPARY(2) = dr("tb2_J5263")
                        End If
                        If Not (IsDBNull(dr("tb2_J5303"))) Then
                            DSPARY(3) = dr("tb2_J5303")
                        End If
                        If Not (IsDBNull(dr("tb2_J5453"))) Then
                            DSPARY(4) = dr("tb2_J5453")
                        End If
                        If Not (IsDBNull(dr("tb2_J5381W"))) Then
                            DSPARY(5) = dr("tb2_J5381W")
                        End If
                        If Not (IsDBNull(dr("tb2_J5411W"))) Then
                            DSPARY(6) = dr("tb2_J5411W")
                        End If
                        If Not (IsDBNull(dr("tb2_J5382W"))) Then
                            DSPARY(7) = dr("tb2_J5382W")
                        End If
                        If Not (IsDBNull(dr("tb2_J5412W"))) Then
                            DSPARY(8) = dr("tb2_J5412W")
                        End If
                        If Not (IsDBNull(dr("tb2_J5473"))) Then
                            DSPARY(9) = dr("tb2_J5473")
                        End If
                        If Not (IsDBNull(dr("tb2_J5541"))) Then
                            DSPARY(10) = dr("tb2_J5541")
                        End If
                        If Not (IsDBNull(dr("tb2_J5551"))) Then
                            DSPARY(11) = dr("tb2_J5551")
                        End If
                    End If
                    Dim w年度 As String = dr("tb1_NENDO")
                    Dim w都道府県 As Decimal = dr("tb1_TCD")
                    Dim w保険者 As Decimal = dr("tb1_HCD")
                    ' Val reads the leading number from the text, e.g. "1500" gives 1500 and "0"
                    ' gives 0.
                    J5222 = Val(DSPARY(0))
                    J5232 = Val(DSPARY(1))
                    J5263 = Val(DSPARY(2))
                    J5303 = Val(DSPARY(3))
                    J5453 = Val(DSPARY(4))
                    J5381W = Fix(Val(DSPARY(5)))
                    J5411W = Fix(Val(DSPARY(6)))
                    J5382W = Fix(Val(DSPARY(7)))
                    J5412W = Fix(Val(DSPARY(8)))
                    J5473 = Val(DSPARY(9))
                    J5541 = Val(DSPARY(10))
                    J5551 = Val(DSPARY(11))
                    ' OUTCNT is incremented before use, so this row's column index is one past the
                    ' last column written by any earlier call.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the first dimension
                    ' stays fixed at 401 slots (0 to 400) while columns are added.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")
                    If Not (IsDBNull(dr("tb1_TUKI"))) Then
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")
                    ' Slots 0 to 5 hold the row's keys and fixed header values; slots 6 to 13 hold
                    ' the EJ labels.
                    HJERRW(4, OUTCNT) = 803
                    HJERRW(5, OUTCNT) = "様式第１１（２）"
                    HJERRW(6, OUTCNT) = "EJ11005"
                    ' Each check uses four slots 80 apart: label at 6, JISY12 value at 86,
                    ' JISY07041 value at 166, and marker at 246. The "#,0" format rounds to a
                    ' whole number and adds group separators, e.g. 1234567 shows as "1,234,567".
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(J5222).ToString("#,0")
                    ' Shows ○ when the JISY12 value equals the JISY07041 value and × otherwise, so
                    ' a missing JISY07041 row gives ○ only where the JISY12 value is zero.
                    HJERRW(246, OUTCNT) = If(dr("tb1_J0091") + 0 = J5222, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ11006"
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(J5232).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(dr("tb1_J0101") + 0 = J5232, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ11007"
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(J5263).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(dr("tb1_J0121") + 0 = J5263, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ11010"
                    HJERRW(89, OUTCNT) = Val(dr("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(J5303).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(dr("tb1_J0161") + 0 = J5303, "○", "×")
                    HJERRW(10, OUTCNT) = "EJ11011"
                    HJERRW(90, OUTCNT) = Val(dr("tb1_J0221") + 0).ToString("#,0")
                    ' The compared figure is J5453 minus the two truncated J5381W and J5382W
                    ' products plus the J5411W and J5412W products, e.g. 1000 - 120 + 30 - 50 + 10
                    ' = 870.
                    HJERRW(170, OUTCNT) = Val((J5453 - J5381W + J5411W - J5382W + J5412W)).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(dr("tb1_J0221") + 0 = (J5453 - J5381W + J5411W - J5382W + J5412W), "○", "×")
                    HJERRW(11, OUTCNT) = "EJ11013"
                    HJERRW(91, OUTCNT) = Val(dr("tb1_J0301") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(J5473).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(dr("tb1_J0301") + 0 = J5473, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ11024"
                    HJERRW(92, OUTCNT) = Val(dr("tb1_J0501") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(J5541).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(dr("tb1_J0501") + 0 = J5541, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ11025"
                    HJERRW(93, OUTCNT) = Val(dr("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(J5551).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(dr("tb1_J0511") + 0 = J5551, "○", "×")
                Loop
            End If
            ' dr is set to Nothing after disposal, so the Finally block does not dispose it again.
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            ' The method name is put before the message, and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J112CHK " & ex.Message, ex)
        Finally
            ' Covers the error path, where the reader was opened but the exception skipped the
            ' disposal above.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Reached only when no exception was thrown, so the earlier False is never returned.
        J112CHK = True
    End Function
End Class
