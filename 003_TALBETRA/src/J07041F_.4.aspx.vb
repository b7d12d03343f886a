' Builds, from 36 rows of input boxes on the page, one text batch of 36 SQL UPDATE statements
' against JISY08F41, joined in DIV order from 1 to 36. Row NN of the form is read from the
' controls whose names end in NN, from J0001NN and J0010NN through J0011NN to J0019NN, and is
' written to the stored row with DIV = NN. Every statement is keyed by the same shared page values
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and the first statement also uses gupdchk, so all of
' these must be set before the call. Sql_Update_Set_01 only builds and returns the text; running
' it is left to the caller.
Partial Public Class J07041F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Produces the batch in a single pass of string concatenation, so statement k in the result is
    ''' always the one for DIV = k, and each statement ends with its own semicolon so the next
    ''' UPDATE can follow directly. All 324 numeric boxes are parsed during the build, so the method
    ''' either returns all 36 statements or throws part way and returns nothing; there is no partial
    ''' result.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' Starts empty and only ever grows by appending; nothing already appended is removed or
        ' reordered, so a block's position in this method is its position in the batch.
        Dim sqlc As String = ""
        ' The DIV = 1 statement is the only one of the 36 that writes UPDCHK and the only one
        ' whose WHERE clause tests UPDCHK; the other 35 blocks carry neither part.
        sqlc = sqlc & "UPDATE JISY08F41 SET "
        ' J0001 and J0010 are the two text columns of each row: their box values pass through
        ' cm.SanitizeSQL and are then wrapped in single quotes, so they reach SQL as string
        ' literals, unlike the nine numeric columns after them, which are written without quotes.
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000101.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001001.Text) & "'"
        ' Decimal.Parse with no style or culture argument uses the current culture and accepts
        ' surrounding white space, a leading sign, group separators and a decimal point; with a
        ' period as decimal point, " 1,250.50 " parses to 1250.50 and is appended as 1250.50. An
        ' empty or non-numeric box throws FormatException and a value beyond the Decimal range
        ' throws OverflowException, and either one ends the whole method.
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001101.Text).ToString
        ' Parsing and printing again rewrites the text rather than copying it: "007" goes out as
        ' 7, "-3" as -3 and "+4" as 4, while Decimal keeps trailing zeros after the point, so
        ' "2.00" goes out as 2.00 and not as 2.
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001201.Text).ToString
        ' Exponent forms are outside the default number style, so "1e3" throws FormatException
        ' instead of becoming 1000; Decimal also never prints exponent notation, so a very large
        ' valid entry is written out digit by digit.
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001301.Text).ToString
        ' A currency symbol, or parentheses around a negative amount, is outside the default
        ' number style as well, so a box holding either stops the build with FormatException.
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001401.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001501.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001601.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001701.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001801.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001901.Text).ToString
        ' The new UPDCHK value comes from gupdchk(0), while the WHERE clause below demands that
        ' the stored UPDCHK equal gupdchk(1). The DIV = 1 row is therefore changed only when its
        ' stored value still matches gupdchk(1), and in that case it ends up holding gupdchk(0).
        ' Both values are quoted, so they are compared and stored as strings.
        sqlc = sqlc & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as unquoted numbers
        ' produced by ToString. The range test adds a rule on HCD itself: with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 900
        ' the clause reads HCD = 900 and HCD between 001 and 887, which no row can satisfy, so
        ' nothing is updated. The literal 001 is a number equal to 1, so the accepted range is 1
        ' to 887 inclusive.
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        ' If the stored UPDCHK differs from gupdchk(1), this statement matches zero rows, which
        ' SQL reports as success and not as an error. The later statements do not test UPDCHK and
        ' still match by key and DIV alone.
        sqlc = sqlc & " AND UPDCHK = '" & gupdchk(1) & "'"
        ' DIV = 1 ties this statement to the boxes ending in 01; the semicolon closes it so the
        ' next UPDATE can be appended straight after.
        sqlc = sqlc & " AND DIV = 1;"

        ' From here on each block has the same shape: eleven SET assignments from the boxes ending
        ' in the block's row number, the shared key clause, and DIV equal to that row number, with
        ' no UPDCHK part.
        sqlc = sqlc & "UPDATE JISY08F41 SET "
        ' Every control in this block ends in 02 to match DIV = 2 below; changing a suffix without
        ' its DIV value, or the other way round, would write one row's boxes into another DIV.
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000102.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001002.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001102.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001202.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001302.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001402.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001502.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001602.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001702.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001802.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001902.Text).ToString
        ' All WHERE clauses read the same shared values within one call, so every statement in a
        ' batch targets the same NENDO, TCD and HCD, and the statements differ only in DIV.
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        ' Any column of JISY08F41 not named in SET keeps its value, including the stored UPDCHK of
        ' this row; only the eleven J columns of the matching row are rewritten.
        sqlc = sqlc & " AND DIV = 2;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000103.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001003.Text) & "'"
        ' Boxes are parsed in the order they appear here, row by row and column by column, so a
        ' bad value in J001103 is reached only after every numeric box of rows 01 and 02 has
        ' parsed. The FormatException message does not name the box that failed.
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001103.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001203.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001303.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001403.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001503.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001603.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001703.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001803.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001903.Text).ToString
        ' With gﾈﾝﾄﾞ holding N, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5, this line and the next
        ' append where NENDO = 'N' and TCD = 13 and HCD = 5 and HCD between 001 and 887 AND DIV =
        ' 3; the runs of extra spaces in the literals carry no meaning to SQL.
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 3;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        ' Text boxes are not parsed here. Of the eleven boxes in a row, only the nine numeric
        ' ones, J0011 to J0019, go through Decimal.Parse and can stop the build with a format
        ' error.
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000104.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001004.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001104.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001204.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001304.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001404.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001504.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001604.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001704.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001804.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001904.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 4;"

        ' An UPDATE changes only rows that already exist; if no row has this key and DIV = 5, the
        ' statement affects nothing and no row is added.
        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000105.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001005.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001105.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001205.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001305.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001405.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001505.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001605.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001705.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001805.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001905.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 5;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000106.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001006.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001106.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001206.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001306.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001406.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001506.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001606.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001706.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001806.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001906.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 6;"

        ' Over the whole method, 36 rows of eleven boxes are read, 396 controls in all: 72 text
        ' boxes and 324 numeric boxes, together with 36 key clauses and one UPDCHK test.
        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000107.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001007.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001107.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001207.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001307.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001407.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001507.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001607.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001707.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001807.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001907.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 7;"

        ' The batch holds no transaction statements of its own, so whether the 36 UPDATEs succeed
        ' or fail together depends on how the caller runs the returned string.
        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000108.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001008.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001108.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001208.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001308.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001408.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001508.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001608.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001708.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001808.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001908.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 8;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000109.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001009.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001109.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001209.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001309.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001409.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001509.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001609.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001709.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001809.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001909.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 9;"

        ' Suffixes stay two digits while DIV is written without padding: the boxes ending in 09
        ' fed DIV = 9, and from this row on the suffix and the DIV value read the same, so J000110
        ' belongs with DIV = 10.
        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000110.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001010.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001110.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001210.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001310.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001410.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001510.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001610.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001710.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001810.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001910.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 10;"

        ' SQL keywords match without regard to case, so the mix of where, and, AND and between in
        ' these clauses has no effect on the statement.
        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000111.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001011.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001111.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001211.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001311.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001411.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001511.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001611.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001711.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001811.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001911.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 11;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000112.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001012.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001112.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001212.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001312.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001412.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001512.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001612.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001712.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001812.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001912.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 12;"

        ' Every row is written whether or not its boxes were edited; a row whose values did not
        ' change is simply rewritten with the same values.
        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000113.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001013.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001113.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001213.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001313.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001413.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001513.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001613.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001713.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001813.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001913.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 13;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000114.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001014.Text) & "'"
        ' A negative entry is appended straight after the equals sign, so "-3" yields J0011 =  -3,
        ' which SQL reads as a negative literal.
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001114.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001214.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001314.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001414.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001514.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001614.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001714.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001814.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001914.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 14;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000115.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001015.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001115.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001215.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001315.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001415.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001515.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001615.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001715.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001815.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001915.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 15;"

        ' The blocks share no code, so a column added to one block's SET list is written only for
        ' that DIV; a change meant for every row has to be repeated in all 36 blocks.
        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000116.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001016.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001116.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001216.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001316.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001416.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001516.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001616.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001716.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001816.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001916.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 16;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000117.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001017.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001117.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001217.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001317.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001417.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001517.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001617.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001717.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001817.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001917.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        ' Each control is referenced here by name, so a box renamed on the page must also be
        ' renamed in this block.
        sqlc = sqlc & " AND DIV = 17;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000118.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001018.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001118.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001218.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001318.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001418.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001518.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001618.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001718.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001818.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001918.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 18;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000119.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001019.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001119.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001219.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001319.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001419.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001519.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001619.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001719.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001819.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001919.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 19;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000120.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001020.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001120.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001220.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001320.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001420.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001520.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001620.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001720.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001820.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001920.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        ' Each statement touches a different DIV, so no statement in the batch reads or depends on
        ' a value written by an earlier one, even though they run in DIV order.
        sqlc = sqlc & " AND DIV = 20;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000121.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001021.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001121.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001221.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001321.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001421.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001521.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001621.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001721.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001821.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001921.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        ' DIV is a bare number in the clause and is matched numerically; the blocks use only DIV 1
        ' to 36, never 0 or anything above 36.
        sqlc = sqlc & " AND DIV = 21;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000122.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001022.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001122.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001222.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001322.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001422.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001522.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001622.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001722.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001822.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001922.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 22;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000123.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001023.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001123.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001223.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001323.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001423.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001523.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001623.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001723.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001823.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001923.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        ' With every numeric box of row 23 holding 0, the SET list continues ,J0011 =  0,J0012 =
        ' 0 and so on through ,J0019 =  0, and a box holding 0.0 would go out as 0.0.
        sqlc = sqlc & " AND DIV = 23;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000124.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001024.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001124.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001224.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001324.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001424.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001524.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001624.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001724.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001824.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001924.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 24;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000125.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001025.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001125.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001225.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001325.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001425.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001525.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001625.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001725.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001825.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001925.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 25;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000126.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001026.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001126.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001226.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001326.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001426.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001526.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001626.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001726.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001826.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001926.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        ' A box holding only white space fails like an empty one: Decimal.Parse finds no digits
        ' and throws FormatException.
        sqlc = sqlc & " AND DIV = 26;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000127.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001027.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001127.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001227.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001327.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001427.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001527.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001627.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001727.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001827.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001927.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 27;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000128.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001028.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001128.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001228.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001328.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001428.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001528.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001628.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001728.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001828.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001928.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 28;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000129.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001029.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001129.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001229.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001329.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001429.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001529.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001629.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001729.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001829.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001929.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        ' With a period as decimal point, group separators are dropped on the way through: "1,000"
        ' is sent as 1000, so no comma reaches SQL inside this number, where it would otherwise
        ' split the assignment list.
        sqlc = sqlc & " AND DIV = 29;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000130.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001030.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001130.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001230.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001330.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001430.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001530.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001630.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001730.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001830.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001930.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 30;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000131.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001031.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001131.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001231.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001331.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001431.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001531.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001631.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001731.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001831.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001931.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 31;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000132.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001032.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001132.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001232.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001332.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001432.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001532.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001632.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001732.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001832.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001932.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        ' Numbers keep the scale that was typed: "5.5" and "5.50" are both valid but go out as 5.5
        ' and 5.50, which SQL compares as equal.
        sqlc = sqlc & " AND DIV = 32;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000133.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001033.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001133.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001233.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001333.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001433.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001533.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001633.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001733.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001833.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001933.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 33;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000134.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001034.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001134.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001234.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001334.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001434.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001534.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001634.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001734.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001834.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001934.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 34;"

        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000135.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001035.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001135.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001235.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001335.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001435.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001535.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001635.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001735.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001835.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001935.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        sqlc = sqlc & " AND DIV = 35;"

        ' Row 36 is the last row read. The boxes ending in 36 feed DIV = 36 and no higher suffix
        ' is used, so a row added to the form needs its own block here before its values are
        ' saved.
        sqlc = sqlc & "UPDATE JISY08F41 SET "
        sqlc = sqlc & " J0001 = '" & cm.SanitizeSQL(Me.J000136.Text) & "'"
        sqlc = sqlc & ",J0010 = '" & cm.SanitizeSQL(Me.J001036.Text) & "'"
        sqlc = sqlc & ",J0011 =  " & Decimal.Parse(Me.J001136.Text).ToString
        sqlc = sqlc & ",J0012 =  " & Decimal.Parse(Me.J001236.Text).ToString
        sqlc = sqlc & ",J0013 =  " & Decimal.Parse(Me.J001336.Text).ToString
        sqlc = sqlc & ",J0014 =  " & Decimal.Parse(Me.J001436.Text).ToString
        sqlc = sqlc & ",J0015 =  " & Decimal.Parse(Me.J001536.Text).ToString
        sqlc = sqlc & ",J0016 =  " & Decimal.Parse(Me.J001636.Text).ToString
        sqlc = sqlc & ",J0017 =  " & Decimal.Parse(Me.J001736.Text).ToString
        sqlc = sqlc & ",J0018 =  " & Decimal.Parse(Me.J001836.Text).ToString
        sqlc = sqlc & ",J0019 =  " & Decimal.Parse(Me.J001936.Text).ToString
        sqlc = sqlc & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   HCD between 001 and 887"
        ' This semicolon ends the batch, so the returned string always finishes with a semicolon
        ' after DIV = 36.
        sqlc = sqlc & " AND DIV = 36;"

        ' The result is never empty: no branch skips a row, so it always carries all 36
        ' statements, with the UPDCHK check only in the first.
        Return sqlc
    End Function

End Class
