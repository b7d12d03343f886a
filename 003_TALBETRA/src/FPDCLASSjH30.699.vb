' Builds fixed-width detail records of form "03" for a span of years, one prefecture and either
' one insurer or all reporting insurers, and appends them to the shared JISYFDW table. The outer
' query selects DIV 10 rows. For each of those rows a second query fetches the six category rows
' of the same year and insurer, and their values pass through the array t and the w_ variables
' into the record. Each record gets header values in fields 0 to 6, padded text in fields 47 to 53
' and 13-character signed numbers in fields 77 to 139. OUTCNT and JISYFDW live outside the method,
' so records from earlier calls stay in place and each call appends after them. Two helpers
' prepare the year text and the numeric codes for the outer query.
Imports Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.Web
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one detail record per year and reporting insurer of the prefecture, from the row
    ''' where DIV is 10 plus its six category rows. It returns True whenever it returns, including
    ''' when nothing matched, and wraps any failure in an exception that names the method.
    ''' </summary>
    Public Function DJOY07045F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' DR1 reads the DIV 10 rows and stays open for the whole loop, while each category query
        ' below runs against it.
        Dim DR1 As OdbcDataReader = Nothing
        ' DR2 is replaced once per DR1 row, and the previous reader is disposed first, so only one
        ' category reader is held at a time.
        Dim DR2 As OdbcDataReader = Nothing
        ' SQL1 is built before the Try. A prefecture or insurer number that fails to parse
        ' therefore throws straight from the helper, without the method-name prefix that the Catch
        ' adds.
        Dim SQL1 As String = ""
        ' SQL2 is rebuilt from empty for every DR1 row, because its WHERE clause embeds that row's
        ' year, prefecture and insurer.
        Dim SQL2 As String = ""

        '音定データ
        SQL1 = "Select "
        ' Every column selected here is read back below by its alias, so an alias must not be
        ' renamed without changing the matching DR1 lookup.
        SQL1 = SQL1 & " tb1.NENDO As tb1_NENDO"
        ' TCD and HCD come back as the prefecture and insurer numbers. They feed the header fields
        ' 1, 2 and 5 and the second query's filter.
        SQL1 = SQL1 & ", tb1.TCD As tb1_TCD"
        SQL1 = SQL1 & ", tb1.HCD As tb1_HCD"
        ' J0001 is the text value written to field 47. J0011 to J0019 are the nine amounts written
        ' to fields 77 to 85 in that order.
        SQL1 = SQL1 & ", tb1.J0001 As tb1_J0001"
        SQL1 = SQL1 & ", tb1.J0011 As tb1_J0011"
        SQL1 = SQL1 & ", tb1.J0012 As tb1_J0012"
        SQL1 = SQL1 & ", tb1.J0013 As tb1_J0013"
        SQL1 = SQL1 & ", tb1.J0014 As tb1_J0014"
        SQL1 = SQL1 & ", tb1.J0015 As tb1_J0015"
        SQL1 = SQL1 & ", tb1.J0016 As tb1_J0016"
        SQL1 = SQL1 & ", tb1.J0017 As tb1_J0017"
        ' J0017 is the one amount that is scaled by 100000 when it is written, at field 83.
        SQL1 = SQL1 & ", tb1.J0018 As tb1_J0018"
        SQL1 = SQL1 & ", tb1.J0019 As tb1_J0019"
        SQL1 = SQL1 & ", tb1.NENDO  As tb1_NENDO "
        SQL1 = SQL1 & ", tb1.TCD  As tb1_TCD "
        SQL1 = SQL1 & ", tb1.HCD  As tb1_HCD "
        ' Only the WHERE clause differs between the two branches below. The column list above is
        ' shared.
        SQL1 = SQL1 & " from JISY08F41A As tb1 "

        ' Nothing compares equal to "" in Visual Basic, so a Nothing insurer number also takes
        ' this all-insurers branch.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted as text and the prefecture number is parsed first. A
            ' non-numeric or empty prefecture number therefore throws before any query runs.
            SQL1 = SQL1 & " where " &
                                    " tb1.NENDO between '" & DJOY07045F03_SqlText(g開始年度) & "' and '" & DJOY07045F03_SqlText(g終了年度) & "' " &
                                    "  and   tb1.TCD=" & DJOY07045F03_SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                                    "  and   tb1.DIV=10 " &
                                    "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " &
                                    "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                                    "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer number goes through the same numeric parsing, so it must be a plain
            ' number whenever it is supplied. The rest of this filter must stay the same as the
            ' other branch, including the excluded HCD list.
            SQL1 = SQL1 & " where " &
                                    " tb1.NENDO between '" & DJOY07045F03_SqlText(g開始年度) & "' and '" & DJOY07045F03_SqlText(g終了年度) & "' " &
                                    "  and   tb1.TCD=" & DJOY07045F03_SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                                    "   and   tb1.HCD=" & DJOY07045F03_SqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
                                    "   and   tb1.DIV=10 " &
                                    "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " &
                                    "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                                    "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' This stays False only if the Try block throws, and then the exception propagates anyway.
        DJOY07045F03 = False

        ' Anything thrown inside is rewrapped by the Catch, including a failure to parse a row
        ' value or an out-of-range date. The readers are disposed on both the normal and the
        ' failing path.
        Try
            'SQL取得 

            DR1 = dbj.ExecuteSql2(SQL1)

            '音定データが存在する時だけレコード作成
            If DR1.HasRows Then

                ' Each DR1 row becomes exactly one output record, so OUTCNT grows by the number of
                ' rows read.
                Do While DR1.Read
                    '明細
                    Dim TOSI As DateTime = DR1("tb1_NENDO")



                    ' The year filter comes from TOSI, the DIV 10 row's NENDO read as a DateTime,
                    ' and is written back out as a date string for each row.
                    SQL2 = ""
                    ' The six aliases t1 to t6 are the same table joined to itself. They share
                    ' year, prefecture and insurer, and differ only in DIV.
                    SQL2 = SQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Listing the table six times and putting the join conditions in the WHERE
                    ' clause gives one alias per category row.
                    SQL2 = SQL2 & " FROM JISY08F41A As t1,JISY08F41A As t2,JISY08F41A As t3,JISY08F41A As t4,JISY08F41A As t5,JISY08F41A As t6"
                    ' The "/" in the format string is the current culture's date separator. The
                    ' year literal therefore follows the server's culture settings.
                    SQL2 = SQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & TOSI.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR1("tb1_TCD") & " AND t1.HCD=" & DR1("tb1_HCD")
                    ' The SQL engine evaluates "01"+10 as 11, so the six categories are DIV 11 to
                    ' 16. Because these are inner joins, the query returns no row unless all six
                    ' DIV rows exist for that year and insurer.
                    SQL2 = SQL2 & " AND t1.DIV=" & "01" & "+10 AND t2.DIV=" & "02" & "+10 AND t3.DIV=" & "03" & "+10 AND t4.DIV=" & "04" & "+10 AND t5.DIV=" & "05" & "+10 AND t6.DIV=" & "06" & "+10"
                    ' Disposing the previous row's reader before the variable is reused leaves
                    ' only the current one open. The last one is disposed in Finally.
                    If DR2 IsNot Nothing Then DR2.Dispose()
                    ' Only the first row of this result is used, because the block below calls
                    ' Read once.
                    DR2 = dbj.ExecuteSql2(SQL2)
                    ' Slot k*10+j holds category k+1. Here j is 0 for J0001 and 1 to 9 for J0011
                    ' to J0019. For example, t(23) is t3_J0013. Indexes 0 to 59 are used.
                    Dim t(60) As String
                    ' Dim t(60) creates 61 slots. Slot 60 stays Nothing and is never read.
                    For k0 As Integer = 0 To 59
                        ' Amount slots start as "0", so a missing row or a NULL amount still
                        ' formats as "0000000000000". Slots 0, 10, 20, 30, 40 and 50 hold the text
                        ' values and are skipped here, so they stay Nothing unless the row
                        ' supplies a value.
                        If k0 Mod 10 <> 0 Then t(k0) = "0"
                    Next
                    ' If there is no row, or an amount column is NULL, the matching slots keep
                    ' "0".
                    If DR2.HasRows AndAlso DR2.Read() Then

                        ' Category 1 (alias t1, DIV 11) fills slots 0 to 9. Each value is stored
                        ' as text because t is a String array.
                        If IsDBNull(DR2("t1_J0001")) = False Then
                            t(0) = DR2("t1_J0001")
                        End If

                        ' t1_J0011 is the first amount of category 1. It reaches field 86 through
                        ' w_JB1.
                        If IsDBNull(DR2("t1_J0011")) = False Then
                            t(1) = DR2("t1_J0011")
                        End If

                        If IsDBNull(DR2("t1_J0012")) = False Then
                            t(2) = DR2("t1_J0012")
                        End If

                        If IsDBNull(DR2("t1_J0013")) = False Then
                            t(3) = DR2("t1_J0013")
                        End If

                        If IsDBNull(DR2("t1_J0014")) = False Then
                            t(4) = DR2("t1_J0014")
                        End If

                        If IsDBNull(DR2("t1_J0015")) = False Then
                            t(5) = DR2("t1_J0015")
                        End If

                        If IsDBNull(DR2("t1_J0016")) = False Then
                            t(6) = DR2("t1_J0016")
                        End If

                        If IsDBNull(DR2("t1_J0017")) = False Then
                            t(7) = DR2("t1_J0017")
                        End If

                        ' t1_J0017 goes to slot 7 and later to field 92, where it is multiplied by
                        ' 100000.
                        If IsDBNull(DR2("t1_J0018")) = False Then
                            t(8) = DR2("t1_J0018")
                        End If

                        If IsDBNull(DR2("t1_J0019")) = False Then
                            t(9) = DR2("t1_J0019")
                        End If

                        ' Category 2 (alias t2, DIV 12) fills slots 10 to 19, in the same column
                        ' order shifted by 10.
                        If IsDBNull(DR2("t2_J0001")) = False Then
                            t(10) = DR2("t2_J0001")
                        End If

                        If IsDBNull(DR2("t2_J0011")) = False Then
                            t(11) = DR2("t2_J0011")
                        End If

                        If IsDBNull(DR2("t2_J0012")) = False Then
                            t(12) = DR2("t2_J0012")
                        End If

                        If IsDBNull(DR2("t2_J0013")) = False Then
                            t(13) = DR2("t2_J0013")
                        End If

                        If IsDBNull(DR2("t2_J0014")) = False Then
                            t(14) = DR2("t2_J0014")
                        End If

                        If IsDBNull(DR2("t2_J0015")) = False Then
                            t(15) = DR2("t2_J0015")
                        End If

                        If IsDBNull(DR2("t2_J0016")) = False Then
                            t(16) = DR2("t2_J0016")
                        End If

                        If IsDBNull(DR2("t2_J0017")) = False Then
                            t(17) = DR2("t2_J0017")
                        End If

                        If IsDBNull(DR2("t2_J0018")) = False Then
                            t(18) = DR2("t2_J0018")
                        End If

                        If IsDBNull(DR2("t2_J0019")) = False Then
                            t(19) = DR2("t2_J0019")
                        End If

                        ' Category 3 (alias t3, DIV 13) fills slots 20 to 29.
                        If IsDBNull(DR2("t3_J0001")) = False Then
                            t(20) = DR2("t3_J0001")
                        End If

                        If IsDBNull(DR2("t3_J0011")) = False Then
                            t(21) = DR2("t3_J0011")
                        End If

                        If IsDBNull(DR2("t3_J0012")) = False Then
                            t(22) = DR2("t3_J0012")
                        End If

                        If IsDBNull(DR2("t3_J0013")) = False Then
                            t(23) = DR2("t3_J0013")
                        End If

                        If IsDBNull(DR2("t3_J0014")) = False Then
                            t(24) = DR2("t3_J0014")
                        End If

                        If IsDBNull(DR2("t3_J0015")) = False Then
                            t(25) = DR2("t3_J0015")
                        End If

                        If IsDBNull(DR2("t3_J0016")) = False Then
                            t(26) = DR2("t3_J0016")
                        End If

                        If IsDBNull(DR2("t3_J0017")) = False Then
                            t(27) = DR2("t3_J0017")
                        End If

                        If IsDBNull(DR2("t3_J0018")) = False Then
                            t(28) = DR2("t3_J0018")
                        End If

                        If IsDBNull(DR2("t3_J0019")) = False Then
                            t(29) = DR2("t3_J0019")
                        End If

                        ' Category 4 (alias t4, DIV 14) fills slots 30 to 39.
                        If IsDBNull(DR2("t4_J0001")) = False Then
                            t(30) = DR2("t4_J0001")
                        End If

                        If IsDBNull(DR2("t4_J0011")) = False Then
                            t(31) = DR2("t4_J0011")
                        End If

                        If IsDBNull(DR2("t4_J0012")) = False Then
                            t(32) = DR2("t4_J0012")
                        End If

                        If IsDBNull(DR2("t4_J0013")) = False Then
                            t(33) = DR2("t4_J0013")
                        End If

                        If IsDBNull(DR2("t4_J0014")) = False Then
                            t(34) = DR2("t4_J0014")
                        End If

                        If IsDBNull(DR2("t4_J0015")) = False Then
                            t(35) = DR2("t4_J0015")
                        End If

                        If IsDBNull(DR2("t4_J0016")) = False Then
                            t(36) = DR2("t4_J0016")
                        End If

                        If IsDBNull(DR2("t4_J0017")) = False Then
                            t(37) = DR2("t4_J0017")
                        End If

                        If IsDBNull(DR2("t4_J0018")) = False Then
                            t(38) = DR2("t4_J0018")
                        End If

                        If IsDBNull(DR2("t4_J0019")) = False Then
                            t(39) = DR2("t4_J0019")
                        End If

                        ' Category 5 (alias t5, DIV 15) fills slots 40 to 49.
                        If IsDBNull(DR2("t5_J0001")) = False Then
                            t(40) = DR2("t5_J0001")
                        End If

                        If IsDBNull(DR2("t5_J0011")) = False Then
                            t(41) = DR2("t5_J0011")
                        End If

                        If IsDBNull(DR2("t5_J0012")) = False Then
                            t(42) = DR2("t5_J0012")
                        End If

                        If IsDBNull(DR2("t5_J0013")) = False Then
                            t(43) = DR2("t5_J0013")
                        End If

                        If IsDBNull(DR2("t5_J0014")) = False Then
                            t(44) = DR2("t5_J0014")
                        End If

                        If IsDBNull(DR2("t5_J0015")) = False Then
                            t(45) = DR2("t5_J0015")
                        End If

                        If IsDBNull(DR2("t5_J0016")) = False Then
                            t(46) = DR2("t5_J0016")
                        End If

                        If IsDBNull(DR2("t5_J0017")) = False Then
                            t(47) = DR2("t5_J0017")
                        End If

                        If IsDBNull(DR2("t5_J0018")) = False Then
                            t(48) = DR2("t5_J0018")
                        End If

                        If IsDBNull(DR2("t5_J0019")) = False Then
                            t(49) = DR2("t5_J0019")
                        End If

                        ' Category 6 (alias t6, DIV 16) fills slots 50 to 59, the last slots used.
                        If IsDBNull(DR2("t6_J0001")) = False Then
                            t(50) = DR2("t6_J0001")
                        End If

                        If IsDBNull(DR2("t6_J0011")) = False Then
                            t(51) = DR2("t6_J0011")
                        End If

                        If IsDBNull(DR2("t6_J0012")) = False Then
                            t(52) = DR2("t6_J0012")
                        End If

                        If IsDBNull(DR2("t6_J0013")) = False Then
                            t(53) = DR2("t6_J0013")
                        End If

                        If IsDBNull(DR2("t6_J0014")) = False Then
                            t(54) = DR2("t6_J0014")
                        End If

                        If IsDBNull(DR2("t6_J0015")) = False Then
                            t(55) = DR2("t6_J0015")
                        End If

                        If IsDBNull(DR2("t6_J0016")) = False Then
                            t(56) = DR2("t6_J0016")
                        End If

                        If IsDBNull(DR2("t6_J0017")) = False Then
                            t(57) = DR2("t6_J0017")
                        End If

                        If IsDBNull(DR2("t6_J0018")) = False Then
                            t(58) = DR2("t6_J0018")
                        End If

                        If IsDBNull(DR2("t6_J0019")) = False Then
                            t(59) = DR2("t6_J0019")
                        End If

                    End If

                    ' In these names the letter gives the column (A = J0001, B = J0011 through J =
                    ' J0019) and the digit gives the category. For example, w_JC4 is t(32), which
                    ' is t4_J0012.
                    Dim w_JA1 As String = t(0)
                    ' Row A holds the six text values, one per category, and they go to fields 48
                    ' to 53.
                    Dim w_JA2 As String = t(10)
                    Dim w_JA3 As String = t(20)
                    Dim w_JA4 As String = t(30)
                    Dim w_JA5 As String = t(40)
                    Dim w_JA6 As String = t(50)

                    ' Row B holds the first amount of each category. It is written to fields 86,
                    ' 95, 104, 113, 122 and 131, which are nine apart.
                    Dim w_JB1 As String = t(1)
                    Dim w_JB2 As String = t(11)
                    Dim w_JB3 As String = t(21)
                    Dim w_JB4 As String = t(31)
                    Dim w_JB5 As String = t(41)
                    Dim w_JB6 As String = t(51)


                    ' Row C feeds fields 87, 96, 105, 114, 123 and 132.
                    Dim w_JC1 As String = t(2)
                    Dim w_JC2 As String = t(12)
                    Dim w_JC3 As String = t(22)
                    Dim w_JC4 As String = t(32)
                    Dim w_JC5 As String = t(42)
                    Dim w_JC6 As String = t(52)

                    ' Row D feeds fields 88, 97, 106, 115, 124 and 133.
                    Dim w_JD1 As String = t(3)
                    Dim w_JD2 As String = t(13)
                    Dim w_JD3 As String = t(23)
                    Dim w_JD4 As String = t(33)
                    Dim w_JD5 As String = t(43)
                    Dim w_JD6 As String = t(53)


                    ' Row E feeds fields 89, 98, 107, 116, 125 and 134.
                    Dim w_JE1 As String = t(4)
                    Dim w_JE2 As String = t(14)
                    Dim w_JE3 As String = t(24)
                    Dim w_JE4 As String = t(34)
                    Dim w_JE5 As String = t(44)
                    Dim w_JE6 As String = t(54)

                    ' Row F feeds fields 90, 99, 108, 117, 126 and 135.
                    Dim w_JF1 As String = t(5)
                    Dim w_JF2 As String = t(15)
                    Dim w_JF3 As String = t(25)
                    Dim w_JF4 As String = t(35)
                    Dim w_JF5 As String = t(45)
                    Dim w_JF6 As String = t(55)

                    ' Row G feeds fields 91, 100, 109, 118, 127 and 136.
                    Dim w_JG1 As String = t(6)
                    Dim w_JG2 As String = t(16)
                    Dim w_JG3 As String = t(26)
                    Dim w_JG4 As String = t(36)
                    Dim w_JG5 As String = t(46)
                    Dim w_JG6 As String = t(56)

                    ' Row H feeds the scaled fields 92, 101, 110, 119, 128 and 137, where each
                    ' value is multiplied by 100000 before formatting.
                    Dim w_JH1 As String = t(7)
                    Dim w_JH2 As String = t(17)
                    Dim w_JH3 As String = t(27)
                    Dim w_JH4 As String = t(37)
                    Dim w_JH5 As String = t(47)
                    Dim w_JH6 As String = t(57)

                    Dim w_JI1 As String = t(8)
                    Dim w_JI2 As String = t(18)
                    Dim w_JI3 As String = t(28)
                    Dim w_JI4 As String = t(38)
                    Dim w_JI5 As String = t(48)
                    Dim w_JI6 As String = t(58)

                    ' Row J feeds fields 94, 103, 112, 121, 130 and 139, the last field of each
                    ' category.
                    Dim w_JJ1 As String = t(9)
                    Dim w_JJ2 As String = t(19)
                    Dim w_JJ3 As String = t(29)
                    Dim w_JJ4 As String = t(39)
                    Dim w_JJ5 As String = t(49)
                    Dim w_JJ6 As String = t(59)

                    '****************************************************************
                    '　レコード内容転送　
                    '****************************************************************

                    OUTCNT = OUTCNT + 1
                    ' Preserve can only resize the last dimension, so the field count of 200 must
                    ' not change between calls. The new record goes in column OUTCNT after the
                    ' increment.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '****************************************************************
                    '  明細レコード　（H30以降用）　2019/04/01
                    '****************************************************************

                    'レコード共通情報
                    '年度
                    JISYFDW(0, OUTCNT) = DateTime.Parse(DR1("tb1_NENDO")).ToString("yy")
                    '都道府県
                    JISYFDW(1, OUTCNT) = Val(DR1("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(DR1("tb1_HCD")).ToString("000")
                    '帳票番号
                    JISYFDW(3, OUTCNT) = "03"
                    '作成年月日
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    '審査支払機関等又は保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR1("tb1_HCD") & " and TCD=" & DR1("tb1_TCD"))).ToString("0")
                    '空白
                    JISYFDW(6, OUTCNT) = LSet("", 84)

                    '明細行
                    JISYFDW(47, OUTCNT) = If(LenB(DR1("tb1_J0001")) < 10, DR1("tb1_J0001") & Space(10 - LenB(DR1("tb1_J0001"))), DR1("tb1_J0001"))

                    ' Each numeric field is 13 characters: a sign position ("0" or "-") followed
                    ' by 12 zero-padded digits of the absolute value. For example, 1234 becomes
                    ' "0000000001234" and -1234 becomes "-000000001234". The format has no decimal
                    ' point, so any fraction is rounded away.
                    JISYFDW(77, OUTCNT) = If(DR1("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(DR1("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR1("tb1_J0011"))).ToString("000000000000"))
                    ' The sign test compares the raw column value with 0. Abs then drops the sign,
                    ' so the leading "-" is the only sign in the field, and zero takes the "0"
                    ' branch.
                    JISYFDW(78, OUTCNT) = If(DR1("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(DR1("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR1("tb1_J0012"))).ToString("000000000000"))
                    ' Decimal.Parse reads the value as text in the current culture, so a fraction
                    ' parses first and is then rounded by the 12-digit format.
                    JISYFDW(79, OUTCNT) = If(DR1("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(DR1("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR1("tb1_J0013"))).ToString("000000000000"))
                    ' An absolute value of 10^12 or more needs more than 12 digits. The custom
                    ' format writes them all, so the field grows beyond 13 characters.
                    JISYFDW(80, OUTCNT) = If(DR1("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(DR1("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(DR1("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(DR1("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(DR1("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(DR1("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' survive as an integer. For example, 1.23456 becomes 123456, written as
                    ' "0000000123456". The same scaling applies to the eighth value of every
                    ' category, at fields 92, 101, 110, 119, 128 and 137.
                    JISYFDW(83, OUTCNT) = If(DR1("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(DR1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR1("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' Worked example: -7.6 takes the "-" branch, Abs gives 7.6 and the format
                    ' rounds it to 8, giving "-000000000008".
                    JISYFDW(84, OUTCNT) = If(DR1("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(DR1("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR1("tb1_J0018"))).ToString("000000000000"))
                    ' Field 85 ends the DIV 10 block, and field 86 begins category 1.
                    JISYFDW(85, OUTCNT) = If(DR1("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(DR1("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR1("tb1_J0019"))).ToString("000000000000"))


                    ' A text slot is Nothing when the category row or its value was missing,
                    ' because the initial loop left the multiples of ten unset. A value whose LenB
                    ' is already 10 or more is kept as it is, not shortened.
                    JISYFDW(48, OUTCNT) = If(LenB(w_JA1) < 10, w_JA1 & Space(10 - LenB(w_JA1)), w_JA1)
                    ' The numeric fields for category n are 77+9n through 85+9n. Category 1 uses
                    ' 86 to 94, and the DIV 10 row above uses 77 to 85.
                    JISYFDW(86, OUTCNT) = If(w_JB1 >= 0, "0" & Abs(Decimal.Parse(w_JB1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JB1)).ToString("000000000000"))
                    ' The w_ values are strings, so ">= 0" converts the text to a number before
                    ' comparing. The "0" from the initial fill counts as non-negative.
                    JISYFDW(87, OUTCNT) = If(w_JC1 >= 0, "0" & Abs(Decimal.Parse(w_JC1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JC1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w_JD1 >= 0, "0" & Abs(Decimal.Parse(w_JD1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JD1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w_JE1 >= 0, "0" & Abs(Decimal.Parse(w_JE1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JE1)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(w_JF1 >= 0, "0" & Abs(Decimal.Parse(w_JF1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JF1)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(w_JG1 >= 0, "0" & Abs(Decimal.Parse(w_JG1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JG1)).ToString("000000000000"))
                    ' w_JH1 * 100000 turns the string into a Double, and that product is converted
                    ' back to text for Decimal.Parse. For example, "0.5" becomes 50000, which is
                    ' written as "0000000050000".
                    JISYFDW(92, OUTCNT) = If(w_JH1 >= 0, "0" & Abs(Decimal.Parse(w_JH1 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JH1 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(w_JI1 >= 0, "0" & Abs(Decimal.Parse(w_JI1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JI1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(w_JJ1 >= 0, "0" & Abs(Decimal.Parse(w_JJ1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JJ1)).ToString("000000000000"))

                    ' Category 2 uses text field 49 and numeric fields 95 to 103, nine fields
                    ' further on than category 1.
                    JISYFDW(49, OUTCNT) = If(LenB(w_JA2) < 10, w_JA2 & Space(10 - LenB(w_JA2)), w_JA2)
                    JISYFDW(95, OUTCNT) = If(w_JB2 >= 0, "0" & Abs(Decimal.Parse(w_JB2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JB2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(w_JC2 >= 0, "0" & Abs(Decimal.Parse(w_JC2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JC2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(w_JD2 >= 0, "0" & Abs(Decimal.Parse(w_JD2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JD2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(w_JE2 >= 0, "0" & Abs(Decimal.Parse(w_JE2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JE2)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(w_JF2 >= 0, "0" & Abs(Decimal.Parse(w_JF2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JF2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(w_JG2 >= 0, "0" & Abs(Decimal.Parse(w_JG2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JG2)).ToString("000000000000"))
                    ' Field 101 is the scaled value of category 2, which is 92 plus 9.
                    JISYFDW(101, OUTCNT) = If(w_JH2 >= 0, "0" & Abs(Decimal.Parse(w_JH2 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JH2 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(w_JI2 >= 0, "0" & Abs(Decimal.Parse(w_JI2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JI2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(w_JJ2 >= 0, "0" & Abs(Decimal.Parse(w_JJ2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JJ2)).ToString("000000000000"))

                    ' Category 3 uses text field 50 and numeric fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(w_JA3) < 10, w_JA3 & Space(10 - LenB(w_JA3)), w_JA3)
                    JISYFDW(104, OUTCNT) = If(w_JB3 >= 0, "0" & Abs(Decimal.Parse(w_JB3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JB3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(w_JC3 >= 0, "0" & Abs(Decimal.Parse(w_JC3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JC3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(w_JD3 >= 0, "0" & Abs(Decimal.Parse(w_JD3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JD3)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(w_JE3 >= 0, "0" & Abs(Decimal.Parse(w_JE3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JE3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(w_JF3 >= 0, "0" & Abs(Decimal.Parse(w_JF3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JF3)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(w_JG3 >= 0, "0" & Abs(Decimal.Parse(w_JG3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JG3)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(w_JH3 >= 0, "0" & Abs(Decimal.Parse(w_JH3 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JH3 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(w_JI3 >= 0, "0" & Abs(Decimal.Parse(w_JI3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JI3)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(w_JJ3 >= 0, "0" & Abs(Decimal.Parse(w_JJ3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JJ3)).ToString("000000000000"))

                    ' Category 4 uses text field 51 and numeric fields 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(w_JA4) < 10, w_JA4 & Space(10 - LenB(w_JA4)), w_JA4)
                    JISYFDW(113, OUTCNT) = If(w_JB4 >= 0, "0" & Abs(Decimal.Parse(w_JB4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JB4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(w_JC4 >= 0, "0" & Abs(Decimal.Parse(w_JC4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JC4)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(w_JD4 >= 0, "0" & Abs(Decimal.Parse(w_JD4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JD4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(w_JE4 >= 0, "0" & Abs(Decimal.Parse(w_JE4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JE4)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(w_JF4 >= 0, "0" & Abs(Decimal.Parse(w_JF4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JF4)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(w_JG4 >= 0, "0" & Abs(Decimal.Parse(w_JG4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JG4)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(w_JH4 >= 0, "0" & Abs(Decimal.Parse(w_JH4 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JH4 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(w_JI4 >= 0, "0" & Abs(Decimal.Parse(w_JI4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JI4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(w_JJ4 >= 0, "0" & Abs(Decimal.Parse(w_JJ4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JJ4)).ToString("000000000000"))

                    ' Category 5 uses text field 52 and numeric fields 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(w_JA5) < 10, w_JA5 & Space(10 - LenB(w_JA5)), w_JA5)
                    JISYFDW(122, OUTCNT) = If(w_JB5 >= 0, "0" & Abs(Decimal.Parse(w_JB5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JB5)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(w_JC5 >= 0, "0" & Abs(Decimal.Parse(w_JC5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JC5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(w_JD5 >= 0, "0" & Abs(Decimal.Parse(w_JD5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JD5)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(w_JE5 >= 0, "0" & Abs(Decimal.Parse(w_JE5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JE5)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(w_JF5 >= 0, "0" & Abs(Decimal.Parse(w_JF5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JF5)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(w_JG5 >= 0, "0" & Abs(Decimal.Parse(w_JG5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JG5)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(w_JH5 >= 0, "0" & Abs(Decimal.Parse(w_JH5 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JH5 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(w_JI5 >= 0, "0" & Abs(Decimal.Parse(w_JI5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JI5)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(w_JJ5 >= 0, "0" & Abs(Decimal.Parse(w_JJ5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JJ5)).ToString("000000000000"))

                    ' Category 6 uses text field 53 and numeric fields 131 to 139. Fields 7 to 46,
                    ' 54 to 76 and 140 to 200 of the new column are not set by this method.
                    JISYFDW(53, OUTCNT) = If(LenB(w_JA6) < 10, w_JA6 & Space(10 - LenB(w_JA6)), w_JA6)
                    JISYFDW(131, OUTCNT) = If(w_JB6 >= 0, "0" & Abs(Decimal.Parse(w_JB6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JB6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(w_JC6 >= 0, "0" & Abs(Decimal.Parse(w_JC6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JC6)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(w_JD6 >= 0, "0" & Abs(Decimal.Parse(w_JD6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JD6)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(w_JE6 >= 0, "0" & Abs(Decimal.Parse(w_JE6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JE6)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(w_JF6 >= 0, "0" & Abs(Decimal.Parse(w_JF6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JF6)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(w_JG6 >= 0, "0" & Abs(Decimal.Parse(w_JG6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JG6)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(w_JH6 >= 0, "0" & Abs(Decimal.Parse(w_JH6 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JH6 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(w_JI6 >= 0, "0" & Abs(Decimal.Parse(w_JI6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JI6)).ToString("000000000000"))
                    ' Check: 77 + 9 × 6 + 8 = 139, which matches the field range formula for
                    ' category n.
                    JISYFDW(139, OUTCNT) = If(w_JJ6 >= 0, "0" & Abs(Decimal.Parse(w_JJ6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_JJ6)).ToString("000000000000"))


                Loop

            End If

            ' Jumping to the label leaves the Try block normally, so the Finally block still runs
            ' before True is set.
            GoTo DJOY07045F03_END

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message is prefixed
            ' with the method name so the failing step can be traced.
            Throw New Exception("DJOY07045F03 " & ex.Message, ex)
        Finally
            ' DR2 here is only the reader from the last pass of the loop, because earlier ones
            ' were disposed before each new query. It is still Nothing when DR1 had no rows.
            If DR2 IsNot Nothing Then DR2.Dispose()
            ' DR1 is still Nothing if ExecuteSql2 threw before the assignment, so it is checked
            ' first.
            If DR1 IsNot Nothing Then
                DR1.Dispose()
            End If
        End Try

' This label is reached only after the Try completes without throwing. The Catch always rethrows,
' so a caller never receives False.
DJOY07045F03_END:
        ' A caller that needs to know how many records were added must compare OUTCNT before and
        ' after the call.
        DJOY07045F03 = True
    End Function

    ''' <summary>
    ''' This doubles single quotes, so the value can sit inside a quoted SQL literal. Nothing
    ''' becomes an empty string rather than throwing.
    ''' </summary>
    Private Shared Function DJOY07045F03_SqlText(ByVal value As String) As String
        ' Nothing maps to "", so that bound becomes an empty quoted literal and the call does not
        ' fail.
        If value Is Nothing Then
            Return ""
        End If
        ' For example, a value containing one single quote comes back with two, and the SQL engine
        ' reads the pair as one quote inside the literal.
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' The value is parsed as a decimal and written back in invariant form. Only digits, a sign and
    ''' a decimal point reach the SQL text. An empty, Nothing or non-numeric value throws here.
    ''' </summary>
    Private Shared Function DJOY07045F03_SqlNumber(ByVal value As String) As String
        ' With the default number style, Decimal.Parse accepts surrounding spaces, a leading or
        ' trailing sign, a decimal point and thousands separators. For example, " 013 " gives "13"
        ' and "1,234" gives "1234", while "1.50" keeps its scale and gives "1.50".
        Return Decimal.Parse(value, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function


End Class
