' Fills one screen's numeric text boxes from the current row of an ODBC data reader, and records
' that row's update-check value in session state. Gamen_Set copies each tb1_-prefixed column into
' the control of the same name without the prefix. It shows a grouped whole number, or "0" when
' the column is NULL. After the controls, it puts the row's tb1_UPDCHK value into element 1 of
' gupdchk, clears element 0, and stores the array under the session key "UpdChk". The caller must
' open the reader and advance it onto a row first, since every column is read by name from the
' current row.
Imports System.Data.Odbc
Imports TALBETRA.Jor0000

Partial Public Class J0501H画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' 画面項目設定
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' The custom format groups digits with the culture's group separator and keeps at least
        ' one digit, so 1234567 shows as "1,234,567", 0 as "0" and -1234 as "-1,234". Fractional
        ' values are rounded to whole numbers, so 12.6 becomes "13". A NULL column also yields
        ' "0", so the box cannot tell NULL from zero. IIf evaluates both of its arguments before
        ' choosing, so the formatting runs even for NULL, and only the chosen result is assigned.
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
        J0016.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")
        J0023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")
        J0026.Text = IIf(IsDBNull(Rd("tb1_J0026")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")
        ' Rows 001 to 010 fill suffixes 1, 2, 3 and 6 per row, except rows 003 and 004, which fill
        ' only suffix 2. A new field needs both a control and a tb1_-prefixed column with the same
        ' name, because asking the reader for a column name it does not have raises an exception.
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
        ' From row 011 onward each row fills suffixes 1 to 5 instead, with no suffix 6. Rows 013
        ' and 014 again fill only suffix 2.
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
        ' Row 020 is the last one. All 76 amount controls are set on every call, so no value from
        ' a previously shown row can remain on screen.
        J0201.Text = IIf(IsDBNull(Rd("tb1_J0201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0201")), "0")
        J0202.Text = IIf(IsDBNull(Rd("tb1_J0202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0202")), "0")
        J0203.Text = IIf(IsDBNull(Rd("tb1_J0203")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0203")), "0")
        J0204.Text = IIf(IsDBNull(Rd("tb1_J0204")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0204")), "0")
        J0205.Text = IIf(IsDBNull(Rd("tb1_J0205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0205")), "0")

        ' Elements 0 and 1 are both assigned here, so what they held before this call does not
        ' carry into the stored array.
        gupdchk(0) = ""
        ' tb1_UPDCHK is taken as read, without the NULL check used for the amount columns. It
        ' comes from the same row as the amounts, so the stored value belongs to the data the
        ' screen now shows.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Session state keeps the array under "UpdChk" beyond this request, so later requests in
        ' the same session can read the update-check value of the row that was displayed.
        Session("UpdChk") = gupdchk

        ' Returns True whenever it reaches the end. A reader that is not on a row, or a missing
        ' column, ends the method with an exception instead. In that case, controls set before the
        ' failure stay changed and the session entry is left as it was.
        Return True

    End Function

End Class
