' Builds thirty-six UPDATE statements against JISY08F41B, one for each DIV value from 1 to 36, and
' joins them into one batch separated by semicolons. The values come from the current contents of
' this page's input controls. Each statement copies two text fields and nine numeric fields from a
' row of controls whose two-digit suffix equals the DIV it targets. Each statement keys its row on
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, values held outside the method. Only the DIV 1 statement
' reads gupdchk: it writes gupdchk(0) and requires the stored UPDCHK to equal gupdchk(1).
Option Strict Off

Partial Public Class J07046F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns the whole batch as text and executes nothing itself. Blocks are appended in a fixed
    ''' order, DIV 1 first and DIV 36 last, and every numeric control is parsed on every call. So
    ''' all 36 rows of the form must hold parseable numbers before any SQL comes back. Columns
    ''' missing from every SET list, such as J0002 through J0009, keep whatever the table already
    ''' stores.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' Each block below appends one complete statement ending in a semicolon. After DIV 1 the
        ' text ends in "DIV = 1;" and the next UPDATE follows directly, with no whitespace between
        ' them.
        Dim retSql As String = ""

        '起動補助予算
        'RAコース 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' J0001 and J0010 are the only text columns: the control text passes through
        ' Cm.SanitizeSQL and the result is wrapped in single quotes. Every block follows this
        ' layout and reads controls whose last two digits equal the DIV it targets. So this block
        ' reads J000101, J001001 and J001101 through J001901 for DIV 1.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000101.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001001.Text) & "'"
        ' The nine numeric columns are written unquoted: Decimal.Parse turns the text into a
        ' Decimal and ToString writes it back in normal form, so "007" becomes 7. Text that is not
        ' a number, including an empty box, makes Parse throw FormatException. The exception
        ' leaves the method before Return, and the partly built retSql is discarded.
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString()
        ' Decimal keeps the scale it was parsed with, so "3.0" is written as 3.0 rather than 3,
        ' and "0.00" stays 0.00.
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString()
        ' Parse uses NumberStyles.Number under the current culture, which accepts a leading or a
        ' trailing sign, so "-2" and "2-" both end up as -2 in the SQL.
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString()
        ' Group separators are accepted too. Under a culture whose group separator is a comma,
        ' "1,500" parses to 1500 and is written without the comma, so no stray comma enters the
        ' SET list.
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString()
        ' Exponent notation is not part of NumberStyles.Number, so "1E3" throws FormatException
        ' here even though it names a number.
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString()
        ' A value beyond the Decimal range, roughly 7.9E28 in magnitude, throws OverflowException
        ' instead of being clipped.
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString()
        ' ToString follows the current culture as Parse does, so the decimal separator written
        ' into the SQL is that culture's separator.
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString()
        ' Only the DIV 1 statement touches UPDCHK. It stores gupdchk(0) while the WHERE clause
        ' requires the stored value to be gupdchk(1). If the stored value differs, this statement
        ' matches no row and changes nothing, while the other 35 statements carry no such
        ' condition and still apply.
        retSql = retSql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' gﾈﾝﾄﾞ goes inside quotes as text, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are spliced in
        ' as bare tokens, so their ToString results must read as SQL numbers. The range test
        ' repeats HCD, and the literal 001 is the number 1. With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 120 the row
        ' qualifies, while 300 or 0 makes every one of the 36 statements match nothing.
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        ' This condition sits after the key and before the DIV test, so the DIV 1 row must match
        ' NENDO, TCD, HCD, the HCD range, UPDCHK and DIV = 1 all at once.
        retSql = retSql & " AND UPDCHK = '" & gupdchk(1) & "'"
        ' The semicolon ends this statement inside the batch. Later blocks differ from this one
        ' only in the DIV number, the control suffix and the missing UPDCHK parts.
        retSql = retSql & " AND DIV = 1;"

        'RBコース 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' From here on the SET list has no UPDCHK assignment and the WHERE clause no UPDCHK test.
        ' So the DIV 2 row is written whenever NENDO, TCD, HCD and DIV match, whatever UPDCHK it
        ' stores. Its controls are J000102, J001002 and J001102 through J001902.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000102.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001002.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        ' DIV 2 matches the 02 suffix above; keeping the suffix and this number equal is what ties
        ' each row of controls to its own table row.
        retSql = retSql & " AND DIV = 2;"

        'RCコース 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 3 with suffix 03. Traced with gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 120 and J001103 =
        ' "5", the text contains ",J0011 =  5" and ends "and TCD = 13 and HCD = 120 and HCD
        ' between 001 and 299 AND DIV = 3;".
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000103.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001003.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001103.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001203.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001303.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001403.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001503.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001603.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001703.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001803.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001903.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 3;"

        'KAコース 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 4 with suffix 04. Blocks run in DIV order, so a bad number in any 04 control throws
        ' after DIV 1 to 3 were appended. Those statements are lost with the rest, because retSql
        ' is local and Return is never reached.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000104.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001004.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 4;"

        'KBコース 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 5 with suffix 05. The two text columns never reject input here, unlike the numeric
        ' ones; whatever Cm.SanitizeSQL returns is placed between the quotes.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000105.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001005.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001105.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001205.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001305.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001405.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001505.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001605.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001705.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001805.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001905.Text).ToString()
        ' This WHERE text is an identical copy in every block, so a change to the key columns or
        ' the HCD range must be made in all 36 copies to keep the statements consistent.
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 5;"

        'L1コース 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 6 with suffix 06. A zero typed as "0" or "0.00" parses and is written as 0 or 0.00,
        ' so zero counts need no special handling.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000106.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001006.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001106.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001206.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001306.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001406.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001506.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001606.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001706.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001806.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001906.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 6;"

        'L2コース 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 7 with suffix 07: J000107, J001007 and J001107 through J001907 feed this row, and no
        ' other block reads them.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000107.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001007.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001107.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001207.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001307.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001407.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001507.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001607.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001707.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001807.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001907.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 7;"

        'L6コース 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 8 with suffix 08. Parse tolerates spaces around a number, so " 8 " in J001108 is
        ' written as 8. Spaces inside the digits, as in "1 0", are not tolerated and throw
        ' FormatException.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000108.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001008.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001108.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001208.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001308.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001408.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001508.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001608.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001708.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001808.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001908.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 8;"

        'KMコース 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 9 with suffix 09. If no row has this DIV for the current key, the statement updates
        ' nothing. The method neither checks nor reports how many rows any statement affects.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000109.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001009.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001109.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001209.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001309.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001409.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001509.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001609.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001709.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001809.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001909.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 9;"

        'SPコース 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 10 with suffix 10, read from J000110 onward. The suffix is the DIV number itself,
        ' padded to two digits, not an index counted from zero.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000110.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001010.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001110.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001210.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001310.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001410.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001510.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001610.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001710.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001810.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001910.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 10;"

        'RA運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 11 with suffix 11. The column-to-control map is fixed: column J00cc reads control
        ' J00cc followed by the suffix, so J0015 for DIV 11 comes from J001511.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000111.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001011.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001111.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001211.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001311.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001411.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001511.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001611.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001711.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001811.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001911.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 11;"


        'ShA運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 12 with suffix 12. NumberStyles.Number does not accept parentheses for negatives, so
        ' "(4)" throws while "-4" is written as -4.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000112.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001012.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001112.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001212.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001312.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001412.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001512.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001612.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001712.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001812.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001912.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 12;"

        'Loam運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 13 with suffix 13. Currency symbols are outside NumberStyles.Number, so a value
        ' typed with one throws FormatException rather than having the symbol stripped.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000113.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001013.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001113.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001213.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001313.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001413.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001513.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001613.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001713.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001813.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001913.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 13;"

        'D1 運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 14 with suffix 14. A bare decimal point is accepted: ".5" parses to 0.5 and is
        ' written with the leading zero that ToString supplies.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000114.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001014.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001114.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001214.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001314.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001414.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001514.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001614.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001714.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001814.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001914.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 14;"

        'D2 運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 15 with suffix 15. Each block is its own UPDATE ended by a semicolon. A statement
        ' that matches zero rows is not an SQL error, and the statements after it are still in the
        ' batch.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000115.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001015.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001115.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001215.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001315.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001415.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001515.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001615.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001715.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001815.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001915.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 15;"

        'Ekom 運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 16 with suffix 16. The nine numeric values are handled one by one; no total or
        ' cross-check between J0011 and J0019 is computed before they are written.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000116.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001016.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001116.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001216.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001316.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001416.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001516.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001616.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001716.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001816.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001916.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 16;"

        'LIC・FE 運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 17 with suffix 17. The two text columns are quoted but the numbers are not. So "12"
        ' typed into J000117 is stored as the text '12', while the same text in J001117 becomes
        ' the number 12.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000117.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001017.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001117.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001217.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001317.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001417.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001517.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001617.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001717.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001817.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001917.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 17;"

        'QB99 運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 18 with suffix 18. Each statement names the same eleven columns, so the stored
        ' values in all eleven are replaced by the form's values, not merged with them.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000118.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001018.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001118.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001218.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001318.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001418.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001518.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001618.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001718.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001818.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001918.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 18;"

        'MTX運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 19 with suffix 19. Here J001919 feeds J0019, the one block where the column number
        ' and the suffix read the same.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000119.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001019.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001119.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001219.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001319.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001419.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001519.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001619.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001719.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001819.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001919.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 19;"

        'Pocket運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 20 with suffix 20. The key values are inserted again in every block, so the 36 WHERE
        ' clauses differ only in their DIV number.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000120.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001020.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001120.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001220.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001320.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001420.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001520.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001620.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001720.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001820.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001920.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 20;"

        'Min-Min運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 21 with suffix 21. A trailing sign works like a leading one, so "6-" in J001121 is
        ' written as -6. Only one sign is allowed, and "--6" throws FormatException.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000121.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001021.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001121.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001221.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001321.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001421.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001521.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001621.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001721.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001821.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001921.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 21;"

        'OA6 運転台帳 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 22 with suffix 22. The double spaces inside fragments such as "J0011 =  " are plain
        ' whitespace to SQL and do not change the statement.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000122.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001022.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001122.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001222.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001322.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001422.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001522.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001622.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001722.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001822.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001922.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 22;"

        'NMBコース 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 23 with suffix 23. Since retSql grows by one statement per block, the finished batch
        ' holds 36 UPDATE statements and 36 semicolons.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000123.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001023.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001123.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001223.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001323.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001423.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001523.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001623.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001723.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001823.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001923.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 23;"

        'ひまわりコース  各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 24 with suffix 24. Traced: J001124 = "1" and J001224 through J001924 = "0" produce
        ' ",J0011 =  1,J0012 =  0" and so on up to ",J0019 =  0".
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000124.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001024.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001124.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001224.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001324.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001424.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001524.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001624.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001724.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001824.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001924.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 24;"

        'あじさいコース  各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 25 with suffix 25. The HCD range is inclusive at both ends, so gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values 1
        ' and 299 still match while 300 does not.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000125.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001025.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001125.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001225.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001325.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001425.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001525.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001625.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001725.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001825.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001925.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 25;"

        'ゆめコース  各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 26 with suffix 26. No range is checked for the counts here: any negative or
        ' fractional number that parses is written as typed.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000126.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001026.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001126.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001226.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001326.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001426.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001526.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001626.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001726.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001826.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001926.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 26;"

        'ふれあいコース  各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 27 with suffix 27. The page controls are only read; the statement text for this row
        ' exists only in the returned string.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000127.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001027.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001127.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001227.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001327.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001427.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001527.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001627.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001727.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001827.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001927.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 27;"

        'Ａコース  各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 28 with suffix 28. Block order decides only which parse failure surfaces first. Each
        ' statement is limited to its own DIV, so no two blocks aim at the same row for a given
        ' key.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000128.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001028.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 28;"

        'Ｂコース  各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 29 with suffix 29. A box holding only spaces counts as empty for Parse and throws
        ' FormatException, just like a blank box.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000129.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001029.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001129.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001229.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001329.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001429.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001529.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001629.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001729.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001829.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001929.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 29;"


        'Ａプラスコース  各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 30 with suffix 30. Because Decimal keeps its scale, "1.50" is written as 1.50 and
        ' "1.5" as 1.5; both name the same number in SQL.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000130.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001030.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001130.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001230.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001330.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001430.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001530.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001630.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001730.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001830.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001930.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 30;"

        'Ｚコース  各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 31 with suffix 31. An UPDATE never inserts, so if no row exists for the key and DIV
        ' 31, the table is left as it was.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000131.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001031.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001131.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001231.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001331.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001431.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001531.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001631.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001731.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001831.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001931.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 31;"

        'Ｚプラスコース  各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 32 with suffix 32. TCD and HCD come from ToString each time with no padding, so a
        ' TCD value of 7 appears as TCD = 7.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000132.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001032.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001132.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001232.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001332.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001432.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001532.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001632.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001732.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001832.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001932.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 32;"

        'XL5コース  各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 33 with suffix 33. A further DIV needs a whole new block that reads the new suffix's
        ' eleven controls and carries the new DIV number; Return needs no change.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000133.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001033.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001133.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001233.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001333.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001433.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001533.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001633.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001733.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001833.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001933.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 33;"

        'CHE「スト」 各年齢区分の人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 34 with suffix 34. This is the last block headed as a course; the SQL has the same
        ' shape as all earlier blocks after DIV 1.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000134.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001034.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001134.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001234.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001334.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001434.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001534.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001634.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001734.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001834.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001934.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 34;"


        'Ｎ１使用人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 35 with suffix 35. Though headed differently from the blocks above, this statement
        ' writes the same eleven columns under the same key and parsing rules.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000135.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001035.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001135.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001235.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001335.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001435.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001535.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001635.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001735.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001835.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001935.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 35;"

        'Ｍス使用人数 更新
        retSql = retSql & "UPDATE JISY08F41B SET "
        ' DIV 36 with suffix 36, the last statement appended. Its closing semicolon is the final
        ' character of the returned text.
        retSql = retSql & " J0001 = '" & Cm.SanitizeSQL(J000136.Text) & "'"
        retSql = retSql & ",J0010 = '" & Cm.SanitizeSQL(J001036.Text) & "'"
        retSql = retSql & ",J0011 =  " & Decimal.Parse(J001136.Text).ToString()
        retSql = retSql & ",J0012 =  " & Decimal.Parse(J001236.Text).ToString()
        retSql = retSql & ",J0013 =  " & Decimal.Parse(J001336.Text).ToString()
        retSql = retSql & ",J0014 =  " & Decimal.Parse(J001436.Text).ToString()
        retSql = retSql & ",J0015 =  " & Decimal.Parse(J001536.Text).ToString()
        retSql = retSql & ",J0016 =  " & Decimal.Parse(J001636.Text).ToString()
        retSql = retSql & ",J0017 =  " & Decimal.Parse(J001736.Text).ToString()
        retSql = retSql & ",J0018 =  " & Decimal.Parse(J001836.Text).ToString()
        retSql = retSql & ",J0019 =  " & Decimal.Parse(J001936.Text).ToString()
        retSql = retSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   HCD between 001 and 299"
        retSql = retSql & " AND DIV = 36;"


        ' Reached only when all 36 blocks were built; any parse exception above goes to the caller
        ' instead of a partial batch.
        Return retSql
    End Function

End Class
