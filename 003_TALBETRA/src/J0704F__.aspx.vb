' Collects the values entered in the page's 36 rows of controls and turns them into one text batch
' of UPDATE statements for JISY08F41A. The single method reads each row's two text controls and
' nine numeric controls in a fixed order, parses the numeric ones with Decimal.Parse, and appends
' every piece to a local string that it returns. It also reads page-level state: gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ supply the key of every statement, and gupdchk(0) and gupdchk(1)
' are used by the first statement only. All of these must be set before the call, because the
' method only reads them and writes them into the text as they are.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class J07045F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds, but does not run, one batch of 36 UPDATE statements against JISY08F41A. There is one
    ''' statement per DIV value from 1 to 36, and every statement is keyed by the same NENDO, TCD
    ''' and HCD. The row for DIV = n takes its values from the controls whose names end in the
    ''' two-digit n, so J000107 through J001907 feed DIV = 7. Keep that pairing when adding,
    ''' removing or moving a row. Every numeric box is parsed while the string is being built. If
    ''' any one of the 324 numeric inputs is empty or not a number, the method throws and returns
    ''' nothing, so the caller never receives a partly built batch.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        ' The statements are separated only by the semicolon that ends each WHERE clause, so the
        ' returned string is one batch. A block that loses its trailing semicolon runs straight
        ' into the next UPDATE.
        Dim WSQL As String = ""

        ' The batch opens with the DIV = 1 statement, which is the one that carries the UPDCHK
        ' stamp, so it runs before the other 35 when the batch is executed in order. SET ends in a
        ' space and the next piece starts with one, so the two never fuse into a single token.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        ' J0001 and J0010 are the only text columns in each row. Their values are placed inside
        ' single quotes after passing through cm.SanitizeSQL, while J0011 to J0019 are written
        ' bare as numbers.
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        ' Every assignment after J0001 starts with its own comma, so the SET list is valid only
        ' while J0001 stays first. If the J0001 line is moved or dropped, that leading comma must
        ' move too, or the statement begins SET ,J0010 and SQL rejects it.
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' Decimal.Parse uses the Number style and the current culture. It accepts surrounding
        ' spaces, a leading or trailing sign, a decimal point and group separators. Where the
        ' group separator is a comma, " 1,234 " becomes 1234 and "-5" becomes -5. An empty box
        ' throws FormatException, and a value larger in size than about 7.9 × 10^28 throws
        ' OverflowException. ToString keeps the scale as entered, so "1.50" is written as 1.50,
        ' not 1.5.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString
        ' NumberStyles.Number allows no exponent, currency symbol or parentheses. An entry of 1e3,
        ' a currency amount or (5) in J001201 therefore throws FormatException instead of being
        ' read as a number.
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString
        ' Decimal.ToString with no format writes no group separators. It follows the current
        ' culture just as Parse does, so the decimal mark written is the one that culture uses.
        ' Under a culture that groups with commas, a box holding 12,345.6 reaches the SQL as
        ' 12345.6.
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString
        ' The lines run top to bottom, so when several boxes are bad the exception comes from the
        ' first one reached, in the order DIV 1 to 36 and J0011 to J0019 within a row. The
        ' FormatException message does not name the control. A caller that must point the user at
        ' the bad box has to test the boxes itself.
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString
        ' J0019 closes the SET list. The comma for the next assignment, UPDCHK here, comes from
        ' the front of the following piece, so any column added after J0019 must also begin with a
        ' comma.
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString
        ' Only the DIV = 1 statement writes the new stamp gupdchk(0). The other 35 rows keep
        ' whatever UPDCHK value they already hold.
        WSQL = WSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as a quoted string literal built from gﾈﾝﾄﾞ. TCD and HCD below are
        ' written bare, so their values go into the statement as numbers.
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' Whatever gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString returns is placed here without quotes, so it has to be
        ' text that SQL reads as a number. If the field holds the integer 13, this piece reads and
        ' TCD = 13.
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Traced with 5 in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, this piece reads and HCD = 5. The range test that follows
        ' is then always true, because 5 lies between 1 and 299.
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The literal 001 is the number 1, so this limits HCD to 1 through 299. Together with the
        ' equality above, a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside that range makes every statement in the batch
        ' match no rows, and no error is raised.
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' This statement matches no rows when the stored UPDCHK no longer equals gupdchk(1), for
        ' example after another save has written a new stamp. The statements for DIV = 2 to 36
        ' have no stamp condition, so Data_Update refuses the whole save when DIV 1 does not then
        ' hold gupdchk(0).
        WSQL = WSQL & " AND UPDCHK = '" & gupdchk(1) & "'"
        ' With hypothetical keys TCD 13 and HCD 5, the first statement's condition reads where
        ' NENDO = '…' and TCD = 13 and HCD = 5 and HCD between 001 and 299 AND UPDCHK = '…' AND
        ' DIV = 1;. SQL ignores the doubled spaces inside it.
        WSQL = WSQL & " AND DIV = 1;"
        ' Each block from here repeats the DIV = 1 statement without the UPDCHK assignment and
        ' check. Only the control suffix and the DIV number change. Controls ending in 02 feed DIV
        ' = 2.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        ' J0001 opens the SET list again with a space and no comma, as in the first block. Each
        ' block starts a fresh list, so the leading-comma rule applies to each statement
        ' separately.
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        ' Worked row for DIV 2: 3 in J001102 and 4.50 in J001202 produce ,J0011 =  3,J0012 =  4.50
        ' in the text. The comma before J0012 comes from the second piece.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString
        ' From this block on, J0019 is followed directly by the where piece. The leading spaces of
        ' that piece are what keep the number apart from the keyword; without them a value of 5
        ' would be written as 5where.
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' The suffix 02 on this block's controls and the literal 2 here must change together. If
        ' they drift apart, the values typed in one row are stored in another row, and no error is
        ' raised.
        WSQL = WSQL & " AND DIV = 2;"
        ' Controls ending in 03 feed DIV = 3.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        ' The two text columns go through cm.SanitizeSQL once each per block, so building the
        ' whole batch makes 72 such calls.
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001103.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001203.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001303.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001403.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001503.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001603.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001703.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001803.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001903.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' After this line the string holds three complete statements, each ending in a semicolon.
        ' Every block must leave the string in that state so that the next UPDATE starts cleanly.
        WSQL = WSQL & " AND DIV = 3;"
        ' Controls ending in 04 feed DIV = 4.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        ' Only J0001 and J0010 to J0019 are assigned in any block. Every other column of a matched
        ' row keeps the value it already holds after the batch runs.
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' A statement whose key and DIV match no row changes nothing and adds no row. The batch
        ' has no INSERT, so a missing DIV 4 row stays missing.
        WSQL = WSQL & " AND DIV = 4;"
        ' Controls ending in 05 feed DIV = 5.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001105.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001205.Text).ToString
        ' Whitespace alone counts as empty. A J001305 box holding only spaces throws
        ' FormatException, just as an empty one does, because Parse skips the spaces and finds no
        ' digits.
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001305.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001405.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001505.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001605.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001705.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001805.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001905.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' If several rows share this key and DIV = 5, all of them receive the same values, because
        ' the condition cannot tell them apart.
        WSQL = WSQL & " AND DIV = 5;"
        ' Controls ending in 06 feed DIV = 6.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        ' The largest value Parse accepts is 79228162514264337593543950335. One more,
        ' 79228162514264337593543950336, throws OverflowException. Values that fit are written
        ' back in full digits, never with an exponent.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001106.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001206.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001306.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001406.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001506.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001606.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001706.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001806.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001906.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' The control suffix is padded to two digits but the DIV literal is not. So the 06 on this
        ' block's controls pairs with DIV = 6, and the 09 further down pairs with DIV = 9.
        WSQL = WSQL & " AND DIV = 6;"
        ' Controls ending in 07 feed DIV = 7.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        ' A negative entry is written after the equals sign as it stands. So -2.5 in J001107 gives
        ' ,J0011 =  -2.5, which SQL reads as minus two and a half.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001107.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001207.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001307.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001407.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001507.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001607.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001707.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001807.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001907.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' Each block reads only its own row's controls, so the text for DIV 7 does not depend on
        ' any other row. A failed parse in any row still stops the whole batch.
        WSQL = WSQL & " AND DIV = 7;"
        ' Controls ending in 08 feed DIV = 8.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        ' A leading plus sign is dropped on the way through: +8 in J001108 is parsed to 8 and
        ' written as 8.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001108.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001208.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001308.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001408.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001508.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001608.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001708.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001808.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001908.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        WSQL = WSQL & " AND DIV = 8;"
        ' Controls ending in 09 feed DIV = 9.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        ' The result of cm.SanitizeSQL is always placed between quotes, whatever its content looks
        ' like. J0001 and J0010 therefore always receive a string literal, never a number literal.
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001109.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001209.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001309.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001409.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001509.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001609.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001709.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001809.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001909.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' DIV = 9 is the last row whose control suffix starts with a zero. From DIV = 10 on, the
        ' suffix and the DIV literal use the same digits.
        WSQL = WSQL & " AND DIV = 9;"
        ' Controls ending in 10 feed DIV = 10.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        ' Under a culture that groups with commas, inner spaces are not accepted, so 1 000 in
        ' J001110 throws FormatException.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001110.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001210.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001310.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001410.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001510.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001610.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001710.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001810.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001910.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' The key pieces here are built from the same three fields as in every other block, so all
        ' 36 statements share one key. To save under another key, those fields must be changed
        ' before the call; nothing in this method changes them.
        WSQL = WSQL & " AND DIV = 10;"
        ' Controls ending in 11 feed DIV = 11.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        ' A trailing decimal point is accepted: 5. in J001111 parses to 5 and is written as 5.
        ' Likewise .5 is written with a leading zero, as 0.5.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001111.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001211.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001311.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001411.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001511.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001611.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001711.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001811.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001911.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' Eleven statements are complete here. A whole block, such as this one, can be removed
        ' without harming the other 35, as long as every line from its UPDATE piece through its
        ' DIV piece and semicolon is removed together.
        WSQL = WSQL & " AND DIV = 11;"
        ' Controls ending in 12 feed DIV = 12.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        ' Worked row for DIV 12: 0 in J001112 and 0.00 in J001212 give ,J0011 =  0,J0012 =  0.00.
        ' Both are zero to SQL; only the text differs.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001112.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001212.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001312.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001412.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001512.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001612.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001712.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001812.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001912.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' If the three key fields match no rows at all, all 36 statements run with zero rows
        ' affected. Nothing in the returned text shows this in advance.
        WSQL = WSQL & " AND DIV = 12;"
        ' Controls ending in 13 feed DIV = 13.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        ' If a Text property returned Nothing, Decimal.Parse would throw ArgumentNullException
        ' rather than FormatException, so a caller that catches only FormatException would not
        ' handle that case.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001113.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001213.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001313.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001413.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001513.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001613.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001713.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001813.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001913.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' The order of assignments inside the SET list does not matter to SQL. The lines between
        ' the J0001 piece and the where piece can be reordered, as long as each one still begins
        ' with a comma.
        WSQL = WSQL & " AND DIV = 13;"
        ' Controls ending in 14 feed DIV = 14.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        ' Leading zeros are dropped: 007 in J001114 is written as 7, and 0100.50 is written as
        ' 100.50.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001114.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001214.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001314.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001414.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001514.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001614.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001714.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001814.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001914.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' From the second block on, every where part has the same five conditions joined by and:
        ' three key tests, the HCD range and the DIV number.
        WSQL = WSQL & " AND DIV = 14;"
        ' Controls ending in 15 feed DIV = 15.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        ' Decimal.Parse runs before its result is joined and assigned. A bad J001115 therefore
        ' stops the method with the fifteenth statement half built in WSQL, and that partial text
        ' is lost when the exception leaves the method.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001115.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001215.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001315.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001415.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001515.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001615.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001715.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001815.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001915.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' The semicolon is part of the same literal as the DIV number, so when editing the number
        ' the semicolon must be left in place.
        WSQL = WSQL & " AND DIV = 15;"
        ' Controls ending in 16 feed DIV = 16.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        ' Tabs, line breaks and other leading or trailing white space are skipped along with plain
        ' spaces, so a value pasted with a stray line break still parses.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001116.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001216.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001316.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001416.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001516.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001616.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001716.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001816.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001916.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' Each block's DIV literal is a plain integer with no quotes, so DIV must be a column that
        ' SQL can compare with a number. The same holds for J0011 to J0019, which also receive
        ' bare numbers.
        WSQL = WSQL & " AND DIV = 16;"
        ' Controls ending in 17 feed DIV = 17.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        ' A trailing minus sign is accepted and moved to the front: 2.5- in J001117 is written as
        ' -2.5.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001117.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001217.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001317.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001417.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001517.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001617.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001717.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001817.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001917.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' Statements 1 to 17 are now complete. A row 37 would need a new block after the DIV = 36
        ' piece, fed by controls ending in 37.
        WSQL = WSQL & " AND DIV = 17;"
        ' Controls ending in 18 feed DIV = 18.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        ' Parse keeps decimal digits exactly: 0.1 in J001118 is written as 0.1, with none of the
        ' binary rounding a Double would add.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001118.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001218.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001318.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001418.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001518.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001618.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001718.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001818.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001918.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' Half the batch, 18 statements, is in the string at this point. Each block from the
        ' second on appends 17 pieces, while the first appends 19 because of its two UPDCHK
        ' pieces.
        WSQL = WSQL & " AND DIV = 18;"
        ' Controls ending in 19 feed DIV = 19.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        ' An entry with two decimal points, such as 1.2.3, throws FormatException.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001119.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001219.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001319.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001419.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001519.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001619.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001719.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001819.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001919.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' Only the semicolon separates the end of this statement from the next one. The UPDATE
        ' literal has no leading space, which works only because the semicolon already ends the
        ' token before it.
        WSQL = WSQL & " AND DIV = 19;"
        ' Controls ending in 20 feed DIV = 20.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        ' Decimal.Parse accepts only the ASCII digits 0 to 9. A J001120 entry typed in full-width
        ' or other non-ASCII digits throws FormatException.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001120.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001220.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001320.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001420.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001520.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001620.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001720.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001820.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001920.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' The range test from 001 to 299 is repeated in all 36 statements rather than written
        ' once. A change to those limits has to be made in every block's between piece.
        WSQL = WSQL & " AND DIV = 20;"
        ' Controls ending in 21 feed DIV = 21.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
        ' A sign before a bare decimal point is accepted: -.5 in J001121 is written as -0.5.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001121.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001221.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001321.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001421.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001521.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001621.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001721.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001821.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001921.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' DIV 21 has no stamp piece. The text of this statement depends only on the controls
        ' ending in 21 and the three key fields.
        WSQL = WSQL & " AND DIV = 21;"
        ' Controls ending in 22 feed DIV = 22.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
        ' A sign with no digits, such as a lone minus in J001122, throws FormatException, just
        ' like an empty box.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001122.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001222.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001322.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001422.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001522.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001622.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001722.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001822.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001922.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' Twenty-two statements end here. This row's eleven controls are J000122, J001022 and
        ' J001122 through J001922, and each later block follows the same naming.
        WSQL = WSQL & " AND DIV = 22;"
        ' Controls ending in 23 feed DIV = 23.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
        ' An entry with a letter in it, such as 12a, throws FormatException at this line, and the
        ' statements for DIV 24 to 36 are never built.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001123.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001223.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001323.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001423.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001523.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001623.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001723.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001823.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001923.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        WSQL = WSQL & " AND DIV = 23;"
        ' Controls ending in 24 feed DIV = 24.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001124.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001224.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001324.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001424.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001524.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001624.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001724.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001824.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001924.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' DIV = 24 and the suffix 24 must agree. If a copied block kept the wrong DIV literal, two
        ' statements would target the same row, the later one would overwrite the earlier, and the
        ' intended row would receive nothing.
        WSQL = WSQL & " AND DIV = 24;"
        ' Controls ending in 25 feed DIV = 25.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001125.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001225.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001325.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001425.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001525.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001625.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001725.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001825.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001925.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' The first piece of every block repeats the table name, so renaming JISY08F41A means
        ' editing all 36 UPDATE pieces.
        WSQL = WSQL & " AND DIV = 25;"
        ' Controls ending in 26 feed DIV = 26.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
        ' A percent sign is not allowed under NumberStyles.Number, so 5% in J001126 throws
        ' FormatException.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001126.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001226.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001326.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001426.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001526.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001626.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001726.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001826.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001926.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        WSQL = WSQL & " AND DIV = 26;"
        ' Controls ending in 27 feed DIV = 27.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001127.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001227.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001327.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001427.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001527.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001627.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001727.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001827.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001927.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' If every box in this row is cleared, the J0011 parse throws before any of row 27 is
        ' written. A row cannot be saved as all blank through this method.
        WSQL = WSQL & " AND DIV = 27;"
        ' Controls ending in 28 feed DIV = 28.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        ' Hexadecimal text such as 0x1F in J001128 throws FormatException, because Number style
        ' does not allow hex digits.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        WSQL = WSQL & " AND DIV = 28;"
        ' Controls ending in 29 feed DIV = 29.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001129.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001229.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001329.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001429.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001529.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001629.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001729.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001829.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001929.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' With TCD 13 and HCD 5, and leaving the spacing aside, this block's condition reads where
        ' NENDO = '…' and TCD = 13 and HCD = 5 and HCD between 001 and 299 AND DIV = 29;.
        WSQL = WSQL & " AND DIV = 29;"
        ' Controls ending in 30 feed DIV = 30.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"
        ' A value such as 3.14159 keeps all five decimals in the statement. This method does no
        ' rounding to any column scale; whatever happens to the extra digits happens in the
        ' database.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001130.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001230.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001330.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001430.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001530.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001630.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001730.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001830.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001930.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        WSQL = WSQL & " AND DIV = 30;"
        ' Controls ending in 31 feed DIV = 31.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001131.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001231.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001331.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001431.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001531.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001631.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001731.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001831.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001931.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' Thirty-one statements are complete. Each DIV piece adds exactly one semicolon, so the
        ' statement count and the count of DIV pieces always match.
        WSQL = WSQL & " AND DIV = 31;"
        ' Controls ending in 32 feed DIV = 32.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"
        ' The positive and negative signs accepted here come from the current culture, so the
        ' minus accepted in J001132 is that culture's negative sign.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001132.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001232.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001332.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001432.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001532.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001632.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001732.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001832.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001932.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        WSQL = WSQL & " AND DIV = 32;"
        ' Controls ending in 33 feed DIV = 33.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001133.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001233.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001333.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001433.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001533.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001633.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001733.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001833.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001933.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' A row of the table whose DIV is below 1 or above 36 is never named in the batch, so this
        ' method never changes such a row.
        WSQL = WSQL & " AND DIV = 33;"
        ' Controls ending in 34 feed DIV = 34.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"
        ' Each number is written after an equals sign followed by two spaces. The spacing has no
        ' effect in SQL; it only changes how the batch looks as text.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001134.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001234.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001334.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001434.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001534.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001634.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001734.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001834.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001934.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        WSQL = WSQL & " AND DIV = 34;"
        ' Controls ending in 35 feed DIV = 35.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001135.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001235.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001335.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001435.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001535.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001635.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001735.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001835.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001935.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' Adding a row 37 would mean a new block after DIV = 36, fed by controls ending in 37. The
        ' 324 numeric inputs counted in the method summary would then become 333, which is 37
        ' times 9.
        WSQL = WSQL & " AND DIV = 35;"
        ' Controls ending in 36 feed DIV = 36, the last row in the batch.
        WSQL = WSQL & "UPDATE JISY08F41A SET "
        WSQL = WSQL & " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        WSQL = WSQL & ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"
        ' These are the last numeric parses in the method. If all nine pass, every one of the 324
        ' numeric inputs has passed, and execution reaches Return.
        WSQL = WSQL & ",J0011 =  " & Decimal.Parse(J001136.Text).ToString
        WSQL = WSQL & ",J0012 =  " & Decimal.Parse(J001236.Text).ToString
        WSQL = WSQL & ",J0013 =  " & Decimal.Parse(J001336.Text).ToString
        WSQL = WSQL & ",J0014 =  " & Decimal.Parse(J001436.Text).ToString
        WSQL = WSQL & ",J0015 =  " & Decimal.Parse(J001536.Text).ToString
        WSQL = WSQL & ",J0016 =  " & Decimal.Parse(J001636.Text).ToString
        WSQL = WSQL & ",J0017 =  " & Decimal.Parse(J001736.Text).ToString
        WSQL = WSQL & ",J0018 =  " & Decimal.Parse(J001836.Text).ToString
        WSQL = WSQL & ",J0019 =  " & Decimal.Parse(J001936.Text).ToString
        WSQL = WSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WSQL = WSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        WSQL = WSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' With TCD 13 and HCD 5, and leaving the spacing aside, the last statement ends and HCD =
        ' 5 and HCD between 001 and 299 AND DIV = 36;, which are the final characters of the
        ' returned string.
        WSQL = WSQL & "  and   HCD between 001 and 299"
        ' The final statement also ends in a semicolon, so another block can be appended after it
        ' without editing this line.
        WSQL = WSQL & " AND DIV = 36;"

        ' The batch is returned as text, and nothing in this method executes it.
        Return WSQL

    End Function
End Class
