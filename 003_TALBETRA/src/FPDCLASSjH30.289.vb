' Reads yearly screening statistics for one prefecture from JISNC11 and appends them as
' fixed-width text fields to the shared JISYFDW array, which it grows by one column per row and
' tracks with the shared OUTCNT counter. DJON0C012 builds the SQL from its year range, prefecture
' and optional insurer arguments, runs it through dbj.ExecuteSql2, and turns each returned row
' into header fields (year, prefecture, insurer, data kind, creation date, insurer division,
' filler) plus 23 signed 13-character count fields. OUTCNT is never reset here, so repeated calls
' keep appending after earlier results.
Imports System
Imports System.Math
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '抽出データ(従属テーブル)保持用
    '抽出データ件数
    '保険者マスターの内容を記憶する配列

    ' *************************************************************************************************
    '　処理概要：JISNC11からデータを抽出する
    '　引き数　：開始年度、終了年度、都道府県番号、保険者番号
    '　戻り値　：正常終了時True
    ' *************************************************************************************************
    Public Function DJON0C012(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' Declared outside the Try so the Finally block can still see it and dispose it if the
        ' query or the row loop throws.
        Dim dbReader As OdbcDataReader = Nothing


        ' The query is assembled by string concatenation; each selected column gets a tb1_ alias,
        ' and the row loop reads values back by those aliases.
        Dim strSELECT As String = ""

        ' The column list selects the year, prefecture and insurer keys plus 23 count columns,
        ' which map in order onto JISYFDW rows 77 to 99.
        strSELECT = "Select "

        '年度
        strSELECT = strSELECT & " tb1.NENDO As tb1_NENDO"

        '都道府県
        strSELECT = strSELECT & ", tb1.TCD As tb1_TCD"

        '保険者
        strSELECT = strSELECT & ", tb1.HCD As tb1_HCD"

        'ＪＳＰ検診受診者数
        strSELECT = strSELECT & ", tb1.J2011 As tb1_J2011"

        'ＪＳＰ検診など受診者数
        strSELECT = strSELECT & ", tb1.J2012 As tb1_J2012"

        'ＪＳＰ検診受診対象者数
        strSELECT = strSELECT & ", tb1.J2013 As tb1_J2013"

        '医療機関数（ＪＳＰ）
        strSELECT = strSELECT & ", tb1.J2016 As tb1_J2016"

        'ＪＳＧ検診受診者数
        strSELECT = strSELECT & ", tb1.J2021 As tb1_J2021"

        'ＪＳＧ検診など受診者数
        strSELECT = strSELECT & ", tb1.J2022 As tb1_J2022"

        'ＪＳＧ検診受診対象者数
        strSELECT = strSELECT & ", tb1.J2023 As tb1_J2023"

        '医療機関数（ＪＳＧ）
        strSELECT = strSELECT & ", tb1.J2026 As tb1_J2026"

        'ＪＳＨ検診受診者数
        strSELECT = strSELECT & ", tb1.J2032 As tb1_J2032"

        'ＪＳＨ検診など受診者数
        strSELECT = strSELECT & ", tb1.J2033 As tb1_J2033"

        'ＪＳＨ検診受診対象者数
        strSELECT = strSELECT & ", tb1.J2036 As tb1_J2036"

        'ＪＳＴ検診受診者数
        strSELECT = strSELECT & ", tb1.J2061 As tb1_J2061"

        'ＪＳＴ検診など受診者数
        strSELECT = strSELECT & ", tb1.J2062 As tb1_J2062"

        'ＪＳＴ検診受診対象者数
        strSELECT = strSELECT & ", tb1.J2063 As tb1_J2063"

        '医療機関数（ＪＳＴ）
        strSELECT = strSELECT & ", tb1.J2066 As tb1_J2066"

        '妊婦検診受診者数
        strSELECT = strSELECT & ", tb1.J2081 As tb1_J2081"

        '妊婦検診など受診者数 
        strSELECT = strSELECT & ", tb1.J2082 As tb1_J2082"

        '妊婦検診受診対象者数
        strSELECT = strSELECT & ", tb1.J2083 As tb1_J2083"

        '医療機関数（妊婦検診）
        strSELECT = strSELECT & ", tb1.J2086 As tb1_J2086"

        '子宮がん検診受診者数
        strSELECT = strSELECT & ", tb1.J2091 As tb1_J2091"

        '子宮がん検診など受診者数
        strSELECT = strSELECT & ", tb1.J2092 As tb1_J2092"

        '子宮がん検診受診対象者数
        strSELECT = strSELECT & ", tb1.J2093 As tb1_J2093"

        '医療機関数（子宮がん検診）
        strSELECT = strSELECT & ", tb1.J2096 As tb1_J2096"

        '存在するテーブルはNC11のみ
        strSELECT = strSELECT & " from JISNC11 As tb1 "


        '保険者番号が「全部」の場合
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' An empty insurer number selects every insurer in the prefecture. The years are
            ' compared as quoted strings with single quotes doubled, while the prefecture goes
            ' through Val, so non-numeric text becomes 0. Each row must exist in 保険者マスタ and have
            ' J_FPD = 1 in 報告マスタ for the same TCD and HCD, and the numeric codes 0, 888 and 999
            ' are excluded.
            strSELECT = strSELECT & " where  tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " & _
                                    "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                                    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                                    " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"

        Else

            ' Same filter as the all-insurers branch, plus an exact match on one insurer; Val
            ' turns an input such as "012" into 12.
            strSELECT = strSELECT & " where  tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " & _
                                    "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                                      "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                                    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                                    " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "

        End If


        ' Any failure leaves the method through the rethrow in the Catch, so the caller sees an
        ' exception rather than this False.
        DJON0C012 = False

        ' The row loop is inside the Try, so a query error or a conversion error on any row is
        ' wrapped by the Catch below. Rows already added to JISYFDW and counted in OUTCNT stay in
        ' place.
        Try

            ' The returned reader is read forward once, and the Finally block disposes it.
            dbReader = dbj.ExecuteSql2(strSELECT)

            ' With no matching rows the loop is skipped, and OUTCNT and JISYFDW are left
            ' unchanged.
            If dbReader.HasRows = True Then
                ' Each row becomes one new column of JISYFDW. Rows 0 to 6 hold the header fields,
                ' and rows 77 to 99 hold the counts. Each count is written as a sign character
                ' ("0" when zero or positive, "-" when negative) followed by its absolute value
                ' padded to 12 digits. For example, 345 gives "0000000000345" and -12 gives
                ' "-000000000012", so every count field is 13 characters.
                Do While dbReader.Read

                    ' The year column is converted to Date here, so a value that cannot convert
                    ' throws before the counter moves. Row 0 later keeps only the two-digit year
                    ' of the parsed value.
                    Dim FS_NENDO_1 As Date = dbReader("tb1_NENDO")

                    '抽出データ件数をカウントする
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT is incremented before the resize, and ReDim Preserve may only change
                    ' the last dimension. The array therefore keeps 201 field rows and gains one
                    ' column per data row, while earlier columns are kept. If OUTCNT starts at
                    ' zero, the first row lands in column 1. Other header conversions in this row:
                    ' prefecture 7 becomes "07", insurer 12 becomes "012", and the creation date
                    ' is today as yyMMdd.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '年度
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")

                    '都道府県
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")

                    '保険者
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")
                    'データ区分：02固定
                    JISYFDW(3, OUTCNT) = "02"

                    '作成日：当日日付
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    '保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")
                    'フィラー
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)


                    'ＪＳＰ検診受診者数
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J2011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2011"))).ToString("000000000000"))

                    'ＪＳＰ検診など受診者数
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J2012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2012"))).ToString("000000000000"))

                    'ＪＳＰ検診受診対象者数
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J2013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2013"))).ToString("000000000000"))

                    '医療機関数（ＪＳＰ）
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J2016") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2016"))).ToString("000000000000"))

                    'ＪＳＧ検診受診者数
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2021"))).ToString("000000000000"))

                    'ＪＳＧ検診など受診者数
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J2022") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2022"))).ToString("000000000000"))

                    'ＪＳＧ検診受診対象者数
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J2023") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2023"))).ToString("000000000000"))

                    '医療機関数（ＪＳＧ）
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J2026") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2026"))).ToString("000000000000"))

                    'ＪＳＨ検診受診者数
                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J2032") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2032"))).ToString("000000000000"))

                    'ＪＳＨ検診など受診者数
                    JISYFDW(86, OUTCNT) = If(dbReader("tb1_J2033") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2033"))).ToString("000000000000"))

                    'ＪＳＨ検診受診対象者数
                    JISYFDW(87, OUTCNT) = If(dbReader("tb1_J2036") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2036"))).ToString("000000000000"))

                    'ＪＳＴ検診受診者数
                    JISYFDW(88, OUTCNT) = If(dbReader("tb1_J2061") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2061"))).ToString("000000000000"))

                    'ＪＳＴ検診など受診者数
                    JISYFDW(89, OUTCNT) = If(dbReader("tb1_J2062") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2062"))).ToString("000000000000"))

                    'ＪＳＴ検診受診対象者数
                    JISYFDW(90, OUTCNT) = If(dbReader("tb1_J2063") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2063"))).ToString("000000000000"))

                    '医療機関数（ＪＳＴ）
                    JISYFDW(91, OUTCNT) = If(dbReader("tb1_J2066") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2066"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2066"))).ToString("000000000000"))

                    '妊婦検診受診者数
                    JISYFDW(92, OUTCNT) = If(dbReader("tb1_J2081") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2081"))).ToString("000000000000"))

                    '妊婦検診など受診者数 
                    JISYFDW(93, OUTCNT) = If(dbReader("tb1_J2082") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2082"))).ToString("000000000000"))

                    '妊婦検診受診対象者数
                    JISYFDW(94, OUTCNT) = If(dbReader("tb1_J2083") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2083"))).ToString("000000000000"))

                    '医療機関数（妊婦検診）
                    JISYFDW(95, OUTCNT) = If(dbReader("tb1_J2086") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2086"))).ToString("000000000000"))

                    '子宮がん検診受診者数
                    JISYFDW(96, OUTCNT) = If(dbReader("tb1_J2091") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2091"))).ToString("000000000000"))

                    '子宮がん検診など受診者数
                    JISYFDW(97, OUTCNT) = If(dbReader("tb1_J2092") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2092"))).ToString("000000000000"))

                    '子宮がん検診受診対象者数
                    JISYFDW(98, OUTCNT) = If(dbReader("tb1_J2093") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2093"))).ToString("000000000000"))

                    '医療機関数（子宮がん検診）
                    JISYFDW(99, OUTCNT) = If(dbReader("tb1_J2096") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J2096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J2096"))).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception for the caller.
            Throw New Exception("DJON0C012 " & ex.Message, ex)
        Finally

            '最終処理
            If dbReader IsNot Nothing Then
                ' Runs on both success and failure, so the reader is released even when a row
                ' conversion throws.
                dbReader.Dispose()
            End If

        End Try

        ' Reached only when no exception occurred, so True is returned whether zero or many rows
        ' were appended.
        DJON0C012 = True

    End Function

End Class
