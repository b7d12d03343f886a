' Exports one block of health-checkup aggregate figures as fixed-width text fields. DJOY060054
' builds a filtered SQL query over JISY07002A and runs it through the shared dbj connection. Each
' returned row becomes one new column of the shared two-dimensional JISYFDW array, with OUTCNT as
' the column counter. The method appends to whatever earlier calls left in JISYFDW, so the caller
' decides when OUTCNT and the array start over, and it reads them once this call returns.
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.FileIO

Partial Public Class FPDCLASSjH30


#Region "在宅高齢者歯科健診検査項目毎集計表データ４－（３）疾病分類別結果件数及び所見検査結果結果"
    ''' <summary>
    ''' Takes a year range, a prefecture code and an optional insurer code, and appends one JISYFDW
    ''' column per matching row. The result is True when every row has been written; any failure
    ''' reaches the caller as an exception rather than as False.
    ''' </summary>
    Public Function DJOY060054(ByVal g開始年度 As String, ByVal g終了年度 As String,
                            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so that the Finally block can dispose it even when the query or
        ' a row conversion throws.
        Dim dbReader As OdbcDataReader = Nothing

        ' The select list aliases each column with a tb1_ prefix, and the row loop reads fields
        ' only through those aliases, so a renamed alias must be renamed in both places.
        Dim strSQL As String
        strSQL = ""
        strSQL &= "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J4021 As tb1_J4021"
        strSQL &= ", tb1.J4031 As tb1_J4031"
        strSQL &= ", tb1.J400101 As tb1_J400101"
        strSQL &= ", tb1.J404101 As tb1_J404101"
        strSQL &= ", tb1.J404401 As tb1_J404401"
        strSQL &= ", tb1.J404501 As tb1_J404501"
        strSQL &= ", tb1.J400102 As tb1_J400102"
        strSQL &= ", tb1.J404102 As tb1_J404102"
        strSQL &= ", tb1.J404402 As tb1_J404402"
        strSQL &= ", tb1.J404502 As tb1_J404502"
        strSQL &= ", tb1.J400103 As tb1_J400103"
        strSQL &= ", tb1.J404103 As tb1_J404103"
        strSQL &= ", tb1.J404403 As tb1_J404403"
        strSQL &= ", tb1.J404503 As tb1_J404503"
        strSQL &= ", tb1.J400104 As tb1_J400104"
        strSQL &= ", tb1.J404104 As tb1_J404104"
        strSQL &= ", tb1.J404404 As tb1_J404404"
        strSQL &= ", tb1.J404504 As tb1_J404504"
        strSQL &= ", tb1.J400105 As tb1_J400105"
        strSQL &= ", tb1.J404105 As tb1_J404105"
        strSQL &= ", tb1.J404405 As tb1_J404405"
        strSQL &= ", tb1.J404505 As tb1_J404505"
        strSQL &= ", tb1.J400106 As tb1_J400106"
        strSQL &= ", tb1.J404106 As tb1_J404106"
        strSQL &= ", tb1.J404406 As tb1_J404406"
        strSQL &= ", tb1.J404506 As tb1_J404506"
        strSQL &= ", tb1.J400107 As tb1_J400107"
        strSQL &= ", tb1.J404107 As tb1_J404107"
        strSQL &= ", tb1.J404407 As tb1_J404407"
        strSQL &= ", tb1.J404507 As tb1_J404507"
        strSQL &= ", tb1.J400108 As tb1_J400108"
        strSQL &= ", tb1.J404108 As tb1_J404108"
        strSQL &= ", tb1.J404408 As tb1_J404408"
        strSQL &= ", tb1.J404508 As tb1_J404508"
        strSQL &= ", tb1.J400109 As tb1_J400109"
        strSQL &= ", tb1.J404109 As tb1_J404109"
        strSQL &= ", tb1.J404409 As tb1_J404409"
        strSQL &= ", tb1.J404509 As tb1_J404509"
        strSQL &= ", tb1.J4191 As tb1_J4191"
        strSQL &= ", tb1.J4201 As tb1_J4201"
        strSQL &= ", tb1.J4205 As tb1_J4205"
        strSQL &= ", tb1.J4211 As tb1_J4211"
        strSQL &= ", tb1.J4215 As tb1_J4215"
        strSQL &= ", tb1.J5191 As tb1_J5191"
        strSQL &= ", tb1.J5211 As tb1_J5211"
        strSQL &= ", tb1.J5215 As tb1_J5215"
        strSQL &= " from JISY07002A As tb1 "

        ' An empty insurer code selects every insurer in the prefecture; otherwise only that
        ' insurer is included. Both branches keep the same filters: the row's insurer must exist
        ' in 保険者マスタ for the same TCD, its 報告マスタ J_FPD must equal 1, and HCD 901 through 914 are
        ' excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with embedded single quotes doubled. The prefecture code
            ' passes through Val and is inserted unquoted, so "13" becomes 13 and non-numeric text
            ' becomes 0, which matches no prefecture.
            strSQL &= " where " &
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
            "  and " &
            "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " &
            "and " &
            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
            " and " & _
            "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
            " and " & _
            "  HCD=tb1.HCD)=1" & _
            " and " & _
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " & _
            "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " & _
            "tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer code is also passed through Val and inserted unquoted, so "012" is
            ' compared as 12. The excluded codes further down are quoted strings.
            strSQL &= " where " &
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
            "  and " &
            "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " &
            "  and " &
            "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " &
            "and " &
            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
            " and " & _
            "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
            " and " & _
            "  HCD=tb1.HCD)=1" & _
            " and " & _
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " & _
            "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " & _
            "tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' This False never reaches the caller, because every failure below is rethrown and the
        ' normal path ends by setting True.
        DJOY060054 = False

        Try
            ' Any exception raised here or while converting a row is caught below and rethrown
            ' with the method name added.
            dbReader = dbj.ExecuteSql2(strSQL)

            ' With no rows the loop is skipped, OUTCNT and JISYFDW stay unchanged, and the method
            ' still returns True.
            If dbReader.HasRows() Then
                Do While dbReader.Read()

                    Dim 年度 As Date
                    年度 = dbReader("tb1_NENDO")
                    ' The counter is incremented first, so row data is written into columns 1 and
                    ' up. Column 0 is never filled by this method.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can keep existing data only when the last dimension changes,
                    ' which is why the row number is the second index and the field number the
                    ' first. Fields 0 to 200 exist, and any field this method does not set stays
                    ' Nothing in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed as a date and reduced to a two-digit year, so a date in 2023
                    ' is written as "23". A value Date.Parse cannot read throws and ends the whole
                    ' export.
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")
                    ' The prefecture code is zero-padded to two digits, so 7 becomes "07". The
                    ' insurer code on the next line is padded to three digits, so 12 becomes
                    ' "012".
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")
                    ' A fixed "04" is written for every row. Field 4 below holds the day the
                    ' export runs, not a date taken from the data.
                    JISYFDW(3, OUTCNT) = "04"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")

                    ' This lookup keys on HCD and TCD, as the query matched 保険者マスタ on both HCD
                    ' and TCD. The result is written as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")

                    ' Field 6 is 84 blanks. Fields 7 to 46 and 56 to 76 are not set by this
                    ' method.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Signed counts become 13 characters: a sign character followed by the
                    ' absolute value padded to 12 digits. For example, 37 becomes "0000000000037"
                    ' and -37 becomes "-000000000037". Every line using the same If pattern
                    ' follows this rule.
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J4021") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J4031") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4031"))).ToString("000000000000"))
                    ' Text fields 47 to 55 are padded with trailing spaces up to a width of 10 as
                    ' measured by LenB; if LenB returns 6, four spaces are added. Values that
                    ' already reach 10 are passed through unchanged and are not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J400101")) < 10, dbReader("tb1_J400101") & Space(10 - (LenB(dbReader("tb1_J400101")))), dbReader("tb1_J400101"))
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J404101") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404101"))).ToString("000000000000"))
                    ' Fields 80, 83, 86 and so on up to 104 are scaled by 100000, and the sign is
                    ' dropped. The result is always prefixed with "0", so 0.12345 is written as
                    ' "0000000012345" and -0.12345 gets the same output. Any fraction left after
                    ' scaling is rounded by the format, so 0.123456 gives 12345.6, which is
                    ' written as "0000000012346".
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404401") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J404501") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404501"))).ToString("000000000000"))
                    JISYFDW(48, OUTCNT) = If(LenB(dbReader("tb1_J400102")) < 10, dbReader("tb1_J400102") & Space(10 - (LenB(dbReader("tb1_J400102")))), dbReader("tb1_J400102"))
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J404102") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404102"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404402") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J404502") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404502"))).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If(LenB(dbReader("tb1_J400103")) < 10, dbReader("tb1_J400103") & Space(10 - (LenB(dbReader("tb1_J400103")))), dbReader("tb1_J400103"))
                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J404103") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404103"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404403") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(87, OUTCNT) = If(dbReader("tb1_J404503") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404503"))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(dbReader("tb1_J400104")) < 10, dbReader("tb1_J400104") & Space(10 - (LenB(dbReader("tb1_J400104")))), dbReader("tb1_J400104"))
                    JISYFDW(88, OUTCNT) = If(dbReader("tb1_J404104") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404104"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404404") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(90, OUTCNT) = If(dbReader("tb1_J404504") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404504"))).ToString("000000000000"))
                    JISYFDW(51, OUTCNT) = If(LenB(dbReader("tb1_J400105")) < 10, dbReader("tb1_J400105") & Space(10 - (LenB(dbReader("tb1_J400105")))), dbReader("tb1_J400105"))
                    JISYFDW(91, OUTCNT) = If(dbReader("tb1_J404105") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404105"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404405") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(93, OUTCNT) = If(dbReader("tb1_J404505") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404505"))).ToString("000000000000"))
                    JISYFDW(52, OUTCNT) = If(LenB(dbReader("tb1_J400106")) < 10, dbReader("tb1_J400106") & Space(10 - (LenB(dbReader("tb1_J400106")))), dbReader("tb1_J400106"))
                    JISYFDW(94, OUTCNT) = If(dbReader("tb1_J404106") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404106"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404406") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(96, OUTCNT) = If(dbReader("tb1_J404506") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404506"))).ToString("000000000000"))
                    JISYFDW(53, OUTCNT) = If(LenB(dbReader("tb1_J400107")) < 10, dbReader("tb1_J400107") & Space(10 - (LenB(dbReader("tb1_J400107")))), dbReader("tb1_J400107"))
                    JISYFDW(97, OUTCNT) = If(dbReader("tb1_J404107") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404107"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404407") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(99, OUTCNT) = If(dbReader("tb1_J404507") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404507"))).ToString("000000000000"))
                    JISYFDW(54, OUTCNT) = If(LenB(dbReader("tb1_J400108")) < 10, dbReader("tb1_J400108") & Space(10 - (LenB(dbReader("tb1_J400108")))), dbReader("tb1_J400108"))
                    JISYFDW(100, OUTCNT) = If(dbReader("tb1_J404108") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404108"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404408") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(102, OUTCNT) = If(dbReader("tb1_J404508") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404508"))).ToString("000000000000"))
                    JISYFDW(55, OUTCNT) = If(LenB(dbReader("tb1_J400109")) < 10, dbReader("tb1_J400109") & Space(10 - (LenB(dbReader("tb1_J400109")))), dbReader("tb1_J400109"))
                    JISYFDW(103, OUTCNT) = If(dbReader("tb1_J404109") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404109"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404409") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(105, OUTCNT) = If(dbReader("tb1_J404509") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404509"))).ToString("000000000000"))
                    ' The eight fields from here to 113 use the same signed 13-character encoding
                    ' as field 77. They are filled in order from 106 to 113 and hold the row's
                    ' J4191 to J5215 values.
                    JISYFDW(106, OUTCNT) = If(dbReader("tb1_J4191") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4191"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(dbReader("tb1_J4201") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4201"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(dbReader("tb1_J4205") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4205"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(dbReader("tb1_J4211") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4211"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(dbReader("tb1_J4215") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4215"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(dbReader("tb1_J5191") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J5191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J5191"))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(dbReader("tb1_J5211") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J5211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J5211"))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(dbReader("tb1_J5215") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J5215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J5215"))).ToString("000000000000"))


                Loop

            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is added
            ' to the front of the message so the caller can tell which export step failed.
            Throw New Exception("DJOY060054 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. The check is needed because
            ' dbReader is still Nothing if ExecuteSql2 threw before returning a reader.
            If Not dbReader Is Nothing Then dbReader.Dispose()
        End Try

        ' This is reached only when every row was written without an exception, so the caller sees
        ' either True or an exception.
        DJOY060054 = True

    End Function

#End Region
End Class
