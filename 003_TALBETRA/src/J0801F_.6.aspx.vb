' Turns the values typed into this page's controls into one SQL text of UPDATE statements for
' table JISY09F11, and returns it without touching the database. Each statement fills one DIV row
' of the record selected by the fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. It takes its values
' from the text boxes and checkboxes whose two-digit suffix belongs to that row. Those three
' fields and both elements of gupdchk are read directly into the text, so they must hold their
' final values before the call. The function writes to no field or control; its only output is the
' returned string.
Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Reflection.Emit
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web

Partial Public Class J0801F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the UPDATE batch for table JISY09F11 but does not run it. There is one statement per
    ''' listed DIV, 36 in all. Each statement sets J0001 and J0010 to J0019 from the boxes with the
    ''' same two-digit suffix. Twelve of them also set 入力フラグ, and only the first also tests and
    ''' replaces UPDCHK. UPDATE never inserts, so a DIV row that does not already exist for this key
    ''' is silently skipped.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' All statements are appended to this one local in a fixed order, from DIV 1 up to DIV 54.
        ' The finished text is returned by assigning it to the function name at the end. No other
        ' variable takes part in building the batch.
        Dim str As String
        ' Starting from an empty string means the returned text opens directly with the first
        ' UPDATE keyword, with no separator or whitespace in front of it.
        str = ""
        ' The table name appears literally at the head of all 36 statements, so pointing the batch
        ' at another table means editing every copy. The SET list relies on J0001 coming first
        ' without a comma, while every later column carries its own leading comma. A column
        ' inserted before J0001 would have to take over that first position.
        str = str & "UPDATE JISY09F11 SET "
        ' Box names hold the column and the suffix. For example, J001503 feeds column J0015 in the
        ' statement for suffix 03, which is DIV 3. J0001 and J0010 are the only quoted values
        ' taken from the boxes, and they pass through cm.SanitizeSQL before being wrapped in
        ' single quotes. The numeric columns have no quotes, so they depend on the Decimal.Parse
        ' calls below.
        str = str & " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        ' These two columns are the only string literals taken from boxes. Everything else in a
        ' SET list is a parsed number, the 0 or 1 flag, or the DIV 1 marker. Across the whole
        ' batch that makes 72 quoted box values, two per statement.
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' Every numeric box must hold text that Decimal.Parse accepts under the current culture.
        ' An empty or non-numeric box throws FormatException, and a value beyond the Decimal range
        ' throws OverflowException. In either case the function returns nothing, and no part of
        ' the batch reaches the caller. The unquoted literal comes from the parsed Decimal's
        ' ToString, not from the raw box text. Surrounding spaces and a group separator are
        ' accepted: with a comma as the culture's group separator, " 1,234 " is written as 1234. A
        ' value of 12.50 keeps its scale and is written as 12.50.
        str = str & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString
        ' Decimal.Parse is called with no style or culture argument, so it uses
        ' NumberStyles.Number and the current thread culture. That style allows a leading or
        ' trailing sign, one decimal point and group separators, but no exponent, currency symbol
        ' or parentheses. For example, "5-" is read as -5 and written as -5, "+5" is written as 5,
        ' and "1e3" throws.
        str = str & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString
        ' ToString without arguments also formats with the current culture. The decimal mark in
        ' the emitted literal therefore comes from the same culture that Parse used to read the
        ' box. The notation in the SQL text is set by that culture, not by what was typed.
        str = str & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString
        ' Leading zeros are dropped on the way through: a box holding "007" is read as 7, and the
        ' statement gets J0014 = 7. A minus sign is kept, so "-3" becomes J0014 = -3, which SQL
        ' reads as a negative literal.
        str = str & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString
        ' The operands of & are evaluated left to right, and the first Parse that fails ends the
        ' function at once. A bad value in J001501 stops the build before J001601, or any box of a
        ' later DIV, is read. Only the earliest bad box in this order ever raises the exception.
        str = str & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString
        ' Decimal works in base ten, so a typed value such as 0.1 is held exactly. It is written
        ' back with the same digits, with no binary rounding between the box and the SQL text.
        str = str & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString
        ' J0019 is the last numeric column. With nine parsed columns per statement, one call runs
        ' Decimal.Parse 324 times. Any one of those 324 boxes being empty or non-numeric is enough
        ' to end the call with an exception.
        str = str & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString
        ' The marker is written only on the DIV 1 row, in the same statement that tests it. The
        ' SET takes gupdchk(0) and the WHERE takes gupdchk(1), so two different elements are
        ' involved. Keep them in these places when editing: the new value goes in the SET and the
        ' expected value goes in the WHERE.
        str = str & ",UPDCHK = '" & gupdchk(0) & "'"
        ' Each row is selected by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ together with DIV. NENDO
        ' is compared as a quoted string, while TCD and HCD are compared as bare numbers. The
        ' BETWEEN applies to the same HCD value in every statement. If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ lies outside
        ' 300 to 887, all 36 statements match no rows, nothing is saved, and no SQL error results.
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' Only this first statement has the UPDCHK condition. If the stored marker no longer
        ' equals gupdchk(1), the DIV 1 row matches nothing and keeps its old values, and the SQL
        ' raises no error for it. No later statement in this string has a marker condition, so
        ' Data_Update refuses the whole save when DIV 1 does not then hold gupdchk(0).
        str = str & " AND UPDCHK = '" & gupdchk(1) & "'"
        ' Each statement ends with a semicolon, so the returned value is one string containing 36
        ' UPDATE statements. A statement added to this list needs its own terminator, otherwise it
        ' runs into the UPDATE that follows it.
        str = str & " AND DIV = 1;"
        ' The next statement follows the previous semicolon with no space, which SQL accepts. From
        ' here on every statement has the same shape. Only the control suffix, the DIV literal
        ' and, in twelve of them, the checkbox line differ.
        str = str & "UPDATE JISY09F11 SET "
        ' Suffix 02 supplies DIV 2. Within the first block of nine the suffix and the DIV are
        ' equal, so the offset between them only shows from suffix 10 on.
        str = str & " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        ' Column names and their order are fixed text in each statement; only the control suffix
        ' varies. An edit to one statement's column list is therefore not picked up by the other
        ' 35.
        str = str & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString
        ' From DIV 2 onward, no statement writes UPDCHK or tests it. These rows keep whatever
        ' marker they already hold.
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' The DIV value is a hand-written literal, not computed from the suffix, so the
        ' suffix-to-DIV pairing exists only in these paired lines. Changing a control suffix
        ' without its DIV literal, or the reverse, saves the boxes into a different row without
        ' any error.
        str = str & " AND DIV = 2;"
        str = str & "UPDATE JISY09F11 SET "
        ' Suffix 03 supplies DIV 3. Like DIV 2 it has no flag and no marker, so its SET list stops
        ' at J0019.
        str = str & " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001103.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001203.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001303.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001403.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001503.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001603.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001703.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001803.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001903.Text).ToString
        ' The WHERE text is identical in every statement and is rebuilt from the same fields on
        ' each append. The function never assigns those fields, so all 36 statements built by one
        ' call carry the same key values.
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 3;"
        str = str & "UPDATE JISY09F11 SET "
        ' Each & produces a new string that copies everything built so far. With roughly 480
        ' appends per call, the growing text is copied many times over. This affects speed only;
        ' the final text is the same.
        str = str & " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString
        ' BETWEEN includes both ends, so an HCD of 300 or 887 still matches. An HCD of 299 or 888
        ' makes this statement, and every other statement in the batch, affect no rows.
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 4;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001105.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001205.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001305.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001405.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001505.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001605.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001705.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001805.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001905.Text).ToString
        ' The table may hold more than one row with the same NENDO, TCD, HCD and DIV. In that case
        ' every one of them receives the values of this statement, since nothing in the WHERE
        ' narrows the match further.
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 5;"
        str = str & "UPDATE JISY09F11 SET "
        ' The J0001 and J0010 values are placed between single quotes by the literal text on each
        ' side. The quoting is the same for every DIV, and only the box contents change.
        str = str & " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001106.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001206.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001306.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001406.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001506.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001606.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001706.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001806.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001906.Text).ToString
        ' The statements update separate rows, told apart by DIV. Their order in the string
        ' therefore does not change which values end up stored in any row.
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 6;"
        ' Suffix 07 is the first flagged row. Its statement carries one more SET item than the
        ' statements for DIV 2 to 6, while its WHERE is the same.
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001107.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001207.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001307.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001407.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001507.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001607.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001707.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001807.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001907.Text).ToString
        ' Only the last three rows of each block of nine set 入力フラグ. These are DIV 7, 8, 9, 22, 23,
        ' 24, 37, 38, 39, 52, 53 and 54. Every other statement leaves that column as stored. A
        ' checked box writes 1 and an unchecked box writes 0.
        str = str & ",入力フラグ = " & If(入力07.Checked = False, 0, 1)
        ' The flag is placed after J0019 and before the WHERE. It never affects which row is
        ' chosen, only what is written to it.
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 7;"
        ' Each UPDATE keyword line starts a fresh statement, and the text built for one DIV shares
        ' no SET list or WHERE with another. A single statement can be removed by deleting its
        ' lines from UPDATE through its DIV line.
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001108.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001208.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001308.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001408.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001508.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001608.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001708.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001808.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001908.Text).ToString
        ' DIV 8 takes its flag from 入力08, the same suffix as its text boxes.
        str = str & ",入力フラグ = " & If(入力08.Checked = False, 0, 1)
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 8;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001109.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001209.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001309.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001409.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001509.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001609.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001709.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001809.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001909.Text).ToString
        str = str & ",入力フラグ = " & If(入力09.Checked = False, 0, 1)
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' DIV 9 ends the first block of nine. The statement after it, for suffix 10, is the first
        ' whose DIV differs from its control suffix.
        str = str & " AND DIV = 9;"
        str = str & "UPDATE JISY09F11 SET "
        ' Suffix 10 is k=1, i=1 in the 15k+i rule, so 15+1 places these boxes in DIV 16.
        str = str & " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001110.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001210.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001310.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001410.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001510.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001610.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001710.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001810.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001910.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' The DIV value is not the control suffix. Suffixes 01 to 09 write DIV 1 to 9, 10 to 18
        ' write DIV 16 to 24, 19 to 27 write DIV 31 to 39, and 28 to 36 write DIV 46 to 54. Each
        ' block of nine starts 15 higher than the one before, so suffix 9k+i maps to DIV 15k+i.
        ' For example, suffix 28 is k=3, i=1, which gives DIV 46. DIV 10 to 15, 25 to 30 and 40 to
        ' 45 are never written by this batch.
        str = str & " AND DIV = 16;"
        ' Suffix 11 is k=1, i=2 in the 15k+i rule, so these boxes save into DIV 17.
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001111.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001211.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001311.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001411.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001511.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001611.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001711.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001811.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001911.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 17;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001112.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001212.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001312.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001412.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001512.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001612.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001712.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001812.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001912.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' Suffix 12 is k=1, i=3, which gives DIV 18.
        str = str & " AND DIV = 18;"
        ' Within a block the statements differ only in suffix and DIV literal. Comparing two
        ' neighbours line by line is the quickest way to see that a suffix follows the 15k+i rule.
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001113.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001213.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001313.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001413.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001513.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001613.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001713.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001813.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001913.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 19;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001114.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001214.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001314.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001414.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001514.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001614.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001714.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001814.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001914.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' A worked case from the middle of a block: suffix 14 is 9×1+5, so k=1 and i=5. Then
        ' 15×1+5 gives DIV 20, which is the literal written here.
        str = str & " AND DIV = 20;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001115.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001215.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001315.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001415.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001515.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001615.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001715.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001815.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001915.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' Suffix 15 is k=1, i=6, which gives DIV 21, the last unflagged row of the second block.
        str = str & " AND DIV = 21;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001116.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001216.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001316.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001416.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001516.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001616.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001716.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001816.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001916.Text).ToString
        ' The checkbox number follows the control suffix, not the DIV. 入力16 is written to DIV 22,
        ' in the same way that 入力25 goes to DIV 37 and 入力34 goes to DIV 52.
        str = str & ",入力フラグ = " & If(入力16.Checked = False, 0, 1)
        ' An unchecked box still writes 0 rather than leaving the column as stored. Every save
        ' therefore overwrites 入力フラグ on all twelve flagged rows.
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 22;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001117.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001217.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001317.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001417.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001517.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001617.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001717.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001817.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001917.Text).ToString
        ' 入力17 writes the flag for DIV 23, the middle flagged row of the second block.
        str = str & ",入力フラグ = " & If(入力17.Checked = False, 0, 1)
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 23;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001118.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001218.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001318.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001418.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001518.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001618.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001718.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001818.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001918.Text).ToString
        ' The flag for DIV 24 comes from 入力18. A checked box puts 入力フラグ = 1 into this statement's
        ' SET list.
        str = str & ",入力フラグ = " & If(入力18.Checked = False, 0, 1)
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' DIV 24 closes the second block and is its last flagged row.
        str = str & " AND DIV = 24;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001119.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001219.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001319.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001419.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001519.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001619.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001719.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001819.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001919.Text).ToString
        ' Suffix 19 opens the third block. Apart from the DIV literal, its WHERE text matches
        ' every other statement except the one for DIV 1, which alone adds the marker test.
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' The third block of nine begins here: suffix 19 writes DIV 31, following the 15k+i rule.
        str = str & " AND DIV = 31;"
        ' Suffix 20 is k=2, i=2, so its boxes save into DIV 32.
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001120.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001220.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001320.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001420.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001520.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001620.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001720.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001820.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001920.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' DIV 32 to 36 carry neither flag nor marker, so their statements set exactly eleven
        ' columns each. The flagged statements and the DIV 1 statement set twelve.
        str = str & " AND DIV = 32;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001121.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001221.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001321.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001421.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001521.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001621.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001721.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001821.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001921.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 33;"
        ' Suffix 22 is k=2, i=4, so these boxes save into DIV 34.
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001122.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001222.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001322.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001422.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001522.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001622.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001722.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001822.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001922.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 34;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001123.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001223.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001323.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001423.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001523.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001623.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001723.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001823.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001923.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 35;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001124.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001224.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001324.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001424.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001524.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001624.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001724.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001824.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001924.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' Suffix 24 is 9×2+6, so the 15k+i rule gives 30+6, which is DIV 36.
        str = str & " AND DIV = 36;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001125.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001225.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001325.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001425.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001525.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001625.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001725.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001825.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001925.Text).ToString
        str = str & ",入力フラグ = " & If(入力25.Checked = False, 0, 1)
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 37;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001126.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001226.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001326.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001426.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001526.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001626.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001726.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001826.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001926.Text).ToString
        ' In this block the flagged rows are DIV 37 to 39, so 入力26 and 入力27 feed DIV 38 and DIV
        ' 39.
        str = str & ",入力フラグ = " & If(入力26.Checked = False, 0, 1)
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' Writing DIV =38 without a space does not change how SQL reads the comparison. It matches
        ' exactly as the spaced form in the other statements does.
        str = str & " AND DIV =38;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001127.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001227.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001327.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001427.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001527.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001627.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001727.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001827.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001927.Text).ToString
        str = str & ",入力フラグ = " & If(入力27.Checked = False, 0, 1)
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' DIV 39 is the last flagged row of the third block, and the statement after it writes DIV
        ' 46.
        str = str & " AND DIV = 39;"
        ' Suffix 28 opens the last block. Its statement sets eleven columns and no flag.
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' The fourth block of nine begins here: suffix 28 writes DIV 46.
        str = str & " AND DIV = 46;"
        ' Suffix 29 is k=3, i=2, so these boxes go to DIV 47.
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001129.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001229.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001329.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001429.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001529.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001629.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001729.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001829.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001929.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 47;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001130.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001230.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001330.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001430.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001530.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001630.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001730.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001830.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001930.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' Suffix 30 is k=3, i=3, which gives DIV 48.
        str = str & " AND DIV = 48;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001131.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001231.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001331.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001431.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001531.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001631.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001731.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001831.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001931.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' Suffix 31 is k=3, i=4, which gives DIV 49.
        str = str & " AND DIV = 49;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001132.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001232.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001332.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001432.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001532.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001632.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001732.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001832.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001932.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' Suffix 32 is 9×3+5, so the DIV is 45+5, which is 50.
        str = str & " AND DIV = 50;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001133.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001233.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001333.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001433.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001533.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001633.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001733.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001833.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001933.Text).ToString
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' Suffix 33 is k=3, i=6, which gives DIV 51, the last unflagged row of the final block.
        str = str & " AND DIV = 51;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001134.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001234.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001334.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001434.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001534.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001634.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001734.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001834.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001934.Text).ToString
        ' 入力34 to 入力36 set the flag for DIV 52 to 54, which are the last three rows of the final
        ' block.
        str = str & ",入力フラグ = " & If(入力34.Checked = False, 0, 1)
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 52;"
        ' Suffix 35 is k=3, i=8, which gives DIV 53. Its flag comes from 入力35, the middle flagged
        ' row of the last block.
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001135.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001235.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001335.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001435.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001535.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001635.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001735.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001835.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001935.Text).ToString
        str = str & ",入力フラグ = " & If(入力35.Checked = False, 0, 1)
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        str = str & " AND DIV = 53;"
        str = str & "UPDATE JISY09F11 SET "
        str = str & " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001136.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001236.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001336.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001436.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001536.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001636.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001736.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001836.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001936.Text).ToString
        ' 入力36 is the twelfth and last checkbox the batch reads, and its value goes to DIV 54.
        str = str & ",入力フラグ = " & If(入力36.Checked = False, 0, 1)
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        ' Suffix 36 is k=3, i=9, so the last DIV is 45+9, which is 54. By this point one call has
        ' read 396 text boxes, eleven per statement, and 12 checkboxes.
        str = str & " AND DIV = 54;"
        ' The string reflects the control values as they are at the time of the call. Each call
        ' rebuilds the string from scratch, so nothing carries over from an earlier call.
        Sql_Update_Set_01 = str
    End Function

End Class
