' Compares 72 reported figures in each selected JISY1011 row with the figures they are taken from
' in JISY07011, JISY07012 and JISY08K7, and records every comparison in HJERRW. One query joins
' each tb1 row to twenty source aliases. The read loop copies the 72 source columns into a string
' buffer in a fixed index order, converts each to Decimal, and writes a code, the reported value,
' the computed value and a ○ or × mark into a new HJERRW column. HJERRW and OUTCNT are declared
' outside this method. Each call adds to them and never clears them, so results from earlier
' checks keep their earlier columns. The query must finish before the loop starts, and the reader
' is disposed on both the normal path and the failing path.
Partial Public Class ClsCheck
    '**************************************
    '　【Ｊ０９０１１２，Ｊ０９０２１３，Ｊ０９０３１３】
    '**************************************
    Public Function J090112CHK(ByVal g選択 As Integer) As Boolean
        ' Checks the form named in slot 5 for each JISY1011 row with DIV 02. It compares 72
        ' reported figures with their source figures in JISY07011, JISY07012 and JISY08K7. For
        ' each row it appends one HJERRW row holding the reported value, computed value and ○ or ×
        ' mark for every figure. g選択 = 0 checks only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; g選択 = 1 checks every insurer
        ' with SEL = 1 in 保険者マスタ.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' The statement is built by appending fragments. Each fragment carries its own leading
        ' comma or space, so a fragment that is moved or removed must keep that separator or the
        ' SQL will not parse.
        Dim strSQL As String = ""

        ' Every column carries its table alias because J0193, J0192, J1215 and the other field
        ' names come from several joins. The reader fetches values by these aliases, so a renamed
        ' alias must be renamed in the read block too.
        strSQL = "SELECT "
        ' The first column has no leading comma, and every later column starts with ", ". The four
        ' key fields NENDO, TUKI, TCD and HCD fill output slots 0 to 3.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TUKI As tb1_TUKI"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        ' The 72 reported figures are listed group by group, 18 per group: J01 to J05 with suffix
        ' 1, then suffixes 2, 3 and 4. This is also the order of the EJ91C check codes written
        ' later.
        strSQL = strSQL & ", tb1.J0111 As tb1_J0111"
        strSQL = strSQL & ", tb1.J0121 As tb1_J0121"
        strSQL = strSQL & ", tb1.J0141 As tb1_J0141"
        strSQL = strSQL & ", tb1.J0151 As tb1_J0151"
        strSQL = strSQL & ", tb1.J0211 As tb1_J0211"
        strSQL = strSQL & ", tb1.J0221 As tb1_J0221"
        strSQL = strSQL & ", tb1.J0241 As tb1_J0241"
        strSQL = strSQL & ", tb1.J0251 As tb1_J0251"
        strSQL = strSQL & ", tb1.J0311 As tb1_J0311"
        strSQL = strSQL & ", tb1.J0321 As tb1_J0321"
        strSQL = strSQL & ", tb1.J0341 As tb1_J0341"
        strSQL = strSQL & ", tb1.J0351 As tb1_J0351"
        strSQL = strSQL & ", tb1.J0411 As tb1_J0411"
        strSQL = strSQL & ", tb1.J0421 As tb1_J0421"
        strSQL = strSQL & ", tb1.J0441 As tb1_J0441"
        strSQL = strSQL & ", tb1.J0451 As tb1_J0451"
        strSQL = strSQL & ", tb1.J0511 As tb1_J0511"
        strSQL = strSQL & ", tb1.J0521 As tb1_J0521"
        strSQL = strSQL & ", tb1.J0112 As tb1_J0112"
        strSQL = strSQL & ", tb1.J0122 As tb1_J0122"
        strSQL = strSQL & ", tb1.J0142 As tb1_J0142"
        strSQL = strSQL & ", tb1.J0152 As tb1_J0152"
        strSQL = strSQL & ", tb1.J0212 As tb1_J0212"
        strSQL = strSQL & ", tb1.J0222 As tb1_J0222"
        strSQL = strSQL & ", tb1.J0242 As tb1_J0242"
        strSQL = strSQL & ", tb1.J0252 As tb1_J0252"
        strSQL = strSQL & ", tb1.J0312 As tb1_J0312"
        strSQL = strSQL & ", tb1.J0322 As tb1_J0322"
        strSQL = strSQL & ", tb1.J0342 As tb1_J0342"
        strSQL = strSQL & ", tb1.J0352 As tb1_J0352"
        strSQL = strSQL & ", tb1.J0412 As tb1_J0412"
        strSQL = strSQL & ", tb1.J0422 As tb1_J0422"
        strSQL = strSQL & ", tb1.J0442 As tb1_J0442"
        strSQL = strSQL & ", tb1.J0452 As tb1_J0452"
        strSQL = strSQL & ", tb1.J0512 As tb1_J0512"
        strSQL = strSQL & ", tb1.J0522 As tb1_J0522"
        strSQL = strSQL & ", tb1.J0113 As tb1_J0113"
        strSQL = strSQL & ", tb1.J0123 As tb1_J0123"
        strSQL = strSQL & ", tb1.J0143 As tb1_J0143"
        strSQL = strSQL & ", tb1.J0153 As tb1_J0153"
        strSQL = strSQL & ", tb1.J0213 As tb1_J0213"
        strSQL = strSQL & ", tb1.J0223 As tb1_J0223"
        strSQL = strSQL & ", tb1.J0243 As tb1_J0243"
        strSQL = strSQL & ", tb1.J0253 As tb1_J0253"
        strSQL = strSQL & ", tb1.J0313 As tb1_J0313"
        strSQL = strSQL & ", tb1.J0323 As tb1_J0323"
        strSQL = strSQL & ", tb1.J0343 As tb1_J0343"
        strSQL = strSQL & ", tb1.J0353 As tb1_J0353"
        strSQL = strSQL & ", tb1.J0413 As tb1_J0413"
        strSQL = strSQL & ", tb1.J0423 As tb1_J0423"
        strSQL = strSQL & ", tb1.J0443 As tb1_J0443"
        strSQL = strSQL & ", tb1.J0453 As tb1_J0453"
        strSQL = strSQL & ", tb1.J0513 As tb1_J0513"
        strSQL = strSQL & ", tb1.J0523 As tb1_J0523"
        strSQL = strSQL & ", tb1.J0114 As tb1_J0114"
        strSQL = strSQL & ", tb1.J0124 As tb1_J0124"
        strSQL = strSQL & ", tb1.J0144 As tb1_J0144"
        strSQL = strSQL & ", tb1.J0154 As tb1_J0154"
        strSQL = strSQL & ", tb1.J0214 As tb1_J0214"
        strSQL = strSQL & ", tb1.J0224 As tb1_J0224"
        strSQL = strSQL & ", tb1.J0244 As tb1_J0244"
        strSQL = strSQL & ", tb1.J0254 As tb1_J0254"
        strSQL = strSQL & ", tb1.J0314 As tb1_J0314"
        strSQL = strSQL & ", tb1.J0324 As tb1_J0324"
        strSQL = strSQL & ", tb1.J0344 As tb1_J0344"
        strSQL = strSQL & ", tb1.J0354 As tb1_J0354"
        strSQL = strSQL & ", tb1.J0414 As tb1_J0414"
        strSQL = strSQL & ", tb1.J0424 As tb1_J0424"
        strSQL = strSQL & ", tb1.J0444 As tb1_J0444"
        strSQL = strSQL & ", tb1.J0454 As tb1_J0454"
        strSQL = strSQL & ", tb1.J0514 As tb1_J0514"
        strSQL = strSQL & ", tb1.J0524 As tb1_J0524"
        ' In tb2 and tb3 the first digit after J is the form row the value feeds. The middle digit
        ' picks the group: 2, 5 or 8 with suffix 15 feed the x1 field of groups 1, 2 or 3, and 1,
        ' 4 or 7 with suffix 91 feed the x2 field.
        strSQL = strSQL & ", tb2.J1215 As tb2_J1215"
        strSQL = strSQL & ", tb2.J2215 As tb2_J2215"
        strSQL = strSQL & ", tb2.J1515 As tb2_J1515"
        strSQL = strSQL & ", tb2.J2515 As tb2_J2515"
        strSQL = strSQL & ", tb2.J1815 As tb2_J1815"
        strSQL = strSQL & ", tb2.J2815 As tb2_J2815"
        strSQL = strSQL & ", tb3.J1191 As tb3_J1191"
        strSQL = strSQL & ", tb3.J2191 As tb3_J2191"
        strSQL = strSQL & ", tb3.J3215 As tb3_J3215"
        strSQL = strSQL & ", tb3.J3191 As tb3_J3191"
        strSQL = strSQL & ", tb3.J4215 As tb3_J4215"
        strSQL = strSQL & ", tb3.J4191 As tb3_J4191"
        strSQL = strSQL & ", tb3.J5215 As tb3_J5215"
        strSQL = strSQL & ", tb3.J5191 As tb3_J5191"
        strSQL = strSQL & ", tb3.J1491 As tb3_J1491"
        strSQL = strSQL & ", tb3.J2491 As tb3_J2491"
        strSQL = strSQL & ", tb3.J3515 As tb3_J3515"
        strSQL = strSQL & ", tb3.J3491 As tb3_J3491"
        strSQL = strSQL & ", tb3.J4515 As tb3_J4515"
        strSQL = strSQL & ", tb3.J4491 As tb3_J4491"
        strSQL = strSQL & ", tb3.J5515 As tb3_J5515"
        strSQL = strSQL & ", tb3.J5491 As tb3_J5491"
        strSQL = strSQL & ", tb3.J1791 As tb3_J1791"
        strSQL = strSQL & ", tb3.J2791 As tb3_J2791"
        strSQL = strSQL & ", tb3.J3815 As tb3_J3815"
        strSQL = strSQL & ", tb3.J3791 As tb3_J3791"
        strSQL = strSQL & ", tb3.J4815 As tb3_J4815"
        strSQL = strSQL & ", tb3.J4791 As tb3_J4791"
        strSQL = strSQL & ", tb3.J5815 As tb3_J5815"
        strSQL = strSQL & ", tb3.J5791 As tb3_J5791"
        ' Each JISY08K7 alias gives a pair of columns. J0193 feeds the fourth field of its row and
        ' J0192 feeds the fifth field, so each KBN row supplies two figures.
        strSQL = strSQL & ", tb4.J0193 As tb4_J0193"
        strSQL = strSQL & ", tb4.J0192 As tb4_J0192"
        strSQL = strSQL & ", tb5.J0193 As tb5_J0193"
        strSQL = strSQL & ", tb5.J0192 As tb5_J0192"
        strSQL = strSQL & ", tb6.J0193 As tb6_J0193"
        strSQL = strSQL & ", tb6.J0192 As tb6_J0192"
        strSQL = strSQL & ", tb7.J0193 As tb7_J0193"
        strSQL = strSQL & ", tb7.J0192 As tb7_J0192"
        strSQL = strSQL & ", tb8.J0193 As tb8_J0193"
        strSQL = strSQL & ", tb8.J0192 As tb8_J0192"
        strSQL = strSQL & ", tb9.J0193 As tb9_J0193"
        strSQL = strSQL & ", tb9.J0192 As tb9_J0192"
        strSQL = strSQL & ", tb10.J0193 As tb10_J0193"
        strSQL = strSQL & ", tb10.J0192 As tb10_J0192"
        strSQL = strSQL & ", tb11.J0193 As tb11_J0193"
        strSQL = strSQL & ", tb11.J0192 As tb11_J0192"
        strSQL = strSQL & ", tb12.J0193 As tb12_J0193"
        strSQL = strSQL & ", tb12.J0192 As tb12_J0192"
        strSQL = strSQL & ", tb13.J0193 As tb13_J0193"
        strSQL = strSQL & ", tb13.J0192 As tb13_J0192"
        strSQL = strSQL & ", tb14.J0193 As tb14_J0193"
        strSQL = strSQL & ", tb14.J0192 As tb14_J0192"
        strSQL = strSQL & ", tb15.J0193 As tb15_J0193"
        strSQL = strSQL & ", tb15.J0192 As tb15_J0192"
        ' tb16 and tb17 use the same column names as the group 1 columns of tb2 and tb3. Here they
        ' come from DIV 12 rows and feed group 4.
        strSQL = strSQL & ", tb16.J1215 As tb16_J1215"
        strSQL = strSQL & ", tb16.J2215 As tb16_J2215"
        strSQL = strSQL & ", tb17.J1191 As tb17_J1191"
        strSQL = strSQL & ", tb17.J2191 As tb17_J2191"
        strSQL = strSQL & ", tb17.J3215 As tb17_J3215"
        strSQL = strSQL & ", tb17.J3191 As tb17_J3191"
        strSQL = strSQL & ", tb17.J4215 As tb17_J4215"
        strSQL = strSQL & ", tb17.J4191 As tb17_J4191"
        strSQL = strSQL & ", tb17.J5215 As tb17_J5215"
        strSQL = strSQL & ", tb17.J5191 As tb17_J5191"
        strSQL = strSQL & ", tb18.J0193 As tb18_J0193"
        strSQL = strSQL & ", tb18.J0192 As tb18_J0192"
        strSQL = strSQL & ", tb19.J0193 As tb19_J0193"
        strSQL = strSQL & ", tb19.J0192 As tb19_J0192"
        strSQL = strSQL & ", tb20.J0193 As tb20_J0193"
        strSQL = strSQL & ", tb20.J0192 As tb20_J0192"
        strSQL = strSQL & ", tb21.J0193 As tb21_J0193"
        strSQL = strSQL & ", tb21.J0192 As tb21_J0192"
        ' Only the filters on tb1 decide which insurers appear. Every other alias just adds
        ' columns to the row of the insurer it matches.
        strSQL = strSQL & " FROM JISY1011 As tb1 "
        ' Every source table is LEFT JOINed, so an insurer with no source row is still checked.
        ' Its missing values come back NULL and count as 0 below. If a source table has more than
        ' one row for the same NENDO, TCD, HCD and DIV or KBN, the tb1 row repeats and one output
        ' row is written per combination.
        strSQL = strSQL & " LEFT JOIN JISY07011 As tb2"
        ' DIV 09 in JISY07011 and JISY07012 feeds groups 1 to 3; DIV 12 in tb16 and tb17 feeds
        ' group 4 only. These DIV values are numeric literals, so the leading zero has no effect.
        strSQL = strSQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=09)"
        ' JISY07012 DIV 09 supplies 24 of the source figures: the x1 and x2 fields of rows J03 to
        ' J05 and the x2 fields of rows J01 and J02, across groups 1 to 3.
        strSQL = strSQL & " LEFT JOIN JISY07012 As tb3"
        strSQL = strSQL & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=09)"
        ' In JISY08K7, the second KBN digit matches the figure row: 7117 feeds J0141/J0151, 7217
        ' feeds J0241/J0251, and so on up to 74xx for J04. The last two characters pick the group:
        ' 17 → 1, 18 → 2, 19 → 3, 1A → 4. Row J05 has no KBN source and only checks its 11 and 21
        ' fields.
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb4"
        ' Each KBN has its own alias so that twelve separate JISY08K7 rows become columns of one
        ' result row. Each KBN's J0193 and J0192 then land in fixed positions.
        strSQL = strSQL & " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.KBN='7117')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb5"
        strSQL = strSQL & " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.KBN='7217')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb6"
        strSQL = strSQL & " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.KBN='7317')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb7"
        strSQL = strSQL & " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD AND tb7.KBN='7417')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb8"
        ' tb8 to tb11 are the group 2 KBN rows, ending in 18.
        strSQL = strSQL & " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD AND tb8.KBN='7118')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb9"
        strSQL = strSQL & " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD AND tb9.KBN='7218')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb10"
        strSQL = strSQL & " ON(tb10.NENDO=tb1.NENDO AND tb10.TCD=tb1.TCD AND tb10.HCD=tb1.HCD AND tb10.KBN='7318')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb11"
        strSQL = strSQL & " ON(tb11.NENDO=tb1.NENDO AND tb11.TCD=tb1.TCD AND tb11.HCD=tb1.HCD AND tb11.KBN='7418')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb12"
        ' tb12 to tb15 are the group 3 KBN rows, ending in 19.
        strSQL = strSQL & " ON(tb12.NENDO=tb1.NENDO AND tb12.TCD=tb1.TCD AND tb12.HCD=tb1.HCD AND tb12.KBN='7119')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb13"
        strSQL = strSQL & " ON(tb13.NENDO=tb1.NENDO AND tb13.TCD=tb1.TCD AND tb13.HCD=tb1.HCD AND tb13.KBN='7219')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb14"
        strSQL = strSQL & " ON(tb14.NENDO=tb1.NENDO AND tb14.TCD=tb1.TCD AND tb14.HCD=tb1.HCD AND tb14.KBN='7319')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb15"
        strSQL = strSQL & " ON(tb15.NENDO=tb1.NENDO AND tb15.TCD=tb1.TCD AND tb15.HCD=tb1.HCD AND tb15.KBN='7419')"
        ' This join supplies only J1215 and J2215, the group 4 sources for J0114 and J0214.
        strSQL = strSQL & " LEFT JOIN JISY07011 As tb16"
        strSQL = strSQL & " ON(tb16.NENDO=tb1.NENDO AND tb16.TCD=tb1.TCD AND tb16.HCD=tb1.HCD AND tb16.DIV=12)"
        strSQL = strSQL & " LEFT JOIN JISY07012 As tb17"
        strSQL = strSQL & " ON(tb17.NENDO=tb1.NENDO AND tb17.TCD=tb1.TCD AND tb17.HCD=tb1.HCD AND tb17.DIV=12)"
        ' KBN is compared as quoted text, so the letter in 711A to 741A matches like any other
        ' character.
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb18"
        strSQL = strSQL & " ON(tb18.NENDO=tb1.NENDO AND tb18.TCD=tb1.TCD AND tb18.HCD=tb1.HCD AND tb18.KBN='711A')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb19"
        strSQL = strSQL & " ON(tb19.NENDO=tb1.NENDO AND tb19.TCD=tb1.TCD AND tb19.HCD=tb1.HCD AND tb19.KBN='721A')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb20"
        strSQL = strSQL & " ON(tb20.NENDO=tb1.NENDO AND tb20.TCD=tb1.TCD AND tb20.HCD=tb1.HCD AND tb20.KBN='731A')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb21"
        strSQL = strSQL & " ON(tb21.NENDO=tb1.NENDO AND tb21.TCD=tb1.TCD AND tb21.HCD=tb1.HCD AND tb21.KBN='741A')"
        ' NENDO is quoted with single quotes doubled. TCD and HCD are concatenated unquoted and
        ' compare as numbers.
        strSQL = strSQL & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' AND binds tighter than OR, so this reads as (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND g選択 = 0) OR (SEL = 1
        ' AND g選択 = 1). g選択 goes into the SQL as a literal, so the database evaluates text such as
        ' "1=0". Any value other than 0 or 1 matches no row.
        strSQL = strSQL & " AND " & g選択 & "=0 OR"
        ' This subquery must return at most one 保険者マスタ row per TCD and HCD. If none exists, it
        ' yields NULL, the comparison is not true, and the insurer is left out when g選択 = 1.
        strSQL = strSQL & " (select SEL from 保険者マスタ"
        ' The subquery is correlated on tb1's TCD and HCD, so it looks up the SEL flag separately
        ' for each candidate row.
        strSQL = strSQL & " where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1"
        ' These two closing parentheses end the group opened by "((" in the HCD condition. Without
        ' them, the OR would split the whole WHERE clause, and the SEL branch would ignore the
        ' NENDO and TCD filters.
        strSQL = strSQL & "))"
        ' This range applies in both modes, so with g選択 = 0 an insurer number outside 300–887
        ' yields no row and nothing is checked.
        strSQL = strSQL & " AND tb1.HCD between 300 AND 887"
        ' The join conditions do not use tb1's DIV. The source tables are picked by their own DIV
        ' 09, DIV 12 or KBN values, whatever DIV tb1 has.
        strSQL = strSQL & " AND tb1.DIV=02 "
        ' The function only ever returns True. Any failure is rethrown from the Catch, so this
        ' False never reaches a caller.
        J090112CHK = False
        ' The query, the reads and all HJERRW writes sit inside one Try, so every failure leaves
        ' through the single rethrow in the Catch.
        Try
            ' dr is assigned only if ExecuteSql2 returns. If it throws, dr stays Nothing and the
            ' Finally block has nothing to dispose.
            dr = dbj.ExecuteSql2(strSQL)
            ' With no matching row, nothing is appended to HJERRW and the function still returns
            ' True.
            If dr.HasRows Then
                ' Everything inside the loop works only on the current result row. The only state
                ' carried from one row to the next is OUTCNT and the growing HJERRW.
                While dr.Read
                    ' NENDO is converted to Date here. A value that cannot convert raises an
                    ' exception and aborts the whole check through the Catch block.
                    Dim Strnendo As Date = dr("tb1_NENDO")
                    ' Bounds 0 to 72 give 73 slots. Slots 0–71 hold the source values and slot 72
                    ' stays "0". Every slot starts as "0" so that a NULL column from a missing
                    ' join gives a computed value of 0.
                    Dim strJ(72) As String
                    For i As Integer = 0 To 72
                        strJ(i) = "0"
                    Next
                    ' This is always true inside the Read loop; the block only maps NULL to "0".
                    ' Index order: 0–5 from tb2; 6–29 from tb3; 30–53 from tb4–tb15 in pairs
                    ' (J0193 then J0192); 54–55 from tb16; 56–63 from tb17; 64–71 from tb18–tb21
                    ' in pairs.
                    If dr.HasRows Then
                        ' Assigning a column to a String element stores its text form. Val later
                        ' reads that text back into a number.
                        If IsDBNull(dr("tb2_J1215")) = False Then strJ(0) = dr("tb2_J1215")
                        If IsDBNull(dr("tb2_J2215")) = False Then strJ(1) = dr("tb2_J2215")
                        If IsDBNull(dr("tb2_J1515")) = False Then strJ(2) = dr("tb2_J1515")
                        If IsDBNull(dr("tb2_J2515")) = False Then strJ(3) = dr("tb2_J2515")
                        If IsDBNull(dr("tb2_J1815")) = False Then strJ(4) = dr("tb2_J1815")
                        If IsDBNull(dr("tb2_J2815")) = False Then strJ(5) = dr("tb2_J2815")
                        If IsDBNull(dr("tb3_J1191")) = False Then strJ(6) = dr("tb3_J1191")
                        If IsDBNull(dr("tb3_J2191")) = False Then strJ(7) = dr("tb3_J2191")
                        If IsDBNull(dr("tb3_J3215")) = False Then strJ(8) = dr("tb3_J3215")
                        If IsDBNull(dr("tb3_J3191")) = False Then strJ(9) = dr("tb3_J3191")
                        If IsDBNull(dr("tb3_J4215")) = False Then strJ(10) = dr("tb3_J4215")
                        If IsDBNull(dr("tb3_J4191")) = False Then strJ(11) = dr("tb3_J4191")
                        If IsDBNull(dr("tb3_J5215")) = False Then strJ(12) = dr("tb3_J5215")
                        If IsDBNull(dr("tb3_J5191")) = False Then strJ(13) = dr("tb3_J5191")
                        If IsDBNull(dr("tb3_J1491")) = False Then strJ(14) = dr("tb3_J1491")
                        If IsDBNull(dr("tb3_J2491")) = False Then strJ(15) = dr("tb3_J2491")
                        If IsDBNull(dr("tb3_J3515")) = False Then strJ(16) = dr("tb3_J3515")
                        If IsDBNull(dr("tb3_J3491")) = False Then strJ(17) = dr("tb3_J3491")
                        If IsDBNull(dr("tb3_J4515")) = False Then strJ(18) = dr("tb3_J4515")
                        If IsDBNull(dr("tb3_J4491")) = False Then strJ(19) = dr("tb3_J4491")
                        If IsDBNull(dr("tb3_J5515")) = False Then strJ(20) = dr("tb3_J5515")
                        If IsDBNull(dr("tb3_J5491")) = False Then strJ(21) = dr("tb3_J5491")
                        If IsDBNull(dr("tb3_J1791")) = False Then strJ(22) = dr("tb3_J1791")
                        If IsDBNull(dr("tb3_J2791")) = False Then strJ(23) = dr("tb3_J2791")
                        If IsDBNull(dr("tb3_J3815")) = False Then strJ(24) = dr("tb3_J3815")
                        If IsDBNull(dr("tb3_J3791")) = False Then strJ(25) = dr("tb3_J3791")
                        If IsDBNull(dr("tb3_J4815")) = False Then strJ(26) = dr("tb3_J4815")
                        If IsDBNull(dr("tb3_J4791")) = False Then strJ(27) = dr("tb3_J4791")
                        If IsDBNull(dr("tb3_J5815")) = False Then strJ(28) = dr("tb3_J5815")
                        If IsDBNull(dr("tb3_J5791")) = False Then strJ(29) = dr("tb3_J5791")
                        If IsDBNull(dr("tb4_J0193")) = False Then strJ(30) = dr("tb4_J0193")
                        If IsDBNull(dr("tb4_J0192")) = False Then strJ(31) = dr("tb4_J0192")
                        If IsDBNull(dr("tb5_J0193")) = False Then strJ(32) = dr("tb5_J0193")
                        If IsDBNull(dr("tb5_J0192")) = False Then strJ(33) = dr("tb5_J0192")
                        If IsDBNull(dr("tb6_J0193")) = False Then strJ(34) = dr("tb6_J0193")
                        If IsDBNull(dr("tb6_J0192")) = False Then strJ(35) = dr("tb6_J0192")
                        If IsDBNull(dr("tb7_J0193")) = False Then strJ(36) = dr("tb7_J0193")
                        If IsDBNull(dr("tb7_J0192")) = False Then strJ(37) = dr("tb7_J0192")
                        If IsDBNull(dr("tb8_J0193")) = False Then strJ(38) = dr("tb8_J0193")
                        If IsDBNull(dr("tb8_J0192")) = False Then strJ(39) = dr("tb8_J0192")
                        If IsDBNull(dr("tb9_J0193")) = False Then strJ(40) = dr("tb9_J0193")
                        If IsDBNull(dr("tb9_J0192")) = False Then strJ(41) = dr("tb9_J0192")
                        If IsDBNull(dr("tb10_J0193")) = False Then strJ(42) = dr("tb10_J0193")
                        If IsDBNull(dr("tb10_J0192")) = False Then strJ(43) = dr("tb10_J0192")
                        If IsDBNull(dr("tb11_J0193")) = False Then strJ(44) = dr("tb11_J0193")
                        If IsDBNull(dr("tb11_J0192")) = False Then strJ(45) = dr("tb11_J0192")
                        If IsDBNull(dr("tb12_J0193")) = False Then strJ(46) = dr("tb12_J0193")
                        If IsDBNull(dr("tb12_J0192")) = False Then strJ(47) = dr("tb12_J0192")
                        If IsDBNull(dr("tb13_J0193")) = False Then strJ(48) = dr("tb13_J0193")
                        If IsDBNull(dr("tb13_J0192")) = False Then strJ(49) = dr("tb13_J0192")
                        If IsDBNull(dr("tb14_J0193")) = False Then strJ(50) = dr("tb14_J0193")
                        If IsDBNull(dr("tb14_J0192")) = False Then strJ(51) = dr("tb14_J0192")
                        If IsDBNull(dr("tb15_J0193")) = False Then strJ(52) = dr("tb15_J0193")
                        If IsDBNull(dr("tb15_J0192")) = False Then strJ(53) = dr("tb15_J0192")
                        If IsDBNull(dr("tb16_J1215")) = False Then strJ(54) = dr("tb16_J1215")
                        If IsDBNull(dr("tb16_J2215")) = False Then strJ(55) = dr("tb16_J2215")
                        If IsDBNull(dr("tb17_J1191")) = False Then strJ(56) = dr("tb17_J1191")
                        If IsDBNull(dr("tb17_J2191")) = False Then strJ(57) = dr("tb17_J2191")
                        If IsDBNull(dr("tb17_J3215")) = False Then strJ(58) = dr("tb17_J3215")
                        If IsDBNull(dr("tb17_J3191")) = False Then strJ(59) = dr("tb17_J3191")
                        If IsDBNull(dr("tb17_J4215")) = False Then strJ(60) = dr("tb17_J4215")
                        If IsDBNull(dr("tb17_J4191")) = False Then strJ(61) = dr("tb17_J4191")
                        If IsDBNull(dr("tb17_J5215")) = False Then strJ(62) = dr("tb17_J5215")
                        If IsDBNull(dr("tb17_J5191")) = False Then strJ(63) = dr("tb17_J5191")
                        If IsDBNull(dr("tb18_J0193")) = False Then strJ(64) = dr("tb18_J0193")
                        If IsDBNull(dr("tb18_J0192")) = False Then strJ(65) = dr("tb18_J0192")
                        If IsDBNull(dr("tb19_J0193")) = False Then strJ(66) = dr("tb19_J0193")
                        If IsDBNull(dr("tb19_J0192")) = False Then strJ(67) = dr("tb19_J0192")
                        If IsDBNull(dr("tb20_J0193")) = False Then strJ(68) = dr("tb20_J0193")
                        If IsDBNull(dr("tb20_J0192")) = False Then strJ(69) = dr("tb20_J0192")
                        If IsDBNull(dr("tb21_J0193")) = False Then strJ(70) = dr("tb21_J0193")
                        If IsDBNull(dr("tb21_J0192")) = False Then strJ(71) = dr("tb21_J0192")
                    End If
                    '計算
                    Dim strJ0111Sum As Decimal = Val(strJ(0))
                    ' Val reads the leading number of the text and returns a Double, which is then
                    ' converted to Decimal. A slot still holding "0" gives 0.
                    Dim strJ0121Sum As Decimal = Val(strJ(6))
                    Dim strJ0141Sum As Decimal = Val(strJ(30))
                    Dim strJ0151Sum As Decimal = Val(strJ(31))

                    ' Row J03 has no tb2 source: J0311 takes tb3.J3215, unlike J0111 and J0211,
                    ' which take tb2 fields.
                    Dim strJ0211Sum As Decimal = Val(strJ(1))
                    Dim strJ0221Sum As Decimal = Val(strJ(7))
                    Dim strJ0241Sum As Decimal = Val(strJ(32))
                    Dim strJ0251Sum As Decimal = Val(strJ(33))
                    Dim strJ0311Sum As Decimal = Val(strJ(8))
                    Dim strJ0321Sum As Decimal = Val(strJ(9))
                    Dim strJ0341Sum As Decimal = Val(strJ(34))
                    Dim strJ0351Sum As Decimal = Val(strJ(35))
                    Dim strJ0411Sum As Decimal = Val(strJ(10))
                    Dim strJ0421Sum As Decimal = Val(strJ(11))
                    Dim strJ0441Sum As Decimal = Val(strJ(36))
                    Dim strJ0451Sum As Decimal = Val(strJ(37))
                    Dim strJ0511Sum As Decimal = Val(strJ(12))
                    Dim strJ0521Sum As Decimal = Val(strJ(13))

                    ' Group 2 reads tb2 indexes 2–3, tb3 indexes 14–21 and the KBN xx18 pairs at
                    ' 38–45.
                    Dim strJ0112Sum As Decimal = Val(strJ(2))
                    Dim strJ0122Sum As Decimal = Val(strJ(14))
                    Dim strJ0142Sum As Decimal = Val(strJ(38))
                    Dim strJ0152Sum As Decimal = Val(strJ(39))
                    Dim strJ0212Sum As Decimal = Val(strJ(3))
                    Dim strJ0222Sum As Decimal = Val(strJ(15))
                    Dim strJ0242Sum As Decimal = Val(strJ(40))
                    Dim strJ0252Sum As Decimal = Val(strJ(41))
                    Dim strJ0312Sum As Decimal = Val(strJ(16))
                    Dim strJ0322Sum As Decimal = Val(strJ(17))
                    Dim strJ0342Sum As Decimal = Val(strJ(42))
                    Dim strJ0352Sum As Decimal = Val(strJ(43))
                    Dim strJ0412Sum As Decimal = Val(strJ(18))
                    Dim strJ0422Sum As Decimal = Val(strJ(19))
                    Dim strJ0442Sum As Decimal = Val(strJ(44))
                    Dim strJ0452Sum As Decimal = Val(strJ(45))
                    Dim strJ0512Sum As Decimal = Val(strJ(20))
                    Dim strJ0522Sum As Decimal = Val(strJ(21))

                    ' Group 3 reads tb2 indexes 4–5, tb3 indexes 22–29 and the KBN xx19 pairs at
                    ' 46–53.
                    Dim strJ0113Sum As Decimal = Val(strJ(4))
                    Dim strJ0123Sum As Decimal = Val(strJ(22))
                    Dim strJ0143Sum As Decimal = Val(strJ(46))
                    Dim strJ0153Sum As Decimal = Val(strJ(47))
                    Dim strJ0213Sum As Decimal = Val(strJ(5))
                    Dim strJ0223Sum As Decimal = Val(strJ(23))
                    Dim strJ0243Sum As Decimal = Val(strJ(48))
                    Dim strJ0253Sum As Decimal = Val(strJ(49))
                    Dim strJ0313Sum As Decimal = Val(strJ(24))
                    Dim strJ0323Sum As Decimal = Val(strJ(25))
                    Dim strJ0343Sum As Decimal = Val(strJ(50))
                    Dim strJ0353Sum As Decimal = Val(strJ(51))
                    Dim strJ0413Sum As Decimal = Val(strJ(26))
                    Dim strJ0423Sum As Decimal = Val(strJ(27))
                    Dim strJ0443Sum As Decimal = Val(strJ(52))
                    Dim strJ0453Sum As Decimal = Val(strJ(53))
                    Dim strJ0513Sum As Decimal = Val(strJ(28))
                    Dim strJ0523Sum As Decimal = Val(strJ(29))

                    ' Group 4 reads indexes 54–71, not a continuation of the 0–29 pattern, because
                    ' its DIV 12 and KBN xx1A values come from the separate joins tb16–tb21.
                    Dim strJ0114Sum As Decimal = Val(strJ(54))
                    Dim strJ0124Sum As Decimal = Val(strJ(56))
                    Dim strJ0144Sum As Decimal = Val(strJ(64))
                    Dim strJ0154Sum As Decimal = Val(strJ(65))
                    Dim strJ0214Sum As Decimal = Val(strJ(55))
                    Dim strJ0224Sum As Decimal = Val(strJ(57))
                    Dim strJ0244Sum As Decimal = Val(strJ(66))
                    Dim strJ0254Sum As Decimal = Val(strJ(67))
                    Dim strJ0314Sum As Decimal = Val(strJ(58))
                    Dim strJ0324Sum As Decimal = Val(strJ(59))
                    Dim strJ0344Sum As Decimal = Val(strJ(68))
                    Dim strJ0354Sum As Decimal = Val(strJ(69))
                    Dim strJ0414Sum As Decimal = Val(strJ(60))
                    Dim strJ0424Sum As Decimal = Val(strJ(61))
                    Dim strJ0444Sum As Decimal = Val(strJ(70))
                    Dim strJ0454Sum As Decimal = Val(strJ(71))
                    Dim strJ0514Sum As Decimal = Val(strJ(62))
                    Dim strJ0524Sum As Decimal = Val(strJ(63))

                    ' OUTCNT is raised before the ReDim so this row gets a new index after any
                    ' rows already present. Nothing in this method resets it.
                    OUTCNT += 1
                    ' ReDim Preserve may only change the last bound, so every ReDim of HJERRW must
                    ' keep the first bound at 400. The second dimension is the output row and
                    ' grows by one for each insurer row read here.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Slots 0 to 5 identify the output row and are written once per insurer. The
                    ' per-check slots follow from 6 onward.
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")                                     '年度取得
                    If IsDBNull(dr("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI")                                  '月情報取得
                    Else
                        ' A NULL month is stored as "" so the listing receives text rather than
                        ' DBNull.
                        HJERRW(1, OUTCNT) = ""                                              '月情報取得
                    End If
                    ' TCD and HCD come from the row itself, so with g選択 = 1 each output column
                    ' names the insurer it was built from.
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")                                       '取得した都道府県コードを代入
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")                                       '取得した保険者コードを代入
                    ' The fixed 759 and the form name in slot 5 are written into every column this
                    ' method adds, so all 72 checks of one insurer share them.
                    HJERRW(4, OUTCNT) = 759                                                 '帳票制御マスタ内のエラー番号
                    HJERRW(5, OUTCNT) = "様式第９－１（その１－２）"                        '帳票制御マスタ検索用フォーム名１をセット
                    'J0111チェック
                    HJERRW(6, OUTCNT) = "EJ91C01"
                    ' Each check fills four slots 80 apart: the code at k, the reported value at
                    ' k+80, the computed value at k+160 and the mark at k+240. Here k is 6, giving
                    ' 86, 166 and 246. The last check uses 77, 157, 237 and 317.
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J0111") + 0).ToString("#,0")          'データ出力
                    ' J0111's computed value is tb2.J1215 (JISY07011, DIV 09), carried through
                    ' strJ(0). With no tb2 row the computed value is 0, so a reported 1,200 gets
                    ' ×.
                    HJERRW(166, OUTCNT) = Val(strJ0111Sum).ToString("#,0")                 '計算値
                    ' The comparison is exact, with no tolerance. A difference below the shown
                    ' precision still gives ×. For example, reported 100.4 and computed 100 both
                    ' display as "100", but the mark is ×.
                    HJERRW(246, OUTCNT) = If(dr("tb1_J0111") + 0 <> strJ0111Sum, "×", "○")
                    'J0121チェック
                    HJERRW(7, OUTCNT) = "EJ91C02"
                    ' J0121 is computed from tb3.J1191 in JISY07012 DIV 09 through strJ(6). The
                    ' reported side is read straight from the row, not through strJ.
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J0121") + 0).ToString("#,0")          'データ出力
                    HJERRW(167, OUTCNT) = Val(strJ0121Sum).ToString("#,0")                 '計算値
                    ' The mark compares the raw reported column with the Decimal built from strJ.
                    ' The formatted strings in the two slots above are not what gets compared.
                    HJERRW(247, OUTCNT) = If(dr("tb1_J0121") + 0 <> strJ0121Sum, "×", "○")
                    'J0141チェック
                    HJERRW(8, OUTCNT) = "EJ91C03"
                    ' The x4 fields of each row (J0141, J0241, J0341, J0441 and their group 2–4
                    ' counterparts, all read from J0193) show 8 decimals. For example, 0.123456789
                    ' shows as "0.12345679". All other fields round to whole numbers with
                    ' thousands separators.
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J0141") + 0).ToString("#,0.00000000")  'データ出力
                    ' J0141's source is J0193 of the KBN 7117 row, alias tb4, carried through
                    ' strJ(30).
                    HJERRW(168, OUTCNT) = Val(strJ0141Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(248, OUTCNT) = If(dr("tb1_J0141") + 0 <> strJ0141Sum, "×", "○")
                    'J0151チェック
                    HJERRW(9, OUTCNT) = "EJ91C04"
                    ' J0151 uses J0192 of the same 7117 row through strJ(31). One missing tb4 row
                    ' therefore sets the computed values of both J0141 and J0151 to 0.
                    HJERRW(89, OUTCNT) = Val(dr("tb1_J0151") + 0).ToString("#,0")          'データ出力
                    HJERRW(169, OUTCNT) = Val(strJ0151Sum).ToString("#,0")                 '計算値
                    HJERRW(249, OUTCNT) = If(dr("tb1_J0151") + 0 <> strJ0151Sum, "×", "○")
                    'J0211チェック
                    HJERRW(10, OUTCNT) = "EJ91C05"
                    ' Row J02 follows row J01's pattern one source column along: J0211 takes
                    ' tb2.J2215 through strJ(1).
                    HJERRW(90, OUTCNT) = Val(dr("tb1_J0211") + 0).ToString("#,0")          'データ出力
                    HJERRW(170, OUTCNT) = Val(strJ0211Sum).ToString("#,0")                 '計算値
                    HJERRW(250, OUTCNT) = If(dr("tb1_J0211") + 0 <> strJ0211Sum, "×", "○")
                    'J0221チェック
                    HJERRW(11, OUTCNT) = "EJ91C06"
                    ' J0221 takes tb3.J2191 through strJ(7).
                    HJERRW(91, OUTCNT) = Val(dr("tb1_J0221") + 0).ToString("#,0")          'データ出力
                    HJERRW(171, OUTCNT) = Val(strJ0221Sum).ToString("#,0")                 '計算値
                    HJERRW(251, OUTCNT) = If(dr("tb1_J0221") + 0 <> strJ0221Sum, "×", "○")
                    'J0241チェック
                    HJERRW(12, OUTCNT) = "EJ91C07"
                    ' J0241 takes J0193 of the KBN 7217 row (tb5) through strJ(32). A reported 0.5
                    ' with a source of 0.5 gets ○. With no 7217 row the computed value shows as
                    ' 0.00000000 and the mark is ×.
                    HJERRW(92, OUTCNT) = Val(dr("tb1_J0241") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(172, OUTCNT) = Val(strJ0241Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(252, OUTCNT) = If(dr("tb1_J0241") + 0 <> strJ0241Sum, "×", "○")
                    'J0251チェック
                    HJERRW(13, OUTCNT) = "EJ91C08"
                    ' J0251 takes J0192 of the 7217 row through strJ(33).
                    HJERRW(93, OUTCNT) = Val(dr("tb1_J0251") + 0).ToString("#,0")          'データ出力
                    HJERRW(173, OUTCNT) = Val(strJ0251Sum).ToString("#,0")                 '計算値
                    HJERRW(253, OUTCNT) = If(dr("tb1_J0251") + 0 <> strJ0251Sum, "×", "○")
                    'J0311チェック
                    HJERRW(14, OUTCNT) = "EJ91C09"
                    ' J0311 takes tb3.J3215 through strJ(8). Suffix 215 marks the group 1 x1
                    ' source in tb3, just as 191 marks x2.
                    HJERRW(94, OUTCNT) = Val(dr("tb1_J0311") + 0).ToString("#,0")          'データ出力
                    HJERRW(174, OUTCNT) = Val(strJ0311Sum).ToString("#,0")                 '計算値
                    HJERRW(254, OUTCNT) = If(dr("tb1_J0311") + 0 <> strJ0311Sum, "×", "○")
                    'J0321チェック
                    HJERRW(15, OUTCNT) = "EJ91C10"
                    ' J0321 takes tb3.J3191 through strJ(9).
                    HJERRW(95, OUTCNT) = Val(dr("tb1_J0321") + 0).ToString("#,0")          'データ出力
                    HJERRW(175, OUTCNT) = Val(strJ0321Sum).ToString("#,0")                 '計算値
                    HJERRW(255, OUTCNT) = If(dr("tb1_J0321") + 0 <> strJ0321Sum, "×", "○")
                    'J0341チェック
                    HJERRW(16, OUTCNT) = "EJ91C11"
                    ' J0341 takes J0193 of the KBN 7317 row (tb6) through strJ(34).
                    HJERRW(96, OUTCNT) = Val(dr("tb1_J0341") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(176, OUTCNT) = Val(strJ0341Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(256, OUTCNT) = If(dr("tb1_J0341") + 0 <> strJ0341Sum, "×", "○")
                    'J0351チェック
                    HJERRW(17, OUTCNT) = "EJ91C12"
                    ' J0351 takes J0192 of the 7317 row through strJ(35).
                    HJERRW(97, OUTCNT) = Val(dr("tb1_J0351") + 0).ToString("#,0")          'データ出力
                    HJERRW(177, OUTCNT) = Val(strJ0351Sum).ToString("#,0")                 '計算値
                    HJERRW(257, OUTCNT) = If(dr("tb1_J0351") + 0 <> strJ0351Sum, "×", "○")
                    'J0411チェック
                    HJERRW(18, OUTCNT) = "EJ91C13"
                    ' J0411 takes tb3.J4215 through strJ(10).
                    HJERRW(98, OUTCNT) = Val(dr("tb1_J0411") + 0).ToString("#,0")          'データ出力
                    HJERRW(178, OUTCNT) = Val(strJ0411Sum).ToString("#,0")                 '計算値
                    HJERRW(258, OUTCNT) = If(dr("tb1_J0411") + 0 <> strJ0411Sum, "×", "○")
                    'J0421チェック
                    HJERRW(19, OUTCNT) = "EJ91C14"
                    ' J0421 takes tb3.J4191 through strJ(11).
                    HJERRW(99, OUTCNT) = Val(dr("tb1_J0421") + 0).ToString("#,0")          'データ出力
                    HJERRW(179, OUTCNT) = Val(strJ0421Sum).ToString("#,0")                 '計算値
                    HJERRW(259, OUTCNT) = If(dr("tb1_J0421") + 0 <> strJ0421Sum, "×", "○")
                    'J0441チェック
                    HJERRW(20, OUTCNT) = "EJ91C15"
                    ' J0441 takes J0193 of the KBN 7417 row (tb7) through strJ(36). This is the
                    ' last KBN row used by group 1.
                    HJERRW(100, OUTCNT) = Val(dr("tb1_J0441") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(180, OUTCNT) = Val(strJ0441Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(260, OUTCNT) = If(dr("tb1_J0441") + 0 <> strJ0441Sum, "×", "○")
                    'J0451チェック
                    HJERRW(21, OUTCNT) = "EJ91C16"
                    ' J0451 takes J0192 of the 7417 row through strJ(37).
                    HJERRW(101, OUTCNT) = Val(dr("tb1_J0451") + 0).ToString("#,0")          'データ出力
                    HJERRW(181, OUTCNT) = Val(strJ0451Sum).ToString("#,0")                 '計算値
                    HJERRW(261, OUTCNT) = If(dr("tb1_J0451") + 0 <> strJ0451Sum, "×", "○")
                    'J0511チェック
                    HJERRW(22, OUTCNT) = "EJ91C17"
                    ' J0511 takes tb3.J5215 through strJ(12). Row J05 has only two checks per
                    ' group, so each group holds 18 checks, not 20.
                    HJERRW(102, OUTCNT) = Val(dr("tb1_J0511") + 0).ToString("#,0")          'データ出力
                    HJERRW(182, OUTCNT) = Val(strJ0511Sum).ToString("#,0")                 '計算値
                    HJERRW(262, OUTCNT) = If(dr("tb1_J0511") + 0 <> strJ0511Sum, "×", "○")
                    'J0521チェック
                    HJERRW(23, OUTCNT) = "EJ91C18"
                    ' J0521 takes tb3.J5191 through strJ(13). It closes group 1 at code slot 23,
                    ' and the next check starts group 2 at slot 24.
                    HJERRW(103, OUTCNT) = Val(dr("tb1_J0521") + 0).ToString("#,0")          'データ出力
                    HJERRW(183, OUTCNT) = Val(strJ0521Sum).ToString("#,0")                 '計算値
                    HJERRW(263, OUTCNT) = If(dr("tb1_J0521") + 0 <> strJ0521Sum, "×", "○")
                    'J0112チェック
                    HJERRW(24, OUTCNT) = "EJ91C19"
                    ' Group 2 fills code slots 24 to 41. J0112 takes tb2.J1515 through strJ(2).
                    HJERRW(104, OUTCNT) = Val(dr("tb1_J0112") + 0).ToString("#,0")          'データ出力
                    HJERRW(184, OUTCNT) = Val(strJ0112Sum).ToString("#,0")                 '計算値
                    HJERRW(264, OUTCNT) = If(dr("tb1_J0112") + 0 <> strJ0112Sum, "×", "○")
                    'J0122チェック
                    HJERRW(25, OUTCNT) = "EJ91C20"
                    ' J0122 takes tb3.J1491 through strJ(14).
                    HJERRW(105, OUTCNT) = Val(dr("tb1_J0122") + 0).ToString("#,0")          'データ出力
                    HJERRW(185, OUTCNT) = Val(strJ0122Sum).ToString("#,0")                 '計算値
                    HJERRW(265, OUTCNT) = If(dr("tb1_J0122") + 0 <> strJ0122Sum, "×", "○")
                    'J0142チェック
                    HJERRW(26, OUTCNT) = "EJ91C21"
                    ' J0142 takes J0193 of the KBN 7118 row (tb8) through strJ(38).
                    HJERRW(106, OUTCNT) = Val(dr("tb1_J0142") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(186, OUTCNT) = Val(strJ0142Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(266, OUTCNT) = If(dr("tb1_J0142") + 0 <> strJ0142Sum, "×", "○")
                    'J0152チェック
                    HJERRW(27, OUTCNT) = "EJ91C22"
                    ' J0152 takes J0192 of the 7118 row through strJ(39).
                    HJERRW(107, OUTCNT) = Val(dr("tb1_J0152") + 0).ToString("#,0")          'データ出力
                    HJERRW(187, OUTCNT) = Val(strJ0152Sum).ToString("#,0")                 '計算値
                    HJERRW(267, OUTCNT) = If(dr("tb1_J0152") + 0 <> strJ0152Sum, "×", "○")
                    'J0212チェック
                    HJERRW(28, OUTCNT) = "EJ91C23"
                    ' J0212 takes tb2.J2515 through strJ(3), the last tb2 column used by group 2.
                    HJERRW(108, OUTCNT) = Val(dr("tb1_J0212") + 0).ToString("#,0")          'データ出力
                    HJERRW(188, OUTCNT) = Val(strJ0212Sum).ToString("#,0")                 '計算値
                    HJERRW(268, OUTCNT) = If(dr("tb1_J0212") + 0 <> strJ0212Sum, "×", "○")
                    'J0222チェック
                    HJERRW(29, OUTCNT) = "EJ91C24"
                    ' J0222 takes tb3.J2491 through strJ(15).
                    HJERRW(109, OUTCNT) = Val(dr("tb1_J0222") + 0).ToString("#,0")          'データ出力
                    HJERRW(189, OUTCNT) = Val(strJ0222Sum).ToString("#,0")                 '計算値
                    HJERRW(269, OUTCNT) = If(dr("tb1_J0222") + 0 <> strJ0222Sum, "×", "○")
                    'J0242チェック
                    HJERRW(30, OUTCNT) = "EJ91C25"
                    ' J0242 takes J0193 of the KBN 7218 row (tb9) through strJ(40).
                    HJERRW(110, OUTCNT) = Val(dr("tb1_J0242") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(190, OUTCNT) = Val(strJ0242Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(270, OUTCNT) = If(dr("tb1_J0242") + 0 <> strJ0242Sum, "×", "○")
                    'J0252チェック
                    HJERRW(31, OUTCNT) = "EJ91C26"
                    ' J0252 takes J0192 of the 7218 row through strJ(41).
                    HJERRW(111, OUTCNT) = Val(dr("tb1_J0252") + 0).ToString("#,0")          'データ出力
                    HJERRW(191, OUTCNT) = Val(strJ0252Sum).ToString("#,0")                 '計算値
                    HJERRW(271, OUTCNT) = If(dr("tb1_J0252") + 0 <> strJ0252Sum, "×", "○")
                    'J0312チェック
                    HJERRW(32, OUTCNT) = "EJ91C27"
                    ' J0312 takes tb3.J3515 through strJ(16).
                    HJERRW(112, OUTCNT) = Val(dr("tb1_J0312") + 0).ToString("#,0")          'データ出力
                    HJERRW(192, OUTCNT) = Val(strJ0312Sum).ToString("#,0")                 '計算値
                    HJERRW(272, OUTCNT) = If(dr("tb1_J0312") + 0 <> strJ0312Sum, "×", "○")
                    'J0322チェック
                    HJERRW(33, OUTCNT) = "EJ91C28"
                    ' J0322 takes tb3.J3491 through strJ(17).
                    HJERRW(113, OUTCNT) = Val(dr("tb1_J0322") + 0).ToString("#,0")          'データ出力
                    HJERRW(193, OUTCNT) = Val(strJ0322Sum).ToString("#,0")                 '計算値
                    HJERRW(273, OUTCNT) = If(dr("tb1_J0322") + 0 <> strJ0322Sum, "×", "○")
                    'J0342チェック
                    HJERRW(34, OUTCNT) = "EJ91C29"
                    ' J0342 takes J0193 of the KBN 7318 row (tb10) through strJ(42).
                    HJERRW(114, OUTCNT) = Val(dr("tb1_J0342") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(194, OUTCNT) = Val(strJ0342Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(274, OUTCNT) = If(dr("tb1_J0342") + 0 <> strJ0342Sum, "×", "○")
                    'J0352チェック
                    HJERRW(35, OUTCNT) = "EJ91C30"
                    ' J0352 takes J0192 of the 7318 row through strJ(43).
                    HJERRW(115, OUTCNT) = Val(dr("tb1_J0352") + 0).ToString("#,0")          'データ出力
                    HJERRW(195, OUTCNT) = Val(strJ0352Sum).ToString("#,0")                 '計算値
                    HJERRW(275, OUTCNT) = If(dr("tb1_J0352") + 0 <> strJ0352Sum, "×", "○")
                    'J0412チェック
                    HJERRW(36, OUTCNT) = "EJ91C31"
                    ' J0412 takes tb3.J4515 through strJ(18).
                    HJERRW(116, OUTCNT) = Val(dr("tb1_J0412") + 0).ToString("#,0")          'データ出力
                    HJERRW(196, OUTCNT) = Val(strJ0412Sum).ToString("#,0")                 '計算値
                    HJERRW(276, OUTCNT) = If(dr("tb1_J0412") + 0 <> strJ0412Sum, "×", "○")
                    'J0422チェック
                    HJERRW(37, OUTCNT) = "EJ91C32"
                    ' J0422 takes tb3.J4491 through strJ(19).
                    HJERRW(117, OUTCNT) = Val(dr("tb1_J0422") + 0).ToString("#,0")          'データ出力
                    HJERRW(197, OUTCNT) = Val(strJ0422Sum).ToString("#,0")                 '計算値
                    HJERRW(277, OUTCNT) = If(dr("tb1_J0422") + 0 <> strJ0422Sum, "×", "○")
                    'J0442チェック
                    HJERRW(38, OUTCNT) = "EJ91C33"
                    ' J0442 takes J0193 of the KBN 7418 row (tb11) through strJ(44).
                    HJERRW(118, OUTCNT) = Val(dr("tb1_J0442") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(198, OUTCNT) = Val(strJ0442Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(278, OUTCNT) = If(dr("tb1_J0442") + 0 <> strJ0442Sum, "×", "○")
                    'J0452チェック
                    HJERRW(39, OUTCNT) = "EJ91C34"
                    ' J0452 takes J0192 of the 7418 row through strJ(45).
                    HJERRW(119, OUTCNT) = Val(dr("tb1_J0452") + 0).ToString("#,0")          'データ出力
                    HJERRW(199, OUTCNT) = Val(strJ0452Sum).ToString("#,0")                 '計算値
                    HJERRW(279, OUTCNT) = If(dr("tb1_J0452") + 0 <> strJ0452Sum, "×", "○")
                    'J0512チェック
                    HJERRW(40, OUTCNT) = "EJ91C35"
                    ' J0512 takes tb3.J5515 through strJ(20).
                    HJERRW(120, OUTCNT) = Val(dr("tb1_J0512") + 0).ToString("#,0")          'データ出力
                    HJERRW(200, OUTCNT) = Val(strJ0512Sum).ToString("#,0")                 '計算値
                    HJERRW(280, OUTCNT) = If(dr("tb1_J0512") + 0 <> strJ0512Sum, "×", "○")
                    'J0522チェック
                    HJERRW(41, OUTCNT) = "EJ91C36"
                    ' J0522 takes tb3.J5491 through strJ(21). It closes group 2 at code slot 41.
                    HJERRW(121, OUTCNT) = Val(dr("tb1_J0522") + 0).ToString("#,0")          'データ出力
                    HJERRW(201, OUTCNT) = Val(strJ0522Sum).ToString("#,0")                 '計算値
                    HJERRW(281, OUTCNT) = If(dr("tb1_J0522") + 0 <> strJ0522Sum, "×", "○")
                    'J0113チェック
                    HJERRW(42, OUTCNT) = "EJ91C37"
                    ' Group 3 fills code slots 42 to 59. J0113 takes tb2.J1815 through strJ(4).
                    HJERRW(122, OUTCNT) = Val(dr("tb1_J0113") + 0).ToString("#,0")          'データ出力
                    HJERRW(202, OUTCNT) = Val(strJ0113Sum).ToString("#,0")                 '計算値
                    HJERRW(282, OUTCNT) = If(dr("tb1_J0113") + 0 <> strJ0113Sum, "×", "○")
                    'J0123チェック
                    HJERRW(43, OUTCNT) = "EJ91C38"
                    ' J0123 takes tb3.J1791 through strJ(22).
                    HJERRW(123, OUTCNT) = Val(dr("tb1_J0123") + 0).ToString("#,0")          'データ出力
                    HJERRW(203, OUTCNT) = Val(strJ0123Sum).ToString("#,0")                 '計算値
                    HJERRW(283, OUTCNT) = If(dr("tb1_J0123") + 0 <> strJ0123Sum, "×", "○")
                    'J0143チェック
                    HJERRW(44, OUTCNT) = "EJ91C39"
                    ' J0143 takes J0193 of the KBN 7119 row (tb12) through strJ(46).
                    HJERRW(124, OUTCNT) = Val(dr("tb1_J0143") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(204, OUTCNT) = Val(strJ0143Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(284, OUTCNT) = If(dr("tb1_J0143") + 0 <> strJ0143Sum, "×", "○")
                    'J0153チェック
                    HJERRW(45, OUTCNT) = "EJ91C40"
                    ' J0153 takes J0192 of the 7119 row through strJ(47).
                    HJERRW(125, OUTCNT) = Val(dr("tb1_J0153") + 0).ToString("#,0")          'データ出力
                    HJERRW(205, OUTCNT) = Val(strJ0153Sum).ToString("#,0")                 '計算値
                    HJERRW(285, OUTCNT) = If(dr("tb1_J0153") + 0 <> strJ0153Sum, "×", "○")
                    'J0213チェック
                    HJERRW(46, OUTCNT) = "EJ91C41"
                    ' J0213 takes tb2.J2815 through strJ(5), the last of the six tb2 columns.
                    HJERRW(126, OUTCNT) = Val(dr("tb1_J0213") + 0).ToString("#,0")          'データ出力
                    HJERRW(206, OUTCNT) = Val(strJ0213Sum).ToString("#,0")                 '計算値
                    HJERRW(286, OUTCNT) = If(dr("tb1_J0213") + 0 <> strJ0213Sum, "×", "○")
                    'J0223チェック
                    HJERRW(47, OUTCNT) = "EJ91C42"
                    ' J0223 takes tb3.J2791 through strJ(23).
                    HJERRW(127, OUTCNT) = Val(dr("tb1_J0223") + 0).ToString("#,0")          'データ出力
                    HJERRW(207, OUTCNT) = Val(strJ0223Sum).ToString("#,0")                 '計算値
                    HJERRW(287, OUTCNT) = If(dr("tb1_J0223") + 0 <> strJ0223Sum, "×", "○")
                    'J0243チェック
                    HJERRW(48, OUTCNT) = "EJ91C43"
                    ' J0243 takes J0193 of the KBN 7219 row (tb13) through strJ(48).
                    HJERRW(128, OUTCNT) = Val(dr("tb1_J0243") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(208, OUTCNT) = Val(strJ0243Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(288, OUTCNT) = If(dr("tb1_J0243") + 0 <> strJ0243Sum, "×", "○")
                    'J0253チェック
                    HJERRW(49, OUTCNT) = "EJ91C44"
                    ' J0253 takes J0192 of the 7219 row through strJ(49).
                    HJERRW(129, OUTCNT) = Val(dr("tb1_J0253") + 0).ToString("#,0")          'データ出力
                    HJERRW(209, OUTCNT) = Val(strJ0253Sum).ToString("#,0")                 '計算値
                    HJERRW(289, OUTCNT) = If(dr("tb1_J0253") + 0 <> strJ0253Sum, "×", "○")
                    'J0313チェック
                    HJERRW(50, OUTCNT) = "EJ91C45"
                    ' J0313 takes tb3.J3815 through strJ(24).
                    HJERRW(130, OUTCNT) = Val(dr("tb1_J0313") + 0).ToString("#,0")          'データ出力
                    HJERRW(210, OUTCNT) = Val(strJ0313Sum).ToString("#,0")                 '計算値
                    HJERRW(290, OUTCNT) = If(dr("tb1_J0313") + 0 <> strJ0313Sum, "×", "○")
                    'J0323チェック
                    HJERRW(51, OUTCNT) = "EJ91C46"
                    ' J0323 takes tb3.J3791 through strJ(25).
                    HJERRW(131, OUTCNT) = Val(dr("tb1_J0323") + 0).ToString("#,0")          'データ出力
                    HJERRW(211, OUTCNT) = Val(strJ0323Sum).ToString("#,0")                 '計算値
                    HJERRW(291, OUTCNT) = If(dr("tb1_J0323") + 0 <> strJ0323Sum, "×", "○")
                    'J0343チェック
                    HJERRW(52, OUTCNT) = "EJ91C47"
                    ' J0343 takes J0193 of the KBN 7319 row (tb14) through strJ(50).
                    HJERRW(132, OUTCNT) = Val(dr("tb1_J0343") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(212, OUTCNT) = Val(strJ0343Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(292, OUTCNT) = If(dr("tb1_J0343") + 0 <> strJ0343Sum, "×", "○")
                    'J0353チェック
                    HJERRW(53, OUTCNT) = "EJ91C48"
                    ' J0353 takes J0192 of the 7319 row through strJ(51).
                    HJERRW(133, OUTCNT) = Val(dr("tb1_J0353") + 0).ToString("#,0")          'データ出力
                    HJERRW(213, OUTCNT) = Val(strJ0353Sum).ToString("#,0")                 '計算値
                    HJERRW(293, OUTCNT) = If(dr("tb1_J0353") + 0 <> strJ0353Sum, "×", "○")
                    'J0413チェック
                    HJERRW(54, OUTCNT) = "EJ91C49"
                    ' J0413 takes tb3.J4815 through strJ(26).
                    HJERRW(134, OUTCNT) = Val(dr("tb1_J0413") + 0).ToString("#,0")          'データ出力
                    HJERRW(214, OUTCNT) = Val(strJ0413Sum).ToString("#,0")                 '計算値
                    HJERRW(294, OUTCNT) = If(dr("tb1_J0413") + 0 <> strJ0413Sum, "×", "○")
                    'J0423チェック
                    HJERRW(55, OUTCNT) = "EJ91C50"
                    ' J0423 takes tb3.J4791 through strJ(27).
                    HJERRW(135, OUTCNT) = Val(dr("tb1_J0423") + 0).ToString("#,0")          'データ出力
                    HJERRW(215, OUTCNT) = Val(strJ0423Sum).ToString("#,0")                 '計算値
                    HJERRW(295, OUTCNT) = If(dr("tb1_J0423") + 0 <> strJ0423Sum, "×", "○")
                    'J0443チェック
                    HJERRW(56, OUTCNT) = "EJ91C51"
                    ' J0443 takes J0193 of the KBN 7419 row (tb15) through strJ(52).
                    HJERRW(136, OUTCNT) = Val(dr("tb1_J0443") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(216, OUTCNT) = Val(strJ0443Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(296, OUTCNT) = If(dr("tb1_J0443") + 0 <> strJ0443Sum, "×", "○")
                    'J0453チェック
                    HJERRW(57, OUTCNT) = "EJ91C52"
                    ' J0453 takes J0192 of the 7419 row through strJ(53).
                    HJERRW(137, OUTCNT) = Val(dr("tb1_J0453") + 0).ToString("#,0")          'データ出力
                    HJERRW(217, OUTCNT) = Val(strJ0453Sum).ToString("#,0")                 '計算値
                    HJERRW(297, OUTCNT) = If(dr("tb1_J0453") + 0 <> strJ0453Sum, "×", "○")
                    'J0513チェック
                    HJERRW(58, OUTCNT) = "EJ91C53"
                    ' J0513 takes tb3.J5815 through strJ(28).
                    HJERRW(138, OUTCNT) = Val(dr("tb1_J0513") + 0).ToString("#,0")          'データ出力
                    HJERRW(218, OUTCNT) = Val(strJ0513Sum).ToString("#,0")                 '計算値
                    HJERRW(298, OUTCNT) = If(dr("tb1_J0513") + 0 <> strJ0513Sum, "×", "○")
                    'J0523チェック
                    HJERRW(59, OUTCNT) = "EJ91C54"
                    ' J0523 takes tb3.J5791 through strJ(29). It closes group 3 at code slot 59.
                    HJERRW(139, OUTCNT) = Val(dr("tb1_J0523") + 0).ToString("#,0")          'データ出力
                    HJERRW(219, OUTCNT) = Val(strJ0523Sum).ToString("#,0")                 '計算値
                    HJERRW(299, OUTCNT) = If(dr("tb1_J0523") + 0 <> strJ0523Sum, "×", "○")
                    'J0114チェック
                    HJERRW(60, OUTCNT) = "EJ91C55"
                    ' Group 4 fills code slots 60 to 77 from the DIV 12 and 1A rows. J0114 takes
                    ' tb16.J1215 through strJ(54).
                    HJERRW(140, OUTCNT) = Val(dr("tb1_J0114") + 0).ToString("#,0")          'データ出力
                    HJERRW(220, OUTCNT) = Val(strJ0114Sum).ToString("#,0")                 '計算値
                    HJERRW(300, OUTCNT) = If(dr("tb1_J0114") + 0 <> strJ0114Sum, "×", "○")
                    'J0124チェック
                    HJERRW(61, OUTCNT) = "EJ91C56"
                    ' J0124 takes tb17.J1191 through strJ(56). Index 55 is skipped here because
                    ' tb16's second column goes to J0214.
                    HJERRW(141, OUTCNT) = Val(dr("tb1_J0124") + 0).ToString("#,0")          'データ出力
                    HJERRW(221, OUTCNT) = Val(strJ0124Sum).ToString("#,0")                 '計算値
                    HJERRW(301, OUTCNT) = If(dr("tb1_J0124") + 0 <> strJ0124Sum, "×", "○")
                    'J0144チェック
                    HJERRW(62, OUTCNT) = "EJ91C57"
                    ' J0144 takes J0193 of the KBN 711A row (tb18) through strJ(64).
                    HJERRW(142, OUTCNT) = Val(dr("tb1_J0144") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(222, OUTCNT) = Val(strJ0144Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(302, OUTCNT) = If(dr("tb1_J0144") + 0 <> strJ0144Sum, "×", "○")
                    'J0154チェック
                    HJERRW(63, OUTCNT) = "EJ91C58"
                    ' J0154 takes J0192 of the 711A row through strJ(65).
                    HJERRW(143, OUTCNT) = Val(dr("tb1_J0154") + 0).ToString("#,0")          'データ出力
                    HJERRW(223, OUTCNT) = Val(strJ0154Sum).ToString("#,0")                 '計算値
                    HJERRW(303, OUTCNT) = If(dr("tb1_J0154") + 0 <> strJ0154Sum, "×", "○")
                    'J0214チェック
                    HJERRW(64, OUTCNT) = "EJ91C59"
                    ' J0214 takes tb16.J2215 through strJ(55).
                    HJERRW(144, OUTCNT) = Val(dr("tb1_J0214") + 0).ToString("#,0")          'データ出力
                    HJERRW(224, OUTCNT) = Val(strJ0214Sum).ToString("#,0")                 '計算値
                    HJERRW(304, OUTCNT) = If(dr("tb1_J0214") + 0 <> strJ0214Sum, "×", "○")
                    'J0224チェック
                    HJERRW(65, OUTCNT) = "EJ91C60"
                    ' J0224 takes tb17.J2191 through strJ(57).
                    HJERRW(145, OUTCNT) = Val(dr("tb1_J0224") + 0).ToString("#,0")          'データ出力
                    HJERRW(225, OUTCNT) = Val(strJ0224Sum).ToString("#,0")                 '計算値
                    HJERRW(305, OUTCNT) = If(dr("tb1_J0224") + 0 <> strJ0224Sum, "×", "○")
                    'J0244チェック
                    HJERRW(66, OUTCNT) = "EJ91C61"
                    ' J0244 takes J0193 of the KBN 721A row (tb19) through strJ(66).
                    HJERRW(146, OUTCNT) = Val(dr("tb1_J0244") + 0).ToString("#,0.00000000")  'データ出力
                    HJERRW(226, OUTCNT) = Val(strJ0244Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(306, OUTCNT) = If(dr("tb1_J0244") + 0 <> strJ0244Sum, "×", "○")
                    'J0254チェック
                    HJERRW(67, OUTCNT) = "EJ91C62"
                    ' J0254 takes J0192 of the 721A row through strJ(67).
                    HJERRW(147, OUTCNT) = Val(dr("tb1_J0254") + 0).ToString("#,0")          'データ出力
                    HJERRW(227, OUTCNT) = Val(strJ0254Sum).ToString("#,0")                 '計算値
                    HJERRW(307, OUTCNT) = If(dr("tb1_J0254") + 0 <> strJ0254Sum, "×", "○")
                    'J0314チェック
                    HJERRW(68, OUTCNT) = "EJ91C63"
                    ' J0314 takes tb17.J3215 through strJ(58).
                    HJERRW(148, OUTCNT) = Val(dr("tb1_J0314") + 0).ToString("#,0")          'データ出力
                    HJERRW(228, OUTCNT) = Val(strJ0314Sum).ToString("#,0")                 '計算値
                    HJERRW(308, OUTCNT) = If(dr("tb1_J0314") + 0 <> strJ0314Sum, "×", "○")
                    'J0324チェック
                    HJERRW(69, OUTCNT) = "EJ91C64"
                    ' J0324 takes tb17.J3191 through strJ(59).
                    HJERRW(149, OUTCNT) = Val(dr("tb1_J0324") + 0).ToString("#,0")          'データ出力
                    HJERRW(229, OUTCNT) = Val(strJ0324Sum).ToString("#,0")                 '計算値
                    HJERRW(309, OUTCNT) = If(dr("tb1_J0324") + 0 <> strJ0324Sum, "×", "○")
                    'J0344チェック
                    HJERRW(70, OUTCNT) = "EJ91C65"
                    ' J0344 takes J0193 of the KBN 731A row (tb20) through strJ(68).
                    HJERRW(150, OUTCNT) = Val(dr("tb1_J0344") + 0).ToString("#,0.00000000") 'データ出力
                    HJERRW(230, OUTCNT) = Val(strJ0344Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(310, OUTCNT) = If(dr("tb1_J0344") + 0 <> strJ0344Sum, "×", "○")
                    'J0354チェック
                    HJERRW(71, OUTCNT) = "EJ91C66"
                    ' J0354 takes J0192 of the 731A row through strJ(69).
                    HJERRW(151, OUTCNT) = Val(dr("tb1_J0354") + 0).ToString("#,0")          'データ出力
                    HJERRW(231, OUTCNT) = Val(strJ0354Sum).ToString("#,0")                 '計算値
                    HJERRW(311, OUTCNT) = If(dr("tb1_J0354") + 0 <> strJ0354Sum, "×", "○")
                    'J0414チェック
                    HJERRW(72, OUTCNT) = "EJ91C67"
                    ' J0414 takes tb17.J4215 through strJ(60).
                    HJERRW(152, OUTCNT) = Val(dr("tb1_J0414") + 0).ToString("#,0")          'データ出力
                    HJERRW(232, OUTCNT) = Val(strJ0414Sum).ToString("#,0")                 '計算値
                    HJERRW(312, OUTCNT) = If(dr("tb1_J0414") + 0 <> strJ0414Sum, "×", "○")
                    'J0424チェック
                    HJERRW(73, OUTCNT) = "EJ91C68"
                    ' J0424 takes tb17.J4191 through strJ(61).
                    HJERRW(153, OUTCNT) = Val(dr("tb1_J0424") + 0).ToString("#,0")          'データ出力
                    HJERRW(233, OUTCNT) = Val(strJ0424Sum).ToString("#,0")                 '計算値
                    HJERRW(313, OUTCNT) = If(dr("tb1_J0424") + 0 <> strJ0424Sum, "×", "○")
                    'J0444チェック
                    HJERRW(74, OUTCNT) = "EJ91C69"
                    ' J0444 takes J0193 of the KBN 741A row (tb21) through strJ(70).
                    HJERRW(154, OUTCNT) = Val(dr("tb1_J0444") + 0).ToString("#,0.00000000") 'データ出力
                    HJERRW(234, OUTCNT) = Val(strJ0444Sum).ToString("#,0.00000000")         '計算値
                    HJERRW(314, OUTCNT) = If(dr("tb1_J0444") + 0 <> strJ0444Sum, "×", "○")
                    'J0454チェック
                    HJERRW(75, OUTCNT) = "EJ91C70"
                    ' J0454 takes J0192 of the 741A row through strJ(71), the highest strJ index
                    ' read.
                    HJERRW(155, OUTCNT) = Val(dr("tb1_J0454") + 0).ToString("#,0")          'データ出力
                    HJERRW(235, OUTCNT) = Val(strJ0454Sum).ToString("#,0")                 '計算値
                    HJERRW(315, OUTCNT) = If(dr("tb1_J0454") + 0 <> strJ0454Sum, "×", "○")
                    'J0514チェック
                    HJERRW(76, OUTCNT) = "EJ91C71"
                    ' J0514 takes tb17.J5215 through strJ(62).
                    HJERRW(156, OUTCNT) = Val(dr("tb1_J0514") + 0).ToString("#,0")          'データ出力
                    HJERRW(236, OUTCNT) = Val(strJ0514Sum).ToString("#,0")                 '計算値
                    HJERRW(316, OUTCNT) = If(dr("tb1_J0514") + 0 <> strJ0514Sum, "×", "○")
                    'J0524チェック
                    HJERRW(77, OUTCNT) = "EJ91C72"
                    ' J0524 takes tb17.J5191 through strJ(63). Its mark in slot 317 is the highest
                    ' slot this method writes, well inside the first bound of 400.
                    HJERRW(157, OUTCNT) = Val(dr("tb1_J0524") + 0).ToString("#,0")          'データ出力
                    HJERRW(237, OUTCNT) = Val(strJ0524Sum).ToString("#,0")                 '計算値
                    HJERRW(317, OUTCNT) = If(dr("tb1_J0524") + 0 <> strJ0524Sum, "×", "○")
                End While
            End If
            ' The reader is disposed and cleared here so the Finally block does not dispose it a
            ' second time. The Finally block disposes it when an exception skips these lines.
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            ' The exception is rethrown with the method name prefixed and the original kept as the
            ' inner exception, so the check stops at the first failing row. Rows already appended
            ' stay in HJERRW, and OUTCNT stays advanced.
            Throw New Exception("J090112CHK " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Execution reaches this line only when the Try completed. True means every selected row
        ' was appended, not that every mark is ○.
        J090112CHK = True
    End Function

End Class
