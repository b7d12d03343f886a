' Reads yearly contribution rows for one prefecture code, and optionally one insurer code, and
' turns each row into a column of fixed-width text fields in the shared JISYFDW array. OUTCNT
' holds the index of the last filled column. For every row, DJOY0601211 runs a second query for
' J2191 in JISY07012 and a Refer2 lookup for the insurer DIV. It writes numbers as a sign
' character plus twelve digits. SqlIntegerLiteral2 checks the code parameters before they are
' pasted into the SQL, and callers read JISYFDW and OUTCNT after a True return.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    '=======================================================================
    '   DJOY0601211  (基金拠出金information)
    '=======================================================================
    Function DJOY0601211(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal gDIV As Integer) As Boolean
        ' cn holds the outer reader over JISY07011 and RS1 the per-row reader; both start as
        ' Nothing so the Finally block can tell whether each was opened.
        Dim cn As System.Data.Odbc.OdbcDataReader = Nothing
        Dim RS1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wsSQL As String = ""
        Dim wsSQL2 As String = ""
        ' OUTCNT is the index of the last column written, so -1 means no rows were found; after
        ' three rows it is 2.
        OUTCNT = -1
        ' Resets the shared buffer to 201 field slots (0 to 200) by one column; ReDim Preserve can
        ' only grow the last dimension, which is why records run along the second index.
        ReDim JISYFDW(200, 0)

        wsSQL = "Select "
        wsSQL = wsSQL & " tb1.NENDO As tb1_NENDO"
        wsSQL = wsSQL & ", tb1.TCD As tb1_TCD"
        wsSQL = wsSQL & ", tb1.HCD As tb1_HCD"
        wsSQL = wsSQL & ", tb1.J2021 As tb1_J2021"
        wsSQL = wsSQL & ", tb1.J2031 As tb1_J2031"
        wsSQL = wsSQL & ", tb1.J200101 As tb1_J200101"
        wsSQL = wsSQL & ", tb1.J204101 As tb1_J204101"
        wsSQL = wsSQL & ", tb1.J204401 As tb1_J204401"
        wsSQL = wsSQL & ", tb1.J204501 As tb1_J204501"
        wsSQL = wsSQL & ", tb1.J200102 As tb1_J200102"
        wsSQL = wsSQL & ", tb1.J204102 As tb1_J204102"
        wsSQL = wsSQL & ", tb1.J204402 As tb1_J204402"
        wsSQL = wsSQL & ", tb1.J204502 As tb1_J204502"
        wsSQL = wsSQL & ", tb1.J200103 As tb1_J200103"
        wsSQL = wsSQL & ", tb1.J204103 As tb1_J204103"
        wsSQL = wsSQL & ", tb1.J204403 As tb1_J204403"
        wsSQL = wsSQL & ", tb1.J204503 As tb1_J204503"
        wsSQL = wsSQL & ", tb1.J200104 As tb1_J200104"
        wsSQL = wsSQL & ", tb1.J204104 As tb1_J204104"
        wsSQL = wsSQL & ", tb1.J204404 As tb1_J204404"
        wsSQL = wsSQL & ", tb1.J204504 As tb1_J204504"
        wsSQL = wsSQL & ", tb1.J200105 As tb1_J200105"
        wsSQL = wsSQL & ", tb1.J204105 As tb1_J204105"
        wsSQL = wsSQL & ", tb1.J204405 As tb1_J204405"
        wsSQL = wsSQL & ", tb1.J204505 As tb1_J204505"
        wsSQL = wsSQL & ", tb1.J200106 As tb1_J200106"
        wsSQL = wsSQL & ", tb1.J204106 As tb1_J204106"
        wsSQL = wsSQL & ", tb1.J204406 As tb1_J204406"
        wsSQL = wsSQL & ", tb1.J204506 As tb1_J204506"
        wsSQL = wsSQL & ", tb1.J200107 As tb1_J200107"
        wsSQL = wsSQL & ", tb1.J204107 As tb1_J204107"
        wsSQL = wsSQL & ", tb1.J204407 As tb1_J204407"
        wsSQL = wsSQL & ", tb1.J204507 As tb1_J204507"
        wsSQL = wsSQL & ", tb1.NENDO  As tb1_NENDO "
        wsSQL = wsSQL & ", tb1.TCD  As tb1_TCD "
        wsSQL = wsSQL & ", tb1.HCD  As tb1_HCD "
        wsSQL = wsSQL & ", tb1.J2201 As tb1_J2201"
        wsSQL = wsSQL & ", tb1.J2205 As tb1_J2205"
        wsSQL = wsSQL & ", tb1.J2211 As tb1_J2211"
        wsSQL = wsSQL & ", tb1.J2215 As tb1_J2215"
        wsSQL = wsSQL & " from JISY07011 As tb1 "

        ' An empty insurer code selects every insurer of the prefecture; otherwise an HCD filter
        ' is added. Both branches keep the insurer-master existence check, the 報告マスタ J_FPD = 1
        ' condition, the exclusion of HCD 901 to 914 and the DIV match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then       '20190327 追加
            ' The year bounds go in as quoted strings with single quotes doubled, while the
            ' prefecture code goes in unquoted after SqlIntegerLiteral2 has accepted it as an
            ' integer.
            wsSQL += " where " & _
                         " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                         " and   tb1.TCD=" & SqlIntegerLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                         " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                         " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                         " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" +
                         "   and   tb1.DIV=" & gDIV
        Else
            wsSQL += " where " & _
                         " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                         " and   tb1.TCD=" & SqlIntegerLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                         "   and   tb1.HCD=" & SqlIntegerLiteral2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & _
                         " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                         " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                         " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" +
                         "   and   tb1.DIV=" & gDIV
        End If

        ' False is set first, but the Catch rethrows, so the function ends either at PASS with
        ' True or with an exception.
        DJOY0601211 = False
        Try
            cn = dbj.ExecuteSql2(wsSQL)
            If cn.HasRows = True Then
                While cn.Read = True

                    ' The year is read as a Date so it can be written back in yyyy/MM/dd form for
                    ' the JISY07012 match.
                    Dim wsNENDO As Date = cn("tb1_NENDO")

                    wsSQL2 = ""
                    wsSQL2 = wsSQL2 & "SELECT t1.J2191 As t1_J2191"
                    wsSQL2 = wsSQL2 & " FROM JISY07012 As t1"
                    wsSQL2 = wsSQL2 & " WHERE "
                    wsSQL2 = wsSQL2 & " t1.NENDO='" & wsNENDO.ToString("yyyy/MM/dd") & "'"

                    ' TCD and HCD are pasted unquoted from the outer row, matching the unquoted
                    ' comparisons used in the outer query.
                    wsSQL2 = wsSQL2 & " AND t1.TCD=" & cn("tb1_TCD")
                    wsSQL2 = wsSQL2 & " AND t1.HCD=" & cn("tb1_HCD")
                    wsSQL2 = wsSQL2 & " AND t1.DIV=" & gDIV

                    ' The previous row's reader is disposed before a new one is opened, so only
                    ' one RS1 is alive at a time.
                    If RS1 IsNot Nothing Then RS1.Dispose()
                    RS1 = dbj.ExecuteSql2(wsSQL2)
                    Dim wsLEC(1) As String
                    wsLEC(0) = "0"
                    ' Only the first matching JISY07012 row is read; any further matches are
                    ' ignored.
                    If RS1.HasRows = True AndAlso RS1.Read() = True Then
                        If IsDBNull(RS1("t1_J2191")) = False Then wsLEC(0) = RS1("t1_J2191")
                    End If

                    ' wsJ2191 stays "0" when JISY07012 has no matching row or the column is
                    ' NULL.
                    Dim wsJ2191 As String = wsLEC(0)

                    OUTCNT = OUTCNT + 1
                    ' Each record adds one column, and Preserve keeps the columns already filled.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Keeps only the last two digits of the year.
                    JISYFDW(0, OUTCNT) = Date.Parse(cn("tb1_NENDO")).ToString("yy")
                    ' Codes are zero-padded, so TCD 7 becomes "07" and HCD 45 becomes "045".
                    JISYFDW(1, OUTCNT) = Val(cn("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(cn("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "01"
                    ' Creation date as six characters in yyMMdd form, taken from the local clock
                    ' at the time each record is built.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer master is looked up by HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cn("tb1_HCD") & " and TCD=" & cn("tb1_TCD"))).ToString("0")

                    ' Slot 6 is an 84-space filler; slots 7 to 46 and 54 to 76 are not assigned by
                    ' this function.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Signed amounts are 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value in twelve digits with no decimal places,
                    ' so -1234 gives "-000000001234". Option Strict Off lets the reader value be
                    ' compared with 0 directly.
                    JISYFDW(77, OUTCNT) = If(cn("tb1_J2021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J2021"))).ToString("000000000000")         '2021前期高齢者拠出金等　労災除く
                    JISYFDW(78, OUTCNT) = If(cn("tb1_J2031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J2031"))).ToString("000000000000")         '2031後期高齢者支援金等　労災除く

                    ' Text codes are padded with trailing spaces up to a LenB length of 10; a
                    ' value already 10 or longer is passed through without shortening.
                    JISYFDW(47, OUTCNT) = If(LenB(cn("tb1_J200101")) < 10, cn("tb1_J200101") & Space(10 - LenB(cn("tb1_J200101"))), cn("tb1_J200101"))
                    JISYFDW(79, OUTCNT) = If(cn("tb1_J204101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204101"))).ToString("000000000000")          '2222　被保険者数の状況

                    ' Ratio fields are multiplied by 100000 before formatting, so 0.12345 becomes
                    ' "0000000012345". The leading character is always "0", and only the absolute
                    ' value is written.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(cn("tb1_J204401") * 100000)).ToString("000000000000").ToString           '2224　被保険者数の状況
                    JISYFDW(81, OUTCNT) = If(cn("tb1_J204501") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204501"))).ToString("000000000000")          '2225　被保険者数の状況

                    ' Slots 47 to 53 hold the seven J2001xx codes. Each code's three figures,
                    ' J2041xx, J2044xx and J2045xx, go to three consecutive slots from 79 up to
                    ' 99, in the same order.
                    JISYFDW(48, OUTCNT) = If(LenB(cn("tb1_J200102")) < 10, cn("tb1_J200102") & Space(10 - LenB(cn("tb1_J200102"))), cn("tb1_J200102"))
                    JISYFDW(82, OUTCNT) = If(cn("tb1_J204102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204102"))).ToString("000000000000")          '2222　医療給付の状況

                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(cn("tb1_J204402") * 100000)).ToString("000000000000").ToString           '2224　医療給付の状況
                    JISYFDW(84, OUTCNT) = If(cn("tb1_J204502") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204502"))).ToString("000000000000")          '2225　医療給付の状況

                    JISYFDW(49, OUTCNT) = If(LenB(cn("tb1_J200103")) < 10, cn("tb1_J200103") & Space(10 - LenB(cn("tb1_J200103"))), cn("tb1_J200103"))
                    JISYFDW(85, OUTCNT) = If(cn("tb1_J204103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204103"))).ToString("000000000000")          '2222　前期高齢者交付金等

                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(cn("tb1_J204403") * 100000)).ToString("000000000000").ToString           '2224　前期高齢者交付金等
                    JISYFDW(87, OUTCNT) = If(cn("tb1_J204503") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204503"))).ToString("000000000000")          '2225　前期高齢者交付金等

                    JISYFDW(50, OUTCNT) = If(LenB(cn("tb1_J200104")) < 10, cn("tb1_J200104") & Space(10 - LenB(cn("tb1_J200104"))), cn("tb1_J200104"))
                    JISYFDW(88, OUTCNT) = If(cn("tb1_J204104") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204104"))).ToString("000000000000")          '2222　その他

                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(cn("tb1_J204404") * 100000)).ToString("000000000000").ToString           '2224　その他
                    JISYFDW(90, OUTCNT) = If(cn("tb1_J204504") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204504"))).ToString("000000000000")          '2225　その他

                    JISYFDW(51, OUTCNT) = If(LenB(cn("tb1_J200105")) < 10, cn("tb1_J200105") & Space(10 - LenB(cn("tb1_J200105"))), cn("tb1_J200105"))
                    JISYFDW(91, OUTCNT) = If(cn("tb1_J204105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204105"))).ToString("000000000000")          '2222　後期高齢者納付金

                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(cn("tb1_J204405") * 100000)).ToString("000000000000").ToString           '2224　後期高齢者納付金
                    JISYFDW(93, OUTCNT) = If(cn("tb1_J204505") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204505"))).ToString("000000000000")          '2225　後期高齢者納付金

                    JISYFDW(52, OUTCNT) = If(LenB(cn("tb1_J200106")) < 10, cn("tb1_J200106") & Space(10 - LenB(cn("tb1_J200106"))), cn("tb1_J200106"))
                    JISYFDW(94, OUTCNT) = If(cn("tb1_J204106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204106"))).ToString("000000000000")          '2222　葬祭費等

                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(cn("tb1_J204406") * 100000)).ToString("000000000000").ToString           '2224　葬祭費等
                    JISYFDW(96, OUTCNT) = If(cn("tb1_J204506") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204506"))).ToString("000000000000")          '2225　葬祭費等

                    JISYFDW(53, OUTCNT) = If(LenB(cn("tb1_J200107")) < 10, cn("tb1_J200107") & Space(10 - LenB(cn("tb1_J200107"))), cn("tb1_J200107"))
                    JISYFDW(97, OUTCNT) = If(cn("tb1_J204107") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204107"))).ToString("000000000000")          '2222　その他

                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(cn("tb1_J204407") * 100000)).ToString("000000000000").ToString           '2224　その他
                    JISYFDW(99, OUTCNT) = If(cn("tb1_J204507") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J204507"))).ToString("000000000000")          '2225　その他


                    ' wsJ2191 is a string; with Option Strict Off it is converted to a number for
                    ' the sign test. The "0" default yields "0000000000000".
                    JISYFDW(100, OUTCNT) = If(wsJ2191 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wsJ2191)).ToString("000000000000")          '21911　組合員数Ⅰ

                    ' Slots 101 to 104 take J2201, J2205, J2211 and J2215 in that order, in the
                    ' same signed 13-character format.
                    JISYFDW(101, OUTCNT) = If(cn("tb1_J2201") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J2201"))).ToString("000000000000")          '2200　不均一拠出金



                    JISYFDW(102, OUTCNT) = If(cn("tb1_J2205") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J2205"))).ToString("000000000000")          '前々期

                    JISYFDW(103, OUTCNT) = If(cn("tb1_J2211") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J2211"))).ToString("000000000000")          '健保組合：被保険者分の全国平均の45％の額

                    JISYFDW(104, OUTCNT) = If(cn("tb1_J2215") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cn("tb1_J2215"))).ToString("000000000000")

                End While
            End If

            ' Jumps past the Catch so that True is set only after a run without an exception;
            ' Finally still disposes both readers before the jump completes.
            GoTo PASS

        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original as the inner
            ' exception. Errors raised while building the first query, such as a code rejected by
            ' SqlIntegerLiteral2, occur before the Try and escape unwrapped.
            Throw New Exception("DJOY0601211 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, disposing RS1 before cn.
            If RS1 IsNot Nothing Then RS1.Dispose()
            If Not cn Is Nothing Then
                cn.Dispose()
            End If

        End Try

' Reached only through the GoTo, since the Catch path always rethrows.
PASS:
        DJOY0601211 = True
    End Function

    ''' <summary>
    ''' Nothing is treated as empty and surrounding spaces are trimmed; the rest must parse as a
    ''' Long with at most a leading sign. So " 13 " returns "13", while "", "1,3" or "13a" throw
    ''' ArgumentException. The trimmed text, not the parsed number, is returned, so "+013" stays
    ''' "+013".
    ''' </summary>
    Private Shared Function SqlIntegerLiteral2(ByVal value As String) As String
        Dim n As Long
        Dim s As String = If(value, "").Trim()
        If Not Long.TryParse(s, System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("数値ではありません。", "value")
        End If
        Return s
    End Function

End Class
