' Builds, inside the page class J08031F画, one T-SQL batch that writes the screen's grid of 28
' input rows back to table JISY09F31, one UPDATE per row. The controls in each row follow the
' pattern J00 + column number + two-digit row suffix, so J001503 feeds column J0015 of row 03. The
' row suffix becomes a DIV value that is written into the statement as a literal. Every statement
' is scoped by the page fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and the first statement
' also reads gupdchk(0) and gupdchk(1), so all of these must hold the loaded record's values
' before the method runs. Running the text and reading its row counts happen outside this method.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Public Class J08031F画
    Inherits System.Web.UI.Page


#Region "画面固有SQL作成サービス"
    ''' <summary>
    ''' Returns the update batch for this screen's category rows, built from the current text box
    ''' values and the selected year, prefecture and insurer. It only builds the string, and it
    ''' throws before returning if any amount box fails to parse.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' ret is the only local and receives 478 appended pieces: 19 for the DIV 1 statement and
        ' 17 for each of the other 27 statements. Each & builds a new string from the old one and
        ' the piece.
        Dim ret As String

        '「建設省労務単価の特例設定要件」
        ret = ""
        ' One string holds every update, each ending in ';', so all rows go to the server as a
        ' single batch. Controls ending 01 to 28 each feed one statement. The DIV values run 1–7,
        ' 10–16, 19–25 and 28–34, so after 07 the control suffix and the DIV number no longer
        ' match.
        ret = ret & "UPDATE JISY09F31 SET "
        ' The two text columns J0001 and J0010 go inside single quotes after cm.SanitizeSQL. The
        ' amounts below are not quoted.
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        ' Each text column yields a quoted literal even when its box is empty, so this method sets
        ' J0001 and J0010 to text and never to NULL.
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' The nine amounts J0011 to J0019 go in unquoted, so each box must parse as a Decimal.
        ' Decimal.Parse accepts sign, spaces, a decimal point and group separators, so "12,500" is
        ' written as 12500 and "1.50" keeps its scale as 1.50. Empty or non-numeric text throws
        ' FormatException, and a value beyond Decimal range throws OverflowException. The first
        ' such box stops the whole method, so no statement is returned at all. Parse and ToString
        ' both use the current culture, so the emitted decimal separator is the culture's.
        ret = ret & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString
        ' Example: if J001201 holds " 3,000 ", the leading and trailing spaces and the group
        ' separator are accepted. The value parses to 3000, and the piece appended is ",J0012 =
        ' 3000".
        ret = ret & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString
        ' Decimal.Parse also accepts a trailing sign, so "500-" becomes -500 here. No amount in
        ' this method is checked against a lower or upper bound.
        ret = ret & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString
        ' Decimal.Parse uses a default number style that excludes exponents, parentheses and
        ' currency symbols. Text such as "1E3", "(500)" or an amount with a currency sign
        ' therefore throws FormatException.
        ret = ret & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString
        ' Decimal.Parse does not read full-width digits such as "５００" as digits, so they throw
        ' FormatException like any other non-numeric text.
        ret = ret & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString
        ' The DIV 1 row is stamped with gupdchk(0) in the same statement that checks gupdchk(1). A
        ' later save from this page then needs gupdchk(0) as its expected value.
        ret = ret & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers
        ' from ToString. All three keys and DIV must match for a row to change.
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in without quotes, so its ToString form must be a plain number for
        ' the statement to parse. A value of 13 gives "   and   TCD =  13". Unlike HCD, TCD has no
        ' range condition.
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ equal to 301, this clause and the range clause that follows both hold
        ' for rows whose HCD is 301. Both conditions narrow the same column.
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' HCD must equal the chosen insurer number and also fall within 300–887. For an insurer
        ' number such as 299 or 888, every statement in the batch matches no row and nothing is
        ' saved, with no error raised.
        ret = ret & "  and   HCD between 300 and 887"
        ' Only this statement carries the lock test. The DIV 1 row is written only while its
        ' stored UPDCHK still equals gupdchk(1). If another session changed it, this UPDATE
        ' matches zero rows, which SQL Server does not treat as an error.
        ret = ret & " AND UPDCHK = '" & gupdchk(1) & "'"
        ' Each statement targets exactly one category row by DIV. Adding a category means adding a
        ' full statement with its own control set and DIV value.
        ret = ret & " AND DIV = 1;"
        '「 建設省労務単価」
        ret = ret & "UPDATE JISY09F31 SET "
        ' From here on, every block has the same shape and differs only in control suffix and DIV
        ' literal. A new column must be added to all 28 blocks, or some rows will not receive it.
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        ' Boxes are parsed in row order 01 to 28 and, within a row, from J0011 to J0019. The
        ' exception therefore comes from the first bad box in that order and carries no control
        ' name, and later bad boxes are not reported.
        ret = ret & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString
        ' A box holding 0 writes 0. Every box must parse to a number, so this method has no way to
        ' write NULL to an amount column.
        ret = ret & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ' From here on no statement tests or sets UPDCHK. Data_Update refuses the whole save when
        ' the DIV 1 statement did not match, and the lock value lives on the DIV 1 row only.
        ret = ret & " AND DIV = 2;"
        '「 建設コンサルタンツ職員
        ret = ret & "UPDATE JISY09F31 SET "
        ' Each statement changes only rows of its own DIV and sets only literal values, so running
        ' DIV 3 after DIV 2 gives the same stored result as any other order.
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001103.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001203.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001303.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001403.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001503.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001603.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001703.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001803.Text).ToString
        ' A 30-digit amount exceeds Decimal's maximum of about 7.9 × 10^28, so it throws
        ' OverflowException before any SQL is returned.
        ret = ret & ",J0019 =  " & Decimal.Parse(J001903.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' BETWEEN includes both ends, so insurer numbers 300 and 887 themselves pass this
        ' condition.
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 3;"
        '「 営繕ＣＭ
        ret = ret & "UPDATE JISY09F31 SET "
        ' The batch only updates existing rows. If no row exists yet for this year, prefecture,
        ' insurer and DIV, that statement changes nothing, creates no row and raises no error.
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ' The semicolon is the only character between this statement's DIV literal and the next
        ' "UPDATE" piece, since neither piece adds a space. Without it the number would run
        ' straight into the next keyword.
        ret = ret & " AND DIV = 4;"

        '「土木工事」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        ' Every SET piece after the first starts with a comma. A column added to the list needs
        ' the same leading comma, or its name will run into the previous value.
        ret = ret & ",J0011 =  " & Decimal.Parse(J001105.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001205.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001305.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001405.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001505.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001605.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001705.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001805.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001905.Text).ToString
        ' If more than one row shares these key values and this DIV, every such row receives the
        ' same values from this one statement.
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 5;"

        '「        付帯人夫」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        ' A box that holds only spaces, such as "   ", counts as empty and throws FormatException.
        ret = ret & ",J0011 =  " & Decimal.Parse(J001106.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001206.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001306.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001406.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001506.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001606.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001706.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001806.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001906.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 6;"

        '「        軽作業員」
        ret = ret & "UPDATE JISY09F31 SET "
        ' Row 07 is the last row whose suffix equals its DIV. From the next row on, the two
        ' numbers differ.
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001107.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001207.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001307.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001407.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001507.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001607.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001707.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001807.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001907.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 7;"

        '「        特殊工＜総括責任者＞」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        ' Decimal.ToString writes no group separators. This matters because a value such as 12,500
        ' reaching the SQL text would read as two items in the SET list.
        ret = ret & ",J0011 =  " & Decimal.Parse(J001108.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001208.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001308.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001408.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001508.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001608.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001708.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001808.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001908.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ' The control suffix is 08 but DIV is 10. DIV 8 and 9 have no statement here, so those
        ' rows are left unchanged.
        ret = ret & " AND DIV = 10;"

        '「        特殊工＜職長＞」
        ret = ret & "UPDATE JISY09F31 SET "
        ' For rows 08 to 14 the DIV literal is the suffix plus 2, so row 09 writes DIV 11 and row
        ' 14 writes DIV 16.
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001109.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001209.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001309.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001409.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001509.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001609.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001709.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001809.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001909.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 11;"

        '「        特殊工＜特殊作業員＞」
        ret = ret & "UPDATE JISY09F31 SET "
        ' Row 10 writes DIV 12. Searching by the DIV literal, not by the control suffix, finds the
        ' block that writes a given stored row.
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001110.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001210.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001310.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001410.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001510.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001610.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001710.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001810.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001910.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 12;"

        '「        特殊工＜特殊運転手（特殊）＞」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        ' Amounts are written exactly as parsed, with no rounding here. If a column stores fewer
        ' decimals than were typed, the database decides what is kept.
        ret = ret & ",J0011 =  " & Decimal.Parse(J001111.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001211.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001311.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001411.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001511.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001611.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001711.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001811.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001911.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 13;"

        '「        特殊工＜特殊運転手（一般）＞」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        ' Leading zeros are dropped on parse, so "0075" is written as 75.
        ret = ret & ",J0011 =  " & Decimal.Parse(J001112.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001212.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001312.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001412.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001512.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001612.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001712.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001812.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001912.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 14;"

        '「        特殊工＜大型運転手（特殊）＞」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        ' A leading plus sign is accepted, so "+300" is written as 300.
        ret = ret & ",J0011 =  " & Decimal.Parse(J001113.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001213.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001313.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001413.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001513.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001613.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001713.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001813.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001913.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 15;"

        '「        特殊工＜大型運転手（一般）＞」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        ' A value with no integer digits, such as ".5", parses to 0.5, and ToString writes it as
        ' 0.5.
        ret = ret & ",J0011 =  " & Decimal.Parse(J001114.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001214.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001314.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001414.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001514.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001614.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001714.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001814.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001914.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 16;"

        '「        小型運転手」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001115.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001215.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001315.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001415.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001515.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001615.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001715.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001815.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001915.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ' The control suffix is 15 but DIV is 19. DIV 17 and 18 are not written by this screen.
        ret = ret & " AND DIV = 19;"

        '「        運転手（特殊）」
        ret = ret & "UPDATE JISY09F31 SET "
        ' For rows 15 to 21 the DIV literal is the suffix plus 4, so row 16 writes DIV 20 and row
        ' 21 writes DIV 25.
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001116.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001216.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001316.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001416.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001516.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001616.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001716.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001816.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001916.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 20;"

        '「        運転手（重機械運転）」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        ' To SQL Server, an unquoted 3000 is an integer literal and 1.50 is a numeric literal.
        ' Each is converted to the target column's type when assigned.
        ret = ret & ",J0011 =  " & Decimal.Parse(J001117.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001217.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001317.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001417.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001517.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001617.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001717.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001817.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001917.Text).ToString
        ' The four key conditions are written out in full in every block. Changing how any key is
        ' compared means editing it in 28 places.
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 21;"

        '「        普通船員」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        ' A row whose boxes were left as loaded is still rewritten with the same values. Nothing
        ' here compares old and new values before the UPDATE.
        ret = ret & ",J0011 =  " & Decimal.Parse(J001118.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001218.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001318.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001418.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001518.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001618.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001718.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001818.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001918.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 22;"

        ' Controls ending 19 write DIV 23.
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001119.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001219.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001319.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001419.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001519.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001619.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001719.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001819.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001919.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 23;"

        ' Controls ending 20 write DIV 24.
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001120.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001220.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001320.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001420.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001520.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001620.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001720.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001820.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001920.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 24;"

        ' Controls ending 21 write DIV 25. DIV 26 and 27 are skipped after this statement.
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001121.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001221.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001321.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001421.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001521.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001621.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001721.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001821.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001921.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 25;"

        '「        特殊船員」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001122.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001222.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001322.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001422.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001522.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001622.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001722.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001822.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001922.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ' The same label heads the statements for DIV 28 through 34 (controls 22 to 28). The DIV
        ' literal, not the label, tells these rows apart.
        ret = ret & " AND DIV = 28;"

        '「        特殊船員」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001123.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001223.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001323.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001423.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001523.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001623.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001723.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001823.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001923.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 29;"

        '「        特殊船員」
        ret = ret & "UPDATE JISY09F31 SET "
        ' For rows 22 to 28 the DIV literal is the suffix plus 6, so row 24 writes DIV 30.
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001124.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001224.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001324.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001424.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001524.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001624.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001724.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001824.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001924.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 30;"

        '「        特殊船員」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001125.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001225.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001325.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001425.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001525.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001625.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001725.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001825.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001925.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 31;"

        '「        特殊船員」
        ret = ret & "UPDATE JISY09F31 SET "
        ' J000126 and J001026 supply row 26's quoted texts. Like every row, its two text boxes and
        ' nine amount boxes share the one suffix, here 26.
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001126.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001226.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001326.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001426.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001526.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001626.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001726.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001826.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001926.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 32;"

        '「        特殊船員」
        ret = ret & "UPDATE JISY09F31 SET "
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001127.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001227.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001327.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001427.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001527.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001627.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001727.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001827.Text).ToString
        ret = ret & ",J0019 =  " & Decimal.Parse(J001927.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ret = ret & " AND DIV = 33;"

        '「        特殊船員」
        ret = ret & "UPDATE JISY09F31 SET "
        ' Row 28 is the final statement, and 28 + 6 gives DIV 34, the highest DIV this batch
        ' writes.
        ret = ret & " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        ret = ret & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        ret = ret & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString
        ret = ret & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString
        ret = ret & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString
        ret = ret & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString
        ret = ret & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString
        ret = ret & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString
        ret = ret & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString
        ret = ret & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString
        ' J001928 is the last box parsed in the method. If it is the only bad box, all the text
        ' already built for the first 27 statements is dropped when the exception leaves the
        ' method.
        ret = ret & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString
        ret = ret & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ret = ret & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret = ret & "  and   HCD between 300 and 887"
        ' The final statement also ends with a semicolon, so the returned string ends in ';' and
        ' every statement in it is terminated.
        ret = ret & " AND DIV = 34;"

        ' The result is one multi-statement batch string. The statements run in the order built,
        ' from DIV 1 up to DIV 34.
        Return ret
    End Function

#End Region
End Class
