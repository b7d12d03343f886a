' Reads yearly rows from JISY07002 for one prefecture code, and optionally one insurer code, and
' appends each row to the shared two-dimensional array JISYFDW as fixed-width text fields. The
' single method builds the SQL, runs it through dbj.ExecuteSql2, and for each row advances the
' shared counter OUTCNT, grows the last dimension of JISYFDW to that count, and fills indices 0–6,
' 47–50 and 77–118 of that row. OUTCNT is not reset here, so rows land after whatever earlier
' calls already wrote, and repeated calls add to the same array.
Imports System
Imports System.Data.Odbc
Imports System.Web.UI.WebControls


Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Year bounds are compared as quoted text with single quotes doubled. The prefecture and
    ''' insurer codes pass through Val before they go into the SQL, so "013" is sent as 13 and text
    ''' with no leading digits is sent as 0.
    ''' </summary>
    Public Function DJOY060025(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SR As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Every column gets a tb1_ alias, and the reader loop looks fields up by these alias
        ' names, so a column added here needs the same alias there.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J304105 As tb1_J304105"
        strSQL += ", tb1.J304205 As tb1_J304205"
        strSQL += ", tb1.J304405 As tb1_J304405"
        strSQL += ", tb1.J304505 As tb1_J304505"
        strSQL += ", tb1.J304705 As tb1_J304705"
        strSQL += ", tb1.J304805 As tb1_J304805"
        strSQL += ", tb1.J300106 As tb1_J300106"
        strSQL += ", tb1.J304106 As tb1_J304106"
        strSQL += ", tb1.J304206 As tb1_J304206"
        strSQL += ", tb1.J304406 As tb1_J304406"
        strSQL += ", tb1.J304506 As tb1_J304506"
        strSQL += ", tb1.J304706 As tb1_J304706"
        strSQL += ", tb1.J304806 As tb1_J304806"
        strSQL += ", tb1.J300107 As tb1_J300107"
        strSQL += ", tb1.J304107 As tb1_J304107"
        strSQL += ", tb1.J304207 As tb1_J304207"
        strSQL += ", tb1.J304407 As tb1_J304407"
        strSQL += ", tb1.J304507 As tb1_J304507"
        strSQL += ", tb1.J304707 As tb1_J304707"
        strSQL += ", tb1.J304807 As tb1_J304807"
        strSQL += ", tb1.J300108 As tb1_J300108"
        strSQL += ", tb1.J304108 As tb1_J304108"
        strSQL += ", tb1.J304208 As tb1_J304208"
        strSQL += ", tb1.J304408 As tb1_J304408"
        strSQL += ", tb1.J304508 As tb1_J304508"
        strSQL += ", tb1.J304708 As tb1_J304708"
        strSQL += ", tb1.J304808 As tb1_J304808"
        strSQL += ", tb1.J300109 As tb1_J300109"
        strSQL += ", tb1.J304109 As tb1_J304109"
        strSQL += ", tb1.J304209 As tb1_J304209"
        strSQL += ", tb1.J304409 As tb1_J304409"
        strSQL += ", tb1.J304509 As tb1_J304509"
        strSQL += ", tb1.J304709 As tb1_J304709"
        strSQL += ", tb1.J304809 As tb1_J304809"
        strSQL += ", tb1.J3191 As tb1_J3191"
        strSQL += ", tb1.J3201 As tb1_J3201"
        strSQL += ", tb1.J3202 As tb1_J3202"
        strSQL += ", tb1.J3205 As tb1_J3205"
        strSQL += ", tb1.J3207 As tb1_J3207"
        strSQL += ", tb1.J3208 As tb1_J3208"
        strSQL += ", tb1.J3211 As tb1_J3211"
        strSQL += ", tb1.J3212 As tb1_J3212"
        strSQL += ", tb1.J3215 As tb1_J3215"
        strSQL += ", tb1.J3217 As tb1_J3217"
        strSQL += ", tb1.J3218 As tb1_J3218"
        strSQL += ", tb1.J3221 As tb1_J3221"
        strSQL += " from JISY07002 As tb1 "
        ' An empty insurer code selects every insurer of the prefecture; otherwise the only
        ' difference is the extra tb1.HCD condition. Both branches keep rows whose insurer exists
        ' in 保険者マスタ for the same prefecture, whose 報告マスタ row has J_FPD = 1, whose HCD is not one
        ' of the text codes 901 to 914, and whose DIV is 1.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL &= " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and " _
                    & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                    & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                    & " (tb1.HCD<>'901' and " _
                    & "tb1.HCD<>'902' and " _
                    & "tb1.HCD<>'903' and " _
                    & "tb1.HCD<>'904' and " _
                    & "tb1.HCD<>'905' and " _
                    & "tb1.HCD<>'906' and " _
                    & "tb1.HCD<>'907' and " _
                    & "tb1.HCD<>'908' and " _
                    & "tb1.HCD<>'909' and " _
                    & "tb1.HCD<>'910' and " _
                    & "tb1.HCD<>'911' and " _
                    & "tb1.HCD<>'912' and " _
                    & "tb1.HCD<>'913' and " _
                    & "tb1.HCD<>'914') " _
                    & " and " _
                    & "  tb1.DIV=01"

        Else
            ' Keep these conditions in step with the branch above. Here the insurer code is
            ' compared as a bare number, while the excluded codes stay quoted text.
            strSQL &= " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and " _
                    & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                    & "  and " _
                    & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                    & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                    & " (tb1.HCD<>'901' and " _
                    & "tb1.HCD<>'902' and " _
                    & "tb1.HCD<>'903' and " _
                    & "tb1.HCD<>'904' and " _
                    & "tb1.HCD<>'905' and " _
                    & "tb1.HCD<>'906' and " _
                    & "tb1.HCD<>'907' and " _
                    & "tb1.HCD<>'908' and " _
                    & "tb1.HCD<>'909' and " _
                    & "tb1.HCD<>'910' and " _
                    & "tb1.HCD<>'911' and " _
                    & "tb1.HCD<>'912' and " _
                    & "tb1.HCD<>'913' and " _
                    & "tb1.HCD<>'914') " _
                    & " and " _
                    & "  tb1.DIV=01 "
        End If
        ' A caller never sees this False, because the Catch rethrows; the function either ends at
        ' the final True or raises.
        DJOY060025 = False
        Try
            ' If ExecuteSql2 throws, SR stays Nothing, and the Finally block checks for that
            ' before disposing.
            SR = dbj.ExecuteSql2(strSQL)
            ' With no rows, nothing is appended and OUTCNT is unchanged, yet the function still
            ' returns True.
            If SR.HasRows Then
                '最初の取得　読み込み
                While SR.Read
                    Dim gtodate10 As Date
                    ' NENDO is converted to Date here, so a value that cannot convert raises
                    ' before OUTCNT moves or any field of the row is written.
                    gtodate10 = SR("tb1_NENDO")
                    ' OUTCNT is advanced before use, so the new row's index is one past the last
                    ' row any caller has written. ReDim Preserve keeps the earlier rows. Under
                    ' Preserve only the last dimension may change, so the first bound must stay
                    ' 200 wherever JISYFDW is resized.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The record header is a two-digit year from NENDO (2021-04-01 gives "21"),
                    ' the prefecture padded to two digits (1 gives "01"), the insurer padded to
                    ' three (7 gives "007"), the constant "05", today's date as yyMMdd, the
                    ' insurer's DIV as one digit, and 84 spaces.
                    JISYFDW(0, OUTCNT) = Date.Parse(SR("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(SR("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(SR("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "05"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The condition string puts HCD and TCD unquoted. Whatever Refer2 returns
                    ' passes through Val, so a non-numeric result becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & SR("tb1_HCD") & " and TCD=" & SR("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Each signed amount becomes 13 characters: "0" or "-", then the absolute
                    ' value in 12 digits. So 45 gives "0000000000045", -123 gives "-000000000123",
                    ' and 12.6 is rounded by the format to "0000000000013". Indices 77–82 take the
                    ' suffix-05 columns, which have no J3001 text column, unlike suffixes 06 to
                    ' 09.
                    JISYFDW(77, OUTCNT) = If(SR("tb1_J304105") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304105"))).ToString("000000000000"))  '非集計生活保護件数
                    JISYFDW(78, OUTCNT) = If(SR("tb1_J304205") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304205"))).ToString("000000000000"))  '非集計生活保護日数
                    ' This column is multiplied by 100000 before formatting and always gets a "0"
                    ' prefix, because only its absolute value is written. For example, 1.5 becomes
                    ' 150000, written as "0000000150000".
                    JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(SR("tb1_J304405") * 100000)).ToString("000000000000").ToString  '非集計結核指定件数
                    JISYFDW(80, OUTCNT) = If(SR("tb1_J304505") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304505"))).ToString("000000000000"))  '非集計結核指定日数
                    JISYFDW(81, OUTCNT) = If(SR("tb1_J304705") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304705"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304705"))).ToString("000000000000"))  '非集計結核指定費用
                    JISYFDW(82, OUTCNT) = If(SR("tb1_J304805") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304805"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304805"))).ToString("000000000000"))  '非集計精神保護件数

                    ' The text field gets trailing spaces until LenB reaches 10: a value with LenB
                    ' 4 gets 6 spaces, and one with LenB 10 or more is stored unchanged, not cut.
                    ' Suffixes 06 to 09 map to text indices 47 to 50 and to six-field blocks
                    ' starting at 83, 89, 95 and 101.
                    JISYFDW(47, OUTCNT) = If(LenB(SR("tb1_J300106")) < 10, SR("tb1_J300106") & Space(10 - LenB(SR("tb1_J300106"))), SR("tb1_J300106"))  '集計区分
                    JISYFDW(83, OUTCNT) = If(SR("tb1_J304106") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304106"))).ToString("000000000000"))  '非集計生活保護点数
                    JISYFDW(84, OUTCNT) = If(SR("tb1_J304206") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304206"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304206"))).ToString("000000000000"))  '非集計結核指定点数
                    ' This is the same scale-by-100000 rule as index 79, here for suffix 06.
                    ' Indices 91, 97 and 103 repeat it for suffixes 07 to 09.
                    JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(SR("tb1_J304406") * 100000)).ToString("000000000000").ToString  '非集計結核指定件数
                    JISYFDW(86, OUTCNT) = If(SR("tb1_J304506") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304506"))).ToString("000000000000"))  '非集計結核指定日数
                    JISYFDW(87, OUTCNT) = If(SR("tb1_J304706") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304706"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304706"))).ToString("000000000000"))  '非集計結核指定費用
                    JISYFDW(88, OUTCNT) = If(SR("tb1_J304806") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304806"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304806"))).ToString("000000000000"))  '非集計精神保護件数

                    JISYFDW(48, OUTCNT) = If(LenB(SR("tb1_J300107")) < 10, SR("tb1_J300107") & Space(10 - LenB(SR("tb1_J300107"))), SR("tb1_J300107"))  '集計区分
                    JISYFDW(89, OUTCNT) = If(SR("tb1_J304107") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304107"))).ToString("000000000000"))  '非集計生活保護点数
                    JISYFDW(90, OUTCNT) = If(SR("tb1_J304207") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304207"))).ToString("000000000000"))  '非集計結核指定点数
                    JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(SR("tb1_J304407") * 100000)).ToString("000000000000").ToString  '非集計結核指定件数
                    JISYFDW(92, OUTCNT) = If(SR("tb1_J304507") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304507"))).ToString("000000000000"))  '非集計結核指定日数
                    JISYFDW(93, OUTCNT) = If(SR("tb1_J304707") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304707"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304707"))).ToString("000000000000"))  '非集計結核指定費用
                    JISYFDW(94, OUTCNT) = If(SR("tb1_J304807") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304807"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304807"))).ToString("000000000000"))  '非集計精神保護件数

                    JISYFDW(49, OUTCNT) = If(LenB(SR("tb1_J300108")) < 10, SR("tb1_J300108") & Space(10 - LenB(SR("tb1_J300108"))), SR("tb1_J300108"))  '集計区分
                    JISYFDW(95, OUTCNT) = If(SR("tb1_J304108") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304108"))).ToString("000000000000"))  '非集計生活保護点数
                    JISYFDW(96, OUTCNT) = If(SR("tb1_J304208") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304208"))).ToString("000000000000"))  '非集計結核指定点数
                    JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(SR("tb1_J304408") * 100000)).ToString("000000000000").ToString  '非集計結核指定件数
                    JISYFDW(98, OUTCNT) = If(SR("tb1_J304508") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304508"))).ToString("000000000000"))  '非集計結核指定日数
                    JISYFDW(99, OUTCNT) = If(SR("tb1_J304708") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304708"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304708"))).ToString("000000000000"))  '非集計結核指定費用
                    JISYFDW(100, OUTCNT) = If(SR("tb1_J304808") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304808"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304808"))).ToString("000000000000"))  '非集計精神保護件数

                    JISYFDW(50, OUTCNT) = If(LenB(SR("tb1_J300109")) < 10, SR("tb1_J300109") & Space(10 - LenB(SR("tb1_J300109"))), SR("tb1_J300109"))  '集計区分
                    JISYFDW(101, OUTCNT) = If(SR("tb1_J304109") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304109"))).ToString("000000000000"))  '非集計生活保護点数
                    JISYFDW(102, OUTCNT) = If(SR("tb1_J304209") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304209"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304209"))).ToString("000000000000"))  '非集計結核指定点数
                    JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(SR("tb1_J304409") * 100000)).ToString("000000000000").ToString  '非集計結核指定件数
                    JISYFDW(104, OUTCNT) = If(SR("tb1_J304509") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304509"))).ToString("000000000000"))  '非集計結核指定日数
                    JISYFDW(105, OUTCNT) = If(SR("tb1_J304709") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304709"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304709"))).ToString("000000000000"))  '非集計結核指定費用
                    JISYFDW(106, OUTCNT) = If(SR("tb1_J304809") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J304809"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J304809"))).ToString("000000000000"))  '非集計精神保護件数


                    ' Indices 107–118 take the J32xx columns in select order, using the same
                    ' 13-character signed format as the blocks above.
                    JISYFDW(107, OUTCNT) = If(SR("tb1_J3191") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3191"))).ToString("000000000000"))  '保険者負担点数
                    JISYFDW(108, OUTCNT) = If(SR("tb1_J3201") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3201"))).ToString("000000000000"))  '前期高齢者納付金（後期高齢者医療制度より）
                    JISYFDW(109, OUTCNT) = If(SR("tb1_J3202") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3202"))).ToString("000000000000"))  '保険者充当金 （後期高齢者医療制度より）
                    JISYFDW(110, OUTCNT) = If(SR("tb1_J3205") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3205"))).ToString("000000000000"))  '子ども医療費補助額
                    JISYFDW(111, OUTCNT) = If(SR("tb1_J3207") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3207"))).ToString("000000000000"))  '高齢者一部負担金減免額
                    JISYFDW(112, OUTCNT) = If(SR("tb1_J3208") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3208"))).ToString("000000000000"))  '保険者納付金（その他）
                    JISYFDW(113, OUTCNT) = If(SR("tb1_J3211") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3211"))).ToString("000000000000"))  '出産扶助費納付金（船員保険・保険料（一般勘定）のみ)
                    JISYFDW(114, OUTCNT) = If(SR("tb1_J3212") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3212"))).ToString("000000000000"))  '出産費資金貸付事業費納付金（その他）
                    JISYFDW(115, OUTCNT) = If(SR("tb1_J3215") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3215"))).ToString("000000000000"))  '後期高齢者支援金
                    JISYFDW(116, OUTCNT) = If(SR("tb1_J3217") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3217"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3217"))).ToString("000000000000"))  '前期国庫補助金等調整額
                    JISYFDW(117, OUTCNT) = If(SR("tb1_J3218") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3218"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3218"))).ToString("000000000000"))  '資金運用収入
                    JISYFDW(118, OUTCNT) = If(SR("tb1_J3221") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J3221"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J3221"))).ToString("000000000000"))  '精神・結核・生保等
                End While
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' inner. Rows appended before the failure remain in JISYFDW and are counted in OUTCNT.
            Throw New Exception("DJOY060025 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure, releasing the reader; the Nothing check covers
            ' a failure inside ExecuteSql2.
            If Not SR Is Nothing Then
                SR.Dispose()
            End If
        End Try
        ' This line is reached only when the read loop finished without an exception.
        DJOY060025 = True
    End Function

End Class
