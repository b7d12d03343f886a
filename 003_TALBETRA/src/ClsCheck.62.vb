' Reads the JISY08F31C rows for the year in gﾈﾝﾄﾞ and the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then
' appends one entry per row to the shared HJERRW array. OUTCNT counts those entries, and each new
' row adds to it. Each entry holds the text J0010 and the amount J0011, plus a mark showing
' whether the two fields are filled together.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports TALBETRA.ClsJybsKy2
Imports TALBETRA.SR.ClsCheck.ClsCheck
Imports System.Web.UI.WebControls
Imports TALBETRA.ClsFun
Imports TALBETRA.S.CLSCOMCALC

Partial Public Class ClsCheck

#Region "新規エラーシステム"

#End Region

    Public Function J07033FCHK(ByVal g選択 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        SQLSTR = "SELECT "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ", tb1.CHKKEY As tb1_CHKKEY"
        SQLSTR += ", tb1.TCD As tb1_TCD"
        SQLSTR += ", tb1.HCD As tb1_HCD"
        SQLSTR += ", tb1.J0010 As tb1_J0010"
        SQLSTR += ", tb1.J0011 As tb1_J0011"

        SQLSTR += " FROM JISY08F31C As tb1 "
        ' With g選択 = 0, only insurer gﾎｹﾝｼｬﾊﾞﾝｼﾞｳ is read; with 1, every insurer whose 保険者マスタ SEL
        ' is 1 is read; either way HCD must lie between 001 and 299.
        SQLSTR += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        J07033FCHK = False
        Try
            dr = dbj.ExecuteSql2(SQLSTR)
            If dr.HasRows = True Then
                Do While dr.Read
                    Dim aa0 As Date = dr("tb1_NENDO")
                    ' Each flag is 1 or 0: 01K is set when the text is empty but the amount is
                    ' nonzero, 02K when the text is filled but the amount is zero.
                    Dim ah必須エラー01K As Decimal = If(dr("tb1_J0010") = "" And dr("tb1_J0011") <> 0, 1, 0)
                    '必須項目が一部入力
                    Dim ai必須エラー02K As Decimal = If(dr("tb1_J0010") <> "" And dr("tb1_J0011") = 0, 1, 0)

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so each row becomes a new
                    ' column OUTCNT over fields 0 to 400.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = dr("tb1_NENDO") : HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(dr("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = dr("tb1_TCD") : HJERRW(3, OUTCNT) = dr("tb1_HCD")
                    HJERRW(4, OUTCNT) = 501 : HJERRW(5, OUTCNT) = "様式第７－３（その３）附表"
                    HJERRW(6, OUTCNT) = If(dr("tb1_J0010") = "" And dr("tb1_J0011") = 0, "", "EJ73F01")
                    HJERRW(86, OUTCNT) = dr("tb1_J0010") : HJERRW(166, OUTCNT) = Val(dr("tb1_J0011")).ToString("#,0")

                    ' For example, J0010 "A" with J0011 0 gives 02K = 1 and the mark △; both
                    ' fields empty or both filled gives ○.
                    HJERRW(246, OUTCNT) = If(ah必須エラー01K + ai必須エラー02K = 0, "○", If(ah必須エラー01K = 1, "×", If(ai必須エラー02K = 1, "△", "")))

                Loop
            End If
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed, so the function returns True
            ' or throws and never returns False.
            Throw New Exception("J07033FCHK " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        J07033FCHK = True
    End Function

End Class
