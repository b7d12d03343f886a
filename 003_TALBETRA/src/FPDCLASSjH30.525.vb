' Builds fixed-width output records for one prefecture's funds over a range of fiscal years and
' appends them to the shared two-dimensional array JISYFDW, advancing the shared counter OUTCNT.
' DJOY07021FZ08 first queries JISY08F21F for DIV 38 summary rows that pass the fund and
' report-flag filters. For each such row it runs a second query that joins the six section rows,
' DIV 39 to 44, having the same NENDO, TCD and HCD. Summary and section values are then written as
' text fields: zero-padded codes, 10-wide text and 13-character signed amounts. Records accumulate
' across calls, so the caller owns OUTCNT and JISYFDW and decides when to clear them. A failure
' partway through surfaces as an exception carrying the method name, and records already appended
' stay in the array.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends to JISYFDW one record per fund and fiscal year of the given prefecture, for years
    ''' from g開始年度 to g終了年度 inclusive. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every fund.
    ''' </summary>
    Public Function DJOY07021FZ08(ByVal g開始年度 As String _
                                , ByVal g終了年度 As String _
                                , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                                , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rs holds the outer DIV 38 result and stays open for the whole loop. rs2 is replaced once
        ' per outer row, and both readers are disposed in the Finally block whether the method
        ' succeeds or fails.
        Dim rs As OdbcDataReader = Nothing
        Dim rs2 As OdbcDataReader = Nothing
        ' sql is the outer query and is built once. sql1 is rebuilt for every outer row because it
        ' embeds that row's NENDO, TCD and HCD.
        Dim sql As String = ""
        Dim sql1 As String = ""
        sql = "Select "

        ' Every column gets a tb1_ alias, and the loop reads rs only by these alias names, so
        ' renaming an alias here means renaming each matching rs(...) lookup below.
        sql = sql & " tb1.NENDO" & " As tb1_NENDO"
        sql = sql & ", tb1.TCD" & " As tb1_TCD"
        sql = sql & ", tb1.HCD" & " As tb1_HCD"

        ' J0001 is handled as text, and J0011 to J0015 plus J0017 to J0019 as amounts. J0016 is
        ' not read. These eight amounts fill fields 77 to 84 in this order.
        sql = sql & ", tb1.J0001" & " As tb1_J0001"
        sql = sql & ", tb1.J0011" & " As tb1_J0011"
        sql = sql & ", tb1.J0012" & " As tb1_J0012"
        sql = sql & ", tb1.J0013" & " As tb1_J0013"
        sql = sql & ", tb1.J0014" & " As tb1_J0014"
        sql = sql & ", tb1.J0015" & " As tb1_J0015"
        sql = sql & ", tb1.J0017" & " As tb1_J0017"
        sql = sql & ", tb1.J0018" & " As tb1_J0018"
        sql = sql & ", tb1.J0019" & " As tb1_J0019"

        sql = sql & ", tb1.NENDO " & " As tb1_NENDO "
        sql = sql & ", tb1.TCD " & " As tb1_TCD "
        sql = sql & ", tb1.HCD " & " As tb1_HCD "


        ' One table serves both queries: the outer query takes the DIV 38 rows from it, and the
        ' companion query takes the DIV 39 to 44 rows for the same key.
        sql = sql & " from JISY08F21F As tb1 "


        '共通条件
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds go in as quoted literals, so they must be in a form the database can
            ' compare with NENDO. The companion query below writes the same column as yyyy/MM/dd.
            ' The prefecture number passes through Long.Parse, so "05" is sent as 5, and only the
            ' digits of the parsed number reach the SQL. Non-numeric text makes Long.Parse throw
            ' here, before the Try, so that exception reaches the caller without the method-name
            ' prefix. A fund is kept only if it exists in 保険者マスタ for the same TCD and its J_FPD
            ' flag in 報告マスタ equals 1.
            sql = sql & " where " & _
                " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' " & _
                "  and " & _
                "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & _
                "  and " & _
                "  tb1.DIV=38" & _
                " and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1" & _
                " and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else

            ' This branch adds the single-fund filter. The fund number also goes through
            ' Long.Parse, so "007" is sent as the bare number 7, while the excluded codes 901 to
            ' 914 are compared as quoted text. As with the prefecture number, a non-numeric fund
            ' number throws before the Try and is not wrapped. The report-flag subquery yields
            ' NULL when no 報告マスタ row exists, and NULL=1 is not true, so such funds drop out in
            ' both branches.
            sql = sql & " where " & _
                " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' " & _
                "  and " & _
                "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " & _
                "  and " & _
                "  tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " & _
                "  and " & _
                "  tb1.DIV=38" & _
                " and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1" & _
                " and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        DJOY07021FZ08 = False
        Try

            ' The reader is consumed forward-only in the loop below. Each of its rows yields
            ' exactly one appended record, whether or not the companion query finds sections.
            rs = dbj.ExecuteSql2(sql)

            ' When no rows match, nothing is appended and the call still returns True.
            If rs.HasRows Then
                ' Read advances to the next DIV 38 row and returns False after the last one. All
                ' rs(...) lookups inside the loop refer to the current row, and rs is read many
                ' times per row.
                Do Until Not rs.Read
                    ' NENDO is read as a date and re-rendered as yyyy/MM/dd for the companion
                    ' query, so it must convert through CDate.
                    Dim nendo As Date = CDate(rs("tb1_NENDO"))

                    sql1 = ""
                    ' The 54 selected columns carry t1_ to t6_ prefixes, so the same column name
                    ' from six copies of one table stays distinct when rs2 is read by name.
                    sql1 = sql1 & "SELECT " & _
                    "t1.J0001 As t1_J0001" & _
                    ",t1.J0011 As t1_J0011" & _
                    ",t1.J0012 As t1_J0012" & _
                    ",t1.J0013 As t1_J0013" & _
                    ",t1.J0014 As t1_J0014" & _
                    ",t1.J0015 As t1_J0015" & _
                    ",t1.J0017 As t1_J0017" & _
                    ",t1.J0018 As t1_J0018" & _
                    ",t1.J0019 As t1_J0019" & _
                    ",t2.J0001 As t2_J0001" & _
                    ",t2.J0011 As t2_J0011" & _
                    ",t2.J0012 As t2_J0012" & _
                    ",t2.J0013 As t2_J0013" & _
                    ",t2.J0014 As t2_J0014" & _
                    ",t2.J0015 As t2_J0015" & _
                    ",t2.J0017 As t2_J0017" & _
                    ",t2.J0018 As t2_J0018" & _
                    ",t2.J0019 As t2_J0019" & _
                    ",t3.J0001 As t3_J0001" & _
                    ",t3.J0011 As t3_J0011" & _
                    ",t3.J0012 As t3_J0012" & _
                    ",t3.J0013 As t3_J0013" & _
                    ",t3.J0014 As t3_J0014" & _
                    ",t3.J0015 As t3_J0015" & _
                    ",t3.J0017 As t3_J0017" & _
                    ",t3.J0018 As t3_J0018" & _
                    ",t3.J0019 As t3_J0019" & _
                    ",t4.J0001 As t4_J0001" & _
                    ",t4.J0011 As t4_J0011" & _
                    ",t4.J0012 As t4_J0012" & _
                    ",t4.J0013 As t4_J0013" & _
                    ",t4.J0014 As t4_J0014" & _
                    ",t4.J0015 As t4_J0015" & _
                    ",t4.J0017 As t4_J0017" & _
                    ",t4.J0018 As t4_J0018" & _
                    ",t4.J0019 As t4_J0019" & _
                    ",t5.J0001 As t5_J0001" & _
                    ",t5.J0011 As t5_J0011" & _
                    ",t5.J0012 As t5_J0012" & _
                    ",t5.J0013 As t5_J0013" & _
                    ",t5.J0014 As t5_J0014" & _
                    ",t5.J0015 As t5_J0015" & _
                    ",t5.J0017 As t5_J0017" & _
                    ",t5.J0018 As t5_J0018" & _
                    ",t5.J0019 As t5_J0019" & _
                    ",t6.J0001 As t6_J0001" & _
                    ",t6.J0011 As t6_J0011" & _
                    ",t6.J0012 As t6_J0012" & _
                    ",t6.J0013 As t6_J0013" & _
                    ",t6.J0014 As t6_J0014" & _
                    ",t6.J0015 As t6_J0015" & _
                    ",t6.J0017 As t6_J0017" & _
                    ",t6.J0018 As t6_J0018" & _
                    ",t6.J0019 As t6_J0019"

                    ' The six aliases are comma-joined. Which DIV each alias stands for is fixed
                    ' only by the DIV conditions added after the WHERE clause.
                    sql1 = sql1 & " FROM JISY08F21F As t1,JISY08F21F As t2,JISY08F21F As t3,JISY08F21F As t4,JISY08F21F As t5,JISY08F21F As t6"

                    ' All six aliases are the same table, joined on NENDO, TCD and HCD. If even
                    ' one of the six DIV rows is missing for this fund and year, the join returns
                    ' no row at all, and every companion value keeps its start value.
                    sql1 = sql1 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" & _
                    " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" & _
                    " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" & _
                    " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" & _
                    " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" & _
                    " AND " & _
                    " t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "'" & _
                    " AND t1.TCD=" & rs("tb1_TCD") & _
                    " AND t1.HCD=" & rs("tb1_HCD")

                    ' The six companion sections are stored under DIV 39 to 44, written here as
                    ' 01+38 to 06+38. They use the same key as the DIV 38 summary row, offset by
                    ' the section number.
                    sql1 = sql1 & _
                    " AND t1.DIV=01+38" & _
                    " AND t2.DIV=02+38" & _
                    " AND t3.DIV=03+38" & _
                    " AND t4.DIV=04+38" & _
                    " AND t5.DIV=05+38" & _
                    " AND t6.DIV=06+38"

                    ' The previous row's companion reader is disposed before its variable is
                    ' overwritten, so at most one rs2 is open at a time. The Finally block
                    ' disposes the last one.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    ' This query runs once per outer row, so N qualifying fund-years cost N + 1
                    ' database round trips.
                    rs2 = dbj.ExecuteSql2(sql1)

                    ' This array holds 55 entries, indexes 0 to 54. Section k (1 to 6) fills
                    ' indexes 9*(k-1) to 9*(k-1)+8 in the column order J0001, J0011, J0012, J0013,
                    ' J0014, J0015, J0017, J0018, J0019. For example, section 3's J0013 lands at
                    ' index 21. Index 54 is never filled.
                    Dim ichi(54) As String
                    ' This list presets the amount slots to "0" so that a missing row or a DBNull
                    ' later formats as zero. It skips the J0001 slots (0, 9, 18, 27, 36, 45) and
                    ' the J0017 slots (6, 15, 24, 33, 42, 51), so those stay Nothing unless the
                    ' companion row supplies a value.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        ichi(k) = "0"
                    Next

                    ' With no joined row, the array keeps only the presets from the list above,
                    ' and the record is still appended using them.
                    If rs2.HasRows Then
                        ' Only the first joined row is read. Duplicate rows for a key would
                        ' multiply through the six-way join, and the extra rows are ignored.
                        rs2.Read()

                        ' Each non-null value is converted to text when it is stored in the String
                        ' array, and the output code below parses it back into a number. A DBNull
                        ' leaves the preset in place. Section 1 (DIV 39) fills indexes 0 to 8.
                        If Not IsDBNull(rs2("t1_J0001")) Then
                            ichi(0) = rs2("t1_J0001")
                        End If
                        If Not IsDBNull(rs2("t1_J0011")) Then
                            ichi(1) = rs2("t1_J0011")
                        End If
                        If Not IsDBNull(rs2("t1_J0012")) Then
                            ichi(2) = rs2("t1_J0012")
                        End If
                        If Not IsDBNull(rs2("t1_J0013")) Then
                            ichi(3) = rs2("t1_J0013")
                        End If
                        If Not IsDBNull(rs2("t1_J0014")) Then
                            ichi(4) = rs2("t1_J0014")
                        End If
                        If Not IsDBNull(rs2("t1_J0015")) Then
                            ichi(5) = rs2("t1_J0015")
                        End If
                        If Not IsDBNull(rs2("t1_J0017")) Then
                            ichi(6) = rs2("t1_J0017")
                        End If
                        If Not IsDBNull(rs2("t1_J0018")) Then
                            ichi(7) = rs2("t1_J0018")
                        End If
                        If Not IsDBNull(rs2("t1_J0019")) Then
                            ichi(8) = rs2("t1_J0019")
                        End If

                        ' Section 2 (DIV 40) fills indexes 9 to 17 in the same column order.
                        If Not IsDBNull(rs2("t2_J0001")) Then
                            ichi(9) = rs2("t2_J0001")
                        End If
                        If Not IsDBNull(rs2("t2_J0011")) Then
                            ichi(10) = rs2("t2_J0011")
                        End If
                        If Not IsDBNull(rs2("t2_J0012")) Then
                            ichi(11) = rs2("t2_J0012")
                        End If
                        If Not IsDBNull(rs2("t2_J0013")) Then
                            ichi(12) = rs2("t2_J0013")
                        End If
                        If Not IsDBNull(rs2("t2_J0014")) Then
                            ichi(13) = rs2("t2_J0014")
                        End If
                        If Not IsDBNull(rs2("t2_J0015")) Then
                            ichi(14) = rs2("t2_J0015")
                        End If
                        If Not IsDBNull(rs2("t2_J0017")) Then
                            ichi(15) = rs2("t2_J0017")
                        End If
                        If Not IsDBNull(rs2("t2_J0018")) Then
                            ichi(16) = rs2("t2_J0018")
                        End If
                        If Not IsDBNull(rs2("t2_J0019")) Then
                            ichi(17) = rs2("t2_J0019")
                        End If

                        ' Section 3 (DIV 41) fills indexes 18 to 26.
                        If Not IsDBNull(rs2("t3_J0001")) Then
                            ichi(18) = rs2("t3_J0001")
                        End If
                        If Not IsDBNull(rs2("t3_J0011")) Then
                            ichi(19) = rs2("t3_J0011")
                        End If
                        If Not IsDBNull(rs2("t3_J0012")) Then
                            ichi(20) = rs2("t3_J0012")
                        End If
                        If Not IsDBNull(rs2("t3_J0013")) Then
                            ichi(21) = rs2("t3_J0013")
                        End If
                        If Not IsDBNull(rs2("t3_J0014")) Then
                            ichi(22) = rs2("t3_J0014")
                        End If
                        If Not IsDBNull(rs2("t3_J0015")) Then
                            ichi(23) = rs2("t3_J0015")
                        End If
                        If Not IsDBNull(rs2("t3_J0017")) Then
                            ichi(24) = rs2("t3_J0017")
                        End If
                        If Not IsDBNull(rs2("t3_J0018")) Then
                            ichi(25) = rs2("t3_J0018")
                        End If
                        If Not IsDBNull(rs2("t3_J0019")) Then
                            ichi(26) = rs2("t3_J0019")
                        End If

                        ' Section 4 (DIV 42) fills indexes 27 to 35.
                        If Not IsDBNull(rs2("t4_J0001")) Then
                            ichi(27) = rs2("t4_J0001")
                        End If
                        If Not IsDBNull(rs2("t4_J0011")) Then
                            ichi(28) = rs2("t4_J0011")
                        End If
                        If Not IsDBNull(rs2("t4_J0012")) Then
                            ichi(29) = rs2("t4_J0012")
                        End If
                        If Not IsDBNull(rs2("t4_J0013")) Then
                            ichi(30) = rs2("t4_J0013")
                        End If
                        If Not IsDBNull(rs2("t4_J0014")) Then
                            ichi(31) = rs2("t4_J0014")
                        End If
                        If Not IsDBNull(rs2("t4_J0015")) Then
                            ichi(32) = rs2("t4_J0015")
                        End If
                        If Not IsDBNull(rs2("t4_J0017")) Then
                            ichi(33) = rs2("t4_J0017")
                        End If
                        If Not IsDBNull(rs2("t4_J0018")) Then
                            ichi(34) = rs2("t4_J0018")
                        End If
                        If Not IsDBNull(rs2("t4_J0019")) Then
                            ichi(35) = rs2("t4_J0019")
                        End If

                        ' Section 5 (DIV 43) fills indexes 36 to 44.
                        If Not IsDBNull(rs2("t5_J0001")) Then
                            ichi(36) = rs2("t5_J0001")
                        End If
                        If Not IsDBNull(rs2("t5_J0011")) Then
                            ichi(37) = rs2("t5_J0011")
                        End If
                        If Not IsDBNull(rs2("t5_J0012")) Then
                            ichi(38) = rs2("t5_J0012")
                        End If
                        If Not IsDBNull(rs2("t5_J0013")) Then
                            ichi(39) = rs2("t5_J0013")
                        End If
                        If Not IsDBNull(rs2("t5_J0014")) Then
                            ichi(40) = rs2("t5_J0014")
                        End If
                        If Not IsDBNull(rs2("t5_J0015")) Then
                            ichi(41) = rs2("t5_J0015")
                        End If
                        If Not IsDBNull(rs2("t5_J0017")) Then
                            ichi(42) = rs2("t5_J0017")
                        End If
                        If Not IsDBNull(rs2("t5_J0018")) Then
                            ichi(43) = rs2("t5_J0018")
                        End If
                        If Not IsDBNull(rs2("t5_J0019")) Then
                            ichi(44) = rs2("t5_J0019")
                        End If

                        ' Section 6 (DIV 44) fills indexes 45 to 53, the last slots that are used.
                        If Not IsDBNull(rs2("t6_J0001")) Then
                            ichi(45) = rs2("t6_J0001")
                        End If
                        If Not IsDBNull(rs2("t6_J0011")) Then
                            ichi(46) = rs2("t6_J0011")
                        End If
                        If Not IsDBNull(rs2("t6_J0012")) Then
                            ichi(47) = rs2("t6_J0012")
                        End If
                        If Not IsDBNull(rs2("t6_J0013")) Then
                            ichi(48) = rs2("t6_J0013")
                        End If
                        If Not IsDBNull(rs2("t6_J0014")) Then
                            ichi(49) = rs2("t6_J0014")
                        End If
                        If Not IsDBNull(rs2("t6_J0015")) Then
                            ichi(50) = rs2("t6_J0015")
                        End If
                        If Not IsDBNull(rs2("t6_J0017")) Then
                            ichi(51) = rs2("t6_J0017")
                        End If
                        If Not IsDBNull(rs2("t6_J0018")) Then
                            ichi(52) = rs2("t6_J0018")
                        End If
                        If Not IsDBNull(rs2("t6_J0019")) Then
                            ichi(53) = rs2("t6_J0019")
                        End If

                    End If

                    ' Each group gathers one column across the six sections: ni is J0001, san
                    ' J0011, shi J0012, go J0013, roku J0014, nana J0015, hachi J0017, kyu J0018
                    ' and juu J0019. The suffix 1 to 6 gives the section.
                    Dim ni1 As String = ichi(0)
                    Dim ni2 As String = ichi(9)
                    Dim ni3 As String = ichi(18)
                    Dim ni4 As String = ichi(27)
                    Dim ni5 As String = ichi(36)
                    Dim ni6 As String = ichi(45)

                    Dim san1 As String = ichi(1)
                    Dim san2 As String = ichi(10)
                    Dim san3 As String = ichi(19)
                    Dim san4 As String = ichi(28)
                    Dim san5 As String = ichi(37)
                    Dim san6 As String = ichi(46)

                    Dim shi1 As String = ichi(2)
                    Dim shi2 As String = ichi(11)
                    Dim shi3 As String = ichi(20)
                    Dim shi4 As String = ichi(29)
                    Dim shi5 As String = ichi(38)
                    Dim shi6 As String = ichi(47)

                    Dim go1 As String = ichi(3)
                    Dim go2 As String = ichi(12)
                    Dim go3 As String = ichi(21)
                    Dim go4 As String = ichi(30)
                    Dim go5 As String = ichi(39)
                    Dim go6 As String = ichi(48)

                    Dim roku1 As String = ichi(4)
                    Dim roku2 As String = ichi(13)
                    Dim roku3 As String = ichi(22)
                    Dim roku4 As String = ichi(31)
                    Dim roku5 As String = ichi(40)
                    Dim roku6 As String = ichi(49)

                    Dim nana1 As String = ichi(5)
                    Dim nana2 As String = ichi(14)
                    Dim nana3 As String = ichi(23)
                    Dim nana4 As String = ichi(32)
                    Dim nana5 As String = ichi(41)
                    Dim nana6 As String = ichi(50)

                    Dim hachi1 As String = ichi(6)
                    Dim hachi2 As String = ichi(15)
                    Dim hachi3 As String = ichi(24)
                    Dim hachi4 As String = ichi(33)
                    Dim hachi5 As String = ichi(42)
                    Dim hachi6 As String = ichi(51)

                    Dim kyu1 As String = ichi(7)
                    Dim kyu2 As String = ichi(16)
                    Dim kyu3 As String = ichi(25)
                    Dim kyu4 As String = ichi(34)
                    Dim kyu5 As String = ichi(43)
                    Dim kyu6 As String = ichi(52)

                    Dim juu1 As String = ichi(8)
                    Dim juu2 As String = ichi(17)
                    Dim juu3 As String = ichi(26)
                    Dim juu4 As String = ichi(35)
                    Dim juu5 As String = ichi(44)
                    Dim juu6 As String = ichi(53)

                    ' OUTCNT and JISYFDW are kept outside this method, so records from earlier
                    ' calls stay in place and this call appends after them. ReDim Preserve can
                    ' resize only the last dimension. That is why the record index comes second
                    ' and the 201 field slots (0 to 200) come first. Fields this routine does not
                    ' set stay Nothing.
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT is raised before the resize, so the new record is slot OUTCNT. Slot 0
                    ' is written by this method only if OUTCNT comes in at -1. Each resize with
                    ' Preserve copies the existing contents, so the cost of an append grows with
                    ' the number of records already held.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The fiscal year is reduced to two digits, so a NENDO of 2018/04/01 gives
                    ' "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Val drops any leading zeros, and the format restores a fixed width: TCD 5
                    ' becomes "05", and HCD 7 becomes "007".
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    ' A fund number of 1000 or more keeps all its digits and gives a field wider
                    ' than 3, for example "1234". Text with no leading digits makes Val return 0,
                    ' which gives "000".
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    ' Every record this method appends carries the same literal "08" in field 3,
                    ' whichever fund or year it comes from.
                    JISYFDW(3, OUTCNT) = "08" 'ﾚｺｰﾄﾞID
                    ' This is the run date, not the fiscal year, so the same data produces a
                    ' different field when run on a different day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Val takes the leading number from Refer2's result, and the "0" format prints
                    ' it with no padding, so 3 gives "3" and 12 gives "12". A result with no
                    ' leading digits gives "0". The lookup key uses the raw TCD and HCD from the
                    ' current row.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' Field 6 is a fixed 84-space block. Together with fields 0 to 5 it forms the
                    ' record header that this method writes for each record.
                    JISYFDW(6, OUTCNT) = Space(84) 'ﾌｨﾗｰ

                    ' Text fields are padded with trailing spaces to 10, as measured by LenB.
                    ' Values that already measure 10 or more pass through unchanged and are not
                    ' truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & Space(10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001"))
                    ' Each amount becomes 13 characters. The first is a sign character: "0" for
                    ' zero or positive, "-" for negative. The rest is the absolute value in 12
                    ' zero-padded digits, so 42 gives "0000000000042" and -42 gives
                    ' "-000000000042". A magnitude of 10^12 or more produces more than 12 digits
                    ' and widens the field. Fractions are rounded to a whole number by the format.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    ' J0012 to J0015 follow the same 13-character rule into fields 78 to 81. Each
                    ' value passes through its text form before Decimal.Parse, because
                    ' Decimal.Parse takes a string.
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' become whole digits. For example, 1.23456 becomes 123456, which gives the
                    ' field "0000000123456". Any digits past the fifth decimal place are rounded
                    ' off by the format.
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 and J0019 fill fields 83 and 84 without scaling. Only J0017, in field
                    ' 82, is multiplied.
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))

                    ' The fields this method writes are 0 to 6, 47 to 53 and 77 to 132. Section k
                    ' puts its J0001 text at 47+k and its eight amounts at 85+8(k-1) to 92+8(k-1),
                    ' in the column order J0011 to J0015, J0017, J0018, J0019. For example,
                    ' section 4's J0018 (kyu4) lands at 85+24+6 = 115.
                    JISYFDW(48, OUTCNT) = If(LenB(ni1) < 10, ni1 & Space(10 - LenB(ni1)), ni1)
                    ' Companion values are strings. The sign test goes through CDbl, while the
                    ' digits come from Decimal.Parse, so the text must be accepted by both. When
                    ' the companion query found no row, these strings are still "0" and are
                    ' written as zero.
                    JISYFDW(85, OUTCNT) = If(CDbl(san1) >= 0, "0" & Math.Abs(Decimal.Parse(san1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(san1)).ToString("000000000000"))
                    ' The sign is decided by CDbl of the text, and the digits by Decimal.Parse of
                    ' the same text, so "-3" gives "-000000000003" and "0" gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If(CDbl(shi1) >= 0, "0" & Math.Abs(Decimal.Parse(shi1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(shi1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(go1) >= 0, "0" & Math.Abs(Decimal.Parse(go1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(go1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(roku1) >= 0, "0" & Math.Abs(Decimal.Parse(roku1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(roku1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(nana1) >= 0, "0" & Math.Abs(Decimal.Parse(nana1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nana1)).ToString("000000000000"))
                    ' The same five-place scaling applies to J0017 in every companion section
                    ' (hachi1 to hachi6). The string is widened to a number for the multiply and
                    ' then turned back into text for Decimal.Parse.
                    JISYFDW(90, OUTCNT) = If(CDbl(hachi1) >= 0, "0" & Math.Abs(Decimal.Parse(hachi1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hachi1 * 100000)).ToString("000000000000"))
                    ' kyu1 and juu1 complete section 1 at fields 91 and 92. The next field, 93,
                    ' starts section 2's amounts.
                    JISYFDW(91, OUTCNT) = If(CDbl(kyu1) >= 0, "0" & Math.Abs(Decimal.Parse(kyu1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(kyu1)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(juu1) >= 0, "0" & Math.Abs(Decimal.Parse(juu1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(juu1)).ToString("000000000000"))
                    ' Section 2 begins here: its J0001 text goes to field 49 and its amounts to
                    ' fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(ni2) < 10, ni2 & Space(10 - LenB(ni2)), ni2)
                    JISYFDW(93, OUTCNT) = If(CDbl(san2) >= 0, "0" & Math.Abs(Decimal.Parse(san2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(san2)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(shi2) >= 0, "0" & Math.Abs(Decimal.Parse(shi2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(shi2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(go2) >= 0, "0" & Math.Abs(Decimal.Parse(go2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(go2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(roku2) >= 0, "0" & Math.Abs(Decimal.Parse(roku2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(roku2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(nana2) >= 0, "0" & Math.Abs(Decimal.Parse(nana2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nana2)).ToString("000000000000"))
                    ' hachi2 in field 98 is the section 2 J0017 value, scaled by 100000 as in
                    ' section 1, so "0.5" becomes 50000 and gives "0000000050000".
                    JISYFDW(98, OUTCNT) = If(CDbl(hachi2) >= 0, "0" & Math.Abs(Decimal.Parse(hachi2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hachi2 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(kyu2) >= 0, "0" & Math.Abs(Decimal.Parse(kyu2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(kyu2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(juu2) >= 0, "0" & Math.Abs(Decimal.Parse(juu2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(juu2)).ToString("000000000000"))
                    ' Section 3 begins here: its J0001 text goes to field 50 and its amounts to
                    ' fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(ni3) < 10, ni3 & Space(10 - LenB(ni3)), ni3)
                    JISYFDW(101, OUTCNT) = If(CDbl(san3) >= 0, "0" & Math.Abs(Decimal.Parse(san3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(san3)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(shi3) >= 0, "0" & Math.Abs(Decimal.Parse(shi3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(shi3)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(go3) >= 0, "0" & Math.Abs(Decimal.Parse(go3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(go3)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CDbl(roku3) >= 0, "0" & Math.Abs(Decimal.Parse(roku3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(roku3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(nana3) >= 0, "0" & Math.Abs(Decimal.Parse(nana3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nana3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(hachi3) >= 0, "0" & Math.Abs(Decimal.Parse(hachi3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hachi3 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(kyu3) >= 0, "0" & Math.Abs(Decimal.Parse(kyu3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(kyu3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(juu3) >= 0, "0" & Math.Abs(Decimal.Parse(juu3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(juu3)).ToString("000000000000"))
                    ' Section 4 begins here: its J0001 text goes to field 51 and its amounts to
                    ' fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(ni4) < 10, ni4 & Space(10 - LenB(ni4)), ni4)
                    JISYFDW(109, OUTCNT) = If(CDbl(san4) >= 0, "0" & Math.Abs(Decimal.Parse(san4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(san4)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(shi4) >= 0, "0" & Math.Abs(Decimal.Parse(shi4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(shi4)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(go4) >= 0, "0" & Math.Abs(Decimal.Parse(go4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(go4)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(roku4) >= 0, "0" & Math.Abs(Decimal.Parse(roku4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(roku4)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(CDbl(nana4) >= 0, "0" & Math.Abs(Decimal.Parse(nana4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nana4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(hachi4) >= 0, "0" & Math.Abs(Decimal.Parse(hachi4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hachi4 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(kyu4) >= 0, "0" & Math.Abs(Decimal.Parse(kyu4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(kyu4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(juu4) >= 0, "0" & Math.Abs(Decimal.Parse(juu4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(juu4)).ToString("000000000000"))
                    ' Section 5 begins here: its J0001 text goes to field 52 and its amounts to
                    ' fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(ni5) < 10, ni5 & Space(10 - LenB(ni5)), ni5)
                    JISYFDW(117, OUTCNT) = If(CDbl(san5) >= 0, "0" & Math.Abs(Decimal.Parse(san5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(san5)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(shi5) >= 0, "0" & Math.Abs(Decimal.Parse(shi5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(shi5)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(go5) >= 0, "0" & Math.Abs(Decimal.Parse(go5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(go5)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(roku5) >= 0, "0" & Math.Abs(Decimal.Parse(roku5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(roku5)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(nana5) >= 0, "0" & Math.Abs(Decimal.Parse(nana5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nana5)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(CDbl(hachi5) >= 0, "0" & Math.Abs(Decimal.Parse(hachi5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hachi5 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(kyu5) >= 0, "0" & Math.Abs(Decimal.Parse(kyu5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(kyu5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(juu5) >= 0, "0" & Math.Abs(Decimal.Parse(juu5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(juu5)).ToString("000000000000"))
                    ' Section 6 begins here: its J0001 text goes to field 53 and its amounts to
                    ' fields 125 to 132. Field 132 is the highest index this method writes, and
                    ' fields 133 to 200 are left as they are.
                    JISYFDW(53, OUTCNT) = If(LenB(ni6) < 10, ni6 & Space(10 - LenB(ni6)), ni6)
                    JISYFDW(125, OUTCNT) = If(CDbl(san6) >= 0, "0" & Math.Abs(Decimal.Parse(san6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(san6)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(shi6) >= 0, "0" & Math.Abs(Decimal.Parse(shi6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(shi6)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(go6) >= 0, "0" & Math.Abs(Decimal.Parse(go6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(go6)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(roku6) >= 0, "0" & Math.Abs(Decimal.Parse(roku6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(roku6)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(nana6) >= 0, "0" & Math.Abs(Decimal.Parse(nana6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nana6)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(hachi6) >= 0, "0" & Math.Abs(Decimal.Parse(hachi6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(hachi6 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(CDbl(kyu6) >= 0, "0" & Math.Abs(Decimal.Parse(kyu6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(kyu6)).ToString("000000000000"))
                    ' This is the last field of the record. The loop then reads the next DIV 38
                    ' row, and the next record is appended after this one.
                    JISYFDW(132, OUTCNT) = If(CDbl(juu6) >= 0, "0" & Math.Abs(Decimal.Parse(juu6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(juu6)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' Any failure is rethrown with the method name prepended, and the original exception
            ' is kept as InnerException.
            Throw New Exception("DJOY07021FZ08 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed before the outer one. This runs after a normal finish
            ' and also after the rethrow in the Catch block, so neither reader stays open when the
            ' method exits.
            If rs2 IsNot Nothing Then rs2.Dispose()
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Every failure inside the Try leaves through the rethrow, so any call that reaches this
        ' line returns True, including when no rows matched.
        DJOY07021FZ08 = True

    End Function

End Class
