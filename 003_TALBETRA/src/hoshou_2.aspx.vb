' Runs one consistency check over the JISY08F11C rows for the year in gﾈﾝﾄﾞ and the prefecture in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, limited to HCD 001–299. Each row read becomes one new column of the shared
' HJERRW array, and the shared counter OUTCNT is advanced for each column. Each column holds
' header fields, then three check lines. Each check line has an error-code slot (6–8), a
' shown-value slot (86–88), a compared-value slot (166–168) and a mark slot (246–248). Failures
' are rethrown with the function name prefixed.
#Region "Imports"
Imports System.Data.DataTableExtensions
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports Microsoft.AspNet.Identity
Imports System.Web.ModelBinding
Imports System.Web.Routing
Imports iTextSharp.text
Imports iTextSharp.text.exceptions
Imports iTextSharp.text.html
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml
Imports Microsoft.Reporting.WebForms
#End Region
Partial Public Class ClsCheck

    '508関連

    '■■ｼｽﾃﾑｼｮﾘ関連■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■

    '■■ｱﾌﾟﾘｹｰｼｮﾝ関連■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■


    Public Function J07013FCHK(ByVal g選択 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim w年度 As Date
        Try
            strsql = "SELECT "
            strsql &= " tb1.NENDO As tb1_NENDO"
            strsql &= ", tb1.CHKKEY As tb1_CHKKEY"
            strsql &= ", tb1.TCD As tb1_TCD"
            strsql &= ", tb1.HCD As tb1_HCD"
            strsql &= ", tb1.J0010 As tb1_J0010"
            strsql &= ", tb1.J0011 As tb1_J0011"
            strsql &= ", tb1.DIV As tb1_DIV"
            strsql &= ", tb1.J0016 As tb1_J0016"
            strsql &= ", tb1.J0017 As tb1_J0017"
            strsql &= ", tb1.J0019 As tb1_J0019"
            strsql &= ", tb1.入力フラグ As tb1_入力フラグ"
            strsql &= " FROM JISY08F11C As tb1 "

            ' AND binds tighter than OR, so this reads (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND g選択=0) OR (the
            ' insurer's SEL = 1 AND g選択=1). g選択 is pasted in as a literal, so the condition
            ' becomes 0=0 or 1=1.
            strsql &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "


            J07013FCHK = False
            dr = dbj.ExecuteSql2(strsql)
            If dr.HasRows = True Then
                Do Until dr.Read <> True
                    w年度 = dr("tb1_NENDO")
                    Dim Dmy横計1 As Decimal = If(dr("tb1_J0010") = "" And dr("tb1_J0011") <> 0, 1, 0)
                    Dim Dmy横計2 As Decimal = If(dr("tb1_J0010") <> "" And dr("tb1_J0011") = 0, 1, 0)
                    Dim Dmy横計3 As Decimal = If(dr("tb1_入力フラグ") = 1, 1, 0)
                    ' Truncates the product toward zero, so J0016=3 and J0017=2.5 give 7.5, then
                    ' 7.
                    Dim Dmy横計4 As Decimal = Math.Truncate(Val(dr("tb1_J0016") * dr("tb1_J0017")))
                    '<エラー出力用追加処理>
                    OUTCNT += 1
                    ' ReDim Preserve may only grow the last dimension, so records are stored as
                    ' columns OUTCNT, with 401 fixed slots each.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")
                    ' Passes the two characters at offset 15 of CHKKEY, read as a number, to
                    ' HIdukeWA together with the year.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(dr("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")
                    HJERRW(4, OUTCNT) = 101
                    HJERRW(5, OUTCNT) = "様式第７－１（その３）附表"
                    HJERRW(6, OUTCNT) = If(Dmy横計3 = 1 Or (dr("tb1_J0010") = "" And dr("tb1_J0011") = 0), "", "EJ71F01")
                    HJERRW(86, OUTCNT) = dr("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(dr("tb1_J0011")).ToString("#,0")
                    ' ○ marks that neither mismatch applies. × marks J0010 empty while J0011 is
                    ' nonzero. △ marks J0010 set while J0011 is zero.
                    HJERRW(246, OUTCNT) = If(Dmy横計1 + Dmy横計2 = 0, "○", If(Dmy横計1 = 1, "×", If(Dmy横計2 = 1, "△", "")))
                    HJERRW(7, OUTCNT) = If(Dmy横計3 = 1, "EJ71F98", "")
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J0011")).ToString("#,0")
                    HJERRW(167, OUTCNT) = "0"
                    HJERRW(247, OUTCNT) = If(dr("tb1_J0011") = 0, "○", "△")
                    HJERRW(8, OUTCNT) = If(Dmy横計3 = 1 And dr("tb1_DIV") <= 30, "EJ71F99", "")
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J0019")).ToString("#,0")
                    HJERRW(168, OUTCNT) = Dmy横計4.ToString("#,0")
                    HJERRW(248, OUTCNT) = If(dr("tb1_J0019") = Dmy横計4, "○", "△")

                Loop
            End If
            dr.Dispose()
            ' Clearing dr keeps the Finally block from disposing the reader a second time.
            dr = Nothing
        Catch ex As Exception
            Throw New Exception("J07013FCHK " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Reached only without an exception, so a normal return is always True.
        J07013FCHK = True
        Exit Function
    End Function

End Class
