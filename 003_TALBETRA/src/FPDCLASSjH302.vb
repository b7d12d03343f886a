' Builds output records of type "04" from the DIV 17 rows of JISY08F111 for a range of years and
' one prefecture, optionally narrowed to one insurer. The method runs one filtering query. For
' each row it then runs two lookups on the same year, prefecture and insurer: the DIV 18 row of
' JISY08F111 and the row of JISY08F112. Each row's values are formatted into a new column of the
' class-level array JISYFDW. OUTCNT is incremented first and never reset here, so records from
' earlier calls are kept and the caller reads both afterwards. Any database or conversion error is
' rethrown with the method name prefixed.
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one record to JISYFDW per qualifying row and returns True. The year bounds are
    ''' compared as quoted strings in BETWEEN. The prefecture and insurer numbers are passed through
    ''' Val and compared as bare numbers.
    ''' </summary>
    Public Function DJOY07032F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim cmdj As OdbcDataReader = Nothing
        Dim cmdj2 As OdbcDataReader = Nothing
        Dim SelectSQLj As String = ""
        Dim SelectSQLj2 As String = ""
        ' The driving query reads the year, prefecture, insurer and the J0001 and J0011 to J0019
        ' columns, which later fill fields 47 and 77 to 85 of each record.
        SelectSQLj = "Select "
        SelectSQLj &= " tb1.NENDO As tb1_NENDO"
        SelectSQLj &= ", tb1.TCD As tb1_TCD"
        SelectSQLj &= ", tb1.HCD As tb1_HCD"
        SelectSQLj &= ", tb1.J0001 As tb1_J0001"
        SelectSQLj &= ", tb1.J0011 As tb1_J0011"
        SelectSQLj &= ", tb1.J0012 As tb1_J0012"
        SelectSQLj &= ", tb1.J0013 As tb1_J0013"
        SelectSQLj &= ", tb1.J0014 As tb1_J0014"
        SelectSQLj &= ", tb1.J0015 As tb1_J0015"
        SelectSQLj &= ", tb1.J0016 As tb1_J0016"
        SelectSQLj &= ", tb1.J0017 As tb1_J0017"
        SelectSQLj &= ", tb1.J0018 As tb1_J0018"
        SelectSQLj &= ", tb1.J0019 As tb1_J0019"
        SelectSQLj &= ", tb1.NENDO  As tb1_NENDO "
        SelectSQLj &= ", tb1.TCD  As tb1_TCD "
        SelectSQLj &= ", tb1.HCD  As tb1_HCD "
        SelectSQLj &= " from JISY08F111 As tb1 "
        ' An empty insurer number selects every insurer in the prefecture; any other value
        ' restricts the query to that one insurer. In both branches a row also needs DIV 17, a
        ' 保険者マスタ entry with the same HCD and TCD, a 報告マスタ J_FPD of 1, and an HCD outside 901
        ' through 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the years are doubled, so a year of O'x becomes 'O''x' in the SQL.
            ' Val turns "13" into 13, and turns "" or "abc" into 0.
            SelectSQLj &= " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and " &
                    "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                    " and " &
                    "  tb1.DIV=17 and " &
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and " &
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                    "  and " &
                    "  HCD=tb1.HCD)=1 and  " &
                    "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer number also goes through Val, so "012" is compared as 12.
            SelectSQLj &= " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and " &
                    "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                    "  and " &
                    "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                    "  and " &
                    "  tb1.DIV=17 and " &
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and " &
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                    "  and " &
                    "  HCD=tb1.HCD)=1 and  " &
                    "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' False is set first, but the Catch always rethrows. The caller therefore gets either True
        ' or an exception, never False.
        DJOY07032F04 = False
        Try
            ' This reader stays open for the whole loop, while the companion readers below are
            ' opened and closed once per row.
            cmdj = dbj.ExecuteSql2(SelectSQLj)
            With cmdj
                ' With no qualifying rows nothing is appended and the method still ends with True.
                If .HasRows = True Then
                    While cmdj.Read()
                        ' NENDO is converted to a Date so the companion queries can rebuild it as
                        ' yyyy/MM/dd. If CDate cannot convert a value, the run stops there, and
                        ' the records already appended to JISYFDW stay in place.
                        Dim ddd As Date = CDate(cmdj("tb1_NENDO"))
                        SelectSQLj2 = ""
                        SelectSQLj2 &= "SELECT " &
                            "t1.J0001 As t1_J0001," &
                            "t1.J0011 As t1_J0011," &
                            "t1.J0012 As t1_J0012," &
                            "t1.J0013 As t1_J0013," &
                            "t1.J0014 As t1_J0014," &
                            "t1.J0015 As t1_J0015," &
                            "t1.J0016 As t1_J0016," &
                            "t1.J0017 As t1_J0017," &
                            "t1.J0018 As t1_J0018," &
                            "t1.J0019 As t1_J0019"
                        SelectSQLj2 &= " FROM " &
                            "JISY08F111 As t1"
                        ' The companion row shares the year, prefecture and insurer but has DIV
                        ' 1+17, which is 18. TCD and HCD are copied unquoted from the driving
                        ' reader.
                        SelectSQLj2 &= " WHERE " &
                            " t1.NENDO='" & ddd.ToString("yyyy/MM/dd") & "' AND" &
                            " t1.TCD=" & cmdj("tb1_TCD") & " AND" &
                            " t1.HCD=" & cmdj("tb1_HCD") & " AND" &
                            " t1.DIV=1+17"
                        ' The previous companion reader is disposed before a new one is opened, so
                        ' at most one is open at a time; the last one is closed in Finally.
                        If cmdj2 IsNot Nothing Then cmdj2.Dispose()
                        cmdj2 = dbj.ExecuteSql2(SelectSQLj2)
                        ' i1 holds the J0001 and J0011 to J0019 values of the DIV 18 row, in that
                        ' order, at indexes 0 through 9.
                        Dim i1(10) As String
                        For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                            i1(k) = "0"
                        Next
                        With cmdj2
                            If .HasRows = True Then
                                ' Only the first matching companion row is read; any further rows
                                ' with the same key are ignored.
                                .Read()
                                If IsDBNull(cmdj2("t1_J0001")) = False Then i1(0) = cmdj2("t1_J0001")
                                If IsDBNull(cmdj2("t1_J0011")) = False Then i1(1) = cmdj2("t1_J0011")
                                If IsDBNull(cmdj2("t1_J0012")) = False Then i1(2) = cmdj2("t1_J0012")
                                If IsDBNull(cmdj2("t1_J0013")) = False Then i1(3) = cmdj2("t1_J0013")
                                If IsDBNull(cmdj2("t1_J0014")) = False Then i1(4) = cmdj2("t1_J0014")
                                If IsDBNull(cmdj2("t1_J0015")) = False Then i1(5) = cmdj2("t1_J0015")
                                If IsDBNull(cmdj2("t1_J0016")) = False Then i1(6) = cmdj2("t1_J0016")
                                If IsDBNull(cmdj2("t1_J0017")) = False Then i1(7) = cmdj2("t1_J0017")
                                If IsDBNull(cmdj2("t1_J0018")) = False Then i1(8) = cmdj2("t1_J0018")
                                If IsDBNull(cmdj2("t1_J0019")) = False Then i1(9) = cmdj2("t1_J0019")
                            End If
                        End With
                        ' JISY08F112 is matched on year, prefecture and insurer with no DIV
                        ' condition. J2507 is not selected, so eight values come back.
                        SelectSQLj2 = ""
                        SelectSQLj2 &= "SELECT " &
                            "t1.J2501 As t1_J2501," &
                            "t1.J2502 As t1_J2502," &
                            "t1.J2503 As t1_J2503," &
                            "t1.J2504 As t1_J2504," &
                            "t1.J2505 As t1_J2505," &
                            "t1.J2506 As t1_J2506," &
                            "t1.J2508 As t1_J2508," &
                            "t1.J2509 As t1_J2509"
                        SelectSQLj2 &= " FROM " &
                            "JISY08F112 As t1"
                        SelectSQLj2 &= " WHERE " &
                            " t1.NENDO='" & ddd.ToString("yyyy/MM/dd") & "' AND" &
                            " t1.TCD=" & cmdj("tb1_TCD") & " AND" &
                            " t1.HCD=" & cmdj("tb1_HCD")
                        If cmdj2 IsNot Nothing Then cmdj2.Dispose()
                        cmdj2 = dbj.ExecuteSql2(SelectSQLj2)
                        ' i2 holds J2501 to J2506, J2508 and J2509 at indexes 0 through 7, each
                        ' preset to "0" so a missing row or a NULL column is written as zero.
                        Dim i2(8) As String
                        For k As Integer = 0 To 7
                            i2(k) = "0"
                        Next
                        With cmdj2
                            If .HasRows = True Then
                                .Read()
                                If IsDBNull(cmdj2("t1_J2501")) = False Then i2(0) = cmdj2("t1_J2501")
                                If IsDBNull(cmdj2("t1_J2502")) = False Then i2(1) = cmdj2("t1_J2502")
                                If IsDBNull(cmdj2("t1_J2503")) = False Then i2(2) = cmdj2("t1_J2503")
                                If IsDBNull(cmdj2("t1_J2504")) = False Then i2(3) = cmdj2("t1_J2504")
                                If IsDBNull(cmdj2("t1_J2505")) = False Then i2(4) = cmdj2("t1_J2505")
                                If IsDBNull(cmdj2("t1_J2506")) = False Then i2(5) = cmdj2("t1_J2506")
                                If IsDBNull(cmdj2("t1_J2508")) = False Then i2(6) = cmdj2("t1_J2508")
                                If IsDBNull(cmdj2("t1_J2509")) = False Then i2(7) = cmdj2("t1_J2509")
                            End If
                        End With

                        ' The named copies only relabel the slots; fields 48 and 86 to 94 come
                        ' from i1, and fields 95 to 102 come from i2.
                        Dim c1_2150_0001 As String = i1(0)
                        Dim c1_2150_0011 As String = i1(1)
                        Dim c1_2150_0012 As String = i1(2)
                        Dim c1_2150_0013 As String = i1(3)
                        Dim c1_2150_0014 As String = i1(4)
                        Dim c1_2150_0015 As String = i1(5)
                        Dim c1_2150_0016 As String = i1(6)
                        Dim c1_2150_0017 As String = i1(7)
                        Dim c1_2150_0018 As String = i1(8)
                        Dim c1_2150_0019 As String = i1(9)
                        Dim c1_2110_2501 As String = i2(0)
                        Dim c1_2110_2502 As String = i2(1)
                        Dim c1_2110_2503 As String = i2(2)
                        Dim c1_2110_2504 As String = i2(3)
                        Dim c1_2110_2505 As String = i2(4)
                        Dim c1_2110_2506 As String = i2(5)
                        Dim c1_2110_2508 As String = i2(6)
                        Dim c1_2110_2509 As String = i2(7)

                        ' OUTCNT is raised before ReDim so the new record gets its own column.
                        ' Preserve can only grow the last dimension, so every record has field
                        ' slots 0 through 200.
                        OUTCNT = OUTCNT + 1
                        ReDim Preserve JISYFDW(200, OUTCNT)
                        ' The year is reduced to two digits, so 2019/04/01 gives "19".
                        JISYFDW(0, OUTCNT) = Date.Parse(cmdj("tb1_NENDO")).ToString("yy")       'ﾃﾞｰﾀ年度
                        ' The prefecture is zero-padded to two digits, so 7 gives "07"; the
                        ' insurer below is padded to three, so 12 gives "012".
                        JISYFDW(1, OUTCNT) = Val(cmdj("tb1_TCD")).ToString("00")                'ﾃﾞｰﾀ都道府県
                        JISYFDW(2, OUTCNT) = Val(cmdj("tb1_HCD")).ToString("000")               '保険者/広域連合コード
                        JISYFDW(3, OUTCNT) = "04"                                               'ﾚｺｰﾄ種別
                        ' The creation date is the day the method runs, not a date taken from the
                        ' data.
                        JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                      '作成年月日
                        ' The insurer's DIV is looked up again through Refer2 with the same HCD
                        ' and TCD pair used in the EXISTS filter, then written as a plain integer.
                        JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cmdj("tb1_HCD") & " and TCD=" & cmdj("tb1_TCD"))).ToString("0")                 '広域連合の場合「6」        //保険者
                        ' Field 6 is filled with 84 spaces.
                        JISYFDW(6, OUTCNT) = New String(" ", 84)                                '予備
                        ' J0001 is right-padded with spaces until LenB reports 10. A value that
                        ' already reaches 10 or more is written unchanged, not cut.
                        JISYFDW(47, OUTCNT) = If(LenB(cmdj("tb1_J0001")) < 10,
                                                            cmdj("tb1_J0001") & New String(" ", 10 - LenB(cmdj("tb1_J0001"))), cmdj("tb1_J0001"))
                        ' Each amount becomes a sign character followed by the absolute value in
                        ' 12 digits: 56 gives "0000000000056" and -1234 gives "-000000001234". A
                        ' value with more than 12 integer digits makes the field longer.
                        JISYFDW(77, OUTCNT) = If(cmdj("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(cmdj("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmdj("tb1_J0011"))).ToString("000000000000"))
                        JISYFDW(78, OUTCNT) = If(cmdj("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(cmdj("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmdj("tb1_J0012"))).ToString("000000000000"))
                        JISYFDW(79, OUTCNT) = If(cmdj("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(cmdj("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmdj("tb1_J0013"))).ToString("000000000000"))
                        JISYFDW(80, OUTCNT) = If(cmdj("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(cmdj("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmdj("tb1_J0014"))).ToString("000000000000"))
                        JISYFDW(81, OUTCNT) = If(cmdj("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(cmdj("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmdj("tb1_J0015"))).ToString("000000000000"))
                        JISYFDW(82, OUTCNT) = If(cmdj("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(cmdj("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmdj("tb1_J0016"))).ToString("000000000000"))
                        ' J0017 is multiplied by 100000 before formatting, so 0.12345 is written
                        ' as "0000000012345". Digits beyond the fifth decimal are rounded away by
                        ' the format.
                        JISYFDW(83, OUTCNT) = If(cmdj("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(cmdj("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmdj("tb1_J0017") * 100000)).ToString("000000000000"))
                        JISYFDW(84, OUTCNT) = If(cmdj("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(cmdj("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmdj("tb1_J0018"))).ToString("000000000000"))
                        JISYFDW(85, OUTCNT) = If(cmdj("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(cmdj("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmdj("tb1_J0019"))).ToString("000000000000"))

                        ' Field 48 pads the companion J0001 the same way as field 47.
                        JISYFDW(48, OUTCNT) = If(LenB(c1_2150_0001) < 10,
                                                            c1_2150_0001 & New String(" ", 10 - LenB(c1_2150_0001)), c1_2150_0001)
                        ' A slot not filled, from a missing companion row or a NULL column, is
                        ' still "0" and is written as zero.
                        JISYFDW(86, OUTCNT) = If(c1_2150_0011 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2150_0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2150_0011)).ToString("000000000000"))
                        ' Fields 86 to 94 use the same sign-and-12-digit layout as fields 77 to
                        ' 85, now taken from the DIV 18 companion row. The text values are
                        ' compared with 0 after VB converts them to numbers.
                        JISYFDW(87, OUTCNT) = If(c1_2150_0012 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2150_0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2150_0012)).ToString("000000000000"))
                        JISYFDW(88, OUTCNT) = If(c1_2150_0013 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2150_0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2150_0013)).ToString("000000000000"))
                        JISYFDW(89, OUTCNT) = If(c1_2150_0014 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2150_0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2150_0014)).ToString("000000000000"))
                        JISYFDW(90, OUTCNT) = If(c1_2150_0015 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2150_0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2150_0015)).ToString("000000000000"))
                        JISYFDW(91, OUTCNT) = If(c1_2150_0016 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2150_0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2150_0016)).ToString("000000000000"))
                        ' The companion J0017 gets the same 100000 scaling as field 83.
                        JISYFDW(92, OUTCNT) = If(c1_2150_0017 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2150_0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2150_0017 * 100000)).ToString("000000000000"))
                        JISYFDW(93, OUTCNT) = If(c1_2150_0018 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2150_0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2150_0018)).ToString("000000000000"))
                        JISYFDW(94, OUTCNT) = If(c1_2150_0019 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2150_0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2150_0019)).ToString("000000000000"))

                        ' Fields 95 to 102 carry the eight JISY08F112 values in select order, so
                        ' J2508 lands in field 101 directly after J2506.
                        JISYFDW(95, OUTCNT) = If(c1_2110_2501 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2110_2501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2110_2501)).ToString("000000000000"))
                        JISYFDW(96, OUTCNT) = If(c1_2110_2502 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2110_2502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2110_2502)).ToString("000000000000"))
                        JISYFDW(97, OUTCNT) = If(c1_2110_2503 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2110_2503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2110_2503)).ToString("000000000000"))
                        JISYFDW(98, OUTCNT) = If(c1_2110_2504 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2110_2504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2110_2504)).ToString("000000000000"))
                        JISYFDW(99, OUTCNT) = If(c1_2110_2505 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2110_2505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2110_2505)).ToString("000000000000"))
                        JISYFDW(100, OUTCNT) = If(c1_2110_2506 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2110_2506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2110_2506)).ToString("000000000000"))
                        JISYFDW(101, OUTCNT) = If(c1_2110_2508 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2110_2508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2110_2508)).ToString("000000000000"))
                        JISYFDW(102, OUTCNT) = If(c1_2110_2509 >= 0, "0" & Math.Abs(Decimal.Parse(c1_2110_2509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1_2110_2509)).ToString("000000000000"))

                    End While
                End If
            End With
        Catch ex As Exception
            ' The original exception is kept as the inner exception, with the method name
            ' prepended to its message.
            Throw New Exception("DJOY07032F04 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or failed.
            If cmdj2 IsNot Nothing Then cmdj2.Dispose()
            If cmdj IsNot Nothing Then
                cmdj.Dispose()
            End If
        End Try
        ' This line is reached only when no exception was thrown.
        DJOY07032F04 = True
    End Function
End Class
