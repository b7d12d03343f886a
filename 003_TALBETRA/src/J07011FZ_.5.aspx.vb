' Builds one SQL text of sixty UPDATE statements against JISY08F121Z, one for each DIV value from
' 1 to 60, using sixty rows of text controls on the page, and returns the text without running it.
' The controls for row n carry the two-digit suffix n, so J000101 feeds DIV 1 and J000160 feeds
' DIV 60. Every statement shares the same WHERE keys, read from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Only the DIV 1 statement also writes gupdchk(0) into UPDCHK and requires the
' stored UPDCHK to equal gupdchk(1). Text values are placed in single quotes after cm.SanitizeSQL,
' numeric values are placed unquoted after Decimal.Parse, and any value that cannot be parsed
' makes the whole function throw before it returns.
Imports System.Data.SqlClient                       'SQLServer接続に必要

Partial Public Class J07011FZ画
    Inherits System.Web.UI.Page

#Region "SQL文"

#Region "JISY08F121Z　UPDATE"
    ''' <summary>
    ''' JISY08F121Z　UPDATE
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' ret is a local accumulator, so each call starts from an empty text. If any Decimal.Parse
        ' below throws, the partly built text is discarded along with it and the caller receives
        ' no SQL at all.
        Dim ret As String = ""

        ' The trailing space after SET and the leading space before J0001 on the next line keep
        ' the keyword and the first column apart. Each later column starts with its own comma, so
        ' the SET list never ends with a stray separator that would need trimming.
        ret += "UPDATE JISY08F121Z SET "

        ' Text columns are wrapped in single quotes after the control text passes through
        ' cm.SanitizeSQL. The suffix 01 ties this statement to DIV 1, and every later statement
        ' follows the same rule: column name plus two-digit DIV. So J0001 for DIV 37 comes from
        ' J000137.
        ret += " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        ' J0010 is the second and last quoted column in each statement; from J0011 onward every
        ' value is written as a bare number.
        ret += ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' Decimal.Parse with no style or culture argument uses NumberStyles.Number and the current
        ' culture, and ToString also follows the current culture. It accepts spaces at either end,
        ' a leading or trailing sign, a decimal point and group separators. Under a culture with
        ' comma grouping and dot decimals, ' 1,234.50 ' parses to 1234.50, giving ',J0011 =
        ' 1234.50'. An empty box throws FormatException, and a value beyond the Decimal range
        ' throws OverflowException.
        ret += ",J0011 =  " & Decimal.Parse(J001101.Text).ToString()
        ' Decimal keeps the scale of the typed text through the round trip. So '12.0' is written
        ' back as 12.0 and '12' as 12, and the SQL literal carries the user's digits minus outer
        ' spaces and grouping.
        ret += ",J0012 =  " & Decimal.Parse(J001201.Text).ToString()
        ' Leading zeros are dropped by parsing and re-formatting: '007' in J001301 becomes 7 in
        ' the SQL.
        ret += ",J0013 =  " & Decimal.Parse(J001301.Text).ToString()
        ' J0161 is assigned between J0013 and J0014 here and in every later statement. The order
        ' of assignments in a SET list does not change what the UPDATE stores, so moving this line
        ' would only change the text.
        ret += ",J0161 =  " & Decimal.Parse(J016101.Text).ToString()
        ' A sign is carried into the bare literal: '-3' in J001401 yields ',J0014 =  -3', which
        ' SQL reads as negative three.
        ret += ",J0014 =  " & Decimal.Parse(J001401.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001501.Text).ToString()
        ' Exponent notation is not part of NumberStyles.Number, so '1E3' in J001601 throws
        ' FormatException instead of producing 1000.
        ret += ",J0016 =  " & Decimal.Parse(J001601.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001701.Text).ToString()
        ' NumberStyles.Number also allows a trailing minus, so '5-' in J001801 parses to -5 and is
        ' written as -5.
        ret += ",J0018 =  " & Decimal.Parse(J001801.Text).ToString()
        ' J0019 closes the ten numeric columns of the row. Two quoted and ten numeric columns make
        ' twelve assignments, and all sixty statements repeat them in the same order.
        ret += ",J0019 =  " & Decimal.Parse(J001901.Text).ToString()
        ' Only this DIV 1 statement writes UPDCHK. gupdchk(0) is the stored value, and it is
        ' placed in quotes without passing through cm.SanitizeSQL.
        ret += ",UPDCHK = '" & gupdchk(0) & "'"

        ' These are the keys shared by all sixty statements. gﾈﾝﾄﾞ goes in quotes, while the
        ' ToString text of gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ goes in bare. The unquoted 001 is the
        ' number 1 and BETWEEN includes both ends, so HCD passes only from 1 to 299. With
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at 150, rows can match; at 300 the two HCD conditions contradict each other
        ' and every statement updates nothing. The two leading spaces keep 'where' apart from the
        ' last SET value.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The stored UPDCHK must still equal gupdchk(1) for the DIV 1 row to change. With
        ' gupdchk(0) = 'B' and gupdchk(1) = 'A', a stored 'A' is replaced by 'B' along with the
        ' other columns. A stored 'C' makes this statement match no row, yet the DIV 2 to 60
        ' statements below still apply because they do not test UPDCHK.
        ret += " AND UPDCHK = '" & gupdchk(1) & "'"
        ' The semicolon ends the statement, and the next UPDATE is appended directly after it with
        ' no line break, despite the heading comments: 'AND DIV = 1;UPDATE JISY08F121Z SET ...'.
        ' An UPDATE never inserts, so a DIV with no stored row simply affects zero rows.
        ret += " AND DIV = 1;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' From here on, each statement reads the row of controls with the next suffix. Here the
        ' suffix is 02 for DIV 2, so J000102 fills J0001 of the DIV 2 row.
        ret += " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001102.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001202.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001302.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016102.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001402.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001502.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001602.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001702.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001802.Text).ToString()
        ' There is no UPDCHK assignment after J0019 here, so the SET list of the DIV 2 statement
        ' ends with its twelve columns and the row's UPDCHK keeps whatever it holds.
        ret += ",J0019 =  " & Decimal.Parse(J001902.Text).ToString()

        ' These are the same key conditions as in DIV 1 but without the UPDCHK test, so the DIV 2
        ' row changes whenever the NENDO, TCD and HCD keys match.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 2 must agree with the 02 suffix used above. A copied block with only one of the two
        ' changed would write one row's controls into another DIV.
        ret += " AND DIV = 2;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The DIV 3 statement reads the controls ending in 03 and is appended right after the 'DIV
        ' = 2;' of the previous statement.
        ret += " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        ' An empty J001103 throws FormatException here, so one blank numeric box in row 3 prevents
        ' all sixty statements from being returned, not just this one.
        ret += ",J0011 =  " & Decimal.Parse(J001103.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001203.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001303.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016103.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001403.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001503.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001603.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001703.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001803.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001903.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' Each statement is limited to its own DIV, so the DIV 3 statement touches different rows
        ' from the DIV 2 and DIV 4 statements, and their order in the text does not affect what is
        ' stored.
        ret += " AND DIV = 3;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' J000104 and J001004 are the only values in the DIV 4 statement written as strings; both
        ' are quoted after cm.SanitizeSQL.
        ret += " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001104.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001204.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001304.Text).ToString()
        ' J016104, like every J0161 box, is read between the J0013 and J0014 boxes. A parse
        ' failure in row 4 can therefore come from J016104 before J001404 is even read.
        ret += ",J0161 =  " & Decimal.Parse(J016104.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001404.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001504.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001604.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001704.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001804.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001904.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' With all key conditions matching, only the row whose DIV is 4 receives row 4's twelve
        ' values.
        ret += " AND DIV = 4;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 5 of the controls, suffix 05, becomes the DIV 5 statement.
        ret += " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        ' If J001105 holds ' 250 ', it parses to 250 and the text gains ',J0011 =  250'. The two
        ' spaces after '=' come from the literal and do not affect the SQL.
        ret += ",J0011 =  " & Decimal.Parse(J001105.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001205.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001305.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016105.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001405.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001505.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001605.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001705.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001805.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001905.Text).ToString()

        ' The key text is rebuilt from the same fields for each statement. All sixty statements
        ' therefore carry identical NENDO, TCD and HCD conditions and differ only in DIV and in
        ' the controls they read.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 5 ends this statement, and the semicolon separates it from the DIV 6 statement that
        ' follows directly.
        ret += " AND DIV = 5;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The suffix 06 controls feed DIV 6, starting with J000106 for J0001.
        ret += " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001106.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001206.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001306.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016106.Text).ToString()
        ' If J001406 holds '1.50', it keeps both decimals and is written as 1.50, not 1.5, because
        ' Decimal preserves scale.
        ret += ",J0014 =  " & Decimal.Parse(J001406.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001506.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001606.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001706.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001806.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001906.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' If no row with DIV 6 exists for these keys, this statement affects no rows; nothing in
        ' this function checks affected-row counts.
        ret += " AND DIV = 6;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The DIV 7 statement takes its two text columns from J000107 and J001007.
        ret += " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001107.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001207.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001307.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016107.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001407.Text).ToString()
        ' '+8' in J001507 is accepted by the leading-sign rule and written as 8, without the plus
        ' sign.
        ret += ",J0015 =  " & Decimal.Parse(J001507.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001607.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001707.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001807.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001907.Text).ToString()

        ' With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at 0, the range test fails because 0 is below the inclusive lower
        ' bound of 1. The DIV 7 statement, like the rest, then updates nothing.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 7;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 8 of the controls, suffix 08, is written into the DIV 8 row.
        ret += " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001108.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001208.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001308.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016108.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001408.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001508.Text).ToString()
        ' Under a culture that groups with commas, '2,000' in J001608 is accepted and written as
        ' 2000.
        ret += ",J0016 =  " & Decimal.Parse(J001608.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001708.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001808.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001908.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The literal 8 after 'DIV =' is unquoted, like every DIV value in this function.
        ret += " AND DIV = 8;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The ninth statement, DIV 9, is built from the controls ending in 09.
        ret += " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001109.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001209.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001309.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016109.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001409.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001509.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001609.Text).ToString()
        ' If J001709 holds 'abc', Decimal.Parse throws FormatException and the function ends
        ' before anything for DIV 10 onward is appended.
        ret += ",J0017 =  " & Decimal.Parse(J001709.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001809.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001909.Text).ToString()

        ' HCD is tested twice: it must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and lie within 1 to 299. A value of 299
        ' still matches, while 300 does not.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 9;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 10 uses the suffix 10, the first row number with two digits of its own and no
        ' padding zero.
        ret += " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001110.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001210.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001310.Text).ToString()
        ' A '0' in J016110 is written as 0, so an explicit zero is stored. A blank box is not
        ' treated as zero; it throws.
        ret += ",J0161 =  " & Decimal.Parse(J016110.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001410.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001510.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001610.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001710.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001810.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001910.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' At this point the text holds ten UPDATE statements, each closed by a semicolon.
        ret += " AND DIV = 10;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The controls with suffix 11 supply the DIV 11 row.
        ret += " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        ' A decimal point with no leading digit is accepted: '.5' in J001111 parses to 0.5, and
        ' ToString writes 0.5.
        ret += ",J0011 =  " & Decimal.Parse(J001111.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001211.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001311.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016111.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001411.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001511.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001611.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001711.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001811.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001911.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The WHERE text above is identical to every other statement's, so any change to a key
        ' condition has to be made in all sixty places.
        ret += " AND DIV = 11;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' For DIV 12, J000112 and J001012 are the two quoted values.
        ret += " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001112.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001212.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001312.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016112.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001412.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001512.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001612.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001712.Text).ToString()
        ' '3-' in J001812 is read as -3 under the trailing-sign rule and written as -3.
        ret += ",J0018 =  " & Decimal.Parse(J001812.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001912.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 12 must match the suffix 12 used throughout this block.
        ret += " AND DIV = 12;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The statement for DIV 13 is built from the controls ending in 13.
        ret += " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001113.Text).ToString()
        ' Under a culture with a comma group separator, spaces inside the digits are not allowed,
        ' so '10 5' in J001213 throws FormatException. NumberStyles.Number permits white space
        ' only at the ends.
        ret += ",J0012 =  " & Decimal.Parse(J001213.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001313.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016113.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001413.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001513.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001613.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001713.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001813.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001913.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 13 closes this statement; the next block starts again with 'UPDATE JISY08F121Z SET
        ' '.
        ret += " AND DIV = 13;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 14 draws its values from the controls ending in 14.
        ret += " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001114.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001214.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001314.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016114.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001414.Text).ToString()
        ' Large values stay exact: '12345678901234567890' in J001514 is within the Decimal range
        ' and is written back digit for digit.
        ret += ",J0015 =  " & Decimal.Parse(J001514.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001614.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001714.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001814.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001914.Text).ToString()

        ' For DIV 14, as for every statement after the first, the row is updated whatever its
        ' UPDCHK holds. Only the DIV 1 row is guarded by the gupdchk(1) comparison.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 14;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The fifteenth statement reads the controls with suffix 15.
        ret += " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        ' A thirty-digit whole number in J001115 is beyond the Decimal range, so it raises
        ' OverflowException instead of being rounded.
        ret += ",J0011 =  " & Decimal.Parse(J001115.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001215.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001315.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016115.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001415.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001515.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001615.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001715.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001815.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001915.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The literal 15 is unquoted, matching the unquoted DIV value in every statement.
        ret += " AND DIV = 15;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 16 of the controls, suffix 16, feeds DIV 16.
        ret += " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001116.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001216.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001316.Text).ToString()
        ' J016116 again follows J001316. The position matters only for keeping this block in line
        ' with the others, not for the stored result.
        ret += ",J0161 =  " & Decimal.Parse(J016116.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001416.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001516.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001616.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001716.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001816.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001916.Text).ToString()

        ' gﾈﾝﾄﾞ is joined with the & operator, which turns a non-string value into text before it
        ' is placed between the quotes.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 16;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 17 takes its values from the suffix 17 controls.
        ret += " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001117.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001217.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001317.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016117.Text).ToString()
        ' '  42  ' in J001417 has its outer spaces removed by the parse, giving ',J0014 =  42'.
        ret += ",J0014 =  " & Decimal.Parse(J001417.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001517.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001617.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001717.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001817.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001917.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The statement ends with its own semicolon, so the returned text has no separator missing
        ' between any two statements.
        ret += " AND DIV = 17;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 18 of the controls fills the DIV 18 row.
        ret += " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001118.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001218.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001318.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016118.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001418.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001518.Text).ToString()
        ' '0.00' in J001618 is written as 0.00. Decimal keeps the two zero decimals even though
        ' the value equals 0.
        ret += ",J0016 =  " & Decimal.Parse(J001618.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001718.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001818.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001918.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 18 picks one value out of the sixty consecutive DIV values this function covers.
        ret += " AND DIV = 18;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 19 reads the controls with suffix 19.
        ret += " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001119.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001219.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001319.Text).ToString()
        ' NumberStyles.Number does not allow a currency symbol, so '$5' in J016119 throws
        ' FormatException.
        ret += ",J0161 =  " & Decimal.Parse(J016119.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001419.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001519.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001619.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001719.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001819.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001919.Text).ToString()

        ' The clause starts with two spaces, keeping 'where' apart from the J0019 value just
        ' before it: '...J0019 =  7  where NENDO...'.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 19;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The suffix 20 controls feed DIV 20.
        ret += " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        ' '-0.5' in J001120 parses to -0.5 and is written unquoted as -0.5.
        ret += ",J0011 =  " & Decimal.Parse(J001120.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001220.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001320.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016120.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001420.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001520.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001620.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001720.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001820.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001920.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' After DIV 20 the text holds twenty statements, and a parse failure in any later row
        ' still discards all of them.
        ret += " AND DIV = 20;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 21 is built from the controls with suffix 21.
        ret += " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001121.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001221.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001321.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016121.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001421.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001521.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001621.Text).ToString()
        ' NumberStyles.Number has no AllowParentheses, so a value typed as '(4)' in J001721 is
        ' rejected.
        ret += ",J0017 =  " & Decimal.Parse(J001721.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001821.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001921.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 21 is compared as an unquoted number, like every other DIV.
        ret += " AND DIV = 21;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 22 feeds DIV 22; its two quoted values come from J000122 and J001022.
        ret += " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001122.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001222.Text).ToString()
        ' '3.14159' in J001322 is written with all five decimals, because this function does no
        ' rounding.
        ret += ",J0013 =  " & Decimal.Parse(J001322.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016122.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001422.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001522.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001622.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001722.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001822.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001922.Text).ToString()

        ' A gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ value of 1 still matches the range test, since BETWEEN includes its lower
        ' bound.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 22;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 23 is built from the controls with suffix 23.
        ret += " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001123.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001223.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001323.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016123.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001423.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001523.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001623.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001723.Text).ToString()
        ' A lone ',' in J001823 throws FormatException, because a group separator with no digits
        ' is not a number.
        ret += ",J0018 =  " & Decimal.Parse(J001823.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001923.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' Like each statement after the first, this one sets twelve columns and tests the three
        ' keys, the HCD range and DIV.
        ret += " AND DIV = 23;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 24 of the controls goes into DIV 24.
        ret += " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001124.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001224.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001324.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016124.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001424.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001524.Text).ToString()
        ' Under a culture where the comma is the group separator, '1,5' in J001624 parses as 15,
        ' not 1.5. The decimal mark must be the one the current culture expects.
        ret += ",J0016 =  " & Decimal.Parse(J001624.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001724.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001824.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001924.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The number after 'DIV =' equals the control suffix, here 24, as in every block.
        ret += " AND DIV = 24;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 25 takes its values from the controls with suffix 25.
        ret += " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001125.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001225.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001325.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016125.Text).ToString()
        ' A number padded with tabs in J001425 is trimmed just as spaces are, since white space at
        ' both ends is allowed.
        ret += ",J0014 =  " & Decimal.Parse(J001425.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001525.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001625.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001725.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001825.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001925.Text).ToString()

        ' NENDO is the only key written in quotes, so it is matched against a string literal,
        ' while TCD and HCD are matched against bare text.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 25;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The suffix 26 controls feed DIV 26.
        ret += " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001126.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001226.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001326.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016126.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001426.Text).ToString()
        ' '00.50' in J001526 becomes 0.50: the leading zeros are dropped and the trailing zero is
        ' kept.
        ret += ",J0015 =  " & Decimal.Parse(J001526.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001626.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001726.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001826.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001926.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' This statement does not depend on whether the DIV 1 statement matched, so rows like DIV
        ' 26 can change even when the DIV 1 UPDCHK test matches nothing.
        ret += " AND DIV = 26;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The DIV 27 statement comes from row 27 of the controls.
        ret += " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001127.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001227.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001327.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016127.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001427.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001527.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001627.Text).ToString()
        ' '-12.5' in J001727 is written as -12.5, with the sign kept in the bare literal.
        ret += ",J0017 =  " & Decimal.Parse(J001727.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001827.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001927.Text).ToString()

        ' TCD is compared with whatever text gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() produces; for an integer
        ' value of 13, that is 'TCD =  13'.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 27;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 28 of the controls drives DIV 28.
        ret += " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001128.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001228.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001328.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016128.Text).ToString()
        ' The value parsed from J001428 is turned straight back into text, with no arithmetic or
        ' rounding between Parse and ToString.
        ret += ",J0014 =  " & Decimal.Parse(J001428.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001528.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001628.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001728.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001828.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001928.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The next statement begins right after this semicolon, without any white space between
        ' them.
        ret += " AND DIV = 28;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 29 uses the controls with suffix 29.
        ret += " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001129.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001229.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001329.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016129.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001429.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001529.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001629.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001729.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001829.Text).ToString()
        ' J001929 is the last numeric box of row 29. If it fails to parse, the text already built
        ' for DIV 29 is lost along with everything before it.
        ret += ",J0019 =  " & Decimal.Parse(J001929.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The DIV 29 and DIV 30 blocks differ only in the control suffix and the DIV value; every
        ' other part of the text is the same.
        ret += " AND DIV = 29;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 30, the thirtieth of the sixty statements, reads the controls with suffix 30.
        ret += " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001130.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001230.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001330.Text).ToString()
        ' A trailing decimal point is allowed, so '7.' in J016130 parses to 7, and ToString writes
        ' 7.
        ret += ",J0161 =  " & Decimal.Parse(J016130.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001430.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001530.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001630.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001730.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001830.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001930.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' This statement covers only DIV 30; a stored row with any other DIV is left to its own
        ' statement.
        ret += " AND DIV = 30;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 31 reads the controls ending in 31.
        ret += " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001131.Text).ToString()
        ' Under comma grouping, '1,234,567' in J001231 parses to 1234567 and is written without
        ' separators.
        ret += ",J0012 =  " & Decimal.Parse(J001231.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001331.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016131.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001431.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001531.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001631.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001731.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001831.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001931.Text).ToString()

        ' The key conditions for DIV 31 match those for DIV 30 exactly; only the DIV test that
        ' follows changes.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 31;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 32 of the controls feeds DIV 32.
        ret += " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001132.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001232.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001332.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016132.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001432.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001532.Text).ToString()
        ' A lone '-' in J001632 is a sign with no digits, so it throws FormatException.
        ret += ",J0016 =  " & Decimal.Parse(J001632.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001732.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001832.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001932.Text).ToString()

        ' HCD appears twice in the clause: once as equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and once in the 1 to 299
        ' range; both must hold.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 32;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 33 uses the controls with suffix 33.
        ret += " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001133.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001233.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001333.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016133.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001433.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001533.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001633.Text).ToString()
        ' '99.999' in J001733 keeps its three decimals in the SQL literal.
        ret += ",J0017 =  " & Decimal.Parse(J001733.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001833.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001933.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The text for DIV 34 is appended straight after this semicolon.
        ret += " AND DIV = 33;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 34 goes to DIV 34, with J000134 quoted after cm.SanitizeSQL.
        ret += " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001134.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001234.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001334.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016134.Text).ToString()
        ' '5 ', with a trailing space, in J001434 is written as 5.
        ret += ",J0014 =  " & Decimal.Parse(J001434.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001534.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001634.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001734.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001834.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001934.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 34 keeps the DIV value in step with the control suffix.
        ret += " AND DIV = 34;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 35 reads the controls with suffix 35.
        ret += " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"
        ' Decimal.Parse does not read hexadecimal, so '0x10' in J001135 throws FormatException
        ' instead of becoming 16.
        ret += ",J0011 =  " & Decimal.Parse(J001135.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001235.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001335.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016135.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001435.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001535.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001635.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001735.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001835.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001935.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The DIV test narrows the shared keys to the single value 35.
        ret += " AND DIV = 35;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The suffix 36 controls are written into DIV 36.
        ret += " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001136.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001236.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001336.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016136.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001436.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001536.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001636.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001736.Text).ToString()
        ' '1.0' in J001836 is written as 1.0, keeping its scale of one decimal place.
        ret += ",J0018 =  " & Decimal.Parse(J001836.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001936.Text).ToString()

        ' An HCD value of 0, or one above 299, makes this statement, like all the others, update
        ' nothing.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 36;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 37 puts J000137 into J0001, matching the suffix rule shown in the first block.
        ret += " J0001 = '" & cm.SanitizeSQL(J000137.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001037.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001137.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001237.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001337.Text).ToString()
        ' J016137 is read before J001437. A FormatException from it stops the function before row
        ' 37's J0014 to J0019 boxes are read.
        ret += ",J0161 =  " & Decimal.Parse(J016137.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001437.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001537.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001637.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001737.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001837.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001937.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 37 ends the statement, and its semicolon separates it from DIV 38.
        ret += " AND DIV = 37;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 38 of the controls feeds DIV 38.
        ret += " J0001 = '" & cm.SanitizeSQL(J000138.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001038.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001138.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001238.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001338.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016138.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001438.Text).ToString()
        ' Only one sign is allowed, so '+-1' in J001538 throws FormatException.
        ret += ",J0015 =  " & Decimal.Parse(J001538.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001638.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001738.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001838.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001938.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 38 is written as an unquoted number.
        ret += " AND DIV = 38;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 39 reads the controls with suffix 39.
        ret += " J0001 = '" & cm.SanitizeSQL(J000139.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001039.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001139.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001239.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001339.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016139.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001439.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001539.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001639.Text).ToString()
        ' '0.1' in J001739 is written as exactly 0.1, because Decimal stores base-ten digits
        ' without binary rounding.
        ret += ",J0017 =  " & Decimal.Parse(J001739.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001839.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001939.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The statement for DIV 39 ends here, before the text for DIV 40 is appended.
        ret += " AND DIV = 39;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 40 of the controls goes into DIV 40.
        ret += " J0001 = '" & cm.SanitizeSQL(J000140.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001040.Text) & "'"
        ' '2.5' in J001140 round-trips to 2.5; the text the user typed decides how many decimals
        ' appear.
        ret += ",J0011 =  " & Decimal.Parse(J001140.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001240.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001340.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016140.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001440.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001540.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001640.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001740.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001840.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001940.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' After DIV 40, forty of the sixty statements are in the text.
        ret += " AND DIV = 40;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 41 is built from the controls with suffix 41.
        ret += " J0001 = '" & cm.SanitizeSQL(J000141.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001041.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001141.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001241.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001341.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016141.Text).ToString()
        ' Under comma grouping, '1,000.25' in J001441 becomes 1000.25.
        ret += ",J0014 =  " & Decimal.Parse(J001441.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001541.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001641.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001741.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001841.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001941.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The DIV literal 41 matches the suffix used throughout this block.
        ret += " AND DIV = 41;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 42 of the controls feeds DIV 42.
        ret += " J0001 = '" & cm.SanitizeSQL(J000142.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001042.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001142.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001242.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001342.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016142.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001442.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001542.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001642.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001742.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001842.Text).ToString()
        ' J001942 is the last numeric value read for row 42; the key clause follows it.
        ret += ",J0019 =  " & Decimal.Parse(J001942.Text).ToString()

        ' NENDO, TCD and HCD appear in the same order in each key clause, so any two of the sixty
        ' copies can be compared line by line.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ret += " AND DIV = 42;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 43 uses the controls with suffix 43.
        ret += " J0001 = '" & cm.SanitizeSQL(J000143.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001043.Text) & "'"
        ' An empty J001143 throws FormatException, just as a blank numeric box does in any other
        ' row.
        ret += ",J0011 =  " & Decimal.Parse(J001143.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001243.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001343.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016143.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001443.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001543.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001643.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001743.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001843.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001943.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 43 limits this statement to its own rows.
        ret += " AND DIV = 43;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 44 of the controls feeds DIV 44.
        ret += " J0001 = '" & cm.SanitizeSQL(J000144.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001044.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001144.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001244.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001344.Text).ToString()
        ' '8' in J016144 is written as 8.
        ret += ",J0161 =  " & Decimal.Parse(J016144.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001444.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001544.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001644.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001744.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001844.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001944.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The DIV value and the control suffix are both 44.
        ret += " AND DIV = 44;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 45 reads the controls with suffix 45.
        ret += " J0001 = '" & cm.SanitizeSQL(J000145.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001045.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001145.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001245.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001345.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016145.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001445.Text).ToString()
        ' '3.000' in J001545 is written as 3.000, keeping all three decimals.
        ret += ",J0015 =  " & Decimal.Parse(J001545.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001645.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001745.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001845.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001945.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 45 is matched as the bare number 45.
        ret += " AND DIV = 45;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 46, suffix 46, supplies DIV 46. A block copied to add a row needs a new suffix in
        ' all twelve control names and a new DIV number.
        ret += " J0001 = '" & cm.SanitizeSQL(J000146.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001046.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001146.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001246.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001346.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016146.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001446.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001546.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001646.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001746.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001846.Text).ToString()
        ' '4.25' in J001946 is written as 4.25.
        ret += ",J0019 =  " & Decimal.Parse(J001946.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The next UPDATE follows directly after this semicolon.
        ret += " AND DIV = 46;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 47 takes J000147 and J001047 as its quoted pair.
        ret += " J0001 = '" & cm.SanitizeSQL(J000147.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001047.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001147.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001247.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001347.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016147.Text).ToString()
        ' '-7' in J001447 gives ',J0014 =  -7'.
        ret += ",J0014 =  " & Decimal.Parse(J001447.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001547.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001647.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001747.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001847.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001947.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 47 is matched as the bare number 47.
        ret += " AND DIV = 47;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The suffix 48 controls go into DIV 48.
        ret += " J0001 = '" & cm.SanitizeSQL(J000148.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001048.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001148.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001248.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001348.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016148.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001448.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001548.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001648.Text).ToString()
        ' ' 0 ' in J001748 is trimmed and written as 0.
        ret += ",J0017 =  " & Decimal.Parse(J001748.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001848.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001948.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' Because DIV differs, this statement touches no row that another statement touches.
        ret += " AND DIV = 48;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 49 reads row 49 of the controls.
        ret += " J0001 = '" & cm.SanitizeSQL(J000149.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001049.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001149.Text).ToString()
        ' Under comma grouping, '2,500' in J001249 gives 2500.
        ret += ",J0012 =  " & Decimal.Parse(J001249.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001349.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016149.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001449.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001549.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001649.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001749.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001849.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001949.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' This closes the forty-ninth statement.
        ret += " AND DIV = 49;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 50 of the controls supplies DIV 50.
        ret += " J0001 = '" & cm.SanitizeSQL(J000150.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001050.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001150.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001250.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001350.Text).ToString()
        ' J016150 is the fourth numeric box read in row 50, after J001150, J001250 and J001350.
        ret += ",J0161 =  " & Decimal.Parse(J016150.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001450.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001550.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001650.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001750.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001850.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001950.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' Fifty statements are now in the text, with ten still to come.
        ret += " AND DIV = 50;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 51 uses the controls with suffix 51.
        ret += " J0001 = '" & cm.SanitizeSQL(J000151.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001051.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001151.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001251.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001351.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016151.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001451.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001551.Text).ToString()
        ' '.25' in J001651 is written as 0.25.
        ret += ",J0016 =  " & Decimal.Parse(J001651.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001751.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001851.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001951.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 51 is written unquoted, like every DIV literal.
        ret += " AND DIV = 51;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 52 of the controls feeds DIV 52.
        ret += " J0001 = '" & cm.SanitizeSQL(J000152.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001052.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001152.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001252.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001352.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016152.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001452.Text).ToString()
        ' Letters in J001552 throw FormatException, and rows 53 to 60 are never read.
        ret += ",J0015 =  " & Decimal.Parse(J001552.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001652.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001752.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001852.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001952.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The DIV value 52 matches the control suffix 52.
        ret += " AND DIV = 52;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 53 reads the controls with suffix 53.
        ret += " J0001 = '" & cm.SanitizeSQL(J000153.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001053.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001153.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001253.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001353.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016153.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001453.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001553.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001653.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001753.Text).ToString()
        ' '10.10' in J001853 is written as 10.10.
        ret += ",J0018 =  " & Decimal.Parse(J001853.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001953.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The semicolon at the end of each block is the only separator between statements.
        ret += " AND DIV = 53;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 54 of the controls drives DIV 54.
        ret += " J0001 = '" & cm.SanitizeSQL(J000154.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001054.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001154.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001254.Text).ToString()
        ' Under the trailing-sign rule, '6-' in J001354 is written as -6.
        ret += ",J0013 =  " & Decimal.Parse(J001354.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016154.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001454.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001554.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001654.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001754.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001854.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001954.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 54 restricts this statement to one row set.
        ret += " AND DIV = 54;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 55 reads the controls with suffix 55.
        ret += " J0001 = '" & cm.SanitizeSQL(J000155.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001055.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001155.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001255.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001355.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016155.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001455.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001555.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001655.Text).ToString()
        ' Under comma grouping, '1,0' in J001755 parses to 10, not 1.0.
        ret += ",J0017 =  " & Decimal.Parse(J001755.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001855.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001955.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 55 ends its statement.
        ret += " AND DIV = 55;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 56 of the controls feeds DIV 56.
        ret += " J0001 = '" & cm.SanitizeSQL(J000156.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001056.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001156.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001256.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001356.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016156.Text).ToString()
        ' A J001456 containing only spaces throws FormatException, as an empty box does.
        ret += ",J0014 =  " & Decimal.Parse(J001456.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001556.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001656.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001756.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001856.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001956.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 56 is the unquoted number 56.
        ret += " AND DIV = 56;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 57 uses the controls with suffix 57.
        ret += " J0001 = '" & cm.SanitizeSQL(J000157.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001057.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001157.Text).ToString()
        ' '0003.0' in J001257 is written as 3.0.
        ret += ",J0012 =  " & Decimal.Parse(J001257.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001357.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016157.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001457.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001557.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001657.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001757.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001857.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001957.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 57 closes this statement before DIV 58 is appended.
        ret += " AND DIV = 57;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' Row 58 of the controls goes into DIV 58.
        ret += " J0001 = '" & cm.SanitizeSQL(J000158.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001058.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001158.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001258.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001358.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016158.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001458.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001558.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001658.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001758.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001858.Text).ToString()
        ' '-.5' in J001958 is written as -0.5.
        ret += ",J0019 =  " & Decimal.Parse(J001958.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The DIV value and the control suffix are both 58.
        ret += " AND DIV = 58;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' DIV 59 reads the controls with suffix 59.
        ret += " J0001 = '" & cm.SanitizeSQL(J000159.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001059.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001159.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001259.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001359.Text).ToString()
        ' '1.23' in J016159 is written as 1.23.
        ret += ",J0161 =  " & Decimal.Parse(J016159.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001459.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001559.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001659.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001759.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001859.Text).ToString()
        ret += ",J0019 =  " & Decimal.Parse(J001959.Text).ToString()

        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' DIV 59 is the second-to-last statement.
        ret += " AND DIV = 59;"
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '改行 "UPDATE JISY08F121Z SET "
        ' ////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ret += "UPDATE JISY08F121Z SET "

        ' The last row, suffix 60, feeds DIV 60, the highest DIV this function writes.
        ret += " J0001 = '" & cm.SanitizeSQL(J000160.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(J001060.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(J001160.Text).ToString()
        ret += ",J0012 =  " & Decimal.Parse(J001260.Text).ToString()
        ret += ",J0013 =  " & Decimal.Parse(J001360.Text).ToString()
        ret += ",J0161 =  " & Decimal.Parse(J016160.Text).ToString()
        ret += ",J0014 =  " & Decimal.Parse(J001460.Text).ToString()
        ret += ",J0015 =  " & Decimal.Parse(J001560.Text).ToString()
        ret += ",J0016 =  " & Decimal.Parse(J001660.Text).ToString()
        ret += ",J0017 =  " & Decimal.Parse(J001760.Text).ToString()
        ret += ",J0018 =  " & Decimal.Parse(J001860.Text).ToString()
        ' J001960 is the last value read. Once it parses, no later step can throw, and the full
        ' text is returned.
        ret += ",J0019 =  " & Decimal.Parse(J001960.Text).ToString()

        ' This final key clause is the same as the other fifty-nine.
        ret += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 299"
        ' The text ends with 'DIV = 60;', trailing semicolon included, and nothing is appended
        ' after it.
        ret += " AND DIV = 60;"

        ' Returns the sixty statements as one string, in DIV order from 1 to 60. This function
        ' opens no connection and runs nothing itself.
        Return ret

    End Function
#End Region

#End Region

End Class
