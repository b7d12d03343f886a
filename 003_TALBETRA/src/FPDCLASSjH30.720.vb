' Builds fixed-width output records for a range of NENDO values in one prefecture, optionally
' narrowed to a single insurer, and appends them to the class's shared JISYFDW array. An outer
' ODBC query selects qualifying DIV 23 rows of JISY09F11. For each row, two follow-up queries on
' the same NENDO, TCD and HCD fetch the DIV 24 row of JISY09F11 and the JISY09F12 row. All three
' sets of values are formatted into numbered fields of a new JISYFDW column, whose index comes
' from the shared OUTCNT counter, so records land at OUTCNT+1 onward. Readers are released in
' Finally, and any failure is rethrown with the method name prefixed.
Imports System.Data.Odbc
Imports TALBETRA.modString

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The start and end years go into the SQL as quoted literals, while the prefecture and insurer
    ''' numbers pass through Val, so only their leading numeric part reaches the query (for example
    ''' "13x" becomes 13 and "" becomes 0). An empty insurer number selects every insurer of the
    ''' prefecture. The method returns True once every outer row has been turned into a record,
    ''' including when there are no rows.
    ''' </summary>
    Public Function DJOY0801F04(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' tb1 stays open for the whole loop, while tb2 is reused for each follow-up query and
        ' replaced each time.
        Dim tb1 As OdbcDataReader = Nothing
        Dim tb2 As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim SQLtxt1 As String = ""
        '
        ' アウトデータ
        '
        SQLtxt = "Select "
        ' The outer row supplies the record key (NENDO, TCD, HCD), the J0001 text and the nine
        ' J0011–J0019 amounts written to fields 47 and 77–85.
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"       '年度
        SQLtxt = SQLtxt & ", tb1.TCD As tb1_TCD"          '都道府県
        SQLtxt = SQLtxt & ", tb1.HCD As tb1_HCD"          '保険者番号
        SQLtxt = SQLtxt & ", tb1.J0001 As tb1_J0001"      '所属長名
        SQLtxt = SQLtxt & ", tb1.J0011 As tb1_J0011"
        SQLtxt = SQLtxt & ", tb1.J0012 As tb1_J0012"
        SQLtxt = SQLtxt & ", tb1.J0013 As tb1_J0013"
        SQLtxt = SQLtxt & ", tb1.J0014 As tb1_J0014"
        SQLtxt = SQLtxt & ", tb1.J0015 As tb1_J0015"
        SQLtxt = SQLtxt & ", tb1.J0016 As tb1_J0016"
        SQLtxt = SQLtxt & ", tb1.J0017 As tb1_J0017"
        SQLtxt = SQLtxt & ", tb1.J0018 As tb1_J0018"
        SQLtxt = SQLtxt & ", tb1.J0019 As tb1_J0019"
        SQLtxt = SQLtxt & ", tb1.NENDO  As tb1_NENDO "
        SQLtxt = SQLtxt & ", tb1.TCD  As tb1_TCD "
        SQLtxt = SQLtxt & ", tb1.HCD  As tb1_HCD "
        SQLtxt = SQLtxt & " from JISY09F11 As tb1 "
        ' The two branches differ only in the extra HCD condition.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Rows must have DIV 23, an insurer present in 保険者マスタ for the same TCD, and J_FPD
            ' equal to 1 in 報告マスタ. Insurer codes 901 through 914 are excluded. Quotes in the year
            ' bounds are doubled so they stay inside the literal.
            SQLtxt = SQLtxt & " where " &
                            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                            "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                            "  and   tb1.DIV=23 and " &
                            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and " &
                            "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  " &
                            "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as above, additionally pinned to one insurer; HCD is compared as a
            ' number here but against quoted codes in the exclusion list.
            SQLtxt = SQLtxt & " where " &
                            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                            "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                            "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                            "  and   tb1.DIV=23 and " &
                            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and " &
                            "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  " &
                            "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        DJOY0801F04 = False

        Try
            tb1 = dbj.ExecuteSql2(SQLtxt)
            If tb1.HasRows Then
                'ヘッダー情報
                While tb1.Read()
                    ' Converting NENDO to Date lets both follow-up queries format it as
                    ' yyyy/MM/dd, whatever type the driver returned.
                    Dim XNENDO As Date = tb1("tb1_NENDO")

                    SQLtxt1 = ""
                    SQLtxt1 = SQLtxt1 & "SELECT " &
                              "t1.J0001 As t1_J0001" &
                              ",t1.J0011 As t1_J0011" &
                              ",t1.J0012 As t1_J0012" &
                              ",t1.J0013 As t1_J0013" &
                              ",t1.J0014 As t1_J0014" &
                              ",t1.J0015 As t1_J0015" &
                              ",t1.J0016 As t1_J0016" &
                              ",t1.J0017 As t1_J0017" &
                              ",t1.J0018 As t1_J0018" &
                              ",t1.J0019 As t1_J0019"
                    SQLtxt1 = SQLtxt1 & " FROM JISY09F11 As t1"
                    ' TCD and HCD are taken from the outer row, so each follow-up query addresses
                    ' the same insurer and year.
                    SQLtxt1 = SQLtxt1 & " WHERE t1.NENDO='" & XNENDO.ToString("yyyy/MM/dd") & "'" &
                                " AND t1.TCD=" & tb1("tb1_TCD") &
                                " AND t1.HCD=" & tb1("tb1_HCD")
                    ' DIV 24 (written as 1+23) picks the companion row of the outer DIV 23 row.
                    SQLtxt1 = SQLtxt1 & " AND t1.DIV=1+23"
                    ' The reader from the previous row's second query is disposed before tb2 is
                    ' overwritten, so no reader is left open.
                    If tb2 IsNot Nothing Then tb2.Dispose()
                    tb2 = dbj.ExecuteSql2(SQLtxt1)
                    ' The array has slots 0 to 19, but only 0 to 9 are filled and read.
                    Dim 合計値(19) As String
                    ' Because k only runs from 0 to 9, k Mod 10 equals k, so the test skips slot 0
                    ' alone. That slot, the J0001 text, is set only when the companion row has a
                    ' non-null J0001.
                    For k As Integer = 0 To 9
                        If k Mod 10 <> 0 Then 合計値(k) = "0"
                    Next
                    ' When no row matches, every amount slot keeps "0" and is written as zero.
                    If tb2.HasRows AndAlso tb2.Read() Then
                        ' Only the first companion row is read. Each non-null column overwrites
                        ' its default, and NULL columns keep the value set above.
                        If IsDBNull(tb2("t1_J0001")) <> True Then
                            合計値(0) = tb2("t1_J0001")
                        End If
                        If IsDBNull(tb2("t1_J0011")) <> True Then
                            合計値(1) = tb2("t1_J0011")
                        End If
                        If IsDBNull(tb2("t1_J0012")) <> True Then
                            合計値(2) = tb2("t1_J0012")
                        End If
                        If IsDBNull(tb2("t1_J0013")) <> True Then
                            合計値(3) = tb2("t1_J0013")
                        End If
                        If IsDBNull(tb2("t1_J0014")) <> True Then
                            合計値(4) = tb2("t1_J0014")
                        End If
                        If IsDBNull(tb2("t1_J0015")) <> True Then
                            合計値(5) = tb2("t1_J0015")
                        End If
                        If IsDBNull(tb2("t1_J0016")) <> True Then
                            合計値(6) = tb2("t1_J0016")
                        End If
                        If IsDBNull(tb2("t1_J0017")) <> True Then
                            合計値(7) = tb2("t1_J0017")
                        End If
                        If IsDBNull(tb2("t1_J0018")) <> True Then
                            合計値(8) = tb2("t1_J0018")
                        End If
                        If IsDBNull(tb2("t1_J0019")) <> True Then
                            合計値(9) = tb2("t1_J0019")
                        End If
                    End If

                    SQLtxt1 = ""
                    SQLtxt1 = SQLtxt1 & "SELECT " &
                              "t1.J2501 As t1_J2501" &
                              ",t1.J2502 As t1_J2502" &
                              ",t1.J2503 As t1_J2503" &
                              ",t1.J2504 As t1_J2504" &
                              ",t1.J2505 As t1_J2505" &
                              ",t1.J2506 As t1_J2506" &
                              ",t1.J2508 As t1_J2508" &
                              ",t1.J2509 As t1_J2509"
                    ' JISY09F12 is filtered only by NENDO, TCD and HCD with no DIV condition; if
                    ' several rows match, only the first is used.
                    SQLtxt1 = SQLtxt1 & " FROM JISY09F12 As t1"
                    SQLtxt1 = SQLtxt1 & " WHERE " &
                                " t1.NENDO='" & XNENDO.ToString("yyyy/MM/dd") & "'" &
                                " AND t1.TCD=" & tb1("tb1_TCD") &
                                " AND t1.HCD=" & tb1("tb1_HCD")
                    ' The DIV 24 reader is done with, so it is disposed before the next query
                    ' replaces it.
                    If tb2 IsNot Nothing Then tb2.Dispose()
                    tb2 = dbj.ExecuteSql2(SQLtxt1)
                    ' Slots 1 to 8 hold J2501–J2506, then J2508 and J2509; J2507 is not selected,
                    ' and slots 0 and 9 stay unused.
                    Dim 限度額所属(9) As String
                    For k As Integer = 1 To 8
                        限度額所属(k) = "0"
                    Next
                    ' With no JISY09F12 row, all eight fields are written as zero amounts.
                    If tb2.HasRows AndAlso tb2.Read() Then
                        If IsDBNull(tb2("t1_J2501")) <> True Then
                            限度額所属(1) = tb2("t1_J2501")
                        End If
                        If IsDBNull(tb2("t1_J2502")) <> True Then
                            限度額所属(2) = tb2("t1_J2502")
                        End If
                        If IsDBNull(tb2("t1_J2503")) <> True Then
                            限度額所属(3) = tb2("t1_J2503")
                        End If
                        If IsDBNull(tb2("t1_J2504")) <> True Then
                            限度額所属(4) = tb2("t1_J2504")
                        End If
                        If IsDBNull(tb2("t1_J2505")) <> True Then
                            限度額所属(5) = tb2("t1_J2505")
                        End If
                        If IsDBNull(tb2("t1_J2506")) <> True Then
                            限度額所属(6) = tb2("t1_J2506")
                        End If
                        If IsDBNull(tb2("t1_J2508")) <> True Then
                            限度額所属(7) = tb2("t1_J2508")
                        End If
                        If IsDBNull(tb2("t1_J2509")) <> True Then
                            限度額所属(8) = tb2("t1_J2509")
                        End If
                    End If

                    ' a1–a10 mirror slots 0–9, the DIV 24 values that feed fields 48 and 86–94.
                    Dim a1_name As String = 合計値(0)
                    Dim a2_name As String = 合計値(1)
                    Dim a3_name As String = 合計値(2)
                    Dim a4_name As String = 合計値(3)
                    Dim a5_name As String = 合計値(4)
                    Dim a6_name As String = 合計値(5)
                    Dim a7_name As String = 合計値(6)
                    Dim a8_name As String = 合計値(7)
                    Dim a9_name As String = 合計値(8)
                    Dim a10_name As String = 合計値(9)

                    ' b2–b9 mirror slots 1–8, the JISY09F12 values that feed fields 95–102.
                    Dim b2_name As String = 限度額所属(1)
                    Dim b3_name As String = 限度額所属(2)
                    Dim b4_name As String = 限度額所属(3)
                    Dim b5_name As String = 限度額所属(4)
                    Dim b6_name As String = 限度額所属(5)
                    Dim b7_name As String = 限度額所属(6)
                    Dim b8_name As String = 限度額所属(7)
                    Dim b9_name As String = 限度額所属(8)

                    ' OUTCNT is the shared record count, and its new value is this record's column
                    ' in JISYFDW.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the record index is kept
                    ' last and each record has a fixed 201 field slots (0–200). Fields not
                    ' assigned below stay Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    'レコード識別情報
                    JISYFDW(0, OUTCNT) = Date.Parse(tb1("tb1_NENDO")).ToString("yy")             '1.年度
                    JISYFDW(1, OUTCNT) = Val(tb1("tb1_TCD")).ToString("00")                      '2.都道府県
                    JISYFDW(2, OUTCNT) = Val(tb1("tb1_HCD")).ToString("000")                     '3.保険者番号
                    ' Every record from this method carries insurer type "04".
                    JISYFDW(3, OUTCNT) = "04"                                                    '4.保険者種別
                    ' The creation date is today's date, so rerunning on another day changes this
                    ' field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                           '5.データ作成年月日
                    ' Field 5 is the DIV value that Refer2 returns for this insurer's 保険者マスタ row,
                    ' forced to a plain integer string by Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & tb1("tb1_HCD") & " and TCD=" & tb1("tb1_TCD"))).ToString("0")
                    ' 保険者名
                    JISYFDW(6, OUTCNT) = Space(84)
                    'データ項目情報
                    JISYFDW(47, OUTCNT) = If(LenB(tb1("tb1_J0001")) < 10, tb1("tb1_J0001") & Space(10 - LenB(tb1("tb1_J0001"))), tb1("tb1_J0001"))     ' 所属長名
                    ' Each amount becomes a sign character plus the absolute value padded to 12
                    ' digits. For example, 567 gives "0000000000567" and -1234 gives
                    ' "-000000001234". Values over 12 digits produce a longer string, and any
                    ' fractional part is rounded away by the format.
                    JISYFDW(77, OUTCNT) = If(tb1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(tb1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(tb1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(tb1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(tb1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(tb1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 0.12345 is written as
                    ' "0000000012345". Digits beyond the fifth decimal are lost to rounding.
                    JISYFDW(83, OUTCNT) = If(tb1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(tb1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(tb1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0019"))).ToString("000000000000"))
                    ' Field 48 is the DIV 24 J0001 text, right-padded with spaces until LenB
                    ' reports 10. Longer values pass through unchanged.
                    JISYFDW(48, OUTCNT) = If(LenB(a1_name) < 10, a1_name & Space(10 - LenB(a1_name)), a1_name)   ' 所属長名
                    ' a2–a10 are strings; the comparison with 0 converts them to numbers, so "0"
                    ' defaults count as non-negative.
                    JISYFDW(86, OUTCNT) = If(a2_name >= 0, "0" & Math.Abs(Decimal.Parse(a2_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a2_name)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(a3_name >= 0, "0" & Math.Abs(Decimal.Parse(a3_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a3_name)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(a4_name >= 0, "0" & Math.Abs(Decimal.Parse(a4_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a4_name)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(a5_name >= 0, "0" & Math.Abs(Decimal.Parse(a5_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a5_name)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(a6_name >= 0, "0" & Math.Abs(Decimal.Parse(a6_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a6_name)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(a7_name >= 0, "0" & Math.Abs(Decimal.Parse(a7_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a7_name)).ToString("000000000000"))
                    ' Same 100000 scaling as field 83, applied to the DIV 24 J0017 value.
                    JISYFDW(92, OUTCNT) = If(a8_name >= 0, "0" & Math.Abs(Decimal.Parse(a8_name * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a8_name * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(a9_name >= 0, "0" & Math.Abs(Decimal.Parse(a9_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a9_name)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(a10_name >= 0, "0" & Math.Abs(Decimal.Parse(a10_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a10_name)).ToString("000000000000"))
                    ' Fields 95–102 take the JISY09F12 values in slot order, J2508 and J2509
                    ' landing in 101 and 102.
                    JISYFDW(95, OUTCNT) = If(b2_name >= 0, "0" & Math.Abs(Decimal.Parse(b2_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b2_name)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(b3_name >= 0, "0" & Math.Abs(Decimal.Parse(b3_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b3_name)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(b4_name >= 0, "0" & Math.Abs(Decimal.Parse(b4_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b4_name)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(b5_name >= 0, "0" & Math.Abs(Decimal.Parse(b5_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b5_name)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(b6_name >= 0, "0" & Math.Abs(Decimal.Parse(b6_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b6_name)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(b7_name >= 0, "0" & Math.Abs(Decimal.Parse(b7_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b7_name)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(b8_name >= 0, "0" & Math.Abs(Decimal.Parse(b8_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b8_name)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(b9_name >= 0, "0" & Math.Abs(Decimal.Parse(b9_name)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b9_name)).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' The inner exception is kept, and the method name is prepended to the message to show
            ' which export step failed.
            Throw New Exception("DJOY0801F04 " & ex.Message, ex)
        Finally
            ' Both readers are released here, whether the loop finished or threw; tb2 may still
            ' hold the last JISY09F12 reader.
            If tb2 IsNot Nothing Then tb2.Dispose()
            If IsNothing(tb1) = False Then
                tb1.Dispose()
            End If
        End Try
        ' True is reached only after the loop completes, since any failure leaves through the
        ' rethrow above.
        DJOY0801F04 = True
        Exit Function
    End Function

End Class
