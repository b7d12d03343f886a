' Builds fixed-width output records for one prefecture's insurers over a range of years. Each
' qualifying DIV=8 row of JISY09F11 is read and paired with the DIV=9 row of JISY09F11 and the
' JISY09F12 row that share its NENDO, TCD and HCD. The primary reader stays open while two
' secondary queries run for each of its rows through dbj.ExecuteSql2. Each record's values become
' zero-padded, sign-prefixed text in a new column of the two-dimensional JISYFDW array, and OUTCNT
' counts the records. JISYFDW and OUTCNT are declared outside this method, so new records are
' added after whatever earlier calls stored.
Imports System.Data.OleDb
Imports TALBETRA.Consts
Imports TALBETRA.modCS
Imports TALBETRA.modString

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been appended, and rethrows any database or
    ''' conversion error. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every eligible insurer of the prefecture;
    ''' otherwise only that insurer. The two year arguments are compared as text in a BETWEEN, so
    ''' both bounds are inclusive.
    ''' </summary>
    Public Function DJOY0801F02(
                               ByVal g開始年度 As String,
                               ByVal g終了年度 As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim objReader As Odbc.OdbcDataReader = Nothing

        Dim objReader2 As Odbc.OdbcDataReader = Nothing
        ' The True assignment at the end overwrites this default. Every failure leaves by
        ' exception, so False never reaches the caller.
        DJOY0801F02 = False

        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        ' Holds the current row's NENDO as a Date so the secondary queries can write it back as a
        ' yyyy/MM/dd literal.
        Dim wkdNendo As Date


        ' Working copies of the comparison values (J00xx) and the supplementary values (J15xx).
        ' They are refilled from the per-row arrays before each record is formatted.
        Dim strJ0001 As String = ""
        Dim strJ0011 As String = ""
        Dim strJ0012 As String = ""
        Dim strJ0013 As String = ""
        Dim strJ0014 As String = ""
        Dim strJ0015 As String = ""
        Dim strJ0016 As String = ""
        Dim strJ0017 As String = ""
        Dim strJ0018 As String = ""
        Dim strJ0019 As String = ""
        Dim strJ1501 As String = ""
        Dim strJ1502 As String = ""
        Dim strJ1503 As String = ""
        Dim strJ1504 As String = ""
        Dim strJ1505 As String = ""
        Dim strJ1506 As String = ""
        Dim strJ1508 As String = ""
        Dim strJ1509 As String = ""


        ' Selects the key columns and the current-year values J0001 and J0011–J0019, which feed
        ' columns 47 and 77–85 of each record.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & " from JISY09F11 As tb1 "
        ' Both branches share these filters: NENDO within the range, DIV=8, an insurer present in
        ' 保険者マスタ, a 報告マスタ row with J_FPD=1, and HCD outside 901–914. Only the second branch adds
        ' an insurer condition.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year strings are doubled so they stay inside their literals.
            ' The prefecture number goes through Long.Parse, so "07" is written as 7. Non-numeric
            ' text throws a FormatException here, before the Try, so it lacks the method-name
            ' prefix added below.
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                  " and   tb1.DIV=8" &
                  " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                  " tb1.HCD and TCD=tb1.TCD) " &
                  " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                  " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the first branch plus an HCD condition. Its value also goes through
            ' Long.Parse and so must be numeric.
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                  "  and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                  "  and   tb1.DIV=8" &
                  " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                  " tb1.HCD and TCD=tb1.TCD) " &
                  " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                  " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' From here on, errors carry the method name and both readers are disposed on every path.
        Try
            'ﾚｺｰﾄﾞｾｯﾄの取得
            objReader = dbj.ExecuteSql2(strSQL)

            ' With no rows the loop is skipped, nothing is appended, and the method still returns
            ' True.
            If objReader.HasRows = True Then

                Do Until objReader.Read() = False   'ファイルを読む
                    ' A NENDO value that cannot convert to Date throws and ends the whole run.
                    wkdNendo = objReader("tb1_NENDO")
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT "
                    strSQL2 = strSQL2 & "t1.J0001 As t1_J0001,"
                    strSQL2 = strSQL2 & "t1.J0011 As t1_J0011,"
                    strSQL2 = strSQL2 & "t1.J0012 As t1_J0012,"
                    strSQL2 = strSQL2 & "t1.J0013 As t1_J0013,"
                    strSQL2 = strSQL2 & "t1.J0014 As t1_J0014,"
                    strSQL2 = strSQL2 & "t1.J0015 As t1_J0015,"
                    strSQL2 = strSQL2 & "t1.J0016 As t1_J0016,"
                    strSQL2 = strSQL2 & "t1.J0017 As t1_J0017,"
                    strSQL2 = strSQL2 & "t1.J0018 As t1_J0018,"
                    strSQL2 = strSQL2 & "t1.J0019 As t1_J0019"
                    strSQL2 = strSQL2 & " FROM JISY09F11 As t1"
                    ' The date is written back as a yyyy/MM/dd text literal. TCD and HCD are
                    ' inserted unquoted, exactly as read from the primary row.
                    strSQL2 = strSQL2 & " WHERE t1.NENDO='" & wkdNendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objReader("tb1_TCD")
                    strSQL2 = strSQL2 & " AND t1.HCD=" & objReader("tb1_HCD")
                    ' DIV 1+8 selects the DIV=9 row of the same year, prefecture and insurer,
                    ' which supplies the comparison values.
                    strSQL2 = strSQL2 & " AND t1.DIV=1+8"
                    ' The previous secondary reader is disposed before a new one opens, so at most
                    ' one secondary reader is open beside the primary one.
                    If objReader2 IsNot Nothing Then objReader2.Dispose()
                    objReader2 = dbj.ExecuteSql2(strSQL2)
                    ' Declared inside the loop, so each insurer starts with the amounts at "0" and
                    ' never inherits the previous insurer's values.
                    Dim J107wk(19) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        J107wk(k) = "0"
                    Next
                    ' Only the first row of the DIV=9 result is read. With no row, every element
                    ' keeps the value it already had.
                    If objReader2.HasRows = True AndAlso objReader2.Read() Then


                        ' Index 0 receives J0001 and indexes 1–9 receive J0011–J0019 in order. A
                        ' NULL column leaves its element unchanged.
                        If IsDBNull(objReader2("t1_J0001")) Then
                        Else
                            J107wk(0) = objReader2("t1_J0001")
                        End If
                        If IsDBNull(objReader2("t1_J0011")) Then
                        Else
                            J107wk(1) = objReader2("t1_J0011")
                        End If
                        If IsDBNull(objReader2("t1_J0012")) Then
                        Else
                            J107wk(2) = objReader2("t1_J0012")
                        End If
                        If IsDBNull(objReader2("t1_J0013")) Then
                        Else
                            J107wk(3) = objReader2("t1_J0013")
                        End If
                        If IsDBNull(objReader2("t1_J0014")) Then
                        Else
                            J107wk(4) = objReader2("t1_J0014")
                        End If
                        If IsDBNull(objReader2("t1_J0015")) Then
                        Else
                            J107wk(5) = objReader2("t1_J0015")
                        End If
                        If IsDBNull(objReader2("t1_J0016")) Then
                        Else
                            J107wk(6) = objReader2("t1_J0016")
                        End If
                        If IsDBNull(objReader2("t1_J0017")) Then
                        Else
                            J107wk(7) = objReader2("t1_J0017")
                        End If
                        If IsDBNull(objReader2("t1_J0018")) Then
                        Else
                            J107wk(8) = objReader2("t1_J0018")
                        End If
                        If IsDBNull(objReader2("t1_J0019")) Then
                        Else
                            J107wk(9) = objReader2("t1_J0019")
                        End If

                    End If

                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT "
                    strSQL2 = strSQL2 & "t1.J1501 As t1_J1501,"
                    strSQL2 = strSQL2 & "t1.J1502 As t1_J1502,"
                    strSQL2 = strSQL2 & "t1.J1503 As t1_J1503,"
                    strSQL2 = strSQL2 & "t1.J1504 As t1_J1504,"
                    strSQL2 = strSQL2 & "t1.J1505 As t1_J1505,"
                    strSQL2 = strSQL2 & "t1.J1506 As t1_J1506,"
                    strSQL2 = strSQL2 & "t1.J1508 As t1_J1508,"
                    strSQL2 = strSQL2 & "t1.J1509 As t1_J1509"
                    ' Supplementary values come from JISY09F12, matched on NENDO, TCD and HCD with
                    ' no DIV condition. Again only the first row is used.
                    strSQL2 = strSQL2 & " FROM JISY09F12 As t1"
                    strSQL2 = strSQL2 & " WHERE "
                    strSQL2 = strSQL2 & " t1.NENDO='" & wkdNendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objReader("tb1_TCD")
                    strSQL2 = strSQL2 & " AND t1.HCD=" & objReader("tb1_HCD")
                    If objReader2 IsNot Nothing Then objReader2.Dispose()
                    objReader2 = dbj.ExecuteSql2(strSQL2)

                    ' Index 0 is unused. Indexes 1–6 hold J1501–J1506, and 7 and 8 hold J1508 and
                    ' J1509, since J1507 is not read.
                    Dim FPSYU_xmlwk(9) As String
                    For k As Integer = 1 To 8
                        FPSYU_xmlwk(k) = "0"
                    Next

                    If objReader2.HasRows = True AndAlso objReader2.Read() Then

                        If IsDBNull(objReader2("t1_J1501")) Then
                        Else
                            FPSYU_xmlwk(1) = objReader2("t1_J1501")
                        End If
                        If IsDBNull(objReader2("t1_J1502")) Then
                        Else
                            FPSYU_xmlwk(2) = objReader2("t1_J1502")
                        End If
                        If IsDBNull(objReader2("t1_J1503")) Then
                        Else
                            FPSYU_xmlwk(3) = objReader2("t1_J1503")
                        End If
                        If IsDBNull(objReader2("t1_J1504")) Then
                        Else
                            FPSYU_xmlwk(4) = objReader2("t1_J1504")
                        End If
                        If IsDBNull(objReader2("t1_J1505")) Then
                        Else
                            FPSYU_xmlwk(5) = objReader2("t1_J1505")
                        End If
                        If IsDBNull(objReader2("t1_J1506")) Then
                        Else
                            FPSYU_xmlwk(6) = objReader2("t1_J1506")
                        End If
                        If IsDBNull(objReader2("t1_J1508")) Then
                        Else
                            FPSYU_xmlwk(7) = objReader2("t1_J1508")
                        End If
                        If IsDBNull(objReader2("t1_J1509")) Then
                        Else
                            FPSYU_xmlwk(8) = objReader2("t1_J1509")
                        End If

                    End If

                    ' Copying into named strings keeps the formatting code below independent of
                    ' the array indexes.
                    strJ0001 = J107wk(0)
                    strJ0011 = J107wk(1)
                    strJ0012 = J107wk(2)
                    strJ0013 = J107wk(3)
                    strJ0014 = J107wk(4)
                    strJ0015 = J107wk(5)
                    strJ0016 = J107wk(6)
                    strJ0017 = J107wk(7)
                    strJ0018 = J107wk(8)
                    strJ0019 = J107wk(9)
                    strJ1501 = FPSYU_xmlwk(1)
                    strJ1502 = FPSYU_xmlwk(2)
                    strJ1503 = FPSYU_xmlwk(3)
                    strJ1504 = FPSYU_xmlwk(4)
                    strJ1505 = FPSYU_xmlwk(5)
                    strJ1506 = FPSYU_xmlwk(6)
                    strJ1508 = FPSYU_xmlwk(7)
                    strJ1509 = FPSYU_xmlwk(8)


                    ' OUTCNT is raised before anything is stored, so each record lands in the new
                    ' last column and OUTCNT equals the highest column index in use.
                    OUTCNT = OUTCNT + 1


                    ' ReDim Preserve may change only the last dimension, so every record keeps 201
                    ' fields (0–200). The record count grows by one and existing records are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Column 0 is the two-digit year of NENDO, so 2023-04-01 gives "23". Column 1
                    ' pads TCD to two digits and column 2 pads HCD to three, so 7 and 12 give "07"
                    ' and "012".
                    JISYFDW(0, OUTCNT) = Date.Parse(objReader("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(objReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(objReader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    ' Column 3 is the constant "02". Column 4 is the date the method runs, not
                    ' NENDO.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer type is looked up by HCD and TCD and written as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objReader("tb1_HCD") & " and TCD=" & objReader("tb1_TCD"))).ToString("0")  '１:国保組合 ２:協会けんぽ ３:組合健保 ４:その他

                    ' Column 6 is 84 spaces. Columns 7–46, 49–76 and 103–200 of a new record are
                    ' not assigned here and stay Nothing from the ReDim.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Column 47 is J0001 padded with spaces to a width of 10 as counted by LenB. A
                    ' longer value is kept whole, not cut.
                    If LenB(objReader("tb1_J0001")) < 10 Then
                        JISYFDW(47, OUTCNT) = objReader("tb1_J0001") & Space(10 - LenB(objReader("tb1_J0001")))
                    Else
                        JISYFDW(47, OUTCNT) = objReader("tb1_J0001")
                    End If

                    ' Each amount becomes a sign character ("0" for zero or positive, "-" for
                    ' negative) followed by the absolute value in at least 12 digits with no
                    ' decimals. For example, -1234 gives "-000000001234". A value with more than
                    ' 12 digits makes the field longer than 13 characters.
                    JISYFDW(77, OUTCNT) = If(objReader("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader("tb1_J0011"))).ToString("000000000000")
                    JISYFDW(78, OUTCNT) = If(objReader("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader("tb1_J0012"))).ToString("000000000000")
                    JISYFDW(79, OUTCNT) = If(objReader("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader("tb1_J0013"))).ToString("000000000000")
                    JISYFDW(80, OUTCNT) = If(objReader("tb1_J0014") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader("tb1_J0014"))).ToString("000000000000")
                    JISYFDW(81, OUTCNT) = If(objReader("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader("tb1_J0015"))).ToString("000000000000")
                    JISYFDW(82, OUTCNT) = If(objReader("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader("tb1_J0016"))).ToString("000000000000")
                    ' J0017 is multiplied by 100000 before formatting, so 1.5 becomes 150000 and
                    ' is written "0000000150000". The sign is taken from the unscaled value.
                    JISYFDW(83, OUTCNT) = If(objReader("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader("tb1_J0017") * 100000)).ToString("000000000000")
                    JISYFDW(84, OUTCNT) = If(objReader("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader("tb1_J0018"))).ToString("000000000000")
                    JISYFDW(85, OUTCNT) = If(objReader("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader("tb1_J0019"))).ToString("000000000000")

                    ' Column 48 pads the DIV=9 row's J0001 in the same way as column 47.
                    If LenB(strJ0001) < 10 Then
                        JISYFDW(48, OUTCNT) = strJ0001 & Space(10 - LenB(strJ0001))
                    Else
                        JISYFDW(48, OUTCNT) = strJ0001
                    End If

                    ' Comparison values come from the DIV=9 query. A missing row or NULL column
                    ' there leaves "0", written as zero.
                    JISYFDW(86, OUTCNT) = If(CDbl(strJ0011) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ0011)).ToString("000000000000")
                    JISYFDW(87, OUTCNT) = If(CDbl(strJ0012) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ0012)).ToString("000000000000")
                    JISYFDW(88, OUTCNT) = If(CDbl(strJ0013) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ0013)).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = If(CDbl(strJ0014) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ0014)).ToString("000000000000")
                    JISYFDW(90, OUTCNT) = If(CDbl(strJ0015) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ0015)).ToString("000000000000")
                    JISYFDW(91, OUTCNT) = If(CDbl(strJ0016) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ0016)).ToString("000000000000")
                    ' As in column 83, the DIV=9 J0017 is scaled by 100000. CDbl converts the
                    ' string first, so the multiplication is numeric.
                    JISYFDW(92, OUTCNT) = If(CDbl(strJ0017) >= 0, "0", "-") & Math.Abs(Decimal.Parse(CDbl(strJ0017) * 100000)).ToString("000000000000")
                    JISYFDW(93, OUTCNT) = If(CDbl(strJ0018) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ0018)).ToString("000000000000")
                    JISYFDW(94, OUTCNT) = If(CDbl(strJ0019) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ0019)).ToString("000000000000")


                    ' Supplementary values behave the same way: a missing JISY09F12 row or NULL
                    ' column leaves "0".
                    JISYFDW(95, OUTCNT) = If(CDbl(strJ1501) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ1501)).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = If(CDbl(strJ1502) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ1502)).ToString("000000000000")
                    JISYFDW(97, OUTCNT) = If(CDbl(strJ1503) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ1503)).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = If(CDbl(strJ1504) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ1504)).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = If(CDbl(strJ1505) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ1505)).ToString("000000000000")
                    JISYFDW(100, OUTCNT) = If(CDbl(strJ1506) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ1506)).ToString("000000000000")
                    JISYFDW(101, OUTCNT) = If(CDbl(strJ1508) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ1508)).ToString("000000000000")
                    ' Column 102 is the last field this method fills. The supplementary group
                    ' occupies columns 95–102 in the order J1501–J1506, J1508, J1509.
                    JISYFDW(102, OUTCNT) = If(CDbl(strJ1509) >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJ1509)).ToString("000000000000")

                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException and its message gets the method
            ' name as a prefix. A record already counted in OUTCNT and partly filled is not
            ' removed.
            Throw New Exception("DJOY0801F02 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, disposing the secondary reader first and then the
            ' primary one.
            If objReader2 IsNot Nothing Then objReader2.Dispose()
            If Not objReader Is Nothing Then
                objReader.Dispose()
            End If

        End Try
        '   正常終了

        DJOY0801F02 = True
    End Function

End Class
