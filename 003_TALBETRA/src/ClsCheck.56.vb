' Reads rows of JISY08F31 for the current year and prefecture and appends one column per row to
' the shared HJERRW array, counting them in OUTCNT. Each column holds the row's keys, a date, an
' error code and a status mark derived from J0010 and J0011. Any failure is rethrown with the
' function name prefixed; otherwise True is returned.
Imports System.Data.Odbc

Imports System.Net.WebRequestMethods
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.Control

Partial Public Class ClsCheck

    Public Function J07031FCHK(g選択 As Integer) As Boolean

        Dim OdbcReader As OdbcDataReader = Nothing
        Dim SQLWHERE As String = ""

        SQLWHERE = "SELECT "
        SQLWHERE += " tb1.NENDO As tb1_NENDO"
        SQLWHERE += ", tb1.CHKKEY As tb1_CHKKEY"
        SQLWHERE += ", tb1.TCD As tb1_TCD"
        SQLWHERE += ", tb1.HCD As tb1_HCD"
        SQLWHERE += ", tb1.J0010 As tb1_J0010"
        SQLWHERE += ", tb1.J0011 As tb1_J0011"
        SQLWHERE += " FROM JISY08F31 As tb1 "
        ' g選択 = 0 keeps only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; g選択 = 1 keeps every insurer of the prefecture
        ' whose SEL is 1 in 保険者マスタ; in both cases HCD must be 1 to 887.
        SQLWHERE += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 887 "

        J07031FCHK = False

        Try
            OdbcReader = dbj.ExecuteSql2(SQLWHERE)

            If OdbcReader.HasRows Then
                While OdbcReader.Read

                    Dim wNENDO As Date
                    wNENDO = OdbcReader("tb1_NENDO")
                    Dim w3仮計算対象外 As Decimal = If(OdbcReader("tb1_J0010") = "" And OdbcReader("tb1_J0011") <> 0, 1, 0)
                    Dim w3計算対象外 As Decimal = If(OdbcReader("tb1_J0010") <> "" And OdbcReader("tb1_J0011") = 0, 1, 0)

                    OUTCNT = OUTCNT + 1
                    ' OUTCNT rises first, so each row fills a new last column; Preserve keeps
                    ' earlier columns because only the last dimension grows.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = OdbcReader("tb1_NENDO")
                    ' Characters 16 and 17 of CHKKEY give the number passed to HIdukeWA with the
                    ' year's date.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(OdbcReader("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = OdbcReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = OdbcReader("tb1_HCD")
                    HJERRW(4, OUTCNT) = 351
                    HJERRW(5, OUTCNT) = "様式第７－３（その１）附表"
                    HJERRW(6, OUTCNT) = If(OdbcReader("tb1_J0010") = "" And OdbcReader("tb1_J0011") = 0, "", "EJ73F01")

                    HJERRW(86, OUTCNT) = OdbcReader("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(OdbcReader("tb1_J0011")).ToString("#,0")
                    ' Example: empty J0010 with J0011 = 5 sets w3仮計算対象外 and gives "×"; filled
                    ' J0010 with J0011 = 0 gives "△"; any other pair gives "○".
                    HJERRW(246, OUTCNT) = If(w3仮計算対象外 + w3計算対象外 = 0, "○", If(w3仮計算対象外 = 1, "×", If(w3計算対象外 = 1, "△", "")))

                End While
            End If
            OdbcReader.Dispose()
            OdbcReader = Nothing

        Catch ex As Exception
            Throw New Exception("J07031FCHK " & ex.Message, ex)
        Finally
            If OdbcReader IsNot Nothing Then
                OdbcReader.Dispose()
            End If
        End Try

        J07031FCHK = True
    End Function

End Class
