' Builds fixed-width export records for the insurers of one prefecture over a range of years. An
' outer query picks DIV 26 rows of JISY08F31B that pass the master-table filters. For each such
' row, two inner queries read the DIV 27 row of the same table and the matching row of JISY08F32B
' for the same year, prefecture and insurer. The outer row's values and the inner values are
' formatted into strings and appended as one new column of the JISYFDW array, with OUTCNT advanced
' once per record. DigitCodeLiteral3 checks that the prefecture and insurer codes are plain digits
' before they are written into the SQL text.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports TALBETRA.modJIS
Imports TALBETRA.modTable

Partial Public Class FPDCLASSjH30


    ' ************************************************
    ' ************************************************
    Public Function DJOY07036F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' mySql is built and run for the outer query first, then rebuilt for each inner query. The
        ' outer text is no longer needed once its reader exists.
        Dim mySql As String                         ' SQL文
        ' myReader1 stays open for the whole loop, while myReader2 is replaced for every inner
        ' query. The Finally block disposes both.
        Dim myReader1 As OdbcDataReader = Nothing
        Dim myReader2 As OdbcDataReader = Nothing
        ' The year is held as a Date so it can be written back in one fixed yyyy/MM/dd form in the
        ' inner WHERE clauses.
        Dim WW_NENDO As Date
        Dim WW_KEY As String
        ' J0001 to J0019 receive the DIV 27 values and J3501 to J3509 the JISY08F32B values, all
        ' as strings, before formatting.
        Dim J0001 As String
        Dim J0011 As String
        Dim J0012 As String
        Dim J0013 As String
        Dim J0014 As String
        Dim J0015 As String
        Dim J0017 As String
        Dim J0018 As String
        Dim J0019 As String
        Dim J3501 As String
        Dim J3502 As String
        Dim J3503 As String
        Dim J3504 As String
        Dim J3505 As String
        Dim J3508 As String
        Dim J3509 As String


        mySql = ""
        mySql = "Select "
        ' The tb1_ aliases are the names the loop uses to read the outer row back from myReader1.
        mySql = mySql & " tb1.NENDO As tb1_NENDO"
        mySql = mySql & ", tb1.TCD As tb1_TCD"
        mySql = mySql & ", tb1.HCD As tb1_HCD"
        mySql = mySql & ", tb1.J0001 As tb1_J0001"
        mySql = mySql & ", tb1.J0011 As tb1_J0011"
        mySql = mySql & ", tb1.J0012 As tb1_J0012"
        mySql = mySql & ", tb1.J0013 As tb1_J0013"
        mySql = mySql & ", tb1.J0014 As tb1_J0014"
        mySql = mySql & ", tb1.J0015 As tb1_J0015"
        mySql = mySql & ", tb1.J0017 As tb1_J0017"
        mySql = mySql & ", tb1.J0018 As tb1_J0018"
        mySql = mySql & ", tb1.J0019 As tb1_J0019"

        mySql = mySql & ", tb1.NENDO  As tb1_NENDO "
        mySql = mySql & ", tb1.TCD  As tb1_TCD "
        mySql = mySql & ", tb1.HCD  As tb1_HCD "
        mySql = mySql & " from JISY08F31B As tb1 "
        ' An empty insurer number selects every insurer of the prefecture. Both branches otherwise
        ' apply the same filters: the insurer must be in 保険者マスタ, J_FPD in 報告マスタ must be 1, and HCD
        ' 901 to 914 is excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years are quoted with any single quote doubled, while the codes pass through
            ' DigitCodeLiteral3 and go in unquoted. That call runs before the Try, so a blank or
            ' non-digit code reaches the caller as a plain ArgumentException without the
            ' method-name prefix.
            mySql = mySql & " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & "  tb1.TCD=" & DigitCodeLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                 & "  and " _
                 & "  tb1.DIV=26" _
                 & " and " _
                 & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and " _
                 & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                        & " and " _
                        & "  HCD=tb1.HCD)=1" _
                        & " and " _
                        & " (tb1.HCD<>'901' and" _
                       & " tb1.HCD<>'902' and" _
                       & " tb1.HCD<>'903' and" _
                       & " tb1.HCD<>'904' and" _
                       & " tb1.HCD<>'905' and" _
                       & " tb1.HCD<>'906' and" _
                       & " tb1.HCD<>'907' and" _
                       & " tb1.HCD<>'908' and" _
                       & " tb1.HCD<>'909' and" _
                       & " tb1.HCD<>'910' and" _
                       & " tb1.HCD<>'911' and" _
                       & " tb1.HCD<>'912' and" _
                       & " tb1.HCD<>'913' and" _
                       & " tb1.HCD<>'914')"

        Else
            ' Here the insurer code is also filtered, after trimming by DigitCodeLiteral3, so " 5
            ' " is written as 5.
            mySql = mySql & " where " _
                  & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                  & "  and " _
                  & "  tb1.TCD=" & DigitCodeLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                  & "   and " _
                  & "  tb1.HCD=" & DigitCodeLiteral3(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                  & "   and " _
                  & "  tb1.DIV=26" _
                  & " and " _
                  & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                  & " and " _
                  & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                        & " and " _
                        & "  HCD=tb1.HCD)=1" _
                        & " and " _
                        & " (tb1.HCD<>'901' and" _
                       & " tb1.HCD<>'902' and" _
                       & " tb1.HCD<>'903' and" _
                       & " tb1.HCD<>'904' and" _
                       & " tb1.HCD<>'905' and" _
                       & " tb1.HCD<>'906' and" _
                       & " tb1.HCD<>'907' and" _
                       & " tb1.HCD<>'908' and" _
                       & " tb1.HCD<>'909' and" _
                       & " tb1.HCD<>'910' and" _
                       & " tb1.HCD<>'911' and" _
                       & " tb1.HCD<>'912' and" _
                       & " tb1.HCD<>'913' and" _
                       & " tb1.HCD<>'914') "

        End If


        ' Every failure inside the Try is rethrown, so a caller sees either True or an exception,
        ' never False.
        DJOY07036F06 = False

        Try

            ' The outer reader stays positioned on its current row while the inner queries for
            ' that row are run.
            myReader1 = dbj.ExecuteSql2(mySql)

            ' With no matching rows nothing is appended and the method still returns True.
            If myReader1.HasRows = False Then
            Else

                ' Each outer row yields exactly one record, whether or not the inner queries find
                ' anything.
                While myReader1.Read

                    ' NENDO is converted to Date here, so a value that cannot be read as a date
                    ' fails inside the Try and is wrapped by the Catch.
                    WW_NENDO = myReader1("tb1_NENDO")

                    mySql = ""
                    mySql = mySql & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    mySql = mySql & " FROM JISY08F31B As t1"
                    ' TCD and HCD come straight from the outer row. The "/" in the format is the
                    ' current culture's date separator, so 1 April 2018 gives '2018/04/01' only
                    ' where that separator is "/".
                    mySql = mySql & " WHERE " _
                         & " t1.NENDO='" & WW_NENDO.ToString("yyyy/MM/dd") & "'" _
                         & " AND t1.TCD=" & myReader1("tb1_TCD") _
                         & " AND t1.HCD=" & myReader1("tb1_HCD")

                    ' DIV 27 is written as the base DIV 26 plus one. The comparison row is matched
                    ' on the same year, prefecture and insurer.
                    mySql = mySql & " AND t1.DIV=1+26"

                    ' The previous inner reader is disposed before the variable is reused, so at
                    ' most one inner reader is open at a time.
                    If myReader2 IsNot Nothing Then myReader2.Dispose()
                    ' Only the first row of this result is read; any further matching rows are
                    ' ignored.
                    myReader2 = dbj.ExecuteSql2(mySql)

                    ' Ten slots, of which 0 to 8 are used. When there is no comparison row or a
                    ' column is null, the slot keeps its start value.
                    Dim cy(9) As String
                    ' The Dim above makes a new array on every pass, so values never carry over
                    ' from an earlier outer row. Setting these seven slots to "0" makes a missing
                    ' row format as zero fields.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        cy(k) = "0"
                    Next
                    ' An empty result skips all the copies below and leaves the start values in
                    ' place.
                    If myReader2.Read() = False Then
                    Else
                        If IsDBNull(myReader2("t1_J0001")) = False Then
                            cy(0) = myReader2("t1_J0001")
                        End If
                        If IsDBNull(myReader2("t1_J0011")) = False Then
                            cy(1) = myReader2("t1_J0011")
                        End If
                        If IsDBNull(myReader2("t1_J0012")) = False Then
                            cy(2) = myReader2("t1_J0012")
                        End If
                        If IsDBNull(myReader2("t1_J0013")) = False Then
                            cy(3) = myReader2("t1_J0013")
                        End If
                        If IsDBNull(myReader2("t1_J0014")) = False Then
                            cy(4) = myReader2("t1_J0014")
                        End If
                        If IsDBNull(myReader2("t1_J0015")) = False Then
                            cy(5) = myReader2("t1_J0015")
                        End If
                        If IsDBNull(myReader2("t1_J0017")) = False Then
                            cy(6) = myReader2("t1_J0017")
                        End If
                        If IsDBNull(myReader2("t1_J0018")) = False Then
                            cy(7) = myReader2("t1_J0018")
                        End If
                        If IsDBNull(myReader2("t1_J0019")) = False Then
                            cy(8) = myReader2("t1_J0019")
                        End If
                    End If

                    mySql = ""
                    mySql = mySql & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    ' The previous-year figures come from JISY08F32B, with no DIV condition.
                    mySql = mySql & " FROM JISY08F32B As t1"
                    ' Year, prefecture and insurer are matched the same way as in the DIV 27
                    ' query.
                    mySql = mySql & " WHERE " _
                         & " t1.NENDO='" & WW_NENDO.ToString("yyyy/MM/dd") & "'" _
                         & " AND t1.TCD=" & myReader1("tb1_TCD") _
                         & " AND t1.HCD=" & myReader1("tb1_HCD")


                    ' As before, the DIV 27 reader is disposed before the JISY08F32B query reuses
                    ' the variable.
                    If myReader2 IsNot Nothing Then myReader2.Dispose()
                    myReader2 = dbj.ExecuteSql2(mySql)

                    ' Eight slots, of which 0 to 6 are used, with the same start-value rule as cy.
                    Dim cx(7) As String
                    ' All seven used slots start as "0", so a missing JISY08F32B row gives seven
                    ' zero fields.
                    For k As Integer = 0 To 6
                        cx(k) = "0"
                    Next
                    If myReader2.Read() = False Then
                    Else
                        If IsDBNull(myReader2("t1_J3501")) = False Then
                            cx(0) = myReader2("t1_J3501")
                        End If
                        If IsDBNull(myReader2("t1_J3502")) = False Then
                            cx(1) = myReader2("t1_J3502")
                        End If
                        If IsDBNull(myReader2("t1_J3503")) = False Then
                            cx(2) = myReader2("t1_J3503")
                        End If
                        If IsDBNull(myReader2("t1_J3504")) = False Then
                            cx(3) = myReader2("t1_J3504")
                        End If
                        If IsDBNull(myReader2("t1_J3505")) = False Then
                            cx(4) = myReader2("t1_J3505")
                        End If
                        If IsDBNull(myReader2("t1_J3508")) = False Then
                            cx(5) = myReader2("t1_J3508")
                        End If
                        If IsDBNull(myReader2("t1_J3509")) = False Then
                            cx(6) = myReader2("t1_J3509")
                        End If
                    End If

                    ' The named copies only feed the formatting below. cy(0) becomes the padded
                    ' text field and the rest become signed number fields.
                    J0001 = cy(0)
                    J0011 = cy(1)
                    J0012 = cy(2)
                    J0013 = cy(3)
                    J0014 = cy(4)
                    J0015 = cy(5)
                    J0017 = cy(6)
                    J0018 = cy(7)
                    J0019 = cy(8)

                    J3501 = cx(0)
                    J3502 = cx(1)
                    J3503 = cx(2)
                    J3504 = cx(3)
                    J3505 = cx(4)
                    J3508 = cx(5)
                    J3509 = cx(6)

                    '--------------------------------------------------------------------------------------------------

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, so records are columns
                    ' and fields are rows. The first bound must stay 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' NENDO is turned into a String here and Date.Parse reads it back, so it must
                    ' round-trip through the current culture's date format.
                    WW_KEY = myReader1("tb1_NENDO")
                    ' Two-digit year, so 2018/04/01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(WW_KEY).ToString("yy")           ' 年度
                    ' Val drops any formatting before zero-padding, so TCD 1 gives "01" and HCD 5
                    ' gives "005".
                    JISYFDW(1, OUTCNT) = Val(myReader1("tb1_TCD")).ToString("00")                                                 ' 都道府県
                    JISYFDW(2, OUTCNT) = Val(myReader1("tb1_HCD")).ToString("000")
                    ' This method writes the same fixed value into every record.
                    JISYFDW(3, OUTCNT) = "06"
                    ' Today's date, so the same data exported on different days gives different
                    ' records.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer's DIV from the master, as one digit. A value Val cannot read as
                    ' a number gives "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader1("tb1_HCD") & " and TCD=" & myReader1("tb1_TCD"))).ToString("0")

                    ' 84 spaces as filler. Slots 7 to 46 are not set here.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)


                    ' J0001 is right-padded with spaces to 10 as measured by LenB, so "ABC" gains
                    ' 7 spaces. Longer values are kept as they are, not cut.
                    JISYFDW(47, OUTCNT) =
                                    If(LenB(myReader1("tb1_J0001")) < 10, _
                                       myReader1("tb1_J0001") & New String(" ", 10 - LenB(myReader1("tb1_J0001"))), _
                                       myReader1("tb1_J0001"))
                    ' Each signed field has a sign character, "0" for zero or more and "-" for
                    ' less, followed by 12 zero-padded digits of the absolute value. For example,
                    ' -1234 gives "-000000001234". Fractions are rounded, and more than 12 digits
                    ' widen the field instead of being cut.
                    JISYFDW(77, OUTCNT) = If(myReader1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0011"))).ToString("000000000000"))
                    ' J0012 to J0015 fill slots 78 to 81 by the same rule. The sign test compares
                    ' the column value itself with zero, while the digits come from Decimal.Parse
                    ' of its text form in the current culture.
                    JISYFDW(78, OUTCNT) = If(myReader1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(myReader1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(myReader1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(myReader1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0015"))).ToString("000000000000"))
                    ' Scaled by 100000 before formatting, so up to five decimals survive. For
                    ' example, 0.12345 gives "0000000012345".
                    JISYFDW(82, OUTCNT) = If(myReader1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 and J0019 are not scaled; only J0017 in slot 82 is multiplied by
                    ' 100000.
                    JISYFDW(83, OUTCNT) = If(myReader1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(myReader1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0019"))).ToString("000000000000"))


                    ' The comparison values fill slots 48 and 85 to 92 in the same order as the
                    ' current figures in 47 and 77 to 84.
                    JISYFDW(48, OUTCNT) =
                                    If(LenB(J0001) < 10, _
                                       J0001 & New String(" ", 10 - LenB(J0001)), _
                                       J0001)
                    ' The comparison values are strings, so the sign test converts each one to a
                    ' number first. A default "0" gives "0000000000000", 13 characters.
                    JISYFDW(85, OUTCNT) = If(J0011 >= 0, "0" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(J0012 >= 0, "0" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J0013 >= 0, "0" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J0014 >= 0, "0" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J0015 >= 0, "0" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"))
                    ' J0017 is scaled the same way as slot 82, so "0.5" gives 50000 and the field
                    ' "0000000050000".
                    JISYFDW(90, OUTCNT) = If(J0017 >= 0, "0" & Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J0018 >= 0, "0" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(J0019 >= 0, "0" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"))

                    ' The JISY08F32B figures fill slots 93 to 99 in select order.
                    JISYFDW(93, OUTCNT) = If(J3501 >= 0, "0" & Math.Abs(Decimal.Parse(J3501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3501)).ToString("000000000000"))
                    ' J3506 and J3507 are never read, so J3508 lands in slot 98 directly after
                    ' J3505 in slot 97.
                    JISYFDW(94, OUTCNT) = If(J3502 >= 0, "0" & Math.Abs(Decimal.Parse(J3502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(J3503 >= 0, "0" & Math.Abs(Decimal.Parse(J3503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J3504 >= 0, "0" & Math.Abs(Decimal.Parse(J3504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J3505 >= 0, "0" & Math.Abs(Decimal.Parse(J3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J3508 >= 0, "0" & Math.Abs(Decimal.Parse(J3508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J3509 >= 0, "0" & Math.Abs(Decimal.Parse(J3509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J3509)).ToString("000000000000"))

                End While

            End If


        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("DJOY07036F06 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed before the outer one, on both the normal path and the
            ' exception path.
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            ' myReader1 is disposed whether the loop finished or threw.
            If myReader1 Is Nothing Then
            Else
                myReader1.Dispose()
            End If
        End Try

        ' Reached only when nothing was thrown, so it replaces the False set before the Try.
        DJOY07036F06 = True

    End Function

    ' 数値コード（都道府県番号・保険者番号）をSQL用の数字列として返す
    Private Shared Function DigitCodeLiteral3(ByVal value As String) As String
        ' If(value, "") turns Nothing into an empty string, so a null code gets the same exception
        ' as a blank or all-space one.
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then
            ' Refusing an empty code keeps an incomplete comparison such as "tb1.TCD=" out of the
            ' SQL.
            Throw New ArgumentException("数値コードが指定されていません。")
        End If
        For Each c As Char In s
            ' Only ASCII 0 to 9 pass, so signs, decimal points and full-width digits are rejected.
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("数値コードの形式が正しくありません。")
            End If
        Next
        ' The trimmed text is returned as it is, with leading zeros kept, so "013" is written into
        ' the SQL as 013 and the database compares it as a number.
        Return s
    End Function

End Class
