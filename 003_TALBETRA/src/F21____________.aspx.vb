' Builds, as one string, a batch of 36 SQL UPDATE statements that write a 36-row grid of text
' boxes back into table JISY08F21E, one statement per DIV value from 1 to 36. Each row's controls
' share a two-digit suffix equal to its DIV number, and each statement sets J0001, J0010 and J0011
' through J0019. Every statement has the same WHERE key, built from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so those fields must be set before the call. Only the DIV = 1 statement also
' writes and checks the UPDCHK stamp held in gupdchk. Nothing runs against the database here; the
' caller receives the text and executes it.
Partial Public Class J07024F画
    Inherits System.Web.UI.Page

#Region "'作成メソッド"

    ''' <summary>
    ''' Returns the whole batch as a single string with each statement ending in a semicolon. The
    ''' result is built by concatenating fixed SQL fragments with the current text of the page's
    ''' controls, in order from DIV 1 to DIV 36. Every numeric box is parsed while the string is
    ''' built, so one empty or non-numeric entry anywhere in the grid throws before anything is
    ''' returned. The caller then gets no SQL at all, never a partial batch.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        ' Accumulator for the batch. It starts empty and only grows by appending, and the appends
        ' run in the order of the statements in the final text.
        Dim S文 As String = ""
        ' Start of the DIV = 1 statement, the only one of the 36 that also touches UPDCHK. The
        ' first two SET items come from text boxes and are quoted; the next nine are unquoted
        ' numbers.
        S文 = S文 + "UPDATE JISY08F21E SET "
        ' Text column: the box content goes through cm.SanitizeSQL and is then wrapped in single
        ' quotes, so it lands in the SQL as a string literal. The control name is the column name
        ' J0001 followed by the row suffix 01.
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000101.Text) + "'"
        ' Same handling as J0001, for the second text column of row 01. J0002 to J0009 never
        ' appear in any SET list, so this method leaves those columns unchanged on every row.
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001001.Text) + "'"
        ' Numeric column: Decimal.Parse turns the box text into a Decimal, and ToString writes it
        ' back unquoted. The round trip normalises the input: "1,234" parses to 1234 and is
        ' written as 1234, while "12.50" keeps its scale and is written as 12.50. An empty box
        ' throws FormatException, and a value beyond Decimal's range throws OverflowException.
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001101.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001201.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001301.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001401.Text).ToString()
        ' The nine numeric columns J0011 to J0019 read their boxes J0011nn to J0019nn in
        ' left-to-right order, so the first bad value in that order is the one whose exception
        ' surfaces.
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001501.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001601.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001701.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001801.Text).ToString()
        ' Last numeric column of row 01. Each later statement repeats these nine parses for its
        ' own suffix, which gives 324 parses in the whole batch.
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001901.Text).ToString()
        ' Writes the new stamp gupdchk(0) into the DIV = 1 row at the same time as the data. The
        ' WHERE clause further down compares the stored stamp against gupdchk(1), so the two array
        ' slots play different roles and must not be swapped.
        S文 = S文 + ",UPDCHK = '" + gupdchk(0) + "'"
        ' Row key shared by all 36 statements. NENDO is quoted as a string, while TCD and HCD are
        ' written without quotes, so whatever the fields' ToString yields is read as a numeric
        ' literal; a value of 13 becomes TCD = 13. The range test reads 001 and 299 as the numbers
        ' 1 and 299. An HCD of 150 passes it, but an HCD of 300 contradicts the range, and the
        ' statement then updates zero rows without any error.
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' Concurrency guard: the DIV = 1 row is changed only while its stored UPDCHK still equals
        ' gupdchk(1). If another save has already changed the stamp, this statement matches no row
        ' and leaves that row's data and stamp as they were. The guard applies to this statement
        ' alone; the other 35 carry no such condition.
        S文 = S文 + " AND UPDCHK = '" + gupdchk(1) + "'"
        ' Limits the first statement to the DIV = 1 row. The semicolon ends the statement, and the
        ' next fragment starts immediately after it with no space or newline in between.
        S文 = S文 + " AND DIV = 1;"

        ' Row 02 starts the repeated pattern: the same columns from controls ending in 02, the
        ' same key, DIV = 2, and no UPDCHK in either SET or WHERE. The stamp on rows 2 to 36 is
        ' therefore never written by this method.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000102.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001002.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001102.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001202.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001302.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001402.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001502.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001602.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001702.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001802.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001902.Text).ToString()
        ' Same key as the first statement without the stamp test. All statements address the same
        ' NENDO, TCD and HCD group and differ only in DIV, so each targets its own row(s) and the
        ' order of the statements does not change the outcome.
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' The DIV literal is typed by hand and must stay in step with the control suffix: here
        ' suffix 02 feeds DIV = 2.
        S文 = S文 + " AND DIV = 2;"

        ' Row 03 repeats the pattern with suffix 03.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000103.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001003.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001103.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001203.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001303.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001403.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001503.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001603.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001703.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001803.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001903.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' An UPDATE that finds no row with this key and DIV = 3 simply affects nothing; no
        ' statement in this batch inserts a missing row.
        S文 = S文 + " AND DIV = 3;"

        ' Row 04 values come from controls ending in 04. For example, J001104 feeds column J0011
        ' of the DIV = 4 row.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000104.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001004.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001104.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001204.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001304.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001404.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001504.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001604.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001704.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001804.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001904.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' Fourth row of the grid. A copy-paste edit that changes the suffixes but not this literal
        ' would write row 04's boxes onto a different DIV.
        S文 = S文 + " AND DIV = 4;"

        ' Row 05 begins; the quoted text columns again pass through cm.SanitizeSQL before being
        ' wrapped in quotes.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000105.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001005.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001105.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001205.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001305.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001405.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001505.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001605.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001705.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001805.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001905.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 5. The statements appear in ascending DIV order only because they were written
        ' that way; no step here depends on that order.
        S文 = S文 + " AND DIV = 5;"

        ' Row 06 begins with the same eleven SET items as every other row.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000106.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001006.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001106.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001206.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001306.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001406.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001506.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001606.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001706.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001806.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001906.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 6 closes the sixth statement with its semicolon.
        S文 = S文 + " AND DIV = 6;"

        ' Row 07. Because parsing happens while the string is assembled, a bad value here discards
        ' rows 01 to 06 already built, since the exception leaves the method before Return.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000107.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001007.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001107.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001207.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001307.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001407.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001507.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001607.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001707.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001807.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001907.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 7.
        S文 = S文 + " AND DIV = 7;"

        ' Row 08 begins; the numeric boxes below follow the usual rules of Decimal.Parse with the
        ' page's current culture.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000108.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001008.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001108.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001208.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001308.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001408.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001508.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001608.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001708.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001808.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001908.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 8.
        S文 = S文 + " AND DIV = 8;"

        ' Row 09, the last single-digit row; its controls still use a two-digit suffix, 09.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000109.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001009.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001109.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001209.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001309.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001409.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001509.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001609.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001709.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001809.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001909.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 9. The literal has no leading zero, unlike the control suffix.
        S文 = S文 + " AND DIV = 9;"

        ' Row 10: from here the suffix needs no padding, so J000110 reads as column J0001 plus
        ' suffix 10.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000110.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001010.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001110.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001210.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001310.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001410.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001510.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001610.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001710.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001810.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001910.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 10 matches the suffix 10 used just above.
        S文 = S文 + " AND DIV = 10;"

        ' Row 11 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000111.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001011.Text) + "'"
        ' A leading sign is accepted by the parse: "-5" is written as -5 and "+5" as 5, so the SQL
        ' reads J0011 = -5 or J0011 = 5.
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001111.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001211.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001311.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001411.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001511.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001611.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001711.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001811.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001911.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 11.
        S文 = S文 + " AND DIV = 11;"

        ' Row 12 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000112.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001012.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001112.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001212.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001312.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001412.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001512.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001612.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001712.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001812.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001912.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 12.
        S文 = S文 + " AND DIV = 12;"

        ' Row 13 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000113.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001013.Text) + "'"
        ' The Decimal round trip keeps trailing zeros: "3.0" is written as 3.0 and "0.10" as 0.10,
        ' not as 3 and 0.1.
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001113.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001213.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001313.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001413.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001513.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001613.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001713.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001813.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001913.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 13.
        S文 = S文 + " AND DIV = 13;"

        ' Row 14 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000114.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001014.Text) + "'"
        ' Leading and trailing spaces are allowed by the default number style, so " 42 " becomes
        ' 42 in the SQL.
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001114.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001214.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001314.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001414.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001514.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001614.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001714.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001814.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001914.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 14.
        S文 = S文 + " AND DIV = 14;"

        ' Row 15 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000115.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001015.Text) + "'"
        ' Parentheses and currency symbols are outside the default number style, so input such as
        ' "(5)" throws FormatException instead of being read as a negative number.
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001115.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001215.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001315.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001415.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001515.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001615.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001715.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001815.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001915.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 15.
        S文 = S文 + " AND DIV = 15;"

        ' Row 16 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000116.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001016.Text) + "'"
        ' Exponent notation is also outside the default number style, so "1E3" throws
        ' FormatException rather than becoming 1000.
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001116.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001216.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001316.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001416.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001516.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001616.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001716.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001816.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001916.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 16.
        S文 = S文 + " AND DIV = 16;"

        ' Row 17 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000117.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001017.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001117.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001217.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001317.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001417.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001517.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001617.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001717.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001817.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001917.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 17.
        S文 = S文 + " AND DIV = 17;"

        ' Row 18, the halfway point of the 36 rows.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000118.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001018.Text) + "'"
        ' Which characters count as the decimal point and the group separator comes from the
        ' current culture, both when parsing and when ToString writes the value back.
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001118.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001218.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001318.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001418.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001518.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001618.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001718.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001818.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001918.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 18.
        S文 = S文 + " AND DIV = 18;"

        ' Row 19 begins; the text columns again go through cm.SanitizeSQL and single quotes.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000119.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001019.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001119.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001219.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001319.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001419.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001519.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001619.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001719.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001819.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001919.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 19.
        S文 = S文 + " AND DIV = 19;"

        ' Row 20 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000120.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001020.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001120.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001220.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001320.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001420.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001520.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001620.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001720.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001820.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001920.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 20.
        S文 = S文 + " AND DIV = 20;"

        ' Row 21 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000121.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001021.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001121.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001221.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001321.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001421.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001521.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001621.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001721.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001821.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001921.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 21.
        S文 = S文 + " AND DIV = 21;"

        ' Row 22 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000122.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001022.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001122.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001222.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001322.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001422.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001522.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001622.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001722.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001822.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001922.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 22.
        S文 = S文 + " AND DIV = 22;"

        ' Row 23 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000123.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001023.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001123.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001223.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001323.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001423.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001523.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001623.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001723.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001823.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001923.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 23.
        S文 = S文 + " AND DIV = 23;"

        ' Row 24 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000124.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001024.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001124.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001224.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001324.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001424.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001524.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001624.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001724.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001824.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001924.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 24.
        S文 = S文 + " AND DIV = 24;"

        ' Row 25 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000125.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001025.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001125.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001225.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001325.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001425.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001525.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001625.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001725.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001825.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001925.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 25.
        S文 = S文 + " AND DIV = 25;"

        ' Row 26 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000126.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001026.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001126.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001226.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001326.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001426.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001526.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001626.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001726.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001826.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001926.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 26.
        S文 = S文 + " AND DIV = 26;"

        ' Row 27 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000127.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001027.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001127.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001227.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001327.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001427.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001527.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001627.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001727.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001827.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001927.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 27.
        S文 = S文 + " AND DIV = 27;"

        ' Row 28 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000128.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001028.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001128.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001228.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001328.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001428.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001528.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001628.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001728.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001828.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001928.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 28.
        S文 = S文 + " AND DIV = 28;"

        ' Row 29 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000129.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001029.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001129.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001229.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001329.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001429.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001529.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001629.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001729.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001829.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001929.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 29.
        S文 = S文 + " AND DIV = 29;"

        ' Row 30 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000130.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001030.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001130.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001230.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001330.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001430.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001530.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001630.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001730.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001830.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001930.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 30.
        S文 = S文 + " AND DIV = 30;"

        ' Row 31 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000131.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001031.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001131.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001231.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001331.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001431.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001531.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001631.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001731.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001831.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001931.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 31.
        S文 = S文 + " AND DIV = 31;"

        ' Row 32 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000132.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001032.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001132.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001232.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001332.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001432.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001532.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001632.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001732.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001832.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001932.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 32.
        S文 = S文 + " AND DIV = 32;"

        ' Row 33 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000133.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001033.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001133.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001233.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001333.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001433.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001533.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001633.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001733.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001833.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001933.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 33.
        S文 = S文 + " AND DIV = 33;"

        ' Row 34 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000134.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001034.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001134.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001234.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001334.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001434.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001534.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001634.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001734.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001834.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001934.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 34.
        S文 = S文 + " AND DIV = 34;"

        ' Row 35 begins.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000135.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001035.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001135.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001235.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001335.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001435.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001535.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001635.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001735.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001835.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001935.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 35.
        S文 = S文 + " AND DIV = 35;"

        ' Row 36, the last row; it must stay in step with the grid, because no loop or count
        ' drives these statements, and a 37th row would need its own hand-written block.
        S文 = S文 + "UPDATE JISY08F21E SET "
        S文 = S文 + " J0001 = '" + cm.SanitizeSQL(J000136.Text) + "'"
        S文 = S文 + ",J0010 = '" + cm.SanitizeSQL(J001036.Text) + "'"
        S文 = S文 + ",J0011 =  " + Decimal.Parse(J001136.Text).ToString()
        S文 = S文 + ",J0012 =  " + Decimal.Parse(J001236.Text).ToString()
        S文 = S文 + ",J0013 =  " + Decimal.Parse(J001336.Text).ToString()
        S文 = S文 + ",J0014 =  " + Decimal.Parse(J001436.Text).ToString()
        S文 = S文 + ",J0015 =  " + Decimal.Parse(J001536.Text).ToString()
        S文 = S文 + ",J0016 =  " + Decimal.Parse(J001636.Text).ToString()
        S文 = S文 + ",J0017 =  " + Decimal.Parse(J001736.Text).ToString()
        S文 = S文 + ",J0018 =  " + Decimal.Parse(J001836.Text).ToString()
        S文 = S文 + ",J0019 =  " + Decimal.Parse(J001936.Text).ToString()
        S文 = S文 + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                  + "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  + "  and   HCD between 001 and 299"
        ' DIV = 36 ends the final statement, and the batch ends with its semicolon.
        S文 = S文 + " AND DIV = 36;"

        ' Returns the full batch of 36 semicolon-terminated statements. This method never opens a
        ' connection, so whether the stamp check succeeded can only be seen when the caller
        ' executes the text.
        Return S文
    End Function

#End Region


End Class
