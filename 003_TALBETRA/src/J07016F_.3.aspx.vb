' Builds one text holding sixty SQL UPDATE statements for table JISY08F11B, one for each DIV value
' from 1 to 60. The values come from the page's text boxes and, for twelve rows, from its check
' boxes. Every statement uses the same key of NENDO, TCD and HCD, taken from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and limits HCD to 1 through 299. The statements differ only in DIV and in
' which controls feed them. Only the DIV 1 statement writes and tests UPDCHK, using the two
' entries of gupdchk. The method executes nothing; it returns the batch, or throws before
' returning if any numeric box fails to parse.
Imports TALBETRA.cm

Partial Public Class J07016F画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' 登録時の更新SQL【事業概況報告】
    ''' </summary>
    ''' <returns>Update SQL</returns>
    Private Function Sql_Update_Set_01() As String
        ' The whole batch grows in this one local string and is handed back only at the end. A
        ' failure on any row therefore leaves the caller with no partial text.
        Dim s01update As String = ""

        ' Statement for DIV 1. Every later fragment is joined with &, so the right side of each +=
        ' is already a String and += concatenates. Writing a number with + instead could make VB
        ' attempt numeric addition rather than text joining.
        s01update &= "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000101.Text) & "'"        '10文字(和文)
        ' J0001 and J0010 are the only text columns. Each box goes through SanitizeSQL and its
        ' result sits between single quotes. The first SET item has no leading comma and every
        ' later item starts with one, so a new column must be added with a leading comma somewhere
        ' before the where fragment.
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001001.Text) & "'"        '6文字(和文)
        ' Decimal.Parse with no style argument accepts surrounding spaces, a leading or trailing
        ' sign, one decimal point and group separators. For example " 1,234.50 " becomes 1234.50.
        ' It is written without quotes, so the column receives a numeric literal.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001101.Text).ToString()   '7.2バイト
        ' An empty box or text such as "abc" makes Decimal.Parse throw FormatException. The
        ' exception leaves the method at once, so one bad box among the six hundred numeric boxes
        ' stops the whole batch, not just its own row.
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001201.Text).ToString()   '7.2バイト
        ' Decimal keeps the scale it was parsed with, and ToString writes that scale back. "3.10"
        ' gives 3.10, "3" gives 3 and "0.500" gives 0.500, so the digits after the point reach the
        ' SQL as typed.
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001301.Text).ToString()   '7.2バイト
        ' J0161 is listed between J0013 and J0014; the order of a SET list has no effect on the
        ' result. The last two digits of each control name select the row: J016101 feeds DIV 1,
        ' J016102 feeds DIV 2, and so on up to J016160 for DIV 60.
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016101.Text).ToString()   '7.2バイト
        ' Parse and ToString both use the current thread culture. The separators accepted in the
        ' box and the decimal separator written into the SQL text therefore come from the same
        ' setting.
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001401.Text).ToString()   '7.2バイト
        ' A trailing sign is accepted as well. "5-" parses to -5 and is written as -5, and "-2.5"
        ' stays -2.5, so negative values pass straight into the statement.
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001501.Text).ToString()   '7.2バイト
        ' Forms outside the default number style are rejected with FormatException. Exponent
        ' notation such as "1E3", a value in parentheses such as "(5)" and a currency symbol all
        ' stop the build here.
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001601.Text).ToString()   '7.2バイト
        ' A number beyond the range of Decimal, about 7.9 times ten to the 28th, makes
        ' Decimal.Parse throw OverflowException. That ends the method in the same way as a format
        ' error.
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001701.Text).ToString()   '7.2バイト
        ' Leading zeros and a plus sign disappear in the round trip: "007" becomes 7 and "+0.5"
        ' becomes 0.5.
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001801.Text).ToString()   '7.2バイト
        ' After the two text columns, the ten numeric columns end here. DIV 1 is the only row that
        ' then adds UPDCHK to its SET list.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001901.Text).ToString()   '7.2バイト

        ' UPDCHK is written only by the DIV 1 statement; the other fifty-nine statements leave
        ' that column as it is.
        s01update += ",UPDCHK" & " = " & "'"
        ' gupdchk(0) is the value UPDCHK receives. It goes between the quotes as it is, without
        ' the SanitizeSQL pass that J0001 and J0010 get.
        s01update += Me.gupdchk(0)
        ' The closing quote ends the SET list. The where fragment below starts with spaces so that
        ' the keyword stays apart from the quote.
        s01update += "'"
        ' NENDO is compared with a quoted literal, so gﾈﾝﾄﾞ is matched as text. These key
        ' conditions are repeated in all sixty statements, so every statement aims at the same key
        ' and differs only in DIV.
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ' TCD and HCD are written without quotes. The database reads whatever ToString produces as
        ' a bare value, so that text must form a valid literal or the batch fails to parse.
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' HCD is tested twice. This equality picks the key, and the range line below adds a second
        ' condition that the same value must also meet.
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The literal 001 is the number 1, and BETWEEN includes both ends, so HCD values 1 and 299
        ' match. With HCD 300 the equality holds but the range fails, so the statement matches no
        ' row. Every statement repeats this range, so such a key makes the whole batch change
        ' nothing.
        s01update += "  and   HCD between 001 and 299"
        '---------------------------------------------------------------------------------------
        '見直し提案№34-2_最新の対応 start →必ずこの行へ入れてください
        '---------------------------------------------------------------------------------------
        s01update += " AND UPDCHK = '" & Me.gupdchk(1) & "'"
        '---------------------------------------------------------------------------------------
        '見直し提案№34-2_最新の対応 end
        '---------------------------------------------------------------------------------------

        s01update += " AND DIV = 1;"

        ' Each statement ends in a semicolon and the next begins at once with UPDATE, so the
        ' returned text is a multi-statement batch. Each statement names a different DIV, so no
        ' row can be matched by two of them, and their order does not change the outcome.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000102.Text) & "'"        '10文字(和文)
        ' Row 2 reads J000102 and J001002 for its text columns. Swapping a suffix here would write
        ' one row's entry into another row.
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001002.Text) & "'"        '6文字(和文)
        ' Worked case for DIV 2: "12.75" in J001102 becomes J0011 = 12.75 on the row whose DIV is
        ' 2.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001102.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001202.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001302.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016102.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001402.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001502.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001602.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001702.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001802.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001902.Text).ToString()   '7.2バイト

        ' Row 2 has no UPDCHK test of its own. When the DIV = 1 check fails, Data_Update rejects
        ' the whole save, this row included.
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ' These three conditions and the HCD range are copied unchanged into every statement. A
        ' change to the key or the range must be made in all sixty places, or the rows would be
        ' filtered differently.
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' DIV is unquoted and compared as a number. Statement N uses DIV = N, with N running from
        ' 1 to 60 in order.
        s01update += " AND DIV = 2;"

        ' From here on, every statement follows the same template: two quoted text columns, ten
        ' parsed numeric columns, the shared key and range, then the DIV number. The control names
        ' end in the row's two-digit number, here 03.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000103.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001003.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001103.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001203.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001303.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016103.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001403.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001503.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001603.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001703.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001803.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001903.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' Each block's DIV number must match its control suffix. A copied block left at DIV = 3
        ' would overwrite the DIV 3 row a second time with other boxes' values and leave the
        ' intended row unchanged.
        s01update += " AND DIV = 3;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000104.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001004.Text) & "'"        '6文字(和文)
        ' Group separators are dropped. Where the group separator is a comma, "1,000" in J001104
        ' gives J0011 = 1000 on the DIV 4 row.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001104.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001204.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001304.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016104.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001404.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001504.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001604.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001704.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001804.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001904.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' DIV 4 ends the fourth statement. Nothing between statements is conditional, so all sixty
        ' are always appended once parsing succeeds.
        s01update += " AND DIV = 4;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000105.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001005.Text) & "'"        '6文字(和文)
        ' Spaces around the number are trimmed by the parse. " 42 " in J001105 writes J0011 = 42
        ' on the DIV 5 row.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001105.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001205.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001305.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016105.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001405.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001505.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001605.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001705.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001805.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001905.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' Statement for DIV 5 closes here. Its where fragment begins with two spaces, which keeps
        ' the last SET value and the keyword apart in the joined text.
        s01update += " AND DIV = 5;"

        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000106.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001006.Text) & "'"       '6文字(和文)
        ' A blank box is not read as zero. If J001106 is left empty, Decimal.Parse throws, so
        ' every numeric box, on DIV 6 as on every other row, must hold a number, "0" included,
        ' before this method is called.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001106.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001206.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001306.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016106.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001406.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001506.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001606.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001706.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001806.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001906.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 6;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000107.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001007.Text) & "'"       '6文字(和文)
        ' A leading point is accepted. ".5" in J001107 becomes 0.5 on the DIV 7 row, because
        ' Decimal.ToString writes the zero before the point.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001107.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001207.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001307.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016107.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001407.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001507.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001607.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001707.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001807.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001907.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 7;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000108.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001008.Text) & "'"       '6文字(和文)
        ' Text with two decimal points, such as "1.2.3" in J001108, fails the parse. The method
        ' then returns no statement for any row.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001108.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001208.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001308.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016108.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001408.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001508.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001608.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001708.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001808.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001908.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 8;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000109.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001009.Text) & "'"        '6文字(和文)
        ' The parse does not check where group separators stand. With a comma as group separator,
        ' "12,34" in J001109 becomes 1234 on the DIV 9 row.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001109.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001209.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001309.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016109.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001409.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001509.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001609.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001709.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001809.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001909.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' DIV 9 is the last row with a leading zero in its control suffix, from J000109 to
        ' J001909.
        s01update += " AND DIV = 9;"
        ' DIV 10 is the first row whose suffix has no leading zero, J000110 through J001910.
        ' Suffix and DIV number line up from 01 to 60 without gaps.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000110.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001010.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001110.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001210.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001310.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016110.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001410.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001510.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001610.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001710.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001810.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001910.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 10;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000111.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001011.Text) & "'"        '6文字(和文)
        ' A sign with surrounding spaces still parses. " -100 " in J001111 writes J0011 = -100 on
        ' the DIV 11 row.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001111.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001211.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001311.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016111.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001411.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001511.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001611.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001711.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001811.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001911.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 11;"
        ' DIV 12 is the last row before the first 入力フラグ rows. Its SET list, like those of DIV 2
        ' through 12, holds exactly the twelve J columns.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000112.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001012.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001112.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001212.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001312.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016112.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001412.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001512.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001612.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001712.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001812.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001912.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 12;"
        ' DIV 13 is the first row whose statement also carries a check-box value.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000113.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001013.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001113.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001213.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001313.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016113.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001413.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001513.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001613.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001713.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001813.Text).ToString()   '7.2バイト
        ' After J0019, DIV 13 adds 入力フラグ. The If yields 0 when 入力13 is unchecked and 1 when it is
        ' checked, and & turns that Integer into a digit. The SET list therefore ends in ",入力フラグ =
        ' 0" or ",入力フラグ = 1".
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001913.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力13.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        ' Statements without the flag item leave 入力フラグ unchanged on their rows. Only DIV 13, 14,
        ' 15, 28, 29, 30, 43, 44, 45, 58, 59 and 60 set it, which are the last three rows of each
        ' run of fifteen.
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 13;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000114.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001014.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001114.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001214.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001314.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016114.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001414.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001514.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001614.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001714.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001814.Text).ToString()   '7.2バイト
        ' DIV 14 sets the flag from 入力14 in the same way. An unchecked box writes 0 rather than
        ' leaving the column alone, so each save replaces whatever flag the row held.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001914.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力14.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 14;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000115.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001015.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001115.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001215.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001315.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016115.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001415.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001515.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001615.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001715.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001815.Text).ToString()   '7.2バイト
        ' For DIV 15 the flag item sits after J0019 and before the where fragment. A new column
        ' for these rows must also go before that fragment, with its own leading comma.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001915.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力15.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' DIV 15 closes the first run of fifteen rows; DIV 16 goes back to the plain twelve-column
        ' list.
        s01update += " AND DIV = 15;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000116.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001016.Text) & "'"        '6文字(和文)
        ' A large value passes through unchanged as long as it fits Decimal. "9999999.99" in
        ' J001116 writes 9999999.99 for DIV 16, because no length or range check beyond Decimal's
        ' own is applied here.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001116.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001216.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001316.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016116.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001416.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001516.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001616.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001716.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001816.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001916.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 16;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000117.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001017.Text) & "'"       '6文字(和文)
        ' The plus sign is not kept. "+3" in J001117 writes J0011 = 3 on the DIV 17 row.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001117.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001217.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001317.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016117.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001417.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001517.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001617.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001717.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001817.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001917.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 17;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000118.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001018.Text) & "'"        '6文字(和文)
        ' Small fractions keep every typed digit. "0.001" in J001118 writes 0.001 for DIV 18.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001118.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001218.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001318.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016118.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001418.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001518.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001618.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001718.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001818.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001918.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' The DIV 18 statement ends here. Like all the others, its WHERE keeps the HCD range even
        ' though HCD is already fixed by equality just above.
        s01update += " AND DIV = 18;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000119.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001019.Text) & "'"        '6文字(和文)
        ' Worked case for DIV 19: "250" in J001119 and " 7.5" in J001219 give J0011 = 250 and
        ' J0012 = 7.5.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001119.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001219.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001319.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016119.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001419.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001519.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001619.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001719.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001819.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001919.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' DIV 19's semicolon is followed directly by the next UPDATE, with no space or line break
        ' between statements.
        s01update += " AND DIV = 19;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000120.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001020.Text) & "'"        '6文字(和文)
        ' For DIV 20, if every numeric box holds 1, the SET list reads J0011 = 1, J0012 = 1, J0013
        ' = 1, J0161 = 1 and then J0014 through J0019 = 1.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001120.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001220.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001320.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016120.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001420.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001520.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001620.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001720.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001820.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001920.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 20;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000121.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001021.Text) & "'"        '6文字(和文)
        ' DIV 21 reads J000121 and J001021 for text, and J001121 through J001921 with J016121 for
        ' numbers. Its WHERE is identical to the others except for DIV = 21.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001121.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001221.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001321.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016121.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001421.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001521.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001621.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001721.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001821.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001921.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 21;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000122.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001022.Text) & "'"        '6文字(和文)
        ' For DIV 22, "1.50-" uses a trailing sign and writes -1.50, keeping the second decimal
        ' place.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001122.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001222.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001322.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016122.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001422.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001522.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001622.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001722.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001822.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001922.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' After DIV 22 the string holds twenty-two complete statements, each closed by its own
        ' semicolon.
        s01update += " AND DIV = 22;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000123.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001023.Text) & "'"        '6文字(和文)
        ' For DIV 23, a box holding only a sign, such as "-", has no digits and throws
        ' FormatException.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001123.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001223.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001323.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016123.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001423.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001523.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001623.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001723.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001823.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001923.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 23;"
        ' DIV 24 follows the same template. Its J0001 and J0010 are the only values that pass
        ' through SanitizeSQL; the numeric ones are already limited to a parsed Decimal's text.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000124.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001024.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001124.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001224.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001324.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016124.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001424.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001524.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001624.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001724.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001824.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001924.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 24;"
        ' DIV 25 is one of the rows between the first and second flag runs, so 入力フラグ is not
        ' written for it.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000125.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001025.Text) & "'"       '6文字(和文)
        ' Worked case for DIV 25: "0" in every numeric box writes ten items of the form = 0, which
        ' is distinct from a blank box, since a blank box throws.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001125.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001225.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001325.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016125.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001425.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001525.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001625.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001725.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001825.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001925.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 25;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000126.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001026.Text) & "'"        '6文字(和文)
        ' For DIV 26, "100.0" and "100" parse to equal values but are written as 100.0 and 100,
        ' because the scale is kept.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001126.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001226.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001326.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016126.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001426.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001526.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001626.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001726.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001826.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001926.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 26;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000127.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001027.Text) & "'"       '6文字(和文)
        ' For DIV 27, thousands and decimal separators can be combined: "2,500.25" becomes
        ' 2500.25.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001127.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001227.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001327.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016127.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001427.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001527.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001627.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001727.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001827.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001927.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 27;"
        ' DIV 28 opens the second flag run.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000128.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001028.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001128.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001228.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001328.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016128.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001428.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001528.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001628.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001728.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001828.Text).ToString()   '7.2バイト
        ' For DIV 28 the flag item comes from 入力28. A checked box appends ",入力フラグ = 1" just before
        ' the where fragment.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001928.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力28.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 28;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000129.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001029.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001129.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001229.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001329.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016129.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001429.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001529.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001629.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001729.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001829.Text).ToString()   '7.2バイト
        ' DIV 29's flag comes from 入力29. The check box is read when the batch is built, so its
        ' state at that moment is what the row receives.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001929.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力29.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 29;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000130.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001030.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001130.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001230.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001330.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016130.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001430.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001530.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001630.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001730.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001830.Text).ToString()   '7.2バイト
        ' DIV 30 closes the second flag run, with 入力30 providing its 入力フラグ value. DIV 31 goes back
        ' to twelve J columns.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001930.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力30.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 30;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000131.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001031.Text) & "'"        '6文字(和文)
        ' For DIV 31, " 0.75 " with spaces on both sides writes 0.75.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001131.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001231.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001331.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016131.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001431.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001531.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001631.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001731.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001831.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001931.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' DIV 31 ends here. Its DIV literal is two digits and unquoted, like every DIV above 9.
        s01update += " AND DIV = 31;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000132.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001032.Text) & "'"        '6文字(和文)
        ' For DIV 32, "-0.5" keeps its sign and scale and is written as -0.5.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001132.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001232.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001332.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016132.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001432.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001532.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001632.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001732.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001832.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001932.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 32;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000133.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001033.Text) & "'"        '6文字(和文)
        ' For DIV 33, "1,2,3" with a comma as group separator parses as 123, since separator
        ' positions are not checked.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001133.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001233.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001333.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016133.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001433.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001533.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001633.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001733.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001833.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001933.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 33;"
        ' DIV 34 uses the controls ending in 34; the key and HCD range are the same as in the DIV
        ' 1 statement.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000134.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001034.Text) & "'"        '6文字(和文)
        ' For DIV 34, "3.14159" keeps all five decimal places in the SQL.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001134.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001234.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001334.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016134.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001434.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001534.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001634.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001734.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001834.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001934.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 34;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000135.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001035.Text) & "'"        '6文字(和文)
        ' For DIV 35, "12e2" uses exponent notation, which the default number style does not
        ' allow, so it throws and no batch is returned.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001135.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001235.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001335.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016135.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001435.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001535.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001635.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001735.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001835.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001935.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 35;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000136.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001036.Text) & "'"        '6文字(和文)
        ' For DIV 36, "$5" with a currency symbol throws FormatException under the default number
        ' style.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001136.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001236.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001336.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016136.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001436.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001536.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001636.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001736.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001836.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001936.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 36;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000137.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001037.Text) & "'"       '6文字(和文)
        ' For DIV 37, a value in parentheses such as "(10)" is rejected; a negative amount must be
        ' typed with a minus sign.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001137.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001237.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001337.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016137.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001437.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001537.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001637.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001737.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001837.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001937.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 37;"
        ' DIV 38 follows the plain template, with no flag and no concurrency column.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000138.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001038.Text) & "'"        '6文字(和文)
        ' For DIV 38, "0010.50" drops the leading zeros and keeps the scale, giving 10.50.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001138.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001238.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001338.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016138.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001438.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001538.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001638.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001738.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001838.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001938.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 38;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000139.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001039.Text) & "'"        '6文字(和文)
        ' For DIV 39, " 5 " and "5" both write 5, because surrounding spaces never reach the SQL.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001139.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001239.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001339.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016139.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001439.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001539.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001639.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001739.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001839.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001939.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' DIV 39's statement ends; thirty-nine of the sixty statements are now in the string.
        s01update += " AND DIV = 39;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000140.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001040.Text) & "'"        '6文字(和文)
        ' For DIV 40, "+12.0" writes 12.0: the plus sign is dropped and the single decimal place
        ' is kept.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001140.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001240.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001340.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016140.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001440.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001540.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001640.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001740.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001840.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001940.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 40;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000141.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001041.Text) & "'"        '6文字(和文)
        ' For DIV 41, "-7-" carries two signs and fails the parse, which stops the build for all
        ' rows.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001141.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001241.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001341.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016141.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001441.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001541.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001641.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001741.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001841.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001941.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 41;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000142.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001042.Text) & "'"        '6文字(和文)
        ' For DIV 42, "1,000.00" becomes 1000.00, losing the group separator but keeping both
        ' decimal places.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001142.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001242.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001342.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016142.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001442.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001542.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001642.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001742.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001842.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001942.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 42;"
        ' DIV 43 opens the third flag run.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000143.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001043.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001143.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001243.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001343.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016143.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001443.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001543.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001643.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001743.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001843.Text).ToString()   '7.2バイト
        ' For DIV 43 the flag comes from 入力43. Unchecked gives 0 and checked gives 1, written as
        ' an unquoted digit.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001943.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力43.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 43;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000144.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001044.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001144.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001244.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001344.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016144.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001444.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001544.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001644.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001744.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001844.Text).ToString()   '7.2バイト
        ' DIV 44 takes its flag from 入力44. The value is computed afresh on every call, so it
        ' follows the box's current state.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001944.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力44.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 44;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000145.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001045.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001145.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001245.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001345.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016145.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001445.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001545.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001645.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001745.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001845.Text).ToString()   '7.2バイト
        ' DIV 45 closes the third flag run with 入力45. DIV 46 onward to 57 carry no flag item.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001945.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力45.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 45;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000146.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001046.Text) & "'"        '6文字(和文)
        ' For DIV 46, "60" writes 60, and "60.00" would write 60.00. Both set the same numeric
        ' value.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001146.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001246.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001346.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016146.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001446.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001546.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001646.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001746.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001846.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001946.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 46;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000147.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001047.Text) & "'"        '6文字(和文)
        ' For DIV 47, "0.0" writes 0.0, which the database reads as zero.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001147.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001247.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001347.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016147.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001447.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001547.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001647.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001747.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001847.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001947.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        ' DIV 47 ends. Each DIV value from 1 to 60 appears in exactly one statement of the batch.
        s01update += " AND DIV = 47;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000148.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001048.Text) & "'"        '6文字(和文)
        ' For DIV 48, " -3.25 " writes -3.25 after the spaces are trimmed.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001148.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001248.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001348.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016148.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001448.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001548.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001648.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001748.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001848.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001948.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 48;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000149.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001049.Text) & "'"        '6文字(和文)
        ' For DIV 49, text such as "12abc" fails the parse even though it starts with digits;
        ' partial numbers are not accepted.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001149.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001249.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001349.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016149.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001449.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001549.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001649.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001749.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001849.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001949.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 49;"

        ' DIV 50 starts the last group of rows before the final flag run.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000150.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001050.Text) & "'"        '6文字(和文)
        ' For DIV 50, "500,000" becomes 500000 where the comma is the group separator.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001150.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001250.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001350.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016150.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001450.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001550.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001650.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001750.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001850.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001950.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 50;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000151.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001051.Text) & "'"        '6文字(和文)
        ' For DIV 51, ".25" writes 0.25, with the leading zero added by ToString.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001151.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001251.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001351.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016151.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001451.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001551.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001651.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001751.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001851.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001951.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 51;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000152.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001052.Text) & "'"        '6文字(和文)
        ' For DIV 52, "99.9-" uses a trailing minus and writes -99.9.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001152.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001252.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001352.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016152.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001452.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001552.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001652.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001752.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001852.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001952.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 52;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000153.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001053.Text) & "'"        '6文字(和文)
        ' For DIV 53, "4.000" keeps three decimal places and writes 4.000.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001153.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001253.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001353.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016153.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001453.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001553.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001653.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001753.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001853.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001953.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"
        ' In this block the DIV condition follows the range line directly, with no blank line; the
        ' joined text is the same either way.
        s01update += " AND DIV = 53;"

        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000154.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001054.Text) & "'"        '6文字(和文)
        ' For DIV 54, "2" writes 2, with no decimal point added.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001154.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001254.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001354.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016154.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001454.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001554.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001654.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001754.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001854.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001954.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"
        s01update += " AND DIV = 54;"

        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000155.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001055.Text) & "'"        '6文字(和文)
        ' For DIV 55, a blank J001155 throws. Every numeric box, including those of rows near the
        ' end, must hold a number for any statement to be produced.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001155.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001255.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001355.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016155.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001455.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001555.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001655.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001755.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001855.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001955.Text).ToString()   '7.2バイト

        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"
        s01update += " AND DIV = 55;"

        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000156.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001056.Text) & "'"        '6文字(和文)
        ' For DIV 56, "-0.01" writes -0.01, keeping the sign and both places.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001156.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001256.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001356.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016156.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001456.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001556.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001656.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001756.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001856.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001956.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"
        s01update += " AND DIV = 56;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000157.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001057.Text) & "'"        '6文字(和文)
        ' For DIV 57, "1 500" with an inner space fails where the group separator is not a space.
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001157.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001257.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001357.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016157.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001457.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001557.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001657.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001757.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001857.Text).ToString()   '7.2バイト
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001957.Text).ToString()   '7.2バイト
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"

        s01update += " AND DIV = 57;"
        ' DIV 58 opens the final flag run.
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000158.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001058.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001158.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001258.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001358.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016158.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001458.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001558.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001658.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001758.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001858.Text).ToString()   '7.2バイト
        ' For DIV 58 the flag comes from 入力58, and an unchecked box writes 0 over whatever the row
        ' held.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001958.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力58.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"
        s01update += " AND DIV = 58;"
        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000159.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001059.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001159.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001259.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001359.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016159.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001459.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001559.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001659.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001759.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001859.Text).ToString()   '7.2バイト
        ' DIV 59 takes its flag from 入力59 in the same way as the other flagged rows.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001959.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力59.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"
        s01update += " AND DIV = 59;"

        s01update += "UPDATE JISY08F11B SET "
        '区分
        s01update += " J0001" & " = " & "'" & SanitizeSQL(Me.J000160.Text) & "'"        '10文字(和文)
        s01update += ",J0010" & " = " & "'" & SanitizeSQL(Me.J001060.Text) & "'"        '6文字(和文)
        s01update += ",J0011" & " =  " & Decimal.Parse(Me.J001160.Text).ToString()   '7.2バイト
        s01update += ",J0012" & " =  " & Decimal.Parse(Me.J001260.Text).ToString()   '7.2バイト
        s01update += ",J0013" & " =  " & Decimal.Parse(Me.J001360.Text).ToString()   '7.2バイト
        s01update += ",J0161" & " =  " & Decimal.Parse(Me.J016160.Text).ToString()   '7.2バイト
        s01update += ",J0014" & " =  " & Decimal.Parse(Me.J001460.Text).ToString()   '7.2バイト
        s01update += ",J0015" & " =  " & Decimal.Parse(Me.J001560.Text).ToString()   '7.2バイト
        s01update += ",J0016" & " =  " & Decimal.Parse(Me.J001660.Text).ToString()   '7.2バイト
        s01update += ",J0017" & " =  " & Decimal.Parse(Me.J001760.Text).ToString()   '7.2バイト
        s01update += ",J0018" & " =  " & Decimal.Parse(Me.J001860.Text).ToString()   '7.2バイト
        ' DIV 60, the last row, takes its flag from 入力60, closing the fourth and final run of
        ' three flagged rows.
        s01update += ",J0019" & " =  " & Decimal.Parse(Me.J001960.Text).ToString()   '7.2バイト
        '20161202 入力フラグ START
        s01update += ",入力フラグ" & " = " & If(Me.入力60.Checked = False, 0, 1)
        '20161202 入力フラグ END
        s01update += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        s01update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        s01update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        s01update += "  and   HCD between 001 and 299"
        ' DIV 60 closes with a semicolon like every other statement, so the batch ends in a
        ' semicolon.
        s01update += " AND DIV = 60;"

        ' The caller receives all sixty statements as one string. This method runs none of them;
        ' whether and how they run is up to the caller.
        Return s01update
    End Function

End Class
