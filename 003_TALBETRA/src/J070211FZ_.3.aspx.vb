' Turns the contents of sixty rows of input boxes into one SQL text of sixty UPDATE statements
' against JISY08KF721 and hands it back without running it. Boxes ending in 01 to 60 feed the
' statement for DIV 1 to 60: two text columns are placed in quotes after cm.SanitizeSQL, and nine
' numeric columns go through Decimal.Parse. Every statement shares one key built from gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gskbn1, so those must already hold the target values when the
' function is called. Only the DIV 1 statement reads and writes UPDCHK, through gupdchk(0) and
' gupdchk(1).
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J070211FZ画
    Inherits System.Web.UI.Page

#Region "SQL文"

    ''' <summary>
    ''' Builds the result by appending to one local string, block by block, in DIV order from 1 to
    ''' 60, and returns it only once all sixty blocks are complete. A Decimal.Parse failure on any
    ''' numeric box throws out of the function, so the caller gets either the full sixty-statement
    ''' text or an exception, never part of a batch. Box values are read at the moment of the call,
    ''' so the boxes must already hold the posted input.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' Starts empty and is only appended to, so the returned text begins directly with the
        ' first UPDATE and has no leading separator.
        Dim SQL As String = ""
        ' The only boundary between statements is the semicolon that ends each DIV clause; the
        ' next block appends UPDATE straight after it, giving "...AND DIV = 1;UPDATE JISY08KF721
        ' SET  J0001 = ...". The trailing space in "SET " and the leading spaces in the fragments
        ' that follow keep tokens apart, so trimming any of them would join words.
        SQL &= "UPDATE JISY08KF721 SET "
        ' The J000101 text passes through cm.SanitizeSQL and is placed between single quotes as a
        ' string literal; J0010 on the next line, and both text columns in every later block,
        ' follow the same pattern.
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' Numeric boxes use Decimal.Parse with its default Number style, which accepts surrounding
        ' white space, one leading or trailing sign, one decimal point and group separators;
        ' anything else throws. ToString turns the parsed value back into text, which is written
        ' without quotes. Example: " 1,250.50 " under a culture with comma groups and a period
        ' decimal becomes 1250.50, so the SQL reads J0011 =  1250.50.
        SQL &= ",J0011 =  " & (Decimal.Parse(J001101.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001201.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001301.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001401.Text)).ToString
        ' Scale survives the round trip through decimal: "4.50" is written as 4.50 and "4" as 4,
        ' because ToString keeps the fractional digits that were parsed.
        SQL &= ",J0015 =  " & (Decimal.Parse(J001501.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001601.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001701.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001801.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001901.Text)).ToString
        ' Only this first statement assigns UPDCHK, writing gupdchk(0) into the DIV 1 row as its
        ' new value.
        SQL &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' The key is five conditions joined by and. NENDO and KBN are compared as quoted strings,
        ' TCD and HCD as bare numbers taken from ToString, and HCD must also fall in a fixed
        ' inclusive range. Example: with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301 the range test passes; with 299 or 888
        ' it fails and the statement updates no row.
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        ' The DIV 1 row changes only while its stored UPDCHK still equals gupdchk(1). If it does
        ' not, this statement affects zero rows, while the fifty-nine statements after it still
        ' match on the key and their DIV alone.
        SQL &= " AND UPDCHK = '" & gupdchk(1) & "'"
        ' DIV is written as a bare integer. This first block covers DIV 1, and the nth block below
        ' covers DIV n, up to 60.
        SQL &= " AND DIV = 1;"
        ' DIV 2 draws on the boxes ending in 02. No block from here on touches UPDCHK, so these
        ' statements apply whenever a row matches the key and its DIV, whatever the outcome of the
        ' DIV 1 check.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001102.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001202.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001302.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001402.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001502.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001602.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001702.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001802.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001902.Text)).ToString
        ' The key text is rebuilt from the same five inputs in every block, so all sixty
        ' statements address rows with one NENDO, TCD, HCD and KBN and differ only in the DIV
        ' value.
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 2;"
        ' DIV 3 uses suffix 03. The sign may lead or trail: "-12.5" and "12.5-" in J001103 both
        ' parse to -12.5 and are written as -12.5.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001103.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001203.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001303.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001403.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001503.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001603.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001703.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001803.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001903.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 3;"
        ' DIV 4 uses suffix 04. An empty or whitespace-only value in any of J001104 through
        ' J001904 makes Decimal.Parse throw FormatException, which ends the whole function, so one
        ' blank numeric box in any row stops all sixty statements from being produced.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001104.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001204.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001304.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001404.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001504.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001604.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001704.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001804.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001904.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 4;"
        ' DIV 5 uses suffix 05. Parsing runs top to bottom, so if J001105 and J001905 both hold
        ' bad text, the exception comes from J001105, the first one reached.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001105.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001205.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001305.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001405.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001505.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001605.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001705.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001805.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001905.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 5;"
        ' DIV 6 uses suffix 06. "0.10" in J001406 parses to 0.10 and is written as 0.10; the
        ' trailing zero is kept because decimal remembers its scale.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001106.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001206.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001306.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001406.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001506.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001606.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001706.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001806.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001906.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 6;"
        ' DIV 7 uses suffix 07. Leading zeros do not survive the round trip: "007" in J001107
        ' becomes 7 in the statement.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001107.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001207.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001307.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001407.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001507.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001607.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001707.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001807.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001907.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 7;"
        ' DIV 8 uses suffix 08. Exponent notation is not part of the default style, so "1E3" in
        ' any of J001108 to J001908 throws FormatException instead of becoming 1000.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001108.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001208.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001308.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001408.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001508.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001608.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001708.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001808.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001908.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 8;"
        ' DIV 9 uses suffix 09, the last zero-padded suffix. From DIV 10 on, the box suffix is the
        ' DIV number itself in two digits, so J000110 pairs with DIV 10.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001109.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001209.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001309.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001409.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001509.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001609.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001709.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001809.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001909.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 9;"
        ' DIV 10 uses suffix 10. A value with no digit before the point still parses: ".5" in
        ' J001210 becomes 0.5 in the text, which keeps the SQL number well formed.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001110.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001210.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001310.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001410.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001510.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001610.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001710.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001810.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001910.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 10;"
        ' DIV 11 uses suffix 11. A leading plus sign is accepted and dropped, so "+4" in J001311
        ' is written as 4.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001111.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001211.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001311.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001411.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001511.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001611.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001711.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001811.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001911.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 11;"
        ' DIV 12 uses suffix 12. Parentheses are not part of the default style, so "(8)" in
        ' J001512 throws FormatException instead of meaning -8.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001112.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001212.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001312.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001412.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001512.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001612.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001712.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001812.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001912.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 12;"
        ' DIV 13 uses suffix 13. A currency symbol in a numeric box also fails, because
        ' Decimal.Parse(String) without a style argument does not allow one; "$300" in J001613
        ' throws.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001113.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001213.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001313.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001413.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001513.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001613.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001713.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001813.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001913.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 13;"
        ' DIV 14 uses suffix 14. Text beyond the decimal range, roughly 7.9 × 10^28 in magnitude,
        ' throws OverflowException rather than FormatException; in both cases the caller receives
        ' no SQL.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001114.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001214.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001314.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001414.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001514.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001614.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001714.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001814.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001914.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 14;"
        ' DIV 15 uses suffix 15. J0001 and J0010 are quoted while J0011 to J0019 are not, so
        ' changing the type of any of these columns means changing how its value is framed here,
        ' in all sixty blocks.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001115.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001215.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001315.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001415.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001515.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001615.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001715.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001815.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001915.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 15;"
        ' DIV 16 uses suffix 16. Whatever cm.SanitizeSQL returns for J000116 and J001016 is placed
        ' between the quotes as it stands, so J0001 and J0010 are set from quoted literals, not
        ' NULL.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001116.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001216.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001316.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001416.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001516.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001616.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001716.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001816.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001916.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 16;"
        ' DIV 17 uses suffix 17. The SET list names only J0001 and J0010 through J0019, so any
        ' other column of the row keeps its stored value.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001117.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001217.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001317.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001417.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001517.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001617.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001717.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001817.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001917.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 17;"
        ' DIV 18 uses suffix 18. When no row has the key with DIV 18, this statement changes
        ' nothing. The batch holds only UPDATE statements, so a missing DIV row is not created.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001118.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001218.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001318.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001418.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001518.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001618.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001718.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001818.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001918.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 18;"
        ' DIV 19 uses suffix 19. If several rows share the key and DIV 19, each of them receives
        ' the same eleven values.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001119.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001219.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001319.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001419.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001519.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001619.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001719.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001819.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001919.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 19;"
        ' DIV 20 uses suffix 20. Worked example: 250 in J001120 and "-0.75" in J001220 give the
        ' fragment ",J0011 =  250,J0012 =  -0.75"; the leading comma of each fragment is the only
        ' separator between assignments.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001120.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001220.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001320.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001420.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001520.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001620.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001720.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001820.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001920.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 20;"
        ' DIV 21 uses suffix 21. Each &= builds a new string holding all the text so far; at this
        ' point it already holds twenty complete statements, and each block adds one more of the
        ' same shape.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001121.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001221.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001321.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001421.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001521.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001621.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001721.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001821.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001921.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 21;"
        ' DIV 22 uses suffix 22. Two decimal points make the text invalid, so "1.2.3" in J001722
        ' throws FormatException.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001122.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001222.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001322.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001422.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001522.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001622.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001722.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001822.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001922.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 22;"
        ' DIV 23 uses suffix 23. Under a culture whose group separator is a comma, "1,000" in
        ' J001823 parses to 1000 and the statement reads J0018 =  1000, with the separator gone.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001123.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001223.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001323.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001423.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001523.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001623.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001723.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001823.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001923.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 23;"
        ' DIV 24 uses suffix 24. Under such a culture a space inside the digits is not a
        ' separator, so "1 000" in J001924 throws FormatException, while the spaces around " 1000
        ' " are trimmed.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001124.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001224.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001324.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001424.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001524.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001624.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001724.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001824.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001924.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 24;"
        ' DIV 25 uses suffix 25. A numeric box holding 0 produces J0011 =  0 and so on; zero is
        ' written like any other value, not left out.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001125.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001225.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001325.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001425.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001525.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001625.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001725.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001825.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001925.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 25;"
        ' DIV 26 uses suffix 26. Negative values pass straight through: "-300" in J001326 becomes
        ' J0013 =  -300, and no range check is made on any numeric column here.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001126.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001226.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001326.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001426.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001526.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001626.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001726.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001826.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001926.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 26;"
        ' DIV 27 uses suffix 27. The J0011 to J0019 boxes of this row are J001127, J001227 up to
        ' J001927: the middle two digits pick the column and the last two pick the DIV.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001127.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001227.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001327.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001427.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001527.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001627.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001727.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001827.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001927.Text)).ToString
        ' TCD and HCD are written without quotes, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must render
        ' as plain numbers through ToString for each key clause to parse.
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 27;"
        ' DIV 28 uses suffix 28. "1,250.5" in a comma-group culture gives 1250.5 with one decimal
        ' place; no rounding to a fixed scale happens before the value reaches the SQL.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001128.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001228.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001328.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001428.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001528.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001628.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001728.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001828.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001928.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 28;"
        ' DIV 29 uses suffix 29. A box holding only a sign, such as "-", is not a number and
        ' throws FormatException.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001129.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001229.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001329.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001429.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001529.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001629.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001729.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001829.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001929.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 29;"
        ' DIV 30 uses suffix 30, halfway through the batch; the first thirty statements are now in
        ' place, and the same pattern continues to DIV 60.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001130.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001230.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001330.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001430.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001530.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001630.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001730.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001830.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001930.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 30;"
        ' DIV 31 uses suffix 31. The spaces around "  42  " in J001431 are trimmed by the parse,
        ' and the value appears as 42.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001131.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001231.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001331.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001431.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001531.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001631.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001731.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001831.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001931.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 31;"
        ' DIV 32 uses suffix 32. Under a culture with comma groups and a period decimal, a comma
        ' meant as a decimal point, as in "2,5", is read as a group separator, so the value
        ' becomes 25, not 2.5.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001132.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001232.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001332.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001432.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001532.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001632.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001732.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001832.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001932.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 32;"
        ' DIV 33 uses suffix 33. Under a culture whose decimal separator is a comma, the same
        ' "2,5" parses to 2.5, and ToString then writes it with that culture's separator too,
        ' since both calls use the current culture.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001133.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001233.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001333.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001433.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001533.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001633.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001733.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001833.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001933.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 33;"
        ' DIV 34 uses suffix 34. J0001 of this row is fed by J000134 and J0010 by J001034; the box
        ' name is the column name followed by the two-digit DIV throughout the block.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001134.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001234.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001334.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001434.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001534.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001634.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001734.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001834.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001934.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 34;"
        ' DIV 35 uses suffix 35. A fraction such as "0.333333" keeps all six places, because
        ' decimal stores it exactly and ToString writes it back unchanged.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001135.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001235.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001335.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001435.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001535.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001635.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001735.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001835.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001935.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 35;"
        ' DIV 36 uses suffix 36. A numeric box containing letters, such as "12a", throws
        ' FormatException.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001136.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001236.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001336.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001436.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001536.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001636.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001736.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001836.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001936.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 36;"
        ' DIV 37 uses suffix 37. Each block adds one semicolon, at the end of its DIV clause, so
        ' the returned text holds sixty statement terminators, plus any semicolons that come back
        ' from cm.SanitizeSQL inside the quoted values.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000137.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001037.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001137.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001237.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001337.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001437.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001537.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001637.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001737.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001837.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001937.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 37;"
        ' DIV 38 uses suffix 38. A trailing decimal point, as in "5." in J001538, parses to 5 and
        ' is written as 5.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000138.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001038.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001138.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001238.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001338.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001438.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001538.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001638.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001738.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001838.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001938.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 38;"
        ' DIV 39 uses suffix 39. Large whole numbers such as "1234567890123" stay exact, since
        ' decimal holds 28 to 29 significant digits, and are written without separators.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000139.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001039.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001139.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001239.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001339.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001439.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001539.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001639.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001739.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001839.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001939.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 39;"
        ' DIV 40 uses suffix 40. Each statement addresses its own DIV within the key, so the order
        ' of the blocks decides which box's parse error is raised first while the text is being
        ' built.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000140.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001040.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001140.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001240.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001340.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001440.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001540.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001640.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001740.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001840.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001940.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 40;"
        ' DIV 41 uses suffix 41. With J001141 = "3" and J001941 = "7.25", the block yields ",J0011
        ' =  3" near its start and ",J0019 =  7.25" at the end of its SET list.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000141.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001041.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001141.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001241.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001341.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001441.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001541.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001641.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001741.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001841.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001941.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 41;"
        ' DIV 42 uses suffix 42. A value signed on both sides, as in "-5-", is rejected by the
        ' parse and throws FormatException.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000142.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001042.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001142.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001242.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001342.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001442.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001542.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001642.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001742.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001842.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001942.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 42;"
        ' DIV 43 uses suffix 43. Each block spells out its own assignments, so any change to the
        ' SET list of one block has to be repeated in all sixty.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000143.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001043.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001143.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001243.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001343.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001443.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001543.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001643.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001743.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001843.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001943.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 43;"
        ' DIV 44 uses suffix 44. "100.000" in J001644 keeps its three decimal places and is
        ' written as 100.000.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000144.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001044.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001144.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001244.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001344.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001444.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001544.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001644.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001744.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001844.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001944.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 44;"
        ' DIV 45 uses suffix 45. A tab or line break around the digits counts as white space for
        ' the parse, so a value pasted with a trailing line break still parses.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000145.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001045.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001145.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001245.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001345.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001445.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001545.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001645.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001745.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001845.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001945.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 45;"
        ' DIV 46 uses suffix 46. Decimal.Parse accepts only the ASCII digits 0 to 9, so full-width
        ' digits typed into a numeric box throw FormatException.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000146.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001046.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001146.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001246.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001346.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001446.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001546.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001646.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001746.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001846.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001946.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 46;"
        ' DIV 47 uses suffix 47. Only the four key values, the fixed HCD range and the DIV number
        ' decide the target row; nothing from this row's boxes enters the WHERE clause.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000147.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001047.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001147.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001247.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001347.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001447.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001547.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001647.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001747.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001847.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001947.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 47;"
        ' DIV 48 uses suffix 48. The function reads page state but assigns none, so two calls with
        ' the same box contents and key values yield identical text.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000148.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001048.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001148.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001248.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001348.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001448.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001548.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001648.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001748.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001848.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001948.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 48;"
        ' DIV 49 uses suffix 49. "-.5" parses to -0.5 and is written as -0.5.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000149.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001049.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001149.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001249.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001349.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001449.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001549.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001649.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001749.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001849.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001949.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 49;"
        ' DIV 50 uses suffix 50. "9999999.99" is written exactly as 9999999.99; the parse sets no
        ' upper limit below the decimal range.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000150.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001050.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001150.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001250.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001350.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001450.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001550.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001650.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001750.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001850.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001950.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 50;"
        ' DIV 51 uses suffix 51. The text columns of this row come from J000151 and J001051, and
        ' the numeric ones from J001151 through J001951, nine boxes in all.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000151.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001051.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001151.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001251.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001351.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001451.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001551.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001651.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001751.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001851.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001951.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 51;"
        ' DIV 52 uses suffix 52. A blank numeric box throws, so clearing a value through this
        ' batch means entering 0, which is written as 0.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000152.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001052.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001152.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001252.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001352.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001452.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001552.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001652.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001752.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001852.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001952.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 52;"
        ' DIV 53 uses suffix 53. Quotes surround only the J0001, J0010, NENDO and KBN values, plus
        ' the two UPDCHK values in DIV 1; every other value in a statement is written bare.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000153.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001053.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001153.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001253.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001353.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001453.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001553.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001653.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001753.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001853.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001953.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 53;"
        ' DIV 54 uses suffix 54. Sixty blocks of fourteen appends each, and two more in DIV 1,
        ' make more than eight hundred string copies in one call, each longer than the last.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000154.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001054.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001154.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001254.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001354.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001454.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001554.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001654.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001754.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001854.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001954.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 54;"
        ' DIV 55 uses suffix 55. If the key matches no row at all, every statement in the batch is
        ' still a valid UPDATE that simply affects zero rows.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000155.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001055.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001155.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001255.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001355.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001455.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001555.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001655.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001755.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001855.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001955.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 55;"
        ' DIV 56 uses suffix 56. "12.340" stays 12.340 in the statement. Between the box text and
        ' the written text, only white space, a plus sign, leading zeros and group separators are
        ' lost, and a trailing sign moves to the front.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000156.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001056.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001156.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001256.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001356.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001456.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001556.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001656.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001756.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001856.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001956.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 56;"
        ' DIV 57 uses suffix 57. The four key values are read again in each block, and nothing
        ' inside the function assigns them, so every block uses the same key.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000157.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001057.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001157.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001257.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001357.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001457.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001557.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001657.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001757.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001857.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001957.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 57;"
        ' DIV 58 uses suffix 58. "-1,000.25" under a comma-group culture parses to -1000.25 and is
        ' written as -1000.25.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000158.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001058.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001158.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001258.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001358.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001458.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001558.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001658.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001758.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001858.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001958.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 58;"
        ' DIV 59 uses suffix 59, the next to last block. Its key clause ends with AND DIV = 59 and
        ' is followed by the final block for DIV 60.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000159.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001059.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001159.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001259.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001359.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001459.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001559.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001659.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001759.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001859.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001959.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        SQL &= " AND DIV = 59;"
        ' DIV 60 uses suffix 60, the last row of boxes. No block exists for DIV 0 or for any DIV
        ' above 60, so rows with such DIV values are not touched by this text.
        SQL &= "UPDATE JISY08KF721 SET "
        SQL &= " J0001 = '" & cm.SanitizeSQL(J000160.Text) & "'"
        SQL &= ",J0010 = '" & cm.SanitizeSQL(J001060.Text) & "'"
        SQL &= ",J0011 =  " & (Decimal.Parse(J001160.Text)).ToString
        SQL &= ",J0012 =  " & (Decimal.Parse(J001260.Text)).ToString
        SQL &= ",J0013 =  " & (Decimal.Parse(J001360.Text)).ToString
        SQL &= ",J0014 =  " & (Decimal.Parse(J001460.Text)).ToString
        SQL &= ",J0015 =  " & (Decimal.Parse(J001560.Text)).ToString
        SQL &= ",J0016 =  " & (Decimal.Parse(J001660.Text)).ToString
        SQL &= ",J0017 =  " & (Decimal.Parse(J001760.Text)).ToString
        SQL &= ",J0018 =  " & (Decimal.Parse(J001860.Text)).ToString
        SQL &= ",J0019 =  " & (Decimal.Parse(J001960.Text)).ToString
        SQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   KBN = '" & gskbn1 & "'"
        ' The final semicolon leaves the text ending in ";", so another statement appended later
        ' needs no extra separator.
        SQL &= " AND DIV = 60;"

        ' Returns the text only; nothing here opens a connection or executes it.
        Return SQL
    End Function

#End Region

End Class
