' Lists entries from JISY08F21D for the current year, prefecture and insurer range 1–299 and adds
' one entry per row to the shared HJERRW table, advancing the shared counter OUTCNT. Each entry
' holds the row's keys, a date built from gﾈﾝﾄﾞ and CHKKEY, code 301, a sheet name, an error code,
' J0010/J0011 and a mark. Returns True once the rows are read; any error is rethrown with the
' method name in front.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Partial Public Class ClsCheck

    Public Function J07023FCHK(ByVal g選択 As Integer) As Boolean
        Dim OdrJ0 As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        strSQL = "SELECT "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.CHKKEY As tb1_CHKKEY"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0010 As tb1_J0010"
        strSQL += ", tb1.J0011 As tb1_J0011"

        strSQL += " FROM JISY08F21D As tb1 "

        ' A g選択 of 0 keeps only the current insurer; 1 keeps every insurer whose SEL is 1 in
        ' 保険者マスタ.
        strSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        J07023FCHK = False

        Try
            OdrJ0 = dbj.ExecuteSql2(strSQL)
            If OdrJ0.HasRows Then
                Do Until OdrJ0.Read = False
                    Dim J07023_NENDO As Date = OdrJ0("tb1_NENDO")
                    ' 高額 is 1 when J0010 is empty but J0011 is non-zero; 限度 is 1 in the reverse
                    ' case.
                    Dim J07023_高額 As Decimal = If((OdrJ0("tb1_J0010") = "" And OdrJ0("tb1_J0011") <> 0), 1, 0)
                    Dim J07023_限度 As Decimal = If((OdrJ0("tb1_J0010") <> "" And OdrJ0("tb1_J0011") = 0), 1, 0)

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so each row becomes column
                    ' OUTCNT.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = OdrJ0("tb1_NENDO")
                    ' Passes CHKKEY characters 15–16 (zero-based) to HIdukeWA.
                    HJERRW(1, OUTCNT) = HIdukeWA(DateTime.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(OdrJ0("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = OdrJ0("tb1_TCD")
                    HJERRW(3, OUTCNT) = OdrJ0("tb1_HCD")
                    HJERRW(4, OUTCNT) = 301
                    HJERRW(5, OUTCNT) = "様式第７－２（その３）附表"
                    ' The code is blank only when J0010 is empty and J0011 is 0.
                    HJERRW(6, OUTCNT) = If((OdrJ0("tb1_J0010") = "" And OdrJ0("tb1_J0011") = 0), "", "EJ72F01")

                    HJERRW(86, OUTCNT) = OdrJ0("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(OdrJ0("tb1_J0011")).ToString("#,0")

                    ' 高額 and 限度 are never both 1, so the marks are ○ for neither flag, × for 高額
                    ' and △ for 限度.
                    HJERRW(246, OUTCNT) = If(J07023_高額 + J07023_限度 = 0, "○", If(J07023_高額 = 1, "×", If(J07023_限度 = 1, "△", "")))

                Loop
            End If
            OdrJ0.Dispose()
            OdrJ0 = Nothing

        Catch ex As Exception
            Throw New Exception("J07023FCHK " & ex.Message, ex)
        Finally
            ' Runs only when the reader is still set, that is, after an exception.
            If OdrJ0 IsNot Nothing Then OdrJ0.Dispose()
        End Try

        J07023FCHK = True

    End Function

End Class
