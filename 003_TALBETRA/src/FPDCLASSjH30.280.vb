' Exports insurer records into a shared fixed-width table. DJOK2221 joins five tables on year,
' prefecture code and insurer code, and filters them by a year range, one prefecture and
' optionally one insurer. Each result row becomes one column of the shared two-dimensional string
' array JISYFDW, and the shared OUTCNT counts the rows. Header slots hold the two-digit year,
' padded codes, today's date and an insurer kind looked up per row through Refer2, and slots 77 to
' 146 hold signed, zero-padded amounts. ToNumericLiteral2 checks the prefecture and insurer
' arguments before they are written into the SQL unquoted, and each call to DJOK2221 discards
' whatever JISYFDW held before.
Imports System.Data.Odbc
Imports System.Globalization

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' The two year arguments are embedded as quoted strings and compared with BETWEEN, so both
    ''' ends are inclusive. The prefecture number must parse as a Long, and an empty insurer number
    ''' selects every insurer of that prefecture. The result is True whenever the method finishes,
    ''' even with zero rows. A database or conversion failure surfaces as an exception whose message
    ''' starts with "DJOK2221 ", and a bad numeric argument surfaces as the ArgumentException from
    ''' ToNumericLiteral2, raised before the Try and therefore not wrapped.
    ''' </summary>
    Public Function DJOK2221(g開始年度 As String,
                      g終了年度 As String,
                      gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                      gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so that the Finally block can see it and dispose it even when
        ' execution or reading fails.
        Dim oraReader As OdbcDataReader = Nothing

        ' The statement is assembled by concatenation: the fixed column list and joins first, then
        ' one of two WHERE clauses chosen by whether an insurer number was given.
        Dim SQL As String = ""

        ' OUTCNT is the index of the last filled record column, not a count. It starts at -1 to
        ' mean "no rows", and after the loop it equals the row count minus one, so three rows
        ' leave it at 2.
        OUTCNT = -1
        ' Dimension 0 is the field slot (0 to 200) and dimension 1 is the record. The record is
        ' the last dimension because ReDim Preserve can only grow the last one. Resetting here
        ' drops any earlier call's data, and with zero rows the array still has one all-Nothing
        ' column, so callers must go by OUTCNT rather than the array's upper bound.
        ReDim JISYFDW(200, 0)
        ' Every column gets an alias prefixed with its table alias (tb1_, tb2_, and so on), and
        ' the loop reads the reader fields by these aliases, so renaming an alias here requires
        ' the same change in the matching assignment below.
        SQL = "Select "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ", tb1.TCD As tb1_TCD"
        SQL &= ", tb1.HCD As tb1_HCD"
        SQL &= ", tb1.J0091 As tb1_J0091"
        SQL &= ", tb1.J0092 As tb1_J0092"
        SQL &= ", tb1.J0094 As tb1_J0094"
        SQL &= ", tb1.J0095 As tb1_J0095"
        SQL &= ", tb1.J0096 As tb1_J0096"
        SQL &= ", tb1.J0098 As tb1_J0098"
        SQL &= ", tb1.J0111 As tb1_J0111"
        SQL &= ", tb1.J0112 As tb1_J0112"
        SQL &= ", tb1.J0114 As tb1_J0114"
        SQL &= ", tb1.J0115 As tb1_J0115"
        SQL &= ", tb1.J0116 As tb1_J0116"
        SQL &= ", tb1.J0118 As tb1_J0118"
        SQL &= ", tb1.J4061 As tb1_J4061"
        SQL &= ", tb1.J4062 As tb1_J4062"
        SQL &= ", tb1.J4063 As tb1_J4063"
        SQL &= ", tb1.J4071 As tb1_J4071"
        SQL &= ", tb1.J4072 As tb1_J4072"
        SQL &= ", tb1.J4073 As tb1_J4073"
        ' The tb2, tb3 and tb4 groups each select twelve columns, and the loop copies each group
        ' into twelve consecutive slots in the same order.
        SQL &= ", tb2.J0674 As tb2_J0674"
        SQL &= ", tb2.J0675 As tb2_J0675"
        SQL &= ", tb2.J0676 As tb2_J0676"
        SQL &= ", tb2.J0677 As tb2_J0677"
        SQL &= ", tb2.J0678 As tb2_J0678"
        SQL &= ", tb2.J0679 As tb2_J0679"
        SQL &= ", tb2.J0694 As tb2_J0694"
        SQL &= ", tb2.J0695 As tb2_J0695"
        SQL &= ", tb2.J0696 As tb2_J0696"
        SQL &= ", tb2.J0697 As tb2_J0697"
        SQL &= ", tb2.J0698 As tb2_J0698"
        SQL &= ", tb2.J0699 As tb2_J0699"
        SQL &= ", tb3.J0704 As tb3_J0704"
        SQL &= ", tb3.J0705 As tb3_J0705"
        SQL &= ", tb3.J0706 As tb3_J0706"
        SQL &= ", tb3.J0707 As tb3_J0707"
        SQL &= ", tb3.J0708 As tb3_J0708"
        SQL &= ", tb3.J0709 As tb3_J0709"
        SQL &= ", tb3.J0724 As tb3_J0724"
        SQL &= ", tb3.J0725 As tb3_J0725"
        SQL &= ", tb3.J0726 As tb3_J0726"
        SQL &= ", tb3.J0727 As tb3_J0727"
        SQL &= ", tb3.J0728 As tb3_J0728"
        SQL &= ", tb3.J0729 As tb3_J0729"
        SQL &= ", tb4.J0734 As tb4_J0734"
        SQL &= ", tb4.J0735 As tb4_J0735"
        SQL &= ", tb4.J0736 As tb4_J0736"
        SQL &= ", tb4.J0737 As tb4_J0737"
        SQL &= ", tb4.J0738 As tb4_J0738"
        SQL &= ", tb4.J0739 As tb4_J0739"
        SQL &= ", tb4.J0754 As tb4_J0754"
        SQL &= ", tb4.J0755 As tb4_J0755"
        SQL &= ", tb4.J0756 As tb4_J0756"
        SQL &= ", tb4.J0757 As tb4_J0757"
        SQL &= ", tb4.J0758 As tb4_J0758"
        SQL &= ", tb4.J0759 As tb4_J0759"
        ' The sixteen tb5 columns run J4081 to J4088 and then J4091 to J4098, and they map in that
        ' order onto slots 131 to 146.
        SQL &= ", tb5.J4081 As tb5_J4081"
        SQL &= ", tb5.J4082 As tb5_J4082"
        SQL &= ", tb5.J4083 As tb5_J4083"
        SQL &= ", tb5.J4084 As tb5_J4084"
        SQL &= ", tb5.J4085 As tb5_J4085"
        SQL &= ", tb5.J4086 As tb5_J4086"
        SQL &= ", tb5.J4087 As tb5_J4087"
        SQL &= ", tb5.J4088 As tb5_J4088"
        SQL &= ", tb5.J4091 As tb5_J4091"
        SQL &= ", tb5.J4092 As tb5_J4092"
        SQL &= ", tb5.J4093 As tb5_J4093"
        SQL &= ", tb5.J4094 As tb5_J4094"
        SQL &= ", tb5.J4095 As tb5_J4095"
        SQL &= ", tb5.J4096 As tb5_J4096"
        SQL &= ", tb5.J4097 As tb5_J4097"
        SQL &= ", tb5.J4098 As tb5_J4098"
        ' All four joins are inner joins on TCD, HCD and NENDO, so an insurer-year appears only
        ' when every one of the five tables has a row for it; a gap in any one table drops that
        ' insurer-year entirely.
        SQL &= " from JISKT22 As tb1 "
        SQL &= " inner join JISKT222 As tb2 On tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD And tb1.NENDO =  tb2.NENDO"
        SQL &= " inner join JISKT223 As tb3 On tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD And tb1.NENDO =  tb3.NENDO"
        SQL &= " inner join JISKT224 As tb4 On tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD And tb1.NENDO =  tb4.NENDO"
        SQL &= " inner join JISKT225 As tb5 On tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD And tb1.NENDO =  tb5.NENDO"
        ' Both branches share the year range, the prefecture match, the check that HCD exists in
        ' 保険者マスタ, the exclusion of HCD 901 to 914 and the repeated tb5 key match. Only the second
        ' branch adds an equality on HCD. The exclusion list is written out in both branches, so a
        ' change to it has to be made twice.
        If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "") Then
            '共同指示の保険者IDがない時
            SQL &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & "  tb1.TCD=" & ToNumericLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                 & " and " _
                & "  EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and " _
                & "  tb1.NENDO=tb5.NENDO " _
                & "  and " _
                & "  tb1.TCD=tb5.TCD " _
                & "  and  " _
                & "  tb1.HCD=tb5.HCD"
        Else
            '共同指示の保険者IDがある時
            SQL &= " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & "  tb1.TCD=" & ToNumericLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                 & "   and " _
                 & "  tb1.HCD=" & ToNumericLiteral2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                 & " and " _
                & "  EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and " _
                & "  tb1.NENDO=tb5.NENDO " _
                & "  and " _
                & "  tb1.TCD=tb5.TCD " _
                & "  and  " _
                & "  tb1.HCD=tb5.HCD "
        End If

        ' The Catch always rethrows, so this False is never what the caller receives. The method
        ' either reaches the True at the end or leaves with an exception.
        DJOK2221 = False
        Try
            ' The reader returned by dbj.ExecuteSql2 is read forward once. Each Read advances to
            ' the next joined row, and the Finally block disposes the reader whether the loop
            ' completes or not.
            oraReader = dbj.ExecuteSql2(SQL)
            ' With no rows the loop is skipped entirely, OUTCNT stays -1 and the method still
            ' returns True.
            If oraReader.HasRows = True Then

                While oraReader.Read
                    Dim WW_NENDO As Date = oraReader!tb1_NENDO
                    ' The index is advanced before the resize so that the column about to be
                    ' written exists.
                    OUTCNT += 1

                    ' Preserve keeps every earlier record column while adding one more. Each new
                    ' column has all 201 slots, and any slot the assignments below do not set
                    ' stays Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is parsed as a date and printed as a two-digit year, so a value of
                    ' 2018-04-01 gives "18". The parse goes through the value's text in the
                    ' current culture.
                    JISYFDW(0, OUTCNT) = Date.Parse(oraReader!tb1_NENDO).ToString("yy")                                 '年度
                    ' Val reads the leading numeric part and the "00" format pads to two digits,
                    ' so TCD 7 becomes "07" and 13 stays "13".
                    JISYFDW(1, OUTCNT) = Val(oraReader!tb1_TCD).ToString("00")                     '都道府県番号(01～47)1(2)
                    ' The same padding applied to three digits: HCD 5 becomes "005" and 123 stays
                    ' "123".
                    JISYFDW(2, OUTCNT) = Val(oraReader!tb1_HCD).ToString("000")
                    JISYFDW(3, OUTCNT) = "01"
                    ' The creation date is taken from the clock for every row, as yyMMdd, so rows
                    ' written on either side of midnight in one call carry different dates.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")              '作成年月日
                    ' Refer2 is called once per row to fetch DIV from 保険者マスタ for this row's HCD
                    ' and TCD, whose raw values are concatenated into the condition. The result
                    ' passes through Val and the "0" format, so a DIV of 3 becomes "3" and a value
                    ' of 10 or more widens the field.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & oraReader!tb1_HCD & " and TCD=" & oraReader!tb1_TCD)).ToString("0") '保険者の種類　+(6)
                    ' Eighty-four spaces fill this slot as a reserved area of the record.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                                             '予備
                    '-------------------------------------------------------------------
                    JISYFDW(77, OUTCNT) = If(oraReader!tb1_J0091 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0091)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0091)).ToString("000000000000"))
                    ' Every assignment from slot 77 to slot 146 follows one pattern: a sign
                    ' character, "0" for zero or positive and "-" for negative, followed by the
                    ' absolute value padded to twelve digits, 13 characters in total. For example,
                    ' 1234 becomes "0000000001234" and -56 becomes "-000000000056". The format has
                    ' no decimal places, so fractions do not appear. A custom format does not
                    ' truncate, so a 13-digit amount such as 1000000000000 gives the 14-character
                    ' "01000000000000". Slots 77 to 88 take the twelve tb1 J009x and J011x columns
                    ' in SELECT order.
                    JISYFDW(78, OUTCNT) = If(oraReader!tb1_J0092 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0092)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0092)).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(oraReader!tb1_J0094 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0094)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0094)).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(oraReader!tb1_J0095 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0095)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0095)).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(oraReader!tb1_J0096 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0096)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0096)).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(oraReader!tb1_J0098 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0098)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0098)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(oraReader!tb1_J0111 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0111)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0111)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(oraReader!tb1_J0112 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0112)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0112)).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(oraReader!tb1_J0114 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0114)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0114)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(oraReader!tb1_J0115 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0115)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0115)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(oraReader!tb1_J0116 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0116)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0116)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(oraReader!tb1_J0118 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J0118)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J0118)).ToString("000000000000"))
                    ' Slots 89 to 100 take the tb2 columns J0674 to J0679 and then J0694 to J0699.
                    JISYFDW(89, OUTCNT) = If(oraReader!tb2_J0674 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0674)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0674)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(oraReader!tb2_J0675 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0675)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0675)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(oraReader!tb2_J0676 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0676)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0676)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(oraReader!tb2_J0677 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0677)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0677)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(oraReader!tb2_J0678 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0678)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0678)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(oraReader!tb2_J0679 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0679)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0679)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(oraReader!tb2_J0694 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0694)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0694)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(oraReader!tb2_J0695 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0695)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0695)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(oraReader!tb2_J0696 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0696)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0696)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(oraReader!tb2_J0697 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0697)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0697)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(oraReader!tb2_J0698 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0698)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0698)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(oraReader!tb2_J0699 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb2_J0699)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb2_J0699)).ToString("000000000000"))
                    ' Slots 101 to 112 take the tb3 columns J0704 to J0709 and then J0724 to
                    ' J0729.
                    JISYFDW(101, OUTCNT) = If(oraReader!tb3_J0704 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0704)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0704)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(oraReader!tb3_J0705 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0705)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0705)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(oraReader!tb3_J0706 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0706)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0706)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(oraReader!tb3_J0707 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0707)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0707)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(oraReader!tb3_J0708 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0708)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0708)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(oraReader!tb3_J0709 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0709)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0709)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(oraReader!tb3_J0724 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0724)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0724)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(oraReader!tb3_J0725 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0725)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0725)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(oraReader!tb3_J0726 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0726)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0726)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(oraReader!tb3_J0727 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0727)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0727)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(oraReader!tb3_J0728 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0728)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0728)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(oraReader!tb3_J0729 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb3_J0729)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb3_J0729)).ToString("000000000000"))
                    ' Slots 113 to 124 take the tb4 columns J0734 to J0739 and then J0754 to
                    ' J0759.
                    JISYFDW(113, OUTCNT) = If(oraReader!tb4_J0734 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0734)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0734)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(oraReader!tb4_J0735 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0735)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0735)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(oraReader!tb4_J0736 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0736)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0736)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(oraReader!tb4_J0737 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0737)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0737)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(oraReader!tb4_J0738 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0738)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0738)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(oraReader!tb4_J0739 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0739)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0739)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(oraReader!tb4_J0754 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0754)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0754)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(oraReader!tb4_J0755 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0755)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0755)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(oraReader!tb4_J0756 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0756)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0756)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(oraReader!tb4_J0757 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0757)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0757)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(oraReader!tb4_J0758 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0758)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0758)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(oraReader!tb4_J0759 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb4_J0759)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb4_J0759)).ToString("000000000000"))
                    ' Slots 125 to 130 take tb1's J4061 to J4063 and J4071 to J4073. These are
                    ' selected right after tb1's other columns but are placed here, after the tb4
                    ' block, so slot order follows these assignments rather than the SELECT list.
                    JISYFDW(125, OUTCNT) = If(oraReader!tb1_J4061 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J4061)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J4061)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(oraReader!tb1_J4062 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J4062)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J4062)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(oraReader!tb1_J4063 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J4063)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J4063)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(oraReader!tb1_J4071 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J4071)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J4071)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(oraReader!tb1_J4072 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J4072)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J4072)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(oraReader!tb1_J4073 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb1_J4073)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb1_J4073)).ToString("000000000000"))
                    ' Slots 131 to 146 take the sixteen tb5 columns in SELECT order.
                    JISYFDW(131, OUTCNT) = If(oraReader!tb5_J4081 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4081)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4081)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(oraReader!tb5_J4082 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4082)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4082)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(oraReader!tb5_J4083 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4083)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4083)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(oraReader!tb5_J4084 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4084)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4084)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(oraReader!tb5_J4085 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4085)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4085)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(oraReader!tb5_J4086 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4086)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4086)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(oraReader!tb5_J4087 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4087)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4087)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(oraReader!tb5_J4088 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4088)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4088)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(oraReader!tb5_J4091 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4091)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4091)).ToString("000000000000"))
                    JISYFDW(140, OUTCNT) = If(oraReader!tb5_J4092 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4092)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4092)).ToString("000000000000"))
                    JISYFDW(141, OUTCNT) = If(oraReader!tb5_J4093 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4093)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4093)).ToString("000000000000"))
                    JISYFDW(142, OUTCNT) = If(oraReader!tb5_J4094 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4094)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4094)).ToString("000000000000"))
                    JISYFDW(143, OUTCNT) = If(oraReader!tb5_J4095 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4095)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4095)).ToString("000000000000"))
                    JISYFDW(144, OUTCNT) = If(oraReader!tb5_J4096 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4096)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4096)).ToString("000000000000"))
                    JISYFDW(145, OUTCNT) = If(oraReader!tb5_J4097 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4097)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4097)).ToString("000000000000"))
                    ' Slot 146 is the highest slot written; slots 147 to 200 of each record are
                    ' left as Nothing.
                    JISYFDW(146, OUTCNT) = If(oraReader!tb5_J4098 >= 0, "0" & Math.Abs(Decimal.Parse(oraReader!tb5_J4098)).ToString("000000000000"),
                                                                           "-" & Math.Abs(Decimal.Parse(oraReader!tb5_J4098)).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' The original exception is kept as InnerException. Rows copied before the failure
            ' stay in JISYFDW, and OUTCNT still counts them, so a caller that catches this sees a
            ' partial table.
            Throw New Exception("DJOK2221 " & ex.Message, ex)
        Finally
            ' The reader is still Nothing when ExecuteSql2 itself threw, so there is nothing to
            ' dispose in that case.
            If Not oraReader Is Nothing Then
                oraReader.Dispose()
            End If
        End Try

        ' Reached only when the query and every row conversion completed without an exception.
        DJOK2221 = True
    End Function

    ''' <summary>
    ''' Turns a caller-supplied string into canonical integer text that can be placed unquoted in
    ''' the SQL. Anything that is not a whole number fits nowhere in the output and raises an
    ''' exception instead, so only digits and an optional sign reach the statement.
    ''' NumberStyles.Integer allows surrounding whitespace and a leading sign, so " 07" becomes "7"
    ''' and "-3" stays "-3", while "12a" or a value beyond the Long range raises an
    ''' ArgumentException.
    ''' </summary>
    Private Shared Function ToNumericLiteral2(value As String) As String
        Dim n As Long
        ' The invariant culture keeps parsing independent of the machine's regional settings.
        If Not Long.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("DJOK2221 invalid numeric value: " & value)
        End If
        ' Formatting the parsed Long drops leading zeros and whitespace, so the literal sent to
        ' the database is always in plain decimal form, for example "01" becomes "1".
        Return n.ToString(CultureInfo.InvariantCulture)
    End Function

End Class
