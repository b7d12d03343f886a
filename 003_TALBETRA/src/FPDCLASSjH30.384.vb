' Reads yearly statistics rows from JISY07021 for one TCD, and optionally one HCD, over a year
' range. Each row becomes one column of the shared two-dimensional string array JISYFDW, and
' OUTCNT holds the index of the last filled column. For every main row, a second query against
' JISY07022 fetches one extra count, and Refer2 looks up the DIV value in 保険者マスタ. Numeric amounts
' become fixed-width 13-character strings and label fields are space-padded, so most slots written
' here have a predictable width. Each call resets JISYFDW and OUTCNT before filling them, so the
' results of an earlier call are lost.
Option Explicit On

Imports System
Imports System.Web
Imports System.Web.UI
Imports Microsoft.Reporting.WebForms
Imports System.Math


Partial Public Class FPDCLASSjH30

#Region "DJOY060221  受領 レセプト・告示外の医療分統計情報取出し"
    'OK-CD修正と点検
    Public Function DJOY060221(ByVal g開始年度 As String, _
                        ByVal g終了年度 As String, _
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                        ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' dr2 lives outside the loop so each per-row reader can be disposed before the next query,
        ' and the last one can be disposed in Finally.
        Dim dr1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim dr2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQLA As String = ""

        ' -1 means no rows yet; each row read adds one, so after the loop OUTCNT is the row count
        ' minus one, and it stays -1 when nothing matches.
        OUTCNT = -1
        ' The first dimension holds slots 0 to 200 and only the second dimension grows, because
        ' ReDim Preserve can resize only the last dimension. With no rows, the array keeps a
        ' single empty column 0, and any slot not assigned below stays Nothing.
        ReDim JISYFDW(200, 0)

        ' The J2001xx, J2041xx, J2044xx and J2045xx columns with suffixes 01 to 07 feed slots 47
        ' to 99 below, in groups of one label and three amounts.
        strSQL = "Select "
        strSQL = strSQL + " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL + ", tb1.TCD As tb1_TCD"
        strSQL = strSQL + ", tb1.HCD As tb1_HCD"
        strSQL = strSQL + ", tb1.J2021 As tb1_J2021"
        strSQL = strSQL + ", tb1.J2031 As tb1_J2031"
        strSQL = strSQL + ", tb1.J200101 As tb1_J200101"
        strSQL = strSQL + ", tb1.J204101 As tb1_J204101"
        strSQL = strSQL + ", tb1.J204401 As tb1_J204401"
        strSQL = strSQL + ", tb1.J204501 As tb1_J204501"
        strSQL = strSQL + ", tb1.J200102 As tb1_J200102"
        strSQL = strSQL + ", tb1.J204102 As tb1_J204102"
        strSQL = strSQL + ", tb1.J204402 As tb1_J204402"
        strSQL = strSQL + ", tb1.J204502 As tb1_J204502"
        strSQL = strSQL + ", tb1.J200103 As tb1_J200103"
        strSQL = strSQL + ", tb1.J204103 As tb1_J204103"
        strSQL = strSQL + ", tb1.J204403 As tb1_J204403"
        strSQL = strSQL + ", tb1.J204503 As tb1_J204503"
        strSQL = strSQL + ", tb1.J200104 As tb1_J200104"
        strSQL = strSQL + ", tb1.J204104 As tb1_J204104"
        strSQL = strSQL + ", tb1.J204404 As tb1_J204404"
        strSQL = strSQL + ", tb1.J204504 As tb1_J204504"
        strSQL = strSQL + ", tb1.J200105 As tb1_J200105"
        strSQL = strSQL + ", tb1.J204105 As tb1_J204105"
        strSQL = strSQL + ", tb1.J204405 As tb1_J204405"
        strSQL = strSQL + ", tb1.J204505 As tb1_J204505"
        strSQL = strSQL + ", tb1.J200106 As tb1_J200106"
        strSQL = strSQL + ", tb1.J204106 As tb1_J204106"
        strSQL = strSQL + ", tb1.J204406 As tb1_J204406"
        strSQL = strSQL + ", tb1.J204506 As tb1_J204506"
        strSQL = strSQL + ", tb1.J200107 As tb1_J200107"
        strSQL = strSQL + ", tb1.J204107 As tb1_J204107"
        strSQL = strSQL + ", tb1.J204407 As tb1_J204407"
        strSQL = strSQL + ", tb1.J204507 As tb1_J204507"

        strSQL = strSQL + ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL + ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL + ", tb1.HCD  As tb1_HCD "

        strSQL = strSQL + ", tb1.J2201 As tb1_J2201"
        strSQL = strSQL + ", tb1.J2205 As tb1_J2205"
        strSQL = strSQL + ", tb1.J2211 As tb1_J2211"
        strSQL = strSQL + ", tb1.J2215 As tb1_J2215"

        ' Both branches share the same filters: year between the two bounds, the given TCD, an
        ' insurer present in 保険者マスタ, J_FPD equal to 1 in 報告マスタ, HCD outside 901 to 914, and DIV
        ' 01. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD for the TCD.
        strSQL = strSQL + " from JISY07021 As tb1 "
        '検索条件に識別コード追加
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are quoted with single quotes doubled. TCD goes through Val, so "13" and
            ' "013" both become 13, and non-numeric text becomes 0.
            strSQL = strSQL + " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                     "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()).ToString() & _
                     " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                     " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                     "  and   HCD=tb1.HCD)=1 and " & _
                     " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                     "  and   tb1.DIV=01"
        Else
            ' Same filters as above plus a single HCD, also passed through Val, so "001" matches
            ' HCD 1.
            strSQL = strSQL + " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                     "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()).ToString() & _
                     "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()).ToString() & _
                     " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                     " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                     "  and   HCD=tb1.HCD)=1 and " & _
                     " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                     "  and   tb1.DIV=01 "
        End If
        ' The method never returns False: a failure leaves through the rethrow in Catch, so a
        ' normal return always yields True, even when no rows match.
        DJOY060221 = False
        Try
            dr1 = dbj.ExecuteSql2(strSQL)
            If dr1.HasRows = True Then
                While dr1.Read()
                    '----令和対応--------
                    Dim NENDO As Date
                    ' NENDO is held as a Date so it can be reformatted as yyyy/MM/dd for the
                    ' lookup in JISY07022.
                    NENDO = dr1("tb1_NENDO")
                    strSQLA = ""
                    strSQLA = strSQLA & "SELECT t1.J2191 As t1_J2191"
                    strSQLA = strSQLA & " FROM JISY07022 As t1"
                    strSQLA = strSQLA & " WHERE  t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr1("tb1_TCD") & " AND t1.HCD=" & dr1("tb1_HCD")
                    strSQLA = strSQLA & " AND t1.DIV=01"
                    ' The reader from the previous row is disposed before it is replaced.
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    dr2 = dbj.ExecuteSql2(strSQLA)
                    Dim jkensu(1) As String
                    jkensu(0) = "0"
                    ' Only the first matching row is used. When there is no row or the value is
                    ' null, jkensu(0) stays "0".
                    If dr2.HasRows = True AndAlso dr2.Read() Then
                        If IsDBNull(dr2("t1_J2191")) = False Then
                            jkensu(0) = dr2("t1_J2191")
                        End If
                    End If
                    ' J2181 holds the J2191 value from JISY07022, or "0" when it is absent, and
                    ' fills slot 100.
                    Dim J2181 As String = jkensu(0)
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps earlier rows while one column is added per row.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Key fields are the two-digit year, TCD padded to 2 digits and HCD padded to
                    ' 3 digits; for example, TCD 7 and HCD 12 give "07" and "012".
                    JISYFDW(0, OUTCNT) = Date.Parse(dr1("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(dr1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "01"
                    ' The run date, not the data year, is stamped as yyMMdd.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' DIV from 保険者マスタ for this TCD/HCD pair is passed through Val and written as a
                    ' plain integer, so an empty or non-numeric result gives "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr1("tb1_HCD") & " and TCD=" & dr1("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Signed amount rule used throughout: one sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value in 12 digits. So
                    ' -1234 becomes "-000000001234" and 567 becomes "0000000000567", 13 characters
                    ' either way.
                    JISYFDW(77, OUTCNT) = If(dr1("tb1_J2021") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J2021"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J2021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr1("tb1_J2031") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J2031"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J2031"))).ToString("000000000000"))


                    ' Label fields are padded with trailing spaces until LenB reaches 10. Values
                    ' whose LenB is already 10 or more are copied unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dr1("tb1_J200101")) < 10, dr1("tb1_J200101") & New String(" ", 10 - LenB(dr1("tb1_J200101"))), dr1("tb1_J200101"))
                    JISYFDW(79, OUTCNT) = If(dr1("tb1_J204101") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204101"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204101"))).ToString("000000000000"))
                    ' J2044xx values are multiplied by 100000 before formatting, so up to five
                    ' decimal places become integer digits; 1.25 becomes "0000000125000". The
                    ' prefix is always "0" and Abs removes the sign, so -1.25 gives the same
                    ' string.
                    JISYFDW(80, OUTCNT) = "0" & Abs(Decimal.Parse(dr1("tb1_J204401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(81, OUTCNT) = If(dr1("tb1_J204501") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204501"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204501"))).ToString("000000000000"))

                    ' Groups 02 to 07 repeat the 01 pattern, moving the label slot by one (48 to
                    ' 53) and the three amount slots by three (82 to 99).
                    JISYFDW(48, OUTCNT) = If(LenB(dr1("tb1_J200102")) < 10, dr1("tb1_J200102") & New String(" ", 10 - LenB(dr1("tb1_J200102"))), dr1("tb1_J200102"))
                    JISYFDW(82, OUTCNT) = If(dr1("tb1_J204102") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204102"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204102"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" & Abs(Decimal.Parse(dr1("tb1_J204402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(dr1("tb1_J204502") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204502"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204502"))).ToString("000000000000"))

                    JISYFDW(49, OUTCNT) = If(LenB(dr1("tb1_J200103")) < 10, dr1("tb1_J200103") & New String(" ", 10 - LenB(dr1("tb1_J200103"))), dr1("tb1_J200103"))
                    JISYFDW(85, OUTCNT) = If(dr1("tb1_J204103") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204103"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204103"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & Abs(Decimal.Parse(dr1("tb1_J204403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(dr1("tb1_J204503") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204503"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204503"))).ToString("000000000000"))

                    JISYFDW(50, OUTCNT) = If(LenB(dr1("tb1_J200104")) < 10, dr1("tb1_J200104") & New String(" ", 10 - LenB(dr1("tb1_J200104"))), dr1("tb1_J200104"))
                    JISYFDW(88, OUTCNT) = If(dr1("tb1_J204104") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204104"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204104"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & Abs(Decimal.Parse(dr1("tb1_J204404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(dr1("tb1_J204504") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204504"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204504"))).ToString("000000000000"))

                    JISYFDW(51, OUTCNT) = If(LenB(dr1("tb1_J200105")) < 10, dr1("tb1_J200105") & New String(" ", 10 - LenB(dr1("tb1_J200105"))), dr1("tb1_J200105"))
                    JISYFDW(91, OUTCNT) = If(dr1("tb1_J204105") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204105"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204105"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & Abs(Decimal.Parse(dr1("tb1_J204405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(dr1("tb1_J204505") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204505"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204505"))).ToString("000000000000"))

                    JISYFDW(52, OUTCNT) = If(LenB(dr1("tb1_J200106")) < 10, dr1("tb1_J200106") & New String(" ", 10 - LenB(dr1("tb1_J200106"))), dr1("tb1_J200106"))
                    JISYFDW(94, OUTCNT) = If(dr1("tb1_J204106") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204106"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204106"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & Abs(Decimal.Parse(dr1("tb1_J204406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(dr1("tb1_J204506") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204506"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204506"))).ToString("000000000000"))

                    JISYFDW(53, OUTCNT) = If(LenB(dr1("tb1_J200107")) < 10, dr1("tb1_J200107") & New String(" ", 10 - LenB(dr1("tb1_J200107"))), dr1("tb1_J200107"))
                    JISYFDW(97, OUTCNT) = If(dr1("tb1_J204107") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204107"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204107"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & Abs(Decimal.Parse(dr1("tb1_J204407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(dr1("tb1_J204507") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J204507"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J204507"))).ToString("000000000000"))

                    ' J2181 is a string, so comparing it with 0 relies on late-bound conversion to
                    ' a number, which the default "0" satisfies.
                    JISYFDW(100, OUTCNT) = If(J2181 >= 0, "0" & Abs(Decimal.Parse(J2181)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2181)).ToString("000000000000"))
                    ' Slots 101 to 104 take J2201, J2205, J2211 and J2215 in that order, with the
                    ' same signed format.
                    JISYFDW(101, OUTCNT) = If(dr1("tb1_J2201") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J2201"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J2201"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(dr1("tb1_J2205") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J2205"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J2205"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(dr1("tb1_J2211") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J2211"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J2211"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(dr1("tb1_J2215") >= 0, "0" & Abs(Decimal.Parse(dr1("tb1_J2215"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dr1("tb1_J2215"))).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers can see which extraction failed.
            Throw New Exception("DJOY060221 " & ex.Message, ex)
        Finally
            ' Runs on success and failure, so neither reader stays open; dr2 is Nothing only when
            ' no main row was read.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped the Try block.
        DJOY060221 = True
    End Function
#End Region
End Class
