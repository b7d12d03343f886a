' Pulls year-range rows from JISKT224 for one prefecture and, optionally, one insurer, and appends
' each row as a new record to the shared JISYFDW output array. The query is built as one SQL
' string and run through dbj.ExecuteSql2. Each row read increments the shared OUTCNT counter and
' grows JISYFDW to match. The function then fills the header fields and 24 signed, zero-padded
' amount fields of that row. Callers must keep OUTCNT and JISYFDW in step across calls, because
' each call appends after whatever earlier calls left there.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when the query and every row conversion succeed, including when no rows match.
    ''' Any failure surfaces as a wrapped exception, so the caller never actually sees False.
    ''' </summary>
    Public Function DJOK2234(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' ********** 自動　翻訳　********************
        Dim SQL文 As String
        Dim tDR As OdbcDataReader = Nothing

        SQL文 = ""
        ' The selected aliases (tb1_NENDO, tb1_J0921 and so on) are the names the read loop looks
        ' up, so renaming a column here means renaming it there too.
        SQL文 = "Select "
        ' ***** 介護ＤＢ
        SQL文 = SQL文 & " tb1.NENDO As tb1_NENDO"           '年度
        SQL文 = SQL文 & ", tb1.TCD As tb1_TCD"              '都道府県番号
        SQL文 = SQL文 & ", tb1.HCD As tb1_HCD"              '保険者番号
        SQL文 = SQL文 & ", tb1.J0921 As tb1_J0921"
        SQL文 = SQL文 & ", tb1.J0922 As tb1_J0922"
        SQL文 = SQL文 & ", tb1.J0923 As tb1_J0923"
        SQL文 = SQL文 & ", tb1.J0931 As tb1_J0931"
        SQL文 = SQL文 & ", tb1.J0932 As tb1_J0932"
        SQL文 = SQL文 & ", tb1.J0933 As tb1_J0933"
        SQL文 = SQL文 & ", tb1.J0941 As tb1_J0941"
        SQL文 = SQL文 & ", tb1.J0942 As tb1_J0942"
        SQL文 = SQL文 & ", tb1.J0943 As tb1_J0943"
        SQL文 = SQL文 & ", tb1.J0951 As tb1_J0951"
        SQL文 = SQL文 & ", tb1.J0952 As tb1_J0952"
        SQL文 = SQL文 & ", tb1.J0953 As tb1_J0953"
        SQL文 = SQL文 & ", tb1.J0961 As tb1_J0961"
        SQL文 = SQL文 & ", tb1.J0962 As tb1_J0962"
        SQL文 = SQL文 & ", tb1.J0963 As tb1_J0963"
        SQL文 = SQL文 & ", tb1.J0971 As tb1_J0971"
        SQL文 = SQL文 & ", tb1.J0972 As tb1_J0972"
        SQL文 = SQL文 & ", tb1.J0973 As tb1_J0973"
        SQL文 = SQL文 & ", tb1.J0981 As tb1_J0981"
        SQL文 = SQL文 & ", tb1.J0982 As tb1_J0982"
        SQL文 = SQL文 & ", tb1.J0983 As tb1_J0983"
        SQL文 = SQL文 & ", tb1.J0991 As tb1_J0991"
        SQL文 = SQL文 & ", tb1.J0992 As tb1_J0992"
        SQL文 = SQL文 & ", tb1.J0993 As tb1_J0993"
        SQL文 = SQL文 & " from JISKT224 As tb1 "
        ' An empty insurer number means every insurer in the prefecture; otherwise an HCD equality
        ' filter is added. Both branches require the insurer to exist in 保険者マスタ and exclude HCD
        ' codes 901 through 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years are quoted with single quotes doubled, but TCD goes through Val, so a
            ' non-numeric prefecture string becomes 0 and matches no row rather than failing.
            SQL文 = SQL文 & " where " & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' HCD is also passed through Val, so "045" is sent as 45. The comparison therefore
            ' relies on the database converting types between HCD and this number.
            SQL文 = SQL文 & " where " & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOK2234 = False
        Try
            tDR = dbj.ExecuteSql2(SQL文)
            If tDR.HasRows Then
                Do While tDR.Read
                    Dim CS1 As Date
                    ' The CType requires NENDO to convert to a Date. A row whose year cannot
                    ' convert throws here, before OUTCNT is incremented.
                    CS1 = CType(tDR("tb1_NENDO"), Date)                 '年度
                    '***** ＣＳＶファイル用項目
                    OUTCNT += 1                                         'ＣＳＶ出力数
                    ' Only the last dimension of a multidimensional array may change under ReDim
                    ' Preserve, so the row count sits second. The field indexes 0 through 200 stay
                    ' fixed, and earlier rows keep their values.
                    ReDim Preserve JISYFDW(200, OUTCNT)                 'ＣＳＶファイルの項目数

                    ' Only the two-digit year of NENDO is kept; for example, a date in 2021 yields
                    ' "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(tDR("tb1_NENDO")).ToString("yy")                    '年度
                    '***** 県市町国保デー用ファイル項目
                    JISYFDW(1, OUTCNT) = Val(tDR("tb1_TCD")).ToString("00")             '都道府県番号
                    ' The value is zero-padded to three digits, so an HCD of 45 becomes "045".
                    JISYFDW(2, OUTCNT) = Val(tDR("tb1_HCD")).ToString("000")            '保険者番号
                    JISYFDW(3, OUTCNT) = "04"                                           '様式番号
                    ' This is stamped with the run date, not a value from the row, so reruns on
                    ' different days produce different output.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                  '情報提供日
                    ' DIV is looked up from 保険者マスタ for this row's HCD and TCD. Val turns a missing
                    ' or non-numeric result into 0, which formats as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & tDR("tb1_HCD") & " and TCD=" & tDR("tb1_TCD"))).ToString("0")  '事業区分
                    ' Fields 7 through 76 and 101 through 200 are not set in this function.
                    JISYFDW(6, OUTCNT) = Space(84)                                      '予備（空白）
                    ' Each amount field is a sign character followed by the absolute value,
                    ' formatted with at least 12 digits. For example, 1234 becomes "0000000001234"
                    ' and -56 becomes "-000000000056". The format rounds away any fraction, and
                    ' values above 12 digits make the field longer. The >= 0 test is late-bound
                    ' under Option Strict Off.
                    JISYFDW(77, OUTCNT) = If(tDR("tb1_J0921") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0921"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0921"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(78, OUTCNT) = If(tDR("tb1_J0922") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0922"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0922"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(79, OUTCNT) = If(tDR("tb1_J0923") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0923"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0923"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(80, OUTCNT) = If(tDR("tb1_J0931") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0931"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0931"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(81, OUTCNT) = If(tDR("tb1_J0932") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0932"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0932"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(82, OUTCNT) = If(tDR("tb1_J0933") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0933"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0933"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(83, OUTCNT) = If(tDR("tb1_J0941") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0941"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0941"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(84, OUTCNT) = If(tDR("tb1_J0942") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0942"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0942"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(85, OUTCNT) = If(tDR("tb1_J0943") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0943"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0943"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(86, OUTCNT) = If(tDR("tb1_J0951") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0951"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0951"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(87, OUTCNT) = If(tDR("tb1_J0952") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0952"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0952"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(88, OUTCNT) = If(tDR("tb1_J0953") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0953"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0953"))).ToString("000000000000"))     '2段目に出力したい企画
                    ' Fields 77 through 100 take the 24 columns J0921 through J0993 in the same
                    ' order as the SELECT list: three per group, eight groups.
                    JISYFDW(89, OUTCNT) = If(tDR("tb1_J0961") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0961"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0961"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(90, OUTCNT) = If(tDR("tb1_J0962") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0962"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0962"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(91, OUTCNT) = If(tDR("tb1_J0963") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0963"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0963"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(92, OUTCNT) = If(tDR("tb1_J0971") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0971"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0971"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(93, OUTCNT) = If(tDR("tb1_J0972") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0972"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0972"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(94, OUTCNT) = If(tDR("tb1_J0973") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0973"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0973"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(95, OUTCNT) = If(tDR("tb1_J0981") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0981"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0981"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(96, OUTCNT) = If(tDR("tb1_J0982") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0982"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0982"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(97, OUTCNT) = If(tDR("tb1_J0983") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0983"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0983"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(98, OUTCNT) = If(tDR("tb1_J0991") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0991"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0991"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(99, OUTCNT) = If(tDR("tb1_J0992") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0992"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0992"))).ToString("000000000000"))     '2段目に出力したい企画
                    JISYFDW(100, OUTCNT) = If(tDR("tb1_J0993") >= 0, "0" & Math.Abs(Decimal.Parse(tDR("tb1_J0993"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tDR("tb1_J0993"))).ToString("000000000000"))     '2段目に出力したい企画

                Loop
            End If
            ' Exit Try still runs the Finally block before execution continues to the success
            ' assignment below.
            Exit Try
        Catch ex As Exception
            ' The message is prefixed with the function name and the original exception is kept as
            ' the inner exception. Rows already appended before the failure remain in JISYFDW, and
            ' OUTCNT stays advanced.
            Throw New Exception("DJOK2234 " & ex.Message, ex)

        Finally
            ' The reader is disposed on both success and failure. The null check covers a failure
            ' inside ExecuteSql2, before tDR was ever assigned.
            If tDR IsNot Nothing Then tDR.Dispose()
        End Try


        ' This line is reached only after the loop finishes without an exception, so True means
        ' every matching row was appended.
        DJOK2234 = True
    End Function

End Class
