' Turns the 36-row grid of text boxes on this page into one piece of SQL text made of UPDATE
' statements against JISY08F31B, one statement per row. Sql_Update_Set_01 walks the rows in order
' from 1 to 36. Inside each row it reads the boxes in the fixed column order J0001, J0010, then
' J0011 to J0019, and appends everything to a single local string. Besides the boxes, it reads the
' page values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the two gupdchk entries, and it assigns
' to none of them. A statement is written for every row, whether or not the user changed that row,
' because no condition anywhere leaves a row out.
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Public Class J07036F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the SQL batch that saves all 36 DIV rows of JISY08F31B for one NENDO, TCD and HCD,
    ''' and returns it without running it. Each row gets J0001 and J0010 as quoted text and J0011 to
    ''' J0019 as unquoted numbers. J0002 to J0009 are never set here. The whole page is read in one
    ''' pass, so every numeric box on every row has to parse before anything can be saved.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' .NET strings cannot be changed in place, so each append below builds a new string
        ' holding all the earlier text plus the new piece. There are 470 appends in all: 15 for
        ' the DIV 1 statement and 13 for each of the other 35.
        Dim sqlstring = ""
        ' No separator joins two statements except the semicolon that ends the first one, so the
        ' text reads "...AND DIV = 1;UPDATE JISY08F31B SET  J0001 = ..." with no blank or line
        ' break between them. SET is followed by one blank here, and the J0001 piece adds a
        ' second.
        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000101.Text) + "'"
        ' J0001 and J0010 are the only quoted values in each statement. Here + binds tighter than
        ' &, so the closing quote is joined to the returned value first, and that result is then
        ' appended. With string operands the outcome is the same as using & throughout.
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) + "'"
        ' Decimal.Parse with no culture or style argument reads under the thread's current culture
        ' with NumberStyles.Number. It accepts leading and trailing blanks, a leading sign, group
        ' separators and a decimal point. It rejects exponents and currency symbols. Empty text
        ' throws FormatException, Nothing throws ArgumentNullException, and a value outside the
        ' decimal range throws OverflowException. Any of these throws leaves the method before a
        ' string is returned. So one unreadable box among the 324 numeric boxes (36 rows × 9
        ' columns) stops the whole save, not just its own row. Under a culture with "," as group
        ' separator and "." as decimal point, " 1,234.50 " becomes 1234.50 with its two decimal
        ' places kept, and "-7" becomes -7.
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString
        ' The numbers go in unquoted, formatted by ToString under the same current culture. The
        ' text placed in the statement therefore uses that culture's decimal separator. For
        ' example, 1234.5 is written as "1234,5" wherever the comma is the decimal separator.
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString
        ' Each box name is its column name followed by a two-digit row number, so J001301 is
        ' column J0013 of row 01. Every numeric box in every block follows this rule: the first
        ' five characters give the column and the last two give the row.
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString
        ' NumberStyles.Number also allows a trailing sign, so "5-" is read as -5 and written "-5".
        ' A leading plus is dropped, so "+5" is written "5". Whatever sign form the user typed,
        ' the statement receives the plain form that ToString produces.
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString
        ' Parentheses are not part of NumberStyles.Number, so "(5)" throws FormatException instead
        ' of being read as -5. A box holding only "-" or only the decimal point throws in the same
        ' way, because there is no digit to read.
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString
        ' Only the ASCII digits 0 to 9 are read, so full-width digits such as "１２" throw
        ' FormatException. An ideographic space (U+3000) before or after the number also throws,
        ' because the white space allowed is limited to U+0009 to U+000D and the ordinary blank
        ' U+0020.
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString
        ' ToString with no format writes no group separators. Under a culture that uses "," for
        ' grouping, a box showing "1,234" therefore reaches the statement as "1234", and no extra
        ' comma enters the SET list. The position of group separators is not checked either, so
        ' "1,2,3" parses to 123.
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString
        ' Decimal.ToString with no format never switches to exponent notation, so "0.0000001" is
        ' written out in full. Trailing zeros the user typed are kept: "3.10" is written "3.10",
        ' not "3.1".
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString
        ' Boxes are parsed in reading order: row 1 first, and J0011 to J0019 within each row. When
        ' several boxes are unreadable, the exception comes from the earliest one. For example, if
        ' J001203 and J001505 are both empty, the FormatException is raised by J001203, and its
        ' message does not name the box.
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString
        ' Only the DIV 1 statement moves UPDCHK to gupdchk(0). The WHERE clause compares against
        ' the value stored before this SET, so one statement both checks the old token and writes
        ' the new one. Once it has run, a later save that still holds the old gupdchk(1) finds no
        ' DIV 1 row to match.
        sqlstring = sqlstring & ",UPDCHK = '" & gupdchk(0) + "'"
        ' NENDO is compared as quoted text, while TCD and HCD are written as bare numbers from
        ' ToString. Every piece starts with blanks because the pieces are joined directly. Without
        ' them, "'" would run into "and", or "299" into "AND". The continued lines also limit HCD
        ' to 1 through 299, since the literal 001 is the number 1. If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0 or 300,
        ' all 36 statements match no row and nothing is written, with no error raised in this
        ' method.
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        ' This is the only concurrency check in the batch. The stored UPDCHK on the DIV 1 row must
        ' still equal gupdchk(1). If a different value has been written there since, this
        ' statement matches no row and row 1 keeps its stored values. The statements for DIV 2 to
        ' 36 have no UPDCHK condition, so Data_Update refuses the whole save when DIV 1 does not
        ' then hold gupdchk(0).
        sqlstring = sqlstring & " AND UPDCHK = '" & gupdchk(1) + "'"
        ' Each statement ends with a semicolon so the next UPDATE can be appended directly after
        ' it. The finished string is one batch of 36 statements, so whatever executes it has to
        ' accept several statements in one command.
        sqlstring = sqlstring & " AND DIV = 1;"

        ' Rows 2 to 36 repeat the same shape. Row n reads the controls whose names end in the
        ' two-digit n and writes DIV = n. For example, the DIV 17 block reads J000117, J001017 and
        ' J001117 through J001917. When a block is copied, the control suffix and the DIV number
        ' must change together, or one row's inputs are saved into another row.
        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000102.Text) + "'"
        ' Watch the fourth digit. J001002 is column J0010 of row 02, while J000102 on the line
        ' above is column J0001 of the same row. If the two names were swapped, each text would be
        ' stored in the other column with no error, since both values are quoted the same way.
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString
        ' In this block and every later one, no SET item follows J0019, so the where piece comes
        ' straight after the number. With 9 in the box the text reads "...,J0019 =  9  where NENDO
        ' = ...". In the DIV 1 block, the UPDCHK item comes in between instead.
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString
        ' This key must stay identical to the one in the DIV 1 statement. If the two differ, row 1
        ' and the remaining rows are written under different keys within the same save.
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        ' From here on there is no UPDCHK condition; this row matches on NENDO, TCD, HCD and DIV.
        sqlstring = sqlstring & " AND DIV = 2;"

        ' Apart from the SET values, each statement differs from its neighbours only in its final
        ' DIV number. If two blocks carried the same DIV number, both would write that one row,
        ' and the row whose number was dropped would not be written at all.
        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000103.Text) + "'"
        ' Nothing in this method trims the text before it is passed to cm.SanitizeSQL. The numeric
        ' boxes are different: Decimal.Parse drops their surrounding blanks before the number
        ' reaches the statement.
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001003.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001103.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001203.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001303.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001403.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001503.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001603.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001703.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001803.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001903.Text).ToString
        ' UPDATE only changes rows that already exist. If the table holds no row for this key with
        ' DIV = 3, the statement affects nothing and creates nothing. A key whose rows were never
        ' inserted therefore cannot gain them through this batch.
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        ' DIV is written without the leading zero that the box names carry. The controls end in
        ' 03, but the statement says "DIV = 3", unquoted, so a text search for "DIV = 03" finds
        ' nothing.
        sqlstring = sqlstring & " AND DIV = 3;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000104.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) + "'"
        ' Under a culture whose group separator is ",", a blank between digits is not accepted. "1
        ' 234" throws FormatException rather than becoming 1234.
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString
        ' If more than one stored row shares this NENDO, TCD, HCD and DIV 4, the statement sets
        ' every one of them to the same values. Nothing in the where clause limits it to a single
        ' row.
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 4;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000105.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001005.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001105.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001205.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001305.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001405.Text).ToString
        ' A decimal point with no digits on one side is still accepted. ".5" becomes 0.5 and is
        ' written "0.5"; "5." becomes 5 and is written "5".
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001505.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001605.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001705.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001805.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001905.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 5;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000106.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001006.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001106.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001206.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001306.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001406.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001506.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001606.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001706.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001806.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001906.Text).ToString
        ' A line ending in & continues on the next line without an underscore, so the three lines
        ' form one statement. Its pieces are evaluated again in every block, which means the three
        ' key values are read 36 times over the whole method.
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 6;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000107.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001007.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001107.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001207.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001307.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001407.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001507.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001607.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001707.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001807.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001907.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 7;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000108.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001008.Text) + "'"
        ' Leading zeros are dropped. "007" is parsed as 7 and written "7", and "000" is parsed as
        ' 0 and written "0".
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001108.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001208.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001308.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001408.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001508.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001608.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001708.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001808.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001908.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 8;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000109.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001009.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001109.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001209.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001309.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001409.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001509.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001609.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001709.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001809.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001909.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 9;"

        ' From DIV 10 onward, the box suffix and the DIV number look the same, as in J000110 and
        ' DIV = 10. For DIV 1 to 9, the suffix carries a leading zero that the DIV number lacks.
        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000110.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001010.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001110.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001210.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001310.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001410.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001510.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001610.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001710.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001810.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001910.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 10;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000111.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001011.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001111.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001211.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001311.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001411.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001511.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001611.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001711.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001811.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001911.Text).ToString
        ' None of the three key values is assigned anywhere in this method. All 36 where clauses
        ' are therefore identical up to the DIV condition, and every statement selects the same
        ' NENDO, TCD and HCD.
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 11;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000112.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001012.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001112.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001212.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001312.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001412.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001512.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001612.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001712.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001812.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001912.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 12;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000113.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001013.Text) + "'"
        ' No test leaves a row out. Even a row the user never filled must hold a readable number,
        ' such as 0, in each of J001113 to J001913 for any string to be returned.
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001113.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001213.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001313.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001413.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001513.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001613.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001713.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001813.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001913.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 13;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000114.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001014.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001114.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001214.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001314.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001414.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001514.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001614.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001714.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001814.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001914.Text).ToString
        ' HCD is tested twice, once for equality and once against the range, and both tests must
        ' hold. With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at 150 the row matches, because 150 equals 150 and lies between
        ' 1 and 299.
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 14;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000115.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001015.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001115.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001215.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001315.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001415.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001515.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001615.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001715.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001815.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001915.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 15;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000116.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001016.Text) + "'"
        ' Group separators are also accepted in a culture that uses "." for grouping and "," for
        ' decimals. Under such a culture, "1.5" parses to 15, not 1.5, and is written "15".
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001116.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001216.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001316.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001416.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001516.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001616.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001716.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001816.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001916.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 16;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000117.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001017.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001117.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001217.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001317.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001417.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001517.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001617.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001717.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001817.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001917.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 17;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000118.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001018.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001118.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001218.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001318.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001418.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001518.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001618.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001718.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001818.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001918.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 18;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000119.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001019.Text) + "'"
        ' A tab before or after the digits is ignored just like a blank. A line break is ignored
        ' too, since U+000A and U+000D fall within the allowed white space.
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001119.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001219.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001319.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001419.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001519.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001619.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001719.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001819.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001919.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 19;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000120.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001020.Text) + "'"
        ' Percent forms are not accepted, so "5%" throws FormatException just as a currency symbol
        ' does.
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001120.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001220.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001320.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001420.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001520.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001620.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001720.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001820.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001920.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 20;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000121.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001021.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001121.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001221.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001321.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001421.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001521.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001621.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001721.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001821.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001921.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 21;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000122.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001022.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001122.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001222.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001322.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001422.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001522.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001622.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001722.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001822.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001922.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 22;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000123.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001023.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001123.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001223.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001323.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001423.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001523.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001623.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001723.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001823.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001923.Text).ToString
        ' Only the DIV condition changes from row to row in the where clause. A stored row for
        ' this key whose DIV lies outside 1 to 36 is never touched by this batch.
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 23;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000124.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001024.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001124.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001224.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001324.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001424.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001524.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001624.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001724.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001824.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001924.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 24;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000125.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001025.Text) + "'"
        ' No rounding or digit limit is applied in this method. "12.3456" is sent as 12.3456, and
        ' every digit the user typed after the decimal point is kept.
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001125.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001225.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001325.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001425.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001525.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001625.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001725.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001825.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001925.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 25;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000126.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001026.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001126.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001226.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001326.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001426.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001526.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001626.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001726.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001826.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001926.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 26;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000127.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001027.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001127.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001227.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001327.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001427.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001527.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001627.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001727.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001827.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001927.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 27;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000128.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 28;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000129.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001029.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001129.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001229.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001329.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001429.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001529.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001629.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001729.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001829.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001929.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 29;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000130.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001030.Text) + "'"
        ' Equal numbers typed in different ways produce the same SQL text. Under a culture with
        ' "," for grouping, "1,000", " 1000 " and "+1000" all become "1000", while "1000.0" stays
        ' "1000.0".
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001130.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001230.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001330.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001430.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001530.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001630.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001730.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001830.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001930.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 30;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000131.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001031.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001131.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001231.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001331.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001431.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001531.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001631.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001731.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001831.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001931.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 31;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000132.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001032.Text) + "'"
        ' Each block reads 11 boxes, 2 text and 9 numeric. Across the 36 blocks that makes 396
        ' boxes, and the 324 numeric ones among them are all parsed before the text is returned.
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001132.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001232.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001332.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001432.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001532.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001632.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001732.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001832.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001932.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 32;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000133.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001033.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001133.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001233.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001333.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001433.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001533.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001633.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001733.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001833.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001933.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 33;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000134.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001034.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001134.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001234.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001334.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001434.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001534.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001634.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001734.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001834.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001934.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 34;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000135.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001035.Text) + "'"
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001135.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001235.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001335.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001435.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001535.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001635.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001735.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001835.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001935.Text).ToString
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        sqlstring = sqlstring & " AND DIV = 35;"

        sqlstring = sqlstring & "UPDATE JISY08F31B SET "
        '項目の登録
        sqlstring = sqlstring & " J0001 = '" & cm.SanitizeSQL(J000136.Text) + "'"
        sqlstring = sqlstring & ",J0010 = '" & cm.SanitizeSQL(J001036.Text) + "'"
        ' The largest value Decimal.Parse accepts is 79228162514264337593543950335, which has 29
        ' digits. A box holding 30 nines throws OverflowException, and no text is returned.
        sqlstring = sqlstring & ",J0011 =  " & Decimal.Parse(J001136.Text).ToString
        sqlstring = sqlstring & ",J0012 =  " & Decimal.Parse(J001236.Text).ToString
        sqlstring = sqlstring & ",J0013 =  " & Decimal.Parse(J001336.Text).ToString
        sqlstring = sqlstring & ",J0014 =  " & Decimal.Parse(J001436.Text).ToString
        sqlstring = sqlstring & ",J0015 =  " & Decimal.Parse(J001536.Text).ToString
        sqlstring = sqlstring & ",J0016 =  " & Decimal.Parse(J001636.Text).ToString
        sqlstring = sqlstring & ",J0017 =  " & Decimal.Parse(J001736.Text).ToString
        sqlstring = sqlstring & ",J0018 =  " & Decimal.Parse(J001836.Text).ToString
        sqlstring = sqlstring & ",J0019 =  " & Decimal.Parse(J001936.Text).ToString
        ' When this last where piece is appended, the text already holds 35 complete statements.
        ' The DIV condition that follows is what keeps this statement to a single row; without it,
        ' every row of the key would receive row 36's values.
        sqlstring = sqlstring & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            "  and   HCD between 001 and 299"
        ' DIV 36 is the last row and matches the highest control suffix, 36. Adding a row means
        ' adding controls ending in 37 and a block that writes DIV = 37.
        sqlstring = sqlstring & " AND DIV = 36;"
        ' A string is returned only when all 324 Decimal.Parse calls have succeeded. It holds 36
        ' UPDATE statements, and only the first one carries the UPDCHK condition and the UPDCHK
        ' change.
        Return sqlstring
    End Function

End Class
