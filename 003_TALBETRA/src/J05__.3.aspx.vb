' Copies one row, read through an ODBC data reader, onto the numeric controls of the page and
' records that row's update-check value. Gamen_Set reads only the reader's current row and never
' advances or closes it, so the caller owns the Read call and the disposal. Each figure becomes
' text with digit grouping, and a null column is shown as "0". After the figures, the update-check
' value goes into the page's gupdchk array and then into session state under the key "UpdChk".
Imports System.Data.Odbc

Partial Public Class J05画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Gemen_Set処理
    ''' </summary>
    ''' <param name="Rd">Gemen_Set</param>
    ''' <returns>Boolean</returns>
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean

        ' Rd must already be on a row (Read returned True), and every tb1_ column named below must
        ' be in its result set, or the lookup throws. IIf is a function, so both branches are
        ' always evaluated. The format call runs even when the column is DBNull, and "0" only
        ' replaces its result.
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        ' Each control takes the column of the same name with a tb1_ prefix. Adding a figure
        ' therefore means adding both a control on the page and a column with the matching name to
        ' the query behind Rd. The two lists are tied only by these string keys, so a typo fails
        ' at run time and not at build time.
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0013.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
        J0016.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")
        J0023.Text = IIf(Not IsDBNull(Rd("tb1_J0023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")
        J0026.Text = IIf(Not IsDBNull(Rd("tb1_J0026")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")
        J0032.Text = IIf(Not IsDBNull(Rd("tb1_J0032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        ' In the format, the last 0 is the only required digit, so a stored zero prints as "0"
        ' rather than as an empty string. The commas ask for grouping in threes, so 1234567
        ' becomes "1,234,567" and -4500 becomes "-4,500".
        J0042.Text = IIf(Not IsDBNull(Rd("tb1_J0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(Not IsDBNull(Rd("tb1_J0052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0053.Text = IIf(Not IsDBNull(Rd("tb1_J0053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        J0056.Text = IIf(Not IsDBNull(Rd("tb1_J0056")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        ' The format has no decimal places, so a fractional value is rounded to a whole number for
        ' display, and 1234.6 shows as "1,235". Parsing the control text back gives the rounded
        ' figure, and only after the group separators are removed.
        J0063.Text = IIf(Not IsDBNull(Rd("tb1_J0063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")
        J0066.Text = IIf(Not IsDBNull(Rd("tb1_J0066")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0066")), "0")
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        J0072.Text = IIf(Not IsDBNull(Rd("tb1_J0072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0073.Text = IIf(Not IsDBNull(Rd("tb1_J0073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        J0076.Text = IIf(Not IsDBNull(Rd("tb1_J0076")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")
        ' A DBNull column and a stored zero both end up as "0", so the page cannot tell an empty
        ' figure from a zero one. Code that needs that difference must read the column itself, not
        ' the control text.
        J0081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J0083.Text = IIf(Not IsDBNull(Rd("tb1_J0083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        J0086.Text = IIf(Not IsDBNull(Rd("tb1_J0086")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")
        J0091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0093.Text = IIf(Not IsDBNull(Rd("tb1_J0093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")
        J0096.Text = IIf(Not IsDBNull(Rd("tb1_J0096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")
        ' IIf returns Object, and the assignment to Text converts that Object back to String. Both
        ' branches already produce strings, so the converted value is the formatted text or "0".
        J0101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0103.Text = IIf(Not IsDBNull(Rd("tb1_J0103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")
        J0106.Text = IIf(Not IsDBNull(Rd("tb1_J0106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")
        ' From J0111 on, each block of five runs without gaps from …1 to …5. The earlier blocks
        ' are J0011, J0012, J0013 and J0016. The set of controls is fixed by these lines alone,
        ' since no loop builds the names.
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0113.Text = IIf(Not IsDBNull(Rd("tb1_J0113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")
        J0114.Text = IIf(Not IsDBNull(Rd("tb1_J0114")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0114")), "0")
        J0115.Text = IIf(Not IsDBNull(Rd("tb1_J0115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0123.Text = IIf(Not IsDBNull(Rd("tb1_J0123")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")
        J0124.Text = IIf(Not IsDBNull(Rd("tb1_J0124")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0124")), "0")
        J0125.Text = IIf(Not IsDBNull(Rd("tb1_J0125")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0125")), "0")
        ' J0132 and J0142 stand alone, as J0032 and J0042 do earlier, and they follow the same
        ' null and format rule as the grouped fields.
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")
        J0142.Text = IIf(Not IsDBNull(Rd("tb1_J0142")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")
        J0151.Text = IIf(Not IsDBNull(Rd("tb1_J0151")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")
        J0152.Text = IIf(Not IsDBNull(Rd("tb1_J0152")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")
        J0153.Text = IIf(Not IsDBNull(Rd("tb1_J0153")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0153")), "0")
        J0154.Text = IIf(Not IsDBNull(Rd("tb1_J0154")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0154")), "0")
        J0155.Text = IIf(Not IsDBNull(Rd("tb1_J0155")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0155")), "0")
        J0161.Text = IIf(Not IsDBNull(Rd("tb1_J0161")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")
        J0162.Text = IIf(Not IsDBNull(Rd("tb1_J0162")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")
        J0163.Text = IIf(Not IsDBNull(Rd("tb1_J0163")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0")
        J0164.Text = IIf(Not IsDBNull(Rd("tb1_J0164")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0164")), "0")
        J0165.Text = IIf(Not IsDBNull(Rd("tb1_J0165")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0")
        ' The assignments run in order with no error handling. Suppose a lookup throws part-way,
        ' for example because a column is missing from the query. Controls above it already show
        ' the new row, while controls below it keep what they held before. The update-check steps
        ' at the end are not reached, so the session keeps the earlier marker.
        J0171.Text = IIf(Not IsDBNull(Rd("tb1_J0171")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")
        J0172.Text = IIf(Not IsDBNull(Rd("tb1_J0172")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")
        J0173.Text = IIf(Not IsDBNull(Rd("tb1_J0173")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")
        J0174.Text = IIf(Not IsDBNull(Rd("tb1_J0174")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0174")), "0")
        J0175.Text = IIf(Not IsDBNull(Rd("tb1_J0175")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0")
        J0181.Text = IIf(Not IsDBNull(Rd("tb1_J0181")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")
        J0182.Text = IIf(Not IsDBNull(Rd("tb1_J0182")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")
        J0183.Text = IIf(Not IsDBNull(Rd("tb1_J0183")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0183")), "0")
        J0184.Text = IIf(Not IsDBNull(Rd("tb1_J0184")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0184")), "0")
        J0185.Text = IIf(Not IsDBNull(Rd("tb1_J0185")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0185")), "0")
        J0191.Text = IIf(Not IsDBNull(Rd("tb1_J0191")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")
        J0192.Text = IIf(Not IsDBNull(Rd("tb1_J0192")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")
        J0193.Text = IIf(Not IsDBNull(Rd("tb1_J0193")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0193")), "0")
        J0194.Text = IIf(Not IsDBNull(Rd("tb1_J0194")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0194")), "0")
        J0195.Text = IIf(Not IsDBNull(Rd("tb1_J0195")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0195")), "0")
        ' Each column is read twice per line, once for the null check and once for formatting. The
        ' two reads agree because the reader stays on one row for the whole method.
        J0201.Text = IIf(Not IsDBNull(Rd("tb1_J0201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0201")), "0")
        J0202.Text = IIf(Not IsDBNull(Rd("tb1_J0202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0202")), "0")
        J0203.Text = IIf(Not IsDBNull(Rd("tb1_J0203")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0203")), "0")
        J0204.Text = IIf(Not IsDBNull(Rd("tb1_J0204")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0204")), "0")
        ' The text is formatted with the current thread's culture. The same number can therefore
        ' show with a different group separator, such as a period, when the page runs under
        ' another culture setting.
        J0205.Text = IIf(Not IsDBNull(Rd("tb1_J0205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0205")), "0")


        ' Slot 0 is cleared on each load, so nothing left from an earlier record stays beside the
        ' new marker.
        gupdchk(0) = ""
        ' This is the update-check value of the record just shown. Later saves compare against it,
        ' so it must come from the same row as the figures above. Unlike the figures, it has no
        ' DBNull check.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Both slots are filled before the array is put in the session, so the entry holds this
        ' record's marker. Each load replaces it, which means only the last record shown per
        ' session is guarded.
        Session("UpdChk") = gupdchk

        ' This always returns True. A missing column or a failed read shows up as an exception,
        ' not as False.
        Return True
    End Function
End Class
