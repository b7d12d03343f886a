' Collects yearly figures for one prefecture and a range of years, for one insurer or for all of
' them, and appends each result as a record of fixed-width text fields to the shared
' two-dimensional JISYFDW array. An outer query picks the DIV 16 rows of JISY08F11C whose insurer
' exists in 保険者マスタ, has J_FPD = 1 in 報告マスタ and does not use codes 901 to 914. For each of those
' rows a second query fetches the six matching rows with DIV 17 to 22. Their ten values per row go
' into a staging array and then into six field groups. The class-level counter OUTCNT is advanced
' before each record is written and JISYFDW is grown to match, so records follow whatever earlier
' calls left there. Both readers come from dbj.ExecuteSql2 and are released in the Finally block.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports TALBETRA.modTotal
Imports TALBETRA.modFunction
Imports TALBETRA.modString
Imports TALBETRA.mdlFPD

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Builds one JISYFDW record per qualifying DIV 16 row whose NENDO falls between g開始年度 and
    ''' g終了年度 in prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ takes every insurer of that
    ''' prefecture, and any other value limits the query to the one insurer it names. The years are
    ''' compared as text in SQL, and the two codes go through Val. The method returns True when it
    ''' ends normally and throws on any failure.
    ''' </summary>
    Public Function DJOY07013F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' JISYFDReader1 walks the outer DIV 16 rows. JISYFDReader2 is replaced once per outer row
        ' and holds the six-way join for that row.
        Dim JISYFDReader1 As OdbcDataReader = Nothing
        Dim JISYFDReader2 As OdbcDataReader = Nothing
        Dim strMsg As String = ""
        Dim SQLSTRING As String = ""

        ' Selects the key columns NENDO, TCD and HCD plus J0001 and J0011 to J0019. The loop
        ' copies these straight into JISYFDW slots 47 and 77 to 85 of the record.
        strMsg = "Select "
        '審査年    , () 
        strMsg = strMsg & " tb1.NENDO As tb1_NENDO"
        '都道府県コード    com.県, () 
        strMsg = strMsg & ", tb1.TCD As tb1_TCD"
        '保険者コード    com.保険者, () 
        strMsg = strMsg & ", tb1.HCD As tb1_HCD"
        '医療費等の状況_볊従前_円    円, (0000000909999_09400_00_0000901_1_0) 
        strMsg = strMsg & ", tb1.J0001 As tb1_J0001"
        '医療費等の状況_볊従前_年    件, (0000000909999_09400_00_0000901_1_0) 
        strMsg = strMsg & ", tb1.J0011 As tb1_J0011"
        '医療費等の状況_삁始時後期高齢に移行する者_円    円, (0000000909999_09401_00_0000901_1_0) 
        strMsg = strMsg & ", tb1.J0012 As tb1_J0012"
        '医療費等の状況_삁始時後期高齢に移行する者_年    件, (0000000909999_09401_00_0000901_1_0) 
        strMsg = strMsg & ", tb1.J0013 As tb1_J0013"
        '医療費等の状況_される者_円    円, (0000000909999_09410_00_0000901_1_0) 
        strMsg = strMsg & ", tb1.J0014 As tb1_J0014"
        '医療費等の状況_される者_年    件, (0000000909999_09410_00_0000901_1_0) 
        strMsg = strMsg & ", tb1.J0015 As tb1_J0015"
        '医療費等の状況_兌従前_円    円, (0000000909999_09420_00_0000901_1_0) 
        strMsg = strMsg & ", tb1.J0016 As tb1_J0016"
        '医療費等の状況_兌従前_年    件, (0000000909999_09420_00_0000901_1_0) 
        strMsg = strMsg & ", tb1.J0017 As tb1_J0017"
        '医療費等の状況_兌増減_円    円, (0000000909999_09420_00_0000901_2_0) 
        strMsg = strMsg & ", tb1.J0018 As tb1_J0018"
        '医療費等の状況_兌増減_年    件, (0000000909999_09420_00_0000901_2_0) 
        strMsg = strMsg & ", tb1.J0019 As tb1_J0019"

        '審査年
        strMsg = strMsg & ", tb1.NENDO  As tb1_NENDO "
        '都道府県コード
        strMsg = strMsg & ", tb1.TCD  As tb1_TCD "
        '保険者コード
        strMsg = strMsg & ", tb1.HCD  As tb1_HCD "

        ' Both branches below share the year, prefecture, DIV, master-table and excluded-code
        ' conditions. They differ only in whether HCD is fixed.
        strMsg = strMsg & " from JISY08F11C As tb1 "
        ' Decides the insurer filter. An empty string means the query is not limited to one
        ' insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the SQL literals.
            ' TCD goes in as an unquoted number from Val, so "07" becomes 7 and an empty string
            ' becomes 0. A row passes only when 報告マスタ yields J_FPD = 1 for its TCD and HCD. If
            ' 報告マスタ has no such row, the subquery gives NULL, the comparison is not true and the
            ' row is dropped.
            strMsg = strMsg & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                            & "   and  " _
                            & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                            & " and  " _
                            & " tb1.DIV=16" _
                            & " and " _
                            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and  " _
                            & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                            & " and  " _
                            & " HCD=tb1.HCD)=1" _
                            & " and " _
                            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same conditions as above plus tb1.HCD fixed to Val of the insurer argument. For
            ' example "012" is written as 12, and text that does not start with digits is written
            ' as 0.
            strMsg = strMsg & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                            & "   and  " _
                            & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                            & "  and  " _
                            & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                            & "  and  " _
                            & " tb1.DIV=16" _
                            & " and " _
                            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and  " _
                            & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                            & " and  " _
                            & " HCD=tb1.HCD)=1" _
                            & " and " _
                            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' This False is replaced by the True at the end on a normal exit. On an error the Catch
        ' block rethrows, so a caller sees an exception rather than False.
        DJOY07013F04 = False
        Try
            '抽出
            JISYFDReader1 = dbj.ExecuteSql2(strMsg)

            ' With no matching rows nothing is appended, OUTCNT is left unchanged and the method
            ' still returns True.
            If JISYFDReader1.HasRows = True Then
                Do Until JISYFDReader1.Read = False
                    ' NENDO must convert to a date. A value CDate cannot parse raises an
                    ' exception, which the Catch block wraps.
                    Dim DtYear As Date = CDate(JISYFDReader1.Item("tb1_NENDO"))

                    SQLSTRING = ""
                    ' Reads the same ten columns from six aliases of JISY08F11C. The t1_ to t6_
                    ' prefixes are the names the copy step below looks up.
                    SQLSTRING = SQLSTRING & "SELECT " _
                        & "t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," _
                        & "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," _
                        & "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," _
                        & "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," _
                        & "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," _
                        & "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SQLSTRING = SQLSTRING & " FROM JISY08F11C As t1,JISY08F11C As t2,JISY08F11C As t3,JISY08F11C As t4,JISY08F11C As t5,JISY08F11C As t6"
                    ' Ties all six aliases to the same NENDO, TCD and HCD as the current outer
                    ' row. The year is written back as yyyy/MM/dd, so a NENDO that parses as the
                    ' first of April 2018 becomes '2018/04/01'. TCD and HCD are concatenated
                    ' unquoted from the outer reader.
                    SQLSTRING = SQLSTRING & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
                        & " t1.NENDO='" & DtYear.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & JISYFDReader1.Item("tb1_TCD") & " AND t1.HCD=" & JISYFDReader1.Item("tb1_HCD")
                    ' The DIV values are sent as SQL sums that the database evaluates. "01+16"
                    ' gives 17 and "06+16" gives 22, so t1 to t6 read DIV 17 to 22 in order.
                    ' Because this is an inner join, a row comes back only when all six DIV rows
                    ' exist for that year, prefecture and insurer.
                    SQLSTRING = SQLSTRING & " AND t1.DIV=" & "01" & "+" & "16" & " AND t2.DIV=" & "02" & "+" & "16" & " AND t3.DIV=" & "03" & "+" & "16" & " AND t4.DIV=" & "04" & "+" & "16" & " AND t5.DIV=" & "05" & "+" & "16" & " AND t6.DIV=" & "06" & "+" & "16"

                    ' Releases the reader from the previous outer row before the variable is
                    ' reused. The Finally block releases the last one.
                    If JISYFDReader2 IsNot Nothing Then JISYFDReader2.Dispose()
                    JISYFDReader2 = dbj.ExecuteSql2(SQLSTRING)

                    ' Bounds 0 to 60 give 61 slots, but only 0 to 59 are filled, ten per category.
                    ' A slot keeps its start value ("0" for the amounts) when its column is DBNull
                    ' or when the joined query returns no row.
                    Dim strJISYFD(60) As String
                    ' The list leaves out 0, 7, 10, 17, 20, 27, 30, 37, 40, 47, 50 and 57. Those
                    ' are the J0001 and J0017 positions of each group. Slots with those indices
                    ' start as Nothing rather than "0".
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        strJISYFD(k) = "0"
                    Next
                    ' When the six-way join finds nothing, every slot keeps its start value and the
                    ' assignments below still run.
                    If JISYFDReader2.HasRows = True AndAlso JISYFDReader2.Read() Then
                        '医療費等の状況
                        '前期
                        If Not IsDBNull(JISYFDReader2.Item("t1_J0001")) Then strJISYFD(0) = JISYFDReader2.Item("t1_J0001")
                        ' Only the first row of the join is read. The column order J0001, J0011,
                        ' J0012 … J0019 maps to offsets 0 to 9, so t1 fills slots 0 to 9.
                        If Not IsDBNull(JISYFDReader2.Item("t1_J0011")) Then strJISYFD(1) = JISYFDReader2.Item("t1_J0011")
                        If Not IsDBNull(JISYFDReader2.Item("t1_J0012")) Then strJISYFD(2) = JISYFDReader2.Item("t1_J0012")
                        If Not IsDBNull(JISYFDReader2.Item("t1_J0013")) Then strJISYFD(3) = JISYFDReader2.Item("t1_J0013")
                        If Not IsDBNull(JISYFDReader2.Item("t1_J0014")) Then strJISYFD(4) = JISYFDReader2.Item("t1_J0014")
                        If Not IsDBNull(JISYFDReader2.Item("t1_J0015")) Then strJISYFD(5) = JISYFDReader2.Item("t1_J0015")
                        If Not IsDBNull(JISYFDReader2.Item("t1_J0016")) Then strJISYFD(6) = JISYFDReader2.Item("t1_J0016")
                        If Not IsDBNull(JISYFDReader2.Item("t1_J0017")) Then strJISYFD(7) = JISYFDReader2.Item("t1_J0017")
                        If Not IsDBNull(JISYFDReader2.Item("t1_J0018")) Then strJISYFD(8) = JISYFDReader2.Item("t1_J0018")
                        If Not IsDBNull(JISYFDReader2.Item("t1_J0019")) Then strJISYFD(9) = JISYFDReader2.Item("t1_J0019")
                        '後期（旧老健）
                        If Not IsDBNull(JISYFDReader2.Item("t2_J0001")) Then strJISYFD(10) = JISYFDReader2.Item("t2_J0001")
                        ' Each later alias uses the same offsets from a base ten higher. t2 fills
                        ' 10 to 19, t3 fills 20 to 29, t4 fills 30 to 39, t5 fills 40 to 49 and t6
                        ' fills 50 to 59.
                        If Not IsDBNull(JISYFDReader2.Item("t2_J0011")) Then strJISYFD(11) = JISYFDReader2.Item("t2_J0011")
                        If Not IsDBNull(JISYFDReader2.Item("t2_J0012")) Then strJISYFD(12) = JISYFDReader2.Item("t2_J0012")
                        If Not IsDBNull(JISYFDReader2.Item("t2_J0013")) Then strJISYFD(13) = JISYFDReader2.Item("t2_J0013")
                        If Not IsDBNull(JISYFDReader2.Item("t2_J0014")) Then strJISYFD(14) = JISYFDReader2.Item("t2_J0014")
                        If Not IsDBNull(JISYFDReader2.Item("t2_J0015")) Then strJISYFD(15) = JISYFDReader2.Item("t2_J0015")
                        If Not IsDBNull(JISYFDReader2.Item("t2_J0016")) Then strJISYFD(16) = JISYFDReader2.Item("t2_J0016")
                        If Not IsDBNull(JISYFDReader2.Item("t2_J0017")) Then strJISYFD(17) = JISYFDReader2.Item("t2_J0017")
                        If Not IsDBNull(JISYFDReader2.Item("t2_J0018")) Then strJISYFD(18) = JISYFDReader2.Item("t2_J0018")
                        If Not IsDBNull(JISYFDReader2.Item("t2_J0019")) Then strJISYFD(19) = JISYFDReader2.Item("t2_J0019")
                        '介護（旧老健）
                        If Not IsDBNull(JISYFDReader2.Item("t3_J0001")) Then strJISYFD(20) = JISYFDReader2.Item("t3_J0001")
                        If Not IsDBNull(JISYFDReader2.Item("t3_J0011")) Then strJISYFD(21) = JISYFDReader2.Item("t3_J0011")
                        If Not IsDBNull(JISYFDReader2.Item("t3_J0012")) Then strJISYFD(22) = JISYFDReader2.Item("t3_J0012")
                        If Not IsDBNull(JISYFDReader2.Item("t3_J0013")) Then strJISYFD(23) = JISYFDReader2.Item("t3_J0013")
                        If Not IsDBNull(JISYFDReader2.Item("t3_J0014")) Then strJISYFD(24) = JISYFDReader2.Item("t3_J0014")
                        If Not IsDBNull(JISYFDReader2.Item("t3_J0015")) Then strJISYFD(25) = JISYFDReader2.Item("t3_J0015")
                        If Not IsDBNull(JISYFDReader2.Item("t3_J0016")) Then strJISYFD(26) = JISYFDReader2.Item("t3_J0016")
                        If Not IsDBNull(JISYFDReader2.Item("t3_J0017")) Then strJISYFD(27) = JISYFDReader2.Item("t3_J0017")
                        If Not IsDBNull(JISYFDReader2.Item("t3_J0018")) Then strJISYFD(28) = JISYFDReader2.Item("t3_J0018")
                        If Not IsDBNull(JISYFDReader2.Item("t3_J0019")) Then strJISYFD(29) = JISYFDReader2.Item("t3_J0019")
                        '生活習慣病（旧老健）
                        If Not IsDBNull(JISYFDReader2.Item("t4_J0001")) Then strJISYFD(30) = JISYFDReader2.Item("t4_J0001")
                        If Not IsDBNull(JISYFDReader2.Item("t4_J0011")) Then strJISYFD(31) = JISYFDReader2.Item("t4_J0011")
                        If Not IsDBNull(JISYFDReader2.Item("t4_J0012")) Then strJISYFD(32) = JISYFDReader2.Item("t4_J0012")
                        If Not IsDBNull(JISYFDReader2.Item("t4_J0013")) Then strJISYFD(33) = JISYFDReader2.Item("t4_J0013")
                        If Not IsDBNull(JISYFDReader2.Item("t4_J0014")) Then strJISYFD(34) = JISYFDReader2.Item("t4_J0014")
                        If Not IsDBNull(JISYFDReader2.Item("t4_J0015")) Then strJISYFD(35) = JISYFDReader2.Item("t4_J0015")
                        If Not IsDBNull(JISYFDReader2.Item("t4_J0016")) Then strJISYFD(36) = JISYFDReader2.Item("t4_J0016")
                        If Not IsDBNull(JISYFDReader2.Item("t4_J0017")) Then strJISYFD(37) = JISYFDReader2.Item("t4_J0017")
                        If Not IsDBNull(JISYFDReader2.Item("t4_J0018")) Then strJISYFD(38) = JISYFDReader2.Item("t4_J0018")
                        If Not IsDBNull(JISYFDReader2.Item("t4_J0019")) Then strJISYFD(39) = JISYFDReader2.Item("t4_J0019")
                        '歯科（旧老健）
                        If Not IsDBNull(JISYFDReader2.Item("t5_J0001")) Then strJISYFD(40) = JISYFDReader2.Item("t5_J0001")
                        If Not IsDBNull(JISYFDReader2.Item("t5_J0011")) Then strJISYFD(41) = JISYFDReader2.Item("t5_J0011")
                        If Not IsDBNull(JISYFDReader2.Item("t5_J0012")) Then strJISYFD(42) = JISYFDReader2.Item("t5_J0012")
                        If Not IsDBNull(JISYFDReader2.Item("t5_J0013")) Then strJISYFD(43) = JISYFDReader2.Item("t5_J0013")
                        If Not IsDBNull(JISYFDReader2.Item("t5_J0014")) Then strJISYFD(44) = JISYFDReader2.Item("t5_J0014")
                        If Not IsDBNull(JISYFDReader2.Item("t5_J0015")) Then strJISYFD(45) = JISYFDReader2.Item("t5_J0015")
                        If Not IsDBNull(JISYFDReader2.Item("t5_J0016")) Then strJISYFD(46) = JISYFDReader2.Item("t5_J0016")
                        If Not IsDBNull(JISYFDReader2.Item("t5_J0017")) Then strJISYFD(47) = JISYFDReader2.Item("t5_J0017")
                        If Not IsDBNull(JISYFDReader2.Item("t5_J0018")) Then strJISYFD(48) = JISYFDReader2.Item("t5_J0018")
                        If Not IsDBNull(JISYFDReader2.Item("t5_J0019")) Then strJISYFD(49) = JISYFDReader2.Item("t5_J0019")
                        '調剤（旧老健）
                        If Not IsDBNull(JISYFDReader2.Item("t6_J0001")) Then strJISYFD(50) = JISYFDReader2.Item("t6_J0001")
                        If Not IsDBNull(JISYFDReader2.Item("t6_J0011")) Then strJISYFD(51) = JISYFDReader2.Item("t6_J0011")
                        If Not IsDBNull(JISYFDReader2.Item("t6_J0012")) Then strJISYFD(52) = JISYFDReader2.Item("t6_J0012")
                        If Not IsDBNull(JISYFDReader2.Item("t6_J0013")) Then strJISYFD(53) = JISYFDReader2.Item("t6_J0013")
                        If Not IsDBNull(JISYFDReader2.Item("t6_J0014")) Then strJISYFD(54) = JISYFDReader2.Item("t6_J0014")
                        If Not IsDBNull(JISYFDReader2.Item("t6_J0015")) Then strJISYFD(55) = JISYFDReader2.Item("t6_J0015")
                        If Not IsDBNull(JISYFDReader2.Item("t6_J0016")) Then strJISYFD(56) = JISYFDReader2.Item("t6_J0016")
                        If Not IsDBNull(JISYFDReader2.Item("t6_J0017")) Then strJISYFD(57) = JISYFDReader2.Item("t6_J0017")
                        If Not IsDBNull(JISYFDReader2.Item("t6_J0018")) Then strJISYFD(58) = JISYFDReader2.Item("t6_J0018")
                        If Not IsDBNull(JISYFDReader2.Item("t6_J0019")) Then strJISYFD(59) = JISYFDReader2.Item("t6_J0019")

                    End If

                    ' Each name jh30F09A_c_nn holds slot (c − 1) × 10 + (nn − 1). For example,
                    ' jh30F09A_3_08 is slot 27, the J0017 value of t3. The _01 values feed the
                    ' padded text fields and the rest feed the signed numeric fields.
                    Dim jh30F09A_1_01 As String = strJISYFD(0)
                    Dim jh30F09A_2_01 As String = strJISYFD(10)
                    Dim jh30F09A_3_01 As String = strJISYFD(20)
                    Dim jh30F09A_4_01 As String = strJISYFD(30)
                    Dim jh30F09A_5_01 As String = strJISYFD(40)
                    Dim jh30F09A_6_01 As String = strJISYFD(50)
                    Dim jh30F09A_1_02 As String = strJISYFD(1)
                    Dim jh30F09A_2_02 As String = strJISYFD(11)
                    Dim jh30F09A_3_02 As String = strJISYFD(21)
                    Dim jh30F09A_4_02 As String = strJISYFD(31)
                    Dim jh30F09A_5_02 As String = strJISYFD(41)
                    Dim jh30F09A_6_02 As String = strJISYFD(51)
                    Dim jh30F09A_1_03 As String = strJISYFD(2)
                    Dim jh30F09A_2_03 As String = strJISYFD(12)
                    Dim jh30F09A_3_03 As String = strJISYFD(22)
                    Dim jh30F09A_4_03 As String = strJISYFD(32)
                    Dim jh30F09A_5_03 As String = strJISYFD(42)
                    Dim jh30F09A_6_03 As String = strJISYFD(52)
                    Dim jh30F09A_1_04 As String = strJISYFD(3)
                    Dim jh30F09A_2_04 As String = strJISYFD(13)
                    Dim jh30F09A_3_04 As String = strJISYFD(23)
                    Dim jh30F09A_4_04 As String = strJISYFD(33)
                    Dim jh30F09A_5_04 As String = strJISYFD(43)
                    Dim jh30F09A_6_04 As String = strJISYFD(53)
                    Dim jh30F09A_1_05 As String = strJISYFD(4)
                    Dim jh30F09A_2_05 As String = strJISYFD(14)
                    Dim jh30F09A_3_05 As String = strJISYFD(24)
                    Dim jh30F09A_4_05 As String = strJISYFD(34)
                    Dim jh30F09A_5_05 As String = strJISYFD(44)
                    Dim jh30F09A_6_05 As String = strJISYFD(54)
                    Dim jh30F09A_1_06 As String = strJISYFD(5)
                    Dim jh30F09A_2_06 As String = strJISYFD(15)
                    Dim jh30F09A_3_06 As String = strJISYFD(25)
                    Dim jh30F09A_4_06 As String = strJISYFD(35)
                    Dim jh30F09A_5_06 As String = strJISYFD(45)
                    Dim jh30F09A_6_06 As String = strJISYFD(55)
                    Dim jh30F09A_1_07 As String = strJISYFD(6)
                    Dim jh30F09A_2_07 As String = strJISYFD(16)
                    Dim jh30F09A_3_07 As String = strJISYFD(26)
                    Dim jh30F09A_4_07 As String = strJISYFD(36)
                    Dim jh30F09A_5_07 As String = strJISYFD(46)
                    Dim jh30F09A_6_07 As String = strJISYFD(56)
                    Dim jh30F09A_1_08 As String = strJISYFD(7)
                    Dim jh30F09A_2_08 As String = strJISYFD(17)
                    Dim jh30F09A_3_08 As String = strJISYFD(27)
                    Dim jh30F09A_4_08 As String = strJISYFD(37)
                    Dim jh30F09A_5_08 As String = strJISYFD(47)
                    Dim jh30F09A_6_08 As String = strJISYFD(57)
                    Dim jh30F09A_1_09 As String = strJISYFD(8)
                    Dim jh30F09A_2_09 As String = strJISYFD(18)
                    Dim jh30F09A_3_09 As String = strJISYFD(28)
                    Dim jh30F09A_4_09 As String = strJISYFD(38)
                    Dim jh30F09A_5_09 As String = strJISYFD(48)
                    Dim jh30F09A_6_09 As String = strJISYFD(58)
                    Dim jh30F09A_1_10 As String = strJISYFD(9)
                    Dim jh30F09A_2_10 As String = strJISYFD(19)
                    Dim jh30F09A_3_10 As String = strJISYFD(29)
                    Dim jh30F09A_4_10 As String = strJISYFD(39)
                    Dim jh30F09A_5_10 As String = strJISYFD(49)
                    Dim jh30F09A_6_10 As String = strJISYFD(59)

                    ' OUTCNT belongs to the class and is not reset here. Because it is incremented
                    ' before the write, the first record of a call lands one past the value left
                    ' by earlier calls.
                    OUTCNT += 1

                    ' Preserve lets only the last dimension change. The first bound stays 200,
                    ' which gives 201 fields per record, and earlier records are kept while the
                    ' new column is added.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Re-parses NENDO as text and keeps its two-digit year. A NENDO of 2018/04/01
                    ' gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(CStr(JISYFDReader1.Item("tb1_NENDO"))).ToString("yy")                   '1.集計年度
                    ' Zero-pads the numeric prefecture code to two digits, so 1 gives "01". The
                    ' next line pads HCD to three digits, so 5 gives "005". A wider number is
                    ' printed in full.
                    JISYFDW(1, OUTCNT) = (Val(JISYFDReader1.Item("tb1_TCD")).ToString("00"))                                '2.都道府県コード
                    JISYFDW(2, OUTCNT) = Val(JISYFDReader1.Item("tb1_HCD")).ToString("000")                                 '3.集計対象保険者コード
                    JISYFDW(3, OUTCNT) = CStr("04")                                                                  '4.帳票番号
                    ' The date of the run as six digits: two each for year, month and day.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")                                   '5.作成年月日
                    ' The filter passes HCD and TCD. Val turns an empty or non-numeric
                    ' lookup result into 0, which is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & JISYFDReader1.Item("tb1_HCD") & " and TCD=" & JISYFDReader1.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces, and fields 7 to 46 are not written by this method.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Pads the outer J0001 with spaces until LenB reaches 10. A value with LenB 7
                    ' gets three spaces. A value with LenB of 10 or more is kept whole and not
                    ' shortened.
                    JISYFDW(47, OUTCNT) = If(LenB(JISYFDReader1.Item("tb1_J0001")) < 10, JISYFDReader1.Item("tb1_J0001") & New String(" "c, 10 - LenB(JISYFDReader1.Item("tb1_J0001"))), JISYFDReader1.Item("tb1_J0001"))
                    ' Writes a sign character then the absolute value padded to twelve digits. For
                    ' example, 1234 becomes "0000000001234" and −56 becomes "-000000000056". The
                    ' format has no decimal point, so fractions are rounded, and numbers wider
                    ' than twelve digits print all their digits.
                    JISYFDW(77, OUTCNT) = If(JISYFDReader1.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(JISYFDReader1.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(JISYFDReader1.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(JISYFDReader1.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(JISYFDReader1.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(JISYFDReader1.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps up to five
                    ' decimal places as whole digits. For example, 1.25 becomes 125000, written as
                    ' "0000000125000".
                    JISYFDW(83, OUTCNT) = If(JISYFDReader1.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(JISYFDReader1.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(JISYFDReader1.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISYFDReader1.Item("tb1_J0019"))).ToString("000000000000"))


                    ' Group c (1 to 6) writes its padded text field to index 47 + c and its nine
                    ' numeric fields to 86 + 9 × (c − 1) through 94 + 9 × (c − 1). Group 1
                    ' therefore fills 48 and 86 to 94.
                    JISYFDW(48, OUTCNT) = If(LenB(jh30F09A_1_01) < 10, jh30F09A_1_01 & New String(" "c, 10 - LenB(jh30F09A_1_01)), jh30F09A_1_01) '医療費円
                    ' The staged value is a string, so the >= 0 test compares it as a number
                    ' through late binding. The "0" start value gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If(jh30F09A_1_02 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_1_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_1_02)).ToString("000000000000")) '医療費件
                    JISYFDW(87, OUTCNT) = If(jh30F09A_1_03 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_1_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_1_03)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者円
                    JISYFDW(88, OUTCNT) = If(jh30F09A_1_04 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_1_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_1_04)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者件
                    JISYFDW(89, OUTCNT) = If(jh30F09A_1_05 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_1_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_1_05)).ToString("000000000000")) '2.1.後期高齢の被保険者に移行した者円
                    JISYFDW(90, OUTCNT) = If(jh30F09A_1_06 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_1_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_1_06)).ToString("000000000000")) '2.2.後期高齢の被保険者に移行した者年
                    JISYFDW(91, OUTCNT) = If(jh30F09A_1_07 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_1_07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_1_07)).ToString("000000000000")) '3.該当者在籍月数円
                    ' The _08 value is the J0017 slot and gets the same ×100000 scaling as field
                    ' 83. For example, 0.5 becomes 50000.
                    JISYFDW(92, OUTCNT) = If(jh30F09A_1_08 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_1_08 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_1_08 * 100000)).ToString("000000000000")) '3.該当者在籍月数月円
                    JISYFDW(93, OUTCNT) = If(jh30F09A_1_09 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_1_09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_1_09)).ToString("000000000000")) '3.該当者在籍月数増減円
                    JISYFDW(94, OUTCNT) = If(jh30F09A_1_10 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_1_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_1_10)).ToString("000000000000")) '3.該当者在籍月数増減月円


                    ' Group 2, the t2 rows with DIV 18, fills field 49 and fields 95 to 103 in the
                    ' same pattern.
                    JISYFDW(49, OUTCNT) = If(LenB(jh30F09A_2_01) < 10, jh30F09A_2_01 & New String(" "c, 10 - LenB(jh30F09A_2_01)), jh30F09A_2_01) '医療費円
                    JISYFDW(95, OUTCNT) = If(jh30F09A_2_02 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_2_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_2_02)).ToString("000000000000")) '医療費件
                    JISYFDW(96, OUTCNT) = If(jh30F09A_2_03 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_2_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_2_03)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者円
                    JISYFDW(97, OUTCNT) = If(jh30F09A_2_04 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_2_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_2_04)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者件
                    JISYFDW(98, OUTCNT) = If(jh30F09A_2_05 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_2_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_2_05)).ToString("000000000000")) '2.1.後期高齢の被保険者に移行した者円
                    JISYFDW(99, OUTCNT) = If(jh30F09A_2_06 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_2_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_2_06)).ToString("000000000000")) '2.2.後期高齢の被保険者に移行した者年
                    JISYFDW(100, OUTCNT) = If(jh30F09A_2_07 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_2_07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_2_07)).ToString("000000000000")) '3.該当者在籍月数円
                    JISYFDW(101, OUTCNT) = If(jh30F09A_2_08 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_2_08 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_2_08 * 100000)).ToString("000000000000")) '3.該当者在籍月数月円
                    JISYFDW(102, OUTCNT) = If(jh30F09A_2_09 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_2_09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_2_09)).ToString("000000000000")) '3.該当者在籍月数増減円
                    JISYFDW(103, OUTCNT) = If(jh30F09A_2_10 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_2_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_2_10)).ToString("000000000000")) '3.該当者在籍月数増減月円

                    ' Group 3, the t3 rows with DIV 19, fills field 50 and fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(jh30F09A_3_01) < 10, jh30F09A_3_01 & New String(" "c, 10 - LenB(jh30F09A_3_01)), jh30F09A_3_01) '医療費円
                    JISYFDW(104, OUTCNT) = If(jh30F09A_3_02 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_3_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_3_02)).ToString("000000000000")) '医療費件
                    JISYFDW(105, OUTCNT) = If(jh30F09A_3_03 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_3_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_3_03)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者円
                    JISYFDW(106, OUTCNT) = If(jh30F09A_3_04 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_3_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_3_04)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者件
                    JISYFDW(107, OUTCNT) = If(jh30F09A_3_05 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_3_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_3_05)).ToString("000000000000")) '2.1.後期高齢の被保険者に移行した者円
                    JISYFDW(108, OUTCNT) = If(jh30F09A_3_06 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_3_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_3_06)).ToString("000000000000")) '2.2.後期高齢の被保険者に移行した者年
                    JISYFDW(109, OUTCNT) = If(jh30F09A_3_07 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_3_07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_3_07)).ToString("000000000000")) '3.該当者在籍月数円
                    JISYFDW(110, OUTCNT) = If(jh30F09A_3_08 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_3_08 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_3_08 * 100000)).ToString("000000000000")) '3.該当者在籍月数月円
                    JISYFDW(111, OUTCNT) = If(jh30F09A_3_09 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_3_09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_3_09)).ToString("000000000000")) '3.該当者在籍月数増減円
                    JISYFDW(112, OUTCNT) = If(jh30F09A_3_10 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_3_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_3_10)).ToString("000000000000")) '3.該当者在籍月数増減月円

                    ' Group 4, the t4 rows with DIV 20, fills field 51 and fields 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(jh30F09A_4_01) < 10, jh30F09A_4_01 & New String(" "c, 10 - LenB(jh30F09A_4_01)), jh30F09A_4_01) '医療費円
                    JISYFDW(113, OUTCNT) = If(jh30F09A_4_02 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_4_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_4_02)).ToString("000000000000")) '医療費件
                    JISYFDW(114, OUTCNT) = If(jh30F09A_4_03 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_4_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_4_03)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者円
                    JISYFDW(115, OUTCNT) = If(jh30F09A_4_04 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_4_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_4_04)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者件
                    JISYFDW(116, OUTCNT) = If(jh30F09A_4_05 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_4_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_4_05)).ToString("000000000000")) '2.1.後期高齢の被保険者に移行した者円
                    JISYFDW(117, OUTCNT) = If(jh30F09A_4_06 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_4_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_4_06)).ToString("000000000000")) '2.2.後期高齢の被保険者に移行した者年
                    JISYFDW(118, OUTCNT) = If(jh30F09A_4_07 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_4_07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_4_07)).ToString("000000000000")) '3.該当者在籍月数円
                    JISYFDW(119, OUTCNT) = If(jh30F09A_4_08 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_4_08 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_4_08 * 100000)).ToString("000000000000")) '3.該当者在籍月数月円
                    JISYFDW(120, OUTCNT) = If(jh30F09A_4_09 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_4_09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_4_09)).ToString("000000000000")) '3.該当者在籍月数増減円
                    JISYFDW(121, OUTCNT) = If(jh30F09A_4_10 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_4_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_4_10)).ToString("000000000000")) '3.該当者在籍月数増減月円

                    ' Group 5, the t5 rows with DIV 21, fills field 52 and fields 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(jh30F09A_5_01) < 10, jh30F09A_5_01 & New String(" "c, 10 - LenB(jh30F09A_5_01)), jh30F09A_5_01) '医療費円
                    JISYFDW(122, OUTCNT) = If(jh30F09A_5_02 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_5_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_5_02)).ToString("000000000000")) '医療費件
                    JISYFDW(123, OUTCNT) = If(jh30F09A_5_03 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_5_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_5_03)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者円
                    JISYFDW(124, OUTCNT) = If(jh30F09A_5_04 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_5_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_5_04)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者件
                    JISYFDW(125, OUTCNT) = If(jh30F09A_5_05 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_5_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_5_05)).ToString("000000000000")) '2.1.後期高齢の被保険者に移行した者円
                    JISYFDW(126, OUTCNT) = If(jh30F09A_5_06 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_5_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_5_06)).ToString("000000000000")) '2.2.後期高齢の被保険者に移行した者年
                    JISYFDW(127, OUTCNT) = If(jh30F09A_5_07 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_5_07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_5_07)).ToString("000000000000")) '3.該当者在籍月数円
                    JISYFDW(128, OUTCNT) = If(jh30F09A_5_08 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_5_08 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_5_08 * 100000)).ToString("000000000000")) '3.該当者在籍月数月円
                    JISYFDW(129, OUTCNT) = If(jh30F09A_5_09 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_5_09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_5_09)).ToString("000000000000")) '3.該当者在籍月数増減円
                    JISYFDW(130, OUTCNT) = If(jh30F09A_5_10 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_5_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_5_10)).ToString("000000000000")) '3.該当者在籍月数増減月円


                    ' Group 6, the t6 rows with DIV 22, fills field 53 and fields 131 to 139. This
                    ' method does not write fields 54 to 76 or 140 to 200 of the record.
                    JISYFDW(53, OUTCNT) = If(LenB(jh30F09A_6_01) < 10, jh30F09A_6_01 & New String(" "c, 10 - LenB(jh30F09A_6_01)), jh30F09A_6_01) '医療費円
                    JISYFDW(131, OUTCNT) = If(jh30F09A_6_02 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_6_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_6_02)).ToString("000000000000")) '医療費件
                    JISYFDW(132, OUTCNT) = If(jh30F09A_6_03 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_6_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_6_03)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者円
                    JISYFDW(133, OUTCNT) = If(jh30F09A_6_04 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_6_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_6_04)).ToString("000000000000")) '1.該当者のうち期首時点で後期高齢に移行する者件
                    JISYFDW(134, OUTCNT) = If(jh30F09A_6_05 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_6_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_6_05)).ToString("000000000000")) '2.1.後期高齢の被保険者に移行した者円
                    JISYFDW(135, OUTCNT) = If(jh30F09A_6_06 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_6_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_6_06)).ToString("000000000000")) '2.2.後期高齢の被保険者に移行した者年
                    JISYFDW(136, OUTCNT) = If(jh30F09A_6_07 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_6_07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_6_07)).ToString("000000000000")) '3.該当者在籍月数円
                    JISYFDW(137, OUTCNT) = If(jh30F09A_6_08 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_6_08 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_6_08 * 100000)).ToString("000000000000")) '3.該当者在籍月数月円
                    JISYFDW(138, OUTCNT) = If(jh30F09A_6_09 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_6_09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_6_09)).ToString("000000000000")) '3.該当者在籍月数増減円
                    JISYFDW(139, OUTCNT) = If(jh30F09A_6_10 >= 0, "0" & Math.Abs(Decimal.Parse(jh30F09A_6_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jh30F09A_6_10)).ToString("000000000000")) '3.該当者在籍月数増減月円

                Loop
            End If

        Catch ex As Exception
            ' Prefixes the message with the method name so the caller can see where it failed. The
            ' original exception is kept as the inner exception.
            Throw New Exception("DJOY07013F04 " & ex.Message, ex)
        Finally
            ' Runs on both normal and failing exits, so each reader still open at that point is
            ' disposed.
            If JISYFDReader2 IsNot Nothing Then JISYFDReader2.Dispose()

            If Not (JISYFDReader1 Is Nothing) Then
                JISYFDReader1.Dispose()
            End If

        End Try
        ' Reached only when the Try block finishes without an exception, including the case where
        ' the outer query returns no rows.
        DJOY07013F04 = True
    End Function

End Class
