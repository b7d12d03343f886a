' Builds fixed-width output records from JISY08F41B for a range of years and appends them to the
' shared two-dimensional array JISYFDW. The method first selects division-35 rows, filtered by
' year range, prefecture code and, if given, one insurer code. For each of those rows it runs two
' more queries on the same year, prefecture and insurer: division 36 of JISY08F41B, and
' JISY08F42B. It then writes one record into a new column of JISYFDW, whose index comes from the
' shared counter OUTCNT, so later calls keep appending after earlier output. Queries go through
' dbj.ExecuteSql2, and the insurer division is looked up through Refer2.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when the loop finishes. Any failure is rethrown as an exception, so the caller
    ''' never receives False. The year bounds are compared as text with BETWEEN, so both must have
    ''' the same form as the NENDO column for the range to cover the intended rows.
    ''' </summary>
    Public Function DJOY07046F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader for the main division-35 selection; it stays open while the other queries run for
        ' each of its rows.
        Dim dr01 As Odbc.OdbcDataReader = Nothing
        ' Both queries for every row reuse this variable, so each earlier reader is disposed
        ' before the variable is overwritten.
        Dim dr02 As Odbc.OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim wSd As String = ""

        SQLtxt = "Select "

        ' Each column gets a tb1_ alias, and the loop reads values only through these aliases, so
        ' renaming one means changing the matching dr01 lookup.
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ", tb1.TCD As tb1_TCD"
        SQLtxt = SQLtxt & ", tb1.HCD As tb1_HCD"
        SQLtxt = SQLtxt & ", tb1.J0001 As tb1_J0001"
        SQLtxt = SQLtxt & ", tb1.J0011 As tb1_J0011"
        SQLtxt = SQLtxt & ", tb1.J0012 As tb1_J0012"
        SQLtxt = SQLtxt & ", tb1.J0013 As tb1_J0013"
        SQLtxt = SQLtxt & ", tb1.J0014 As tb1_J0014"
        SQLtxt = SQLtxt & ", tb1.J0015 As tb1_J0015"
        SQLtxt = SQLtxt & ", tb1.J0017 As tb1_J0017"
        SQLtxt = SQLtxt & ", tb1.J0018 As tb1_J0018"
        SQLtxt = SQLtxt & ", tb1.J0019 As tb1_J0019"
        SQLtxt = SQLtxt & ", tb1.NENDO " : SQLtxt = SQLtxt & " As tb1_NENDO "
        SQLtxt = SQLtxt & ", tb1.TCD " : SQLtxt = SQLtxt & " As tb1_TCD "
        SQLtxt = SQLtxt & ", tb1.HCD " : SQLtxt = SQLtxt & " As tb1_HCD "

        SQLtxt = SQLtxt & " from JISY08F41B As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise one insurer
        ' is added to the filter. Apart from that, the two branches apply the same conditions and
        ' must be changed together.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the SQL literal.
            ' Val turns the prefecture number into a plain number, e.g. "013" becomes 13, and
            ' empty or non-numeric text becomes 0. The row also needs a 保険者マスタ entry for the same
            ' HCD and TCD and a 報告マスタ entry with J_FPD = 1, and HCD codes 901 through 914 are
            ' excluded.
            SQLtxt = SQLtxt & " where " _
                             & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " _
                             & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and " _
                             & "  tb1.DIV=35 and " _
                             & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                             & " tb1.HCD and TCD=tb1.TCD) " & " and " _
                             & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1 and " _
                             & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' " _
                             & "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' " _
                             & "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " _
                             & "and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the branch above, plus tb1.HCD equal to Val of the insurer
            ' number, e.g. "0012" is sent as 12.
            SQLtxt = SQLtxt & " where " _
                             & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " _
                             & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and " _
                             & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and " _
                             & "  tb1.DIV=35 and " _
                             & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                             & " tb1.HCD and TCD=tb1.TCD) " & " and " _
                             & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1 and " _
                             & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' " _
                             & "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' " _
                             & "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " _
                             & "and tb1.HCD<>'913' and tb1.HCD<>'914')" & " "
        End If

        ' Stays False only until the success path below sets True.
        DJOY07046F08 = False

        Try

            ' The returned reader is disposed in Finally, whether or not the loop completes.
            dr01 = dbj.ExecuteSql2(SQLtxt)

            ' With no matching rows the loop is skipped, nothing is appended and the method still
            ' returns True.
            If dr01.HasRows = True Then

                Do While dr01.Read() = True
                    ' NENDO is converted to Date so the other queries can rebuild it as yyyy/MM/dd
                    ' text. If NENDO is stored in another form, those queries match nothing and
                    ' the defaults stay in place.
                    Dim SCCODE As Date = dr01("tb1_NENDO")

                    wSd = ""
                    ' Reads the same table and keys as the current main row; the values go into
                    ' syu and fill fields 48 and 85 to 92.
                    wSd = wSd & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    wSd = wSd & " FROM JISY08F41B As t1"
                    wSd = wSd & " WHERE " _
                        & " t1.NENDO='" & SCCODE.ToString("yyyy/MM/dd") & "' AND " _
                        & "t1.TCD=" & dr01("tb1_TCD") & " AND " _
                        & "t1.HCD=" & dr01("tb1_HCD")
                    ' The database evaluates 1+35 as 36, the division after the main selection's
                    ' 35.
                    wSd = wSd & " AND t1.DIV=1+35"


                    ' Disposing the previous reader before replacing it keeps only one of these
                    ' readers open at a time.
                    If dr02 IsNot Nothing Then dr02.Dispose()
                    dr02 = dbj.ExecuteSql2(wSd)
                    ' Slots keep their start value when no division-36 row exists or a column is null. The
                    ' formatting below expects each slot to parse as a number.
                    Dim syu(0 To 9) As String
                    ' A missing row or null column in these slots is written as the zero amount
                    ' "0000000000000" in the fields below.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        syu(k) = "0"
                    Next
                    ' Only the first row returned is used; any further rows for the same keys are
                    ' ignored.
                    If dr02.HasRows = True AndAlso dr02.Read() = True Then
                        ' Index 0 holds text that is later padded to 10 bytes; indexes 1 to 8 hold
                        ' amounts formatted below.
                        If IsDBNull(dr02("t1_J0001")) = False Then syu(0) = dr02("t1_J0001")
                        If IsDBNull(dr02("t1_J0011")) = False Then syu(1) = dr02("t1_J0011")
                        If IsDBNull(dr02("t1_J0012")) = False Then syu(2) = dr02("t1_J0012")
                        If IsDBNull(dr02("t1_J0013")) = False Then syu(3) = dr02("t1_J0013")
                        If IsDBNull(dr02("t1_J0014")) = False Then syu(4) = dr02("t1_J0014")
                        If IsDBNull(dr02("t1_J0015")) = False Then syu(5) = dr02("t1_J0015")
                        If IsDBNull(dr02("t1_J0017")) = False Then syu(6) = dr02("t1_J0017")
                        If IsDBNull(dr02("t1_J0018")) = False Then syu(7) = dr02("t1_J0018")
                        If IsDBNull(dr02("t1_J0019")) = False Then syu(8) = dr02("t1_J0019")
                    End If

                    wSd = ""
                    ' JISY08F42B has no DIV filter, so its first row for the same year, prefecture
                    ' and insurer supplies fields 93 to 99.
                    wSd = wSd & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    wSd = wSd & " FROM JISY08F42B As t1"
                    wSd = wSd & " WHERE " _
                        & " t1.NENDO='" & SCCODE.ToString("yyyy/MM/dd") & "' AND " _
                        & "t1.TCD=" & dr01("tb1_TCD") & " AND " _
                        & "t1.HCD=" & dr01("tb1_HCD")
                    If dr02 IsNot Nothing Then dr02.Dispose()
                    dr02 = dbj.ExecuteSql2(wSd)
                    ' Indexes 0 to 6 are used; each starts as "0" so a missing row or null column
                    ' is written as a zero amount.
                    Dim hok(0 To 7) As String
                    For k As Integer = 0 To 6
                        hok(k) = "0"
                    Next
                    If dr02.HasRows = True AndAlso dr02.Read() = True Then
                        If IsDBNull(dr02("t1_J4501")) = False Then hok(0) = dr02("t1_J4501")
                        If IsDBNull(dr02("t1_J4502")) = False Then hok(1) = dr02("t1_J4502")
                        If IsDBNull(dr02("t1_J4503")) = False Then hok(2) = dr02("t1_J4503")
                        If IsDBNull(dr02("t1_J4504")) = False Then hok(3) = dr02("t1_J4504")
                        If IsDBNull(dr02("t1_J4505")) = False Then hok(4) = dr02("t1_J4505")
                        If IsDBNull(dr02("t1_J4508")) = False Then hok(5) = dr02("t1_J4508")
                        If IsDBNull(dr02("t1_J4509")) = False Then hok(6) = dr02("t1_J4509")
                    End If

                    ' The arrays are declared anew on each pass, so values never carry over from
                    ' the previous main row.
                    Dim SYU0 As String = syu(0)
                    Dim SYU1 As String = syu(1)
                    Dim SYU2 As String = syu(2)
                    Dim SYU3 As String = syu(3)
                    Dim SYU4 As String = syu(4)
                    Dim SYU5 As String = syu(5)
                    Dim SYU6 As String = syu(6)
                    Dim SYU7 As String = syu(7)
                    Dim SYU8 As String = syu(8)

                    Dim HOK0 As String = hok(0)
                    Dim HOK1 As String = hok(1)
                    Dim HOK2 As String = hok(2)
                    Dim HOK3 As String = hok(3)
                    Dim HOK4 As String = hok(4)
                    Dim HOK5 As String = hok(5)
                    Dim HOK6 As String = hok(6)

                    ' OUTCNT is shared state outside this method. It is incremented before use, so
                    ' each record goes into the next column after whatever earlier calls left
                    ' there.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, so fields 0 to 200 form
                    ' the first dimension and records the second. Each pass copies the whole
                    ' array.
                    ReDim Preserve JISYFDW(0 To 200, 0 To OUTCNT)

                    ' Field 0 is the two-digit year, e.g. NENDO 2019/04/01 gives "19". Fields 1
                    ' and 2 are the prefecture and insurer codes zero-padded to 2 and 3 digits,
                    ' e.g. TCD 7 gives "07" and HCD 12 gives "012".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dr01("tb1_NENDO")).ToString("yy")                   ''    年度
                    JISYFDW(1, OUTCNT) = Val(dr01("tb1_TCD")).ToString("00")                                ''    都道府県番号
                    JISYFDW(2, OUTCNT) = Val(dr01("tb1_HCD")).ToString("000")                               ''    保険者番号
                    JISYFDW(3, OUTCNT) = "08"
                    ' Field 4 is the run date, not a database value, so output from the same data
                    ' differs between days. It has six digits, two each for year, month and day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                      ''    年月日
                    ' The insurer division is looked up by HCD and TCD, and
                    ' reduced to one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr01("tb1_HCD") & " and TCD=" & dr01("tb1_TCD"))).ToString("0")         ''    保険者区分
                    ' Field 6 is a filler of 84 blanks.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Pads J0001 with spaces until LenB gives 10. Values whose LenB is already 10
                    ' or more are kept whole, not cut.
                    JISYFDW(47, OUTCNT) =
                         If(LenB(dr01("tb1_J0001")) < 10,
                        dr01("tb1_J0001") & Space(10 - LenB(dr01("tb1_J0001"))),
                        dr01("tb1_J0001"))
                    ' Amounts use a 13-character signed form: "0" for zero or positive and "-" for
                    ' negative, then the absolute value in 12 digits. For example, 1234 gives
                    ' "0000000001234" and -56 gives "-000000000056". A value with more than 12
                    ' digits makes the field longer, because the format adds digits rather than
                    ' truncating.
                    JISYFDW(77, OUTCNT) =
                        If(dr01("tb1_J0011") >= 0,
                        "0" & Math.Abs(Decimal.Parse(dr01("tb1_J0011"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(dr01("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) =
                        If(dr01("tb1_J0012") >= 0,
                        "0" & Math.Abs(Decimal.Parse(dr01("tb1_J0012"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(dr01("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) =
                        If(dr01("tb1_J0013") >= 0,
                        "0" & Math.Abs(Decimal.Parse(dr01("tb1_J0013"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(dr01("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) =
                        If(dr01("tb1_J0014") >= 0,
                        "0" & Math.Abs(Decimal.Parse(dr01("tb1_J0014"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(dr01("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) =
                        If(dr01("tb1_J0015") >= 0,
                        "0" & Math.Abs(Decimal.Parse(dr01("tb1_J0015"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(dr01("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting so five decimal places
                    ' survive, e.g. 0.12345 becomes 12345 and is written as "0000000012345".
                    JISYFDW(82, OUTCNT) =
                        If(dr01("tb1_J0017") >= 0,
                        "0" & Math.Abs(Decimal.Parse(dr01("tb1_J0017") * 100000)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(dr01("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) =
                        If(dr01("tb1_J0018") >= 0,
                        "0" & Math.Abs(Decimal.Parse(dr01("tb1_J0018"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(dr01("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) =
                        If(dr01("tb1_J0019") >= 0,
                        "0" & Math.Abs(Decimal.Parse(dr01("tb1_J0019"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(dr01("tb1_J0019"))).ToString("000000000000"))

                    ' Pads the division-36 J0001 value to 10 bytes, the same way as field 47.
                    JISYFDW(48, OUTCNT) =
                         If(LenB(SYU0) < 10, SYU0 & Space(10 - LenB(SYU0)), SYU0)
                    ' Fields 85 to 92 repeat the layout of 77 to 84 for the division-36 row. Each
                    ' string slot is compared with 0 as a number, so it must hold numeric text.
                    JISYFDW(85, OUTCNT) =
                        If(SYU1 >= 0,
                        "0" & Math.Abs(Decimal.Parse(SYU1)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(SYU1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) =
                        If(SYU2 >= 0,
                        "0" & Math.Abs(Decimal.Parse(SYU2)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(SYU2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) =
                        If(SYU3 >= 0,
                        "0" & Math.Abs(Decimal.Parse(SYU3)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(SYU3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) =
                        If(SYU4 >= 0,
                        "0" & Math.Abs(Decimal.Parse(SYU4)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(SYU4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) =
                        If(SYU5 >= 0,
                        "0" & Math.Abs(Decimal.Parse(SYU5)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(SYU5)).ToString("000000000000"))
                    ' Multiplied by 100000 like field 82, so both fields keep five decimal places.
                    JISYFDW(90, OUTCNT) =
                        If(SYU6 >= 0,
                        "0" & Math.Abs(Decimal.Parse(SYU6 * 100000)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(SYU6 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) =
                        If(SYU7 >= 0,
                        "0" & Math.Abs(Decimal.Parse(SYU7)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(SYU7)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) =
                        If(SYU8 >= 0,
                        "0" & Math.Abs(Decimal.Parse(SYU8)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(SYU8)).ToString("000000000000"))
                    ' Fields 93 to 99 take J4501 to J4505, J4508 and J4509 from JISY08F42B in that
                    ' order, in the same signed 13-character form.
                    JISYFDW(93, OUTCNT) =
                        If(HOK0 >= 0,
                        "0" & Math.Abs(Decimal.Parse(HOK0)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(HOK0)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) =
                        If(HOK1 >= 0,
                        "0" & Math.Abs(Decimal.Parse(HOK1)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(HOK1)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) =
                        If(HOK2 >= 0,
                        "0" & Math.Abs(Decimal.Parse(HOK2)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(HOK2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) =
                        If(HOK3 >= 0,
                        "0" & Math.Abs(Decimal.Parse(HOK3)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(HOK3)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) =
                        If(HOK4 >= 0,
                        "0" & Math.Abs(Decimal.Parse(HOK4)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(HOK4)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) =
                        If(HOK5 >= 0,
                        "0" & Math.Abs(Decimal.Parse(HOK5)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(HOK5)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) =
                        If(HOK6 >= 0,
                        "0" & Math.Abs(Decimal.Parse(HOK6)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(HOK6)).ToString("000000000000"))
                Loop
            End If

            ' Leaving the Try block through GoTo still runs Finally before control reaches the
            ' label.
            GoTo Continue01

        Catch ex As Exception
            ' The method name is added in front of the message and the original exception is kept
            ' as the inner one, so callers can see which export step failed.
            Throw New Exception("DJOY07046F08 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, releasing whichever second reader is still held.
            If dr02 IsNot Nothing Then dr02.Dispose()
            ' Disposes the readers.
            If dr01 IsNot Nothing Then
                dr01.Dispose()
            End If

        End Try
Continue01:

        ' Reached only when the Try block ends without an exception.
        DJOY07046F08 = True

    End Function

End Class
