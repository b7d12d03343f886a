' Builds the text of 36 UPDATE statements on table JISY08F31C, one for each DIV value from 1 to
' 36, from the page's text boxes whose two-digit suffix equals that DIV. In each row, two boxes
' pass through cm.SanitizeSQL into quoted text literals and nine pass through Decimal.Parse into
' unquoted numbers. Every statement picks its row by the same NENDO, TCD and HCD values, read from
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Only the DIV 1 statement also tests and rewrites UPDCHK,
' using gupdchk. The method only reads these members and boxes, so they must hold their values
' before it is called, and it returns the text without running it.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math

Partial Public Class J07033F画
    Inherits System.Web.UI.Page

    '＊＊＊＊＊
    '＊　更新SQL作成
    '＊＊＊＊＊
    Private Function Sql_Update_Set_01() As String

        ' The text grows by plain concatenation, and because .NET strings are immutable, each step
        ' copies everything built so far. No control or member is changed. If any Decimal.Parse
        ' below throws, the exception leaves the method before Return, so the caller gets either
        ' the full 36-statement text or nothing.
        Dim sql As String = ""

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        ' The text columns J0001 and J0010 are written between single quotes around the result of
        ' cm.SanitizeSQL, while the numeric columns below are neither quoted nor passed through
        ' it. Each box name is the column name followed by the row suffix, so J0010 of DIV 1 is
        ' read from J001001.
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"

        ' Decimal.Parse(String) reads with the current culture and NumberStyles.Number. That style
        ' allows leading and trailing white space, a leading or trailing sign, one decimal point
        ' and group separators. Under a culture whose group separator is a comma, ' 1,234.50 '
        ' parses to 1234.50 and is written as 1234.50.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001101.Text)).ToString
        ' An empty or blank box throws FormatException, so each of the 324 numeric boxes (36 rows
        ' of 9) must hold a number, 0 included, for the method to return.
        sql = sql & ",J0012 =  " & Decimal.Parse((J001201.Text)).ToString
        ' Text with an exponent such as 1E3, a currency symbol, a percent sign or parentheses such
        ' as (5) is outside NumberStyles.Number and throws FormatException.
        sql = sql & ",J0013 =  " & Decimal.Parse((J001301.Text)).ToString
        ' A trailing sign is accepted, so 5- parses to -5 and gives the fragment ',J0014 =  -5',
        ' which the statement reads as a negative number.
        sql = sql & ",J0014 =  " & Decimal.Parse((J001401.Text)).ToString
        ' A magnitude above the Decimal maximum of 79228162514264337593543950335 throws
        ' OverflowException rather than FormatException.
        sql = sql & ",J0015 =  " & Decimal.Parse((J001501.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001601.Text)).ToString
        ' VB runs these lines in order, so when several boxes are invalid, the exception comes
        ' from the first one met: row by row, and J0011 to J0019 within a row.
        sql = sql & ",J0017 =  " & Decimal.Parse((J001701.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001801.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001901.Text)).ToString
        'チェックコード更新
        sql = sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The row key is the same in all 36 statements. NENDO is compared as a quoted literal,
        ' while TCD and HCD are written unquoted from ToString and compared as numbers; for
        ' example, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 gives 'TCD =  13'. The range test must also hold, so with
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12 rows can match, while 0 or 300 makes every statement match no row. The
        ' literal 001 is read as the number 1.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        ' The SET above writes gupdchk(0) and this condition expects gupdchk(1), so the DIV 1 row
        ' changes only if its stored UPDCHK still equals gupdchk(1). Once it has run, the stored
        ' value is gupdchk(0), so running the same text again updates no DIV 1 row unless the two
        ' entries are equal.
        sql = sql & " AND UPDCHK = '" & gupdchk(1) & "'"
        ' Each statement ends in a semicolon, so the returned text holds them back to back, in DIV
        ' order from 1 to 36.
        sql = sql & " AND DIV = 1;"
        ' From here on, each SET list holds J0001, J0010 and J0011 to J0019, eleven columns, and
        ' leaves UPDCHK alone. UPDCHK is assigned only on the DIV 1 row.
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        ' Row two reads the suffix-02 boxes, J000102 and J001002, for its text columns.
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"

        ' The nine numeric boxes of row two run from J001102 to J001902 in column order, matching
        ' J0011 to J0019.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001102.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001202.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001302.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001402.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001502.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001602.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001702.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001802.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001902.Text)).ToString
        ' This WHERE clause has the same key as DIV 1 but no UPDCHK condition.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        ' DIV is written as a bare number that equals the box suffix: 2 here, for the boxes ending
        ' in 02.
        sql = sql & " AND DIV = 2;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        ' This is row three, with suffix 03. The same eleven-column pattern repeats for every DIV
        ' up to 36, so adding a column means adding its line to all 36 blocks, and adding a row
        ' means a new block with its own suffix and DIV.
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001103.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001203.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001303.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001403.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001503.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001603.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001703.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001803.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001903.Text)).ToString
        ' When the table has no row for a given DIV under this key, that UPDATE matches zero rows
        ' and raises no error by itself. The other statements in the text are not affected by it.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 3;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        ' Row four reads J000104 and J001004. The quotes written around them mean the statement
        ' passes these values as string literals, even when a box holds only digits.
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"

        ' Leading zeros are lost in parsing, so a box holding 007 writes 7.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001104.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001204.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001304.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001404.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001504.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001604.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001704.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001804.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001904.Text)).ToString
        ' The three key members are read again for each statement, but nothing in this method
        ' changes them between blocks, so all 36 statements carry the values they hold during this
        ' one call.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 4;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"

        ' Decimal keeps the scale it parsed, so 3.00 is written as 3.00 and 3 as 3. Both compare
        ' as the same number in the statement.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001105.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001205.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001305.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001405.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001505.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001605.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001705.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001805.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001905.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 5;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"

        ' A leading plus sign is accepted and dropped by ToString, so +8 is written as 8.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001106.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001206.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001306.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001406.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001506.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001606.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001706.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001806.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001906.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 6;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        ' Row seven reads J000107 and J001007. These two columns are not parsed, so a blank box
        ' here is not checked for number format, unlike the numeric boxes.
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"

        ' Under a culture that groups digits with a comma, a space inside a number is not a
        ' separator, so 1 000 throws FormatException.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001107.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001207.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001307.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001407.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001507.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001607.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001707.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001807.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001907.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 7;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"

        ' Text with two decimal points, such as 1.2.3, throws FormatException.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001108.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001208.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001308.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001408.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001508.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001608.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001708.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001808.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001908.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 8;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        ' Row nine's text columns come from J000109 and J001009. The leading zero is part of the
        ' box name, while DIV is written as 9.
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"

        ' Letters such as abc throw FormatException, and so does a box holding only spaces.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001109.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001209.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001309.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001409.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001509.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001609.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001709.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001809.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001909.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 9;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        ' From row ten on, the suffix has no leading zero: J000110 and J001010 feed DIV 10.
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"

        ' Hexadecimal text such as 0x1F is not accepted by Decimal.Parse and throws
        ' FormatException.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001110.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001210.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001310.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001410.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001510.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001610.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001710.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001810.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001910.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 10;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"

        ' A leading minus passes straight through, so -12.5 gives the fragment ',J0011 =  -12.5',
        ' with the sign directly after the spaces.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001111.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001211.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001311.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001411.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001511.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001611.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001711.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001811.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001911.Text)).ToString
        ' The range test repeats with the HCD key in every statement, so an HCD value outside 1 to
        ' 299 stops all 36 updates at once, not just one row.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 11;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001112.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001212.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001312.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001412.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001512.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001612.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001712.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001812.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001912.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 12;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001113.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001213.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001313.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001413.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001513.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001613.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001713.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001813.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001913.Text)).ToString
        ' The spacing inside the fragments, such as '=  ' and '   and   ', is only white space to
        ' the statement and does not change which rows match.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 13;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001114.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001214.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001314.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001414.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001514.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001614.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001714.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001814.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001914.Text)).ToString
        ' Because TCD and HCD are written without quotes, the statement reads them as numbers, so
        ' 005 and 5 select the same rows.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 14;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001115.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001215.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001315.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001415.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001515.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001615.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001715.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001815.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001915.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        ' In DIV 15, column J0015 comes from J001515, because both the column number and the row
        ' suffix are 15 here.
        sql = sql & " AND DIV = 15;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"

        ' Parsing happens while the text is built, so editing a box after this call does not
        ' change the returned text.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001116.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001216.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001316.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001416.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001516.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001616.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001716.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001816.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001916.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 16;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        ' Row 17 takes J0011 to J0019 from J001117 to J001917. Only the box name ties a value to
        ' its column, so two boxes exchanged on the page would store each other's values without
        ' any error.
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001117.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001217.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001317.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001417.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001517.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001617.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001717.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001817.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001917.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 17;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001118.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001218.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001318.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001418.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001518.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001618.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001718.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001818.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001918.Text)).ToString
        ' Rows that match this key but have a DIV outside 1 to 36 are never touched by this text.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 18;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"

        ' A 30-digit integer is above the Decimal maximum and throws OverflowException, so long
        ' digit strings fail here before any statement is returned.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001119.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001219.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001319.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001419.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001519.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001619.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001719.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001819.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001919.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 19;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001120.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001220.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001320.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001420.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001520.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001620.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001720.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001820.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001920.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 20;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001121.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001221.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001321.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001421.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001521.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001621.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001721.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001821.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001921.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        ' Each row is chosen by its DIV literal, so reordering these blocks changes only the order
        ' in which the statements run, not which row each one updates.
        sql = sql & " AND DIV = 21;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001122.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001222.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001322.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001422.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001522.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001622.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001722.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001822.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001922.Text)).ToString
        ' Statement 22 matches on the same key as statement 1 but, with no UPDCHK test, updates
        ' its row whatever UPDCHK holds there.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 22;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"

        ' Under a culture whose decimal separator is a period and whose group separator is a
        ' comma, 1,5 is read with the comma as a group separator and parses to 15, not 1.5.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001123.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001223.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001323.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001423.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001523.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001623.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001723.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001823.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001923.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 23;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"

        ' ToString writes no group separators, so a value entered as 12,000 appears as 12000. This
        ' keeps the commas in the SET list as the only commas between columns.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001124.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001224.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001324.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001424.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001524.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001624.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001724.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001824.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001924.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 24;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"

        ' A value with no integer digit, such as .5, parses to 0.5 and is written as 0.5.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001125.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001225.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001325.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001425.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001525.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001625.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001725.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001825.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001925.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        ' Statements 2 to 36 can update their rows even when statement 1 matched nothing, because
        ' nothing in this text makes them depend on its result.
        sql = sql & " AND DIV = 25;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001126.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001226.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001326.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001426.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001526.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001626.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001726.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001826.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001926.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 26;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"

        ' White space around a number is dropped, so a box holding ' 42 ' writes 42.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001127.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001227.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001327.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001427.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001527.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001627.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001727.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001827.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001927.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 27;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001128.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001228.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001328.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001428.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001528.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001628.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001728.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001828.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001928.Text)).ToString
        ' The same key text is repeated in all 36 WHERE clauses, so any change to how the key is
        ' written must be made in every one of them.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 28;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"

        ' Decimal.Parse does not round to any fixed number of places, so 1.23456 is written with
        ' all five decimals.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001129.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001229.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001329.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001429.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001529.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001629.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001729.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001829.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001929.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 29;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001130.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001230.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001330.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001430.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001530.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001630.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001730.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001830.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001930.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 30;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"

        ' Parsing follows the current thread culture, so changing the culture for a request
        ' changes which decimal and group separators are accepted here.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001131.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001231.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001331.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001431.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001531.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001631.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001731.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001831.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001931.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 31;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001132.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001232.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001332.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001432.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001532.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001632.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001732.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001832.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001932.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 32;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"

        ' A box holding 0.0 keeps its scale and is written as 0.0, which still compares as zero.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001133.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001233.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001333.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001433.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001533.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001633.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001733.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001833.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001933.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 33;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001134.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001234.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001334.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001434.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001534.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001634.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001734.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001834.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001934.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 34;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"

        ' Decimal.ToString never uses exponent form, so a small value such as 0.0001 is written as
        ' 0.0001.
        sql = sql & ",J0011 =  " & Decimal.Parse((J001135.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001235.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001335.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001435.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001535.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001635.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001735.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001835.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001935.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sql = sql & " AND DIV = 35;"

        '作成編集部属性情報①
        sql = sql & "UPDATE JISY08F31C SET "
        '編集部属性内容
        sql = sql & " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        ' Row 36 is the last. It reads J000136 and J001036 here, and J001136 to J001936 below.
        sql = sql & ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"

        sql = sql & ",J0011 =  " & Decimal.Parse((J001136.Text)).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse((J001236.Text)).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse((J001336.Text)).ToString
        sql = sql & ",J0014 =  " & Decimal.Parse((J001436.Text)).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse((J001536.Text)).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse((J001636.Text)).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse((J001736.Text)).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse((J001836.Text)).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse((J001936.Text)).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        ' The last statement also ends in a semicolon, so the text ends with ';' after DIV = 36.
        sql = sql & " AND DIV = 36;"

        ' The returned text holds exactly 36 UPDATE statements and is built anew on each call;
        ' nothing is kept between calls.
        Return sql
    End Function


End Class
