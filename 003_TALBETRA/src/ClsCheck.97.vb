' Cross-checks each reported Form 9-1 figure against a value drawn from detail tables and records
' the outcome in a result grid held outside the method. A single SQL statement is built by
' concatenation and run through dbj.ExecuteSql2, and its reader is walked once. For each row, the
' detail values are staged as text in work1, turned into Decimal variables, and written with the
' reported figures into a new column of HJERRW at index OUTCNT. Within this method HJERRW and
' OUTCNT are only appended to, so entries already present stay in place. The selection inputs
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read into the WHERE clause, so they must be set
' before the call.
Imports System.Data.Odbc

Partial Public Class ClsCheck
    '**********************************************************************************
    '処理名 : J090111CHK 様式第9-1
    '
    '処理概要 : 書類ごとのチェックロジック
    ' 
    ' 
    '**********************************************************************************
    Public Function J090111CHK(g選択 As Integer) As Boolean
        ' This reads the Form 9-1 rows of JISY1011 for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ along with the
        ' matching detail values. It then appends one HJERRW entry per row with each item's code,
        ' reported value, recalculated value and mark.
        Dim rs As OdbcDataReader = Nothing
        ' The statement is assembled piece by piece with +=. Each fragment after the first begins
        ' with a comma or a space, so the pieces join into valid SQL without separators being
        ' added between them.
        Dim mySql As String = ""

        ' Each alias carries its table number because JISY08K7 is joined sixteen times and every
        ' join returns J0193 and J0192. The reader fields below are looked up by these aliases, so
        ' renaming one means changing both places.
        mySql = "SELECT "
        ' The four key columns of tb1 are copied as read into HJERRW slots 0 to 3 of each result
        ' entry, so these aliases must stay in step with the reads in the loop.
        mySql += " tb1.NENDO As tb1_NENDO"
        ' TUKI is the only key column that the loop tests for null before storing it.
        mySql += ", tb1.TUKI As tb1_TUKI"
        mySql += ", tb1.TCD As tb1_TCD"
        ' TCD and HCD also drive every join below. Each detail table is matched on NENDO, TCD and
        ' HCD, plus one fixed DIV or KBN value.
        mySql += ", tb1.HCD As tb1_HCD"
        ' The tb1 items are named J0rcs: row r is 1 to 5, column c is 1, 2, 4 or 5 (row 5 has only
        ' 1 and 2), and section s is 1 to 4. That gives 18 items per section and 72 in all.
        mySql += ", tb1.J0111 As tb1_J0111"
        ' The list runs through section 1 first, row by row, in the same order in which codes are
        ' handed out later. So J0111 becomes EJ91A01, this J0121 becomes EJ91A02, and J0141
        ' becomes EJ91A03.
        mySql += ", tb1.J0121 As tb1_J0121"
        ' J0141 is matched against tb4.J0193 from KBN '7111', while J0151 on this line uses
        ' tb4.J0192 from the same join.
        mySql += ", tb1.J0141 As tb1_J0141"
        mySql += ", tb1.J0151 As tb1_J0151"
        mySql += ", tb1.J0211 As tb1_J0211"
        mySql += ", tb1.J0221 As tb1_J0221"
        mySql += ", tb1.J0241 As tb1_J0241"
        mySql += ", tb1.J0251 As tb1_J0251"
        mySql += ", tb1.J0311 As tb1_J0311"
        mySql += ", tb1.J0321 As tb1_J0321"
        mySql += ", tb1.J0341 As tb1_J0341"
        mySql += ", tb1.J0351 As tb1_J0351"
        mySql += ", tb1.J0411 As tb1_J0411"
        mySql += ", tb1.J0421 As tb1_J0421"
        mySql += ", tb1.J0441 As tb1_J0441"
        mySql += ", tb1.J0451 As tb1_J0451"
        ' Row 5 stops after column 2, which is why each section has 18 items and not 20. J0521 on
        ' the next line ends section 1 as EJ91A18.
        mySql += ", tb1.J0511 As tb1_J0511"
        mySql += ", tb1.J0521 As tb1_J0521"
        ' Section 2 begins here. J0112 is item 18 counting from 0, so it becomes EJ91A19 with its
        ' code in HJERRW slot 24.
        mySql += ", tb1.J0112 As tb1_J0112"
        mySql += ", tb1.J0122 As tb1_J0122"
        mySql += ", tb1.J0142 As tb1_J0142"
        mySql += ", tb1.J0152 As tb1_J0152"
        mySql += ", tb1.J0212 As tb1_J0212"
        mySql += ", tb1.J0222 As tb1_J0222"
        mySql += ", tb1.J0242 As tb1_J0242"
        mySql += ", tb1.J0252 As tb1_J0252"
        mySql += ", tb1.J0312 As tb1_J0312"
        mySql += ", tb1.J0322 As tb1_J0322"
        mySql += ", tb1.J0342 As tb1_J0342"
        mySql += ", tb1.J0352 As tb1_J0352"
        mySql += ", tb1.J0412 As tb1_J0412"
        mySql += ", tb1.J0422 As tb1_J0422"
        mySql += ", tb1.J0442 As tb1_J0442"
        mySql += ", tb1.J0452 As tb1_J0452"
        mySql += ", tb1.J0512 As tb1_J0512"
        mySql += ", tb1.J0522 As tb1_J0522"
        ' Section 3 begins with J0113, item 36 counting from 0, which becomes EJ91A37 with its
        ' code in slot 42.
        mySql += ", tb1.J0113 As tb1_J0113"
        mySql += ", tb1.J0123 As tb1_J0123"
        mySql += ", tb1.J0143 As tb1_J0143"
        mySql += ", tb1.J0153 As tb1_J0153"
        mySql += ", tb1.J0213 As tb1_J0213"
        mySql += ", tb1.J0223 As tb1_J0223"
        mySql += ", tb1.J0243 As tb1_J0243"
        mySql += ", tb1.J0253 As tb1_J0253"
        mySql += ", tb1.J0313 As tb1_J0313"
        mySql += ", tb1.J0323 As tb1_J0323"
        mySql += ", tb1.J0343 As tb1_J0343"
        mySql += ", tb1.J0353 As tb1_J0353"
        mySql += ", tb1.J0413 As tb1_J0413"
        mySql += ", tb1.J0423 As tb1_J0423"
        mySql += ", tb1.J0443 As tb1_J0443"
        mySql += ", tb1.J0453 As tb1_J0453"
        mySql += ", tb1.J0513 As tb1_J0513"
        mySql += ", tb1.J0523 As tb1_J0523"
        ' Section 4 begins with J0114, item 54 counting from 0, which becomes EJ91A55 with its
        ' code in slot 60.
        mySql += ", tb1.J0114 As tb1_J0114"
        mySql += ", tb1.J0124 As tb1_J0124"
        mySql += ", tb1.J0144 As tb1_J0144"
        mySql += ", tb1.J0154 As tb1_J0154"
        mySql += ", tb1.J0214 As tb1_J0214"
        mySql += ", tb1.J0224 As tb1_J0224"
        mySql += ", tb1.J0244 As tb1_J0244"
        mySql += ", tb1.J0254 As tb1_J0254"
        mySql += ", tb1.J0314 As tb1_J0314"
        mySql += ", tb1.J0324 As tb1_J0324"
        mySql += ", tb1.J0344 As tb1_J0344"
        mySql += ", tb1.J0354 As tb1_J0354"
        mySql += ", tb1.J0414 As tb1_J0414"
        mySql += ", tb1.J0424 As tb1_J0424"
        mySql += ", tb1.J0444 As tb1_J0444"
        mySql += ", tb1.J0454 As tb1_J0454"
        mySql += ", tb1.J0514 As tb1_J0514"
        mySql += ", tb1.J0524 As tb1_J0524"
        ' Column 1 of row r is checked against detail column Jrm15, and column 2 against Jrn91.
        ' The pair m/n is 2/1 in sections 1 and 4, 5/4 in section 2, and 8/7 in section 3. Column
        ' 1 of rows 1 and 2 comes from JISY07011; every other one comes from JISY07012. For
        ' example, J0311 (row 3, column 1, section 1) is checked against tb3.J3215.
        mySql += ", tb2.J1215 As tb2_J1215"
        ' J2215 is the row 2 counterpart of J1215 and feeds J0211. Column 1 values for both row 1
        ' and row 2 of section 1 come from this one JISY07011 join.
        mySql += ", tb2.J2215 As tb2_J2215"
        ' With m = 5 for section 2, J1515 feeds J0112, and J2515 on the next line feeds J0212.
        mySql += ", tb2.J1515 As tb2_J1515"
        mySql += ", tb2.J2515 As tb2_J2515"
        ' With m = 8 for section 3, J1815 feeds J0113, and J2815 on the next line feeds J0213.
        mySql += ", tb2.J1815 As tb2_J1815"
        mySql += ", tb2.J2815 As tb2_J2815"
        ' tb3 supplies column 2 for every row and column 1 for rows 3 to 5. Here J1191 (n = 1, row
        ' 1) feeds J0121, and J2191 feeds J0221.
        mySql += ", tb3.J1191 As tb3_J1191"
        mySql += ", tb3.J2191 As tb3_J2191"
        mySql += ", tb3.J3215 As tb3_J3215"
        mySql += ", tb3.J3191 As tb3_J3191"
        mySql += ", tb3.J4215 As tb3_J4215"
        mySql += ", tb3.J4191 As tb3_J4191"
        mySql += ", tb3.J5215 As tb3_J5215"
        mySql += ", tb3.J5191 As tb3_J5191"
        ' The n = 4 group for section 2 starts here. J1491 feeds J0122, and the interleaved J3515
        ' and J3491 feed J0312 and J0322.
        mySql += ", tb3.J1491 As tb3_J1491"
        mySql += ", tb3.J2491 As tb3_J2491"
        mySql += ", tb3.J3515 As tb3_J3515"
        mySql += ", tb3.J3491 As tb3_J3491"
        mySql += ", tb3.J4515 As tb3_J4515"
        mySql += ", tb3.J4491 As tb3_J4491"
        mySql += ", tb3.J5515 As tb3_J5515"
        mySql += ", tb3.J5491 As tb3_J5491"
        ' The section 3 group uses n = 7 and m = 8, so J1791 feeds J0123 and J5791 at the end
        ' feeds J0523.
        mySql += ", tb3.J1791 As tb3_J1791"
        mySql += ", tb3.J2791 As tb3_J2791"
        mySql += ", tb3.J3815 As tb3_J3815"
        mySql += ", tb3.J3791 As tb3_J3791"
        mySql += ", tb3.J4815 As tb3_J4815"
        mySql += ", tb3.J4791 As tb3_J4791"
        mySql += ", tb3.J5815 As tb3_J5815"
        mySql += ", tb3.J5791 As tb3_J5791"
        ' Each JISY08K7 alias contributes the same two columns. For tb4 (KBN '7111'), J0193 goes
        ' to J0141 and J0192 goes to J0151.
        mySql += ", tb4.J0193 As tb4_J0193"
        mySql += ", tb4.J0192 As tb4_J0192"
        mySql += ", tb5.J0193 As tb5_J0193"
        mySql += ", tb5.J0192 As tb5_J0192"
        mySql += ", tb6.J0193 As tb6_J0193"
        mySql += ", tb6.J0192 As tb6_J0192"
        mySql += ", tb7.J0193 As tb7_J0193"
        mySql += ", tb7.J0192 As tb7_J0192"
        mySql += ", tb8.J0193 As tb8_J0193"
        mySql += ", tb8.J0192 As tb8_J0192"
        mySql += ", tb9.J0193 As tb9_J0193"
        mySql += ", tb9.J0192 As tb9_J0192"
        mySql += ", tb10.J0193 As tb10_J0193"
        mySql += ", tb10.J0192 As tb10_J0192"
        mySql += ", tb11.J0193 As tb11_J0193"
        mySql += ", tb11.J0192 As tb11_J0192"
        mySql += ", tb12.J0193 As tb12_J0193"
        mySql += ", tb12.J0192 As tb12_J0192"
        mySql += ", tb13.J0193 As tb13_J0193"
        mySql += ", tb13.J0192 As tb13_J0192"
        mySql += ", tb14.J0193 As tb14_J0193"
        mySql += ", tb14.J0192 As tb14_J0192"
        mySql += ", tb15.J0193 As tb15_J0193"
        mySql += ", tb15.J0192 As tb15_J0192"
        ' tb16 is the DIV=06 copy of JISY07011 and plays for section 4 the role tb2 plays for
        ' section 1, with the same m = 2 columns. J1215 feeds J0114 and J2215 feeds J0214.
        mySql += ", tb16.J1215 As tb16_J1215"
        mySql += ", tb16.J2215 As tb16_J2215"
        ' tb17 is the DIV=06 copy of JISY07012 and repeats the section 1 columns of tb3. J3215
        ' here feeds J0314, and J5191 feeds J0524.
        mySql += ", tb17.J1191 As tb17_J1191"
        mySql += ", tb17.J2191 As tb17_J2191"
        mySql += ", tb17.J3215 As tb17_J3215"
        mySql += ", tb17.J3191 As tb17_J3191"
        mySql += ", tb17.J4215 As tb17_J4215"
        mySql += ", tb17.J4191 As tb17_J4191"
        mySql += ", tb17.J5215 As tb17_J5215"
        mySql += ", tb17.J5191 As tb17_J5191"
        ' tb18 to tb21 are the joins for KBN '7114' to '7414'. For example, tb21 gives J0193 for
        ' J0444 and J0192 for J0454.
        mySql += ", tb18.J0193 As tb18_J0193"
        mySql += ", tb18.J0192 As tb18_J0192"
        mySql += ", tb19.J0193 As tb19_J0193"
        mySql += ", tb19.J0192 As tb19_J0192"
        mySql += ", tb20.J0193 As tb20_J0193"
        mySql += ", tb20.J0192 As tb20_J0192"
        mySql += ", tb21.J0193 As tb21_J0193"
        mySql += ", tb21.J0192 As tb21_J0192"
        ' JISY1011 alone decides which rows come back. Every other table is attached with LEFT
        ' JOIN and only adds columns to those rows.
        mySql += " FROM JISY1011 As tb1 "
        ' LEFT JOIN keeps the tb1 row when a detail row is missing; its fields come back as DBNull
        ' and the recalculated value stays 0. A detail table holding two rows for the same key and
        ' DIV or KBN multiplies the tb1 row, and each copy is written as its own HJERRW entry.
        mySql += " LEFT JOIN JISY07011 As tb2"
        ' Sections 1 to 3 are checked against the DIV=03 rows of JISY07011 and JISY07012. Section
        ' 4 is checked against the DIV=06 rows joined as tb16 and tb17.
        mySql += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=03)"
        ' tb3 uses the same NENDO, TCD, HCD and DIV=03 match as tb2, so both describe the same
        ' key. One of them can still be present while the other is absent, and the absent one then
        ' reads as 0.
        mySql += " LEFT JOIN JISY07012 As tb3"
        ' DIV is compared with the numeric literal 03, while KBN below is compared with quoted
        ' text such as '7111'. KBN must therefore match those four characters exactly.
        mySql += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=03)"
        ' JISY08K7 is joined once per KBN. In this pairing, the second digit of KBN is the row and
        ' the fourth digit is the section of the tb1 items it feeds. For example, KBN '7211' feeds
        ' J0241 and J0251, and KBN '7114' feeds J0144 and J0154. Row 5 has no such join.
        mySql += " LEFT JOIN JISY08K7 As tb4"
        ' tb4, with KBN '7111', is row 1 of section 1 and feeds J0141 and J0151.
        mySql += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.KBN='7111')"
        mySql += " LEFT JOIN JISY08K7 As tb5"
        mySql += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.KBN='7211')"
        mySql += " LEFT JOIN JISY08K7 As tb6"
        mySql += " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.KBN='7311')"
        mySql += " LEFT JOIN JISY08K7 As tb7"
        mySql += " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD AND tb7.KBN='7411')"
        mySql += " LEFT JOIN JISY08K7 As tb8"
        ' From tb8 the KBN values end in 2, so these four joins feed section 2. tb8 ('7112') fills
        ' J0142 and J0152.
        mySql += " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD AND tb8.KBN='7112')"
        mySql += " LEFT JOIN JISY08K7 As tb9"
        mySql += " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD AND tb9.KBN='7212')"
        mySql += " LEFT JOIN JISY08K7 As tb10"
        mySql += " ON(tb10.NENDO=tb1.NENDO AND tb10.TCD=tb1.TCD AND tb10.HCD=tb1.HCD AND tb10.KBN='7312')"
        mySql += " LEFT JOIN JISY08K7 As tb11"
        mySql += " ON(tb11.NENDO=tb1.NENDO AND tb11.TCD=tb1.TCD AND tb11.HCD=tb1.HCD AND tb11.KBN='7412')"
        mySql += " LEFT JOIN JISY08K7 As tb12"
        ' KBN values ending in 3 feed section 3. For example, tb14 ('7313') below fills J0343 and
        ' J0353.
        mySql += " ON(tb12.NENDO=tb1.NENDO AND tb12.TCD=tb1.TCD AND tb12.HCD=tb1.HCD AND tb12.KBN='7113')"
        mySql += " LEFT JOIN JISY08K7 As tb13"
        mySql += " ON(tb13.NENDO=tb1.NENDO AND tb13.TCD=tb1.TCD AND tb13.HCD=tb1.HCD AND tb13.KBN='7213')"
        mySql += " LEFT JOIN JISY08K7 As tb14"
        mySql += " ON(tb14.NENDO=tb1.NENDO AND tb14.TCD=tb1.TCD AND tb14.HCD=tb1.HCD AND tb14.KBN='7313')"
        mySql += " LEFT JOIN JISY08K7 As tb15"
        mySql += " ON(tb15.NENDO=tb1.NENDO AND tb15.TCD=tb1.TCD AND tb15.HCD=tb1.HCD AND tb15.KBN='7413')"
        mySql += " LEFT JOIN JISY07011 As tb16"
        ' DIV=06 is the only condition that separates tb16 and tb17 from tb2 and tb3. The column
        ' names read from them are the same names used for section 1.
        mySql += " ON(tb16.NENDO=tb1.NENDO AND tb16.TCD=tb1.TCD AND tb16.HCD=tb1.HCD AND tb16.DIV=06)"
        mySql += " LEFT JOIN JISY07012 As tb17"
        mySql += " ON(tb17.NENDO=tb1.NENDO AND tb17.TCD=tb1.TCD AND tb17.HCD=tb1.HCD AND tb17.DIV=06)"
        mySql += " LEFT JOIN JISY08K7 As tb18"
        ' The last four joins use KBN values ending in 4 and feed the column 4 and column 5 items
        ' of section 4. For example, tb19 ('7214') fills J0244 and J0254.
        mySql += " ON(tb18.NENDO=tb1.NENDO AND tb18.TCD=tb1.TCD AND tb18.HCD=tb1.HCD AND tb18.KBN='7114')"
        mySql += " LEFT JOIN JISY08K7 As tb19"
        mySql += " ON(tb19.NENDO=tb1.NENDO AND tb19.TCD=tb1.TCD AND tb19.HCD=tb1.HCD AND tb19.KBN='7214')"
        mySql += " LEFT JOIN JISY08K7 As tb20"
        mySql += " ON(tb20.NENDO=tb1.NENDO AND tb20.TCD=tb1.TCD AND tb20.HCD=tb1.HCD AND tb20.KBN='7314')"
        mySql += " LEFT JOIN JISY08K7 As tb21"
        mySql += " ON(tb21.NENDO=tb1.NENDO AND tb21.TCD=tb1.TCD AND tb21.HCD=tb1.HCD AND tb21.KBN='7414')"
        ' AND binds tighter than OR, so the filter reads as two cases. With g選択 = 0, only the
        ' insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is checked. With g選択 = 1, every insurer whose SEL in 保険者マスタ is 1
        ' is checked. Any other value of g選択 matches no row. In every case HCD must lie between
        ' 300 and 887 inclusive, and only DIV=00 rows of JISY1011 are read.
        mySql += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=00 "

        ' False never reaches a caller, because any failure leaves through the Catch as an
        ' exception. A normal return therefore always yields True.
        J090111CHK = False

        ' Everything from running the query to writing the last entry sits in one Try. A failure
        ' on any row stops the run, and entries already written for earlier rows, together with
        ' OUTCNT advanced for them, stay in place.
        Try

            ' OdbcDataReader is forward-only. Every column is therefore read within the single
            ' pass of the loop below, and none can be revisited once Read moves on.
            rs = dbj.ExecuteSql2(mySql)
            ' With no matching rows, nothing is appended to HJERRW and OUTCNT is left unchanged;
            ' the function still returns True.
            If rs.HasRows Then
                ' Read returns False after the last row, which ends the loop. Each pass handles
                ' one joined row and adds exactly one HJERRW entry.
                While rs.Read() = True
                    Dim nendo As Date = rs("tb1_NENDO")

                    ' Every slot starts as "0" so that a detail row absent from a LEFT JOIN counts
                    ' as zero in the comparison.
                    Dim work1(72) As String
                    ' The upper bound 72 is inclusive in both the declaration and the loop, so the
                    ' array holds 73 slots. Slots 0 to 71 are the ones filled from the reader.
                    For i As Integer = 0 To 72
                        work1(i) = "0"
                    Next

                    ' HasRows was already true before the loop began, so within it this condition
                    ' holds on every pass and the copy below runs for each row.
                    If rs.HasRows Then
                        ' Only a non-null value overwrites the "0" default; the reader value
                        ' becomes a String on assignment.
                        If IsDBNull(rs("tb2_J1215")) = False Then
                            ' work1(0) takes tb2.J1215 and becomes w01a, the recalculated value
                            ' for J0111 (EJ91A01).
                            work1(0) = rs("tb2_J1215")
                        End If

                        If IsDBNull(rs("tb2_J2215")) = False Then
                            work1(1) = rs("tb2_J2215")
                        End If

                        If IsDBNull(rs("tb2_J1515")) = False Then
                            ' work1(2), from tb2.J1515, becomes w03a for J0112, the first section
                            ' 2 item.
                            work1(2) = rs("tb2_J1515")
                        End If

                        If IsDBNull(rs("tb2_J2515")) = False Then
                            work1(3) = rs("tb2_J2515")
                        End If

                        If IsDBNull(rs("tb2_J1815")) = False Then
                            ' work1(4), from tb2.J1815, becomes w04a_2 for J0113, the first
                            ' section 3 item.
                            work1(4) = rs("tb2_J1815")
                        End If

                        If IsDBNull(rs("tb2_J2815")) = False Then
                            work1(5) = rs("tb2_J2815")
                        End If

                        If IsDBNull(rs("tb3_J1191")) = False Then
                            ' Slots 6 to 29 take the tb3 fields in select-list order. work1(6),
                            ' tb3.J1191, becomes w02a for J0121 (EJ91A02).
                            work1(6) = rs("tb3_J1191")
                        End If

                        If IsDBNull(rs("tb3_J2191")) = False Then
                            work1(7) = rs("tb3_J2191")
                        End If

                        If IsDBNull(rs("tb3_J3215")) = False Then
                            ' work1(8), tb3.J3215, is the first column 1 value taken from
                            ' JISY07012. It becomes w01c, which is used for EJ91A09.
                            work1(8) = rs("tb3_J3215")
                        End If

                        If IsDBNull(rs("tb3_J3191")) = False Then
                            work1(9) = rs("tb3_J3191")
                        End If

                        If IsDBNull(rs("tb3_J4215")) = False Then
                            work1(10) = rs("tb3_J4215")
                        End If

                        If IsDBNull(rs("tb3_J4191")) = False Then
                            work1(11) = rs("tb3_J4191")
                        End If

                        If IsDBNull(rs("tb3_J5215")) = False Then
                            work1(12) = rs("tb3_J5215")
                        End If

                        If IsDBNull(rs("tb3_J5191")) = False Then
                            work1(13) = rs("tb3_J5191")
                        End If

                        If IsDBNull(rs("tb3_J1491")) = False Then
                            ' work1(14), tb3.J1491, becomes w03d for J0122 (EJ91A20).
                            work1(14) = rs("tb3_J1491")
                        End If

                        If IsDBNull(rs("tb3_J2491")) = False Then
                            work1(15) = rs("tb3_J2491")
                        End If

                        If IsDBNull(rs("tb3_J3515")) = False Then
                            work1(16) = rs("tb3_J3515")
                        End If

                        If IsDBNull(rs("tb3_J3491")) = False Then
                            work1(17) = rs("tb3_J3491")
                        End If

                        If IsDBNull(rs("tb3_J4515")) = False Then
                            work1(18) = rs("tb3_J4515")
                        End If

                        If IsDBNull(rs("tb3_J4491")) = False Then
                            work1(19) = rs("tb3_J4491")
                        End If

                        If IsDBNull(rs("tb3_J5515")) = False Then
                            work1(20) = rs("tb3_J5515")
                        End If

                        If IsDBNull(rs("tb3_J5491")) = False Then
                            work1(21) = rs("tb3_J5491")
                        End If

                        If IsDBNull(rs("tb3_J1791")) = False Then
                            ' work1(22), tb3.J1791, becomes w04d_2 for J0123 (EJ91A38).
                            work1(22) = rs("tb3_J1791")
                        End If

                        If IsDBNull(rs("tb3_J2791")) = False Then
                            work1(23) = rs("tb3_J2791")
                        End If

                        If IsDBNull(rs("tb3_J3815")) = False Then
                            work1(24) = rs("tb3_J3815")
                        End If

                        If IsDBNull(rs("tb3_J3791")) = False Then
                            work1(25) = rs("tb3_J3791")
                        End If

                        If IsDBNull(rs("tb3_J4815")) = False Then
                            work1(26) = rs("tb3_J4815")
                        End If

                        If IsDBNull(rs("tb3_J4791")) = False Then
                            work1(27) = rs("tb3_J4791")
                        End If

                        If IsDBNull(rs("tb3_J5815")) = False Then
                            work1(28) = rs("tb3_J5815")
                        End If

                        If IsDBNull(rs("tb3_J5791")) = False Then
                            work1(29) = rs("tb3_J5791")
                        End If

                        ' From here each JISY08K7 join fills two slots. J0193 goes to the even
                        ' index and is checked against column 4 of its row; J0192 goes to the odd
                        ' index and is checked against column 5.
                        If IsDBNull(rs("tb4_J0193")) = False Then
                            ' tb4 is KBN '7111'. work1(30) becomes w04a for J0141 (EJ91A03), and
                            ' work1(31) becomes w05a for J0151 (EJ91A04).
                            work1(30) = rs("tb4_J0193")
                        End If

                        If IsDBNull(rs("tb4_J0192")) = False Then
                            work1(31) = rs("tb4_J0192")
                        End If

                        If IsDBNull(rs("tb5_J0193")) = False Then
                            work1(32) = rs("tb5_J0193")
                        End If

                        If IsDBNull(rs("tb5_J0192")) = False Then
                            work1(33) = rs("tb5_J0192")
                        End If

                        If IsDBNull(rs("tb6_J0193")) = False Then
                            work1(34) = rs("tb6_J0193")
                        End If

                        If IsDBNull(rs("tb6_J0192")) = False Then
                            work1(35) = rs("tb6_J0192")
                        End If

                        If IsDBNull(rs("tb7_J0193")) = False Then
                            work1(36) = rs("tb7_J0193")
                        End If

                        If IsDBNull(rs("tb7_J0192")) = False Then
                            work1(37) = rs("tb7_J0192")
                        End If

                        If IsDBNull(rs("tb8_J0193")) = False Then
                            ' tb8 starts the section 2 KBN values. work1(38) becomes w04e for
                            ' J0142 (EJ91A21).
                            work1(38) = rs("tb8_J0193")
                        End If

                        If IsDBNull(rs("tb8_J0192")) = False Then
                            work1(39) = rs("tb8_J0192")
                        End If

                        If IsDBNull(rs("tb9_J0193")) = False Then
                            work1(40) = rs("tb9_J0193")
                        End If

                        If IsDBNull(rs("tb9_J0192")) = False Then
                            work1(41) = rs("tb9_J0192")
                        End If

                        If IsDBNull(rs("tb10_J0193")) = False Then
                            work1(42) = rs("tb10_J0193")
                        End If

                        If IsDBNull(rs("tb10_J0192")) = False Then
                            work1(43) = rs("tb10_J0192")
                        End If

                        If IsDBNull(rs("tb11_J0193")) = False Then
                            work1(44) = rs("tb11_J0193")
                        End If

                        If IsDBNull(rs("tb11_J0192")) = False Then
                            work1(45) = rs("tb11_J0192")
                        End If

                        If IsDBNull(rs("tb12_J0193")) = False Then
                            ' tb12 starts section 3. work1(46) becomes w04j for J0143 (EJ91A39),
                            ' and work1(47) becomes w05j_3 for J0153.
                            work1(46) = rs("tb12_J0193")
                        End If

                        If IsDBNull(rs("tb12_J0192")) = False Then
                            work1(47) = rs("tb12_J0192")
                        End If

                        If IsDBNull(rs("tb13_J0193")) = False Then
                            work1(48) = rs("tb13_J0193")
                        End If

                        If IsDBNull(rs("tb13_J0192")) = False Then
                            work1(49) = rs("tb13_J0192")
                        End If

                        If IsDBNull(rs("tb14_J0193")) = False Then
                            work1(50) = rs("tb14_J0193")
                        End If

                        If IsDBNull(rs("tb14_J0192")) = False Then
                            work1(51) = rs("tb14_J0192")
                        End If

                        If IsDBNull(rs("tb15_J0193")) = False Then
                            work1(52) = rs("tb15_J0193")
                        End If

                        If IsDBNull(rs("tb15_J0192")) = False Then
                            work1(53) = rs("tb15_J0192")
                        End If

                        ' Slots 54 to 71 repeat the layout for section 4, using the DIV=06 joins
                        ' and the KBN values ending in 4.
                        If IsDBNull(rs("tb16_J1215")) = False Then
                            ' work1(54), tb16.J1215, becomes w04l for J0114 (EJ91A55).
                            work1(54) = rs("tb16_J1215")
                        End If

                        If IsDBNull(rs("tb16_J2215")) = False Then
                            work1(55) = rs("tb16_J2215")
                        End If

                        If IsDBNull(rs("tb17_J1191")) = False Then
                            ' tb17 fills slots 56 to 63 in the same order that tb3 used for its
                            ' first eight fields. work1(56) becomes w05a_2 for J0124.
                            work1(56) = rs("tb17_J1191")
                        End If

                        If IsDBNull(rs("tb17_J2191")) = False Then
                            work1(57) = rs("tb17_J2191")
                        End If

                        If IsDBNull(rs("tb17_J3215")) = False Then
                            work1(58) = rs("tb17_J3215")
                        End If

                        If IsDBNull(rs("tb17_J3191")) = False Then
                            work1(59) = rs("tb17_J3191")
                        End If

                        If IsDBNull(rs("tb17_J4215")) = False Then
                            work1(60) = rs("tb17_J4215")
                        End If

                        If IsDBNull(rs("tb17_J4191")) = False Then
                            work1(61) = rs("tb17_J4191")
                        End If

                        If IsDBNull(rs("tb17_J5215")) = False Then
                            work1(62) = rs("tb17_J5215")
                        End If

                        If IsDBNull(rs("tb17_J5191")) = False Then
                            work1(63) = rs("tb17_J5191")
                        End If

                        If IsDBNull(rs("tb18_J0193")) = False Then
                            ' work1(64), tb18.J0193 from KBN '7114', becomes w05d_2 for J0144
                            ' (EJ91A57).
                            work1(64) = rs("tb18_J0193")
                        End If

                        If IsDBNull(rs("tb18_J0192")) = False Then
                            work1(65) = rs("tb18_J0192")
                        End If

                        If IsDBNull(rs("tb19_J0193")) = False Then
                            work1(66) = rs("tb19_J0193")
                        End If

                        If IsDBNull(rs("tb19_J0192")) = False Then
                            work1(67) = rs("tb19_J0192")
                        End If

                        If IsDBNull(rs("tb20_J0193")) = False Then
                            work1(68) = rs("tb20_J0193")
                        End If

                        If IsDBNull(rs("tb20_J0192")) = False Then
                            work1(69) = rs("tb20_J0192")
                        End If

                        If IsDBNull(rs("tb21_J0193")) = False Then
                            work1(70) = rs("tb21_J0193")
                        End If

                        If IsDBNull(rs("tb21_J0192")) = False Then
                            ' work1(71) is the last slot filled. It becomes w05k_2 for J0454
                            ' (EJ91A70).
                            work1(71) = rs("tb21_J0192")
                        End If

                    End If


                    ' The w-names do not follow the item layout; for example, w04a_2 holds the
                    ' source for J0113. Trace each variable by its work1 index instead. Val reads
                    ' only the leading number of each string and returns a Double, which is then
                    ' held as Decimal.
                    Dim w01a As Decimal = Val(work1(0))
                    ' Val stops at the first character that cannot be part of a number. For
                    ' example, text "1,234" yields 1 because the comma ends the number, while
                    ' "12.5" yields 12.5.
                    Dim w02a As Decimal = Val(work1(6))
                    ' Column 4 sources such as w04a keep their fractional part through this
                    ' conversion, and the eight-decimal display later shows it.
                    Dim w04a As Decimal = Val(work1(30))
                    Dim w05a As Decimal = Val(work1(31))
                    Dim w01b As Decimal = Val(work1(1))
                    Dim w02b As Decimal = Val(work1(7))
                    Dim w04b As Decimal = Val(work1(32))
                    Dim w05b As Decimal = Val(work1(33))
                    Dim w01c As Decimal = Val(work1(8))
                    Dim w02c As Decimal = Val(work1(9))
                    Dim w04c As Decimal = Val(work1(34))
                    Dim w05c As Decimal = Val(work1(35))
                    Dim w01d As Decimal = Val(work1(10))
                    Dim w02d As Decimal = Val(work1(11))
                    Dim w04d As Decimal = Val(work1(36))
                    Dim w05d As Decimal = Val(work1(37))
                    Dim w01e As Decimal = Val(work1(12))
                    Dim w02e As Decimal = Val(work1(13))
                    ' The variables are declared in the order the output blocks use them, not in
                    ' work1 order. After the row 5 pair of section 1 come the section 2 values,
                    ' starting with w03a from work1(2).
                    Dim w03a As Decimal = Val(work1(2))
                    Dim w03d As Decimal = Val(work1(14))
                    Dim w04e As Decimal = Val(work1(38))
                    Dim w05e As Decimal = Val(work1(39))
                    Dim w03b As Decimal = Val(work1(3))
                    Dim w03e As Decimal = Val(work1(15))
                    Dim w04f As Decimal = Val(work1(40))
                    Dim w05f As Decimal = Val(work1(41))
                    Dim w03c As Decimal = Val(work1(16))
                    Dim w03f As Decimal = Val(work1(17))
                    Dim w04g As Decimal = Val(work1(42))
                    Dim w05g As Decimal = Val(work1(43))
                    Dim w03d_2 As Decimal = Val(work1(18))
                    Dim w03g As Decimal = Val(work1(19))
                    Dim w04h As Decimal = Val(work1(44))
                    Dim w05h As Decimal = Val(work1(45))
                    Dim w03e_2 As Decimal = Val(work1(20))
                    Dim w03h As Decimal = Val(work1(21))
                    ' Section 3 values start here and run to w05h_3, which reads work1(29).
                    Dim w04a_2 As Decimal = Val(work1(4))
                    Dim w04d_2 As Decimal = Val(work1(22))
                    Dim w04j As Decimal = Val(work1(46))
                    Dim w05j_3 As Decimal = Val(work1(47))
                    Dim w04b_2 As Decimal = Val(work1(5))
                    Dim w04e_2 As Decimal = Val(work1(23))
                    Dim w04i As Decimal = Val(work1(48))
                    Dim w05i As Decimal = Val(work1(49))
                    Dim w04c_2 As Decimal = Val(work1(24))
                    Dim w04f_2 As Decimal = Val(work1(25))
                    Dim w04j_2 As Decimal = Val(work1(50))
                    Dim w05j_2 As Decimal = Val(work1(51))
                    Dim w04d_3 As Decimal = Val(work1(26))
                    Dim w04g_2 As Decimal = Val(work1(27))
                    Dim w04k As Decimal = Val(work1(52))
                    Dim w05k As Decimal = Val(work1(53))
                    Dim w05e_3 As Decimal = Val(work1(28))
                    Dim w05h_3 As Decimal = Val(work1(29))
                    ' Section 4 values start here. w04l from work1(54) and w04m from work1(55) are
                    ' the two DIV=06 figures from JISY07011.
                    Dim w04l As Decimal = Val(work1(54))
                    Dim w05a_2 As Decimal = Val(work1(56))
                    Dim w05d_2 As Decimal = Val(work1(64))
                    Dim w05e_2 As Decimal = Val(work1(65))
                    Dim w04m As Decimal = Val(work1(55))
                    Dim w05b_2 As Decimal = Val(work1(57))
                    Dim w05f_2 As Decimal = Val(work1(66))
                    Dim w05g_2 As Decimal = Val(work1(67))
                    Dim w05c_2 As Decimal = Val(work1(58))
                    Dim w05c_3 As Decimal = Val(work1(59))
                    Dim w05h_2 As Decimal = Val(work1(68))
                    Dim w05i_2 As Decimal = Val(work1(69))
                    Dim w05d_3 As Decimal = Val(work1(60))
                    ' W5_7 is capitalised unlike the others but is handled the same way. It reads
                    ' work1(61), tb17.J4191, for J0424.
                    Dim W5_7 As Decimal = Val(work1(61))
                    Dim w05j As Decimal = Val(work1(70))
                    Dim w05k_2 As Decimal = Val(work1(71))
                    Dim w05l As Decimal = Val(work1(62))
                    Dim w05m As Decimal = Val(work1(63))

                    ' If OUTCNT is 0 on entry, the first row lands at index 1 and the second at
                    ' index 2, so index 0 of the second dimension is not written by this method.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only change the last dimension, so the first bound must
                    ' stay 400 in every check that grows HJERRW. The highest slot written here is
                    ' 317. Each matched tb1 row adds one entry, at index OUTCNT after the
                    ' increment.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slots 0 to 3 carry the row key as read. NENDO, TCD and HCD cannot be null
                    ' here because the WHERE clause compares each of them. A null TUKI becomes an
                    ' empty string.
                    HJERRW(0, OUTCNT) = rs("tb1_NENDO")
                    If IsDBNull(rs("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = rs("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    ' TCD and HCD are stored as the reader returns them, without formatting. The
                    ' item values from slot 86 onward, by contrast, are stored as formatted text.
                    HJERRW(2, OUTCNT) = rs("tb1_TCD")
                    HJERRW(3, OUTCNT) = rs("tb1_HCD")

                    ' Slots 4 and 5 are the same for every entry of this form: the fixed number
                    ' 758 and the form label.
                    HJERRW(4, OUTCNT) = 758
                    ' The label uses full-width digits and a full-width dash exactly as written,
                    ' so anything that matches on it must use the identical characters.
                    HJERRW(5, OUTCNT) = "様式第９－１（その１－１）"


                    ' The slots for item k (0 to 71) are: code at 6+k, reported value at 86+k,
                    ' recalculated value at 166+k, and mark at 246+k. EJ91A01 uses 6, 86, 166 and
                    ' 246; EJ91A72 uses 77, 157, 237 and 317. Adding an item means shifting all
                    ' four blocks together.
                    HJERRW(6, OUTCNT) = "EJ91A01"
                    ' Adding 0 makes the late-bound value numeric even when the driver returns the
                    ' column as text. The tb1 item columns are used as read, without the DBNull
                    ' check that TUKI gets.
                    HJERRW(86, OUTCNT) = Val(rs("tb1_J0111") + 0).ToString("#,0")
                    ' Val on a Decimal goes through the Object overload and returns a Double.
                    ' ToString("#,0") then rounds to a whole number with group separators, so a
                    ' recalculated 1234567.6 shows as 1,234,568.
                    HJERRW(166, OUTCNT) = Val(w01a).ToString("#,0")
                    ' The mark compares the unformatted values, so it can show × while both
                    ' displayed figures agree. A reported 0.3 against a recalculated 0 prints "0"
                    ' twice under "#,0" but is marked ×.
                    HJERRW(246, OUTCNT) = (If(rs("tb1_J0111") + 0 <> w01a, "×", "○"))

                    ' Each four-line block follows the same pattern, and only the code, the tb1
                    ' alias and the w variable change. The slot numbers rise by one per item in
                    ' all four blocks.
                    HJERRW(7, OUTCNT) = "EJ91A02"
                    HJERRW(87, OUTCNT) = Val(rs("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(w02a).ToString("#,0")
                    ' The mark compares numbers, not text, so a reported 5 against a recalculated
                    ' 5.0 counts as equal and gets ○.
                    HJERRW(247, OUTCNT) = (If(rs("tb1_J0121") + 0 <> w02a, "×", "○"))

                    HJERRW(8, OUTCNT) = "EJ91A03"
                    ' Column 4 items (J0r4s) are shown with eight decimals. All other items use
                    ' whole-number formatting, where rounding affects only the display.
                    HJERRW(88, OUTCNT) = Val(rs("tb1_J0141") + 0).ToString("#,0.00000000")
                    ' With this format, a recalculated 0.123456789 shows as 0.12345679, while the
                    ' mark on the next line still compares the unrounded values.
                    HJERRW(168, OUTCNT) = Val(w04a).ToString("#,0.00000000")
                    HJERRW(248, OUTCNT) = (If(rs("tb1_J0141") + 0 <> w04a, "×", "○"))

                    HJERRW(9, OUTCNT) = "EJ91A04"
                    ' Column 5 returns to whole numbers, even though its source J0192 comes from
                    ' the same join as the column 4 value above.
                    HJERRW(89, OUTCNT) = Val(rs("tb1_J0151") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(w05a).ToString("#,0")
                    ' When the detail row is missing, w05a stays 0. A reported 0 then gets ○, and
                    ' any other reported value gets ×.
                    HJERRW(249, OUTCNT) = (If(rs("tb1_J0151") + 0 <> w05a, "×", "○"))

                    HJERRW(10, OUTCNT) = "EJ91A05"
                    HJERRW(90, OUTCNT) = Val(rs("tb1_J0211") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(w01b).ToString("#,0")
                    HJERRW(250, OUTCNT) = (If(rs("tb1_J0211") + 0 <> w01b, "×", "○"))

                    HJERRW(11, OUTCNT) = "EJ91A06"
                    HJERRW(91, OUTCNT) = Val(rs("tb1_J0221") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(w02b).ToString("#,0")
                    HJERRW(251, OUTCNT) = (If(rs("tb1_J0221") + 0 <> w02b, "×", "○"))

                    HJERRW(12, OUTCNT) = "EJ91A07"
                    HJERRW(92, OUTCNT) = Val(rs("tb1_J0241") + 0).ToString("#,0.00000000")
                    HJERRW(172, OUTCNT) = Val(w04b).ToString("#,0.00000000")
                    HJERRW(252, OUTCNT) = (If(rs("tb1_J0241") + 0 <> w04b, "×", "○"))

                    HJERRW(13, OUTCNT) = "EJ91A08"
                    HJERRW(93, OUTCNT) = Val(rs("tb1_J0251") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(w05b).ToString("#,0")
                    HJERRW(253, OUTCNT) = (If(rs("tb1_J0251") + 0 <> w05b, "×", "○"))

                    HJERRW(14, OUTCNT) = "EJ91A09"
                    ' Row 3 column 1 is the first column 1 item whose source is JISY07012 rather
                    ' than JISY07011; it is reached through work1(8).
                    HJERRW(94, OUTCNT) = Val(rs("tb1_J0311") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(w01c).ToString("#,0")
                    HJERRW(254, OUTCNT) = (If(rs("tb1_J0311") + 0 <> w01c, "×", "○"))

                    HJERRW(15, OUTCNT) = "EJ91A10"
                    HJERRW(95, OUTCNT) = Val(rs("tb1_J0321") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(w02c).ToString("#,0")
                    HJERRW(255, OUTCNT) = (If(rs("tb1_J0321") + 0 <> w02c, "×", "○"))

                    HJERRW(16, OUTCNT) = "EJ91A11"
                    HJERRW(96, OUTCNT) = Val(rs("tb1_J0341") + 0).ToString("#,0.00000000")
                    HJERRW(176, OUTCNT) = Val(w04c).ToString("#,0.00000000")
                    HJERRW(256, OUTCNT) = (If(rs("tb1_J0341") + 0 <> w04c, "×", "○"))

                    HJERRW(17, OUTCNT) = "EJ91A12"
                    HJERRW(97, OUTCNT) = Val(rs("tb1_J0351") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(w05c).ToString("#,0")
                    HJERRW(257, OUTCNT) = (If(rs("tb1_J0351") + 0 <> w05c, "×", "○"))

                    HJERRW(18, OUTCNT) = "EJ91A13"
                    HJERRW(98, OUTCNT) = Val(rs("tb1_J0411") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(w01d).ToString("#,0")
                    HJERRW(258, OUTCNT) = (If(rs("tb1_J0411") + 0 <> w01d, "×", "○"))

                    HJERRW(19, OUTCNT) = "EJ91A14"
                    HJERRW(99, OUTCNT) = Val(rs("tb1_J0421") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(w02d).ToString("#,0")
                    HJERRW(259, OUTCNT) = (If(rs("tb1_J0421") + 0 <> w02d, "×", "○"))

                    HJERRW(20, OUTCNT) = "EJ91A15"
                    ' J0441 is compared with tb7.J0193 from KBN '7411' through work1(36). A
                    ' missing tb7 row leaves w04d at 0, so any nonzero reported value is marked ×.
                    HJERRW(100, OUTCNT) = Val(rs("tb1_J0441") + 0).ToString("#,0.00000000")
                    HJERRW(180, OUTCNT) = Val(w04d).ToString("#,0.00000000")
                    HJERRW(260, OUTCNT) = (If(rs("tb1_J0441") + 0 <> w04d, "×", "○"))

                    HJERRW(21, OUTCNT) = "EJ91A16"
                    HJERRW(101, OUTCNT) = Val(rs("tb1_J0451") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(w05d).ToString("#,0")
                    HJERRW(261, OUTCNT) = (If(rs("tb1_J0451") + 0 <> w05d, "×", "○"))

                    HJERRW(22, OUTCNT) = "EJ91A17"
                    ' J0511 takes tb3.J5215 through work1(12). Row 5 has no KBN join, so this
                    ' block and the next make up all of row 5 in section 1.
                    HJERRW(102, OUTCNT) = Val(rs("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(w01e).ToString("#,0")
                    HJERRW(262, OUTCNT) = (If(rs("tb1_J0511") + 0 <> w01e, "×", "○"))

                    HJERRW(23, OUTCNT) = "EJ91A18"
                    HJERRW(103, OUTCNT) = Val(rs("tb1_J0521") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(w02e).ToString("#,0")
                    HJERRW(263, OUTCNT) = (If(rs("tb1_J0521") + 0 <> w02e, "×", "○"))

                    ' Section 2 items, EJ91A19 to EJ91A36, compare the J0rc2 columns.
                    HJERRW(24, OUTCNT) = "EJ91A19"
                    HJERRW(104, OUTCNT) = Val(rs("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(w03a).ToString("#,0")
                    HJERRW(264, OUTCNT) = (If(rs("tb1_J0112") + 0 <> w03a, "×", "○"))

                    HJERRW(25, OUTCNT) = "EJ91A20"
                    HJERRW(105, OUTCNT) = Val(rs("tb1_J0122") + 0).ToString("#,0")
                    ' The recalculated value for J0122 is w03d, read from work1(14), tb3.J1491.
                    ' The similar name w03d_2 further down belongs to J0412.
                    HJERRW(185, OUTCNT) = Val(w03d).ToString("#,0")
                    HJERRW(265, OUTCNT) = (If(rs("tb1_J0122") + 0 <> w03d, "×", "○"))

                    HJERRW(26, OUTCNT) = "EJ91A21"
                    HJERRW(106, OUTCNT) = Val(rs("tb1_J0142") + 0).ToString("#,0.00000000")
                    HJERRW(186, OUTCNT) = Val(w04e).ToString("#,0.00000000")
                    HJERRW(266, OUTCNT) = (If(rs("tb1_J0142") + 0 <> w04e, "×", "○"))

                    HJERRW(27, OUTCNT) = "EJ91A22"
                    HJERRW(107, OUTCNT) = Val(rs("tb1_J0152") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(w05e).ToString("#,0")
                    HJERRW(267, OUTCNT) = (If(rs("tb1_J0152") + 0 <> w05e, "×", "○"))

                    HJERRW(28, OUTCNT) = "EJ91A23"
                    HJERRW(108, OUTCNT) = Val(rs("tb1_J0212") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(w03b).ToString("#,0")
                    HJERRW(268, OUTCNT) = (If(rs("tb1_J0212") + 0 <> w03b, "×", "○"))

                    HJERRW(29, OUTCNT) = "EJ91A24"
                    HJERRW(109, OUTCNT) = Val(rs("tb1_J0222") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(w03e).ToString("#,0")
                    HJERRW(269, OUTCNT) = (If(rs("tb1_J0222") + 0 <> w03e, "×", "○"))

                    HJERRW(30, OUTCNT) = "EJ91A25"
                    HJERRW(110, OUTCNT) = Val(rs("tb1_J0242") + 0).ToString("#,0.00000000")
                    HJERRW(190, OUTCNT) = Val(w04f).ToString("#,0.00000000")
                    HJERRW(270, OUTCNT) = (If(rs("tb1_J0242") + 0 <> w04f, "×", "○"))

                    HJERRW(31, OUTCNT) = "EJ91A26"
                    HJERRW(111, OUTCNT) = Val(rs("tb1_J0252") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(w05f).ToString("#,0")
                    HJERRW(271, OUTCNT) = (If(rs("tb1_J0252") + 0 <> w05f, "×", "○"))

                    HJERRW(32, OUTCNT) = "EJ91A27"
                    HJERRW(112, OUTCNT) = Val(rs("tb1_J0312") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(w03c).ToString("#,0")
                    HJERRW(272, OUTCNT) = (If(rs("tb1_J0312") + 0 <> w03c, "×", "○"))

                    HJERRW(33, OUTCNT) = "EJ91A28"
                    HJERRW(113, OUTCNT) = Val(rs("tb1_J0322") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(w03f).ToString("#,0")
                    HJERRW(273, OUTCNT) = (If(rs("tb1_J0322") + 0 <> w03f, "×", "○"))

                    HJERRW(34, OUTCNT) = "EJ91A29"
                    HJERRW(114, OUTCNT) = Val(rs("tb1_J0342") + 0).ToString("#,0.00000000")
                    HJERRW(194, OUTCNT) = Val(w04g).ToString("#,0.00000000")
                    HJERRW(274, OUTCNT) = (If(rs("tb1_J0342") + 0 <> w04g, "×", "○"))

                    HJERRW(35, OUTCNT) = "EJ91A30"
                    HJERRW(115, OUTCNT) = Val(rs("tb1_J0352") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(w05g).ToString("#,0")
                    HJERRW(275, OUTCNT) = (If(rs("tb1_J0352") + 0 <> w05g, "×", "○"))

                    HJERRW(36, OUTCNT) = "EJ91A31"
                    HJERRW(116, OUTCNT) = Val(rs("tb1_J0412") + 0).ToString("#,0")
                    ' w03d_2 comes from work1(18), tb3.J4515, using m = 5 for section 2 and row 4.
                    HJERRW(196, OUTCNT) = Val(w03d_2).ToString("#,0")
                    HJERRW(276, OUTCNT) = (If(rs("tb1_J0412") + 0 <> w03d_2, "×", "○"))

                    HJERRW(37, OUTCNT) = "EJ91A32"
                    HJERRW(117, OUTCNT) = Val(rs("tb1_J0422") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(w03g).ToString("#,0")
                    HJERRW(277, OUTCNT) = (If(rs("tb1_J0422") + 0 <> w03g, "×", "○"))

                    HJERRW(38, OUTCNT) = "EJ91A33"
                    HJERRW(118, OUTCNT) = Val(rs("tb1_J0442") + 0).ToString("#,0.00000000")
                    HJERRW(198, OUTCNT) = Val(w04h).ToString("#,0.00000000")
                    HJERRW(278, OUTCNT) = (If(rs("tb1_J0442") + 0 <> w04h, "×", "○"))

                    HJERRW(39, OUTCNT) = "EJ91A34"
                    HJERRW(119, OUTCNT) = Val(rs("tb1_J0452") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(w05h).ToString("#,0")
                    HJERRW(279, OUTCNT) = (If(rs("tb1_J0452") + 0 <> w05h, "×", "○"))

                    HJERRW(40, OUTCNT) = "EJ91A35"
                    HJERRW(120, OUTCNT) = Val(rs("tb1_J0512") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(w03e_2).ToString("#,0")
                    HJERRW(280, OUTCNT) = (If(rs("tb1_J0512") + 0 <> w03e_2, "×", "○"))

                    HJERRW(41, OUTCNT) = "EJ91A36"
                    HJERRW(121, OUTCNT) = Val(rs("tb1_J0522") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(w03h).ToString("#,0")
                    HJERRW(281, OUTCNT) = (If(rs("tb1_J0522") + 0 <> w03h, "×", "○"))

                    ' Section 3 items, EJ91A37 to EJ91A54, compare the J0rc3 columns.
                    HJERRW(42, OUTCNT) = "EJ91A37"
                    HJERRW(122, OUTCNT) = Val(rs("tb1_J0113") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(w04a_2).ToString("#,0")
                    HJERRW(282, OUTCNT) = (If(rs("tb1_J0113") + 0 <> w04a_2, "×", "○"))

                    HJERRW(43, OUTCNT) = "EJ91A38"
                    HJERRW(123, OUTCNT) = Val(rs("tb1_J0123") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(w04d_2).ToString("#,0")
                    HJERRW(283, OUTCNT) = (If(rs("tb1_J0123") + 0 <> w04d_2, "×", "○"))

                    HJERRW(44, OUTCNT) = "EJ91A39"
                    HJERRW(124, OUTCNT) = Val(rs("tb1_J0143") + 0).ToString("#,0.00000000")
                    ' w04j is tb12.J0193 from KBN '7113' (work1(46)). The similarly named w04j_2
                    ' below is tb14.J0193, used for J0343.
                    HJERRW(204, OUTCNT) = Val(w04j).ToString("#,0.00000000")
                    HJERRW(284, OUTCNT) = (If(rs("tb1_J0143") + 0 <> w04j, "×", "○"))

                    HJERRW(45, OUTCNT) = "EJ91A40"
                    HJERRW(125, OUTCNT) = Val(rs("tb1_J0153") + 0).ToString("#,0")
                    ' w05j_3 is tb12.J0192 (work1(47)), the column 5 partner of the value above.
                    HJERRW(205, OUTCNT) = Val(w05j_3).ToString("#,0")
                    HJERRW(285, OUTCNT) = (If(rs("tb1_J0153") + 0 <> w05j_3, "×", "○"))

                    HJERRW(46, OUTCNT) = "EJ91A41"
                    HJERRW(126, OUTCNT) = Val(rs("tb1_J0213") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(w04b_2).ToString("#,0")
                    HJERRW(286, OUTCNT) = (If(rs("tb1_J0213") + 0 <> w04b_2, "×", "○"))

                    HJERRW(47, OUTCNT) = "EJ91A42"
                    HJERRW(127, OUTCNT) = Val(rs("tb1_J0223") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(w04e_2).ToString("#,0")
                    HJERRW(287, OUTCNT) = (If(rs("tb1_J0223") + 0 <> w04e_2, "×", "○"))

                    HJERRW(48, OUTCNT) = "EJ91A43"
                    HJERRW(128, OUTCNT) = Val(rs("tb1_J0243") + 0).ToString("#,0.00000000")
                    HJERRW(208, OUTCNT) = Val(w04i).ToString("#,0.00000000")
                    HJERRW(288, OUTCNT) = (If(rs("tb1_J0243") + 0 <> w04i, "×", "○"))

                    HJERRW(49, OUTCNT) = "EJ91A44"
                    HJERRW(129, OUTCNT) = Val(rs("tb1_J0253") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(w05i).ToString("#,0")
                    HJERRW(289, OUTCNT) = (If(rs("tb1_J0253") + 0 <> w05i, "×", "○"))

                    HJERRW(50, OUTCNT) = "EJ91A45"
                    HJERRW(130, OUTCNT) = Val(rs("tb1_J0313") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(w04c_2).ToString("#,0")
                    HJERRW(290, OUTCNT) = (If(rs("tb1_J0313") + 0 <> w04c_2, "×", "○"))

                    HJERRW(51, OUTCNT) = "EJ91A46"
                    HJERRW(131, OUTCNT) = Val(rs("tb1_J0323") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(w04f_2).ToString("#,0")
                    HJERRW(291, OUTCNT) = (If(rs("tb1_J0323") + 0 <> w04f_2, "×", "○"))

                    HJERRW(52, OUTCNT) = "EJ91A47"
                    HJERRW(132, OUTCNT) = Val(rs("tb1_J0343") + 0).ToString("#,0.00000000")
                    ' w04j_2 reads work1(50), tb14.J0193 from KBN '7313', which matches row 3 of
                    ' section 3.
                    HJERRW(212, OUTCNT) = Val(w04j_2).ToString("#,0.00000000")
                    HJERRW(292, OUTCNT) = (If(rs("tb1_J0343") + 0 <> w04j_2, "×", "○"))

                    HJERRW(53, OUTCNT) = "EJ91A48"
                    HJERRW(133, OUTCNT) = Val(rs("tb1_J0353") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(w05j_2).ToString("#,0")
                    HJERRW(293, OUTCNT) = (If(rs("tb1_J0353") + 0 <> w05j_2, "×", "○"))

                    HJERRW(54, OUTCNT) = "EJ91A49"
                    HJERRW(134, OUTCNT) = Val(rs("tb1_J0413") + 0).ToString("#,0")
                    HJERRW(214, OUTCNT) = Val(w04d_3).ToString("#,0")
                    HJERRW(294, OUTCNT) = (If(rs("tb1_J0413") + 0 <> w04d_3, "×", "○"))

                    HJERRW(55, OUTCNT) = "EJ91A50"
                    HJERRW(135, OUTCNT) = Val(rs("tb1_J0423") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(w04g_2).ToString("#,0")
                    HJERRW(295, OUTCNT) = (If(rs("tb1_J0423") + 0 <> w04g_2, "×", "○"))

                    HJERRW(56, OUTCNT) = "EJ91A51"
                    HJERRW(136, OUTCNT) = Val(rs("tb1_J0443") + 0).ToString("#,0.00000000")
                    HJERRW(216, OUTCNT) = Val(w04k).ToString("#,0.00000000")
                    HJERRW(296, OUTCNT) = (If(rs("tb1_J0443") + 0 <> w04k, "×", "○"))

                    HJERRW(57, OUTCNT) = "EJ91A52"
                    HJERRW(137, OUTCNT) = Val(rs("tb1_J0453") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(w05k).ToString("#,0")
                    HJERRW(297, OUTCNT) = (If(rs("tb1_J0453") + 0 <> w05k, "×", "○"))

                    HJERRW(58, OUTCNT) = "EJ91A53"
                    HJERRW(138, OUTCNT) = Val(rs("tb1_J0513") + 0).ToString("#,0")
                    ' w05e_3 reads work1(28), tb3.J5815. That is column 1 of row 5, using m = 8
                    ' for section 3.
                    HJERRW(218, OUTCNT) = Val(w05e_3).ToString("#,0")
                    HJERRW(298, OUTCNT) = (If(rs("tb1_J0513") + 0 <> w05e_3, "×", "○"))

                    HJERRW(59, OUTCNT) = "EJ91A54"
                    HJERRW(139, OUTCNT) = Val(rs("tb1_J0523") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(w05h_3).ToString("#,0")
                    HJERRW(299, OUTCNT) = (If(rs("tb1_J0523") + 0 <> w05h_3, "×", "○"))

                    ' Section 4 items, EJ91A55 to EJ91A72, compare the J0rc4 columns against the
                    ' DIV=06 joins.
                    HJERRW(60, OUTCNT) = "EJ91A55"
                    HJERRW(140, OUTCNT) = Val(rs("tb1_J0114") + 0).ToString("#,0")
                    ' w04l is tb16.J1215 through work1(54). Section 4 column 1 values come only
                    ' from the DIV=06 joins, so a key that has only DIV=03 detail rows shows 0
                    ' here.
                    HJERRW(220, OUTCNT) = Val(w04l).ToString("#,0")
                    HJERRW(300, OUTCNT) = (If(rs("tb1_J0114") + 0 <> w04l, "×", "○"))

                    HJERRW(61, OUTCNT) = "EJ91A56"
                    HJERRW(141, OUTCNT) = Val(rs("tb1_J0124") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(w05a_2).ToString("#,0")
                    HJERRW(301, OUTCNT) = (If(rs("tb1_J0124") + 0 <> w05a_2, "×", "○"))

                    HJERRW(62, OUTCNT) = "EJ91A57"
                    HJERRW(142, OUTCNT) = Val(rs("tb1_J0144") + 0).ToString("#,0.00000000")
                    ' w05d_2 reads work1(64), tb18.J0193 from KBN '7114'. Like the other column 4
                    ' items, it is shown with eight decimals.
                    HJERRW(222, OUTCNT) = Val(w05d_2).ToString("#,0.00000000")
                    HJERRW(302, OUTCNT) = (If(rs("tb1_J0144") + 0 <> w05d_2, "×", "○"))

                    HJERRW(63, OUTCNT) = "EJ91A58"
                    HJERRW(143, OUTCNT) = Val(rs("tb1_J0154") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(w05e_2).ToString("#,0")
                    HJERRW(303, OUTCNT) = (If(rs("tb1_J0154") + 0 <> w05e_2, "×", "○"))

                    HJERRW(64, OUTCNT) = "EJ91A59"
                    HJERRW(144, OUTCNT) = Val(rs("tb1_J0214") + 0).ToString("#,0")
                    HJERRW(224, OUTCNT) = Val(w04m).ToString("#,0")
                    HJERRW(304, OUTCNT) = (If(rs("tb1_J0214") + 0 <> w04m, "×", "○"))

                    HJERRW(65, OUTCNT) = "EJ91A60"
                    HJERRW(145, OUTCNT) = Val(rs("tb1_J0224") + 0).ToString("#,0")
                    HJERRW(225, OUTCNT) = Val(w05b_2).ToString("#,0")
                    HJERRW(305, OUTCNT) = (If(rs("tb1_J0224") + 0 <> w05b_2, "×", "○"))

                    HJERRW(66, OUTCNT) = "EJ91A61"
                    HJERRW(146, OUTCNT) = Val(rs("tb1_J0244") + 0).ToString("#,0.00000000")
                    HJERRW(226, OUTCNT) = Val(w05f_2).ToString("#,0.00000000")
                    HJERRW(306, OUTCNT) = (If(rs("tb1_J0244") + 0 <> w05f_2, "×", "○"))

                    HJERRW(67, OUTCNT) = "EJ91A62"
                    HJERRW(147, OUTCNT) = Val(rs("tb1_J0254") + 0).ToString("#,0")
                    HJERRW(227, OUTCNT) = Val(w05g_2).ToString("#,0")
                    HJERRW(307, OUTCNT) = (If(rs("tb1_J0254") + 0 <> w05g_2, "×", "○"))

                    HJERRW(68, OUTCNT) = "EJ91A63"
                    HJERRW(148, OUTCNT) = Val(rs("tb1_J0314") + 0).ToString("#,0")
                    HJERRW(228, OUTCNT) = Val(w05c_2).ToString("#,0")
                    HJERRW(308, OUTCNT) = (If(rs("tb1_J0314") + 0 <> w05c_2, "×", "○"))

                    HJERRW(69, OUTCNT) = "EJ91A64"
                    HJERRW(149, OUTCNT) = Val(rs("tb1_J0324") + 0).ToString("#,0")
                    HJERRW(229, OUTCNT) = Val(w05c_3).ToString("#,0")
                    HJERRW(309, OUTCNT) = (If(rs("tb1_J0324") + 0 <> w05c_3, "×", "○"))

                    HJERRW(70, OUTCNT) = "EJ91A65"
                    HJERRW(150, OUTCNT) = Val(rs("tb1_J0344") + 0).ToString("#,0.00000000")
                    HJERRW(230, OUTCNT) = Val(w05h_2).ToString("#,0.00000000")
                    HJERRW(310, OUTCNT) = (If(rs("tb1_J0344") + 0 <> w05h_2, "×", "○"))

                    HJERRW(71, OUTCNT) = "EJ91A66"
                    HJERRW(151, OUTCNT) = Val(rs("tb1_J0354") + 0).ToString("#,0")
                    HJERRW(231, OUTCNT) = Val(w05i_2).ToString("#,0")
                    HJERRW(311, OUTCNT) = (If(rs("tb1_J0354") + 0 <> w05i_2, "×", "○"))

                    HJERRW(72, OUTCNT) = "EJ91A67"
                    HJERRW(152, OUTCNT) = Val(rs("tb1_J0414") + 0).ToString("#,0")
                    HJERRW(232, OUTCNT) = Val(w05d_3).ToString("#,0")
                    HJERRW(312, OUTCNT) = (If(rs("tb1_J0414") + 0 <> w05d_3, "×", "○"))

                    HJERRW(73, OUTCNT) = "EJ91A68"
                    HJERRW(153, OUTCNT) = Val(rs("tb1_J0424") + 0).ToString("#,0")
                    ' W5_7 is tb17.J4191 through work1(61), the row 4 column 2 value for section
                    ' 4.
                    HJERRW(233, OUTCNT) = Val(W5_7).ToString("#,0")
                    HJERRW(313, OUTCNT) = (If(rs("tb1_J0424") + 0 <> W5_7, "×", "○"))

                    HJERRW(74, OUTCNT) = "EJ91A69"
                    HJERRW(154, OUTCNT) = Val(rs("tb1_J0444") + 0).ToString("#,0.00000000")
                    ' w05j here is tb21.J0193 from KBN '7414' (work1(70)). It is separate from
                    ' w05j_3 and w05j_2, which are used in section 3.
                    HJERRW(234, OUTCNT) = Val(w05j).ToString("#,0.00000000")
                    HJERRW(314, OUTCNT) = (If(rs("tb1_J0444") + 0 <> w05j, "×", "○"))

                    HJERRW(75, OUTCNT) = "EJ91A70"
                    HJERRW(155, OUTCNT) = Val(rs("tb1_J0454") + 0).ToString("#,0")
                    HJERRW(235, OUTCNT) = Val(w05k_2).ToString("#,0")
                    HJERRW(315, OUTCNT) = (If(rs("tb1_J0454") + 0 <> w05k_2, "×", "○"))

                    HJERRW(76, OUTCNT) = "EJ91A71"
                    HJERRW(156, OUTCNT) = Val(rs("tb1_J0514") + 0).ToString("#,0")
                    HJERRW(236, OUTCNT) = Val(w05l).ToString("#,0")
                    HJERRW(316, OUTCNT) = (If(rs("tb1_J0514") + 0 <> w05l, "×", "○"))

                    HJERRW(77, OUTCNT) = "EJ91A72"
                    HJERRW(157, OUTCNT) = Val(rs("tb1_J0524") + 0).ToString("#,0")
                    ' w05m reads work1(63), tb17.J5191. With this block, all 72 items of the row
                    ' have been written.
                    HJERRW(237, OUTCNT) = Val(w05m).ToString("#,0")
                    HJERRW(317, OUTCNT) = (If(rs("tb1_J0524") + 0 <> w05m, "×", "○"))

                End While
            End If
            ' On the normal path, disposing here closes the reader as soon as the last row has
            ' been processed.
            rs.Dispose()
            ' Setting rs to Nothing keeps the Finally block from disposing it a second time. When
            ' an exception occurs, the Finally block does the disposing.
            rs = Nothing

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' InnerException, so the caller can tell which form's check failed.
            Throw New Exception("J090111CHK " & ex.Message, ex)
        Finally
            ' Finally also runs after the Catch throws. A reader left open by a failure inside the
            ' loop is therefore disposed before the exception reaches the caller.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Assigning to the function name sets the return value without leaving the function; End
        ' Function then returns it.
        J090111CHK = True

    End Function

End Class
