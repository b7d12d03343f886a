' Reads one year's JISY08F21E rows for the current prefecture, checks that J0010 and J0011 are
' filled in together, and appends one result column per record to the shared HJERRW array,
' advancing the shared OUTCNT counter. g選択 picks either the current insurer (0) or insurers with
' SEL=1 in 保険者マスタ (1).
Imports System.Data.OleDb

Partial Public Class ClsCheck
    Public Overloads Function J07024FCHK(g選択 As Integer) As Boolean
        Dim cmdr As System.Data.Odbc.OdbcDataReader = Nothing         '②追加

        Dim strSQL As String = ""

        strSQL = "SELECT "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.CHKKEY As tb1_CHKKEY"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0010 As tb1_J0010"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= " FROM JISY08F21E As tb1 "
        ' HCD is limited to 1–299, and a g選択 other than 0 or 1 makes both branches false, so no
        ' rows match.
        strSQL &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "
        Dim Ret As Boolean = False

        Try
            cmdr = dbj.ExecuteSQL2(strSQL)
            If cmdr.HasRows = True Then
                While cmdr.Read
                    Dim tNENDO As Date = cmdr("tb1_NENDO")
                    ' CHKA flags an amount without J0010 text and CHKB flags text with a zero
                    ' amount; e.g. J0010="" and J0011=5 gives CHKA=1, CHKB=0.
                    Dim CHKA As Decimal = If(cmdr("tb1_J0010") = "" And cmdr("tb1_J0011") <> 0, 1, 0)
                    Dim CHKB As Decimal = If(cmdr("tb1_J0010") <> "" And cmdr("tb1_J0011") = 0, 1, 0)

                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = cmdr("tb1_NENDO") '年度
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(cmdr("tb1_CHKKEY").SubString(15, 2)), "D") '日付
                    HJERRW(2, OUTCNT) = cmdr("tb1_TCD") '都道府県番号
                    HJERRW(3, OUTCNT) = cmdr("tb1_HCD") '保険者番号
                    HJERRW(4, OUTCNT) = "303"
                    HJERRW(5, OUTCNT) = "様式第７－２（その４）附表"
                    HJERRW(6, OUTCNT) = If(cmdr("tb1_J0010") = "" And cmdr("tb1_J0011") = 0, "", "EJ72F01")
                    HJERRW(86, OUTCNT) = cmdr("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(cmdr("tb1_J0011")).ToString("#,0")
                    ' Both checks clear gives ○, CHKA gives ×, CHKB gives △; the two flags cannot
                    ' both be 1.
                    HJERRW(246, OUTCNT) = If(CHKA + CHKB = 0, "○", If(CHKA = 1, "×", If(CHKB = 1, "△", "")))
                End While
            End If
            cmdr.Dispose()   '③追加
            ' Clearing the reference stops Finally from disposing it again, so Finally disposes
            ' only when an exception skipped these lines.
            cmdr = Nothing
            '****************************************************
        Catch ex As Exception
            Throw New Exception("J07024FCHK " & ex.Message, ex)
        Finally
            If Not cmdr Is Nothing Then
                cmdr.Dispose    '④追加
            End If
        End Try
        ' Always True; failures surface only as the rethrown exception prefixed with the method
        ' name.
        Ret = True
        Return Ret
    End Function

End Class
