' Checks the basic checkup table for the current year and prefecture, adding one column per record
' to the shared HJERRW grid and advancing the shared OUTCNT counter. g選択=0 reads only insurer
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; g選択=1 reads every insurer whose 保険者マスタ SEL is 1.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web.HttpServerUtility
Imports System.Web.UI.Page
Imports System.Web
Imports TALBETRA.ClsComFunc

Partial Public Class ClsCheck

    ''J07034F

    '健診_基本チェック（Ｊﾌｧ:32と34は統合）
    Function J07034FCHK(g選択 As Integer) As Boolean
        Dim objRs As OdbcDataReader = Nothing
        Dim SQL As String = ""

        SQL = "SELECT "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.CHKKEY As tb1_CHKKEY"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J0010 As tb1_J0010"
        SQL += ", tb1.J0011 As tb1_J0011"
        SQL += " FROM JISY08F31D As tb1 "
        ' g選択 is inserted as a literal, so with g選択=1 the first branch becomes 1=0 and only SEL=1
        ' insurers remain, still limited to HCD 001–299.
        SQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "
        J07034FCHK = False
        Try
            objRs = dbj.ExecuteSql2(SQL)
            If objRs.HasRows Then
                ''20200427 E11 未選択ではなく、事前選択外にする
                While objRs.Read
                    Dim wl As Date = objRs("tb1_NENDO")
                    Dim sentaku As Decimal
                    Dim mi_sentaku As Decimal
                    ' sentaku marks a blank J0010 with nonzero J0011, mi_sentaku the reverse, and
                    ' both are never 1 together; J0010 blank with J0011=3 gives the 事前選択 mark ×.
                    If objRs("tb1_J0010") = "" And objRs("tb1_J0011") <> 0 Then
                        sentaku = 1
                    Else
                        sentaku = 0
                    End If
                    If objRs("tb1_J0010") <> "" And objRs("tb1_J0011") = 0 Then
                        mi_sentaku = 1
                    Else
                        mi_sentaku = 0
                    End If

                    OUTCNT = OUTCNT + 1
                    ' Preserve can only grow the last dimension, so OUTCNT must be the second
                    ' index; the counter rises before writing, so each record fills a new column.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = objRs("tb1_NENDO")
                    ' Val of characters 16–17 of CHKKEY (zero-based start 15) is passed to
                    ' HIdukeWA with the year date.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(objRs("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = objRs("tb1_TCD")
                    HJERRW(3, OUTCNT) = objRs("tb1_HCD")
                    HJERRW(4, OUTCNT) = 503
                    HJERRW(5, OUTCNT) = "様式第７－３（その４）附表"
                    ' The error code is blank only when J0010 is empty and J0011 is zero.
                    HJERRW(6, OUTCNT) = If(objRs("tb1_J0010") = "" And objRs("tb1_J0011") = 0, "", "EJ73F01")
                    ''---------------------------
                    '日付
                    ''-----------------------------
                    HJERRW(86, OUTCNT) = objRs("tb1_J0010")
                    ''---------------------------
                    '実施か否か
                    ''-----------------------------
                    HJERRW(166, OUTCNT) = Val(objRs("tb1_J0011")).ToString("#,0")
                    ''---------------------------
                    '事前選択
                    ''-----------------------------
                    HJERRW(246, OUTCNT) = If(sentaku + mi_sentaku = 0, "○", If(sentaku = 1, "×", If(mi_sentaku = 1, "△", "")))
                End While
            End If
            ' Nulling after Dispose keeps Finally from disposing twice, while Finally still
            ' disposes the reader if reading fails.
            objRs.Dispose()
            objRs = Nothing
        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as inner.
            Throw New Exception("J07034FCHK " + ex.Message, ex)
        Finally
            If objRs IsNot Nothing Then
                objRs.Dispose()
            End If
        End Try
        J07034FCHK = True
    End Function
End Class
