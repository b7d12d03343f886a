' Builds fixed-width output records for a range of NENDO values within one TCD, and optionally one
' HCD, and appends each record as a new column of the class-level two-dimensional array JISYFDW.
' An outer query selects qualifying JISY09F21 rows with DIV 23. For each of those rows, two inner
' queries fetch the matching DIV 24 row of JISY09F21 and the matching JISY09F22 row, matched on
' the same NENDO, TCD and HCD. Values from all three rows are written into fixed positions as
' space-padded text or as signed twelve-digit amounts. Each record goes to the index given by the
' incremented class-level counter OUTCNT, so OUTCNT and the second dimension of JISYFDW must stay
' in step across calls.
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports System.Web
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Web.HttpServerUtility
Imports itextsharp
Partial Public Class FPDCLASSjH30

#Region "被保険者台帳情報テーブル"
    ''' <summary>
    ''' Takes the NENDO range bounds as strings, plus a TCD code and an HCD code; an empty HCD code
    ''' means every qualifying HCD of that TCD. Returns True once every outer row has been appended.
    ''' Any failure is rethrown as an exception instead of a False result.
    ''' </summary>
    Public Function DJOY08021F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        'データセット
        Dim myreadertb1 As OdbcDataReader = Nothing
        ' One reader variable serves both inner queries of every outer row. Each new query
        ' disposes the previous reader first, and Finally disposes the last one.
        Dim myreadertb2 As OdbcDataReader = Nothing

        Dim strSQL1 As String
        Dim strSQL2 As String
        strSQL1 = ""
        strSQL1 = strSQL1 & "Select "
        strSQL1 = strSQL1 & " tb1.NENDO As tb1_NENDO"
        strSQL1 = strSQL1 & ", tb1.TCD As tb1_TCD"
        strSQL1 = strSQL1 & ", tb1.HCD As tb1_HCD"
        strSQL1 = strSQL1 & ", tb1.J0001 As tb1_J0001"
        strSQL1 = strSQL1 & ", tb1.J0011 As tb1_J0011"
        strSQL1 = strSQL1 & ", tb1.J0012 As tb1_J0012"
        strSQL1 = strSQL1 & ", tb1.J0013 As tb1_J0013"
        strSQL1 = strSQL1 & ", tb1.J0014 As tb1_J0014"
        strSQL1 = strSQL1 & ", tb1.J0015 As tb1_J0015"
        strSQL1 = strSQL1 & ", tb1.J0016 As tb1_J0016"
        strSQL1 = strSQL1 & ", tb1.J0017 As tb1_J0017"
        strSQL1 = strSQL1 & ", tb1.J0018 As tb1_J0018"
        strSQL1 = strSQL1 & ", tb1.J0019 As tb1_J0019"
        strSQL1 = strSQL1 & ", tb1.NENDO  As tb1_NENDO "
        strSQL1 = strSQL1 & ", tb1.TCD  As tb1_TCD "
        strSQL1 = strSQL1 & ", tb1.HCD  As tb1_HCD "
        strSQL1 = strSQL1 & " from JISY09F21 As tb1 "
        ' The NENDO bounds are quoted with apostrophes doubled, while the codes go through Val. So
        ' "07" becomes 7, and text that doesn't begin with digits becomes 0. Rows must also have a
        ' 保険者マスタ entry for the same HCD and TCD, a 報告マスタ J_FPD value of exactly 1, and an HCD
        ' outside 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL1 = strSQL1 & " where " _
                                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                                & "  and  " _
                                & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                                & "  and  " _
                                & " tb1.DIV=23 and  " _
                                & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                & " and   " _
                                & "(select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                                & " and   " _
                                & "HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, with an added HCD equality, so at most the rows of
            ' one HCD within the NENDO range are returned.
            strSQL1 = strSQL1 & " where " _
                                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                                & "  and  " _
                                & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                                & "  and  " _
                                & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " _
                                & "  and  " _
                                & " tb1.DIV=23 and  " _
                                & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                & " and   " _
                                & "(select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                                & " and   " _
                                & "HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' An error leaves this function through the rethrow in Catch, not through this False
        ' value.
        DJOY08021F04 = False

        Try
            ' The outer reader stays open while the inner queries for each of its rows run through
            ' the same dbj object.
            myreadertb1 = dbj.ExecuteSql2(strSQL1)
            If myreadertb1.HasRows Then

                Do While myreadertb1.Read

                    ' NENDO is converted to Date here so the inner queries can match it as a
                    ' 'yyyy/MM/dd' literal.
                    Dim 年度 As Date = myreadertb1("tb1_NENDO")

                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQL2 = strSQL2 & " FROM JISY09F21 As t1"
                    strSQL2 = strSQL2 & " WHERE " _
                                            & " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "'" _
                                            & " AND " _
                                            & "t1.TCD=" & myreadertb1("tb1_TCD") _
                                            & " AND " _
                                            & "t1.HCD=" & myreadertb1("tb1_HCD")
                    ' DIV 24 selects the companion row of the outer DIV 23 row with the same
                    ' NENDO, TCD and HCD.
                    strSQL2 = strSQL2 & " AND t1.DIV=1+23"

                    ' The reader from the previous outer row is released before it is replaced.
                    If myreadertb2 IsNot Nothing Then myreadertb2.Dispose()
                    myreadertb2 = dbj.ExecuteSql2(strSQL2)
                    ' Eleven slots, of which 0 to 9 are filled. An amount slot keeps "0" when
                    ' its column is NULL or no row is found.
                    Dim f1ｼｭｻｲ(10) As String
                    ' k Mod 10 <> 0 is false only for k = 0. The J0001 slot therefore starts as
                    ' Nothing and holds text only when the companion row has a non-NULL J0001.
                    For k As Integer = 0 To 9
                        If k Mod 10 <> 0 Then f1ｼｭｻｲ(k) = "0"
                    Next
                    ' Only the first matching row is read. If no row matches, the defaults set
                    ' above are used.
                    If myreadertb2.HasRows AndAlso myreadertb2.Read() Then

                        If IsDBNull(myreadertb2("t1_J0001")) = False Then
                            f1ｼｭｻｲ(0) = myreadertb2("t1_J0001")
                        End If
                        If IsDBNull(myreadertb2("t1_J0011")) = False Then
                            f1ｼｭｻｲ(1) = myreadertb2("t1_J0011")
                        End If
                        If IsDBNull(myreadertb2("t1_J0012")) = False Then
                            f1ｼｭｻｲ(2) = myreadertb2("t1_J0012")
                        End If
                        If IsDBNull(myreadertb2("t1_J0013")) = False Then
                            f1ｼｭｻｲ(3) = myreadertb2("t1_J0013")
                        End If
                        If IsDBNull(myreadertb2("t1_J0014")) = False Then
                            f1ｼｭｻｲ(4) = myreadertb2("t1_J0014")
                        End If
                        If IsDBNull(myreadertb2("t1_J0015")) = False Then
                            f1ｼｭｻｲ(5) = myreadertb2("t1_J0015")
                        End If
                        If IsDBNull(myreadertb2("t1_J0016")) = False Then
                            f1ｼｭｻｲ(6) = myreadertb2("t1_J0016")
                        End If
                        If IsDBNull(myreadertb2("t1_J0017")) = False Then
                            f1ｼｭｻｲ(7) = myreadertb2("t1_J0017")
                        End If
                        If IsDBNull(myreadertb2("t1_J0018")) = False Then
                            f1ｼｭｻｲ(8) = myreadertb2("t1_J0018")
                        End If
                        If IsDBNull(myreadertb2("t1_J0019")) = False Then
                            f1ｼｭｻｲ(9) = myreadertb2("t1_J0019")
                        End If

                    End If

                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    ' JISY09F22 is matched without a DIV filter, and J2507 is not selected. The
                    ' eight columns fill slots 0 to 7 in the order listed.
                    strSQL2 = strSQL2 & " FROM JISY09F22 As t1"
                    strSQL2 = strSQL2 & " WHERE " _
                                        & " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "'" _
                                        & " AND " _
                                        & "t1.TCD=" & myreadertb1("tb1_TCD") _
                                        & " AND " _
                                        & "t1.HCD=" & myreadertb1("tb1_HCD")

                    ' Releases the DIV 24 reader before the JISY09F22 query reuses the variable.
                    If myreadertb2 IsNot Nothing Then myreadertb2.Dispose()
                    myreadertb2 = dbj.ExecuteSql2(strSQL2)
                    ' Nine slots are declared and slots 0 to 7 are used. Each starts as "0", so a
                    ' missing row or a NULL column yields a zero amount.
                    Dim f2ｼｭｻｲ(8) As String
                    For k As Integer = 0 To 7
                        f2ｼｭｻｲ(k) = "0"
                    Next
                    If myreadertb2.HasRows AndAlso myreadertb2.Read() Then

                        If IsDBNull(myreadertb2("t1_J2501")) = False Then
                            f2ｼｭｻｲ(0) = myreadertb2("t1_J2501")
                        End If
                        If IsDBNull(myreadertb2("t1_J2502")) = False Then
                            f2ｼｭｻｲ(1) = myreadertb2("t1_J2502")
                        End If
                        If IsDBNull(myreadertb2("t1_J2503")) = False Then
                            f2ｼｭｻｲ(2) = myreadertb2("t1_J2503")
                        End If
                        If IsDBNull(myreadertb2("t1_J2504")) = False Then
                            f2ｼｭｻｲ(3) = myreadertb2("t1_J2504")
                        End If
                        If IsDBNull(myreadertb2("t1_J2505")) = False Then
                            f2ｼｭｻｲ(4) = myreadertb2("t1_J2505")
                        End If
                        If IsDBNull(myreadertb2("t1_J2506")) = False Then
                            f2ｼｭｻｲ(5) = myreadertb2("t1_J2506")
                        End If
                        If IsDBNull(myreadertb2("t1_J2508")) = False Then
                            f2ｼｭｻｲ(6) = myreadertb2("t1_J2508")
                        End If
                        If IsDBNull(myreadertb2("t1_J2509")) = False Then
                            f2ｼｭｻｲ(7) = myreadertb2("t1_J2509")
                        End If

                    End If

                    'ﾒﾓﾘ上に書き出し
                    Dim w1ｼｭｻｲ09001 As String = f1ｼｭｻｲ(0)
                    Dim w1ｼｭｻｲ09011 As String = f1ｼｭｻｲ(1)
                    Dim w1ｼｭｻｲ09012 As String = f1ｼｭｻｲ(2)
                    Dim w1ｼｭｻｲ09013 As String = f1ｼｭｻｲ(3)
                    Dim w1ｼｭｻｲ09014 As String = f1ｼｭｻｲ(4)
                    Dim w1ｼｭｻｲ09015 As String = f1ｼｭｻｲ(5)
                    Dim w1ｼｭｻｲ09016 As String = f1ｼｭｻｲ(6)
                    Dim w1ｼｭｻｲ09017 As String = f1ｼｭｻｲ(7)
                    Dim w1ｼｭｻｲ09018 As String = f1ｼｭｻｲ(8)
                    Dim w1ｼｭｻｲ09019 As String = f1ｼｭｻｲ(9)
                    Dim w2ｼｭｻｲ21250 As String = f2ｼｭｻｲ(0)
                    Dim w2ｼｭｻｲ21251 As String = f2ｼｭｻｲ(1)
                    Dim w2ｼｭｻｲ21252 As String = f2ｼｭｻｲ(2)
                    Dim w2ｼｭｻｲ21253 As String = f2ｼｭｻｲ(3)
                    Dim w2ｼｭｻｲ21254 As String = f2ｼｭｻｲ(4)
                    Dim w2ｼｭｻｲ21255 As String = f2ｼｭｻｲ(5)
                    Dim w2ｼｭｻｲ21256 As String = f2ｼｭｻｲ(6)
                    Dim w2ｼｭｻｲ21257 As String = f2ｼｭｻｲ(7)


                    ' Under ReDim Preserve only the last dimension may change. The first dimension
                    ' must stay at 200, giving positions 0 to 200, and the record count grows by
                    ' one per outer row. The record is written at OUTCNT after the increment, so
                    ' records from earlier calls are kept unless the caller resets OUTCNT.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Worked example: a NENDO of 2019/04/01, TCD 7 and HCD 12 give "19", "07" and
                    ' "012" in positions 0 to 2.
                    JISYFDW(0, OUTCNT) = Date.Parse(myreadertb1("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(myreadertb1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(myreadertb1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "04"
                    ' The run date, not the data, fills position 4. For example, a run on
                    ' 2024-03-05 gives "240305".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The DIV lookup filters 保険者マスタ on HCD and TCD. The format "0" gives
                    ' no padding, so a value of 10 or more widens the field.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myreadertb1("tb1_HCD") & " and TCD=" & myreadertb1("tb1_TCD"))).ToString("0")
                    ' Position 6 is a block of 84 spaces. Positions not assigned in this loop stay
                    ' Nothing in the new record.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Values shorter than 10 by LenB are right-padded with spaces up to 10. Longer
                    ' values are left as they are, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(myreadertb1("tb1_J0001")) < 10, myreadertb1("tb1_J0001") & New String(" "c, 10 - LenB(myreadertb1("tb1_J0001"))), myreadertb1("tb1_J0001"))
                    ' Each amount becomes a sign character plus twelve digits: "0" for zero or
                    ' more and "-" for negatives. The custom format rounds away any fraction. For
                    ' example, 56 gives "0000000000056" and -1234 gives "-000000001234". The outer
                    ' row's amount columns have no NULL fallback, unlike the inner ones.
                    JISYFDW(77, OUTCNT) = If(myreadertb1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(myreadertb1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(myreadertb1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(myreadertb1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(myreadertb1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(myreadertb1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting. For example, 0.12345 becomes
                    ' 12345, which gives "0000000012345".
                    JISYFDW(83, OUTCNT) = If(myreadertb1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(myreadertb1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(myreadertb1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myreadertb1("tb1_J0019"))).ToString("000000000000"))
                    ' The companion J0001 is padded to width 10 by the same rule as position 47.
                    JISYFDW(48, OUTCNT) = If(LenB(w1ｼｭｻｲ09001) < 10, w1ｼｭｻｲ09001 & New String(" "c, 10 - LenB(w1ｼｭｻｲ09001)), w1ｼｭｻｲ09001)
                    ' The companion amounts are strings. The comparison with 0 converts them to
                    ' numbers through late binding, and the default "0" gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If(w1ｼｭｻｲ09011 >= 0, "0" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09011)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(w1ｼｭｻｲ09012 >= 0, "0" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09012)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w1ｼｭｻｲ09013 >= 0, "0" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w1ｼｭｻｲ09014 >= 0, "0" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(w1ｼｭｻｲ09015 >= 0, "0" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(w1ｼｭｻｲ09016 >= 0, "0" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09016)).ToString("000000000000"))
                    ' Scaled by 100000 like position 83, so both J0017 values share the same
                    ' scale.
                    JISYFDW(92, OUTCNT) = If(w1ｼｭｻｲ09017 >= 0, "0" & Math.Abs(Decimal.Parse((w1ｼｭｻｲ09017 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((w1ｼｭｻｲ09017 * 100000))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(w1ｼｭｻｲ09018 >= 0, "0" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(w1ｼｭｻｲ09019 >= 0, "0" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1ｼｭｻｲ09019)).ToString("000000000000"))
                    ' Positions 95 to 102 take the eight JISY09F22 amounts in slot order, with the
                    ' same sign-and-twelve-digit layout.
                    JISYFDW(95, OUTCNT) = If(w2ｼｭｻｲ21250 >= 0, "0" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21250)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21250)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(w2ｼｭｻｲ21251 >= 0, "0" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21251)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21251)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(w2ｼｭｻｲ21252 >= 0, "0" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21252)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21252)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(w2ｼｭｻｲ21253 >= 0, "0" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21253)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21253)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(w2ｼｭｻｲ21254 >= 0, "0" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21254)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21254)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(w2ｼｭｻｲ21255 >= 0, "0" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21255)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21255)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(w2ｼｭｻｲ21256 >= 0, "0" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21256)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21256)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(w2ｼｭｻｲ21257 >= 0, "0" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21257)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2ｼｭｻｲ21257)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' The exception is rethrown with the method name prefixed to its message. The original
            ' exception is kept as the inner exception.
            Throw New Exception("DJOY08021F04 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, so neither reader stays open after the call.
            If myreadertb2 IsNot Nothing Then myreadertb2.Dispose()
            If Not myreadertb1 Is Nothing Then
                myreadertb1.Dispose()
            End If
        End Try

        ' Also reached when the outer query returns no rows, in which case nothing is appended and
        ' OUTCNT is unchanged.
        DJOY08021F04 = True
    End Function

#End Region

End Class
