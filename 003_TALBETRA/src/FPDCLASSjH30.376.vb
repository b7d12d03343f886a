' Reads rows of JISY07012 for a range of years and one prefecture code, optionally narrowed to one
' insurer, and turns each row into fixed-width text fields. DJOY060122 builds the SQL, runs it
' through dbj.ExecuteSql2, and for every returned row grows JISYFDW by one column indexed by the
' incremented OUTCNT. Neither OUTCNT nor JISYFDW is reset here, so repeated calls keep appending
' after earlier rows. NumericCode checks the prefecture and insurer codes before they are spliced
' unquoted into the WHERE clause. Numbers are written as a sign character plus 12 digits, and
' several text slots are space-padded to 10.
Imports System.Data.Odbc


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' A normal return always gives True, because any failure inside the Try is rethrown wrapped,
    ''' and NumericCode errors are thrown before the Try. The year bounds are placed in quotes for
    ''' BETWEEN, so they are compared against NENDO in whatever form the caller passes them.
    ''' </summary>
    Public Function DJOY060122(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '***  JYOKYOU_FPD（状況調　Ｈ23年度）
        Dim EUC_DR As OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim YMD1 As Date
        ' Every column gets a tb1_ alias, and the loop reads values only by these alias names.
        ' Renaming one here means changing the matching EUC_DR lookup as well.
        SQLSTR = "Select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ", tb1.TCD As tb1_TCD"
        SQLSTR &= ", tb1.HCD As tb1_HCD"
        SQLSTR &= ", tb1.J3021 As tb1_J3021"
        SQLSTR &= ", tb1.J3031 As tb1_J3031"
        SQLSTR &= ", tb1.J300101 As tb1_J300101"
        SQLSTR &= ", tb1.J304101 As tb1_J304101"
        SQLSTR &= ", tb1.J304401 As tb1_J304401"
        SQLSTR &= ", tb1.J304501 As tb1_J304501"
        SQLSTR &= ", tb1.J300102 As tb1_J300102"
        SQLSTR &= ", tb1.J304102 As tb1_J304102"
        SQLSTR &= ", tb1.J304402 As tb1_J304402"
        SQLSTR &= ", tb1.J304502 As tb1_J304502"
        SQLSTR &= ", tb1.J300103 As tb1_J300103"
        SQLSTR &= ", tb1.J304103 As tb1_J304103"
        SQLSTR &= ", tb1.J304403 As tb1_J304403"
        SQLSTR &= ", tb1.J304503 As tb1_J304503"
        SQLSTR &= ", tb1.J300104 As tb1_J300104"
        SQLSTR &= ", tb1.J304104 As tb1_J304104"
        SQLSTR &= ", tb1.J304404 As tb1_J304404"
        SQLSTR &= ", tb1.J304504 As tb1_J304504"
        SQLSTR &= ", tb1.J300105 As tb1_J300105"
        SQLSTR &= ", tb1.J304105 As tb1_J304105"
        SQLSTR &= ", tb1.J304405 As tb1_J304405"
        SQLSTR &= ", tb1.J304505 As tb1_J304505"
        SQLSTR &= ", tb1.J300106 As tb1_J300106"
        SQLSTR &= ", tb1.J304106 As tb1_J304106"
        SQLSTR &= ", tb1.J304406 As tb1_J304406"
        SQLSTR &= ", tb1.J304506 As tb1_J304506"
        SQLSTR &= ", tb1.J300107 As tb1_J300107"
        SQLSTR &= ", tb1.J304107 As tb1_J304107"
        SQLSTR &= ", tb1.J304407 As tb1_J304407"
        SQLSTR &= ", tb1.J304507 As tb1_J304507"
        SQLSTR &= ", tb1.J3191 As tb1_J3191"
        SQLSTR &= ", tb1.J3201 As tb1_J3201"
        SQLSTR &= ", tb1.J3205 As tb1_J3205"
        SQLSTR &= ", tb1.J3211 As tb1_J3211"
        SQLSTR &= ", tb1.J3215 As tb1_J3215"
        SQLSTR &= ", tb1.J5191 As tb1_J5191"
        SQLSTR &= ", tb1.J5211 As tb1_J5211"
        SQLSTR &= ", tb1.J5215 As tb1_J5215"
        SQLSTR &= " from JISY07012 As tb1 "
        ' An empty insurer code selects every insurer of the prefecture, while the Else branch
        ' adds an HCD equality test. Both branches keep the same filters. The insurer must exist
        ' in 保険者マスタ for the same TCD, and its 報告マスタ row must have J_FPD equal to 1; a missing row
        ' makes the subquery NULL and drops it. HCD 901 through 914 are excluded, and DIV must be
        ' 01.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLSTR &= " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & NumericCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
                    & " and" _
                    & "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and" _
                    & "   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and" _
                    & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                    & "  and   tb1.DIV=01"
        Else
            ' NumericCode trims and validates the code before it is concatenated without quotes.
            ' For example, ' 12 ' goes in as 12, while '12a' throws before any query runs.
            SQLSTR &= " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & NumericCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
                    & "   and   tb1.HCD=" & NumericCode(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "" _
                    & " and" _
                    & "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and" _
                    & "   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and" _
                    & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                    & "  and   tb1.DIV=01 "
        End If

        ' Holds False until the jump to EXITY; no path returns it, since a failure leaves by
        ' exception instead.
        DJOY060122 = False
        Try
            ' The reader is disposed in Finally whether the loop completes or throws.
            EUC_DR = dbj.ExecuteSql2(SQLSTR)
            '*** データあり
            If EUC_DR.HasRows Then
                ' Each row becomes one record. With no rows, HasRows is False, nothing is
                ' appended, OUTCNT is unchanged and the method still returns True.
                Do Until Not EUC_DR.Read
                    ' CDate fails on a NENDO value that is not a date, which then surfaces as the
                    ' wrapped exception.
                    YMD1 = CDate(EUC_DR("tb1_NENDO"))
                    '*** テンポラリーデータ作成（転送用データ）
                    OUTCNT = OUTCNT + 1
                    ' Preserve only lets the last dimension change, so the first bound must be 200
                    ' on every ReDim of this grid. Slots this method does not fill (7 to 46, 54 to
                    ' 76, 108 to 200) keep their default value in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '*** データ設定
                    JISYFDW(0, OUTCNT) = Date.Parse(EUC_DR("tb1_NENDO")).ToString("yy")                                         '年度（西暦）
                    ' Val turns the value into a number so the format can zero-pad it. For
                    ' example, TCD 1 becomes 01, and on the next line HCD 5 becomes 005.
                    JISYFDW(1, OUTCNT) = Val(EUC_DR("tb1_TCD")).ToString("00")                                                  '都道府県番号　　　
                    JISYFDW(2, OUTCNT) = Val(EUC_DR("tb1_HCD")).ToString("000")                                                 '保険者番号　　　　
                    JISYFDW(3, OUTCNT) = "02"                                                                                   '左記用紙区分
                    ' This is the run date, not a value from the row, written as six digits of
                    ' year, month and day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                                          '調査対象年月日
                    ' This lookup is keyed on HCD and TCD. Val turns an empty or non-numeric result
                    ' into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & EUC_DR("tb1_HCD") & " and TCD=" & EUC_DR("tb1_TCD"))).ToString("0")                                '保険者区分
                    ' Fixed filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84)                                                             '空白
                    ' This signed layout is used throughout. A non-negative value gets a leading 0
                    ' and a negative one a leading minus, followed by the absolute value in 12
                    ' digits. So 42 gives 0000000000042 and -42 gives -000000000042, 13 characters
                    ' either way.
                    JISYFDW(77, OUTCNT) = If(EUC_DR("tb1_J3021") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3021"))).ToString("000000000000"))                                '３．資格喪失した者に関する調査（再掲）
                    '３．資格喪失した者に関する調査（再掲）
                    JISYFDW(78, OUTCNT) = If(EUC_DR("tb1_J3031") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3031"))).ToString("000000000000"))                                '３．資格喪失した者に関する調査（再掲）
                    '（入院）①世帯数
                    JISYFDW(47, OUTCNT) = If(LenB(EUC_DR("tb1_J300101")) < 10, EUC_DR("tb1_J300101") & New String(CChar(" "), 10 - LenB(EUC_DR("tb1_J300101"))), EUC_DR("tb1_J300101"))
                    ' The preceding 世帯数 slot is padded with spaces up to 10 as measured by LenB,
                    ' so a value of length 3 gets 7 spaces. A value of 10 or more is kept whole,
                    ' not cut.
                    JISYFDW(79, OUTCNT) = If(EUC_DR("tb1_J304101") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304101"))).ToString("000000000000"))
                    ' The value is scaled by 100000 before formatting, so 0.12345 becomes
                    ' 0000000012345. Math.Abs removes the sign and no sign test is made, so the
                    ' first character is always 0.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304401") * 100000)).ToString("000000000000").ToString                            '２．結核医療に関する調査
                    JISYFDW(81, OUTCNT) = If(EUC_DR("tb1_J304501") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304501"))).ToString("000000000000"))
                    '（入院外）①世帯数
                    JISYFDW(48, OUTCNT) = If(LenB(EUC_DR("tb1_J300102")) < 10, EUC_DR("tb1_J300102") & New String(CChar(" "), 10 - LenB(EUC_DR("tb1_J300102"))), EUC_DR("tb1_J300102"))
                    JISYFDW(82, OUTCNT) = If(EUC_DR("tb1_J304102") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304102"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304402") * 100000)).ToString("000000000000").ToString                          '２．結核医療に関する調査
                    JISYFDW(84, OUTCNT) = If(EUC_DR("tb1_J304502") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304502"))).ToString("000000000000"))
                    '（感染症）①世帯数
                    JISYFDW(49, OUTCNT) = If(LenB(EUC_DR("tb1_J300103")) < 10, EUC_DR("tb1_J300103") & New String(CChar(" "), 10 - LenB(EUC_DR("tb1_J300103"))), EUC_DR("tb1_J300103"))
                    JISYFDW(85, OUTCNT) = If(EUC_DR("tb1_J304103") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304103"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304403") * 100000)).ToString("000000000000").ToString                            '２．結核医療に関する調査
                    JISYFDW(87, OUTCNT) = If(EUC_DR("tb1_J304503") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304503"))).ToString("000000000000"))
                    '（結核）①世帯数
                    JISYFDW(50, OUTCNT) = If(LenB(EUC_DR("tb1_J300104")) < 10, EUC_DR("tb1_J300104") & New String(CChar(" "), 10 - LenB(EUC_DR("tb1_J300104"))), EUC_DR("tb1_J300104"))
                    JISYFDW(88, OUTCNT) = If(EUC_DR("tb1_J304104") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304104"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304404") * 100000)).ToString("000000000000").ToString                          '２．結核医療に関する調査
                    JISYFDW(90, OUTCNT) = If(EUC_DR("tb1_J304504") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304504"))).ToString("000000000000"))
                    '（療養）①世帯数
                    JISYFDW(51, OUTCNT) = If(LenB(EUC_DR("tb1_J300105")) < 10, EUC_DR("tb1_J300105") & New String(CChar(" "), 10 - LenB(EUC_DR("tb1_J300105"))), EUC_DR("tb1_J300105"))
                    JISYFDW(91, OUTCNT) = If(EUC_DR("tb1_J304105") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304105"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304405") * 100000)).ToString("000000000000").ToString                           '２．結核医療に関する調査
                    JISYFDW(93, OUTCNT) = If(EUC_DR("tb1_J304505") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304505"))).ToString("000000000000"))
                    '（附加給付）①世帯数
                    JISYFDW(52, OUTCNT) = If(LenB(EUC_DR("tb1_J300106")) < 10, EUC_DR("tb1_J300106") & New String(CChar(" "), 10 - LenB(EUC_DR("tb1_J300106"))), EUC_DR("tb1_J300106"))
                    JISYFDW(94, OUTCNT) = If(EUC_DR("tb1_J304106") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304106"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304406") * 100000)).ToString("000000000000").ToString                         '２．結核医療に関する調査
                    JISYFDW(96, OUTCNT) = If(EUC_DR("tb1_J304506") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304506"))).ToString("000000000000"))
                    '（入院時食事療養）①世帯数
                    JISYFDW(53, OUTCNT) = If(LenB(EUC_DR("tb1_J300107")) < 10, EUC_DR("tb1_J300107") & New String(CChar(" "), 10 - LenB(EUC_DR("tb1_J300107"))), EUC_DR("tb1_J300107"))
                    JISYFDW(97, OUTCNT) = If(EUC_DR("tb1_J304107") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304107"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304407") * 100000)).ToString("000000000000").ToString            '２．結核医療に関する調査
                    JISYFDW(99, OUTCNT) = If(EUC_DR("tb1_J304507") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J304507"))).ToString("000000000000"))
                    '(2)現物給付の状況
                    JISYFDW(100, OUTCNT) = If(EUC_DR("tb1_J3191") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3191"))).ToString("000000000000"))
                    ' Slots 100 through 107 are contiguous and all use the signed 13-character
                    ' layout, without the 100000 scaling.
                    JISYFDW(101, OUTCNT) = If(EUC_DR("tb1_J3201") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3201"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(EUC_DR("tb1_J3205") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3205"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(EUC_DR("tb1_J3211") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3211"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(EUC_DR("tb1_J3215") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J3215"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(EUC_DR("tb1_J5191") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J5191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J5191"))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(EUC_DR("tb1_J5211") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J5211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J5211"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(EUC_DR("tb1_J5215") >= 0, "0" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J5215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EUC_DR("tb1_J5215"))).ToString("000000000000"))

                Loop
            End If
            ' GoTo leaves the Try normally, and Finally disposes the reader before control reaches
            ' EXITY.
            GoTo EXITY
        Catch ex As Exception
            ' Prefixes the method name and keeps the original as InnerException. Errors from
            ' NumericCode arise before the Try and are not wrapped.
            Throw New Exception("DJOY060122 " & ex.Message, ex)
        Finally
            If EUC_DR IsNot Nothing Then
                EUC_DR.Dispose()
            End If

        End Try
EXITY:
        ' Reached only after a normal finish, since the Catch always throws.
        DJOY060122 = True
    End Function

    ''' <summary>
    ''' Accepts only ASCII digits 0 to 9 after trimming, so full-width digits, signs, inner spaces
    ''' and quotes are rejected with ArgumentException. The trimmed string is returned as is,
    ''' keeping any leading zeros, so ' 007 ' returns 007.
    ''' </summary>
    Private Shared Function NumericCode(ByVal value As String) As String
        ' A Nothing argument fails here with NullReferenceException rather than with the
        ' ArgumentException below.
        Dim s As String = value.ToString.Trim()
        ' Empty or all-blank input would leave nothing after the = in the SQL, so it is refused.
        If s = "" Then
            Throw New ArgumentException("Invalid code: " & value)
        End If
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("Invalid code: " & value)
            End If
        Next
        Return s
    End Function

End Class
