' Builds, as one string, a batch of 28 UPDATE statements on table JISY08F211. Each statement
' writes one grid row of the page's text controls into the table row with a given DIV value.
' Controls are named by column plus a two-digit row number, so row nn supplies J0001nn and J0010nn
' as quoted text and J0011nn through J0019nn as parsed decimals. Every statement is keyed by the
' same gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values, plus a fixed HCD range and its own DIV. The
' statements are joined with semicolons and returned; the method runs nothing against the
' database, and it reads gupdchk(0) and gupdchk(1) for the first statement only.
Imports System.Data.SqlClient
Imports TALBETRA.MySession

Partial Public Class J08032F画
    Inherits System.Web.UI.Page

#Region " ｻｳﾝﾄﾞﾄﾗﾝｻﾞｸｼｮﾝ定義 "

    '''********************************************************
    ''' <summary>
    ''' ：SQLｱｯﾌﾟﾃﾞｰﾄ文
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    '''********************************************************
    Private Function Sql_Update_Set_01() As String

        ' str starts empty and grows by plain concatenation. Each statement closes with a
        ' semicolon so the next UPDATE can follow at once, giving 28 statements in DIV order 1–7,
        ' 10–16, 19–25, 28–34. Rows 01–07 use a DIV equal to their row number, rows 08–14 add 2,
        ' rows 15–21 add 4 and rows 22–28 add 6. For example, row 15 → 15 + 4 = DIV 19, and row 28
        ' → 28 + 6 = DIV 34.
        Dim str As String = ""

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 01 is written to DIV = 1. The two text columns J0001 and J0010 are passed
        ' through cm.SanitizeSQL, and this method then wraps the result in single quotes. The nine
        ' numeric columns that follow are written without quotes.
        str = str & " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' Each numeric cell goes through Decimal.Parse under the current culture, which accepts
        ' surrounding spaces, a leading sign and group separators. Under a culture with '.' for
        ' decimals and ',' for groups, " -1,200 " becomes -1200 and "12.50" keeps its scale and is
        ' written as 12.50. Blank text, letters or an exponent form such as "1e3" throw
        ' FormatException, which leaves the method, so no string is returned at all.
        str = str & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString
        ' J0019 is the last data column. Only this first statement also sets UPDCHK to gupdchk(0)
        ' and, in its WHERE, requires the stored UPDCHK to equal gupdchk(1). If the DIV = 1 row's
        ' UPDCHK differs from gupdchk(1), this one statement matches nothing, while the other 27
        ' have no UPDCHK condition and still match on their keys alone.
        str = str & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString
        ' 対象データ確認用・・・・・・・
        str = str & ",UPDCHK = '" & gupdchk(0) & "'"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' NENDO is compared with gﾈﾝﾄﾞ as quoted text. TCD and HCD are compared with
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ turned into text by ToString and written without quotes,
        ' so the SQL compares them as numbers.
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and also lie between 300 and 887, both ends included. If
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 250 or 900, every one of the 28 statements matches no row; 300 and 887
        ' themselves pass. The range test is repeated in every block, so changing it means editing
        ' all 28.
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        ' 対象データ確認用・・・・・・・
        str = str & " AND UPDCHK = '" & gupdchk(1) & "'"
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 1;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 02 is written to DIV = 2. This and every later statement repeat the first
        ' one's SET list and key conditions, but without the UPDCHK assignment and without the
        ' UPDCHK check.
        str = str & " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        ' The numbers are re-rendered with ToString rather than copied from the text box. As a
        ' result, leading zeros are dropped ("007" is written as 7) and group separators disappear
        ' ("1,000" is written as 1000).
        str = str & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' These key values are the same for all 28 statements and only DIV changes. The whole
        ' batch therefore works on a single gﾈﾝﾄﾞ / TCD / HCD key, one table row per division.
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 2;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 03 is written to DIV = 3. Cells are read in row order and, within a row, from
        ' J0001 to J0019. The first cell that fails to parse stops the method, so any later rows
        ' are never read.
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' An UPDATE whose WHERE matches no row is not an error in SQL; it only affects zero rows.
        ' If the table has no row for this key and DIV, that block changes nothing and no row is
        ' inserted in its place.
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 3;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 04 is written to DIV = 4. The column list is identical in every block. Adding
        ' or removing a column means editing all 28 blocks, and adding a grid row means a new
        ' block with its own control suffix and DIV.
        str = str & " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        ' Values beyond the decimal range, about ±7.9 × 10^28, make Decimal.Parse throw
        ' OverflowException. No narrower range, such as a non-negative limit, is checked here, so
        ' "-5" is written as -5.
        str = str & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString
        str = str & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString
        str = str & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString
        str = str & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString
        str = str & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString
        str = str & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString
        str = str & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString
        str = str & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString
        str = str & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 4;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 05 is written to DIV = 5. Because this method builds the SQL text from the
        ' page's control values, changing any control's ID in the markup also requires changing
        ' the reference here.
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' Each fragment begins with spaces or a comma, which keeps tokens apart once the pieces
        ' are joined. For example, the J0019 value followed by "  where NENDO" stays two tokens.
        ' Dropping a leading space would merge them.
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 5;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 06 is written to DIV = 6. Like every block after the first, its WHERE ends
        ' with the DIV test and a semicolon, which closes the statement before the next UPDATE is
        ' appended.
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' For example, if gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 450, this block's WHERE reads
        ' TCD = 13 and HCD = 450, with 450 also inside the 300–887 range.
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 6;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 07 is written to DIV = 7. This is the last row whose DIV equals its row
        ' number.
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' The key tests in this block are the same text as in the blocks above. Only the DIV
        ' literal two lines down tells the statements apart.
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 7;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 08 is written to DIV = 10, the first place where row number and DIV diverge
        ' (8 + 2). No statement in this batch writes DIV 8 or DIV 9.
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' The offset between row and DIV exists only in the literals after "AND DIV =" in each
        ' block. Renumbering controls or reordering blocks must keep each control suffix paired
        ' with its literal, or a row's values land in another division.
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 10;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 09 is written to DIV = 11 (9 + 2). A bad value in, say, J001509 throws after
        ' rows 01–08 have been read. Since nothing is executed here, none of them has been written
        ' either.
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 11;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 10 is written to DIV = 12 (10 + 2). The suffix is always two digits, so row
        ' 10 reads J000110 through J001910.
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' Same key as every other block. If the page-level key values are not set before this
        ' method runs, every statement carries the same wrong key.
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 12;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 11 is written to DIV = 13 (11 + 2).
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' No condition in this WHERE ties HCD to DIV. The HCD range applies equally to every
        ' division.
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 13;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 12 is written to DIV = 14 (12 + 2).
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 14;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 13 is written to DIV = 15 (13 + 2).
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 15;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 14 is written to DIV = 16 (14 + 2), the last row of the second group.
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 16;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 15 is written to DIV = 19 (15 + 4). No statement here writes DIV 17 or DIV
        ' 18, so the offset grows from 2 to 4 at this row.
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' The WHERE order is NENDO, TCD, HCD equality, the HCD range and DIV. Only the literal
        ' that closes it differs from the blocks before.
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 19;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 16 is written to DIV = 20 (16 + 4).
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 20;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 17 is written to DIV = 21 (17 + 4).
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 21;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 18 is written to DIV = 22 (18 + 4).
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 22;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 19 is written to DIV = 23 (19 + 4).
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 23;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 20 is written to DIV = 24 (20 + 4).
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 24;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 21 is written to DIV = 25 (21 + 4), the last row of the third group.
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 25;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 22 is written to DIV = 28 (22 + 6). No statement here writes DIV 26 or DIV
        ' 27, so the offset grows from 4 to 6 at this row.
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' With 28 statements sharing this key, the batch matches between 0 and 28 row updates,
        ' assuming at most one table row per key and DIV. The count depends on which divisions
        ' exist and, for DIV = 1, on UPDCHK.
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 28;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 23 is written to DIV = 29 (23 + 6).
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 29;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 24 is written to DIV = 30 (24 + 6).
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 30;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 25 is written to DIV = 31 (25 + 6).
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

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 31;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 26 is written to DIV = 32 (26 + 6).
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
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 32;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 27 is written to DIV = 33 (27 + 6).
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
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 33;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        'JISY08F211
        str = str & "UPDATE JISY08F211 SET "
        ' Screen row 28 is written to DIV = 34 (28 + 6), the final statement. The numeric cells
        ' here follow the same Decimal.Parse and ToString rules as every other row.
        str = str & " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        str = str & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        str = str & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString        '2013/04/23 修正
        str = str & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString        '2013/04/23 修正
        str = str & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString        '2013/04/23 修正
        str = str & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString        '2013/04/23 修正
        str = str & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString        '2013/04/23 修正
        str = str & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString        '2013/04/23 修正
        str = str & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString        '2013/04/23 修正
        str = str & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString        '2013/04/23 修正
        str = str & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString        '2013/04/23 修正

        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- START
        str = str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        str = str & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' After this block, DIV = 34 and its semicolon end the text. The string is returned
        ' unchanged, with no trailing statement, and running it is left to the caller.
        str = str & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '２次 ADD START 
        str = str & "  and   HCD between 300 and 887"
        '２次 ADD E N D
        'データ区分  2014/09/29 add for 機能改善要望№103 追加 -------------------------------- START
        str = str & " AND DIV = 34;"
        '　更新キー項目　2014/09/16 add --------------------------------------------------------------------- END

        Return str
    End Function

#End Region


    End Class
