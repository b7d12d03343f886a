' Copies the current row of an ODBC reader into the page's text controls, one control per column,
' reading columns whose names start with tb1_ or tb2_. The caller runs the query and positions the
' reader; Gamen_Set only reads the current row and neither advances nor closes it. Numeric columns
' appear as whole numbers with group separators, the three rate columns with two decimals, and the
' remark columns as plain text, each with a fixed placeholder for null. After the controls are
' filled, the two UPDCHK values go into an array that is stored in session state under "UpdChk".
Imports System.Data.Odbc

Partial Public Class GB0画91
    Inherits System.Web.UI.Page

    ''--------------------------------------------------------------------
    '' <summary>
    '' 登録用（一覧）データ設定
    '' </summary>
    ''--------------------------------------------------------------------
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Fills every display field from one row of Rd, which must already be on a row; reading a
        ' column before Read() has returned True throws. Each column is looked up by its name, so
        ' a name missing from the query throws IndexOutOfRangeException and stops the fill
        ' partway, leaving earlier fields set and later ones untouched.
        Me.B174.Text = IIf(Not IsDBNull(Rd("tb1_G0B174")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B174")), "0")
        ' IIf is an ordinary function, so both of its value arguments are evaluated before it
        ' picks one. String.Format therefore runs for every field even when the column is null,
        ' and its output is thrown away.
        Me.B71.Text = IIf(Not IsDBNull(Rd("tb1_G0B071")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B071")), "0")
        ' tb2_ columns follow the same rule as tb1_ columns, so a null from the second table also
        ' shows as "0", and a null and a zero look alike on screen.
        Me.B220.Text = IIf(Not IsDBNull(Rd("tb2_G0B220")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B220")), "0")
        ' Because both branches are evaluated, every field looks up its column by name twice: once
        ' inside IsDBNull and once as the String.Format argument. A null value makes the lookup no
        ' cheaper.
        Me.B231.Text = IIf(Not IsDBNull(Rd("tb2_G0B231")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B231")), "0")
        ' IIf returns Object, so assigning its result to Text relies on late conversion from
        ' Object to String. Visual Basic allows that conversion only when Option Strict is Off for
        ' this file.
        Me.B72.Text = IIf(Not IsDBNull(Rd("tb1_G0B072")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B072")), "0")
        Me.B175.Text = IIf(Not IsDBNull(Rd("tb1_G0B175")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B175")), "0")
        ' The final 0 in the pattern forces at least one digit, so a stored zero prints as "0" and
        ' not as an empty string. The # marks add digits only when the value needs them.
        Me.B186.Text = IIf(Not IsDBNull(Rd("tb1_G0B186")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B186")), "0")
        Me.B73.Text = IIf(Not IsDBNull(Rd("tb1_G0B073")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B073")), "0")
        ' A negative amount keeps its minus sign in front of the digits: -1234567 shows
        ' "-1,234,567".
        Me.B21.Text = IIf(Not IsDBNull(Rd("tb1_G0B021")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B021")), "0")
        Me.B232.Text = IIf(Not IsDBNull(Rd("tb2_G0B232")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B232")), "0")
        Me.B187.Text = IIf(Not IsDBNull(Rd("tb1_G0B187")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B187")), "0")
        ' The pattern has no decimal point, so fractions are rounded away: 1234.4 shows "1,234".
        Me.B74.Text = IIf(Not IsDBNull(Rd("tb1_G0B074")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B074")), "0")
        Me.B176.Text = IIf(Not IsDBNull(Rd("tb1_G0B176")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B176")), "0")
        Me.B75.Text = IIf(Not IsDBNull(Rd("tb1_G0B075")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B075")), "0")
        Me.B221.Text = IIf(Not IsDBNull(Rd("tb2_G0B221")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B221")), "0")
        Me.B233.Text = IIf(Not IsDBNull(Rd("tb2_G0B233")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B233")), "0")
        ' String.Format is called without a format provider, so each comma stands for the current
        ' culture's group separator, not a literal comma. Under a culture that groups with
        ' periods, 1234567 shows "1.234.567".
        Me.B246.Text = IIf(Not IsDBNull(Rd("tb2_G0B246")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B246")), "0")
        Me.B177.Text = IIf(Not IsDBNull(Rd("tb1_G0B177")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B177")), "0")
        Me.B188.Text = IIf(Not IsDBNull(Rd("tb1_G0B188")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B188")), "0")
        Me.B152.Text = IIf(Not IsDBNull(Rd("tb1_G0B152")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B152")), "0")
        Me.B22.Text = IIf(Not IsDBNull(Rd("tb1_G0B022")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B022")), "0")
        ' The placeholders do not cap the number of digits, because extra integer digits are still
        ' written. 1234567890123 shows "1,234,567,890,123".
        Me.B234.Text = IIf(Not IsDBNull(Rd("tb2_G0B234")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B234")), "0")
        Me.B189.Text = IIf(Not IsDBNull(Rd("tb1_G0B189")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B189")), "0")
        Me.B154.Text = IIf(Not IsDBNull(Rd("tb1_G0B154")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B154")), "0")
        Me.B23.Text = IIf(Not IsDBNull(Rd("tb1_G0B023")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B023")), "0")
        Me.B235.Text = IIf(Not IsDBNull(Rd("tb2_G0B235")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B235")), "0")
        Me.B190.Text = IIf(Not IsDBNull(Rd("tb1_G0B190")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B190")), "0")
        ' Custom numeric patterns apply only to formattable values. If the reader returns a column
        ' as a string and not as a number, the pattern has no effect, and the text appears exactly
        ' as returned.
        Me.B77.Text = IIf(Not IsDBNull(Rd("tb1_G0B077")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B077")), "0")
        Me.B30.Text = IIf(Not IsDBNull(Rd("tb1_G0B030")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B030")), "0")
        Me.B78.Text = IIf(Not IsDBNull(Rd("tb1_G0B078")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B078")), "0")
        ' The tb1_ and tb2_ lines are interleaved in an order that follows neither the column
        ' number nor the prefix. Since each line is independent, the order only decides how many
        ' fields are filled before a failing lookup stops the method.
        Me.B293.Text = IIf(Not IsDBNull(Rd("tb2_G0B293")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B293")), "0")
        Me.B79.Text = IIf(Not IsDBNull(Rd("tb1_G0B079")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B079")), "0")
        Me.B294.Text = IIf(Not IsDBNull(Rd("tb2_G0B294")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B294")), "0")
        Me.B80.Text = IIf(Not IsDBNull(Rd("tb1_G0B080")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B080")), "0")
        Me.B295.Text = IIf(Not IsDBNull(Rd("tb2_G0B295")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B295")), "0")
        ' Each line writes only its own control and reads only Rd, so no line depends on an
        ' earlier one. A line can be moved or removed without changing what any other field shows.
        Me.B305.Text = IIf(Not IsDBNull(Rd("tb2_G0B305")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B305")), "0")
        Me.B296.Text = IIf(Not IsDBNull(Rd("tb2_G0B296")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B296")), "0")
        Me.B306.Text = IIf(Not IsDBNull(Rd("tb2_G0B306")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B306")), "0")
        ' A misspelt control name fails when the page is built. A misspelt column name still
        ' builds and fails only when this line runs against the reader.
        Me.B473.Text = IIf(Not IsDBNull(Rd("tb2_G0B473")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B473")), "0")
        Me.B474.Text = IIf(Not IsDBNull(Rd("tb2_G0B474")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B474")), "0")
        Me.B475.Text = IIf(Not IsDBNull(Rd("tb2_G0B475")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B475")), "0")
        Me.B81.Text = IIf(Not IsDBNull(Rd("tb1_G0B081")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B081")), "0")
        Me.B297.Text = IIf(Not IsDBNull(Rd("tb2_G0B297")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B297")), "0")
        Me.B82.Text = IIf(Not IsDBNull(Rd("tb1_G0B082")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B082")), "0")
        Me.B298.Text = IIf(Not IsDBNull(Rd("tb2_G0B298")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B298")), "0")
        Me.B247.Text = IIf(Not IsDBNull(Rd("tb2_G0B247")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B247")), "0")
        ' Every Text is overwritten without its current value being read, so whatever a control
        ' showed before this call is lost. This holds even when the new value is only the null
        ' placeholder.
        Me.B207.Text = IIf(Not IsDBNull(Rd("tb1_G0B207")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B207")), "0")
        Me.B156.Text = IIf(Not IsDBNull(Rd("tb1_G0B156")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B156")), "0")
        Me.B299.Text = IIf(Not IsDBNull(Rd("tb2_G0B299")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B299")), "0")
        Me.B83.Text = IIf(Not IsDBNull(Rd("tb1_G0B083")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B083")), "0")
        Me.B33.Text = IIf(Not IsDBNull(Rd("tb1_G0B033")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B033")), "0")
        Me.B84.Text = IIf(Not IsDBNull(Rd("tb1_G0B084")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B084")), "0")
        Me.B208.Text = IIf(Not IsDBNull(Rd("tb1_G0B208")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B208")), "0")
        ' Numbers from both prefixes share one pattern, so the screen gives no sign of which table
        ' a value came from; only the prefix in the literal records it.
        Me.B301.Text = IIf(Not IsDBNull(Rd("tb2_G0B301")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B301")), "0")
        Me.B210.Text = IIf(Not IsDBNull(Rd("tb1_G0B210")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B210")), "0")
        Me.B85.Text = IIf(Not IsDBNull(Rd("tb1_G0B085")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B085")), "0")
        Me.B209.Text = IIf(Not IsDBNull(Rd("tb1_G0B209")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B209")), "0")
        Me.B302.Text = IIf(Not IsDBNull(Rd("tb2_G0B302")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B302")), "0")
        Me.B211.Text = IIf(Not IsDBNull(Rd("tb1_G0B211")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B211")), "0")
        ' From here the lines alternate between tb1_GYB columns and tb2_G0B columns. Both kinds go
        ' through the same null test and the same amount pattern.
        Me.B307.Text = IIf(Not IsDBNull(Rd("tb2_G0B307")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B307")), "0")
        ' Control names do not map to column names by one rule: B71 reads G0B071 with a
        ' zero-padded number, while YB4_2 reads GYB4_2. A new field needs its column name written
        ' out by hand.
        Me.YB4_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB4_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB4_2")), "0")
        Me.B308.Text = IIf(Not IsDBNull(Rd("tb2_G0B308")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B308")), "0")
        Me.YB5_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB5_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB5_2")), "0")
        Me.B309.Text = IIf(Not IsDBNull(Rd("tb2_G0B309")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B309")), "0")
        Me.YB6_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB6_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB6_2")), "0")
        Me.B310.Text = IIf(Not IsDBNull(Rd("tb2_G0B310")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B310")), "0")
        ' Worked case for the null test: if tb2_G0B318 is DBNull the control shows "0", and if it
        ' holds 1500 the control shows "1,500".
        Me.B318.Text = IIf(Not IsDBNull(Rd("tb2_G0B318")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B318")), "0")
        Me.B35.Text = IIf(Not IsDBNull(Rd("tb1_G0B035")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B035")), "0")
        Me.B311.Text = IIf(Not IsDBNull(Rd("tb2_G0B311")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B311")), "0")
        Me.B319.Text = IIf(Not IsDBNull(Rd("tb2_G0B319")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B319")), "0")
        ' B300, B303 and B304 are filled here and not next to B301 and B302. The order of
        ' assignments has no effect on where the controls sit on the page.
        Me.B300.Text = IIf(Not IsDBNull(Rd("tb2_G0B300")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B300")), "0")
        Me.B303.Text = IIf(Not IsDBNull(Rd("tb2_G0B303")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B303")), "0")
        Me.B304.Text = IIf(Not IsDBNull(Rd("tb2_G0B304")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B304")), "0")
        Me.B312.Text = IIf(Not IsDBNull(Rd("tb2_G0B312")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B312")), "0")
        Me.B320.Text = IIf(Not IsDBNull(Rd("tb2_G0B320")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B320")), "0")
        Me.B37.Text = IIf(Not IsDBNull(Rd("tb1_G0B037")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B037")), "0")
        Me.B313.Text = IIf(Not IsDBNull(Rd("tb2_G0B313")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B313")), "0")
        Me.B322.Text = IIf(Not IsDBNull(Rd("tb2_G0B322")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B322")), "0")
        Me.B314.Text = IIf(Not IsDBNull(Rd("tb2_G0B314")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B314")), "0")
        Me.B321.Text = IIf(Not IsDBNull(Rd("tb2_G0B321")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B321")), "0")
        Me.B323.Text = IIf(Not IsDBNull(Rd("tb2_G0B323")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B323")), "0")
        Me.B39.Text = IIf(Not IsDBNull(Rd("tb1_G0B039")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B039")), "0")
        Me.B315.Text = IIf(Not IsDBNull(Rd("tb2_G0B315")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B315")), "0")
        Me.B90.Text = IIf(Not IsDBNull(Rd("tb1_G0B090")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B090")), "0")
        Me.B254.Text = IIf(Not IsDBNull(Rd("tb2_G0B254")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B254")), "0")
        Me.B255.Text = IIf(Not IsDBNull(Rd("tb2_G0B255")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B255")), "0")
        Me.B316.Text = IIf(Not IsDBNull(Rd("tb2_G0B316")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B316")), "0")
        Me.B317.Text = IIf(Not IsDBNull(Rd("tb2_G0B317")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B317")), "0")
        Me.B91.Text = IIf(Not IsDBNull(Rd("tb1_G0B091")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B091")), "0")
        Me.B93.Text = IIf(Not IsDBNull(Rd("tb1_G0B093")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B093")), "0")
        Me.B259.Text = IIf(Not IsDBNull(Rd("tb2_G0B259")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B259")), "0")
        Me.B201.Text = IIf(Not IsDBNull(Rd("tb1_G0B201")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B201")), "0")
        ' This pattern has one more group of # than the others, but the output is the same,
        ' because grouping repeats by the culture's group size however many # appear: 12345678901
        ' shows "12,345,678,901" with either pattern.
        Me.B226.Text = IIf(Not IsDBNull(Rd("tb2_G0B226")), String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B226")), "0")
        Me.B244.Text = IIf(Not IsDBNull(Rd("tb2_G0B244")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B244")), "0")
        Me.B229.Text = IIf(Not IsDBNull(Rd("tb2_G0B229")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B229")), "0")
        ' B256 is one of four fields in this method, with B226, B40 and B95, that use the longer
        ' amount pattern. A search for the shorter pattern alone will miss them.
        Me.B256.Text = IIf(Not IsDBNull(Rd("tb2_G0B256")), String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B256")), "0")
        Me.B260.Text = IIf(Not IsDBNull(Rd("tb2_G0B260")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B260")), "0")
        Me.B257.Text = IIf(Not IsDBNull(Rd("tb2_G0B257")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B257")), "0")
        ' B36 reads G0B036 with a zero-padded column number, like the other single- and two-digit
        ' fields, even though it sits among lines with larger numbers.
        Me.B36.Text = IIf(Not IsDBNull(Rd("tb1_G0B036")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B036")), "0")
        Me.B185.Text = IIf(Not IsDBNull(Rd("tb1_G0B185")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B185")), "0")
        Me.B38.Text = IIf(Not IsDBNull(Rd("tb1_G0B038")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B038")), "0")
        Me.B94.Text = IIf(Not IsDBNull(Rd("tb1_G0B094")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B094")), "0")
        Me.B40.Text = IIf(Not IsDBNull(Rd("tb1_G0B040")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B040")), "0")
        Me.B92.Text = IIf(Not IsDBNull(Rd("tb1_G0B092")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B092")), "0")
        Me.B325.Text = IIf(Not IsDBNull(Rd("tb2_G0B325")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B325")), "0")
        Me.B95.Text = IIf(Not IsDBNull(Rd("tb1_G0B095")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B095")), "0")
        Me.B41.Text = IIf(Not IsDBNull(Rd("tb1_G0B041")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B041")), "0")
        Me.B42.Text = IIf(Not IsDBNull(Rd("tb1_G0B042")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B042")), "0")
        Me.B43.Text = IIf(Not IsDBNull(Rd("tb1_G0B043")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B043")), "0")
        Me.B44.Text = IIf(Not IsDBNull(Rd("tb1_G0B044")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B044")), "0")
        ' From B96 to B138 the controls and the tb1_ columns run in unbroken numeric order, one
        ' field per number.
        Me.B96.Text = IIf(Not IsDBNull(Rd("tb1_G0B096")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B096")), "0")
        Me.B97.Text = IIf(Not IsDBNull(Rd("tb1_G0B097")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B097")), "0")
        Me.B98.Text = IIf(Not IsDBNull(Rd("tb1_G0B098")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B098")), "0")
        Me.B99.Text = IIf(Not IsDBNull(Rd("tb1_G0B099")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B099")), "0")
        Me.B100.Text = IIf(Not IsDBNull(Rd("tb1_G0B100")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B100")), "0")
        Me.B101.Text = IIf(Not IsDBNull(Rd("tb1_G0B101")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B101")), "0")
        Me.B102.Text = IIf(Not IsDBNull(Rd("tb1_G0B102")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B102")), "0")
        Me.B103.Text = IIf(Not IsDBNull(Rd("tb1_G0B103")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B103")), "0")
        Me.B104.Text = IIf(Not IsDBNull(Rd("tb1_G0B104")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B104")), "0")
        Me.B105.Text = IIf(Not IsDBNull(Rd("tb1_G0B105")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B105")), "0")
        Me.B106.Text = IIf(Not IsDBNull(Rd("tb1_G0B106")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B106")), "0")
        Me.B107.Text = IIf(Not IsDBNull(Rd("tb1_G0B107")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B107")), "0")
        Me.B108.Text = IIf(Not IsDBNull(Rd("tb1_G0B108")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B108")), "0")
        Me.B109.Text = IIf(Not IsDBNull(Rd("tb1_G0B109")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B109")), "0")
        Me.B110.Text = IIf(Not IsDBNull(Rd("tb1_G0B110")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B110")), "0")
        Me.B111.Text = IIf(Not IsDBNull(Rd("tb1_G0B111")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B111")), "0")
        Me.B112.Text = IIf(Not IsDBNull(Rd("tb1_G0B112")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B112")), "0")
        Me.B113.Text = IIf(Not IsDBNull(Rd("tb1_G0B113")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B113")), "0")
        Me.B114.Text = IIf(Not IsDBNull(Rd("tb1_G0B114")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B114")), "0")
        Me.B115.Text = IIf(Not IsDBNull(Rd("tb1_G0B115")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B115")), "0")
        Me.B116.Text = IIf(Not IsDBNull(Rd("tb1_G0B116")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B116")), "0")
        Me.B117.Text = IIf(Not IsDBNull(Rd("tb1_G0B117")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B117")), "0")
        Me.B118.Text = IIf(Not IsDBNull(Rd("tb1_G0B118")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B118")), "0")
        Me.B119.Text = IIf(Not IsDBNull(Rd("tb1_G0B119")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B119")), "0")
        ' Fields in this run differ only in their number. A wrong digit in a literal would
        ' therefore show a neighbouring column's value and not fail, as long as that column is
        ' also selected.
        Me.B120.Text = IIf(Not IsDBNull(Rd("tb1_G0B120")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B120")), "0")
        Me.B121.Text = IIf(Not IsDBNull(Rd("tb1_G0B121")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B121")), "0")
        Me.B122.Text = IIf(Not IsDBNull(Rd("tb1_G0B122")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B122")), "0")
        Me.B123.Text = IIf(Not IsDBNull(Rd("tb1_G0B123")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B123")), "0")
        Me.B124.Text = IIf(Not IsDBNull(Rd("tb1_G0B124")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B124")), "0")
        Me.B125.Text = IIf(Not IsDBNull(Rd("tb1_G0B125")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B125")), "0")
        Me.B126.Text = IIf(Not IsDBNull(Rd("tb1_G0B126")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B126")), "0")
        Me.B127.Text = IIf(Not IsDBNull(Rd("tb1_G0B127")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B127")), "0")
        Me.B128.Text = IIf(Not IsDBNull(Rd("tb1_G0B128")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B128")), "0")
        Me.B129.Text = IIf(Not IsDBNull(Rd("tb1_G0B129")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B129")), "0")
        Me.B130.Text = IIf(Not IsDBNull(Rd("tb1_G0B130")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B130")), "0")
        Me.B131.Text = IIf(Not IsDBNull(Rd("tb1_G0B131")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B131")), "0")
        Me.B132.Text = IIf(Not IsDBNull(Rd("tb1_G0B132")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B132")), "0")
        Me.B133.Text = IIf(Not IsDBNull(Rd("tb1_G0B133")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B133")), "0")
        Me.B134.Text = IIf(Not IsDBNull(Rd("tb1_G0B134")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B134")), "0")
        Me.B135.Text = IIf(Not IsDBNull(Rd("tb1_G0B135")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B135")), "0")
        Me.B136.Text = IIf(Not IsDBNull(Rd("tb1_G0B136")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B136")), "0")
        Me.B137.Text = IIf(Not IsDBNull(Rd("tb1_G0B137")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B137")), "0")
        Me.B138.Text = IIf(Not IsDBNull(Rd("tb1_G0B138")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B138")), "0")
        ' B278 to B282 switch to tb2_ columns. B159 to B163 and B139 to B143 then return to tb1_,
        ' and the two tb1_ runs are out of numeric order with each other, which does not change
        ' the output.
        Me.B278.Text = IIf(Not IsDBNull(Rd("tb2_G0B278")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B278")), "0")
        Me.B279.Text = IIf(Not IsDBNull(Rd("tb2_G0B279")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B279")), "0")
        Me.B280.Text = IIf(Not IsDBNull(Rd("tb2_G0B280")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B280")), "0")
        Me.B281.Text = IIf(Not IsDBNull(Rd("tb2_G0B281")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B281")), "0")
        Me.B282.Text = IIf(Not IsDBNull(Rd("tb2_G0B282")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B282")), "0")
        Me.B159.Text = IIf(Not IsDBNull(Rd("tb1_G0B159")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B159")), "0")
        Me.B160.Text = IIf(Not IsDBNull(Rd("tb1_G0B160")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B160")), "0")
        Me.B161.Text = IIf(Not IsDBNull(Rd("tb1_G0B161")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B161")), "0")
        Me.B162.Text = IIf(Not IsDBNull(Rd("tb1_G0B162")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B162")), "0")
        Me.B163.Text = IIf(Not IsDBNull(Rd("tb1_G0B163")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B163")), "0")
        Me.B139.Text = IIf(Not IsDBNull(Rd("tb1_G0B139")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B139")), "0")
        Me.B140.Text = IIf(Not IsDBNull(Rd("tb1_G0B140")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B140")), "0")
        Me.B141.Text = IIf(Not IsDBNull(Rd("tb1_G0B141")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B141")), "0")
        Me.B142.Text = IIf(Not IsDBNull(Rd("tb1_G0B142")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B142")), "0")
        Me.B143.Text = IIf(Not IsDBNull(Rd("tb1_G0B143")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B143")), "0")
        ' Rates keep two decimals and get no separator: 5.5 shows "5.50", 0.5 shows "0.50" because
        ' of the 0 before the point, and 1234.5 shows "1234.50". A null rate shows "0", not
        ' "0.00", so it reads differently from a stored zero.
        Me.B率1.Text = IIf(Not IsDBNull(Rd("tb1_RITU01")), String.Format("{0:##0.00}", Rd("tb1_RITU01")), "0")
        ' Rates are rounded to two places, not cut off: 12.344 shows "12.34" and 12.346 shows
        ' "12.35".
        Me.B率2.Text = IIf(Not IsDBNull(Rd("tb1_RITU02")), String.Format("{0:##0.00}", Rd("tb1_RITU02")), "0")
        ' The rate pattern has no group separator, but the decimal point still comes from the
        ' current culture. Under a culture that writes decimals with a comma, 5.5 shows "5,50".
        Me.B率3.Text = IIf(Not IsDBNull(Rd("tb1_RITU03")), String.Format("{0:##0.00}", Rd("tb1_RITU03")), "0")
        ' These fields come after the rates but use the amount pattern, so they show whole numbers
        ' with separators, not two decimals.
        Me.YB7_1.Text = IIf(Not IsDBNull(Rd("tb1_GYB7_1")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_1")), "0")
        ' The tb1_GYB columns here come in _1 and _2 pairs for 7 and 8, while for 9 only GYB9_1 is
        ' read in this method.
        Me.YB7_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB7_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_2")), "0")
        Me.YB8_1.Text = IIf(Not IsDBNull(Rd("tb1_GYB8_1")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_1")), "0")
        Me.YB8_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB8_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_2")), "0")
        Me.YB9_1.Text = IIf(Not IsDBNull(Rd("tb1_GYB9_1")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB9_1")), "0")

        '枠外備考
        Me.備考01.Text = IIf(Not IsDBNull(Rd("tb1_MSG101")), Rd("tb1_MSG101"), "")
        ' Remarks, like the line above, are shown as stored with no number format, and a null
        ' becomes an empty string rather than "0".
        Me.備考02.Text = IIf(Not IsDBNull(Rd("tb1_MSG102")), Rd("tb1_MSG102"), "")
        ' The remark is passed into Text by the same late conversion from Object as the number
        ' fields, so a column that is not text would appear in its default string form. No
        ' trimming or length limit is applied here.
        Me.備考03.Text = IIf(Not IsDBNull(Rd("tb1_MSG103")), Rd("tb1_MSG103"), "")


        'チェックサム用
        gupdchk(0) = ""                     'システムキー
        ' These assignments run only after every field above has been filled, so an exception in
        ' any earlier lookup leaves the previous value of Session("UpdChk") in place. Index 0 is
        ' always reset to an empty string here. Index 1 holds the tb1 key and index 2 the tb2 key,
        ' and only their positions tell the two keys apart.
        gupdchk(1) = Rd("tb1_UPDCHK")       'データキー１
        ' Unlike the display fields, the two UPDCHK values get no IsDBNull test. A null from
        ' either prefix is assigned to the array as returned, without being mapped to "0" or an
        ' empty string.
        gupdchk(2) = Rd("tb2_UPDCHK")       'データキー２
        ' The array is stored under the key "UpdChk" and replaces any earlier entry for this
        ' session. Code that reads it back must use the same key and the same index order.
        Session("UpdChk") = gupdchk

        ' The function always returns True; a failed read surfaces as an exception, never as
        ' False.
        Return True

    End Function

End Class
