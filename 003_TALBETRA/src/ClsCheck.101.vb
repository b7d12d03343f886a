' Cross-checks sixty figures in each selected JISY1011 row (DIV=01) against the matching figures
' stored in JISY07011, JISY07012 and JISY08K7, and records the outcome of every comparison in the
' HJERRW grid. J090121CHK builds one SQL statement that LEFT JOINs each source table to the
' JISY1011 row on NENDO, TCD and HCD. For each result row it turns missing joined values into
' zero, reorders them into item order, and appends one HJERRW column holding the keys, item codes
' EJ91B01 to EJ91B60, both values formatted for display and a ○/× match mark. The filter values
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, the dbj connection, HJERRW and OUTCNT all live outside
' the method. They must be set before the call, and OUTCNT is not reset here, so each call appends
' after the columns written by earlier checks.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Data.Odbc
Imports System.Web
Imports TALBETRA.ClsComFnc
Imports TALBETRA.ClsFileRead

Partial Public Class ClsCheck
    ''' <summary>
    ''' g選択 picks the insurer filter: 0 checks only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 checks every insurer
    ''' whose 保険者マスタ row has SEL=1, and any other value makes the WHERE clause match nothing, so no
    ''' columns are added. A normal return always yields True; a failure surfaces as an exception,
    ''' not as False.
    ''' </summary>
    Public Function J090121CHK(ByVal g選択 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' The statement is assembled by plain concatenation. Every selected column is given an
        ' alias-prefixed name, such as tb4_J0193. This keeps columns with the same name, read from
        ' several joined copies of one table, distinct when they are fetched from the reader by
        ' name.
        strSQL = "SELECT "
        ' The sixty tb1 figures come in six blocks of ten, one block for each last digit from 1 to
        ' 6. Within a block the order is J021x, J022x, J024x, J025x, J031x, J032x, J034x, J035x,
        ' J051x, J052x, which is the same order in which items EJ91B01 onward are written further
        ' down.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TUKI As tb1_TUKI"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0211 As tb1_J0211"
        strSQL = strSQL & ", tb1.J0221 As tb1_J0221"
        strSQL = strSQL & ", tb1.J0241 As tb1_J0241"
        strSQL = strSQL & ", tb1.J0251 As tb1_J0251"
        strSQL = strSQL & ", tb1.J0311 As tb1_J0311"
        strSQL = strSQL & ", tb1.J0321 As tb1_J0321"
        strSQL = strSQL & ", tb1.J0341 As tb1_J0341"
        strSQL = strSQL & ", tb1.J0351 As tb1_J0351"
        strSQL = strSQL & ", tb1.J0511 As tb1_J0511"
        strSQL = strSQL & ", tb1.J0521 As tb1_J0521"
        strSQL = strSQL & ", tb1.J0212 As tb1_J0212"
        strSQL = strSQL & ", tb1.J0222 As tb1_J0222"
        strSQL = strSQL & ", tb1.J0242 As tb1_J0242"
        strSQL = strSQL & ", tb1.J0252 As tb1_J0252"
        strSQL = strSQL & ", tb1.J0312 As tb1_J0312"
        strSQL = strSQL & ", tb1.J0322 As tb1_J0322"
        strSQL = strSQL & ", tb1.J0342 As tb1_J0342"
        strSQL = strSQL & ", tb1.J0352 As tb1_J0352"
        strSQL = strSQL & ", tb1.J0512 As tb1_J0512"
        strSQL = strSQL & ", tb1.J0522 As tb1_J0522"
        strSQL = strSQL & ", tb1.J0213 As tb1_J0213"
        strSQL = strSQL & ", tb1.J0223 As tb1_J0223"
        strSQL = strSQL & ", tb1.J0243 As tb1_J0243"
        strSQL = strSQL & ", tb1.J0253 As tb1_J0253"
        strSQL = strSQL & ", tb1.J0313 As tb1_J0313"
        strSQL = strSQL & ", tb1.J0323 As tb1_J0323"
        strSQL = strSQL & ", tb1.J0343 As tb1_J0343"
        strSQL = strSQL & ", tb1.J0353 As tb1_J0353"
        strSQL = strSQL & ", tb1.J0513 As tb1_J0513"
        strSQL = strSQL & ", tb1.J0523 As tb1_J0523"
        strSQL = strSQL & ", tb1.J0214 As tb1_J0214"
        strSQL = strSQL & ", tb1.J0224 As tb1_J0224"
        strSQL = strSQL & ", tb1.J0244 As tb1_J0244"
        strSQL = strSQL & ", tb1.J0254 As tb1_J0254"
        strSQL = strSQL & ", tb1.J0314 As tb1_J0314"
        strSQL = strSQL & ", tb1.J0324 As tb1_J0324"
        strSQL = strSQL & ", tb1.J0344 As tb1_J0344"
        strSQL = strSQL & ", tb1.J0354 As tb1_J0354"
        strSQL = strSQL & ", tb1.J0514 As tb1_J0514"
        strSQL = strSQL & ", tb1.J0524 As tb1_J0524"
        strSQL = strSQL & ", tb1.J0215 As tb1_J0215"
        strSQL = strSQL & ", tb1.J0225 As tb1_J0225"
        strSQL = strSQL & ", tb1.J0245 As tb1_J0245"
        strSQL = strSQL & ", tb1.J0255 As tb1_J0255"
        strSQL = strSQL & ", tb1.J0315 As tb1_J0315"
        strSQL = strSQL & ", tb1.J0325 As tb1_J0325"
        strSQL = strSQL & ", tb1.J0345 As tb1_J0345"
        strSQL = strSQL & ", tb1.J0355 As tb1_J0355"
        strSQL = strSQL & ", tb1.J0515 As tb1_J0515"
        strSQL = strSQL & ", tb1.J0525 As tb1_J0525"
        strSQL = strSQL & ", tb1.J0216 As tb1_J0216"
        strSQL = strSQL & ", tb1.J0226 As tb1_J0226"
        strSQL = strSQL & ", tb1.J0246 As tb1_J0246"
        strSQL = strSQL & ", tb1.J0256 As tb1_J0256"
        strSQL = strSQL & ", tb1.J0316 As tb1_J0316"
        strSQL = strSQL & ", tb1.J0326 As tb1_J0326"
        strSQL = strSQL & ", tb1.J0346 As tb1_J0346"
        strSQL = strSQL & ", tb1.J0356 As tb1_J0356"
        strSQL = strSQL & ", tb1.J0516 As tb1_J0516"
        strSQL = strSQL & ", tb1.J0526 As tb1_J0526"
        ' tb2 and tb10 are the same table, JISY07011, joined twice: tb2 with DIV=05 and tb10 with
        ' DIV=08. Their J2215, J2515 and J2815 each supply the first item of one block. tb2 serves
        ' blocks 1, 2 and 3, and tb10 serves blocks 4, 5 and 6.
        strSQL = strSQL & ", tb2.J2215 As tb2_J2215"
        strSQL = strSQL & ", tb2.J2515 As tb2_J2515"
        strSQL = strSQL & ", tb2.J2815 As tb2_J2815"
        ' tb3 and tb11 are JISY07012, joined with DIV=05 and DIV=08. Each block uses five of the
        ' fifteen columns. Blocks 1 and 4 use J2191, J3215, J3191, J5215 and J5191. Blocks 2 and 5
        ' use the 24/35/55 family, and blocks 3 and 6 use the 27/38/58 family.
        strSQL = strSQL & ", tb3.J2191 As tb3_J2191"
        strSQL = strSQL & ", tb3.J3215 As tb3_J3215"
        strSQL = strSQL & ", tb3.J3191 As tb3_J3191"
        strSQL = strSQL & ", tb3.J5215 As tb3_J5215"
        strSQL = strSQL & ", tb3.J5191 As tb3_J5191"
        strSQL = strSQL & ", tb3.J2491 As tb3_J2491"
        strSQL = strSQL & ", tb3.J3515 As tb3_J3515"
        strSQL = strSQL & ", tb3.J3491 As tb3_J3491"
        strSQL = strSQL & ", tb3.J5515 As tb3_J5515"
        strSQL = strSQL & ", tb3.J5491 As tb3_J5491"
        strSQL = strSQL & ", tb3.J2791 As tb3_J2791"
        strSQL = strSQL & ", tb3.J3815 As tb3_J3815"
        strSQL = strSQL & ", tb3.J3791 As tb3_J3791"
        strSQL = strSQL & ", tb3.J5815 As tb3_J5815"
        strSQL = strSQL & ", tb3.J5791 As tb3_J5791"
        ' tb4 to tb9 and tb12 to tb17 are twelve copies of JISY08K7, each pinned to one KBN value.
        ' Only J0193 and J0192 are read from each copy. They become the third and fourth, or the
        ' seventh and eighth, item of a block.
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
        strSQL = strSQL & ", tb10.J2215 As tb10_J2215"
        strSQL = strSQL & ", tb10.J2515 As tb10_J2515"
        strSQL = strSQL & ", tb10.J2815 As tb10_J2815"
        strSQL = strSQL & ", tb11.J2191 As tb11_J2191"
        strSQL = strSQL & ", tb11.J3215 As tb11_J3215"
        strSQL = strSQL & ", tb11.J3191 As tb11_J3191"
        strSQL = strSQL & ", tb11.J5215 As tb11_J5215"
        strSQL = strSQL & ", tb11.J5191 As tb11_J5191"
        strSQL = strSQL & ", tb11.J2491 As tb11_J2491"
        strSQL = strSQL & ", tb11.J3515 As tb11_J3515"
        strSQL = strSQL & ", tb11.J3491 As tb11_J3491"
        strSQL = strSQL & ", tb11.J5515 As tb11_J5515"
        strSQL = strSQL & ", tb11.J5491 As tb11_J5491"
        strSQL = strSQL & ", tb11.J2791 As tb11_J2791"
        strSQL = strSQL & ", tb11.J3815 As tb11_J3815"
        strSQL = strSQL & ", tb11.J3791 As tb11_J3791"
        strSQL = strSQL & ", tb11.J5815 As tb11_J5815"
        strSQL = strSQL & ", tb11.J5791 As tb11_J5791"
        strSQL = strSQL & ", tb12.J0193 As tb12_J0193"
        strSQL = strSQL & ", tb12.J0192 As tb12_J0192"
        strSQL = strSQL & ", tb13.J0193 As tb13_J0193"
        strSQL = strSQL & ", tb13.J0192 As tb13_J0192"
        strSQL = strSQL & ", tb14.J0193 As tb14_J0193"
        strSQL = strSQL & ", tb14.J0192 As tb14_J0192"
        strSQL = strSQL & ", tb15.J0193 As tb15_J0193"
        strSQL = strSQL & ", tb15.J0192 As tb15_J0192"
        strSQL = strSQL & ", tb16.J0193 As tb16_J0193"
        strSQL = strSQL & ", tb16.J0192 As tb16_J0192"
        strSQL = strSQL & ", tb17.J0193 As tb17_J0193"
        strSQL = strSQL & ", tb17.J0192 As tb17_J0192"
        ' tb1 drives the query. Every other table is LEFT JOINed, so a JISY1011 row is still
        ' returned when a source row is absent; the joined columns of that row then arrive as
        ' DBNull.
        strSQL = strSQL & " FROM JISY1011 As tb1 "
        strSQL = strSQL & " LEFT JOIN JISY07011 As tb2"
        ' DIV=05 is written unquoted, so it is a numeric literal in this comparison. The KBN
        ' values in the JISY08K7 joins are quoted strings.
        strSQL = strSQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=05)"
        strSQL = strSQL & " LEFT JOIN JISY07012 As tb3"
        strSQL = strSQL & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=05)"

        ' The KBN codes follow a pattern. A code of 72 followed by the block digit joins the pair
        ' compared with J024x/J025x, and 73 followed by the block digit joins the pair compared
        ' with J034x/J035x. For example, 7221 (tb4) feeds EJ91B03 and EJ91B04, and 7321 (tb5)
        ' feeds EJ91B07 and EJ91B08.
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb4"
        strSQL = strSQL & " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.KBN='7221')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb5"
        strSQL = strSQL & " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.KBN='7321')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb6"
        strSQL = strSQL & " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.KBN='7222')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb7"
        strSQL = strSQL & " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD AND tb7.KBN='7322')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb8"
        strSQL = strSQL & " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD AND tb8.KBN='7223')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb9"
        strSQL = strSQL & " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD AND tb9.KBN='7323')"

        ' These DIV=08 copies serve blocks 4 to 6 in the same way that the DIV=05 copies serve
        ' blocks 1 to 3.
        strSQL = strSQL & " LEFT JOIN JISY07011 As tb10"
        strSQL = strSQL & " ON(tb10.NENDO=tb1.NENDO AND tb10.TCD=tb1.TCD AND tb10.HCD=tb1.HCD AND tb10.DIV=08)"
        strSQL = strSQL & " LEFT JOIN JISY07012 As tb11"
        strSQL = strSQL & " ON(tb11.NENDO=tb1.NENDO AND tb11.TCD=tb1.TCD AND tb11.HCD=tb1.HCD AND tb11.DIV=08)"

        ' tb12/tb13 (7224/7324) serve block 4, tb14/tb15 (7225/7325) serve block 5, and tb16/tb17
        ' (7226/7326) serve block 6.
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb12"
        strSQL = strSQL & " ON(tb12.NENDO=tb1.NENDO AND tb12.TCD=tb1.TCD AND tb12.HCD=tb1.HCD AND tb12.KBN='7224')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb13"
        strSQL = strSQL & " ON(tb13.NENDO=tb1.NENDO AND tb13.TCD=tb1.TCD AND tb13.HCD=tb1.HCD AND tb13.KBN='7324')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb14"
        strSQL = strSQL & " ON(tb14.NENDO=tb1.NENDO AND tb14.TCD=tb1.TCD AND tb14.HCD=tb1.HCD AND tb14.KBN='7225')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb15"
        strSQL = strSQL & " ON(tb15.NENDO=tb1.NENDO AND tb15.TCD=tb1.TCD AND tb15.HCD=tb1.HCD AND tb15.KBN='7325')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb16"
        strSQL = strSQL & " ON(tb16.NENDO=tb1.NENDO AND tb16.TCD=tb1.TCD AND tb16.HCD=tb1.HCD AND tb16.KBN='7226')"
        strSQL = strSQL & " LEFT JOIN JISY08K7 As tb17"
        strSQL = strSQL & " ON(tb17.NENDO=tb1.NENDO AND tb17.TCD=tb1.TCD AND tb17.HCD=tb1.HCD AND tb17.KBN='7326')"

        ' The filter values are spliced in as text; NENDO is quoted, while TCD and HCD are not.
        ' Inside the outer parentheses AND binds tighter than OR, so the condition reads (HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and g選択 = 0) or (the insurer's SEL = 1 and g選択 = 1). With g選択 = 1 the
        ' single-insurer number is ignored. In both modes only rows with HCD from 300 to 887
        ' inclusive and DIV=01 are checked. The scalar subquery must find at most one 保険者マスタ row
        ' per TCD/HCD pair.
        strSQL = strSQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 " & "OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=01 "

        ' False is only the starting value. Every exception is rethrown below, so a caller that
        ' receives a value always receives True.
        J090121CHK = False

        Try

            ' The reader returned here is consumed forward-only, and one HJERRW column is written
            ' as each row is read.
            rs = dbj.ExecuteSql2(strSQL)
            ' When nothing matches, no column is written and OUTCNT keeps its previous value.
            If rs.HasRows Then
                While rs.Read()
                    Dim p1 As Date = rs("tb1_NENDO")                    '年度
                    Dim str1(59) As String
                    ' Every slot starts as the string "0". A value missing because its LEFT JOIN
                    ' found no row is therefore compared as zero instead of failing on DBNull.
                    For i = 0 To 59
                        str1(i) = "0"
                    Next
                    ' val1 to val60 hold the comparison value for EJ91B01 to EJ91B60, in item
                    ' order.
                    Dim val1, val2, val3, val4, val5, val6, val7, val8, val9, val10, val11, val12, val13, val14, val15, val16, val17, val18, val19, val20, val21, val22, val23, val24, val25, val26, val27, val28, val29, val30 As Decimal
                    Dim val31, val32, val33, val34, val35, val36, val37, val38, val39, val40, val41, val42, val43, val44, val45, val46, val47, val48, val49, val50, val51, val52, val53, val54, val55, val56, val57, val58, val59, val60 As Decimal

                    If rs.HasRows Then
                        ' str1 is filled in join-table order: slots 0-2 come from tb2, 3-17 from
                        ' tb3, 18-29 from tb4 to tb9, then one run of ten per block for blocks 4
                        ' to 6. This order differs from item order; the val assignments below map
                        ' each slot to its item.
                        If Not IsDBNull(rs("tb2_J2215")) Then str1(0) = rs("tb2_J2215")
                        If Not IsDBNull(rs("tb2_J2515")) Then str1(1) = rs("tb2_J2515")
                        If Not IsDBNull(rs("tb2_J2815")) Then str1(2) = rs("tb2_J2815")
                        If Not IsDBNull(rs("tb3_J2191")) Then str1(3) = rs("tb3_J2191")
                        If Not IsDBNull(rs("tb3_J3215")) Then str1(4) = rs("tb3_J3215")
                        If Not IsDBNull(rs("tb3_J3191")) Then str1(5) = rs("tb3_J3191")
                        If Not IsDBNull(rs("tb3_J5215")) Then str1(6) = rs("tb3_J5215")
                        If Not IsDBNull(rs("tb3_J5191")) Then str1(7) = rs("tb3_J5191")
                        If Not IsDBNull(rs("tb3_J2491")) Then str1(8) = rs("tb3_J2491")
                        If Not IsDBNull(rs("tb3_J3515")) Then str1(9) = rs("tb3_J3515")
                        If Not IsDBNull(rs("tb3_J3491")) Then str1(10) = rs("tb3_J3491")
                        If Not IsDBNull(rs("tb3_J5515")) Then str1(11) = rs("tb3_J5515")
                        If Not IsDBNull(rs("tb3_J5491")) Then str1(12) = rs("tb3_J5491")
                        If Not IsDBNull(rs("tb3_J2791")) Then str1(13) = rs("tb3_J2791")
                        If Not IsDBNull(rs("tb3_J3815")) Then str1(14) = rs("tb3_J3815")
                        If Not IsDBNull(rs("tb3_J3791")) Then str1(15) = rs("tb3_J3791")
                        If Not IsDBNull(rs("tb3_J5815")) Then str1(16) = rs("tb3_J5815")
                        If Not IsDBNull(rs("tb3_J5791")) Then str1(17) = rs("tb3_J5791")

                        ' Slots 18 to 29 take the J0193/J0192 pair of tb4, tb5, tb6, tb7, tb8 and
                        ' tb9 in turn, two slots per table.
                        If Not IsDBNull(rs("tb4_J0193")) Then str1(18) = rs("tb4_J0193")
                        If Not IsDBNull(rs("tb4_J0192")) Then str1(19) = rs("tb4_J0192")
                        If Not IsDBNull(rs("tb5_J0193")) Then str1(20) = rs("tb5_J0193")
                        If Not IsDBNull(rs("tb5_J0192")) Then str1(21) = rs("tb5_J0192")
                        If Not IsDBNull(rs("tb6_J0193")) Then str1(22) = rs("tb6_J0193")
                        If Not IsDBNull(rs("tb6_J0192")) Then str1(23) = rs("tb6_J0192")
                        If Not IsDBNull(rs("tb7_J0193")) Then str1(24) = rs("tb7_J0193")
                        If Not IsDBNull(rs("tb7_J0192")) Then str1(25) = rs("tb7_J0192")
                        If Not IsDBNull(rs("tb8_J0193")) Then str1(26) = rs("tb8_J0193")
                        If Not IsDBNull(rs("tb8_J0192")) Then str1(27) = rs("tb8_J0192")
                        If Not IsDBNull(rs("tb9_J0193")) Then str1(28) = rs("tb9_J0193")
                        If Not IsDBNull(rs("tb9_J0192")) Then str1(29) = rs("tb9_J0192")

                        ' From slot 30 the layout switches to one run of ten per block. Slots
                        ' 30-39 hold block 4's sources (tb10, five tb11 columns, tb12, tb13).
                        If Not IsDBNull(rs("tb10_J2215")) Then str1(30) = rs("tb10_J2215")
                        If Not IsDBNull(rs("tb11_J2191")) Then str1(31) = rs("tb11_J2191")
                        If Not IsDBNull(rs("tb11_J3215")) Then str1(32) = rs("tb11_J3215")
                        If Not IsDBNull(rs("tb11_J3191")) Then str1(33) = rs("tb11_J3191")
                        If Not IsDBNull(rs("tb11_J5215")) Then str1(34) = rs("tb11_J5215")
                        If Not IsDBNull(rs("tb11_J5191")) Then str1(35) = rs("tb11_J5191")
                        If Not IsDBNull(rs("tb12_J0193")) Then str1(36) = rs("tb12_J0193")
                        If Not IsDBNull(rs("tb12_J0192")) Then str1(37) = rs("tb12_J0192")
                        If Not IsDBNull(rs("tb13_J0193")) Then str1(38) = rs("tb13_J0193")
                        If Not IsDBNull(rs("tb13_J0192")) Then str1(39) = rs("tb13_J0192")

                        ' Slots 40-49 hold block 5's sources, with tb14 and tb15 as the JISY08K7
                        ' pairs.
                        If Not IsDBNull(rs("tb10_J2515")) Then str1(40) = rs("tb10_J2515")
                        If Not IsDBNull(rs("tb11_J2491")) Then str1(41) = rs("tb11_J2491")
                        If Not IsDBNull(rs("tb11_J3515")) Then str1(42) = rs("tb11_J3515")
                        If Not IsDBNull(rs("tb11_J3491")) Then str1(43) = rs("tb11_J3491")
                        If Not IsDBNull(rs("tb11_J5515")) Then str1(44) = rs("tb11_J5515")
                        If Not IsDBNull(rs("tb11_J5491")) Then str1(45) = rs("tb11_J5491")
                        If Not IsDBNull(rs("tb14_J0193")) Then str1(46) = rs("tb14_J0193")
                        If Not IsDBNull(rs("tb14_J0192")) Then str1(47) = rs("tb14_J0192")
                        If Not IsDBNull(rs("tb15_J0193")) Then str1(48) = rs("tb15_J0193")
                        If Not IsDBNull(rs("tb15_J0192")) Then str1(49) = rs("tb15_J0192")

                        ' Slots 50-59 hold block 6's sources, with tb16 and tb17 as the JISY08K7
                        ' pairs.
                        If Not IsDBNull(rs("tb10_J2815")) Then str1(50) = rs("tb10_J2815")
                        If Not IsDBNull(rs("tb11_J2791")) Then str1(51) = rs("tb11_J2791")
                        If Not IsDBNull(rs("tb11_J3815")) Then str1(52) = rs("tb11_J3815")
                        If Not IsDBNull(rs("tb11_J3791")) Then str1(53) = rs("tb11_J3791")
                        If Not IsDBNull(rs("tb11_J5815")) Then str1(54) = rs("tb11_J5815")
                        If Not IsDBNull(rs("tb11_J5791")) Then str1(55) = rs("tb11_J5791")
                        If Not IsDBNull(rs("tb16_J0193")) Then str1(56) = rs("tb16_J0193")
                        If Not IsDBNull(rs("tb16_J0192")) Then str1(57) = rs("tb16_J0192")
                        If Not IsDBNull(rs("tb17_J0193")) Then str1(58) = rs("tb17_J0193")
                        If Not IsDBNull(rs("tb17_J0192")) Then str1(59) = rs("tb17_J0192")

                    End If


                    ' Each run of ten val variables follows item order. It starts with the
                    ' JISY07011 column and the first JISY07012 column, then the 72xx J0193 and
                    ' J0192, two more JISY07012 columns, the 73xx J0193 and J0192, and the last
                    ' two JISY07012 columns. For example, val3 reads slot 18 (tb4_J0193) and is
                    ' checked against J0241. Val turns the slot text into a number, and "0" gives
                    ' 0.
                    val1 = Val(str1(0))
                    val2 = Val(str1(3))
                    val3 = Val(str1(18))
                    val4 = Val(str1(19))
                    val5 = Val(str1(4))
                    val6 = Val(str1(5))
                    val7 = Val(str1(20))
                    val8 = Val(str1(21))
                    val9 = Val(str1(6))
                    val10 = Val(str1(7))
                    val11 = Val(str1(1))
                    val12 = Val(str1(8))
                    val13 = Val(str1(22))
                    val14 = Val(str1(23))
                    val15 = Val(str1(9))
                    val16 = Val(str1(10))
                    val17 = Val(str1(24))
                    val18 = Val(str1(25))
                    val19 = Val(str1(11))
                    val20 = Val(str1(12))
                    val21 = Val(str1(2))
                    val22 = Val(str1(13))
                    val23 = Val(str1(26))
                    val24 = Val(str1(27))
                    val25 = Val(str1(14))
                    val26 = Val(str1(15))
                    val27 = Val(str1(28))
                    val28 = Val(str1(29))
                    val29 = Val(str1(16))
                    val30 = Val(str1(17))

                    ' Blocks 4 to 6 read their own run of ten slots in the offset pattern +0, +1,
                    ' +6, +7, +2, +3, +8, +9, +4, +5. Here the run starts at slot 30, so val33
                    ' takes slot 36 (tb12_J0193).
                    val31 = Val(str1(30))
                    val32 = Val(str1(31))
                    val33 = Val(str1(36))
                    val34 = Val(str1(37))
                    val35 = Val(str1(32))
                    val36 = Val(str1(33))
                    val37 = Val(str1(38))
                    val38 = Val(str1(39))
                    val39 = Val(str1(34))
                    val40 = Val(str1(35))

                    ' Block 5 applies the same offset pattern starting at slot 40.
                    val41 = Val(str1(40))
                    val42 = Val(str1(41))
                    val43 = Val(str1(46))
                    val44 = Val(str1(47))
                    val45 = Val(str1(42))
                    val46 = Val(str1(43))
                    val47 = Val(str1(48))
                    val48 = Val(str1(49))
                    val49 = Val(str1(44))
                    val50 = Val(str1(45))

                    ' Block 6 applies the same offset pattern starting at slot 50.
                    val51 = Val(str1(50))
                    val52 = Val(str1(51))
                    val53 = Val(str1(56))
                    val54 = Val(str1(57))
                    val55 = Val(str1(52))
                    val56 = Val(str1(53))
                    val57 = Val(str1(58))
                    val58 = Val(str1(59))
                    val59 = Val(str1(54))
                    val60 = Val(str1(55))

                    ' OUTCNT is advanced before it is used. Each result row therefore gets a new
                    ' column index, one above the last column written by this or any earlier
                    ' check.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, which is why the row
                    ' index is the second subscript. The first dimension stays at 0 to 400, and
                    ' this method uses indexes up to 305. Each call copies the array, so the work
                    ' grows with the number of rows.
                    ReDim Preserve HJERRW(400, OUTCNT)                  'OUTCNT = 0, 1, ...

                    ' Per-column layout: 0-3 hold the keys, 4 the message code and 5 the form
                    ' label. Item k (1 to 60) puts its code at 5+k, the JISY1011 figure at 85+k,
                    ' the comparison figure at 165+k and the mark at 245+k. For example, EJ91B23
                    ' fills 28, 108, 188 and 268.
                    HJERRW(0, OUTCNT) = rs("tb1_NENDO")                 '年度
                    ' TUKI is the only key checked for DBNull. A null month is stored as an empty
                    ' string, while NENDO, TCD and HCD are copied as read.
                    If Not IsDBNull(rs("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = rs("tb1_TUKI")             '月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = rs("tb1_TCD")        '都道府県コード
                    HJERRW(3, OUTCNT) = rs("tb1_HCD")        '保険者コード
                    ' The message code 763 and the form label are the same for every column this
                    ' check writes.
                    HJERRW(4, OUTCNT) = 763                             'メッセージＣＤ
                    HJERRW(5, OUTCNT) = "様式第９－１（その２－１）"             '帳票
                    HJERRW(6, OUTCNT) = "EJ91B01"
                    ' Adding 0 turns the boxed reader value into a number before formatting. "#,0"
                    ' rounds it to a whole number with thousands separators, so 1234567.6 shows as
                    ' 1,234,568.
                    HJERRW(86, OUTCNT) = Val(rs("tb1_J0211") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(val1).ToString("#,0")
                    ' The mark compares the raw numbers, not the formatted strings, so figures
                    ' that display alike can still fail. For example, 1234.4 against 1234 both
                    ' show as 1,234 but give ×. A null JISY1011 figure is not defaulted here,
                    ' unlike the joined values.
                    HJERRW(246, OUTCNT) = If(rs("tb1_J0211") + 0 = val1, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ91B02"
                    HJERRW(87, OUTCNT) = Val(rs("tb1_J0221") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(val2).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(rs("tb1_J0221") + 0 = val2, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ91B03"
                    ' The J024x and J034x items are shown with eight decimal places instead of
                    ' whole numbers. They are compared with the J0193 value of their JISY08K7
                    ' pair, while the J025x and J035x items use J0192.
                    HJERRW(88, OUTCNT) = Val(rs("tb1_J0241") + 0).ToString("#,0.00000000")
                    HJERRW(168, OUTCNT) = Val(val3).ToString("#,0.00000000")
                    HJERRW(248, OUTCNT) = If(rs("tb1_J0241") + 0 = val3, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ91B04"
                    HJERRW(89, OUTCNT) = Val(rs("tb1_J0251") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(val4).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(rs("tb1_J0251") + 0 = val4, "○", "×")
                    HJERRW(10, OUTCNT) = "EJ91B05"
                    HJERRW(90, OUTCNT) = Val(rs("tb1_J0311") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(val5).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(rs("tb1_J0311") + 0 = val5, "○", "×")
                    HJERRW(11, OUTCNT) = "EJ91B06"
                    HJERRW(91, OUTCNT) = Val(rs("tb1_J0321") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(val6).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(rs("tb1_J0321") + 0 = val6, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ91B07"
                    HJERRW(92, OUTCNT) = Val(rs("tb1_J0341") + 0).ToString("#,0.00000000")
                    HJERRW(172, OUTCNT) = Val(val7).ToString("#,0.00000000")
                    HJERRW(252, OUTCNT) = If(rs("tb1_J0341") + 0 = val7, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ91B08"
                    HJERRW(93, OUTCNT) = Val(rs("tb1_J0351") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(val8).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(rs("tb1_J0351") + 0 = val8, "○", "×")
                    HJERRW(14, OUTCNT) = "EJ91B09"
                    HJERRW(94, OUTCNT) = Val(rs("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(val9).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(rs("tb1_J0511") + 0 = val9, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ91B10"
                    HJERRW(95, OUTCNT) = Val(rs("tb1_J0521") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(val10).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(rs("tb1_J0521") + 0 = val10, "○", "×")

                    ' Block 2 (EJ91B11 to EJ91B20) repeats block 1 with last digit 2. Its sources
                    ' are tb2_J2515, the tb3 columns J2491, J3515, J3491, J5515 and J5491, and the
                    ' KBN 7222/7322 pairs.
                    HJERRW(16, OUTCNT) = "EJ91B11"
                    HJERRW(96, OUTCNT) = Val(rs("tb1_J0212") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(val11).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(rs("tb1_J0212") + 0 = val11, "○", "×")
                    HJERRW(17, OUTCNT) = "EJ91B12"
                    HJERRW(97, OUTCNT) = Val(rs("tb1_J0222") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(val12).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(rs("tb1_J0222") + 0 = val12, "○", "×")
                    HJERRW(18, OUTCNT) = "EJ91B13"
                    HJERRW(98, OUTCNT) = Val(rs("tb1_J0242") + 0).ToString("#,0.00000000")
                    HJERRW(178, OUTCNT) = Val(val13).ToString("#,0.00000000")
                    HJERRW(258, OUTCNT) = If(rs("tb1_J0242") + 0 = val13, "○", "×")
                    HJERRW(19, OUTCNT) = "EJ91B14"
                    HJERRW(99, OUTCNT) = Val(rs("tb1_J0252") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(val14).ToString("#,0")
                    HJERRW(259, OUTCNT) = If(rs("tb1_J0252") + 0 = val14, "○", "×")
                    HJERRW(20, OUTCNT) = "EJ91B15"
                    HJERRW(100, OUTCNT) = Val(rs("tb1_J0312") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(val15).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(rs("tb1_J0312") + 0 = val15, "○", "×")
                    HJERRW(21, OUTCNT) = "EJ91B16"
                    HJERRW(101, OUTCNT) = Val(rs("tb1_J0322") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(val16).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(rs("tb1_J0322") + 0 = val16, "○", "×")
                    HJERRW(22, OUTCNT) = "EJ91B17"
                    HJERRW(102, OUTCNT) = Val(rs("tb1_J0342") + 0).ToString("#,0.00000000")
                    HJERRW(182, OUTCNT) = Val(val17).ToString("#,0.00000000")
                    HJERRW(262, OUTCNT) = If(rs("tb1_J0342") + 0 = val17, "○", "×")
                    HJERRW(23, OUTCNT) = "EJ91B18"
                    HJERRW(103, OUTCNT) = Val(rs("tb1_J0352") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(val18).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(rs("tb1_J0352") + 0 = val18, "○", "×")
                    HJERRW(24, OUTCNT) = "EJ91B19"
                    HJERRW(104, OUTCNT) = Val(rs("tb1_J0512") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(val19).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(rs("tb1_J0512") + 0 = val19, "○", "×")
                    HJERRW(25, OUTCNT) = "EJ91B20"
                    HJERRW(105, OUTCNT) = Val(rs("tb1_J0522") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(val20).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(rs("tb1_J0522") + 0 = val20, "○", "×")
                    ' Block 3 (EJ91B21 to EJ91B30) draws on tb2_J2815, the tb3 columns J2791,
                    ' J3815, J3791, J5815 and J5791, and the KBN 7223/7323 pairs.
                    HJERRW(26, OUTCNT) = "EJ91B21"
                    HJERRW(106, OUTCNT) = Val(rs("tb1_J0213") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(val21).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(rs("tb1_J0213") + 0 = val21, "○", "×")
                    HJERRW(27, OUTCNT) = "EJ91B22"
                    HJERRW(107, OUTCNT) = Val(rs("tb1_J0223") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(val22).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(rs("tb1_J0223") + 0 = val22, "○", "×")
                    HJERRW(28, OUTCNT) = "EJ91B23"
                    HJERRW(108, OUTCNT) = Val(rs("tb1_J0243") + 0).ToString("#,0.00000000")
                    HJERRW(188, OUTCNT) = Val(val23).ToString("#,0.00000000")
                    HJERRW(268, OUTCNT) = If(rs("tb1_J0243") + 0 = val23, "○", "×")
                    HJERRW(29, OUTCNT) = "EJ91B24"
                    HJERRW(109, OUTCNT) = Val(rs("tb1_J0253") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(val24).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(rs("tb1_J0253") + 0 = val24, "○", "×")
                    HJERRW(30, OUTCNT) = "EJ91B25"
                    HJERRW(110, OUTCNT) = Val(rs("tb1_J0313") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(val25).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(rs("tb1_J0313") + 0 = val25, "○", "×")
                    HJERRW(31, OUTCNT) = "EJ91B26"
                    HJERRW(111, OUTCNT) = Val(rs("tb1_J0323") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(val26).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(rs("tb1_J0323") + 0 = val26, "○", "×")
                    HJERRW(32, OUTCNT) = "EJ91B27"
                    HJERRW(112, OUTCNT) = Val(rs("tb1_J0343") + 0).ToString("#,0.00000000")
                    HJERRW(192, OUTCNT) = Val(val27).ToString("#,0.00000000")
                    HJERRW(272, OUTCNT) = If(rs("tb1_J0343") + 0 = val27, "○", "×")
                    HJERRW(33, OUTCNT) = "EJ91B28"
                    HJERRW(113, OUTCNT) = Val(rs("tb1_J0353") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(val28).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(rs("tb1_J0353") + 0 = val28, "○", "×")
                    HJERRW(34, OUTCNT) = "EJ91B29"
                    HJERRW(114, OUTCNT) = Val(rs("tb1_J0513") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(val29).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(rs("tb1_J0513") + 0 = val29, "○", "×")
                    HJERRW(35, OUTCNT) = "EJ91B30"
                    HJERRW(115, OUTCNT) = Val(rs("tb1_J0523") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(val30).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(rs("tb1_J0523") + 0 = val30, "○", "×")

                    ' Blocks 4 to 6 take their sources from the DIV=08 joins (tb10, tb11) and KBN
                    ' 7224-7226 / 7324-7326. Otherwise they match blocks 1 to 3 item for item,
                    ' starting here with EJ91B31 at index 36.
                    HJERRW(36, OUTCNT) = "EJ91B31"
                    HJERRW(116, OUTCNT) = Val(rs("tb1_J0214") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(val31).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(rs("tb1_J0214") + 0 = val31, "○", "×")
                    HJERRW(37, OUTCNT) = "EJ91B32"
                    HJERRW(117, OUTCNT) = Val(rs("tb1_J0224") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(val32).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(rs("tb1_J0224") + 0 = val32, "○", "×")
                    HJERRW(38, OUTCNT) = "EJ91B33"
                    HJERRW(118, OUTCNT) = Val(rs("tb1_J0244") + 0).ToString("#,0.00000000")
                    HJERRW(198, OUTCNT) = Val(val33).ToString("#,0.00000000")
                    HJERRW(278, OUTCNT) = If(rs("tb1_J0244") + 0 = val33, "○", "×")
                    HJERRW(39, OUTCNT) = "EJ91B34"
                    HJERRW(119, OUTCNT) = Val(rs("tb1_J0254") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(val34).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(rs("tb1_J0254") + 0 = val34, "○", "×")
                    HJERRW(40, OUTCNT) = "EJ91B35"
                    HJERRW(120, OUTCNT) = Val(rs("tb1_J0314") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(val35).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(rs("tb1_J0314") + 0 = val35, "○", "×")
                    HJERRW(41, OUTCNT) = "EJ91B36"
                    HJERRW(121, OUTCNT) = Val(rs("tb1_J0324") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(val36).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(rs("tb1_J0324") + 0 = val36, "○", "×")
                    HJERRW(42, OUTCNT) = "EJ91B37"
                    HJERRW(122, OUTCNT) = Val(rs("tb1_J0344") + 0).ToString("#,0.00000000")
                    HJERRW(202, OUTCNT) = Val(val37).ToString("#,0.00000000")
                    HJERRW(282, OUTCNT) = If(rs("tb1_J0344") + 0 = val37, "○", "×")
                    HJERRW(43, OUTCNT) = "EJ91B38"
                    HJERRW(123, OUTCNT) = Val(rs("tb1_J0354") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(val38).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(rs("tb1_J0354") + 0 = val38, "○", "×")
                    HJERRW(44, OUTCNT) = "EJ91B39"
                    HJERRW(124, OUTCNT) = Val(rs("tb1_J0514") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(val39).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(rs("tb1_J0514") + 0 = val39, "○", "×")
                    HJERRW(45, OUTCNT) = "EJ91B40"
                    HJERRW(125, OUTCNT) = Val(rs("tb1_J0524") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(val40).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(rs("tb1_J0524") + 0 = val40, "○", "×")

                    ' Block 5 (EJ91B41 to EJ91B50) uses tb10_J2515, the 24/35/55 tb11 columns and
                    ' the tb14/tb15 pairs.
                    HJERRW(46, OUTCNT) = "EJ91B41"
                    HJERRW(126, OUTCNT) = Val(rs("tb1_J0215") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(val41).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(rs("tb1_J0215") + 0 = val41, "○", "×")
                    HJERRW(47, OUTCNT) = "EJ91B42"
                    HJERRW(127, OUTCNT) = Val(rs("tb1_J0225") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(val42).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(rs("tb1_J0225") + 0 = val42, "○", "×")
                    HJERRW(48, OUTCNT) = "EJ91B43"
                    HJERRW(128, OUTCNT) = Val(rs("tb1_J0245") + 0).ToString("#,0.00000000")
                    HJERRW(208, OUTCNT) = Val(val43).ToString("#,0.00000000")
                    HJERRW(288, OUTCNT) = If(rs("tb1_J0245") + 0 = val43, "○", "×")
                    HJERRW(49, OUTCNT) = "EJ91B44"
                    HJERRW(129, OUTCNT) = Val(rs("tb1_J0255") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(val44).ToString("#,0")
                    HJERRW(289, OUTCNT) = If(rs("tb1_J0255") + 0 = val44, "○", "×")
                    HJERRW(50, OUTCNT) = "EJ91B45"
                    HJERRW(130, OUTCNT) = Val(rs("tb1_J0315") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(val45).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(rs("tb1_J0315") + 0 = val45, "○", "×")
                    HJERRW(51, OUTCNT) = "EJ91B46"
                    HJERRW(131, OUTCNT) = Val(rs("tb1_J0325") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(val46).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(rs("tb1_J0325") + 0 = val46, "○", "×")
                    HJERRW(52, OUTCNT) = "EJ91B47"
                    HJERRW(132, OUTCNT) = Val(rs("tb1_J0345") + 0).ToString("#,0.00000000")
                    HJERRW(212, OUTCNT) = Val(val47).ToString("#,0.00000000")
                    HJERRW(292, OUTCNT) = If(rs("tb1_J0345") + 0 = val47, "○", "×")
                    HJERRW(53, OUTCNT) = "EJ91B48"
                    HJERRW(133, OUTCNT) = Val(rs("tb1_J0355") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(val48).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(rs("tb1_J0355") + 0 = val48, "○", "×")
                    HJERRW(54, OUTCNT) = "EJ91B49"
                    HJERRW(134, OUTCNT) = Val(rs("tb1_J0515") + 0).ToString("#,0")
                    HJERRW(214, OUTCNT) = Val(val49).ToString("#,0")
                    HJERRW(294, OUTCNT) = If(rs("tb1_J0515") + 0 = val49, "○", "×")
                    HJERRW(55, OUTCNT) = "EJ91B50"
                    HJERRW(135, OUTCNT) = Val(rs("tb1_J0525") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(val50).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(rs("tb1_J0525") + 0 = val50, "○", "×")
                    ' Block 6 (EJ91B51 to EJ91B60) uses tb10_J2815, the 27/38/58 tb11 columns and
                    ' the tb16/tb17 pairs.
                    HJERRW(56, OUTCNT) = "EJ91B51"
                    HJERRW(136, OUTCNT) = Val(rs("tb1_J0216") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(val51).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(rs("tb1_J0216") + 0 = val51, "○", "×")
                    HJERRW(57, OUTCNT) = "EJ91B52"
                    HJERRW(137, OUTCNT) = Val(rs("tb1_J0226") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(val52).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(rs("tb1_J0226") + 0 = val52, "○", "×")
                    HJERRW(58, OUTCNT) = "EJ91B53"
                    HJERRW(138, OUTCNT) = Val(rs("tb1_J0246") + 0).ToString("#,0.00000000")
                    HJERRW(218, OUTCNT) = Val(val53).ToString("#,0.00000000")
                    HJERRW(298, OUTCNT) = If(rs("tb1_J0246") + 0 = val53, "○", "×")
                    HJERRW(59, OUTCNT) = "EJ91B54"
                    HJERRW(139, OUTCNT) = Val(rs("tb1_J0256") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(val54).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(rs("tb1_J0256") + 0 = val54, "○", "×")
                    HJERRW(60, OUTCNT) = "EJ91B55"
                    HJERRW(140, OUTCNT) = Val(rs("tb1_J0316") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(val55).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(rs("tb1_J0316") + 0 = val55, "○", "×")
                    HJERRW(61, OUTCNT) = "EJ91B56"
                    HJERRW(141, OUTCNT) = Val(rs("tb1_J0326") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(val56).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(rs("tb1_J0326") + 0 = val56, "○", "×")
                    HJERRW(62, OUTCNT) = "EJ91B57"
                    HJERRW(142, OUTCNT) = Val(rs("tb1_J0346") + 0).ToString("#,0.00000000")
                    HJERRW(222, OUTCNT) = Val(val57).ToString("#,0.00000000")
                    HJERRW(302, OUTCNT) = If(rs("tb1_J0346") + 0 = val57, "○", "×")
                    HJERRW(63, OUTCNT) = "EJ91B58"
                    HJERRW(143, OUTCNT) = Val(rs("tb1_J0356") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(val58).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(rs("tb1_J0356") + 0 = val58, "○", "×")
                    HJERRW(64, OUTCNT) = "EJ91B59"
                    HJERRW(144, OUTCNT) = Val(rs("tb1_J0516") + 0).ToString("#,0")
                    HJERRW(224, OUTCNT) = Val(val59).ToString("#,0")
                    HJERRW(304, OUTCNT) = If(rs("tb1_J0516") + 0 = val59, "○", "×")
                    ' This is the last item. Indexes 66-85, 146-165, 226-245 and 306-400 of the
                    ' column are not written by this method.
                    HJERRW(65, OUTCNT) = "EJ91B60"
                    HJERRW(145, OUTCNT) = Val(rs("tb1_J0526") + 0).ToString("#,0")
                    HJERRW(225, OUTCNT) = Val(val60).ToString("#,0")
                    HJERRW(305, OUTCNT) = If(rs("tb1_J0526") + 0 = val60, "○", "×")

                End While
            End If
            ' Disposing and clearing rs on the success path stops the Finally block from disposing
            ' it a second time. If the read loop throws, Finally still disposes the reader.
            rs.Dispose()
            rs = Nothing

        Catch ex As Exception
            ' Any failure, such as a conversion error on a column value, is rethrown with the
            ' method name prefixed and the original kept as the inner exception. Columns already
            ' appended to HJERRW before the failure stay there, and OUTCNT already counts them.
            Throw New Exception("J090121CHK " + ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped. True means the check ran, not that every mark is
        ' ○.
        J090121CHK = True

    End Function

End Class
