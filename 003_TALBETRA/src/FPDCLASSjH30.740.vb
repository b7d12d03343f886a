' Builds fixed-layout output records from table JISY09F21B and appends them to the shared
' two-dimensional array JISYFDW, raising the shared counter OUTCNT by one for each record.
' DJOY08021FZ05 first selects the DIV 31 rows for a span of years and one prefecture code,
' narrowed to one insurer when an insurer code is given. For each such row it runs a second query
' that joins the six rows with DIV 32 to 37 for the same year, prefecture and insurer. The main
' row and the six breakdown rows are then written into header fields, space-padded text fields and
' signed 13-character amount fields of one record. SqlNumber6 turns the numeric inputs into plain
' digit strings before they are placed in the SQL text.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '=========================================================================================
    '　モジュール名：９月事業状況報告(AR)FDW出力用
    '　返り値正　　：True = 正常,False = 異常
    '　引き数　　　：g開始年度   ：(INP)開始年度   
    '                g終了年度   ：(INP)終了年度        
    '                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ：(INP)都道府県コード
    '                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ：(INP)保険者番号
    '                
    '=========================================================================================
    Public Function DJOY08021FZ05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Rs holds the main query's reader for the whole loop. Rs2 is reopened once per main row.
        ' Both start as Nothing so that the Finally block can tell which ones were opened.
        Dim Rs As OdbcDataReader = Nothing
        Dim Rs2 As OdbcDataReader = Nothing
        ' WW_SQL is built once, before the Try block. WW_SQL2 is rebuilt for every row that Rs
        ' returns.
        Dim WW_SQL As String = ""
        Dim WW_SQL2 As String = ""

        ' The result stays False until the last line of the method. Any exception inside the Try
        ' block is rethrown, so a caller sees a failure as an exception rather than as a False
        ' result.
        DJOY08021FZ05 = False
        '-------------------------------------------------------------------------------
        WW_SQL = "Select "
        ' Every selected column gets a tb1_ alias, and the loop reads the values back by those
        ' aliases.
        WW_SQL = WW_SQL & " tb1.NENDO As tb1_NENDO"
        WW_SQL = WW_SQL & ", tb1.TCD As tb1_TCD"
        WW_SQL = WW_SQL & ", tb1.HCD As tb1_HCD"
        WW_SQL = WW_SQL & ", tb1.J0001 As tb1_J0001"
        WW_SQL = WW_SQL & ", tb1.J0011 As tb1_J0011"
        WW_SQL = WW_SQL & ", tb1.J0012 As tb1_J0012"
        WW_SQL = WW_SQL & ", tb1.J0013 As tb1_J0013"
        WW_SQL = WW_SQL & ", tb1.J0014 As tb1_J0014"
        WW_SQL = WW_SQL & ", tb1.J0015 As tb1_J0015"
        WW_SQL = WW_SQL & ", tb1.J0017 As tb1_J0017"
        WW_SQL = WW_SQL & ", tb1.J0018 As tb1_J0018"
        WW_SQL = WW_SQL & ", tb1.J0019 As tb1_J0019"
        ' NENDO, TCD and HCD are selected a second time under the same aliases. Both copies come
        ' from the same column, so a read by alias gets the same value from either one.
        WW_SQL = WW_SQL & ", tb1.NENDO  As tb1_NENDO "
        WW_SQL = WW_SQL & ", tb1.TCD  As tb1_TCD "
        WW_SQL = WW_SQL & ", tb1.HCD  As tb1_HCD "
        WW_SQL = WW_SQL & " from JISY09F21B As tb1 "
        ' An empty insurer code selects every insurer of the prefecture. Any other value adds an
        ' HCD equality test. Apart from that test the two branches build the same filter, so a
        ' change to the filter has to be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            WW_SQL = WW_SQL & " where "
            ' The closing quote after the end year is supplied by the start of the next appended
            ' piece, "'   and". These two lines must stay together or the SQL text will no longer
            ' parse.
            WW_SQL = WW_SQL & " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度)
            ' SqlNumber6 runs before the Try block. A prefecture code that is not an integer
            ' therefore raises its parse exception directly, without the method-name prefix that
            ' the Catch block adds.
            WW_SQL = WW_SQL & "'   and   tb1.TCD=" & SqlNumber6(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' Only the DIV 31 row of each year, prefecture and insurer drives the loop. The six
            ' breakdown rows are fetched separately for each row.
            WW_SQL = WW_SQL & "  and   tb1.DIV=31"
            WW_SQL = WW_SQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "

            ' The subquery must return exactly 1. When 報告マスタ has no matching row, the subquery
            ' yields NULL, the comparison is not true and the row is dropped. Standard SQL rejects
            ' a scalar subquery that returns more than one row.
            WW_SQL = WW_SQL & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD "
            ' The text ends with "and", and the parenthesized HCD exclusion appended next
            ' completes the condition.
            WW_SQL = WW_SQL & "  and   HCD=tb1.HCD)=1 and "

            WW_SQL = WW_SQL & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' "
            WW_SQL = WW_SQL & "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' "
            WW_SQL = WW_SQL & "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' "
            WW_SQL = WW_SQL & "and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter as the branch above, plus the insurer equality test.
            WW_SQL = WW_SQL & " where "
            WW_SQL = WW_SQL & " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度)
            WW_SQL = WW_SQL & "'   and   tb1.TCD=" & SqlNumber6(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' The insurer code goes through SqlNumber6, so it must parse as an integer. A value of
            ' "12" and a value of " 012" both produce HCD=12.
            WW_SQL = WW_SQL & "   and   tb1.HCD=" & SqlNumber6(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            WW_SQL = WW_SQL & "   and   tb1.DIV=31"
            WW_SQL = WW_SQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "

            WW_SQL = WW_SQL & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD "
            WW_SQL = WW_SQL & "  and   HCD=tb1.HCD)=1 and "

            ' The exclusion also applies here. An insurer code from 901 through 914 therefore
            ' selects no rows, and the method adds no record.
            WW_SQL = WW_SQL & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' "
            WW_SQL = WW_SQL & "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' "
            WW_SQL = WW_SQL & "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' "
            WW_SQL = WW_SQL & "and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Query execution and record building both sit inside this block, so any failure in them
        ' reaches the Catch and the Finally.
        Try
            ' dbj.ExecuteSql2 returns the reader that is iterated below.
            Rs = dbj.ExecuteSql2(WW_SQL)
            ' When no row matches, no record is appended, OUTCNT is unchanged and the method still
            ' returns True.
            If Rs.HasRows Then
                Do While Rs.Read
                    ' With Option Strict Off, the year value is converted to Date implicitly. A
                    ' value that cannot be converted raises an exception, which the Catch block
                    ' wraps.
                    Dim D年度 As Date = Rs("tb1_NENDO")
                    ' These 54 variables are filled from TBLGET after the breakdown query has run,
                    ' one for each of the six breakdown rows and each of the nine columns.
                    Dim j00102 As String
                    Dim j00112 As String
                    Dim j00122 As String
                    Dim j00132 As String
                    Dim j00142 As String
                    Dim j00152 As String
                    Dim j00172 As String
                    Dim j00182 As String
                    Dim j00192 As String

                    Dim j00103 As String
                    Dim j00113 As String
                    Dim j00123 As String
                    Dim j00133 As String
                    Dim j00143 As String
                    Dim j00153 As String
                    Dim j00173 As String
                    Dim j00183 As String
                    Dim j00193 As String

                    Dim j00104 As String
                    Dim j00114 As String
                    Dim j00124 As String
                    Dim j00134 As String
                    Dim j00144 As String
                    Dim j00154 As String
                    Dim j00174 As String
                    Dim j00184 As String
                    Dim j00194 As String

                    Dim j00105 As String
                    Dim j00115 As String
                    Dim j00125 As String
                    Dim j00135 As String
                    Dim j00145 As String
                    Dim j00155 As String
                    Dim j00175 As String
                    Dim j00185 As String
                    Dim j00195 As String

                    Dim j00106 As String
                    Dim j00116 As String
                    Dim j00126 As String
                    Dim j00136 As String
                    Dim j00146 As String
                    Dim j00156 As String
                    Dim j00176 As String
                    Dim j00186 As String
                    Dim j00196 As String

                    Dim j00107 As String
                    Dim j00117 As String
                    Dim j00127 As String
                    Dim j00137 As String
                    Dim j00147 As String
                    Dim j00157 As String
                    Dim j00177 As String
                    Dim j00187 As String
                    Dim j00197 As String

                    ' The breakdown query is rebuilt for each main row because it embeds that
                    ' row's year, prefecture and insurer.
                    WW_SQL2 = ""
                    ' The same nine columns are taken from each of the six aliases, with t1_ to
                    ' t6_ prefixes so that the reads below can tell them apart.
                    WW_SQL2 = WW_SQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,"
                    WW_SQL2 = WW_SQL2 & "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,"
                    WW_SQL2 = WW_SQL2 & "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,"
                    WW_SQL2 = WW_SQL2 & "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,"
                    WW_SQL2 = WW_SQL2 & "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,"
                    WW_SQL2 = WW_SQL2 & "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' All six aliases refer to JISY09F21B itself. The WHERE clause ties them to
                    ' the same NENDO, TCD and HCD and separates them by DIV.
                    WW_SQL2 = WW_SQL2 & " FROM JISY09F21B As t1,JISY09F21B As t2,JISY09F21B As t3,JISY09F21B As t4,JISY09F21B As t5,JISY09F21B As t6"
                    ' The year is written back as yyyy/MM/dd. In a .NET custom format "/" is
                    ' replaced by the current culture's date separator, so a date of 1 April 2023
                    ' becomes 2023/04/01 only under a culture that uses "/". TCD and HCD are
                    ' copied from Rs without quotes.
                    WW_SQL2 = WW_SQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & D年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & Rs("tb1_TCD") & " AND t1.HCD=" & Rs("tb1_HCD")
                    ' The database evaluates each sum, giving DIV 32 for t1, 33 for t2 and so on
                    ' up to 37 for t6.
                    WW_SQL2 = WW_SQL2 & " AND t1.DIV=01+31 AND t2.DIV=02+31 AND t3.DIV=03+31 AND t4.DIV=04+31 AND t5.DIV=05+31 AND t6.DIV=06+31"

                    ' The previous row's reader is disposed before the next query is run, so at
                    ' most one breakdown reader is open at a time.
                    If Rs2 IsNot Nothing Then Rs2.Dispose()
                    ' This query runs while Rs is still open and positioned on the current main
                    ' row.
                    Rs2 = dbj.ExecuteSql2(WW_SQL2)

                    ' The array is declared inside the loop, so each main row starts with fresh
                    ' slots 0 to 54, and no value carries over from the previous row.
                    Dim TBLGET(54) As String
                    ' The list leaves out 0, 9, 18, 27, 36 and 45, which are the J0001 slots, and
                    ' 6, 15, 24, 33, 42 and 51, which are the J0017 slots, and also 54. Those
                    ' slots stay Nothing unless a non-NULL value is read into them below.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        TBLGET(k) = "0"
                    Next
                    ' The join is an inner join, so a row appears only when all six breakdown rows
                    ' (DIV 32 to 37) exist for this year, prefecture and insurer. If any one is
                    ' missing, nothing is read and every TBLGET entry keeps its start value. Only the
                    ' first joined row is used.
                    If Rs2.HasRows AndAlso Rs2.Read() Then
                        ' Slot index = (alias number − 1) × 9 + column position, with the columns
                        ' in the order J0001, J0011, J0012, J0013, J0014, J0015, J0017, J0018,
                        ' J0019. For example, t4_J0015 lands in (4 − 1) × 9 + 5 = 32.
                        If Not IsDBNull(Rs2("t1_J0001")) Then
                            TBLGET(0) = Rs2("t1_J0001")
                        End If
                        If Not IsDBNull(Rs2("t1_J0011")) Then
                            TBLGET(1) = Rs2("t1_J0011")
                        End If
                        If Not IsDBNull(Rs2("t1_J0012")) Then
                            TBLGET(2) = Rs2("t1_J0012")
                        End If
                        If Not IsDBNull(Rs2("t1_J0013")) Then
                            TBLGET(3) = Rs2("t1_J0013")
                        End If
                        If Not IsDBNull(Rs2("t1_J0014")) Then
                            TBLGET(4) = Rs2("t1_J0014")
                        End If
                        If Not IsDBNull(Rs2("t1_J0015")) Then
                            TBLGET(5) = Rs2("t1_J0015")
                        End If
                        If Not IsDBNull(Rs2("t1_J0017")) Then
                            TBLGET(6) = Rs2("t1_J0017")
                        End If
                        If Not IsDBNull(Rs2("t1_J0018")) Then
                            TBLGET(7) = Rs2("t1_J0018")
                        End If
                        If Not IsDBNull(Rs2("t1_J0019")) Then
                            TBLGET(8) = Rs2("t1_J0019")
                        End If

                        ' The t2 block starts at slot 9 and ends at slot 17.
                        If Not IsDBNull(Rs2("t2_J0001")) Then
                            TBLGET(9) = Rs2("t2_J0001")
                        End If
                        If Not IsDBNull(Rs2("t2_J0011")) Then
                            TBLGET(10) = Rs2("t2_J0011")
                        End If
                        If Not IsDBNull(Rs2("t2_J0012")) Then
                            TBLGET(11) = Rs2("t2_J0012")
                        End If
                        If Not IsDBNull(Rs2("t2_J0013")) Then
                            TBLGET(12) = Rs2("t2_J0013")
                        End If
                        If Not IsDBNull(Rs2("t2_J0014")) Then
                            TBLGET(13) = Rs2("t2_J0014")
                        End If
                        If Not IsDBNull(Rs2("t2_J0015")) Then
                            TBLGET(14) = Rs2("t2_J0015")
                        End If
                        If Not IsDBNull(Rs2("t2_J0017")) Then
                            TBLGET(15) = Rs2("t2_J0017")
                        End If
                        If Not IsDBNull(Rs2("t2_J0018")) Then
                            TBLGET(16) = Rs2("t2_J0018")
                        End If
                        If Not IsDBNull(Rs2("t2_J0019")) Then
                            TBLGET(17) = Rs2("t2_J0019")
                        End If

                        ' The t3 block covers slots 18 to 26.
                        If Not IsDBNull(Rs2("t3_J0001")) Then
                            TBLGET(18) = Rs2("t3_J0001")
                        End If
                        If Not IsDBNull(Rs2("t3_J0011")) Then
                            TBLGET(19) = Rs2("t3_J0011")
                        End If
                        If Not IsDBNull(Rs2("t3_J0012")) Then
                            TBLGET(20) = Rs2("t3_J0012")
                        End If
                        If Not IsDBNull(Rs2("t3_J0013")) Then
                            TBLGET(21) = Rs2("t3_J0013")
                        End If
                        If Not IsDBNull(Rs2("t3_J0014")) Then
                            TBLGET(22) = Rs2("t3_J0014")
                        End If
                        If Not IsDBNull(Rs2("t3_J0015")) Then
                            TBLGET(23) = Rs2("t3_J0015")
                        End If
                        If Not IsDBNull(Rs2("t3_J0017")) Then
                            TBLGET(24) = Rs2("t3_J0017")
                        End If
                        If Not IsDBNull(Rs2("t3_J0018")) Then
                            TBLGET(25) = Rs2("t3_J0018")
                        End If
                        If Not IsDBNull(Rs2("t3_J0019")) Then
                            TBLGET(26) = Rs2("t3_J0019")
                        End If

                        ' The t4 block covers slots 27 to 35.
                        If Not IsDBNull(Rs2("t4_J0001")) Then
                            TBLGET(27) = Rs2("t4_J0001")
                        End If
                        If Not IsDBNull(Rs2("t4_J0011")) Then
                            TBLGET(28) = Rs2("t4_J0011")
                        End If
                        If Not IsDBNull(Rs2("t4_J0012")) Then
                            TBLGET(29) = Rs2("t4_J0012")
                        End If
                        If Not IsDBNull(Rs2("t4_J0013")) Then
                            TBLGET(30) = Rs2("t4_J0013")
                        End If
                        If Not IsDBNull(Rs2("t4_J0014")) Then
                            TBLGET(31) = Rs2("t4_J0014")
                        End If
                        If Not IsDBNull(Rs2("t4_J0015")) Then
                            TBLGET(32) = Rs2("t4_J0015")
                        End If
                        If Not IsDBNull(Rs2("t4_J0017")) Then
                            TBLGET(33) = Rs2("t4_J0017")
                        End If
                        If Not IsDBNull(Rs2("t4_J0018")) Then
                            TBLGET(34) = Rs2("t4_J0018")
                        End If
                        If Not IsDBNull(Rs2("t4_J0019")) Then
                            TBLGET(35) = Rs2("t4_J0019")
                        End If

                        ' The t5 block covers slots 36 to 44.
                        If Not IsDBNull(Rs2("t5_J0001")) Then
                            TBLGET(36) = Rs2("t5_J0001")
                        End If
                        If Not IsDBNull(Rs2("t5_J0011")) Then
                            TBLGET(37) = Rs2("t5_J0011")
                        End If
                        If Not IsDBNull(Rs2("t5_J0012")) Then
                            TBLGET(38) = Rs2("t5_J0012")
                        End If
                        If Not IsDBNull(Rs2("t5_J0013")) Then
                            TBLGET(39) = Rs2("t5_J0013")
                        End If
                        If Not IsDBNull(Rs2("t5_J0014")) Then
                            TBLGET(40) = Rs2("t5_J0014")
                        End If
                        If Not IsDBNull(Rs2("t5_J0015")) Then
                            TBLGET(41) = Rs2("t5_J0015")
                        End If
                        If Not IsDBNull(Rs2("t5_J0017")) Then
                            TBLGET(42) = Rs2("t5_J0017")
                        End If
                        If Not IsDBNull(Rs2("t5_J0018")) Then
                            TBLGET(43) = Rs2("t5_J0018")
                        End If
                        If Not IsDBNull(Rs2("t5_J0019")) Then
                            TBLGET(44) = Rs2("t5_J0019")
                        End If

                        ' The t6 block covers slots 45 to 53, so slot 54 is never written.
                        If Not IsDBNull(Rs2("t6_J0001")) Then
                            TBLGET(45) = Rs2("t6_J0001")
                        End If
                        If Not IsDBNull(Rs2("t6_J0011")) Then
                            TBLGET(46) = Rs2("t6_J0011")
                        End If
                        If Not IsDBNull(Rs2("t6_J0012")) Then
                            TBLGET(47) = Rs2("t6_J0012")
                        End If
                        If Not IsDBNull(Rs2("t6_J0013")) Then
                            TBLGET(48) = Rs2("t6_J0013")
                        End If
                        If Not IsDBNull(Rs2("t6_J0014")) Then
                            TBLGET(49) = Rs2("t6_J0014")
                        End If
                        If Not IsDBNull(Rs2("t6_J0015")) Then
                            TBLGET(50) = Rs2("t6_J0015")
                        End If
                        If Not IsDBNull(Rs2("t6_J0017")) Then
                            TBLGET(51) = Rs2("t6_J0017")
                        End If
                        If Not IsDBNull(Rs2("t6_J0018")) Then
                            TBLGET(52) = Rs2("t6_J0018")
                        End If
                        If Not IsDBNull(Rs2("t6_J0019")) Then
                            TBLGET(53) = Rs2("t6_J0019")
                        End If
                    End If


                    ' The six J0001 values come from slots 0, 9, 18, 27, 36 and 45, one for each
                    ' breakdown row from t1 to t6.
                    j00102 = TBLGET(0)
                    j00103 = TBLGET(9)
                    j00104 = TBLGET(18)
                    j00105 = TBLGET(27)
                    j00106 = TBLGET(36)
                    j00107 = TBLGET(45)

                    ' Each following group takes one column across t1 to t6, stepping the slot by
                    ' 9. For J0011 that gives slots 1, 10, 19, 28, 37 and 46.
                    j00112 = TBLGET(1)
                    j00113 = TBLGET(10)
                    j00114 = TBLGET(19)
                    j00115 = TBLGET(28)
                    j00116 = TBLGET(37)
                    j00117 = TBLGET(46)

                    j00122 = TBLGET(2)
                    j00123 = TBLGET(11)
                    j00124 = TBLGET(20)
                    j00125 = TBLGET(29)
                    j00126 = TBLGET(38)
                    j00127 = TBLGET(47)

                    j00132 = TBLGET(3)
                    j00133 = TBLGET(12)
                    j00134 = TBLGET(21)
                    j00135 = TBLGET(30)
                    j00136 = TBLGET(39)
                    j00137 = TBLGET(48)

                    j00142 = TBLGET(4)
                    j00143 = TBLGET(13)
                    j00144 = TBLGET(22)
                    j00145 = TBLGET(31)
                    j00146 = TBLGET(40)
                    j00147 = TBLGET(49)

                    j00152 = TBLGET(5)
                    j00153 = TBLGET(14)
                    j00154 = TBLGET(23)
                    j00155 = TBLGET(32)
                    j00156 = TBLGET(41)
                    j00157 = TBLGET(50)

                    j00172 = TBLGET(6)
                    j00173 = TBLGET(15)
                    j00174 = TBLGET(24)
                    j00175 = TBLGET(33)
                    j00176 = TBLGET(42)
                    j00177 = TBLGET(51)

                    j00182 = TBLGET(7)
                    j00183 = TBLGET(16)
                    j00184 = TBLGET(25)
                    j00185 = TBLGET(34)
                    j00186 = TBLGET(43)
                    j00187 = TBLGET(52)

                    j00192 = TBLGET(8)
                    j00193 = TBLGET(17)
                    j00194 = TBLGET(26)
                    j00195 = TBLGET(35)
                    j00196 = TBLGET(44)
                    j00197 = TBLGET(53)


                    ' OUTCNT is raised before the write. The new record goes into the slot after
                    ' the incoming OUTCNT value, and the method never writes the slot at the
                    ' incoming value itself.
                    OUTCNT = (OUTCNT + 1)
                    ' ReDim Preserve may change only the last dimension. The existing first
                    ' dimension of JISYFDW must therefore already be 200, or the array must still
                    ' be Nothing. The slots this method does not set, such as 7 to 46 and 54 to
                    ' 76, keep whatever value they had.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the last two digits of the year are kept. A NENDO of 1 April 2023 gives
                    ' "23".
                    JISYFDW(0, OUTCNT) = (Date.Parse(Rs("tb1_NENDO"))).ToString("yy") '対象年度(1-2)
                    ' Val returns a number that is formatted with two digits. A TCD of 1 gives
                    ' "01".
                    JISYFDW(1, OUTCNT) = Val(Rs("tb1_TCD")).ToString("00") '都道府県コード(3-4)
                    ' The insurer code is zero-padded to three digits. An HCD of 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(Rs("tb1_HCD")).ToString("000") '保険者コード(5-7)
                    ' Every record from this method carries the constant data kind "05".
                    JISYFDW(3, OUTCNT) = "05" 'データ区分(8-9)
                    ' The base date is the day of the run, so the same data produces different
                    ' records on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") 'データ基準日(10-15)
                    ' The insurer's DIV is looked up with a condition built from the current HCD
                    ' and TCD. Val returns 0 for text without leading digits, so a missing or
                    ' non-numeric result is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Rs("tb1_HCD") & " and TCD=" & Rs("tb1_TCD"))).ToString("0") '保険者区分（16–16)
                    ' 84 spaces fill positions 17 to 100, because 100 − 17 + 1 = 84.
                    JISYFDW(6, OUTCNT) = New String(" ", 84) '予備(17-100)


                    ' Text shorter than 10 by LenB is padded on the right with spaces. If LenB
                    ' returns 6, four spaces are added. A value that already measures 10 or more
                    ' is kept as it is, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(Rs("tb1_J0001")) < 10, Rs("tb1_J0001") & New String(" ", 10 - LenB(Rs("tb1_J0001"))), Rs("tb1_J0001")) '101 J0001第1出力項目
                    ' Each amount is written as a sign character followed by 12 digits. 1234 gives
                    ' "0000000001234", −1234 gives "-000000001234", and 0 counts as non-negative.
                    ' The format has no decimal places, so any fraction is rounded away. A value
                    ' of 10^12 or more prints all of its digits and makes the field longer than 13
                    ' characters. Unlike the breakdown values, these come straight from Rs with no
                    ' IsDBNull check.
                    JISYFDW(77, OUTCNT) = If(Rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0011"))).ToString("000000000000")) '1101 J0011第1出力項目
                    JISYFDW(78, OUTCNT) = If(Rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0012"))).ToString("000000000000")) '1102 J0012第1出力項目
                    JISYFDW(79, OUTCNT) = If(Rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0013"))).ToString("000000000000")) '1103 J0013第1出力項目
                    JISYFDW(80, OUTCNT) = If(Rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0014"))).ToString("000000000000")) '1104 J0014第1出力項目
                    JISYFDW(81, OUTCNT) = If(Rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0015"))).ToString("000000000000")) '1105 J0015第1出力項目
                    ' J0017 is multiplied by 100000 before it is formatted, so a value of 1.5
                    ' becomes 150000 and is written as "0000000150000". The sign test uses the
                    ' unscaled value, which has the same sign.
                    JISYFDW(82, OUTCNT) = If(Rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0017") * 100000)).ToString("000000000000")) '1107 J0017第1出力項目
                    JISYFDW(83, OUTCNT) = If(Rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0018"))).ToString("000000000000")) '1108 J0018第1出力項目
                    JISYFDW(84, OUTCNT) = If(Rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0019"))).ToString("000000000000")) '1109 J0019第1出力項目

                    ' J0001 fields 48 to 53 hold t1 to t6 in order, after field 47, which holds
                    ' the main row.
                    JISYFDW(48, OUTCNT) = If(LenB(j00102) < 10, j00102 & New String(" ", 10 - LenB(j00102)), j00102) '201 J0001第2出力項目
                    ' Each of these amounts comes from TBLGET and is "0" when its column was NULL
                    ' or the breakdown row was missing. A non-numeric string here raises an
                    ' exception in the comparison or in Decimal.Parse. That exception is rethrown
                    ' as a failure of the whole run.
                    JISYFDW(85, OUTCNT) = If(j00112 >= 0, "0" & Math.Abs(Decimal.Parse(j00112)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00112)).ToString("000000000000")) '1201 J0011第2出力項目
                    JISYFDW(86, OUTCNT) = If(j00122 >= 0, "0" & Math.Abs(Decimal.Parse(j00122)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00122)).ToString("000000000000")) '1202 J0012第2出力項目
                    JISYFDW(87, OUTCNT) = If(j00132 >= 0, "0" & Math.Abs(Decimal.Parse(j00132)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00132)).ToString("000000000000")) '1203 J0013第2出力項目
                    JISYFDW(88, OUTCNT) = If(j00142 >= 0, "0" & Math.Abs(Decimal.Parse(j00142)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00142)).ToString("000000000000")) '1204 J0014第2出力項目
                    JISYFDW(89, OUTCNT) = If(j00152 >= 0, "0" & Math.Abs(Decimal.Parse(j00152)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00152)).ToString("000000000000")) '1205 J0015第2出力項目
                    ' J0017 from the breakdown rows gets the same ×100000 scaling as field 82.
                    JISYFDW(90, OUTCNT) = If(j00172 >= 0, "0" & Math.Abs(Decimal.Parse(j00172 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00172 * 100000)).ToString("000000000000")) '1207 J0017第2出力項目
                    JISYFDW(91, OUTCNT) = If(j00182 >= 0, "0" & Math.Abs(Decimal.Parse(j00182)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00182)).ToString("000000000000")) '1208 J0018第2出力項目
                    JISYFDW(92, OUTCNT) = If(j00192 >= 0, "0" & Math.Abs(Decimal.Parse(j00192)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00192)).ToString("000000000000")) '1209 J0019第2出力項目

                    ' The amount fields run in blocks of eight: 77 to 84 for the main row, 85 to
                    ' 92 for t1, 93 to 100 for t2, and so on, with 125 to 132 for t6.
                    JISYFDW(49, OUTCNT) = If(LenB(j00103) < 10, j00103 & New String(" ", 10 - LenB(j00103)), j00103) '301 J0001第3出力項目
                    JISYFDW(93, OUTCNT) = If(j00113 >= 0, "0" & Math.Abs(Decimal.Parse(j00113)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00113)).ToString("000000000000")) '1301 J0011第3出力項目
                    JISYFDW(94, OUTCNT) = If(j00123 >= 0, "0" & Math.Abs(Decimal.Parse(j00123)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00123)).ToString("000000000000")) '1302 J0012第3出力項目
                    JISYFDW(95, OUTCNT) = If(j00133 >= 0, "0" & Math.Abs(Decimal.Parse(j00133)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00133)).ToString("000000000000")) '1303 J0013第3出力項目
                    JISYFDW(96, OUTCNT) = If(j00143 >= 0, "0" & Math.Abs(Decimal.Parse(j00143)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00143)).ToString("000000000000")) '1304 J0014第3出力項目
                    JISYFDW(97, OUTCNT) = If(j00153 >= 0, "0" & Math.Abs(Decimal.Parse(j00153)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00153)).ToString("000000000000")) '1305 J0015第3出力項目
                    JISYFDW(98, OUTCNT) = If(j00173 >= 0, "0" & Math.Abs(Decimal.Parse(j00173 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00173 * 100000)).ToString("000000000000")) '1307 J0017第3出力項目
                    JISYFDW(99, OUTCNT) = If(j00183 >= 0, "0" & Math.Abs(Decimal.Parse(j00183)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00183)).ToString("000000000000")) '1308 J0018第3出力項目
                    JISYFDW(100, OUTCNT) = If(j00193 >= 0, "0" & Math.Abs(Decimal.Parse(j00193)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00193)).ToString("000000000000")) '1309 J0019第3出力項目

                    ' The t3 block starts at field 101.
                    JISYFDW(50, OUTCNT) = If(LenB(j00104) < 10, j00104 & New String(" ", 10 - LenB(j00104)), j00104) '401 J0001第4出力項目
                    JISYFDW(101, OUTCNT) = If(j00114 >= 0, "0" & Math.Abs(Decimal.Parse(j00114)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00114)).ToString("000000000000")) '1401 J0011第4出力項目
                    JISYFDW(102, OUTCNT) = If(j00124 >= 0, "0" & Math.Abs(Decimal.Parse(j00124)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00124)).ToString("000000000000")) '1402 J0012第4出力項目
                    JISYFDW(103, OUTCNT) = If(j00134 >= 0, "0" & Math.Abs(Decimal.Parse(j00134)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00134)).ToString("000000000000")) '1403 J0013第4出力項目
                    JISYFDW(104, OUTCNT) = If(j00144 >= 0, "0" & Math.Abs(Decimal.Parse(j00144)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00144)).ToString("000000000000")) '1404 J0014第4出力項目
                    ' For example, t3_J0015 goes to TBLGET(23), then to j00154, then to field 77 +
                    ' 8 × 3 + 4 = 105.
                    JISYFDW(105, OUTCNT) = If(j00154 >= 0, "0" & Math.Abs(Decimal.Parse(j00154)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00154)).ToString("000000000000")) '1405 J0015第4出力項目
                    JISYFDW(106, OUTCNT) = If(j00174 >= 0, "0" & Math.Abs(Decimal.Parse(j00174 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00174 * 100000)).ToString("000000000000")) '1407 J0017第4出力項目
                    JISYFDW(107, OUTCNT) = If(j00184 >= 0, "0" & Math.Abs(Decimal.Parse(j00184)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00184)).ToString("000000000000")) '1408 J0018第4出力項目
                    JISYFDW(108, OUTCNT) = If(j00194 >= 0, "0" & Math.Abs(Decimal.Parse(j00194)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00194)).ToString("000000000000")) '1409 J0019第4出力項目

                    ' The t4 block covers fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(j00105) < 10, j00105 & New String(" ", 10 - LenB(j00105)), j00105) '501 J0001第5出力項目
                    JISYFDW(109, OUTCNT) = If(j00115 >= 0, "0" & Math.Abs(Decimal.Parse(j00115)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00115)).ToString("000000000000")) '1501 J0011第5出力項目
                    JISYFDW(110, OUTCNT) = If(j00125 >= 0, "0" & Math.Abs(Decimal.Parse(j00125)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00125)).ToString("000000000000")) '1502 J0012第5出力項目
                    JISYFDW(111, OUTCNT) = If(j00135 >= 0, "0" & Math.Abs(Decimal.Parse(j00135)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00135)).ToString("000000000000")) '1503 J0013第5出力項目
                    JISYFDW(112, OUTCNT) = If(j00145 >= 0, "0" & Math.Abs(Decimal.Parse(j00145)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00145)).ToString("000000000000")) '1504 J0014第5出力項目
                    JISYFDW(113, OUTCNT) = If(j00155 >= 0, "0" & Math.Abs(Decimal.Parse(j00155)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00155)).ToString("000000000000")) '1505 J0015第5出力項目
                    JISYFDW(114, OUTCNT) = If(j00175 >= 0, "0" & Math.Abs(Decimal.Parse(j00175 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00175 * 100000)).ToString("000000000000")) '1507 J0017第5出力項目
                    JISYFDW(115, OUTCNT) = If(j00185 >= 0, "0" & Math.Abs(Decimal.Parse(j00185)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00185)).ToString("000000000000")) '1508 J0018第5出力項目
                    JISYFDW(116, OUTCNT) = If(j00195 >= 0, "0" & Math.Abs(Decimal.Parse(j00195)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00195)).ToString("000000000000")) '1509 J0019第5出力項目

                    ' The t5 block covers fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(j00106) < 10, j00106 & New String(" ", 10 - LenB(j00106)), j00106) '601 J0001第6出力項目
                    JISYFDW(117, OUTCNT) = If(j00116 >= 0, "0" & Math.Abs(Decimal.Parse(j00116)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00116)).ToString("000000000000")) '1601 J0011第6出力項目
                    JISYFDW(118, OUTCNT) = If(j00126 >= 0, "0" & Math.Abs(Decimal.Parse(j00126)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00126)).ToString("000000000000")) '1602 J0012第6出力項目
                    JISYFDW(119, OUTCNT) = If(j00136 >= 0, "0" & Math.Abs(Decimal.Parse(j00136)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00136)).ToString("000000000000")) '1603 J0013第6出力項目
                    JISYFDW(120, OUTCNT) = If(j00146 >= 0, "0" & Math.Abs(Decimal.Parse(j00146)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00146)).ToString("000000000000")) '1604 J0014第6出力項目
                    JISYFDW(121, OUTCNT) = If(j00156 >= 0, "0" & Math.Abs(Decimal.Parse(j00156)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00156)).ToString("000000000000")) '1605 J0015第6出力項目
                    JISYFDW(122, OUTCNT) = If(j00176 >= 0, "0" & Math.Abs(Decimal.Parse(j00176 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00176 * 100000)).ToString("000000000000")) '1607 J0017第6出力項目
                    JISYFDW(123, OUTCNT) = If(j00186 >= 0, "0" & Math.Abs(Decimal.Parse(j00186)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00186)).ToString("000000000000")) '1608 J0018第6出力項目
                    JISYFDW(124, OUTCNT) = If(j00196 >= 0, "0" & Math.Abs(Decimal.Parse(j00196)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00196)).ToString("000000000000")) '1609 J0019第6出力項目

                    ' The t6 block covers fields 125 to 132, the highest field this method writes
                    ' out of the 0 to 200 range.
                    JISYFDW(53, OUTCNT) = If(LenB(j00107) < 10, j00107 & New String(" ", 10 - LenB(j00107)), j00107) '701 J0001第7出力項目
                    JISYFDW(125, OUTCNT) = If(j00117 >= 0, "0" & Math.Abs(Decimal.Parse(j00117)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00117)).ToString("000000000000")) '1701 J0011第7出力項目
                    JISYFDW(126, OUTCNT) = If(j00127 >= 0, "0" & Math.Abs(Decimal.Parse(j00127)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00127)).ToString("000000000000")) '1702 J0012第7出力項目
                    JISYFDW(127, OUTCNT) = If(j00137 >= 0, "0" & Math.Abs(Decimal.Parse(j00137)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00137)).ToString("000000000000")) '1703 J0013第7出力項目
                    JISYFDW(128, OUTCNT) = If(j00147 >= 0, "0" & Math.Abs(Decimal.Parse(j00147)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00147)).ToString("000000000000")) '1704 J0014第7出力項目
                    JISYFDW(129, OUTCNT) = If(j00157 >= 0, "0" & Math.Abs(Decimal.Parse(j00157)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00157)).ToString("000000000000")) '1705 J0015第7出力項目
                    JISYFDW(130, OUTCNT) = If(j00177 >= 0, "0" & Math.Abs(Decimal.Parse(j00177 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00177 * 100000)).ToString("000000000000")) '1707 J0017第7出力項目
                    JISYFDW(131, OUTCNT) = If(j00187 >= 0, "0" & Math.Abs(Decimal.Parse(j00187)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00187)).ToString("000000000000")) '1708 J0018第7出力項目
                    ' The record for this main row is complete here. The loop then moves Rs to the
                    ' next DIV 31 row.
                    JISYFDW(132, OUTCNT) = If(j00197 >= 0, "0" & Math.Abs(Decimal.Parse(j00197)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j00197)).ToString("000000000000")) '1709 J0019第7出力項目

                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message gets the
            ' method name as a prefix. Records appended before the failure stay in JISYFDW, and
            ' OUTCNT keeps its raised value.
            Throw New Exception("DJOY08021FZ05 " & ex.Message, ex)

        Finally
            ' The last breakdown reader is disposed before the main reader. This runs on success
            ' and on failure.
            If Rs2 IsNot Nothing Then Rs2.Dispose()
            ' The readers are disposed here.
            If Rs IsNot Nothing Then
                Rs.Dispose()
            End If
        End Try
        '-------------------------------------------------------------------------------
DJOY08021FZ05_EXIT:
        ' Reached only when the Try block finishes without an exception, including the case where
        ' no row matched.
        DJOY08021FZ05 = True
    End Function

    ''' <summary>
    ''' Parses the trimmed text as a signed integer with the invariant culture and writes it back in
    ''' invariant form. This way only digits and an optional leading sign reach the SQL. "  007"
    ''' gives "7", "-5" stays "-5", and "+3" gives "3".
    ''' </summary>
    Private Shared Function SqlNumber6(ByVal value As String) As String
        ' NumberStyles.AllowLeadingSign allows no inner spaces, separators or decimal point. Empty
        ' text, "1,000" or "1.5" raise FormatException, values beyond the Long range raise
        ' OverflowException, and Nothing fails at Trim.
        Return Long.Parse(value.Trim(), System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
