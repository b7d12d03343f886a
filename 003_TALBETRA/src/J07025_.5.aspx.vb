' Copies one row of an ODBC query result onto the page's display controls and saves that row's
' update-check value for later requests. Gamen_Set reads each column named tb1_ plus a control's
' name, formats it as text and writes it to that control's Text, showing "0" for a null column.
' Two columns use an eight-decimal pattern and the rest use a grouped whole-number pattern. After
' the fields, it puts the tb1_UPDCHK value into the gupdchk array and stores that array in Session
' under "UpdChk", so the caller must have moved the reader onto a row before calling.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class J07025画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills every field from the reader's current row and returns True, since no path returns
    ''' False. A failure shows up as an exception instead: IndexOutOfRangeException from the reader
    ''' when a tb1_ column is missing from the query, or InvalidOperationException when Read was not
    ''' called or returned False. Any change to the SELECT list must keep every column name used
    ''' below.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' The eight-decimal pattern keeps at least one integer digit and pads or rounds to exactly
        ' eight places, so 1.5 shows as "1.50000000" and 0.123456789 as "0.12345679". A null
        ' column shows the bare "0", not "0.00000000".
        Me.J0001.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0001")), "0")
        ' The grouped pattern prints no decimals and rounds, so 1234567.6 shows as "1,234,568" and
        ' -1234 as "-1,234". Zero still prints as "0" because of the final 0 placeholder. The
        ' group separator comes from the current thread culture, because String.Format is called
        ' without a format provider.
        Me.J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        ' IIf is an ordinary function, so both branches are evaluated before the choice is made.
        ' String.Format therefore also runs on a DBNull value and its text is discarded. IIf
        ' returns Object, which is converted to String when assigned to Text.
        Me.J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        Me.J0013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
        Me.J0015.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
        Me.J0016.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
        Me.J0017.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0017")), "0")
        Me.J0018.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
        Me.J0019.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        ' Each assignment pairs control JNNNN with column tb1_JNNNN. The numbering skips names
        ' such as J0014 and J0020, so no column of those names is read here.
        Me.J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        Me.J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")
        Me.J0023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")
        Me.J0025.Text = IIf(IsDBNull(Rd("tb1_J0025")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0")
        Me.J0026.Text = IIf(IsDBNull(Rd("tb1_J0026")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")
        Me.J0027.Text = IIf(IsDBNull(Rd("tb1_J0027")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0027")), "0")
        Me.J0028.Text = IIf(IsDBNull(Rd("tb1_J0028")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0028")), "0")
        Me.J0029.Text = IIf(IsDBNull(Rd("tb1_J0029")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0029")), "0")
        Me.J0031.Text = IIf(IsDBNull(Rd("tb1_J0031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")
        Me.J0032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        Me.J0033.Text = IIf(IsDBNull(Rd("tb1_J0033")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")
        Me.J0035.Text = IIf(IsDBNull(Rd("tb1_J0035")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0")
        Me.J0036.Text = IIf(IsDBNull(Rd("tb1_J0036")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0036")), "0")
        Me.J0037.Text = IIf(IsDBNull(Rd("tb1_J0037")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0037")), "0")
        Me.J0038.Text = IIf(IsDBNull(Rd("tb1_J0038")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0038")), "0")
        Me.J0039.Text = IIf(IsDBNull(Rd("tb1_J0039")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0039")), "0")
        Me.J0041.Text = IIf(IsDBNull(Rd("tb1_J0041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")
        Me.J0042.Text = IIf(IsDBNull(Rd("tb1_J0042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        Me.J0043.Text = IIf(IsDBNull(Rd("tb1_J0043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")
        Me.J0045.Text = IIf(IsDBNull(Rd("tb1_J0045")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0")
        Me.J0046.Text = IIf(IsDBNull(Rd("tb1_J0046")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0046")), "0")
        ' In the grouped fields a null column and a stored zero both show "0", so the displayed
        ' text alone cannot tell them apart.
        Me.J0047.Text = IIf(IsDBNull(Rd("tb1_J0047")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0047")), "0")
        Me.J0048.Text = IIf(IsDBNull(Rd("tb1_J0048")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0048")), "0")
        Me.J0049.Text = IIf(IsDBNull(Rd("tb1_J0049")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0049")), "0")
        Me.J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        Me.J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        Me.J0053.Text = IIf(IsDBNull(Rd("tb1_J0053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        Me.J0055.Text = IIf(IsDBNull(Rd("tb1_J0055")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0")
        Me.J0056.Text = IIf(IsDBNull(Rd("tb1_J0056")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")
        Me.J0057.Text = IIf(IsDBNull(Rd("tb1_J0057")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0057")), "0")
        Me.J0058.Text = IIf(IsDBNull(Rd("tb1_J0058")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0058")), "0")
        Me.J0059.Text = IIf(IsDBNull(Rd("tb1_J0059")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0059")), "0")
        Me.J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        Me.J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        ' No column between J0062 and J0071 is read. The order of these assignments does not
        ' matter, because each line touches only its own control and its own column.
        Me.J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        Me.J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        Me.J0073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        Me.J0075.Text = IIf(IsDBNull(Rd("tb1_J0075")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")
        Me.J0076.Text = IIf(IsDBNull(Rd("tb1_J0076")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")
        Me.J0078.Text = IIf(IsDBNull(Rd("tb1_J0078")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0078")), "0")
        Me.J0079.Text = IIf(IsDBNull(Rd("tb1_J0079")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0079")), "0")
        Me.J0081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        Me.J0082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        Me.J0083.Text = IIf(IsDBNull(Rd("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        Me.J0085.Text = IIf(IsDBNull(Rd("tb1_J0085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")
        Me.J0086.Text = IIf(IsDBNull(Rd("tb1_J0086")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")
        Me.J0088.Text = IIf(IsDBNull(Rd("tb1_J0088")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0088")), "0")
        Me.J0089.Text = IIf(IsDBNull(Rd("tb1_J0089")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0089")), "0")
        Me.J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        Me.J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        Me.J0093.Text = IIf(IsDBNull(Rd("tb1_J0093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")
        ' The Text values carry culture-specific group separators, so any code that reads them
        ' back as numbers has to parse them with the same culture.
        Me.J0095.Text = IIf(IsDBNull(Rd("tb1_J0095")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")
        Me.J0096.Text = IIf(IsDBNull(Rd("tb1_J0096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")
        Me.J0098.Text = IIf(IsDBNull(Rd("tb1_J0098")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0098")), "0")
        Me.J0099.Text = IIf(IsDBNull(Rd("tb1_J0099")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0099")), "0")
        Me.J0101.Text = IIf(IsDBNull(Rd("tb1_J0101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        Me.J0102.Text = IIf(IsDBNull(Rd("tb1_J0102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        Me.J0103.Text = IIf(IsDBNull(Rd("tb1_J0103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")
        Me.J0105.Text = IIf(IsDBNull(Rd("tb1_J0105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")
        Me.J0106.Text = IIf(IsDBNull(Rd("tb1_J0106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")
        Me.J0108.Text = IIf(IsDBNull(Rd("tb1_J0108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0108")), "0")
        Me.J0109.Text = IIf(IsDBNull(Rd("tb1_J0109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0109")), "0")
        Me.J0111.Text = IIf(IsDBNull(Rd("tb1_J0111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        Me.J0112.Text = IIf(IsDBNull(Rd("tb1_J0112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        Me.J0113.Text = IIf(IsDBNull(Rd("tb1_J0113")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")
        Me.J0115.Text = IIf(IsDBNull(Rd("tb1_J0115")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")
        Me.J0116.Text = IIf(IsDBNull(Rd("tb1_J0116")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0116")), "0")
        Me.J0118.Text = IIf(IsDBNull(Rd("tb1_J0118")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0118")), "0")
        Me.J0119.Text = IIf(IsDBNull(Rd("tb1_J0119")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0119")), "0")
        Me.J0121.Text = IIf(IsDBNull(Rd("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        Me.J0122.Text = IIf(IsDBNull(Rd("tb1_J0122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        ' A value longer than the pattern still prints in full, because the leftmost group
        ' repeats: 12345678901234 shows as "12,345,678,901,234".
        Me.J0131.Text = IIf(IsDBNull(Rd("tb1_J0131")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        Me.J0132.Text = IIf(IsDBNull(Rd("tb1_J0132")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")
        Me.J0133.Text = IIf(IsDBNull(Rd("tb1_J0133")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")
        Me.J0135.Text = IIf(IsDBNull(Rd("tb1_J0135")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0135")), "0")
        Me.J0136.Text = IIf(IsDBNull(Rd("tb1_J0136")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0136")), "0")
        Me.J0137.Text = IIf(IsDBNull(Rd("tb1_J0137")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0137")), "0")
        Me.J0138.Text = IIf(IsDBNull(Rd("tb1_J0138")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0138")), "0")
        Me.J0139.Text = IIf(IsDBNull(Rd("tb1_J0139")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0139")), "0")
        Me.J0141.Text = IIf(IsDBNull(Rd("tb1_J0141")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")
        Me.J0142.Text = IIf(IsDBNull(Rd("tb1_J0142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")
        Me.J0143.Text = IIf(IsDBNull(Rd("tb1_J0143")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")
        Me.J0145.Text = IIf(IsDBNull(Rd("tb1_J0145")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")
        Me.J0146.Text = IIf(IsDBNull(Rd("tb1_J0146")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0146")), "0")
        Me.J0147.Text = IIf(IsDBNull(Rd("tb1_J0147")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0147")), "0")
        Me.J0148.Text = IIf(IsDBNull(Rd("tb1_J0148")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0148")), "0")
        Me.J0149.Text = IIf(IsDBNull(Rd("tb1_J0149")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0149")), "0")
        Me.J0151.Text = IIf(IsDBNull(Rd("tb1_J0151")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")
        Me.J0152.Text = IIf(IsDBNull(Rd("tb1_J0152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")
        ' Fractions are hidden in the grouped fields: 0.4 shows as "0" and 2.5 is rounded rather
        ' than shown with a decimal part.
        Me.J0161.Text = IIf(IsDBNull(Rd("tb1_J0161")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")
        Me.J0162.Text = IIf(IsDBNull(Rd("tb1_J0162")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")
        Me.J0163.Text = IIf(IsDBNull(Rd("tb1_J0163")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0")
        Me.J0165.Text = IIf(IsDBNull(Rd("tb1_J0165")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0")
        Me.J0166.Text = IIf(IsDBNull(Rd("tb1_J0166")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0166")), "0")
        Me.J0167.Text = IIf(IsDBNull(Rd("tb1_J0167")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0167")), "0")
        Me.J0168.Text = IIf(IsDBNull(Rd("tb1_J0168")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0168")), "0")
        Me.J0169.Text = IIf(IsDBNull(Rd("tb1_J0169")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0169")), "0")
        Me.J0171.Text = IIf(IsDBNull(Rd("tb1_J0171")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")
        Me.J0172.Text = IIf(IsDBNull(Rd("tb1_J0172")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")
        Me.J0173.Text = IIf(IsDBNull(Rd("tb1_J0173")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")
        Me.J0175.Text = IIf(IsDBNull(Rd("tb1_J0175")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0")
        Me.J0176.Text = IIf(IsDBNull(Rd("tb1_J0176")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0176")), "0")
        Me.J0177.Text = IIf(IsDBNull(Rd("tb1_J0177")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0177")), "0")
        Me.J0178.Text = IIf(IsDBNull(Rd("tb1_J0178")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0178")), "0")
        Me.J0179.Text = IIf(IsDBNull(Rd("tb1_J0179")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0179")), "0")
        Me.J0181.Text = IIf(IsDBNull(Rd("tb1_J0181")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")
        Me.J0182.Text = IIf(IsDBNull(Rd("tb1_J0182")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")
        Me.J0191.Text = IIf(IsDBNull(Rd("tb1_J0191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")
        Me.J0192.Text = IIf(IsDBNull(Rd("tb1_J0192")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")
        ' Like J0001, this column keeps eight decimals. Its pattern has no comma, so 12345.6 shows
        ' as "12345.60000000" with no group separator.
        Me.J0193.Text = IIf(IsDBNull(Rd("tb1_J0193")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0193")), "0")
        ' Element 0 is reset to an empty string on every call, and element 1 gets the row's
        ' tb1_UPDCHK value. The gupdchk array must already hold at least two elements before this
        ' call.
        gupdchk(0) = ""
        ' tb1_UPDCHK is read without the IsDBNull test used for the display fields, and its value
        ' goes into the array unformatted.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Storing the array under "UpdChk" keeps it in the user's session, so a later request can
        ' read back the value for the row now shown. Each later call replaces it with the row
        ' displayed at that time.
        Session("UpdChk") = gupdchk

        ' Reached only after every control and the session entry have been set. An exception on
        ' any earlier line leaves the controls before it filled and leaves Session unchanged for
        ' this call.
        Return True
    End Function

End Class
