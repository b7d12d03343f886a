' Reads JISY07012 rows for a NENDO range, one TCD, an optional HCD and a DIV value, and appends
' each row as a new column of fixed-width text fields to the shared JISYFDW array. A row is kept
' only if it has a matching 保険者マスタ entry, a 報告マスタ J_FPD of 1, and an HCD outside 901 to 914. Codes
' are checked by ToNumericLiteral4 before they go unquoted into the SQL, and the year strings have
' their single quotes doubled. OUTCNT, shared with the caller, holds the last column filled, so
' successive calls keep appending after earlier ones.
Imports TALBETRA.Module1
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once every matching row has been appended, and also when no row matches. A
    ''' failing query or conversion ends the call with an exception instead. JISYFDW must already
    ''' have a first bound of 200, because new columns start at OUTCNT + 1.
    ''' </summary>
    Public Function DJOY06011108(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal gDIV As Integer) As Boolean
        Dim com1_READER As Odbc.OdbcDataReader = Nothing
        Dim sCOM1 As String = ""

        sCOM1 = "Select "
        sCOM1 = sCOM1 & " tb1.NENDO As tb1_NENDO"
        sCOM1 = sCOM1 & ", tb1.TCD As tb1_TCD"
        sCOM1 = sCOM1 & ", tb1.HCD As tb1_HCD"
        sCOM1 = sCOM1 & ", tb1.J4321 As tb1_J4321"
        sCOM1 = sCOM1 & ", tb1.J4331 As tb1_J4331"
        sCOM1 = sCOM1 & ", tb1.J434101 As tb1_J434101"
        sCOM1 = sCOM1 & ", tb1.J434501 As tb1_J434501"
        sCOM1 = sCOM1 & ", tb1.J434102 As tb1_J434102"
        sCOM1 = sCOM1 & ", tb1.J434502 As tb1_J434502"
        sCOM1 = sCOM1 & ", tb1.J434103 As tb1_J434103"
        sCOM1 = sCOM1 & ", tb1.J434503 As tb1_J434503"
        sCOM1 = sCOM1 & ", tb1.J434104 As tb1_J434104"
        sCOM1 = sCOM1 & ", tb1.J434504 As tb1_J434504"
        sCOM1 = sCOM1 & ", tb1.J434105 As tb1_J434105"
        sCOM1 = sCOM1 & ", tb1.J434505 As tb1_J434505"
        sCOM1 = sCOM1 & ", tb1.J434106 As tb1_J434106"
        sCOM1 = sCOM1 & ", tb1.J434506 As tb1_J434506"
        sCOM1 = sCOM1 & ", tb1.J434107 As tb1_J434107"
        sCOM1 = sCOM1 & ", tb1.J434507 As tb1_J434507"
        sCOM1 = sCOM1 & ", tb1.J4491 As tb1_J4491"
        sCOM1 = sCOM1 & ", tb1.J4501 As tb1_J4501"
        sCOM1 = sCOM1 & ", tb1.J4505 As tb1_J4505"
        sCOM1 = sCOM1 & ", tb1.J4511 As tb1_J4511"
        sCOM1 = sCOM1 & ", tb1.J4515 As tb1_J4515"
        sCOM1 = sCOM1 & ", tb1.J5491 As tb1_J5491"
        sCOM1 = sCOM1 & ", tb1.J5511 As tb1_J5511"
        sCOM1 = sCOM1 & ", tb1.J5515 As tb1_J5515"
        sCOM1 = sCOM1 & " from JISY07012 As tb1 "
        ' An empty insurer code selects every insurer of the prefecture. The two branches differ
        ' only in the extra tb1.HCD condition, and the year range is inclusive at both ends.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sCOM1 = sCOM1 & " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and " & "  tb1.TCD=" & ToNumericLiteral4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " &
                " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1" &
                " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" &
                "  and " & "  tb1.DIV=" & gDIV
        Else
            ' Both branches validate the codes while the SQL string is built, before the Try. A
            ' code that is not all digits raises ArgumentException without the method-name prefix
            ' and leaves OUTCNT and JISYFDW untouched.
            sCOM1 = sCOM1 & " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and " & "  tb1.TCD=" & ToNumericLiteral4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                "  and " & "  tb1.HCD=" & ToNumericLiteral4(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
                " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " &
                " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1" &
            " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" &
                "  and " & "  tb1.DIV=" & gDIV
        End If
        DJOY06011108 = False
        Try
            ' The reader is held in com1_READER so that the Finally block can dispose of it on
            ' every exit path.
            com1_READER = dbj.ExecuteSql2(sCOM1)
            ' Exit Try still runs the Finally block and then reaches the True assignment, so an
            ' empty result counts as success and changes nothing.
            If Not com1_READER.HasRows Then
                Exit Try
            Else
                While com1_READER.Read
                    Dim J As Date = com1_READER.Item("tb1_NENDO")
                    ' The counter is raised before anything is written. A call that starts with
                    ' OUTCNT = 0 fills columns from 1, and each row gets its own column.
                    OUTCNT += 1
                    ' ReDim Preserve can resize only the last dimension, so the first bound of 200
                    ' must match the existing array. The array grows by one column per row and
                    ' copies its contents each time.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the two-digit year of NENDO, so a year ending in 23 gives "23".
                    ' Date.Parse follows the current culture.
                    JISYFDW(0, OUTCNT) = Date.Parse(com1_READER.Item("tb1_NENDO")).ToString("yy")
                    ' Val turns the code into a number, which is then padded to two digits, so 7
                    ' becomes "07". Field 2 pads HCD to three digits the same way, so 5 becomes
                    ' "005".
                    JISYFDW(1, OUTCNT) = Val(com1_READER.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(com1_READER.Item("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "08"
                    ' Field 4 is the run date, not a value from the row, so the same data yields a
                    ' different field 4 on another day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The division is looked up per row from the insurer master by HCD and TCD. Val turns
                    ' a non-numeric result into 0. The "0" format gives one digit for 0 to 9 and
                    ' more for larger values.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & com1_READER.Item("tb1_HCD") & " and TCD=" & com1_READER.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces. This method never writes indices 7 to 76, so a newly
                    ' added column keeps Nothing there.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Each amount from index 77 to 100 becomes 13 characters: "0" for zero or
                    ' positive, "-" for negative, then the absolute value padded to 12 digits. For
                    ' example, -1234 gives "-000000001234" and 567 gives "0000000000567". The
                    ' custom format rounds fractions to a whole number, and a value of 13 or more
                    ' digits widens the field.
                    JISYFDW(77, OUTCNT) = If(com1_READER.Item("tb1_J4321") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4321"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4321"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(com1_READER.Item("tb1_J4331") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4331"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4331"))).ToString("000000000000"))
                    ' Indices 79 to 92 alternate between J4341nn and J4345nn for nn from 01 to 07,
                    ' in the same order as the SELECT list.
                    JISYFDW(79, OUTCNT) = If(com1_READER.Item("tb1_J434101") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434101"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434101"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(com1_READER.Item("tb1_J434501") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434501"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434501"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(com1_READER.Item("tb1_J434102") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434102"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434102"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(com1_READER.Item("tb1_J434502") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434502"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434502"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(com1_READER.Item("tb1_J434103") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434103"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434103"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(com1_READER.Item("tb1_J434503") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434503"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434503"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(com1_READER.Item("tb1_J434104") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434104"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434104"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(com1_READER.Item("tb1_J434504") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434504"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434504"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(com1_READER.Item("tb1_J434105") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434105"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434105"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(com1_READER.Item("tb1_J434505") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434505"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434505"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(com1_READER.Item("tb1_J434106") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434106"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434106"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(com1_READER.Item("tb1_J434506") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434506"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434506"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(com1_READER.Item("tb1_J434107") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434107"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434107"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(com1_READER.Item("tb1_J434507") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434507"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J434507"))).ToString("000000000000"))
                    ' Indices 93 to 100 take J4491 through J5515 in SELECT order.
                    JISYFDW(93, OUTCNT) = If(com1_READER.Item("tb1_J4491") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4491"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4491"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(com1_READER.Item("tb1_J4501") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4501"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4501"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(com1_READER.Item("tb1_J4505") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4505"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4505"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(com1_READER.Item("tb1_J4511") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4511"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4511"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(com1_READER.Item("tb1_J4515") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4515"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J4515"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(com1_READER.Item("tb1_J5491") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J5491"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J5491"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(com1_READER.Item("tb1_J5511") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J5511"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J5511"))).ToString("000000000000"))
                    ' Index 100 is the highest field written here, so indices 101 to 200 are left
                    ' untouched.
                    JISYFDW(100, OUTCNT) = If(com1_READER.Item("tb1_J5515") >= 0, "0" &
                        Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J5515"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(com1_READER.Item("tb1_J5515"))).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' Any failure is rethrown with the method name as a prefix and the original as
            ' InnerException. Rows appended before the failure stay in JISYFDW, and OUTCNT keeps
            ' its raised value.
            Throw New Exception("DJOY06011108 " & ex.Message, ex)
        Finally
            ' com1_READER is still Nothing when ExecuteSql2 itself throws, so the check avoids a
            ' second exception.
            If com1_READER IsNot Nothing Then
                com1_READER.Dispose()
            End If
        End Try
        ' Every path that reaches this line sets True, because failures leave through the
        ' exception thrown above.
        DJOY06011108 = True
    End Function
    ''' <summary>
    ''' Accepts only a string of digits that fits in a Long. NumberStyles.None rejects signs, spaces
    ''' and separators, so "13" passes while " 13", "-1" or "" throw.
    ''' </summary>
    Private Shared Function ToNumericLiteral4(ByVal value As String) As String
        Dim n As Long
        If Not Long.TryParse(value, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("Invalid numeric code: " & value)
        End If
        ' The original string is returned rather than n, so leading zeros such as those in "013"
        ' reach the SQL unchanged.
        Return value
    End Function
End Class
