' Builds fixed-width output records of form type "04" from three sources. For each DIV 17 row of
' JISY08F31D in the requested year range and prefecture (optionally one insurer) that passes the
' insurer-master and report-master checks, it reads the DIV 18 row of the same table and the row
' of JISY08F32D for the same year, prefecture and insurer. Values from the three rows are
' formatted into fixed-width text fields. Each record becomes a new column of the two-dimensional
' JISYFDW array, and OUTCNT tracks the last column used. Nothing here resets either one, so
' repeated calls keep appending to the same array.
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True whenever it finishes normally, and reports any failure only by throwing. The
    ''' prefecture number, and the insurer number when given, go through CLng before the Try block,
    ''' so non-numeric text there throws InvalidCastException without the method-name prefix added
    ''' by the Catch.
    ''' </summary>
    Public Function DJOY07034F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '20160104 FPD仕様変更

        Dim da1 As Odbc.OdbcDataReader = Nothing
        Dim da2 As Odbc.OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim SQL As String = ""
        Dim wkDate As Date
        Dim wk1 As String
        Dim wk2 As String
        Dim wk3 As String
        Dim wk4 As String
        Dim wk5 As String
        Dim wk6 As String
        Dim wk7 As String
        Dim wk8 As String
        Dim wk9 As String
        Dim wk10 As String
        Dim wk11 As String
        Dim wk12 As String
        Dim wk13 As String
        Dim wk14 As String
        Dim wk15 As String
        Dim wk16 As String
        Dim wk17 As String
        Dim wk18 As String

        SQLtxt = "Select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ", tb1.TCD As tb1_TCD"
        SQLtxt += ", tb1.HCD As tb1_HCD"
        SQLtxt += ", tb1.J0001 As tb1_J0001"
        SQLtxt += ", tb1.J0011 As tb1_J0011"
        SQLtxt += ", tb1.J0012 As tb1_J0012"
        SQLtxt += ", tb1.J0013 As tb1_J0013"
        SQLtxt += ", tb1.J0014 As tb1_J0014"
        SQLtxt += ", tb1.J0015 As tb1_J0015"
        SQLtxt += ", tb1.J0016 As tb1_J0016"
        SQLtxt += ", tb1.J0017 As tb1_J0017"
        SQLtxt += ", tb1.J0018 As tb1_J0018"
        SQLtxt += ", tb1.J0019 As tb1_J0019"

        SQLtxt += ", tb1.NENDO  As tb1_NENDO "        'INSERT
        SQLtxt += ", tb1.TCD  As tb1_TCD "        'INSERT
        SQLtxt += ", tb1.HCD  As tb1_HCD "        'INSERT

        SQLtxt += " from JISY08F31D As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise only that
        ' one. Quotes in the year strings are doubled so they stay inside the SQL literal. CLng
        ' turns "07" into "tb1.TCD=7". Both branches keep only DIV 17 rows whose insurer exists in
        ' 保険者マスタ for the same prefecture, whose 報告マスタ J_FPD is 1, and whose HCD is outside 901 to
        ' 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLtxt += " where  tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'   and   tb1.TCD=" + CLng(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString + "  and   tb1.DIV=17 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQLtxt += " where  tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'   and   tb1.TCD=" + CLng(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString + "   and   tb1.HCD=" + CLng(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString + "   and   tb1.DIV=17 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The Catch always rethrows, so a caller never receives this False; a normal exit
        ' overwrites it with True.
        DJOY07034F04 = False
        Try

            da1 = dbj.ExecuteSql2(SQLtxt)

            If da1.HasRows Then
                ' Each selected row produces exactly one output column. When no rows match,
                ' nothing is appended and the method still returns True.
                Do Until da1.Read = False
                    'DB読込

                    wkDate = da1("tb1_NENDO")
                    SQL = ""
                    SQL += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"

                    SQL += " FROM JISY08F31D As t1"
                    ' NENDO is written back as yyyy/MM/dd text so the follow-up query matches the
                    ' same year value as the current row.
                    SQL = SQL & " WHERE  t1.NENDO='" & wkDate.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & da1("tb1_TCD") & " AND t1.HCD=" & da1("tb1_HCD")
                    ' DIV 18, written as 1+17, selects the companion record of the DIV 17 row
                    ' being processed, with the same year, prefecture and insurer.
                    SQL += " AND t1.DIV=1+17"

                    ' da2 is reused for every follow-up query, so the previous reader is disposed
                    ' before the variable is reassigned and is not left open.
                    If da2 IsNot Nothing Then da2.Dispose()
                    da2 = dbj.ExecuteSql2(SQL)


                    Dim DB_data_4(10) As String
                    ' Only the listed slots start at "0". Slot 0 holds the J0001 text and gets a
                    ' value only from the companion row.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        DB_data_4(k) = "0"
                    Next
                    If da2.HasRows Then
                        ' Only the first matching row is read; any further rows for the same key
                        ' are ignored.
                        da2.Read()
                        If Not IsDBNull(da2("t1_J0001")) Then
                            DB_data_4(0) = da2("t1_J0001")
                        End If
                        If Not IsDBNull(da2("t1_J0011")) Then
                            DB_data_4(1) = da2("t1_J0011")
                        End If
                        If Not IsDBNull(da2("t1_J0012")) Then
                            DB_data_4(2) = da2("t1_J0012")
                        End If
                        If Not IsDBNull(da2("t1_J0013")) Then
                            DB_data_4(3) = da2("t1_J0013")
                        End If
                        If Not IsDBNull(da2("t1_J0014")) Then
                            DB_data_4(4) = da2("t1_J0014")
                        End If
                        If Not IsDBNull(da2("t1_J0015")) Then
                            DB_data_4(5) = da2("t1_J0015")
                        End If
                        If Not IsDBNull(da2("t1_J0016")) Then
                            DB_data_4(6) = da2("t1_J0016")
                        End If
                        If Not IsDBNull(da2("t1_J0017")) Then

                            DB_data_4(7) = da2("t1_J0017")
                        End If
                        If Not IsDBNull(da2("t1_J0018")) Then
                            DB_data_4(8) = da2("t1_J0018")
                        End If
                        If Not IsDBNull(da2("t1_J0019")) Then
                            DB_data_4(9) = da2("t1_J0019")

                        End If
                    End If


                    SQL = ""
                    SQL += "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"

                    ' This table is filtered by year, prefecture and insurer only, with no DIV
                    ' condition. J2507 is not requested, so the eight values fill slots 0 to 7 in
                    ' column order.
                    SQL += " FROM JISY08F32D As t1"
                    SQL = SQL & " WHERE  t1.NENDO='" & wkDate.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & da1("tb1_TCD") & " AND t1.HCD=" & da1("tb1_HCD")

                    If da2 IsNot Nothing Then da2.Dispose()
                    da2 = dbj.ExecuteSql2(SQL)


                    Dim DB_data_5(8) As String
                    For k As Integer = 0 To 7
                        DB_data_5(k) = "0"
                    Next
                    If da2.HasRows Then
                        da2.Read()
                        If Not IsDBNull(da2("t1_J2501")) Then
                            DB_data_5(0) = da2("t1_J2501")
                        End If
                        If Not IsDBNull(da2("t1_J2502")) Then
                            DB_data_5(1) = da2("t1_J2502")
                        End If
                        If Not IsDBNull(da2("t1_J2503")) Then
                            DB_data_5(2) = da2("t1_J2503")
                        End If
                        If Not IsDBNull(da2("t1_J2504")) Then
                            DB_data_5(3) = da2("t1_J2504")
                        End If
                        If Not IsDBNull(da2("t1_J2505")) Then
                            DB_data_5(4) = da2("t1_J2505")
                        End If
                        If Not IsDBNull(da2("t1_J2506")) Then
                            DB_data_5(5) = da2("t1_J2506")
                        End If
                        If Not IsDBNull(da2("t1_J2508")) Then
                            DB_data_5(6) = da2("t1_J2508")
                        End If
                        If Not IsDBNull(da2("t1_J2509")) Then
                            DB_data_5(7) = da2("t1_J2509")

                        End If
                    End If

                    ' A missing companion row or a NULL field leaves the amounts at "0" here, and
                    ' they are written as zero.
                    wk1 = DB_data_4(0)
                    wk2 = DB_data_4(1)
                    wk3 = DB_data_4(2)
                    wk4 = DB_data_4(3)
                    wk5 = DB_data_4(4)
                    wk6 = DB_data_4(5)
                    wk7 = DB_data_4(6)
                    wk8 = DB_data_4(7)
                    wk9 = DB_data_4(8)
                    wk10 = DB_data_4(9)
                    wk11 = DB_data_5(0)
                    wk12 = DB_data_5(1)
                    wk13 = DB_data_5(2)
                    wk14 = DB_data_5(3)
                    wk15 = DB_data_5(4)
                    wk16 = DB_data_5(5)
                    wk17 = DB_data_5(6)
                    wk18 = DB_data_5(7)

                    ' OUTCNT is incremented before the resize, so a call that starts with OUTCNT =
                    ' 0 writes its first record into column 1. ReDim Preserve can only change the
                    ' last dimension, which is why records are the second index and the 201 fields
                    ' per record the first.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' Record key fields. A NENDO of 2015-04-01 gives "15".
                    JISYFDW(0, OUTCNT) = Date.Parse(da1("tb1_NENDO")).ToString("yy")                    '作成年度
                    ' Val parses the leading digits and the format pads them, so a TCD of 7
                    ' becomes "07" and an HCD of 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(da1("tb1_TCD")).ToString("00")                            '導入都道府県番号
                    JISYFDW(2, OUTCNT) = Val(da1("tb1_HCD")).ToString("000")                           '保険者番号
                    JISYFDW(3, OUTCNT) = "04"                                                          '帳票種別
                    ' The creation date is the day the method runs, not a value from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' This lookup filters by HCD and TCD as the query filter does.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & da1("tb1_HCD") & " and TCD=" & da1("tb1_TCD"))).ToString("0")                           'FPD種別コード
                    ' Field 6 is filled with 84 blanks. Indexes this method does not assign keep
                    ' the default value of the newly added column.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Pads the text with spaces up to 10 as measured by LenB. A value already 10
                    ' or longer passes through unchanged and is not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(da1("tb1_J0001")) < 10, da1("tb1_J0001") & Space(10 - LenB(da1("tb1_J0001"))), da1("tb1_J0001")) 'J0001
                    'J0011～J0019 424～711(12)
                    JISYFDW(77, OUTCNT) = If(da1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(da1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(da1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(da1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(da1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(da1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(da1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(da1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(da1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(da1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(da1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(da1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(da1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(da1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(da1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(da1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(da1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(da1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is scaled by 100000 before formatting, so 0.12345 is written as
                    ' "0000000012345". Any fraction left after scaling is rounded away by the
                    ' 12-digit whole-number format.
                    JISYFDW(83, OUTCNT) = If(da1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(da1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(da1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(da1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(da1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(da1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(da1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(da1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(da1("tb1_J0019"))).ToString("000000000000"))
                    ' Fields 48 and 86 to 94 repeat the layout of fields 47 and 77 to 85, but take
                    ' their values from the DIV 18 companion row.
                    JISYFDW(48, OUTCNT) = If(LenB(wk1) < 10, wk1 & Space(10 - LenB(wk1)), wk1)
                    ' wk2 holds text, so the comparison with 0 converts it to a number. A slot
                    ' left at "0" therefore formats as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(wk2 >= 0, "0" & Math.Abs(Decimal.Parse(wk2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wk3 >= 0, "0" & Math.Abs(Decimal.Parse(wk3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wk4 >= 0, "0" & Math.Abs(Decimal.Parse(wk4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wk5 >= 0, "0" & Math.Abs(Decimal.Parse(wk5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk5)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wk6 >= 0, "0" & Math.Abs(Decimal.Parse(wk6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk6)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wk7 >= 0, "0" & Math.Abs(Decimal.Parse(wk7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk7)).ToString("000000000000"))
                    ' The companion J0017 gets the same 100000 scaling as field 83, which keeps
                    ' the two columns on the same scale.
                    JISYFDW(92, OUTCNT) = If(wk8 >= 0, "0" & Math.Abs(Decimal.Parse(wk8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk8 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(wk9 >= 0, "0" & Math.Abs(Decimal.Parse(wk9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk9)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wk10 >= 0, "0" & Math.Abs(Decimal.Parse(wk10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk10)).ToString("000000000000"))
                    ' Fields 95 to 102 take the eight JISY08F32D values in order: J2501 to J2506,
                    ' then J2508 and J2509.
                    JISYFDW(95, OUTCNT) = If(wk11 >= 0, "0" & Math.Abs(Decimal.Parse(wk11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk11)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wk12 >= 0, "0" & Math.Abs(Decimal.Parse(wk12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk12)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wk13 >= 0, "0" & Math.Abs(Decimal.Parse(wk13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk13)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wk14 >= 0, "0" & Math.Abs(Decimal.Parse(wk14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk14)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wk15 >= 0, "0" & Math.Abs(Decimal.Parse(wk15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk15)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(wk16 >= 0, "0" & Math.Abs(Decimal.Parse(wk16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk16)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(wk17 >= 0, "0" & Math.Abs(Decimal.Parse(wk17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk17)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(wk18 >= 0, "0" & Math.Abs(Decimal.Parse(wk18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk18)).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception, so the failing query or conversion can still be traced.
            Throw New Exception("DJOY07034F04 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so both readers are released even when formatting
            ' a row throws.
            If da2 IsNot Nothing Then da2.Dispose()
            If da1 IsNot Nothing Then
                da1.Dispose()
            End If

        End Try

        ' Reached only after every row has been appended without an exception.
        DJOY07034F04 = True

    End Function

End Class
