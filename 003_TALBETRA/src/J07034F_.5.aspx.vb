' Turns a 36-row grid of page controls into SQL text that rewrites the matching DIV rows of
' JISY08F31D for one set of key values. Each screen row supplies two text boxes, passed through
' cm.SanitizeSQL, and nine numeric boxes, checked by Decimal.Parse, so bad numeric input raises an
' exception while the text is still being built rather than when it runs. Besides the controls,
' the code reads gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the two stamp entries gupdchk(0) and
' gupdchk(1), and it assigns none of them. Running the returned text happens outside this
' function, so a zero row count from the stamp check can only be seen there.
Partial Public Class J07034F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds, without running it, one batch of 36 UPDATE statements on JISY08F31D, one per DIV
    ''' value from 1 to 36, joined by semicolons. Each statement reads the controls whose names end
    ''' in its two-digit row number. For example, J001536 feeds column J0015 of the DIV = 36 row.
    ''' Every statement filters on the same gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values, and none
    ''' of them inserts. A DIV row that does not already exist for those keys is left unwritten,
    ''' with no error from this function.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' Every later fragment is appended to this string. The statements therefore land in the
        ' batch in DIV order 1 to 36, with the stamp-checked row first.
        Dim w_sSql As String = ""
        ' Only this DIV = 1 statement carries the update stamp, both in its SET list and in its
        ' WHERE clause.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        ' J0001 is the only SET item without a leading comma, so it must stay first. Every later
        ' item starts with ",", giving text such as " J0001 = 'x',J0010 = 'y',J0011 =  3". The
        ' value goes between single quotes exactly as cm.SanitizeSQL returns it.
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        ' J0001 and J0010 are written as quoted text, while J0011 to J0019 are written as bare
        ' numbers. Moving a column from one group to the other means changing its quoting as well.
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"

        ' Decimal.Parse uses the current culture and the default Number style. Surrounding spaces,
        ' a leading or trailing sign, group separators and one decimal point are accepted. An
        ' empty box, an exponent such as "1e3", a currency symbol or other text throws
        ' FormatException. A value past the Decimal range throws OverflowException. The exception
        ' leaves the function before anything is returned, so one bad box in any row stops the
        ' whole batch. Decimal keeps the typed scale: with "," as group separator and "." as
        ' decimal point, " 1,234.50 " becomes 1234.50 and is written as 1234.50 with no quotes.
        ' ToString also follows the current culture, so the SQL text holds a period only while the
        ' culture's decimal separator is a period. ToString never adds group separators.
        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString
        ' J0012 goes through the same Decimal.Parse and ToString path as J0011, reading box
        ' J001201. A typed "+8" becomes 8, because parsing consumes the plus sign and ToString
        ' writes none.
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString
        ' A negative entry works as a bare literal. For example, "-3" in J001301 is written as
        ' ",J0013 =  -3", and the minus comes from the current culture's negative sign on output.
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString
        ' A trailing sign is accepted too. "12-" in J001401 parses to -12, and the SQL text gets
        ' -12 with the sign moved to the front.
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString
        ' Leading zeros do not reach the SQL. "007" in J001501 parses to 7 and only "7" is
        ' written, so the text can differ from what was typed while the value stays the same.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString
        ' A value may start at the decimal point. ".5" in J001601 parses to 0.5, and ToString
        ' writes "0.5", adding the zero before the point.
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString
        ' Text made only of spaces is rejected like an empty box. "   " in J001701 throws
        ' FormatException, because the white-space flags allow spaces only around digits.
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString
        ' Group separators are dropped on output. With "," for grouping, "12,500" in J001801 is
        ' written as 12500, so the comma cannot split the SET list into an extra item.
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString
        ' J0019 closes the numeric run of row 1 and is followed by the UPDCHK item, which also
        ' starts with its own comma. A throw here discards the eight values of this row already
        ' parsed, along with the statement built so far.
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString
        ' The stamp is set to gupdchk(0) in the same statement that tests for gupdchk(1) below.
        ' The check and the renewal therefore happen in a single row update, with no gap between
        ' them. If gupdchk(0) equalled gupdchk(1), the stored stamp would not change, and a later
        ' save still holding the old stamp would match again.
        w_sSql = w_sSql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The leading spaces keep "where" apart from the number that ends the SET list. Without
        ' them the keyword would run into that value. NENDO is compared as a quoted string, while
        ' TCD and HCD are compared as bare numbers.
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' No quotes surround this value, so the ToString output goes in as a numeric literal and
        ' has to be a plain number. The same holds for the HCD value on the next line.
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is tested against HCD twice: for equality here and against the fixed range
        ' on the next line. With a value of 150 both tests can pass; with 300 the equality may
        ' hold but the range cannot, so nothing is updated.
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' The literals 001 and 299 are plain numbers, so the range is 1 to 299 inclusive. An HCD
        ' value outside it makes the statement match no row, even when every other condition fits.
        ' The same range is repeated in all 36 statements, so a change to it has to be made in
        ' each of them.
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' A row matches only while its stored stamp still equals gupdchk(1). If another save has
        ' renewed the stamp since that value was taken, this statement updates zero rows instead
        ' of overwriting that save. Nothing in this function reads the affected row count.
        w_sSql = w_sSql & " AND UPDCHK = '" & gupdchk(1) & "'"
        ' The semicolon ends this statement so the next UPDATE can follow directly in the same
        ' text. All 36 statements end this way, the last one included. The whole text is meant to
        ' be sent as one batch.
        w_sSql = w_sSql & " AND DIV = 1;"

        ' From DIV = 2 onward there is no UPDCHK condition or assignment. These statements match
        ' on the key values and DIV alone, whatever the stored stamp holds. Only the first
        ' statement's row count can reflect a concurrent edit.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        ' The control suffix and the DIV number in the WHERE clause must move together. Here
        ' suffix 02 pairs with DIV = 2. A mismatch would write one screen row's boxes into a
        ' different table row.
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        ' Only J0001, J0010 and J0011 to J0019 are assigned in each statement, plus UPDCHK for DIV
        ' = 1. Any other column of a matched row keeps its stored value after the batch runs.
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"

        ' If any parse in row 2 throws, the finished row 1 statement is lost with it, because
        ' w_sSql is local and the function does not reach its Return on that path.
        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString
        ' Worked example for row 2: J001502 holding " 45 " adds ",J0015 =  45" to the DIV = 2
        ' statement, since the parse drops the surrounding spaces.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString
        ' After J0019 the row 2 statement goes straight to its WHERE text. No UPDCHK item follows,
        ' so the SET list ends on this number and the stamp column of the DIV = 2 row keeps its
        ' stored value.
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString
        ' This filter is the same as for DIV = 1 minus the stamp test. The row is picked by the
        ' three key values, the HCD range and DIV.
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() is evaluated again for each statement, 36 times in all.
        ' Nothing in this function assigns it, so each statement carries the same TCD text.
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' Each DIV value from 1 to 36 appears exactly once in the batch, so no table row is
        ' written twice in one save.
        w_sSql = w_sSql & " AND DIV = 2;"

        ' Row 3 repeats the row 2 pattern with suffix 03. The nine numeric boxes are parsed in
        ' column order J0011 to J0019, so the first unparsable box in that order raises the
        ' exception.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        ' Row 3's free-text boxes are J000103 and J001003. Whatever they hold reaches the SQL in
        ' the form cm.SanitizeSQL returns, inside the quotes added here.
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"

        ' Two decimal points, as in "12.5.1" in J001103, throw FormatException at this line. Rows
        ' 4 to 36 are then never read and no text is returned.
        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001103.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001203.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001303.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001403.Text).ToString
        ' J001503 feeds J0015 in DIV = 3. Accounting-style "(5)" throws here instead of becoming
        ' -5, because the default Number style has no parentheses flag.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001503.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001603.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001703.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001803.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001903.Text).ToString
        ' gﾈﾝﾄﾞ is joined between quotes in its string form, the same way in all 36 statements, so
        ' one call writes rows of a single NENDO value only.
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' The suffix 03 on the boxes above and the literal 3 here are the only link between screen
        ' row 3 and table row DIV = 3. Nothing checks that they agree.
        w_sSql = w_sSql & " AND DIV = 3;"

        ' Each UPDATE follows the previous semicolon with no space, so the text reads "...AND DIV
        ' = 3;UPDATE JISY08F31D SET ...". The semicolon alone separates the statements.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        ' SET ends with a space and this item begins with one, giving "SET  J0001". The doubled
        ' space does no harm, but dropping both would join the keyword to the column name.
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString
        ' Example for row 4: with "," for grouping and "." as decimal point, J001504 holding
        ' "1,234.5" is written as 1234.5 in the J0015 item of DIV = 4.
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 4 ends row 4. Four statements are now in w_sSql, and a parse failure anywhere
        ' below still discards all four.
        w_sSql = w_sSql & " AND DIV = 4;"

        ' Row 5 opens a new statement. From row 2 on, each row takes seventeen appends from UPDATE
        ' to the DIV literal, with only the suffix and the DIV number changing; row 1 takes
        ' nineteen because of its two UPDCHK items.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"

        ' Full-width digits such as "１２" in J001105 throw FormatException, since Decimal.Parse
        ' accepts only the ASCII digits 0 to 9.
        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001105.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001205.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001305.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001405.Text).ToString
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001505.Text).ToString
        ' Decimal.ToString with no format writes every stored digit and never switches to exponent
        ' form, so the value parsed from J001605 reaches the J0015 item of DIV = 5 in full.
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001605.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001705.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001805.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001905.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV numbers rise by one per block, so the statement for DIV = n is always the n-th one
        ' in the returned text.
        w_sSql = w_sSql & " AND DIV = 5;"

        ' Every statement names table JISY08F31D directly, so pointing the batch at another table
        ' means changing all 36 UPDATE lines.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"

        ' Worked example for row 6: "+0" in J001106 parses to 0 and is written as ",J0011 =  0".
        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001106.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001206.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001306.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001406.Text).ToString
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001506.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001606.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001706.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001806.Text).ToString
        ' J001906 is the last numeric box of row 6. A value one past Decimal.MaxValue,
        ' "79228162514264337593543950336", throws OverflowException and ends the build here.
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001906.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        w_sSql = w_sSql & " AND DIV = 6;"

        ' Each block reads fixed control names. Adding a column therefore means adding the same
        ' item to all 36 blocks, and the new item needs its leading comma.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"

        ' A tab also counts as leading white space, so a tab followed by "9" in J001107 parses to
        ' 9 and the tab never reaches the SQL.
        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001107.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001207.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001307.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001407.Text).ToString
        ' J001507 supplies J0015 for DIV = 7. "2.50" is written as 2.50 and "2.5" as 2.5, so the
        ' same amount can produce different text.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001507.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001607.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001707.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001807.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001907.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        w_sSql = w_sSql & " AND DIV = 7;"

        ' Row 8 starts the eighth statement, again without the UPDCHK assignment, so only one of
        ' the 36 statements rewrites the stamp.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"

        ' The smallest positive Decimal, "0.0000000000000000000000000001", typed in J001108 parses
        ' and is written out digit for digit rather than in exponent form.
        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001108.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001208.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001308.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001408.Text).ToString
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001508.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001608.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001708.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001808.Text).ToString
        ' J001908 fills J0019 of DIV = 8. Nine Decimal.Parse calls run per row, 324 over the whole
        ' function, and any one of them can end the build.
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001908.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        w_sSql = w_sSql & " AND DIV = 8;"

        ' Row 9 reads controls ending in 09, the highest suffix that begins with a zero.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"

        ' A sign at both ends, as in "-5-" in J001109, throws FormatException, since a trailing
        ' sign is accepted only when no leading sign was seen.
        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001109.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001209.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001309.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001409.Text).ToString
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001509.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001609.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001709.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001809.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001909.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 9 closes the last statement whose suffix carries a leading zero. By now 81 numeric
        ' boxes have parsed.
        w_sSql = w_sSql & " AND DIV = 9;"

        ' Row 10 and the later rows use two-digit suffixes (10 to 36), while the DIV literal is
        ' written without padding. For example, J000110 pairs with DIV = 10.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        ' J000110 fills J0001 for DIV = 10. From here on the suffix and the DIV literal read the
        ' same digits.
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"

        ' A trailing decimal point is accepted: "3." in J001110 parses to 3 and is written as 3.
        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001110.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001210.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001310.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001410.Text).ToString
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001510.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001610.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001710.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001810.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001910.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 10 completes ten statements, with 90 numeric boxes parsed and 20 SanitizeSQL calls
        ' made.
        w_sSql = w_sSql & " AND DIV = 10;"

        ' Row 11 writes all eleven of its columns from the boxes' current text whether or not the
        ' user edited them, since no item is ever skipped.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001111.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001211.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001311.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001411.Text).ToString
        ' Example: "-0.25" in J001511 puts ",J0015 =  -0.25" into the DIV = 11 statement.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001511.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001611.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001711.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001811.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001911.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        w_sSql = w_sSql & " AND DIV = 11;"

        ' The numeric items are unquoted and must parse, so a blank numeric box in row 12 cannot
        ' stand for "leave unchanged" or for a null value.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001112.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001212.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001312.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001412.Text).ToString
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001512.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001612.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001712.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001812.Text).ToString
        ' "1,000.00" in J001912, with "," for grouping, is written as 1000.00: the two decimals
        ' stay and the separator goes.
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001912.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        w_sSql = w_sSql & " AND DIV = 12;"

        ' cm.SanitizeSQL runs twice per row, once for the J0001 box and once for the J0010 box, 72
        ' times in all.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001113.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001213.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001313.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001413.Text).ToString
        ' "+1.5" in J001513 is written as 1.5 in the J0015 item of DIV = 13.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001513.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001613.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001713.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001813.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001913.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        w_sSql = w_sSql & " AND DIV = 13;"

        ' Each & builds a new string holding all the text so far, so each later row copies a
        ' longer w_sSql. The full text takes 614 appends.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001114.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001214.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001314.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001414.Text).ToString
        ' An inner space, as in "12 34" in J001414 under a culture that groups with commas, throws
        ' FormatException.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001514.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001614.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001714.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001814.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001914.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' After DIV = 14, 126 numeric boxes have parsed and 22 rows remain.
        w_sSql = w_sSql & " AND DIV = 14;"

        ' Row 15 reads J000115 and J001015 for its two quoted columns.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001115.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001215.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001315.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001415.Text).ToString
        ' "8.000" in J001515 keeps its scale and is written as 8.000.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001515.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001615.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001715.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001815.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001915.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        w_sSql = w_sSql & " AND DIV = 15;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001116.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001216.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001316.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001416.Text).ToString
        ' "-12.5" in J001516 gives ",J0015 =  -12.5" in the DIV = 16 statement.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001516.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001616.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001716.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001816.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001916.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 16 is reached only after all 144 numeric boxes of rows 1 to 16 have parsed.
        w_sSql = w_sSql & " AND DIV = 16;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001117.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001217.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001317.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001417.Text).ToString
        ' "0.01" in J001517 is written as 0.01, with no rounding step in this code.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001517.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001617.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001717.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001817.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001917.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' After DIV = 17, 17 statements are built and 19 remain.
        w_sSql = w_sSql & " AND DIV = 17;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001118.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001218.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001318.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001418.Text).ToString
        ' " 0 " in J001518 parses to 0 and is written as 0.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001518.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001618.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001718.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001818.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001918.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 18 is the halfway point: 18 of the 36 statements are built.
        w_sSql = w_sSql & " AND DIV = 18;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001119.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001219.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001319.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001419.Text).ToString
        ' "0.10" in J001519 stays 0.10, because Decimal keeps the typed scale through ToString.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001519.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001619.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001719.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001819.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001919.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        w_sSql = w_sSql & " AND DIV = 19;"

        ' Row 20 reads J000120 and J001020 for its quoted columns.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001120.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001220.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001320.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001420.Text).ToString
        ' "+250" in J001520 is written as 250.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001520.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001620.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001720.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001820.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001920.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 20 completes 180 numeric parses.
        w_sSql = w_sSql & " AND DIV = 20;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001121.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001221.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001321.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001421.Text).ToString
        ' "-1,000" in J001521 under comma grouping is written as -1000.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001521.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001621.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001721.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001821.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001921.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 21 leaves 15 statements to build.
        w_sSql = w_sSql & " AND DIV = 21;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001122.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001222.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001322.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001422.Text).ToString
        ' "5-" in J001522 is written as -5.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001522.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001622.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001722.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001822.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001922.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' After DIV = 22 the text holds 44 quoted values from 44 SanitizeSQL calls.
        w_sSql = w_sSql & " AND DIV = 22;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001123.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001223.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001323.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001423.Text).ToString
        ' ".75" in J001523 is written as 0.75.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001523.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001623.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001723.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001823.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001923.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 23 completes 207 numeric parses.
        w_sSql = w_sSql & " AND DIV = 23;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001124.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001224.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001324.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001424.Text).ToString
        ' "00.50" in J001524 is written as 0.50, keeping the trailing zero but dropping the extra
        ' leading one.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001524.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001624.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001724.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001824.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001924.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 24 marks two thirds of the batch: 24 of 36 statements.
        w_sSql = w_sSql & " AND DIV = 24;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001125.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001225.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001325.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001425.Text).ToString
        ' "3.0" in J001525 is written as 3.0, not 3.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001525.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001625.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001725.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001825.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001925.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' After DIV = 25, 225 numeric boxes have parsed.
        w_sSql = w_sSql & " AND DIV = 25;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001126.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001226.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001326.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001426.Text).ToString
        ' "-0.5" in J001526 is written as -0.5.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001526.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001626.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001726.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001826.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001926.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 26 leaves ten statements to build.
        w_sSql = w_sSql & " AND DIV = 26;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001127.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001227.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001327.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001427.Text).ToString
        ' "1,234" in J001527 under comma grouping is written as 1234.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001527.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001627.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001727.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001827.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001927.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 27 completes 243 numeric parses.
        w_sSql = w_sSql & " AND DIV = 27;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString
        ' "+7-" in J001528 throws FormatException because it carries two signs.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' After DIV = 28, 56 SanitizeSQL calls have run.
        w_sSql = w_sSql & " AND DIV = 28;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001129.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001229.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001329.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001429.Text).ToString
        ' "42" in J001529 is written as 42.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001529.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001629.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001729.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001829.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001929.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 29 leaves seven statements to build.
        w_sSql = w_sSql & " AND DIV = 29;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001130.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001230.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001330.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001430.Text).ToString
        ' "  6.25" in J001530 is written as 6.25.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001530.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001630.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001730.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001830.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001930.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 30 completes 270 numeric parses.
        w_sSql = w_sSql & " AND DIV = 30;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001131.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001231.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001331.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001431.Text).ToString
        ' "-" alone in J001531 throws FormatException, since a sign needs digits.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001531.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001631.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001731.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001831.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001931.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 31 leaves five statements to build.
        w_sSql = w_sSql & " AND DIV = 31;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001132.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001232.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001332.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001432.Text).ToString
        ' ".0" in J001532 is written as 0.0.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001532.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001632.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001732.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001832.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001932.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' After DIV = 32, 288 numeric boxes have parsed.
        w_sSql = w_sSql & " AND DIV = 32;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001133.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001233.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001333.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001433.Text).ToString
        ' "9,999.99" in J001533 under comma grouping is written as 9999.99.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001533.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001633.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001733.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001833.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001933.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 33 leaves three statements to build.
        w_sSql = w_sSql & " AND DIV = 33;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001134.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001234.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001334.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001434.Text).ToString
        ' "+.5" in J001534 is written as 0.5.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001534.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001634.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001734.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001834.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001934.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 34 completes 306 numeric parses.
        w_sSql = w_sSql & " AND DIV = 34;"

        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"

        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001135.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001235.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001335.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001435.Text).ToString
        ' "100.000" in J001535 is written as 100.000.
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001535.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001635.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001735.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001835.Text).ToString
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001935.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' DIV = 35 leaves only the row 36 statement to build.
        w_sSql = w_sSql & " AND DIV = 35;"

        ' This is the last row: controls ending in 36 fill the DIV = 36 row. A row added after it
        ' would need its own complete statement, ending in a semicolon like the others.
        w_sSql = w_sSql & "UPDATE JISY08F31D SET "
        ' J000136 fills J0001 for DIV = 36, the last quoted pair: the 71st and 72nd SanitizeSQL
        ' calls.
        w_sSql = w_sSql & " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        w_sSql = w_sSql & ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"

        ' The parse of J001136 opens the final nine; if all of them succeed, all 324 numeric boxes
        ' have parsed.
        w_sSql = w_sSql & ",J0011 =  " & Decimal.Parse(J001136.Text).ToString
        w_sSql = w_sSql & ",J0012 =  " & Decimal.Parse(J001236.Text).ToString
        w_sSql = w_sSql & ",J0013 =  " & Decimal.Parse(J001336.Text).ToString
        w_sSql = w_sSql & ",J0014 =  " & Decimal.Parse(J001436.Text).ToString
        w_sSql = w_sSql & ",J0015 =  " & Decimal.Parse(J001536.Text).ToString
        w_sSql = w_sSql & ",J0016 =  " & Decimal.Parse(J001636.Text).ToString
        w_sSql = w_sSql & ",J0017 =  " & Decimal.Parse(J001736.Text).ToString
        w_sSql = w_sSql & ",J0018 =  " & Decimal.Parse(J001836.Text).ToString
        ' J001936 is the 324th and last Decimal.Parse call. A throw here still discards all 35
        ' statements already built.
        w_sSql = w_sSql & ",J0019 =  " & Decimal.Parse(J001936.Text).ToString
        w_sSql = w_sSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sSql = w_sSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w_sSql = w_sSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' The range test in the DIV = 36 statement matches the one in every other statement, 1 to
        ' 299 inclusive.
        w_sSql = w_sSql & "  and   HCD between 001 and 299"
        ' The last statement also ends with a semicolon, so the returned text closes with ";"
        ' rather than an open statement.
        w_sSql = w_sSql & " AND DIV = 36;"

        ' Returns the batch as one string, with the stamp-checked DIV = 1 statement first and DIV
        ' = 36 last. Building it changes nothing in the table.
        Return w_sSql
    End Function

End Class
