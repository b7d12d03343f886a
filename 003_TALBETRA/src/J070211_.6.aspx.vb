' ASP.NET page code that fills its display controls from one database row read through ODBC and
' records a value for a later update check. Gamen_Set is given a reader that is already on a row.
' It copies each tb1_J column into the text control with the same J number. Most values become
' grouped whole numbers, two become eight-decimal values, and any null column shows "0". It then
' puts the row's tb1_UPDCHK value into the gupdchk array and stores that array in session state
' under "UpdChk", so later requests in the same session can read the value taken from this row.
Partial Public Class J070211画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Reads only the reader's current row, so the caller must have called Read and got True first;
    ''' indexing a reader with no current row throws. Every column name must exist in the query's
    ''' result set, or the lookup throws; controls assigned before that line keep their new text and
    ''' the rest keep their old text. The method returns True whenever it finishes, and failures
    ''' surface only as exceptions, never as False.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean

        ' Eight fixed decimals with at least one integer digit: 1.5 shows as "1.50000000", and
        ' 0.123456789 rounds to "0.12345679". A null column shows the bare "0", not "0.00000000".
        ' IIf is an ordinary function, so both branches are evaluated; String.Format also runs on
        ' DBNull, and its result is then discarded.
        J0001.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0001")), "0")
        ' The comma in the pattern turns on digit grouping, and no decimal places are shown, so
        ' fractions are rounded: 1234567 shows as "1,234,567" and 1234.6 as "1,235". A stored zero
        ' shows as "0" because of the final 0 placeholder. The same pattern is used for every
        ' field from here down to J0192.
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
        J0015.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
        J0016.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
        J0017.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0017")), "0")
        J0018.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
        J0019.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")
        J0023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")
        J0025.Text = IIf(IsDBNull(Rd("tb1_J0025")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0")
        ' Integer digits beyond the pattern's twelve placeholders are still printed, so
        ' 1234567890123 shows as "1,234,567,890,123"; the pattern's width never truncates a value.
        J0026.Text = IIf(IsDBNull(Rd("tb1_J0026")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")
        J0027.Text = IIf(IsDBNull(Rd("tb1_J0027")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0027")), "0")
        J0028.Text = IIf(IsDBNull(Rd("tb1_J0028")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0028")), "0")
        J0029.Text = IIf(IsDBNull(Rd("tb1_J0029")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0029")), "0")
        J0031.Text = IIf(IsDBNull(Rd("tb1_J0031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")
        J0032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        J0033.Text = IIf(IsDBNull(Rd("tb1_J0033")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")
        J0035.Text = IIf(IsDBNull(Rd("tb1_J0035")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0")
        J0036.Text = IIf(IsDBNull(Rd("tb1_J0036")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0036")), "0")
        J0037.Text = IIf(IsDBNull(Rd("tb1_J0037")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0037")), "0")
        J0038.Text = IIf(IsDBNull(Rd("tb1_J0038")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0038")), "0")
        J0039.Text = IIf(IsDBNull(Rd("tb1_J0039")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0039")), "0")
        ' A negative value keeps its minus sign ahead of the grouped digits, for example -1500
        ' shows as "-1,500".
        J0041.Text = IIf(IsDBNull(Rd("tb1_J0041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")
        J0042.Text = IIf(IsDBNull(Rd("tb1_J0042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J0043.Text = IIf(IsDBNull(Rd("tb1_J0043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")
        J0045.Text = IIf(IsDBNull(Rd("tb1_J0045")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0")
        J0046.Text = IIf(IsDBNull(Rd("tb1_J0046")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0046")), "0")
        J0047.Text = IIf(IsDBNull(Rd("tb1_J0047")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0047")), "0")
        J0048.Text = IIf(IsDBNull(Rd("tb1_J0048")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0048")), "0")
        J0049.Text = IIf(IsDBNull(Rd("tb1_J0049")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0049")), "0")
        ' Null and zero both end up as "0", so the displayed text alone cannot tell a missing
        ' value from a stored zero.
        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0053.Text = IIf(IsDBNull(Rd("tb1_J0053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        J0055.Text = IIf(IsDBNull(Rd("tb1_J0055")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0")
        J0056.Text = IIf(IsDBNull(Rd("tb1_J0056")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")
        J0057.Text = IIf(IsDBNull(Rd("tb1_J0057")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0057")), "0")
        J0058.Text = IIf(IsDBNull(Rd("tb1_J0058")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0058")), "0")
        J0059.Text = IIf(IsDBNull(Rd("tb1_J0059")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0059")), "0")
        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0063.Text = IIf(IsDBNull(Rd("tb1_J0063")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")
        ' Each control is paired with the column of the same J number by name alone. Adding a
        ' field means adding both a control member with that name and a matching tb1_ column in
        ' the query; a column absent from the result set throws here.
        J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        J0075.Text = IIf(IsDBNull(Rd("tb1_J0075")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")
        J0076.Text = IIf(IsDBNull(Rd("tb1_J0076")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")
        J0078.Text = IIf(IsDBNull(Rd("tb1_J0078")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0078")), "0")
        J0079.Text = IIf(IsDBNull(Rd("tb1_J0079")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0079")), "0")
        J0081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        ' The group separator and the minus sign come from the current thread's culture, so the
        ' same stored value can render with different separators under another culture setting.
        J0083.Text = IIf(IsDBNull(Rd("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        J0085.Text = IIf(IsDBNull(Rd("tb1_J0085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")
        J0086.Text = IIf(IsDBNull(Rd("tb1_J0086")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")
        J0088.Text = IIf(IsDBNull(Rd("tb1_J0088")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0088")), "0")
        J0089.Text = IIf(IsDBNull(Rd("tb1_J0089")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0089")), "0")
        J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0093.Text = IIf(IsDBNull(Rd("tb1_J0093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")
        J0095.Text = IIf(IsDBNull(Rd("tb1_J0095")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")
        J0096.Text = IIf(IsDBNull(Rd("tb1_J0096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")
        J0098.Text = IIf(IsDBNull(Rd("tb1_J0098")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0098")), "0")
        J0099.Text = IIf(IsDBNull(Rd("tb1_J0099")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0099")), "0")
        J0101.Text = IIf(IsDBNull(Rd("tb1_J0101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(IsDBNull(Rd("tb1_J0102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0103.Text = IIf(IsDBNull(Rd("tb1_J0103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")
        J0105.Text = IIf(IsDBNull(Rd("tb1_J0105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")
        J0106.Text = IIf(IsDBNull(Rd("tb1_J0106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")
        J0108.Text = IIf(IsDBNull(Rd("tb1_J0108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0108")), "0")
        J0109.Text = IIf(IsDBNull(Rd("tb1_J0109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0109")), "0")
        J0111.Text = IIf(IsDBNull(Rd("tb1_J0111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0112.Text = IIf(IsDBNull(Rd("tb1_J0112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0113.Text = IIf(IsDBNull(Rd("tb1_J0113")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")
        J0115.Text = IIf(IsDBNull(Rd("tb1_J0115")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")
        J0116.Text = IIf(IsDBNull(Rd("tb1_J0116")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0116")), "0")
        J0118.Text = IIf(IsDBNull(Rd("tb1_J0118")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0118")), "0")
        J0119.Text = IIf(IsDBNull(Rd("tb1_J0119")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0119")), "0")
        J0121.Text = IIf(IsDBNull(Rd("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(IsDBNull(Rd("tb1_J0122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0123.Text = IIf(IsDBNull(Rd("tb1_J0123")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")
        J0131.Text = IIf(IsDBNull(Rd("tb1_J0131")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        J0132.Text = IIf(IsDBNull(Rd("tb1_J0132")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")
        J0133.Text = IIf(IsDBNull(Rd("tb1_J0133")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")
        J0135.Text = IIf(IsDBNull(Rd("tb1_J0135")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0135")), "0")
        J0136.Text = IIf(IsDBNull(Rd("tb1_J0136")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0136")), "0")
        J0137.Text = IIf(IsDBNull(Rd("tb1_J0137")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0137")), "0")
        J0138.Text = IIf(IsDBNull(Rd("tb1_J0138")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0138")), "0")
        J0139.Text = IIf(IsDBNull(Rd("tb1_J0139")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0139")), "0")
        J0141.Text = IIf(IsDBNull(Rd("tb1_J0141")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")
        J0142.Text = IIf(IsDBNull(Rd("tb1_J0142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")
        J0143.Text = IIf(IsDBNull(Rd("tb1_J0143")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")
        J0145.Text = IIf(IsDBNull(Rd("tb1_J0145")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")
        J0146.Text = IIf(IsDBNull(Rd("tb1_J0146")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0146")), "0")
        J0147.Text = IIf(IsDBNull(Rd("tb1_J0147")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0147")), "0")
        J0148.Text = IIf(IsDBNull(Rd("tb1_J0148")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0148")), "0")
        J0149.Text = IIf(IsDBNull(Rd("tb1_J0149")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0149")), "0")
        J0151.Text = IIf(IsDBNull(Rd("tb1_J0151")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")
        J0152.Text = IIf(IsDBNull(Rd("tb1_J0152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")
        ' IIf returns Object, and the assignment to Text depends on late conversion to String;
        ' both branches here already produce strings, so that conversion passes the text through
        ' unchanged.
        J0161.Text = IIf(IsDBNull(Rd("tb1_J0161")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")
        J0162.Text = IIf(IsDBNull(Rd("tb1_J0162")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")
        J0163.Text = IIf(IsDBNull(Rd("tb1_J0163")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0")
        J0165.Text = IIf(IsDBNull(Rd("tb1_J0165")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0")
        J0166.Text = IIf(IsDBNull(Rd("tb1_J0166")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0166")), "0")
        J0167.Text = IIf(IsDBNull(Rd("tb1_J0167")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0167")), "0")
        J0168.Text = IIf(IsDBNull(Rd("tb1_J0168")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0168")), "0")
        J0169.Text = IIf(IsDBNull(Rd("tb1_J0169")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0169")), "0")
        J0171.Text = IIf(IsDBNull(Rd("tb1_J0171")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")
        J0172.Text = IIf(IsDBNull(Rd("tb1_J0172")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")
        J0173.Text = IIf(IsDBNull(Rd("tb1_J0173")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")
        J0175.Text = IIf(IsDBNull(Rd("tb1_J0175")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0")
        J0176.Text = IIf(IsDBNull(Rd("tb1_J0176")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0176")), "0")
        J0177.Text = IIf(IsDBNull(Rd("tb1_J0177")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0177")), "0")
        J0178.Text = IIf(IsDBNull(Rd("tb1_J0178")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0178")), "0")
        J0179.Text = IIf(IsDBNull(Rd("tb1_J0179")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0179")), "0")
        J0181.Text = IIf(IsDBNull(Rd("tb1_J0181")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")
        J0182.Text = IIf(IsDBNull(Rd("tb1_J0182")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")
        J0191.Text = IIf(IsDBNull(Rd("tb1_J0191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")
        J0192.Text = IIf(IsDBNull(Rd("tb1_J0192")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")
        ' J0193 goes back to the eight-decimal pattern used for J0001, so it keeps fractional
        ' digits that the grouped pattern would round away: 0.75 shows as "0.75000000" here but
        ' would show as "1" under the pattern used for the fields above.
        J0193.Text = IIf(IsDBNull(Rd("tb1_J0193")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0193")), "0")

        ' Slot 0 is cleared and slot 1 takes tb1_UPDCHK straight from the reader, without the
        ' formatting or null replacement applied to the display fields.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' The session entry is written only after both slots are set, so a reader of "UpdChk" sees
        ' the cleared slot 0 together with this row's slot 1. Calling Gamen_Set again for another
        ' row replaces the entry with that row's value.
        Session("UpdChk") = gupdchk

        ' Reached only after every assignment above has succeeded; no path in the method returns
        ' False.
        Return True
    End Function

End Class
