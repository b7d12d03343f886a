' Reads yearly report figures from table JISY07032 for a range of years and one prefecture,
' optionally narrowed to one insurer, and adds one row of fixed-width text fields per record to
' the two-dimensional string array JISYFDW. The query is built as text and run through
' dbj.ExecuteSql2. Each row read is turned into padded strings: header codes in slots 0 to 6,
' space-padded text in 47 to 49, and signed zero-padded numbers in 67 to 69 and 77 to 114. OUTCNT
' counts the rows written and is only ever increased here, so a second call adds rows after the
' earlier ones instead of replacing them. Option Strict Off lets the raw column objects be
' compared with 0 and handed to Decimal.Parse without explicit conversions.
Option Strict Off
Option Explicit On


Imports System.DateTime
Imports System.Data.Odbc
Imports System.Math
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Text.UTF8Encoding

Partial Public Class FPDCLASSjH30

'共通


    '機能：帳票を印刷するArray作成
    '
    '引数：g開始年度
    'g終了年度
    'gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    'gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    '
    '戻値：True False
    '
    Public Function DJOY060324(ByVal g開始年度 As String, _
                               ByVal g終了年度 As String, _
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                               ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader is declared outside the Try so that the Finally block can dispose it even
        ' when the query or a conversion fails.
        Dim RS As OdbcDataReader = Nothing

        Dim strSQL As String = ""

        strSQL = ""

        ' Every column gets a tb1_ alias, and the loop below reads each value by that alias, so a
        ' column added here must be read under the same alias.
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J300105 As tb1_J300105"
        strSQL &= ", tb1.J304105 As tb1_J304105"
        strSQL &= ", tb1.J304205 As tb1_J304205"
        strSQL &= ", tb1.J304405 As tb1_J304405"
        strSQL &= ", tb1.J304505 As tb1_J304505"
        strSQL &= ", tb1.J304705 As tb1_J304705"
        strSQL &= ", tb1.J304805 As tb1_J304805"
        strSQL &= ", tb1.J300106 As tb1_J300106"
        strSQL &= ", tb1.J304106 As tb1_J304106"
        strSQL &= ", tb1.J304206 As tb1_J304206"
        strSQL &= ", tb1.J304406 As tb1_J304406"
        strSQL &= ", tb1.J304506 As tb1_J304506"
        strSQL &= ", tb1.J304706 As tb1_J304706"
        strSQL &= ", tb1.J304806 As tb1_J304806"
        strSQL &= ", tb1.J300107 As tb1_J300107"
        strSQL &= ", tb1.J304107 As tb1_J304107"
        strSQL &= ", tb1.J304207 As tb1_J304207"
        strSQL &= ", tb1.J304407 As tb1_J304407"
        strSQL &= ", tb1.J304507 As tb1_J304507"
        strSQL &= ", tb1.J304707 As tb1_J304707"
        strSQL &= ", tb1.J304807 As tb1_J304807"
        strSQL &= ", tb1.J3191 As tb1_J3191"
        strSQL &= ", tb1.J3201 As tb1_J3201"
        strSQL &= ", tb1.J3202 As tb1_J3202"
        strSQL &= ", tb1.J3205 As tb1_J3205"
        strSQL &= ", tb1.J3207 As tb1_J3207"
        strSQL &= ", tb1.J3208 As tb1_J3208"
        strSQL &= ", tb1.J3211 As tb1_J3211"
        strSQL &= ", tb1.J3212 As tb1_J3212"
        strSQL &= ", tb1.J3215 As tb1_J3215"
        strSQL &= ", tb1.J3217 As tb1_J3217"
        strSQL &= ", tb1.J3218 As tb1_J3218"
        strSQL &= ", tb1.J4212 As tb1_J4212"
        strSQL &= ", tb1.J4217 As tb1_J4217"
        strSQL &= ", tb1.J4218 As tb1_J4218"
        strSQL &= ", tb1.J5191 As tb1_J5191"
        strSQL &= ", tb1.J5211 As tb1_J5211"
        strSQL &= ", tb1.J5212 As tb1_J5212"
        strSQL &= ", tb1.J5213 As tb1_J5213"
        strSQL &= ", tb1.J5215 As tb1_J5215"
        strSQL &= ", tb1.J5217 As tb1_J5217"
        strSQL &= ", tb1.J5218 As tb1_J5218"
        strSQL &= ", tb1.J5219 As tb1_J5219"
        strSQL &= ", tb1.J5220 As tb1_J5220"
        strSQL &= " from JISY07032 As tb1 "

        strSQL &= " where "
        ' An empty insurer number selects every insurer in the prefecture. Any other value adds an
        ' HCD filter; apart from that, the two branches build the same conditions.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year values are doubled so that a quote stays inside the SQL
            ' string literal instead of ending it. BETWEEN makes the range inclusive at both ends.
            strSQL &= " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQL &= "  and  "
            ' Only the leading numeric part of the prefecture number reaches the SQL through Val.
            ' Both "13" and "13x" give TCD=13, and an empty or non-numeric value gives TCD=0.
            strSQL &= " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            strSQL &= "and  "
            ' A record is kept only when its insurer and prefecture pair also exists in the
            ' insurer master.
            strSQL &= " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strSQL &= " "
            strSQL &= "and  "
            ' The scalar subquery must yield 1. When the report master has no row for the pair,
            ' the subquery is NULL, the comparison is not true, and the record is dropped.
            strSQL &= " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 "
            strSQL &= "and "
            ' Insurer codes 901 through 914 are excluded one by one and compared as text, while
            ' the insurer filter in the other branch compares HCD with a number.
            strSQL &= " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            strSQL &= "  and  "
            strSQL &= " tb1.DIV=01"
        Else
            strSQL &= " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQL &= "  and  "
            strSQL &= " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            strSQL &= "  and  "
            ' Val is applied as for the prefecture, so an insurer value such as "012" becomes
            ' HCD=12 in the SQL text.
            strSQL &= " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " "
            strSQL &= "and  "
            strSQL &= " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strSQL &= " "
            strSQL &= "and  "
            strSQL &= " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 "
            strSQL &= "and "
            strSQL &= " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            strSQL &= "  and  "
            strSQL &= " tb1.DIV=01 "
        End If

        ' The result starts as False. The method then either reaches the True assignment at the
        ' end or leaves through the rethrow, so a caller sees True or an exception.
        DJOY060324 = False

        Try
            ' The reader is consumed forward only, one row at a time, in whatever order the
            ' database returns, since the query has no ORDER BY.
            RS = dbj.ExecuteSql2(strSQL)

            ' With no matching rows, JISYFDW and OUTCNT are left as they were.
            If RS.HasRows = True Then

                Do While RS.Read() = True
                    Dim lngNENDO As Date = RS.Item("tb1_NENDO")

                    ' OUTCNT is raised before the row is written, so the new row goes one above
                    ' the incoming count. With OUTCNT at 0, the first row lands at index 1, and
                    ' index 0 is never filled here.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only grow the last dimension, which is why the row number
                    ' is the second index and the field slot is the first. Slots 0 to 200 exist
                    ' for every row, and slots not assigned below stay Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed as a date and only its two-digit year is kept, so a year
                    ' ending in 23 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS.Item("tb1_NENDO")).ToString("yy") '年度
                    ' The prefecture and insurer codes are zero-padded to two and three digits, so
                    ' TCD 1 gives "01" and HCD 7 gives "007". Longer values are not cut.
                    JISYFDW(1, OUTCNT) = Val(RS.Item("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(RS.Item("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "04" '特定健診法定報告
                    ' The creation date comes from the machine clock as six digits (two each for
                    ' year, month and day), not from the table.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") 'データ作成日-システム日付

                    ' The lookup key is the insurer and prefecture code. Val turns an empty or non-numeric
                    ' result into "0", and the format "0" does not cut values of more than one
                    ' digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS.Item("tb1_HCD") & " and TCD=" & RS.Item("tb1_TCD"))).ToString("0")

                    ' Slot 6 is filled with a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)    '予備

                    ' Text values are padded on the right. When LenB of the value is below 10, 10
                    ' minus that LenB spaces are appended; otherwise the value is stored
                    ' unchanged, so longer values are not shortened. Slots 48 and 49 use the same
                    ' rule.
                    JISYFDW(47, OUTCNT) = If(LenB(RS.Item("tb1_J300105")) < 10, RS.Item("tb1_J300105") & New String(" ", 10 - LenB(RS.Item("tb1_J300105"))), RS.Item("tb1_J300105"))
                    ' Signed fields are 13 characters: a sign position ("0" for zero or positive,
                    ' "-" for negative) followed by the absolute value in 12 zero-padded digits.
                    ' For example, 345 becomes "0000000000345" and -345 becomes "-000000000345".
                    ' The Decimal format rounds any fraction to a whole number.
                    JISYFDW(77, OUTCNT) = If(RS.Item("tb1_J304105") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304105"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304105"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(RS.Item("tb1_J304205") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304205"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304205"))).ToString("000000000000"))
                    ' This value is multiplied by 100000 before formatting, so five decimal places
                    ' become whole digits: 0.12345 gives "0000000012345". The sign position is
                    ' always "0" and only the absolute value is kept, as in slots 85 and 91.
                    JISYFDW(79, OUTCNT) = "0" & Abs(Decimal.Parse(RS.Item("tb1_J304405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(80, OUTCNT) = If(RS.Item("tb1_J304505") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304505"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304505"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS.Item("tb1_J304705") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304705"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304705"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(RS.Item("tb1_J304805") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304805"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304805"))).ToString("000000000000"))

                    ' The columns ending in 06 repeat the first group's layout into slots 48 and
                    ' 83 to 88. The columns ending in 07 below do the same into slots 49 and 89 to
                    ' 94.
                    JISYFDW(48, OUTCNT) = If(LenB(RS.Item("tb1_J300106")) < 10, RS.Item("tb1_J300106") & New String(" ", 10 - LenB(RS.Item("tb1_J300106"))), RS.Item("tb1_J300106"))
                    JISYFDW(83, OUTCNT) = If(RS.Item("tb1_J304106") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304106"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304106"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(RS.Item("tb1_J304206") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304206"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304206"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = "0" & Abs(Decimal.Parse(RS.Item("tb1_J304406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(86, OUTCNT) = If(RS.Item("tb1_J304506") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304506"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304506"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(RS.Item("tb1_J304706") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304706"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304706"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(RS.Item("tb1_J304806") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304806"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304806"))).ToString("000000000000"))

                    JISYFDW(49, OUTCNT) = If(LenB(RS.Item("tb1_J300107")) < 10, RS.Item("tb1_J300107") & New String(" ", 10 - LenB(RS.Item("tb1_J300107"))), RS.Item("tb1_J300107"))
                    JISYFDW(89, OUTCNT) = If(RS.Item("tb1_J304107") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304107"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304107"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(RS.Item("tb1_J304207") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304207"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304207"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = "0" & Abs(Decimal.Parse(RS.Item("tb1_J304407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(92, OUTCNT) = If(RS.Item("tb1_J304507") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304507"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304507"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(RS.Item("tb1_J304707") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304707"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304707"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(RS.Item("tb1_J304807") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J304807"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J304807"))).ToString("000000000000"))

                    ' The remaining single values fill slots 95 to 114 in select order with the
                    ' same 13-character signed layout, except the three scaled values placed in
                    ' slots 67 to 69.
                    JISYFDW(95, OUTCNT) = If(RS.Item("tb1_J3191") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J3191"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J3191"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(RS.Item("tb1_J3201") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J3201"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J3201"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(RS.Item("tb1_J3202") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J3202"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J3202"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(RS.Item("tb1_J3205") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J3205"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J3205"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(RS.Item("tb1_J3207") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J3207"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J3207"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(RS.Item("tb1_J3208") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J3208"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J3208"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(RS.Item("tb1_J3211") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J3211"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J3211"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(RS.Item("tb1_J3212") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J3212"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J3212"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(RS.Item("tb1_J3215") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J3215"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J3215"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(RS.Item("tb1_J3217") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J3217"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J3217"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(RS.Item("tb1_J3218") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J3218"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J3218"))).ToString("000000000000"))

                    JISYFDW(106, OUTCNT) = If(RS.Item("tb1_J4212") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J4212"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J4212"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(RS.Item("tb1_J4217") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J4217"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J4217"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(RS.Item("tb1_J4218") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J4218"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J4218"))).ToString("000000000000"))

                    JISYFDW(109, OUTCNT) = If(RS.Item("tb1_J5191") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J5191"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J5191"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(RS.Item("tb1_J5211") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J5211"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J5211"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(RS.Item("tb1_J5212") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J5212"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J5212"))).ToString("000000000000"))
                    ' This value is multiplied by 1000 and written with 10 digits after the sign,
                    ' 11 characters in all. For example, 12.3456 becomes 12345.6, which rounds to
                    ' 12346 and is stored as "00000012346". Slots 68 and 69 follow the same rule.
                    JISYFDW(67, OUTCNT) = If(RS.Item("tb1_J5213") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J5213") * 1000)).ToString("0000000000").ToString, "-" & Abs(Decimal.Parse(RS.Item("tb1_J5213") * 1000)).ToString("0000000000").ToString)
                    JISYFDW(112, OUTCNT) = If(RS.Item("tb1_J5215") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J5215"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J5215"))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(RS.Item("tb1_J5217") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J5217"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J5217"))).ToString("000000000000"))
                    JISYFDW(68, OUTCNT) = If(RS.Item("tb1_J5218") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J5218") * 1000)).ToString("0000000000").ToString, "-" & Abs(Decimal.Parse(RS.Item("tb1_J5218") * 1000)).ToString("0000000000").ToString)
                    JISYFDW(114, OUTCNT) = If(RS.Item("tb1_J5219") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J5219"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS.Item("tb1_J5219"))).ToString("000000000000"))
                    JISYFDW(69, OUTCNT) = If(RS.Item("tb1_J5220") >= 0, "0" & Abs(Decimal.Parse(RS.Item("tb1_J5220") * 1000)).ToString("0000000000").ToString, "-" & Abs(Decimal.Parse(RS.Item("tb1_J5220") * 1000)).ToString("0000000000").ToString)

                Loop
            End If

        Catch ex As Exception
            ' Any error from the query, a read or a conversion is wrapped with the method name in
            ' front of its message, and the original is kept as the inner exception. Rows added
            ' before the failure stay in JISYFDW and are counted in OUTCNT.
            Throw New Exception("DJOY060324 " & ex.Message, ex)
        Finally
            ' The reader is released on both success and failure, before the method returns or the
            ' exception leaves it.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        ' Reached only when no exception occurred, including when no rows matched.
        DJOY060324 = True

    End Function

End Class
