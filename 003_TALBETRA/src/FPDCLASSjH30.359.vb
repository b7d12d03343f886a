' Builds fixed-width output records on 要介護・要支援の認定状況 (care-need certification status) from table
' JISY07011, one record per row matched for a year range, a prefecture, an optional single insurer
' and a DIV value. For each main row it runs a second query against JISY07012 for the J2791 value
' with the same NENDO, TCD, HCD and DIV, and defaults that value to "0" when nothing is found.
' Each record is appended to the class-level two-dimensional array JISYFDW at index OUTCNT, which
' is incremented first, so calls accumulate records rather than replacing them. Fields 0 to 6 hold
' a header and fields 77 to 101 hold signed 13-character numbers.
Partial Public Class FPDCLASSjH30

    '要介護・要支援の認定状況
    Public Function DJOY06011110(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String,
                                 ByVal gDIV As Integer) As Boolean
        ' Both readers start as Nothing so the Finally block can tell whether each one was ever
        ' opened before disposing it.
        Dim wkDr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim subDr As System.Data.Odbc.OdbcDataReader = Nothing
        ' wkSTR holds the main query; wkSql1 is rebuilt for every main row to fetch that row's
        ' J2791 value.
        Dim wkSTR As String = ""
        Dim wkSql1 As String = ""

        ' Every column gets a tb1_ alias, and the reader lookups below use only these alias names,
        ' so renaming an alias means changing the matching Item call too.
        wkSTR = "Select "
        wkSTR += " tb1.NENDO As tb1_NENDO"
        wkSTR += ", tb1.TCD As tb1_TCD"
        wkSTR += ", tb1.HCD As tb1_HCD"
        wkSTR += ", tb1.J2621 As tb1_J2621"
        wkSTR += ", tb1.J2631 As tb1_J2631"
        ' The J2641nn and J2645nn columns are selected in interleaved pairs, and that same order
        ' is kept when they are written to fields 79 to 96.
        wkSTR += ", tb1.J264101 As tb1_J264101"
        wkSTR += ", tb1.J264501 As tb1_J264501"
        wkSTR += ", tb1.J264102 As tb1_J264102"
        wkSTR += ", tb1.J264502 As tb1_J264502"
        wkSTR += ", tb1.J264103 As tb1_J264103"
        wkSTR += ", tb1.J264503 As tb1_J264503"
        wkSTR += ", tb1.J264104 As tb1_J264104"
        wkSTR += ", tb1.J264504 As tb1_J264504"
        wkSTR += ", tb1.J264105 As tb1_J264105"
        wkSTR += ", tb1.J264505 As tb1_J264505"
        wkSTR += ", tb1.J264106 As tb1_J264106"
        wkSTR += ", tb1.J264506 As tb1_J264506"
        wkSTR += ", tb1.J264107 As tb1_J264107"
        wkSTR += ", tb1.J264507 As tb1_J264507"
        wkSTR += ", tb1.J264108 As tb1_J264108"
        wkSTR += ", tb1.J264508 As tb1_J264508"
        wkSTR += ", tb1.J264109 As tb1_J264109"
        wkSTR += ", tb1.J264509 As tb1_J264509"
        wkSTR += ", tb1.NENDO  As tb1_NENDO "
        wkSTR += ", tb1.TCD  As tb1_TCD "
        wkSTR += ", tb1.HCD  As tb1_HCD "
        ' These four columns end up in fields 98 to 101.
        wkSTR += ", tb1.J2801 As tb1_J2801"
        wkSTR += ", tb1.J2805 As tb1_J2805"
        wkSTR += ", tb1.J2811 As tb1_J2811"
        wkSTR += ", tb1.J2815 As tb1_J2815"
        wkSTR += " from JISY07011 As tb1 "
        ' An empty insurer number selects every qualifying insurer in the prefecture; any other
        ' value adds a tb1.HCD equality test, and the rest of the filter is the same in both
        ' branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with single quotes doubled, whereas TCD and DIV are
            ' inserted unquoted, so they are compared as numbers. A row passes only if its insurer
            ' exists in 保険者マスタ, its 報告マスタ J_FPD equals 1, and its HCD is not one of the codes
            ' '901' through '914'.
            wkSTR += " where " _
                  & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                  & " " & " and " _
                  & " " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                  & " and " _
                  & " " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                  & " " & " and " _
                  & " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                  & " " & " and " _
                  & " " & " HCD=tb1.HCD)=1" _
                  & " and " _
                  & " " _
                  & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " _
                  & "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " _
                  & "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " _
                  & "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " _
                  & "tb1.HCD<>'913' and tb1.HCD<>'914') " _
                  & " " & " and " _
                  & " " & " tb1.DIV=" & gDIV
        Else
            ' Same filter as the all-insurer branch, with HCD also inserted unquoted as a number.
            wkSTR += " where " _
                  & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                  & " " & " and " _
                  & " " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                  & " " & " and " _
                  & " " & " tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                  & " and " _
                  & " " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                  & " " & " and " _
                  & " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                  & " " & " and " _
                  & " " & " HCD=tb1.HCD)=1" _
                  & " and " _
                  & " " _
                  & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " _
                  & "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " _
                  & "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " _
                  & "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " _
                  & "tb1.HCD<>'913' and tb1.HCD<>'914') " _
                  & " " & " and " _
                  & " " & " tb1.DIV=" & gDIV
        End If
        ' The result starts as False, but any exception is rethrown from the Catch, so a call that
        ' returns normally always returns True.
        DJOY06011110 = False
        Try
            ' The reader returned here stays open for the whole loop, and each row of it produces
            ' exactly one output record.
            wkDr = dbj.ExecuteSql2(wkSTR)
            If wkDr.HasRows = True Then
                While wkDr.Read

                    ' NENDO is read as a Date so it can be rewritten as yyyy/MM/dd for the
                    ' subquery; for example, a value of 1 April 2019 becomes '2019/04/01'.
                    Dim wkDateNENDO As Date = wkDr.Item("tb1_NENDO")
                    wkSql1 = ""
                    ' The subquery uses the same NENDO, TCD, HCD and DIV key as the main row, so
                    ' each record gets the J2791 value of its own insurer and year.
                    wkSql1 += "SELECT t1.J2791 As t1_J2791"
                    wkSql1 += " FROM JISY07012 As t1"
                    wkSql1 = wkSql1 & " WHERE " _
                            & " t1.NENDO='" & wkDateNENDO.ToString("yyyy/MM/dd") & "'" _
                            & " AND t1.TCD=" & wkDr.Item("tb1_TCD") _
                            & " AND t1.HCD=" & wkDr.Item("tb1_HCD")
                    wkSql1 += " AND t1.DIV=" & gDIV
                    ' The previous row's sub reader is released before a new one is opened, so at
                    ' most one sub reader is held at a time; the last one is closed in Finally.
                    If subDr IsNot Nothing Then subDr.Dispose()
                    subDr = dbj.ExecuteSql2(wkSql1)
                    Dim wkvalue(1) As String
                    ' The default "0" is kept when the subquery returns no row or a DBNull, and
                    ' field 97 then becomes "0000000000000".
                    wkvalue(0) = "0"
                    ' AndAlso short-circuits, so Read is called only when rows exist and the
                    ' column is read only after Read succeeds.
                    If (subDr.HasRows = True AndAlso subDr.Read() AndAlso IsDBNull(subDr.Item("t1_J2791")) = False) Then
                        wkvalue(0) = subDr.Item("t1_J2791")
                    End If

                    Dim g総数合計 As String = wkvalue(0)

                    ' OUTCNT is incremented before use, so the new record goes into the slot after
                    ' the previous one, across calls as well as across rows.
                    OUTCNT += 1
                    ' ReDim Preserve can resize only the last dimension, which is why the record
                    ' index is the second dimension while the field dimension stays fixed at 0 to
                    ' 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO; for example, 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(wkDr.Item("tb1_NENDO")).ToString("yy")
                    ' Val turns the code into a number before zero-padding; for example, TCD 7
                    ' becomes "07" and HCD 12 becomes "012" on the next line.
                    JISYFDW(1, OUTCNT) = Val(wkDr.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(wkDr.Item("tb1_HCD")).ToString("000")
                    ' Every record produced here carries the fixed type value "10".
                    JISYFDW(3, OUTCNT) = "10"
                    ' The creation date is the run date in yyMMdd form, not NENDO.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The DIV column of 保険者マスタ is looked up for this insurer and prefecture; Val
                    ' yields 0 for a non-numeric result, so the field is always formatted with one
                    ' digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & wkDr.Item("tb1_HCD") & " and TCD=" & wkDr.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is an 84-space block.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Each numeric field is a sign character followed by a 12-digit zero-padded
                    ' absolute value; for example, 56 gives "0000000000056" and -1234 gives
                    ' "-000000001234". Zero counts as non-negative and gets a "0" sign.
                    JISYFDW(77, OUTCNT) = If(wkDr.Item("tb1_J2621") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2621")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2621")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(wkDr.Item("tb1_J2631") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2631")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2631")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(wkDr.Item("tb1_J264101") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264101")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264101")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(wkDr.Item("tb1_J264501") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264501")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264501")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(wkDr.Item("tb1_J264102") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264102")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264102")))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(wkDr.Item("tb1_J264502") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264502")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264502")))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(wkDr.Item("tb1_J264103") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264103")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264103")))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(wkDr.Item("tb1_J264503") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264503")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264503")))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(wkDr.Item("tb1_J264104") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264104")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264104")))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(wkDr.Item("tb1_J264504") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264504")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264504")))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wkDr.Item("tb1_J264105") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264105")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264105")))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wkDr.Item("tb1_J264505") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264505")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264505")))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wkDr.Item("tb1_J264106") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264106")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264106")))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wkDr.Item("tb1_J264506") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264506")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264506")))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wkDr.Item("tb1_J264107") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264107")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264107")))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(wkDr.Item("tb1_J264507") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264507")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264507")))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(wkDr.Item("tb1_J264108") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264108")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264108")))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wkDr.Item("tb1_J264508") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264508")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264508")))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(wkDr.Item("tb1_J264109") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264109")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264109")))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wkDr.Item("tb1_J264509") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264509")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J264509")))).ToString("000000000000"))

                    ' The J2791 value from the subquery, or "0", is formatted with the same
                    ' sign-and-12-digit rule, with CDbl used for the sign test.
                    JISYFDW(97, OUTCNT) = If(CDbl(g総数合計) >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(g総数合計))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(g総数合計))).ToString("000000000000"))

                    ' Fields 98 to 101 continue the same formatting for the four J28xx columns.
                    JISYFDW(98, OUTCNT) = If(wkDr.Item("tb1_J2801") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2801")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2801")))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wkDr.Item("tb1_J2805") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2805")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2805")))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(wkDr.Item("tb1_J2811") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2811")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2811")))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(wkDr.Item("tb1_J2815") >= 0,
                                                    "0" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2815")))).ToString("000000000000"),
                                                    "-" & (System.Math.Abs(Decimal.Parse(wkDr.Item("tb1_J2815")))).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is
            ' prefixed to its message so the failing report is identifiable.
            Throw New Exception("DJOY06011110 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw; records already
            ' written to JISYFDW and the OUTCNT increments remain.
            If subDr IsNot Nothing Then subDr.Dispose()
            If Not wkDr Is Nothing Then
                wkDr.Dispose()
            End If
        End Try
        ' Reached only when no exception occurred, including the case where the main query matched
        ' no rows and nothing was appended.
        DJOY06011110 = True
    End Function
End Class
