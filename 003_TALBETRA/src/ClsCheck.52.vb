' Reads JISY08F21B rows for the current year and prefecture and appends one row per record to the
' shared HJERRW array, counting them in OUTCNT. With g選択 = 0 only the current insurer is read;
' with g選択 = 1 every insurer whose master SEL is 1 is read. Insurer numbers run from 001 to 299.
Option Explicit On
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Data.Odbc
Partial Public Class ClsCheck

    Public Function J07026FCHK(ByVal g選択 As Integer) As Boolean
        Dim e As Boolean
        Dim s As OdbcDataReader = Nothing
        Dim t As String = ""
        t = "SELECT "
        t += " tb1.NENDO As tb1_NENDO"
        t += ", tb1.CHKKEY As tb1_CHKKEY"
        t += ", tb1.TCD As tb1_TCD"
        t += ", tb1.HCD As tb1_HCD"
        t += ", tb1.J0010 As tb1_J0010"
        t += ", tb1.J0011 As tb1_J0011"
        t += " FROM JISY08F21B As tb1 "
        ' g選択 is put into the SQL as a literal, so the database picks the OR branch; any value
        ' other than 0 or 1 matches no rows.
        t = t & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "
        e = False
        Try
            s = dbj.ExecuteSql2(t)
            If s.HasRows Then
                While s.Read()
                    Dim wNendo As Date = CDate(s("tb1_NENDO"))
                    Dim bf As Decimal = If(s("tb1_J0010") = "" And s("tb1_J0011") <> 0, 1, 0)
                    Dim bg As Decimal = If(s("tb1_J0010") <> "" And s("tb1_J0011") = 0, 1, 0)
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so rows are indexed by the
                    ' second one.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = s("tb1_NENDO")
                    ' Characters 16–17 of CHKKEY are passed to HIdukeWA as a number.
                    HJERRW(1, OUTCNT) = HIdukeWA(DateTime.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(s("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = s("tb1_TCD")
                    HJERRW(3, OUTCNT) = s("tb1_HCD")
                    HJERRW(4, OUTCNT) = 307
                    HJERRW(5, OUTCNT) = "様式第７－２（その６）附表"
                    HJERRW(6, OUTCNT) = If(s("tb1_J0010") = "" And s("tb1_J0011") = 0, "", "EJ72F01")
                    HJERRW(86, OUTCNT) = s("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(s("tb1_J0011")).ToString("#,0")
                    ' J0010 "" with J0011 5 gives bf=1, so "×"; both filled, or both empty, gives
                    ' "○".
                    HJERRW(246, OUTCNT) = If(bf + bg = 0, "○", If(bf = 1, "×", If(bg = 1, "△", "")))
                End While
            End If
            s.Dispose()
            s = Nothing
        Catch ex As Exception
            Throw New Exception("J07026FCHK " & ex.Message, ex)
        Finally
            If s IsNot Nothing Then
                s.Dispose()
            End If
        End Try
        ' Reached only when no exception was thrown.
        e = True
        Return e
    End Function
End Class
