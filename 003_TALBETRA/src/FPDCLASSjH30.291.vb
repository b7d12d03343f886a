' Turns rows of JISNC11 into fixed-width text fields in the class-level two-dimensional array
' JISYFDW, for a range of fiscal years and one prefecture, optionally narrowed to a single insurer
' code. DJON0C014 builds an ODBC SQL string and runs it through dbj.ExecuteSql2. For each row it
' widens JISYFDW, increments the shared counter OUTCNT and fills that record's slots: header
' fields in 0–6 and signed amounts in 77–99. OUTCNT is not reset here, so records are appended
' after any left by earlier use of the array.
Imports System.Web.HttpContext
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.Mail

Partial Public Class FPDCLASSjH30

    '共用


    ''' <summary>
    ''' JISYFDW　データセット
    ''' </summary>
    Public Function DJON0C014(ByVal g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so the Finally block can dispose the reader whether or not the
        ' query or the row loop fails.
        Dim rs As OdbcDataReader = Nothing
        Dim ODBCTORIS As String = ""

        ' Every column gets a tb1_ alias because the loop reads values back by those alias names.
        ODBCTORIS = "Select "
        ODBCTORIS += " tb1.NENDO As tb1_NENDO"
        ODBCTORIS += ", tb1.TCD As tb1_TCD"
        ODBCTORIS += ", tb1.HCD As tb1_HCD"
        ODBCTORIS += ", tb1.J4011 As tb1_J4011"
        ODBCTORIS += ", tb1.J4012 As tb1_J4012"
        ODBCTORIS += ", tb1.J4013 As tb1_J4013"
        ODBCTORIS += ", tb1.J4016 As tb1_J4016"
        ODBCTORIS += ", tb1.J4021 As tb1_J4021"
        ODBCTORIS += ", tb1.J4022 As tb1_J4022"
        ODBCTORIS += ", tb1.J4023 As tb1_J4023"
        ODBCTORIS += ", tb1.J4026 As tb1_J4026"
        ODBCTORIS += ", tb1.J4032 As tb1_J4032"
        ODBCTORIS += ", tb1.J4033 As tb1_J4033"
        ODBCTORIS += ", tb1.J4036 As tb1_J4036"
        ODBCTORIS += ", tb1.J4061 As tb1_J4061"
        ODBCTORIS += ", tb1.J4062 As tb1_J4062"
        ODBCTORIS += ", tb1.J4063 As tb1_J4063"
        ODBCTORIS += ", tb1.J4066 As tb1_J4066"
        ODBCTORIS += ", tb1.J4081 As tb1_J4081"
        ODBCTORIS += ", tb1.J4082 As tb1_J4082"
        ODBCTORIS += ", tb1.J4083 As tb1_J4083"
        ODBCTORIS += ", tb1.J4086 As tb1_J4086"
        ODBCTORIS += ", tb1.J4091 As tb1_J4091"
        ODBCTORIS += ", tb1.J4092 As tb1_J4092"
        ODBCTORIS += ", tb1.J4093 As tb1_J4093"
        ODBCTORIS += ", tb1.J4096 As tb1_J4096"
        ODBCTORIS += " from JISNC11 As tb1 "

        ' An empty insurer code selects every insurer in the prefecture; otherwise the Else branch
        ' adds an HCD filter. Both branches also require a matching 保険者マスタ row and J_FPD = 1 in
        ' 報告マスタ, and drop HCD 0, 888 and 999. Year strings are quoted with single quotes doubled.
        ' TCD and HCD are inlined through Val, so "13" becomes TCD=13 and a non-numeric code
        ' becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ODBCTORIS += " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & " and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                & " and  " _
                & " HCD=tb1.HCD)=1" _
                & " and " _
                & " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            ' Same conditions as the first branch, plus tb1.HCD equal to the numeric value of the
            ' given insurer code.
            ODBCTORIS += " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "   and " _
                & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                & " and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                & " and  " _
                & " HCD=tb1.HCD)=1" _
                & " and " _
                & " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "
        End If

        ' A normal return reaches the assignment of True at the end, even when the query returns
        ' no rows, because errors leave by the rethrow in Catch.
        DJON0C014 = False

        Try


            rs = dbj.ExecuteSql2(ODBCTORIS)

            ' With no rows, JISYFDW and OUTCNT are left unchanged.
            If rs.HasRows = True Then

                ' Each row read produces one record column in JISYFDW.
                While rs.Read()

                    Dim w日付 As Date = rs("tb1_NENDO")

                    ' OUTCNT is raised before the array is resized, so the first record lands at
                    ' index 1 and index 0 of the second dimension is never filled here.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve may only change the last dimension, so records are indexed by
                    ' the second subscript and the field dimension stays fixed at 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' NENDO is parsed as a date and cut to a two-digit year, e.g. a value in 2023
                    ' gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")  '１）年度

                    ' Val plus "00" pads the prefecture code to two digits, e.g. 1 becomes "01".
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")            '２）都道府県コード

                    ' The insurer code is padded to three digits, e.g. 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")             '０）保険者番号
                    JISYFDW(3, OUTCNT) = "04"        'データ区分
                    ' The creation date comes from the server clock at run time as six digits, not
                    ' from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")      '１０）作成年月日
                    ' Refer2 is called once per row to fetch DIV from 保険者マスタ for this row's HCD
                    ' and TCD. Val converts it to a number, and format "0" writes it without
                    ' padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0") '１１）保険者種類区分
                    ' Slots 7 to 76 are not written by this method. Slots 77–99 below each hold
                    ' one amount as a sign character ("0" for zero or positive, "-" for negative)
                    ' followed by its absolute value in 12 digits. For example, -1234 becomes
                    ' "-000000001234" and 500 becomes "0000000000500". An amount with more than 12
                    ' digits makes the field longer than 13 characters.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)    '２）予備

                    '天引後の保険者負担額(償還払いを含む）　被保険者数-A
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J4011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4011"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　被保険者数-B
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J4012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4012"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　被保険者数その他-A
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J4013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4013"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　入院時食事療養費
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J4016") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4016"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　入院時生活療養費
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J4021") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4021"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　特定療養費
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J4022") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4022"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　移送費
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J4023") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4023"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　高額療養費
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J4026") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4026"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　高額介護合算療養費
                    JISYFDW(85, OUTCNT) = If(rs("tb1_J4032") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4032"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　高額介護サービス費
                    JISYFDW(86, OUTCNT) = If(rs("tb1_J4033") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4033"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　高額介護予防サービス費
                    JISYFDW(87, OUTCNT) = If(rs("tb1_J4036") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4036"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　特定診査
                    JISYFDW(88, OUTCNT) = If(rs("tb1_J4061") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4061"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　特定保健指導
                    JISYFDW(89, OUTCNT) = If(rs("tb1_J4062") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4062"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　登録者等事務費
                    JISYFDW(90, OUTCNT) = If(rs("tb1_J4063") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4063"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　健康管理手当
                    JISYFDW(91, OUTCNT) = If(rs("tb1_J4066") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4066"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4066"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　保険給付及び事務受託関係事務収入計（A+B+被保険者その他-A+C)
                    JISYFDW(92, OUTCNT) = If(rs("tb1_J4081") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4081"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　計－１（６から９を除く）
                    JISYFDW(93, OUTCNT) = If(rs("tb1_J4082") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4082"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　計－２(６から１２を除く）
                    JISYFDW(94, OUTCNT) = If(rs("tb1_J4083") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4083"))).ToString("000000000000"))
                    '天引後の保険者負担額(償還払いを含む）　保健事業　一般分
                    JISYFDW(95, OUTCNT) = If(rs("tb1_J4086") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4086"))).ToString("000000000000"))
                    '保健事業　基本分（A)
                    JISYFDW(96, OUTCNT) = If(rs("tb1_J4091") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4091"))).ToString("000000000000"))
                    '保健事業　第三号イ分（B）
                    JISYFDW(97, OUTCNT) = If(rs("tb1_J4092") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4092"))).ToString("000000000000"))
                    '保健事業　第三号ロ－１分（C)
                    JISYFDW(98, OUTCNT) = If(rs("tb1_J4093") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4093"))).ToString("000000000000"))
                    '国保ヘルスアップ活動支援
                    JISYFDW(99, OUTCNT) = If(rs("tb1_J4096") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J4096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J4096"))).ToString("000000000000"))

                End While

            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one. Records written before the failure stay in JISYFDW, and OUTCNT stays
            ' advanced.
            Throw New Exception("DJON0C014 " + ex.Message, ex)

        Finally

            ' Runs on both success and failure; it is skipped only when ExecuteSql2 never returned
            ' a reader.
            If rs IsNot Nothing Then rs.Dispose() '追加

        End Try

        ' Reached only when no exception escaped, so True means the query and all row formatting
        ' completed.
        DJON0C014 = True

    End Function


End Class
