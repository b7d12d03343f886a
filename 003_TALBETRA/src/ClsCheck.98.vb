' Compares 36 figures on each selected JISY1011 row against the matching figures in JISY07011,
' JISY07012 and eight JISY08K7 rows, and records the result for a report. J090111CHK2 builds one
' SQL query that left-joins all these sources and reads it through dbj.ExecuteSql2. For each row
' it appends a column to the shared array HJERRW and raises the shared counter OUTCNT. That column
' holds the row's keys, the form and sheet identifiers, and then, for every item, a heading, the
' JISY1011 value, the joined value and a ○/× match mark. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' must be set before the call, because they go straight into the WHERE clause.
Option Explicit On
Imports System.Data.SqlClient
Imports TALBETRA.ClsCmTb

Partial Public Class ClsCheck


    ''' <summary>
    ''' Runs the check for either one HCD or a set of HCDs, chosen by g選択. With 0 it checks only
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; with 1 it checks every HCD whose SEL in 保険者マスタ is 1. Any other value matches
    ''' no rows. It returns True after all rows are processed. A database or conversion error is
    ''' rethrown as an exception, so the caller never sees False.
    ''' </summary>
    Public Function J090111CHK2(ByVal g選択 As Integer) As Boolean
        ' This False is overwritten at the end. On every failing path the Catch block throws
        ' before that point.
        J090111CHK2 = False
        ' The reader is declared outside the Try so that the Finally block can still reach it and
        ' dispose it if an exception happens while reading.
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLtext As String = "" 'SQL文 
        ' Every column gets an alias prefixed with its table alias, such as tb1_J0115. tb4 to tb11
        ' are all the same table, JISY08K7, and their J0193/J0192 columns would clash by name
        ' without these prefixes.
        SQLtext = "SELECT "
        ' NENDO, TUKI, TCD and HCD are only copied into the report header. The 36 J0xx5/J0xx6
        ' columns that follow are the values under check.
        SQLtext &= " tb1.NENDO As tb1_NENDO"
        SQLtext &= ", tb1.TUKI As tb1_TUKI"
        SQLtext &= ", tb1.TCD As tb1_TCD"
        SQLtext &= ", tb1.HCD As tb1_HCD"
        SQLtext &= ", tb1.J0115 As tb1_J0115"
        SQLtext &= ", tb1.J0125 As tb1_J0125"
        SQLtext &= ", tb1.J0145 As tb1_J0145"
        SQLtext &= ", tb1.J0155 As tb1_J0155"
        SQLtext &= ", tb1.J0215 As tb1_J0215"
        SQLtext &= ", tb1.J0225 As tb1_J0225"
        SQLtext &= ", tb1.J0245 As tb1_J0245"
        SQLtext &= ", tb1.J0255 As tb1_J0255"
        SQLtext &= ", tb1.J0315 As tb1_J0315"
        SQLtext &= ", tb1.J0325 As tb1_J0325"
        SQLtext &= ", tb1.J0345 As tb1_J0345"
        SQLtext &= ", tb1.J0355 As tb1_J0355"
        SQLtext &= ", tb1.J0415 As tb1_J0415"
        SQLtext &= ", tb1.J0425 As tb1_J0425"
        SQLtext &= ", tb1.J0445 As tb1_J0445"
        SQLtext &= ", tb1.J0455 As tb1_J0455"
        SQLtext &= ", tb1.J0515 As tb1_J0515"
        SQLtext &= ", tb1.J0525 As tb1_J0525"

        ' This second block ends in 6 instead of 5. It mirrors the first block group by group and
        ' is checked against tb2.J1815/J2815, tb3's J?791/J?815 columns and the JISY08K7 rows
        ' whose KBN ends in 16.
        SQLtext &= ", tb1.J0116 As tb1_J0116"
        SQLtext &= ", tb1.J0126 As tb1_J0126"
        SQLtext &= ", tb1.J0146 As tb1_J0146"
        SQLtext &= ", tb1.J0156 As tb1_J0156"
        SQLtext &= ", tb1.J0216 As tb1_J0216"
        SQLtext &= ", tb1.J0226 As tb1_J0226"
        SQLtext &= ", tb1.J0246 As tb1_J0246"
        SQLtext &= ", tb1.J0256 As tb1_J0256"
        SQLtext &= ", tb1.J0316 As tb1_J0316"
        SQLtext &= ", tb1.J0326 As tb1_J0326"
        SQLtext &= ", tb1.J0346 As tb1_J0346"
        SQLtext &= ", tb1.J0356 As tb1_J0356"
        SQLtext &= ", tb1.J0416 As tb1_J0416"
        SQLtext &= ", tb1.J0426 As tb1_J0426"
        SQLtext &= ", tb1.J0446 As tb1_J0446"
        SQLtext &= ", tb1.J0456 As tb1_J0456"
        SQLtext &= ", tb1.J0516 As tb1_J0516"
        SQLtext &= ", tb1.J0526 As tb1_J0526"

        ' tb2 supplies the first item of groups H1 and H2 in each half: J1515/J2515 for the
        ' 5-suffixed columns and J1815/J2815 for the 6-suffixed ones.
        SQLtext &= ", tb2.J1515 As tb2_J1515"
        SQLtext &= ", tb2.J2515 As tb2_J2515"
        SQLtext &= ", tb2.J1815 As tb2_J1815"
        SQLtext &= ", tb2.J2815 As tb2_J2815"

        ' tb3 supplies the second item of H1 and H2, and both the first and second items of H3, H4
        ' and H5. The J?491 columns belong to the 5-suffixed half and the J?791 columns to the
        ' 6-suffixed half.
        SQLtext &= ", tb3.J1491 As tb3_J1491"
        SQLtext &= ", tb3.J2491 As tb3_J2491"
        SQLtext &= ", tb3.J3515 As tb3_J3515"
        SQLtext &= ", tb3.J3491 As tb3_J3491"
        SQLtext &= ", tb3.J4515 As tb3_J4515"
        SQLtext &= ", tb3.J4491 As tb3_J4491"
        SQLtext &= ", tb3.J5515 As tb3_J5515"
        SQLtext &= ", tb3.J5491 As tb3_J5491"

        SQLtext &= ", tb3.J1791 As tb3_J1791"
        SQLtext &= ", tb3.J2791 As tb3_J2791"
        SQLtext &= ", tb3.J3815 As tb3_J3815"
        SQLtext &= ", tb3.J3791 As tb3_J3791"
        SQLtext &= ", tb3.J4815 As tb3_J4815"
        SQLtext &= ", tb3.J4791 As tb3_J4791"
        SQLtext &= ", tb3.J5815 As tb3_J5815"
        SQLtext &= ", tb3.J5791 As tb3_J5791"

        ' Each of tb4 to tb11 gives one pair. J0193 is compared with a group's third item
        ' (J0x45/J0x46) and J0192 with its fourth item (J0x55/J0x56).
        SQLtext &= ", tb4.J0193 As tb4_J0193"
        SQLtext &= ", tb4.J0192 As tb4_J0192"

        SQLtext &= ", tb5.J0193 As tb5_J0193"
        SQLtext &= ", tb5.J0192 As tb5_J0192"

        SQLtext &= ", tb6.J0193 As tb6_J0193"
        SQLtext &= ", tb6.J0192 As tb6_J0192"

        SQLtext &= ", tb7.J0193 As tb7_J0193"
        SQLtext &= ", tb7.J0192 As tb7_J0192"

        SQLtext &= ", tb8.J0193  As tb8_J0193"
        SQLtext &= ", tb8.J0192  As tb8_J0192"

        SQLtext &= ", tb9.J0193  As tb9_J0193"
        SQLtext &= ", tb9.J0192  As tb9_J0192"

        SQLtext &= ", tb10.J0193 As tb10_J0193"
        SQLtext &= ", tb10.J0192 As tb10_J0192"

        SQLtext &= ", tb11.J0193 As tb11_J0193"
        SQLtext &= ", tb11.J0192 As tb11_J0192"

        ' All joins are LEFT JOINs, so a JISY1011 row is still reported when a joined row is
        ' absent. Its joined columns then come back as NULL and later count as 0.
        SQLtext &= " FROM JISY1011 As tb1 "
        SQLtext &= " LEFT JOIN JISY07011 As tb2"
        ' tb2 and tb3 are both limited to DIV=06 and keyed on the same NENDO/TCD/HCD as tb1. If
        ' several rows matched, the tb1 row would be repeated and reported more than once.
        SQLtext &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=06)"

        SQLtext &= " LEFT JOIN JISY07012 As tb3"
        SQLtext &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=06)"

        ' The KBN value picks the group. Here 7115, 7215, 7315 and 7415 serve H1 to H4 of the
        ' 5-suffixed half, and H5 has no JISY08K7 counterpart.
        SQLtext &= " LEFT JOIN JISY08K7 As tb4"
        SQLtext &= " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.KBN='7115')"

        SQLtext &= " LEFT JOIN JISY08K7 As tb5"
        SQLtext &= " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.KBN='7215')"

        SQLtext &= " LEFT JOIN JISY08K7 As tb6"
        SQLtext &= " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.KBN='7315')"

        SQLtext &= " LEFT JOIN JISY08K7 As tb7"
        SQLtext &= " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD AND tb7.KBN='7415')"


        ' 7116, 7216, 7316 and 7416 play the same part for the 6-suffixed half that 7115 to 7415
        ' play above.
        SQLtext &= " LEFT JOIN JISY08K7 As tb8"
        SQLtext &= " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD AND tb8.KBN='7116')"

        SQLtext &= " LEFT JOIN JISY08K7 As tb9"
        SQLtext &= " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD AND tb9.KBN='7216')"

        SQLtext &= " LEFT JOIN JISY08K7 As tb10"
        SQLtext &= " ON(tb10.NENDO=tb1.NENDO AND tb10.TCD=tb1.TCD AND tb10.HCD=tb1.HCD AND tb10.KBN='7316')"

        SQLtext &= " LEFT JOIN JISY08K7 As tb11"
        SQLtext &= " ON(tb11.NENDO=tb1.NENDO AND tb11.TCD=tb1.TCD AND tb11.HCD=tb1.HCD AND tb11.KBN='7416')"

        ' AND binds tighter than OR, so this reads as (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND g選択=0) OR (SEL=1 AND
        ' g選択=1). For example, with g選択=1 the text becomes "...1=0 OR (select SEL...)=1 AND 1=1",
        ' and only the SEL test decides. Every branch is further limited to HCD 300 to 887 and
        ' DIV=00, and NENDO is quoted as text while TCD and HCD are numbers.
        SQLtext &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=00 "


        Try
            ' This single round trip returns all the needed columns. Everything after it only
            ' reads this reader row by row.
            myReader = dbj.ExecuteSql2(SQLtext)

            ' If no row matches, nothing is appended to HJERRW, OUTCNT is unchanged and the
            ' function still returns True.
            If myReader.HasRows Then
                Do While myReader.Read '1レコード読込

                    Dim w_KYUFU_GAKU_TOTAL2 As Date = myReader("tb1_NENDO")

                    ' w_ARY has 36 slots, indexes 0 to 35, one per compared item, each preset to
                    ' "0". A NULL from a LEFT JOIN with no partner row therefore converts to 0
                    ' below rather than failing in Val.
                    Dim w_ARY(35) As String
                    For i As Integer = 0 To 35
                        w_ARY(i) = "0"
                    Next
                    If myReader.HasRows Then
                        ' The slots are filled in join order, not report order: 0–9 from tb2/tb3
                        ' for the 5-suffixed half, 10–17 from tb4–tb7, 18–27 from tb2/tb3 for the
                        ' 6-suffixed half and 28–35 from tb8–tb11.
                        If Not IsDBNull(myReader("tb2_J1515")) Then
                            w_ARY(0) = myReader("tb2_J1515")
                        End If
                        If Not IsDBNull(myReader("tb2_J2515")) Then
                            w_ARY(1) = myReader("tb2_J2515")
                        End If

                        If Not IsDBNull(myReader("tb3_J1491")) Then
                            w_ARY(2) = myReader("tb3_J1491")
                        End If
                        If Not IsDBNull(myReader("tb3_J2491")) Then
                            w_ARY(3) = myReader("tb3_J2491")
                        End If
                        If Not IsDBNull(myReader("tb3_J3515")) Then
                            w_ARY(4) = myReader("tb3_J3515")
                        End If
                        If Not IsDBNull(myReader("tb3_J3491")) Then
                            w_ARY(5) = myReader("tb3_J3491")
                        End If
                        If Not IsDBNull(myReader("tb3_J4515")) Then
                            w_ARY(6) = myReader("tb3_J4515")
                        End If
                        If Not IsDBNull(myReader("tb3_J4491")) Then
                            w_ARY(7) = myReader("tb3_J4491")
                        End If
                        If Not IsDBNull(myReader("tb3_J5515")) Then
                            w_ARY(8) = myReader("tb3_J5515")
                        End If
                        If Not IsDBNull(myReader("tb3_J5491")) Then
                            w_ARY(9) = myReader("tb3_J5491")
                        End If


                        ' Slots 10 to 17 take the J0193/J0192 pairs of tb4, tb5, tb6 and tb7, two
                        ' slots per KBN value.
                        If Not IsDBNull(myReader("tb4_J0193")) Then
                            w_ARY(10) = myReader("tb4_J0193")
                        End If
                        If Not IsDBNull(myReader("tb4_J0192")) Then
                            w_ARY(11) = myReader("tb4_J0192")
                        End If

                        If Not IsDBNull(myReader("tb5_J0193")) Then
                            w_ARY(12) = myReader("tb5_J0193")
                        End If
                        If Not IsDBNull(myReader("tb5_J0192")) Then
                            w_ARY(13) = myReader("tb5_J0192")
                        End If

                        If Not IsDBNull(myReader("tb6_J0193")) Then
                            w_ARY(14) = myReader("tb6_J0193")
                        End If
                        If Not IsDBNull(myReader("tb6_J0192")) Then
                            w_ARY(15) = myReader("tb6_J0192")
                        End If

                        If Not IsDBNull(myReader("tb7_J0193")) Then
                            w_ARY(16) = myReader("tb7_J0193")
                        End If
                        If Not IsDBNull(myReader("tb7_J0192")) Then
                            w_ARY(17) = myReader("tb7_J0192")
                        End If

                        ' The second half begins here. Slots 18 and 19 take tb2's J1815/J2815, and
                        ' slots 20 to 27 take tb3's J?791/J?815 columns.
                        If Not IsDBNull(myReader("tb2_J1815")) Then
                            w_ARY(18) = myReader("tb2_J1815")
                        End If
                        If Not IsDBNull(myReader("tb2_J2815")) Then
                            w_ARY(19) = myReader("tb2_J2815")
                        End If

                        If Not IsDBNull(myReader("tb3_J1791")) Then
                            w_ARY(20) = myReader("tb3_J1791")
                        End If
                        If Not IsDBNull(myReader("tb3_J2791")) Then
                            w_ARY(21) = myReader("tb3_J2791")
                        End If

                        If Not IsDBNull(myReader("tb3_J3815")) Then
                            w_ARY(22) = myReader("tb3_J3815")
                        End If
                        If Not IsDBNull(myReader("tb3_J3791")) Then
                            w_ARY(23) = myReader("tb3_J3791")
                        End If

                        If Not IsDBNull(myReader("tb3_J4815")) Then
                            w_ARY(24) = myReader("tb3_J4815")
                        End If
                        If Not IsDBNull(myReader("tb3_J4791")) Then
                            w_ARY(25) = myReader("tb3_J4791")
                        End If

                        If Not IsDBNull(myReader("tb3_J5815")) Then
                            w_ARY(26) = myReader("tb3_J5815")
                        End If
                        If Not IsDBNull(myReader("tb3_J5791")) Then
                            w_ARY(27) = myReader("tb3_J5791")
                        End If


                        ' Slots 28 to 35 take the J0193/J0192 pairs of tb8 to tb11, the KBN values
                        ' ending in 16.
                        If Not IsDBNull(myReader("tb8_J0193")) Then
                            w_ARY(28) = myReader("tb8_J0193")
                        End If
                        If Not IsDBNull(myReader("tb8_J0192")) Then
                            w_ARY(29) = myReader("tb8_J0192")
                        End If

                        If Not IsDBNull(myReader("tb9_J0193")) Then
                            w_ARY(30) = myReader("tb9_J0193")
                        End If
                        If Not IsDBNull(myReader("tb9_J0192")) Then
                            w_ARY(31) = myReader("tb9_J0192")
                        End If

                        If Not IsDBNull(myReader("tb10_J0193")) Then
                            w_ARY(32) = myReader("tb10_J0193")
                        End If
                        If Not IsDBNull(myReader("tb10_J0192")) Then
                            w_ARY(33) = myReader("tb10_J0192")
                        End If

                        If Not IsDBNull(myReader("tb11_J0193")) Then
                            w_ARY(34) = myReader("tb11_J0193")
                        End If
                        If Not IsDBNull(myReader("tb11_J0192")) Then
                            w_ARY(35) = myReader("tb11_J0192")
                        End If

                    End If

                    ' These lines put the slots back into tb1 column order, so TOTALn lines up
                    ' with the nth checked column. For example, TOTAL3 is slot 10 (tb4.J0193, KBN
                    ' 7115) and is compared with J0145, while TOTAL5 is slot 1 (tb2.J2515) and is
                    ' compared with J0215. Val returns a Double, so each joined value passes
                    ' through Double before it becomes a Decimal.
                    Dim wGENGAKU_TOTAL1 As Decimal = Val(w_ARY(0))
                    Dim wGENGAKU_TOTAL2 As Decimal = Val(w_ARY(2))
                    Dim wGENGAKU_TOTAL3 As Decimal = Val(w_ARY(10))
                    Dim wGENGAKU_TOTAL4 As Decimal = Val(w_ARY(11))

                    Dim wGENGAKU_TOTAL5 As Decimal = Val(w_ARY(1))
                    Dim wGENGAKU_TOTAL6 As Decimal = Val(w_ARY(3))
                    Dim wGENGAKU_TOTAL7 As Decimal = Val(w_ARY(12))
                    Dim wGENGAKU_TOTAL8 As Decimal = Val(w_ARY(13))

                    Dim wGENGAKU_TOTAL9 As Decimal = Val(w_ARY(4))
                    Dim wGENGAKU_TOTAL10 As Decimal = Val(w_ARY(5))
                    Dim wGENGAKU_TOTAL11 As Decimal = Val(w_ARY(14))
                    Dim wGENGAKU_TOTAL12 As Decimal = Val(w_ARY(15))

                    Dim wGENGAKU_TOTAL13 As Decimal = Val(w_ARY(6))
                    Dim wGENGAKU_TOTAL14 As Decimal = Val(w_ARY(7))
                    Dim wGENGAKU_TOTAL15 As Decimal = Val(w_ARY(16))
                    Dim wGENGAKU_TOTAL16 As Decimal = Val(w_ARY(17))

                    Dim wGENGAKU_TOTAL17 As Decimal = Val(w_ARY(8))
                    Dim wGENGAKU_TOTAL18 As Decimal = Val(w_ARY(9))


                    ' TOTAL19 to TOTAL36 follow the same pattern for the 6-suffixed half. For
                    ' example, TOTAL21 is slot 28 (tb8.J0193) and is compared with J0146.
                    Dim wGENGAKU_TOTAL19 As Decimal = Val(w_ARY(18))
                    Dim wGENGAKU_TOTAL20 As Decimal = Val(w_ARY(20))
                    Dim wGENGAKU_TOTAL21 As Decimal = Val(w_ARY(28))
                    Dim wGENGAKU_TOTAL22 As Decimal = Val(w_ARY(29))

                    Dim wGENGAKU_TOTAL23 As Decimal = Val(w_ARY(19))
                    Dim wGENGAKU_TOTAL24 As Decimal = Val(w_ARY(21))
                    Dim wGENGAKU_TOTAL25 As Decimal = Val(w_ARY(30))
                    Dim wGENGAKU_TOTAL26 As Decimal = Val(w_ARY(31))

                    Dim wGENGAKU_TOTAL27 As Decimal = Val(w_ARY(22))
                    Dim wGENGAKU_TOTAL28 As Decimal = Val(w_ARY(23))
                    Dim wGENGAKU_TOTAL29 As Decimal = Val(w_ARY(32))
                    Dim wGENGAKU_TOTAL30 As Decimal = Val(w_ARY(33))

                    Dim wGENGAKU_TOTAL31 As Decimal = Val(w_ARY(24))
                    Dim wGENGAKU_TOTAL32 As Decimal = Val(w_ARY(25))
                    Dim wGENGAKU_TOTAL33 As Decimal = Val(w_ARY(34))
                    Dim wGENGAKU_TOTAL34 As Decimal = Val(w_ARY(35))

                    Dim wGENGAKU_TOTAL35 As Decimal = Val(w_ARY(26))
                    Dim wGENGAKU_TOTAL36 As Decimal = Val(w_ARY(27))

                    'エラーした場合の帳票への出力カウント
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can change only the last dimension. Each row becomes a new
                    ' column OUTCNT, while the first dimension stays at 0 to 400. The first bound
                    ' of HJERRW must therefore already be 400, or HJERRW must still be
                    ' unallocated, or this line throws.
                    ReDim Preserve HJERRW(400, OUTCNT)   'DIM再定義
                    '年度
                    HJERRW(0, OUTCNT) = myReader("tb1_NENDO")
                    '月次
                    If Not IsDBNull(myReader("tb1_TUKI")) Then
                        ' An empty TUKI is stored as "" rather than DBNull, so the report cell is
                        ' always a string.
                        HJERRW(1, OUTCNT) = myReader("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""

                    End If
                    '都道府県番号
                    HJERRW(2, OUTCNT) = myReader("tb1_TCD")
                    '保険者番号
                    HJERRW(3, OUTCNT) = myReader("tb1_HCD")
                    '挿入帳票番号
                    HJERRW(4, OUTCNT) = 758
                    '挿入帳票タイトル
                    HJERRW(5, OUTCNT) = "様式第９－１（その１－１）"
                    '挿入シート名（スペースなし）
                    HJERRW(6, OUTCNT) = "EJ91A73"


                    '計数
                    HJERRW(86, OUTCNT) = Val(myReader("tb1_J0115") + 0).ToString("#,0") 'H1(1)
                    ' Item k (0 to 35) uses four slots 80 apart: heading at 6+k, the JISY1011
                    ' value at 86+k, the joined value at 166+k and the mark at 246+k. For k=0 that
                    ' gives 6 (sheet name EJ91A73), 86, 166 and 246, as here. "#,0" groups
                    ' thousands and drops decimals, so 1234567 prints as 1,234,567.
                    HJERRW(166, OUTCNT) = Val(wGENGAKU_TOTAL1).ToString("#,0") 'H1(1)
                    ' The raw tb1 value plus 0 is compared with the Decimal derived above. The
                    ' mark is ○ when they are equal and × otherwise. When the joined row is
                    ' missing, the joined side is 0, so any nonzero tb1 value gives ×.
                    HJERRW(246, OUTCNT) = If(myReader("tb1_J0115") + 0 = wGENGAKU_TOTAL1, "○", "×")

                    '一致しない場合のエラー出力項目
                    '項目（見出し）
                    HJERRW(7, OUTCNT) = "EJ91A74" 'H1(2)
                    '計数
                    HJERRW(87, OUTCNT) = Val(myReader("tb1_J0125") + 0).ToString("#,0") 'H1(2)
                    ' For k=1 the slots are 7, 87, 167 and 247, which matches the heading EJ91A74
                    ' set just above.
                    HJERRW(167, OUTCNT) = Val(wGENGAKU_TOTAL2).ToString("#,0") 'H1(2)
                    HJERRW(247, OUTCNT) = If(myReader("tb1_J0125") + 0 = wGENGAKU_TOTAL2, "○", "×")

                    '項目（見出し）
                    HJERRW(8, OUTCNT) = "EJ91A75" 'H1(3)
                    '計数
                    HJERRW(88, OUTCNT) = Val(myReader("tb1_J0145") + 0).ToString("#,0.00000000") 'H1(3)
                    ' Only the third item of each group (J0x45/J0x46 against J0193) is printed
                    ' with eight decimals, such as 0.12345678. The other items are shown as whole
                    ' numbers.
                    HJERRW(168, OUTCNT) = Val(wGENGAKU_TOTAL3).ToString("#,0.00000000") 'H1(3)
                    ' The equality test uses the full values, not the formatted text. Two values
                    ' that differ only beyond eight decimals still print alike but are marked ×.
                    HJERRW(248, OUTCNT) = If(myReader("tb1_J0145") + 0 = wGENGAKU_TOTAL3, "○", "×")

                    '項目（見出し）
                    HJERRW(9, OUTCNT) = "EJ91A76" 'H1(4)
                    '計数
                    HJERRW(89, OUTCNT) = Val(myReader("tb1_J0155") + 0).ToString("#,0") 'H1(4)
                    HJERRW(169, OUTCNT) = Val(wGENGAKU_TOTAL4).ToString("#,0") 'H1(4)
                    ' The fourth item of each group is compared with the J0192 column of the same
                    ' JISY08K7 row that fed the third item.
                    HJERRW(249, OUTCNT) = If(myReader("tb1_J0155") + 0 = wGENGAKU_TOTAL4, "○", "×")

                    '項目（見出し）
                    HJERRW(10, OUTCNT) = "EJ91A77" 'H2(1)
                    '計数
                    HJERRW(90, OUTCNT) = Val(myReader("tb1_J0215") + 0).ToString("#,0") 'H2(1)
                    HJERRW(170, OUTCNT) = Val(wGENGAKU_TOTAL5).ToString("#,0") 'H2(1)
                    HJERRW(250, OUTCNT) = If(myReader("tb1_J0215") + 0 = wGENGAKU_TOTAL5, "○", "×")

                    '項目（見出し）
                    HJERRW(11, OUTCNT) = "EJ91A78" 'H2(2)
                    '計数
                    HJERRW(91, OUTCNT) = Val(myReader("tb1_J0225") + 0).ToString("#,0") 'H2(2)
                    HJERRW(171, OUTCNT) = Val(wGENGAKU_TOTAL6).ToString("#,0") 'H2(2)
                    HJERRW(251, OUTCNT) = If(myReader("tb1_J0225") + 0 = wGENGAKU_TOTAL6, "○", "×")

                    '項目（見出し）
                    HJERRW(12, OUTCNT) = "EJ91A79" 'H2(3)
                    '計数
                    HJERRW(92, OUTCNT) = Val(myReader("tb1_J0245") + 0).ToString("#,0.00000000") 'H2(3)
                    HJERRW(172, OUTCNT) = Val(wGENGAKU_TOTAL7).ToString("#,0.00000000") 'H2(3)
                    HJERRW(252, OUTCNT) = If(myReader("tb1_J0245") + 0 = wGENGAKU_TOTAL7, "○", "×")

                    '項目（見出し）
                    HJERRW(13, OUTCNT) = "EJ91A80" 'H2(4)
                    '計数
                    HJERRW(93, OUTCNT) = Val(myReader("tb1_J0255") + 0).ToString("#,0") 'H2(4)
                    HJERRW(173, OUTCNT) = Val(wGENGAKU_TOTAL8).ToString("#,0") 'H2(4)
                    HJERRW(253, OUTCNT) = If(myReader("tb1_J0255") + 0 = wGENGAKU_TOTAL8, "○", "×")

                    '項目（見出し）
                    HJERRW(14, OUTCNT) = "EJ91A81" 'H3(1)
                    '計数
                    HJERRW(94, OUTCNT) = Val(myReader("tb1_J0315") + 0).ToString("#,0") 'H3(1)
                    HJERRW(174, OUTCNT) = Val(wGENGAKU_TOTAL9).ToString("#,0") 'H3(1)
                    ' H3 pairs come from tb3 (J3515/J3491) and tb6 (KBN 7315). Their slots are
                    ' 14–17, 94–97, 174–177 and 254–257.
                    HJERRW(254, OUTCNT) = If(myReader("tb1_J0315") + 0 = wGENGAKU_TOTAL9, "○", "×")

                    '項目（見出し）
                    HJERRW(15, OUTCNT) = "EJ91A82" 'H3(2)
                    '計数
                    HJERRW(95, OUTCNT) = Val(myReader("tb1_J0325") + 0).ToString("#,0") 'H3(2)
                    HJERRW(175, OUTCNT) = Val(wGENGAKU_TOTAL10).ToString("#,0") 'H3(2)
                    HJERRW(255, OUTCNT) = If(myReader("tb1_J0325") + 0 = wGENGAKU_TOTAL10, "○", "×")

                    '項目（見出し）
                    HJERRW(16, OUTCNT) = "EJ91A83" 'H3(3)
                    '計数
                    HJERRW(96, OUTCNT) = Val(myReader("tb1_J0345") + 0).ToString("#,0.00000000") 'H3(3)
                    HJERRW(176, OUTCNT) = Val(wGENGAKU_TOTAL11).ToString("#,0.00000000") 'H3(3)
                    HJERRW(256, OUTCNT) = If(myReader("tb1_J0345") + 0 = wGENGAKU_TOTAL11, "○", "×")

                    '項目（見出し）
                    HJERRW(17, OUTCNT) = "EJ91A84" 'H3(4)
                    '計数
                    HJERRW(97, OUTCNT) = Val(myReader("tb1_J0355") + 0).ToString("#,0") 'H3(4)
                    HJERRW(177, OUTCNT) = Val(wGENGAKU_TOTAL12).ToString("#,0") 'H3(4)
                    HJERRW(257, OUTCNT) = If(myReader("tb1_J0355") + 0 = wGENGAKU_TOTAL12, "○", "×")
                    '項目（見出し）
                    HJERRW(18, OUTCNT) = "EJ91A85" 'H4(1)
                    '計数
                    HJERRW(98, OUTCNT) = Val(myReader("tb1_J0415") + 0).ToString("#,0") 'H4(1)
                    HJERRW(178, OUTCNT) = Val(wGENGAKU_TOTAL13).ToString("#,0") 'H4(1)
                    HJERRW(258, OUTCNT) = If(myReader("tb1_J0415") + 0 = wGENGAKU_TOTAL13, "○", "×")

                    '項目（見出し）
                    HJERRW(19, OUTCNT) = "EJ91A86" 'H4(2)
                    '計数
                    HJERRW(99, OUTCNT) = Val(myReader("tb1_J0425") + 0).ToString("#,0") 'H4(2)
                    HJERRW(179, OUTCNT) = Val(wGENGAKU_TOTAL14).ToString("#,0") 'H4(2)
                    HJERRW(259, OUTCNT) = If(myReader("tb1_J0425") + 0 = wGENGAKU_TOTAL14, "○", "×")

                    '項目（見出し）
                    HJERRW(20, OUTCNT) = "EJ91A87" 'H4(3)
                    '計数
                    HJERRW(100, OUTCNT) = Val(myReader("tb1_J0445") + 0).ToString("#,0.00000000") 'H4(3)
                    HJERRW(180, OUTCNT) = Val(wGENGAKU_TOTAL15).ToString("#,0.00000000") 'H4(3)
                    HJERRW(260, OUTCNT) = If(myReader("tb1_J0445") + 0 = wGENGAKU_TOTAL15, "○", "×")

                    '項目（見出し）
                    HJERRW(21, OUTCNT) = "EJ91A88" 'H4(4)
                    '計数
                    HJERRW(101, OUTCNT) = Val(myReader("tb1_J0455") + 0).ToString("#,0") 'H4(4)
                    HJERRW(181, OUTCNT) = Val(wGENGAKU_TOTAL16).ToString("#,0") 'H4(4)
                    HJERRW(261, OUTCNT) = If(myReader("tb1_J0455") + 0 = wGENGAKU_TOTAL16, "○", "×")

                    '項目（見出し）
                    HJERRW(22, OUTCNT) = "EJ91A89" 'H5(1)
                    '計数
                    HJERRW(102, OUTCNT) = Val(myReader("tb1_J0515") + 0).ToString("#,0") 'H5(1)
                    HJERRW(182, OUTCNT) = Val(wGENGAKU_TOTAL17).ToString("#,0") 'H5(1)
                    ' H5 has only two items, each compared with tb3 (J5515/J5491). This is why the
                    ' 5-suffixed half holds 18 items and not 20.
                    HJERRW(262, OUTCNT) = If(myReader("tb1_J0515") + 0 = wGENGAKU_TOTAL17, "○", "×")

                    '項目（見出し）
                    HJERRW(23, OUTCNT) = "EJ91A90" 'H5(2)
                    '計数
                    HJERRW(103, OUTCNT) = Val(myReader("tb1_J0525") + 0).ToString("#,0") 'H5(2)
                    HJERRW(183, OUTCNT) = Val(wGENGAKU_TOTAL18).ToString("#,0") 'H5(2)
                    HJERRW(263, OUTCNT) = If(myReader("tb1_J0525") + 0 = wGENGAKU_TOTAL18, "○", "×")

                    '項目（見出し）
                    HJERRW(24, OUTCNT) = "EJ91A91" 'H1(1)交付
                    '計数
                    HJERRW(104, OUTCNT) = Val(myReader("tb1_J0116") + 0).ToString("#,0") 'H1(1)交付
                    ' The 6-suffixed half starts at k=18, so its slots are 24, 104, 184 and 264.
                    ' It follows the same 4-4-4-4-2 group shape as the first half.
                    HJERRW(184, OUTCNT) = Val(wGENGAKU_TOTAL19).ToString("#,0") 'H1(1)交付
                    HJERRW(264, OUTCNT) = If(myReader("tb1_J0116") + 0 = wGENGAKU_TOTAL19, "○", "×")

                    '項目（見出し）
                    HJERRW(25, OUTCNT) = "EJ91A92" 'H1(2)交付
                    '計数
                    HJERRW(105, OUTCNT) = Val(myReader("tb1_J0126") + 0).ToString("#,0") 'H1(2)交付
                    HJERRW(185, OUTCNT) = Val(wGENGAKU_TOTAL20).ToString("#,0") 'H1(2)交付
                    HJERRW(265, OUTCNT) = If(myReader("tb1_J0126") + 0 = wGENGAKU_TOTAL20, "○", "×")

                    '項目（見出し）
                    HJERRW(26, OUTCNT) = "EJ91A93" 'H1(3)交付
                    '計数
                    HJERRW(106, OUTCNT) = Val(myReader("tb1_J0146") + 0).ToString("#,0.00000000") 'H1(3)交付
                    HJERRW(186, OUTCNT) = Val(wGENGAKU_TOTAL21).ToString("#,0.00000000") 'H1(3)交付
                    ' Like the other third items, this one uses the eight-decimal format and is
                    ' compared with tb8.J0193 through TOTAL21.
                    HJERRW(266, OUTCNT) = If(myReader("tb1_J0146") + 0 = wGENGAKU_TOTAL21, "○", "×")

                    '項目（見出し）
                    HJERRW(27, OUTCNT) = "EJ91A94" 'H1(4)交付
                    '計数
                    HJERRW(107, OUTCNT) = Val(myReader("tb1_J0156") + 0).ToString("#,0") 'H1(4)交付
                    HJERRW(187, OUTCNT) = Val(wGENGAKU_TOTAL22).ToString("#,0") 'H1(4)交付
                    HJERRW(267, OUTCNT) = If(myReader("tb1_J0156") + 0 = wGENGAKU_TOTAL22, "○", "×")

                    '項目（見出し）
                    HJERRW(28, OUTCNT) = "EJ91A95" 'H2(1)交付
                    '計数
                    HJERRW(108, OUTCNT) = Val(myReader("tb1_J0216") + 0).ToString("#,0") 'H2(1)交付
                    HJERRW(188, OUTCNT) = Val(wGENGAKU_TOTAL23).ToString("#,0") 'H2(1)交付
                    HJERRW(268, OUTCNT) = If(myReader("tb1_J0216") + 0 = wGENGAKU_TOTAL23, "○", "×")

                    '項目（見出し）
                    HJERRW(29, OUTCNT) = "EJ91A96" 'H2(2)交付
                    '計数
                    HJERRW(109, OUTCNT) = Val(myReader("tb1_J0226") + 0).ToString("#,0") 'H2(2)交付
                    HJERRW(189, OUTCNT) = Val(wGENGAKU_TOTAL24).ToString("#,0") 'H2(2)交付
                    HJERRW(269, OUTCNT) = If(myReader("tb1_J0226") + 0 = wGENGAKU_TOTAL24, "○", "×")

                    '項目（見出し）
                    HJERRW(30, OUTCNT) = "EJ91A97" 'H2(3)交付
                    '計数
                    HJERRW(110, OUTCNT) = Val(myReader("tb1_J0246") + 0).ToString("#,0.00000000") 'H2(3)交付
                    HJERRW(190, OUTCNT) = Val(wGENGAKU_TOTAL25).ToString("#,0.00000000") 'H2(3)交付
                    HJERRW(270, OUTCNT) = If(myReader("tb1_J0246") + 0 = wGENGAKU_TOTAL25, "○", "×")

                    '項目（見出し）
                    HJERRW(31, OUTCNT) = "EJ91A98" 'H2(4)交付
                    '計数
                    HJERRW(111, OUTCNT) = Val(myReader("tb1_J0256") + 0).ToString("#,0") 'H2(4)交付
                    HJERRW(191, OUTCNT) = Val(wGENGAKU_TOTAL26).ToString("#,0") 'H2(4)交付
                    HJERRW(271, OUTCNT) = If(myReader("tb1_J0256") + 0 = wGENGAKU_TOTAL26, "○", "×")

                    '項目（見出し）
                    HJERRW(32, OUTCNT) = "EJ91A99" 'H3(1)交付
                    '計数
                    HJERRW(112, OUTCNT) = Val(myReader("tb1_J0316") + 0).ToString("#,0") 'H3(1)交付
                    HJERRW(192, OUTCNT) = Val(wGENGAKU_TOTAL27).ToString("#,0") 'H3(1)交付
                    HJERRW(272, OUTCNT) = If(myReader("tb1_J0316") + 0 = wGENGAKU_TOTAL27, "○", "×")

                    '項目（見出し）
                    HJERRW(33, OUTCNT) = "EJ91AA0" 'H3(2)交付
                    '計数
                    HJERRW(113, OUTCNT) = Val(myReader("tb1_J0326") + 0).ToString("#,0") 'H3(2)交付
                    HJERRW(193, OUTCNT) = Val(wGENGAKU_TOTAL28).ToString("#,0") 'H3(2)交付
                    HJERRW(273, OUTCNT) = If(myReader("tb1_J0326") + 0 = wGENGAKU_TOTAL28, "○", "×")

                    '項目（見出し）
                    HJERRW(34, OUTCNT) = "EJ91AA1" 'H3(3)交付
                    '計数
                    HJERRW(114, OUTCNT) = Val(myReader("tb1_J0346") + 0).ToString("#,0.00000000") 'H3(3)交付
                    HJERRW(194, OUTCNT) = Val(wGENGAKU_TOTAL29).ToString("#,0.00000000") 'H3(3)交付
                    HJERRW(274, OUTCNT) = If(myReader("tb1_J0346") + 0 = wGENGAKU_TOTAL29, "○", "×")

                    '項目（見出し）
                    HJERRW(35, OUTCNT) = "EJ91AA2" 'H3(4)交付
                    '計数
                    HJERRW(115, OUTCNT) = Val(myReader("tb1_J0356") + 0).ToString("#,0") 'H3(4)交付
                    HJERRW(195, OUTCNT) = Val(wGENGAKU_TOTAL30).ToString("#,0") 'H3(4)交付
                    HJERRW(275, OUTCNT) = If(myReader("tb1_J0356") + 0 = wGENGAKU_TOTAL30, "○", "×")

                    '項目（見出し）
                    HJERRW(36, OUTCNT) = "EJ91AA3" 'H4(1)交付
                    '計数
                    HJERRW(116, OUTCNT) = Val(myReader("tb1_J0416") + 0).ToString("#,0") 'H4(1)交付
                    HJERRW(196, OUTCNT) = Val(wGENGAKU_TOTAL31).ToString("#,0") 'H4(1)交付
                    ' H4 of the second half uses tb3 (J4815/J4791) and tb11 (KBN 7416) through
                    ' TOTAL31 to TOTAL34.
                    HJERRW(276, OUTCNT) = If(myReader("tb1_J0416") + 0 = wGENGAKU_TOTAL31, "○", "×")

                    '項目（見出し）
                    HJERRW(37, OUTCNT) = "EJ91AA4" 'H4(2)交付
                    '計数
                    HJERRW(117, OUTCNT) = Val(myReader("tb1_J0426") + 0).ToString("#,0") 'H4(2)交付
                    HJERRW(197, OUTCNT) = Val(wGENGAKU_TOTAL32).ToString("#,0") 'H4(2)交付
                    HJERRW(277, OUTCNT) = If(myReader("tb1_J0426") + 0 = wGENGAKU_TOTAL32, "○", "×")

                    '項目（見出し）
                    HJERRW(38, OUTCNT) = "EJ91AA5" 'H4(3)交付
                    '計数
                    HJERRW(118, OUTCNT) = Val(myReader("tb1_J0446") + 0).ToString("#,0.00000000") 'H4(3)交付
                    HJERRW(198, OUTCNT) = Val(wGENGAKU_TOTAL33).ToString("#,0.00000000") 'H4(3)交付
                    HJERRW(278, OUTCNT) = If(myReader("tb1_J0446") + 0 = wGENGAKU_TOTAL33, "○", "×")

                    '項目（見出し）
                    HJERRW(39, OUTCNT) = "EJ91AA6" 'H4(4)交付
                    '計数
                    HJERRW(119, OUTCNT) = Val(myReader("tb1_J0456") + 0).ToString("#,0") 'H4(4)交付
                    HJERRW(199, OUTCNT) = Val(wGENGAKU_TOTAL34).ToString("#,0") 'H4(4)交付
                    HJERRW(279, OUTCNT) = If(myReader("tb1_J0456") + 0 = wGENGAKU_TOTAL34, "○", "×")

                    '項目（見出し）
                    HJERRW(40, OUTCNT) = "EJ91AA7" 'H5(1)交付
                    '計数
                    HJERRW(120, OUTCNT) = Val(myReader("tb1_J0516") + 0).ToString("#,0") 'H5(1)交付
                    HJERRW(200, OUTCNT) = Val(wGENGAKU_TOTAL35).ToString("#,0") 'H5(1)交付
                    HJERRW(280, OUTCNT) = If(myReader("tb1_J0516") + 0 = wGENGAKU_TOTAL35, "○", "×")

                    '項目（見出し）
                    HJERRW(41, OUTCNT) = "EJ91AA8" 'H5(2)交付
                    '計数
                    HJERRW(121, OUTCNT) = Val(myReader("tb1_J0526") + 0).ToString("#,0") 'H5(2)交付
                    HJERRW(201, OUTCNT) = Val(wGENGAKU_TOTAL36).ToString("#,0") 'H5(2)交付
                    ' The last item, k=35, fills slots 41, 121, 201 and 281. Slots 282 to 400 of
                    ' each column are left untouched by this method.
                    HJERRW(281, OUTCNT) = If(myReader("tb1_J0526") + 0 = wGENGAKU_TOTAL36, "○", "×")

                Loop
            End If

            ' The reader is released as soon as the loop ends. Setting it to Nothing keeps the
            ' Finally block from disposing it a second time.
            myReader.Dispose()
            myReader = Nothing
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Rows already appended to HJERRW before the failure stay there,
            ' along with the raised OUTCNT.
            Throw New Exception("J090111CHK2 " & ex.Message(), ex)
        Finally
            ' This runs only when an exception left the reader open, because the normal path has
            ' already set it to Nothing.
            If Not myReader Is Nothing Then myReader.Dispose()
        End Try

        ' This line is reached only when the query and every row have been handled without an
        ' exception.
        J090111CHK2 = True

    End Function

End Class
