' Cross-checks the JISY01 rows for one NENDO and TCD against related tables and against their own
' column arithmetic. J01CHK2 builds one query that left-joins each JISY01 row to HENY01, JISY041,
' JISY101, JISY102, JISY07041 and JISY12, then reads the rows in order. Each row becomes one new
' column of the shared HJERRW array, numbered by the shared OUTCNT. That column holds 31 checks,
' each with a code, the JISY01 value, the expected value and a ○ or × verdict. gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and dbj come from outside the method and must be set up before the
' call.
Partial Public Class ClsCheck


    ''' <summary>
    ''' g選択 picks which rows are checked: 0 checks only the single HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1
    ''' checks every HCD whose 保険者マスタ SEL flag is 1. Either way only HCD values from 300 to 887
    ''' qualify. Results are appended to HJERRW rather than returned; the Boolean only reports
    ''' completion.
    ''' </summary>
    Public Function J01CHK2(ByVal g選択 As Integer) As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        ' Every selected column gets an alias prefixed with its table alias. The same column
        ' names, such as J0051, J0071 and J0533, come from several tables, so the reader needs
        ' distinct names to tell them apart.
        SQLSTR = "SELECT "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.TUKI As tb1_TUKI"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ", tb1.J0021 As tb1_J0021"
        SQLSTR = SQLSTR & ", tb1.J0022 As tb1_J0022"
        SQLSTR = SQLSTR & ", tb1.J0024 As tb1_J0024"
        SQLSTR = SQLSTR & ", tb1.J0031 As tb1_J0031"
        SQLSTR = SQLSTR & ", tb1.J0032_A As tb1_J0032_A"
        SQLSTR = SQLSTR & ", tb1.J0035_A As tb1_J0035_A"
        SQLSTR = SQLSTR & ", tb1.J0036_A As tb1_J0036_A"
        SQLSTR = SQLSTR & ", tb1.J0041_A As tb1_J0041_A"
        SQLSTR = SQLSTR & ", tb1.J0042_A As tb1_J0042_A"
        SQLSTR = SQLSTR & ", tb1.J0043 As tb1_J0043"
        SQLSTR = SQLSTR & ", tb1.J0051 As tb1_J0051"
        SQLSTR = SQLSTR & ", tb1.J0052 As tb1_J0052"
        SQLSTR = SQLSTR & ", tb1.J0053 As tb1_J0053"
        SQLSTR = SQLSTR & ", tb1.J0054 As tb1_J0054"
        SQLSTR = SQLSTR & ", tb1.J0061 As tb1_J0061"
        SQLSTR = SQLSTR & ", tb1.J0062 As tb1_J0062"
        SQLSTR = SQLSTR & ", tb1.J0063 As tb1_J0063"
        SQLSTR = SQLSTR & ", tb1.J0064 As tb1_J0064"
        SQLSTR = SQLSTR & ", tb1.J0065 As tb1_J0065"
        SQLSTR = SQLSTR & ", tb1.J0066 As tb1_J0066"
        SQLSTR = SQLSTR & ", tb1.J0071 As tb1_J0071"
        SQLSTR = SQLSTR & ", tb1.J0072 As tb1_J0072"
        SQLSTR = SQLSTR & ", tb1.J0073 As tb1_J0073"
        SQLSTR = SQLSTR & ", tb1.J0074 As tb1_J0074"
        SQLSTR = SQLSTR & ", tb1.J0081 As tb1_J0081"
        SQLSTR = SQLSTR & ", tb1.J0082 As tb1_J0082"
        SQLSTR = SQLSTR & ", tb1.J0083 As tb1_J0083"
        SQLSTR = SQLSTR & ", tb1.J0084 As tb1_J0084"
        SQLSTR = SQLSTR & ", tb1.J0091 As tb1_J0091"
        SQLSTR = SQLSTR & ", tb1.J0092 As tb1_J0092"
        SQLSTR = SQLSTR & ", tb1.J0093 As tb1_J0093"
        SQLSTR = SQLSTR & ", tb1.J0094 As tb1_J0094"
        SQLSTR = SQLSTR & ", tb1.J0101 As tb1_J0101"
        SQLSTR = SQLSTR & ", tb1.J0111 As tb1_J0111"
        SQLSTR = SQLSTR & ", tb1.J0121 As tb1_J0121"
        SQLSTR = SQLSTR & ", tb1.J0122 As tb1_J0122"
        SQLSTR = SQLSTR & ", tb1.J0123 As tb1_J0123"
        SQLSTR = SQLSTR & ", tb1.J0124 As tb1_J0124"
        SQLSTR = SQLSTR & ", tb1.J0131 As tb1_J0131"
        SQLSTR = SQLSTR & ", tb1.J0133 As tb1_J0133"
        SQLSTR = SQLSTR & ", tb1.J0134 As tb1_J0134"
        SQLSTR = SQLSTR & ", tb1.J0137 As tb1_J0137"
        SQLSTR = SQLSTR & ", tb1.J0138 As tb1_J0138"
        SQLSTR = SQLSTR & ", tb1.J0141 As tb1_J0141"
        SQLSTR = SQLSTR & ", tb1.J0142 As tb1_J0142"
        SQLSTR = SQLSTR & ", tb1.J0143 As tb1_J0143"
        SQLSTR = SQLSTR & ", tb1.J0144 As tb1_J0144"
        SQLSTR = SQLSTR & ", tb1.J0171 As tb1_J0171"
        SQLSTR = SQLSTR & ", tb1.J0172 As tb1_J0172"
        SQLSTR = SQLSTR & ", tb1.J0173 As tb1_J0173"
        SQLSTR = SQLSTR & ", tb1.J0174 As tb1_J0174"
        SQLSTR = SQLSTR & ", tb2.H0021 As tb2_H0021"
        SQLSTR = SQLSTR & ", tb2.H0022 As tb2_H0022"
        SQLSTR = SQLSTR & ", tb2.H0101_A As tb2_H0101_A"
        SQLSTR = SQLSTR & ", tb2.H0111 As tb2_H0111"
        SQLSTR = SQLSTR & ", tb3.J0051 As tb3_J0051"
        SQLSTR = SQLSTR & ", tb3.J0141 As tb3_J0141"
        SQLSTR = SQLSTR & ", tb4.J0533 As tb4_J0533"
        SQLSTR = SQLSTR & ", tb4.J0071 As tb4_J0071"
        ' The two columns are added inside SQL, so the result is null if either column is null or
        ' if no JISY102 row matches. The reader code then treats that null as 0.
        SQLSTR = SQLSTR & ", tb5.J0533+tb5.J0633 As tb5_J0533W"
        SQLSTR = SQLSTR & ", tb6.J0533 As tb6_J0533"
        SQLSTR = SQLSTR & ", tb6.J0071 As tb6_J0071"
        SQLSTR = SQLSTR & ", tb7.J0533+tb7.J0633 As tb7_J0533W"
        SQLSTR = SQLSTR & ", tb8.J5283 As tb8_J5283"
        SQLSTR = SQLSTR & ", tb8.J5242 As tb8_J5242"
        SQLSTR = SQLSTR & ", tb8.J5323 As tb8_J5323"
        SQLSTR = SQLSTR & ", tb8.J5561 As tb8_J5561"
        SQLSTR = SQLSTR & ", tb9.J0082 As tb9_J0082"
        SQLSTR = SQLSTR & ", tb10.J0112 As tb10_J0112"
        SQLSTR = SQLSTR & ", tb10.J0142 As tb10_J0142"
        SQLSTR = SQLSTR & ", tb10.J0182 As tb10_J0182"
        SQLSTR = SQLSTR & ", tb10.J0522 As tb10_J0522"

        ' All joins are LEFT JOINs, so a JISY01 row is still checked when related rows are
        ' missing. The joined columns then come back as DBNull, which is why they get the "0"
        ' defaults further down.
        SQLSTR = SQLSTR & " FROM JISY01 As tb1 "
        SQLSTR = SQLSTR & " LEFT JOIN HENY01 As tb2"
        SQLSTR = SQLSTR & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY041 As tb3"
        SQLSTR = SQLSTR & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        ' JISY101, JISY102 and JISY12 are each joined twice, once with DIV=00 and once with
        ' DIV=01. The two aliases keep the two divisions in separate columns of the same result
        ' row.
        SQLSTR = SQLSTR & " LEFT JOIN JISY101 As tb4"
        SQLSTR = SQLSTR & " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.DIV=00)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY102 As tb5"
        SQLSTR = SQLSTR & " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.DIV=00)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY101 As tb6"
        SQLSTR = SQLSTR & " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.DIV=01)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY102 As tb7"
        SQLSTR = SQLSTR & " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD AND tb7.DIV=01)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY07041 As tb8"
        SQLSTR = SQLSTR & " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY12 As tb9"
        SQLSTR = SQLSTR & " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD AND tb9.DIV=00)"
        SQLSTR = SQLSTR & " LEFT JOIN JISY12 As tb10"
        SQLSTR = SQLSTR & " ON(tb10.NENDO=tb1.NENDO AND tb10.TCD=tb1.TCD AND tb10.HCD=tb1.HCD AND tb10.DIV=01)"

        ' NENDO is compared as a quoted string, while TCD and HCD are written as bare numbers.
        SQLSTR = SQLSTR & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' g選択 is written into the SQL as a literal, so the database chooses the branch by itself.
        ' With g選択=1 the text reads "(HCD=x AND 1=0 OR (select SEL ...)=1 AND 1=1)". AND binds
        ' tighter than OR, so only the SEL branch can be true. Any value other than 0 or 1 makes
        ' both branches false, and no rows are returned.
        SQLSTR = SQLSTR & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0"
        ' The subquery must return at most one 保険者マスタ row per TCD and HCD pair to act as a scalar.
        SQLSTR = SQLSTR & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 "
        ' The return value starts False and becomes True only after the Try block finishes without
        ' an exception.
        J01CHK2 = False
        Try
            ' The query runs through dbj, which returns an open ODBC data reader. The reader is
            ' released either right after the loop or in Finally.
            RS = dbj.ExecuteSql2(SQLSTR)
            '年度内の最新データの読込
            If RS.HasRows Then
                ' Read is called before each row is used, and the loop stops once it returns
                ' False. Each qualifying JISY01 row therefore adds exactly one result column.
                Do Until RS.Read() <> True
                    Dim fcnt As Integer
                    Dim HANTEI As Date
                    HANTEI = RS("tb1_NENDO")

                    ' HCKDBL collects the 21 joined values as strings. Every slot starts at "0",
                    ' so a missing joined row or a null column counts as zero in the checks.
                    Dim HCKDBL(20) As String

                    For fcnt = 0 To 20
                        HCKDBL(fcnt) = "0"
                    Next
                    If RS.HasRows Then
                        ' Each joined column is copied only when it is not DBNull; otherwise its
                        ' slot keeps the "0" default.
                        If IsDBNull(RS("tb2_H0021")) <> True Then HCKDBL(0) = RS("tb2_H0021")
                        If IsDBNull(RS("tb2_H0022")) <> True Then HCKDBL(1) = RS("tb2_H0022")
                        If IsDBNull(RS("tb2_H0101_A")) <> True Then HCKDBL(2) = RS("tb2_H0101_A")
                        If IsDBNull(RS("tb2_H0111")) <> True Then HCKDBL(3) = RS("tb2_H0111")
                        If IsDBNull(RS("tb3_J0051")) <> True Then HCKDBL(4) = RS("tb3_J0051")
                        If IsDBNull(RS("tb3_J0141")) <> True Then HCKDBL(5) = RS("tb3_J0141")
                        If IsDBNull(RS("tb4_J0533")) <> True Then HCKDBL(6) = RS("tb4_J0533")
                        If IsDBNull(RS("tb4_J0071")) <> True Then HCKDBL(7) = RS("tb4_J0071")
                        If IsDBNull(RS("tb5_J0533W")) <> True Then HCKDBL(8) = RS("tb5_J0533W")
                        If IsDBNull(RS("tb6_J0533")) <> True Then HCKDBL(9) = RS("tb6_J0533")
                        If IsDBNull(RS("tb6_J0071")) <> True Then HCKDBL(10) = RS("tb6_J0071")
                        If IsDBNull(RS("tb7_J0533W")) <> True Then HCKDBL(11) = RS("tb7_J0533W")
                        If IsDBNull(RS("tb8_J5283")) <> True Then HCKDBL(12) = RS("tb8_J5283")
                        If IsDBNull(RS("tb8_J5242")) <> True Then HCKDBL(13) = RS("tb8_J5242")
                        If IsDBNull(RS("tb8_J5323")) <> True Then HCKDBL(14) = RS("tb8_J5323")
                        If IsDBNull(RS("tb9_J0082")) <> True Then HCKDBL(15) = RS("tb9_J0082")
                        If IsDBNull(RS("tb10_J0112")) <> True Then HCKDBL(16) = RS("tb10_J0112")
                        If IsDBNull(RS("tb10_J0142")) <> True Then HCKDBL(17) = RS("tb10_J0142")
                        If IsDBNull(RS("tb10_J0182")) <> True Then HCKDBL(18) = RS("tb10_J0182")
                        If IsDBNull(RS("tb10_J0522")) <> True Then HCKDBL(19) = RS("tb10_J0522")
                        If IsDBNull(RS("tb8_J5561")) <> True Then HCKDBL(20) = RS("tb8_J5561")
                    End If
                    ' Val turns each string back into a number, and a non-numeric string gives 0.
                    ' The hck variables are not in HCKDBL order; for example hck8 comes from slot
                    ' 7 (tb4_J0071) and hck12 from slot 1 (tb2_H0022).
                    Dim hck0 As Decimal = Val(HCKDBL(0))
                    Dim hck1 As Decimal = Val(HCKDBL(4))
                    Dim hck2 As Decimal = Val(HCKDBL(5))
                    Dim hck3 As Decimal = Val(HCKDBL(6))
                    Dim hck4 As Decimal = Val(HCKDBL(8))
                    Dim hck5 As Decimal = Val(HCKDBL(9))
                    Dim hck6 As Decimal = Val(HCKDBL(11))
                    Dim hck7 As Decimal = Val(HCKDBL(12))
                    Dim hck8 As Decimal = Val(HCKDBL(7))
                    Dim hck9 As Decimal = Val(HCKDBL(10))

                    Dim hck10 As Decimal = Val(HCKDBL(15))
                    Dim hck11 As Decimal = Val(HCKDBL(16))
                    Dim hck12 As Decimal = Val(HCKDBL(1))
                    Dim hck13 As Decimal = Val(HCKDBL(17))
                    Dim hck14 As Decimal = Val(HCKDBL(2))
                    Dim hck15 As Decimal = Val(HCKDBL(3))
                    ' These two values are one twelfth of an annual figure, with the fraction
                    ' dropped. For example, a J0021 of 1,000,001 gives 83,333.41, which truncates
                    ' to 83,333.
                    Dim hck16 As Decimal = Math.Truncate(RS("tb1_J0021") / 12)
                    Dim hck17 As Decimal = Math.Truncate(RS("tb1_J0101") / 12)
                    Dim hck18 As Decimal = Val(HCKDBL(13))
                    Dim hck19 As Decimal = Val(HCKDBL(14))
                    Dim hck20 As Decimal = Val(HCKDBL(18))
                    Dim hck21 As Decimal = Val(HCKDBL(20))
                    Dim hck22 As Decimal = Val(HCKDBL(19))

                    ' OUTCNT is incremented before use, so a fresh count of 0 puts the first row
                    ' in column 1. ReDim Preserve can only grow the last dimension, so rows are
                    ' indexed by the second subscript. Existing results survive only while the
                    ' first bound stays 400.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = RS("tb1_NENDO")
                    If IsDBNull(RS("tb1_TUKI")) <> True Then
                        HJERRW(1, OUTCNT) = RS("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = RS("tb1_TCD")
                    HJERRW(3, OUTCNT) = RS("tb1_HCD")
                    ' Slots 4 and 5 hold fixed values for every row written by this method, 805
                    ' and the form label 様式第１.
                    HJERRW(4, OUTCNT) = 805
                    HJERRW(5, OUTCNT) = "様式第１"
                    ' Each check uses four slots in a fixed layout: the code at index i, the
                    ' JISY01 value at i+80, the expected value at i+160 and the verdict at i+240.
                    ' For EJ01051 those indices are 6, 86, 166 and 246.
                    HJERRW(6, OUTCNT) = "EJ01051"
                    ' Values are formatted with "#,0", which adds thousands separators and drops
                    ' decimals, so 1234567 becomes "1,234,567".
                    HJERRW(86, OUTCNT) = Val(RS("tb1_J0021") + 0).ToString("#,0") '保険料収納必要額（納付書）
                    HJERRW(166, OUTCNT) = Val(hck0).ToString("#,0")
                    ' The verdict compares the raw numbers rather than the formatted text. It
                    ' writes ○ when they are equal and × when they differ.
                    HJERRW(246, OUTCNT) = If((RS("tb1_J0021") + 0) = hck0, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ01052"
                    HJERRW(87, OUTCNT) = Val(RS("tb1_J0041_A") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(hck1).ToString("#,0")
                    HJERRW(247, OUTCNT) = If((RS("tb1_J0041_A") + 0) = hck1, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ01053"
                    HJERRW(88, OUTCNT) = Val(RS("tb1_J0042_A") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(hck2).ToString("#,0")
                    HJERRW(248, OUTCNT) = If((RS("tb1_J0042_A") + 0) = hck2, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ01054"
                    HJERRW(89, OUTCNT) = Val(RS("tb1_J0061") + 0).ToString("#,0")
                    ' The expected value adds the four JISY101/JISY102 figures for DIV 00 and DIV
                    ' 01. Each JISY102 figure is already J0533+J0633 from the query. For example,
                    ' 100+20+30+5=155, so J0061 must equal 155 to get ○.
                    HJERRW(169, OUTCNT) = Val(hck3 + hck4 + hck5 + hck6).ToString("#,0")
                    HJERRW(249, OUTCNT) = If((RS("tb1_J0061") + 0) = (hck3 + hck4 + hck5 + hck6), "○", "×")
                    HJERRW(10, OUTCNT) = "EJ01055"
                    HJERRW(90, OUTCNT) = Val(RS("tb1_J0064") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(hck7).ToString("#,0")
                    HJERRW(250, OUTCNT) = If((RS("tb1_J0064") + 0) = hck7, "○", "×")
                    HJERRW(11, OUTCNT) = "EJ01056"
                    HJERRW(91, OUTCNT) = Val(RS("tb1_J0065") + 0).ToString("#,0")
                    ' Here the expected value is the J0071 of JISY101 for DIV 00 plus the J0071 of
                    ' JISY101 for DIV 01.
                    HJERRW(171, OUTCNT) = Val(hck8 + hck9).ToString("#,0")
                    HJERRW(251, OUTCNT) = If((RS("tb1_J0065") + 0) = (hck8 + hck9), "○", "×")
                    HJERRW(12, OUTCNT) = "EJ01057"
                    HJERRW(92, OUTCNT) = Val(RS("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(hck10).ToString("#,0")
                    HJERRW(252, OUTCNT) = If((RS("tb1_J0081") + 0) = hck10, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ01058"
                    HJERRW(93, OUTCNT) = Val(RS("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(hck11).ToString("#,0")
                    HJERRW(253, OUTCNT) = If((RS("tb1_J0091") + 0) = hck11, "○", "×")
                    HJERRW(14, OUTCNT) = "EJ01061"
                    HJERRW(94, OUTCNT) = Val(RS("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(hck12).ToString("#,0")
                    HJERRW(254, OUTCNT) = If((RS("tb1_J0031") + 0) = hck12, "○", "×")
                    ' Check slot 15 and its three companion slots are set to empty strings, which
                    ' keeps the index layout of the later checks unchanged.
                    HJERRW(15, OUTCNT) = ""
                    HJERRW(95, OUTCNT) = ""
                    HJERRW(175, OUTCNT) = ""
                    HJERRW(255, OUTCNT) = ""
                    HJERRW(16, OUTCNT) = "EJ01063"
                    HJERRW(96, OUTCNT) = Val(RS("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(hck13).ToString("#,0")
                    HJERRW(256, OUTCNT) = If((RS("tb1_J0121") + 0) = hck13, "○", "×")
                    HJERRW(17, OUTCNT) = "EJ01064"
                    HJERRW(97, OUTCNT) = Val(RS("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(hck14).ToString("#,0")
                    HJERRW(257, OUTCNT) = If((RS("tb1_J0101") + 0) = hck14, "○", "×")
                    HJERRW(18, OUTCNT) = "EJ01065"
                    HJERRW(98, OUTCNT) = Val(RS("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(hck15).ToString("#,0")
                    HJERRW(258, OUTCNT) = If((RS("tb1_J0111") + 0) = hck15, "○", "×")
                    HJERRW(19, OUTCNT) = "EJ01066"
                    HJERRW(99, OUTCNT) = Val(RS("tb1_J0031") + 0).ToString("#,0")
                    ' J0031 is compared with the truncated twelfth of J0021, unlike EJ01061, which
                    ' compares the same J0031 with HENY01.H0022.
                    HJERRW(179, OUTCNT) = Math.Truncate(hck16).ToString("#,0")
                    HJERRW(259, OUTCNT) = If((RS("tb1_J0031") + 0) = hck16, "○", "×")
                    HJERRW(20, OUTCNT) = "EJ01067"
                    HJERRW(100, OUTCNT) = Val(RS("tb1_J0036_A") + 0).ToString("#,0")
                    ' This check and the ones after it compare JISY01 columns only with each
                    ' other. No joined table is involved.
                    HJERRW(180, OUTCNT) = Val(RS("tb1_J0022") + RS("tb1_J0024") + RS("tb1_J0032_A") + RS("tb1_J0035_A") + 0).ToString("#,0")
                    HJERRW(260, OUTCNT) = If((RS("tb1_J0036_A") + 0) = (RS("tb1_J0022") + RS("tb1_J0024") + RS("tb1_J0032_A") + RS("tb1_J0035_A") + 0), "○", "×")
                    HJERRW(21, OUTCNT) = "EJ01068"
                    HJERRW(101, OUTCNT) = Val(RS("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(RS("tb1_J0041_A") + RS("tb1_J0042_A") + 0).ToString("#,0")
                    HJERRW(261, OUTCNT) = If((RS("tb1_J0043") + 0) = (RS("tb1_J0041_A") + RS("tb1_J0042_A") + 0), "○", "×")
                    HJERRW(22, OUTCNT) = "EJ01069"
                    HJERRW(102, OUTCNT) = Val(RS("tb1_J0051") + 0).ToString("#,0")
                    ' These checks follow the pattern A = B + C − D. For example, J0052=500,
                    ' J0053=80 and J0054=30 give 550, so J0051 must be 550.
                    HJERRW(182, OUTCNT) = Val(RS("tb1_J0052") + RS("tb1_J0053") - RS("tb1_J0054") + 0).ToString("#,0")
                    HJERRW(262, OUTCNT) = If((RS("tb1_J0051") + 0) = (RS("tb1_J0052") + RS("tb1_J0053") - RS("tb1_J0054") + 0), "○", "×")
                    HJERRW(23, OUTCNT) = "EJ01070"
                    HJERRW(103, OUTCNT) = Val(RS("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(RS("tb1_J0072") + RS("tb1_J0073") - RS("tb1_J0074") + 0).ToString("#,0")
                    HJERRW(263, OUTCNT) = If((RS("tb1_J0071") + 0) = (RS("tb1_J0072") + RS("tb1_J0073") - RS("tb1_J0074") + 0), "○", "×")
                    HJERRW(24, OUTCNT) = "EJ01071"
                    ' J0071 is checked twice with different expressions: against J0072+J0073−J0074
                    ' under EJ01070, and against the sum of five columns here. A row can therefore
                    ' pass one check and fail the other.
                    HJERRW(104, OUTCNT) = Val(RS("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(RS("tb1_J0081") + RS("tb1_J0091") + RS("tb1_J0141") + RS("tb1_J0121") + RS("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(264, OUTCNT) = If((RS("tb1_J0071") + 0) = (RS("tb1_J0081") + RS("tb1_J0091") + RS("tb1_J0141") + RS("tb1_J0121") + RS("tb1_J0171") + 0), "○", "×")
                    HJERRW(25, OUTCNT) = "EJ01072"
                    HJERRW(105, OUTCNT) = Val(RS("tb1_J0072") + 0).ToString("#,0")
                    ' This check and EJ01071 above use the same five column groups (08x, 09x, 14x,
                    ' 12x, 17x), here taking the second column of each group.
                    HJERRW(185, OUTCNT) = Val(RS("tb1_J0082") + RS("tb1_J0092") + RS("tb1_J0142") + RS("tb1_J0122") + RS("tb1_J0172") + 0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If((RS("tb1_J0072") + 0) = (RS("tb1_J0082") + RS("tb1_J0092") + RS("tb1_J0142") + RS("tb1_J0122") + RS("tb1_J0172") + 0), "○", "×")
                    HJERRW(26, OUTCNT) = "EJ01073"
                    HJERRW(106, OUTCNT) = Val(RS("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(RS("tb1_J0082") + RS("tb1_J0083") - RS("tb1_J0084") + 0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If((RS("tb1_J0081") + 0) = (RS("tb1_J0082") + RS("tb1_J0083") - RS("tb1_J0084") + 0), "○", "×")
                    HJERRW(27, OUTCNT) = "EJ01074"
                    HJERRW(107, OUTCNT) = Val(RS("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(RS("tb1_J0092") + RS("tb1_J0093") - RS("tb1_J0094") + 0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If((RS("tb1_J0091") + 0) = (RS("tb1_J0092") + RS("tb1_J0093") - RS("tb1_J0094") + 0), "○", "×")
                    HJERRW(28, OUTCNT) = "EJ01075"
                    HJERRW(108, OUTCNT) = Val(RS("tb1_J0111") + 0).ToString("#,0")
                    ' J0111 is compared with the truncated twelfth of J0101. EJ01065 compares the
                    ' same J0111 with HENY01.H0111.
                    HJERRW(188, OUTCNT) = Math.Truncate(hck17).ToString("#,0")
                    HJERRW(268, OUTCNT) = If((RS("tb1_J0111") + 0) = hck17, "○", "×")
                    HJERRW(29, OUTCNT) = "EJ01076"
                    HJERRW(109, OUTCNT) = Val(RS("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(RS("tb1_J0122") + RS("tb1_J0123") - RS("tb1_J0124") + 0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If((RS("tb1_J0121") + 0) = (RS("tb1_J0122") + RS("tb1_J0123") - RS("tb1_J0124") + 0), "○", "×")
                    HJERRW(30, OUTCNT) = "EJ01077"
                    HJERRW(110, OUTCNT) = Val(RS("tb1_J0138") + 0).ToString("#,0")
                    ' J0138 must equal J0131+J0133+J0134+J0137. J0132, J0135 and J0136 are not
                    ' selected by the query.
                    HJERRW(190, OUTCNT) = Val(RS("tb1_J0131") + RS("tb1_J0133") + RS("tb1_J0134") + RS("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(270, OUTCNT) = If((RS("tb1_J0138") + 0) = (RS("tb1_J0131") + RS("tb1_J0133") + RS("tb1_J0134") + RS("tb1_J0137") + 0), "○", "×")
                    HJERRW(31, OUTCNT) = "EJ01078"
                    HJERRW(111, OUTCNT) = Val(RS("tb1_J0062") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(hck18).ToString("#,0")
                    HJERRW(271, OUTCNT) = If((RS("tb1_J0062") + 0) = hck18, "○", "×")
                    HJERRW(32, OUTCNT) = "EJ01079"
                    HJERRW(112, OUTCNT) = Val(RS("tb1_J0063") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(hck19).ToString("#,0")
                    HJERRW(272, OUTCNT) = If((RS("tb1_J0063") + 0) = hck19, "○", "×")
                    HJERRW(33, OUTCNT) = "EJ01080"
                    HJERRW(113, OUTCNT) = Val(RS("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(RS("tb1_J0142") + RS("tb1_J0143") - RS("tb1_J0144") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If((RS("tb1_J0141") + 0) = (RS("tb1_J0142") + RS("tb1_J0143") - RS("tb1_J0144") + 0), "○", "×")
                    HJERRW(34, OUTCNT) = "EJ01082"
                    ' J0141 is also checked twice: against its own 14x columns under EJ01080, and
                    ' here against J0142 of JISY12 with DIV=01.
                    HJERRW(114, OUTCNT) = Val(RS("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(hck20).ToString("#,0")
                    HJERRW(274, OUTCNT) = If((RS("tb1_J0141") + 0) = hck20, "○", "×")
                    HJERRW(35, OUTCNT) = "EJ01083"
                    ' hck21 comes from HCKDBL slot 20, which holds J5561 of JISY07041.
                    HJERRW(115, OUTCNT) = Val(RS("tb1_J0066") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(hck21).ToString("#,0")
                    HJERRW(275, OUTCNT) = If((RS("tb1_J0066") + 0) = hck21, "○", "×")
                    HJERRW(36, OUTCNT) = "EJ01084"
                    HJERRW(116, OUTCNT) = Val(RS("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(RS("tb1_J0172") + RS("tb1_J0173") - RS("tb1_J0174") + 0).ToString("#,0")
                    HJERRW(276, OUTCNT) = If((RS("tb1_J0171") + 0) = (RS("tb1_J0172") + RS("tb1_J0173") - RS("tb1_J0174") + 0), "○", "×")
                    HJERRW(37, OUTCNT) = "EJ01085"
                    ' J0171 is checked twice as well: against its own 17x columns under EJ01084,
                    ' and here against J0522 of JISY12 with DIV=01.
                    HJERRW(117, OUTCNT) = Val(RS("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(hck22).ToString("#,0")
                    HJERRW(277, OUTCNT) = If((RS("tb1_J0171") + 0) = hck22, "○", "×")
                Loop
            End If
            ' The reader is released on the normal path and the variable set to Nothing, so the
            ' Finally block does not dispose it again. On the exception path the variable is still
            ' set, and Finally releases it.
            RS.Dispose()
            RS = Nothing
        Catch ex As Exception
            ' Any error is rethrown with the method name prefixed and the original exception kept
            ' as the inner exception. The caller therefore sees an exception instead of a False
            ' return.
            Throw New Exception("J01CHK2 " + ex.Message, ex)
        Finally
            '直ちにリードオルリーダークローズ
            If RS IsNot Nothing Then
                RS.Dispose()                        'レコードセットオブジェクト破棄
            End If
        End Try
        ' This is reached only after the reader has been read to the end and disposed. Rows added
        ' to HJERRW before a failure are not removed when an exception propagates.
        J01CHK2 = True
    End Function
End Class
