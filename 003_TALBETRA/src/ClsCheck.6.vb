' Runs the 様式第１ balance checks for one year and prefecture code. Rows of JISY01 are read through
' dbj, and each row becomes one new column in the shared HJERRW grid, indexed by the shared
' counter OUTCNT. Within a column, rows 0 to 5 hold the keys and the form tag, and rows 6 to 12
' hold the check codes. The values compared and the ○/× verdict sit 80, 160 and 240 rows below
' each code. HJERRW and OUTCNT are appended to, not reset, so columns written by earlier calls are
' kept.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math
Partial Public Class ClsCheck

    ''' <summary>
    ''' Callers get either True, once every matching row has been appended, or an exception; the
    ''' False set at the start is never returned.
    ''' </summary>
    Public Function J01CHK3() As Boolean
        Dim rdj As Odbc.OdbcDataReader = Nothing

        Dim SQL As String = ""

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
        SQL += " FROM JISY01 As tb1 "
        ' Reads only rows for year gﾈﾝﾄﾞ and code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ with HCD from 1 to 299 whose
        ' 報告マスタ entry has J_ADD+J_FPD other than zero. The year is compared as quoted text and the
        ' code as a bare number.
        SQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND tb1.HCD between 001 AND 299 AND (select J_ADD+J_FPD from 報告マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)<>0 "

        J01CHK3 = False

        Try
            rdj = dbj.ExecuteSql2(SQL)
            If rdj.HasRows Then
                Do While rdj.Read
                    Dim NENDO As Date = rdj.Item("tb1_NENDO")

                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so records run along the
                    ' second index while the first stays fixed at 0 to 400. OUTCNT is incremented
                    ' first, so if it is 5 on entry the first row lands in column 6.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = rdj.Item("tb1_NENDO")
                    ' A null month is stored as an empty string, so the cell holds text instead of
                    ' DBNull.
                    If Not IsDBNull(rdj.Item("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = rdj.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = rdj.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = rdj.Item("tb1_HCD")
                    HJERRW(4, OUTCNT) = 98
                    HJERRW(5, OUTCNT) = "様式第１"
                    'EJ01C04
                    HJERRW(6, OUTCNT) = "EJ01C04"
                    ' Every check uses the same layout: the code at row n, the left side at n+80,
                    ' the right side at n+160 and the verdict at n+240. Values get thousands
                    ' separators, so 1234567 becomes "1,234,567".
                    HJERRW(86, OUTCNT) = Val(rdj.Item("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(rdj.Item("tb1_J0072") + rdj.Item("tb1_J0073") - rdj.Item("tb1_J0074") + 0).ToString("#,0")
                    ' EJ01C04 gives ○ when J0071 equals J0072 + J0073 − J0074. For example, 100
                    ' against 80 + 30 − 10 = 100 gives ○, while 90 gives ×. The comparison uses
                    ' the raw values, not the formatted strings.
                    HJERRW(246, OUTCNT) = If(rdj.Item("tb1_J0071") + 0 = rdj.Item("tb1_J0072") + rdj.Item("tb1_J0073") - rdj.Item("tb1_J0074") + 0, "○", "×")
                    'EJ01C05
                    HJERRW(7, OUTCNT) = "EJ01C05"
                    HJERRW(87, OUTCNT) = Val(rdj.Item("tb1_J0071") + 0).ToString("#,0")
                    ' EJ01C05 compares J0071 with the sum of the five columns ending in 1 (J0081,
                    ' J0091, J0121, J0141, J0171). EJ01C06 below does the same for J0072 and the
                    ' columns ending in 2.
                    HJERRW(167, OUTCNT) = Val(rdj.Item("tb1_J0081") + rdj.Item("tb1_J0091") + rdj.Item("tb1_J0121") + rdj.Item("tb1_J0141") + rdj.Item("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(rdj.Item("tb1_J0071") + 0 = rdj.Item("tb1_J0081") + rdj.Item("tb1_J0091") + rdj.Item("tb1_J0121") + rdj.Item("tb1_J0141") + rdj.Item("tb1_J0171") + 0, "○", "×")
                    'EJ01C06
                    HJERRW(8, OUTCNT) = "EJ01C06"
                    HJERRW(88, OUTCNT) = Val(rdj.Item("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(rdj.Item("tb1_J0082") + rdj.Item("tb1_J0092") + rdj.Item("tb1_J0122") + rdj.Item("tb1_J0142") + rdj.Item("tb1_J0172") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(rdj.Item("tb1_J0072") + 0 = rdj.Item("tb1_J0082") + rdj.Item("tb1_J0092") + rdj.Item("tb1_J0122") + rdj.Item("tb1_J0142") + rdj.Item("tb1_J0172") + 0, "○", "×")
                    'EJ01C07
                    HJERRW(9, OUTCNT) = "EJ01C07"
                    HJERRW(89, OUTCNT) = Val(rdj.Item("tb1_J0081") + 0).ToString("#,0")
                    ' EJ01C07 to EJ01C13 each apply the EJ01C04 pattern to one group, where the …1
                    ' column must equal …2 + …3 − …4. Here that means J0081 = J0082 + J0083 −
                    ' J0084, and likewise for the 009, 012 and 014 groups.
                    HJERRW(169, OUTCNT) = Val(rdj.Item("tb1_J0082") + rdj.Item("tb1_J0083") - rdj.Item("tb1_J0084") + 0).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(rdj.Item("tb1_J0081") + 0 = rdj.Item("tb1_J0082") + rdj.Item("tb1_J0083") - rdj.Item("tb1_J0084") + 0, "○", "×")
                    'EJ01C08
                    HJERRW(10, OUTCNT) = "EJ01C08"
                    HJERRW(90, OUTCNT) = Val(rdj.Item("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(rdj.Item("tb1_J0092") + rdj.Item("tb1_J0093") - rdj.Item("tb1_J0094") + 0).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(rdj.Item("tb1_J0091") + 0 = rdj.Item("tb1_J0092") + rdj.Item("tb1_J0093") - rdj.Item("tb1_J0094") + 0, "○", "×")
                    'EJ01C11
                    HJERRW(11, OUTCNT) = "EJ01C11"
                    HJERRW(91, OUTCNT) = Val(rdj.Item("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(rdj.Item("tb1_J0122") + rdj.Item("tb1_J0123") - rdj.Item("tb1_J0124") + 0).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(rdj.Item("tb1_J0121") + 0 = rdj.Item("tb1_J0122") + rdj.Item("tb1_J0123") - rdj.Item("tb1_J0124") + 0, "○", "×")
                    'EJ01C13
                    HJERRW(12, OUTCNT) = "EJ01C13"
                    HJERRW(92, OUTCNT) = Val(rdj.Item("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(rdj.Item("tb1_J0142") + rdj.Item("tb1_J0143") - rdj.Item("tb1_J0144") + 0).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(rdj.Item("tb1_J0141") + 0 = rdj.Item("tb1_J0142") + rdj.Item("tb1_J0143") - rdj.Item("tb1_J0144") + 0, "○", "×")

                Loop
            End If
            ' Setting rdj to Nothing after disposing it means the Finally block disposes the
            ' reader only when an exception skipped these lines.
            rdj.Dispose()
            rdj = Nothing
        Catch ex As Exception
            ' The caught exception is kept as InnerException, and the method name is prefixed to
            ' the message so the failing check can be told apart.
            Throw New Exception("J01CHK3 " & ex.Message, ex)
        Finally
            If rdj IsNot Nothing Then
                rdj.Dispose()
            End If
        End Try

        ' Also reached when no row matched, in which case HJERRW and OUTCNT are left unchanged.
        J01CHK3 = True

    End Function


End Class
