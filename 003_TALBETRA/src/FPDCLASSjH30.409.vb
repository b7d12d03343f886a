' Builds fixed-width output records from table JISY08KF711 for a range of years, one prefecture,
' one KBN value and either all insurers or a single one. The method first selects the DIV 53 rows
' that pass the master-table checks. For each of those rows it runs a second query that joins the
' six rows with DIV 54 to 59 sharing the same year, TCD, HCD and KBN. It then turns the main row
' and the six joined rows into padded text fields. Each record is appended as a new column of the
' shared JISYFDW array, with OUTCNT counting the records.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.Odbc


Partial Public Class FPDCLASSjH30

    '*　機能：高齢受給者後期高齢者帳票     (****軽国県別****)
    '*　引数：なし
    '*
    '*　戻値：Boolean
    '*

    '                                 UPDATE     H27.02.04
    '                                                           データのない年次が１件目にくると全ての値が入らないため
    Public Function DJOY070111F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' OdrData walks the main DIV 53 rows. OdrData1 holds the joined query for the current main
        ' row and is replaced on each pass of the loop. The Finally block disposes both readers.
        Dim OdrData As OdbcDataReader = Nothing
        Dim OdrData1 As OdbcDataReader = Nothing

        ' strSQL holds the main query, built once before the Try. strSQL1 is rebuilt for every
        ' main row.
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""


        'ＳＱＬ文の設定
        strSQL = "Select "
        ' The J columns of the main row supply output field 47 (from J0001) and fields 77 to 84
        ' (from J0011 to J0019, skipping J0016).
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"

        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        ' KBN is read back from each row so that the per-row join can pin t1 to the same KBN
        ' value.
        strSQL = strSQL & ", tb1.KBN  As tb1_KBN "

        ' JISY08KF711 is the only data table. It supplies both the driving rows here and the six
        ' companion rows in the second query.
        strSQL = strSQL & " from JISY08KF711 As tb1 "

        ' An empty insurer number selects every qualifying insurer in the prefecture. Any other
        ' value adds an exact HCD match. Apart from that HCD condition, the two branches build the
        ' same WHERE clause.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where "
            ' The year bounds are compared as quoted literals with BETWEEN, so both ends are
            ' inclusive. Single quotes in the input are doubled so they cannot close the literal
            ' early.
            strSQL = strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' ToSqlNumberLiteral2 throws on non-numeric or empty text. Because the query is built
            ' before the Try, that exception reaches the caller without the method-name prefix
            ' added at the Catch.
            strSQL = strSQL & "  and   tb1.TCD=" & ToSqlNumberLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)   '★★★20110111
            ' Only DIV 53 rows drive the loop. The other DIV values are fetched later through the
            ' self-join.
            strSQL = strSQL & "  and   tb1.DIV=53"
            ' A row is kept only when the insurer master has an entry with the same HCD and TCD.
            strSQL = strSQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = "
            strSQL = strSQL & " tb1.HCD and TCD=tb1.TCD) "
            ' The scalar subquery must return exactly 1. When the report master has no matching
            ' row, the subquery yields NULL, the comparison is not true, and the row is dropped.
            strSQL = strSQL & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            strSQL = strSQL & " and   HCD=tb1.HCD)=1"
            ' HCD values 901 through 914 are excluded, written as fourteen separate inequality
            ' tests grouped in parentheses.
            strSQL = strSQL & " and  (tb1.HCD<>'901'"
            strSQL = strSQL & " and tb1.HCD<>'902'"
            strSQL = strSQL & " and tb1.HCD<>'903'"
            strSQL = strSQL & " and tb1.HCD<>'904'"
            strSQL = strSQL & " and tb1.HCD<>'905'"
            strSQL = strSQL & " and tb1.HCD<>'906'"
            strSQL = strSQL & " and tb1.HCD<>'907'"
            strSQL = strSQL & " and tb1.HCD<>'908'"
            strSQL = strSQL & " and tb1.HCD<>'909'"
            strSQL = strSQL & " and tb1.HCD<>'910'"
            strSQL = strSQL & " and tb1.HCD<>'911'"
            strSQL = strSQL & " and tb1.HCD<>'912'"
            strSQL = strSQL & " and tb1.HCD<>'913'"
            strSQL = strSQL & " and tb1.HCD<>'914')"
            ' The KBN filter doubles single quotes, like the year bounds.
            strSQL = strSQL & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            strSQL = strSQL & " where "
            strSQL = strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQL = strSQL & "  and   tb1.TCD=" & ToSqlNumberLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)   '★★★20110111
            ' The HCD is inserted as a bare number. If the requested HCD is one of 901 to 914, the
            ' exclusion list below still applies and no rows come back.
            strSQL = strSQL & "   and   tb1.HCD=" & ToSqlNumberLiteral2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)   '★★★20110111
            strSQL = strSQL & "   and   tb1.DIV=53"
            strSQL = strSQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = "
            strSQL = strSQL & " tb1.HCD and TCD=tb1.TCD) "
            strSQL = strSQL & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            strSQL = strSQL & " and   HCD=tb1.HCD)=1"
            strSQL = strSQL & " and  (tb1.HCD<>'901'"
            strSQL = strSQL & " and tb1.HCD<>'902'"
            strSQL = strSQL & " and tb1.HCD<>'903'"
            strSQL = strSQL & " and tb1.HCD<>'904'"
            strSQL = strSQL & " and tb1.HCD<>'905'"
            strSQL = strSQL & " and tb1.HCD<>'906'"
            strSQL = strSQL & " and tb1.HCD<>'907'"
            strSQL = strSQL & " and tb1.HCD<>'908'"
            strSQL = strSQL & " and tb1.HCD<>'909'"
            strSQL = strSQL & " and tb1.HCD<>'910'"
            strSQL = strSQL & " and tb1.HCD<>'911'"
            strSQL = strSQL & " and tb1.HCD<>'912'"
            strSQL = strSQL & " and tb1.HCD<>'913'"
            strSQL = strSQL & " and tb1.HCD<>'914')"
            strSQL = strSQL & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        '初期処理
        DJOY070111F11 = False

        ' Errors raised from here on are caught and rethrown with the method name in front of the
        ' message.
        Try
            ' ExecuteSql2 returns an open OdbcDataReader over the main query.
            OdrData = dbj.ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped, no record is added, and the method still
            ' reaches the final True.
            If OdrData.HasRows Then

                ' Each main row produces exactly one output record, even when its companion rows
                ' are absent.
                Do While (OdrData.Read())

                    ' NENDO is taken as a Date. It is used to build the year literal for the join
                    ' and, below, to derive the two-digit year of output field 0.
                    Dim i年度 As Date = OdrData("tb1_NENDO")

                    strSQL1 = ""
                    ' The query selects 54 columns named t<n>_<column>: nine columns from each of
                    ' six aliases, read back by name below.
                    strSQL1 = strSQL1 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' Six aliases of the same table are listed in FROM with the join written in
                    ' WHERE, which makes this an inner join. A missing companion row therefore
                    ' removes the whole result.
                    strSQL1 = strSQL1 & " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"
                    strSQL1 = strSQL1 & " WHERE "
                    ' Every alias is tied to t1 on NENDO, TCD, HCD and KBN, so all six rows
                    ' describe the same year, prefecture, insurer and KBN.
                    strSQL1 = strSQL1 & "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND "
                    strSQL1 = strSQL1 & "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND "
                    strSQL1 = strSQL1 & "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND "
                    strSQL1 = strSQL1 & "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND "
                    strSQL1 = strSQL1 & "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND "

                    ' The year is written back as yyyy/MM/dd. For example, a NENDO of 1 April 2015
                    ' becomes '2015/04/01' and is compared with t1.NENDO.
                    strSQL1 = strSQL1 & " t1.NENDO='" & i年度.ToString("yyyy/MM/dd") & "'"
                    ' TCD and HCD are taken from the current main row and inserted unquoted,
                    ' matching the numeric form used in the main query.
                    strSQL1 = strSQL1 & " AND t1.TCD=" & OdrData("tb1_TCD") & ""
                    strSQL1 = strSQL1 & " AND t1.HCD=" & OdrData("tb1_HCD") & ""
                    strSQL1 = strSQL1 & " AND t1.KBN   = '" & Replace(CStr(OdrData("tb1_KBN")), "'", "''") & "'"
                    ' The DIV sums are evaluated by the database: 01+53 gives 54 for t1, and so on
                    ' up to 06+53 giving 59 for t6. For example, t3 must have DIV 56.
                    strSQL1 = strSQL1 & " AND t1.DIV=01+53 AND t2.DIV=02+53 AND t3.DIV=03+53 AND t4.DIV=04+53 AND t5.DIV=05+53 AND t6.DIV=06+53"


                    ' The reader from the previous main row is disposed before being replaced.
                    ' Without this, every earlier inner reader would stay open, because Finally
                    ' only disposes the last one.
                    If OdrData1 IsNot Nothing Then OdrData1.Dispose()
                    ' The new reader is opened while OdrData is still positioned on the current
                    ' main row.
                    OdrData1 = dbj.ExecuteSql2(strSQL1)

                    ' The array has indices 0 to 54. Slots 0 to 53 receive the 54 joined columns.
                    Dim aryData(54) As String
                    ' These slots start as "0" so that the numeric formatting has a value when the
                    ' joined row or a column is missing. The list leaves out the J0001 slots 0, 9,
                    ' 18, 27, 36 and 45 and the J0017 slots 6, 15, 24, 33, 42 and 51, which stay
                    ' Nothing unless the joined row fills them.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        aryData(k0) = "0"
                    Next

                    ' Only the first row is read. If any of the six DIV rows is missing, the join
                    ' returns nothing and every amount slot stays "0", so such a year is written
                    ' with zero amounts.
                    If OdrData1.HasRows AndAlso OdrData1.Read() Then
                        ' Slot = 9 × (alias number − 1) + column position, with positions J0001=0,
                        ' J0011=1, J0012=2, J0013=3, J0014=4, J0015=5, J0017=6, J0018=7, J0019=8.
                        ' A DBNull column leaves the slot at its default.
                        If Not (IsDBNull(OdrData1("t1_J0001"))) Then
                            aryData(0) = OdrData1("t1_J0001")
                        End If

                        If Not (IsDBNull(OdrData1("t1_J0011"))) Then
                            aryData(1) = OdrData1("t1_J0011")
                        End If

                        If Not (IsDBNull(OdrData1("t1_J0012"))) Then
                            aryData(2) = OdrData1("t1_J0012")
                        End If

                        If Not (IsDBNull(OdrData1("t1_J0013"))) Then
                            aryData(3) = OdrData1("t1_J0013")
                        End If

                        If Not (IsDBNull(OdrData1("t1_J0014"))) Then
                            aryData(4) = OdrData1("t1_J0014")
                        End If

                        If Not (IsDBNull(OdrData1("t1_J0015"))) Then
                            aryData(5) = OdrData1("t1_J0015")
                        End If

                        If Not (IsDBNull(OdrData1("t1_J0017"))) Then
                            aryData(6) = OdrData1("t1_J0017")
                        End If

                        If Not (IsDBNull(OdrData1("t1_J0018"))) Then
                            aryData(7) = OdrData1("t1_J0018")
                        End If

                        If Not (IsDBNull(OdrData1("t1_J0019"))) Then
                            aryData(8) = OdrData1("t1_J0019")
                        End If

                        ' The t2 columns start at slot 9 (9 × 1 + 0).
                        If Not (IsDBNull(OdrData1("t2_J0001"))) Then
                            aryData(9) = OdrData1("t2_J0001")
                        End If

                        If Not (IsDBNull(OdrData1("t2_J0011"))) Then
                            aryData(10) = OdrData1("t2_J0011")
                        End If

                        If Not (IsDBNull(OdrData1("t2_J0012"))) Then
                            aryData(11) = OdrData1("t2_J0012")
                        End If

                        If Not (IsDBNull(OdrData1("t2_J0013"))) Then
                            aryData(12) = OdrData1("t2_J0013")
                        End If

                        If Not (IsDBNull(OdrData1("t2_J0014"))) Then
                            aryData(13) = OdrData1("t2_J0014")
                        End If

                        If Not (IsDBNull(OdrData1("t2_J0015"))) Then
                            aryData(14) = OdrData1("t2_J0015")
                        End If

                        If Not (IsDBNull(OdrData1("t2_J0017"))) Then
                            aryData(15) = OdrData1("t2_J0017")
                        End If

                        If Not (IsDBNull(OdrData1("t2_J0018"))) Then
                            aryData(16) = OdrData1("t2_J0018")
                        End If

                        If Not (IsDBNull(OdrData1("t2_J0019"))) Then
                            aryData(17) = OdrData1("t2_J0019")
                        End If

                        ' The t3 columns start at slot 18. For example, t3_J0013 lands at 18 + 3 =
                        ' 21.
                        If Not (IsDBNull(OdrData1("t3_J0001"))) Then
                            aryData(18) = OdrData1("t3_J0001")
                        End If

                        If Not (IsDBNull(OdrData1("t3_J0011"))) Then
                            aryData(19) = OdrData1("t3_J0011")
                        End If

                        If Not (IsDBNull(OdrData1("t3_J0012"))) Then
                            aryData(20) = OdrData1("t3_J0012")
                        End If

                        If Not (IsDBNull(OdrData1("t3_J0013"))) Then
                            aryData(21) = OdrData1("t3_J0013")
                        End If

                        If Not (IsDBNull(OdrData1("t3_J0014"))) Then
                            aryData(22) = OdrData1("t3_J0014")
                        End If

                        If Not (IsDBNull(OdrData1("t3_J0015"))) Then
                            aryData(23) = OdrData1("t3_J0015")
                        End If

                        If Not (IsDBNull(OdrData1("t3_J0017"))) Then
                            aryData(24) = OdrData1("t3_J0017")
                        End If

                        If Not (IsDBNull(OdrData1("t3_J0018"))) Then
                            aryData(25) = OdrData1("t3_J0018")
                        End If

                        If Not (IsDBNull(OdrData1("t3_J0019"))) Then
                            aryData(26) = OdrData1("t3_J0019")
                        End If

                        ' The t4 columns start at slot 27.
                        If Not (IsDBNull(OdrData1("t4_J0001"))) Then
                            aryData(27) = OdrData1("t4_J0001")
                        End If

                        If Not (IsDBNull(OdrData1("t4_J0011"))) Then
                            aryData(28) = OdrData1("t4_J0011")
                        End If

                        If Not (IsDBNull(OdrData1("t4_J0012"))) Then
                            aryData(29) = OdrData1("t4_J0012")
                        End If

                        If Not (IsDBNull(OdrData1("t4_J0013"))) Then
                            aryData(30) = OdrData1("t4_J0013")
                        End If

                        If Not (IsDBNull(OdrData1("t4_J0014"))) Then
                            aryData(31) = OdrData1("t4_J0014")
                        End If

                        If Not (IsDBNull(OdrData1("t4_J0015"))) Then
                            aryData(32) = OdrData1("t4_J0015")
                        End If

                        If Not (IsDBNull(OdrData1("t4_J0017"))) Then
                            aryData(33) = OdrData1("t4_J0017")
                        End If

                        If Not (IsDBNull(OdrData1("t4_J0018"))) Then
                            aryData(34) = OdrData1("t4_J0018")
                        End If

                        If Not (IsDBNull(OdrData1("t4_J0019"))) Then
                            aryData(35) = OdrData1("t4_J0019")
                        End If

                        ' The t5 columns start at slot 36.
                        If Not (IsDBNull(OdrData1("t5_J0001"))) Then
                            aryData(36) = OdrData1("t5_J0001")
                        End If

                        If Not (IsDBNull(OdrData1("t5_J0011"))) Then
                            aryData(37) = OdrData1("t5_J0011")
                        End If

                        If Not (IsDBNull(OdrData1("t5_J0012"))) Then
                            aryData(38) = OdrData1("t5_J0012")
                        End If

                        If Not (IsDBNull(OdrData1("t5_J0013"))) Then
                            aryData(39) = OdrData1("t5_J0013")
                        End If

                        If Not (IsDBNull(OdrData1("t5_J0014"))) Then
                            aryData(40) = OdrData1("t5_J0014")
                        End If

                        If Not (IsDBNull(OdrData1("t5_J0015"))) Then
                            aryData(41) = OdrData1("t5_J0015")
                        End If

                        If Not (IsDBNull(OdrData1("t5_J0017"))) Then
                            aryData(42) = OdrData1("t5_J0017")
                        End If

                        If Not (IsDBNull(OdrData1("t5_J0018"))) Then
                            aryData(43) = OdrData1("t5_J0018")
                        End If

                        If Not (IsDBNull(OdrData1("t5_J0019"))) Then
                            aryData(44) = OdrData1("t5_J0019")
                        End If

                        ' The t6 columns start at slot 45. The last one, t6_J0019, fills slot 53.
                        If Not (IsDBNull(OdrData1("t6_J0001"))) Then
                            aryData(45) = OdrData1("t6_J0001")
                        End If

                        If Not (IsDBNull(OdrData1("t6_J0011"))) Then
                            aryData(46) = OdrData1("t6_J0011")
                        End If

                        If Not (IsDBNull(OdrData1("t6_J0012"))) Then
                            aryData(47) = OdrData1("t6_J0012")
                        End If

                        If Not (IsDBNull(OdrData1("t6_J0013"))) Then
                            aryData(48) = OdrData1("t6_J0013")
                        End If

                        If Not (IsDBNull(OdrData1("t6_J0014"))) Then
                            aryData(49) = OdrData1("t6_J0014")
                        End If

                        If Not (IsDBNull(OdrData1("t6_J0015"))) Then
                            aryData(50) = OdrData1("t6_J0015")
                        End If

                        If Not (IsDBNull(OdrData1("t6_J0017"))) Then
                            aryData(51) = OdrData1("t6_J0017")
                        End If

                        If Not (IsDBNull(OdrData1("t6_J0018"))) Then
                            aryData(52) = OdrData1("t6_J0018")
                        End If

                        If Not (IsDBNull(OdrData1("t6_J0019"))) Then
                            aryData(53) = OdrData1("t6_J0019")
                        End If

                    End If


                    ' The locals are named strB<g><f>. The group digit g is 3, 4, 5, 6, 8 or 9 for
                    ' aliases t1 to t6, and the field digit f is 1 for J0001 and 2 to 9 for J0011
                    ' through J0019 in the order above. For example, strB31 is slot 0, the t1
                    ' code.
                    Dim strB31 As String = aryData(0)
                    ' The J0001 values of t2 to t6 later become output fields 49 to 53, and t1's
                    ' value becomes field 48. Each is right-padded with spaces until LenB of the
                    ' result reaches 10; values that LenB already counts at 10 or more pass
                    ' through unchanged.
                    Dim strB41 As String = aryData(9)
                    Dim strB51 As String = aryData(18)
                    Dim strB61 As String = aryData(27)
                    Dim strB81 As String = aryData(36)
                    Dim strB91 As String = aryData(45)

                    ' Each amount becomes a 13-character field. A value of zero or more gives "0"
                    ' plus twelve digits of its absolute value, and a negative value gives "-"
                    ' plus twelve digits. For example, 1234 becomes "0000000001234" and -5 becomes
                    ' "-000000000005".
                    Dim strB32 As String = aryData(1)

                    ' The eight amounts of group g (t1 = 1, t6 = 6) go to fields 85 + 8 × (g − 1)
                    ' onward. For example, the t2 amounts fill fields 93 to 100.
                    Dim strB42 As String = aryData(10)
                    Dim strB52 As String = aryData(19)
                    Dim strB62 As String = aryData(28)
                    Dim strB82 As String = aryData(37)
                    Dim strB92 As String = aryData(46)

                    ' With Option Strict Off, the later test strB33 >= 0 converts the text to a
                    ' number at run time. Text that cannot be read as a number throws, and the
                    ' Catch block wraps that exception.
                    Dim strB33 As String = aryData(2)

                    Dim strB43 As String = aryData(11)
                    Dim strB53 As String = aryData(20)
                    Dim strB63 As String = aryData(29)
                    Dim strB83 As String = aryData(38)
                    Dim strB93 As String = aryData(47)

                    ' Decimal.Parse is called without a culture, so the text must use the current
                    ' culture's number format.
                    Dim strB34 As String = aryData(3)

                    Dim strB44 As String = aryData(12)
                    Dim strB54 As String = aryData(21)
                    Dim strB64 As String = aryData(30)
                    Dim strB84 As String = aryData(39)
                    Dim strB94 As String = aryData(48)

                    Dim strB35 As String = aryData(4)

                    Dim strB45 As String = aryData(13)
                    Dim strB55 As String = aryData(22)
                    Dim strB65 As String = aryData(31)
                    Dim strB85 As String = aryData(40)
                    Dim strB95 As String = aryData(49)

                    Dim strB36 As String = aryData(5)

                    Dim strB46 As String = aryData(14)
                    Dim strB56 As String = aryData(23)
                    Dim strB66 As String = aryData(32)
                    Dim strB86 As String = aryData(41)
                    Dim strB96 As String = aryData(50)

                    ' The J0017 values are multiplied by 100000 before formatting, and the product
                    ' is turned back into text for Decimal.Parse. For example, 1.5 becomes 150000
                    ' and is written as "0000000150000".
                    Dim strB37 As String = aryData(6)

                    Dim strB47 As String = aryData(15)
                    Dim strB57 As String = aryData(24)
                    Dim strB67 As String = aryData(33)
                    Dim strB87 As String = aryData(42)
                    Dim strB97 As String = aryData(51)

                    Dim strB38 As String = aryData(7)

                    Dim strB48 As String = aryData(16)
                    Dim strB58 As String = aryData(25)
                    Dim strB68 As String = aryData(34)
                    Dim strB88 As String = aryData(43)
                    Dim strB98 As String = aryData(52)

                    ' The J0019 value is the eighth and last amount of a group. For t1 it lands in
                    ' field 92, since t1's amounts occupy fields 85 to 92.
                    Dim strB39 As String = aryData(8)

                    Dim strB49 As String = aryData(17)
                    Dim strB59 As String = aryData(26)
                    Dim strB69 As String = aryData(35)
                    Dim strB89 As String = aryData(44)
                    ' The t6 J0019 value fills field 132, the highest field this method writes.
                    ' The rest of the array's 0 to 200 range is not assigned here.
                    Dim strB99 As String = aryData(53)

                    'レコードカウントアップ
                    OUTCNT = OUTCNT + 1

                    'ワークエリアの設定
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' OUTCNT is raised first and ReDim Preserve grows only the last dimension, the
                    ' only one Preserve may change. Records from earlier rows and calls are kept,
                    ' and the first dimension must stay 200. Field 0 is the two-digit year (2015
                    ' gives "15"). Fields 1 to 6 follow: TCD as "00" (5 gives "05"), HCD as "000"
                    ' (7 gives "007"), the fixed "11", today's date as yyMMdd, the insurer master
                    ' DIV via Refer2 and Val, and 84 spaces. The main row's own values then fill
                    ' field 47 and fields 77 to 84.
                    JISYFDW(0, OUTCNT) = Date.Parse(OdrData("tb1_NENDO")).ToString("yy")

                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(OdrData("tb1_TCD")).ToString("00")

                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(OdrData("tb1_HCD")).ToString("000")

                    '帳票番号
                    JISYFDW(3, OUTCNT) = "11"

                    '作成年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    '区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdrData("tb1_HCD") & " and TCD=" & OdrData("tb1_TCD"))).ToString("0")

                    'フィラー（７）
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)


                    '1'保険者コード（１０）
                    JISYFDW(47, OUTCNT) = If(LenB(OdrData("tb1_J0001")) < 10, OdrData("tb1_J0001") & New String(" ", 10 - LenB(OdrData("tb1_J0001"))), OdrData("tb1_J0001"))
                    '2'給付費・法別１（１２）
                    JISYFDW(77, OUTCNT) = If(OdrData("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(OdrData("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(OdrData("tb1_J0011"))).ToString("000000000000"))
                    '3'給付費・法別２（１２）
                    JISYFDW(78, OUTCNT) = If(OdrData("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(OdrData("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(OdrData("tb1_J0012"))).ToString("000000000000"))
                    '4'給付費・法別３（１２）
                    JISYFDW(79, OUTCNT) = If(OdrData("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(OdrData("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(OdrData("tb1_J0013"))).ToString("000000000000"))
                    '5'給付費・法別４（１２）
                    JISYFDW(80, OUTCNT) = If(OdrData("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(OdrData("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(OdrData("tb1_J0014"))).ToString("000000000000"))
                    '6'給付費・法別５（１２）
                    JISYFDW(81, OUTCNT) = If(OdrData("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(OdrData("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(OdrData("tb1_J0015"))).ToString("000000000000"))
                    '9'件数（１２）
                    JISYFDW(82, OUTCNT) = If(OdrData("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(OdrData("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(OdrData("tb1_J0017") * 100000)).ToString("000000000000"))
                    '10'日数（１２）
                    JISYFDW(83, OUTCNT) = If(OdrData("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(OdrData("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(OdrData("tb1_J0018"))).ToString("000000000000"))
                    '11'療養給付費（１２）
                    JISYFDW(84, OUTCNT) = If(OdrData("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(OdrData("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(OdrData("tb1_J0019"))).ToString("000000000000"))

                    '原票’１'保険者コード（１０）
                    JISYFDW(48, OUTCNT) = If(LenB(strB31) < 10, strB31 & New String(" ", 10 - LenB(strB31)), strB31)

                    '2'給付費・法別１（１２）
                    JISYFDW(85, OUTCNT) = If(strB32 >= 0, "0" & Abs(Decimal.Parse(strB32)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB32)).ToString("000000000000"))
                    '3'給付費・法別２（１２）
                    JISYFDW(86, OUTCNT) = If(strB33 >= 0, "0" & Abs(Decimal.Parse(strB33)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB33)).ToString("000000000000"))
                    '4'給付費・法別３（１２）
                    JISYFDW(87, OUTCNT) = If(strB34 >= 0, "0" & Abs(Decimal.Parse(strB34)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB34)).ToString("000000000000"))
                    '5'給付費・法別４（１２）
                    JISYFDW(88, OUTCNT) = If(strB35 >= 0, "0" & Abs(Decimal.Parse(strB35)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB35)).ToString("000000000000"))
                    '6'給付費・法別５（１２）
                    JISYFDW(89, OUTCNT) = If(strB36 >= 0, "0" & Abs(Decimal.Parse(strB36)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB36)).ToString("000000000000"))
                    '9'件数（１２）
                    JISYFDW(90, OUTCNT) = If(strB37 >= 0, "0" & Abs(Decimal.Parse(strB37 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB37 * 100000)).ToString("000000000000"))
                    '10'日数（１２）
                    JISYFDW(91, OUTCNT) = If(strB38 >= 0, "0" & Abs(Decimal.Parse(strB38)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB38)).ToString("000000000000"))
                    '11'療養給付費（１２）
                    JISYFDW(92, OUTCNT) = If(strB39 >= 0, "0" & Abs(Decimal.Parse(strB39)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB39)).ToString("000000000000"))

                    '"２"保険者コード（１０）
                    JISYFDW(49, OUTCNT) = If(LenB(strB41) < 10, strB41 & New String(" ", 10 - LenB(strB41)), strB41)
                    '2'給付費・法別１（１２）
                    JISYFDW(93, OUTCNT) = If(strB42 >= 0, "0" & Abs(Decimal.Parse(strB42)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB42)).ToString("000000000000"))
                    '3'給付費・法別２（１２）
                    JISYFDW(94, OUTCNT) = If(strB43 >= 0, "0" & Abs(Decimal.Parse(strB43)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB43)).ToString("000000000000"))
                    '4'給付費・法別３（１２）
                    JISYFDW(95, OUTCNT) = If(strB44 >= 0, "0" & Abs(Decimal.Parse(strB44)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB44)).ToString("000000000000"))
                    '5'給付費・法別４（１２）
                    JISYFDW(96, OUTCNT) = If(strB45 >= 0, "0" & Abs(Decimal.Parse(strB45)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB45)).ToString("000000000000"))
                    '6'給付費・法別５（１２）
                    JISYFDW(97, OUTCNT) = If(strB46 >= 0, "0" & Abs(Decimal.Parse(strB46)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB46)).ToString("000000000000"))
                    '9'件数（１２）
                    JISYFDW(98, OUTCNT) = If(strB47 >= 0, "0" & Abs(Decimal.Parse(strB47 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB47 * 100000)).ToString("000000000000"))
                    '10'日数（１２）
                    JISYFDW(99, OUTCNT) = If(strB48 >= 0, "0" & Abs(Decimal.Parse(strB48)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB48)).ToString("000000000000"))
                    '11'療養給付費（１２）
                    JISYFDW(100, OUTCNT) = If(strB49 >= 0, "0" & Abs(Decimal.Parse(strB49)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB49)).ToString("000000000000"))

                    '”３”保険者コード（１０）
                    JISYFDW(50, OUTCNT) = If(LenB(strB51) < 10, strB51 & New String(" ", 10 - LenB(strB51)), strB51)
                    '2'給付費・法別１（１２）
                    JISYFDW(101, OUTCNT) = If(strB52 >= 0, "0" & Abs(Decimal.Parse(strB52)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB52)).ToString("000000000000"))
                    '3'給付費・法別２（１２）
                    JISYFDW(102, OUTCNT) = If(strB53 >= 0, "0" & Abs(Decimal.Parse(strB53)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB53)).ToString("000000000000"))
                    '4'給付費・法別３（１２）
                    JISYFDW(103, OUTCNT) = If(strB54 >= 0, "0" & Abs(Decimal.Parse(strB54)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB54)).ToString("000000000000"))
                    '5'給付費・法別４（１２）
                    JISYFDW(104, OUTCNT) = If(strB55 >= 0, "0" & Abs(Decimal.Parse(strB55)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB55)).ToString("000000000000"))
                    '6'給付費・法別５（１２）
                    JISYFDW(105, OUTCNT) = If(strB56 >= 0, "0" & Abs(Decimal.Parse(strB56)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB56)).ToString("000000000000"))
                    '9'件数（１２）
                    JISYFDW(106, OUTCNT) = If(strB57 >= 0, "0" & Abs(Decimal.Parse(strB57 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB57 * 100000)).ToString("000000000000"))
                    '10'日数（１２）
                    JISYFDW(107, OUTCNT) = If(strB58 >= 0, "0" & Abs(Decimal.Parse(strB58)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB58)).ToString("000000000000"))
                    '11'療養給付費（１２）
                    JISYFDW(108, OUTCNT) = If(strB59 >= 0, "0" & Abs(Decimal.Parse(strB59)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB59)).ToString("000000000000"))

                    '“４”保険者コード（１０）
                    JISYFDW(51, OUTCNT) = If(LenB(strB61) < 10, strB61 & New String(" ", 10 - LenB(strB61)), strB61)
                    '2'給付費・法別１（１２）
                    JISYFDW(109, OUTCNT) = If(strB62 >= 0, "0" & Abs(Decimal.Parse(strB62)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB62)).ToString("000000000000"))
                    '3'給付費・法別２（１２）
                    JISYFDW(110, OUTCNT) = If(strB63 >= 0, "0" & Abs(Decimal.Parse(strB63)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB63)).ToString("000000000000"))
                    '4'給付費・法別３（１２）
                    JISYFDW(111, OUTCNT) = If(strB64 >= 0, "0" & Abs(Decimal.Parse(strB64)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB64)).ToString("000000000000"))
                    '5'給付費・法別４（１２）
                    JISYFDW(112, OUTCNT) = If(strB65 >= 0, "0" & Abs(Decimal.Parse(strB65)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB65)).ToString("000000000000"))
                    '6'給付費・法別５（１２）
                    JISYFDW(113, OUTCNT) = If(strB66 >= 0, "0" & Abs(Decimal.Parse(strB66)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB66)).ToString("000000000000"))
                    '9'件数（１２）
                    JISYFDW(114, OUTCNT) = If(strB67 >= 0, "0" & Abs(Decimal.Parse(strB67 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB67 * 100000)).ToString("000000000000"))
                    '10'日数（１２）
                    JISYFDW(115, OUTCNT) = If(strB68 >= 0, "0" & Abs(Decimal.Parse(strB68)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB68)).ToString("000000000000"))
                    '11'療養給付費（１２）
                    JISYFDW(116, OUTCNT) = If(strB69 >= 0, "0" & Abs(Decimal.Parse(strB69)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB69)).ToString("000000000000"))

                    '“５”保険者コード（１０）
                    JISYFDW(52, OUTCNT) = If(LenB(strB81) < 10, strB81 & New String(" ", 10 - LenB(strB81)), strB81)
                    '2'給付費・法別１（１２）
                    JISYFDW(117, OUTCNT) = If(strB82 >= 0, "0" & Abs(Decimal.Parse(strB82)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB82)).ToString("000000000000"))
                    '3'給付費・法別２（１２）
                    JISYFDW(118, OUTCNT) = If(strB83 >= 0, "0" & Abs(Decimal.Parse(strB83)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB83)).ToString("000000000000"))
                    '4'給付費・法別３（１２）
                    JISYFDW(119, OUTCNT) = If(strB84 >= 0, "0" & Abs(Decimal.Parse(strB84)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB84)).ToString("000000000000"))
                    '5'給付費・法別４（１２）
                    JISYFDW(120, OUTCNT) = If(strB85 >= 0, "0" & Abs(Decimal.Parse(strB85)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB85)).ToString("000000000000"))
                    '6'給付費・法別５（１２）
                    JISYFDW(121, OUTCNT) = If(strB86 >= 0, "0" & Abs(Decimal.Parse(strB86)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB86)).ToString("000000000000"))
                    '9'件数（１２）
                    JISYFDW(122, OUTCNT) = If(strB87 >= 0, "0" & Abs(Decimal.Parse(strB87 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB87 * 100000)).ToString("000000000000"))
                    '10'日数（１２）
                    JISYFDW(123, OUTCNT) = If(strB88 >= 0, "0" & Abs(Decimal.Parse(strB88)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB88)).ToString("000000000000"))
                    '11'療養給付費（１２）
                    JISYFDW(124, OUTCNT) = If(strB89 >= 0, "0" & Abs(Decimal.Parse(strB89)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB89)).ToString("000000000000"))

                    '“６”保険者コード（１０）
                    JISYFDW(53, OUTCNT) = If(LenB(strB91) < 10, strB91 & New String(" ", 10 - LenB(strB91)), strB91)
                    '2'給付費・法別１（１２）
                    JISYFDW(125, OUTCNT) = If(strB92 >= 0, "0" & Abs(Decimal.Parse(strB92)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB92)).ToString("000000000000"))
                    '3'給付費・法別２（１２）
                    JISYFDW(126, OUTCNT) = If(strB93 >= 0, "0" & Abs(Decimal.Parse(strB93)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB93)).ToString("000000000000"))
                    '4'給付費・法別３（１２）
                    JISYFDW(127, OUTCNT) = If(strB94 >= 0, "0" & Abs(Decimal.Parse(strB94)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB94)).ToString("000000000000"))
                    '5'給付費・法別４（１２）
                    JISYFDW(128, OUTCNT) = If(strB95 >= 0, "0" & Abs(Decimal.Parse(strB95)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB95)).ToString("000000000000"))
                    '6'給付費・法別５（１２）
                    JISYFDW(129, OUTCNT) = If(strB96 >= 0, "0" & Abs(Decimal.Parse(strB96)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB96)).ToString("000000000000"))
                    '9'件数（１２）
                    JISYFDW(130, OUTCNT) = If(strB97 >= 0, "0" & Abs(Decimal.Parse(strB97 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB97 * 100000)).ToString("000000000000"))
                    '10'日数（１２）
                    JISYFDW(131, OUTCNT) = If(strB98 >= 0, "0" & Abs(Decimal.Parse(strB98)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB98)).ToString("000000000000"))
                    '11'療養給付費（１２）
                    JISYFDW(132, OUTCNT) = If(strB99 >= 0, "0" & Abs(Decimal.Parse(strB99)).ToString("000000000000"), "-" & Abs(Decimal.Parse(strB99)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' Records appended before the failure stay in JISYFDW, and OUTCNT stays raised. The
            ' original exception is kept as the inner exception.
            Throw New Exception("DJOY070111F11 " & ex.Message, ex)

        Finally
            ' This runs on both success and failure. The inner reader is disposed first, then the
            ' main reader.
            If OdrData1 IsNot Nothing Then OdrData1.Dispose()
            '後処理
            If OdrData IsNot Nothing Then
                ' The main reader is released last because the loop read from it while each inner
                ' reader was in use.
                OdrData.Dispose()
            End If

        End Try

        ' This line is reached only when no exception escaped, so a normal return is always True.
        ' Any failure surfaces as an exception instead.
        DJOY070111F11 = True

    End Function

    ''' <summary>
    ''' The value is parsed with NumberStyles.Number under the invariant culture, which allows
    ''' surrounding spaces, a leading sign, a decimal point and thousands separators. The result is
    ''' re-rendered under the invariant culture. For example, " 13 " gives "13", "1,234" gives
    ''' "1234", and "13.50" stays "13.50" because Decimal keeps its scale. Empty or non-numeric text
    ''' throws a FormatException, so only digits and an optional sign and point reach the SQL text.
    ''' </summary>
    Private Shared Function ToSqlNumberLiteral2(ByVal value As String) As String
        Return Decimal.Parse(value, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
