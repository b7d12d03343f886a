' Builds one SQL text batch that writes a 60-row entry grid on this ASP.NET page back to table
' JISY08F11C, with one UPDATE per DIV value. Data flows one way: each row's boxes are read, the
' two text boxes go through cm.SanitizeSQL, the nine numeric boxes go through Decimal.Parse, and
' on some rows a checkbox is read as well. The pieces are appended to a local string in DIV order
' and returned. The page members gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and indices 0 and 1 of
' gupdchk, are read here but never assigned in this method, so they must already hold this save's
' key and stamp pair when it is called. Nothing here opens a connection or runs the text, so when
' and how the batch executes is up to the caller.
Imports System.Data.SqlClient
Partial Public Class J07013F画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Returns the text of 60 UPDATE statements on JISY08F11C, one per DIV from 1 to 60 in
    ''' ascending order, joined into a single batch. The method only builds the text and never runs
    ''' it. Each statement writes the row's two text boxes to J0001 and J0010 and its nine numeric
    ''' boxes to J0011 through J0019. Each control is named after its column plus a two-digit row
    ''' number, so J001305.Text feeds J0013 of DIV 5. All 60 statements repeat the same NENDO, TCD
    ''' and HCD condition, so every row written belongs to one key. Any box that fails Decimal.Parse
    ''' throws before Return is reached. The caller therefore gets either the complete batch or an
    ''' exception, never part of one.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' wsql grows by plain & concatenation, and each append builds a new string from the old
        ' one plus the fragment. Starting from an empty string makes the first append yield
        ' exactly the UPDATE prefix. wsql is local, so if a Parse throws partway through, the
        ' partial text is dropped along with it.
        Dim wsql As String = ""
        ' Fragments are joined with nothing in between, so each one begins with a space or a comma
        ' and the UPDATE prefix ends with a space. This keeps column names, values and keywords
        ' from running together across the joins.
        wsql = wsql & "UPDATE JISY08F11C SET "
        ' Text columns are wrapped in single quotes after passing through cm.SanitizeSQL. The
        ' numeric columns that follow are written without quotes.
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        ' The SET list jumps from J0001 straight to J0010, and this method writes no column
        ' between them, so any such column keeps its stored value. J001001 supplies J0010 for DIV
        ' 1 under the same column-plus-row naming that every other box follows.
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' Decimal.Parse followed by ToString turns the box text into an unquoted numeric literal.
        ' The default number style accepts surrounding blanks, a leading sign, a decimal point and
        ' group separators, and the output carries no separators. Under a culture that groups
        ' digits with commas, " 1,200 " becomes 1200. "10.50" stays 10.50 because decimal keeps
        ' the scale it was parsed with. Empty text throws FormatException, a value beyond the
        ' decimal range throws OverflowException, and Nothing throws ArgumentNullException. Only
        ' text that parses as a decimal ever reaches these unquoted positions.
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString
        ' J001201 feeds J0012 of DIV 1. Example: '007' parses to 7 and is written as 7, and '.5'
        ' parses to 0.5 and is written as 0.5.
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString
        ' The default style also accepts a trailing sign, so '5-' in J001301 parses to -5 and
        ' lands as ",J0013 =  -5", which the database reads as a negative literal.
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString
        ' Exponent notation is not part of the default style, so '1e3' in J001401 throws
        ' FormatException instead of becoming 1000.
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString
        ' Parentheses do not count as a negative sign under the default style, so '(5)' in J001501
        ' throws FormatException.
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString
        ' The parses run in the order written. J001601 is parsed only after J0011 to J0015 of DIV
        ' 1 have succeeded, so the exception comes from the first bad box in row order, and from
        ' left to right within that row.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString
        ' Scale is kept: '2.500' in J001701 is written as 2.500, not 2.5. The literal in the SQL
        ' therefore mirrors what was typed, minus surrounding blanks and group separators.
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString
        ' J001801 feeds J0018 of DIV 1. A box holding only spaces has no digits and throws
        ' FormatException, the same as empty text.
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString
        ' J0019 is the last SET term shared by all 60 statements. After it, DIV 1 adds the UPDCHK
        ' term, the flagged rows add 入力フラグ, and every other row goes straight to its WHERE clause.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString
        ' The stamp is checked and renewed in one statement, so gupdchk(0) is written only where
        ' gupdchk(1) was found. Example: the stored stamp equals gupdchk(1), so this save writes
        ' gupdchk(0). A second save that still carries the same pair then finds gupdchk(0) stored,
        ' and DIV 1 matches nothing. Both values are embedded as quoted strings.
        wsql = wsql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as a quoted string, and TCD and HCD as bare values written with
        ' ToString. This three-key condition is repeated in all 60 statements, so a change to any
        ' key has to be made in every statement.
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is written through ToString with no quotes, so whatever text that call
        ' yields becomes a bare token compared against TCD.
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' HCD likewise takes the unquoted ToString form of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. If it holds 12, the
        ' clause reads "and   HCD =  12", and the range test that follows then checks 12 against 1
        ' to 299.
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' 001 and 299 are numeric literals, so this admits HCD from 1 to 299 inclusive. HCD is
        ' also tested for equality on the line above, so the range only decides whether anything
        ' matches at all. With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at 0 or 300, none of the 60 statements touches a row,
        ' and the batch still runs without a syntax error.
        wsql = wsql & "  and   HCD between 001 and 299"
        ' Only this first statement tests UPDCHK. The DIV 1 row matches only while its stored
        ' stamp still equals gupdchk(1). Once another save has renewed the stamp, this statement
        ' matches no row. DIV 2 to 60 are matched on NENDO, TCD, HCD and DIV alone, with no stamp
        ' term.
        wsql = wsql & " AND UPDCHK = '" & gupdchk(1) & "'"
        ' Each statement ends with a semicolon so the next UPDATE, appended directly after it,
        ' starts a separate statement within the same batch.
        wsql = wsql & " AND DIV = 1;"
        ' From here through DIV 60, UPDCHK is neither set nor tested, so these rows keep whatever
        ' stamp they already hold.
        wsql = wsql & "UPDATE JISY08F11C SET "
        ' Row 2 starts here, and every control in this block ends in 02. J0001 always receives a
        ' quoted literal, so even a blank box overwrites the stored J0001 of the matched row
        ' instead of leaving it alone.
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString
        ' J001502 goes through the same parse as in row 1. Example: ' 42 ' loses its surrounding
        ' blanks and is written as 42.
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString
        ' If several rows shared NENDO, TCD, HCD and DIV 2, each of them would receive these same
        ' values. If no row matches, this UPDATE affects zero rows, which is not an error, and the
        ' batch carries on to DIV 3.
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        ' The DIV literal and the two-digit suffix on the control names must agree. A copied block
        ' whose DIV was not changed would write this row's boxes over another row, and both
        ' statements would target the same DIV.
        wsql = wsql & " AND DIV = 2;"
        ' Row 3. Every control from here to the DIV literal ends in 03.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001103.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001203.Text).ToString
        ' '+8' in J001303 is accepted as a leading sign and written as 8, because ToString drops
        ' the plus.
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001303.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001403.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001503.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001603.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001703.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001803.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001903.Text).ToString
        ' The four-part condition has the same text in every block apart from the DIV number, so a
        ' matched row is chosen by the page's current key plus this block's DIV.
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 3;"
        ' Row 4, suffix 04. As in every block, the two quoted text columns come before any numeric
        ' one, so a parse failure in this row happens after its text boxes have already been read.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString
        ' '0.00' in J001404 keeps two decimal places and is written as 0.00, a literal with the
        ' value zero.
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 4;"
        ' Row 5, suffix 05.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001105.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001205.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001305.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001405.Text).ToString
        ' Under a culture that groups digits with commas, '3,000,000' in J001505 parses to 3000000
        ' and is written with no separators.
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001505.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001605.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001705.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001805.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001905.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        ' The statements sit in ascending DIV order, so DIV 5 is updated just before DIV 6 when
        ' the batch runs. No statement reads a value that another one writes.
        wsql = wsql & " AND DIV = 5;"
        ' Row 6, suffix 06.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001106.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001206.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001306.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001406.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001506.Text).ToString
        ' '$5' in J001606 throws FormatException, because the default number style does not allow
        ' a currency symbol.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001606.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001706.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001806.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001906.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ reaches each statement only once, on this equality line. The range test
        ' below uses fixed literals, so changing the page value moves the equality but not the
        ' bounds.
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 6;"
        ' Row 7, suffix 07.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001107.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001207.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001307.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001407.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001507.Text).ToString
        ' '5%' in J001607 throws FormatException, because a percent sign is not part of the
        ' default style.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001607.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001707.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001807.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001907.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at 150, the statement reads HCD = 150 and HCD between 1 and 299, both
        ' of which are true for a row whose HCD is 150.
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 7;"
        ' Row 8, suffix 08.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001108.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001208.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001308.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001408.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001508.Text).ToString
        ' A second decimal point, as in '1.2.3' in J001608, throws FormatException.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001608.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001708.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001808.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001908.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The key values are read fresh on every append, so all 60 statements see the same key
        ' only as long as these page members do not change while the string is being built.
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 8;"
        ' Row 9, suffix 09. It is the last row whose suffix needs a leading zero.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001109.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001209.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001309.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001409.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001509.Text).ToString
        ' '-0.5' in J001609 keeps both its sign and its scale and is written as -0.5.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001609.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001709.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001809.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001909.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 9;"
        ' Row 10. From here the two-digit suffix and the DIV literal read alike, 10 and 10. In
        ' rows 1 to 9 the suffix is padded but the DIV literal is not, so J000109 pairs with DIV =
        ' 9.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001110.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001210.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001310.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001410.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001510.Text).ToString
        ' A value one above the decimal maximum, 79228162514264337593543950336, in J001610 throws
        ' OverflowException rather than FormatException.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001610.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001710.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001810.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001910.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The bare HCD equality and the range test both apply to the same column, so a row is
        ' written only when both hold.
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 10;"
        ' Row 11, suffix 11.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001111.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001211.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001311.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001411.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001511.Text).ToString
        ' '0x1A' in J001611 throws FormatException, because hexadecimal is not part of the default
        ' style.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001611.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001711.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001811.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001911.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 11;"
        ' Row 12, suffix 12. It is the last row before the first flagged run.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001112.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001212.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001312.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001412.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001512.Text).ToString
        ' '12.30' in J001612 is written as 12.30, because the trailing zero is kept as scale.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001612.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001712.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001812.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001912.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 12;"
        ' Row 13, suffix 13. This block has eleven box terms plus the 入力13 flag term, twelve SET
        ' terms in all, the same count as DIV 1 but with a different twelfth term.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001113.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001213.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001313.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001413.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001513.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001613.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001713.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001813.Text).ToString
        ' Once J001913 has parsed, the only SET term left in this statement is the checkbox flag.
        ' It involves no parsing, so it adds no FormatException case.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001913.Text).ToString
        ' 入力フラグ is written only on DIV 13 to 15, 28 to 30, 43 to 45 and 58 to 60, the last three
        ' rows of each run of fifteen. Every other statement leaves the column as stored. A
        ' checked box writes 1 and an unchecked box writes 0, so an unchecked box actively clears
        ' a stored 1.
        wsql = wsql & ",入力フラグ = " & If(入力13.Checked = False, 0, 1)
        ' The flag is written only on a row this WHERE clause matches. A checked 入力13 whose key
        ' matches no row changes nothing.
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 13;"
        ' Row 14, suffix 14.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001114.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001214.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001314.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001414.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001514.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001614.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001714.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001814.Text).ToString
        ' '+0' in J001914 parses to 0 and is written as 0.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001914.Text).ToString
        ' Same flag rule as DIV 13. The checkbox number equals the DIV.
        wsql = wsql & ",入力フラグ = " & If(入力14.Checked = False, 0, 1)
        ' The checkbox is read at the moment this string is built, so the flag written is the box
        ' state at that time, not when the batch later runs.
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 14;"
        ' Row 15, suffix 15.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001115.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001215.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001315.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001415.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001515.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001615.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001715.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001815.Text).ToString
        ' '  7.0  ' in J001915 loses its blanks and keeps its one decimal place, so it is written
        ' as 7.0.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001915.Text).ToString
        ' DIV 15 is the last flagged row of the first run. DIV 16 to 27 carry no flag term.
        wsql = wsql & ",入力フラグ = " & If(入力15.Checked = False, 0, 1)
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 15;"
        ' Row 16, suffix 16. From here through row 27, each statement's SET list holds the eleven
        ' box terms and nothing else.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001116.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001216.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001316.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001416.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001516.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001616.Text).ToString
        ' '7-' in J001616 uses the trailing-sign form that the default style allows and is written
        ' as -7.
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001716.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001816.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001916.Text).ToString
        ' No 入力フラグ term from DIV 16 through 27, so those rows keep their stored flag.
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 16;"
        ' Row 17, suffix 17.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001117.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001217.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001317.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001417.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001517.Text).ToString
        ' 'abc' in J001617 throws FormatException. Because wsql is local, the statements already
        ' built for rows 1 to 16 are lost with it.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001617.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001717.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001817.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001917.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 17;"
        ' Row 18, suffix 18.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001118.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001218.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001318.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001418.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001518.Text).ToString
        ' J001618 feeds J0016 of DIV 18. Example: '0.25' stays 0.25, and '.25' also becomes 0.25,
        ' because ToString adds the leading zero.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001618.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001718.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001818.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001918.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ held 300, this line would read HCD = 300 and the range test that follows
        ' would rule the row out, so DIV 18 would be left untouched.
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 18;"
        ' Row 19, suffix 19.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001119.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001219.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001319.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001419.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001519.Text).ToString
        ' '1,5' in J001619, under a culture that groups with commas, has its comma taken as a
        ' group separator and parses to 15, not 1.5.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001619.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001719.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001819.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001919.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 19;"
        ' Row 20, suffix 20.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001120.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001220.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001320.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001420.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001520.Text).ToString
        ' J001620 is the seventh of the nine parses in this row, so it is reached only if J0011 to
        ' J0015 of DIV 20 have parsed.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001620.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001720.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001820.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001920.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Only the DIV literal differs between this condition and the ones around it, so DIV is
        ' what separates row 20 from its neighbours.
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 20;"
        ' Row 21, suffix 21.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001121.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001221.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001321.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001421.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001521.Text).ToString
        ' ' -3 ' in J001621 loses its blanks and is written as -3, which follows "=  " directly as
        ' a negative literal.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001621.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001721.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001821.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001921.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 21;"
        ' Row 22, suffix 22.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001122.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001222.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001322.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001422.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001522.Text).ToString
        ' J001622 example: '100.000' keeps all three decimal places and is written as 100.000.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001622.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001722.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001822.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001922.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 22;"
        ' Row 23, suffix 23.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001123.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001223.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001323.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001423.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001523.Text).ToString
        ' A box value of '1e2' in J001623 throws here, just as '1e3' does in row 1, because no
        ' exponent is allowed.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001623.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001723.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001823.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001923.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 23;"
        ' Row 24, suffix 24.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001124.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001224.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001324.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001424.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001524.Text).ToString
        ' J001624 example: '-007' is written as -7, with its leading zeros dropped.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001624.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001724.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001824.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001924.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        ' A zero-row result for DIV 24 does not stop the statements for rows 25 to 60, which
        ' follow in the same text.
        wsql = wsql & " AND DIV = 24;"
        ' Row 25, suffix 25.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001125.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001225.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001325.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001425.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001525.Text).ToString
        ' J001625 feeds J0016 of DIV 25. Example: '0' is written as 0, and '0.0' as 0.0.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001625.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001725.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001825.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001925.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 25;"
        ' Row 26, suffix 26.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001126.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001226.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001326.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001426.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001526.Text).ToString
        ' '12a' in J001626 throws FormatException, because trailing letters are not allowed even
        ' after valid digits.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001626.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001726.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001826.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001926.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 26;"
        ' Row 27, suffix 27. It is the last row before the second flagged run.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001127.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001227.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001327.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001427.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001527.Text).ToString
        ' J001627 example: '9,999' under a comma-grouping culture is written as 9999.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001627.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001727.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001827.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001927.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        ' The block for row 28 that follows adds the flag term again, so row 27 is the last row
        ' here whose SET list has only box terms.
        wsql = wsql & " AND DIV = 27;"
        ' Row 28, suffix 28. Like row 13, this statement carries a flag term after J0019.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString
        ' After J001928 comes the term driven by checkbox 入力28, read as a Boolean and turned into
        ' 0 or 1 with no parse step.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString
        ' Second flagged run, DIV 28 to 30, following the same 0 or 1 rule as DIV 13.
        wsql = wsql & ",入力フラグ = " & If(入力28.Checked = False, 0, 1)
        ' The flag term closes the SET list just before this WHERE clause, and the condition has
        ' the same four parts as in the unflagged rows.
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 28;"
        ' Row 29, suffix 29.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001129.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001229.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001329.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001429.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001529.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001629.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001729.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001829.Text).ToString
        ' J001929 example: '+1.5' is written as 1.5, and the 入力29 term follows.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001929.Text).ToString
        ' Checkbox 入力29 drives the flag of DIV 29 only.
        wsql = wsql & ",入力フラグ = " & If(入力29.Checked = False, 0, 1)
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 29;"
        ' Row 30, suffix 30.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001130.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001230.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001330.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001430.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001530.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001630.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001730.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001830.Text).ToString
        ' J001930 is the last numeric box of row 30. The 入力30 flag term follows it before the
        ' WHERE clause.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001930.Text).ToString
        ' DIV 30 closes the second flagged run. DIV 31 to 42 carry no flag term.
        wsql = wsql & ",入力フラグ = " & If(入力30.Checked = False, 0, 1)
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 30;"
        ' Row 31, suffix 31. From here through row 42 the SET list again holds only the eleven box
        ' terms.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001131.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001231.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001331.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001431.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001531.Text).ToString
        ' J001631 example: ' 0.10 ' is written as 0.10.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001631.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001731.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001831.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001931.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 31;"
        ' Row 32, suffix 32.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001132.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001232.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001332.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001432.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001532.Text).ToString
        ' '--1' in J001632 throws FormatException, because only one sign is allowed.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001632.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001732.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001832.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001932.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 32;"
        ' Row 33, suffix 33.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001133.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001233.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001333.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001433.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001533.Text).ToString
        ' J001633 example: '250' is written as 250, unchanged apart from any surrounding blanks.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001633.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001733.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001833.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001933.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 33;"
        ' Row 34, suffix 34.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001134.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001234.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001334.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001434.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001534.Text).ToString
        ' '1.' in J001634 parses as 1, since a decimal point with no digits after it is accepted.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001634.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001734.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001834.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001934.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 34;"
        ' Row 35, suffix 35.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001135.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001235.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001335.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001435.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001535.Text).ToString
        ' J001635 is parsed only if every earlier box in rows 1 to 35 has parsed, because the
        ' method throws at the first failure.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001635.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001735.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001835.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001935.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 35;"
        ' Row 36, suffix 36.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001136.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001236.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001336.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001436.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001536.Text).ToString
        ' J001636 example: '-1,000.50' under a comma-grouping culture is written as -1000.50.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001636.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001736.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001836.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001936.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 36;"
        ' Row 37, suffix 37.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000137.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001037.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001137.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001237.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001337.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001437.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001537.Text).ToString
        ' J001637 example: ' +12 ' is written as 12.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001637.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001737.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001837.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001937.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 37;"
        ' Row 38, suffix 38.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000138.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001038.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001138.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001238.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001338.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001438.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001538.Text).ToString
        ' A value with only a sign, such as '-' in J001638, has no digits and throws
        ' FormatException.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001638.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001738.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001838.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001938.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 38;"
        ' Row 39, suffix 39.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000139.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001039.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001139.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001239.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001339.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001439.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001539.Text).ToString
        ' J001639 example: '3.14159' keeps all five decimal places in the literal.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001639.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001739.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001839.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001939.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 39;"
        ' Row 40, suffix 40.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000140.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001040.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001140.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001240.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001340.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001440.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001540.Text).ToString
        ' J001640 example: '00.5' is written as 0.5.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001640.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001740.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001840.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001940.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 40;"
        ' Row 41, suffix 41.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000141.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001041.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001141.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001241.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001341.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001441.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001541.Text).ToString
        ' J001641 example: '1000000' is written as 1000000, and no separator is inserted on
        ' output.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001641.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001741.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001841.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001941.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 41;"
        ' Row 42, suffix 42. It is the last row before the third flagged run.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000142.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001042.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001142.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001242.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001342.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001442.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001542.Text).ToString
        ' J001642 example: '-0.001' is written as -0.001.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001642.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001742.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001842.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001942.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 42;"
        ' Row 43, suffix 43. This statement carries the flag term again.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000143.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001043.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001143.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001243.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001343.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001443.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001543.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001643.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001743.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001843.Text).ToString
        ' After J001943 comes the 入力43 term, which writes 0 or 1 as an unquoted number.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001943.Text).ToString
        ' Third flagged run, DIV 43 to 45, with the same 0 or 1 rule.
        wsql = wsql & ",入力フラグ = " & If(入力43.Checked = False, 0, 1)
        ' The flag for DIV 43 lands only on the row matched here. Changing the key members before
        ' the call would redirect the flag along with the box values.
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 43;"
        ' Row 44, suffix 44.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000144.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001044.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001144.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001244.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001344.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001444.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001544.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001644.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001744.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001844.Text).ToString
        ' J001944 is the last parsed box of row 44, and the 入力44 flag term follows it.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001944.Text).ToString
        ' Checkbox 入力44 drives the flag of DIV 44 only.
        wsql = wsql & ",入力フラグ = " & If(入力44.Checked = False, 0, 1)
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 44;"
        ' Row 45, suffix 45.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000145.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001045.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001145.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001245.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001345.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001445.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001545.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001645.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001745.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001845.Text).ToString
        ' J001945 example: '45' is written as 45, and the 入力45 term follows.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001945.Text).ToString
        ' DIV 45 closes the third flagged run. DIV 46 to 57 carry no flag term.
        wsql = wsql & ",入力フラグ = " & If(入力45.Checked = False, 0, 1)
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 45;"
        ' Row 46, suffix 46. From here through row 57 the SET list again holds only box terms.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000146.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001046.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001146.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001246.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001346.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001446.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001546.Text).ToString
        ' J001646 example: '0.75' is written as 0.75.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001646.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001746.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001846.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001946.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 46;"
        ' Row 47, suffix 47.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000147.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001047.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001147.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001247.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001347.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001447.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001547.Text).ToString
        ' '1 2' in J001647 throws FormatException, because blanks are allowed only around the
        ' number, not inside it.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001647.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001747.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001847.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001947.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 47;"
        ' Row 48, suffix 48.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000148.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001048.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001148.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001248.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001348.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001448.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001548.Text).ToString
        ' J001648 example: '+0.00' is written as 0.00.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001648.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001748.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001848.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001948.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 48;"
        ' Row 49, suffix 49.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000149.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001049.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001149.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001249.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001349.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001449.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001549.Text).ToString
        ' J001649 example: '99.9' is written as 99.9.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001649.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001749.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001849.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001949.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 49;"
        ' Row 50, suffix 50.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000150.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001050.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001150.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001250.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001350.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001450.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001550.Text).ToString
        ' J001650 is the seventh parse of row 50. With 50 rows of nine parses each, 447
        ' Decimal.Parse calls have already run by the time it is reached.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001650.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001750.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001850.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001950.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 50;"
        ' Row 51, suffix 51.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000151.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001051.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001151.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001251.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001351.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001451.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001551.Text).ToString
        ' J001651 example: '-5.50' is written as -5.50.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001651.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001751.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001851.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001951.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 51;"
        ' Row 52, suffix 52.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000152.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001052.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001152.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001252.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001352.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001452.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001552.Text).ToString
        ' J001652 example: '2,000.25' under a comma-grouping culture is written as 2000.25.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001652.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001752.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001852.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001952.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 52;"
        ' Row 53, suffix 53.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000153.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001053.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001153.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001253.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001353.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001453.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001553.Text).ToString
        ' J001653 example: '8-' is written as -8 through the trailing-sign rule.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001653.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001753.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001853.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001953.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 53;"
        ' Row 54, suffix 54.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000154.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001054.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001154.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001254.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001354.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001454.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001554.Text).ToString
        ' J001654 example: ' 0 ' is written as 0.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001654.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001754.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001854.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001954.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 54;"
        ' Row 55, suffix 55.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000155.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001055.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001155.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001255.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001355.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001455.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001555.Text).ToString
        ' J001655 example: '6.000' keeps its scale and is written as 6.000.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001655.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001755.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001855.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001955.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 55;"
        ' Row 56, suffix 56.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000156.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001056.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001156.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001256.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001356.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001456.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001556.Text).ToString
        ' J001656 example: '1/2' throws FormatException, because a slash is not part of the
        ' default style.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001656.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001756.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001856.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001956.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 56;"
        ' Row 57, suffix 57. It is the last row before the final flagged run.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000157.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001057.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001157.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001257.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001357.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001457.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001557.Text).ToString
        ' J001657 example: '33' is written as 33.
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001657.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001757.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001857.Text).ToString
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001957.Text).ToString
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 57;"
        ' Row 58, suffix 58. This statement carries the flag term again.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000158.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001058.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001158.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001258.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001358.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001458.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001558.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001658.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001758.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001858.Text).ToString
        ' After J001958 comes the 入力58 term, written as a bare 0 or 1.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001958.Text).ToString
        ' Last flagged run, DIV 58 to 60, with the same 0 or 1 rule.
        wsql = wsql & ",入力フラグ = " & If(入力58.Checked = False, 0, 1)
        ' The condition for DIV 58 has the same shape as the others, so only the DIV literal at
        ' the end of this block sets it apart.
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 58;"
        ' Row 59, suffix 59.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000159.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001059.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001159.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001259.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001359.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001459.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001559.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001659.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001759.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001859.Text).ToString
        ' J001959 is the last parsed box of row 59, and the 入力59 flag term follows it.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001959.Text).ToString
        ' Checkbox 入力59 drives the flag of DIV 59 only.
        wsql = wsql & ",入力フラグ = " & If(入力59.Checked = False, 0, 1)
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "  and   HCD between 001 and 299"
        wsql = wsql & " AND DIV = 59;"
        ' Row 60, suffix 60. It is the last block appended before wsql is returned.
        wsql = wsql & "UPDATE JISY08F11C SET "
        wsql = wsql & " J0001 = '" & cm.SanitizeSQL(J000160.Text) & "'"
        wsql = wsql & ",J0010 = '" & cm.SanitizeSQL(J001060.Text) & "'"
        wsql = wsql & ",J0011 =  " & Decimal.Parse(J001160.Text).ToString
        wsql = wsql & ",J0012 =  " & Decimal.Parse(J001260.Text).ToString
        wsql = wsql & ",J0013 =  " & Decimal.Parse(J001360.Text).ToString
        wsql = wsql & ",J0014 =  " & Decimal.Parse(J001460.Text).ToString
        wsql = wsql & ",J0015 =  " & Decimal.Parse(J001560.Text).ToString
        wsql = wsql & ",J0016 =  " & Decimal.Parse(J001660.Text).ToString
        wsql = wsql & ",J0017 =  " & Decimal.Parse(J001760.Text).ToString
        wsql = wsql & ",J0018 =  " & Decimal.Parse(J001860.Text).ToString
        ' J001960 is the last Decimal.Parse call in the method. If it throws, nothing is returned
        ' even though all 59 earlier statements have been built.
        wsql = wsql & ",J0019 =  " & Decimal.Parse(J001960.Text).ToString
        ' DIV 60 is the final row of the form and the last flagged row.
        wsql = wsql & ",入力フラグ = " & If(入力60.Checked = False, 0, 1)
        ' The WHERE clause for DIV 60 reads the same key members as every earlier block, so the
        ' whole batch targets one NENDO, TCD and HCD combination.
        wsql = wsql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql = wsql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wsql = wsql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Only the DIV term follows, so the stamp guard stays limited to the first statement of
        ' the returned text.
        wsql = wsql & "  and   HCD between 001 and 299"
        ' The final statement also ends with a semicolon, so the returned text ends in one.
        ' Anything appended after it starts as a new statement.
        wsql = wsql & " AND DIV = 60;"
        ' The returned text holds the 60 statements in DIV order, with the stamp check in the
        ' first one.
        Return wsql
    End Function

End Class
