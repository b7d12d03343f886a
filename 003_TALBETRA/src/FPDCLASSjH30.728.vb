' Builds fixed-layout statistical records for each fiscal-year, prefecture and insurer key and
' stores them column by column in the shared two-dimensional string array JISYFDW, with OUTCNT
' tracking the last filled column. An outer query reads the DIV=1 rows of JISY09F21 that pass the
' master-table filters. For each of those rows, a six-way self-join fetches the DIV 2 to 7 rows of
' the same key, and a lookup in JISY09F22 fetches J0151. Every value is then turned into a padded
' text field or a signed 13-character amount. JISYFDW and OUTCNT are reset at the start of each
' call, so callers read them only after it returns. Two shared helpers prepare the caller's values
' for the SQL text.
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Globalization

Imports Microsoft.Win32

Partial Public Class FPDCLASSjH30

    '************************************************************************************************
    '*　処理名　：国保・総括調整基金拠出金等分FPｺﾚｸｼｮﾝ作成
    '*
    '*　関数名　：Public Function DJOY08021F01(ByVal g開始年度 As String, ByVal g終了年度 As String, _
    '*                                         ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
    '*
    '*　【引数】　:g開始年度　　: 2000/04/01DATE型
    '*　　　　　　:g終了年度　　: 2001/03/31DATE型
    '*     　　    :gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ :戻り用　 String型
    '*     　　    :gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ   :戻り用　 String型
    '*　【戻り値】: True : 正常終了
    '*　　　　　　: False: 異常終了
    '*　【機能説明】 : 国保・総括調整基金拠出金等分FPｺﾚｸｼｮﾝ作成
    '*　
    '*　更　新　:  H15.05.01 保険者複数
    '************************************************************************************************
    Function DJOY08021F01(ByVal g開始年度 As String, ByVal g終了年度 As String,
                     ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' SQL holds the outer query and is built once, before the Try.
        Dim SQL As String
        ' SQL1 is rebuilt twice for every outer row: first for the six-way join, then for the
        ' JISY09F22 lookup.
        Dim SQL1 As String
        ' dbReader stays open for the whole loop, while dbREADER1 is replaced for each inner
        ' query. Both are disposed in the Finally block.
        Dim dbReader As OdbcDataReader = Nothing : Dim dbREADER1 As OdbcDataReader = Nothing

        '----------------------------------------------------------------------------------------------------------------------------------
        '一行目
        '----------------------------------------------------------------------------------------------------------------------------------
        SQL = ""
        SQL1 = ""
        ' OUTCNT is the index of the last written record column. Starting at -1 makes the first
        ' row's increment land on column 0, the column ReDim creates. After the call, OUTCNT + 1
        ' is the number of records, and -1 means none, even though the array still has one column.
        OUTCNT = -1

        ' This discards whatever the previous call left. The first dimension, 0 to 200, is the
        ' field number and the second is the record. Only the last dimension can grow under ReDim
        ' Preserve, which is why each record is a column rather than a row.
        ReDim JISYFDW(200, 0)

        ' The outer row supplies the key (NENDO, TCD, HCD), the text value J0001 for field 47, and
        ' the amounts J0011 to J0019 for fields 77 to 85. Later code reads these columns only by
        ' their aliases.
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0016 As tb1_J0016"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        SQL = SQL & " from JISY09F21 As tb1 "

        ' An empty insurer number, or Nothing (which VB's string "=" treats as ""), selects every
        ' insurer of the prefecture; otherwise only that insurer is selected. Both branches also
        ' require: NENDO inside the inclusive range, DIV=1, an HCD that exists in 保険者マスタ for the
        ' same TCD, 報告マスタ J_FPD equal to 1, and HCD outside 901 to 914. When 報告マスタ has no row, the
        ' scalar subquery gives NULL, so the comparison fails and the row is dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where " _
            & " tb1.NENDO between '" & QuoteSqlText08021(g開始年度) & "' and '" & QuoteSqlText08021(g終了年度) & "' " _
            & "  and " _
            & "  tb1.TCD=" & FormatSqlInteger08021(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & "  and " _
            & "  tb1.DIV=1 and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
            & "  and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
            & "  and " _
            & "  HCD=tb1.HCD)=1 and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' These strings are built before the Try. A FormatException or OverflowException from
            ' FormatSqlInteger08021 therefore reaches the caller without the "DJOY08021F01 "
            ' prefix, and no query runs. For example, " 27" becomes 27, while "abc" throws here.
            SQL = SQL & " where " _
            & " tb1.NENDO between '" & QuoteSqlText08021(g開始年度) & "' and '" & QuoteSqlText08021(g終了年度) & "' " _
            & "  and " _
            & "  tb1.TCD=" & FormatSqlInteger08021(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & "   and " _
            & "  tb1.HCD=" & FormatSqlInteger08021(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
            & "   and " _
            & "  tb1.DIV=1 and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
            & "  and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
            & "  and " _
            & "  HCD=tb1.HCD)=1 and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' False only holds until the loop finishes. Every failure inside the Try is rethrown
        ' rather than returned, so a caller sees either True or an exception.
        DJOY08021F01 = False

        Try

            ' The outer query has no ORDER BY, so the order of the records in JISYFDW is whatever
            ' order the database returns the rows in.
            dbReader = dbj.ExecuteSql2(SQL)

            'レコードがある場合のみデータを書き込む準備
            If dbReader.HasRows = True Then

                ' Each outer row yields exactly one record, even when both inner queries find
                ' nothing. The steps per row are: the DIV 2 to 7 join, the JISY09F22 lookup,
                ' copying into the w variables, then formatting the fields.
                Do While dbReader.Read

                    Dim wdate As Date

                    ' The NENDO value is converted implicitly to Date. It is used only to build
                    ' the key text for the two inner queries.
                    wdate = dbReader("tb1_NENDO")

                    SQL1 = ""
                    ' This per-row query reads the other six DIV rows of the same key, one alias
                    ' per DIV, so a single result row carries all sixty values.
                    SQL1 = SQL1 & "SELECT " _
                        & "t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019" _
                        & ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019" _
                        & ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019" _
                        & ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019" _
                        & ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019" _
                        & ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SQL1 = SQL1 & " FROM JISY09F21 As t1,JISY09F21 As t2,JISY09F21 As t3,JISY09F21 As t4,JISY09F21 As t5,JISY09F21 As t6"
                    ' The '/' in a .NET custom date format is the current culture's date
                    ' separator, so the NENDO literal uses whatever separator that culture
                    ' defines. TCD and HCD are appended from the outer row as they were read.
                    SQL1 = SQL1 & " WHERE " _
                            & "t1.NENDO = t2.NENDO AND " _
                            & "t1.TCD   = t2.TCD AND " _
                            & "t1.HCD   = t2.HCD AND " _
                            & "t1.NENDO = t3.NENDO AND " _
                            & "t1.TCD   = t3.TCD AND " _
                            & "t1.HCD   = t3.HCD AND " _
                            & "t1.NENDO = t4.NENDO AND " _
                            & "t1.TCD   = t4.TCD AND " _
                            & "t1.HCD   = t4.HCD AND " _
                            & "t1.NENDO = t5.NENDO AND " _
                            & "t1.TCD   = t5.TCD AND " _
                            & "t1.HCD   = t5.HCD AND " _
                            & "t1.NENDO = t6.NENDO AND " _
                            & "t1.TCD   = t6.TCD AND " _
                            & "t1.HCD   = t6.HCD AND " _
                            & " t1.NENDO='" & wdate.ToString("yyyy/MM/dd") & "'" _
                            & " AND t1.TCD=" & dbReader("tb1_TCD") _
                            & " AND t1.HCD=" & dbReader("tb1_HCD")
                    ' SQL evaluates 01+1 through 06+1 to DIV 2 through 7, so t1 is DIV=2 and t6 is
                    ' DIV=7. The DIV=1 row is the one read by the outer query. All six tables are
                    ' inner-joined on NENDO, TCD and HCD. If any one of the six DIV rows is
                    ' missing, no row comes back and every cs amount entry keeps "0".
                    SQL1 = SQL1 & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' On the first row dbREADER1 is still Nothing. On later rows, the previous
                    ' row's reader is disposed before it is replaced.
                    If dbREADER1 IsNot Nothing Then dbREADER1.Dispose()
                    dbREADER1 = dbj.ExecuteSql2(SQL1)

                    ' cs(k*10 + j) holds table t(k+1): j = 0 is J0001 and j = 1 to 9 are J0011 to
                    ' J0019, so cs(34) is t4.J0014. An amount entry keeps "0" for a NULL column
                    ' and when the join returns no row, and is written as zero.
                    Dim cs(60) As String
                    ' Only the amount slots are preset to "0", so a missing amount is written as
                    ' zero. The J0001 slots (0, 10, 20, 30, 40 and 50) stay Nothing when their
                    ' column is NULL or the join is empty.
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then cs(k0) = "0"
                    Next
                    ' Only the first joined row is read. When there is none, every slot keeps the
                    ' value set just above.
                    If dbREADER1.HasRows = True AndAlso dbREADER1.Read() Then

                        ' Slots 0 to 9 come from t1, the DIV 2 row. Each non-NULL value is
                        ' converted implicitly to String before it is stored.
                        If Not IsDBNull(dbREADER1("t1_J0001")) Then
                            cs(0) = dbREADER1("t1_J0001")
                        End If
                        If Not IsDBNull(dbREADER1("t1_J0011")) Then
                            cs(1) = dbREADER1("t1_J0011")
                        End If
                        If Not IsDBNull(dbREADER1("t1_J0012")) Then
                            cs(2) = dbREADER1("t1_J0012")
                        End If
                        If Not IsDBNull(dbREADER1("t1_J0013")) Then
                            cs(3) = dbREADER1("t1_J0013")
                        End If
                        If Not IsDBNull(dbREADER1("t1_J0014")) Then
                            cs(4) = dbREADER1("t1_J0014")
                        End If
                        If Not IsDBNull(dbREADER1("t1_J0015")) Then
                            cs(5) = dbREADER1("t1_J0015")
                        End If
                        If Not IsDBNull(dbREADER1("t1_J0016")) Then
                            cs(6) = dbREADER1("t1_J0016")
                        End If
                        If Not IsDBNull(dbREADER1("t1_J0017")) Then
                            cs(7) = dbREADER1("t1_J0017")
                        End If
                        If Not IsDBNull(dbREADER1("t1_J0018")) Then
                            cs(8) = dbREADER1("t1_J0018")
                        End If
                        If Not IsDBNull(dbREADER1("t1_J0019")) Then
                            cs(9) = dbREADER1("t1_J0019")
                        End If
                        ' Slots 10 to 19 come from t2, the DIV 3 row.
                        If Not IsDBNull(dbREADER1("t2_J0001")) Then
                            cs(10) = dbREADER1("t2_J0001")
                        End If
                        If Not IsDBNull(dbREADER1("t2_J0011")) Then
                            cs(11) = dbREADER1("t2_J0011")
                        End If
                        If Not IsDBNull(dbREADER1("t2_J0012")) Then
                            cs(12) = dbREADER1("t2_J0012")
                        End If
                        If Not IsDBNull(dbREADER1("t2_J0013")) Then
                            cs(13) = dbREADER1("t2_J0013")
                        End If
                        If Not IsDBNull(dbREADER1("t2_J0014")) Then
                            cs(14) = dbREADER1("t2_J0014")
                        End If
                        If Not IsDBNull(dbREADER1("t2_J0015")) Then
                            cs(15) = dbREADER1("t2_J0015")
                        End If
                        If Not IsDBNull(dbREADER1("t2_J0016")) Then
                            cs(16) = dbREADER1("t2_J0016")
                        End If
                        If Not IsDBNull(dbREADER1("t2_J0017")) Then
                            cs(17) = dbREADER1("t2_J0017")
                        End If
                        If Not IsDBNull(dbREADER1("t2_J0018")) Then
                            cs(18) = dbREADER1("t2_J0018")
                        End If
                        If Not IsDBNull(dbREADER1("t2_J0019")) Then
                            cs(19) = dbREADER1("t2_J0019")
                        End If
                        ' Slots 20 to 29 come from t3, the DIV 4 row.
                        If Not IsDBNull(dbREADER1("t3_J0001")) Then
                            cs(20) = dbREADER1("t3_J0001")
                        End If
                        If Not IsDBNull(dbREADER1("t3_J0011")) Then
                            cs(21) = dbREADER1("t3_J0011")
                        End If
                        If Not IsDBNull(dbREADER1("t3_J0012")) Then
                            cs(22) = dbREADER1("t3_J0012")
                        End If
                        If Not IsDBNull(dbREADER1("t3_J0013")) Then
                            cs(23) = dbREADER1("t3_J0013")
                        End If
                        If Not IsDBNull(dbREADER1("t3_J0014")) Then
                            cs(24) = dbREADER1("t3_J0014")
                        End If
                        If Not IsDBNull(dbREADER1("t3_J0015")) Then
                            cs(25) = dbREADER1("t3_J0015")
                        End If
                        If Not IsDBNull(dbREADER1("t3_J0016")) Then
                            cs(26) = dbREADER1("t3_J0016")
                        End If
                        If Not IsDBNull(dbREADER1("t3_J0017")) Then
                            cs(27) = dbREADER1("t3_J0017")
                        End If
                        If Not IsDBNull(dbREADER1("t3_J0018")) Then
                            cs(28) = dbREADER1("t3_J0018")
                        End If
                        If Not IsDBNull(dbREADER1("t3_J0019")) Then
                            cs(29) = dbREADER1("t3_J0019")
                        End If
                        ' Slots 30 to 39 come from t4, the DIV 5 row.
                        If Not IsDBNull(dbREADER1("t4_J0001")) Then
                            cs(30) = dbREADER1("t4_J0001")
                        End If
                        If Not IsDBNull(dbREADER1("t4_J0011")) Then
                            cs(31) = dbREADER1("t4_J0011")
                        End If
                        If Not IsDBNull(dbREADER1("t4_J0012")) Then
                            cs(32) = dbREADER1("t4_J0012")
                        End If
                        If Not IsDBNull(dbREADER1("t4_J0013")) Then
                            cs(33) = dbREADER1("t4_J0013")
                        End If
                        If Not IsDBNull(dbREADER1("t4_J0014")) Then
                            cs(34) = dbREADER1("t4_J0014")
                        End If
                        If Not IsDBNull(dbREADER1("t4_J0015")) Then
                            cs(35) = dbREADER1("t4_J0015")
                        End If
                        If Not IsDBNull(dbREADER1("t4_J0016")) Then
                            cs(36) = dbREADER1("t4_J0016")
                        End If
                        If Not IsDBNull(dbREADER1("t4_J0017")) Then
                            cs(37) = dbREADER1("t4_J0017")
                        End If
                        If Not IsDBNull(dbREADER1("t4_J0018")) Then
                            cs(38) = dbREADER1("t4_J0018")
                        End If
                        If Not IsDBNull(dbREADER1("t4_J0019")) Then
                            cs(39) = dbREADER1("t4_J0019")
                        End If
                        ' Slots 40 to 49 come from t5, the DIV 6 row.
                        If Not IsDBNull(dbREADER1("t5_J0001")) Then
                            cs(40) = dbREADER1("t5_J0001")
                        End If
                        If Not IsDBNull(dbREADER1("t5_J0011")) Then
                            cs(41) = dbREADER1("t5_J0011")
                        End If
                        If Not IsDBNull(dbREADER1("t5_J0012")) Then
                            cs(42) = dbREADER1("t5_J0012")
                        End If
                        If Not IsDBNull(dbREADER1("t5_J0013")) Then
                            cs(43) = dbREADER1("t5_J0013")
                        End If
                        If Not IsDBNull(dbREADER1("t5_J0014")) Then
                            cs(44) = dbREADER1("t5_J0014")
                        End If
                        If Not IsDBNull(dbREADER1("t5_J0015")) Then
                            cs(45) = dbREADER1("t5_J0015")
                        End If
                        If Not IsDBNull(dbREADER1("t5_J0016")) Then
                            cs(46) = dbREADER1("t5_J0016")
                        End If
                        If Not IsDBNull(dbREADER1("t5_J0017")) Then
                            cs(47) = dbREADER1("t5_J0017")
                        End If
                        If Not IsDBNull(dbREADER1("t5_J0018")) Then
                            cs(48) = dbREADER1("t5_J0018")
                        End If
                        If Not IsDBNull(dbREADER1("t5_J0019")) Then
                            cs(49) = dbREADER1("t5_J0019")
                        End If
                        ' Slots 50 to 59 come from t6, the DIV 7 row.
                        If Not IsDBNull(dbREADER1("t6_J0001")) Then
                            cs(50) = dbREADER1("t6_J0001")
                        End If
                        If Not IsDBNull(dbREADER1("t6_J0011")) Then
                            cs(51) = dbREADER1("t6_J0011")
                        End If
                        If Not IsDBNull(dbREADER1("t6_J0012")) Then
                            cs(52) = dbREADER1("t6_J0012")
                        End If
                        If Not IsDBNull(dbREADER1("t6_J0013")) Then
                            cs(53) = dbREADER1("t6_J0013")
                        End If
                        If Not IsDBNull(dbREADER1("t6_J0014")) Then
                            cs(54) = dbREADER1("t6_J0014")
                        End If
                        If Not IsDBNull(dbREADER1("t6_J0015")) Then
                            cs(55) = dbREADER1("t6_J0015")
                        End If
                        If Not IsDBNull(dbREADER1("t6_J0016")) Then
                            cs(56) = dbREADER1("t6_J0016")
                        End If
                        If Not IsDBNull(dbREADER1("t6_J0017")) Then
                            cs(57) = dbREADER1("t6_J0017")
                        End If
                        If Not IsDBNull(dbREADER1("t6_J0018")) Then
                            cs(58) = dbREADER1("t6_J0018")
                        End If
                        If Not IsDBNull(dbREADER1("t6_J0019")) Then
                            cs(59) = dbREADER1("t6_J0019")
                        End If

                    End If

                    SQL1 = ""
                    ' J0151 of JISY09F22 is looked up by the same key, with no DIV condition, and
                    ' only the first row returned is used.
                    SQL1 = SQL1 & "SELECT " _
                    & "t1.J0151 As t1_J0151"
                    SQL1 = SQL1 & " FROM JISY09F22 As t1"
                    SQL1 = SQL1 & " WHERE " _
                        & " t1.NENDO='" & wdate.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & dbReader("tb1_TCD") _
                        & " AND t1.HCD=" & dbReader("tb1_HCD")

                    If dbREADER1 IsNot Nothing Then dbREADER1.Dispose()
                    dbREADER1 = dbj.ExecuteSql2(SQL1)
                    ' Only cs1(0) is read later.
                    Dim cs1(1) As String
                    cs1(0) = "0"
                    If dbREADER1.HasRows = True AndAlso dbREADER1.Read() Then

                        If Not IsDBNull(dbREADER1("t1_J0151")) Then
                            cs1(0) = dbREADER1("t1_J0151")
                        End If

                    End If

                    ' Field 140 is J0151 of JISY09F22 multiplied by 100000000 before formatting,
                    ' so 1.5 becomes "0000150000000". cs1(0) starts at "0". A
                    ' missing JISY09F22 row or a NULL J0151 therefore yields "0000000000000"
                    ' rather than an error.
                    Dim w151X As String = cs1(0)

                    ' The w names do not follow the field numbers (for example, w75X and w75XX are
                    ' different values), so go by the cs index. These six J0001 values become text
                    ' fields 48 to 53, one per DIV from 2 to 7. Each is padded with spaces to 10
                    ' as measured by LenB; a longer value is kept whole, not cut.
                    Dim w10X As String = cs(0)
                    Dim w75X As String = cs(10)
                    Dim w76X As String = cs(20)
                    Dim w77X As String = cs(30)
                    Dim w78X As String = cs(40)
                    Dim w79X As String = cs(50)

                    ' For amounts, cs(k*10 + j) with j from 1 to 9 becomes field 86 + 9k + j - 1.
                    ' For example, cs(34) goes to w93X and then to field 116, and cs(41) goes to
                    ' w75XX and then to field 122.
                    Dim w11X As String = cs(1)
                    Dim w72X As String = cs(11)
                    Dim w73X As String = cs(21)
                    Dim w74X As String = cs(31)
                    Dim w75XX As String = cs(41)
                    Dim w76XX As String = cs(51)

                    ' These are J0012 from DIV 2 to 7, which feed fields 87, 96, 105, 114, 123 and
                    ' 132.
                    Dim w12X As String = cs(2)
                    Dim w81X As String = cs(12)
                    Dim w82X As String = cs(22)
                    Dim w83X As String = cs(32)
                    Dim w84X As String = cs(42)
                    Dim w85X As String = cs(52)

                    ' These are J0013 from DIV 2 to 7, which feed fields 88, 97, 106, 115, 124 and
                    ' 133.
                    Dim w13X As String = cs(3)
                    Dim w86X As String = cs(13)
                    Dim w87X As String = cs(23)
                    Dim w88X As String = cs(33)
                    Dim w89X As String = cs(43)
                    Dim w90X As String = cs(53)

                    ' These are J0014 from DIV 2 to 7, which feed fields 89, 98, 107, 116, 125 and
                    ' 134.
                    Dim w14X As String = cs(4)
                    Dim w91X As String = cs(14)
                    Dim w92X As String = cs(24)
                    Dim w93X As String = cs(34)
                    Dim w94X As String = cs(44)
                    Dim w95X As String = cs(54)

                    ' These are J0015 from DIV 2 to 7, which feed fields 90, 99, 108, 117, 126 and
                    ' 135.
                    Dim w15X As String = cs(5)
                    Dim w96X As String = cs(15)
                    Dim w97X As String = cs(25)
                    Dim w98X As String = cs(35)
                    Dim w99X As String = cs(45)
                    Dim w100X As String = cs(55)

                    ' These are J0016 from DIV 2 to 7, which feed fields 91, 100, 109, 118, 127
                    ' and 136.
                    Dim w16X As String = cs(6)
                    Dim w101X As String = cs(16)
                    Dim w102X As String = cs(26)
                    Dim w103X As String = cs(36)
                    Dim w104X As String = cs(46)
                    Dim w105X As String = cs(56)

                    ' These are J0017 from DIV 2 to 7. They are multiplied by 100000 before
                    ' formatting (fields 92, 101, 110, 119, 128 and 137), just as the outer row's
                    ' J0017 is for field 83. For example, 2.5 becomes "0000000250000".
                    Dim w17X As String = cs(7)
                    Dim w106X As String = cs(17)
                    Dim w107X As String = cs(27)
                    Dim w108X As String = cs(37)
                    Dim w109X As String = cs(47)
                    Dim w110X As String = cs(57)

                    ' These are J0018 from DIV 2 to 7, which feed fields 93, 102, 111, 120, 129
                    ' and 138.
                    Dim w18X As String = cs(8)
                    Dim w111X As String = cs(18)
                    Dim w112X As String = cs(28)
                    Dim w113X As String = cs(38)
                    Dim w114X As String = cs(48)
                    Dim w115X As String = cs(58)

                    ' These are J0019 from DIV 2 to 7, which feed fields 94, 103, 112, 121, 130
                    ' and 139.
                    Dim w19X As String = cs(9)
                    Dim w116X As String = cs(19)
                    Dim w117X As String = cs(29)
                    Dim w118X As String = cs(39)
                    Dim w119X As String = cs(49)
                    Dim w120X As String = cs(59)

                    ' OUTCNT is raised before any field is written, so an exception while
                    ' formatting leaves this column partly filled but already counted. On the
                    ' third row, OUTCNT becomes 2 and the array grows to (200, 2).
                    OUTCNT = OUTCNT + 1

                    '１行追加
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Date.Parse reads the value's string form in the current culture, and "yy"
                    ' keeps two digits, so year 2021 gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")
                    ' Val gives 0 for non-numeric text. Format "00" gives 5 → "05"; a value of 100
                    ' or more prints every digit.
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")
                    ' Format "000" pads HCD, so 7 becomes "007" and 27 becomes "027".
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")
                    ' Field 3 is the same constant for every record.
                    JISYFDW(3, OUTCNT) = "01"
                    ' Field 4 is the machine's current date when the record is built, as six
                    ' digits in yyMMdd form, not a value taken from NENDO.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV of 保険者マスタ is looked up by HCD and TCD. Val returns 0 for
                    ' empty or non-numeric text, so such a lookup result gives "0". The format "0"
                    ' keeps every digit, so a value of 10 or more is wider than one character.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")

                    ' Field 6 is 84 spaces. Each amount field below is one sign character, "0" for
                    ' zero or more and "-" otherwise, followed by the absolute value formatted
                    ' with twelve zeros. The format has no decimal point, so any fraction is
                    ' rounded off: 1234 gives "0000000001234" and -1234 gives "-000000001234". A
                    ' value over twelve digits makes the field longer. Outer-row amounts are used
                    ' as read, with no NULL substitute. This method writes nothing to fields 7 to
                    ' 46, 54 to 76 or 141 to 200.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    'Tokei-list -- 30.11.09  - S
                    '出産育児一時金の医療方式による給付費(float)
                    JISYFDW(140, OUTCNT) = If(CDbl(w151X) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(w151X) * 100000000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(w151X) * 100000000))).ToString("000000000000"))
                    'Tokei-list -- 30.11.09  - E


                    '介護給付金
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J0001")) < 10, dbReader("tb1_J0001") & New String(" "c, 10 - LenB(dbReader("tb1_J0001"))), dbReader("tb1_J0001"))


                    'Tokei-list -- 30.11.09  - S
                    '一般被保険者に係る介護給付費
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse((dbReader("tb1_J0011")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((dbReader("tb1_J0011")))).ToString("000000000000"))
                    'Tokei-list -- 30.11.09  - E

                    'Tokei-list -- 30.11.09  - S
                    '一般被保険者に係る介護給付直近補正再計算額
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse((dbReader("tb1_J0012")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((dbReader("tb1_J0012")))).ToString("000000000000"))
                    'Tokei-list -- 30.11.09  - E

                    'Tokei-list -- 30.11.09  - S
                    '前期高齢者の加入にｽる被保険者が介護保険料に支払った金額
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse((dbReader("tb1_J0013")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((dbReader("tb1_J0013")))).ToString("000000000000"))
                    'Tokei-list -- 30.11.09  - E

                    'Tokei-list -- 30.11.09  - S
                    '前期高齢者の加入に伴う介護給付費等の共同負担額
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse((dbReader("tb1_J0014")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((dbReader("tb1_J0014")))).ToString("000000000000"))
                    'Tokei-list -- 30.11.09  - E

                    'Tokei-list -- 30.11.09  - S
                    '前期高齢者に係る介護納付金
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse((dbReader("tb1_J0015")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((dbReader("tb1_J0015")))).ToString("000000000000"))
                    'Tokei-list -- 30.11.09  - E

                    'Tokei-list -- 30.11.09  - S
                    '一般被保険者に係る保険料賦課額
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse((dbReader("tb1_J0016")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((dbReader("tb1_J0016")))).ToString("000000000000"))
                    'Tokei-list -- 30.11.09  - E

                    'Tokei-list -- 30.11.09  - S
                    '一般被保険者の被保険者数
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse((dbReader("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((dbReader("tb1_J0017") * 100000))).ToString("000000000000"))
                    'Tokei-list -- 30.11.09  - E

                    'Tokei-list -- 30.11.09  - S
                    '退職被保険者に係る所得割額の率
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse((dbReader("tb1_J0018")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((dbReader("tb1_J0018")))).ToString("000000000000"))
                    'Tokei-list -- 30.11.09  - E
                    'Tokei-list -- 30.11.09  - S
                    '退職被保険者に係る保険料賦課額
                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse((dbReader("tb1_J0019")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((dbReader("tb1_J0019")))).ToString("000000000000"))
                    'Tokei-list -- 30.11.09  - E

                    '** 一般(現年分) ***********************************************************************************
                    '　一般被保険者に係る介護給付費に対する国庫負担金
                    JISYFDW(48, OUTCNT) = If(LenB(w10X) < 10, w10X & New String(" "c, 10 - LenB(w10X)), w10X)

                    '**一般被保険者に係る介護給付1号保険料を財源とする介護給付費負担金
                    JISYFDW(86, OUTCNT) = If(CDbl(w11X) >= 0, "0" & Math.Abs(Decimal.Parse(w11X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w11X)).ToString("000000000000"))
                    '一般被保険者に係る １号保険料を財源とする介護給付費負担金 (一般)
                    JISYFDW(87, OUTCNT) = If(CDbl(w12X) >= 0, "0" & Math.Abs(Decimal.Parse(w12X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w12X)).ToString("000000000000"))
                    '一般被保険者に係る介護給付調整交付金
                    JISYFDW(88, OUTCNT) = If(CDbl(w13X) >= 0, "0" & Math.Abs(Decimal.Parse(w13X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w13X)).ToString("000000000000"))
                    '一般被保険者に係る総括調整基金拠出金
                    JISYFDW(89, OUTCNT) = If(CDbl(w14X) >= 0, "0" & Math.Abs(Decimal.Parse(w14X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w14X)).ToString("000000000000"))
                    '一般被保険者に係る財政安定化基金拠出金
                    JISYFDW(90, OUTCNT) = If(CDbl(w15X) >= 0, "0" & Math.Abs(Decimal.Parse(w15X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w15X)).ToString("000000000000"))
                    '一般被保険者に係る保険料収入
                    JISYFDW(91, OUTCNT) = If(CDbl(w16X) >= 0, "0" & Math.Abs(Decimal.Parse(w16X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w16X)).ToString("000000000000"))
                    '一般被保険者に係る前期高齢者に支払った介護保険料の金額  22.01
                    JISYFDW(92, OUTCNT) = If(CDbl(w17X) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(w17X) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(w17X) * 100000))).ToString("000000000000"))
                    '一般被保険者に係る介護給付費等準備基金積立金（現年）    H22.02
                    JISYFDW(93, OUTCNT) = If(CDbl(w18X) >= 0, "0" & Math.Abs(Decimal.Parse(w18X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w18X)).ToString("000000000000"))
                    '一般被保険者に係る前期高齢者介護納付金（現年）    H22.02
                    JISYFDW(94, OUTCNT) = If(CDbl(w19X) >= 0, "0" & Math.Abs(Decimal.Parse(w19X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w19X)).ToString("000000000000"))


                    '*******************************************************************
                    '*   一般(過年度分) *** S ********************************************
                    '介護給付費に対する国庫負担金
                    JISYFDW(49, OUTCNT) = If(LenB(w75X) < 10, w75X & New String(" "c, 10 - LenB(w75X)), w75X)
                    '**一般被保険者に係る __ を財源とする介護給付費負担金
                    JISYFDW(95, OUTCNT) = If(CDbl(w72X) >= 0, "0" & Math.Abs(Decimal.Parse(w72X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w72X)).ToString("000000000000"))
                    '一般被保険者に係２号保険料を財源とする介護給付費負担金（過年度）
                    JISYFDW(96, OUTCNT) = If(CDbl(w81X) >= 0, "0" & Math.Abs(Decimal.Parse(w81X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w81X)).ToString("000000000000"))
                    '一般被保険者に係る介護給付費等調整交付金（過年度）
                    JISYFDW(97, OUTCNT) = If(CDbl(w86X) >= 0, "0" & Math.Abs(Decimal.Parse(w86X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w86X)).ToString("000000000000"))
                    '一般被保険者に係る 総括調整基金拠出金 （過年度）
                    JISYFDW(98, OUTCNT) = If(CDbl(w91X) >= 0, "0" & Math.Abs(Decimal.Parse(w91X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w91X)).ToString("000000000000"))
                    '一般被保険者に係る 財政安定化基金拠出金（過年度）
                    JISYFDW(99, OUTCNT) = If(CDbl(w96X) >= 0, "0" & Math.Abs(Decimal.Parse(w96X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w96X)).ToString("000000000000"))
                    '一般被保険者に係る保険料収入（過年度）
                    JISYFDW(100, OUTCNT) = If(CDbl(w101X) >= 0, "0" & Math.Abs(Decimal.Parse(w101X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w101X)).ToString("000000000000"))
                    '一般被保険者に係る 前期高齢者に支払った介護保険料の金額（過年度）
                    JISYFDW(101, OUTCNT) = If(CDbl(w106X) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(w106X) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(w106X) * 100000))).ToString("000000000000"))
                    '一般被保険者に係る 介護給付費等準備基金積立金（過年度）    H21.10
                    JISYFDW(102, OUTCNT) = If(CDbl(w111X) >= 0, "0" & Math.Abs(Decimal.Parse(w111X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w111X)).ToString("000000000000"))
                    '一般被保険者に係る 前期高齢者介護納付金（過年度）    H21.10
                    JISYFDW(103, OUTCNT) = If(CDbl(w116X) >= 0, "0" & Math.Abs(Decimal.Parse(w116X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w116X)).ToString("000000000000"))

                    '*************************************************************
                    '*退職(現年分)
                    '*************************************************************
                    '退職被保険者に係る介護給付費に対する国庫負担金
                    JISYFDW(50, OUTCNT) = If(LenB(w76X) < 10, w76X & New String(" "c, 10 - LenB(w76X)), w76X)
                    '退職被保険者に係１号保険料を財源とする介護給付費負担金（現年度）
                    JISYFDW(104, OUTCNT) = If(CDbl(w73X) >= 0, "0" & Math.Abs(Decimal.Parse(w73X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w73X)).ToString("000000000000"))
                    '**  退職被保険者に係る __
                    JISYFDW(105, OUTCNT) = If(CDbl(w82X) >= 0, "0" & Math.Abs(Decimal.Parse(w82X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w82X)).ToString("000000000000"))
                    '退職被保険者に係る介護給付調整交付金（現年度）
                    JISYFDW(106, OUTCNT) = If(CDbl(w87X) >= 0, "0" & Math.Abs(Decimal.Parse(w87X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w87X)).ToString("000000000000"))
                    '退職被保険者に係る総括調整基金拠出金（現年度）
                    JISYFDW(107, OUTCNT) = If(CDbl(w92X) >= 0, "0" & Math.Abs(Decimal.Parse(w92X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w92X)).ToString("000000000000"))
                    '退職被保険者に係る財政安定化基金拠出金（現年度）
                    JISYFDW(108, OUTCNT) = If(CDbl(w97X) >= 0, "0" & Math.Abs(Decimal.Parse(w97X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w97X)).ToString("000000000000"))
                    '退職被保険者に係る保険料収入（現年度）
                    JISYFDW(109, OUTCNT) = If(CDbl(w102X) >= 0, "0" & Math.Abs(Decimal.Parse(w102X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w102X)).ToString("000000000000"))
                    '退職被保険者に係る前期高齢者に支払った介護保険料の金額（現年度）
                    JISYFDW(110, OUTCNT) = If(CDbl(w107X) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(w107X) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(w107X) * 100000))).ToString("000000000000"))
                    '退職被保険者に係る介護給付費等準備基金積立金    H21.10
                    JISYFDW(111, OUTCNT) = If(CDbl(w112X) >= 0, "0" & Math.Abs(Decimal.Parse(w112X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w112X)).ToString("000000000000"))
                    '退職被保険者に係る前期高齢者介護納付金    H21.10
                    JISYFDW(112, OUTCNT) = If(CDbl(w117X) >= 0, "0" & Math.Abs(Decimal.Parse(w117X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w117X)).ToString("000000000000"))

                    '*************************************************************
                    '*退職(過年度)
                    '*************************************************************
                    '退職被保険者に係る介護給付費に対する国庫負担金
                    JISYFDW(51, OUTCNT) = If(LenB(w77X) < 10, w77X & New String(" "c, 10 - LenB(w77X)), w77X)
                    ' Field 113 is t4 (DIV 5) J0011. With fields 114 to 121, it completes the nine
                    ' DIV 5 amounts in column order.
                    JISYFDW(113, OUTCNT) = If(CDbl(w74X) >= 0, "0" & Math.Abs(Decimal.Parse(w74X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w74X)).ToString("000000000000"))
                    '退職被保険者に係る２号保険料を財源とする介護給付費負担金（過年度）
                    JISYFDW(114, OUTCNT) = If(CDbl(w83X) >= 0, "0" & Math.Abs(Decimal.Parse(w83X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w83X)).ToString("000000000000"))
                    '退職被保険者に係る介護給付費等調整交付金（過年度）
                    JISYFDW(115, OUTCNT) = If(CDbl(w88X) >= 0, "0" & Math.Abs(Decimal.Parse(w88X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w88X)).ToString("000000000000"))
                    '退職被保険者に係る総括調整基金拠出金（過年度）
                    JISYFDW(116, OUTCNT) = If(CDbl(w93X) >= 0, "0" & Math.Abs(Decimal.Parse(w93X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w93X)).ToString("000000000000"))
                    '退職被保険者に係る財政安定化基金拠出金（過年度）
                    JISYFDW(117, OUTCNT) = If(CDbl(w98X) >= 0, "0" & Math.Abs(Decimal.Parse(w98X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w98X)).ToString("000000000000"))
                    '退職被保険者に係る保険料収入（過年度）
                    JISYFDW(118, OUTCNT) = If(CDbl(w103X) >= 0, "0" & Math.Abs(Decimal.Parse(w103X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w103X)).ToString("000000000000"))
                    '退職被保険者に係る前期高齢者に支払った介護保険料の金額（過年度）
                    JISYFDW(119, OUTCNT) = If(CDbl(w108X) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(w108X) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(w108X) * 100000))).ToString("000000000000"))
                    '退職被保険者に係る介護給付費等準備基金積立金（過年度）    H22.02
                    JISYFDW(120, OUTCNT) = If(CDbl(w113X) >= 0, "0" & Math.Abs(Decimal.Parse(w113X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w113X)).ToString("000000000000"))
                    '退職被保険者に係る前期高齢者介護納付金（過年度）    H22.02
                    JISYFDW(121, OUTCNT) = If(CDbl(w118X) >= 0, "0" & Math.Abs(Decimal.Parse(w118X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w118X)).ToString("000000000000"))

                    '*************************************************************
                    '* 前期(現年分)
                    '*************************************************************
                    '前期高齢者関係介護納付金（現年度）に対する国庫負担金
                    JISYFDW(52, OUTCNT) = If(LenB(w78X) < 10, w78X & New String(" "c, 10 - LenB(w78X)), w78X)
                    ' Fields 122 to 130 are the t5 (DIV 6) values J0011 to J0019 in column order.
                    JISYFDW(122, OUTCNT) = If(CDbl(w75XX) >= 0, "0" & Math.Abs(Decimal.Parse(w75XX)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w75XX)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(w84X) >= 0, "0" & Math.Abs(Decimal.Parse(w84X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w84X)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(w89X) >= 0, "0" & Math.Abs(Decimal.Parse(w89X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w89X)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(w94X) >= 0, "0" & Math.Abs(Decimal.Parse(w94X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w94X)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(w99X) >= 0, "0" & Math.Abs(Decimal.Parse(w99X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w99X)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(w104X) >= 0, "0" & Math.Abs(Decimal.Parse(w104X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w104X)).ToString("000000000000"))
                    ' Field 128 is DIV 6 J0017, scaled by 100000 like the other J0017 fields.
                    JISYFDW(128, OUTCNT) = If(CDbl(w109X) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(w109X) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(w109X) * 100000))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(w114X) >= 0, "0" & Math.Abs(Decimal.Parse(w114X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w114X)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(w119X) >= 0, "0" & Math.Abs(Decimal.Parse(w119X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w119X)).ToString("000000000000"))

                    '*************************************************************
                    '*前期(過年度分)
                    '*************************************************************
                    '前期高齢者関係介護納付金（過年度）に対する国庫負担金
                    JISYFDW(53, OUTCNT) = If(LenB(w79X) < 10, w79X & New String(" "c, 10 - LenB(w79X)), w79X)
                    ' Fields 131 to 139 are the t6 (DIV 7) values J0011 to J0019 in column order.
                    JISYFDW(131, OUTCNT) = If(CDbl(w76XX) >= 0, "0" & Math.Abs(Decimal.Parse(w76XX)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w76XX)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(w85X) >= 0, "0" & Math.Abs(Decimal.Parse(w85X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w85X)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(w90X) >= 0, "0" & Math.Abs(Decimal.Parse(w90X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w90X)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(w95X) >= 0, "0" & Math.Abs(Decimal.Parse(w95X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w95X)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(w100X) >= 0, "0" & Math.Abs(Decimal.Parse(w100X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w100X)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(w105X) >= 0, "0" & Math.Abs(Decimal.Parse(w105X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w105X)).ToString("000000000000"))
                    ' Field 137 is DIV 7 J0017, scaled by 100000, so 0.4 becomes "0000000040000".
                    JISYFDW(137, OUTCNT) = If(CDbl(w110X) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(w110X) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(w110X) * 100000))).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(w115X) >= 0, "0" & Math.Abs(Decimal.Parse(w115X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w115X)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(CDbl(w120X) >= 0, "0" & Math.Abs(Decimal.Parse(w120X)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w120X)).ToString("000000000000"))

                    '*************************************************************
                    '*前期(過年度)    *** END ***********************************************************************************
                    '*************************************************************

                Loop

            End If

            ' True is returned even when no outer row matched. In that case OUTCNT is -1, and
            ' callers have to check OUTCNT rather than the return value.
            DJOY08021F01 = True

            ' Leaving from inside the Try still runs the Finally block, so both readers are
            ' disposed before the caller continues.
            Exit Function


        Catch ex As Exception
            ' Any failure from the queries, implicit conversions, Date.Parse, CDbl or
            ' Decimal.Parse is rethrown with the method name in front, and the original is kept as
            ' InnerException. Records written before the failure stay in JISYFDW, and OUTCNT
            ' counts them.
            Throw New Exception("DJOY08021F01 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed first, then the outer one. Each is checked for Nothing
            ' because a failure in ExecuteSql2 can leave either unassigned.
            If dbREADER1 IsNot Nothing Then dbREADER1.Dispose()
            If Not (dbReader Is Nothing) Then
                dbReader.Dispose()
            End If
        End Try

        DJOY08021F01 = True

    End Function

    ''' <summary>
    ''' Turns Nothing into "" and doubles each single quote, so a'b becomes a''b. Callers place the
    ''' result between quotes themselves.
    ''' </summary>
    Private Shared Function QuoteSqlText08021(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function

    Private Shared Function FormatSqlInteger08021(ByVal value As String) As String
        ' NumberStyles.Integer accepts only surrounding whitespace, a leading sign and digits,
        ' under the invariant culture. So " +012 " becomes "12", while "", "1.0" or "1,000" throw
        ' FormatException, and a value outside the Long range throws OverflowException. The result
        ' holds only digits and an optional leading minus sign.
        Return Long.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
