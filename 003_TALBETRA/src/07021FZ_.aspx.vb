' Builds one SQL batch of sixty UPDATE statements against table JISY08F21F, one for each DIV value
' from 1 to 60, from the text of a grid of page controls. Each statement reads the controls whose
' two-digit name suffix equals its DIV. It writes two quoted text columns after passing them
' through cm.SanitizeSQL, and nine numeric columns produced by Decimal.Parse. All sixty statements
' share the WHERE keys taken from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, plus an HCD range test.
' Only the DIV = 1 statement also writes and checks UPDCHK, using entries 0 and 1 of gupdchk, so
' those keys and both entries must be set before Sql_Update_Set_01 is called.
Imports TALBETRA.cm
Imports Microsoft.Reporting.WebForms

Partial Public Class J07021FZ画
    Inherits System.Web.UI.Page

#Region "SqlString"

    ''' <summary>
    ''' Returns the finished batch as one string and executes nothing itself. The statements appear
    ''' in DIV order 1 to 60, and each ends in a semicolon, so the text ends with ";" after DIV =
    ''' 60. Each statement has 11 assignments (J0001, J0010 and J0011 to J0019), which gives 660
    ''' assignments read from 660 controls, plus UPDCHK in the first statement only. Every
    ''' Decimal.Parse runs while the string is being built, so an exception from any of the 540
    ''' numeric controls means the function returns nothing and no partial batch ever leaves it.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' Starts empty and only grows. The result is exactly the pieces concatenated in source
        ' order, with no separators other than the spaces, commas and semicolons written inside
        ' the literals.
        Dim rtn As String = ""
        ' The first statement, for DIV = 1, reads the controls whose names end in 01. The pairing
        ' of name suffix and DIV is kept only by naming: J000101 through J001901 feed DIV = 1,
        ' J000102 through J001902 feed DIV = 2, and so on up to suffix 60. A copied block whose
        ' suffixes and DIV literal are not renumbered together would write one row's inputs into
        ' another row.
        rtn += "UPDATE JISY08F21F SET "

        ' J0001 carries no leading comma, so it must stay the first item of the SET list; every
        ' later assignment begins with a comma. The text returned by cm.SanitizeSQL is placed
        ' between single quotes exactly as returned.
        rtn += " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"

        ' The SET list jumps from J0001 to J0010, so an UPDATE built here never assigns J0002 to
        ' J0009 and those columns keep their stored values.
        rtn += ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"

        ' Numeric columns are written as bare literals with no quotes. Decimal.Parse uses the
        ' current culture and the default Number style, which accepts surrounding spaces, a
        ' leading sign, a decimal point and group separators but no exponent. Under a culture with
        ' "." as the decimal point and "," as the group separator, " 1,250.50 " parses to 1250.50
        ' and ToString writes 1250.50, giving J0011 =  1250.50. An empty box throws
        ' FormatException, and so does "1e3".
        rtn += ",J0011 =  " & Decimal.Parse(J001101.Text).ToString()

        ' A decimal keeps the scale the user typed, so "7.00" is written as 7.00 and "7" is
        ' written as 7. The column type in the database decides how either value is stored.
        rtn += ",J0012 =  " & Decimal.Parse(J001201.Text).ToString()

        ' A leading minus sign survives parsing, so "-3" becomes J0013 =  -3. The two spaces after
        ' "=" only pad the text and do not change the statement.
        rtn += ",J0013 =  " & Decimal.Parse(J001301.Text).ToString()

        ' Text beyond the decimal range, about plus or minus 7.9 × 10^28, throws
        ' OverflowException. Like a FormatException, this aborts the whole build and not just this
        ' statement.
        rtn += ",J0014 =  " & Decimal.Parse(J001401.Text).ToString()

        ' J0015 to J0019 follow the same parse-and-append pattern. Because each of these pieces
        ' starts with a comma, they can be reordered among themselves without breaking the SET
        ' list, as long as J0001 stays first.
        rtn += ",J0015 =  " & Decimal.Parse(J001501.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001601.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001701.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001801.Text).ToString()

        ' J0019 ends the data columns of every statement. Here the UPDCHK assignment still
        ' follows; none of the other 59 statements has that assignment.
        rtn += ",J0019 =  " & Decimal.Parse(J001901.Text).ToString()


        ' Writes gupdchk(0) into UPDCHK as quoted text, and only on the DIV = 1 row. Rows with DIV
        ' 2 to 60 keep whatever UPDCHK they already store, because no later statement assigns it.
        rtn += ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as quoted text from gﾈﾝﾄﾞ, while TCD and HCD are compared as bare
        ' numbers built from ToString on gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. In a numeric comparison
        ' 001 equals 1, so the range test means HCD from 1 to 887 inclusive. For example,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 gives HCD = 5 and HCD between 001 and 887, which can match; with 900
        ' both tests cannot hold together, so the statement matches no rows. The + and & in this
        ' line both concatenate strings.
        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"

        ' The DIV = 1 row is changed only while its stored UPDCHK equals gupdchk(1). If the stored
        ' value differs, this statement matches zero rows, which SQL reports as a row count rather
        ' than an error. The other fifty-nine statements carry no such condition.
        rtn += " AND UPDCHK = '" & gupdchk(1) & "'"
        ' Each statement closes with its DIV literal and a semicolon. The semicolon is what lets
        ' the next "UPDATE" be appended directly after it with no space.
        rtn += " AND DIV = 1;"
        ' Second statement, for DIV = 2, built from the controls ending in 02. From here on each
        ' statement has the same shape as the first but without the UPDCHK assignment and the
        ' UPDCHK test.
        rtn += "UPDATE JISY08F21F SET "

        ' Like every quoted column in the batch, the text of J000102 reaches the SQL only through
        ' cm.SanitizeSQL.
        rtn += " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"

        ' The parse is the same as for DIV = 1. If J001102 is blank, the exception is thrown after
        ' the DIV = 1 text has been built but before any text for DIV 3 to 60 is appended, and all
        ' of it is discarded.
        rtn += ",J0011 =  " & Decimal.Parse(J001102.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001202.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001302.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001402.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001502.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001602.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001702.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001802.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001902.Text).ToString()

        ' The WHERE text is the same as for DIV = 1 except that the UPDCHK test is missing. gﾈﾝﾄﾞ,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read again for every statement, and nothing here
        ' changes them, so all sixty statements target the same key.
        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        ' Each statement targets exactly one DIV value. A key with no row for DIV = 2 leaves this
        ' statement with zero rows affected, while the other statements still apply.
        rtn += " AND DIV = 2;"
        ' DIV = 3, fed by the controls with suffix 03. The block repeats the DIV = 2 pattern line
        ' for line, so adding a column means editing all sixty blocks in the same place.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"

        ' As everywhere in this batch, a value of 0 typed into a numeric box is written as the
        ' literal 0, not as NULL; nothing here produces NULL.
        rtn += ",J0011 =  " & Decimal.Parse(J001103.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001203.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001303.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001403.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001503.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001603.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001703.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001803.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001903.Text).ToString()

        ' All fifty-nine statements without UPDCHK use this WHERE clause; only the trailing DIV
        ' literal tells them apart.
        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 3;"
        ' DIV = 4, suffix 04. Worked WHERE text: with gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 101,
        ' this statement ends in "and TCD = 13 and HCD = 101 and HCD between 001 and 887 AND DIV =
        ' 4;" (spacing reduced).
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001104.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001204.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001304.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001404.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001504.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001604.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001704.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001804.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001904.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 4;"
        ' DIV = 5, suffix 05. Statement five of sixty; its text begins right after the semicolon
        ' that ends the DIV = 4 statement.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"

        ' Under a culture that uses "," as the decimal separator, Decimal.Parse reads "2,5" as 2.5
        ' and ToString writes it back with the same culture's separator. Parsing and formatting
        ' both follow the thread culture at the time of the call.
        rtn += ",J0011 =  " & Decimal.Parse(J001105.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001205.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001305.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001405.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001505.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001605.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001705.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001805.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001905.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 5;"
        ' DIV = 6, suffix 06. The order of the statements within the string follows DIV only
        ' because the blocks are laid out in that order.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001106.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001206.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001306.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001406.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001506.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001606.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001706.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001806.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001906.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 6;"
        ' DIV = 7, suffix 07.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"

        ' Leading and trailing spaces in J001107 are accepted by the default Number style, so " 42
        ' " writes 42.
        rtn += ",J0011 =  " & Decimal.Parse(J001107.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001207.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001307.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001407.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001507.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001607.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001707.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001807.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001907.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 7;"
        ' DIV = 8, suffix 08.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001108.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001208.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001308.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001408.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001508.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001608.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001708.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001808.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001908.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 8;"
        ' DIV = 9, suffix 09. This is the last single-digit DIV; from DIV = 10 on, the suffix and
        ' the DIV literal show the same two digits with no leading zero to drop.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001109.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001209.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001309.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001409.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001509.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001609.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001709.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001809.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001909.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 9;"
        ' DIV = 10, suffix 10. From here on the control suffix and the DIV literal read the same,
        ' for example J000110 with DIV = 10.
        rtn += "UPDATE JISY08F21F SET "

        ' The text column pair for DIV = 10 comes from J000110 and J001010.
        rtn += " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001110.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001210.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001310.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001410.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001510.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001610.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001710.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001810.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001910.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 10;"
        ' DIV = 11, suffix 11.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001111.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001211.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001311.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001411.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001511.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001611.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001711.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001811.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001911.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 11;"
        ' DIV = 12, suffix 12.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"

        ' A thousands separator in the typed value, such as "12,000" under a culture whose group
        ' separator is ",", is dropped in the output, which reads 12000.
        rtn += ",J0011 =  " & Decimal.Parse(J001112.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001212.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001312.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001412.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001512.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001612.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001712.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001812.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001912.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 12;"
        ' DIV = 13, suffix 13.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001113.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001213.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001313.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001413.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001513.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001613.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001713.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001813.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001913.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 13;"
        ' DIV = 14, suffix 14.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001114.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001214.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001314.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001414.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001514.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001614.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001714.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001814.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001914.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 14;"
        ' DIV = 15, suffix 15. The batch has now covered a quarter of its sixty rows.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001115.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001215.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001315.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001415.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001515.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001615.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001715.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001815.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001915.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 15;"
        ' DIV = 16, suffix 16.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001116.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001216.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001316.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001416.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001516.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001616.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001716.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001816.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001916.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 16;"
        ' DIV = 17, suffix 17.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"

        ' A plus sign is also accepted by the default style, so "+8" writes 8.
        rtn += ",J0011 =  " & Decimal.Parse(J001117.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001217.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001317.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001417.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001517.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001617.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001717.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001817.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001917.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 17;"
        ' DIV = 18, suffix 18.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001118.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001218.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001318.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001418.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001518.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001618.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001718.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001818.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001918.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 18;"
        ' DIV = 19, suffix 19.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001119.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001219.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001319.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001419.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001519.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001619.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001719.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001819.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001919.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 19;"
        ' DIV = 20, suffix 20.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001120.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001220.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001320.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001420.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001520.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001620.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001720.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001820.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001920.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 20;"
        ' DIV = 21, suffix 21.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001121.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001221.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001321.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001421.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001521.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001621.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001721.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001821.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001921.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 21;"
        ' DIV = 22, suffix 22.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"

        ' Text containing letters, such as "12a", throws FormatException here. No partial result
        ' survives, so the caller receives the exception rather than a batch missing DIV 22 to 60.
        rtn += ",J0011 =  " & Decimal.Parse(J001122.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001222.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001322.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001422.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001522.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001622.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001722.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001822.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001922.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 22;"
        ' DIV = 23, suffix 23.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001123.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001223.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001323.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001423.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001523.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001623.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001723.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001823.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001923.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 23;"
        ' DIV = 24, suffix 24.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001124.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001224.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001324.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001424.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001524.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001624.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001724.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001824.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001924.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 24;"
        ' DIV = 25, suffix 25.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001125.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001225.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001325.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001425.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001525.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001625.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001725.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001825.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001925.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 25;"
        ' DIV = 26, suffix 26.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001126.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001226.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001326.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001426.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001526.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001626.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001726.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001826.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001926.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 26;"
        ' DIV = 27, suffix 27.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001127.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001227.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001327.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001427.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001527.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001627.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001727.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001827.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001927.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 27;"
        ' DIV = 28, suffix 28.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001128.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001228.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001328.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001428.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001528.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001628.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001728.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001828.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001928.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 28;"
        ' DIV = 29, suffix 29.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001129.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001229.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001329.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001429.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001529.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001629.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001729.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001829.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001929.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 29;"
        ' DIV = 30, suffix 30. Half of the sixty statements have been appended at this point.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"

        ' The decimal point alone, as in ".5", parses as 0.5 and is written back by ToString with
        ' a leading zero, as 0.5.
        rtn += ",J0011 =  " & Decimal.Parse(J001130.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001230.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001330.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001430.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001530.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001630.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001730.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001830.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001930.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 30;"
        ' DIV = 31, suffix 31.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001131.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001231.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001331.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001431.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001531.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001631.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001731.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001831.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001931.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 31;"
        ' DIV = 32, suffix 32.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001132.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001232.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001332.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001432.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001532.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001632.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001732.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001832.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001932.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 32;"
        ' DIV = 33, suffix 33.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001133.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001233.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001333.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001433.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001533.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001633.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001733.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001833.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001933.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 33;"
        ' DIV = 34, suffix 34.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001134.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001234.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001334.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001434.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001534.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001634.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001734.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001834.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001934.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 34;"
        ' DIV = 35, suffix 35.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001135.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001235.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001335.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001435.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001535.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001635.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001735.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001835.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001935.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 35;"
        ' DIV = 36, suffix 36.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001136.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001236.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001336.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001436.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001536.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001636.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001736.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001836.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001936.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 36;"
        ' DIV = 37, suffix 37.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000137.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001037.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001137.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001237.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001337.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001437.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001537.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001637.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001737.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001837.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001937.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 37;"
        ' DIV = 38, suffix 38.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000138.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001038.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001138.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001238.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001338.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001438.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001538.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001638.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001738.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001838.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001938.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 38;"
        ' DIV = 39, suffix 39.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000139.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001039.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001139.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001239.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001339.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001439.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001539.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001639.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001739.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001839.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001939.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 39;"
        ' DIV = 40, suffix 40. Forty statements are now in the string, each carrying 11
        ' assignments.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000140.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001040.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001140.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001240.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001340.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001440.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001540.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001640.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001740.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001840.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001940.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 40;"
        ' DIV = 41, suffix 41.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000141.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001041.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001141.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001241.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001341.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001441.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001541.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001641.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001741.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001841.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001941.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 41;"
        ' DIV = 42, suffix 42.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000142.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001042.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001142.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001242.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001342.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001442.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001542.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001642.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001742.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001842.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001942.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 42;"
        ' DIV = 43, suffix 43.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000143.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001043.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001143.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001243.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001343.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001443.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001543.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001643.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001743.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001843.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001943.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 43;"
        ' DIV = 44, suffix 44.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000144.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001044.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001144.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001244.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001344.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001444.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001544.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001644.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001744.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001844.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001944.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 44;"
        ' DIV = 45, suffix 45. Three quarters of the rows have now been covered.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000145.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001045.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001145.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001245.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001345.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001445.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001545.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001645.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001745.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001845.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001945.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 45;"
        ' DIV = 46, suffix 46.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000146.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001046.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001146.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001246.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001346.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001446.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001546.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001646.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001746.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001846.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001946.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 46;"
        ' DIV = 47, suffix 47.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000147.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001047.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001147.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001247.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001347.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001447.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001547.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001647.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001747.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001847.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001947.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 47;"
        ' DIV = 48, suffix 48.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000148.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001048.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001148.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001248.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001348.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001448.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001548.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001648.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001748.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001848.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001948.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 48;"
        ' DIV = 49, suffix 49.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000149.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001049.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001149.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001249.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001349.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001449.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001549.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001649.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001749.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001849.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001949.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 49;"
        ' DIV = 50, suffix 50.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000150.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001050.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001150.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001250.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001350.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001450.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001550.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001650.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001750.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001850.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001950.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 50;"
        ' DIV = 51, suffix 51.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000151.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001051.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001151.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001251.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001351.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001451.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001551.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001651.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001751.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001851.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001951.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 51;"
        ' DIV = 52, suffix 52.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000152.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001052.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001152.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001252.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001352.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001452.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001552.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001652.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001752.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001852.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001952.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 52;"
        ' DIV = 53, suffix 53.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000153.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001053.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001153.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001253.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001353.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001453.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001553.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001653.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001753.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001853.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001953.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 53;"
        ' DIV = 54, suffix 54.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000154.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001054.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001154.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001254.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001354.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001454.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001554.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001654.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001754.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001854.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001954.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 54;"
        ' DIV = 55, suffix 55.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000155.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001055.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001155.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001255.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001355.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001455.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001555.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001655.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001755.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001855.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001955.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 55;"
        ' DIV = 56, suffix 56.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000156.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001056.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001156.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001256.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001356.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001456.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001556.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001656.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001756.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001856.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001956.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 56;"
        ' DIV = 57, suffix 57.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000157.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001057.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001157.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001257.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001357.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001457.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001557.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001657.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001757.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001857.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001957.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 57;"
        ' DIV = 58, suffix 58.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000158.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001058.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001158.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001258.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001358.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001458.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001558.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001658.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001758.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001858.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001958.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 58;"
        ' DIV = 59, suffix 59.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000159.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001059.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001159.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001259.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001359.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001459.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001559.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001659.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001759.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001859.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001959.Text).ToString()

        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        rtn += " AND DIV = 59;"
        ' DIV = 60, suffix 60, the last statement. A row with DIV above 60 is never touched by
        ' this batch, because no statement names it.
        rtn += "UPDATE JISY08F21F SET "

        rtn += " J0001 = '" & cm.SanitizeSQL(J000160.Text) & "'"

        rtn += ",J0010 = '" & cm.SanitizeSQL(J001060.Text) & "'"

        rtn += ",J0011 =  " & Decimal.Parse(J001160.Text).ToString()

        rtn += ",J0012 =  " & Decimal.Parse(J001260.Text).ToString()

        rtn += ",J0013 =  " & Decimal.Parse(J001360.Text).ToString()

        rtn += ",J0014 =  " & Decimal.Parse(J001460.Text).ToString()

        rtn += ",J0015 =  " & Decimal.Parse(J001560.Text).ToString()

        rtn += ",J0016 =  " & Decimal.Parse(J001660.Text).ToString()

        rtn += ",J0017 =  " & Decimal.Parse(J001760.Text).ToString()

        rtn += ",J0018 =  " & Decimal.Parse(J001860.Text).ToString()

        rtn += ",J0019 =  " & Decimal.Parse(J001960.Text).ToString()

        ' This is the same WHERE text for the sixtieth time. It is rebuilt from the key fields
        ' each time rather than stored once, so every statement reflects the key values at the
        ' moment it is appended.
        rtn += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "  and   HCD between 001 and 887"
        ' The final semicolon after DIV = 60 stays in the returned text, so the batch ends with an
        ' empty statement terminator.
        rtn += " AND DIV = 60;"

        ' Returns the complete text only when all 540 numeric parses have succeeded. On success
        ' the string holds exactly sixty UPDATE statements, in DIV order from 1 to 60.
        Return rtn
    End Function

#End Region


End Class
