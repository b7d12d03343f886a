' Builds the type 09 records of a fixed-layout output table from two related database tables. One
' query picks the base rows of JISY08F221 for a span of years and a prefecture, optionally
' narrowed to one insurer. For each base row, a second query fetches the matching JISY08F222 row
' by year, prefecture and insurer. Each base row becomes one new column of the class-level array
' JISYFDW, whose slot numbers act as field positions, and OUTCNT counts the records written so
' far, so each call appends after whatever earlier calls stored. Amounts are written as a sign
' character followed by twelve zero-padded digits.
Option Explicit On
Imports System.Data.Odbc
Imports System.Math

Partial Public Class FPDCLASSjH30

    '==================================
    '第09号レコード(行)
    Public Function DJOY07021F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '==================================

        Dim r9 As OdbcDataReader = Nothing
        Dim r9R As OdbcDataReader = Nothing

        Dim sqlstr9 As String = ""
        Dim sqlstr9R As String = ""


        ' The base query keeps only rows with DIV 45 whose insurer exists in 保険者マスタ for the same
        ' prefecture and whose 報告マスタ entry has J_FPD equal to 1, and it drops insurer numbers 901
        ' through 914.
        sqlstr9 = "Select "
        sqlstr9 &= " tb1.NENDO As tb1_NENDO"
        sqlstr9 &= ", tb1.TCD As tb1_TCD"
        sqlstr9 &= ", tb1.HCD As tb1_HCD"
        sqlstr9 &= ", tb1.J0001 As tb1_J0001"
        sqlstr9 &= ", tb1.J0011 As tb1_J0011"
        sqlstr9 &= ", tb1.J0012 As tb1_J0012"
        sqlstr9 &= ", tb1.J0013 As tb1_J0013"
        sqlstr9 &= ", tb1.J0014 As tb1_J0014"
        sqlstr9 &= ", tb1.J0015 As tb1_J0015"
        sqlstr9 &= ", tb1.J0017 As tb1_J0017"
        sqlstr9 &= ", tb1.J0018 As tb1_J0018"
        sqlstr9 &= ", tb1.J0019 As tb1_J0019"
        sqlstr9 &= ", tb1.NENDO  As tb1_NENDO "
        sqlstr9 &= ", tb1.TCD  As tb1_TCD "
        sqlstr9 &= " from JISY08F221 As tb1 "

        ' An empty insurer number selects all insurers of the prefecture; otherwise an HCD
        ' condition is added. The year bounds have single quotes doubled, while the prefecture and
        ' insurer numbers go through Val, so text that is not a number is sent as 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sqlstr9 &= " where " _
& " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
& "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
& "  and   tb1.DIV=45 " _
& "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
& "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
& "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            sqlstr9 &= " where " _
& " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
& "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
& "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
& "   and   tb1.DIV=45 " _
& "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
& "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
& "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result stays False only until the end; any failure is rethrown below, so callers see
        ' either True or an exception.
        DJOY07021F09 = False

        Try

            r9 = dbj.ExecuteSql2(sqlstr9)            'SQLステートメントの実行

            ' With no matching rows nothing is appended to JISYFDW, and the method still returns
            ' True.
            If r9.HasRows = True Then
                While r9.Read()
                    '============================================
                    Dim wvalues() As String = {"0", "0", "0", "0", "0", "0", "0", "0"}
                    Dim w年度 As Date
                    ' NENDO is read as a Date and reformatted as yyyy/MM/dd to key the second
                    ' query, so that lookup depends on the year column holding a date value.
                    w年度 = r9("tb1_NENDO")

                    sqlstr9R = ""
                    sqlstr9R &= "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    sqlstr9R &= " FROM JISY08F222 As t1"
                    sqlstr9R &= " WHERE " _
                    & " t1.NENDO='" & w年度.ToString("yyyy/MM/dd") & "'" _
                    & " AND t1.TCD=" & r9("tb1_TCD") _
                    & " AND t1.HCD=" & r9("tb1_HCD")

                    ' Each pass of the loop closes the previous lookup reader before opening the
                    ' next one; the last reader is closed in Finally.
                    If r9R IsNot Nothing Then r9R.Dispose()
                    r9R = dbj.ExecuteSql2(sqlstr9R)            'SQLステートメントの実行


                    ' Only the first matching row is read; any further rows with the same keys are
                    ' ignored.
                    If r9R.HasRows = True AndAlso r9R.Read() Then

                        If IsDBNull(r9R("t1_J3501")) = False Then
                            wvalues(0) = r9R("t1_J3501")      '保険税_課税額
                        End If
                        If IsDBNull(r9R("t1_J3502")) = False Then
                            wvalues(1) = r9R("t1_J3502")      '保険税_徴収額
                        End If
                        If IsDBNull(r9R("t1_J3503")) = False Then
                            wvalues(2) = r9R("t1_J3503")      '保険税_収入未済額
                        End If
                        If IsDBNull(r9R("t1_J3504")) = False Then
                            wvalues(3) = r9R("t1_J3504")      '保険税_不納欠損額
                        End If
                        If IsDBNull(r9R("t1_J3505")) = False Then
                            wvalues(4) = r9R("t1_J3505")      '保険税_収入歩合
                        End If
                        If IsDBNull(r9R("t1_J3508")) = False Then
                            wvalues(5) = r9R("t1_J3508")      '現年度分_課税額
                        End If
                        If IsDBNull(r9R("t1_J3509")) = False Then
                            wvalues(6) = r9R("t1_J3509")      '現年度分_徴収額
                        End If
                    End If

                    Dim wj1, wj2, wj3, wj4, wj5, wj6, wj7 As String

                    wj1 = wvalues(0)      '保険税_課税額
                    wj2 = wvalues(1)      '保険税_徴収額
                    wj3 = wvalues(2)      '保険税_収入未済額
                    wj4 = wvalues(3)      '保険税_不納欠損額
                    wj5 = wvalues(4)      '保険税_収入歩合
                    wj6 = wvalues(5)      '現年度分_課税額
                    wj7 = wvalues(6)      '現年度分_徴収額


                    '**2017.11.26*****************************************
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so each record becomes a
                    ' new column OUTCNT with 201 field slots (0 to 200); slots not set here stay
                    ' Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the last two digits of the year, and fields 1 and 2 are the
                    ' prefecture and insurer numbers zero-padded to two and three digits, so
                    ' insurer 7 becomes "007".
                    JISYFDW(0, OUTCNT) = Date.Parse(r9("tb1_NENDO")).ToString("yy")               '年度
                    JISYFDW(1, OUTCNT) = Val(r9("tb1_TCD")).ToString("00")                       '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(r9("tb1_HCD")).ToString("000")                       '保険者番号
                    JISYFDW(3, OUTCNT) = "09"                                                        'レコード種別
                    ' The processing date is today's date, so running the same data on another day
                    ' gives a different record.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                      '処理日
                    ' The DIV value from 保険者マスタ for this insurer and prefecture goes through Val,
                    ' so an empty or non-numeric result is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & r9("tb1_HCD") & " and TCD=" & r9("tb1_TCD"))).ToString("0")    '政令市区分
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                               '予備(1)
                    ' J0001 is right-padded with spaces when LenB reports fewer than 10; longer
                    ' values are kept whole rather than cut.
                    JISYFDW(47, OUTCNT) = If(LenB(r9("tb1_J0001")) < 10, r9("tb1_J0001") & New String(" ", 10 - LenB(r9("tb1_J0001"))), r9("tb1_J0001"))

                    ' Each amount is written as a sign character plus the absolute value in twelve
                    ' digits: 5678 becomes "0000000005678" and -1234 becomes "-000000001234", 13
                    ' characters either way.
                    JISYFDW(77, OUTCNT) = If(r9("tb1_J0011") >= 0, "0" + Abs(Decimal.Parse(r9("tb1_J0011"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(r9("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(r9("tb1_J0012") >= 0, "0" + Abs(Decimal.Parse(r9("tb1_J0012"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(r9("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(r9("tb1_J0013") >= 0, "0" + Abs(Decimal.Parse(r9("tb1_J0013"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(r9("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(r9("tb1_J0014") >= 0, "0" + Abs(Decimal.Parse(r9("tb1_J0014"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(r9("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(r9("tb1_J0015") >= 0, "0" + Abs(Decimal.Parse(r9("tb1_J0015"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(r9("tb1_J0015"))).ToString("000000000000"))
                    ' Only J0017 is multiplied by 100000 before formatting, so a value of 0.5 is
                    ' written as "0000000050000".
                    JISYFDW(82, OUTCNT) = If(r9("tb1_J0017") >= 0, "0" + Abs(Decimal.Parse(r9("tb1_J0017") * 100000)).ToString("000000000000"), "-" + Abs(Decimal.Parse(r9("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(r9("tb1_J0018") >= 0, "0" + Abs(Decimal.Parse(r9("tb1_J0018"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(r9("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(r9("tb1_J0019") >= 0, "0" + Abs(Decimal.Parse(r9("tb1_J0019"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(r9("tb1_J0019"))).ToString("000000000000"))



                    ' These values come from the JISY08F222 lookup and stay "0" when that
                    ' lookup finds no row or a column is DBNull.
                    JISYFDW(85, OUTCNT) = If(wj1 >= 0, "0" + Abs(Decimal.Parse(wj1)).ToString("000000000000"), "-" + Abs(Decimal.Parse(wj1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(wj2 >= 0, "0" + Abs(Decimal.Parse(wj2)).ToString("000000000000"), "-" + Abs(Decimal.Parse(wj2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wj3 >= 0, "0" + Abs(Decimal.Parse(wj3)).ToString("000000000000"), "-" + Abs(Decimal.Parse(wj3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wj4 >= 0, "0" + Abs(Decimal.Parse(wj4)).ToString("000000000000"), "-" + Abs(Decimal.Parse(wj4)).ToString("000000000000"))
                    ' J3505 is formatted without scaling, unlike J0017 above.
                    JISYFDW(89, OUTCNT) = If(wj5 >= 0, "0" + Abs(Decimal.Parse(wj5)).ToString("000000000000"), "-" + Abs(Decimal.Parse(wj5)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wj6 >= 0, "0" + Abs(Decimal.Parse(wj6)).ToString("000000000000"), "-" + Abs(Decimal.Parse(wj6)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wj7 >= 0, "0" + Abs(Decimal.Parse(wj7)).ToString("000000000000"), "-" + Abs(Decimal.Parse(wj7)).ToString("000000000000"))

                End While

            End If

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY07021F09 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finishes or fails.
            If r9R IsNot Nothing Then r9R.Dispose()
            If r9 IsNot Nothing Then r9.Dispose()
        End Try
        DJOY07021F09 = True
    End Function
End Class
