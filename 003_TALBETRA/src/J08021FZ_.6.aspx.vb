' Turns the values typed into a page's grid of text boxes into one SQL text aimed at 36 rows of
' JISY09F21B. The boxes are read row by row, and each piece is appended to a single local string.
' The rows are picked by the page-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, together
' with a DIV number written into the text. gupdchk supplies the new and the expected change stamp.
' Those page values and every box must be filled before Sql_Update_Set_01 runs, because it reads
' them directly and keeps no state of its own between calls.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Drawing.Imaging

Partial Public Class J08021FZ画
	Inherits System.Web.UI.Page

	''' <summary>
	''' Builds one text batch of 36 UPDATE statements on JISY09F21B, one for each report row on the
	''' page, each closed by a semicolon. Every statement uses the same NENDO, TCD and HCD condition
	''' and differs only in its DIV value and in the row suffix of the controls it reads. Nothing is
	''' executed here, and the returned string is the method's whole result.
	''' </summary>
	Private Function Sql_Update_Set_01() As string
		' sqlet is the only accumulator. It starts empty so the batch begins with the first UPDATE
		' keyword and no leading separator. Every later step appends with &, which in VB builds a
		' new string each time. The text grows by one piece per step until the final assignment
		' hands it back.
		Dim sqlet As string = ""
		' The keyword ends in a space and the next piece begins with another, so SET and DIVY7 are
		' separated by two spaces. Extra spaces like these, here and in the where clause, do not
		' change the SQL. They keep each appended piece from running into the one before it.
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		' Decimal.Parse throws FormatException for an empty or non-numeric box and
		' OverflowException for a value beyond the Decimal range. The batch is built in one pass
		' over 360 numeric boxes, ten per row across 36 rows. A single bad box among them means
		' the method throws and returns no text at all. Both Parse and ToString follow the current
		' thread culture, so the text relies on a culture whose decimal separator is a period.
		' Group separators, surrounding spaces and a leading sign are accepted. For example,
		' "1,250" is written as 1250, "-3" as -3, and "12.50" stays 12.50 because Decimal keeps
		' its trailing zeros.
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY701.Text).ToString
		' J0001 and J0010 are the only columns written as quoted text in each statement. Their
		' values pass through cm.SanitizeSQL before being placed between single quotes. Every
		' other column is written as a bare number from Decimal.Parse.
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
		' J0010 is quoted the same way as J0001 just above. These two boxes are not parsed, so
		' unlike the ten numeric boxes in the statement they never raise a FormatException here.
		' Whatever cm.SanitizeSQL returns is placed between the quotes as returned.
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
		' J0011 to J0019 are nine numeric columns. Each takes its box from the control that shares
		' its first five characters, followed by the two-digit row suffix. For example, J001503
		' feeds J0015 for row 03, which this table maps to DIV 3.
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString
		' Each numeric column after the first is appended with a leading comma, which is why
		' DIVY7, the first column after SET, has none. For a box holding 42 this line adds ",J0012
		' =  42", with the two spaces after the equals sign coming from the literal.
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString
		' Boxes are read strictly in the order of these steps, so the first box that fails to
		' parse stops the method before any box after it is read. For example, a bad J001301 means
		' J001401 onward and every box of the 35 later rows is never read.
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString
		' Parse uses the Number style, which allows a trailing sign but no exponent and no
		' parentheses. So "5-" becomes -5, while "1E3" or "(5)" throws FormatException even though
		' each reads as a number.
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString
		' Only ASCII digits are accepted. A box holding full-width digits fails Parse, and so does
		' a box holding nothing but spaces.
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString
		' Leading zeros do not survive the round trip through Decimal. A box holding "007" is
		' written as 7.
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString
		' ToString with no argument uses the general format, so a parsed value never gains group
		' separators on the way back out. A value of 1250 is written as 1250, with no comma that
		' could be read as the start of the next column.
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString
		' Negative values keep their sign in the text. "-3" gives ",J0018 =  -3", which SQL reads
		' as a negative literal, and "0" gives 0.
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString
		' J0019 is the last numeric column. After it, only the first statement adds the UPDCHK
		' assignment, so the second and later statements go straight from J0019 to the where
		' clause.
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString
		' The value written here is gupdchk(0), and the condition further down compares against
		' gupdchk(1), so gupdchk must hold at least two elements before this method is called.
		' Only the DIV 1 row has its UPDCHK replaced. Rows for every other DIV keep whatever stamp
		' they already held, because no later statement assigns UPDCHK.
		sqlet = sqlet & ",UPDCHK = '" & gupdchk(0) & "'"
		' NENDO is compared as a quoted string, while TCD and HCD are written as bare numbers from
		' ToString. The range test applies to the same HCD value in all 36 statements. For an HCD
		' outside 300 to 887, every statement matches no row and nothing changes, with no error
		' from the text. For example, an HCD of 250 leaves all 36 rows untouched, including the
		' stamped DIV 1 row.
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Only this first statement, for DIV 1, carries the change-stamp condition. If the stored
		' UPDCHK no longer equals gupdchk(1), this statement matches no row and writes nothing.
		' The 35 statements after it have no stamp condition, so Data_Update refuses the whole
		' save when DIV 1 does not then hold gupdchk(0). The batch text itself raises no error for
		' it.
		sqlet = sqlet & " AND UPDCHK = '" & gupdchk(1) & "'"
		' DIV picks which report row this statement writes. The semicolon ends the statement so
		' the next UPDATE can follow directly in the same string. Without it, the two statements
		' would run together into one invalid statement.
		sqlet = sqlet & " AND DIV = 1;"
		' Each statement from here on repeats the shape of the first but has no UPDCHK assignment
		' and no stamp condition. The suffix 02 on every control name selects the boxes for the
		' second report row. Changing a column list must be repeated in all 36 statements, because
		' each one is written out separately.
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		' This second statement is appended directly after "DIV = 1;" with no space between them,
		' giving "...DIV = 1;UPDATE JISY09F21B SET  DIVY7 = ...". The semicolon alone separates
		' the two statements.
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY702.Text).ToString
		' Row 02 reads the same twelve kinds of box as row 01, with the suffix changed from 01 to
		' 02. J000102 is one of 72 boxes in the batch, two per row, that are passed to
		' cm.SanitizeSQL instead of Decimal.Parse.
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
		' The quotes are literal text around the returned value, so this column always receives a
		' string literal. A box holding 12 is written as '12', not as the number 12.
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
		' Nothing in the code checks the suffix. A step that points at a box with the wrong suffix
		' still builds a valid statement, and it stores another row's value without any error.
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString
		' This where clause is built from the same literals and page values as the first one, so
		' all 36 statements aim at one NENDO, TCD and HCD and differ only in DIV. gﾈﾝﾄﾞ,
		' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read again for every statement rather than once.
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' No AND UPDCHK condition comes before DIV = 2. This statement updates its row whatever
		' stamp that row currently holds.
		sqlet = sqlet & " AND DIV = 2;"
		' This is the third statement, for row suffix 03. From here to suffix 09 the DIV written
		' equals the suffix number, so this block ends with DIV = 3.
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		' Dropping group separators keeps the SET list intact. A comma left inside a number would
		' be read as the separator before the next column, so "1,250.5" has to arrive as 1250.5
		' for the statement to keep its twelve assignments.
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY703.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
		' Values with many decimal places keep them. "0.125" is written as 0.125, and how many
		' places the column stores is decided by the database, not here.
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001103.Text).ToString
		' A leading plus sign is accepted and not written back. "+8" becomes 8.
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001203.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001303.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001403.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001503.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001603.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001703.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001803.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001903.Text).ToString
		' HCD between 300 and 887 includes both ends. An HCD of exactly 300 or exactly 887 passes
		' the range test, so with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at 887 this row is still updated.
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 3;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		' DIVY704 is read first for row 04. Because DIVY7 has no leading comma, putting another
		' column in front of it would also mean moving the comma. Otherwise the SET list would
		' begin with a comma and the statement would not be valid SQL.
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY704.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 4;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		' Row 05's DIVY7 box is read before its J0001 box. If several of its boxes are bad, the
		' FormatException comes from the first parsed box in this order, and the quoted columns
		' are never the source of it.
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY705.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001105.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001205.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001305.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001405.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001505.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001605.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001705.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001805.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001905.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 5;"
		' Each block after the first makes 15 appends: the UPDATE keyword, twelve columns, the
		' where clause and the DIV step. The first block makes 17, adding the UPDCHK assignment
		' and the stamp test. The whole batch is therefore built in 17 + 35 × 15 = 542 appends.
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY706.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001106.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001206.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001306.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001406.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001506.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001606.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001706.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001806.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001906.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Suffix 06 ends with DIV 6, still inside the first group, where DIV and suffix agree.
		sqlet = sqlet & " AND DIV = 6;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY707.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001107.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001207.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001307.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001407.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001507.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001607.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001707.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001807.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001907.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 7;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		' Each block's box names and its DIV literal are typed separately. Editing one without the
		' other pairs a row's boxes with a different DIV, and the code raises no error for it.
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY708.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001108.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001208.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001308.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001408.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001508.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001608.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001708.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001808.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001908.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 8;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		' DIVY709 feeds the row with DIV 9, the last row whose DIV equals its suffix.
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY709.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001109.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001209.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001309.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001409.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001509.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001609.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001709.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001809.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001909.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' After this semicolon the text holds nine complete statements, for DIV 1 to 9.
		sqlet = sqlet & " AND DIV = 9;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY710.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001110.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001210.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001310.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001410.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001510.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001610.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001710.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001810.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001910.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' From here the DIV numbers stop following the control suffixes. Suffixes 01 to 09 map to
		' DIV 1 to 9, suffixes 10 to 18 to DIV 16 to 24, suffixes 19 to 27 to DIV 31 to 39, and
		' suffixes 28 to 36 to DIV 46 to 54. Here suffix 10 goes to DIV 16, not 10. A changed or
		' added row must take its DIV from this table rather than from the suffix.
		sqlet = sqlet & " AND DIV = 16;"
		' The DIV for any suffix s is 15 × ((s − 1) \ 9) + ((s − 1) Mod 9) + 1. For suffix 11
		' here, (10 \ 9) = 1 and (10 Mod 9) + 1 = 2, giving 15 + 2 = 17. That matches the DIV that
		' closes this statement.
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY711.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001111.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001211.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001311.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001411.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001511.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001611.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001711.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001811.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001911.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 17;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY712.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001112.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001212.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001312.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001412.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001512.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001612.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001712.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001812.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001912.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 18;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY713.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001113.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001213.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001313.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001413.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001513.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001613.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001713.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001813.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001913.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 19;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY714.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001114.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001214.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001314.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001414.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001514.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001614.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001714.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001814.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001914.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 20;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		' Row 15's boxes are parsed with the same rules as every other row. No row has its own
		' range check, so any value Decimal accepts is written as it stands.
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY715.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001115.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001215.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001315.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001415.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001515.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001615.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001715.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001815.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001915.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Suffix 15 gives (14 \ 9) = 1 and (14 Mod 9) + 1 = 6, so DIV = 15 + 6 = 21.
		sqlet = sqlet & " AND DIV = 21;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY716.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001116.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001216.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001316.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001416.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001516.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001616.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001716.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001816.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001916.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 22;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY717.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001117.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001217.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001317.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001417.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001517.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001617.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001717.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001817.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001917.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 23;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY718.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001118.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001218.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001318.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001418.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001518.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001618.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001718.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001818.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001918.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Suffix 18 gives 15 × 1 + 9 = 24, which closes the second group. The text now holds 18
		' statements.
		sqlet = sqlet & " AND DIV = 24;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY719.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001119.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001219.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001319.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001419.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001519.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001619.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001719.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001819.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001919.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Suffix 19 starts the third group of nine rows, at DIV 31. DIV 25 to 30 are never written
		' by this batch.
		sqlet = sqlet & " AND DIV = 31;"
		' This block reads suffix 20. (19 \ 9) = 2 and (19 Mod 9) + 1 = 2, so its DIV is 30 + 2 =
		' 32, as at the end of this statement.
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY720.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001120.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001220.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001320.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001420.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001520.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001620.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001720.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001820.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001920.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 32;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY721.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001121.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001221.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001321.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001421.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001521.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001621.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001721.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001821.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001921.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 33;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY722.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001122.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001222.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001322.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001422.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001522.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001622.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001722.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001822.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001922.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Suffix 23 gives 15 × 2 + 5 = 35. After this semicolon 23 statements are in the text.
		sqlet = sqlet & " AND DIV = 34;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY723.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001123.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001223.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001323.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001423.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001523.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001623.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001723.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001823.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001923.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 35;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY724.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001124.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001224.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001324.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001424.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001524.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001624.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001724.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001824.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001924.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 36;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY725.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001125.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001225.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001325.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001425.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001525.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001625.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001725.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001825.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001925.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Suffix 26 gives 15 × 2 + 8 = 38.
		sqlet = sqlet & " AND DIV = 37;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY726.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001126.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001226.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001326.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001426.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001526.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001626.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001726.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001826.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001926.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 38;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY727.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001127.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001227.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001327.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001427.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001527.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001627.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001727.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001827.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001927.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Suffix 27 ends the third group at 15 × 2 + 9 = 39, after 27 statements.
		sqlet = sqlet & " AND DIV = 39;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY728.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Suffix 28 starts the last group of nine rows, at DIV 46. DIV 40 to 45 are never written,
		' and the final statement, for suffix 36, is DIV 54.
		sqlet = sqlet & " AND DIV = 46;"
		' Suffix 29 gives (28 \ 9) = 3 and (28 Mod 9) + 1 = 2, so DIV = 45 + 2 = 47.
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY729.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001129.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001229.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001329.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001429.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001529.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001629.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001729.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001829.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001929.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 47;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		' Boxes ending in 30 feed DIV 48, because 15 × 3 + 3 = 48.
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY730.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001130.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001230.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001330.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001430.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001530.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001630.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001730.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001830.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001930.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 48;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY731.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001131.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001231.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001331.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001431.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001531.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001631.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001731.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001831.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001931.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Suffix 31 gives 15 × 3 + 4 = 49.
		sqlet = sqlet & " AND DIV = 49;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY732.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001132.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001232.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001332.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001432.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001532.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001632.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001732.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001832.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001932.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 50;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY733.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001133.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001233.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001333.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001433.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001533.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001633.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001733.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001833.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001933.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 51;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY734.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001134.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001234.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001334.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001434.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001534.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001634.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001734.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001834.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001934.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		sqlet = sqlet & " AND DIV = 52;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY735.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001135.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001235.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001335.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001435.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001535.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001635.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001735.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001835.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001935.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Suffix 35 gives DIV 53, and one statement remains to be appended.
		sqlet = sqlet & " AND DIV = 53;"
		sqlet = sqlet & "UPDATE JISY09F21B SET "
		' The last row reads the boxes with suffix 36, the highest suffix the method uses. A box
		' here that fails Parse still discards the 35 statements already built, since sqlet is
		' local and is returned only at the end.
		sqlet = sqlet & " DIVY7 =  " & Decimal.Parse(DIVY736.Text).ToString
		sqlet = sqlet & ",J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
		sqlet = sqlet & ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"
		sqlet = sqlet & ",J0011 =  " & Decimal.Parse(J001136.Text).ToString
		sqlet = sqlet & ",J0012 =  " & Decimal.Parse(J001236.Text).ToString
		sqlet = sqlet & ",J0013 =  " & Decimal.Parse(J001336.Text).ToString
		sqlet = sqlet & ",J0014 =  " & Decimal.Parse(J001436.Text).ToString
		sqlet = sqlet & ",J0015 =  " & Decimal.Parse(J001536.Text).ToString
		sqlet = sqlet & ",J0016 =  " & Decimal.Parse(J001636.Text).ToString
		sqlet = sqlet & ",J0017 =  " & Decimal.Parse(J001736.Text).ToString
		sqlet = sqlet & ",J0018 =  " & Decimal.Parse(J001836.Text).ToString
		sqlet = sqlet & ",J0019 =  " & Decimal.Parse(J001936.Text).ToString
		sqlet = sqlet & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
			"   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
			"   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
			"  and   HCD between 300 and 887"
		' Suffix 36 gives (35 \ 9) = 3 and (35 Mod 9) + 1 = 9, so DIV = 54, the highest DIV in the
		' batch. This is the last append, and sqlet now holds the full text.
		sqlet = sqlet & " AND DIV = 54;"
		' Assigning to the function name sets the return value. The string holds 36 statements,
		' each writing the same 12 columns: DIVY7, J0001, J0010, and J0011 to J0019. The final
		' statement also ends with a semicolon, so any text appended after it starts a new
		' statement.
		Sql_Update_Set_01 = sqlet
	End Function
End Class
