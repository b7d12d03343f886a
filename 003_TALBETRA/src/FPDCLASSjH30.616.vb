' Builds fixed-width records for form "06" into the shared JISYFDW array, one record per matching
' summary row. DJOY070321F06 reads the DIV=26 rows of JISY08KF731 for a year range, a prefecture,
' an optional insurer and a KBN. For each row it fetches the matching DIV=27 row of the same table
' and a row of JISY08KF732 on the same NENDO/TCD/HCD/KBN, then fills one JISYFDW column at index
' OUTCNT. NumericLiteral5 checks digit-only input before it is put unquoted into the SQL text.
' Readers are disposed in Finally, and errors inside Try are rethrown with the method name in
' front.
Option Explicit On

Partial Public Class FPDCLASSjH30


    '   [ 事　業　所　台　帳 ]
    Public Function DJOY070321F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the summary rows. It stays open while hRow1 is opened inside the loop.
        Dim hRow As System.Data.Odbc.OdbcDataReader = Nothing 'DBAのレコード
        ' One inner reader variable serves both detail queries. It is disposed before each reuse
        ' and again in Finally.
        Dim hRow1 As System.Data.Odbc.OdbcDataReader = Nothing 'DBAのレコード
        Dim SqlTxt As String = ""
        Dim SqlTxt1 As String = ""


        '******************************
        '***   データ取得
        '******************************

        SqlTxt = "Select "

        ' The outer loop reads these columns by their aliases, so renaming an alias means changing
        ' every hRow("...") lookup as well.
        SqlTxt = SqlTxt & " tb1.NENDO As tb1_NENDO"
        SqlTxt = SqlTxt & ", tb1.TCD As tb1_TCD"
        SqlTxt = SqlTxt & ", tb1.HCD As tb1_HCD"
        SqlTxt = SqlTxt & ", tb1.J0001 As tb1_J0001"
        SqlTxt = SqlTxt & ", tb1.J0011 As tb1_J0011"
        SqlTxt = SqlTxt & ", tb1.J0012 As tb1_J0012"
        SqlTxt = SqlTxt & ", tb1.J0013 As tb1_J0013"
        SqlTxt = SqlTxt & ", tb1.J0014 As tb1_J0014"
        SqlTxt = SqlTxt & ", tb1.J0015 As tb1_J0015"
        SqlTxt = SqlTxt & ", tb1.J0017 As tb1_J0017"
        SqlTxt = SqlTxt & ", tb1.J0018 As tb1_J0018"
        SqlTxt = SqlTxt & ", tb1.J0019 As tb1_J0019"
        SqlTxt = SqlTxt & ", tb1.NENDO  As tb1_NENDO "
        SqlTxt = SqlTxt & ", tb1.TCD  As tb1_TCD "
        SqlTxt = SqlTxt & ", tb1.HCD  As tb1_HCD "
        SqlTxt = SqlTxt & ", tb1.KBN  As tb1_KBN "
        SqlTxt = SqlTxt & ", tb1.KBN As tb1_KBN"

        SqlTxt = SqlTxt & " from JISY08KF731 As tb1 "

        ' An empty insurer number selects every insurer in the prefecture; otherwise tb1.HCD is
        ' limited to the one given. Apart from that, both branches add the same conditions.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' This runs before Try, so an ArgumentException from NumericLiteral5 reaches the
            ' caller without the method-name prefix. Year and KBN texts are quoted with each '
            ' doubled.
            SqlTxt = SqlTxt & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & NumericLiteral5(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and   tb1.DIV=26" 'CSVの銘柄に合わせて
            SqlTxt = SqlTxt & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' Only insurers whose 報告マスタ row has J_FPD=1 pass. If no such row exists, the subquery
            ' yields NULL, the comparison is not true, and the row is dropped.
            SqlTxt = SqlTxt & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' Insurer codes 901 to 914 are left out of the export.
            SqlTxt = SqlTxt & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            SqlTxt = SqlTxt & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            SqlTxt = SqlTxt & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & NumericLiteral5(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and   tb1.HCD=" & NumericLiteral5(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & "  and   tb1.DIV=26" 'CSVの銘柄に合わせて
            SqlTxt = SqlTxt & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SqlTxt = SqlTxt & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            SqlTxt = SqlTxt & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            SqlTxt = SqlTxt & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Stays False until every row is written. Any failure inside Try leaves through the Catch
        ' below.
        DJOY070321F06 = False

        Try

            'データリーダーオープン
            'データリーダーオープン
            hRow = dbj.ExecuteSql2(SqlTxt)

            ' With no rows the loop is skipped and the method still returns True, adding nothing
            ' to JISYFDW.
            If hRow.HasRows = True Then
                'データが取得できた時
                '
                Do While hRow.Read
                    ' Numeric detail values start as "0", so a missing DIV=27 row exports zeros.
                    ' GJ0001 and GJ0017 start as Nothing instead.
                    Dim GJ0001 As String = Nothing
                    Dim GJ0011 As String = "0"
                    Dim GJ0012 As String = "0"
                    Dim GJ0013 As String = "0"
                    Dim GJ0014 As String = "0"
                    Dim GJ0015 As String = "0"
                    Dim GJ0017 As String = Nothing
                    Dim GJ0018 As String = "0"
                    Dim GJ0019 As String = "0"

                    ' Values from JISY08KF732, defaulting to "0" in the same way.
                    Dim GJ3501 As String = "0"
                    Dim GJ3502 As String = "0"
                    Dim GJ3503 As String = "0"
                    Dim GJ3504 As String = "0"
                    Dim GJ3505 As String = "0"
                    Dim GJ3508 As String = "0"
                    Dim GJ3509 As String = "0"

                    Dim w処理月 As Date
                    ' NENDO is turned into a Date so the detail lookups below can match it in
                    ' yyyy/MM/dd text form.
                    w処理月 = hRow("tb1_NENDO")
                    '
                    SqlTxt1 = ""
                    SqlTxt1 = SqlTxt1 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SqlTxt1 = SqlTxt1 & " FROM JISY08KF731 As t1"
                    ' Key values come straight from the current outer row. TCD and HCD are written
                    ' unquoted and KBN quoted.
                    SqlTxt1 = SqlTxt1 & " WHERE  t1.NENDO='" & w処理月.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & hRow("tb1_TCD") & " AND t1.HCD=" & hRow("tb1_HCD") & " AND t1.KBN   = '" & hRow("tb1_KBN") & "'"
                    ' 1+26 selects the DIV=27 row paired with the DIV=26 summary row.
                    SqlTxt1 = SqlTxt1 & " AND t1.DIV=1+26"

                    ' Disposes the previous reader before the variable is reassigned.
                    If hRow1 IsNot Nothing Then hRow1.Dispose()
                    hRow1 = dbj.ExecuteSql2(SqlTxt1)
                    ' When no detail row matches, the GJ values keep their start values.
                    If hRow1.HasRows = True AndAlso hRow1.Read() Then
                        '件数カウント
                        If Not IsDBNull(hRow1("t1_J0001")) Then
                            GJ0001 = hRow1("t1_J0001")
                        End If
                        If Not IsDBNull(hRow1("t1_J0011")) Then
                            GJ0011 = hRow1("t1_J0011")
                        End If
                        If Not IsDBNull(hRow1("t1_J0012")) Then
                            GJ0012 = hRow1("t1_J0012")
                        End If
                        If Not IsDBNull(hRow1("t1_J0013")) Then
                            GJ0013 = hRow1("t1_J0013")
                        End If
                        If Not IsDBNull(hRow1("t1_J0014")) Then
                            GJ0014 = hRow1("t1_J0014")
                        End If
                        If Not IsDBNull(hRow1("t1_J0015")) Then
                            GJ0015 = hRow1("t1_J0015")
                        End If
                        If Not IsDBNull(hRow1("t1_J0017")) Then
                            GJ0017 = hRow1("t1_J0017")
                        End If
                        If Not IsDBNull(hRow1("t1_J0018")) Then
                            GJ0018 = hRow1("t1_J0018")
                        End If
                        If Not IsDBNull(hRow1("t1_J0019")) Then
                            GJ0019 = hRow1("t1_J0019")
                        End If
                    End If
                    '
                    SqlTxt1 = ""
                    SqlTxt1 = SqlTxt1 & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    SqlTxt1 = SqlTxt1 & " FROM JISY08KF732 As t1"
                    SqlTxt1 = SqlTxt1 & " WHERE  t1.NENDO='" & w処理月.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & hRow("tb1_TCD") & " AND t1.HCD=" & hRow("tb1_HCD") & " AND t1.KBN   = '" & hRow("tb1_KBN") & "'"
                    If hRow1 IsNot Nothing Then hRow1.Dispose()
                    hRow1 = dbj.ExecuteSql2(SqlTxt1)
                    ' No DIV filter here. Only the first matching row is read, as in the query
                    ' above.
                    If hRow1.HasRows = True AndAlso hRow1.Read() Then
                        '件数カウント
                        If Not IsDBNull(hRow1("t1_J3501")) Then
                            GJ3501 = hRow1("t1_J3501")
                        End If
                        If Not IsDBNull(hRow1("t1_J3502")) Then
                            GJ3502 = hRow1("t1_J3502")
                        End If
                        If Not IsDBNull(hRow1("t1_J3503")) Then
                            GJ3503 = hRow1("t1_J3503")
                        End If
                        If Not IsDBNull(hRow1("t1_J3504")) Then
                            GJ3504 = hRow1("t1_J3504")
                        End If
                        If Not IsDBNull(hRow1("t1_J3505")) Then
                            GJ3505 = hRow1("t1_J3505")
                        End If
                        If Not IsDBNull(hRow1("t1_J3508")) Then
                            GJ3508 = hRow1("t1_J3508")
                        End If
                        If Not IsDBNull(hRow1("t1_J3509")) Then
                            GJ3509 = hRow1("t1_J3509")
                        End If
                    End If
                    ' OUTCNT is shared state and is raised before use, so records start at column
                    ' OUTCNT+1. ReDim Preserve can only grow the last dimension, which is why the
                    ' field count stays fixed at indices 0 to 200. Example: OUTCNT 0 becomes 1,
                    ' and the array is resized to 201 by 2.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year, for example a NENDO of 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(hRow("tb1_NENDO")).ToString("yy") '年
                    ' Val then "00" zero-pads, for example TCD 1 gives "01". HCD is padded the
                    ' same way to three digits, for example 7 gives "007".
                    JISYFDW(1, OUTCNT) = Val(hRow("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(hRow("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "06" '様式番号
                    ' Every record carries the run date, not a date from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成年月日
                    ' Looks up the insurer's DIV in 保険者マスタ for this TCD and HCD, written as a
                    ' plain integer.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & hRow("tb1_HCD") & " and TCD=" & hRow("tb1_TCD"))).ToString("0") '保険者区分

                    ' Field 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) '予備

                    ' Pads the code on the right to 10 by the length LenB reports; a longer value
                    ' is kept whole. Example: a length of 3 gets 7 spaces.
                    JISYFDW(47, OUTCNT) = If(LenB(hRow("tb1_J0001")) < 10, hRow("tb1_J0001") & New String(" "c, 10 - LenB(hRow("tb1_J0001"))), hRow("tb1_J0001")) '医療機関別算定区分コード
                    ' Sign encoding used for every numeric field: a value of zero or more gets
                    ' "0", a negative one gets "-", then the absolute value follows in 12 digits,
                    ' 13 characters in total. Example: 123 gives "0000000000123", and -45 gives
                    ' "-000000000045".
                    JISYFDW(77, OUTCNT) = If(hRow("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(hRow("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hRow("tb1_J0011"))).ToString("000000000000")) '総件数（国＋県＋市町村＋組合等）
                    JISYFDW(78, OUTCNT) = If(hRow("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(hRow("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hRow("tb1_J0012"))).ToString("000000000000")) '国保分件数
                    JISYFDW(79, OUTCNT) = If(hRow("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(hRow("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hRow("tb1_J0013"))).ToString("000000000000")) '後期分件数
                    JISYFDW(80, OUTCNT) = If(hRow("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(hRow("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hRow("tb1_J0014"))).ToString("000000000000")) '退職分件数
                    JISYFDW(81, OUTCNT) = If(hRow("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(hRow("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hRow("tb1_J0015"))).ToString("000000000000")) '一般分件数
                    ' Multiplied by 100000 before formatting, so five decimal places become
                    ' digits. Example: 1.23456 gives "0000000123456".
                    JISYFDW(82, OUTCNT) = If(hRow("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(hRow("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hRow("tb1_J0017") * 100000)).ToString("000000000000")) '一般分点数
                    JISYFDW(83, OUTCNT) = If(hRow("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(hRow("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hRow("tb1_J0018"))).ToString("000000000000")) '限度額適用認定証関係
                    JISYFDW(84, OUTCNT) = If(hRow("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(hRow("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hRow("tb1_J0019"))).ToString("000000000000")) '同意入院分

                    ' Same padding as field 47, applied to the DIV=27 code.
                    JISYFDW(48, OUTCNT) = If(LenB(GJ0001) < 10, GJ0001 & New String(" "c, 10 - LenB(GJ0001)), GJ0001) '医療機関別算定区分コード
                    ' Fields 85 to 92 take the DIV=27 values in the same order and encoding as
                    ' fields 77 to 84.
                    JISYFDW(85, OUTCNT) = If(GJ0011 >= 0, "0" & Math.Abs(Decimal.Parse(GJ0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ0011)).ToString("000000000000")) '訪問件数
                    JISYFDW(86, OUTCNT) = If(GJ0012 >= 0, "0" & Math.Abs(Decimal.Parse(GJ0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ0012)).ToString("000000000000")) '訪問において請求された診療報酬上の項目別回数
                    JISYFDW(87, OUTCNT) = If(GJ0013 >= 0, "0" & Math.Abs(Decimal.Parse(GJ0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ0013)).ToString("000000000000")) '訪問に係る移動のために要した実日数
                    JISYFDW(88, OUTCNT) = If(GJ0014 >= 0, "0" & Math.Abs(Decimal.Parse(GJ0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ0014)).ToString("000000000000")) '移動に要した時間
                    JISYFDW(89, OUTCNT) = If(GJ0015 >= 0, "0" & Math.Abs(Decimal.Parse(GJ0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ0015)).ToString("000000000000")) '実数
                    ' Same 100000 scaling as field 82.
                    JISYFDW(90, OUTCNT) = If(GJ0017 >= 0, "0" & Math.Abs(Decimal.Parse(GJ0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ0017 * 100000)).ToString("000000000000")) '新規施術　所数等
                    JISYFDW(91, OUTCNT) = If(GJ0018 >= 0, "0" & Math.Abs(Decimal.Parse(GJ0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ0018)).ToString("000000000000")) '限度額適用認定証関係
                    JISYFDW(92, OUTCNT) = If(GJ0019 >= 0, "0" & Math.Abs(Decimal.Parse(GJ0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ0019)).ToString("000000000000")) '同意入院分
                    '
                    JISYFDW(93, OUTCNT) = If(GJ3501 >= 0, "0" & Math.Abs(Decimal.Parse(GJ3501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ3501)).ToString("000000000000")) '上肢２号増減額
                    ' Fields 93 to 99 take J3501 to J3505, J3508 and J3509 in that order.
                    JISYFDW(94, OUTCNT) = If(GJ3502 >= 0, "0" & Math.Abs(Decimal.Parse(GJ3502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ3502)).ToString("000000000000")) '上肢3号増減額
                    JISYFDW(95, OUTCNT) = If(GJ3503 >= 0, "0" & Math.Abs(Decimal.Parse(GJ3503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ3503)).ToString("000000000000")) '上肢４号増減額
                    JISYFDW(96, OUTCNT) = If(GJ3504 >= 0, "0" & Math.Abs(Decimal.Parse(GJ3504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ3504)).ToString("000000000000")) '体幹鎖骨増減額
                    JISYFDW(97, OUTCNT) = If(GJ3505 >= 0, "0" & Math.Abs(Decimal.Parse(GJ3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ3505)).ToString("000000000000")) '体幹腰椎増減額
                    JISYFDW(98, OUTCNT) = If(GJ3508 >= 0, "0" & Math.Abs(Decimal.Parse(GJ3508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ3508)).ToString("000000000000")) '計減額
                    JISYFDW(99, OUTCNT) = If(GJ3509 >= 0, "0" & Math.Abs(Decimal.Parse(GJ3509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GJ3509)).ToString("000000000000")) '計増減額
                    '
                Loop
                '
            End If

            ' Reached only after the loop has written every summary row.
            DJOY070321F06 = True

        Catch ex As Exception
            ' Wraps any failure from the queries, parsing or formatting, keeping the original as
            ' the inner exception.
            Throw New Exception("DJOY070321F06 " & ex.Message, ex)

        Finally
            ' The inner reader is disposed before the outer one.
            If hRow1 IsNot Nothing Then hRow1.Dispose()
            '
            'データリーダークローズ
            'DBAのバッファを空にする

            If Not hRow Is Nothing Then hRow.Dispose()

        End Try
    End Function

    ''' <summary>
    ''' Returns the trimmed text when it is made only of ASCII digits, so it can be put unquoted
    ''' into SQL. Examples: " 27 " gives "27", and "007" keeps its leading zeros. "-1", "1a",
    ''' full-width digits and empty input all throw ArgumentException.
    ''' </summary>
    Private Shared Function NumericLiteral5(ByVal value As String) As String
        ' Nothing is treated as empty, so it fails the same way.
        Dim s As String = If(value Is Nothing, "", value.Trim())
        If s.Length = 0 Then Throw New ArgumentException("数値ではありません。", "value")
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("数値ではありません。", "value")
        Next
        Return s
    End Function
End Class
