' Reads one year's rows for the current prefecture from JISY08F41B and appends one entry per row
' to the shared HJERRW error array, which OUTCNT counts. Each entry holds the year, a date, the
' codes, error code 605, a table name, the two values and a mark for whether they agree.
Imports System.Data.Odbc

Partial Public Class ClsCheck

    Function J07046FCHK(ByVal g選択 As Integer) As Boolean
        '2017/11/01 様式７－４チェック（その６）附表１　定価表（未完了）
        Dim OdbcReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        strSQL = "SELECT "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.CHKKEY As tb1_CHKKEY"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0010 As tb1_J0010"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += " FROM JISY08F41B As tb1 "
        ' g選択=0 keeps only the current insurer, and 1 keeps every insurer whose master row has
        ' SEL=1. Both cases are limited to HCD 1–299.
        strSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        J07046FCHK = False
        Try
            OdbcReader = dbj.ExecuteSql2(strSQL)
            If OdbcReader.HasRows = True Then
                Do Until OdbcReader.Read = False
                    Dim tb1_NENDO As Date = OdbcReader("tb1_NENDO")
                    ' wERR1 flags an empty J0010 with a nonzero J0011, and wERR2 flags the
                    ' reverse, so at most one is 1.
                    Dim wERR1 As Decimal = If(OdbcReader("tb1_J0010") = "" And OdbcReader("tb1_J0011") <> 0, 1, 0)
                    Dim wERR2 As Decimal = If(OdbcReader("tb1_J0010") <> "" And OdbcReader("tb1_J0011") = 0, 1, 0)

                    OUTCNT = OUTCNT + 1
                    ' Only the last dimension grows, so old entries keep their place and OUTCNT
                    ' indexes the new one.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = OdbcReader("tb1_NENDO") '年度
                    HJERRW(1, OUTCNT) = HIdukeWA(DateTime.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(OdbcReader("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = OdbcReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = OdbcReader("tb1_HCD")
                    HJERRW(4, OUTCNT) = 605 'エラーコード
                    HJERRW(5, OUTCNT) = "様式第７－４（その６）附表"
                    HJERRW(6, OUTCNT) = If(OdbcReader("tb1_J0010") = "" And OdbcReader("tb1_J0011") = 0, "", "EJ74F01") 'エラーテーブル
                    HJERRW(86, OUTCNT) = OdbcReader("tb1_J0010") : HJERRW(166, OUTCNT) = Val(OdbcReader("tb1_J0011")).ToString("#,0")
                    ' For example, J0010 "" with J0011 5 gives wERR1=1, so the mark is ×.
                    HJERRW(246, OUTCNT) = If(wERR1 + wERR2 = 0, "○", If(wERR1 = 1, "×", If(wERR2 = 1, "△", "")))
                Loop
            End If
            ' Clearing the reader here stops Finally from disposing it a second time.
            OdbcReader.Dispose() : OdbcReader = Nothing
        Catch ex As Exception
            ' The rethrown error carries the function name, so True is returned only when every
            ' row is read.
            Throw New Exception("J07046FCHK " + ex.Message, ex)
        Finally
            If OdbcReader IsNot Nothing Then
                OdbcReader.Dispose()
            End If
        End Try

        J07046FCHK = True
    End Function

End Class
