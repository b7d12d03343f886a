' Turns the figures entered on the page's 36 rows into one text batch of UPDATE statements for
' table JISY08KF741, one statement per row, keyed by DIV 1 to 36. Sql_Update_Set_01 passes each
' row's two text boxes through cm.SanitizeSQL and its nine amount boxes through Decimal.Parse. It
' then appends a WHERE clause built from the page fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gskbn1. Those fields, along with gupdchk(0) and gupdchk(1), must already hold the current
' record's key and check values when the function is called, because it only reads them. Nothing
' is run against the database here; the finished text goes back to the caller, which executes it.
Partial Public Class J070411F画
    Inherits System.Web.UI.Page
    '更新SQL（その他以外で入力したデータをセット()
    Private Function Sql_Update_Set_01() As String
        ' Builds, but does not run, one string holding 36 UPDATE statements on JISY08KF741, one
        ' per form row, with DIV 1 to 36 equal to the row number. Every amount box goes through
        ' Decimal.Parse while the string is built. A single empty or non-numeric box throws
        ' FormatException, and a value beyond the decimal range throws OverflowException. In
        ' either case no SQL is returned at all, so the caller never receives a partial batch.
        Dim strSQL As String
        ' Decimal.Parse and ToString both follow the current culture. With a period as the decimal
        ' separator, "1,234.50" parses and is written back as "1234.50", and " -7 " becomes "-7".
        ' The trailing zero survives because decimal keeps its scale, and ToString never emits
        ' group separators. The literal is a valid SQL number only when the culture's decimal
        ' separator is a period.
        strSQL = ""

        '更新SQL（ヘッダ部分）
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString
        ' Only the DIV 1 statement writes UPDCHK. It stores gupdchk(0) here, while its WHERE
        ' clause below requires the stored value to equal gupdchk(1). The WHERE sees the value the
        ' row holds before this SET runs, so gupdchk(1) has to be what the row holds now and
        ' gupdchk(0) what it will hold afterwards. Both values go in between single quotes, so
        ' they are compared and stored as text.
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"

        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' TCD and HCD are appended unquoted through ToString, so those values must render as plain
        ' digits. NENDO and KBN are quoted and therefore compared as text. The leading spaces on
        ' each fragment keep "and" apart from the number or quote that ends the previous fragment.
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The three spaces before "and" here, where the other key fragments have two, change
        ' nothing in the SQL. The value is written without quotes, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 450 gives
        ' "HCD =  450". The range test that follows is a second condition on this same column.
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Both bounds are inclusive: 300 and 887 pass, while 299 and 888 do not. HCD must equal
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and also lie in this range. When gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ falls outside it, every one
        ' of the 36 statements matches no row. The range is written out again in every statement,
        ' so a change to it has to be made in all 36.
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        ' gskbn1 is placed between the two quotes exactly as its text stands. A value of "1"
        ' therefore yields KBN = '1', and any leading zero or trailing space in gskbn1 becomes
        ' part of the literal the stored KBN is matched against.
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        ' When the stored UPDCHK differs from gupdchk(1), this first statement matches no row and
        ' DIV 1 keeps its old figures. None of the statements for DIV 2 to 36 carries this
        ' condition, so Data_Update refuses the whole save when DIV 1 does not then hold
        ' gupdchk(0). The function returns only the text and reports nothing about how many rows
        ' any statement matched.
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(1) & "'"
        ' Each statement ends with a semicolon because the next "UPDATE" is appended straight
        ' after it with no space. Without the semicolon, the DIV number and the next UPDATE would
        ' run together and the batch would not parse. Apart from DIV, the key is the same in all
        ' 36 statements.
        strSQL = strSQL & " AND DIV = 1;"

        ' From here on, each statement reads the same eleven columns from controls named after the
        ' column plus the two-digit row number. For example, J0001 with 02 gives J000102, and row
        ' 36's J0019 comes from J001936. Adding a column means adding 36 controls and one line in
        ' each block.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' Every block reads gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gskbn1 afresh, and nothing in
        ' this function assigns them. All 36 statements therefore carry the same key values and
        ' differ only in their DIV literal. Changing a key field in the middle of the batch would
        ' need code between the blocks; none is there.
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        ' The DIV number is typed into the SQL text rather than read from a control or field, so
        ' this literal is the only link between the 02 controls above and the DIV 2 row. This
        ' block's SET list does not name UPDCHK, so the DIV 2 row keeps whatever UPDCHK value it
        ' already held.
        strSQL = strSQL & " AND DIV = 2;"


        ' The control suffix and the DIV value in each block must agree; here suffix 03 pairs with
        ' DIV = 3. A block whose suffix and DIV differ would write one form row's figures onto
        ' another row of the table.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001103.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001203.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001303.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001403.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001503.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001603.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001703.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001803.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001903.Text).ToString

        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' The mix of "and" and "AND" in these key fragments makes no difference, since SQL
        ' keywords are not case-sensitive. The runs of spaces between words are likewise ignored,
        ' so the fragments may be re-spaced as long as at least one space separates each word from
        ' the one before.
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        ' If this literal were changed to 2 by mistake, two statements would target DIV 2. The
        ' later one, fed from the 03 controls, would decide what DIV 2 finally holds, and DIV 3
        ' would keep its old figures with no error raised anywhere in this function.
        strSQL = strSQL & " AND DIV = 3;"

        ' Only J0001 and J0010 to J0019 appear in the SET lists of this and every other block.
        ' Columns J0002 to J0009, and every other column apart from UPDCHK on DIV 1, therefore
        ' keep their stored values after the batch runs.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString

        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        ' An UPDATE never creates a row. If JISY08KF741 has no row for this key with DIV = 4, the
        ' statement matches nothing and the figures typed into the 04 controls are not stored. The
        ' returned text carries no sign of that outcome.
        strSQL = strSQL & " AND DIV = 4;"

        ' Each SET list opens with " J0001" and no comma, and every later column brings its own
        ' leading comma. A column added in front of J0001 would take no comma, and J0001 would
        ' then need one; otherwise the statement would not parse.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001105.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001205.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001305.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001405.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001505.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001605.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001705.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001805.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001905.Text).ToString

        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' For example, with gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 450, this line and the four
        ' after it continue the NENDO test to read, ignoring extra spaces, "and TCD = 13 and HCD =
        ' 450 and HCD between 300 and 887 and KBN = '". The text of gskbn1, a closing quote and
        ' "AND DIV = 5;" follow.
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 5;"

        ' J000106 and J001006 supply this row's two text columns. The single quotes around each
        ' value come from the literals on these lines, so whatever cm.SanitizeSQL returns is
        ' placed between them as it stands.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001106.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001206.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001306.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001406.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001506.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001606.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001706.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001806.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001906.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        ' Each statement addresses a different DIV, so the blocks do not depend on one another.
        ' Reordering them leaves the table in the same final state, provided every block keeps its
        ' own control suffix and DIV value together.
        strSQL = strSQL & " AND DIV = 6;"

        ' Blank text boxes still overwrite. J0001 and J0010 of each matched row take whatever
        ' cm.SanitizeSQL returns for the box, even when the box is empty. This function offers no
        ' way to leave one row's text columns unchanged while updating its amounts.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001107.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001207.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001307.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001407.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001507.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001607.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001707.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001807.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001907.Text).ToString

        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        ' Each box's Text is read when the function runs. The figures that reach the SQL are
        ' whatever the controls hold at that moment, including any value that code placed in them
        ' earlier in the same request.
        strSQL = strSQL & " AND DIV = 7;"

        ' Decimal.Parse allows a trailing sign under its default style, so "5-" typed into J001108
        ' parses as -5 and reaches the SQL as "J0011 =  -5".
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001108.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001208.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001308.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001408.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001508.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001608.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001708.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001808.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001908.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' The boxes are parsed in reading order: row by row, and J0011 to J0019 within each row.
        ' When several boxes are bad, the exception comes from the first one reached, so a bad
        ' J001905 is hit before a bad J001106.
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 8;"

        ' Leading zeros and a plus sign are not kept. "00012" in a row 9 amount box parses to 12
        ' and is written as "12", and "+3" is written as "3".
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001109.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001209.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001309.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001409.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001509.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001609.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001709.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001809.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001909.Text).ToString

        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 9;"

        ' The default number style allows no exponent, so "1e3" in a row 10 amount box throws
        ' FormatException instead of becoming 1000. An amount written in parentheses, such as
        ' "(5)", throws as well.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001110.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001210.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001310.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001410.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001510.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001610.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001710.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001810.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001910.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        ' Below ten, the control suffix carries a leading zero while the DIV literal does not:
        ' J001109 feeds DIV = 9. From this block on, both are two digits, so J001110 feeds DIV =
        ' 10.
        strSQL = strSQL & " AND DIV = 10;"

        ' Decimal.Parse reads only ASCII digits. Full-width digits such as "１２" typed into
        ' J001111, or into any other amount box, throw FormatException even though they look like
        ' numbers on screen.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001111.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001211.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001311.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001411.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001511.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001611.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001711.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001811.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001911.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 11;"

        ' A leading decimal point is accepted: ".5" in a row 12 amount box parses to 0.5 and is
        ' written back as "0.5". The SQL therefore never carries a bare ".5".
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001112.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001212.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001312.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001412.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001512.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001612.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001712.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001812.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001912.Text).ToString

        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 12;"

        ' A box holding nothing but spaces fails the same way as an empty one, because
        ' Decimal.Parse skips the whitespace and then finds no digit to read.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001113.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001213.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001313.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001413.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001513.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001613.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001713.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001813.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001913.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        ' Nothing between the amounts and this DIV literal compares the figures with one another
        ' or with any limit. Whatever row 13's nine boxes parse to is stored as entered.
        strSQL = strSQL & " AND DIV = 13;"

        ' Currency signs are outside the default number style, so "¥100" or "$100" in a row 14
        ' amount box makes Decimal.Parse throw rather than yield 100.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001114.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001214.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001314.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001414.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001514.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001614.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001714.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001814.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001914.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 14;"

        ' A lone sign with no digits, such as "-", also throws FormatException. Every amount box
        ' on row 15 needs at least one digit before the batch can be built.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001115.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001215.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001315.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001415.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001515.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001615.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001715.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001815.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001915.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        ' If several rows shared this key and DIV 15, the statement would give every one of them
        ' the same figures, since an UPDATE changes all the rows its WHERE clause matches.
        strSQL = strSQL & " AND DIV = 15;"

        ' The scale typed is the scale written: "2.500" stays "2.500" and "2.5" stays "2.5". The
        ' literal therefore carries as many fractional digits as were entered. "1.0" and "1"
        ' become different texts even though a numeric column would store them as the same value.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001116.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001216.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001316.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001416.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001516.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001616.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001716.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001816.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001916.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 16;"

        ' Each amount assignment stands alone behind its own leading comma. J0011 to J0019 can be
        ' listed in any order within a block without changing what the statement stores.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001117.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001217.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001317.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001417.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001517.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001617.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001717.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001817.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001917.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        ' Row 17's statement has the same shape as row 2's. Only the 17 in the control names and
        ' in this DIV literal tells them apart, so a copied block has to have both changed.
        strSQL = strSQL & " AND DIV = 17;"

        ' For example, with J001118 holding 3 and J001218 holding 4.5, this block's text starts
        ' "UPDATE JISY08KF741 SET  J0001 = '" followed by the sanitized J000118 text. After the
        ' J0010 literal it continues ",J0011 =  3,J0012 =  4.5" and goes on the same way through
        ' J0019.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001118.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001218.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001318.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001418.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001518.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001618.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001718.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001818.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001918.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 18;"

        ' Rows are never skipped. Row 19 is rewritten even if nobody changed it, so its nine
        ' amount boxes need parseable numbers just as an edited row's do. Its stored figures are
        ' replaced by whatever the boxes show.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001119.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001219.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001319.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001419.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001519.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001619.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001719.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001819.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001919.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 19;"

        ' The values stored for DIV 20 come from the form alone. The statement neither reads nor
        ' adds to the row's current J0011 to J0019; it overwrites them.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001120.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001220.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001320.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001420.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001520.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001620.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001720.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001820.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001920.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 20;"

        ' Text columns are quoted and amount columns are not. J0001 and J0010 go in as quoted
        ' literals, while the nine amounts are bare numbers, so moving a column from one kind to
        ' the other also means changing its quoting.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001121.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001221.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001321.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001421.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001521.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001621.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001721.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001821.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001921.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 21;"

        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001122.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001222.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001322.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001422.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001522.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001622.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001722.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001822.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001922.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 22;"

        ' The largest amount that parses is 79228162514264337593543950335, the decimal maximum.
        ' Typing 79228162514264337593543950336 into any row 23 box throws OverflowException.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001123.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001223.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001323.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001423.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001523.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001623.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001723.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001823.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001923.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 23;"

        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001124.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001224.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001324.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001424.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001524.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001624.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001724.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001824.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001924.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 24;"

        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001125.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001225.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001325.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001425.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001525.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001625.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001725.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001825.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001925.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 25;"

        ' Zero is written as typed: "0" gives "0" and "0.00" gives "0.00". An amount of zero still
        ' overwrites the stored figure; it does not leave the figure unchanged.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001126.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001226.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001326.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001426.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001526.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001626.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001726.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001826.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001926.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 26;"

        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001127.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001227.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001327.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001427.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001527.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001627.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001727.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001827.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001927.Text).ToString

        ' The two spaces before "where" keep it apart from the last amount. With J001927 holding
        ' 12.5, the text reads "J0019 =  12.5  where NENDO"; without those spaces it would run
        ' together as "12.5where".
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 27;"

        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 28;"

        ' A sign may come first or last but not both, so "-5-" in a row 29 amount box throws
        ' FormatException. Only one sign is read per number.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001129.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001229.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001329.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001429.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001529.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001629.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001729.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001829.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001929.Text).ToString

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 29;"

        ' A second decimal point, as in "1.2.3", makes Decimal.Parse throw FormatException, so a
        ' mistyped row 30 amount stops the batch from being built.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001130.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001230.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001330.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001430.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001530.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001630.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001730.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001830.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001930.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 30;"

        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001131.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001231.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001331.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001431.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001531.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001631.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001731.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001831.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001931.Text).ToString

        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 31;"

        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001132.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001232.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001332.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001432.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001532.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001632.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001732.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001832.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001932.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 32;"

        ' Every control named here is a compiled reference to a member of the page. Renaming a box
        ' such as J001133 in the page markup without changing this line stops the page from
        ' building.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001133.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001233.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001333.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001433.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001533.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001633.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001733.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001833.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001933.Text).ToString

        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 33;"

        ' J001034 feeds J0010 while J001134 feeds J0011, and the two names differ in a single
        ' digit. Mixing them up would write the text box into an amount column, where
        ' Decimal.Parse rejects it unless it holds a number.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001134.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001234.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001334.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001434.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001534.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001634.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001734.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001834.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001934.Text).ToString

        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 34;"

        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001135.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001235.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001335.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001435.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001535.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001635.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001735.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001835.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001935.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        strSQL = strSQL & " AND DIV = 35;"


        ' Row 36 is the last form row this batch covers. A 37th row would need its own block, with
        ' controls ending in 37 and DIV = 37.
        strSQL = strSQL & "UPDATE JISY08KF741 SET "
        '会社名
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        'テキスト
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"
        '大枠（数）
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001136.Text).ToString
        '中枠（数）
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001236.Text).ToString
        '小枠（数）
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001336.Text).ToString
        '細目（数）
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001436.Text).ToString
        '明細（数）
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001536.Text).ToString
        '項目（数）
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001636.Text).ToString
        '枝項目（数）
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001736.Text).ToString
        '次項目（数）
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001836.Text).ToString
        '再項目（数）
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001936.Text).ToString


        '更新SQL（抽出キー部分）
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and   HCD between 300 and 887 "
        ' KBN is the last key column before DIV in every statement. The batch ends with DIV 36, so
        ' rows under this key whose DIV lies outside 1 to 36 are never touched by it.
        strSQL = strSQL & "  and   KBN = '" & gskbn1 & "'"
        ' The last statement also ends in a semicolon, so the returned string ends with ";" and
        ' nothing follows it.
        strSQL = strSQL & " AND DIV = 36;"

        ' The returned text carries every form value and key inline. Its length grows with the 72
        ' free-text values (36 for J0001 and 36 for J0010) as well as the 324 amounts.
        Return strSQL
    End Function


End Class
