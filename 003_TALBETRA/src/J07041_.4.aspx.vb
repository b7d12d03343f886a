' Fills the page's display controls from one row of an ODBC result. Each column tb1_Jnnnn is read
' from the reader, formatted as text and written to the control with the matching name Jnnnn, and
' a null column is shown as "0". The first and last fields use an eight-decimal format, and every
' field between them uses a grouped whole-number format. After the display values, the row's
' tb1_UPDCHK value goes into the gupdchk array, and that array is stored in session state under
' "UpdChk". The reader must already be on a row when Gamen_Set is called, and gupdchk must already
' hold at least two elements.
Imports System.Data.Odbc

Partial Public Class J07041画
    Inherits System.Web.UI.Page

    '-- 画面項目設定
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        '-- 画面項目設定
        J0001.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), String.Format("{0:###0.00000000}", Rd("tb1_J0001")), "0")  '状況No.
        ' IIf is an ordinary function, so both branches are evaluated before one is chosen. The
        ' column is therefore read twice, and String.Format runs even for a null value, whose
        ' result is then discarded in favour of "0". The pattern "###,###,###,##0" groups digits
        ' in threes, shows no decimals and always shows at least one digit: 1234567 becomes
        ' "1,234,567", 0 becomes "0" and -4500 becomes "-4,500".
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")  'Ａ現計５１
        ' Fractional values are rounded to a whole number by the pattern, not cut off, so a stored
        ' 12.6 is shown as "13".
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  'Ａ現計５２
        ' Columns are looked up by name. If a column is absent from the query's result, this line
        ' throws instead of leaving the control unchanged, so each name here must match the query
        ' exactly, including the tb1_ prefix.
        J0013.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  'Ａ現計５３
        ' The sequence skips tb1_J0014. Up to J0059, the column numbers ending in 4 or 0 are never
        ' read, so nothing in this method writes to controls with those numbers.
        J0015.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  'Ａ現計５５
        J0016.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  'Ａ現計５６
        J0017.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0017")), "0")  'Ａ現計５７
        J0018.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  'Ａ現計５８
        J0019.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  'Ａ現計５９
        ' The assignments do not depend on one another. Order matters only on failure: an
        ' exception on one column stops the method, so controls above it are already updated and
        ' those below keep their previous text.
        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")  'Ａ現計６１
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")  'Ａ現計６２
        J0023.Text = IIf(Not IsDBNull(Rd("tb1_J0023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")  'Ａ現計６３
        J0025.Text = IIf(Not IsDBNull(Rd("tb1_J0025")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0")  'Ａ現計６５
        J0026.Text = IIf(Not IsDBNull(Rd("tb1_J0026")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")  'Ａ現計６６
        J0027.Text = IIf(Not IsDBNull(Rd("tb1_J0027")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0027")), "0")  'Ａ現計６７
        J0028.Text = IIf(Not IsDBNull(Rd("tb1_J0028")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0028")), "0")  'Ａ現計６８
        J0029.Text = IIf(Not IsDBNull(Rd("tb1_J0029")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0029")), "0")  'Ａ現計６９
        J0031.Text = IIf(Not IsDBNull(Rd("tb1_J0031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")  'Ａ現計７１
        J0032.Text = IIf(Not IsDBNull(Rd("tb1_J0032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")  'Ａ現計７２
        ' String.Format is called without a format provider, so the group separator comes from the
        ' current thread's culture. Under a culture that groups with ".", 1234567 would be shown
        ' as "1.234.567".
        J0033.Text = IIf(Not IsDBNull(Rd("tb1_J0033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")  'Ａ現計７３
        J0035.Text = IIf(Not IsDBNull(Rd("tb1_J0035")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0")  'Ａ現計７５
        J0036.Text = IIf(Not IsDBNull(Rd("tb1_J0036")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0036")), "0")  'Ａ現計７６
        J0037.Text = IIf(Not IsDBNull(Rd("tb1_J0037")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0037")), "0")  'Ａ現計７７
        J0038.Text = IIf(Not IsDBNull(Rd("tb1_J0038")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0038")), "0")  'Ａ現計７８
        J0039.Text = IIf(Not IsDBNull(Rd("tb1_J0039")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0039")), "0")  'Ａ現計７９
        J0041.Text = IIf(Not IsDBNull(Rd("tb1_J0041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")  'Ａ現計８１
        J0042.Text = IIf(Not IsDBNull(Rd("tb1_J0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")  'Ａ現計８２
        J0043.Text = IIf(Not IsDBNull(Rd("tb1_J0043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")  'Ａ現計８３
        J0045.Text = IIf(Not IsDBNull(Rd("tb1_J0045")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0")  'Ａ現計８５
        J0046.Text = IIf(Not IsDBNull(Rd("tb1_J0046")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0046")), "0")  'Ａ現計８６
        J0047.Text = IIf(Not IsDBNull(Rd("tb1_J0047")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0047")), "0")  'Ａ現計８７
        J0048.Text = IIf(Not IsDBNull(Rd("tb1_J0048")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0048")), "0")  'Ａ現計８８
        J0049.Text = IIf(Not IsDBNull(Rd("tb1_J0049")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0049")), "0")  'Ａ現計８９
        ' Number and display name stay paired by hand on each line: column tb1_J0051 goes to
        ' control J0051. Renaming either side means changing the matching name here too.
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")  'Ａ現計９１
        J0052.Text = IIf(Not IsDBNull(Rd("tb1_J0052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")  'Ａ現計９２
        J0053.Text = IIf(Not IsDBNull(Rd("tb1_J0053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")  'Ａ現計９３
        J0055.Text = IIf(Not IsDBNull(Rd("tb1_J0055")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0")  'Ａ現計９５
        J0056.Text = IIf(Not IsDBNull(Rd("tb1_J0056")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")  'Ａ現計９６
        J0057.Text = IIf(Not IsDBNull(Rd("tb1_J0057")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0057")), "0")  'Ａ現計９７
        J0058.Text = IIf(Not IsDBNull(Rd("tb1_J0058")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0058")), "0")  'Ａ現計９８
        J0059.Text = IIf(Not IsDBNull(Rd("tb1_J0059")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0059")), "0")  'Ａ現計９９
        ' From here the gaps widen. After J0063 the next column read is J0071, and in the
        ' following groups some numbers ending in 7 are skipped as well, for example J0077 and
        ' J0087.
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")  'Ａ現計１０１
        J0062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")  'Ａ現計１０２
        J0063.Text = IIf(Not IsDBNull(Rd("tb1_J0063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")  'Ａ現計１０３
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")  'Ａ現計１１１
        J0072.Text = IIf(Not IsDBNull(Rd("tb1_J0072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")  'Ａ現計１１２
        J0073.Text = IIf(Not IsDBNull(Rd("tb1_J0073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")  'Ａ現計１１３
        J0075.Text = IIf(Not IsDBNull(Rd("tb1_J0075")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")  'Ａ現計１１５
        J0076.Text = IIf(Not IsDBNull(Rd("tb1_J0076")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")  'Ａ現計１１６
        J0078.Text = IIf(Not IsDBNull(Rd("tb1_J0078")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0078")), "0")  'Ａ現計１１８
        J0079.Text = IIf(Not IsDBNull(Rd("tb1_J0079")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0079")), "0")  'Ａ現計１１９
        J0081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")  'Ａ現計１２１
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")  'Ａ現計１２２
        J0083.Text = IIf(Not IsDBNull(Rd("tb1_J0083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")  'Ａ現計１２３
        J0085.Text = IIf(Not IsDBNull(Rd("tb1_J0085")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")  'Ａ現計１２５
        J0086.Text = IIf(Not IsDBNull(Rd("tb1_J0086")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")  'Ａ現計１２６
        J0088.Text = IIf(Not IsDBNull(Rd("tb1_J0088")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0088")), "0")  'Ａ現計１２８
        J0089.Text = IIf(Not IsDBNull(Rd("tb1_J0089")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0089")), "0")  'Ａ現計１２９
        J0091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")  'Ａ現計１３１
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")  'Ａ現計１３２
        J0093.Text = IIf(Not IsDBNull(Rd("tb1_J0093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")  'Ａ現計１３３
        J0095.Text = IIf(Not IsDBNull(Rd("tb1_J0095")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")  'Ａ現計１３５
        J0096.Text = IIf(Not IsDBNull(Rd("tb1_J0096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")  'Ａ現計１３６
        J0098.Text = IIf(Not IsDBNull(Rd("tb1_J0098")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0098")), "0")  'Ａ現計１３８
        J0099.Text = IIf(Not IsDBNull(Rd("tb1_J0099")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0099")), "0")  'Ａ現計１３９
        ' Digits beyond the positions written in the pattern are still shown, and grouping
        ' continues leftward, so 12345678901 becomes "12,345,678,901".
        J0101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")  'Ａ現計１４１
        J0102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")  'Ａ現計１４２
        J0103.Text = IIf(Not IsDBNull(Rd("tb1_J0103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")  'Ａ現計１４３
        J0105.Text = IIf(Not IsDBNull(Rd("tb1_J0105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")  'Ａ現計１４５
        J0106.Text = IIf(Not IsDBNull(Rd("tb1_J0106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")  'Ａ現計１４６
        J0108.Text = IIf(Not IsDBNull(Rd("tb1_J0108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0108")), "0")  'Ａ現計１４８
        J0109.Text = IIf(Not IsDBNull(Rd("tb1_J0109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0109")), "0")  'Ａ現計１４９
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")  'Ａ現計１５１
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")  'Ａ現計１５２
        J0113.Text = IIf(Not IsDBNull(Rd("tb1_J0113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")  'Ａ現計１５３
        J0115.Text = IIf(Not IsDBNull(Rd("tb1_J0115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")  'Ａ現計１５５
        J0116.Text = IIf(Not IsDBNull(Rd("tb1_J0116")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0116")), "0")  'Ａ現計１５６
        J0118.Text = IIf(Not IsDBNull(Rd("tb1_J0118")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0118")), "0")  'Ａ現計１５８
        J0119.Text = IIf(Not IsDBNull(Rd("tb1_J0119")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0119")), "0")  'Ａ現計１５９
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")  'Ａ現計１６１
        J0122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")  'Ａ現計１６２
        J0123.Text = IIf(Not IsDBNull(Rd("tb1_J0123")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")  'Ａ現計１６３
        ' After J0123 the next column read is J0131, so J0124 to J0130 are not read at all.
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_J0131")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")  'Ａ現計１７１
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")  'Ａ現計１７２
        J0133.Text = IIf(Not IsDBNull(Rd("tb1_J0133")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")  'Ａ現計１７３
        J0135.Text = IIf(Not IsDBNull(Rd("tb1_J0135")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0135")), "0")  'Ａ現計１７５
        J0136.Text = IIf(Not IsDBNull(Rd("tb1_J0136")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0136")), "0")  'Ａ現計１７６
        J0137.Text = IIf(Not IsDBNull(Rd("tb1_J0137")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0137")), "0")  'Ａ現計１７７
        J0138.Text = IIf(Not IsDBNull(Rd("tb1_J0138")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0138")), "0")  'Ａ現計１７８
        ' A stored zero is shown as "0" because of the trailing 0 in the pattern. That is the same
        ' text as the null fallback, so for these columns a null and a zero look identical on
        ' screen.
        J0139.Text = IIf(Not IsDBNull(Rd("tb1_J0139")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0139")), "0")  'Ａ現計１７９
        J0141.Text = IIf(Not IsDBNull(Rd("tb1_J0141")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")  'Ａ現計１８１
        J0142.Text = IIf(Not IsDBNull(Rd("tb1_J0142")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")  'Ａ現計１８２
        J0143.Text = IIf(Not IsDBNull(Rd("tb1_J0143")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")  'Ａ現計１８３
        J0145.Text = IIf(Not IsDBNull(Rd("tb1_J0145")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")  'Ａ現計１８５
        J0146.Text = IIf(Not IsDBNull(Rd("tb1_J0146")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0146")), "0")  'Ａ現計１８６
        J0147.Text = IIf(Not IsDBNull(Rd("tb1_J0147")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0147")), "0")  'Ａ現計１８７
        J0148.Text = IIf(Not IsDBNull(Rd("tb1_J0148")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0148")), "0")  'Ａ現計１８８
        J0149.Text = IIf(Not IsDBNull(Rd("tb1_J0149")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0149")), "0")  'Ａ現計１８９
        J0151.Text = IIf(Not IsDBNull(Rd("tb1_J0151")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")  'Ａ現計１９１
        J0152.Text = IIf(Not IsDBNull(Rd("tb1_J0152")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")  'Ａ現計１９２
        ' IIf returns Object, so assigning its result to Text relies on VB's implicit conversion
        ' to String. This compiles only with Option Strict Off.
        J0161.Text = IIf(Not IsDBNull(Rd("tb1_J0161")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")  'Ａ現計２０１
        J0162.Text = IIf(Not IsDBNull(Rd("tb1_J0162")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")  'Ａ現計２０２
        J0163.Text = IIf(Not IsDBNull(Rd("tb1_J0163")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0")  'Ａ現計２０３
        J0165.Text = IIf(Not IsDBNull(Rd("tb1_J0165")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0")  'Ａ現計２０５
        J0166.Text = IIf(Not IsDBNull(Rd("tb1_J0166")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0166")), "0")  'Ａ現計２０６
        J0167.Text = IIf(Not IsDBNull(Rd("tb1_J0167")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0167")), "0")  'Ａ現計２０７
        J0168.Text = IIf(Not IsDBNull(Rd("tb1_J0168")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0168")), "0")  'Ａ現計２０８
        J0169.Text = IIf(Not IsDBNull(Rd("tb1_J0169")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0169")), "0")  'Ａ現計２０９
        J0171.Text = IIf(Not IsDBNull(Rd("tb1_J0171")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")  'Ａ現計２１１
        J0172.Text = IIf(Not IsDBNull(Rd("tb1_J0172")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")  'Ａ現計２１２
        J0173.Text = IIf(Not IsDBNull(Rd("tb1_J0173")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")  'Ａ現計２１３
        J0175.Text = IIf(Not IsDBNull(Rd("tb1_J0175")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0")  'Ａ現計２１５
        J0176.Text = IIf(Not IsDBNull(Rd("tb1_J0176")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0176")), "0")  'Ａ現計２１６
        J0177.Text = IIf(Not IsDBNull(Rd("tb1_J0177")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0177")), "0")  'Ａ現計２１７
        J0178.Text = IIf(Not IsDBNull(Rd("tb1_J0178")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0178")), "0")  'Ａ現計２１８
        J0179.Text = IIf(Not IsDBNull(Rd("tb1_J0179")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0179")), "0")  'Ａ現計２１９
        J0181.Text = IIf(Not IsDBNull(Rd("tb1_J0181")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")  'Ａ現計２２１
        J0182.Text = IIf(Not IsDBNull(Rd("tb1_J0182")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")  'Ａ現計２２２
        ' After J0182 the next column read is J0191, and J0193 below is the last display field in
        ' the method.
        J0191.Text = IIf(Not IsDBNull(Rd("tb1_J0191")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")  'Ａ現計２３１
        J0192.Text = IIf(Not IsDBNull(Rd("tb1_J0192")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")  'Ａ現計２３２
        ' J0193 uses the same eight-decimal pattern as J0001, with no grouping and exactly eight
        ' decimals. 1.5 becomes "1.50000000" and 1234.5 becomes "1234.50000000", and longer
        ' fractions are rounded to eight places. A null still shows "0", so here a null and a
        ' stored zero ("0.00000000") look different.
        J0193.Text = IIf(Not IsDBNull(Rd("tb1_J0193")), String.Format("{0:###0.00000000}", Rd("tb1_J0193")), "0")  'Ａ現計２３３
        '-- 更新チェック用
        gupdchk(0) = ""
        ' Slot 1 receives the raw tb1_UPDCHK value as read, with no DBNull test or formatting,
        ' unlike the display columns above. Slot 0 has just been set to an empty string. If
        ' gupdchk has fewer than two elements, one of these two assignments throws.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' The whole array is stored under the key "UpdChk", replacing whatever an earlier call put
        ' there. Any code reading it back must use the same key and expect an array.
        Session("UpdChk") = gupdchk

        ' Returns True on every path that completes. Any failure above throws out of the method,
        ' so a caller never receives False from here.
        Return True

    End Function
End Class
