' Turns a grid of sixty input rows on this page into one text holding sixty SQL UPDATE statements,
' and returns that text. Each row has eleven controls whose names carry the column digits and then
' the row digits, and they are read in SET-list order. Two of them pass through
' TALBETRA.cm.SanitizeSQL and are wrapped in quotes. The other nine pass through Decimal.Parse and
' come back out through ToString as bare numbers. Every statement is tied to the same key, read
' from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, plus its own DIV literal. Only the first statement
' also reads the two gupdchk entries, so those page fields and all 660 controls must hold their
' values before the call.
Option Explicit On
Option Strict Off

Partial Public Class J07021F画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Builds, without running it, one string of sixty UPDATE statements for table JISY08F221, one
    ''' per row of the statement, keyed by DIV = 1 through DIV = 60.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' Starts empty and only grows by appending, so the returned text always holds all sixty
        ' statements in DIV order, or the method throws before returning.
        Dim strsql As String = ""
        ' Row 1, the only statement that also writes and checks UPDCHK. It reads J000101, J001001
        ' and J001101 through J001901, and writes only the row with DIV = 1.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Pieces are joined with no newlines, so the space before J0001 keeps it apart from SET;
        ' each later column starts with a comma instead.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000101.Text) & "'"
        ' J0001 and J0010 are the only text columns; the result of SanitizeSQL is placed between
        ' single quotes, unlike the nine numeric columns that follow.
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001001.Text) & "'"
        ' Decimal.Parse throws FormatException on empty or non-numeric text and OverflowException
        ' past about 7.9E28, so one bad box in any of the sixty rows stops the whole string from
        ' being built.
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001101.Text).ToString
        ' Parse then ToString rewrites the input as a plain literal: " 1,200 " becomes 1200 and
        ' "12.50" stays 12.50 under a culture with '.' for decimals and ',' for groups. Both calls
        ' use the current culture.
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001201.Text).ToString
        ' Decimal keeps the scale it parsed, so leading zeros drop and trailing zeros stay:
        ' "0012.300" is written as J0013 =  12.300.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001301.Text).ToString
        ' A leading minus sign is accepted by Parse and kept by ToString, so negative values reach
        ' the column unchanged, e.g. "-3" gives J0014 =  -3.
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001401.Text).ToString
        ' A leading plus sign is accepted and dropped, so "+5" is written as J0015 =  5.
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001501.Text).ToString
        ' Decimal.Parse with no style argument also accepts a trailing sign, so "3-" parses to -3
        ' and is written with the minus in front.
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001601.Text).ToString
        ' This Parse overload does not accept exponent notation. "1e3" throws FormatException
        ' instead of giving 1000, and so do parentheses such as "(5)".
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001701.Text).ToString
        ' Only the ASCII digits 0 to 9 count as digits, so full-width digits in a box throw
        ' FormatException instead of being converted.
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001801.Text).ToString
        ' J0019 is the last numeric column; there is no trailing comma, and the WHERE text below
        ' supplies its own leading spaces.
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001901.Text).ToString
        ' UPDCHK gets the new token gupdchk(0) in the same statement that requires the old token
        ' gupdchk(1) further down, so the check and the token change succeed or fail together.
        strsql = strsql & ",UPDCHK = '" & Me.gupdchk(0) & "'"

        ' The leading spaces keep "where" from running into the last number, which would otherwise
        ' read as 5where. NENDO is compared as quoted text.
        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        ' TCD and HCD are written unquoted, so the ToString text of both values must be a plain
        ' number for the statement to parse.
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' This key (NENDO, TCD, HCD) is repeated word for word in all sixty statements; a change
        ' to one must be made in all of them, or rows of one statement could land under different
        ' keys.
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' 001 is the number 1, so this accepts insurer numbers 1 to 887. A value of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' outside that range makes every statement match no row, with no error raised here.
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Only the DIV = 1 statement carries this check. When the stored UPDCHK differs from
        ' gupdchk(1), this statement changes no row, J columns included.
        strsql = strsql & " AND UPDCHK = '" & Me.gupdchk(1) & "'"
        ' The semicolon ends this statement so the next UPDATE starts a new one in the same
        ' string. It follows DIV directly, with no space, and needs none.
        strsql = strsql & " AND DIV = 1;"

        ' Row 2 and every row after it update by key and DIV alone, with no UPDCHK condition and
        ' no UPDCHK change. Reads J000102, J001002 and J001102 through J001902 for DIV = 2.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Each row's two text boxes are read before its numeric boxes. If a numeric box later in
        ' the row throws, the text already appended is lost with strsql, because the method never
        ' returns it.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000102.Text) & "'"
        ' Whatever SanitizeSQL returns goes between the quotes unchanged, so this statement parses
        ' only when that result contains no lone single quote.
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001002.Text) & "'"
        ' Parse reads the whole box. Spaces before or after the number are skipped, but "1 000"
        ' with a space between the digits throws FormatException.
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001102.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001202.Text).ToString
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001302.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001402.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001502.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001602.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001702.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001802.Text).ToString
        ' After this line, row 2's SET list holds exactly eleven assignments, two quoted and nine
        ' numeric. That is one fewer than row 1, which also sets UPDCHK.
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001902.Text).ToString

        ' Same key as row 1 minus the UPDCHK term.
        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        ' The key fields are read again for every statement, but nothing in this method assigns
        ' them, so all sixty statements get identical key text.
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and must also fall in the range on the next line. A value of
        ' 300 passes both tests, while 900 passes the first and fails the second.
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Control suffix and DIV must agree: suffix 02 here, DIV = 2. A mismatch would write one
        ' row's screen values into another row with no error.
        strsql = strsql & " AND DIV = 2;"

        ' Row 3 reads J000103, J001003 and J001103 through J001903 and writes only DIV = 3.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Rows are built strictly in order, so a bad box in row 3 stops the build before any box
        ' of rows 4 to 60 is read. The caller sees only that first failure.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000103.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001003.Text) & "'"
        ' A bare leading decimal point is accepted: ".5" is written as J0011 =  0.5, with the zero
        ' added by ToString.
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001103.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001203.Text).ToString
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001303.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001403.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001503.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001603.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001703.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001803.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001903.Text).ToString

        ' SQL keywords are not case-sensitive, so the lowercase where here and the uppercase AND
        ' used for DIV are read the same way.
        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' With this line the string holds three complete statements, each ended by its own
        ' semicolon.
        strsql = strsql & " AND DIV = 3;"

        ' Row 4: controls ending in 04, e.g. J001404 goes to column J0014 of DIV = 4.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Apart from strsql and the three key fields, row 4's statement shares nothing with rows 3
        ' or 5, so one block can be edited without touching its neighbours.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000104.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001004.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001104.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001204.Text).ToString
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001304.Text).ToString
        ' A trailing decimal point is also accepted: "5." parses to 5 and is written as J0014 =
        ' 5.
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001404.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001504.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001604.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001704.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001804.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001904.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' DIV values run from 1 to 60 with no gaps and no repeats. If two blocks used the same
        ' DIV, they would write the same table row twice, and the later block's values would
        ' remain once the statements run in the order written.
        strsql = strsql & " AND DIV = 4;"

        ' Row 5: controls ending in 05, e.g. J001305 goes to column J0013 of DIV = 5.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' J0001 takes J000105 and J0010 takes J001005. The row suffix is the last two characters
        ' of every control name in the block.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000105.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001005.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001105.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001205.Text).ToString
        ' Group separators in the current culture's format are accepted and removed, so "1,000.5"
        ' becomes J0013 =  1000.5.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001305.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001405.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001505.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001605.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001705.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001805.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001905.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Five statements are complete at this point. Each block adds 229 characters of fixed text
        ' besides the values, or 230 once DIV has two digits.
        strsql = strsql & " AND DIV = 5;"

        ' Row 6: controls ending in 06; J000106 and J001006 are quoted text, the other nine are
        ' parsed as Decimal.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Me.J000106 is bound when the class compiles, so every control named in a block must be a
        ' member of this page class.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000106.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001006.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001106.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001206.Text).ToString
        ' Trailing zeros after the point are kept: "0.10" is written as 0.10, not 0.1, so the
        ' written text follows the scale typed in the box.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001306.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001406.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001506.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001606.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001706.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001806.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001906.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Six statements so far, and only the first of them can be held back by the UPDCHK
        ' condition.
        strsql = strsql & " AND DIV = 6;"

        ' Row 7 reads J000107, J001007 and J001107 through J001907, and writes only the row with
        ' DIV = 7.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' An exception thrown here leaves strsql partly built, but strsql is a local, so nothing
        ' outside the method sees the unfinished text.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000107.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001007.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001107.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001207.Text).ToString
        ' Two minus signs, as in "--3", throw FormatException. Only one sign is accepted, either
        ' leading or trailing.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001307.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001407.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001507.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001607.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001707.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001807.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001907.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' The pairing of DIV = 7 with the 07 controls is kept by hand; nothing in the code ties
        ' the suffix to the literal.
        strsql = strsql & " AND DIV = 7;"

        ' Row 8: controls ending in 08, e.g. J001908 goes to column J0019 of DIV = 8.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Rows 2 to 60 each add seventeen pieces to strsql: one for UPDATE, eleven for SET and
        ' five for WHERE. With row 1's nineteen, that makes 1022 appends in all.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000108.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001008.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001108.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001208.Text).ToString
        ' A value with two decimal points, such as "3.2.1", throws FormatException rather than
        ' being cut off at the second point.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001308.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001408.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001508.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001608.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001708.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001808.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001908.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Eight statements are done. Any change to the key text has to be repeated in these eight
        ' blocks and in the fifty-two that follow.
        strsql = strsql & " AND DIV = 8;"

        ' Row 9: controls ending in 09; an empty J001109 throws while the string is being built,
        ' before any row is written.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Like every row, row 9 reads its two text boxes before its numeric ones, so a bad J001109
        ' is found only after J000109 and J001009 have been read.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000109.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001009.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001109.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001209.Text).ToString
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001309.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001409.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001509.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001609.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001709.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001809.Text).ToString
        ' J001909 is the ninth and last numeric box of the row. It feeds J0019 because the column
        ' names are fixed by these literal pieces.
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001909.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' DIV = 9 is the last single-digit value. From the next block on, each DIV piece is one
        ' character longer.
        strsql = strsql & " AND DIV = 9;"

        ' Row 10, the first two-digit suffix. J000110 pairs with DIV = 10, not with row 1, though
        ' both names begin J00011.
        strsql = strsql & "UPDATE JISY08F221 SET "
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000110.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001010.Text) & "'"
        ' A leading sign followed by a bare decimal point is accepted: "-.5" is written as -0.5.
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001110.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001210.Text).ToString
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001310.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001410.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001510.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001610.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001710.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001810.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001910.Text).ToString

        ' CStr converts gﾈﾝﾄﾞ whatever its declared type, and the two pieces around it put the
        ' result inside single quotes.
        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' DIV is written as a bare number, so 10 here is numeric ten, compared the same way as 1
        ' through 9.
        strsql = strsql & " AND DIV = 10;"

        ' Row 11: controls ending in 11, e.g. J001111 goes to column J0011 of DIV = 11.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Blocks differ only in their two-digit suffix and their DIV literal. Adding a row by
        ' copying a block means changing all eleven suffixed names and the literal together.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000111.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001011.Text) & "'"
        ' Tabs and other white space around the number are skipped like spaces, so a value pasted
        ' with a trailing tab still parses.
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001111.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001211.Text).ToString
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001311.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001411.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001511.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001611.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001711.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001811.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001911.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Eleven statements end here. Each semicolon is followed directly by the next UPDATE, with
        ' no space between them.
        strsql = strsql & " AND DIV = 11;"

        ' Row 12 reads J000112, J001012 and J001112 through J001912 for DIV = 12.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Row 12's J0001 comes from J000112, whose name differs from row 1's J000101 only in its
        ' last two characters.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000112.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001012.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001112.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001212.Text).ToString
        ' A value of exactly 0 is written as 0, while "0.00" keeps its scale and is written as
        ' 0.00.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001312.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001412.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001512.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001612.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001712.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001812.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001912.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Twelve of the sixty statements are complete, and 108 of the 540 numeric boxes have been
        ' parsed.
        strsql = strsql & " AND DIV = 12;"

        ' Row 13: controls ending in 13, e.g. J001513 goes to column J0015 of DIV = 13.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The WHERE clause built here has no UPDCHK term, so whether it matches a row does not
        ' depend on the outcome of the DIV = 1 statement.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000113.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001013.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001113.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001213.Text).ToString
        ' The written text is Decimal's own rendering of the parsed value, not the box text, so
        ' any digits Decimal cannot hold are not written.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001313.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001413.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001513.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001613.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001713.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001813.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001913.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' The DIV literal is the only piece of this WHERE clause that differs from row 12's; the
        ' other four pieces are identical.
        strsql = strsql & " AND DIV = 13;"

        ' Row 14: controls ending in 14, e.g. J001614 goes to column J0016 of DIV = 14.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Unlike the numeric boxes, the text columns take whatever SanitizeSQL returns, so an odd
        ' value here stops the build only if SanitizeSQL itself throws.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000114.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001014.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001114.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001214.Text).ToString
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001314.Text).ToString
        ' This Parse overload does not allow a currency symbol, so "$5" throws FormatException.
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001414.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001514.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001614.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001714.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001814.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001914.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fourteen statements so far, and no two of them name the same DIV.
        strsql = strsql & " AND DIV = 14;"

        ' Row 15: controls ending in 15, e.g. J001715 goes to column J0017 of DIV = 15.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The string already ends with "DIV = 14;", so this UPDATE follows the semicolon with no
        ' space, which SQL accepts.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000115.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001015.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001115.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001215.Text).ToString
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001315.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001415.Text).ToString
        ' Under a culture that uses ',' for groups, "1,5" parses as 15 rather than 1.5, because
        ' the comma is read as a group separator.
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001515.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001615.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001715.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001815.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001915.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fifteen statements, a quarter of the sixty, end here.
        strsql = strsql & " AND DIV = 15;"

        ' Row 16: controls ending in 16, e.g. J001816 goes to column J0018 of DIV = 16.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Each block opens with the same 22-character text "UPDATE JISY08F221 SET ", so a
        ' different table name would have to be changed in all sixty copies.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000116.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001016.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001116.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001216.Text).ToString
        ' "-0.25" is written as -0.25: the sign, the digits and the scale all survive the round
        ' trip through Decimal.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001316.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001416.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001516.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001616.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001716.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001816.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001916.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' The number after DIV = is typed into the literal and never computed, so no variable can
        ' shift it away from its neighbours.
        strsql = strsql & " AND DIV = 16;"

        ' Row 17: controls ending in 17; J000117 and J001017 are the two quoted text values.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Each row passes two text values through SanitizeSQL, which makes 120 calls across the
        ' sixty rows.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000117.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001017.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001117.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001217.Text).ToString
        ' "12abc" throws FormatException. Parse does not stop at the first non-digit and keep the
        ' number before it.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001317.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001417.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001517.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001617.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001717.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001817.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001917.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' After this line, seventeen statements and 153 numeric values have been built.
        strsql = strsql & " AND DIV = 17;"

        ' Row 18 reads J000118, J001018 and J001118 through J001918 for DIV = 18.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' No length check is made on J000118's text here, so the result of SanitizeSQL is appended
        ' at whatever length it has.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000118.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001018.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001118.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001218.Text).ToString
        ' Each box is parsed on its own, so row 18's J001318 may hold a fraction while row 17's
        ' J001317 holds a whole number, and neither affects the other.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001318.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001418.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001518.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001618.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001718.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001818.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001918.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' The closing semicolon keeps DIV = 18 apart from the next block's UPDATE, which begins
        ' immediately after it.
        strsql = strsql & " AND DIV = 18;"

        ' Row 19: controls ending in 19, e.g. J001219 goes to column J0012 of DIV = 19.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The suffix 19 also matches the last numeric column, J0019. J001919 is simply row 19's
        ' J0019 box, not a special case.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000119.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001019.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001119.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001219.Text).ToString
        ' "  -7  " with spaces on both sides parses to -7, because white space is allowed before
        ' the sign and after the digits.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001319.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001419.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001519.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001619.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001719.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001819.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001919.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Nineteen statements are complete. None has been sent anywhere yet, since the method only
        ' concatenates.
        strsql = strsql & " AND DIV = 19;"

        ' Row 20: controls ending in 20, e.g. J001420 goes to column J0014 of DIV = 20.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' A third of the way through: rows 1 to 20 read 220 of the 660 controls used by the
        ' method.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000120.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001020.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001120.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001220.Text).ToString
        ' Decimal does not keep leading zeros, so "007" is written as 7.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001320.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001420.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001520.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001620.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001720.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001820.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001920.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Twenty statements are complete, and forty remain, DIV = 21 through DIV = 60.
        strsql = strsql & " AND DIV = 20;"

        ' Row 21: controls ending in 21, e.g. J001321 goes to column J0013 of DIV = 21.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' There is no check that a row's two text boxes are filled or that they differ; each box
        ' is read once and appended.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000121.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001021.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001121.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001221.Text).ToString
        ' ToString writes J001321 using the current culture's decimal mark, the same mark that
        ' Parse read.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001321.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001421.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001521.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001621.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001721.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001821.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001921.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' The WHERE clause ends with the DIV condition, so the text from here to the semicolon
        ' tells which of the sixty rows this statement targets.
        strsql = strsql & " AND DIV = 21;"

        ' Row 22: controls ending in 22, e.g. J001922 goes to column J0019 of DIV = 22.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The DIV literal moves with its block, so changing the order of blocks 2 to 60 would not
        ' change which row each one writes.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000122.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001022.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001122.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001222.Text).ToString
        ' A trailing sign applies to the whole number, so "1.5-" parses to -1.5.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001322.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001422.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001522.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001622.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001722.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001822.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001922.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Twenty-two statements, and the UPDCHK check still appears only once, in the first.
        strsql = strsql & " AND DIV = 22;"

        ' Row 23 reads J000123, J001023 and J001123 through J001923 for DIV = 23.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Between the previous block and this one, only the suffix changed from 22 to 23 in eleven
        ' names, along with the DIV literal.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000123.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001023.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001123.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001223.Text).ToString
        ' Large numbers are written in full, never in exponent form: "12345678901234567890" is
        ' written as 12345678901234567890.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001323.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001423.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001523.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001623.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001723.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001823.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001923.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Twenty-three statements are now in the string.
        strsql = strsql & " AND DIV = 23;"

        ' Row 24: controls ending in 24, e.g. J001524 goes to column J0015 of DIV = 24.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The space after SET and the comma before each later column belong to the fixed pieces
        ' such as " J0001 = '", not to the values.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000124.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001024.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001124.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001224.Text).ToString
        ' A box holding only a sign, "-", throws FormatException because no digit follows it.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001324.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001424.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001524.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001624.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001724.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001824.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001924.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' The twenty-fourth statement ends here. Each remaining statement carries 230 characters
        ' of fixed text besides its values.
        strsql = strsql & " AND DIV = 24;"

        ' Row 25: controls ending in 25, e.g. J001625 goes to column J0016 of DIV = 25.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Before this block begins, 264 controls have been read, eleven per row.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000125.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001025.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001125.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001225.Text).ToString
        ' "1,000" and "1000" both give J0013 =  1000, so two boxes typed differently can write
        ' identical text.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001325.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001425.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001525.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001625.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001725.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001825.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001925.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' This is the twenty-fifth of sixty statements. Like the others, it ends with a semicolon
        ' followed directly by the next block.
        strsql = strsql & " AND DIV = 25;"

        ' Row 26: controls ending in 26, e.g. J001726 goes to column J0017 of DIV = 26.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Row 26 reads its eleven controls in the same order as the SET list: J0001, J0010, then
        ' J0011 to J0019.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000126.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001026.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001126.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001226.Text).ToString
        ' Each Parse result is used only for ToString, so the Decimal value itself is not kept
        ' after the append.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001326.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001426.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001526.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001626.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001726.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001826.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001926.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Twenty-six statements. DIV = 26 appears nowhere else in the string, since each DIV
        ' literal is used once.
        strsql = strsql & " AND DIV = 26;"

        ' Row 27: controls ending in 27, e.g. J001827 goes to column J0018 of DIV = 27.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Row 27's statement, like those of rows 2 to 60, has no UPDCHK assignment, so running it
        ' leaves UPDCHK in this row as it was.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000127.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001027.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001127.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001227.Text).ToString
        ' "3." and "3.0" write different text, 3 and 3.0, because the second carries a scale of
        ' one digit.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001327.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001427.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001527.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001627.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001727.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001827.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001927.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Twenty-seven statements built, and 243 numeric values parsed.
        strsql = strsql & " AND DIV = 27;"

        ' Row 28 reads J000128, J001028 and J001128 through J001928 for DIV = 28.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' J000128 feeds J0001 only in the DIV = 28 statement; no box feeds more than one
        ' statement.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000128.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001028.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001128.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001228.Text).ToString
        ' A negative value follows the two spaces after the equals sign, as in J0013 =  -4; the
        ' extra space does not change the meaning.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001328.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001428.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001528.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001628.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001728.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001828.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001928.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Twenty-eight statements. Only the literal 28 sets this WHERE clause apart from row 27's.
        strsql = strsql & " AND DIV = 28;"

        ' Row 29: controls ending in 29, e.g. J001129 goes to column J0011 of DIV = 29.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The column names in the SET pieces are fixed text, so the column a box feeds depends on
        ' which piece it is appended after, not on the box's own name.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000129.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001029.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001129.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001229.Text).ToString
        ' "4.50" and "4.5" write different text, 4.50 and 4.5, even though they are equal as
        ' numbers.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001329.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001429.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001529.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001629.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001729.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001829.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001929.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' DIV = 29 closes the last block before the halfway point; rows 30 to 60 follow the same
        ' pattern.
        strsql = strsql & " AND DIV = 29;"

        ' Row 30, the halfway point: controls ending in 30 feed DIV = 30.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' After 29 blocks, strsql already holds about 6,689 characters of fixed text (9 × 229 + 20
        ' × 230, plus 28 for row 1's UPDCHK pieces), before any values.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000130.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001030.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001130.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001230.Text).ToString
        ' "99.999" is written as 99.999. No rounding is applied here, because Parse and ToString
        ' keep every digit Decimal can hold.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001330.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001430.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001530.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001630.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001730.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001830.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001930.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Thirty statements are in the string, so half of the sixty rows are done.
        strsql = strsql & " AND DIV = 30;"

        ' Row 31: controls ending in 31, e.g. J001431 goes to column J0014 of DIV = 31.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' From here on, the blocks read boxes with suffixes 31 to 60; none of them reads a box
        ' from the first half.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000131.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001031.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001131.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001231.Text).ToString
        ' Under a culture that uses '.' for groups and ',' as the decimal mark, "2.5" gives 25,
        ' because the point is read as a group separator.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001331.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001431.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001531.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001631.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001731.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001831.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001931.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Thirty-one statements. Each remaining block repeats the same four key conditions before
        ' DIV.
        strsql = strsql & " AND DIV = 31;"

        ' Row 32: controls ending in 32, e.g. J001232 goes to column J0012 of DIV = 32.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The J0001 value is always quoted, so a result made only of digits is still written as
        ' text; for example, a returned 12 becomes '12'.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000132.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001032.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001132.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001232.Text).ToString
        ' Leading zeros are removed even when a sign is present, so "-0003" is written as -3.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001332.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001432.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001532.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001632.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001732.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001832.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001932.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Thirty-two statements built, and 288 numeric values parsed.
        strsql = strsql & " AND DIV = 32;"

        ' Row 33 reads J000133, J001033 and J001133 through J001933 for DIV = 33.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' An exception in this block leaves rows 1 to 32 built but never returned. The method
        ' gives back either all sixty statements or nothing.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000133.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001033.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001133.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001233.Text).ToString
        ' ".0" is written as 0.0: the value is zero, but its one-digit scale is kept.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001333.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001433.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001533.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001633.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001733.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001833.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001933.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Thirty-three statements end here, each with exactly one WHERE and one semicolon.
        strsql = strsql & " AND DIV = 33;"

        ' Row 34: controls ending in 34, e.g. J001334 goes to column J0013 of DIV = 34.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' No value from row 33 carries over into row 34; the only state that runs from one block
        ' to the next is strsql itself.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000134.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001034.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001134.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001234.Text).ToString
        ' Two signs together, as in "+-3", throw FormatException.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001334.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001434.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001534.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001634.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001734.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001834.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001934.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Thirty-four statements, with twenty-six remaining.
        strsql = strsql & " AND DIV = 34;"

        ' Row 35: controls ending in 35, e.g. J001535 goes to column J0015 of DIV = 35.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' In every control name, the column digits come before the row digits, so J001035 is
        ' column J0010 of row 35.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000135.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001035.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001135.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001235.Text).ToString
        ' Parse and ToString use the same culture's decimal mark, so under a culture with '.' as
        ' the decimal mark, "12.5" is written back as 12.5.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001335.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001435.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001535.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001635.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001735.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001835.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001935.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Thirty-five statements and 315 numeric values so far.
        strsql = strsql & " AND DIV = 35;"

        ' Row 36: controls ending in 36, e.g. J001636 goes to column J0016 of DIV = 36.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Because every block repeats the key text, the finished string contains sixty copies of
        ' the NENDO value, one per statement.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000136.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001036.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001136.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001236.Text).ToString
        ' "0.001" is written as 0.001; small values keep their leading zero and all their digits.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001336.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001436.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001536.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001636.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001736.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001836.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001936.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Thirty-six statements end here.
        strsql = strsql & " AND DIV = 36;"

        ' Row 37: controls ending in 37, e.g. J001737 goes to column J0017 of DIV = 37.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The gupdchk token appears only in the first statement, so this block's text is the same
        ' whatever the token holds.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000137.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001037.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001137.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001237.Text).ToString
        ' Decimal.ToString adds no plus sign and no group separators. Each written value has only
        ' digits, an optional leading minus and an optional decimal mark.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001337.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001437.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001537.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001637.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001737.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001837.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001937.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Thirty-seven statements.
        strsql = strsql & " AND DIV = 37;"

        ' Row 38 reads J000138, J001038 and J001138 through J001938 for DIV = 38.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The suffix 38 appears in all eleven control names of this block and in DIV = 38 below.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000138.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001038.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001138.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001238.Text).ToString
        ' "2.50" and "2.500" are written as 2.50 and 2.500; the extra zero is kept, not trimmed.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001338.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001438.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001538.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001638.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001738.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001838.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001938.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Thirty-eight statements built.
        strsql = strsql & " AND DIV = 38;"

        ' Row 39: controls ending in 39, e.g. J001839 goes to column J0018 of DIV = 39.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Row 39's text boxes are read before any of its numeric boxes, matching the order of the
        ' SET list.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000139.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001039.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001139.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001239.Text).ToString
        ' "1. " with a space after the point parses to 1, because trailing white space is allowed.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001339.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001439.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001539.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001639.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001739.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001839.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001939.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Thirty-nine statements, and 351 numeric values parsed.
        strsql = strsql & " AND DIV = 39;"

        ' Row 40: controls ending in 40, e.g. J001940 goes to column J0019 of DIV = 40.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Two thirds of the way: rows 1 to 40 read 440 of the 660 controls.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000140.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001040.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001140.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001240.Text).ToString
        ' A box holding only "." throws FormatException because it contains no digit.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001340.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001440.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001540.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001640.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001740.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001840.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001940.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Forty statements are complete; the last twenty, DIV = 41 to 60, follow.
        strsql = strsql & " AND DIV = 40;"

        ' Row 41: controls ending in 41, e.g. J001141 goes to column J0011 of DIV = 41.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Every block repeats "UPDATE JISY08F221 SET ", so the table name appears sixty times in
        ' the returned string.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000141.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001041.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001141.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001241.Text).ToString
        ' Values are not range-checked beyond what Decimal can hold, so "-999999" is written as it
        ' is.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001341.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001441.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001541.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001641.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001741.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001841.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001941.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Forty-one statements.
        strsql = strsql & " AND DIV = 41;"

        ' Row 42: controls ending in 42, e.g. J001242 goes to column J0012 of DIV = 42.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' If SanitizeSQL throws, the build stops here just as it does when a Parse fails.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000142.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001042.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001142.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001242.Text).ToString
        ' "00.50" is written as 0.50: the leading zeros before the point collapse to one, and the
        ' scale stays.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001342.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001442.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001542.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001642.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001742.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001842.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001942.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Forty-two statements, and 378 numeric values.
        strsql = strsql & " AND DIV = 42;"

        ' Row 43 reads J000143, J001043 and J001143 through J001943 for DIV = 43.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' J000143 and J001043 feed this row's two quoted columns; the other nine boxes are
        ' numeric.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000143.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001043.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001143.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001243.Text).ToString
        ' "1_000" with an underscore throws FormatException; the only character skipped between
        ' digits is the culture's group separator.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001343.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001443.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001543.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001643.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001743.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001843.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001943.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Forty-three statements end here.
        strsql = strsql & " AND DIV = 43;"

        ' Row 44: controls ending in 44, e.g. J001344 goes to column J0013 of DIV = 44.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' UPDATE adds no row, so row 44's values are stored only if a row with DIV = 44 already
        ' exists under the key.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000144.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001044.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001144.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001244.Text).ToString
        ' "5" followed by a carriage return and line feed still parses, because those characters
        ' count as trailing white space.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001344.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001444.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001544.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001644.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001744.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001844.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001944.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Forty-four statements.
        strsql = strsql & " AND DIV = 44;"

        ' Row 45: controls ending in 45, e.g. J001445 goes to column J0014 of DIV = 45.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Three quarters of the way: 45 blocks and 495 controls read.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000145.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001045.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001145.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001245.Text).ToString
        ' "10." gives 10, and "10.0" gives 10.0.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001345.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001445.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001545.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001645.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001745.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001845.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001945.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Forty-five statements end here, and fifteen remain.
        strsql = strsql & " AND DIV = 45;"

        ' Row 46: controls ending in 46, e.g. J001546 goes to column J0015 of DIV = 46.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Row 46 reads the same eleven column positions as every other block; its J0001 box is
        ' J000146 and its J0010 box is J001046.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000146.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001046.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001146.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001246.Text).ToString
        ' "123456.789012" is written with all six of its decimals.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001346.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001446.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001546.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001646.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001746.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001846.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001946.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Forty-six statements.
        strsql = strsql & " AND DIV = 46;"

        ' Row 47: controls ending in 47, e.g. J001647 goes to column J0016 of DIV = 47.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Row 47's J0001 value does not depend on row 46's; the same text typed in both boxes is
        ' simply written twice, once for each DIV.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000147.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001047.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001147.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001247.Text).ToString
        ' "5e0" throws even though it equals 5, because exponent notation is rejected whatever its
        ' value.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001347.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001447.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001547.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001647.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001747.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001847.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001947.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Forty-seven statements, and 423 numeric values.
        strsql = strsql & " AND DIV = 47;"

        ' Row 48 reads J000148, J001048 and J001148 through J001948 for DIV = 48.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The number 48 appears in twelve places in this block: the eleven control names and DIV =
        ' 48 below.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000148.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001048.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001148.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001248.Text).ToString
        ' "7-" and "-7" both write -7, so the two sign positions produce the same column text.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001348.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001448.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001548.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001648.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001748.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001848.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001948.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Forty-eight statements end here.
        strsql = strsql & " AND DIV = 48;"

        ' Row 49: controls ending in 49, e.g. J001749 goes to column J0017 of DIV = 49.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The same typed digits end up differently in the two kinds of column: quoted text in
        ' J0001, and a bare number in J0011.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000149.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001049.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001149.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001249.Text).ToString
        ' "3.14159265358979" is written with all fourteen decimals, because Decimal holds them
        ' exactly.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001349.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001449.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001549.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001649.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001749.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001849.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001949.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Forty-nine statements complete.
        strsql = strsql & " AND DIV = 49;"

        ' Row 50: controls ending in 50, e.g. J001850 goes to column J0018 of DIV = 50.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Before this line, 49 blocks and 539 controls have been read.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000150.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001050.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001150.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001250.Text).ToString
        ' " 0 " parses to 0 and is written as 0.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001350.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001450.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001550.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001650.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001750.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001850.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001950.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fifty statements, and 450 numeric values parsed.
        strsql = strsql & " AND DIV = 50;"

        ' Row 51: controls ending in 51, e.g. J001951 goes to column J0019 of DIV = 51.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Like rows 2 to 50, this block adds seventeen pieces to strsql.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000151.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001051.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001151.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001251.Text).ToString
        ' ToString adds no group separators, so "1000000" is written as 1000000.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001351.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001451.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001551.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001651.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001751.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001851.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001951.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fifty-one statements end here.
        strsql = strsql & " AND DIV = 51;"

        ' Row 52: controls ending in 52, e.g. J001152 goes to column J0011 of DIV = 52.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' If this statement's WHERE matches no row, the DIV = 52 values are simply not stored; the
        ' other fifty-nine statements are not affected by that.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000152.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001052.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001152.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001252.Text).ToString
        ' "-12.0" keeps its scale and is written as -12.0.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001352.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001452.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001552.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001652.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001752.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001852.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001952.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fifty-two statements, with eight remaining.
        strsql = strsql & " AND DIV = 52;"

        ' Row 53 reads J000153, J001053 and J001153 through J001953 for DIV = 53.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Besides the key fields, this block's only inputs are J000153, J001053 and its nine
        ' numeric boxes.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000153.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001053.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001153.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001253.Text).ToString
        ' Hexadecimal text such as "0x1F" throws FormatException; only decimal digits are read.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001353.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001453.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001553.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001653.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001753.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001853.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001953.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fifty-three statements.
        strsql = strsql & " AND DIV = 53;"

        ' Row 54: controls ending in 54, e.g. J001254 goes to column J0012 of DIV = 54.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' By this point every earlier block has already converted its boxes, so only the boxes of
        ' rows 54 to 60 are left to parse.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000154.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001054.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001154.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001254.Text).ToString
        ' "1/2" throws FormatException, so a fraction has to be typed in decimal form, such as
        ' 0.5.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001354.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001454.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001554.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001654.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001754.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001854.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001954.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fifty-four statements, and 486 numeric values.
        strsql = strsql & " AND DIV = 54;"

        ' Row 55: controls ending in 55, e.g. J001355 goes to column J0013 of DIV = 55.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Row 55 adds its eleven assignments to the same running string; strsql is never reset
        ' between blocks.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000155.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001055.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001155.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001255.Text).ToString
        ' "NaN" and "Infinity" throw FormatException, because Decimal has no such values.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001355.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001455.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001555.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001655.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001755.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001855.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001955.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fifty-five statements end here.
        strsql = strsql & " AND DIV = 55;"

        ' Row 56: controls ending in 56, e.g. J001456 goes to column J0014 of DIV = 56.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' The WHERE pieces read the same three page fields as in every block; gupdchk is not read
        ' after the first statement.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000156.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001056.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001156.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001256.Text).ToString
        ' "0.0000001" is written as 0.0000001, never in exponent form.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001356.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001456.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001556.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001656.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001756.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001856.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001956.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fifty-six statements.
        strsql = strsql & " AND DIV = 56;"

        ' Row 57: controls ending in 57, e.g. J001557 goes to column J0015 of DIV = 57.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Four blocks remain; rows 57 to 60 follow the same pattern, with the suffix and the DIV
        ' literal going up by one each time.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000157.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001057.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001157.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001257.Text).ToString
        ' "12 34" throws FormatException, because white space is allowed only before and after the
        ' number.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001357.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001457.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001557.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001657.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001757.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001857.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001957.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fifty-seven statements, and 513 numeric values parsed.
        strsql = strsql & " AND DIV = 57;"

        ' Row 58 reads J000158, J001058 and J001158 through J001958 for DIV = 58.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' Row 58's two text values are the 115th and 116th SanitizeSQL calls of the method.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000158.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001058.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001158.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001258.Text).ToString
        ' "+.5" is written as 0.5, with the plus sign dropped and the zero added.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001358.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001458.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001558.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001658.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001758.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001858.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001958.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fifty-eight statements end here.
        strsql = strsql & " AND DIV = 58;"

        ' Row 59: controls ending in 59, e.g. J001659 goes to column J0016 of DIV = 59.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' This is the second-to-last block; after it, only row 60's eleven boxes remain to be
        ' read.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000159.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001059.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001159.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001259.Text).ToString
        ' "0.1" is written as exactly 0.1, because Decimal stores base-ten digits and no binary
        ' rounding enters the text.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001359.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001459.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001559.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001659.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001759.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001859.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001959.Text).ToString

        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' Fifty-nine statements, and 531 numeric values.
        strsql = strsql & " AND DIV = 59;"

        ' Row 60, the last one. A sixty-first row would need its own block here, with controls
        ' ending in 61 and DIV = 61.
        strsql = strsql & "UPDATE JISY08F221 SET "
        ' These are the last two text values; after them, only nine Parse calls stand between the
        ' method and its return.
        strsql = strsql & " J0001 = '" & TALBETRA.cm.SanitizeSQL(Me.J000160.Text) & "'"
        strsql = strsql & ",J0010 = '" & TALBETRA.cm.SanitizeSQL(Me.J001060.Text) & "'"
        strsql = strsql & ",J0011 =  " & System.Decimal.Parse(Me.J001160.Text).ToString
        strsql = strsql & ",J0012 =  " & System.Decimal.Parse(Me.J001260.Text).ToString
        ' "1,000,000.00" becomes 1000000.00, with the group separators gone and the two-digit
        ' scale kept.
        strsql = strsql & ",J0013 =  " & System.Decimal.Parse(Me.J001360.Text).ToString
        strsql = strsql & ",J0014 =  " & System.Decimal.Parse(Me.J001460.Text).ToString
        strsql = strsql & ",J0015 =  " & System.Decimal.Parse(Me.J001560.Text).ToString
        strsql = strsql & ",J0016 =  " & System.Decimal.Parse(Me.J001660.Text).ToString
        strsql = strsql & ",J0017 =  " & System.Decimal.Parse(Me.J001760.Text).ToString
        strsql = strsql & ",J0018 =  " & System.Decimal.Parse(Me.J001860.Text).ToString
        strsql = strsql & ",J0019 =  " & System.Decimal.Parse(Me.J001960.Text).ToString

        ' The key pieces of the sixtieth statement match those of the first, which is what ties
        ' all sixty rows to the same NENDO, TCD and HCD.
        strsql = strsql & "  where NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "'"
        strsql = strsql & "   and   TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "   and   HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strsql = strsql & "  and   HCD between 001 and 887"
        ' The final statement also ends in a semicolon, so the returned text always ends with ";"
        ' and has no trailing space.
        strsql = strsql & " AND DIV = 60;"

        ' Reached only when all 540 numeric boxes parsed. The string holds sixty statements, the
        ' first guarded by UPDCHK, and nothing has been sent to the database yet.
        Return strsql
    End Function
End Class
