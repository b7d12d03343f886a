' Exports yearly figures into the shared two-dimensional array JISYFDW, one column per selected
' row, for a prefecture code and an optional insurer code. A master query reads JISY08F11C rows in
' a year range. For each row, a second query fetches the matching JISY08F12C detail row. Each
' field is formatted into fixed-width text in a new column whose index comes from the shared
' counter OUTCNT. The counter, the array, the dbj connection and Refer2 belong to the partial
' class and are shared across its members.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Builds the master SQL from the arguments and appends one JISYFDW column per result row.
    ''' Quotes in the year bounds are doubled, but the prefecture and insurer codes are spliced in
    ''' unquoted, so they must be numeric text. An empty insurer code selects every insurer of the
    ''' prefecture except HCD 901 to 914.
    ''' </summary>
    Function DJOY07013F03(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim Myreader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim JISY1F12reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim USQL As String = ""
        Dim SEQ As String = ""

        'SQL文の編集
        USQL = "Select "
        USQL = USQL + " tb1.NENDO As tb1_NENDO"
        USQL = USQL + ", tb1.TCD As tb1_TCD"
        USQL = USQL + ", tb1.HCD As tb1_HCD"
        USQL = USQL + ", tb1.J0001 As tb1_J0001"
        USQL = USQL + ", tb1.J0011 As tb1_J0011"
        USQL = USQL + ", tb1.J0012 As tb1_J0012"
        USQL = USQL + ", tb1.J0013 As tb1_J0013"
        USQL = USQL + ", tb1.J0014 As tb1_J0014"
        USQL = USQL + ", tb1.J0015 As tb1_J0015"
        USQL = USQL + ", tb1.J0016 As tb1_J0016"
        USQL = USQL + ", tb1.J0017 As tb1_J0017"
        USQL = USQL + ", tb1.J0018 As tb1_J0018"
        USQL = USQL + ", tb1.J0019 As tb1_J0019"
        USQL = USQL + ", tb1.NENDO  As tb1_NENDO "
        USQL = USQL + ", tb1.TCD  As tb1_TCD "
        USQL = USQL + ", tb1.HCD  As tb1_HCD "
        USQL = USQL + " from JISY08F11C As tb1 "
        ' Both branches apply the same DIV, insurer-master and report-master filters; they differ
        ' only in whether HCD is pinned to one value.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            USQL = USQL + " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            USQL = USQL + "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            '高診連時は除外 20180322
            USQL = USQL + "  and   tb1.DIV=15"
            '特定健診のみ
            USQL = USQL + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' The scalar subquery must equal 1. When 報告マスタ has no row for the pair, the comparison
            ' is NULL and the row is dropped.
            USQL = USQL + " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" ' 20180326
            '後期を抽出除外
            USQL = USQL + " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            USQL = USQL + " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            USQL = USQL + "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            USQL = USQL + "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            '高診連時は除外 20180322
            USQL = USQL + "   and   tb1.DIV=15"
            '特定健診のみ
            USQL = USQL + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            USQL = USQL + " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" ' 20180326
            '後期を抽出除外
            USQL = USQL + " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The Catch always rethrows, so callers either get True or an exception, never False.
        DJOY07013F03 = False
        Try
            Myreader = dbj.ExecuteSql2(USQL)
            If Myreader.HasRows Then
                ' Runs one detail query per master row, so the cost grows with the number of
                ' selected rows.
                Do Until Myreader.Read = False

                    SEQ = ""
                    SEQ = SEQ & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    SEQ = SEQ & " FROM JISY08F12C As t1"
                    ' NENDO is converted with CDate and reformatted as yyyy/MM/dd before it is
                    ' matched against t1.NENDO. TCD and HCD are compared unquoted, as in the
                    ' master query.
                    SEQ = SEQ + " WHERE  t1.NENDO='" & CDate(Myreader("tb1_NENDO")).ToString("yyyy/MM/dd") & "' AND t1.TCD=" & Myreader("tb1_TCD") & " AND t1.HCD=" & Myreader("tb1_HCD")

                    ' Disposes the previous row's detail reader before the variable is reassigned,
                    ' so only one detail reader is open at a time.
                    If JISY1F12reader IsNot Nothing Then JISY1F12reader.Dispose()
                    JISY1F12reader = dbj.ExecuteSql2(SEQ)
                    ' Slots 1 to 8 default to "0", so a missing detail row or a NULL column yields
                    ' a zero field rather than an empty one. Slots 0 and 9 are not used.
                    Dim putDataNo13(9) As String
                    For k As Integer = 1 To 8
                        putDataNo13(k) = "0"
                    Next
                    ' Only the first detail row is read; any further matches are ignored.
                    If JISY1F12reader.HasRows AndAlso JISY1F12reader.Read() Then
                        If IsDBNull(JISY1F12reader("t1_J1501")) = False Then putDataNo13(1) = JISY1F12reader("t1_J1501")
                        If IsDBNull(JISY1F12reader("t1_J1502")) = False Then putDataNo13(2) = JISY1F12reader("t1_J1502")
                        If IsDBNull(JISY1F12reader("t1_J1503")) = False Then putDataNo13(3) = JISY1F12reader("t1_J1503")
                        If IsDBNull(JISY1F12reader("t1_J1504")) = False Then putDataNo13(4) = JISY1F12reader("t1_J1504")
                        If IsDBNull(JISY1F12reader("t1_J1505")) = False Then putDataNo13(5) = JISY1F12reader("t1_J1505")
                        If IsDBNull(JISY1F12reader("t1_J1506")) = False Then putDataNo13(6) = JISY1F12reader("t1_J1506")
                        If IsDBNull(JISY1F12reader("t1_J1508")) = False Then putDataNo13(7) = JISY1F12reader("t1_J1508")
                        If IsDBNull(JISY1F12reader("t1_J1509")) = False Then putDataNo13(8) = JISY1F12reader("t1_J1509")
                    End If
                    Dim J1501 As String = putDataNo13(1)
                    Dim J1502 As String = putDataNo13(2)
                    Dim J1503 As String = putDataNo13(3)
                    Dim J1504 As String = putDataNo13(4)
                    Dim J1505 As String = putDataNo13(5)
                    Dim J1506 As String = putDataNo13(6)
                    Dim J1508 As String = putDataNo13(7)
                    Dim J1509 As String = putDataNo13(8)

                    ' OUTCNT is advanced before the write, so each master row gets its own column.
                    ' ReDim Preserve can only grow the last dimension, which is why rows run along
                    ' the second index.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year, e.g. a NENDO of 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(Myreader("tb1_NENDO")).ToString("yy")
                    ' Val reads the leading number, so TCD 7 becomes "07", and on the next line
                    ' HCD 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(Myreader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(Myreader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03" '回数
                    ' The creation-date field is today's date as yyMMdd, e.g. "240315", not the
                    ' data's year.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Looks up DIV for this insurer and prefecture in 保険者マスタ through Refer2. Val
                    ' turns non-numeric text into 0, giving "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Myreader("tb1_HCD") & " and TCD=" & Myreader("tb1_TCD"))).ToString("0")

                    ' Slot 6 is a block of 84 spaces. Slots 7 to 46 and 48 to 76 are not set here.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Pads J0001 with spaces until LenB reaches 10, e.g. LenB 6 gets 4 spaces. A
                    ' longer value is passed through untruncated.
                    JISYFDW(47, OUTCNT) = If(LenB(Myreader("tb1_J0001")) < 10, Myreader("tb1_J0001") & New String(" "c, 10 - LenB(Myreader("tb1_J0001"))), Myreader("tb1_J0001"))

                    ' Each amount becomes a sign character plus 12 zero-padded digits: 1234 gives
                    ' "0000000001234" and -56 gives "-000000000056". The format string has no
                    ' decimals, so fractions are rounded to whole numbers. Magnitudes above 12
                    ' digits make the field longer than 13 characters.
                    JISYFDW(77, OUTCNT) = If(Myreader("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(Myreader("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Myreader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(Myreader("tb1_J0012") >= 0, "0" + Math.Abs(Decimal.Parse(Myreader("tb1_J0012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Myreader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(Myreader("tb1_J0013") >= 0, "0" + Math.Abs(Decimal.Parse(Myreader("tb1_J0013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Myreader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(Myreader("tb1_J0014") >= 0, "0" + Math.Abs(Decimal.Parse(Myreader("tb1_J0014"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Myreader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(Myreader("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(Myreader("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Myreader("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(Myreader("tb1_J0016") >= 0, "0" + Math.Abs(Decimal.Parse(Myreader("tb1_J0016"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Myreader("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so five decimals survive:
                    ' 0.12345 becomes "0000000012345".
                    JISYFDW(83, OUTCNT) = If(Myreader("tb1_J0017") >= 0, "0" + Math.Abs(Decimal.Parse(Myreader("tb1_J0017") * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Myreader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(Myreader("tb1_J0018") >= 0, "0" + Math.Abs(Decimal.Parse(Myreader("tb1_J0018"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Myreader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(Myreader("tb1_J0019") >= 0, "0" + Math.Abs(Decimal.Parse(Myreader("tb1_J0019"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Myreader("tb1_J0019"))).ToString("000000000000"))

                    ' J1501 is a string compared with 0 through late binding. The default "0"
                    ' produces "0000000000000". Slots 86 to 93 take J1501 to J1506, then J1508 and
                    ' J1509.
                    JISYFDW(86, OUTCNT) = If(J1501 >= 0, "0" + Math.Abs(Decimal.Parse(J1501)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J1501)).ToString("000000000000"))

                    JISYFDW(87, OUTCNT) = If(J1502 >= 0, "0" + Math.Abs(Decimal.Parse(J1502)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J1502)).ToString("000000000000"))

                    JISYFDW(88, OUTCNT) = If(J1503 >= 0, "0" + Math.Abs(Decimal.Parse(J1503)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J1503)).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = If(J1504 >= 0, "0" + Math.Abs(Decimal.Parse(J1504)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J1504)).ToString("000000000000"))

                    JISYFDW(90, OUTCNT) = If(J1505 >= 0, "0" + Math.Abs(Decimal.Parse(J1505)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J1505)).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If(J1506 >= 0, "0" + Math.Abs(Decimal.Parse(J1506)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J1506)).ToString("000000000000"))

                    JISYFDW(92, OUTCNT) = If(J1508 >= 0, "0" + Math.Abs(Decimal.Parse(J1508)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J1508)).ToString("000000000000"))

                    JISYFDW(93, OUTCNT) = If(J1509 >= 0, "0" + Math.Abs(Decimal.Parse(J1509)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J1509)).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as the inner exception.
            Throw New Exception("DJOY07013F03 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure, so neither reader stays open after the method ends.
            If Myreader IsNot Nothing Then
                Myreader.Dispose()
            End If
            If JISY1F12reader IsNot Nothing Then
                JISY1F12reader.Dispose()
            End If
        End Try

        ' Reached only when every row was written without an exception.
        DJOY07013F03 = True

    End Function


End Class
