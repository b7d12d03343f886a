' Builds one fixed-width output record for each reporting row in a range of years and one
' prefecture, optionally narrowed to one insurer. A main query reads the DIV 46 rows of JISY08F221
' that pass the master-table filters. For each of those rows, a second query self-joins the table
' six times to fetch the DIV 47 to 52 rows with the same year, prefecture and insurer. Those
' values are flattened into ARY in blocks of nine. Header fields, the main row and each block are
' then written as text into a new JISYFDW column numbered by OUTCNT. Neither JISYFDW nor OUTCNT is
' reset here, so each call appends after earlier output.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '========================================================================================
    '　事業実施状況報告記録データ
    '========================================================================================
    Public Function DJOY07021F10(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' 戻り値　＝　TRUE:正常終了　,FALSE:異常終了 

        Dim MAINDR As OdbcDataReader = Nothing                          'データリーダークラス設定（事業報告記録テーブル）
        ' Holds the category query's reader for the current main row. It is disposed before the
        ' next row's query runs and again in Finally, so a failure partway through the loop does
        ' not leave it open.
        Dim SUBDR As OdbcDataReader = Nothing                           'データリーダークラス設定（事業報告金額記録テーブル）

        Dim SQLSTR As String = ""                                       ' SQL文字列
        ' The category query text is cleared and rebuilt for every main row, because its WHERE
        ' clause embeds that row's year, prefecture and insurer.
        Dim SQLSTR2 As String = ""                                      ' SQL文字列

        '-------------------------------------------------------------------------------
        '　メイン　レコード　取得
        '-------------------------------------------------------------------------------
        ' SQL文の編集
        SQLSTR = "Select "
        ' Every column gets a tb1_ alias because the loop reads MAINDR fields by these alias
        ' names. Renaming an alias here means changing each MAINDR(...) lookup below.
        SQLSTR = SQLSTR + " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR + ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR + ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR + ", tb1.J0001 As tb1_J0001"
        SQLSTR = SQLSTR + ", tb1.J0011 As tb1_J0011"
        SQLSTR = SQLSTR + ", tb1.J0012 As tb1_J0012"
        SQLSTR = SQLSTR + ", tb1.J0013 As tb1_J0013"
        SQLSTR = SQLSTR + ", tb1.J0014 As tb1_J0014"
        SQLSTR = SQLSTR + ", tb1.J0015 As tb1_J0015"
        ' J0016 is not selected. J0017 is the only amount that is later multiplied by 100000
        ' before formatting.
        SQLSTR = SQLSTR + ", tb1.J0017 As tb1_J0017"
        SQLSTR = SQLSTR + ", tb1.J0018 As tb1_J0018"
        SQLSTR = SQLSTR + ", tb1.J0019 As tb1_J0019"


        SQLSTR = SQLSTR + ", tb1.NENDO  As tb1_NENDO "
        SQLSTR = SQLSTR + ", tb1.TCD  As tb1_TCD "
        SQLSTR = SQLSTR + ", tb1.HCD  As tb1_HCD "


        ' Main and category rows are stored in this one table and differ only by DIV. The main
        ' query keeps DIV 46, and the category query keeps DIV 47 to 52.
        SQLSTR = SQLSTR + " from JISY08F221 As tb1 "

        '----------------------------------------------------------------------------------------
        '　保険者指定の有無
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Without an insurer number, every insurer of the prefecture qualifies if it passes
            ' these filters: year between the bounds (quotes are doubled so they stay inside the
            ' literal), DIV 46, a 保険者マスタ row with the same HCD and TCD, and a 報告マスタ J_FPD of 1.
            ' The J_FPD check is a scalar subquery, so an insurer with no 報告マスタ row yields NULL
            ' and is dropped. HCD 901 to 914 are excluded. The prefecture number goes through
            ' Long.Parse and back, so "07" becomes 7; non-numeric text throws here, before the
            ' Try, without the method-name prefix.
            SQLSTR = SQLSTR + " where " & _
                " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'  " & _
                " and   tb1.TCD=" + Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & _
                " and   tb1.DIV=46" & _
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and   (select J_FPD from 報告マスタ" & _
                " where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Applies the same filters plus an exact insurer match. The insurer number is
            ' normalised the same way, so "012" becomes 12, and a non-numeric value throws before
            ' any query runs.
            SQLSTR = SQLSTR + " where " & _
                " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'  " & _
                " and   tb1.TCD=" + Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & "  " & _
                " and   tb1.HCD=" + Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & "  " & _
                " and   tb1.DIV=46" & _
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and   (select J_FPD from 報告マスタ" & _
                " where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' A caller sees True on success and an exception on failure, because the Catch always
        ' rethrows.
        DJOY07021F10 = False                                            ' 戻り値

        Try

            ' MAINDR stays open for the whole loop, while SUBDR runs its own query for each row,
            ' so both readers are open at the same time.
            MAINDR = dbj.ExecuteSql2(SQLSTR)                            'SQL実行

            ' When no main rows match, nothing is appended, OUTCNT is unchanged and the function
            ' still returns True.
            If MAINDR.HasRows Then

                ' One output record is appended per main row, in whatever order the database
                ' returns them, since the main query has no ORDER BY.
                While MAINDR.Read                                       '１レコード取得

                    ' The year column must convert to Date. It is written into the category query
                    ' as yyyy/MM/dd, where the / is the current culture's date separator under
                    ' .NET custom formatting.
                    Dim nendo As Date = MAINDR("tb1_NENDO")
                    SQLSTR2 = ""
                    ' Nine columns are selected per alias, in the fixed order J0001, J0011 to
                    ' J0015, J0017, J0018, J0019. The t1_ to t6_ aliases are the names the reads
                    ' below look up.
                    SQLSTR2 = SQLSTR2 + "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six aliases all refer to the same table, and each one is pinned to one
                    ' DIV further down.
                    SQLSTR2 = SQLSTR2 + " FROM JISY08F221 As t1,JISY08F221 As t2,JISY08F221 As t3,JISY08F221 As t4,JISY08F221 As t5,JISY08F221 As t6"
                    ' All six aliases share year, prefecture and insurer with t1, and t1 is tied
                    ' to the current main row. TCD and HCD are appended unquoted from MAINDR's
                    ' values.
                    SQLSTR2 = SQLSTR2 + " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" + nendo.ToString("yyyy/MM/dd") + "' AND t1.TCD=" & MAINDR("tb1_TCD") & " AND t1.HCD=" & MAINDR("tb1_HCD")
                    ' Each alias is fixed to one category row by DIV 47 through 52. The database
                    ' adds 01+46 … 06+46 itself. So t1…t6 are categories 1 to 6 of the same year,
                    ' prefecture and insurer as the DIV 46 main row. This is an inner join, so no
                    ' row comes back unless all six category rows exist. In that case every ARY
                    ' element keeps its start value ("0" for the amounts).
                    SQLSTR2 = SQLSTR2 + " AND t1.DIV=01+46 AND t2.DIV=02+46 AND t3.DIV=03+46 AND t4.DIV=04+46 AND t5.DIV=05+46 AND t6.DIV=06+46"
                    ' Disposes the previous main row's category reader before the variable is
                    ' overwritten. On the first pass SUBDR is still Nothing, so nothing is
                    ' disposed.
                    If SUBDR IsNot Nothing Then SUBDR.Dispose()
                    SUBDR = dbj.ExecuteSql2(SQLSTR2)                    'SQL実行


                    ' A Dim with a bound inside the loop allocates a fresh 55-element array (0 to
                    ' 54) on every pass, so nothing carries over from the previous main row.
                    ' Category n (1 to 6) occupies indices 9*(n-1) to 9*(n-1)+8, with these
                    ' offsets: 0 J0001, 1 to 5 J0011 to J0015, 6 J0017, 7 J0018, 8 J0019.
                    Dim ARY(54) As String
                    ' Seeds each amount slot with "0" except the J0001 slots (0, 9, 18, 27, 36,
                    ' 45) and the J0017 slots (6, 15, 24, 33, 42, 51). Those slots, and index 54,
                    ' stay Nothing unless a non-null value is read into them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        ARY(k) = "0"
                    Next

                    ' Only the first joined row is read, and any further rows the join returns are
                    ' ignored.
                    If SUBDR.HasRows Then

                        ' The result of Read is not checked, because HasRows above means at least
                        ' one row exists.
                        SUBDR.Read()

                        ' A null column leaves its ARY element at its start value, so blank and missing
                        ' values are treated alike below.
                        If IsDBNull(SUBDR("t1_J0001")) = False Then
                            ' Each index is the block base plus the column's offset. t1 has base
                            ' 0, so t1_J0001 goes to 0 and t1_J0019 goes to 8.
                            ARY(00) = SUBDR("t1_J0001")
                        End If
                        If IsDBNull(SUBDR("t1_J0011")) = False Then
                            ARY(01) = SUBDR("t1_J0011")
                        End If
                        If IsDBNull(SUBDR("t1_J0012")) = False Then
                            ARY(02) = SUBDR("t1_J0012")
                        End If
                        If IsDBNull(SUBDR("t1_J0013")) = False Then
                            ARY(03) = SUBDR("t1_J0013")
                        End If
                        If IsDBNull(SUBDR("t1_J0014")) = False Then
                            ARY(04) = SUBDR("t1_J0014")
                        End If
                        If IsDBNull(SUBDR("t1_J0015")) = False Then
                            ARY(05) = SUBDR("t1_J0015")
                        End If
                        If IsDBNull(SUBDR("t1_J0017")) = False Then
                            ARY(06) = SUBDR("t1_J0017")
                        End If
                        If IsDBNull(SUBDR("t1_J0018")) = False Then
                            ARY(07) = SUBDR("t1_J0018")
                        End If
                        If IsDBNull(SUBDR("t1_J0019")) = False Then
                            ARY(08) = SUBDR("t1_J0019")
                        End If
                        ' t2 starts at base 9, so t2_J0015 goes to 9 + 5 = 14.
                        If IsDBNull(SUBDR("t2_J0001")) = False Then
                            ARY(09) = SUBDR("t2_J0001")
                        End If
                        If IsDBNull(SUBDR("t2_J0011")) = False Then
                            ARY(10) = SUBDR("t2_J0011")
                        End If
                        If IsDBNull(SUBDR("t2_J0012")) = False Then
                            ARY(11) = SUBDR("t2_J0012")
                        End If
                        If IsDBNull(SUBDR("t2_J0013")) = False Then
                            ARY(12) = SUBDR("t2_J0013")
                        End If
                        If IsDBNull(SUBDR("t2_J0014")) = False Then
                            ARY(13) = SUBDR("t2_J0014")
                        End If
                        If IsDBNull(SUBDR("t2_J0015")) = False Then
                            ARY(14) = SUBDR("t2_J0015")
                        End If
                        If IsDBNull(SUBDR("t2_J0017")) = False Then
                            ARY(15) = SUBDR("t2_J0017")
                        End If
                        If IsDBNull(SUBDR("t2_J0018")) = False Then
                            ARY(16) = SUBDR("t2_J0018")
                        End If
                        If IsDBNull(SUBDR("t2_J0019")) = False Then
                            ARY(17) = SUBDR("t2_J0019")
                        End If
                        ' t3 starts at base 18, so t3_J0017 lands at 18 + 6 = 24, one of the
                        ' unseeded slots.
                        If IsDBNull(SUBDR("t3_J0001")) = False Then
                            ARY(18) = SUBDR("t3_J0001")
                        End If
                        If IsDBNull(SUBDR("t3_J0011")) = False Then
                            ARY(19) = SUBDR("t3_J0011")
                        End If
                        If IsDBNull(SUBDR("t3_J0012")) = False Then
                            ARY(20) = SUBDR("t3_J0012")
                        End If
                        If IsDBNull(SUBDR("t3_J0013")) = False Then
                            ARY(21) = SUBDR("t3_J0013")
                        End If
                        If IsDBNull(SUBDR("t3_J0014")) = False Then
                            ARY(22) = SUBDR("t3_J0014")
                        End If
                        If IsDBNull(SUBDR("t3_J0015")) = False Then
                            ARY(23) = SUBDR("t3_J0015")
                        End If
                        If IsDBNull(SUBDR("t3_J0017")) = False Then
                            ARY(24) = SUBDR("t3_J0017")
                        End If
                        If IsDBNull(SUBDR("t3_J0018")) = False Then
                            ARY(25) = SUBDR("t3_J0018")
                        End If
                        If IsDBNull(SUBDR("t3_J0019")) = False Then
                            ARY(26) = SUBDR("t3_J0019")
                        End If
                        ' t4 starts at base 27, and its values become the _34 variables below.
                        If IsDBNull(SUBDR("t4_J0001")) = False Then
                            ARY(27) = SUBDR("t4_J0001")
                        End If
                        If IsDBNull(SUBDR("t4_J0011")) = False Then
                            ARY(28) = SUBDR("t4_J0011")
                        End If
                        If IsDBNull(SUBDR("t4_J0012")) = False Then
                            ARY(29) = SUBDR("t4_J0012")
                        End If
                        If IsDBNull(SUBDR("t4_J0013")) = False Then
                            ARY(30) = SUBDR("t4_J0013")
                        End If
                        If IsDBNull(SUBDR("t4_J0014")) = False Then
                            ARY(31) = SUBDR("t4_J0014")
                        End If
                        If IsDBNull(SUBDR("t4_J0015")) = False Then
                            ARY(32) = SUBDR("t4_J0015")
                        End If
                        If IsDBNull(SUBDR("t4_J0017")) = False Then
                            ARY(33) = SUBDR("t4_J0017")
                        End If
                        If IsDBNull(SUBDR("t4_J0018")) = False Then
                            ARY(34) = SUBDR("t4_J0018")
                        End If
                        If IsDBNull(SUBDR("t4_J0019")) = False Then
                            ARY(35) = SUBDR("t4_J0019")
                        End If
                        ' t5 starts at base 36.
                        If IsDBNull(SUBDR("t5_J0001")) = False Then
                            ARY(36) = SUBDR("t5_J0001")
                        End If
                        If IsDBNull(SUBDR("t5_J0011")) = False Then
                            ARY(37) = SUBDR("t5_J0011")
                        End If
                        If IsDBNull(SUBDR("t5_J0012")) = False Then
                            ARY(38) = SUBDR("t5_J0012")
                        End If
                        If IsDBNull(SUBDR("t5_J0013")) = False Then
                            ARY(39) = SUBDR("t5_J0013")
                        End If
                        If IsDBNull(SUBDR("t5_J0014")) = False Then
                            ARY(40) = SUBDR("t5_J0014")
                        End If
                        If IsDBNull(SUBDR("t5_J0015")) = False Then
                            ARY(41) = SUBDR("t5_J0015")
                        End If
                        If IsDBNull(SUBDR("t5_J0017")) = False Then
                            ARY(42) = SUBDR("t5_J0017")
                        End If
                        If IsDBNull(SUBDR("t5_J0018")) = False Then
                            ARY(43) = SUBDR("t5_J0018")
                        End If
                        If IsDBNull(SUBDR("t5_J0019")) = False Then
                            ARY(44) = SUBDR("t5_J0019")
                        End If
                        ' t6 starts at base 45 and ends at 53, the last index read from the query.
                        If IsDBNull(SUBDR("t6_J0001")) = False Then
                            ARY(45) = SUBDR("t6_J0001")
                        End If
                        If IsDBNull(SUBDR("t6_J0011")) = False Then
                            ARY(46) = SUBDR("t6_J0011")
                        End If
                        If IsDBNull(SUBDR("t6_J0012")) = False Then
                            ARY(47) = SUBDR("t6_J0012")
                        End If
                        If IsDBNull(SUBDR("t6_J0013")) = False Then
                            ARY(48) = SUBDR("t6_J0013")
                        End If
                        If IsDBNull(SUBDR("t6_J0014")) = False Then
                            ARY(49) = SUBDR("t6_J0014")
                        End If
                        If IsDBNull(SUBDR("t6_J0015")) = False Then
                            ARY(50) = SUBDR("t6_J0015")
                        End If
                        If IsDBNull(SUBDR("t6_J0017")) = False Then
                            ARY(51) = SUBDR("t6_J0017")
                        End If
                        If IsDBNull(SUBDR("t6_J0018")) = False Then
                            ARY(52) = SUBDR("t6_J0018")
                        End If
                        If IsDBNull(SUBDR("t6_J0019")) = False Then
                            ARY(53) = SUBDR("t6_J0019")
                        End If
                    End If

                    ' An amount is still "0" when the joined row was missing or the column was
                    ' null, and is then written as zero.
                    ' The _34 variables hold the t4 values (ARY 27 to 35).
                    Dim J0001_1 As String = ARY(00)
                    Dim J0001_2 As String = ARY(09)
                    Dim J0001_3 As String = ARY(18)
                    Dim J0001_34 As String = ARY(27)
                    Dim J0001_5 As String = ARY(36)
                    Dim J0001_6 As String = ARY(45)

                    ' Each group gathers one column across the six blocks by stepping 9, so J0011
                    ' comes from indices 1, 10, 19, 28, 37 and 46.
                    Dim J0011_1 As String = ARY(01)
                    Dim J0011_2 As String = ARY(10)
                    Dim J0011_3 As String = ARY(19)
                    Dim J0011_34 As String = ARY(28)
                    Dim J0011_5 As String = ARY(37)
                    Dim J0011_6 As String = ARY(46)

                    Dim J0012_1 As String = ARY(02)
                    Dim J0012_2 As String = ARY(11)
                    Dim J0012_3 As String = ARY(20)
                    Dim J0012_34 As String = ARY(29)
                    Dim J0012_5 As String = ARY(38)
                    Dim J0012_6 As String = ARY(47)

                    Dim J0013_1 As String = ARY(03)
                    Dim J0013_2 As String = ARY(12)
                    Dim J0013_3 As String = ARY(21)
                    Dim J0013_34 As String = ARY(30)
                    Dim J0013_5 As String = ARY(39)
                    Dim J0013_6 As String = ARY(48)

                    Dim J0014_1 As String = ARY(04)
                    Dim J0014_2 As String = ARY(13)
                    Dim J0014_3 As String = ARY(22)
                    Dim J0014_34 As String = ARY(31)
                    Dim J0014_5 As String = ARY(40)
                    Dim J0014_6 As String = ARY(49)

                    Dim J0015_1 As String = ARY(05)
                    Dim J0015_2 As String = ARY(14)
                    Dim J0015_3 As String = ARY(23)
                    Dim J0015_34 As String = ARY(32)
                    Dim J0015_5 As String = ARY(41)
                    Dim J0015_6 As String = ARY(50)

                    ' J0017 values come from slots that were not seeded with "0". If no value was
                    ' read, they are Nothing rather than "0".
                    Dim J0017_1 As String = ARY(06)
                    Dim J0017_2 As String = ARY(15)
                    Dim J0017_3 As String = ARY(24)
                    Dim J0017_34 As String = ARY(33)
                    Dim J0017_5 As String = ARY(42)
                    Dim J0017_6 As String = ARY(51)

                    Dim J0018_1 As String = ARY(07)
                    Dim J0018_2 As String = ARY(16)
                    Dim J0018_3 As String = ARY(25)
                    Dim J0018_34 As String = ARY(34)
                    Dim J0018_5 As String = ARY(43)
                    Dim J0018_6 As String = ARY(52)

                    Dim J0019_1 As String = ARY(08)
                    Dim J0019_2 As String = ARY(17)
                    Dim J0019_3 As String = ARY(26)
                    Dim J0019_34 As String = ARY(35)
                    Dim J0019_5 As String = ARY(44)
                    Dim J0019_6 As String = ARY(53)

                    ' OUTCNT is advanced before writing, so if it is 4 on entry, the first record
                    ' written here fills column 5.
                    OUTCNT = OUTCNT + 1                                 '明細書発行枚数
                    ' ReDim Preserve keeps earlier records but can only grow the last dimension,
                    ' so the first bound must stay 200 wherever JISYFDW is resized. In the header
                    ' fields that follow, a year of 2019-04-01, prefecture 7 and insurer 12 give
                    ' "19", "07" and "012". Field 5 takes the value Refer2 returns for DIV of
                    ' 保険者マスタ with that HCD and TCD, and the "0" format rounds it to a whole
                    ' number.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' 1 様式コード
                    JISYFDW(0, OUTCNT) = Date.Parse(MAINDR("tb1_NENDO")).ToString("yy")

                    ' 2 都道府県コード
                    JISYFDW(1, OUTCNT) = Val(MAINDR("tb1_TCD")).ToString("00")

                    ' 3 保険者番号
                    JISYFDW(2, OUTCNT) = Val(MAINDR("tb1_HCD")).ToString("000")

                    ' 4 帳票種別（基本分）
                    JISYFDW(3, OUTCNT) = "10"

                    ' 5 処理年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' 6 広域連合等保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MAINDR("tb1_HCD") & " and TCD=" & MAINDR("tb1_TCD"))).ToString("0")

                    ' 7 (予備)
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Row 47 takes the main row's J0001. When LenB reports less than 10, spaces
                    ' are appended to make up 10 minus LenB, so a value with LenB 3 gets 7 spaces;
                    ' longer values are kept whole, not cut. Rows 7 to 46 and 54 to 76 are not
                    ' written here.
                    JISYFDW(47, OUTCNT) = If(LenB(MAINDR("tb1_J0001")) < 10, MAINDR("tb1_J0001") & New String(" ", 10 - LenB(MAINDR("tb1_J0001"))), MAINDR("tb1_J0001"))
                    ' Each amount becomes a sign character plus twelve digits: "0" for zero or
                    ' more, "-" otherwise, then the absolute value padded with zeros. So 1234
                    ' gives "0000000001234" and -56 gives "-000000000056". The format rounds away
                    ' any fraction, and a value of 10^12 or more prints more than twelve digits.
                    ' The sign test and Decimal.Parse rely on VB's implicit conversion of the
                    ' reader value.
                    JISYFDW(77, OUTCNT) = If(MAINDR("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(MAINDR("tb1_J0012") >= 0, "0" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(MAINDR("tb1_J0013") >= 0, "0" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(MAINDR("tb1_J0014") >= 0, "0" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0014"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(MAINDR("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 1.5 becomes 150000 and
                    ' is written as "0000000150000". The sign test uses the unscaled value, which
                    ' has the same sign.
                    JISYFDW(82, OUTCNT) = If(MAINDR("tb1_J0017") >= 0, "0" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0017") * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(MAINDR("tb1_J0018") >= 0, "0" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0018"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(MAINDR("tb1_J0019") >= 0, "0" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0019"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(MAINDR("tb1_J0019"))).ToString("000000000000"))

                    ' Category blocks follow the main row's layout. Category n puts J0001 in row
                    ' 47 + n and its eight amounts in rows 77 + 8n to 84 + 8n, so category 1 uses
                    ' row 48 and rows 85 to 92.
                    JISYFDW(48, OUTCNT) = If(LenB(J0001_1) < 10, J0001_1 + New String(" ", 10 - LenB(J0001_1)), J0001_1)
                    JISYFDW(85, OUTCNT) = If(J0011_1 >= 0, "0" + Math.Abs(Decimal.Parse(J0011_1)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0011_1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(J0012_1 >= 0, "0" + Math.Abs(Decimal.Parse(J0012_1)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0012_1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J0013_1 >= 0, "0" + Math.Abs(Decimal.Parse(J0013_1)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0013_1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J0014_1 >= 0, "0" + Math.Abs(Decimal.Parse(J0014_1)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0014_1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J0015_1 >= 0, "0" + Math.Abs(Decimal.Parse(J0015_1)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0015_1)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J0017_1 >= 0, "0" + Math.Abs(Decimal.Parse(J0017_1 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0017_1 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J0018_1 >= 0, "0" + Math.Abs(Decimal.Parse(J0018_1)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0018_1)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(J0019_1 >= 0, "0" + Math.Abs(Decimal.Parse(J0019_1)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0019_1)).ToString("000000000000"))
                    ' Category 2 fills row 49 and rows 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(J0001_2) < 10, J0001_2 + New String(" ", 10 - LenB(J0001_2)), J0001_2)
                    JISYFDW(93, OUTCNT) = If(J0011_2 >= 0, "0" + Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J0012_2 >= 0, "0" + Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(J0013_2 >= 0, "0" + Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J0014_2 >= 0, "0" + Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J0015_2 >= 0, "0" + Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J0017_2 >= 0, "0" + Math.Abs(Decimal.Parse(J0017_2 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0017_2 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J0018_2 >= 0, "0" + Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J0019_2 >= 0, "0" + Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000"))
                    ' Category 3 fills row 50 and rows 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(J0001_3) < 10, J0001_3 + New String(" ", 10 - LenB(J0001_3)), J0001_3)
                    JISYFDW(101, OUTCNT) = If(J0011_3 >= 0, "0" + Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J0012_3 >= 0, "0" + Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(J0013_3 >= 0, "0" + Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(J0014_3 >= 0, "0" + Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(J0015_3 >= 0, "0" + Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(J0017_3 >= 0, "0" + Math.Abs(Decimal.Parse(J0017_3 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0017_3 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(J0018_3 >= 0, "0" + Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(J0019_3 >= 0, "0" + Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000"))
                    ' Category 4, taken from the _34 variables, fills row 51 and rows 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(J0001_34) < 10, J0001_34 + New String(" ", 10 - LenB(J0001_34)), J0001_34)
                    JISYFDW(109, OUTCNT) = If(J0011_34 >= 0, "0" + Math.Abs(Decimal.Parse(J0011_34)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0011_34)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(J0012_34 >= 0, "0" + Math.Abs(Decimal.Parse(J0012_34)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0012_34)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(J0013_34 >= 0, "0" + Math.Abs(Decimal.Parse(J0013_34)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0013_34)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(J0014_34 >= 0, "0" + Math.Abs(Decimal.Parse(J0014_34)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0014_34)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(J0015_34 >= 0, "0" + Math.Abs(Decimal.Parse(J0015_34)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0015_34)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(J0017_34 >= 0, "0" + Math.Abs(Decimal.Parse(J0017_34 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0017_34 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(J0018_34 >= 0, "0" + Math.Abs(Decimal.Parse(J0018_34)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0018_34)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(J0019_34 >= 0, "0" + Math.Abs(Decimal.Parse(J0019_34)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0019_34)).ToString("000000000000"))
                    ' Category 5 fills row 52 and rows 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(J0001_5) < 10, J0001_5 + New String(" ", 10 - LenB(J0001_5)), J0001_5)
                    JISYFDW(117, OUTCNT) = If(J0011_5 >= 0, "0" + Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(J0012_5 >= 0, "0" + Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(J0013_5 >= 0, "0" + Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(J0014_5 >= 0, "0" + Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(J0015_5 >= 0, "0" + Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(J0017_5 >= 0, "0" + Math.Abs(Decimal.Parse(J0017_5 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0017_5 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(J0018_5 >= 0, "0" + Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(J0019_5 >= 0, "0" + Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000"))
                    ' Category 6 fills row 53 and rows 125 to 132, the last rows this method
                    ' writes. Rows 133 to 200 are left as they were.
                    JISYFDW(53, OUTCNT) = If(LenB(J0001_6) < 10, J0001_6 + New String(" ", 10 - LenB(J0001_6)), J0001_6)
                    JISYFDW(125, OUTCNT) = If(J0011_6 >= 0, "0" + Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(J0012_6 >= 0, "0" + Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(J0013_6 >= 0, "0" + Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(J0014_6 >= 0, "0" + Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(J0015_6 >= 0, "0" + Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(J0017_6 >= 0, "0" + Math.Abs(Decimal.Parse(J0017_6 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0017_6 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(J0018_6 >= 0, "0" + Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(J0019_6 >= 0, "0" + Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000"))

                End While

            End If
        Catch ex As Exception
            ' Wraps any failure from the query loop, putting the method name in front of the
            ' message and keeping the original as InnerException. Callers therefore get an
            ' exception rather than a False result.
            Throw New Exception("DJOY07021F10 " + ex.Message, ex)      '呼出もとにエラーを戻す
        Finally
            ' Runs on both success and failure. SUBDR holds only the last main row's reader,
            ' because earlier ones were disposed inside the loop, and it is released before
            ' MAINDR.
            If SUBDR IsNot Nothing Then SUBDR.Dispose()
            If MAINDR IsNot Nothing Then
                MAINDR.Dispose()                                        'データリーダークラス開放
            End If
        End Try
        ' This line is reached only when the Try block finished without an exception.
        DJOY07021F10 = True

    End Function

End Class
