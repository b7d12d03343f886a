' Turns the values typed into a 36-row grid of text boxes into the text of one SQL batch that
' updates the matching 36 rows of JISY08KF721. It neither opens a connection nor runs anything.
' Each grid row is read in turn: its two text cells are quoted, its nine number cells are parsed
' to Decimal, and these are joined with key conditions taken from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gskbn1, which the method reads but never sets. The pair gupdchk(0) and
' gupdchk(1) must already hold the new and the expected UPDCHK stamps before the call, because
' only the first statement uses them. Running the returned text, and acting on its outcome, is
' left to the caller.
Imports TALBETRA.cm
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class J070221F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds, but does not run, one batch of 36 UPDATE statements on JISY08KF721, one for each DIV
    ''' value from 1 to 36. All of them are keyed by the same NENDO, TCD, HCD and KBN. Row N of the
    ''' page is the set of controls whose names end in the two-digit number N, for example J000101
    ''' to J001901 for DIV 1 and J000136 to J001936 for DIV 36. Its values go to the statement with
    ''' DIV = N. Only UPDATE is used, so a DIV row that does not exist for these keys is not
    ''' created; its statement simply matches nothing.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' The whole batch is accumulated in this one local String. Every line below appends to it,
        ' and each append makes a new string holding all the text so far, so the value grows
        ' statement by statement until all 36 are present at the Return.
        Dim sql As String
        sql = ""
        ' The first block differs from the other 35 in two places: it also sets UPDCHK, and it
        ' adds the UPDCHK test to its WHERE clause. Any change to the shared columns has to be
        ' made here as well as in the plain blocks.
        sql = sql & "UPDATE JISY08KF721 SET "
        ' J0001 and J0010 go in as quoted text passed through SanitizeSQL. J0011 to J0019 go in
        ' unquoted as numbers. Columns J0002 to J0009 are not in the SET list, so every statement
        ' in this batch leaves them as they are.
        sql = sql & " J0001 = '" & SanitizeSQL(J000101.Text) & "'"
        ' Like J0001, this value is written inside a pair of quotes in every block, so this batch
        ' never sets either text column to NULL. Whatever SanitizeSQL returns becomes the
        ' literal's contents.
        sql = sql & ",J0010 = '" & SanitizeSQL(J001001.Text) & "'"
        ' Decimal.Parse throws FormatException on empty or non-numeric text and OverflowException
        ' beyond the Decimal range. Every value is parsed while the string is being built, so one
        ' bad cell in any of the 36 rows stops the method before it returns, and no part of the
        ' batch is produced. The default number style accepts a sign, grouping separators and
        ' surrounding spaces but no exponent. For example, " 1,234.50 " becomes 1234.50 with its
        ' trailing zero kept, "-5" becomes -5, and "1e3" is rejected. Parse and ToString both
        ' follow the current culture, so the literal placed in the SQL uses that culture's decimal
        ' separator.
        sql = sql & ",J0011 =  " + Decimal.Parse(J001101.Text).ToString
        ' The numeric lines run in column order, J0011 to J0019, and the rows run in DIV order. So
        ' when several cells are bad, the exception that escapes comes from the first one reached
        ' in that order, for example row 1 before row 2 and J0012 before J0015.
        sql = sql & ",J0012 =  " + Decimal.Parse(J001201.Text).ToString
        ' Leading zeros are lost but written decimals are kept. For example, "007" becomes 7,
        ' while "0.50" stays 0.50, because a Decimal remembers the scale it was parsed with and
        ' ToString writes that scale back out.
        sql = sql & ",J0013 =  " + Decimal.Parse(J001301.Text).ToString
        ' The default style for Decimal.Parse also accepts a trailing sign. For example, "12-"
        ' parses as -12, and the SQL receives -12.
        sql = sql & ",J0014 =  " + Decimal.Parse(J001401.Text).ToString
        ' No range is checked here beyond what Decimal itself allows. Any value up to about 7.9 x
        ' 10^28 in size is accepted and handed on as text, and whether the column can hold it is
        ' decided only when the batch runs.
        sql = sql & ",J0015 =  " + Decimal.Parse(J001501.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001601.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001701.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001801.Text).ToString
        ' J0019 is the last numeric column. In this first block the SET list goes on with UPDCHK;
        ' in the other 35 blocks it ends here.
        sql = sql & ",J0019 =  " + Decimal.Parse(J001901.Text).ToString
        ' The new stamp gupdchk(0) is set in the same UPDATE that tests the old stamp gupdchk(1),
        ' so the check and the change happen in one step for this row. As long as gupdchk(0)
        ' differs from gupdchk(1), two saves that both start from gupdchk(1) cannot both change
        ' DIV 1. After the first one, the stored stamp is gupdchk(0), and the second one's test no
        ' longer matches.
        sql = sql & ",UPDCHK = '" + gupdchk(0) + "'"
        ' The insurer number is tested twice. HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and must also lie
        ' between 300 and 887 inclusive. If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is, for example, 299 or 888, no row
        ' matches in any of the 36 statements; the batch runs without error and changes nothing.
        ' NENDO and KBN are compared as quoted text, while TCD and HCD are written bare with
        ' ToString. The same bounds are repeated in every WHERE clause below, so a change to the
        ' range has to be made in all 36.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        ' Only this first statement carries the stamp test. If the stored UPDCHK no longer equals
        ' gupdchk(1), this statement matches no row and DIV 1 is left unchanged.
        sql = sql & " AND UPDCHK = '" + gupdchk(1) + "'"
        ' DIV 1 is the only row whose stamp is both checked and replaced by this batch. The
        ' remaining rows keep whatever UPDCHK they already hold.
        sql = sql & " AND DIV = 1;"
        ' From here on the statements have no UPDCHK column and no UPDCHK condition. Each one
        ' matches its row on NENDO, TCD, HCD, KBN and DIV alone.
        sql = sql & "UPDATE JISY08KF721 SET "
        ' The block for DIV 2 begins here. Nothing in the text ties it to the result of the DIV 1
        ' statement. An UPDATE that matches no row raises no error, so when the batch runs, this
        ' statement and the 34 after it still write their rows even if the stamp test on DIV 1
        ' failed.
        sql = sql & " J0001 = '" & SanitizeSQL(J000102.Text) & "'"
        ' Each control name is the column name followed by the two-digit row. J001002 therefore
        ' splits into J0010 and 02, so this is the text for column J0010 of row 2.
        sql = sql & ",J0010 = '" & SanitizeSQL(J001002.Text) & "'"
        ' Decimal.ToString returns a String, so the + in these lines joins two strings, the same
        ' as & does.
        sql = sql & ",J0011 =  " + Decimal.Parse(J001102.Text).ToString
        ' Row 2 follows the same parse rules as row 1. A blank cell here throws, just as it would
        ' in row 1, and no partial batch is returned.
        sql = sql & ",J0012 =  " + Decimal.Parse(J001202.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001302.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001402.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001502.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001602.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001702.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001802.Text).ToString
        ' This is the last value of row 2. From here to its DIV test, the second block has the
        ' same shape as the first, minus the two UPDCHK parts.
        sql = sql & ",J0019 =  " + Decimal.Parse(J001902.Text).ToString
        ' This is the first block's WHERE clause without the UPDCHK test. The key values are read
        ' again for each block, so all 36 statements use whatever gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gskbn1 hold while the string is built.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        ' The DIV number closing each block must match the two-digit suffix of the controls in
        ' that block; here the ...02 controls go to DIV = 2. A block copied with the suffix or the
        ' DIV left unchanged would write one row's values over another row, or leave a row
        ' unwritten, without any error.
        sql = sql & " AND DIV = 2;"
        ' The third block starts here. From DIV 3 to DIV 36, each block repeats the same 14 lines:
        ' the UPDATE head, two quoted text columns, nine parsed numbers, the shared WHERE clause
        ' and the DIV test.
        sql = sql & "UPDATE JISY08KF721 SET "
        ' SanitizeSQL is applied only to the two free-text columns of each row, 72 calls in all.
        ' The numeric cells reach the SQL only as the output of Decimal.ToString, never as the raw
        ' typed text.
        sql = sql & " J0001 = '" & SanitizeSQL(J000103.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001003.Text) & "'"
        ' By the time row 3's first cell is parsed, 18 values from rows 1 and 2 have already been
        ' parsed. An exception here throws away that work together with the partly built string.
        sql = sql & ",J0011 =  " + Decimal.Parse(J001103.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001203.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001303.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001403.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001503.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001603.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001703.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001803.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001903.Text).ToString
        ' For example, with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holding 500, this clause reads "HCD = 500 and HCD between
        ' 300 and 887", and both tests can match the same row. The range test adds nothing unless
        ' the number falls outside 300 to 887.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 3;"
        ' Each plain block sets 11 columns and the first sets 12. The whole batch therefore
        ' carries 36 x 11 + 1 = 397 column assignments.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000104.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001004.Text) & "'"
        ' Row 4 starts its nine numeric cells here. Across the batch there are 36 x 9 = 324
        ' Decimal.Parse calls, and the method returns only if every one of them succeeds.
        sql = sql & ",J0011 =  " + Decimal.Parse(J001104.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001204.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001304.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001404.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001504.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001604.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001704.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001804.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001904.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 4;"
        ' Each value is tied to a named control rather than produced by a loop. The two digits
        ' typed at the end of each name are the only link between a text box and its DIV; here the
        ' ...05 names feed DIV = 5.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000105.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001005.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001105.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001205.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001305.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001405.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001505.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001605.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001705.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001805.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001905.Text).ToString
        ' The key values are read again here, so row 5's statement uses the same NENDO, TCD, HCD
        ' and KBN as row 1's, provided nothing changes those fields while the method runs.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 5;"
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000106.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001006.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001106.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001206.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001306.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001406.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001506.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001606.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001706.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001806.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001906.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 6;"
        ' The block for DIV 7 starts here. Its controls end in 07, and with a leading zero they
        ' keep the same length as the two-digit suffixes from 10 upward.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000107.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001007.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001107.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001207.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001307.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001407.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001507.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001607.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001707.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001807.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001907.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 7;"
        ' If the caller runs this text with SqlCommand.ExecuteNonQuery, the count it returns is
        ' summed over all the statements. Where each key set and DIV match one row, that count is
        ' 36, or 35 when only the DIV 1 stamp test fails.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000108.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001008.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001108.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001208.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001308.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001408.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001508.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001608.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001708.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001808.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001908.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 8;"
        ' Row 9 is the last row whose suffix begins with 0. Every name so far has had the form
        ' column plus 0 plus a digit.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000109.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001009.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001109.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001209.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001309.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001409.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001509.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001609.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001709.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001809.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001909.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 9;"
        ' Here the suffix first has no leading zero: J000110 is column J0001 of row 10. Reading
        ' the name as J0001 plus 10 keeps it apart from row 1's controls, which end in 01.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000110.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001010.Text) & "'"
        ' J001110 splits into J0011 and 10, while the similar name J001101 in the first block is
        ' J0011 of row 1. Swapping the last two digits would move a value to another row without
        ' any error.
        sql = sql & ",J0011 =  " + Decimal.Parse(J001110.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001210.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001310.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001410.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001510.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001610.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001710.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001810.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001910.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 10;"
        ' In row 11 the suffix and the column digits look alike. J001111, for example, is column
        ' J0011 of row 11, and is read as the first seven characters for the column plus the last
        ' two for the row.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000111.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001011.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001111.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001211.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001311.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001411.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001511.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001611.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001711.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001811.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001911.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 11;"
        ' The block for DIV 12 starts here. Its SET list, like every plain block's, leaves UPDCHK
        ' untouched, so a later stamp comparison on this row would still see the value it had
        ' before the batch.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000112.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001012.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001112.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001212.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001312.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001412.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001512.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001612.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001712.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001812.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001912.Text).ToString
        ' This is the same WHERE text as every other block. If gskbn1 differs from the KBN stored
        ' on these rows, all 36 statements match nothing, in the same way an out-of-range HCD
        ' does.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 12;"
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000113.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001013.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001113.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001213.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001313.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001413.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001513.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001613.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001713.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001813.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001913.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 13;"
        ' The block for DIV 14 starts here. Its J0001 and J0010 values are quoted but not parsed,
        ' so an empty or non-numeric text here does not stop the method; only the nine numeric
        ' cells can throw.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000114.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001014.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001114.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001214.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001314.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001414.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001514.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001614.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001714.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001814.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001914.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 14;"
        ' The block for DIV 15 starts here. The statements do not depend on each other's values,
        ' so the order of blocks 2 to 36 affects only where a parse error surfaces, not what is
        ' written.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000115.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001015.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001115.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001215.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001315.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001415.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001515.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001615.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001715.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001815.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001915.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 15;"
        ' The block for DIV 16 starts here, with controls J000116 to J001916 following the usual
        ' column-plus-row naming.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000116.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001016.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001116.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001216.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001316.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001416.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001516.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001616.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001716.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001816.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001916.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 16;"
        ' The block for DIV 17 starts here. Each statement touches only the row whose DIV equals
        ' its block number, so no row is written twice in one batch.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000117.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001017.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001117.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001217.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001317.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001417.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001517.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001617.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001717.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001817.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001917.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 17;"
        ' The block for DIV 18 starts here. Once it is appended, 18 of the 36 statements are in
        ' the string.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000118.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001018.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001118.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001218.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001318.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001418.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001518.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001618.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001718.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001818.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001918.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 18;"
        ' In the block for DIV 19, both numbers in the name can be 19. J001919, for example, is
        ' column J0019 of row 19, the one cell where column and row digits coincide.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000119.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001019.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001119.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001219.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001319.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001419.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001519.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001619.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001719.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001819.Text).ToString
        ' This is that cell, J0019 of row 19.
        sql = sql & ",J0019 =  " + Decimal.Parse(J001919.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 19;"
        ' Each statement ends with "AND DIV = n;" and the next one begins with "UPDATE" with no
        ' space between. The semicolon alone separates them, and T-SQL accepts that.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000120.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001020.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001120.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001220.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001320.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001420.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001520.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001620.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001720.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001820.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001920.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 20;"
        ' The block for DIV 21 starts here. From this point 15 rows remain, and each adds the same
        ' 14 appends.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000121.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001021.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001121.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001221.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001321.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001421.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001521.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001621.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001721.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001821.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001921.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 21;"
        ' The block for DIV 22 starts here. Its WHERE clause carries the same 300 to 887 test, so
        ' an insurer number of 299 or 888 leaves this row unmatched as well.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000122.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001022.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001122.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001222.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001322.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001422.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001522.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001622.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001722.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001822.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001922.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 22;"
        ' The block for DIV 23 starts here, reading the ...23 controls.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000123.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001023.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001123.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001223.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001323.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001423.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001523.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001623.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001723.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001823.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001923.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 23;"
        ' The block for DIV 24 starts here. Two thirds of the statements, 24 of 36, are complete
        ' once it is appended.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000124.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001024.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001124.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001224.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001324.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001424.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001524.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001624.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001724.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001824.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001924.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 24;"
        ' The block for DIV 25 starts here. As in every plain block, the first SET item has no
        ' leading comma, and each later item starts with one.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000125.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001025.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001125.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001225.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001325.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001425.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001525.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001625.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001725.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001825.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001925.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 25;"
        ' The block for DIV 26 starts here, reading the ...26 controls into the statement with DIV
        ' = 26.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000126.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001026.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001126.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001226.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001326.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001426.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001526.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001626.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001726.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001826.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001926.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 26;"
        ' The block for DIV 27 starts here. A value copied from another row's control would go
        ' into DIV 27 without complaint, because only the names connect the two.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000127.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001027.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001127.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001227.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001327.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001427.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001527.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001627.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001727.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001827.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001927.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 27;"
        ' The block for DIV 28 starts here, reading the ...28 controls.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000128.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001028.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001128.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001228.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001328.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001428.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001528.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001628.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001728.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001828.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001928.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 28;"
        ' The block for DIV 29 starts here. Like row 1 and every other row, its nine numeric cells
        ' must all contain text that Decimal.Parse accepts.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000129.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001029.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001129.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001229.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001329.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001429.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001529.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001629.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001729.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001829.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001929.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 29;"
        ' The block for DIV 30 starts here. After it, six statements remain.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000130.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001030.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001130.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001230.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001330.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001430.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001530.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001630.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001730.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001830.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001930.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 30;"
        ' The block for DIV 31 starts here, reading J000131 to J001931.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000131.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001031.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001131.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001231.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001331.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001431.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001531.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001631.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001731.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001831.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001931.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 31;"
        ' The block for DIV 32 starts here, reading the ...32 controls into DIV = 32.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000132.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001032.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001132.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001232.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001332.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001432.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001532.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001632.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001732.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001832.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001932.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 32;"
        ' The block for DIV 33 starts here. The WHERE clause below repeats the same four key
        ' values used since row 1.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000133.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001033.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001133.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001233.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001333.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001433.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001533.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001633.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001733.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001833.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001933.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 33;"
        ' The block for DIV 34 starts here, reading the ...34 controls.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000134.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001034.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001134.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001234.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001334.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001434.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001534.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001634.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001734.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001834.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001934.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 34;"
        ' The block for DIV 35 starts here. It is the second to last one, and it ends with a
        ' semicolon like every other block.
        sql = sql & "UPDATE JISY08KF721 SET "
        sql = sql & " J0001 = '" & SanitizeSQL(J000135.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001035.Text) & "'"
        sql = sql & ",J0011 =  " + Decimal.Parse(J001135.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001235.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001335.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001435.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001535.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001635.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001735.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001835.Text).ToString
        sql = sql & ",J0019 =  " + Decimal.Parse(J001935.Text).ToString
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        sql = sql & " AND DIV = 35;"
        ' This is the last block, with suffix 36 and DIV = 36. Adding a column means adding the
        ' same line to all 36 blocks, each with its own suffix, and to the row 1 block that also
        ' handles UPDCHK.
        sql = sql & "UPDATE JISY08KF721 SET "
        ' The last row's J0001 text is taken from J000136 and quoted in the same way as in every
        ' row above.
        sql = sql & " J0001 = '" & SanitizeSQL(J000136.Text) & "'"
        sql = sql & ",J0010 = '" & SanitizeSQL(J001036.Text) & "'"
        ' These are the final nine parse calls. Reaching the Return below means every one of the
        ' 324 numeric cells parsed.
        sql = sql & ",J0011 =  " + Decimal.Parse(J001136.Text).ToString
        sql = sql & ",J0012 =  " + Decimal.Parse(J001236.Text).ToString
        sql = sql & ",J0013 =  " + Decimal.Parse(J001336.Text).ToString
        sql = sql & ",J0014 =  " + Decimal.Parse(J001436.Text).ToString
        sql = sql & ",J0015 =  " + Decimal.Parse(J001536.Text).ToString
        sql = sql & ",J0016 =  " + Decimal.Parse(J001636.Text).ToString
        sql = sql & ",J0017 =  " + Decimal.Parse(J001736.Text).ToString
        sql = sql & ",J0018 =  " + Decimal.Parse(J001836.Text).ToString
        ' J001936 is the last control read, column J0019 of row 36.
        sql = sql & ",J0019 =  " + Decimal.Parse(J001936.Text).ToString
        ' This final WHERE clause has no UPDCHK test, like every block after the first, so row 36
        ' is matched by its keys and DIV alone.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   KBN = '" + gskbn1 + "'"
        ' Every statement ends with a semicolon, the last one included. The returned string
        ' therefore ends in ";", and another statement can be appended directly after it.
        sql = sql & " AND DIV = 36;"

        ' The text is only returned; rows change when the caller executes it. The statements run
        ' in the order they appear here, DIV 1 first, so the stamp test on DIV 1 is evaluated
        ' before any other row is written.
        Return sql
    End Function

End Class
