' Fills the page's text boxes from one row of an ODBC query result and records a value from that
' row in session state. The single method reads each tb1_J column whose code matches a text box
' ID. It formats each value as a whole number with group separators and shows "0" where the column
' holds DBNull. After the display values, it stores the tb1_UPDCHK value in element 1 of gupdchk
' and places that array in Session under "UpdChk", so code handling a later request can read it
' back. The caller must open the reader and advance it to a row before calling.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

Partial Public Class J05H画
    Inherits System.Web.UI.Page

#Region "データセット"
    ''' <summary>
    ''' Expects Rd to be already positioned on a row by Read. OdbcDataReader throws if a column is
    ''' read with no current row or if a column is named that the query did not return, and then no
    ''' session value is written. The result is True on every path that finishes, so callers learn
    ''' of failure only through an exception. Each text box takes its value from the column with the
    ''' same code prefixed by tb1_, so adding a box means adding both the column to the query and a
    ''' line here.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        'テキストボックスにフィールド値を設定する
        'データの取得

        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        ' IIf is a function, so both branches are evaluated before the choice is made:
        ' String.Format also runs on DBNull, giving an empty string, and that result is discarded.
        ' The pattern ###,###,###,##0 groups digits in threes and always prints at least one
        ' digit. For example, 1234567 becomes "1,234,567", 0 becomes "0" and -1500 becomes
        ' "-1,500". No fractional digits are shown, so 12.4 displays as "12". The group separator
        ' comes from the current thread culture.
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
        J0016.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")
        J0023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")
        J0026.Text = IIf(IsDBNull(Rd("tb1_J0026")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")
        J0032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        J0042.Text = IIf(IsDBNull(Rd("tb1_J0042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0053.Text = IIf(IsDBNull(Rd("tb1_J0053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        J0056.Text = IIf(IsDBNull(Rd("tb1_J0056")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")
        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0063.Text = IIf(IsDBNull(Rd("tb1_J0063")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")
        J0066.Text = IIf(IsDBNull(Rd("tb1_J0066")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0066")), "0")
        J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        J0076.Text = IIf(IsDBNull(Rd("tb1_J0076")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")
        J0081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J0083.Text = IIf(IsDBNull(Rd("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        J0086.Text = IIf(IsDBNull(Rd("tb1_J0086")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")
        J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0093.Text = IIf(IsDBNull(Rd("tb1_J0093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")
        J0096.Text = IIf(IsDBNull(Rd("tb1_J0096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")
        J0101.Text = IIf(IsDBNull(Rd("tb1_J0101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(IsDBNull(Rd("tb1_J0102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0103.Text = IIf(IsDBNull(Rd("tb1_J0103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")
        J0106.Text = IIf(IsDBNull(Rd("tb1_J0106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")
        ' From J0111 on, the codes run five to a block (…1 to …5) instead of the …1, …2, …3, …6
        ' blocks above. Each line still maps one column to the box with the same code.
        J0111.Text = IIf(IsDBNull(Rd("tb1_J0111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0112.Text = IIf(IsDBNull(Rd("tb1_J0112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0113.Text = IIf(IsDBNull(Rd("tb1_J0113")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")
        J0114.Text = IIf(IsDBNull(Rd("tb1_J0114")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0114")), "0")
        J0115.Text = IIf(IsDBNull(Rd("tb1_J0115")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")
        J0121.Text = IIf(IsDBNull(Rd("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(IsDBNull(Rd("tb1_J0122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0123.Text = IIf(IsDBNull(Rd("tb1_J0123")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")
        J0124.Text = IIf(IsDBNull(Rd("tb1_J0124")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0124")), "0")
        J0125.Text = IIf(IsDBNull(Rd("tb1_J0125")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0125")), "0")
        J0132.Text = IIf(IsDBNull(Rd("tb1_J0132")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")
        J0142.Text = IIf(IsDBNull(Rd("tb1_J0142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")
        J0151.Text = IIf(IsDBNull(Rd("tb1_J0151")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")
        J0152.Text = IIf(IsDBNull(Rd("tb1_J0152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")
        J0153.Text = IIf(IsDBNull(Rd("tb1_J0153")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0153")), "0")
        J0154.Text = IIf(IsDBNull(Rd("tb1_J0154")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0154")), "0")
        J0155.Text = IIf(IsDBNull(Rd("tb1_J0155")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0155")), "0")
        J0161.Text = IIf(IsDBNull(Rd("tb1_J0161")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")
        J0162.Text = IIf(IsDBNull(Rd("tb1_J0162")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")
        J0163.Text = IIf(IsDBNull(Rd("tb1_J0163")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0")
        J0164.Text = IIf(IsDBNull(Rd("tb1_J0164")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0164")), "0")
        J0165.Text = IIf(IsDBNull(Rd("tb1_J0165")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0")
        J0171.Text = IIf(IsDBNull(Rd("tb1_J0171")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")
        J0172.Text = IIf(IsDBNull(Rd("tb1_J0172")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")
        J0173.Text = IIf(IsDBNull(Rd("tb1_J0173")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")
        J0174.Text = IIf(IsDBNull(Rd("tb1_J0174")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0174")), "0")
        J0175.Text = IIf(IsDBNull(Rd("tb1_J0175")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0")
        J0181.Text = IIf(IsDBNull(Rd("tb1_J0181")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")
        J0182.Text = IIf(IsDBNull(Rd("tb1_J0182")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")
        J0183.Text = IIf(IsDBNull(Rd("tb1_J0183")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0183")), "0")
        J0184.Text = IIf(IsDBNull(Rd("tb1_J0184")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0184")), "0")
        J0185.Text = IIf(IsDBNull(Rd("tb1_J0185")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0185")), "0")
        J0191.Text = IIf(IsDBNull(Rd("tb1_J0191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")
        J0192.Text = IIf(IsDBNull(Rd("tb1_J0192")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")
        J0193.Text = IIf(IsDBNull(Rd("tb1_J0193")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0193")), "0")
        J0194.Text = IIf(IsDBNull(Rd("tb1_J0194")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0194")), "0")
        J0195.Text = IIf(IsDBNull(Rd("tb1_J0195")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0195")), "0")
        J0201.Text = IIf(IsDBNull(Rd("tb1_J0201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0201")), "0")
        J0202.Text = IIf(IsDBNull(Rd("tb1_J0202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0202")), "0")
        J0203.Text = IIf(IsDBNull(Rd("tb1_J0203")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0203")), "0")
        J0204.Text = IIf(IsDBNull(Rd("tb1_J0204")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0204")), "0")
        ' This is the last amount field. The session update below runs only if every column read
        ' above succeeded, so a failed read leaves the previous session value in place.
        J0205.Text = IIf(IsDBNull(Rd("tb1_J0205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0205")), "0")

        ' Element 0 is set to an empty string on each call, clearing whatever it held before. Only
        ' element 1 carries data from this row.
        gupdchk(0) = ""
        ' The value is copied exactly as read, without the number formatting or the DBNull-to-"0"
        ' substitution used for the text boxes above.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' The whole array is stored in session state under "UpdChk", so this row's tb1_UPDCHK
        ' value is available to later requests in the same user session.
        Session("UpdChk") = gupdchk
        Return True
    End Function

#End Region

End Class
