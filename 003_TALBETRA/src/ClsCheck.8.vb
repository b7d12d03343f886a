' Cross-checks report figures for the global year and prefecture number against each other and
' appends one result row per database record to the shared array HJERRW, counted by the shared
' OUTCNT. Each method builds a SQL string from the global filters and reads rows through
' dbj.ExecuteSql2. For each row it writes the keys into slots 0 to 3, a fixed value into slot 4
' and the form name into slot 5. Check k then gets its code in slot 6+k, the left value in 86+k,
' the right value in 166+k and ○ or × in 246+k. Rows from successive calls accumulate in call
' order.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Partial Public Class ClsCheck

    ''' <summary>
    ''' Runs seven equality checks on each JISY012 row. K21 and K24 to K27 compare one column with
    ''' a+b-c of three others, and K22 and K23 compare one column with the sum of five. Returns True
    ''' once all rows are appended; any failure is rethrown with the method name as a prefix.
    ''' </summary>
    Public Function J01CHK5() As Boolean
        'ﾁｪｯｸ(様式第１－２)
        Dim OdbcRd As System.Data.Odbc.OdbcDataReader
        Dim SQL As String

        J01CHK5 = False
        OdbcRd = Nothing
        SQL = ""

        SQL = "SELECT "

        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TUKI As tb1_TUKI"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J0071 As tb1_J0071"
        SQL += ", tb1.J0072 As tb1_J0072"
        SQL += ", tb1.J0073 As tb1_J0073"
        SQL += ", tb1.J0074 As tb1_J0074"
        SQL += ", tb1.J0081 As tb1_J0081"
        SQL += ", tb1.J0091 As tb1_J0091"
        SQL += ", tb1.J0121 As tb1_J0121"
        SQL += ", tb1.J0141 As tb1_J0141"
        SQL += ", tb1.J0082 As tb1_J0082"
        SQL += ", tb1.J0092 As tb1_J0092"
        SQL += ", tb1.J0122 As tb1_J0122"
        SQL += ", tb1.J0142 As tb1_J0142"
        SQL += ", tb1.J0083 As tb1_J0083"
        SQL += ", tb1.J0084 As tb1_J0084"
        SQL += ", tb1.J0093 As tb1_J0093"
        SQL += ", tb1.J0094 As tb1_J0094"
        SQL += ", tb1.J0123 As tb1_J0123"
        SQL += ", tb1.J0124 As tb1_J0124"
        SQL += ", tb1.J0143 As tb1_J0143"
        SQL += ", tb1.J0144 As tb1_J0144"

        SQL += ", tb1.J0171 As tb1_J0171"
        SQL += ", tb1.J0172 As tb1_J0172"
        SQL += ", tb1.J0173 As tb1_J0173"
        SQL += ", tb1.J0174 As tb1_J0174"


        SQL += " FROM JISY012 As tb1 "
        ' Only rows whose HCD is 300 to 887 and whose 報告マスタ entry has a nonzero J_ADD+J_FPD are
        ' checked. The year is quoted as text, while TCD goes in as a bare number.
        SQL = SQL + " where " _
 & "tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND " _
 & "tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND " _
 & "tb1.HCD between 300 AND 887 AND (select J_ADD+J_FPD from 報告マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)<>0 "

        Try
            OdbcRd = dbj.ExecuteSql2(SQL)

            If OdbcRd.HasRows = True Then
                While OdbcRd.Read()
                    Dim WW_KEY1 As Date = OdbcRd("tb1_NENDO")
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only resize the last dimension, so records run along the second
                    ' index and the 401 slots run along the first. Each call copies the whole
                    ' array.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = OdbcRd("tb1_NENDO")
                    If IsDBNull(OdbcRd("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = OdbcRd("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = OdbcRd("tb1_TCD")
                    HJERRW(3, OUTCNT) = OdbcRd("tb1_HCD")
                    HJERRW(4, OUTCNT) = 99
                    HJERRW(5, OUTCNT) = "様式第１－２"
                    HJERRW(6, OUTCNT) = "EJ01K21"

                    ' Example: J0071=110, J0072=100, J0073=30 and J0074=20 show 110 against 110
                    ' with ○ in slot 246, and any difference gives ×. The "#,0" format adds the
                    ' culture's group separator, so 1234 can show as "1,234".
                    HJERRW(86, OUTCNT) = (Val(OdbcRd("tb1_J0071") + 0)).ToString("#,0")
                    HJERRW(166, OUTCNT) = (Val(OdbcRd("tb1_J0072") + OdbcRd("tb1_J0073") - OdbcRd("tb1_J0074") + 0)).ToString("#,0")
                    ' The comparison uses the raw column values through late-bound arithmetic,
                    ' allowed by Option Strict Off, not the formatted strings.
                    HJERRW(246, OUTCNT) = If((OdbcRd("tb1_J0071") + 0) = (OdbcRd("tb1_J0072") + OdbcRd("tb1_J0073") - OdbcRd("tb1_J0074") + 0), "○", "×")
                    HJERRW(7, OUTCNT) = "EJ01K22"

                    HJERRW(87, OUTCNT) = (Val(OdbcRd("tb1_J0071") + 0)).ToString("#,0")
                    ' K22 sums the five columns ending in 1 (J0081, J0091, J0121, J0141, J0171)
                    ' against J0071, and K23 does the same for the columns ending in 2 against
                    ' J0072.
                    HJERRW(167, OUTCNT) = (Val(OdbcRd("tb1_J0081") + OdbcRd("tb1_J0091") + OdbcRd("tb1_J0121") + OdbcRd("tb1_J0141") + OdbcRd("tb1_J0171") + 0)).ToString("#,0")
                    HJERRW(247, OUTCNT) = If((OdbcRd("tb1_J0071") + 0) = (OdbcRd("tb1_J0081") + OdbcRd("tb1_J0091") + OdbcRd("tb1_J0121") + OdbcRd("tb1_J0141") + OdbcRd("tb1_J0171") + 0), "○", "×")
                    HJERRW(8, OUTCNT) = "EJ01K23"

                    HJERRW(88, OUTCNT) = (Val(OdbcRd("tb1_J0072") + 0)).ToString("#,0")
                    HJERRW(168, OUTCNT) = (Val(OdbcRd("tb1_J0082") + OdbcRd("tb1_J0092") + OdbcRd("tb1_J0122") + OdbcRd("tb1_J0142") + OdbcRd("tb1_J0172") + 0)).ToString("#,0")
                    HJERRW(248, OUTCNT) = If((OdbcRd("tb1_J0072") + 0) = (OdbcRd("tb1_J0082") + OdbcRd("tb1_J0092") + OdbcRd("tb1_J0122") + OdbcRd("tb1_J0142") + OdbcRd("tb1_J0172") + 0), "○", "×")
                    HJERRW(9, OUTCNT) = "EJ01K24"

                    HJERRW(89, OUTCNT) = (Val(OdbcRd("tb1_J0081") + 0)).ToString("#,0")
                    ' K24 to K27 repeat the K21 pattern for the J008x, J009x, J012x and J014x
                    ' groups, filling slots 89 to 92, 169 to 172 and 249 to 252.
                    HJERRW(169, OUTCNT) = (Val(OdbcRd("tb1_J0082") + OdbcRd("tb1_J0083") - OdbcRd("tb1_J0084") + 0)).ToString("#,0")
                    HJERRW(249, OUTCNT) = If((OdbcRd("tb1_J0081") + 0) = (OdbcRd("tb1_J0082") + OdbcRd("tb1_J0083") - OdbcRd("tb1_J0084") + 0), "○", "×")
                    HJERRW(10, OUTCNT) = "EJ01K25"

                    HJERRW(90, OUTCNT) = (Val(OdbcRd("tb1_J0091") + 0)).ToString("#,0")
                    HJERRW(170, OUTCNT) = (Val(OdbcRd("tb1_J0092") + OdbcRd("tb1_J0093") - OdbcRd("tb1_J0094") + 0)).ToString("#,0")
                    HJERRW(250, OUTCNT) = If((OdbcRd("tb1_J0091") + 0) = (OdbcRd("tb1_J0092") + OdbcRd("tb1_J0093") - OdbcRd("tb1_J0094") + 0), "○", "×")
                    HJERRW(11, OUTCNT) = "EJ01K26"

                    HJERRW(91, OUTCNT) = (Val(OdbcRd("tb1_J0121") + 0)).ToString("#,0")
                    HJERRW(171, OUTCNT) = (Val(OdbcRd("tb1_J0122") + OdbcRd("tb1_J0123") - OdbcRd("tb1_J0124") + 0)).ToString("#,0")
                    HJERRW(251, OUTCNT) = If((OdbcRd("tb1_J0121") + 0) = (OdbcRd("tb1_J0122") + OdbcRd("tb1_J0123") - OdbcRd("tb1_J0124") + 0), "○", "×")
                    HJERRW(12, OUTCNT) = "EJ01K27"

                    HJERRW(92, OUTCNT) = (Val(OdbcRd("tb1_J0141") + 0)).ToString("#,0")
                    HJERRW(172, OUTCNT) = (Val(OdbcRd("tb1_J0142") + OdbcRd("tb1_J0143") - OdbcRd("tb1_J0144") + 0)).ToString("#,0")
                    HJERRW(252, OUTCNT) = If((OdbcRd("tb1_J0141") + 0) = (OdbcRd("tb1_J0142") + OdbcRd("tb1_J0143") - OdbcRd("tb1_J0144") + 0), "○", "×")
                End While
            End If

            ' Disposing and clearing the variable here keeps Finally from disposing a second time
            ' on the normal path. When an exception occurs, Finally disposes the reader instead.
            OdbcRd.Dispose()
            OdbcRd = Nothing

            Exit Try
        Catch ex As Exception
            ' The inner exception is kept, and the method name in the message shows which check
            ' failed.
            Throw New Exception("J01CHK5 " & ex.Message, ex)
        Finally
            If OdbcRd IsNot Nothing Then
                OdbcRd.Dispose()
            End If
        End Try

        J01CHK5 = True
    End Function
    ''' <summary>
    ''' Runs one check, EJ04001, comparing JISY05.J0219 with J0011+J0021 from the matching JISY041
    ''' row. g選択 picks the scope: 0 checks only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 checks every insurer
    ''' whose 保険者マスタ SEL is 1. Any other value matches no rows, since it is inserted as a literal
    ''' into both branches.
    ''' </summary>
    Public Function J04CHK(ByVal g選択 As Integer) As Boolean
        '********************************
        'チェック　様式第４
        '事業報告書 
        '********************************
        Dim OdbcRd As System.Data.Odbc.OdbcDataReader
        Dim SQL As String
        Dim 合計金額 As Decimal
        Dim i As Integer

        J04CHK = False
        OdbcRd = Nothing
        SQL = ""

        '施設数と人数　＝　定員数
        SQL = "SELECT "

        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TUKI As tb1_TUKI"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J0219 As tb1_J0219"
        SQL += ", tb2.J0011+tb2.J0021 As tb2_J0011W"

        SQL += " FROM JISY05 As tb1 "
        ' The LEFT JOIN keeps JISY05 rows that have no JISY041 row. In that case tb2_J0011W is
        ' NULL, and it is also NULL when either added column is NULL.
        SQL += " LEFT JOIN JISY041 As tb2"
        SQL += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        SQL = SQL + " where " _
     & "tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND " _
     & "tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND " _
     & "((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND " _
     & "tb1.HCD between 300 AND 887 "

        Try
            OdbcRd = dbj.ExecuteSql2(SQL)

            If OdbcRd.HasRows = True Then
                While OdbcRd.Read()
                    Dim WW_KEY1 As Date = OdbcRd("tb1_NENDO")
                    Dim ITM(1) As String

                    For i = 0 To 1
                        ITM(i) = "0"
                    Next i

                    If OdbcRd.HasRows = True Then
                        ' A NULL sum leaves ITM(0) at "0", so a record without JISY041 data
                        ' compares J0219 against 0.
                        If IsDBNull(OdbcRd("tb2_J0011W")) = False Then ITM(0) = OdbcRd("tb2_J0011W")
                    End If
                    合計金額 = Val(ITM(0))

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = OdbcRd("tb1_NENDO")
                    If IsDBNull(OdbcRd("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = OdbcRd("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = OdbcRd("tb1_TCD")
                    HJERRW(3, OUTCNT) = OdbcRd("tb1_HCD")
                    ' Slot 4 is 1 here, where J01CHK5 writes 99; otherwise rows from both methods
                    ' use the same slot layout.
                    HJERRW(4, OUTCNT) = 1
                    HJERRW(5, OUTCNT) = "様式第４"
                    HJERRW(6, OUTCNT) = "EJ04001"

                    HJERRW(86, OUTCNT) = (Val(OdbcRd("tb1_J0219") + 0)).ToString("#,0")
                    HJERRW(166, OUTCNT) = (Val(合計金額)).ToString("#,0")

                    ' Example: J0219=25, J0011=20 and J0021=5 give ○. With no JISY041 row and
                    ' J0219=25, the right side is 0 and the result is ×.
                    HJERRW(246, OUTCNT) = If((OdbcRd("tb1_J0219") + 0) = (合計金額), "○", "×")
                End While
            End If

            OdbcRd.Dispose()
            ' As in J01CHK5, clearing the variable keeps Finally from disposing again, and False
            ' is never returned because failures are rethrown.
            OdbcRd = Nothing

            Exit Try
        Catch ex As Exception
            Throw New Exception("J04CHK " & ex.Message, ex)
        Finally
            If OdbcRd IsNot Nothing Then
                OdbcRd.Dispose()
            End If
        End Try

        J04CHK = True
    End Function
End Class
