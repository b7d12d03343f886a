Imports System.Data.Odbc
Imports System.Web.UI
Imports Microsoft.Reporting.WebForms
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Net.Mime.MediaTypeNames
Imports System.Security.Cryptography
Imports System.Web.Security
Imports System.Drawing.Printing
Imports System.Configuration.ConfigurationManager
Imports System.Web
Imports System.Web.Optimization

Partial Public Class J01画2
    Inherits System.Web.UI.Page

    '初期表示
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        J0901.Text = IIf(IsDBNull(Rd("tb1_J0901")) = False, String.Format("{0:0}", Rd("tb1_J0901")), "0")
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0031.Text = IIf(IsDBNull(Rd("tb1_J0031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")
        J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")
        J0032.Text = IIf(IsDBNull(Rd("tb1_J0032_A")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032_A")), "0")
        J0023.Text = IIf(IsDBNull(Rd("tb1_J0023_A")) = False, Rd("tb1_J0023_A"), "")
        J0024.Text = IIf(IsDBNull(Rd("tb1_J0024")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0024")), "0")
        J0034.Text = IIf(IsDBNull(Rd("tb1_J0034")) = False, String.Format("{0:0}", Rd("tb1_J0034")), "0")
        J0035.Text = IIf(IsDBNull(Rd("tb1_J0035_A")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0035_A")), "0")
        J0036.Text = IIf(IsDBNull(Rd("tb1_J0036_A")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0036_A")), "0")
        J0101.Text = IIf(IsDBNull(Rd("tb1_J0101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0111.Text = IIf(IsDBNull(Rd("tb1_J0111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0131.Text = IIf(IsDBNull(Rd("tb1_J0131")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        J0134.Text = IIf(IsDBNull(Rd("tb1_J0134")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0134")), "0")
        J0132.Text = IIf(IsDBNull(Rd("tb1_J0132")) = False, Rd("tb1_J0132"), "")
        J0133.Text = IIf(IsDBNull(Rd("tb1_J0133")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")
        J0136.Text = IIf(IsDBNull(Rd("tb1_J0136")) = False, String.Format("{0:0}", Rd("tb1_J0136")), "0")
        J0137.Text = IIf(IsDBNull(Rd("tb1_J0137")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0137")), "0")
        J0138.Text = IIf(IsDBNull(Rd("tb1_J0138")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0138")), "0")
        J0139.Text = IIf(IsDBNull(Rd("tb1_J0139")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0139")), "0")
        J0041.Text = IIf(IsDBNull(Rd("tb1_J0041_A")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0041_A")), "0")
        J0042.Text = IIf(IsDBNull(Rd("tb1_J0042_A")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042_A")), "0")
        J0043.Text = IIf(IsDBNull(Rd("tb1_J0043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")
        J0160.Text = IIf(IsDBNull(Rd("tb1_J0160")) = False, String.Format("{0:##0}", Rd("tb1_J0160")), "0")
        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0053.Text = IIf(IsDBNull(Rd("tb1_J0053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        J0054.Text = IIf(IsDBNull(Rd("tb1_J0054")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0054")), "0")
        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0063.Text = IIf(IsDBNull(Rd("tb1_J0063")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")
        J0064.Text = IIf(IsDBNull(Rd("tb1_J0064")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0064")), "0")
        J0065.Text = IIf(IsDBNull(Rd("tb1_J0065")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0065")), "0")
        J0066.Text = IIf(IsDBNull(Rd("tb1_J0066")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0066")), "0")
        J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        J0074.Text = IIf(IsDBNull(Rd("tb1_J0074")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0074")), "0")
        J0081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J0083.Text = IIf(IsDBNull(Rd("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        J0084.Text = IIf(IsDBNull(Rd("tb1_J0084")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0084")), "0")
        J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0093.Text = IIf(IsDBNull(Rd("tb1_J0093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")
        J0094.Text = IIf(IsDBNull(Rd("tb1_J0094")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0094")), "0")
        J0141.Text = IIf(IsDBNull(Rd("tb1_J0141")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")
        J0142.Text = IIf(IsDBNull(Rd("tb1_J0142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")
        J0143.Text = IIf(IsDBNull(Rd("tb1_J0143")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")
        J0144.Text = IIf(IsDBNull(Rd("tb1_J0144")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0144")), "0")
        J0121.Text = IIf(IsDBNull(Rd("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(IsDBNull(Rd("tb1_J0122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0123.Text = IIf(IsDBNull(Rd("tb1_J0123")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")
        J0124.Text = IIf(IsDBNull(Rd("tb1_J0124")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0124")), "0")
        J0171.Text = IIf(IsDBNull(Rd("tb1_J0171")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")
        J0172.Text = IIf(IsDBNull(Rd("tb1_J0172")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")
        J0173.Text = IIf(IsDBNull(Rd("tb1_J0173")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")
        J0174.Text = IIf(IsDBNull(Rd("tb1_J0174")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0174")), "0")
        NENDO.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
        If J0901.Text <> "0" Then
            J0160.ReadOnly = False
            J0160.BackColor = System.Drawing.Color.White
        End If

        '更新チェック用
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Return True
    End Function

End Class
