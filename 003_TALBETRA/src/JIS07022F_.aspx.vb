' Turns the figures and notes typed into a 36-row grid of page controls into a single SQL batch
' that rewrites the matching rows of JISY08F21C for one NENDO, TCD and HCD key. Sql_Update_Set_01
' walks the rows in DIV order. For each row it reads two text controls and nine numeric controls,
' passes the text through cm.SanitizeSQL and the numbers through Decimal.Parse, and appends one
' UPDATE. The key values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the two-slot gupdchk token are
' read from the page's members as they stand, so they must hold the current key and token before
' the call. The method returns the finished text and leaves running it to its caller.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class J07022F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one batch of 36 UPDATE statements against JISY08F21C, one for each DIV value from 1
    ''' to 36, all for the same NENDO, TCD and HCD. Each row takes its values from controls whose
    ''' names end in the two-digit row number. For example, J001305 feeds column J0013 of the DIV 5
    ''' row, and J000105 feeds J0001 of that same row. Every statement sets the same eleven columns:
    ''' two text columns, then nine figures from J0011 to J0019.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' The text starts empty and grows only by appending. Every fragment begins with a space or
        ' a comma, so adjacent pieces never run together. For example, ",J0011 =  " directly
        ' follows the closing quote of the J0010 value.
        Dim strSQL As String = ""

        ' Each statement ends with ";" in its DIV clause, so each new "UPDATE" starts a separate
        ' statement in the same batch, not part of the previous one.
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        ' J0001 and J0010 are the two text columns. They are written inside single quotes after
        ' passing through cm.SanitizeSQL. The nine columns J0011 to J0019 are written as bare
        ' numbers.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        ' Nothing here checks the length or emptiness of J001001's text, so the column receives
        ' whatever cm.SanitizeSQL returns, placed between the two quotes this line adds.
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' Decimal.Parse uses NumberStyles.Number and the current culture. It accepts surrounding
        ' blanks, a leading sign, one decimal point and group separators, so " -3.5 " becomes
        ' -3.5. Empty, blank or non-numeric text throws FormatException, and a value larger in
        ' size than about 7.9e28 throws OverflowException. Either exception leaves this function
        ' before it returns, so no partly built batch is ever handed back.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString
        ' Decimal.ToString keeps the scale that was typed, so "2.50" is written as 2.50, not 2.5.
        ' Under a culture whose group separator is a comma, "1,200" is written as 1200. The number
        ' goes into the SQL without quotes, which is why it must come from Decimal and not from
        ' the raw text.
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString
        ' Figures are parsed in column order, and rows in DIV order, so when several controls hold
        ' bad text the exception comes from the first one reached. A blank J001301 throws here,
        ' before J001401 to J001901 are even read.
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString
        ' The exception Decimal.Parse throws carries no control name. A caller that catches it
        ' cannot tell which of the 324 figures (36 rows times 9 columns) was rejected.
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString
        ' Decimal.ToString adds no grouping, so '1234567.89' in J001401 is written as 1234567.89,
        ' which SQL reads as one number.
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString
        ' A negative value keeps its sign right next to the digits. For example, '-3' in J001601
        ' gives ',J0016 =  -3', and the two spaces before it carry no meaning to SQL.
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString
        ' No range is enforced: '0', '-4' and '999999' in J001701 are all accepted and written as
        ' typed, because only the parse can reject a value.
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString
        ' The nine figures are parsed one by one and never combined, so no total or cross-check
        ' between J0011 and J0019 is made before the text is returned.
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString
        ' The nine figure columns are always written together. Through this function there is no
        ' way to change J0011 alone and keep the stored J0012 to J0019.
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString
        ' UPDCHK is the edit-conflict token. The DIV 1 row is given the new value gupdchk(0),
        ' while its WHERE clause below still requires the previous value gupdchk(1). The database
        ' tests the WHERE condition against the row as stored before this SET applies, so the old
        ' token is checked and the new one written in a single step.
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as quoted text, while TCD and HCD are compared as bare numbers. The
        ' values behind gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must therefore render as plain digits. The
        ' range test adds a second condition on HCD, and 001 is read as the number 1. When
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ lies outside 1 to 887, every statement in the batch matches no row. This
        ' WHERE text is repeated for all 36 rows and must stay the same in each, or one survey's
        ' rows would be matched by different keys.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' If another save has already replaced the stored UPDCHK, this condition fails and the DIV
        ' 1 statement updates zero rows. That row count is the only sign of the conflict inside
        ' the SQL text itself. The statement raises no error in that case.
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(1) & "'"
        ' Only DIV 1 carries UPDCHK. The statements for DIV 2 to 36 neither set nor test it, so
        ' they match on NENDO, TCD, HCD and DIV alone, whatever the token holds.
        strSQL = strSQL & " AND DIV = 1;"

        '関東信越　使用ピアノ台数
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        ' The DIV 2 row reads the controls with suffix 02. Every later block follows the same
        ' pattern, with the control suffix equal to the DIV number; for example, DIV 17 reads
        ' J000117 through J001917. Moving a block or renaming a control must keep the two in step,
        ' or one row's figures land on another row.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString
        ' In the blocks for DIV 2 to 36 the SET list ends at J0019, because only DIV 1 also
        ' assigns UPDCHK, and the WHERE text follows straight after this figure. Columns that are
        ' not named in the SET keep their stored values on each row.
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString
        ' This WHERE has no UPDCHK test. When another save has changed the token, the DIV 1
        ' statement matches nothing, but this one still overwrites the DIV 2 row with the figures
        ' on the page.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' The DIV literal is written by hand in each block, here 2. This semicolon closes the
        ' statement, and the next block's UPDATE follows with no space between them.
        strSQL = strSQL & " AND DIV = 2;"

        '関東信越　主要用途別総面積（㎡）学校管理_事務室ほか管理諸室
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        ' Each control's Text is read at the moment its line runs, not gathered beforehand, so row
        ' 3's values are whatever the controls hold when this block is reached.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001103.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001203.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001303.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001403.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001503.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001603.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001703.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001803.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001903.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' When JISY08F21C has no DIV 3 row for this NENDO, TCD and HCD, this UPDATE changes
        ' nothing and raises no error. The batch never inserts a missing row.
        strSQL = strSQL & " AND DIV = 3;"

        '関東信越　主要用途別総面積（㎡） 学校管理_教職員等生活場所・厚生施設
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        ' Decimal.Parse accepts only the ASCII digits 0 to 9. Full-width digits typed into
        ' J001104, such as '１２', throw FormatException even though they display as numbers.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString
        ' J001904 ends row 4's figures. With nine parsed columns per row, this is the 36th
        ' Decimal.Parse call of the batch (4 rows times 9).
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 4;"

        '関東信越　主要用途別総面積（㎡） その他
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        ' NumberStyles.Number also allows a trailing sign, so '5-' in J001105 parses as -5 and
        ' J0011 of the DIV 5 row is written as -5.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001105.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001205.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001305.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001405.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001505.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001605.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001705.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001805.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001905.Text).ToString
        ' Only the eleven columns named above change on the DIV 5 row. The statement never clears
        ' or resets any other column.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 5;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 実習教室_講堂
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        ' Parentheses and currency symbols are not part of NumberStyles.Number. Text such as
        ' '(40)' in J001106 throws instead of being read as -40.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001106.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001206.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001306.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001406.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001506.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001606.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001706.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001806.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001906.Text).ToString
        ' TCD and HCD are written without quotes. For example, a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ that renders as 12
        ' produces '  HCD =  12  and   HCD between 001 and 887', which passes the range test.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 6;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 実習教室_視聴覚教材基準
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        ' The default style for Decimal.Parse has no exponent support, so '1e3' in J001107 throws
        ' instead of becoming 1000.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001107.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001207.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001307.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001407.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001507.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001607.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001707.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001807.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001907.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' The DIV literal is the only part of the WHERE text that differs from block to block. A
        ' copied block whose literal is left unchanged would update DIV 7 twice and never reach
        ' the row it was meant for.
        strSQL = strSQL & " AND DIV = 7;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 実習教室_音楽（器楽）
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        ' A leading plus sign is dropped: '+12' in J001108 is written as J0011 =  12.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001108.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001208.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001308.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001408.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001508.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001608.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001708.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001808.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001908.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' The one exception is the DIV 1 statement: once a first run has stored gupdchk(0), its
        ' UPDCHK test no longer matches unless the two values are equal. Every other statement, on
        ' a second run of the same batch, rewrites the same rows with the same values.
        strSQL = strSQL & " AND DIV = 8;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 実習教室_音楽（声楽等）
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        ' Leading zeros vanish: '007' in J001109 parses as 7, so J0011 is written as 7.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001109.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001209.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001309.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001409.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001509.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001609.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001709.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001809.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001909.Text).ToString
        ' The conditions are joined with AND only. The DIV 9 row changes only when NENDO, TCD,
        ' HCD, the HCD range and DIV 9 all match.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 9;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 実習教室_図画工作
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        ' J001010 is row 10's J0010 source. The four digits 0010 after the J name the column, and
        ' the last two digits 10 name the row.
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001110.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001210.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001310.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001410.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001510.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001610.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001710.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001810.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001910.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' From here on the DIV literal has two digits. ' AND DIV = 10;' needs no padding, because
        ' SQL reads it as the number 10.
        strSQL = strSQL & " AND DIV = 10;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 実習教室_工作
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        ' Blanks between digits are not allowed. '1 200' in J001111 throws FormatException, even
        ' though blanks around the number are accepted.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001111.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001211.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001311.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001411.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001511.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001611.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001711.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001811.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001911.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' .NET strings are immutable, so each & builds a new string holding all the text so far.
        ' By the end of this block the function has made 16 + 10 × 14 = 156 appends.
        strSQL = strSQL & " AND DIV = 11;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 実習教室_理　科
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        ' Zero is an ordinary value here. '0.00' in J001112 is written as 0.00 and stores zero,
        ' and it is not treated as an absent entry.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001112.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001212.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001312.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001412.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001512.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001612.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001712.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001812.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001912.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' Each statement built so far targets a different DIV, so no two of them touch the same
        ' row. Their order does not change the stored result.
        strSQL = strSQL & " AND DIV = 12;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 実習教室_調理習熟
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        ' A sign with no digits, such as '-' alone in J001113, is not a number and throws
        ' FormatException.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001113.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001213.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001313.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001413.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001513.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001613.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001713.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001813.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001913.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' The stored figures of the DIV 13 row are simply replaced. Nothing in this statement
        ' compares old values other than the key columns.
        strSQL = strSQL & " AND DIV = 13;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 実習教室_外国語
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        ' Tab and line-break characters around the number count as white space for Decimal.Parse.
        ' A value pasted into J001114 with a trailing line break still parses.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001114.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001214.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001314.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001414.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001514.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001614.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001714.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001814.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001914.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' The DIV numbers run 1 to 36 without gaps. Rows for this key whose DIV is 0 or above 36
        ' are never named by any statement and keep their stored values.
        strSQL = strSQL & " AND DIV = 14;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 図書関係_図書室
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        ' A figure such as '3.0' in J001115 is written as 3.0. How the extra zero is stored
        ' depends on the column's type in the database, not on this code.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001115.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001215.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001315.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001415.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001515.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001615.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001715.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001815.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001915.Text).ToString
        ' NENDO is the only key compared as quoted text. gﾈﾝﾄﾞ must match the stored value
        ' character for character, and a leading space in it becomes part of the literal and stops
        ' the match.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 15;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 生徒用厚生施設_生徒集会室
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        ' Group separators are removed wherever they appear among the integer digits. Under a
        ' culture that groups with a comma, '1,5' in J001116 parses as 15, and J0011 of row 16
        ' becomes 15.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001116.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001216.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001316.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001416.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001516.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001616.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001716.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001816.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001916.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' The row count for this statement, as for any DIV from 2 to 36, shows only whether the
        ' DIV 16 row exists for the key. It cannot reveal an edit conflict, because no token is
        ' tested.
        strSQL = strSQL & " AND DIV = 16;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 生徒用厚生施設_給食施設（喫食メニュー）
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001117.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001217.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001317.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001417.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001517.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001617.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001717.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001817.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001917.Text).ToString
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString is called once per block, 36 times in all. It yields the same
        ' text each time, because nothing in this function changes it between blocks.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 17;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 生徒用厚生施設_その他
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        ' J001018's text goes through cm.SanitizeSQL before it is quoted. This is one of the 72
        ' such calls in the batch, two per row for 36 rows.
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001118.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001218.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001318.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001418.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001518.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001618.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001718.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001818.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001918.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' Eighteen statements, half the batch, are complete. The 18 still to come share the same
        ' WHERE text and differ only in the control suffix and the DIV literal.
        strSQL = strSQL & " AND DIV = 18;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 生徒用更衣室_更衣室
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        ' A blank J001119 is not taken as zero; Decimal.Parse throws on it. Every one of the nine
        ' figure controls in every row must hold a number for the text to be returned.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001119.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001219.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001319.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001419.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001519.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001619.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001719.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001819.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001919.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 19;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 機械室・倉庫等_機械室（空調機室を含む）
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        ' When J001120 holds '4', this line appends ',J0011 =  4' to the text.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001120.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001220.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001320.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001420.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001520.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001620.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001720.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001820.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001920.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 20;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 機械室・倉庫等_その他機械室
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
        ' Decimal.ToString never uses exponent notation, so '0.0001' in J001121 is written as
        ' 0.0001 and stays a plain literal SQL can read.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001121.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001221.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001321.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001421.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001521.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001621.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001721.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001821.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001921.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 21;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） 機械室・倉庫等_倉庫
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
        ' J001122 feeds J0011 of the DIV 22 row. The control's last two digits pick the row, and
        ' the four digits before them pick the column.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001122.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001222.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001322.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001422.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001522.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001622.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001722.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001822.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001922.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 22;"

        '関東信越　実習及び特別教室関係諸室面積（㎡） その他の面積_渡り廊下（延長長いもの）
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001123.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001223.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001323.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001423.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001523.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001623.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001723.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001823.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001923.Text).ToString
        ' If the database rejects this DIV 23 statement, for instance on a value its column type
        ' cannot hold, whether statements 1 to 22 stay applied depends on how the caller runs the
        ' batch. Nothing in this text groups them.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 23;"

        '関東信越　その他の面積（２）_タイル張りテラス等
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
        ' Row 24 repeats the same eleven assignments as every other row. No loop or shared helper
        ' builds them, so adding a column means adding its line to all 36 blocks.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001124.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001224.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001324.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001424.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001524.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001624.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001724.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001824.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001924.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 24;"

        ''関東信越　諸室にかかる附帯面積学校管理_廊下・昇降口・階段
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        ' The label above this block starts with two apostrophes. VB treats the second as ordinary
        ' comment text, so this block runs like all the others.
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001125.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001225.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001325.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001425.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001525.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001625.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001725.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001825.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001925.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 25;"

        ''関東信越　諸室にかかる附帯面積（２） 便所
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001126.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001226.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001326.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001426.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001526.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001626.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001726.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001826.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001926.Text).ToString
        ' HCD is tested twice in the same WHERE, once for equality and once against 001 to 887,
        ' and both tests must hold. The equality alone already picks a single HCD value.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 26;"

        ''関東信越　職員・生徒数
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
        ' Row 27's figures are read in ascending column order from J001127 to J001927. A bad value
        ' in J001527 is reported only after J001127 through J001427 have parsed without error.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001127.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001227.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001327.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001427.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001527.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001627.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001727.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001827.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001927.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 27;"

        ''関東信越　複式定時制本校の学級数資料
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        ' Nothing here requires whole numbers. '2.5' in J001128 is accepted and written as 2.5, as
        ' it would be in any of the nine columns.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 28;"


        ''関東信越　複式定時制本校・へき地本校及び高等学校の部_職員数（事務職員以外）資料
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001129.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001229.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001329.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001429.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001529.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001629.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001729.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001829.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001929.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' For DIV 29 the tail of the statement reads '  HCD between 001 and 887 AND DIV = 29;'.
        ' The leading space of this fragment keeps 887 apart from AND.
        strSQL = strSQL & " AND DIV = 29;"

        ''関東信越　公立義務教育学校（並存障換置校）_職員数（事務職員以外）資料
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"
        ' Figures are written with no quote or unit. Whatever numeric type J0011 has in the table
        ' must accept a plain decimal literal such as 12.75.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001130.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001230.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001330.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001430.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001530.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001630.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001730.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001830.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001930.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 30;"

        ''関東信越　高校_高校の生徒数
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"
        ' J001131 feeds J0011 of the DIV 31 row. The control suffix always has two digits, from 01
        ' up to the 36 used here.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001131.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001231.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001331.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001431.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001531.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001631.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001731.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001831.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001931.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 31;"

        ''関東信越　高校_高校の学級数
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"
        ' Every figure is parsed before the text is returned, and nothing is sent to the database
        ' in between. A typing error in row 32 therefore stops rows 1 to 31 from being saved by
        ' this call as well.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001132.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001232.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001332.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001432.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001532.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001632.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001732.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001832.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001932.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 32;"

        ''関東信越　高校_並存校を含む場合の並存校の生徒数
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"
        ' NumberStyles.Number lets a sign appear before or after the digits, but not both. '-5-'
        ' in J001133 throws FormatException.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001133.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001233.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001333.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001433.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001533.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001633.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001733.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001833.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001933.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 33;"

        ''関東信越　高校_並存校を含む場合の並存校の学級数
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"
        ' A hexadecimal value such as '0x1A' in J001134 throws, because the default style for
        ' Decimal.Parse has no hex support.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001134.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001234.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001334.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001434.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001534.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001634.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001734.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001834.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001934.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        strSQL = strSQL & " AND DIV = 34;"

        ''関東信越　高校_並存校の生徒数
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001135.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001235.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001335.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001435.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001535.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001635.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001735.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001835.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001935.Text).ToString
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' The DIV values rise by one from block to block, matching the control suffixes 01 to 36.
        ' DIV 35 is the second-to-last statement.
        strSQL = strSQL & " AND DIV = 35;"

        ''関東信越　高校_併設幼稚園の園児数
        strSQL = strSQL & "UPDATE JISY08F21C SET "
        ' J000136 supplies row 36's first text column, the 71st of the 72 text values quoted in
        ' the batch; J001036 on the next line is the last.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001136.Text).ToString
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001236.Text).ToString
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001336.Text).ToString
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001436.Text).ToString
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001536.Text).ToString
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001636.Text).ToString
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001736.Text).ToString
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001836.Text).ToString
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001936.Text).ToString
        ' This WHERE text is the same as in the 35 blocks before it. After this line the only
        ' piece left to append is the closing DIV 36 test.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  HCD between 001 and 887"
        ' DIV 36 is the last row, and its statement also ends with ";". The returned batch
        ' therefore ends with a separator and has no statement after it.
        strSQL = strSQL & " AND DIV = 36;"

        ' The result holds exactly 36 statements in DIV order 1 to 36, with the conflict-checked
        ' DIV 1 statement first. It is never empty, because the function either appends every
        ' block or throws while parsing a figure. This function only builds the text and does not
        ' run it.
        Return strSQL
    End Function

End Class
