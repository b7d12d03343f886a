' Builds one SQL text holding 36 UPDATE statements against JISY08F21A, one per DIV value from 1 to
' 36, using the values currently held by this page's input controls. Each statement sets two text
' columns and nine numeric columns from the controls whose names end in that DIV's two-digit
' number. All 36 statements share the same NENDO, TCD and HCD condition, taken from gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Only the DIV 1 statement also writes and checks UPDCHK through
' gupdchk. Those fields must be set before the call, since the method reads them but never changes
' them. It returns the text without running it.
Imports System.Data.SqlClient

Partial Public Class J07025F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Concatenates the statements in DIV order from 1 to 36 and returns them as one string, each
    ''' ending in a semicolon so the text forms a single batch. Numeric cells go through
    ''' decimal.Parse. If any control from J0011xx to J0019xx holds empty, non-numeric or
    ''' out-of-range text, an exception is thrown before Return, and the caller gets that exception
    ''' instead of partial SQL.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' wk_sql starts empty and only grows by appending. A statement is complete only after its
        ' DIV clause and semicolon have been added.
        Dim wk_sql As String = ""


        '**********************************
        'UPDATE(全)   1
        '**********************************
        wk_sql &= "UPDATE JISY08F21A SET "
        ' J0001 is written as a quoted literal: the text of J000101 passes through cm.SanitizeSQL
        ' and is then wrapped in single quotes. The suffix 01 on every control in this statement
        ' pairs it with DIV = 1, and the same pairing holds in every later statement: suffix 02
        ' feeds DIV = 2, and so on up to 36.
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        ' J0010 follows the same quoted pattern as J0001. These two are the only columns set from
        ' text; every other SET value is a number.
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' decimal.Parse reads the text with the current culture and NumberStyles.Number, so
        ' surrounding spaces and a leading sign are accepted. For example, " -12.5 " becomes -12.5
        ' and is written unquoted as J0011 =  -12.5. Text that is empty, non-numeric or in
        ' exponent form such as 1e3 raises FormatException, and the whole method stops with no
        ' string returned.
        wk_sql &= ",J0011 =  " & decimal.Parse(J001101.Text).ToString
        ' ToString on the parsed decimal keeps the scale the user typed, so an entry of 3.00 is
        ' written as 3.00, not 3. Leading zeros are dropped, so 007 becomes 7.
        wk_sql &= ",J0012 =  " & decimal.Parse(J001201.Text).ToString
        ' A magnitude beyond the decimal range, roughly 7.9 × 10^28, makes decimal.Parse throw
        ' OverflowException rather than write a number.
        wk_sql &= ",J0013 =  " & decimal.Parse(J001301.Text).ToString
        ' The arguments are evaluated left to right, so a failure in J001401 happens after J0011
        ' to J0013 of this statement have already been appended. Because wk_sql is local, that
        ' partial text is discarded along with the exception.
        wk_sql &= ",J0014 =  " & decimal.Parse(J001401.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001501.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001601.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001701.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001801.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001901.Text).ToString
        ' Only this DIV = 1 statement assigns UPDCHK, setting it to gupdchk(0). The other 35
        ' statements leave UPDCHK untouched.
        wk_sql &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' The row key is the same in all 36 statements. NENDO is compared with a quoted string
        ' built from gﾈﾝﾄﾞ, while TCD and HCD are appended unquoted from ToString. The literals
        ' 001 and 299 are numbers, so the range is 1 to 299. When gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 300 or 0, every
        ' statement matches no row and the batch changes nothing. The spaces before where keep the
        ' keyword apart from the last numeric value.
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        ' This statement also requires the row's stored UPDCHK to equal gupdchk(1). If the stored
        ' value differs, this statement updates zero rows, which the database does not treat as an
        ' error. The statements for DIV 2 to 36 carry no such condition and still apply.
        wk_sql &= " AND UPDCHK = '" & gupdchk(1) & "'"
        ' The semicolon ends the statement, so the next UPDATE, appended directly after it, starts
        ' a new statement in the same batch. Without it, two statements would run together into
        ' text that does not parse.
        wk_sql &= " AND DIV = 1;"

        ' From here on, each statement repeats the DIV = 1 pattern without the UPDCHK assignment
        ' and condition. This one reads the controls whose names end in 02.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001102.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001202.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001302.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001402.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001502.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001602.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001702.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001802.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001902.Text).ToString
        ' This is the DIV = 1 clause minus the UPDCHK check, so the DIV = 2 row is written
        ' whenever NENDO, TCD and HCD match.
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        ' Each DIV literal is typed by hand and must match the control suffix used above it; here
        ' suffix 02 pairs with 2.
        wk_sql &= " AND DIV = 2;"

        ' DIV = 3, suffix 03. An exception while parsing any of these nine numeric controls
        ' discards the two statements already built, since nothing leaves the method before
        ' Return.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001103.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001203.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001303.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001403.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001503.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001603.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001703.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001803.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001903.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 3;"

        ' DIV = 4, suffix 04. Each statement sets eleven columns: J0001 and J0010 as quoted text,
        ' then J0011 through J0019 as unquoted decimals.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001104.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001204.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001304.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001404.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001504.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001604.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001704.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001804.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001904.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 4;"

        ' DIV = 5, suffix 05. Numeric values are inserted as bare literals, so an entry of 1234.5
        ' appears in the SQL as J0011 =  1234.5, with no quotes or conversion function around it.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001105.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001205.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001305.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001405.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001505.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001605.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001705.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001805.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001905.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 5;"

        ' DIV = 6, suffix 06. The three key fields are read again for every statement but do not
        ' change between statements, so all 36 target the same NENDO, TCD and HCD.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001106.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001206.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001306.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001406.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001506.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001606.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001706.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001806.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001906.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 6;"

        ' DIV = 7, suffix 07. If no row exists for this DIV under the shared key, this UPDATE
        ' matches nothing, and the batch still continues with DIV = 8.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001107.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001207.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001307.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001407.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001507.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001607.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001707.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001807.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001907.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 7;"

        ' DIV = 8, suffix 08. When several rows share the key and DIV, this one UPDATE changes all
        ' of them to the same values.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001108.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001208.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001308.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001408.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001508.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001608.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001708.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001808.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001908.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 8;"

        ' DIV = 9, suffix 09. This is the last single-digit DIV, and its controls still use a
        ' zero-padded two-digit suffix.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001109.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001209.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001309.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001409.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001509.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001609.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001709.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001809.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001909.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 9;"

        ' DIV = 10, suffix 10. From here on, the suffix and the DIV number read the same with no
        ' padding.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001110.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001210.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001310.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001410.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001510.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001610.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001710.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001810.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001910.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 10;"

        ' DIV = 11, suffix 11. Text with surrounding spaces, such as " 42 ", parses to 42, so
        ' stray spaces in numeric controls do not stop the build.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001111.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001211.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001311.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001411.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001511.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001611.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001711.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001811.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001911.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 11;"

        ' DIV = 12, suffix 12. NumberStyles.Number accepts a sign at either end, so 5- parses as
        ' -5 and is written as -5.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001112.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001212.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001312.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001412.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001512.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001612.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001712.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001812.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001912.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 12;"

        ' DIV = 13, suffix 13. Group separators of the current culture are accepted, so under a
        ' culture that groups with commas, 1,000 parses to 1000 and is written without the comma.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001113.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001213.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001313.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001413.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001513.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001613.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001713.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001813.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001913.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 13;"

        ' DIV = 14, suffix 14. The statements are independent in the text: the values typed for
        ' DIV = 14 affect no other DIV row.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001114.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001214.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001314.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001414.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001514.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001614.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001714.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001814.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001914.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 14;"

        ' DIV = 15, suffix 15. Adding a numeric column to the update means adding a matching SET
        ' line to this block and to each of the other 35 blocks, in the same position.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001115.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001215.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001315.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001415.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001515.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001615.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001715.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001815.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001915.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 15;"

        ' DIV = 16, suffix 16. The DIV = 16 row is written only if it already exists, since this
        ' method emits no INSERT for a missing DIV.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001116.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001216.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001316.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001416.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001516.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001616.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001716.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001816.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001916.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 16;"

        ' DIV = 17, suffix 17. No decimal.Parse check applies to J000117 and J001017; whatever
        ' they hold is handed to cm.SanitizeSQL as it is.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001117.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001217.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001317.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001417.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001517.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001617.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001717.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001817.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001917.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 17;"

        ' DIV = 18, suffix 18. Statement order in the text follows DIV order, so when the batch
        ' runs, row 18 is updated after rows 1 through 17.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001118.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001218.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001318.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001418.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001518.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001618.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001718.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001818.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001918.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 18;"

        ' DIV = 19, suffix 19. The column list and the key clause are identical from block to
        ' block; only the control suffix and the DIV literal change.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001119.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001219.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001319.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001419.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001519.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001619.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001719.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001819.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001919.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 19;"

        ' DIV = 20, suffix 20. The numbers reach the database as text, so fitting a value such as
        ' 1234.5 to the type of each J00xx column is left to the database.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001120.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001220.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001320.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001420.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001520.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001620.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001720.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001820.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001920.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 20;"

        ' DIV = 21, suffix 21. A parse failure in this block leaves twenty finished statements
        ' unused, as a failure in any earlier block would.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001121.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001221.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001321.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001421.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001521.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001621.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001721.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001821.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001921.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 21;"

        ' DIV = 22, suffix 22. gﾈﾝﾄﾞ is inserted in its text form between quotes, so NENDO is
        ' matched against it as a string.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001122.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001222.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001322.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001422.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001522.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001622.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001722.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001822.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001922.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 22;"

        ' DIV = 23, suffix 23. TCD and HCD are written without quotes, so their ToString text must
        ' read as a valid SQL value; a TCD of 13 is written as TCD =  13.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001123.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001223.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001323.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001423.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001523.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001623.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001723.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001823.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001923.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 23;"

        ' DIV = 24, suffix 24. The HCD range test is repeated in each statement. With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' at 150, both HCD = 150 and HCD between 1 and 299 hold, so the row is matched.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001124.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001224.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001324.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001424.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001524.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001624.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001724.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001824.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001924.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 24;"

        ' DIV = 25, suffix 25. UPDCHK keeps whatever value this row already held, since only the
        ' DIV = 1 statement writes it.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001125.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001225.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001325.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001425.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001525.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001625.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001725.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001825.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001925.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 25;"

        ' DIV = 26, suffix 26. Zero typed as 0, 0.0 or 000 parses and is written as 0, 0.0 and 0,
        ' so zero values are stored rather than skipped.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001126.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001226.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001326.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001426.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001526.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001626.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001726.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001826.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001926.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 26;"

        ' DIV = 27, suffix 27. Every SET assignment after the first begins with a comma, so J0001
        ' has to stay first or the list would open with a stray comma.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001127.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001227.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001327.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001427.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001527.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001627.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001727.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001827.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001927.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 27;"

        ' DIV = 28, suffix 28. Nothing here limits the length of J000128 and J001028 beyond what
        ' cm.SanitizeSQL returns, so any length limit rests with the table columns.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001128.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001228.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001328.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001428.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001528.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001628.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001728.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001828.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001928.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 28;"

        ' DIV = 29, suffix 29. Nothing ties a control to its DIV except the names written here, so
        ' swapping two names would store one DIV's values in another row.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001129.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001229.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001329.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001429.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001529.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001629.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001729.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001829.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001929.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 29;"

        ' DIV = 30, suffix 30. Each block parses nine numbers, so the whole method performs 324
        ' parses, and one bad entry among them stops the build.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001130.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001230.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001330.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001430.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001530.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001630.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001730.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001830.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001930.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 30;"

        ' DIV = 31, suffix 31. Like every block from DIV = 2 on, this statement does not use
        ' gupdchk.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001131.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001231.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001331.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001431.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001531.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001631.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001731.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001831.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001931.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 31;"

        ' DIV = 32, suffix 32. A value with no digits before the point, such as .5, parses to 0.5
        ' and is written as 0.5.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001132.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001232.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001332.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001432.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001532.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001632.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001732.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001832.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001932.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 32;"

        ' DIV = 33, suffix 33. With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at 299 the range test still passes, because
        ' between includes both ends.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001133.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001233.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001333.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001433.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001533.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001633.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001733.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001833.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001933.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 33;"

        ' DIV = 34, suffix 34. Group separators are not checked for position, so under a
        ' comma-grouping culture, 1,00 is accepted and yields 100.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001134.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001234.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001334.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001434.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001534.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001634.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001734.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001834.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001934.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 34;"

        ' DIV = 35, suffix 35. The controls are read again on every call, so the SQL reflects what
        ' they hold at the moment the method runs.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001135.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001235.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001335.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001435.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001535.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001635.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001735.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001835.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001935.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 35;"

        ' DIV = 36, suffix 36. This is the last block, and its semicolon ends the returned text.
        ' Another DIV would need controls suffixed 37 and a new block placed here, before Return.
        wk_sql &= "UPDATE JISY08F21A SET "
        wk_sql &= " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        wk_sql &= ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"
        wk_sql &= ",J0011 =  " & decimal.Parse(J001136.Text).ToString
        wk_sql &= ",J0012 =  " & decimal.Parse(J001236.Text).ToString
        wk_sql &= ",J0013 =  " & decimal.Parse(J001336.Text).ToString
        wk_sql &= ",J0014 =  " & decimal.Parse(J001436.Text).ToString
        wk_sql &= ",J0015 =  " & decimal.Parse(J001536.Text).ToString
        wk_sql &= ",J0016 =  " & decimal.Parse(J001636.Text).ToString
        wk_sql &= ",J0017 =  " & decimal.Parse(J001736.Text).ToString
        wk_sql &= ",J0018 =  " & decimal.Parse(J001836.Text).ToString
        wk_sql &= ",J0019 =  " & decimal.Parse(J001936.Text).ToString
        wk_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        wk_sql &= " AND DIV = 36;"

        ' Returns the complete batch of 36 statements. Nothing here opens a connection or runs the
        ' text, so the code that executes it decides whether all 36 succeed or fail together.
        Return wk_sql

    End Function

End Class
