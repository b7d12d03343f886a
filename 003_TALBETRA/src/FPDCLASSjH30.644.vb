' Builds fixed-width output records from table JISY08F31D for one prefecture over a range of
' years, optionally narrowed to one insurer. A first query selects the DIV 28 rows that pass the
' master-table filters. For each of those rows, a second query fetches the rows with the same
' NENDO, TCD and HCD for DIV 29 to 34 and copies their nine columns into a string buffer. Each
' pass appends one record to the class-level two-dimensional array JISYFDW at the position given
' by the counter OUTCNT, so the filled array and the counter are the real output. Option Strict
' Off is what lets the reader values and strings below be compared with numbers and multiplied by
' them without explicit conversions.
Option Strict Off
Imports System
Imports System.Web
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Linq


Partial Public Class FPDCLASSjH30
    Inherits FPDCLASS
    ''' <summary>
    ''' The two year strings bound a BETWEEN on NENDO, so they must sort the way the column does.
    ''' The prefecture code is required. An empty insurer code selects every insurer of the
    ''' prefecture except HCD 901 to 914, while a non-empty one restricts the query to that single
    ''' HCD. Records are appended to JISYFDW, and the method returns True once the loop finishes;
    ''' any failure is rethrown instead.
    ''' </summary>
    Public Function DJOY07034F07(ByVal g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' objReader1 walks the DIV 28 rows, and objReader2 is replaced for each of them by the
        ' result of the six-way join.
        Dim objReader1 As OdbcDataReader = Nothing
        Dim objReader2 As OdbcDataReader = Nothing
        Dim sql_cmd1 As String = ""
        Dim sql_cmd2 As String = ""

        '**************************************
        '変数定義
        '**************************************


        '年月（西暦）
        '地方公共団体コード
        '保険者コード
        '処理コード
        '処理日付
        '保険者区分
        '以降　データ


        '***************
        sql_cmd1 = "Select "
        ' These are the key columns and the nine data columns of the DIV 28 row; they feed header
        ' fields 0 to 2, text field 47 and amount fields 77 to 84.
        sql_cmd1 = sql_cmd1 + " tb1.NENDO As tb1_NENDO"
        sql_cmd1 = sql_cmd1 + ", tb1.TCD As tb1_TCD"
        sql_cmd1 = sql_cmd1 + ", tb1.HCD As tb1_HCD"
        sql_cmd1 = sql_cmd1 + ", tb1.J0001 As tb1_J0001"
        sql_cmd1 = sql_cmd1 + ", tb1.J0011 As tb1_J0011"
        sql_cmd1 = sql_cmd1 + ", tb1.J0012 As tb1_J0012"
        sql_cmd1 = sql_cmd1 + ", tb1.J0013 As tb1_J0013"
        sql_cmd1 = sql_cmd1 + ", tb1.J0014 As tb1_J0014"
        sql_cmd1 = sql_cmd1 + ", tb1.J0015 As tb1_J0015"
        sql_cmd1 = sql_cmd1 + ", tb1.J0017 As tb1_J0017"
        sql_cmd1 = sql_cmd1 + ", tb1.J0018 As tb1_J0018"
        sql_cmd1 = sql_cmd1 + ", tb1.J0019 As tb1_J0019"

        sql_cmd1 = sql_cmd1 + ", tb1.NENDO  As tb1_NENDO "
        sql_cmd1 = sql_cmd1 + ", tb1.TCD  As tb1_TCD "
        sql_cmd1 = sql_cmd1 + ", tb1.HCD  As tb1_HCD "



        ' The first query reads a single table; the master tables appear only inside the WHERE
        ' clause below.
        sql_cmd1 = sql_cmd1 + " from JISY08F31D As tb1 "


        ' The two branches differ only in the HCD equality, so any change to the other conditions
        ' has to be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sql_cmd1 = sql_cmd1 + " where  " +
                "tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'   and   " +
                        "tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString + "  and   " +
                        "tb1.DIV=28 and   " +
                        "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " +
                        " tb1.HCD and TCD=tb1.TCD)  and   " +
                        "(select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" +
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Val turns the codes into numbers before they enter the SQL, so "07" becomes
            ' "tb1.TCD=7" and text that is not a number becomes 0. Single quotes in the year
            ' strings are doubled so that they stay inside the quoted literal.
            sql_cmd1 = sql_cmd1 + " where  " +
                "tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'   and   " +
                        "tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString + "   and   " +
                        "tb1.HCD=" + Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString + "   and   " +
                        "tb1.DIV=28 and   " +
                        "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " +
                        " tb1.HCD and TCD=tb1.TCD)  and   " +
                        "(select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" +
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' This is the default result. Because the Catch rethrows, the assignment to True after the
        ' Try is the value a caller actually receives.
        DJOY07034F07 = False
        Try
            ' If the query finds no rows, HasRows is false, the loop is skipped, OUTCNT and
            ' JISYFDW stay as they were, and the method still returns True.
            objReader1 = dbj.ExecuteSql2(sql_cmd1)
            If objReader1.HasRows Then
                While objReader1.Read
                    '年度ごとに項目を探す
                    Dim s年度 As Date = CType(objReader1("tb1_NENDO"), Date)
                    ' The join text is rebuilt for each row, because it embeds that row's NENDO,
                    ' TCD and HCD.
                    sql_cmd2 = ""
                    ' The nine columns are selected from each of the six aliases t1 to t6. That
                    ' gives 54 aliased columns, which are copied in this order into strDATA 0 to
                    ' 53.
                    sql_cmd2 = sql_cmd2 + "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,"
                    sql_cmd2 = sql_cmd2 + "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,"
                    sql_cmd2 = sql_cmd2 + "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,"
                    sql_cmd2 = sql_cmd2 + "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,"
                    sql_cmd2 = sql_cmd2 + "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,"
                    sql_cmd2 = sql_cmd2 + "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The same table is joined to itself six times, once for each DIV value, so
                    ' that all six rows arrive as a single result row.
                    sql_cmd2 = sql_cmd2 + " FROM JISY08F31D As t1,JISY08F31D As t2,JISY08F31D As t3,JISY08F31D As t4,JISY08F31D As t5,JISY08F31D As t6"

                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current row. TCD and HCD are concatenated unquoted, straight from the first
                    ' reader.
                    sql_cmd2 = sql_cmd2 + " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" + s年度.ToString("yyyy/MM/dd") + "' AND t1.TCD=" & objReader1("tb1_TCD") & " AND t1.HCD=" & objReader1("tb1_HCD")
                    ' The database evaluates 01+28 to 29, and so on, so t1 to t6 stand for the DIV
                    ' 29 to DIV 34 rows. These are inner joins: if any one of the six rows is
                    ' missing, the query returns no row at all.
                    sql_cmd2 = sql_cmd2 + " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"
                    ' Disposes the reader from the previous pass before the reference is replaced.
                    ' The Finally block disposes the one left from the last pass.
                    If objReader2 IsNot Nothing Then objReader2.Dispose()
                    objReader2 = dbj.ExecuteSql2(sql_cmd2)
                    ' This gives 55 slots, 0 to 54, grouped nine per DIV value: group n (0 to 5)
                    ' starts at 9n and holds J0001, J0011 to J0015 and J0017 to J0019 in that
                    ' order. Slot 54 is never used.
                    Dim strDATA(54) As String
                    ' These are offsets 1 to 5, 7 and 8 of each nine-slot group, so those amounts
                    ' read as zero when the join returns nothing. Offsets 0 and 6 of each group
                    ' are not in the list.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        strDATA(k) = "0"
                    Next
                    ' AndAlso keeps Read from being called on an empty result. Only the first
                    ' joined row is used.
                    If objReader2.HasRows AndAlso objReader2.Read() Then
                        ' A NULL column is skipped, so its slot keeps the value set above.
                        ' Non-null values are converted implicitly to String on assignment.
                        If Not IsDBNull(objReader2("t1_J0001")) Then
                            strDATA(0) = objReader2("t1_J0001")
                        End If
                        If Not IsDBNull(objReader2("t1_J0011")) Then
                            strDATA(1) = objReader2("t1_J0011")
                        End If
                        If Not IsDBNull(objReader2("t1_J0012")) Then
                            strDATA(2) = objReader2("t1_J0012")
                        End If
                        If Not IsDBNull(objReader2("t1_J0013")) Then
                            strDATA(3) = objReader2("t1_J0013")
                        End If
                        If Not IsDBNull(objReader2("t1_J0014")) Then
                            strDATA(4) = objReader2("t1_J0014")
                        End If
                        If Not IsDBNull(objReader2("t1_J0015")) Then
                            strDATA(5) = objReader2("t1_J0015")
                        End If
                        If Not IsDBNull(objReader2("t1_J0017")) Then
                            strDATA(6) = objReader2("t1_J0017")
                        End If
                        If Not IsDBNull(objReader2("t1_J0018")) Then
                            strDATA(7) = objReader2("t1_J0018")
                        End If
                        If Not IsDBNull(objReader2("t1_J0019")) Then
                            strDATA(8) = objReader2("t1_J0019")
                        End If

                        ' The t2 values (DIV 30) fill slots 9 to 17, in the same column order as
                        ' t1.
                        If Not IsDBNull(objReader2("t2_J0001")) Then
                            strDATA(9) = objReader2("t2_J0001")
                        End If
                        If Not IsDBNull(objReader2("t2_J0011")) Then
                            strDATA(10) = objReader2("t2_J0011")
                        End If
                        If Not IsDBNull(objReader2("t2_J0012")) Then
                            strDATA(11) = objReader2("t2_J0012")
                        End If
                        If Not IsDBNull(objReader2("t2_J0013")) Then
                            strDATA(12) = objReader2("t2_J0013")
                        End If
                        If Not IsDBNull(objReader2("t2_J0014")) Then
                            strDATA(13) = objReader2("t2_J0014")
                        End If
                        If Not IsDBNull(objReader2("t2_J0015")) Then
                            strDATA(14) = objReader2("t2_J0015")
                        End If
                        If Not IsDBNull(objReader2("t2_J0017")) Then
                            strDATA(15) = objReader2("t2_J0017")
                        End If
                        If Not IsDBNull(objReader2("t2_J0018")) Then
                            strDATA(16) = objReader2("t2_J0018")
                        End If
                        If Not IsDBNull(objReader2("t2_J0019")) Then
                            strDATA(17) = objReader2("t2_J0019")
                        End If

                        ' The t3 values (DIV 31) fill slots 18 to 26.
                        If Not IsDBNull(objReader2("t3_J0001")) Then
                            strDATA(18) = objReader2("t3_J0001")
                        End If
                        If Not IsDBNull(objReader2("t3_J0011")) Then
                            strDATA(19) = objReader2("t3_J0011")
                        End If
                        If Not IsDBNull(objReader2("t3_J0012")) Then
                            strDATA(20) = objReader2("t3_J0012")
                        End If
                        If Not IsDBNull(objReader2("t3_J0013")) Then
                            strDATA(21) = objReader2("t3_J0013")
                        End If
                        If Not IsDBNull(objReader2("t3_J0014")) Then
                            strDATA(22) = objReader2("t3_J0014")
                        End If
                        If Not IsDBNull(objReader2("t3_J0015")) Then
                            strDATA(23) = objReader2("t3_J0015")
                        End If
                        If Not IsDBNull(objReader2("t3_J0017")) Then
                            strDATA(24) = objReader2("t3_J0017")
                        End If
                        If Not IsDBNull(objReader2("t3_J0018")) Then
                            strDATA(25) = objReader2("t3_J0018")
                        End If
                        If Not IsDBNull(objReader2("t3_J0019")) Then
                            strDATA(26) = objReader2("t3_J0019")
                        End If

                        ' The t4 values (DIV 32) fill slots 27 to 35.
                        If Not IsDBNull(objReader2("t4_J0001")) Then
                            strDATA(27) = objReader2("t4_J0001")
                        End If
                        If Not IsDBNull(objReader2("t4_J0011")) Then
                            strDATA(28) = objReader2("t4_J0011")
                        End If
                        If Not IsDBNull(objReader2("t4_J0012")) Then
                            strDATA(29) = objReader2("t4_J0012")
                        End If
                        If Not IsDBNull(objReader2("t4_J0013")) Then
                            strDATA(30) = objReader2("t4_J0013")
                        End If
                        If Not IsDBNull(objReader2("t4_J0014")) Then
                            strDATA(31) = objReader2("t4_J0014")
                        End If
                        If Not IsDBNull(objReader2("t4_J0015")) Then
                            strDATA(32) = objReader2("t4_J0015")
                        End If
                        If Not IsDBNull(objReader2("t4_J0017")) Then
                            strDATA(33) = objReader2("t4_J0017")
                        End If
                        If Not IsDBNull(objReader2("t4_J0018")) Then
                            strDATA(34) = objReader2("t4_J0018")
                        End If
                        If Not IsDBNull(objReader2("t4_J0019")) Then
                            strDATA(35) = objReader2("t4_J0019")
                        End If

                        ' The t5 values (DIV 33) fill slots 36 to 44.
                        If Not IsDBNull(objReader2("t5_J0001")) Then
                            strDATA(36) = objReader2("t5_J0001")
                        End If
                        If Not IsDBNull(objReader2("t5_J0011")) Then
                            strDATA(37) = objReader2("t5_J0011")
                        End If
                        If Not IsDBNull(objReader2("t5_J0012")) Then
                            strDATA(38) = objReader2("t5_J0012")
                        End If
                        If Not IsDBNull(objReader2("t5_J0013")) Then
                            strDATA(39) = objReader2("t5_J0013")
                        End If
                        If Not IsDBNull(objReader2("t5_J0014")) Then
                            strDATA(40) = objReader2("t5_J0014")
                        End If
                        If Not IsDBNull(objReader2("t5_J0015")) Then
                            strDATA(41) = objReader2("t5_J0015")
                        End If
                        If Not IsDBNull(objReader2("t5_J0017")) Then
                            strDATA(42) = objReader2("t5_J0017")
                        End If
                        If Not IsDBNull(objReader2("t5_J0018")) Then
                            strDATA(43) = objReader2("t5_J0018")
                        End If
                        If Not IsDBNull(objReader2("t5_J0019")) Then
                            strDATA(44) = objReader2("t5_J0019")
                        End If

                        ' The t6 values (DIV 34) fill slots 45 to 53.
                        If Not IsDBNull(objReader2("t6_J0001")) Then
                            strDATA(45) = objReader2("t6_J0001")
                        End If
                        If Not IsDBNull(objReader2("t6_J0011")) Then
                            strDATA(46) = objReader2("t6_J0011")
                        End If
                        If Not IsDBNull(objReader2("t6_J0012")) Then
                            strDATA(47) = objReader2("t6_J0012")
                        End If
                        If Not IsDBNull(objReader2("t6_J0013")) Then
                            strDATA(48) = objReader2("t6_J0013")
                        End If
                        If Not IsDBNull(objReader2("t6_J0014")) Then
                            strDATA(49) = objReader2("t6_J0014")
                        End If
                        If Not IsDBNull(objReader2("t6_J0015")) Then
                            strDATA(50) = objReader2("t6_J0015")
                        End If
                        If Not IsDBNull(objReader2("t6_J0017")) Then
                            strDATA(51) = objReader2("t6_J0017")
                        End If
                        If Not IsDBNull(objReader2("t6_J0018")) Then
                            strDATA(52) = objReader2("t6_J0018")
                        End If
                        If Not IsDBNull(objReader2("t6_J0019")) Then
                            strDATA(53) = objReader2("t6_J0019")
                        End If
                    End If

                    '集約
                    Dim sJ0001_30 As String = strDATA(0)
                    ' The suffixes _30 to _80 follow groups 0 to 5, which are DIV 29 to 34, so
                    ' column X of group n is read from strDATA(9n + offset).
                    Dim sJ0001_40 As String = strDATA(9)
                    Dim sJ0001_50 As String = strDATA(18)
                    Dim sJ0001_60 As String = strDATA(27)
                    Dim sJ0001_70 As String = strDATA(36)
                    Dim sJ0001_80 As String = strDATA(45)

                    ' J0011 is offset 1 in each group: slots 1, 10, 19, 28, 37 and 46.
                    Dim sJ0011_30 As String = strDATA(1)
                    Dim sJ0011_40 As String = strDATA(10)
                    Dim sJ0011_50 As String = strDATA(19)
                    Dim sJ0011_60 As String = strDATA(28)
                    Dim sJ0011_70 As String = strDATA(37)
                    Dim sJ0011_80 As String = strDATA(46)

                    Dim sJ0012_30 As String = strDATA(2)
                    Dim sJ0012_40 As String = strDATA(11)
                    Dim sJ0012_50 As String = strDATA(20)
                    Dim sJ0012_60 As String = strDATA(29)
                    Dim sJ0012_70 As String = strDATA(38)
                    Dim sJ0012_80 As String = strDATA(47)

                    Dim sJ0013_30 As String = strDATA(3)
                    Dim sJ0013_40 As String = strDATA(12)
                    Dim sJ0013_50 As String = strDATA(21)
                    Dim sJ0013_60 As String = strDATA(30)
                    Dim sJ0013_70 As String = strDATA(39)
                    Dim sJ0013_80 As String = strDATA(48)

                    Dim sJ0014_30 As String = strDATA(4)
                    Dim sJ0014_40 As String = strDATA(13)
                    Dim sJ0014_50 As String = strDATA(22)
                    Dim sJ0014_60 As String = strDATA(31)
                    Dim sJ0014_70 As String = strDATA(40)
                    Dim sJ0014_80 As String = strDATA(49)

                    Dim sJ0015_30 As String = strDATA(5)
                    Dim sJ0015_40 As String = strDATA(14)
                    Dim sJ0015_50 As String = strDATA(23)
                    Dim sJ0015_60 As String = strDATA(32)
                    Dim sJ0015_70 As String = strDATA(41)
                    Dim sJ0015_80 As String = strDATA(50)


                    ' J0017 is offset 6 in each group; it is the column that gets scaled by 100000
                    ' when written out.
                    Dim sJ0017_30 As String = strDATA(6)
                    Dim sJ0017_40 As String = strDATA(15)
                    Dim sJ0017_50 As String = strDATA(24)
                    Dim sJ0017_60 As String = strDATA(33)
                    Dim sJ0017_70 As String = strDATA(42)
                    Dim sJ0017_80 As String = strDATA(51)

                    Dim sJ0018_30 As String = strDATA(7)
                    Dim sJ0018_40 As String = strDATA(16)
                    Dim sJ0018_50 As String = strDATA(25)
                    Dim sJ0018_60 As String = strDATA(34)
                    Dim sJ0018_70 As String = strDATA(43)
                    Dim sJ0018_80 As String = strDATA(52)

                    Dim sJ0019_30 As String = strDATA(8)
                    Dim sJ0019_40 As String = strDATA(17)
                    Dim sJ0019_50 As String = strDATA(26)
                    Dim sJ0019_60 As String = strDATA(35)
                    Dim sJ0019_70 As String = strDATA(44)
                    Dim sJ0019_80 As String = strDATA(53)

                    ' The counter is advanced before the resize, so the new record lands in the
                    ' column that has just been added.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may grow only the last dimension. That is why the record
                    ' index is the second subscript, while the 201 field slots (0 to 200) stay
                    ' fixed. Each call copies the whole array.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The reader value is parsed again as a date and cut to a two-digit year; for
                    ' example, 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(objReader1("tb1_NENDO")).ToString("yy")
                    ' The prefecture code is zero-padded to two digits (5 becomes "05"), and on
                    ' the next line the insurer code is padded to three (42 becomes "042").
                    JISYFDW(1, OUTCNT) = Val(objReader1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(objReader1("tb1_HCD")).ToString("000")
                    ' Every record from this method carries the constant "07" in field 3.
                    JISYFDW(3, OUTCNT) = "07"
                    ' Field 4 is the run date, not a value from the data, so running the method
                    ' again on another day changes it.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer kind is looked up by HCD and TCD, as the EXISTS filter in the
                    ' first query also matches TCD. It is written with at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objReader1("tb1_HCD") & " and TCD=" & objReader1("tb1_TCD"))).ToString("0")
                    ' Field 6 is filled with exactly 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)     '予備


                    ' When LenB of the value is under 10, spaces are appended for the difference;
                    ' a LenB of 6, for example, gets 4 spaces. Longer values are written
                    ' unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(objReader1("tb1_J0001")) < 10, objReader1("tb1_J0001") & New String(" "c, (10 - LenB(objReader1("tb1_J0001")))), objReader1("tb1_J0001"))
                    ' Each amount becomes 13 characters: a sign position ("0" when the value is
                    ' zero or more, "-" otherwise) followed by the absolute value in 12 digits.
                    ' For example, 1234 gives "0000000001234" and -56 gives "-000000000056". The
                    ' format has no decimal places, so any fraction is rounded away.
                    JISYFDW(77, OUTCNT) = If(objReader1("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(objReader1("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objReader1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(objReader1("tb1_J0012") >= 0, "0" + Math.Abs(Decimal.Parse(objReader1("tb1_J0012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objReader1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(objReader1("tb1_J0013") >= 0, "0" + Math.Abs(Decimal.Parse(objReader1("tb1_J0013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objReader1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(objReader1("tb1_J0014") >= 0, "0" + Math.Abs(Decimal.Parse(objReader1("tb1_J0014"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objReader1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(objReader1("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(objReader1("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objReader1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before it is formatted, so 0.12345 is written
                    ' as "0000000012345". A value needing more than 12 digits after scaling would
                    ' widen the field.
                    JISYFDW(82, OUTCNT) = If(objReader1("tb1_J0017") >= 0, "0" + Math.Abs(Decimal.Parse(CType(objReader1("tb1_J0017") * 100000, String))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CType(objReader1("tb1_J0017") * 100000, String))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(objReader1("tb1_J0018") >= 0, "0" + Math.Abs(Decimal.Parse(objReader1("tb1_J0018"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objReader1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(objReader1("tb1_J0019") >= 0, "0" + Math.Abs(Decimal.Parse(objReader1("tb1_J0019"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objReader1("tb1_J0019"))).ToString("000000000000"))

                    ' Text fields 48 to 53 hold J0001 of DIV 29 to 34, padded the same way as
                    ' field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(sJ0001_30) < 10, sJ0001_30 + New String(" "c, (10 - LenB(sJ0001_30))), sJ0001_30)
                    ' An amount not filled, from a NULL column or an empty join, is still "0" and
                    ' is written as zero.
                    JISYFDW(85, OUTCNT) = If(sJ0011_30 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0011_30)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0011_30)).ToString("000000000000"))
                    ' The DIV 29 amounts take fields 85 to 92. Each DIV group takes eight
                    ' consecutive fields starting at 85 + 8 times its position, so DIV 34 ends at
                    ' field 132.
                    JISYFDW(86, OUTCNT) = If(sJ0012_30 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0012_30)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0012_30)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(sJ0013_30 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0013_30)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0013_30)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(sJ0014_30 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0014_30)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0014_30)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(sJ0015_30 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0015_30)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0015_30)).ToString("000000000000"))
                    ' Multiplying the string by 100000 converts it to a number late-bound; CStr
                    ' then turns it back to text so that Decimal.Parse can read it. For example,
                    ' "0.5" becomes 50000, written as "0000000050000".
                    JISYFDW(90, OUTCNT) = If(sJ0017_30 >= 0, "0" + Math.Abs(Decimal.Parse(CStr(sJ0017_30 * 100000))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CStr(sJ0017_30 * 100000))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(sJ0018_30 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0018_30)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0018_30)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(sJ0019_30 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0019_30)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0019_30)).ToString("000000000000"))

                    ' This is the DIV 30 group: text field 49 and amount fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(sJ0001_40) < 10, sJ0001_40 + New String(" "c, (10 - LenB(sJ0001_40))), sJ0001_40)
                    JISYFDW(93, OUTCNT) = If(sJ0011_40 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0011_40)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0011_40)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(sJ0012_40 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0012_40)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0012_40)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(sJ0013_40 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0013_40)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0013_40)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(sJ0014_40 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0014_40)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0014_40)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(sJ0015_40 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0015_40)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0015_40)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(sJ0017_40 >= 0, "0" + Math.Abs(Decimal.Parse(CStr(sJ0017_40 * 100000))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CStr(sJ0017_40 * 100000))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(sJ0018_40 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0018_40)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0018_40)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(sJ0019_40 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0019_40)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0019_40)).ToString("000000000000"))

                    ' This is the DIV 31 group: text field 50 and amount fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(sJ0001_50) < 10, sJ0001_50 + New String(" "c, (10 - LenB(sJ0001_50))), sJ0001_50)
                    JISYFDW(101, OUTCNT) = If(sJ0011_50 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0011_50)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0011_50)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(sJ0012_50 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0012_50)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0012_50)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(sJ0013_50 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0013_50)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0013_50)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(sJ0014_50 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0014_50)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0014_50)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(sJ0015_50 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0015_50)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0015_50)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(sJ0017_50 >= 0, "0" + Math.Abs(Decimal.Parse(CStr(sJ0017_50 * 100000))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CStr(sJ0017_50 * 100000))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(sJ0018_50 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0018_50)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0018_50)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(sJ0019_50 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0019_50)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0019_50)).ToString("000000000000"))

                    ' This is the DIV 32 group: text field 51 and amount fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(sJ0001_60) < 10, sJ0001_60 + New String(" "c, (10 - LenB(sJ0001_60))), sJ0001_60)
                    JISYFDW(109, OUTCNT) = If(sJ0011_60 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0011_60)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0011_60)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(sJ0012_60 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0012_60)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0012_60)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(sJ0013_60 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0013_60)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0013_60)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(sJ0014_60 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0014_60)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0014_60)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(sJ0015_60 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0015_60)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0015_60)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(sJ0017_60 >= 0, "0" + Math.Abs(Decimal.Parse(CStr(sJ0017_60 * 100000))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CStr(sJ0017_60 * 100000))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(sJ0018_60 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0018_60)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0018_60)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(sJ0019_60 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0019_60)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0019_60)).ToString("000000000000"))

                    ' This is the DIV 33 group: text field 52 and amount fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(sJ0001_70) < 10, sJ0001_70 + New String(" "c, (10 - LenB(sJ0001_70))), sJ0001_70)
                    JISYFDW(117, OUTCNT) = If(sJ0011_70 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0011_70)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0011_70)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(sJ0012_70 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0012_70)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0012_70)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(sJ0013_70 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0013_70)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0013_70)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(sJ0014_70 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0014_70)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0014_70)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(sJ0015_70 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0015_70)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0015_70)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(sJ0017_70 >= 0, "0" + Math.Abs(Decimal.Parse(CStr(sJ0017_70 * 100000))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CStr(sJ0017_70 * 100000))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(sJ0018_70 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0018_70)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0018_70)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(sJ0019_70 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0019_70)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0019_70)).ToString("000000000000"))

                    ' This is the DIV 34 group: text field 53 and amount fields 125 to 132. Fields
                    ' 7 to 46, 54 to 76 and 133 to 200 are not set by this method.
                    JISYFDW(53, OUTCNT) = If(LenB(sJ0001_80) < 10, sJ0001_80 + New String(" "c, (10 - LenB(sJ0001_80))), sJ0001_80)
                    JISYFDW(125, OUTCNT) = If(sJ0011_80 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0011_80)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0011_80)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(sJ0012_80 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0012_80)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0012_80)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(sJ0013_80 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0013_80)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0013_80)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(sJ0014_80 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0014_80)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0014_80)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(sJ0015_80 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0015_80)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0015_80)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(sJ0017_80 >= 0, "0" + Math.Abs(Decimal.Parse(CStr(sJ0017_80 * 100000))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CStr(sJ0017_80 * 100000))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(sJ0018_80 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0018_80)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0018_80)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(sJ0019_80 >= 0, "0" + Math.Abs(Decimal.Parse(sJ0019_80)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(sJ0019_80)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the failing query or conversion can be traced. Records already
            ' appended to JISYFDW before the failure stay in place.
            Throw New Exception("DJOY07034F07 " & ex.Message, ex)

        Finally
            ' Both readers are released here on success and on failure; each one is checked for
            ' Nothing, because a failure can happen before either has been assigned.
            If objReader2 IsNot Nothing Then objReader2.Dispose()
            If objReader1 IsNot Nothing Then
                objReader1.Dispose()

            End If

        End Try
' This point is reached only when the Try finishes without an exception, whether or not any record
' was written.
wrUPDATE:
        '********************************
        '更新処理
        '********************************
        DJOY07034F07 = True
' Nothing shown jumps to this label; execution reaches it after the result has been set to True.
EXIT_PROC:
        Exit Function

    End Function

End Class
