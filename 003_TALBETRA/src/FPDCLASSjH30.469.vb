' Turns summary rows of JISY08F11A into fixed-width records and appends them to the class's shared
' JISYFDW table. DJOY07015F03 selects summary rows by year range and prefecture code, and
' optionally by one insurer code. For each row it looks up the matching detail row in JISY08F12A
' and writes both into one new column of JISYFDW, raising the shared counter OUTCNT. Each record
' goes in column OUTCNT+1, so the value OUTCNT holds on entry decides where the new records start.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True once every matching row has been appended. Any failure is rethrown instead, so
    ''' a caller sees an exception rather than False.
    ''' </summary>
    Public Function DJOY07015F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dw1 As OdbcDataReader = Nothing
        Dim dw2 As OdbcDataReader = Nothing

        Dim s As String = ""
        Dim s2 As String = ""

        s = "Select "
        s += " tb1.NENDO As tb1_NENDO"
        s += ", tb1.TCD As tb1_TCD"
        s += ", tb1.HCD As tb1_HCD"
        s += ", tb1.J0001 As tb1_J0001"
        s += ", tb1.J0011 As tb1_J0011"
        s += ", tb1.J0012 As tb1_J0012"
        s += ", tb1.J0013 As tb1_J0013"
        s += ", tb1.J0014 As tb1_J0014"
        s += ", tb1.J0015 As tb1_J0015"
        s += ", tb1.J0016 As tb1_J0016"
        s += ", tb1.J0017 As tb1_J0017"
        s += ", tb1.J0018 As tb1_J0018"
        s += ", tb1.J0019 As tb1_J0019"
        s += ", tb1.NENDO  As tb1_NENDO "
        s += ", tb1.TCD  As tb1_TCD "
        s += ", tb1.HCD  As tb1_HCD "
        s += " from JISY08F11A As tb1 "
        ' An empty insurer code selects every insurer of the prefecture. Otherwise Val turns the
        ' code into a number, so "012" compares as 12; Val also does this for the prefecture code.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            s += " where "
            ' The year bounds are quoted strings with single quotes doubled, and BETWEEN includes
            ' both ends.
            s += " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            s += "   and   tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' A row is kept only if DIV is 15, its insurer exists in 保険者マスタ, the J_FPD flag in
            ' 報告マスタ is 1 and HCD is not one of 901 to 914.
            s += "  and   tb1.DIV=15 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD)"
            s += "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            s += " and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            s += " where "
            s += " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            s += "   and   tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            s += "   and   tb1.HCD=" + Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            s += "   and   tb1.DIV=15 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD)"
            s += "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            s += " and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        DJOY07015F03 = False
        Try
            'データリーダー
            dw1 = dbj.ExecuteSql2(s)

            If dw1.HasRows Then
                While dw1.Read()

                    Dim s年度 As Date
                    ' NENDO is read as a Date so it can be rewritten as yyyy/MM/dd to match the
                    ' detail table's NENDO text.
                    s年度 = CDate(dw1("tb1_NENDO"))

                    s2 = ""
                    s2 += "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    s2 += " FROM JISY08F12A As t1"
                    s2 = s2 & " WHERE  t1.NENDO='" & s年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dw1("tb1_TCD") & " AND t1.HCD=" & dw1("tb1_HCD")

                    ' Closes the detail reader from the previous summary row before opening the
                    ' next one, so only one detail reader is open at a time.
                    If dw2 IsNot Nothing Then dw2.Dispose()
                    dw2 = dbj.ExecuteSql2(s2)

                    ' Only slots 1 to 8 are used. A slot keeps its start value when there is no detail
                    ' row or its column is NULL.
                    Dim dt(9) As String
                    For k As Integer = 1 To 8
                        dt(k) = "0"
                    Next

                    If dw2.HasRows Then
                        ' Only the first detail row is used. Any further rows for the same year,
                        ' prefecture and insurer are ignored.
                        dw2.Read()
                        If Not IsDBNull(dw2("t1_J1501")) Then
                            dt(1) = dw2("t1_J1501")
                        End If
                        If Not IsDBNull(dw2("t1_J1502")) Then
                            dt(2) = dw2("t1_J1502")
                        End If
                        If Not IsDBNull(dw2("t1_J1503")) Then
                            dt(3) = dw2("t1_J1503")
                        End If
                        If Not IsDBNull(dw2("t1_J1504")) Then
                            dt(4) = dw2("t1_J1504")
                        End If
                        If Not IsDBNull(dw2("t1_J1505")) Then
                            dt(5) = dw2("t1_J1505")
                        End If
                        If Not IsDBNull(dw2("t1_J1506")) Then
                            dt(6) = dw2("t1_J1506")
                        End If
                        If Not IsDBNull(dw2("t1_J1508")) Then
                            dt(7) = dw2("t1_J1508")
                        End If
                        If Not IsDBNull(dw2("t1_J1509")) Then
                            dt(8) = dw2("t1_J1509")
                        End If
                    End If


                    Dim dt01 As String = dt(1)
                    Dim dt02 As String = dt(2)
                    Dim dt03 As String = dt(3)
                    Dim dt04 As String = dt(4)
                    Dim dt05 As String = dt(5)
                    Dim dt06 As String = dt(6)
                    Dim dt07 As String = dt(7)
                    Dim dt08 As String = dt(8)

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension. Field slots 0 to 200
                    ' therefore stay fixed, and each record adds one column. This method sets only
                    ' slots 0 to 6, 47 and 77 to 93.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year, e.g. NENDO 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dw1("tb1_NENDO")).ToString("yy")
                    ' Zero-padded codes, e.g. TCD 1 gives "01" and HCD 12 gives "012".
                    JISYFDW(1, OUTCNT) = Val(dw1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dw1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"
                    ' Takes the run date, not the data year, so the same data produces a different
                    ' field 4 on another day.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' The insurer's DIV from 保険者マスタ goes through Val and is written without
                    ' padding, e.g. 3 gives "3".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dw1("tb1_HCD") & " and TCD=" & dw1("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Pads J0001 on the right with spaces up to 10 units as counted by LenB. A
                    ' longer value is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dw1("tb1_J0001")) < 10, dw1("tb1_J0001") & New String(" "c, 10 - LenB(dw1("tb1_J0001"))), dw1("tb1_J0001"))
                    ' Amount encoding used for slots 77 to 93. A sign character ("0" for zero or
                    ' positive, "-" for negative) is followed by the absolute value in 12 digits,
                    ' e.g. 56 gives "0000000000056" and -1234 gives "-000000001234". A value with
                    ' more than 12 digits makes the field longer than 13 characters.
                    JISYFDW(77, OUTCNT) = If(dw1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dw1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dw1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dw1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dw1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dw1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dw1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dw1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dw1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dw1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dw1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dw1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is scaled by 100000 before encoding, e.g. 0.125 becomes 12500
                    ' and is written as "0000000012500".
                    JISYFDW(83, OUTCNT) = If(dw1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dw1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dw1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dw1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dw1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dw1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw1("tb1_J0019"))).ToString("000000000000"))
                    ' Detail values use the same encoding. A missing detail row or NULL column
                    ' keeps its "0", which is written as "0000000000000". The string is converted
                    ' to a number for the comparison with 0.
                    JISYFDW(86, OUTCNT) = If(dt01 >= 0, "0" & Math.Abs(Decimal.Parse(dt01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dt01)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(dt02 >= 0, "0" & Math.Abs(Decimal.Parse(dt02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dt02)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(dt03 >= 0, "0" & Math.Abs(Decimal.Parse(dt03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dt03)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(dt04 >= 0, "0" & Math.Abs(Decimal.Parse(dt04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dt04)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(dt05 >= 0, "0" & Math.Abs(Decimal.Parse(dt05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dt05)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(dt06 >= 0, "0" & Math.Abs(Decimal.Parse(dt06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dt06)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(dt07 >= 0, "0" & Math.Abs(Decimal.Parse(dt07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dt07)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(dt08 >= 0, "0" & Math.Abs(Decimal.Parse(dt08)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dt08)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception

            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner one.
            Throw New Exception("DJOY07015F03 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure, closing whichever readers were opened.
            If dw2 IsNot Nothing Then dw2.Dispose()
            If Not (dw1 Is Nothing) Then
                dw1.Dispose()
            End If
        End Try
        ' Reached only when the loop finished without an exception.
        DJOY07015F03 = True

    End Function
End Class
