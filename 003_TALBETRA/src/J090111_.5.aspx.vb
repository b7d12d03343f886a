' Fills a page of 150 figure controls from one ODBC data row and holds on to that row's
' update-check value across requests. Gamen_Set walks five sections of five rows by six columns.
' Each control reads the column that carries the same digits, nulls become "0", and amounts and
' ratios are formatted differently. Only after all 150 reads succeed does it put a two-slot array
' into session state. The method neither advances nor closes the reader, so moving it onto a row
' and disposing of it are left to the caller.
Imports System.Data.Odbc
Imports System.Web.UI
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Web.UI.WebControls

Partial Public Class J090111画

    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Copies one reader row into the five sections of the form and keeps the row's update-check
    ''' value for later saves. The reader must already be on a row. Each control ID is the column
    ''' name without the "tb1_" prefix, so renaming either side breaks the pairing. A column missing
    ''' from the query throws before the session is written. The function never returns False.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' IIf evaluates both branches, so the format call also runs when the value is null; its
        ' text is discarded and only the test decides what is shown. Amounts get group separators
        ' from the current culture and no decimals. For example, 1234567 shows as "1,234,567",
        ' 1234.4 shows as "1,234", and a stored 0 shows as "0".
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        ' Every field looks up its column twice by name, once for the null test and once for the
        ' value. One call therefore does 300 name lookups for its 150 fields.
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        ' A negative amount keeps its sign ahead of the first digit, so a stored -2500 shows as
        ' "-2,500". The pattern has a single section and no separate negative format.
        J0113.Text = IIf(Not IsDBNull(Rd("tb1_J0113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")
        ' The pattern does not limit length. Grouping carries on past the written groups, so
        ' 12345678901234 shows as "12,345,678,901,234" and is not cut off.
        J0114.Text = IIf(Not IsDBNull(Rd("tb1_J0114")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0114")), "0")
        ' The final 0 placeholder forces one digit, so zero renders as "0" and not as empty text.
        ' A stored 0.4 also rounds to "0", so on amount rows a null, a zero and a small fraction
        ' all look alike.
        J0115.Text = IIf(Not IsDBNull(Rd("tb1_J0115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")
        ' The group separator follows the thread's culture. Under a culture whose separator is a
        ' period, 1234567 shows as "1.234.567", so parsing these texts back depends on the same
        ' culture.
        J0116.Text = IIf(Not IsDBNull(Rd("tb1_J0116")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0116")), "0")
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        ' IsDBNull catches only database nulls. If a column arrives as text instead of a number,
        ' the numeric pattern does not apply and the string is copied through unchanged.
        J0122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0123.Text = IIf(Not IsDBNull(Rd("tb1_J0123")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")
        J0124.Text = IIf(Not IsDBNull(Rd("tb1_J0124")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0124")), "0")
        J0125.Text = IIf(Not IsDBNull(Rd("tb1_J0125")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0125")), "0")
        J0126.Text = IIf(Not IsDBNull(Rd("tb1_J0126")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0126")), "0")
        ' Row 3 starts here. Nothing ties a control to its column except the matching digits typed
        ' on both sides of each line, so a mismatched pair shows another column's value without
        ' any error.
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_J0131")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")
        J0133.Text = IIf(Not IsDBNull(Rd("tb1_J0133")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")
        J0134.Text = IIf(Not IsDBNull(Rd("tb1_J0134")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0134")), "0")
        J0135.Text = IIf(Not IsDBNull(Rd("tb1_J0135")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0135")), "0")
        ' This is the last amount before the ratio row, which switches patterns. Moving a line
        ' between rows also changes how its value is formatted.
        J0136.Text = IIf(Not IsDBNull(Rd("tb1_J0136")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0136")), "0")
        ' Row 4 of every section holds ratios. They get exactly eight decimals and no grouping, so
        ' 0.125 shows as "0.12500000" and 12345.6 shows as "12345.60000000". A null still shows as
        ' a bare "0", so a missing ratio and a stored zero ("0.00000000") produce different text.
        J0141.Text = IIf(Not IsDBNull(Rd("tb1_J0141")), String.Format("{0:###0.00000000}", Rd("tb1_J0141")), "0")
        ' Ratios round at the eighth decimal, so 0.123456789 shows as "0.12345679" and the shown
        ' text can differ slightly from the stored value.
        J0142.Text = IIf(Not IsDBNull(Rd("tb1_J0142")), String.Format("{0:###0.00000000}", Rd("tb1_J0142")), "0")
        ' A negative ratio keeps its sign, so -0.25 shows as "-0.25000000".
        J0143.Text = IIf(Not IsDBNull(Rd("tb1_J0143")), String.Format("{0:###0.00000000}", Rd("tb1_J0143")), "0")
        ' The leading # signs are optional digits and only the 0 before the point is required. So
        ' 0.5 shows as "0.50000000" with a single leading zero, while larger integer parts simply
        ' grow.
        J0144.Text = IIf(Not IsDBNull(Rd("tb1_J0144")), String.Format("{0:###0.00000000}", Rd("tb1_J0144")), "0")
        ' An integer-typed ratio column still gets the full tail of zeros, so a stored 3 shows as
        ' "3.00000000".
        J0145.Text = IIf(Not IsDBNull(Rd("tb1_J0145")), String.Format("{0:###0.00000000}", Rd("tb1_J0145")), "0")
        J0146.Text = IIf(Not IsDBNull(Rd("tb1_J0146")), String.Format("{0:###0.00000000}", Rd("tb1_J0146")), "0")
        ' Row 5 goes back to whole amounts with separators, the same as rows 1 to 3.
        J0151.Text = IIf(Not IsDBNull(Rd("tb1_J0151")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")
        ' For example, a stored 98765.7 on this row is rounded to a whole number with grouping and
        ' shows as "98,766". The eight-decimal precision of row 4 does not carry over.
        J0152.Text = IIf(Not IsDBNull(Rd("tb1_J0152")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")
        J0153.Text = IIf(Not IsDBNull(Rd("tb1_J0153")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0153")), "0")
        J0154.Text = IIf(Not IsDBNull(Rd("tb1_J0154")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0154")), "0")
        J0155.Text = IIf(Not IsDBNull(Rd("tb1_J0155")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0155")), "0")
        ' Section 1 ends here with 30 fields: five rows of six columns each.
        J0156.Text = IIf(Not IsDBNull(Rd("tb1_J0156")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0156")), "0")

        ' Section 2 repeats the layout of section 1 field for field. Rows 1 to 3 and row 5 are
        ' amounts, row 4 is ratios, and each row has six columns. In the ID, the second digit is
        ' the section, the third the row and the fourth the column.
        J0211.Text = IIf(Not IsDBNull(Rd("tb1_J0211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0211")), "0")
        ' Section 2 opens with the same amount rule as J0111, so a stored 500000 in tb1_J0211
        ' reaches J0211 as "500,000".
        J0212.Text = IIf(Not IsDBNull(Rd("tb1_J0212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0212")), "0")
        J0213.Text = IIf(Not IsDBNull(Rd("tb1_J0213")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0213")), "0")
        J0214.Text = IIf(Not IsDBNull(Rd("tb1_J0214")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0214")), "0")
        J0215.Text = IIf(Not IsDBNull(Rd("tb1_J0215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0215")), "0")
        J0216.Text = IIf(Not IsDBNull(Rd("tb1_J0216")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0216")), "0")
        J0221.Text = IIf(Not IsDBNull(Rd("tb1_J0221")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0221")), "0")
        J0222.Text = IIf(Not IsDBNull(Rd("tb1_J0222")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0222")), "0")
        J0223.Text = IIf(Not IsDBNull(Rd("tb1_J0223")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0223")), "0")
        J0224.Text = IIf(Not IsDBNull(Rd("tb1_J0224")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0224")), "0")
        J0225.Text = IIf(Not IsDBNull(Rd("tb1_J0225")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0225")), "0")
        J0226.Text = IIf(Not IsDBNull(Rd("tb1_J0226")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0226")), "0")
        J0231.Text = IIf(Not IsDBNull(Rd("tb1_J0231")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0231")), "0")
        J0232.Text = IIf(Not IsDBNull(Rd("tb1_J0232")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0232")), "0")
        J0233.Text = IIf(Not IsDBNull(Rd("tb1_J0233")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0233")), "0")
        J0234.Text = IIf(Not IsDBNull(Rd("tb1_J0234")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0234")), "0")
        J0235.Text = IIf(Not IsDBNull(Rd("tb1_J0235")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0235")), "0")
        J0236.Text = IIf(Not IsDBNull(Rd("tb1_J0236")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0236")), "0")
        ' On section 2's ratio row, a stored 1.5 in tb1_J0241 shows as "1.50000000". The decimal
        ' mark also follows the culture, so where the culture uses a comma it shows as
        ' "1,50000000".
        J0241.Text = IIf(Not IsDBNull(Rd("tb1_J0241")), String.Format("{0:###0.00000000}", Rd("tb1_J0241")), "0")
        J0242.Text = IIf(Not IsDBNull(Rd("tb1_J0242")), String.Format("{0:###0.00000000}", Rd("tb1_J0242")), "0")
        J0243.Text = IIf(Not IsDBNull(Rd("tb1_J0243")), String.Format("{0:###0.00000000}", Rd("tb1_J0243")), "0")
        J0244.Text = IIf(Not IsDBNull(Rd("tb1_J0244")), String.Format("{0:###0.00000000}", Rd("tb1_J0244")), "0")
        J0245.Text = IIf(Not IsDBNull(Rd("tb1_J0245")), String.Format("{0:###0.00000000}", Rd("tb1_J0245")), "0")
        J0246.Text = IIf(Not IsDBNull(Rd("tb1_J0246")), String.Format("{0:###0.00000000}", Rd("tb1_J0246")), "0")
        ' Row 5 of section 2 returns to whole amounts, so a stored 2500000 shows as "2,500,000".
        J0251.Text = IIf(Not IsDBNull(Rd("tb1_J0251")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0251")), "0")
        J0252.Text = IIf(Not IsDBNull(Rd("tb1_J0252")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0252")), "0")
        J0253.Text = IIf(Not IsDBNull(Rd("tb1_J0253")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0253")), "0")
        J0254.Text = IIf(Not IsDBNull(Rd("tb1_J0254")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0254")), "0")
        J0255.Text = IIf(Not IsDBNull(Rd("tb1_J0255")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0255")), "0")
        J0256.Text = IIf(Not IsDBNull(Rd("tb1_J0256")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0256")), "0")

        ' Section 3 uses the same layout: rows 1 to 3 and 5 are amounts, row 4 is ratios.
        J0311.Text = IIf(Not IsDBNull(Rd("tb1_J0311")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0311")), "0")
        ' Section 3 starts. The optional # places print nothing before the first significant
        ' digit, so a stored 7 shows as plain "7" with no leading separator.
        J0312.Text = IIf(Not IsDBNull(Rd("tb1_J0312")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0312")), "0")
        J0313.Text = IIf(Not IsDBNull(Rd("tb1_J0313")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0313")), "0")
        J0314.Text = IIf(Not IsDBNull(Rd("tb1_J0314")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0314")), "0")
        J0315.Text = IIf(Not IsDBNull(Rd("tb1_J0315")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0315")), "0")
        J0316.Text = IIf(Not IsDBNull(Rd("tb1_J0316")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0316")), "0")
        J0321.Text = IIf(Not IsDBNull(Rd("tb1_J0321")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0321")), "0")
        J0322.Text = IIf(Not IsDBNull(Rd("tb1_J0322")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0322")), "0")
        J0323.Text = IIf(Not IsDBNull(Rd("tb1_J0323")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0323")), "0")
        J0324.Text = IIf(Not IsDBNull(Rd("tb1_J0324")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0324")), "0")
        J0325.Text = IIf(Not IsDBNull(Rd("tb1_J0325")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0325")), "0")
        J0326.Text = IIf(Not IsDBNull(Rd("tb1_J0326")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0326")), "0")
        J0331.Text = IIf(Not IsDBNull(Rd("tb1_J0331")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0331")), "0")
        J0332.Text = IIf(Not IsDBNull(Rd("tb1_J0332")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0332")), "0")
        J0333.Text = IIf(Not IsDBNull(Rd("tb1_J0333")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0333")), "0")
        J0334.Text = IIf(Not IsDBNull(Rd("tb1_J0334")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0334")), "0")
        J0335.Text = IIf(Not IsDBNull(Rd("tb1_J0335")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0335")), "0")
        J0336.Text = IIf(Not IsDBNull(Rd("tb1_J0336")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0336")), "0")
        ' In section 3's ratio row, a stored 100 shows as "100.00000000". Ratios of 1 or more keep
        ' every integer digit in front of the eight decimals.
        J0341.Text = IIf(Not IsDBNull(Rd("tb1_J0341")), String.Format("{0:###0.00000000}", Rd("tb1_J0341")), "0")
        J0342.Text = IIf(Not IsDBNull(Rd("tb1_J0342")), String.Format("{0:###0.00000000}", Rd("tb1_J0342")), "0")
        J0343.Text = IIf(Not IsDBNull(Rd("tb1_J0343")), String.Format("{0:###0.00000000}", Rd("tb1_J0343")), "0")
        J0344.Text = IIf(Not IsDBNull(Rd("tb1_J0344")), String.Format("{0:###0.00000000}", Rd("tb1_J0344")), "0")
        J0345.Text = IIf(Not IsDBNull(Rd("tb1_J0345")), String.Format("{0:###0.00000000}", Rd("tb1_J0345")), "0")
        J0346.Text = IIf(Not IsDBNull(Rd("tb1_J0346")), String.Format("{0:###0.00000000}", Rd("tb1_J0346")), "0")
        ' Row 5 amounts drop any fraction by rounding, so 0.6 shows as "1" while 0.4 shows as "0".
        J0351.Text = IIf(Not IsDBNull(Rd("tb1_J0351")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0351")), "0")
        J0352.Text = IIf(Not IsDBNull(Rd("tb1_J0352")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0352")), "0")
        J0353.Text = IIf(Not IsDBNull(Rd("tb1_J0353")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0353")), "0")
        J0354.Text = IIf(Not IsDBNull(Rd("tb1_J0354")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0354")), "0")
        J0355.Text = IIf(Not IsDBNull(Rd("tb1_J0355")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0355")), "0")
        J0356.Text = IIf(Not IsDBNull(Rd("tb1_J0356")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0356")), "0")

        ' Section 4 uses the same layout: rows 1 to 3 and 5 are amounts, row 4 is ratios.
        J0411.Text = IIf(Not IsDBNull(Rd("tb1_J0411")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0411")), "0")
        ' Section 4 repeats section 3's patterns exactly. A change to the amount pattern must be
        ' repeated on 120 lines across the sections, and a change to the ratio pattern on 30.
        J0412.Text = IIf(Not IsDBNull(Rd("tb1_J0412")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0412")), "0")
        J0413.Text = IIf(Not IsDBNull(Rd("tb1_J0413")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0413")), "0")
        J0414.Text = IIf(Not IsDBNull(Rd("tb1_J0414")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0414")), "0")
        J0415.Text = IIf(Not IsDBNull(Rd("tb1_J0415")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0415")), "0")
        J0416.Text = IIf(Not IsDBNull(Rd("tb1_J0416")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0416")), "0")
        J0421.Text = IIf(Not IsDBNull(Rd("tb1_J0421")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0421")), "0")
        J0422.Text = IIf(Not IsDBNull(Rd("tb1_J0422")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0422")), "0")
        J0423.Text = IIf(Not IsDBNull(Rd("tb1_J0423")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0423")), "0")
        J0424.Text = IIf(Not IsDBNull(Rd("tb1_J0424")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0424")), "0")
        J0425.Text = IIf(Not IsDBNull(Rd("tb1_J0425")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0425")), "0")
        J0426.Text = IIf(Not IsDBNull(Rd("tb1_J0426")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0426")), "0")
        J0431.Text = IIf(Not IsDBNull(Rd("tb1_J0431")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0431")), "0")
        J0432.Text = IIf(Not IsDBNull(Rd("tb1_J0432")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0432")), "0")
        J0433.Text = IIf(Not IsDBNull(Rd("tb1_J0433")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0433")), "0")
        J0434.Text = IIf(Not IsDBNull(Rd("tb1_J0434")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0434")), "0")
        J0435.Text = IIf(Not IsDBNull(Rd("tb1_J0435")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0435")), "0")
        J0436.Text = IIf(Not IsDBNull(Rd("tb1_J0436")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0436")), "0")
        ' Values below the eighth decimal place vanish, so 0.000000004 shows as "0.00000000". That
        ' is the same text as a stored zero, but differs from the bare "0" of a null.
        J0441.Text = IIf(Not IsDBNull(Rd("tb1_J0441")), String.Format("{0:###0.00000000}", Rd("tb1_J0441")), "0")
        J0442.Text = IIf(Not IsDBNull(Rd("tb1_J0442")), String.Format("{0:###0.00000000}", Rd("tb1_J0442")), "0")
        J0443.Text = IIf(Not IsDBNull(Rd("tb1_J0443")), String.Format("{0:###0.00000000}", Rd("tb1_J0443")), "0")
        J0444.Text = IIf(Not IsDBNull(Rd("tb1_J0444")), String.Format("{0:###0.00000000}", Rd("tb1_J0444")), "0")
        J0445.Text = IIf(Not IsDBNull(Rd("tb1_J0445")), String.Format("{0:###0.00000000}", Rd("tb1_J0445")), "0")
        J0446.Text = IIf(Not IsDBNull(Rd("tb1_J0446")), String.Format("{0:###0.00000000}", Rd("tb1_J0446")), "0")
        ' A row-5 value of exactly 1000 shows as "1,000", with a separator after the first three
        ' digits from the right.
        J0451.Text = IIf(Not IsDBNull(Rd("tb1_J0451")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0451")), "0")
        J0452.Text = IIf(Not IsDBNull(Rd("tb1_J0452")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0452")), "0")
        J0453.Text = IIf(Not IsDBNull(Rd("tb1_J0453")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0453")), "0")
        J0454.Text = IIf(Not IsDBNull(Rd("tb1_J0454")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0454")), "0")
        J0455.Text = IIf(Not IsDBNull(Rd("tb1_J0455")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0455")), "0")
        J0456.Text = IIf(Not IsDBNull(Rd("tb1_J0456")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0456")), "0")

        ' Section 5 uses the same layout: rows 1 to 3 and 5 are amounts, row 4 is ratios.
        J0511.Text = IIf(Not IsDBNull(Rd("tb1_J0511")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0511")), "0")
        ' No row data goes to session until the end. An exception anywhere in this section
        ' therefore still leaves sections 1 to 4 already filled on the page.
        J0512.Text = IIf(Not IsDBNull(Rd("tb1_J0512")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0512")), "0")
        J0513.Text = IIf(Not IsDBNull(Rd("tb1_J0513")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0513")), "0")
        J0514.Text = IIf(Not IsDBNull(Rd("tb1_J0514")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0514")), "0")
        J0515.Text = IIf(Not IsDBNull(Rd("tb1_J0515")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0515")), "0")
        J0516.Text = IIf(Not IsDBNull(Rd("tb1_J0516")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0516")), "0")
        J0521.Text = IIf(Not IsDBNull(Rd("tb1_J0521")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0521")), "0")
        J0522.Text = IIf(Not IsDBNull(Rd("tb1_J0522")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0522")), "0")
        J0523.Text = IIf(Not IsDBNull(Rd("tb1_J0523")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0523")), "0")
        J0524.Text = IIf(Not IsDBNull(Rd("tb1_J0524")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0524")), "0")
        J0525.Text = IIf(Not IsDBNull(Rd("tb1_J0525")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0525")), "0")
        J0526.Text = IIf(Not IsDBNull(Rd("tb1_J0526")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0526")), "0")
        J0531.Text = IIf(Not IsDBNull(Rd("tb1_J0531")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0531")), "0")
        J0532.Text = IIf(Not IsDBNull(Rd("tb1_J0532")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0532")), "0")
        J0533.Text = IIf(Not IsDBNull(Rd("tb1_J0533")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0533")), "0")
        J0534.Text = IIf(Not IsDBNull(Rd("tb1_J0534")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0534")), "0")
        J0535.Text = IIf(Not IsDBNull(Rd("tb1_J0535")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0535")), "0")
        J0536.Text = IIf(Not IsDBNull(Rd("tb1_J0536")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0536")), "0")
        ' In section 5's ratios, 0.666666666 shows as "0.66666667", because the ninth digit rounds
        ' the eighth up.
        J0541.Text = IIf(Not IsDBNull(Rd("tb1_J0541")), String.Format("{0:###0.00000000}", Rd("tb1_J0541")), "0")
        J0542.Text = IIf(Not IsDBNull(Rd("tb1_J0542")), String.Format("{0:###0.00000000}", Rd("tb1_J0542")), "0")
        J0543.Text = IIf(Not IsDBNull(Rd("tb1_J0543")), String.Format("{0:###0.00000000}", Rd("tb1_J0543")), "0")
        J0544.Text = IIf(Not IsDBNull(Rd("tb1_J0544")), String.Format("{0:###0.00000000}", Rd("tb1_J0544")), "0")
        J0545.Text = IIf(Not IsDBNull(Rd("tb1_J0545")), String.Format("{0:###0.00000000}", Rd("tb1_J0545")), "0")
        J0546.Text = IIf(Not IsDBNull(Rd("tb1_J0546")), String.Format("{0:###0.00000000}", Rd("tb1_J0546")), "0")
        J0551.Text = IIf(Not IsDBNull(Rd("tb1_J0551")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0551")), "0")
        J0552.Text = IIf(Not IsDBNull(Rd("tb1_J0552")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0552")), "0")
        J0553.Text = IIf(Not IsDBNull(Rd("tb1_J0553")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0553")), "0")
        J0554.Text = IIf(Not IsDBNull(Rd("tb1_J0554")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0554")), "0")
        J0555.Text = IIf(Not IsDBNull(Rd("tb1_J0555")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0555")), "0")
        ' This is the last of the 150 fields. From here on, every figure control on the form holds
        ' text from this row.
        J0556.Text = IIf(Not IsDBNull(Rd("tb1_J0556")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0556")), "0")
        ' Slot 0 is always blanked here; only slot 1 carries a value read from this row.
        gupdchk(0) = ""
        ' This is the value a later save compares against the stored row to detect a concurrent
        ' edit. Unlike the figures, it is taken as read, with no zero substitute for a null.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' This is written only after every field has been read, so a failed read leaves the
        ' previous session value in place. The key "UpdChk" must match the one the saving code
        ' reads.
        Session("UpdChk") = gupdchk
        ' A failure above, whether from the reader or from formatting, leaves as an exception,
        ' because nothing in this method catches it.
        Return True
    End Function

End Class
