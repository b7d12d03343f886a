' Reads JISY08F41C rows for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ with HCD 001 to 299, checks that the J0010
' text and J0011 amount are filled together, and appends one result row per record to the shared
' HJERRW array, advancing OUTCNT. When g選択 is 0, only the current gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read; when it is
' 1, every HCD whose 保険者マスタ row has SEL=1 is read.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math
Imports TALBETRA.ClsCom

Partial Public Class ClsCheck

    Public Function J07043FCHK(ByVal g選択 As Integer) As Boolean

        Dim readerCounter As OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim blnFlg_J0010 As Decimal
        Dim blnFlg_J0011 As Decimal
        strSql = "SELECT "
        strSql = strSql & " tb1.NENDO As tb1_NENDO"
        strSql = strSql & ", tb1.CHKKEY As tb1_CHKKEY"
        strSql = strSql & ", tb1.TCD As tb1_TCD"
        strSql = strSql & ", tb1.HCD As tb1_HCD"
        strSql = strSql & ", tb1.J0010 As tb1_J0010"
        strSql = strSql & ", tb1.J0011 As tb1_J0011"
        strSql = strSql & " FROM JISY08F41C As tb1 "
        strSql = strSql & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'" &
        " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
        " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" &
        " AND tb1.HCD between 001 AND 299 "
        J07043FCHK = False
        Try

            readerCounter = dbj.ExecuteSql2(strSql)
            If readerCounter.HasRows Then
                While readerCounter.Read

                    Dim strJ0011 As Date = CType(readerCounter("tb1_NENDO"), Date)
                    ' Flags a row whose text is empty but whose amount is nonzero.
                    If CType(readerCounter("tb1_J0010") = "" And readerCounter("tb1_J0011") <> 0, Boolean) Then
                        blnFlg_J0010 = 1
                    Else
                        blnFlg_J0010 = 0
                    End If
                    ' Flags the opposite case, text present but amount zero; the two flags can
                    ' never both be 1.
                    If CType(readerCounter("tb1_J0010") <> "" And readerCounter("tb1_J0011") = 0, Boolean) Then
                        blnFlg_J0011 = 1
                    Else
                        blnFlg_J0011 = 0
                    End If
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only grow the last dimension, so each result row is a
                    ' column indexed by OUTCNT.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = readerCounter("tb1_NENDO")
                    ' Takes the two characters at zero-based offset 15 of CHKKEY.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(readerCounter("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = readerCounter("tb1_TCD")
                    HJERRW(3, OUTCNT) = readerCounter("tb1_HCD")
                    HJERRW(4, OUTCNT) = 601
                    HJERRW(5, OUTCNT) = "様式第７－４（その３）附表"
                    ' The code EJ74F01 is left blank only when both fields are empty or zero.
                    HJERRW(6, OUTCNT) = If(CType(readerCounter("tb1_J0010") = "" And readerCounter("tb1_J0011") = 0, Boolean), "", "EJ74F01")
                    HJERRW(86, OUTCNT) = readerCounter("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(readerCounter("tb1_J0011")).ToString("#,0")
                    ' For example, empty text with amount 500 gives ×, while text with amount 0
                    ' gives △.
                    HJERRW(246, OUTCNT) = If(blnFlg_J0010 + blnFlg_J0011 = 0, "○", If(blnFlg_J0010 = 1, "×", If(blnFlg_J0011 = 1, "△", "")))

                End While
            End If
            ' Clearing the variable keeps Finally from disposing the reader a second time.
            readerCounter.Dispose()
            readerCounter = Nothing

        Catch ex As Exception
            Throw New Exception("J07043FCHK " & ex.Message(), ex)
        Finally
            If (Not readerCounter Is Nothing) Then readerCounter.Dispose()
        End Try
        ' Reached only on success, because Catch always rethrows.
        J07043FCHK = True
    End Function

End Class
