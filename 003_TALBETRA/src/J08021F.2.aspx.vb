' Turns the 36 rows of input boxes on this page into one text batch of UPDATE statements against
' JISY09F21, which a caller then runs. Data moves one way. Each row's two text boxes pass through
' cm.SanitizeSQL, its nine number boxes go through Decimal.Parse and back to text, and the pieces
' are joined to a key block built from the page fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
' Those fields and both slots of gupdchk are only read here. They must already hold the row key
' and the stored and new UPDCHK stamps before Sql_Update_Set_01 is called. The function assigns
' nothing but its local string, so the returned text is its only output.
Imports TALBETRA.Constants
Imports TALBETRA.Msg
Imports TALBETRA.clsDbUtility

Imports System.Web.UI

Partial Public Class J08021F画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Builds one SQL batch of 36 UPDATE statements on JISY09F21, one for each DIV row of the year,
    ''' prefecture and insurer held in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. It only returns the
    ''' text and runs nothing. Each statement reads the controls whose two-digit suffix is its row
    ''' number, so J001512 supplies column J0015 of row 12. Row suffixes map to DIV values in four
    ''' groups of nine: 01-09 give DIV 1-9, 10-18 give DIV 16-24, 19-27 give DIV 31-39, and 28-36
    ''' give DIV 46-54. As a formula, DIV = n + 6 * ((n - 1) \ 9). For example, n = 20 gives 20 + 6
    ''' * 2 = 32.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' The batch grows by plain concatenation. Every fragment below brings its own leading
        ' space or comma, so the pieces join into valid SQL without separators being added here.
        Dim strSQL As String = ""

        ' The DIV 1 statement is the only one that both writes and checks UPDCHK. Keep it first in
        ' the batch so the stamp check stays on the row it has always been on.
        strSQL = strSQL & "UPDATE JISY09F21 SET "

        ' J0001 and J0010 are written as quoted text after passing through cm.SanitizeSQL. The
        ' remaining columns are written as bare numbers, so keep this quoting split if columns are
        ' added or moved.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000101.Text) & "'"
        ' J0010 is the second of the two quoted text columns. Every SET item after J0001 opens
        ' with its own comma, so J0001 is the only one without one. If the list is reordered, a
        ' comma-free item must stay first, or the SQL gains a stray comma straight after SET.
        ' Columns J0002 to J0009 appear in no SET list, so every statement leaves them as stored.
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' Decimal.Parse throws on empty, non-numeric or out-of-range text, and on a null Text. An
        ' empty number box on any of the 36 rows therefore throws before Return, and no batch is
        ' produced at all. Parsing and then re-formatting normalises the input. Under a culture
        ' that uses "," for grouping and "." for decimals, "1,234.50" becomes 1234.50, because the
        ' decimal keeps the two places it was given. Both Parse and ToString follow the thread's
        ' current culture.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001101.Text).ToString()
        ' J0011 to J0019 form nine numeric items per row. The batch therefore makes 9 × 36 = 324
        ' Decimal.Parse calls, and the first one that fails ends the build. A box holding "007"
        ' parses to 7 and is written as 7, so leading zeros never reach the SQL.
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001201.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001301.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001401.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001501.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001601.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001701.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001801.Text).ToString()
        ' J0019 is the last value column in every block. Only in this DIV 1 block does another SET
        ' item follow it. In the other 35 blocks it is followed straight away by the key block.
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001901.Text).ToString()
        ' The new stamp is written in the same statement that checks the old one. The WHERE clause
        ' sees the row as it was before this UPDATE, so gupdchk(1) is compared against the stored
        ' value and gupdchk(0) replaces it. If the two values are swapped, the check compares
        ' against the value about to be written.
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"

        ' This key block is repeated unchanged in all 36 statements. NENDO is quoted as text,
        ' while TCD and HCD are written as bare numbers from ToString. Its two leading spaces keep
        ' "where" apart from the last SET value.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"

        ' When the stored UPDCHK no longer equals gupdchk(1), this statement updates zero rows.
        ' SQL does not raise an error for it. The other 35 statements match on year, prefecture,
        ' insurer and DIV alone, so Data_Update refuses the whole save when DIV 1 does not then
        ' hold gupdchk(0).
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(1) & "'"

        ' The trailing semicolon ends this statement before the next "UPDATE" is appended. Every
        ' block ends this way, including the last, so the batch always ends with a semicolon.
        strSQL = strSQL & " AND DIV = 1;"

        ' From here on the statements set no UPDCHK and carry no stamp condition. Each block
        ' differs from the others only in its control suffix and its DIV value.
        strSQL = strSQL & "UPDATE JISY09F21 SET "

        ' Suffix 02 belongs to DIV 2. Within each group of nine, suffix and DIV rise together one
        ' step at a time.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000102.Text) & "'"
        ' Row 02 has the same shape as row 01 without UPDCHK: two quoted text items, nine parsed
        ' numbers, the key block and a DIV literal. Every later block copies this shape, so a new
        ' column has to be added to all 36 blocks if every row is to receive it.
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001102.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001202.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001302.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001402.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001502.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001602.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001702.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001802.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001902.Text).ToString()

        ' The key block can only match when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ itself lies within 300 to 887, and
        ' BETWEEN includes both ends. With a value of 301 the row can match. With 888 the two HCD
        ' conditions cannot both hold, so all 36 statements update nothing and raise no SQL error.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 02, (2 - 1) \ 9 = 0, so no offset is added and DIV equals the suffix, as it
        ' does for every row from 01 to 09. A zero row count on this statement raises nothing, and
        ' the batch simply moves on to DIV 3.
        strSQL = strSQL & " AND DIV = 2;"

        ' The semicolon that closed the DIV 2 statement is the only separator between it and this
        ' UPDATE. Each block carries its own ending, so a whole block can be removed or moved
        ' without breaking its neighbours, as long as its DIV literal moves with it.
        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000103.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001103.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001203.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001303.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001403.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001503.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001603.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001703.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001803.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001903.Text).ToString()

        ' TCD and HCD are written without quotes. The batch is therefore valid SQL only while
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() give plain numeric text.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 03, (3 - 1) \ 9 = 0, so DIV = 3 + 0 = 3.
        strSQL = strSQL & " AND DIV = 3;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000104.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        ' Under its default style, Decimal.Parse accepts spaces before and after the number, so "
        ' 12 " in J001104 is written as 12 with the spaces dropped.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001104.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001204.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001304.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001404.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001504.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001604.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001704.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001804.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001904.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' Suffix 04 gives (4 - 1) \ 9 = 0, which is DIV 4. If this literal were mistyped as a DIV
        ' already used, two rows of boxes would target the same record, and the values of
        ' whichever statement runs later in the batch would be the ones left there.
        strSQL = strSQL & " AND DIV = 4;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        ' Text columns are not parsed, so a blank J000105 does not stop the build. Only the nine
        ' number boxes of a row can make the function throw.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000105.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001105.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001205.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001305.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001405.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001505.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001605.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001705.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001805.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001905.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        strSQL = strSQL & " AND DIV = 5;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000106.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        ' A sign is kept. "-3" in J001106 is written as -3, which SQL reads as a negative literal
        ' after the two spaces that follow the equals sign.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001106.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001206.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001306.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001406.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001506.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001606.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001706.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001806.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001906.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 06, (6 - 1) \ 9 = 0, so this is DIV 6.
        strSQL = strSQL & " AND DIV = 6;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000107.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001107.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001207.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001307.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001407.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001507.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001607.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001707.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001807.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001907.Text).ToString()

        ' gﾈﾝﾄﾞ goes between the quotes exactly as it stands. Any spaces it carries become part of
        ' the compared text and change which rows match.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 07, (7 - 1) \ 9 = 0, so this is DIV 7.
        strSQL = strSQL & " AND DIV = 7;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        ' Each .Text is read when its line runs. The batch therefore reflects what the boxes hold
        ' at the moment Sql_Update_Set_01 is called, not what they held when the page was first
        ' shown.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000108.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001108.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001208.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001308.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001408.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001508.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001608.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001708.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001808.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001908.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 08, (8 - 1) \ 9 = 0, so this is DIV 8.
        strSQL = strSQL & " AND DIV = 8;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000109.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001109.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001209.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001309.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001409.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001509.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001609.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001709.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001809.Text).ToString()
        ' By the end of this row, 81 of the 324 parses have run. A failure on any later row still
        ' discards them, because the string is handed back only after row 36.
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001909.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' DIV 9 closes the first group. The next DIV value is 16, not 10.
        strSQL = strSQL & " AND DIV = 9;"

        ' From this statement on, the DIV literal no longer equals the suffix. When a row is
        ' edited, check the control names and the DIV line of its block together.
        strSQL = strSQL & "UPDATE JISY09F21 SET "

        ' Suffix 10 opens the second group and is written to DIV 16, which is n + 6 for n from 10
        ' to 18.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000110.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001110.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001210.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001310.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001410.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001510.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001610.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001710.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001810.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001910.Text).ToString()

        ' With a TCD of 13 and an HCD of 301, this block and the next line give, spaces aside:
        ' where NENDO = '…' and TCD = 13 and HCD = 301 and HCD between 300 and 887 AND DIV = 16;
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' Rows 10 to 15 are not touched by this page. Renumbering this block to DIV 10 would write
        ' row-10 controls into a different row.
        strSQL = strSQL & " AND DIV = 16;"

        ' For suffix 11, (11 - 1) \ 9 = 1, so DIV = 11 + 6 = 17.
        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000111.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001111.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001211.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001311.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001411.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001511.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001611.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001711.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001811.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001911.Text).ToString()

        ' For rows 10 to 18 the key block is the same as for rows 01 to 09. Only the DIV literal
        ' on the next line carries the offset.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        strSQL = strSQL & " AND DIV = 17;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000112.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001112.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001212.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001312.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001412.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001512.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001612.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001712.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001812.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001912.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 12, (12 - 1) \ 9 = 1, so DIV = 12 + 6 = 18.
        strSQL = strSQL & " AND DIV = 18;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000113.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001113.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001213.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001313.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001413.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001513.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001613.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001713.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001813.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001913.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' DIV 19 is suffix 13, still inside the second group, where the offset of 6 applies.
        strSQL = strSQL & " AND DIV = 19;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000114.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001114.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001214.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001314.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001414.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001514.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001614.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001714.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001814.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001914.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' DIV 20 is suffix 14. The same offset of 6 holds until suffix 18 and DIV 24.
        strSQL = strSQL & " AND DIV = 20;"

        ' The statement text never records which suffix it came from. The DIV literal at the end
        ' of each block is the only link between a row of controls and a table row.
        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000115.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001115.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001215.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001315.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001415.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001515.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001615.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001715.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001815.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001915.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"

        ' For suffix 15, (15 - 1) \ 9 = 1, so DIV = 15 + 6 = 21.
        strSQL = strSQL & " AND DIV = 21;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000116.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001116.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001216.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001316.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001416.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001516.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001616.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001716.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001816.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001916.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 16, (16 - 1) \ 9 = 1, so DIV = 16 + 6 = 22.
        strSQL = strSQL & " AND DIV = 22;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000117.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001117.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001217.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001317.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001417.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001517.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001617.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001717.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001817.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001917.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 17, (17 - 1) \ 9 = 1, so DIV = 17 + 6 = 23.
        strSQL = strSQL & " AND DIV = 23;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000118.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001118.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001218.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001318.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001418.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001518.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001618.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001718.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001818.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001918.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' DIV 24 closes the second group with suffix 18. The next DIV value is 31.
        strSQL = strSQL & " AND DIV = 24;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        ' Suffix 19 opens the third group and is written to DIV 31, which is n + 12 for n from 19
        ' to 27.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000119.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        ' Row 19 starts the second half of the page's boxes. 18 rows × 9 = 162 parses have already
        ' run before J001119 is read, and 162 remain.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001119.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001219.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001319.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001419.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001519.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001619.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001719.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001819.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001919.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' DIV values 25 to 30 are not touched by this page.
        strSQL = strSQL & " AND DIV = 31;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        ' Suffix 20 is written to DIV 32 under the n + 12 offset.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000120.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001120.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001220.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001320.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001420.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001520.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001620.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001720.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001820.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001920.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        strSQL = strSQL & " AND DIV = 32;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000121.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001021.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001121.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001221.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001321.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001421.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001521.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001621.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001721.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001821.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001921.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 21, (21 - 1) \ 9 = 2, so DIV = 21 + 12 = 33.
        strSQL = strSQL & " AND DIV = 33;"


        ' Suffix 22 starts here. (22 - 1) \ 9 = 2, which gives DIV 22 + 12 = 34 on the last line
        ' of the block. The two blank lines above add nothing to the SQL.
        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000122.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001022.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001122.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001222.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001322.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001422.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001522.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001622.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001722.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001822.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001922.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        strSQL = strSQL & " AND DIV = 34;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000123.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001023.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001123.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001223.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001323.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001423.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001523.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001623.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001723.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001823.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001923.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 23, (23 - 1) \ 9 = 2, so DIV = 23 + 12 = 35.
        strSQL = strSQL & " AND DIV = 35;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000124.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001024.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001124.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001224.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001324.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001424.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001524.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001624.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001724.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001824.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001924.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 24, (24 - 1) \ 9 = 2, so DIV = 24 + 12 = 36. DIV 36 comes from suffix 24,
        ' while suffix 36 goes to DIV 54, so equal numbers here do not mean the same row.
        strSQL = strSQL & " AND DIV = 36;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000125.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001025.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001125.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001225.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001325.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001425.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001525.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001625.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001725.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001825.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001925.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 25, (25 - 1) \ 9 = 2, so DIV = 25 + 12 = 37.
        strSQL = strSQL & " AND DIV = 37;"
        ' No blank line separates this UPDATE from the DIV 37 line. The SQL is the same either
        ' way, because the semicolon already ends the previous statement.
        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000126.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001026.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001126.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001226.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001326.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001426.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001526.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001626.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001726.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001826.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001926.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 26, (26 - 1) \ 9 = 2, so DIV = 26 + 12 = 38.
        strSQL = strSQL & " AND DIV = 38;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000127.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001027.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001127.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001227.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001327.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001427.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001527.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001627.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001727.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001827.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001927.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' DIV 39 closes the third group with suffix 27. The next DIV value is 46.
        strSQL = strSQL & " AND DIV = 39;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        ' Suffix 28 opens the last group and is written to DIV 46, which is n + 18 for n from 28
        ' to 36.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000128.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001028.Text) & "'"
        ' Row 28 begins the last quarter. 27 × 9 = 243 parses are done before J001128 is read, and
        ' 81 remain.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001128.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001228.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001328.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001428.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001528.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001628.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001728.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001828.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001928.Text).ToString()

        ' The DIV gaps between the groups are 10-15, 25-30 and 40-45, six values each. That is why
        ' each group's offset grows by 6, giving 0, 6, 12 and 18 for the four groups.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' DIV values 40 to 45 are not touched by this page.
        strSQL = strSQL & " AND DIV = 46;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        ' Suffix 29 is written to DIV 47 under the n + 18 offset.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000129.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001029.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001129.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001229.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001329.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001429.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001529.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001629.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001729.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001829.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001929.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 29, (29 - 1) \ 9 = 3, so the offset is 6 × 3 = 18 and DIV = 29 + 18 = 47.
        strSQL = strSQL & " AND DIV = 47;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000130.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001030.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001130.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001230.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001330.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001430.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001530.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001630.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001730.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001830.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001930.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 30, (30 - 1) \ 9 = 3, so DIV = 30 + 18 = 48.
        strSQL = strSQL & " AND DIV = 48;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000131.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001031.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001131.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001231.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001331.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001431.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001531.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001631.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001731.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001831.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001931.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 31, (31 - 1) \ 9 = 3, so DIV = 31 + 18 = 49.
        strSQL = strSQL & " AND DIV = 49;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000132.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001032.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001132.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001232.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001332.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001432.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001532.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001632.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001732.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001832.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001932.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 32, (32 - 1) \ 9 = 3, so DIV = 32 + 18 = 50.
        strSQL = strSQL & " AND DIV = 50;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000133.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001033.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001133.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001233.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001333.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001433.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001533.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001633.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001733.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001833.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001933.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 33, (33 - 1) \ 9 = 3, so DIV = 33 + 18 = 51.
        strSQL = strSQL & " AND DIV = 51;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000134.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001034.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001134.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001234.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001334.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001434.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001534.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001634.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001734.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001834.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001934.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 34, (34 - 1) \ 9 = 3, so DIV = 34 + 18 = 52.
        strSQL = strSQL & " AND DIV = 52;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        ' Suffix 35 is written to DIV 53.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000135.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001035.Text) & "'"
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001135.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001235.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001335.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001435.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001535.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001635.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001735.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001835.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001935.Text).ToString()

        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' For suffix 35, (35 - 1) \ 9 = 3, so the offset is 18 and DIV = 35 + 18 = 53.
        strSQL = strSQL & " AND DIV = 53;"

        strSQL = strSQL & "UPDATE JISY09F21 SET "

        ' Suffix 36 is the last row and is written to DIV 54. Nothing past suffix 36 is read, so a
        ' 37th row on the page would not be saved.
        strSQL = strSQL & " J0001 = '" & cm.SanitizeSQL(J000136.Text) & "'"
        strSQL = strSQL & ",J0010 = '" & cm.SanitizeSQL(J001036.Text) & "'"
        ' J001136 is parse number 316 of 324. Once J001936 has parsed, every number in the batch
        ' is in place.
        strSQL = strSQL & ",J0011 =  " & Decimal.Parse(J001136.Text).ToString()
        strSQL = strSQL & ",J0012 =  " & Decimal.Parse(J001236.Text).ToString()
        strSQL = strSQL & ",J0013 =  " & Decimal.Parse(J001336.Text).ToString()
        strSQL = strSQL & ",J0014 =  " & Decimal.Parse(J001436.Text).ToString()
        strSQL = strSQL & ",J0015 =  " & Decimal.Parse(J001536.Text).ToString()
        strSQL = strSQL & ",J0016 =  " & Decimal.Parse(J001636.Text).ToString()
        strSQL = strSQL & ",J0017 =  " & Decimal.Parse(J001736.Text).ToString()
        strSQL = strSQL & ",J0018 =  " & Decimal.Parse(J001836.Text).ToString()
        strSQL = strSQL & ",J0019 =  " & Decimal.Parse(J001936.Text).ToString()

        ' This last key block is identical to the other 35. A change to the key, such as a
        ' different HCD range, has to be made in all 36 copies, or any copy left alone still
        ' updates its DIV under the old condition.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   HCD between 300 and 887"
        ' This is the last of the 36 statements: 9 in each of four groups, for DIV 1-9, 16-24,
        ' 31-39 and 46-54.
        strSQL = strSQL & " AND DIV = 54;"

        ' The whole batch comes back as one string of 36 statements, and only the first of them
        ' depends on UPDCHK. The caller decides how the batch is executed and how the row count
        ' from the first statement is read.
        Return strSQL
    End Function

End Class
