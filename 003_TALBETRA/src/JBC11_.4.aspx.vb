' Fills a page of amount boxes from one row of an ODBC query that joins two tables, whose columns
' come back with tb1_ and tb2_ prefixes. Gamen_Set takes a reader already positioned on that row
' and writes display text into every JBnnnn box and the TCD box. It then stores both tables'
' UPDCHK values in the gupdchk array and in Session("UpdChk"). The boxes are filled section by
' section, and each row holds four or three boxes whose final digits are 1, 2, 3 and 6. Nothing is
' written to the database here, so the session array is the only state this method leaves for
' later requests.
Partial Public Class JBC11画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copies one joined row into the page. Each amount box gets its tb1_ or tb2_ column with
    ''' thousands separators, or "0" when the column is DBNull. TCD gets a two-digit code, and the
    ''' two UPDCHK stamps go to the session. Rd must already be on a row, with Read having returned
    ''' True. Every name read here must exist as a column of the query, or the indexer throws and no
    ''' line after the failing one runs. For a numeric column, a null TCD shows as "0" (one digit),
    ''' while a stored 0 shows as "00" and 7 as "07".
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean
        '追加

        '①
        JB1011.Text = IIf(IsDBNull(Rd("tb1_JB1011")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1011")), "0")
        ' Every amount line follows one pattern. The last place of "###,###,###,###,##0" is a 0,
        ' so a stored zero shows as "0", the same text as the DBNull fallback, and the page cannot
        ' tell the two apart. Each comma group inserts the current culture's group separator:
        ' 1234567 becomes "1,234,567" and -1234 becomes "-1,234". Any fraction is rounded off, so
        ' 1234.4 shows as "1,234".
        JB1012.Text = IIf(IsDBNull(Rd("tb1_JB1012")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1012")), "0")
        ' IIf evaluates both branches before choosing, so String.Format also runs on a DBNull
        ' value and its result is discarded. Replacing it with a call that fails on DBNull would
        ' break every row with a null amount.
        JB1013.Text = IIf(IsDBNull(Rd("tb1_JB1013")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1013")), "0")
        ' IIf returns Object, and assigning it to Text depends on implicit conversion to String.
        JB1016.Text = IIf(IsDBNull(Rd("tb1_JB1016")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1016")), "0")

        '②
        JB1021.Text = IIf(IsDBNull(Rd("tb1_JB1021")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1021")), "0")
        ' Group ② again has four boxes ending in 1, 2, 3 and 6. No box in this method reads a
        ' column whose last digit is 4 or 5, so the query can return such columns without any box
        ' showing them.
        JB1022.Text = IIf(IsDBNull(Rd("tb1_JB1022")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1022")), "0")
        JB1023.Text = IIf(IsDBNull(Rd("tb1_JB1023")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1023")), "0")
        JB1026.Text = IIf(IsDBNull(Rd("tb1_JB1026")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1026")), "0")

        '③
        JB1032.Text = IIf(IsDBNull(Rd("tb1_JB1032")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1032")), "0")
        ' Group ③ starts at JB1032. There is no JB1031 box and no tb1_JB1031 read, so this row has
        ' three boxes. The same three-box shape recurs in every later group marked ③１.
        JB1033.Text = IIf(IsDBNull(Rd("tb1_JB1033")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1033")), "0")
        ' JB1036 closes the three-box ③ row. Code that walks the suffixes 1, 2, 3 and 6 for every
        ' group would have to skip 1 here.
        JB1036.Text = IIf(IsDBNull(Rd("tb1_JB1036")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1036")), "0")

        '④
        JB1041.Text = IIf(IsDBNull(Rd("tb1_JB1041")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1041")), "0")
        ' A value wider than the fifteen placeholders is not cut off. The custom format keeps
        ' every integer digit and goes on grouping by three, so 12345678901234567 shows as
        ' "12,345,678,901,234,567".
        JB1042.Text = IIf(IsDBNull(Rd("tb1_JB1042")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1042")), "0")
        JB1043.Text = IIf(IsDBNull(Rd("tb1_JB1043")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1043")), "0")
        ' If a column comes back as text rather than as a number, String.Format cannot apply the
        ' numeric pattern, because String does not implement IFormattable. The stored text is
        ' shown as it is, so "1234567" would appear without separators.
        JB1046.Text = IIf(IsDBNull(Rd("tb1_JB1046")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1046")), "0")


        '①
        JB1101.Text = IIf(IsDBNull(Rd("tb2_JB1101")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1101")), "0")
        ' From here the JB11xx boxes read tb2_ columns, not tb1_. The box name and the column
        ' suffix still match. The tb1_ or tb2_ prefix must match the column names the query
        ' returns for each joined table.
        JB1102.Text = IIf(IsDBNull(Rd("tb2_JB1102")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1102")), "0")
        ' When every tb2_ column of the row is DBNull, all the JB11xx, JB6xxx and JB7xxx boxes
        ' show "0", while the tb1_ boxes keep their real values.
        JB1103.Text = IIf(IsDBNull(Rd("tb2_JB1103")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1103")), "0")
        JB1106.Text = IIf(IsDBNull(Rd("tb2_JB1106")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1106")), "0")

        '②
        JB1111.Text = IIf(IsDBNull(Rd("tb2_JB1111")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1111")), "0")
        ' Here ② is JB111x, so the circled markers count groups inside each section and do not
        ' match the column digits: ① is JB110x and ④ is JB113x.
        JB1112.Text = IIf(IsDBNull(Rd("tb2_JB1112")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1112")), "0")
        JB1113.Text = IIf(IsDBNull(Rd("tb2_JB1113")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1113")), "0")
        JB1116.Text = IIf(IsDBNull(Rd("tb2_JB1116")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1116")), "0")

        '③
        JB1121.Text = IIf(IsDBNull(Rd("tb2_JB1121")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1121")), "0")
        ' JB112x, the ③ group of this section, has a 1 box (JB1121). The JB103x row, which the
        ' tb1_ side marks ③, does not.
        JB1122.Text = IIf(IsDBNull(Rd("tb2_JB1122")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1122")), "0")
        JB1123.Text = IIf(IsDBNull(Rd("tb2_JB1123")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1123")), "0")
        JB1126.Text = IIf(IsDBNull(Rd("tb2_JB1126")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1126")), "0")

        '④
        JB1131.Text = IIf(IsDBNull(Rd("tb2_JB1131")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1131")), "0")
        JB1132.Text = IIf(IsDBNull(Rd("tb2_JB1132")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1132")), "0")
        JB1133.Text = IIf(IsDBNull(Rd("tb2_JB1133")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1133")), "0")
        ' The separator and the minus sign come from the current culture when the page runs. Under
        ' a culture such as de-DE, 1234567 shows as "1.234.567". The "0" fallback is the same in
        ' every culture.
        JB1136.Text = IIf(IsDBNull(Rd("tb2_JB1136")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1136")), "0")


        '----------------------
        '⑪
        JB1051.Text = IIf(IsDBNull(Rd("tb1_JB1051")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1051")), "0")
        ' The ⑪ group goes back to tb1_ columns for JB105x, JB106x, JB108x and JB109x.
        JB1052.Text = IIf(IsDBNull(Rd("tb1_JB1052")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1052")), "0")
        ' The ⑪ and ⑫ markers here label JB105x and JB106x. The JB107x row is never read, and the
        ' next marker, ③１, jumps straight to JB108x.
        JB1053.Text = IIf(IsDBNull(Rd("tb1_JB1053")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1053")), "0")
        JB1056.Text = IIf(IsDBNull(Rd("tb1_JB1056")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1056")), "0")
        '⑫
        JB1061.Text = IIf(IsDBNull(Rd("tb1_JB1061")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1061")), "0")
        JB1062.Text = IIf(IsDBNull(Rd("tb1_JB1062")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1062")), "0")
        JB1063.Text = IIf(IsDBNull(Rd("tb1_JB1063")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1063")), "0")
        JB1066.Text = IIf(IsDBNull(Rd("tb1_JB1066")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1066")), "0")
        '③１
        JB1081.Text = IIf(IsDBNull(Rd("tb1_JB1081")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1081")), "0")
        ' JB108x keeps all four boxes (1, 2, 3, 6). So in this section the ③１ marker does not
        ' bring the three-box shape it has in the later sections.
        JB1082.Text = IIf(IsDBNull(Rd("tb1_JB1082")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1082")), "0")
        JB1083.Text = IIf(IsDBNull(Rd("tb1_JB1083")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1083")), "0")
        JB1086.Text = IIf(IsDBNull(Rd("tb1_JB1086")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1086")), "0")

        ' JB109x has no marker comment, but it reads tb1_ like the lines above it.
        JB1091.Text = IIf(IsDBNull(Rd("tb1_JB1091")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1091")), "0")
        ' With JB109x, the tb1_ side of the first two blocks reaches eight rows: JB101x to JB106x,
        ' then JB108x and JB109x, with only JB107x skipped.
        JB1092.Text = IIf(IsDBNull(Rd("tb1_JB1092")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1092")), "0")
        JB1093.Text = IIf(IsDBNull(Rd("tb1_JB1093")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1093")), "0")
        JB1096.Text = IIf(IsDBNull(Rd("tb1_JB1096")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1096")), "0")


        ' JB60xx reads tb2_, as the second table's share of this section.
        JB6011.Text = IIf(IsDBNull(Rd("tb2_JB6011")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6011")), "0")
        ' The JB60xx block reads six rows, 601, 602, 603, 606, 608 and 609, and skips 604, 605 and
        ' 607. JB20xx, JB70xx, JB30xx, JB50xx and JB40xx all use the same six-row shape.
        JB6012.Text = IIf(IsDBNull(Rd("tb2_JB6012")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6012")), "0")
        JB6013.Text = IIf(IsDBNull(Rd("tb2_JB6013")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6013")), "0")
        JB6016.Text = IIf(IsDBNull(Rd("tb2_JB6016")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6016")), "0")
        '⑫
        JB6021.Text = IIf(IsDBNull(Rd("tb2_JB6021")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6021")), "0")
        ' In this block and in each later six-row block, the ⑫ marker labels the second row.
        JB6022.Text = IIf(IsDBNull(Rd("tb2_JB6022")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6022")), "0")
        JB6023.Text = IIf(IsDBNull(Rd("tb2_JB6023")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6023")), "0")
        JB6026.Text = IIf(IsDBNull(Rd("tb2_JB6026")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6026")), "0")
        '③１
        JB6032.Text = IIf(IsDBNull(Rd("tb2_JB6032")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6032")), "0")
        ' JB603x has three boxes, so the ③１ row of each six-row block is one box shorter than its
        ' neighbours. A page layout that expects a JB6031 box will find it never set by this
        ' method.
        JB6033.Text = IIf(IsDBNull(Rd("tb2_JB6033")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6033")), "0")
        JB6036.Text = IIf(IsDBNull(Rd("tb2_JB6036")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6036")), "0")

        JB6061.Text = IIf(IsDBNull(Rd("tb2_JB6061")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6061")), "0")
        JB6062.Text = IIf(IsDBNull(Rd("tb2_JB6062")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6062")), "0")
        JB6063.Text = IIf(IsDBNull(Rd("tb2_JB6063")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6063")), "0")
        JB6066.Text = IIf(IsDBNull(Rd("tb2_JB6066")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6066")), "0")
        ' JB6081 sits beside the JB606x lines but begins the JB608x set that continues below. Each
        ' assignment stands alone, so reordering changes only which boxes are already set when a
        ' missing column throws.
        JB6081.Text = IIf(IsDBNull(Rd("tb2_JB6081")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6081")), "0")

        ' JB608x goes on with 2, 3 and 6 after JB6081 above, so the row still has four boxes even
        ' though a blank line splits it.
        JB6082.Text = IIf(IsDBNull(Rd("tb2_JB6082")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6082")), "0")
        JB6083.Text = IIf(IsDBNull(Rd("tb2_JB6083")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6083")), "0")
        JB6086.Text = IIf(IsDBNull(Rd("tb2_JB6086")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6086")), "0")

        ' JB609x closes the tb2_ block of this section. The next read after it is tb1_JB2011.
        JB6091.Text = IIf(IsDBNull(Rd("tb2_JB6091")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6091")), "0")
        JB6092.Text = IIf(IsDBNull(Rd("tb2_JB6092")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6092")), "0")
        JB6093.Text = IIf(IsDBNull(Rd("tb2_JB6093")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6093")), "0")
        JB6096.Text = IIf(IsDBNull(Rd("tb2_JB6096")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB6096")), "0")

        '-------------------
        '⑪
        JB2011.Text = IIf(IsDBNull(Rd("tb1_JB2011")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2011")), "0")
        ' This section repeats the previous one's layout, with JB2xxx read from tb1_ and JB7xxx
        ' read from tb2_.
        JB2012.Text = IIf(IsDBNull(Rd("tb1_JB2012")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2012")), "0")
        JB2013.Text = IIf(IsDBNull(Rd("tb1_JB2013")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2013")), "0")
        JB2016.Text = IIf(IsDBNull(Rd("tb1_JB2016")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2016")), "0")
        '⑫
        JB2021.Text = IIf(IsDBNull(Rd("tb1_JB2021")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2021")), "0")
        JB2022.Text = IIf(IsDBNull(Rd("tb1_JB2022")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2022")), "0")
        JB2023.Text = IIf(IsDBNull(Rd("tb1_JB2023")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2023")), "0")
        JB2026.Text = IIf(IsDBNull(Rd("tb1_JB2026")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2026")), "0")
        '③１
        JB2032.Text = IIf(IsDBNull(Rd("tb1_JB2032")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2032")), "0")
        ' JB203x has no JB2031 box, matching JB6032 to JB6036 in the block above.
        JB2033.Text = IIf(IsDBNull(Rd("tb1_JB2033")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2033")), "0")
        JB2036.Text = IIf(IsDBNull(Rd("tb1_JB2036")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2036")), "0")

        ' From the fourth row on (JB206x, JB208x, JB209x), rows carry no marker comment, here and
        ' in each later six-row block.
        JB2061.Text = IIf(IsDBNull(Rd("tb1_JB2061")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2061")), "0")
        JB2062.Text = IIf(IsDBNull(Rd("tb1_JB2062")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2062")), "0")
        JB2063.Text = IIf(IsDBNull(Rd("tb1_JB2063")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2063")), "0")
        JB2066.Text = IIf(IsDBNull(Rd("tb1_JB2066")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2066")), "0")

        JB2081.Text = IIf(IsDBNull(Rd("tb1_JB2081")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2081")), "0")
        JB2082.Text = IIf(IsDBNull(Rd("tb1_JB2082")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2082")), "0")
        JB2083.Text = IIf(IsDBNull(Rd("tb1_JB2083")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2083")), "0")
        JB2086.Text = IIf(IsDBNull(Rd("tb1_JB2086")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2086")), "0")

        ' The tb1_ half of this section ends at JB2096 after 23 column reads: four each for rows
        ' 201, 202, 206, 208 and 209, and three for row 203.
        JB2091.Text = IIf(IsDBNull(Rd("tb1_JB2091")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2091")), "0")
        JB2092.Text = IIf(IsDBNull(Rd("tb1_JB2092")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2092")), "0")
        JB2093.Text = IIf(IsDBNull(Rd("tb1_JB2093")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2093")), "0")
        JB2096.Text = IIf(IsDBNull(Rd("tb1_JB2096")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB2096")), "0")

        ' JB7xxx reads tb2_, like JB6xxx.
        JB7011.Text = IIf(IsDBNull(Rd("tb2_JB7011")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7011")), "0")
        ' JB7xxx has the same 23-column shape, so the tb2_ side of the query must supply
        ' tb2_JB7011 through tb2_JB7096 under exactly these names.
        JB7012.Text = IIf(IsDBNull(Rd("tb2_JB7012")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7012")), "0")
        JB7013.Text = IIf(IsDBNull(Rd("tb2_JB7013")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7013")), "0")
        JB7016.Text = IIf(IsDBNull(Rd("tb2_JB7016")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7016")), "0")
        '⑫
        JB7021.Text = IIf(IsDBNull(Rd("tb2_JB7021")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7021")), "0")
        JB7022.Text = IIf(IsDBNull(Rd("tb2_JB7022")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7022")), "0")
        JB7023.Text = IIf(IsDBNull(Rd("tb2_JB7023")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7023")), "0")
        JB7026.Text = IIf(IsDBNull(Rd("tb2_JB7026")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7026")), "0")
        '③１
        JB7032.Text = IIf(IsDBNull(Rd("tb2_JB7032")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7032")), "0")
        ' JB7032 is the first box of its row, as there is no JB7031 box.
        JB7033.Text = IIf(IsDBNull(Rd("tb2_JB7033")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7033")), "0")
        JB7036.Text = IIf(IsDBNull(Rd("tb2_JB7036")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7036")), "0")

        JB7061.Text = IIf(IsDBNull(Rd("tb2_JB7061")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7061")), "0")
        JB7062.Text = IIf(IsDBNull(Rd("tb2_JB7062")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7062")), "0")
        JB7063.Text = IIf(IsDBNull(Rd("tb2_JB7063")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7063")), "0")
        JB7066.Text = IIf(IsDBNull(Rd("tb2_JB7066")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7066")), "0")
        ' JB7081 is written right after JB7066, before the blank line, just as JB6081 was in the
        ' block above. JB7082 to JB7086 then complete that row.
        JB7081.Text = IIf(IsDBNull(Rd("tb2_JB7081")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7081")), "0")

        JB7082.Text = IIf(IsDBNull(Rd("tb2_JB7082")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7082")), "0")
        JB7083.Text = IIf(IsDBNull(Rd("tb2_JB7083")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7083")), "0")
        JB7086.Text = IIf(IsDBNull(Rd("tb2_JB7086")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7086")), "0")

        ' JB709x is the last tb2_ amount block in the method. Every read after it uses tb1_, until
        ' the final tb2_UPDCHK read.
        JB7091.Text = IIf(IsDBNull(Rd("tb2_JB7091")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7091")), "0")
        JB7092.Text = IIf(IsDBNull(Rd("tb2_JB7092")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7092")), "0")
        JB7093.Text = IIf(IsDBNull(Rd("tb2_JB7093")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7093")), "0")
        JB7096.Text = IIf(IsDBNull(Rd("tb2_JB7096")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB7096")), "0")

        '----------------
        '⑪
        JB3011.Text = IIf(IsDBNull(Rd("tb1_JB3011")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3011")), "0")
        ' JB3xxx, JB5xxx and JB4xxx read only tb1_ columns and have no tb2_ counterpart here.
        JB3012.Text = IIf(IsDBNull(Rd("tb1_JB3012")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3012")), "0")
        ' The JB3xxx block is the first of three that fill boxes from tb1_ alone, each with the
        ' 23-read shape of JB20xx.
        JB3013.Text = IIf(IsDBNull(Rd("tb1_JB3013")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3013")), "0")
        JB3016.Text = IIf(IsDBNull(Rd("tb1_JB3016")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3016")), "0")
        '⑫
        JB3021.Text = IIf(IsDBNull(Rd("tb1_JB3021")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3021")), "0")
        JB3022.Text = IIf(IsDBNull(Rd("tb1_JB3022")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3022")), "0")
        JB3023.Text = IIf(IsDBNull(Rd("tb1_JB3023")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3023")), "0")
        JB3026.Text = IIf(IsDBNull(Rd("tb1_JB3026")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3026")), "0")
        '③１
        JB3032.Text = IIf(IsDBNull(Rd("tb1_JB3032")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3032")), "0")
        JB3033.Text = IIf(IsDBNull(Rd("tb1_JB3033")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3033")), "0")
        JB3036.Text = IIf(IsDBNull(Rd("tb1_JB3036")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3036")), "0")

        JB3061.Text = IIf(IsDBNull(Rd("tb1_JB3061")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3061")), "0")
        JB3062.Text = IIf(IsDBNull(Rd("tb1_JB3062")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3062")), "0")
        JB3063.Text = IIf(IsDBNull(Rd("tb1_JB3063")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3063")), "0")
        JB3066.Text = IIf(IsDBNull(Rd("tb1_JB3066")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3066")), "0")

        ' JB308x keeps all four boxes. Within each six-row block, only the ③１ row drops its 1 box.
        JB3081.Text = IIf(IsDBNull(Rd("tb1_JB3081")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3081")), "0")
        JB3082.Text = IIf(IsDBNull(Rd("tb1_JB3082")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3082")), "0")
        JB3083.Text = IIf(IsDBNull(Rd("tb1_JB3083")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3083")), "0")
        JB3086.Text = IIf(IsDBNull(Rd("tb1_JB3086")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3086")), "0")

        ' JB3096 ends the JB3xxx block. The next block read is JB5xxx, so the JB4xxx boxes are
        ' filled last of all the amounts.
        JB3091.Text = IIf(IsDBNull(Rd("tb1_JB3091")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3091")), "0")
        JB3092.Text = IIf(IsDBNull(Rd("tb1_JB3092")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3092")), "0")
        JB3093.Text = IIf(IsDBNull(Rd("tb1_JB3093")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3093")), "0")
        JB3096.Text = IIf(IsDBNull(Rd("tb1_JB3096")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB3096")), "0")

        '------------------
        '⑪
        JB5011.Text = IIf(IsDBNull(Rd("tb1_JB5011")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5011")), "0")
        ' JB5011 to JB5096 repeat the same 23 tb1_ reads as JB3xxx, with only the leading digit
        ' changed.
        JB5012.Text = IIf(IsDBNull(Rd("tb1_JB5012")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5012")), "0")
        JB5013.Text = IIf(IsDBNull(Rd("tb1_JB5013")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5013")), "0")
        JB5016.Text = IIf(IsDBNull(Rd("tb1_JB5016")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5016")), "0")
        '⑫
        JB5021.Text = IIf(IsDBNull(Rd("tb1_JB5021")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5021")), "0")
        JB5022.Text = IIf(IsDBNull(Rd("tb1_JB5022")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5022")), "0")
        JB5023.Text = IIf(IsDBNull(Rd("tb1_JB5023")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5023")), "0")
        JB5026.Text = IIf(IsDBNull(Rd("tb1_JB5026")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5026")), "0")
        '③１
        JB5032.Text = IIf(IsDBNull(Rd("tb1_JB5032")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5032")), "0")
        JB5033.Text = IIf(IsDBNull(Rd("tb1_JB5033")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5033")), "0")
        JB5036.Text = IIf(IsDBNull(Rd("tb1_JB5036")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5036")), "0")

        ' Each read uses a literal column name, and the box name is never used to build it. So
        ' renaming a query column for any of these boxes needs a matching change to the string on
        ' its line.
        JB5061.Text = IIf(IsDBNull(Rd("tb1_JB5061")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5061")), "0")
        JB5062.Text = IIf(IsDBNull(Rd("tb1_JB5062")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5062")), "0")
        JB5063.Text = IIf(IsDBNull(Rd("tb1_JB5063")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5063")), "0")
        JB5066.Text = IIf(IsDBNull(Rd("tb1_JB5066")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5066")), "0")

        JB5081.Text = IIf(IsDBNull(Rd("tb1_JB5081")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5081")), "0")
        JB5082.Text = IIf(IsDBNull(Rd("tb1_JB5082")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5082")), "0")
        JB5083.Text = IIf(IsDBNull(Rd("tb1_JB5083")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5083")), "0")
        JB5086.Text = IIf(IsDBNull(Rd("tb1_JB5086")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5086")), "0")

        JB5091.Text = IIf(IsDBNull(Rd("tb1_JB5091")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5091")), "0")
        JB5092.Text = IIf(IsDBNull(Rd("tb1_JB5092")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5092")), "0")
        JB5093.Text = IIf(IsDBNull(Rd("tb1_JB5093")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5093")), "0")
        JB5096.Text = IIf(IsDBNull(Rd("tb1_JB5096")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB5096")), "0")

        '----------------
        '⑪
        JB4011.Text = IIf(IsDBNull(Rd("tb1_JB4011")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4011")), "0")
        ' JB4xxx is the last amount block. After JB4096 the method reads only TCD and the two
        ' UPDCHK columns.
        JB4012.Text = IIf(IsDBNull(Rd("tb1_JB4012")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4012")), "0")
        JB4013.Text = IIf(IsDBNull(Rd("tb1_JB4013")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4013")), "0")
        JB4016.Text = IIf(IsDBNull(Rd("tb1_JB4016")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4016")), "0")
        '⑫
        JB4021.Text = IIf(IsDBNull(Rd("tb1_JB4021")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4021")), "0")
        JB4022.Text = IIf(IsDBNull(Rd("tb1_JB4022")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4022")), "0")
        JB4023.Text = IIf(IsDBNull(Rd("tb1_JB4023")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4023")), "0")
        JB4026.Text = IIf(IsDBNull(Rd("tb1_JB4026")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4026")), "0")
        '③１
        JB4032.Text = IIf(IsDBNull(Rd("tb1_JB4032")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4032")), "0")
        JB4033.Text = IIf(IsDBNull(Rd("tb1_JB4033")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4033")), "0")
        JB4036.Text = IIf(IsDBNull(Rd("tb1_JB4036")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4036")), "0")

        ' The test and the format each index the reader by name, so every amount line looks up the
        ' same column twice on the same row. Keeping the value in a local would not change the
        ' text that is shown.
        JB4061.Text = IIf(IsDBNull(Rd("tb1_JB4061")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4061")), "0")
        JB4062.Text = IIf(IsDBNull(Rd("tb1_JB4062")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4062")), "0")
        JB4063.Text = IIf(IsDBNull(Rd("tb1_JB4063")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4063")), "0")
        JB4066.Text = IIf(IsDBNull(Rd("tb1_JB4066")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4066")), "0")

        JB4081.Text = IIf(IsDBNull(Rd("tb1_JB4081")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4081")), "0")
        JB4082.Text = IIf(IsDBNull(Rd("tb1_JB4082")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4082")), "0")
        JB4083.Text = IIf(IsDBNull(Rd("tb1_JB4083")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4083")), "0")
        JB4086.Text = IIf(IsDBNull(Rd("tb1_JB4086")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4086")), "0")

        ' JB4096 is the final amount box. If any earlier line throws, this box keeps whatever text
        ' it held before the call.
        JB4091.Text = IIf(IsDBNull(Rd("tb1_JB4091")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4091")), "0")
        JB4092.Text = IIf(IsDBNull(Rd("tb1_JB4092")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4092")), "0")
        JB4093.Text = IIf(IsDBNull(Rd("tb1_JB4093")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4093")), "0")
        JB4096.Text = IIf(IsDBNull(Rd("tb1_JB4096")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB4096")), "0")

        '地区負担
        TCD.Text = IIf(IsDBNull(Rd("tb1_TCD")) = False, String.Format("{0:00}", Rd("tb1_TCD")), "0")

        ' Unlike the amounts, the stamps are read without a DBNull check or formatting. Index 0 is
        ' an empty string, 1 holds the tb1_ stamp and 2 the tb2_ stamp. Anything reading
        ' Session("UpdChk") must use these positions.
        gupdchk(0) = ""
        ' Rd returns Object, and the stamp goes in with neither IsDBNull nor String.Format. The
        ' element gets the column value as the reader gives it, subject only to conversion to
        ' gupdchk's element type.
        gupdchk(1) = Rd("tb1_UPDCHK") 'JB11
        ' The tb2_ stamp lands in index 2 even when every tb2_ amount column was DBNull. What that
        ' slot holds depends only on this row's tb2_UPDCHK value.
        gupdchk(2) = Rd("tb2_UPDCHK") 'CA17
        ' The array goes into the session only after every box and both stamps are set. If a
        ' column read throws earlier, the session keeps whatever UpdChk held before.
        Session("UpdChk") = gupdchk
        ' The shown code only ever returns True. A failure reaches the caller as an exception from
        ' the reader, not as a False result.
        Return (True)
    End Function

End Class
