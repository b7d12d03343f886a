' Builds one text batch of 36 UPDATE statements against JISY08F41C, one for each DIV value from 1
' to 36, from the page's 36 rows of input controls. Each row supplies eleven values: two text
' columns, whose input passes through cm.SanitizeSQL and is wrapped in single quotes, and nine
' numeric columns, which go through Decimal.Parse so that only text that parses as a number
' reaches the SQL. Every statement uses the same key, read from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so those values must be set before Sql_Update_Set_01 is called. Only the DIV 1
' statement also writes UPDCHK and tests it through gupdchk. The function returns the text without
' running it.
Option Strict Off

Imports System.Data.SqlClient

Partial Public Class J07043F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' データ更新用UPDATE JISY08F41C
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' The result is built by appending to a single string, and nothing is sent to the database
        ' here. If any Decimal.Parse below throws, the function leaves through that exception and
        ' returns no partial text, so one bad box in any of the 36 rows stops the whole batch from
        ' being built.
        Dim ret As String = ""

        '↓↓↓2016.07.21 特定の項目がデータを取得できていない不具合を修正 ADD START
        ret += "UPDATE JISY08F41C SET "
        ' J0001 and J0010 are the only values placed between single quotes. Their text passes
        ' through cm.SanitizeSQL first, and whatever that call returns is inserted verbatim
        ' between the quotes.
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000101.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001001.Text) & "'"
        ' Numeric columns are written without quotes. Decimal.Parse with no culture or style
        ' argument uses the current culture and NumberStyles.Number, so surrounding spaces, a
        ' leading or trailing sign and group separators are accepted. For example, ' 1,234.50 '
        ' becomes the decimal 1234.50 and is written back as 1234.50, keeping its two decimal
        ' places. Empty text, letters, a currency sign or an exponent raise FormatException, and a
        ' value beyond the decimal range raises OverflowException.
        ret += ",J0011 =  " & Decimal.Parse(Me.J001101.Text).ToString
        ' Leading zeros do not survive the round trip. A box holding 007 parses to 7 and appears
        ' as 7 in the statement.
        ret += ",J0012 =  " & Decimal.Parse(Me.J001201.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001301.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001401.Text).ToString
        ' The nine numeric columns share one pattern, so a change to how numbers are formatted
        ' must be made on each of these lines in all 36 blocks.
        ret += ",J0015 =  " & Decimal.Parse(Me.J001501.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001601.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001701.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001801.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001901.Text).ToString
        ' Only the DIV 1 statement assigns UPDCHK. It sets the column to gupdchk(0), and the WHERE
        ' below requires the stored value to equal gupdchk(1). Both elements are placed between
        ' single quotes as text.
        ret += ",UPDCHK = '" & gupdchk(0) & "'"
        ' The key is the same in all 36 statements. NENDO is compared as a quoted string. TCD and
        ' HCD are appended unquoted, so whatever their ToString yields is read by the database as
        ' a bare token, for example TCD = 13.
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' HCD is matched twice, by equality with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and by the range on the next line,
        ' and both conditions must hold. With an HCD of 150 the rows qualify. With an HCD of 300,
        ' every one of the 36 statements matches zero rows and the batch changes nothing.
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The literal 001 is read as the number 1, so the range is 1 to 299 inclusive, and the
        ' leading zeros have no effect on the comparison.
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ' This UPDCHK condition belongs to the DIV 1 statement alone. If the stored value differs
        ' from gupdchk(1), the DIV 1 rows are left untouched, while the DIV 2 to 36 statements,
        ' which carry no such condition, still match by key alone.
        ret += " AND UPDCHK = '" & gupdchk(1) & "'"
        ' Each statement ends with a semicolon, and the next UPDATE follows immediately with no
        ' space or line break. The returned text is therefore one continuous batch, separated only
        ' by these terminators.
        ret += " AND DIV = 1;"

        ' From DIV 2 onward, every statement has the shape of the first but neither sets UPDCHK
        ' nor filters on it. The statements differ from one another only in the control suffix and
        ' the DIV literal.
        ret += "UPDATE JISY08F41C SET "
        ' Row 2 reads the controls ending in 02. J000202 does not exist here, because the suffix
        ' follows the full column name J0001, giving J000102.
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000102.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001002.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001102.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001202.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001302.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001402.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001502.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001602.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001702.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001802.Text).ToString
        ' J0019 is the last assignment, so it has no trailing comma. A column added after it needs
        ' its own leading comma, as each assignment from J0010 onward has.
        ret += ",J0019 =  " & Decimal.Parse(Me.J001902.Text).ToString
        ' The WHERE text is repeated verbatim in every block. A change to the key, such as adding
        ' a column to it, has to be made in all 36 copies for every row to be addressed the same
        ' way.
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ' DIV is written here as a bare integer that matches the control suffix 02. The pairing is
        ' kept only by the text of each block, so a block whose suffix and DIV disagree would
        ' write one row's inputs into another row.
        ret += " AND DIV = 2;"

        ' For row 3, J000103 and J001003 give the two text columns, and J001103 through J001903
        ' give the nine numeric columns, all written to the rows with DIV 3.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000103.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001003.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001103.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001203.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001303.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001403.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001503.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001603.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001703.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001803.Text).ToString
        ' Like every numeric box, J001903 must contain parsable text even when the value is meant
        ' to be zero. An empty box throws rather than being treated as 0.
        ret += ",J0019 =  " & Decimal.Parse(Me.J001903.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 3;"

        ' As a worked case, if J001104 holds -12.5, Decimal.Parse returns -12.5 and the statement
        ' contains J0011 =  -12.5. If it holds 12.5-, the trailing sign is also accepted and
        ' produces the same text.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000104.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001004.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001104.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001204.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001304.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001404.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001504.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001604.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001704.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001804.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001904.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 4;"

        ' Ten of the eleven columns set here are consecutive, J0010 to J0019, while J0001 stands
        ' apart. None of the 36 statements sets any column from J0002 to J0009.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000105.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001005.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001105.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001205.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001305.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001405.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001505.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001605.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001705.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001805.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001905.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 5;"

        ' Each statement updates every row that carries this key and DIV 6. If several rows share
        ' them, all receive the same values. If none exists, nothing is inserted, since the batch
        ' contains only UPDATE statements.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000106.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001006.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001106.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001206.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001306.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001406.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001506.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001606.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001706.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001806.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001906.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 6;"

        ' The boxes are read at the moment of the call. Any later change the page makes to these
        ' controls is not reflected in the text already returned.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000107.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001007.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001107.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001207.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001307.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001407.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001507.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001607.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001707.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001807.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001907.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 7;"

        ' Parsing happens control by control in the order written: row 1 before row 2, and J0011
        ' before J0012 within a row. When several boxes are invalid, the first one reached in that
        ' order determines which exception is raised.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000108.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001008.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001108.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001208.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001308.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001408.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001508.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001608.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001708.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001808.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001908.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 8;"

        ' J0001 and J0010 are never passed to Decimal.Parse, so text in those boxes that is not a
        ' number is not rejected by this function's own code.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000109.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001009.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001109.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001209.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001309.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001409.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001509.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001609.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001709.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001809.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001909.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 9;"

        ' From DIV 10 onward, the DIV literal and the control suffix are both two digits. For DIV
        ' 1 to 9, the suffix carries a leading zero, such as 09, that the DIV literal does not.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000110.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001010.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001110.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001210.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001310.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001410.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001510.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001610.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001710.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001810.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001910.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 10;"

        ' As an example for this row, with J001111 holding 3 and J001211 holding 0.0, the text
        ' reads ,J0011 =  3,J0012 =  0.0, because the decimal keeps the single decimal place of
        ' 0.0.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000111.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001011.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001111.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001211.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001311.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001411.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001511.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001611.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001711.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001811.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001911.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 11;"

        ' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read again for each of the 36 statements.
        ' Nothing in this function changes them, so all 36 statements address the same key.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000112.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001012.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001112.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001212.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001312.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001412.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001512.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001612.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001712.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001812.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001912.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 12;"

        ' With Option Strict Off, the & operator converts each operand to text. The explicit
        ' ToString on the parsed decimals yields the same current-culture text that & would
        ' produce from the decimal directly.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000113.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001013.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001113.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001213.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001313.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001413.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001513.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001613.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001713.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001813.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001913.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 13;"

        ' A complete build holds 36 statements with 11 assignments each. That means 396
        ' assignments in total, with Decimal.Parse called 324 times and cm.SanitizeSQL called 72
        ' times.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000114.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001014.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001114.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001214.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001314.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001414.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001514.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001614.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001714.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001814.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001914.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 14;"

        ' Every control named in rows 01 to 36 must exist on the page. These are early-bound
        ' members reached through Me, so removing or renaming one stops the class from compiling
        ' rather than failing at run time.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000115.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001015.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001115.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001215.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001315.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001415.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001515.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001615.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001715.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001815.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001915.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 15;"

        ' Extra spaces inside the fragments, such as the double space after each equals sign, are
        ' ignored by the SQL parser. What matters is the comma before each column after the first
        ' and the quotes around the two text columns.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000116.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001016.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001116.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001216.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001316.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001416.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001516.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001616.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001716.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001816.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001916.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 16;"

        ' All rows go to the same table, JISY08F41C. Within the shared key, DIV is the only
        ' condition that differs from one statement to the next.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000117.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001017.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001117.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001217.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001317.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001417.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001517.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001617.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001717.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001817.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001917.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 17;"

        ' A thousands-separated entry such as 2,500 in J001118 becomes 2500 in the SQL, so no
        ' comma from user input appears among the numeric assignments.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000118.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001018.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001118.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001218.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001318.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001418.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001518.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001618.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001718.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001818.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001918.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 18;"

        ' The blocks are independent of each other. Deleting one drops exactly that DIV's update
        ' and leaves the text of the others unchanged, since no block refers to anything another
        ' block writes.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000119.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001019.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001119.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001219.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001319.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001419.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001519.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001619.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001719.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001819.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001919.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 19;"

        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000120.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001020.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001120.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001220.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001320.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001420.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001520.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001620.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001720.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001820.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001920.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 20;"

        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000121.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001021.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001121.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001221.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001321.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001421.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001521.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001621.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001721.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001821.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001921.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 21;"

        ' Values are written exactly as parsed, with no rounding or scaling in this code. Any
        ' limit on digits or decimal places is not applied here.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000122.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001022.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001122.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001222.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001322.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001422.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001522.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001622.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001722.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001822.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001922.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 22;"

        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000123.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001023.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001123.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001223.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001323.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001423.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001523.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001623.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001723.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001823.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001923.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 23;"

        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000124.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001024.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001124.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001224.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001324.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001424.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001524.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001624.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001724.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001824.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001924.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 24;"

        ' Every statement sets all eleven columns from the boxes, so a row the user left unchanged
        ' is still written back with the values its controls currently show.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000125.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001025.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001125.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001225.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001325.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001425.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001525.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001625.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001725.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001825.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001925.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 25;"

        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000126.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001026.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001126.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001226.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001326.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001426.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001526.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001626.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001726.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001826.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001926.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 26;"

        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000127.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001027.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001127.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001227.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001327.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001427.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001527.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001627.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001727.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001827.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001927.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 27;"

        ' Decimal.Parse accepts white space before and after the number, so a box holding  8  with
        ' spaces yields 8 in the SQL.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000128.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001028.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001128.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001228.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001328.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001428.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001528.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001628.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001728.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001828.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001928.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 28;"

        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000129.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001029.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001129.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001229.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001329.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001429.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001529.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001629.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001729.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001829.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001929.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 29;"

        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000130.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001030.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001130.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001230.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001330.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001430.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001530.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001630.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001730.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001830.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001930.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 30;"

        ' The HCD range test is appended to each statement separately rather than shared. Because
        ' HCD comes from the same value every time, the test gives the same outcome in all 36
        ' statements.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000131.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001031.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001131.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001231.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001331.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001431.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001531.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001631.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001731.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001831.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001931.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 31;"

        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000132.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001032.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001132.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001232.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001332.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001432.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001532.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001632.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001732.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001832.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001932.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 32;"

        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000133.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001033.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001133.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001233.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001333.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001433.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001533.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001633.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001733.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001833.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001933.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 33;"

        ' Row 34 follows the same pairing: the controls ending in 34 feed DIV 34, under the same
        ' key and HCD range as every other row.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000134.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001034.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001134.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001234.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001334.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001434.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001534.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001634.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001734.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001834.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001934.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 34;"

        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000135.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001035.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001135.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001235.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001335.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001435.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001535.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001635.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001735.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001835.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001935.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 35;"

        ' DIV 36 is the last statement. Its semicolon ends the batch, and no further text follows
        ' it.
        ret += "UPDATE JISY08F41C SET "
        ret += " J0001 = '" & cm.SanitizeSQL(Me.J000136.Text) & "'"
        ret += ",J0010 = '" & cm.SanitizeSQL(Me.J001036.Text) & "'"
        ret += ",J0011 =  " & Decimal.Parse(Me.J001136.Text).ToString
        ret += ",J0012 =  " & Decimal.Parse(Me.J001236.Text).ToString
        ret += ",J0013 =  " & Decimal.Parse(Me.J001336.Text).ToString
        ret += ",J0014 =  " & Decimal.Parse(Me.J001436.Text).ToString
        ret += ",J0015 =  " & Decimal.Parse(Me.J001536.Text).ToString
        ret += ",J0016 =  " & Decimal.Parse(Me.J001636.Text).ToString
        ret += ",J0017 =  " & Decimal.Parse(Me.J001736.Text).ToString
        ret += ",J0018 =  " & Decimal.Parse(Me.J001836.Text).ToString
        ret += ",J0019 =  " & Decimal.Parse(Me.J001936.Text).ToString
        ret += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ret += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ret += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ret += "  and   HCD between 001 and 299" ' CHANGED 2016.08.08 gMODEの場合km滞納、債権のみで絞ってるのでkkmが0のデータも入ってしまう
        ret += " AND DIV = 36;"

        ' The batch text is returned as built. Running it, and deciding what to do when a
        ' statement affects no rows, happens wherever this string is used.
        Return ret
    End Function


End Class
