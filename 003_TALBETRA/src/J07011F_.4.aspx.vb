' Turns the sixty-row entry grid of this page into one batch of SQL for table JISY08F121.
' Sql_Update_Set_01 reads two text boxes and ten number boxes for every screen row, plus a
' checkbox on twenty-four of the rows. It appends one UPDATE per DIV value to a single local
' string and returns that string. The page fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ select
' the target rows in every statement, and gupdchk(0) and gupdchk(1) feed the first statement's
' stamp, so all five must hold their values before the call. The method sends nothing to the
' database. It only builds the text, and an unparsable number box ends it with an exception
' instead of a string.
Partial Public Class J07011F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one string holding sixty UPDATE statements on JISY08F121, one for each DIV value from
    ''' 1 to 60, each ended by a semicolon. Every statement is limited to the year in gﾈﾝﾄﾞ, the
    ''' prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The statements only change
    ''' rows that already exist. A DIV with no stored row is simply not touched, and nothing is
    ''' inserted. The control for column JNNNN on row RR is named JNNNN followed by RR as two
    ''' digits. For example, column J0011 on row 5 is read from J001105, and column J0161 on row 60
    ''' from J016160. Only the rows starting at 7, 13, 22, 28, 37, 43, 52 and 58, three at a time,
    ''' also write 入力フラグ. Adding, moving or renumbering a row means keeping the control suffix, the
    ''' checkbox suffix and the DIV value in step. The table name and key clause repeat in every
    ''' block, so a change to either has to be made sixty times.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' The text only grows and is handed back whole at the end. If any step throws, no partial
        ' batch is returned to the caller.
        Dim rtn As String = ""

        ' Every fragment starts with a space or a comma because the pieces are joined with no
        ' separator. "SET " followed by " J0001" keeps the keyword and the first column apart.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' The two text columns, J0001 and J0010, are passed through cm.SanitizeSQL and wrapped in
        ' single quotes. The numeric columns that follow are written without quotes.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000101.Text) & "'"
        ' J0010 is the second and last quoted column in each block. A new text column placed here
        ' would need the same treatment, quotes plus cm.SanitizeSQL, because the numeric route
        ' used below throws on anything that does not read as a number.
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001001.Text) & "'"
        ' Numeric columns are rebuilt rather than copied as typed. Decimal.Parse turns the box
        ' text into a number and ToString writes that number back, so only digits, a sign and a
        ' decimal separator reach the SQL. Under a culture that uses a comma for thousands and a
        ' period for decimals, " 1,234.50 " parses to 1234.50 and is written as 1234.50, keeping
        ' its two decimal places. A trailing sign is also accepted, so "5-" is written as -5. An
        ' empty or non-numeric box makes Decimal.Parse throw a FormatException. A value beyond the
        ' Decimal range of about 7.9 × 10^28 throws an OverflowException. Either way, one bad box
        ' anywhere in the sixty rows stops the whole batch from being built. Both the parse and
        ' ToString follow the thread's current culture, so the separators accepted and written out
        ' are those of that culture.
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001101.Text).ToString
        ' Decimal keeps the scale the user typed. Under a culture whose decimal separator is a
        ' period, a box holding 3.10 is written as 3.10 and one holding 3 is written as 3. No
        ' rounding or padding to a fixed number of places happens on the way into the SQL.
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001201.Text).ToString
        ' A box holding only spaces also throws, because Decimal.Parse trims the spaces and then
        ' finds no digits. The default number style for Decimal.Parse accepts no currency symbol,
        ' no exponent such as 1E3 and no parentheses, so entries in any of those forms throw as
        ' well.
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001301.Text).ToString
        ' J0161 sits between J0013 and J0014 in every block. The order inside SET does not change
        ' the result, but keeping it the same in all sixty blocks lets the rows be compared line
        ' by line.
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016101.Text).ToString
        ' From J0014 to J0019 the column numbers and the control names climb together, J0014 from
        ' J001401 up to J0019 from J001901. A copy-and-edit slip therefore shows up as a column
        ' whose number differs from the first four digits of its control.
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001401.Text).ToString
        ' Joining with no separator gives text such as ",J0015 =  250". The two spaces after the
        ' equals sign are harmless to SQL and appear the same way in every numeric column of every
        ' block.
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001501.Text).ToString
        ' A negative entry such as -250 is written straight after the two spaces, giving "J0016 =
        ' -250", which SQL reads as a signed number. A minus sign typed after the digits is moved
        ' to the front by the parse and format.
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001601.Text).ToString
        ' The parses run strictly in the order of these lines. When several boxes are bad, the
        ' exception comes from the first one reached, and every box after it in the method is
        ' never read.
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001701.Text).ToString
        ' Leading zeros typed into a box disappear on the way through. The entry 007 parses to 7
        ' and is written as 7, so the stored value cannot show how the number was typed.
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001801.Text).ToString
        ' J0019 ends the column list shared by all sixty rows. Row 1 adds the stamp after it, the
        ' twenty-four flagged rows add 入力フラグ after it, and every other row goes straight on to the
        ' where clause.
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001901.Text).ToString
        ' Only the DIV 1 statement involves the concurrency stamp. It writes gupdchk(0) into
        ' UPDCHK, and the condition on the following lines lets it match only while the stored
        ' UPDCHK still equals gupdchk(1).
        rtn = rtn & ",UPDCHK = '" & Me.gupdchk(0) & "'"
        ' The year is compared as a quoted string, while the prefecture and insurer numbers are
        ' written unquoted and compared as numbers. "between 001 and 887" reads as the numbers 1
        ' and 887, since leading zeros in a numeric literal carry no meaning. With an insurer
        ' number of 0, a negative one or one of 888 and above, every statement in the batch
        ' matches no row and nothing is saved, without any error from the statement itself. The
        ' two spaces before "where" keep the clause apart from the last value, as in "J0019 =  12
        ' where".
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' When UPDCHK no longer equals gupdchk(1), this statement matches no row and row 1 keeps
        ' its old values. The statements for DIV 2 to 60 have no such condition, so Data_Update
        ' rejects the whole save when the DIV 1 row did not take gupdchk(0).
        rtn = rtn & " AND UPDCHK = '" & Me.gupdchk(1) & "'"
        ' The semicolon closes this statement so the next UPDATE can follow in the same string.
        ' Whatever runs the returned text has to accept several statements in one batch.
        rtn = rtn & " AND DIV = 1;"

        ' Rows 2 to 6 set the same twelve columns as row 1. They neither write nor check UPDCHK,
        ' and they write no entry flag.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 2 is the first block without the concurrency stamp. Its SET list holds only the
        ' twelve shared columns, and the header plus the leading space put two spaces between SET
        ' and J0001.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000102.Text) & "'"
        ' Every control in this block ends in 02. Reading J001001 here instead of J001002 would
        ' copy row 1's J0010 text into row 2 with no error, since both are valid text boxes on the
        ' page.
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001002.Text) & "'"
        ' A bad value in J001102 stops the method after the whole DIV 1 statement has already been
        ' appended. That text is discarded along with rtn, so the DIV 1 row and its UPDCHK are not
        ' sent anywhere.
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001102.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001202.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001302.Text).ToString
        ' J0161 keeps the place it has in row 1, between J0013 and J0014, and is read from
        ' J016102. Its control name follows the same rule of column number then row suffix.
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016102.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001402.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001502.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001602.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001702.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001802.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001902.Text).ToString
        ' With a prefecture of 13 and an insurer of 101, the tail added here reads "'   and   TCD
        ' =  13   and   HCD =  101  and   HCD between 001 and 887". The spacing comes from the
        ' three literal pieces joined back to back.
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' The DIV value must match the two-digit suffix of the controls read above, 02 in this
        ' block. If they differ, one screen row's entries are saved into another stored row.
        rtn = rtn & " AND DIV = 2;"

        ' Row 3 begins right after the semicolon of row 2, with no space or line break, giving
        ' "AND DIV = 2;UPDATE JISY08F121 SET". That semicolon alone separates the two statements,
        ' so dropping it from any DIV line runs two statements into one.
        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000103.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001003.Text) & "'"
        ' Row 3's number boxes all end in 03. Tab order or layout on the page plays no part,
        ' because only the control name decides which box feeds which column.
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001103.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001203.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001303.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016103.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001403.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001503.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001603.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001703.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001803.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001903.Text).ToString
        ' The key clause is rebuilt from the same three page fields in each block. Nothing between
        ' the blocks assigns those fields, so all sixty statements target one year, prefecture and
        ' insurer.
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' For rows 1 to 9 the DIV value is written as a single digit, 3 here, while the controls
        ' carry a leading zero, 03. Both refer to the same row, and only the control suffix has
        ' the zero.
        rtn = rtn & " AND DIV = 3;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        ' The sanitized text for row 4's J0001 lands between the quotes exactly as cm.SanitizeSQL
        ' returns it. Nothing in this method trims it or limits its length.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000104.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001004.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001104.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001204.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001304.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016104.Text).ToString
        ' J0014 for row 4 comes from J001404. A box left blank in any row throws here just as it
        ' does in row 1, because each of the ten numeric columns is parsed in every block without
        ' a fallback value.
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001404.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001504.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001604.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001704.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001804.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001904.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' If two blocks both ended with "AND DIV = 4", the later statement would overwrite the
        ' earlier one's values for row 4 in the same batch. The DIV that lost its block would then
        ' get no statement at all.
        rtn = rtn & " AND DIV = 4;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000105.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001005.Text) & "'"
        ' Row 5's numbers pass through the same parse and format. An entry written with thousands
        ' separators is saved without them, so the digits alone reach J0011.
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001105.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001205.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001305.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016105.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001405.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001505.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001605.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001705.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001805.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001905.Text).ToString
        ' The insurer number is tested twice. It must equal HCD and also lie between 1 and 887.
        ' For an insurer of 500 both tests pass and the equality alone picks the row, so the range
        ' only decides whether the batch can match anything.
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 5;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 6 reads J000106. Its two text columns behave like row 1's: cm.SanitizeSQL runs on
        ' each value, and the result is quoted.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000106.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001006.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001106.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001206.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001306.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016106.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001406.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001506.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001606.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001706.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001806.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001906.Text).ToString
        ' The prefecture and insurer values are written through ToString with no quotes around
        ' them. Whatever text ToString produces becomes part of the SQL as it stands, so it has to
        ' read as a number for the comparison to work.
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 6 closes the first run of six unflagged rows. The flagged group that follows is the
        ' first place where a block carries an extra SET item after J0019 other than the DIV 1
        ' stamp.
        rtn = rtn & " AND DIV = 6;"

        ' Rows 7 to 9 also set 入力フラグ, taking it from the checkboxes 入力07 to 入力09.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' The flag follows a cycle of fifteen. Counting DIV within each run of fifteen (1–15,
        ' 16–30, 31–45, 46–60), the 7th to 9th and 13th to 15th rows carry a checkbox. Row 7 is
        ' the 7th row of the first run, so it is the first flagged row.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000107.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001007.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001107.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001207.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001307.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016107.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001407.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001507.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001607.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001707.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001807.Text).ToString
        ' J0019 for row 7 comes from J001907. The flag item is appended after it, so in the
        ' flagged rows J0019 is no longer the last SET item.
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001907.Text).ToString
        ' A checked box writes 1 and an unchecked box writes 0. Rows that have no checkbox leave
        ' 入力フラグ out of their SET list entirely, so the value already stored for those rows stays
        ' as it was.
        rtn = rtn & ",入力フラグ = " & If(Me.入力07.Checked = False, 0, 1)
        ' Apart from the extra flag item, row 7 has the same key clause as the unflagged rows. The
        ' flag is a plain column assignment and plays no part in choosing the row.
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 7;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000108.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001008.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001108.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001208.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001308.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016108.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001408.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001508.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001608.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001708.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001808.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001908.Text).ToString
        ' The If operator returns the Integer 0 or 1, and the & operator turns it into the text 0
        ' or 1. With 入力08 ticked, this statement's SET list ends in ",入力フラグ = 1".
        rtn = rtn & ",入力フラグ = " & If(Me.入力08.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' DIV 8 is written as a single digit, while the text boxes and the checkbox for this row
        ' end in 08.
        rtn = rtn & " AND DIV = 8;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000109.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001009.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001109.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001209.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001309.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016109.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001409.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001509.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001609.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001709.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001809.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001909.Text).ToString
        ' Row 9 ends the first flag group of three. The checkbox numbers equal the DIV values,
        ' 入力07 to 入力09, so no separate counter for checkboxes is kept.
        rtn = rtn & ",入力フラグ = " & If(Me.入力09.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' After this statement rtn holds nine complete statements, each closed with a semicolon.
        ' Three of them write 入力フラグ and one writes UPDCHK.
        rtn = rtn & " AND DIV = 9;"

        ' Rows 10 to 12 write no entry flag.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 10 is the first row whose suffix has no leading zero, as in J000110. From here on
        ' the control suffix and the DIV value are written with the same digits, 10 and 10.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000110.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001010.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001110.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001210.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001310.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016110.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001410.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001510.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001610.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001710.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001810.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001910.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 10 is the 10th row of the first run of fifteen. Rows 10 to 12 form the short
        ' three-row gap between the two flag groups of that run.
        rtn = rtn & " AND DIV = 10;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000111.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001011.Text) & "'"
        ' J0011 for row 11 comes from J001111. Here the suffix 11 and the first digits 0011 share
        ' digits, so the last two characters alone show the row.
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001111.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001211.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001311.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016111.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001411.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001511.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001611.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001711.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001811.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001911.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' The statement for DIV 11 ends like every other one, with the number and a semicolon and
        ' no trailing space.
        rtn = rtn & " AND DIV = 11;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000112.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001012.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001112.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001212.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001312.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016112.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001412.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001512.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001612.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001712.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001812.Text).ToString
        ' Row 12 is the last unflagged row before the second flag group of the first run. Its
        ' statement has the twelve shared items and nothing after J0019.
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001912.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 12;"

        ' Rows 13 to 15 set 入力フラグ from the checkboxes 入力13 to 入力15.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 13 is the 13th row of the first run of fifteen, which is where the second flag group
        ' of that run begins.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000113.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001013.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001113.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001213.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001313.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016113.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001413.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001513.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001613.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001713.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001813.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001913.Text).ToString
        rtn = rtn & ",入力フラグ = " & If(Me.入力13.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 13;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000114.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001014.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001114.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001214.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001314.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016114.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001414.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001514.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001614.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001714.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001814.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001914.Text).ToString
        ' An unticked box is written as 0 instead of leaving the column out. Clearing 入力14 on the
        ' screen therefore resets the stored flag for DIV 14, rather than keeping the earlier
        ' value.
        rtn = rtn & ",入力フラグ = " & If(Me.入力14.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' A tick on 入力13 with 入力14 left clear gives 入力フラグ = 1 in the previous statement and 入力フラグ
        ' = 0 in this one. Each checkbox affects only its own row.
        rtn = rtn & " AND DIV = 14;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000115.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001015.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001115.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001215.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001315.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016115.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001415.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001515.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001615.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001715.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001815.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001915.Text).ToString
        ' Row 15 is the last row of the first run of fifteen and the last of its flag group. The
        ' next run starts at 16 with six unflagged rows, the same shape as rows 1 to 6.
        rtn = rtn & ",入力フラグ = " & If(Me.入力15.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' After DIV 15, rtn holds fifteen statements, six of which carry a flag item.
        rtn = rtn & " AND DIV = 15;"

        ' Rows 16 to 21 write no entry flag.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 16 takes the place of row 1 in the second run of fifteen but carries no UPDCHK. The
        ' concurrency stamp belongs to DIV 1 alone, not to the first row of each run.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000116.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001016.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001116.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001216.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001316.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016116.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001416.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001516.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001616.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001716.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001816.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001916.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' DIV 16 to 21 mirror DIV 1 to 6 in layout. Any change made to the unflagged shape has to
        ' be repeated in each such run.
        rtn = rtn & " AND DIV = 16;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000117.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001017.Text) & "'"
        ' An entry with a leading plus sign, such as +12, parses and is written as 12. A leading
        ' sign is accepted, and ToString writes no plus sign.
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001117.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001217.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001317.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016117.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001417.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001517.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001617.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001717.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001817.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001917.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 17's statement is matched only by year, prefecture, insurer and DIV. A stored row
        ' whose DIV is 17 under a different insurer is not affected.
        rtn = rtn & " AND DIV = 17;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000118.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001018.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001118.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001218.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001318.Text).ToString
        ' J0161 for row 18 comes from J016118. Keeping it between J0013 and J0014 here too lets
        ' row 18's lines be compared with row 1's line by line.
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016118.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001418.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001518.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001618.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001718.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001818.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001918.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' The semicolon here ends the statement for DIV 18, so the next UPDATE appended starts a
        ' new statement rather than extending this one.
        rtn = rtn & " AND DIV = 18;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000119.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001019.Text) & "'"
        ' Zero typed with decimals, such as 0.00, keeps its scale and is written as 0.00. The
        ' value stays zero, and only the written form differs from a plain 0.
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001119.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001219.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001319.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016119.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001419.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001519.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001619.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001719.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001819.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001919.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 19 writes no flag and no stamp. The text for this statement consists of the header,
        ' the twelve shared items, the key clause and its DIV.
        rtn = rtn & " AND DIV = 19;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000120.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001020.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001120.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001220.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001320.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016120.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001420.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001520.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001620.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001720.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001820.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001920.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Two-digit DIV values are written as they stand, 20 here, with the semicolon directly
        ' after the number.
        rtn = rtn & " AND DIV = 20;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000121.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001021.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001121.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001221.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001321.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016121.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001421.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001521.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001621.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001721.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001821.Text).ToString
        ' Row 21 reads J001921, the last J0019 box of the six unflagged rows in the second run.
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001921.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 21 ends the unflagged stretch 16 to 21, which corresponds to rows 1 to 6 of the
        ' first run.
        rtn = rtn & " AND DIV = 21;"

        ' Rows 22 to 24 set 入力フラグ from the checkboxes 入力22 to 入力24.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 22 is 15 + 7, the 7th row of the second run, so its flag group lines up with rows 7
        ' to 9.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000122.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001022.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001122.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001222.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001322.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016122.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001422.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001522.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001622.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001722.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001822.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001922.Text).ToString
        ' The checkbox number equals the DIV value and not the position within the run. This group
        ' uses 入力22 to 入力24, not 入力07 to 入力09 again.
        rtn = rtn & ",入力フラグ = " & If(Me.入力22.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 22;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000123.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001023.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001123.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001223.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001323.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016123.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001423.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001523.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001623.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001723.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001823.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001923.Text).ToString
        rtn = rtn & ",入力フラグ = " & If(Me.入力23.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' For row 23 the checkbox 入力23 and the boxes ending 23 must all point to the same screen
        ' row. Otherwise the tick is stored against values from another row.
        rtn = rtn & " AND DIV = 23;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000124.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001024.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001124.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001224.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001324.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016124.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001424.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001524.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001624.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001724.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001824.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001924.Text).ToString
        ' Row 24's flag is written whether or not any of its number boxes changed. This statement
        ' sets every listed column on each save, and the flag is no exception.
        rtn = rtn & ",入力フラグ = " & If(Me.入力24.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 24 closes the first flag group of the second run.
        rtn = rtn & " AND DIV = 24;"

        ' Rows 25 to 27 write no entry flag.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 25 is 15 + 10, matching row 10. Rows 25 to 27 mirror the three-row gap of rows 10 to
        ' 12.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000125.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001025.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001125.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001225.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001325.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016125.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001425.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001525.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001625.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001725.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001825.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001925.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' As with every unflagged row, 入力フラグ is absent from this statement, so the stored flag for
        ' DIV 25 is left as it was.
        rtn = rtn & " AND DIV = 25;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000126.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001026.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001126.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001226.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001326.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016126.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001426.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001526.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001626.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001726.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001826.Text).ToString
        ' J0019 for row 26 comes from J001926. Every one of the twelve shared columns is written
        ' on each save, so an unchanged box still sends its current value.
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001926.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 26;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000127.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001027.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001127.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001227.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001327.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016127.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001427.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001527.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001627.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001727.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001827.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001927.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 27 ends the second three-row gap, just before the flag group that begins at 28.
        rtn = rtn & " AND DIV = 27;"

        ' Rows 28 to 30 set 入力フラグ from the checkboxes 入力28 to 入力30.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 28 is 15 + 13, the 13th row of the second run, so its group mirrors rows 13 to 15.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000128.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001028.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001128.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001228.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001328.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016128.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001428.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001528.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001628.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001728.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001828.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001928.Text).ToString
        ' 入力28 sets the flag for DIV 28 only. The If expression writes 0 for an unticked box and 1
        ' for a ticked one, which are the only two values this method puts into 入力フラグ.
        rtn = rtn & ",入力フラグ = " & If(Me.入力28.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 28;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000129.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001029.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001129.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001229.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001329.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016129.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001429.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001529.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001629.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001729.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001829.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001929.Text).ToString
        ' Row 29's checkbox is 入力29. Renaming one checkbox on the page without changing this line
        ' breaks the build, because the member is referenced by name.
        rtn = rtn & ",入力フラグ = " & If(Me.入力29.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 29;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000130.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001030.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001130.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001230.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001330.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016130.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001430.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001530.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001630.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001730.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001830.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001930.Text).ToString
        ' Row 30 is the last row of the second run and of its flag group.
        rtn = rtn & ",入力フラグ = " & If(Me.入力30.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' After DIV 30, rtn holds thirty statements. Twelve of them carry a flag item: 7–9, 13–15,
        ' 22–24 and 28–30.
        rtn = rtn & " AND DIV = 30;"

        ' Rows 31 to 36 write no entry flag.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 31 starts the third run, 31 to 45. Like rows 1 and 16, it opens a stretch of six
        ' unflagged rows.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000131.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001031.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001131.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001231.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001331.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016131.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001431.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001531.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001631.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001731.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001831.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001931.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Each statement from this point on still uses the same key clause text. The three page
        ' fields are read again for every block, but their values do not change within the method.
        rtn = rtn & " AND DIV = 31;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000132.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001032.Text) & "'"
        ' A number with many decimal places is carried through at the scale it was typed, for
        ' example 1.2500 is written as 1.2500. Whether the column accepts that scale is up to the
        ' table definition.
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001132.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001232.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001332.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016132.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001432.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001532.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001632.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001732.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001832.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001932.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' DIV 32 keeps the pattern of row suffix equal to DIV value, here 32 for both.
        rtn = rtn & " AND DIV = 32;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000133.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001033.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001133.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001233.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001333.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016133.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001433.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001533.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001633.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001733.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001833.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001933.Text).ToString
        ' The where text for row 33 is identical to every other block. Only the DIV value at the
        ' end tells the statements apart.
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 33;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000134.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001034.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001134.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001234.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001334.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016134.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001434.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001534.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001634.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001734.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001834.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001934.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 34 is the 4th row of the third run, inside the six-row unflagged stretch that ends
        ' at 36.
        rtn = rtn & " AND DIV = 34;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000135.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001035.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001135.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001235.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001335.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016135.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001435.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001535.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001635.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001735.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001835.Text).ToString
        ' J0019 for row 35 comes from J001935.
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001935.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 35;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000136.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001036.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001136.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001236.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001336.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016136.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001436.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001536.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001636.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001736.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001836.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001936.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 36 ends the first unflagged stretch of the third run, right before the flag group
        ' starting at 37.
        rtn = rtn & " AND DIV = 36;"

        ' Rows 37 to 39 set 入力フラグ from the checkboxes 入力37 to 入力39.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 37 is 30 + 7, the 7th row of the third run, so it starts a flag group like rows 7
        ' and 22.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000137.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001037.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001137.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001237.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001337.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016137.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001437.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001537.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001637.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001737.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001837.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001937.Text).ToString
        ' 入力37 writes the flag for DIV 37. Ticking it changes only this statement's 入力フラグ item and
        ' no other column.
        rtn = rtn & ",入力フラグ = " & If(Me.入力37.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 37;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000138.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001038.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001138.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001238.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001338.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016138.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001438.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001538.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001638.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001738.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001838.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001938.Text).ToString
        rtn = rtn & ",入力フラグ = " & If(Me.入力38.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 38 writes its flag as 0 or 1 and, like all rows, sets all twelve shared columns from
        ' boxes ending in 38.
        rtn = rtn & " AND DIV = 38;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000139.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001039.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001139.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001239.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001339.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016139.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001439.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001539.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001639.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001739.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001839.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001939.Text).ToString
        ' Row 39's checkbox 入力39 closes the first flag group of the third run.
        rtn = rtn & ",入力フラグ = " & If(Me.入力39.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' After DIV 39, rtn holds thirty-nine statements, fifteen of them with a flag item.
        rtn = rtn & " AND DIV = 39;"

        ' Rows 40 to 42 write no entry flag.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 40 is 30 + 10, matching rows 10 and 25. Rows 40 to 42 form the third run's three-row
        ' gap.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000140.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001040.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001140.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001240.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001340.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016140.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001440.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001540.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001640.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001740.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001840.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001940.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' DIV 40 carries no flag, so the stored 入力フラグ for this row is never touched by the batch.
        rtn = rtn & " AND DIV = 40;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000141.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001041.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001141.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001241.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001341.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016141.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001441.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001541.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001641.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001741.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001841.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001941.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' J0019 for row 41 comes from J001941. The leading comma is part of each item's literal,
        ' so no item can be moved to the front of the list without removing its comma.
        rtn = rtn & " AND DIV = 41;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000142.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001042.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001142.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001242.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001342.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016142.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001442.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001542.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001642.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001742.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001842.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001942.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 42 ends the third run's three-row gap.
        rtn = rtn & " AND DIV = 42;"

        ' Rows 43 to 45 set 入力フラグ from the checkboxes 入力43 to 入力45.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 43 is 30 + 13, the 13th row of the third run, starting its second flag group.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000143.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001043.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001143.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001243.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001343.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016143.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001443.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001543.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001643.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001743.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001843.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001943.Text).ToString
        ' 入力43 supplies the flag for DIV 43.
        rtn = rtn & ",入力フラグ = " & If(Me.入力43.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 43;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000144.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001044.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001144.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001244.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001344.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016144.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001444.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001544.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001644.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001744.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001844.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001944.Text).ToString
        ' Row 44's flag item sits after J0019 and before the where clause. A flag placed after the
        ' where clause would break the statement.
        rtn = rtn & ",入力フラグ = " & If(Me.入力44.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 44;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000145.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001045.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001145.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001245.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001345.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016145.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001445.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001545.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001645.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001745.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001845.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001945.Text).ToString
        ' 入力45 closes the third run's last flag group.
        rtn = rtn & ",入力フラグ = " & If(Me.入力45.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' After DIV 45, rtn holds forty-five statements with eighteen flag items, three runs of
        ' fifteen with six each.
        rtn = rtn & " AND DIV = 45;"

        ' Rows 46 to 51 write no entry flag.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 46 starts the fourth and last run, 46 to 60, opening six unflagged rows like 1, 16
        ' and 31.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000146.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001046.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001146.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001246.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001346.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016146.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001446.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001546.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001646.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001746.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001846.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001946.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' The DIV value 46 and the control suffix 46 must stay equal, as in every block.
        rtn = rtn & " AND DIV = 46;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000147.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001047.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001147.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001247.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001347.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016147.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001447.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001547.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001647.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001747.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001847.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001947.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 47's statement has the twelve shared items and no flag.
        rtn = rtn & " AND DIV = 47;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000148.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001048.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001148.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001248.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001348.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016148.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001448.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001548.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001648.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001748.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001848.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001948.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' An insurer number outside 1 to 887 makes DIV 48 match nothing, just like every other DIV
        ' in the batch, since the range test is in each key clause.
        rtn = rtn & " AND DIV = 48;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000149.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001049.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001149.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001249.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001349.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016149.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001449.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001549.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001649.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001749.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001849.Text).ToString
        ' J0019 for row 49 comes from J001949.
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001949.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 49;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000150.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001050.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001150.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001250.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001350.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016150.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001450.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001550.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001650.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001750.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001850.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001950.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 50 is the 5th row of the last run and is unflagged.
        rtn = rtn & " AND DIV = 50;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000151.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001051.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001151.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001251.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001351.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016151.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001451.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001551.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001651.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001751.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001851.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001951.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 51 ends the last six-row unflagged stretch, just before the flag group at 52.
        rtn = rtn & " AND DIV = 51;"

        ' Rows 52 to 54 set 入力フラグ from the checkboxes 入力52 to 入力54.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 52 is 45 + 7, the 7th row of the last run, starting its first flag group.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000152.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001052.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001152.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001252.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001352.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016152.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001452.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001552.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001652.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001752.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001852.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001952.Text).ToString
        ' 入力52 supplies the flag for DIV 52.
        rtn = rtn & ",入力フラグ = " & If(Me.入力52.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 52;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000153.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001053.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001153.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001253.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001353.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016153.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001453.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001553.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001653.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001753.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001853.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001953.Text).ToString
        ' Row 53's checkbox 入力53 writes 0 or 1 for this DIV only.
        rtn = rtn & ",入力フラグ = " & If(Me.入力53.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 53;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000154.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001054.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001154.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001254.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001354.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016154.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001454.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001554.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001654.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001754.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001854.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001954.Text).ToString
        ' 入力54 closes the first flag group of the last run.
        rtn = rtn & ",入力フラグ = " & If(Me.入力54.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' After DIV 54, rtn holds fifty-four statements, twenty-one of them with a flag item.
        rtn = rtn & " AND DIV = 54;"

        ' Rows 55 to 57 write no entry flag.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 55 is 45 + 10, matching rows 10, 25 and 40. Rows 55 to 57 form the last three-row
        ' gap.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000155.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001055.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001155.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001255.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001355.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016155.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001455.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001555.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001655.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001755.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001855.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001955.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' DIV 55 writes the twelve shared columns only.
        rtn = rtn & " AND DIV = 55;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000156.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001056.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001156.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001256.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001356.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016156.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001456.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001556.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001656.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001756.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001856.Text).ToString
        ' J0019 for row 56 comes from J001956.
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001956.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 56;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000157.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001057.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001157.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001257.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001357.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016157.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001457.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001557.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001657.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001757.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001857.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001957.Text).ToString
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' Row 57 is the last unflagged row in the method.
        rtn = rtn & " AND DIV = 57;"

        ' Rows 58 to 60 set 入力フラグ from the checkboxes 入力58 to 入力60.
        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 58 is 45 + 13, the 13th row of the last run, starting the final flag group.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000158.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001058.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001158.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001258.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001358.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016158.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001458.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001558.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001658.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001758.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001858.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001958.Text).ToString
        ' 入力58 supplies the flag for DIV 58.
        rtn = rtn & ",入力フラグ = " & If(Me.入力58.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 58;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000159.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001059.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001159.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001259.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001359.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016159.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001459.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001559.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001659.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001759.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001859.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001959.Text).ToString
        ' 入力59 supplies the flag for DIV 59.
        rtn = rtn & ",入力フラグ = " & If(Me.入力59.Checked = False, 0, 1)
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        rtn = rtn & " AND DIV = 59;"

        rtn = rtn & "UPDATE JISY08F121 SET "
        ' Row 60 has the highest suffix and the last DIV. A sixty-first row would need its own
        ' controls ending in 61, a new block here and a matching DIV 61 row in the table.
        rtn = rtn & " J0001 = '" & cm.SanitizeSQL(Me.J000160.Text) & "'"
        rtn = rtn & ",J0010 = '" & cm.SanitizeSQL(Me.J001060.Text) & "'"
        rtn = rtn & ",J0011 =  " & Decimal.Parse(Me.J001160.Text).ToString
        rtn = rtn & ",J0012 =  " & Decimal.Parse(Me.J001260.Text).ToString
        rtn = rtn & ",J0013 =  " & Decimal.Parse(Me.J001360.Text).ToString
        rtn = rtn & ",J0161 =  " & Decimal.Parse(Me.J016160.Text).ToString
        rtn = rtn & ",J0014 =  " & Decimal.Parse(Me.J001460.Text).ToString
        rtn = rtn & ",J0015 =  " & Decimal.Parse(Me.J001560.Text).ToString
        rtn = rtn & ",J0016 =  " & Decimal.Parse(Me.J001660.Text).ToString
        rtn = rtn & ",J0017 =  " & Decimal.Parse(Me.J001760.Text).ToString
        rtn = rtn & ",J0018 =  " & Decimal.Parse(Me.J001860.Text).ToString
        rtn = rtn & ",J0019 =  " & Decimal.Parse(Me.J001960.Text).ToString
        ' 入力60 is the last checkbox read. Twenty-four checkboxes are read in all, in eight groups
        ' of three.
        rtn = rtn & ",入力フラグ = " & If(Me.入力60.Checked = False, 0, 1)
        ' The key clause for DIV 60 is the same as all the others. When this statement is
        ' complete, all sixty blocks are in rtn, and twenty-four of them carry the flag item.
        rtn = rtn & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' The last statement also ends with a semicolon, so the returned text always finishes with
        ' ";". Anything appended after it starts a new statement without needing its own
        ' separator.
        rtn = rtn & " AND DIV = 60;"


        ' Assigning to the function name sets the return value, the same as Return rtn.
        Sql_Update_Set_01 = rtn
    End Function

End Class
