' Builds one output record of padded text fields for each qualifying DIV 38 row of JISY08KF721.
' The rows are chosen by a range of NENDO values, one prefecture code, one KBN and, when given,
' one insurer code. For each outer row, a second query self-joins the same table six times to
' fetch the DIV 39 to 44 rows that share its NENDO, TCD, HCD and KBN, and their columns fall back
' to defaults when null or absent. Each record is added as a new column of the shared
' two-dimensional array JISYFDW and advances the shared counter OUTCNT. This method never resets
' either, so records from earlier calls stay in place and new ones follow them. The method returns
' True once the loop ends, and any failure comes out as an exception whose message starts with the
' method name.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math

Partial Public Class FPDCLASSjH30

    Public Function DJOY070211F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader2 As OdbcDataReader = Nothing
        Dim dbReader3 As OdbcDataReader = Nothing
        Dim SQL2 As String = ""
        Dim SQL3 As String = ""


        ' The outer query reads the header figures (J0001, J0011 to J0015, J0017 to J0019) and the
        ' key columns. KBN is selected here because the per-row sub-division query must join on
        ' the same KBN value as the header row.
        SQL2 = "Select "
        SQL2 += " tb1.NENDO As tb1_NENDO"
        SQL2 += ", tb1.TCD As tb1_TCD"
        SQL2 += ", tb1.HCD As tb1_HCD"
        SQL2 += ", tb1.J0001 As tb1_J0001"
        SQL2 += ", tb1.J0011 As tb1_J0011"
        SQL2 += ", tb1.J0012 As tb1_J0012"
        SQL2 += ", tb1.J0013 As tb1_J0013"
        SQL2 += ", tb1.J0014 As tb1_J0014"
        SQL2 += ", tb1.J0015 As tb1_J0015"
        SQL2 += ", tb1.J0017 As tb1_J0017"
        SQL2 += ", tb1.J0018 As tb1_J0018"
        SQL2 += ", tb1.J0019 As tb1_J0019"
        SQL2 += ", tb1.NENDO  As tb1_NENDO "
        SQL2 += ", tb1.TCD  As tb1_TCD "
        SQL2 += ", tb1.HCD  As tb1_HCD "
        SQL2 += ", tb1.KBN  As tb1_KBN "
        SQL2 += " from JISY08KF721 As tb1 "
        ' The prefecture code is parsed as a Long and written back in invariant form, so "013"
        ' becomes "13" and goes into the SQL unquoted as a number. Leading and trailing spaces and
        ' a leading sign are accepted by NumberStyles.Integer. An empty or non-numeric string
        ' throws a FormatException before any query runs.
        Dim sTCD As String = Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
        ' An empty insurer code drops the HCD condition, so every insurer of the prefecture is
        ' read. In Visual Basic, Nothing also compares equal to "", so a Nothing argument takes
        ' this branch too. Both branches otherwise share the same filters: NENDO between the two
        ' year strings with quotes doubled, DIV 38, an HCD that exists in 保険者マスタ for the same TCD,
        ' 報告マスタ J_FPD equal to 1, HCD not among the listed 901 to 914 values, and the given KBN.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL2 = SQL2 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " " & "tb1.TCD=" & sTCD & "  and  " & " " & "tb1.DIV=38" & " " & "and   " & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " " & "  and  " & " " & "tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' The insurer code is normalised the same way as the prefecture code, so "005" becomes
            ' "5" and is compared unquoted. Non-numeric text throws here.
            Dim sHCD As String = Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
            SQL2 = SQL2 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " " & "tb1.TCD=" & sTCD & " " & "  and  " & " " & "tb1.HCD=" & sHCD & " " & "  and  " & " " & "tb1.DIV=38" & " " & "and   " & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " " & "  and  " & " " & "tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If


        ' False is set first, but the Catch block rethrows every exception, so a caller sees
        ' either True or an exception.
        DJOY070211F08 = False
        Try
            ' With no matching rows, HasRows is False and the loop is skipped. The method then
            ' still returns True and leaves OUTCNT and JISYFDW unchanged.
            dbReader2 = dbj.ExecuteSql2(SQL2)
            If dbReader2.HasRows = True Then
                Do Until dbReader2.Read = False
                    ' The header row's NENDO is converted to a Date and formatted as yyyy/MM/dd
                    ' for the sub-division query. This ties the six joined rows to the same NENDO
                    ' as the current outer row, not to the whole input range.
                    Dim g診療年月 As Date = dbReader2("tb1_NENDO")
                    SQL3 = ""
                    ' Every column of the six aliases is renamed with its alias prefix (t1_ to
                    ' t6_). Without this, the joined result would hold six columns of each name,
                    ' and the reads below could not tell the sub-divisions apart.
                    SQL3 = SQL3 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six aliases all name the same table. The query is an inner join, so a
                    ' result row exists only when all six sub-division rows exist for the key. If
                    ' any one is missing, nothing is returned and all six groups keep their start
                    ' values.
                    SQL3 = SQL3 & " FROM JISY08KF721 As t1,JISY08KF721 As t2,JISY08KF721 As t3,JISY08KF721 As t4,JISY08KF721 As t5,JISY08KF721 As t6"
                    ' Each alias is tied to t1 on NENDO, TCD, HCD and KBN, and t1 is pinned to the
                    ' current outer row's values. TCD and HCD are placed unquoted as they came
                    ' from the reader, while KBN is quoted with single quotes doubled.
                    SQL3 = SQL3 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN" _
                     & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN" _
                     & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN" _
                     & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN" _
                     & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN" _
                     & " AND  t1.NENDO='" & g診療年月.ToString("yyyy/MM/dd") & "' AND t1.TCD=" _
                     & dbReader2("tb1_TCD") & " AND t1.HCD=" & dbReader2("tb1_HCD") _
                     & " AND t1.KBN   = '" & Replace(dbReader2("tb1_KBN").ToString, "'", "''") & "'"
                    ' The aliases take DIV values 39 to 44, written as 01+38 through 06+38. So t1
                    ' carries the first sub-division and t6 the sixth, and their values land in
                    ' output groups one to six in that order.
                    SQL3 = SQL3 & " AND t1.DIV=01+38" _
                     & " AND t2.DIV=02+38" _
                     & " AND t3.DIV=03+38" _
                     & " AND t4.DIV=04+38" _
                     & " AND t5.DIV=05+38" _
                     & " AND t6.DIV=06+38"

                    ' The reader from the previous outer row is released before a new one is
                    ' opened, so at most one sub-division reader is open alongside the outer
                    ' reader. The last one is released in the Finally block.
                    If dbReader3 IsNot Nothing Then dbReader3.Dispose()
                    dbReader3 = dbj.ExecuteSql2(SQL3)

                    ' Every value keeps its start value unless the sub-division query returns the
                    ' column non-null. The figures start as "0"; the JIS codes and 費用額 start as
                    ' Nothing, which is written as blanks and as zero.
                    Dim jJ0001 As String = Nothing    'ＪＩＳコード
                    Dim jJ0011 As String = "0"   '件数合計
                    Dim jJ0012 As String = "0"   '日数合計
                    Dim jJ0013 As String = "0"   '金額合計
                    Dim jJ0014 As String = "0"   '決定件数計
                    Dim jJ0015 As String = "0"   '再審決定件数計
                    Dim jJ0017 As String = Nothing   '費用額
                    Dim jJ0018 As String = "0"   '一部負担金額
                    Dim jJ0019 As String = "0"   '加算額等
                    Dim jJ0001_1 As String = Nothing 'ＪＩＳコード
                    Dim jJ0011_1 As String = "0"   '件数
                    Dim jJ0012_1 As String = "0"   '日数
                    Dim jJ0013_1 As String = "0"   '金額
                    Dim jJ0014_1 As String = "0"   '決定件数
                    Dim jJ0015_1 As String = "0"   '再審決定件数
                    Dim jJ0017_1 As String = Nothing   '費用額
                    Dim jJ0018_1 As String = "0"   '一部負担金額
                    Dim jJ0019_1 As String = "0"   '加算額等
                    Dim jJ0001_2 As String = Nothing 'ＪＩＳコード
                    Dim jJ0011_2 As String = "0"   '件数
                    Dim jJ0012_2 As String = "0"   '日数
                    Dim jJ0013_2 As String = "0"   '金額
                    Dim jJ0014_2 As String = "0"   '決定件数
                    Dim jJ0015_2 As String = "0"   '再審決定件数
                    Dim jJ0017_2 As String = Nothing   '費用額
                    Dim jJ0018_2 As String = "0"   '一部負担金額
                    Dim jJ0019_2 As String = "0"   '加算額等
                    Dim jJ0001_3 As String = Nothing 'ＪＩＳコード
                    Dim jJ0011_3 As String = "0"   '件数
                    Dim jJ0012_3 As String = "0"   '日数
                    Dim jJ0013_3 As String = "0"   '金額
                    Dim jJ0014_3 As String = "0"   '決定件数
                    Dim jJ0015_3 As String = "0"   '再審決定件数
                    Dim jJ0017_3 As String = Nothing   '費用額
                    Dim jJ0018_3 As String = "0"   '一部負担金額
                    Dim jJ0019_3 As String = "0"   '加算額等
                    Dim jJ0001_4 As String = Nothing 'ＪＩＳコード
                    Dim jJ0011_4 As String = "0"   '件数
                    Dim jJ0012_4 As String = "0"   '日数
                    Dim jJ0013_4 As String = "0"   '金額
                    Dim jJ0014_4 As String = "0"   '決定件数
                    Dim jJ0015_4 As String = "0"   '再審決定件数
                    Dim jJ0017_4 As String = Nothing   '費用額
                    Dim jJ0018_4 As String = "0"   '一部負担金額
                    Dim jJ0019_4 As String = "0"   '加算額等
                    Dim jJ0001_5 As String = Nothing 'ＪＩＳコード
                    Dim jJ0011_5 As String = "0"   '件数
                    Dim jJ0012_5 As String = "0"   '日数
                    Dim jJ0013_5 As String = "0"   '金額
                    Dim jJ0014_5 As String = "0"   '決定件数
                    Dim jJ0015_5 As String = "0"   '再審決定件数
                    Dim jJ0017_5 As String = Nothing   '費用額
                    Dim jJ0018_5 As String = "0"   '一部負担金額
                    Dim jJ0019_5 As String = "0"   '加算額等

                    ' With no joined row, every value from the six sub-divisions keeps its start
                    ' value.
                    If dbReader3.HasRows = True AndAlso dbReader3.Read() Then
                        ' Each column is copied only when it is not DBNull, so a null column
                        ' leaves its variable at its start value rather than failing the assignment.
                        If IsDBNull(dbReader3("t1_J0001")) = False Then
                            jJ0001 = dbReader3("t1_J0001")
                        End If

                        If IsDBNull(dbReader3("t1_J0011")) = False Then
                            jJ0011 = dbReader3("t1_J0011")
                        End If
                        If IsDBNull(dbReader3("t1_J0012")) = False Then
                            jJ0012 = dbReader3("t1_J0012")
                        End If
                        If IsDBNull(dbReader3("t1_J0013")) = False Then
                            jJ0013 = dbReader3("t1_J0013")
                        End If
                        If IsDBNull(dbReader3("t1_J0014")) = False Then
                            jJ0014 = dbReader3("t1_J0014")
                        End If
                        If IsDBNull(dbReader3("t1_J0015")) = False Then
                            jJ0015 = dbReader3("t1_J0015")
                        End If
                        If IsDBNull(dbReader3("t1_J0017")) = False Then
                            jJ0017 = dbReader3("t1_J0017")
                        End If
                        If IsDBNull(dbReader3("t1_J0018")) = False Then
                            jJ0018 = dbReader3("t1_J0018")
                        End If
                        If IsDBNull(dbReader3("t1_J0019")) = False Then
                            jJ0019 = dbReader3("t1_J0019")
                        End If
                        If IsDBNull(dbReader3("t2_J0001")) = False Then
                            jJ0001_1 = dbReader3("t2_J0001")
                        End If
                        If IsDBNull(dbReader3("t2_J0011")) = False Then
                            jJ0011_1 = dbReader3("t2_J0011")
                        End If
                        If IsDBNull(dbReader3("t2_J0012")) = False Then
                            jJ0012_1 = dbReader3("t2_J0012")
                        End If
                        If IsDBNull(dbReader3("t2_J0013")) = False Then
                            jJ0013_1 = dbReader3("t2_J0013")
                        End If
                        If IsDBNull(dbReader3("t2_J0014")) = False Then
                            jJ0014_1 = dbReader3("t2_J0014")
                        End If
                        If IsDBNull(dbReader3("t2_J0015")) = False Then
                            jJ0015_1 = dbReader3("t2_J0015")
                        End If
                        If IsDBNull(dbReader3("t2_J0017")) = False Then
                            jJ0017_1 = dbReader3("t2_J0017")
                        End If
                        If IsDBNull(dbReader3("t2_J0018")) = False Then
                            jJ0018_1 = dbReader3("t2_J0018")
                        End If
                        If IsDBNull(dbReader3("t2_J0019")) = False Then
                            jJ0019_1 = dbReader3("t2_J0019")
                        End If
                        If IsDBNull(dbReader3("t3_J0001")) = False Then
                            jJ0001_2 = dbReader3("t3_J0001")
                        End If
                        If IsDBNull(dbReader3("t3_J0011")) = False Then
                            jJ0011_2 = dbReader3("t3_J0011")
                        End If
                        If IsDBNull(dbReader3("t3_J0012")) = False Then
                            jJ0012_2 = dbReader3("t3_J0012")
                        End If
                        If IsDBNull(dbReader3("t3_J0013")) = False Then
                            jJ0013_2 = dbReader3("t3_J0013")
                        End If
                        If IsDBNull(dbReader3("t3_J0014")) = False Then
                            jJ0014_2 = dbReader3("t3_J0014")
                        End If
                        If IsDBNull(dbReader3("t3_J0015")) = False Then
                            jJ0015_2 = dbReader3("t3_J0015")
                        End If
                        If IsDBNull(dbReader3("t3_J0017")) = False Then
                            jJ0017_2 = dbReader3("t3_J0017")
                        End If
                        If IsDBNull(dbReader3("t3_J0018")) = False Then
                            jJ0018_2 = dbReader3("t3_J0018")
                        End If
                        If IsDBNull(dbReader3("t3_J0019")) = False Then
                            jJ0019_2 = dbReader3("t3_J0019")
                        End If
                        If IsDBNull(dbReader3("t4_J0001")) = False Then
                            jJ0001_3 = dbReader3("t4_J0001")
                        End If
                        If IsDBNull(dbReader3("t4_J0011")) = False Then
                            jJ0011_3 = dbReader3("t4_J0011")
                        End If
                        If IsDBNull(dbReader3("t4_J0012")) = False Then
                            jJ0012_3 = dbReader3("t4_J0012")
                        End If
                        If IsDBNull(dbReader3("t4_J0013")) = False Then
                            jJ0013_3 = dbReader3("t4_J0013")
                        End If
                        If IsDBNull(dbReader3("t4_J0014")) = False Then
                            jJ0014_3 = dbReader3("t4_J0014")
                        End If
                        If IsDBNull(dbReader3("t4_J0015")) = False Then
                            jJ0015_3 = dbReader3("t4_J0015")
                        End If
                        If IsDBNull(dbReader3("t4_J0017")) = False Then
                            jJ0017_3 = dbReader3("t4_J0017")
                        End If
                        If IsDBNull(dbReader3("t4_J0018")) = False Then
                            jJ0018_3 = dbReader3("t4_J0018")
                        End If
                        If IsDBNull(dbReader3("t4_J0019")) = False Then
                            jJ0019_3 = dbReader3("t4_J0019")
                        End If
                        If IsDBNull(dbReader3("t5_J0001")) = False Then
                            jJ0001_4 = dbReader3("t5_J0001")
                        End If
                        If IsDBNull(dbReader3("t5_J0011")) = False Then
                            jJ0011_4 = dbReader3("t5_J0011")
                        End If
                        If IsDBNull(dbReader3("t5_J0012")) = False Then
                            jJ0012_4 = dbReader3("t5_J0012")
                        End If
                        If IsDBNull(dbReader3("t5_J0013")) = False Then
                            jJ0013_4 = dbReader3("t5_J0013")
                        End If
                        If IsDBNull(dbReader3("t5_J0014")) = False Then
                            jJ0014_4 = dbReader3("t5_J0014")
                        End If
                        If IsDBNull(dbReader3("t5_J0015")) = False Then
                            jJ0015_4 = dbReader3("t5_J0015")
                        End If
                        If IsDBNull(dbReader3("t5_J0017")) = False Then
                            jJ0017_4 = dbReader3("t5_J0017")
                        End If
                        If IsDBNull(dbReader3("t5_J0018")) = False Then
                            jJ0018_4 = dbReader3("t5_J0018")
                        End If
                        If IsDBNull(dbReader3("t5_J0019")) = False Then
                            jJ0019_4 = dbReader3("t5_J0019")
                        End If
                        If IsDBNull(dbReader3("t6_J0001")) = False Then
                            jJ0001_5 = dbReader3("t6_J0001")
                        End If
                        If IsDBNull(dbReader3("t6_J0011")) = False Then
                            jJ0011_5 = dbReader3("t6_J0011")
                        End If
                        If IsDBNull(dbReader3("t6_J0012")) = False Then
                            jJ0012_5 = dbReader3("t6_J0012")
                        End If
                        If IsDBNull(dbReader3("t6_J0013")) = False Then
                            jJ0013_5 = dbReader3("t6_J0013")
                        End If
                        If IsDBNull(dbReader3("t6_J0014")) = False Then
                            jJ0014_5 = dbReader3("t6_J0014")
                        End If
                        If IsDBNull(dbReader3("t6_J0015")) = False Then
                            jJ0015_5 = dbReader3("t6_J0015")
                        End If
                        If IsDBNull(dbReader3("t6_J0017")) = False Then
                            jJ0017_5 = dbReader3("t6_J0017")
                        End If
                        If IsDBNull(dbReader3("t6_J0018")) = False Then
                            jJ0018_5 = dbReader3("t6_J0018")
                        End If
                        If IsDBNull(dbReader3("t6_J0019")) = False Then
                            jJ0019_5 = dbReader3("t6_J0019")
                        End If
                    End If

                    ' The r variables hold exactly the j values under the names used by the
                    ' formatting code below. Nothing is changed between the two sets.
                    Dim rMGNAME1 As String = jJ0001
                    Dim rMGNAME1_1 As String = jJ0001_1
                    Dim rMGNAME1_2 As String = jJ0001_2
                    Dim rMGNAME1_3 As String = jJ0001_3
                    Dim rMGNAME1_4 As String = jJ0001_4
                    Dim rMGNAME1_5 As String = jJ0001_5
                    Dim rSKYU1 As String = jJ0011
                    Dim rSKYU1_1 As String = jJ0011_1
                    Dim rSKYU1_2 As String = jJ0011_2
                    Dim rSKYU1_3 As String = jJ0011_3
                    Dim rSKYU1_4 As String = jJ0011_4
                    Dim rSKYU1_5 As String = jJ0011_5
                    Dim rKKEN1 As String = jJ0012
                    Dim rKKEN1_1 As String = jJ0012_1
                    Dim rKKEN1_2 As String = jJ0012_2
                    Dim rKKEN1_3 As String = jJ0012_3
                    Dim rKKEN1_4 As String = jJ0012_4
                    Dim rKKEN1_5 As String = jJ0012_5
                    Dim rHOKEN1 As String = jJ0013
                    Dim rHOKEN1_1 As String = jJ0013_1
                    Dim rHOKEN1_2 As String = jJ0013_2
                    Dim rHOKEN1_3 As String = jJ0013_3
                    Dim rHOKEN1_4 As String = jJ0013_4
                    Dim rHOKEN1_5 As String = jJ0013_5
                    Dim rMARUH1 As String = jJ0014
                    Dim rMARUH1_1 As String = jJ0014_1
                    Dim rMARUH1_2 As String = jJ0014_2
                    Dim rMARUH1_3 As String = jJ0014_3
                    Dim rMARUH1_4 As String = jJ0014_4
                    Dim rMARUH1_5 As String = jJ0014_5
                    Dim rSAISKYU1 As String = jJ0015
                    Dim rSAISKYU1_1 As String = jJ0015_1
                    Dim rSAISKYU1_2 As String = jJ0015_2
                    Dim rSAISKYU1_3 As String = jJ0015_3
                    Dim rSAISKYU1_4 As String = jJ0015_4
                    Dim rSAISKYU1_5 As String = jJ0015_5
                    Dim rHIYO As String = jJ0017
                    Dim rHIYO_1 As String = jJ0017_1
                    Dim rHIYO_2 As String = jJ0017_2
                    Dim rHIYO_3 As String = jJ0017_3
                    Dim rHIYO_4 As String = jJ0017_4
                    Dim rHIYO_5 As String = jJ0017_5
                    Dim rITIBU As String = jJ0018
                    Dim rITIBU_1 As String = jJ0018_1
                    Dim rITIBU_2 As String = jJ0018_2
                    Dim rITIBU_3 As String = jJ0018_3
                    Dim rITIBU_4 As String = jJ0018_4
                    Dim rITIBU_5 As String = jJ0018_5
                    Dim rKASAN As String = jJ0019
                    Dim rKASAN_1 As String = jJ0019_1
                    Dim rKASAN_2 As String = jJ0019_2
                    Dim rKASAN_3 As String = jJ0019_3
                    Dim rKASAN_4 As String = jJ0019_4
                    Dim rKASAN_5 As String = jJ0019_5

                    ' OUTCNT is raised before the resize, so the new record's column index is one
                    ' more than the last used. ReDim Preserve may only grow the last dimension,
                    ' which is why records are columns and the first dimension stays fixed at 201
                    ' slots (0 to 200). Earlier columns keep their contents.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '----------------------
                    '各レコードへデータセット
                    '----------------------
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader2("tb1_NENDO")).ToString("yy")  '年度
                    ' The header fields come from the outer row. Val turns the code into a number
                    ' and the format pads it, so TCD 1 gives "01" and HCD 5 gives "005". A value
                    ' with more digits than the format is written in full, not cut.
                    JISYFDW(1, OUTCNT) = Val(dbReader2("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(dbReader2("tb1_HCD")).ToString("000") '制度・保険者番号
                    ' Slot 3 is the constant "08" for every record this method writes.
                    JISYFDW(3, OUTCNT) = "08"   '電算分類コード
                    ' The creation date is read from the machine clock for each record. Records in
                    ' one run share it unless the run crosses midnight, for example "250401" for 1
                    ' April 2025.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")  '作成年月日
                    ' Refer2 is given the HCD and TCD condition. The result goes
                    ' through Val and is written with format "0", so a value of 10 or more takes
                    ' more than one character.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader2("tb1_HCD") & " and TCD=" & dbReader2("tb1_TCD"))).ToString("0")  '提供元区分

                    ' Slot 6 is filled with 84 spaces. This method assigns only slots 0 to 6, 47
                    ' to 53 and 77 to 132, so the other slots of the new column keep whatever
                    ' ReDim Preserve gives a new element.
                    JISYFDW(6, OUTCNT) = Space(84)  'ダミー
                    ' The JIS code is padded with spaces up to 10, as measured by LenB. A code
                    ' that already measures 10 or more is written unchanged, so this slot is not
                    ' cut to 10.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader2("tb1_J0001")) < 10, dbReader2("tb1_J0001") & Space(10 - LenB(dbReader2("tb1_J0001"))), dbReader2("tb1_J0001"))  'ＪＩＳコード
                    '符号 (プラス) (記録なし)          0
                    JISYFDW(77, OUTCNT) = If(dbReader2("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0011"))).ToString("000000000000"))   '件数    右詰　頭に0を詰める
                    ' Each figure is written as a sign character and a twelve-digit zero-padded
                    ' absolute value. For example, 123 becomes "0000000000123" and -45 becomes
                    ' "-000000000045". The sign test compares the column value with 0 under late
                    ' binding, so a numeric string compares by value. A value with more than
                    ' twelve digits is written in full and makes the field longer.
                    JISYFDW(78, OUTCNT) = If(dbReader2("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0012"))).ToString("000000000000"))   '日数    右詰　頭に0を詰める。
                    JISYFDW(79, OUTCNT) = If(dbReader2("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0013"))).ToString("000000000000"))   '金額    右詰　頭に0を詰める
                    JISYFDW(80, OUTCNT) = If(dbReader2("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0014"))).ToString("000000000000"))   '決定件数    右詰　頭に0を詰める
                    JISYFDW(81, OUTCNT) = If(dbReader2("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0015"))).ToString("000000000000"))   '再審決定件数    右詰　頭に0を詰める
                    ' 費用額 is multiplied by 100000 before formatting, so the stored value is
                    ' written with five implied decimal places. For example, 2.5 becomes 250000
                    ' and is written as "0000000250000". The product is a Double that
                    ' Decimal.Parse receives as its string form.
                    JISYFDW(82, OUTCNT) = If(dbReader2("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0017") * 100000)).ToString("000000000000"))   '費用額    右詰　頭に0を詰める
                    JISYFDW(83, OUTCNT) = If(dbReader2("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0018"))).ToString("000000000000"))   '一部負担金額    右詰　頭に0を詰める
                    JISYFDW(84, OUTCNT) = If(dbReader2("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader2("tb1_J0019"))).ToString("000000000000"))   '加算額等    右詰　頭に0を詰める

                    ' The first sub-division group (t1, DIV 39) goes into JIS slot 48 and figure
                    ' slots 85 to 92, in the same field order as the header block in 77 to 84. The
                    ' padding, sign and scaling rules match the header block.
                    JISYFDW(48, OUTCNT) = If(LenB(rMGNAME1) < 10, rMGNAME1 & Space(10 - LenB(rMGNAME1)), rMGNAME1)  'ＪＩＳコード
                    '符号 (プラス) (記録なし)          0
                    JISYFDW(85, OUTCNT) = If(rSKYU1 >= 0, "0" & Math.Abs(Decimal.Parse(rSKYU1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSKYU1)).ToString("000000000000"))   '件数    右詰　頭に0を詰める
                    JISYFDW(86, OUTCNT) = If(rKKEN1 >= 0, "0" & Math.Abs(Decimal.Parse(rKKEN1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKKEN1)).ToString("000000000000"))   '日数    右詰　頭に0を詰める。
                    JISYFDW(87, OUTCNT) = If(rHOKEN1 >= 0, "0" & Math.Abs(Decimal.Parse(rHOKEN1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHOKEN1)).ToString("000000000000"))   '金額    右詰　頭に0を詰める
                    JISYFDW(88, OUTCNT) = If(rMARUH1 >= 0, "0" & Math.Abs(Decimal.Parse(rMARUH1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rMARUH1)).ToString("000000000000"))   '決定件数    右詰　頭に0を詰める
                    JISYFDW(89, OUTCNT) = If(rSAISKYU1 >= 0, "0" & Math.Abs(Decimal.Parse(rSAISKYU1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSAISKYU1)).ToString("000000000000"))   '再審決定件数    右詰　頭に0を詰める
                    ' The same ×100000 scaling applies to the sub-division 費用額. A value left at
                    ' Nothing by the null checks takes the zero path, so the field reads
                    ' "0000000000000".
                    JISYFDW(90, OUTCNT) = If(rHIYO >= 0, "0" & Math.Abs(Decimal.Parse(rHIYO * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHIYO * 100000)).ToString("000000000000"))   '費用額    右詰　頭に0を詰める
                    JISYFDW(91, OUTCNT) = If(rITIBU >= 0, "0" & Math.Abs(Decimal.Parse(rITIBU)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rITIBU)).ToString("000000000000"))   '一部負担金額    右詰　頭に0を詰める
                    JISYFDW(92, OUTCNT) = If(rKASAN >= 0, "0" & Math.Abs(Decimal.Parse(rKASAN)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKASAN)).ToString("000000000000"))   '加算額等    右詰　頭に0を詰める

                    ' The second sub-division group (t2, DIV 40) uses JIS slot 49 and figure slots
                    ' 93 to 100. Each group is offset by one JIS slot and eight figure slots from
                    ' the one before.
                    JISYFDW(49, OUTCNT) = If(LenB(rMGNAME1_1) < 10, rMGNAME1_1 & Space(10 - LenB(rMGNAME1_1)), rMGNAME1_1)  'ＪＩＳコード
                    '符号 (プラス) (記録なし)          0
                    JISYFDW(93, OUTCNT) = If(rSKYU1_1 >= 0, "0" & Math.Abs(Decimal.Parse(rSKYU1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSKYU1_1)).ToString("000000000000"))   '件数    右詰　頭に0を詰める
                    JISYFDW(94, OUTCNT) = If(rKKEN1_1 >= 0, "0" & Math.Abs(Decimal.Parse(rKKEN1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKKEN1_1)).ToString("000000000000"))   '日数    右詰　頭に0を詰める。
                    JISYFDW(95, OUTCNT) = If(rHOKEN1_1 >= 0, "0" & Math.Abs(Decimal.Parse(rHOKEN1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHOKEN1_1)).ToString("000000000000"))   '金額    右詰　頭に0を詰める
                    JISYFDW(96, OUTCNT) = If(rMARUH1_1 >= 0, "0" & Math.Abs(Decimal.Parse(rMARUH1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rMARUH1_1)).ToString("000000000000"))   '決定件数    右詰　頭に0を詰める
                    JISYFDW(97, OUTCNT) = If(rSAISKYU1_1 >= 0, "0" & Math.Abs(Decimal.Parse(rSAISKYU1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSAISKYU1_1)).ToString("000000000000"))   '再審決定件数    右詰　頭に0を詰める
                    JISYFDW(98, OUTCNT) = If(rHIYO_1 >= 0, "0" & Math.Abs(Decimal.Parse(rHIYO_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHIYO_1 * 100000)).ToString("000000000000"))   '費用額    右詰　頭に0を詰める
                    JISYFDW(99, OUTCNT) = If(rITIBU_1 >= 0, "0" & Math.Abs(Decimal.Parse(rITIBU_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rITIBU_1)).ToString("000000000000"))   '一部負担金額    右詰　頭に0を詰める
                    JISYFDW(100, OUTCNT) = If(rKASAN_1 >= 0, "0" & Math.Abs(Decimal.Parse(rKASAN_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKASAN_1)).ToString("000000000000"))   '加算額等    右詰　頭に0を詰める

                    ' The third sub-division group (t3, DIV 41) uses JIS slot 50 and figure slots
                    ' 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(rMGNAME1_2) < 10, rMGNAME1_2 & Space(10 - LenB(rMGNAME1_2)), rMGNAME1_2)  'ＪＩＳコード
                    '符号 (プラス) (記録なし)          0
                    JISYFDW(101, OUTCNT) = If(rSKYU1_2 >= 0, "0" & Math.Abs(Decimal.Parse(rSKYU1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSKYU1_2)).ToString("000000000000"))   '件数    右詰　頭に0を詰める
                    JISYFDW(102, OUTCNT) = If(rKKEN1_2 >= 0, "0" & Math.Abs(Decimal.Parse(rKKEN1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKKEN1_2)).ToString("000000000000"))   '日数    右詰　頭に0を詰める。
                    JISYFDW(103, OUTCNT) = If(rHOKEN1_2 >= 0, "0" & Math.Abs(Decimal.Parse(rHOKEN1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHOKEN1_2)).ToString("000000000000"))   '金額    右詰　頭に0を詰める
                    JISYFDW(104, OUTCNT) = If(rMARUH1_2 >= 0, "0" & Math.Abs(Decimal.Parse(rMARUH1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rMARUH1_2)).ToString("000000000000"))   '決定件数    右詰　頭に0を詰める
                    JISYFDW(105, OUTCNT) = If(rSAISKYU1_2 >= 0, "0" & Math.Abs(Decimal.Parse(rSAISKYU1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSAISKYU1_2)).ToString("000000000000"))   '再審決定件数    右詰　頭に0を詰める
                    JISYFDW(106, OUTCNT) = If(rHIYO_2 >= 0, "0" & Math.Abs(Decimal.Parse(rHIYO_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHIYO_2 * 100000)).ToString("000000000000"))   '費用額    右詰　頭に0を詰める
                    JISYFDW(107, OUTCNT) = If(rITIBU_2 >= 0, "0" & Math.Abs(Decimal.Parse(rITIBU_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rITIBU_2)).ToString("000000000000"))   '一部負担金額    右詰　頭に0を詰める
                    JISYFDW(108, OUTCNT) = If(rKASAN_2 >= 0, "0" & Math.Abs(Decimal.Parse(rKASAN_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKASAN_2)).ToString("000000000000"))   '加算額等    右詰　頭に0を詰める

                    ' The fourth sub-division group (t4, DIV 42) uses JIS slot 51 and figure slots
                    ' 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(rMGNAME1_3) < 10, rMGNAME1_3 & Space(10 - LenB(rMGNAME1_3)), rMGNAME1_3)  'ＪＩＳコード
                    '符号 (プラス) (記録なし)          0
                    JISYFDW(109, OUTCNT) = If(rSKYU1_3 >= 0, "0" & Math.Abs(Decimal.Parse(rSKYU1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSKYU1_3)).ToString("000000000000"))   '件数    右詰　頭に0を詰める
                    JISYFDW(110, OUTCNT) = If(rKKEN1_3 >= 0, "0" & Math.Abs(Decimal.Parse(rKKEN1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKKEN1_3)).ToString("000000000000"))   '日数    右詰　頭に0を詰める。
                    JISYFDW(111, OUTCNT) = If(rHOKEN1_3 >= 0, "0" & Math.Abs(Decimal.Parse(rHOKEN1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHOKEN1_3)).ToString("000000000000"))   '金額    右詰　頭に0を詰める
                    JISYFDW(112, OUTCNT) = If(rMARUH1_3 >= 0, "0" & Math.Abs(Decimal.Parse(rMARUH1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rMARUH1_3)).ToString("000000000000"))   '決定件数    右詰　頭に0を詰める
                    JISYFDW(113, OUTCNT) = If(rSAISKYU1_3 >= 0, "0" & Math.Abs(Decimal.Parse(rSAISKYU1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSAISKYU1_3)).ToString("000000000000"))   '再審決定件数    右詰　頭に0を詰める
                    JISYFDW(114, OUTCNT) = If(rHIYO_3 >= 0, "0" & Math.Abs(Decimal.Parse(rHIYO_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHIYO_3 * 100000)).ToString("000000000000"))   '費用額    右詰　頭に0を詰める
                    JISYFDW(115, OUTCNT) = If(rITIBU_3 >= 0, "0" & Math.Abs(Decimal.Parse(rITIBU_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rITIBU_3)).ToString("000000000000"))   '一部負担金額    右詰　頭に0を詰める
                    JISYFDW(116, OUTCNT) = If(rKASAN_3 >= 0, "0" & Math.Abs(Decimal.Parse(rKASAN_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKASAN_3)).ToString("000000000000"))   '加算額等    右詰　頭に0を詰める

                    ' The fifth sub-division group (t5, DIV 43) uses JIS slot 52 and figure slots
                    ' 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(rMGNAME1_4) < 10, rMGNAME1_4 & Space(10 - LenB(rMGNAME1_4)), rMGNAME1_4)  'ＪＩＳコード
                    '符号 (プラス) (記録なし)          0
                    JISYFDW(117, OUTCNT) = If(rSKYU1_4 >= 0, "0" & Math.Abs(Decimal.Parse(rSKYU1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSKYU1_4)).ToString("000000000000"))   '件数    右詰　頭に0を詰める
                    JISYFDW(118, OUTCNT) = If(rKKEN1_4 >= 0, "0" & Math.Abs(Decimal.Parse(rKKEN1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKKEN1_4)).ToString("000000000000"))   '日数    右詰　頭に0を詰める。
                    JISYFDW(119, OUTCNT) = If(rHOKEN1_4 >= 0, "0" & Math.Abs(Decimal.Parse(rHOKEN1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHOKEN1_4)).ToString("000000000000"))   '金額    右詰　頭に0を詰める
                    JISYFDW(120, OUTCNT) = If(rMARUH1_4 >= 0, "0" & Math.Abs(Decimal.Parse(rMARUH1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rMARUH1_4)).ToString("000000000000"))   '決定件数    右詰　頭に0を詰める
                    JISYFDW(121, OUTCNT) = If(rSAISKYU1_4 >= 0, "0" & Math.Abs(Decimal.Parse(rSAISKYU1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSAISKYU1_4)).ToString("000000000000"))   '再審決定件数    右詰　頭に0を詰める
                    JISYFDW(122, OUTCNT) = If(rHIYO_4 >= 0, "0" & Math.Abs(Decimal.Parse(rHIYO_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHIYO_4 * 100000)).ToString("000000000000"))   '費用額    右詰　頭に0を詰める
                    JISYFDW(123, OUTCNT) = If(rITIBU_4 >= 0, "0" & Math.Abs(Decimal.Parse(rITIBU_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rITIBU_4)).ToString("000000000000"))   '一部負担金額    右詰　頭に0を詰める
                    JISYFDW(124, OUTCNT) = If(rKASAN_4 >= 0, "0" & Math.Abs(Decimal.Parse(rKASAN_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKASAN_4)).ToString("000000000000"))   '加算額等    右詰　頭に0を詰める

                    ' The sixth sub-division group (t6, DIV 44) uses JIS slot 53 and figure slots
                    ' 125 to 132, the highest slot this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(rMGNAME1_5) < 10, rMGNAME1_5 & Space(10 - LenB(rMGNAME1_5)), rMGNAME1_5)  'ＪＩＳコード
                    '符号 (プラス) (記録なし)          0
                    JISYFDW(125, OUTCNT) = If(rSKYU1_5 >= 0, "0" & Math.Abs(Decimal.Parse(rSKYU1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSKYU1_5)).ToString("000000000000"))   '件数    右詰　頭に0を詰める
                    JISYFDW(126, OUTCNT) = If(rKKEN1_5 >= 0, "0" & Math.Abs(Decimal.Parse(rKKEN1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKKEN1_5)).ToString("000000000000"))   '日数    右詰　頭に0を詰める。
                    JISYFDW(127, OUTCNT) = If(rHOKEN1_5 >= 0, "0" & Math.Abs(Decimal.Parse(rHOKEN1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHOKEN1_5)).ToString("000000000000"))   '金額    右詰　頭に0を詰める
                    JISYFDW(128, OUTCNT) = If(rMARUH1_5 >= 0, "0" & Math.Abs(Decimal.Parse(rMARUH1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rMARUH1_5)).ToString("000000000000"))   '決定件数    右詰　頭に0を詰める
                    JISYFDW(129, OUTCNT) = If(rSAISKYU1_5 >= 0, "0" & Math.Abs(Decimal.Parse(rSAISKYU1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rSAISKYU1_5)).ToString("000000000000"))   '再審決定件数    右詰　頭に0を詰める
                    JISYFDW(130, OUTCNT) = If(rHIYO_5 >= 0, "0" & Math.Abs(Decimal.Parse(rHIYO_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rHIYO_5 * 100000)).ToString("000000000000"))   '費用額    右詰　頭に0を詰める
                    JISYFDW(131, OUTCNT) = If(rITIBU_5 >= 0, "0" & Math.Abs(Decimal.Parse(rITIBU_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rITIBU_5)).ToString("000000000000"))   '一部負担金額    右詰　頭に0を詰める
                    JISYFDW(132, OUTCNT) = If(rKASAN_5 >= 0, "0" & Math.Abs(Decimal.Parse(rKASAN_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rKASAN_5)).ToString("000000000000"))   '加算額等    右詰　頭に0を詰める

                Loop
            End If

            ' True is reached only after every outer row has been turned into a record. A failure
            ' partway leaves the records already added in JISYFDW and OUTCNT advanced past them.
            DJOY070211F08 = True
            Exit Function

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name, so callers can tell which export step failed.
            Throw New Exception("DJOY070211F08 " & ex.Message, ex)
        Finally
            ' Both readers are released whether the loop ends normally or by exception. The
            ' sub-division reader goes first, and each is checked for Nothing because either may
            ' not have been opened yet.
            If dbReader3 IsNot Nothing Then dbReader3.Dispose()
            If dbReader2 IsNot Nothing Then dbReader2.Dispose()
        End Try
    End Function

End Class
