' Builds a query on JISY07002 for a range of fiscal years and one prefecture code (optionally one
' insurer), then reads each matching row into a new column of the two-dimensional string array
' JISYFDW, turning every value into fixed-width text. OUTCNT is the running row counter, and it is
' not reset here. Each row increments it and widens the array, so repeated calls append after
' earlier results instead of overwriting them. Amounts become a sign character plus twelve
' zero-padded digits, and service codes are space-padded to ten bytes. The header fields come from
' the row, a lookup in 保険者マスタ and today's date.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Globalization

Partial Public Class FPDCLASSjH30
	
    '    クラス名          FPDCLASSjH30
    '
    '　処理概要　：　介護給付費実態調査ファイル出力（予防給付）
    '
    '　戻り値　　：　 True           = 正常終了
	
    Public Function DJOY060034(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '************************************************************************************************
        '* SQL文作成
        '************************************************************************************************
        Dim DR As OdbcDataReader = Nothing
        ' SQLw accumulates the query text. The tb1_ aliases given to each column are the exact
        ' names the read loop passes to DR.Item, so renaming a column means changing both places.
        Dim SQLw As String = ""
        Dim ＦＰＤ As Date
        SQLw = "Select "
        SQLw = SQLw & " tb1.NENDO" & " As tb1_NENDO"
        SQLw = SQLw & ", tb1.TCD" & " As tb1_TCD"
        SQLw = SQLw & ", tb1.HCD" & " As tb1_HCD"

        ' Columns come in groups of four per service, J4001nn, J4041nn, J4044nn and J4045nn, where
        ' nn runs 01 to 09. Each group feeds one code field and three numeric fields in the loop.
        SQLw = SQLw & ", tb1.J4021" & " As tb1_J4021"
        SQLw = SQLw & ", tb1.J4031" & " As tb1_J4031"
        SQLw = SQLw & ", tb1.J400101" & " As tb1_J400101"
        SQLw = SQLw & ", tb1.J404101" & " As tb1_J404101"
        SQLw = SQLw & ", tb1.J404401" & " As tb1_J404401"
        SQLw = SQLw & ", tb1.J404501" & " As tb1_J404501"
        SQLw = SQLw & ", tb1.J400102" & " As tb1_J400102"
        SQLw = SQLw & ", tb1.J404102" & " As tb1_J404102"
        SQLw = SQLw & ", tb1.J404402" & " As tb1_J404402"
        SQLw = SQLw & ", tb1.J404502" & " As tb1_J404502"
        SQLw = SQLw & ", tb1.J400103" & " As tb1_J400103"
        SQLw = SQLw & ", tb1.J404103" & " As tb1_J404103"
        SQLw = SQLw & ", tb1.J404403" & " As tb1_J404403"
        SQLw = SQLw & ", tb1.J404503" & " As tb1_J404503"
        SQLw = SQLw & ", tb1.J400104" & " As tb1_J400104"
        SQLw = SQLw & ", tb1.J404104" & " As tb1_J404104"
        SQLw = SQLw & ", tb1.J404404" & " As tb1_J404404"
        SQLw = SQLw & ", tb1.J404504" & " As tb1_J404504"
        SQLw = SQLw & ", tb1.J400105" & " As tb1_J400105"
        SQLw = SQLw & ", tb1.J404105" & " As tb1_J404105"
        SQLw = SQLw & ", tb1.J404405" & " As tb1_J404405"
        SQLw = SQLw & ", tb1.J404505" & " As tb1_J404505"
        SQLw = SQLw & ", tb1.J400106" & " As tb1_J400106"
        SQLw = SQLw & ", tb1.J404106" & " As tb1_J404106"
        SQLw = SQLw & ", tb1.J404406" & " As tb1_J404406"
        SQLw = SQLw & ", tb1.J404506" & " As tb1_J404506"
        SQLw = SQLw & ", tb1.J400107" & " As tb1_J400107"
        SQLw = SQLw & ", tb1.J404107" & " As tb1_J404107"
        SQLw = SQLw & ", tb1.J404407" & " As tb1_J404407"
        SQLw = SQLw & ", tb1.J404507" & " As tb1_J404507"
        SQLw = SQLw & ", tb1.J400108" & " As tb1_J400108"
        SQLw = SQLw & ", tb1.J404108" & " As tb1_J404108"
        SQLw = SQLw & ", tb1.J404408" & " As tb1_J404408"
        SQLw = SQLw & ", tb1.J404508" & " As tb1_J404508"
        SQLw = SQLw & ", tb1.J400109" & " As tb1_J400109"
        SQLw = SQLw & ", tb1.J404109" & " As tb1_J404109"
        SQLw = SQLw & ", tb1.J404409" & " As tb1_J404409"
        SQLw = SQLw & ", tb1.J404509" & " As tb1_J404509"

        SQLw = SQLw & ", tb1.J4191" & " As tb1_J4191"
        SQLw = SQLw & ", tb1.J4201" & " As tb1_J4201"
        SQLw = SQLw & ", tb1.J4205" & " As tb1_J4205"
        SQLw = SQLw & ", tb1.J4211" & " As tb1_J4211"
        SQLw = SQLw & ", tb1.J4215" & " As tb1_J4215"
        SQLw = SQLw & ", tb1.J5191" & " As tb1_J5191"
        SQLw = SQLw & ", tb1.J5211" & " As tb1_J5211"
        SQLw = SQLw & ", tb1.J5215" & " As tb1_J5215"

        ' The alias tb1 is also what the correlated subqueries below refer to.
        SQLw = SQLw & " from JISY07002 As tb1 "

        ' Both branches build the same filter, except that a non-empty insurer number adds
        ' tb1.HCD=...; an empty string selects every insurer of the prefecture that passes the
        ' remaining conditions.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' 保険者番号の指定無しの場合

            SQLw = SQLw & " where "
            ' BETWEEN includes both end years, so equal start and end values select a single year.
            SQLw = SQLw & " tb1.NENDO between '" & SqlTextLiteral(g開始年度) & "' and '" & SqlTextLiteral(g終了年度) & "'"
            ' The prefecture number is parsed here, before the Try block, so bad input (for
            ' example a letter) raises a FormatException that reaches the caller without the
            ' method-name prefix. " 07" becomes 7.
            SQLw = SQLw & "  " & " and " & "  tb1.TCD=" & SqlNumberLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' A row is kept only when 保険者マスタ holds the same HCD/TCD pair and 報告マスタ gives J_FPD=1
            ' for it. A missing 報告マスタ row yields NULL, which fails the =1 test and drops the row.
            ' Insurer codes 901 through 914 are then excluded.
            SQLw = SQLw & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "

            ' FPD集計をするデータか判定
            SQLw = SQLw & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1"

            ' FPD集計で除外する保険者か判定（除外する保険者=True）
            SQLw = SQLw & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
            ' Only rows with DIV equal to 2 are read, and the other branch applies the same
            ' condition.
            SQLw = SQLw & "  " & " and " & "  tb1.DIV=02"

        Else
            ' 保険者番号の指定がある場合

            SQLw = SQLw & " where "
            SQLw = SQLw & " tb1.NENDO between '" & SqlTextLiteral(g開始年度) & "' and '" & SqlTextLiteral(g終了年度) & "'"
            SQLw = SQLw & "  " & " and " & "  tb1.TCD=" & SqlNumberLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' The insurer number goes through the same integer parsing, so "013" is compared as
            ' 13.
            SQLw = SQLw & "  " & " and " & "  tb1.HCD=" & SqlNumberLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            SQLw = SQLw & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "

            ' FPD集計をするデータか判定
            SQLw = SQLw & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1"

            ' FPD集計で除外する保険者か判定（除外する保険者=True）
            SQLw = SQLw & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
            SQLw = SQLw & "  " & " and " & "  tb1.DIV=02 "

        End If

        ' The result is False before the query runs. However, an exception in the Try is rethrown
        ' rather than returned, so a caller receives either True or an exception.
        DJOY060034 = False

        '************************************************************************************************
        '* SQL文実行
        '************************************************************************************************
        Try
            DR = dbj.ExecuteSql2(SQLw)
            If DR.HasRows() Then
                Do While DR.Read
                    ＦＰＤ = CDate(DR.Item("tb1_NENDO"))
                    ' The counter is raised before the resize, so each new row sits at index
                    ' OUTCNT. Starting from 0, the first row lands at index 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why rows run along
                    ' the second index while the 201 field slots (0 to 200) form the fixed first
                    ' dimension.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is parsed as a date and only the last two digits of its year are kept.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(DR.Item("tb1_NENDO")).ToString("yy")
                    ' Val followed by a zero-padded format makes TCD 7 into "07" and HCD 13 into
                    ' "013". A value with more digits than the pattern keeps all its digits.
                    JISYFDW(1, OUTCNT) = Val(DR.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(DR.Item("tb1_HCD")).ToString("000")
                    ' Field 3 is the constant "04". Field 4 holds the run date as yyMMdd, not a
                    ' date taken from the data.
                    JISYFDW(3, OUTCNT) = "04"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")

                    ' The division is looked up per row using the row's own HCD and TCD. Val turns
                    ' an empty or non-numeric result into 0, giving "0", and the "0" format adds
                    ' no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR.Item("tb1_HCD") & " and TCD=" & DR.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is filler made of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    '介護保険サービス提供月　件数（合計）
                    JISYFDW(77, OUTCNT) = If(DR.Item("tb1_J4021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J4021"))).ToString("000000000000")
                    ' Signed fields are a sign character followed by the absolute value in twelve
                    ' digits. 345 becomes "0000000000345", and -345 becomes "-000000000345", both
                    ' 13 characters. The format rounds any fraction to a whole number.
                    JISYFDW(78, OUTCNT) = If(DR.Item("tb1_J4031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J4031"))).ToString("000000000000")

                    '介護サービス
                    'サービス種類コード　介護予防訪問介護
                    JISYFDW(47, OUTCNT) = If(modString.LenB(DR.Item("tb1_J400101")) < 10, DR.Item("tb1_J400101") & New String(" ", 10 - modString.LenB(DR.Item("tb1_J400101"))), DR.Item("tb1_J400101"))
                    ' The code field assigned just before is right-padded with spaces up to 10
                    ' bytes as counted by modString.LenB. A code already 10 bytes or longer is
                    ' copied unchanged.
                    JISYFDW(79, OUTCNT) = If(DR.Item("tb1_J404101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404101"))).ToString("000000000000")
                    ' This value is multiplied by 100000 and always prefixed with "0", with its
                    ' absolute value written, so 1.5 becomes 150000 and then "0000000150000".
                    ' Digits beyond the fifth decimal place are rounded away by the format.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J404401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(81, OUTCNT) = If(DR.Item("tb1_J404501") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404501"))).ToString("000000000000")
                    '介護予防訪問入浴介護
                    JISYFDW(48, OUTCNT) = If(modString.LenB(DR.Item("tb1_J400102")) < 10, DR.Item("tb1_J400102") & New String(" ", 10 - modString.LenB(DR.Item("tb1_J400102"))), DR.Item("tb1_J400102"))
                    ' The same three-field pattern repeats for each service: service n writes its
                    ' code to index 46+n and its numbers to indexes 76+3n through 78+3n. For
                    ' service 2 that means 48 and 82 to 84; for service 9 it means 55 and 103 to
                    ' 105.
                    JISYFDW(82, OUTCNT) = If(DR.Item("tb1_J404102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404102"))).ToString("000000000000")
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J404402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(DR.Item("tb1_J404502") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404502"))).ToString("000000000000")
                    '介護予防訪問看護
                    JISYFDW(49, OUTCNT) = If(modString.LenB(DR.Item("tb1_J400103")) < 10, DR.Item("tb1_J400103") & New String(" ", 10 - modString.LenB(DR.Item("tb1_J400103"))), DR.Item("tb1_J400103"))
                    JISYFDW(85, OUTCNT) = If(DR.Item("tb1_J404103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404103"))).ToString("000000000000")
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J404403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(DR.Item("tb1_J404503") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404503"))).ToString("000000000000")
                    '介護予防訪問リハビリテーション
                    JISYFDW(50, OUTCNT) = If(modString.LenB(DR.Item("tb1_J400104")) < 10, DR.Item("tb1_J400104") & New String(" ", 10 - modString.LenB(DR.Item("tb1_J400104"))), DR.Item("tb1_J400104"))
                    JISYFDW(88, OUTCNT) = If(DR.Item("tb1_J404104") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404104"))).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J404404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(DR.Item("tb1_J404504") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404504"))).ToString("000000000000")
                    '介護予防居宅療養管理指導
                    JISYFDW(51, OUTCNT) = If(modString.LenB(DR.Item("tb1_J400105")) < 10, DR.Item("tb1_J400105") & New String(" ", 10 - modString.LenB(DR.Item("tb1_J400105"))), DR.Item("tb1_J400105"))
                    JISYFDW(91, OUTCNT) = If(DR.Item("tb1_J404105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404105"))).ToString("000000000000")
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J404405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(DR.Item("tb1_J404505") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404505"))).ToString("000000000000")
                    '介護予防通所介護
                    JISYFDW(52, OUTCNT) = If(modString.LenB(DR.Item("tb1_J400106")) < 10, DR.Item("tb1_J400106") & New String(" ", 10 - modString.LenB(DR.Item("tb1_J400106"))), DR.Item("tb1_J400106"))
                    JISYFDW(94, OUTCNT) = If(DR.Item("tb1_J404106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404106"))).ToString("000000000000")
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J404406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(DR.Item("tb1_J404506") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404506"))).ToString("000000000000")

                    '介護予防通所リハビリテーション
                    JISYFDW(53, OUTCNT) = If(modString.LenB(DR.Item("tb1_J400107")) < 10, DR.Item("tb1_J400107") & New String(" ", 10 - modString.LenB(DR.Item("tb1_J400107"))), DR.Item("tb1_J400107"))
                    JISYFDW(97, OUTCNT) = If(DR.Item("tb1_J404107") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404107"))).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J404407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(DR.Item("tb1_J404507") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404507"))).ToString("000000000000")
                    '介護予防短期入所生活介護
                    JISYFDW(54, OUTCNT) = If(modString.LenB(DR.Item("tb1_J400108")) < 10, DR.Item("tb1_J400108") & New String(" ", 10 - modString.LenB(DR.Item("tb1_J400108"))), DR.Item("tb1_J400108"))
                    JISYFDW(100, OUTCNT) = If(DR.Item("tb1_J404108") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404108"))).ToString("000000000000")
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J404408") * 100000)).ToString("000000000000").ToString
                    JISYFDW(102, OUTCNT) = If(DR.Item("tb1_J404508") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404508"))).ToString("000000000000")

                    '介護予防短期入所療養介護（老健）
                    JISYFDW(55, OUTCNT) = If(modString.LenB(DR.Item("tb1_J400109")) < 10, DR.Item("tb1_J400109") & New String(" ", 10 - modString.LenB(DR.Item("tb1_J400109"))), DR.Item("tb1_J400109"))
                    JISYFDW(103, OUTCNT) = If(DR.Item("tb1_J404109") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404109"))).ToString("000000000000")
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J404409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(105, OUTCNT) = If(DR.Item("tb1_J404509") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J404509"))).ToString("000000000000")

                    '介護療養
                    '小計　単位数
                    JISYFDW(106, OUTCNT) = If(DR.Item("tb1_J4191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J4191"))).ToString("000000000000")
                    ' Fields 106 to 113 take the J4191 through J5215 totals in query order, using
                    ' the same signed 13-character format.
                    JISYFDW(107, OUTCNT) = If(DR.Item("tb1_J4201") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J4201"))).ToString("000000000000")
                    JISYFDW(108, OUTCNT) = If(DR.Item("tb1_J4205") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J4205"))).ToString("000000000000")
                    JISYFDW(109, OUTCNT) = If(DR.Item("tb1_J4211") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J4211"))).ToString("000000000000")
                    JISYFDW(110, OUTCNT) = If(DR.Item("tb1_J4215") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J4215"))).ToString("000000000000")
                    JISYFDW(111, OUTCNT) = If(DR.Item("tb1_J5191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J5191"))).ToString("000000000000")
                    JISYFDW(112, OUTCNT) = If(DR.Item("tb1_J5211") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J5211"))).ToString("000000000000")
                    JISYFDW(113, OUTCNT) = If(DR.Item("tb1_J5215") >= 0, "0", "-") & Math.Abs(Decimal.Parse(DR.Item("tb1_J5215"))).ToString("000000000000")
                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException. Finally still runs before the new exception leaves the method.
            Throw New Exception("DJOY060034 " & ex.Message, ex)
        Finally
            ' DR remains Nothing if ExecuteSql2 throws, and this check keeps Finally from failing
            ' on it.
            If DR Is Nothing = False Then
                DR.Dispose()
            End If
        End Try

        ' True is also returned when no rows matched. In that case OUTCNT and JISYFDW are left as
        ' they were.
        DJOY060034 = True
    End Function

    ''' <summary>
    ''' Parses the trimmed text as a 64-bit integer with invariant culture. NumberStyles.Integer
    ''' accepts only digits with an optional leading sign and surrounding whitespace. The canonical
    ''' form is returned, so "007" becomes "7". A decimal point or letters throw FormatException,
    ''' values outside the Long range throw OverflowException, and Nothing fails at Trim. The
    ''' returned text contains only digits and an optional minus sign.
    ''' </summary>
    Private Shared Function SqlNumberLiteral(ByVal value As String) As String
        Return Long.Parse(value.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
