' Turns the sixty edited rows of this page into one SQL text batch for table JISY08KF711 and
' returns it as a string, without opening a connection or running anything. The one function reads
' state held by the rest of this partial page class: the per-row text boxes and checkboxes, the
' key fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, the array gupdchk and the member cm. All of
' these must hold their final values before the call, because the text captures them as they are
' at that moment. gupdchk needs at least two elements, since the first statement reads both
' gupdchk(0) and gupdchk(1).
Imports System.Data.SqlClient
Imports TALBETRA.clsCom
Imports TALBETRA.cdt
Partial Public Class J070111F画
    Inherits System.Web.UI.Page

    '-------------------------------------------------------------------------------
    '　機能：UPDATE作成関数（JISY08KF711)
    '-------------------------------------------------------------------------------
    Private Function Sql_Update_Set_01() As String
        ' Builds the text of one batch of sixty UPDATE statements for table JISY08KF711 and
        ' returns it without running it. Screen row nn feeds the statement with DIV = nn, reading
        ' the controls whose names end in nn. Every statement uses the same key: NENDO from gﾈﾝﾄﾞ,
        ' TCD from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, HCD from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and KBN '7111'. Rows are only updated and
        ' never inserted, so a DIV with no stored row is simply left alone by the database. If any
        ' amount box fails to parse, the exception leaves this function before a string is
        ' returned, so no row gets a statement at all.
        Dim strSQL As String = ""

        ' SET is followed by a space and the first column carries its own leading space. Every
        ' later column starts with a comma, so columns can be moved as long as only the first one
        ' lacks the comma.
        strSQL = strSQL + "UPDATE JISY08KF711 SET "

        ' J0001 and J0010 are written as quoted literals, not parameters. Whatever cm.SanitizeSQL
        ' returns must therefore be able to sit between two single quotes without ending the
        ' literal. The columns from J0011 on are numbers and are never quoted.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        ' Box names follow one rule throughout: the column name, then the two-digit row number. So
        ' J0010 in row 1 is read from J001001, and J0161 in row 5 from J016105. The SQL column
        ' names and the control names are separate literals. Renaming a table column means
        ' changing its sixty SQL pieces, while the boxes can keep their names.
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' Each amount goes through Decimal.Parse and back out through ToString, so the SQL only
        ' ever receives a number the framework could read. The default Number style accepts
        ' surrounding blanks, a leading or trailing sign, thousands separators and one decimal
        ' point. For example, " 1,200 " becomes 1200, "1200-" becomes -1200, and "1.50" stays
        ' "1.50" because a decimal keeps its scale. An empty or all-blank box throws
        ' FormatException, and a value beyond the decimal range (about 7.9 × 10^28) throws
        ' OverflowException. The extra " " only doubles the space after the equals sign.
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001101.Text).ToString()
        ' Parse and ToString both follow the current thread culture. ToString adds no group
        ' separators, but the text only reads as one SQL number when that culture writes a period
        ' as its decimal point.
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001201.Text).ToString()
        ' The default style has no exponent flag, so "1E3" throws FormatException instead of
        ' becoming 1000. Parentheses and currency symbols are refused too, so "(500)" stops the
        ' build while "500-" is accepted as -500. A leading plus sign is accepted and dropped, so
        ' "+500" is written as 500.
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001301.Text).ToString()
        ' J0161 sits between J0013 and J0014 in every row. SET order does not change what is
        ' stored, but it does fix the order in which the boxes are parsed. Each row is built in
        ' full before the next, so the first FormatException comes from the earliest bad box. An
        ' empty J001102 is reported before an empty J001305.
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016101.Text).ToString()
        ' From J0014 to J0019 the columns run in numeric order. Together with J0011 to J0013 and
        ' J0161, that makes ten parsed amounts per row. A full build therefore makes 600
        ' Decimal.Parse calls across the sixty rows, and every one must succeed before any text is
        ' returned.
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001401.Text).ToString()
        ' Leading zeros vanish in the round trip, but trailing zeros after the point stay. "0075"
        ' is written as 75, and "75.00" as 75.00. Both texts name the same number, so the form the
        ' user typed changes only the SQL text.
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001501.Text).ToString()
        ' Every line in this function rebuilds strSQL by copying the whole text so far and adding
        ' one piece, because .NET strings cannot be changed in place. The copies grow with each
        ' row, so each append for row 60 copies nearly fifty-nine finished statements.
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001601.Text).ToString()
        ' Decimal.ToString never switches to exponent notation. A small amount such as 0.0000001
        ' is written out in full as 0.0000001, and a large one with all its digits. The SQL text
        ' therefore always holds a plain numeral.
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001701.Text).ToString()
        ' No range or sign check is made on any amount. "-5" is written as J0018 =  -5 and "0" as
        ' J0018 =  0. Only text that Decimal.Parse refuses can stop the build.
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001801.Text).ToString()
        ' J0019 is the last column common to every statement, and this piece ends without a comma.
        ' Each clause that follows it supplies its own leading comma: UPDCHK here and 入力フラグ in the
        ' flagged rows. The WHERE text supplies its own leading spaces.
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001901.Text).ToString()
        ' Only the DIV 1 statement writes UPDCHK, and it writes gupdchk(0) inside quotes exactly
        ' as held. A later save matches DIV 1 only if its gupdchk(1) equals the value written
        ' here.
        strSQL = strSQL + ",UPDCHK = '" & gupdchk(0) & "'"

        ' Each WHERE clause is appended straight after the last SET value, so keep its leading
        ' spaces. NENDO is compared as quoted text.
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' This value goes in without quotes, so its ToString must give a bare number. An empty
        ' value would leave "TCD =" with nothing after it, and the whole batch would fail to
        ' parse.
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        ' HCD is tested twice: once for equality with this value and once against the fixed range
        ' on the next line. BETWEEN includes both ends, so an HCD of 300 or 887 passes the range
        ' while 299 or 888 does not. The & "" at the end of this line and of the TCD line appends
        ' an empty string and changes nothing.
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' The HCD range and the KBN are fixed text in all sixty statements, so changing either
        ' means changing every block. If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is outside 300 to 887, for example 250, HCD
        ' = 250 and the range test can never both hold. Every statement then matches zero rows,
        ' and the batch still completes without an error.
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"

        ' This is the concurrency check: DIV 1 changes only while its stored UPDCHK still equals
        ' gupdchk(1). If another save has changed UPDCHK since the record was loaded, this
        ' statement matches zero rows. The statements for DIV 2 to 60 carry no UPDCHK condition,
        ' so Data_Update rejects the whole save when the DIV 1 row did not take gupdchk(0).
        strSQL = strSQL + " AND UPDCHK = '" & gupdchk(1) & "'"
        ' The semicolon is the only separator between this statement and the next, because the
        ' next "UPDATE" is appended with no space in front of it. Every matching stored row is
        ' updated, so if the key and DIV matched more than one row, all of them would receive the
        ' same values.
        strSQL = strSQL & " AND DIV = 1;"
        ' From here on every row follows one pattern: the same twelve value columns, the same key,
        ' and a DIV equal to the two-digit suffix of its controls. Row 2, for example, reads
        ' J000102, J001102 and so on, and ends with DIV = 2.
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Row 2 opens here, and every box read until DIV = 2 ends in 02: J000102, J001002 and the
        ' ten amount boxes, twelve names in all. When a block is copied to make another row, all
        ' twelve suffixes and the DIV literal have to change together. Otherwise one row's boxes
        ' are written into another row's record.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001102.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001202.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001302.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016102.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001402.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001502.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001602.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001702.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001802.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001902.Text).ToString()
        ' Same key as DIV 1 but without the UPDCHK test, and nothing here writes UPDCHK. The check
        ' value changes only through the DIV 1 statement.
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' The key text is rebuilt from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ for every statement,
        ' reading the fields again each time. All sixty statements share one key only because
        ' nothing in this function changes those fields between rows. With a TCD value of 5, for
        ' example, this line adds "   and   TCD =  5".
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        ' Each DIV is a typed integer literal, not a loop counter, and that literal is what ties
        ' this block to row 2. The statements in the text run in the order they are written. An
        ' UPDATE that matches no row is not an error in SQL, so this statement runs whatever the
        ' DIV 1 statement matched.
        strSQL = strSQL & " AND DIV = 2;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Row 3 uses the same twelve columns as row 2. cm.SanitizeSQL is called only for the two
        ' quoted columns. The ten amounts never pass through it, because their text comes from
        ' Decimal.ToString and holds only digits, a minus sign and the culture's decimal point.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001103.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001203.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001303.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016103.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001403.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001503.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001603.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001703.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001803.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001903.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 3;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Suppose every amount box in row 4 holds 0. This stretch then adds ",J0011 =  0,J0012 =
        ' 0,J0013 =  0,J0161 =  0,J0014 =  0" and so on up to J0019, each value two spaces after
        ' its equals sign.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001104.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001204.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001304.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016104.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001404.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001504.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001604.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001704.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001804.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001904.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 4;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Boxes are read by fixed names whether or not they are shown. A row whose boxes are
        ' hidden or disabled on the page is still read and written. A blank box in such a row
        ' throws FormatException just like a visible one, and it stops the whole build.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001105.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001205.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001305.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016105.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001405.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001505.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001605.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001705.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001805.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001905.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 5;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Row 6 is the last row before the first flagged group. Its statement goes from J0019
        ' straight to the WHERE text. All 48 unflagged rows share that shape: 1 to 6, 10 to 21, 25
        ' to 36, 40 to 51 and 55 to 60.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001106.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001206.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001306.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016106.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001406.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001506.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001606.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001706.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001806.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001906.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 6;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001107.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001207.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001307.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016107.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001407.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001507.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001607.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001707.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001807.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001907.Text).ToString()
        ' Only rows 7–9, 22–24, 37–39 and 52–54 set 入力フラグ. In every other row the stored flag
        ' keeps whatever value it had. An unchecked box writes 0 and a checked box writes 1. Here
        ' & binds more loosely than +, so the text is joined first and & then turns the integer
        ' into text. Replacing this & with + would make VB try to add a number to a string.
        strSQL = strSQL + ",入力フラグ = " & If(入力07.Checked = False, 0, 1)
        ' The flag value is followed directly by the WHERE text, and only that string's two
        ' leading spaces separate them. With 入力07 ticked, the joined text reads "入力フラグ = 1  where
        ' NENDO =". Without those spaces the digit would run into the keyword.
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 7;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001108.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001208.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001308.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016108.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001408.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001508.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001608.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001708.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001808.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001908.Text).ToString()
        ' Each flagged row reads only its own checkbox, named 入力 plus the row number. Row 8 takes
        ' its flag from 入力08, whatever 入力07 or 入力09 show. A CheckBox's Checked value starts out
        ' False, so a box that is never ticked writes 0.
        strSQL = strSQL + ",入力フラグ = " & If(入力08.Checked = False, 0, 1)
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 8;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001109.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001209.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001309.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016109.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001409.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001509.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001609.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001709.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001809.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001909.Text).ToString()
        ' Row 9 closes the first flagged group. The If call here yields an Integer, 0 or 1. The
        ' flag column therefore always receives a bare digit, never quoted text or an empty value.
        strSQL = strSQL + ",入力フラグ = " & If(入力09.Checked = False, 0, 1)
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 9;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Every row is rewritten on each save, whether the user touched it or not. A row whose
        ' boxes still show the loaded values gets those same values written back, and all twelve
        ' of its common columns are overwritten.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001110.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001210.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001310.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016110.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001410.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001510.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001610.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001710.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001810.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001910.Text).ToString()
        ' Row 10 has no 入力フラグ clause, so saving never changes that row's stored flag.
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        ' DIV 10 is the first two-digit DIV. Rows 1 to 9 pad their box suffix to 01 to 09 but
        ' write DIV as a plain 1 to 9. To match a block to its statement, read the box suffix as a
        ' number, not as text.
        strSQL = strSQL & " AND DIV = 10;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Within a line the pieces are evaluated left to right, and the lines of a row run from
        ' top to bottom. J000111 and J001011 are therefore read before any of row 11's amounts are
        ' parsed. A blank J001111 is reported ahead of a blank J001911.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001111.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001211.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001311.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016111.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001411.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001511.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001611.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001711.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001811.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001911.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 11;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' The two quoted columns have no parse step, so their content alone cannot stop the build
        ' the way a bad amount can. What they add to the text is exactly what cm.SanitizeSQL
        ' returns, placed between the opening and closing quote pieces.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001112.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001212.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001312.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016112.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001412.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001512.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001612.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001712.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001812.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001912.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 12;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Digits must be ASCII. Decimal.Parse does not read full-width digits such as １２０, so a
        ' box holding them throws FormatException. The same happens with a full-width minus sign,
        ' and with a full-width space around the number, which the parse's white-space rule does
        ' not cover.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001113.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001213.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001313.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016113.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001413.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001513.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001613.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001713.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001813.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001913.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 13;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' A bare point or a bare sign is not a number, so "." and "-" both throw FormatException.
        ' A point at either end of the digits is accepted: ".5" is written as 0.5 and "12." as 12.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001114.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001214.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001314.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016114.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001414.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001514.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001614.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001714.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001814.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001914.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 14;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Only one decimal point and one sign are allowed. "1.2.3" throws FormatException. So do
        ' "--5" and "-5-", which carry a sign twice.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001115.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001215.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001315.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016115.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001415.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001515.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001615.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001715.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001815.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001915.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 15;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Under a culture whose group separator is a comma, separators are accepted only before
        ' the point. "1,000.50" is written as 1000.50 and keeps its two decimal places.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001116.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001216.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001316.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016116.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001416.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001516.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001616.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001716.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001816.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001916.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 16;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Ordinary blanks, tabs and line breaks around a number are skipped, so "42" pasted with a
        ' trailing line break is still written as 42. Blanks between digits are not skipped. Under
        ' a culture that groups with a comma, "4 2" throws FormatException.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001117.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001217.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001317.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016117.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001417.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001517.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001617.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001717.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001817.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001917.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 17;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Nothing in the batch begins or commits a transaction. Whether the sixty updates form one
        ' unit, and whether earlier ones are undone when a later one fails, depends entirely on
        ' how the returned text is executed.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001118.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001218.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001318.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016118.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001418.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001518.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001618.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001718.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001818.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001918.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 18;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Each row's statement is complete in itself, with its own SET list, key and DIV. Removing
        ' a block changes nothing about what the other blocks write. The only link between rows is
        ' the UPDCHK write and test, and both belong to the DIV 1 statement.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001119.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001219.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001319.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016119.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001419.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001519.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001619.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001719.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001819.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001919.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 19;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' By the end of row 20, a third of the batch is built: twenty UPDATE statements, twenty
        ' semicolons and 200 parsed amounts.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001120.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001220.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001320.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016120.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001420.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001520.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001620.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001720.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001820.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001920.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 20;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' A search for a column such as J0015 finds sixty matching lines, one per row. To change
        ' how a column is written, every one of those sixty lines has to change in the same way,
        ' or rows will be written differently from one another.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001121.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001221.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001321.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016121.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001421.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001521.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001621.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001721.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001821.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001921.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 21;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Row 22 opens the second flagged group. Its flag clause is the thirteenth SET item, after
        ' the twelve common columns.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001122.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001222.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001322.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016122.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001422.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001522.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001622.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001722.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001822.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001922.Text).ToString()
        ' This is the second group of flagged rows, 22 to 24, fifteen rows after 7 to 9. The next
        ' groups start at 37 and 52. To flag another row, that row needs both an 入力nn checkbox and
        ' a clause like this one.
        strSQL = strSQL + ",入力フラグ = " & If(入力22.Checked = False, 0, 1)
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 22;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001123.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001223.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001323.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016123.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001423.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001523.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001623.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001723.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001823.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001923.Text).ToString()
        ' In every flagged row the flag clause sits between J0019 and the where string. Adding a
        ' flag to an unflagged row means putting the clause in that same place, with its leading
        ' comma.
        strSQL = strSQL + ",入力フラグ = " & If(入力23.Checked = False, 0, 1)
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 23;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001124.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001224.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001324.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016124.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001424.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001524.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001624.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001724.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001824.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001924.Text).ToString()
        ' Row 24 closes the second flagged group. Counting rows 7 to 9 and 22 to 24, six of the
        ' twelve flag clauses are now in the text.
        strSQL = strSQL + ",入力フラグ = " & If(入力24.Checked = False, 0, 1)
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 24;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Amounts keep the scale the user typed, so "0.10" is written as 0.10 rather than 0.1. Two
        ' boxes holding the same number can therefore produce different SQL text, such as 5 and
        ' 5.0.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001125.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001225.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001325.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016125.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001425.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001525.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001625.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001725.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001825.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001925.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 25;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' The key writes gﾈﾝﾄﾞ inside quotes and the two code fields without them. With a NENDO
        ' value of 5 and a TCD of 7, for instance, this row's WHERE text begins "  where NENDO =
        ' '5'   and   TCD =  7".
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001126.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001226.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001326.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016126.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001426.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001526.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001626.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001726.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001826.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001926.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 26;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' The keywords UPDATE, SET, where, and, between and AND appear in mixed case. SQL keywords
        ' are not case-sensitive, so the casing has no effect on how the text is read.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001127.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001227.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001327.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016127.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001427.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001527.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001627.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001727.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001827.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001927.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 27;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' The spacing inside the statements is generous and uneven, as in "   and   TCD =  ". SQL
        ' ignores extra whitespace between tokens. Each piece must still keep at least one space
        ' where it meets a word from the piece before.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001128.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001228.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001328.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016128.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001428.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001528.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001628.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001728.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001828.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001928.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 28;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001129.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001229.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001329.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016129.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001429.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001529.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001629.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001729.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001829.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001929.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 29;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Parsing follows the request's culture, so what a box means can change with it. Under a
        ' culture whose group separator is a point, "1.234" is read as 1234, not 1.234, and
        ' written as 1234.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001130.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001230.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001330.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016130.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001430.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001530.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001630.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001730.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001830.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001930.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 30;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' The largest amount accepted is 79228162514264337593543950335. It is written out with all
        ' 29 digits, with no rounding and no exponent.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001131.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001231.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001331.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016131.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001431.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001531.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001631.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001731.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001831.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001931.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 31;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001132.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001232.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001332.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016132.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001432.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001532.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001632.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001732.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001832.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001932.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 32;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001133.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001233.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001333.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016133.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001433.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001533.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001633.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001733.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001833.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001933.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 33;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001134.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001234.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001334.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016134.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001434.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001534.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001634.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001734.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001834.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001934.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 34;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001135.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001235.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001335.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016135.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001435.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001535.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001635.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001735.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001835.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001935.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 35;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Row 36 ends the third unflagged run. The batch has three runs of twelve unflagged rows
        ' and two of six, so unflagged statements outnumber flagged ones 48 to 12.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001136.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001236.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001336.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016136.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001436.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001536.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001636.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001736.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001836.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001936.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 36;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000137.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001037.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001137.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001237.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001337.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016137.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001437.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001537.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001637.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001737.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001837.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001937.Text).ToString()
        ' Third flagged group, rows 37 to 39.
        strSQL = strSQL + ",入力フラグ = " & If(入力37.Checked = False, 0, 1)
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 37;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000138.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001038.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001138.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001238.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001338.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016138.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001438.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001538.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001638.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001738.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001838.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001938.Text).ToString()
        ' The flag is written on every save, together with the amounts, even when nothing else in
        ' the row changed. Unticking 入力38 and saving stores 0 for DIV 38.
        strSQL = strSQL + ",入力フラグ = " & If(入力38.Checked = False, 0, 1)
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 38;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000139.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001039.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001139.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001239.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001339.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016139.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001439.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001539.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001639.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001739.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001839.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001939.Text).ToString()
        ' Row 39 ends the third flagged group, and its flag clause is the ninth of twelve. For an
        ' unticked box the comparison with False is True, which selects the first branch, 0.
        strSQL = strSQL + ",入力フラグ = " & If(入力39.Checked = False, 0, 1)
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 39;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Rows 40 to 51 are the last twelve-row run without flags. A blank amount box in any of
        ' them throws as it would anywhere else. A row the user left unused still needs every
        ' amount box filled, for example with 0, before the build can succeed.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000140.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001040.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001140.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001240.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001340.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016140.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001440.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001540.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001640.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001740.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001840.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001940.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 40;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' The returned string holds the statements in DIV order, DIV 1 first and DIV 60 last,
        ' because each row's text is appended after the row before it.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000141.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001041.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001141.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001241.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001341.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016141.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001441.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001541.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001641.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001741.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001841.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001941.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 41;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' + and & both join strings here because both sides are String. Lines that start with
        ' strSQL & and lines that start with strSQL + do the same thing, and the mix carries no
        ' meaning.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000142.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001042.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001142.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001242.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001342.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016142.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001442.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001542.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001642.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001742.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001842.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001942.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 42;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' .ToString() on the amounts and .ToString without parentheses on the key fields are the
        ' same call. VB lets a method with no arguments be called either way.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000143.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001043.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001143.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001243.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001343.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016143.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001443.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001543.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001643.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001743.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001843.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001943.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 43;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' NENDO and KBN are compared with quoted values in every statement, while TCD, HCD and DIV
        ' are compared with bare numbers. Moving a quote when copying a clause changes whether a
        ' value is read as text or as a number.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000144.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001044.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001144.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001244.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001344.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016144.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001444.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001544.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001644.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001744.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001844.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001944.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 44;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Within the key, stored rows differ only by DIV. Two screen rows can write to the same
        ' stored row only if two blocks carry the same DIV literal, so the sixty literals here
        ' must stay distinct.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000145.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001045.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001145.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001245.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001345.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016145.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001445.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001545.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001645.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001745.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001845.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001945.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 45;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000146.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001046.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001146.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001246.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001346.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016146.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001446.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001546.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001646.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001746.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001846.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001946.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 46;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000147.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001047.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001147.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001247.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001347.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016147.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001447.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001547.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001647.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001747.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001847.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001947.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 47;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000148.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001048.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001148.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001248.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001348.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016148.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001448.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001548.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001648.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001748.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001848.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001948.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 48;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' After row 49, eleven statements remain, DIV 50 to 60, and three of them carry a flag
        ' clause.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000149.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001049.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001149.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001249.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001349.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016149.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001449.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001549.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001649.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001749.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001849.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001949.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 49;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000150.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001050.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001150.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001250.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001350.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016150.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001450.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001550.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001650.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001750.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001850.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001950.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 50;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000151.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001051.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001151.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001251.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001351.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016151.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001451.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001551.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001651.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001751.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001851.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001951.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 51;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000152.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001052.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001152.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001252.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001352.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016152.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001452.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001552.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001652.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001752.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001852.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001952.Text).ToString()
        ' Fourth and last flagged group, rows 52 to 54. Rows 55 to 60 leave 入力フラグ untouched.
        strSQL = strSQL + ",入力フラグ = " & If(入力52.Checked = False, 0, 1)
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 52;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000153.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001053.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001153.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001253.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001353.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016153.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001453.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001553.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001653.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001753.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001853.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001953.Text).ToString()
        ' 入力53 decides the flag for DIV 53 only. The comparison with False selects 0 for an
        ' unticked box and 1 for a ticked one. Swapping the two branch values would invert the
        ' flag stored for this row.
        strSQL = strSQL + ",入力フラグ = " & If(入力53.Checked = False, 0, 1)
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 53;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000154.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001054.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001154.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001254.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001354.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016154.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001454.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001554.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001654.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001754.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001854.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001954.Text).ToString()
        ' This is the twelfth and last flag clause in the batch: three in each of the four groups.
        strSQL = strSQL + ",入力フラグ = " & If(入力54.Checked = False, 0, 1)
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 54;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' The UPDATE piece before this line ends in a space, and this piece starts with one. Every
        ' statement therefore reads "SET  J0001" with two spaces, which SQL treats as one.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000155.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001055.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001155.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001255.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001355.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016155.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001455.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001555.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001655.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001755.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001855.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001955.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 55;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000156.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001056.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001156.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001256.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001356.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016156.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001456.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001556.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001656.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001756.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001856.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001956.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 56;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000157.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001057.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001157.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001257.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001357.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016157.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001457.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001557.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001657.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001757.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001857.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001957.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 57;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000158.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001058.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001158.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001258.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001358.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016158.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001458.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001558.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001658.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001758.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001858.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001958.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 58;"
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000159.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001059.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001159.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001259.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001359.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016159.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001459.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001559.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001659.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001759.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001859.Text).ToString()
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001959.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        strSQL = strSQL & " AND DIV = 59;"
        ' Last statement, DIV 60. The batch holds exactly sixty statements for DIV 1 to 60 with no
        ' gaps, so adding or removing a screen row means adding or removing its whole block here.
        strSQL = strSQL & "UPDATE JISY08KF711 SET "

        ' Row 60's boxes carry the suffix 60, and 60 is the highest DIV written. A stored row with
        ' DIV 0, or DIV 61 and above, is named by no statement, so this batch leaves it as it is.
        strSQL = strSQL + " J0001 = '" & cm.SanitizeSQL(J000160.Text) & "'"
        strSQL = strSQL + ",J0010 = '" & cm.SanitizeSQL(J001060.Text) & "'"
        strSQL = strSQL + ",J0011 = " & " " & Decimal.Parse(J001160.Text).ToString()
        strSQL = strSQL + ",J0012 = " & " " & Decimal.Parse(J001260.Text).ToString()
        strSQL = strSQL + ",J0013 = " & " " & Decimal.Parse(J001360.Text).ToString()
        strSQL = strSQL + ",J0161 = " & " " & Decimal.Parse(J016160.Text).ToString()
        strSQL = strSQL + ",J0014 = " & " " & Decimal.Parse(J001460.Text).ToString()
        strSQL = strSQL + ",J0015 = " & " " & Decimal.Parse(J001560.Text).ToString()
        strSQL = strSQL + ",J0016 = " & " " & Decimal.Parse(J001660.Text).ToString()
        strSQL = strSQL + ",J0017 = " & " " & Decimal.Parse(J001760.Text).ToString()
        strSQL = strSQL + ",J0018 = " & " " & Decimal.Parse(J001860.Text).ToString()
        ' J001960 is the last of the 600 amount boxes parsed. Once this line has run, every parse
        ' has succeeded. The rest of the function only appends fixed text and the key fields.
        strSQL = strSQL + ",J0019 = " & " " & Decimal.Parse(J001960.Text).ToString()
        strSQL = strSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL = strSQL + "  and   HCD between 300 and 887   and   KBN = '7111'"
        ' The final statement also ends with a semicolon, so the returned text ends in ";" and
        ' more SQL can be appended to it directly.
        strSQL = strSQL & " AND DIV = 60;"

        ' Only the text is returned. Nothing here runs the batch or reads how many rows any
        ' statement changed.
        Return strSQL
    End Function

End Class
