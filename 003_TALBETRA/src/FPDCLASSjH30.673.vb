' Builds output rows for status code "06". It reads DIV 26 rows of JISY08KF741 within a NENDO
' range for one prefecture number and, when one is given, one insurer number. For each row it
' fetches the DIV 27 row of the same table and the JISY08KF742 row that share its NENDO, TCD, HCD
' and KBN. Each source row becomes one new second-dimension slot of the class-level JISYFDW array,
' at the class-level counter OUTCNT, which is incremented before every write. Numbers are written
' as sign-prefixed 13-character strings and codes are padded to 10 bytes.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when it completes, whether or not any row matched. On any failure the wrapped
    ''' exception propagates, so the caller gets the exception and no return value.
    ''' </summary>
    Public Function DJOY070411F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rsj As OdbcDataReader = Nothing
        Dim SQL, mySQL As String

        Dim rsW1 As OdbcDataReader = Nothing

        SQL = ""
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"

        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        SQL = SQL & ", tb1.KBN  As tb1_KBN "
        SQL = SQL & ", tb1.KBN As tb1_KBN"

        SQL = SQL & " from JISY08KF741 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture. Otherwise an HCD filter
        ' is added. The two branches are the same apart from that filter, so a change to any other
        ' condition must be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where "
            ' Replace doubles each single quote so the year text stays inside its SQL literal.
            ' NENDO is filtered as a range between the two given values.
            SQL = SQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "  "
            ' Val turns the prefecture text into a number, and non-numeric text becomes 0. The
            ' value is inserted unquoted.
            SQL = SQL & " and   " & "tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            SQL = SQL & " and   " & "tb1.DIV=26"

            ' Keeps only rows whose HCD and TCD pair is present in 保険者マスタ.
            SQL = SQL & " and   " & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "

            ' The scalar subquery must equal 1. When 報告マスタ has no row for the pair, the subquery
            ' yields NULL, the comparison is not true, and the row is dropped.
            SQL = SQL & " and   " & "(select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1"
            ' Drops HCD values 901 through 914, compared as quoted text.
            SQL = SQL & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  "

            SQL = SQL & " and   " & "tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        Else
            SQL = SQL & " where "
            SQL = SQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "  "
            SQL = SQL & " and   " & "tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  "
            ' The insurer number goes through Val like the prefecture number, so "005" is written
            ' as 5.
            SQL = SQL & " and   " & "tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  "
            SQL = SQL & " and   " & "tb1.DIV=26"

            SQL = SQL & " and   " & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "

            SQL = SQL & " and   " & "(select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1"
            SQL = SQL & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  "
            SQL = SQL & " and   " & "tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If

        DJOY070411F06 = False

        Try
            ' rsj stays open for the whole loop and is released only in Finally.
            rsj = dbj.ExecuteSql2(SQL)

            If rsj.HasRows = True Then
                ' Runs once per matched DIV 26 row, stopping when Read returns False.
                Do Until rsj.Read <> True

                    Dim gkikan_wk As Date
                    ' NENDO is parsed to a Date so it can be written back as yyyy/MM/dd in the
                    ' follow-up keys below.
                    gkikan_wk = CDate(rsj.Item("tb1_NENDO"))


                    mySQL = ""
                    mySQL = mySQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    mySQL = mySQL & " FROM JISY08KF741 As t1"

                    ' Uses the key of the current outer row. TCD and HCD are inserted unquoted as
                    ' read, and KBN is inserted inside quotes.
                    mySQL = mySQL & " WHERE  t1.NENDO='" & gkikan_wk.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rsj.Item("tb1_TCD") & " AND t1.HCD=" & rsj.Item("tb1_HCD") & " AND t1.KBN   = '" & rsj.Item("tb1_KBN") & "'"
                    ' ↑KBN IS NECESSARY IN THE WHERE PARAM.

                    mySQL = mySQL & " AND t1.DIV=1+26"

                    ' rsW1 is reused for both follow-up queries in every iteration. The previous
                    ' reader is disposed before the variable is overwritten, and Finally disposes
                    ' the last one.
                    If rsW1 IsNot Nothing Then rsW1.Dispose()
                    rsW1 = dbj.ExecuteSql2(mySQL)

                    ' Ten slots with nine used. An entry keeps its start value when its column is null or
                    ' no DIV 27 row is found.
                    Dim wk(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        wk(k) = "0"
                    Next
                    ' Only the first matching row is read. With no row, every slot keeps the value
                    ' it had before this test.
                    If rsW1.HasRows = True AndAlso rsW1.Read() Then
                        If Not IsDBNull(rsW1.Item("t1_J0001")) Then
                            ' Under Option Strict Off the column value is converted to its string
                            ' form on assignment.
                            wk(0) = rsW1.Item("t1_J0001")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J0011")) Then
                            wk(1) = rsW1.Item("t1_J0011")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J0012")) Then
                            wk(2) = rsW1.Item("t1_J0012")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J0013")) Then
                            wk(3) = rsW1.Item("t1_J0013")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J0014")) Then
                            wk(4) = rsW1.Item("t1_J0014")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J0015")) Then
                            wk(5) = rsW1.Item("t1_J0015")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J0017")) Then
                            wk(6) = rsW1.Item("t1_J0017")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J0018")) Then
                            wk(7) = rsW1.Item("t1_J0018")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J0019")) Then
                            wk(8) = rsW1.Item("t1_J0019")
                        End If
                    End If

                    mySQL = ""
                    mySQL = mySQL & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    mySQL = mySQL & " FROM JISY08KF742 As t1"

                    mySQL = mySQL & " WHERE  t1.NENDO='" & gkikan_wk.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rsj.Item("tb1_TCD") & " AND t1.HCD=" & rsj.Item("tb1_HCD") & " AND t1.KBN   = '" & rsj.Item("tb1_KBN") & "'"

                    ' ↑KBN IS NECESSARY IN THE WHERE PARAM.

                    If rsW1 IsNot Nothing Then rsW1.Dispose()
                    rsW1 = dbj.ExecuteSql2(mySQL)

                    ' Eight slots with seven used. An entry keeps its start value when its column is null
                    ' or no row is found.
                    Dim wk_3(7) As String
                    ' Presets all seven used slots, so each value from JISY08KF742 is "0" unless a
                    ' row supplies it.
                    For k As Integer = 0 To 6
                        wk_3(k) = "0"
                    Next
                    ' As with the DIV 27 lookup, only the first row is used.
                    If rsW1.HasRows = True AndAlso rsW1.Read() Then
                        If Not IsDBNull(rsW1.Item("t1_J3501")) Then
                            wk_3(0) = rsW1.Item("t1_J3501")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J3502")) Then
                            wk_3(1) = rsW1.Item("t1_J3502")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J3503")) Then
                            wk_3(2) = rsW1.Item("t1_J3503")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J3504")) Then
                            wk_3(3) = rsW1.Item("t1_J3504")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J3505")) Then
                            wk_3(4) = rsW1.Item("t1_J3505")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J3508")) Then
                            wk_3(5) = rsW1.Item("t1_J3508")
                        End If
                        If Not IsDBNull(rsW1.Item("t1_J3509")) Then
                            wk_3(6) = rsW1.Item("t1_J3509")
                        End If
                    End If

                    ' The slots are copied into locals named after their source columns. For
                    ' example, wk(6) holds J0017, because J0016 is not read.
                    Dim wk0001 As String = wk(0)
                    Dim wk0011 As String = wk(1)
                    Dim wk0012 As String = wk(2)
                    Dim wk0013 As String = wk(3)
                    Dim wk0014 As String = wk(4)
                    Dim wk0015 As String = wk(5)
                    Dim wk0017 As String = wk(6)
                    Dim wk0018 As String = wk(7)
                    Dim wk0019 As String = wk(8)

                    Dim wk3501 As String = wk_3(0)
                    Dim wk3502 As String = wk_3(1)
                    Dim wk3503 As String = wk_3(2)
                    Dim wk3504 As String = wk_3(3)
                    Dim wk3505 As String = wk_3(4)
                    Dim wk3508 As String = wk_3(5)
                    Dim wk3509 As String = wk_3(6)

                    ' The counter is advanced before the write, so this row lands at the new
                    ' OUTCNT value and OUTCNT ends equal to the index of the last row written.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps earlier rows, but it can only grow the last dimension. That
                    ' is why rows are the second subscript and the 0 to 200 field range is the
                    ' first.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the last two digits of the NENDO year, so a date in the year 2023
                    ' gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(rsj.Item("tb1_NENDO")).ToString("yy") ' 年度 779
                    ' Zero-padded widths: TCD 1 gives "01" and HCD 5 gives "005".
                    JISYFDW(1, OUTCNT) = Val(rsj.Item("tb1_TCD")).ToString("00") ' 都道府県 59
                    JISYFDW(2, OUTCNT) = Val(rsj.Item("tb1_HCD")).ToString("000") ' 保険者 368
                    ' The same constant is written for every row from this method.
                    JISYFDW(3, OUTCNT) = "06" ' 状態コード
                    ' Uses the run date, not a value from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") ' 報告データ作成年月日 65-70
                    ' Looks up DIV in 保険者マスタ for the same HCD and TCD pair and writes it with no
                    ' padding. Val gives 0 when the lookup returns no numeric text.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsj.Item("tb1_HCD") & " and TCD=" & rsj.Item("tb1_TCD"))).ToString("0")
                    ' Fixed run of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84) ' 空白

                    ' Pads J0001 with spaces up to 10 by the length LenB reports, and longer
                    ' values are kept whole. For example, "ABC" has length 3, so 7 spaces are
                    ' added.
                    JISYFDW(47, OUTCNT) = If(LenB(rsj.Item("tb1_J0001")) < 10, rsj.Item("tb1_J0001") & New String(" ", 10 - LenB(rsj.Item("tb1_J0001"))), rsj.Item("tb1_J0001")) ' 支部単位被保険者組合コード 937-946

                    ' Each number becomes "0" for zero or positive values and "-" for negative
                    ' ones, followed by its absolute value in at least 12 digits. For example,
                    ' 1234 gives "0000000001234" and -1234 gives "-000000001234". Values of 10^12
                    ' or more produce a longer string.
                    JISYFDW(77, OUTCNT) = If(rsj.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0011"))).ToString("000000000000")) ' 1967-1978
                    JISYFDW(78, OUTCNT) = If(rsj.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0012"))).ToString("000000000000")) ' 1979-1990
                    JISYFDW(79, OUTCNT) = If(rsj.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0013"))).ToString("000000000000")) ' 1991-2002
                    JISYFDW(80, OUTCNT) = If(rsj.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0014"))).ToString("000000000000")) ' 2003-2014
                    JISYFDW(81, OUTCNT) = If(rsj.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0015"))).ToString("000000000000")) ' 2015-2026
                    ' J0017 is multiplied by 100000 before the same encoding. For example, 0.12345
                    ' becomes 12345, giving "0000000012345", and -0.5 becomes -50000, giving
                    ' "-000000050000".
                    JISYFDW(82, OUTCNT) = If(rsj.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0017") * 100000)).ToString("000000000000")) ' 2039-2050
                    JISYFDW(83, OUTCNT) = If(rsj.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0018"))).ToString("000000000000")) ' 2051-2062
                    JISYFDW(84, OUTCNT) = If(rsj.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj.Item("tb1_J0019"))).ToString("000000000000")) ' 2063-2074



                    ' The same 10-length padding, applied to J0001 from the DIV 27 row.
                    JISYFDW(48, OUTCNT) = If(LenB(wk0001) < 10, wk0001 & New String(" ", 10 - LenB(wk0001)), wk0001) ' 支部組合番号 947-956

                    ' Fields 85 to 92 repeat the encoding of fields 77 to 84 for the DIV 27
                    ' values. A slot preset to "0" is written as "0000000000000".
                    JISYFDW(85, OUTCNT) = If(wk0011 >= 0, "0" & Math.Abs(Decimal.Parse(wk0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk0011)).ToString("000000000000")) ' 2075-2086
                    JISYFDW(86, OUTCNT) = If(wk0012 >= 0, "0" & Math.Abs(Decimal.Parse(wk0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk0012)).ToString("000000000000")) ' 2087-2098
                    JISYFDW(87, OUTCNT) = If(wk0013 >= 0, "0" & Math.Abs(Decimal.Parse(wk0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk0013)).ToString("000000000000")) ' 2099-2110
                    JISYFDW(88, OUTCNT) = If(wk0014 >= 0, "0" & Math.Abs(Decimal.Parse(wk0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk0014)).ToString("000000000000")) ' 2111-2122
                    JISYFDW(89, OUTCNT) = If(wk0015 >= 0, "0" & Math.Abs(Decimal.Parse(wk0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk0015)).ToString("000000000000")) ' 2123-2134
                    ' Uses the same 100000 scaling as field 82.
                    JISYFDW(90, OUTCNT) = If(wk0017 >= 0, "0" & Math.Abs(Decimal.Parse(wk0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk0017 * 100000)).ToString("000000000000")) ' 2167-2178
                    JISYFDW(91, OUTCNT) = If(wk0018 >= 0, "0" & Math.Abs(Decimal.Parse(wk0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk0018)).ToString("000000000000")) ' 2179-2190
                    JISYFDW(92, OUTCNT) = If(wk0019 >= 0, "0" & Math.Abs(Decimal.Parse(wk0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk0019)).ToString("000000000000")) ' 2191-2202

                    ' Fields 93 to 99 take the JISY08KF742 values with the same sign-and-12-digit
                    ' encoding. No scaling is applied here.
                    JISYFDW(93, OUTCNT) = If(wk3501 >= 0, "0" & Math.Abs(Decimal.Parse(wk3501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk3501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wk3502 >= 0, "0" & Math.Abs(Decimal.Parse(wk3502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk3502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(wk3503 >= 0, "0" & Math.Abs(Decimal.Parse(wk3503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk3503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wk3504 >= 0, "0" & Math.Abs(Decimal.Parse(wk3504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk3504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wk3505 >= 0, "0" & Math.Abs(Decimal.Parse(wk3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk3505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wk3508 >= 0, "0" & Math.Abs(Decimal.Parse(wk3508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk3508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wk3509 >= 0, "0" & Math.Abs(Decimal.Parse(wk3509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk3509)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so its stack trace survives.
            Throw New Exception("DJOY070411F06 " & ex.Message, ex)

        Finally
            ' Runs on both success and failure, disposing whichever readers were opened.
            If rsW1 IsNot Nothing Then rsW1.Dispose()
            If Not rsj Is Nothing Then
                rsj.Dispose()
            End If
        End Try

        ' Reached only when the Try block finished without an exception.
        DJOY070411F06 = True
    End Function

End Class
