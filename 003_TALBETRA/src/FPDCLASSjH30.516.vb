' Builds fixed-layout output records from table JISY08F221. It works on each DIV 53 row that
' matches the year range, the prefecture and an optional insurer. For each such row it fetches the
' six rows with DIV 54 to 59 that share its NENDO, TCD and HCD. The outer reader drives the loop.
' For every outer row a second query runs, and its first row is unpacked into a 55-slot string
' buffer, then into named locals, then formatted into one record of JISYFDW. JISYFDW and OUTCNT
' are not declared in the method, so each call appends after whatever records they already hold.
' 数値コード文字列 normalizes the numeric codes that are placed into the SQL text.
Imports TALBETRA.ModJIS
Imports System.Web
Imports System.Web.HttpContext
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
#Region "JISｼｽﾃﾑ・J y08f221 JIS_特退出力 OUTPUT                       "

    '********************************************************************************************************************
    '*  機能：特退（011）・特別療養費（012）・食養生活（013）
    '*        則能保険出力        000・003・004・01・F5(57)
    '*        一般療養(最大6件)                  301～306  057
    '********************************************************************************************************************
    Function DJOY07021F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rs1被 walks the DIV 53 rows. rs3被 holds the joined DIV 54 to 59 row for the current outer
        ' row and is replaced on each pass. Both start as Nothing so the Finally block can tell
        ' whether each one was ever opened.
        Dim rs1被 As OdbcDataReader = Nothing
        Dim rs3被 As OdbcDataReader = Nothing
        ' SQLstmp1 is built once before the loop. SQLstmp2 is rebuilt for every outer row because
        ' it embeds that row's NENDO, TCD and HCD.
        Dim SQLstmp1 As String = ""
        Dim SQLstmp2 As String = ""

        ' The outer query returns the DIV 53 row's own key and nine values. Those values feed
        ' output fields 47 and 77 to 84 directly, beside the six joined categories.
        SQLstmp1 = "Select "

        ' The nine value columns (J0001, J0011 to J0015, J0017 to J0019) are the same nine that
        ' each category fills in the slot buffer below.
        SQLstmp1 += " tb1.NENDO As tb1_NENDO"
        SQLstmp1 += ", tb1.TCD As tb1_TCD"
        SQLstmp1 += ", tb1.HCD As tb1_HCD"
        SQLstmp1 += ", tb1.J0001 As tb1_J0001"
        SQLstmp1 += ", tb1.J0011 As tb1_J0011"
        SQLstmp1 += ", tb1.J0012 As tb1_J0012"
        SQLstmp1 += ", tb1.J0013 As tb1_J0013"
        SQLstmp1 += ", tb1.J0014 As tb1_J0014"
        SQLstmp1 += ", tb1.J0015 As tb1_J0015"
        SQLstmp1 += ", tb1.J0017 As tb1_J0017"
        SQLstmp1 += ", tb1.J0018 As tb1_J0018"
        SQLstmp1 += ", tb1.J0019 As tb1_J0019"

        SQLstmp1 += ", tb1.NENDO  As tb1_NENDO "
        SQLstmp1 += ", tb1.TCD  As tb1_TCD "
        SQLstmp1 += ", tb1.HCD  As tb1_HCD "

        SQLstmp1 += " from JISY08F221 As tb1 "
        ' An empty insurer number selects every insurer in the prefecture that passes the other
        ' filters. Any other value must parse as a whole number, or 数値コード文字列 throws before any
        ' query runs.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' BETWEEN keeps both year bounds, and each bound has its single quotes doubled so it
            ' stays one SQL string literal. The insurer must exist in 保険者マスタ under the same TCD,
            ' and 報告マスタ must give J_FPD = 1 for the pair. When that subquery finds no row it
            ' yields NULL, the comparison is not true, and the outer row is dropped. HCD values
            ' 901 to 914 are excluded as text literals.
            SQLstmp1 = SQLstmp1 & " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                        "  and   tb1.TCD=" & 数値コード文字列(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                        " and   tb1.DIV=" & 53 & " " &
                        "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the branch above, plus an exact match on the normalized insurer
            ' number. For example, an input of "012" is written as HCD=12.
            SQLstmp1 = SQLstmp1 & " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                        "  and   tb1.TCD=" & 数値コード文字列(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                        "  and   tb1.HCD=" & 数値コード文字列(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                        "  and   tb1.DIV=" & 53 & " " &
                        "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result becomes True only after the Try block finishes. Every failure leaves through
        ' the Catch as an exception, so a normal return carries True.
        DJOY07021F11 = False

        ' Exceptions from 数値コード文字列 while SQLstmp1 was built happened before this Try, so they
        ' reach the caller without the function-name prefix added in the Catch.
        Try
            ' The reader returned here is disposed by this method in Finally.
            rs1被 = dbj.ExecuteSql2(SQLstmp1)
            ' With no matching outer row the loop is skipped: nothing is appended, OUTCNT keeps
            ' its value, and the function still returns True.
            If rs1被.HasRows Then
                While (rs1被.Read) '       被保険者ファイルのループ
                    ' The outer NENDO is converted to Date and rewritten as yyyy/MM/dd for the
                    ' inner filter. The "/" in that pattern is the current culture's date
                    ' separator, so the text sent to the database depends on the culture the
                    ' process runs under.
                    Dim wNENDO As Date = rs1被("tb1_NENDO")

                    SQLstmp2 = ""
                    ' Every column carries its alias prefix (t1_J0011, t4_J0013 and so on) because
                    ' all six aliases read the same table and share column names. The unpacking
                    ' below reads the values by these names.
                    SQLstmp2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of one table, one per category.
                    SQLstmp2 += " FROM JISY08F221 As t1,JISY08F221 As t2,JISY08F221 As t3,JISY08F221 As t4,JISY08F221 As t5,JISY08F221 As t6"
                    ' The six-way self-join on NENDO, TCD and HCD returns a row only when all six
                    ' DIV rows exist for that year, prefecture and insurer. If any one is absent,
                    ' nothing is returned and every slot keeps its start value.
                    SQLstmp2 = SQLstmp2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " &
                                " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "'" &
                                " AND t1.TCD=" & rs1被("tb1_TCD") &
                                " AND t1.HCD=" & rs1被("tb1_HCD")
                    ' The database evaluates 01+53 as 54, so t1 to t6 take DIV 54 to 59. The only
                    ' link to the outer row's DIV 53 is the literal 53 that appears in both
                    ' queries.
                    SQLstmp2 += " AND t1.DIV=01+53 AND t2.DIV=02+53 AND t3.DIV=03+53 AND t4.DIV=04+53 AND t5.DIV=05+53 AND t6.DIV=06+53"

                    ' The reader from the previous outer row is released before a new one is
                    ' opened, so at most one inner reader is open at a time. The last one is
                    ' released in Finally.
                    If rs3被 IsNot Nothing Then rs3被.Dispose()
                    rs3被 = dbj.ExecuteSql2(SQLstmp2)

                    ' There are fifty-five slots (0 to 54), and 0 to 53 are filled. Category k (t1
                    ' to t6, k = 0 to 5) uses slots 9k to 9k+8, in the order J0001, J0011 to
                    ' J0015, J0017 to J0019. For example, t4_J0013 lands in 27 + 3 = 30. A NULL
                    ' amount leaves its slot at "0".
                    Dim KPJ301044 As String() = New String(54) {}
                    ' Only the listed slots are preset to "0". Two groups are left out of the
                    ' list: the J0001 slots 0, 9, 18, 27, 36 and 45, which are later padded as
                    ' text, and the J0017 slots 6, 15, 24, 33, 42 and 51. Both groups hold Nothing
                    ' unless the joined row supplies a non-NULL value.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        KPJ301044(k) = "0"
                    Next
                    ' Only the first joined row is read. When there is no row, every amount slot
                    ' keeps "0" and is written as zero.
                    If rs3被.HasRows AndAlso rs3被.Read Then
                        ' Slots 0 to 8 come from t1, the DIV 54 row. Each value is stored only
                        ' when it is not DBNull and is converted to String on assignment.
                        If Not IsDBNull(rs3被("t1_J0001")) Then
                            KPJ301044(0) = rs3被("t1_J0001")
                        End If

                        If Not IsDBNull(rs3被("t1_J0011")) Then
                            KPJ301044(1) = rs3被("t1_J0011")
                        End If


                        If Not IsDBNull(rs3被("t1_J0012")) Then
                            KPJ301044(2) = rs3被("t1_J0012")
                        End If


                        If Not IsDBNull(rs3被("t1_J0013")) Then
                            KPJ301044(3) = rs3被("t1_J0013")
                        End If

                        If Not IsDBNull(rs3被("t1_J0014")) Then
                            KPJ301044(4) = rs3被("t1_J0014")
                        End If

                        If Not IsDBNull(rs3被("t1_J0015")) Then
                            KPJ301044(5) = rs3被("t1_J0015")
                        End If

                        If Not IsDBNull(rs3被("t1_J0017")) Then
                            KPJ301044(6) = rs3被("t1_J0017")
                        End If


                        If Not IsDBNull(rs3被("t1_J0018")) Then
                            KPJ301044(7) = rs3被("t1_J0018")
                        End If


                        If Not IsDBNull(rs3被("t1_J0019")) Then
                            KPJ301044(8) = rs3被("t1_J0019")
                        End If


                        ' Slots 9 to 17 come from t2, the DIV 55 row, in the same nine-column
                        ' order.
                        If Not IsDBNull(rs3被("t2_J0001")) Then
                            KPJ301044(9) = rs3被("t2_J0001")
                        End If


                        If Not IsDBNull(rs3被("t2_J0011")) Then
                            KPJ301044(10) = rs3被("t2_J0011")
                        End If

                        If Not IsDBNull(rs3被("t2_J0012")) Then
                            KPJ301044(11) = rs3被("t2_J0012")
                        End If

                        If Not IsDBNull(rs3被("t2_J0013")) Then
                            KPJ301044(12) = rs3被("t2_J0013")
                        End If


                        If Not IsDBNull(rs3被("t2_J0014")) Then
                            KPJ301044(13) = rs3被("t2_J0014")
                        End If


                        If Not IsDBNull(rs3被("t2_J0015")) Then
                            KPJ301044(14) = rs3被("t2_J0015")
                        End If


                        If Not IsDBNull(rs3被("t2_J0017")) Then
                            KPJ301044(15) = rs3被("t2_J0017")
                        End If


                        If Not IsDBNull(rs3被("t2_J0018")) Then
                            KPJ301044(16) = rs3被("t2_J0018")
                        End If


                        If Not IsDBNull(rs3被("t2_J0019")) Then
                            KPJ301044(17) = rs3被("t2_J0019")
                        End If

                        ' Slots 18 to 26 come from t3, the DIV 56 row.
                        If Not IsDBNull(rs3被("t3_J0001")) Then
                            KPJ301044(18) = rs3被("t3_J0001")
                        End If


                        If Not IsDBNull(rs3被("t3_J0011")) Then
                            KPJ301044(19) = rs3被("t3_J0011")
                        End If


                        If Not IsDBNull(rs3被("t3_J0012")) Then
                            KPJ301044(20) = rs3被("t3_J0012")
                        End If

                        If Not IsDBNull(rs3被("t3_J0013")) Then
                            KPJ301044(21) = rs3被("t3_J0013")
                        End If

                        If Not IsDBNull(rs3被("t3_J0014")) Then
                            KPJ301044(22) = rs3被("t3_J0014")
                        End If

                        If Not IsDBNull(rs3被("t3_J0015")) Then
                            KPJ301044(23) = rs3被("t3_J0015")
                        End If


                        If Not IsDBNull(rs3被("t3_J0017")) Then
                            KPJ301044(24) = rs3被("t3_J0017")
                        End If

                        If Not IsDBNull(rs3被("t3_J0018")) Then
                            KPJ301044(25) = rs3被("t3_J0018")
                        End If


                        If Not IsDBNull(rs3被("t3_J0019")) Then
                            KPJ301044(26) = rs3被("t3_J0019")
                        End If

                        ' Slots 27 to 35 come from t4, the DIV 57 row.
                        If Not IsDBNull(rs3被("t4_J0001")) Then
                            KPJ301044(27) = rs3被("t4_J0001")
                        End If

                        If Not IsDBNull(rs3被("t4_J0011")) Then
                            KPJ301044(28) = rs3被("t4_J0011")
                        End If


                        If Not IsDBNull(rs3被("t4_J0012")) Then
                            KPJ301044(29) = rs3被("t4_J0012")
                        End If

                        If Not IsDBNull(rs3被("t4_J0013")) Then
                            KPJ301044(30) = rs3被("t4_J0013")
                        End If

                        If Not IsDBNull(rs3被("t4_J0014")) Then
                            KPJ301044(31) = rs3被("t4_J0014")
                        End If


                        If Not IsDBNull(rs3被("t4_J0015")) Then
                            KPJ301044(32) = rs3被("t4_J0015")
                        End If

                        If Not IsDBNull(rs3被("t4_J0017")) Then
                            KPJ301044(33) = rs3被("t4_J0017")
                        End If

                        If Not IsDBNull(rs3被("t4_J0018")) Then
                            KPJ301044(34) = rs3被("t4_J0018")
                        End If


                        If Not IsDBNull(rs3被("t4_J0019")) Then
                            KPJ301044(35) = rs3被("t4_J0019")
                        End If

                        ' Slots 36 to 44 come from t5, the DIV 58 row.
                        If Not IsDBNull(rs3被("t5_J0001")) Then
                            KPJ301044(36) = rs3被("t5_J0001")
                        End If

                        If Not IsDBNull(rs3被("t5_J0011")) Then
                            KPJ301044(37) = rs3被("t5_J0011")
                        End If

                        If Not IsDBNull(rs3被("t5_J0012")) Then
                            KPJ301044(38) = rs3被("t5_J0012")
                        End If


                        If Not IsDBNull(rs3被("t5_J0013")) Then
                            KPJ301044(39) = rs3被("t5_J0013")
                        End If


                        If Not IsDBNull(rs3被("t5_J0014")) Then
                            KPJ301044(40) = rs3被("t5_J0014")
                        End If

                        If Not IsDBNull(rs3被("t5_J0015")) Then
                            KPJ301044(41) = rs3被("t5_J0015")
                        End If

                        If Not IsDBNull(rs3被("t5_J0017")) Then
                            KPJ301044(42) = rs3被("t5_J0017")
                        End If

                        If Not IsDBNull(rs3被("t5_J0018")) Then
                            KPJ301044(43) = rs3被("t5_J0018")
                        End If

                        If Not IsDBNull(rs3被("t5_J0019")) Then
                            KPJ301044(44) = rs3被("t5_J0019")
                        End If


                        ' Slots 45 to 53 come from t6, the DIV 59 row. Slot 53 = 9 × 5 + 8 is the
                        ' last one filled.
                        If Not IsDBNull(rs3被("t6_J0001")) Then
                            KPJ301044(45) = rs3被("t6_J0001")
                        End If


                        If Not IsDBNull(rs3被("t6_J0011")) Then
                            KPJ301044(46) = rs3被("t6_J0011")
                        End If


                        If Not IsDBNull(rs3被("t6_J0012")) Then
                            KPJ301044(47) = rs3被("t6_J0012")
                        End If


                        If Not IsDBNull(rs3被("t6_J0013")) Then
                            KPJ301044(48) = rs3被("t6_J0013")
                        End If

                        If Not IsDBNull(rs3被("t6_J0014")) Then
                            KPJ301044(49) = rs3被("t6_J0014")
                        End If

                        If Not IsDBNull(rs3被("t6_J0015")) Then
                            KPJ301044(50) = rs3被("t6_J0015")
                        End If


                        If Not IsDBNull(rs3被("t6_J0017")) Then
                            KPJ301044(51) = rs3被("t6_J0017")
                        End If


                        If Not IsDBNull(rs3被("t6_J0018")) Then
                            KPJ301044(52) = rs3被("t6_J0018")
                        End If


                        If Not IsDBNull(rs3被("t6_J0019")) Then
                            KPJ301044(53) = rs3被("t6_J0019")
                        End If


                    End If


                    ' The named locals regroup the slots by category. The prefixes 被, 家, 老, 公, 高
                    ' and 限 read from bases 0, 9, 18, 27, 36 and 45, so they hold the t1 to t6
                    ' values in that order. Each block of six lines takes one column across all
                    ' six categories.
                    Dim 被_特退J0001 As String = KPJ301044(0) '被保険者証_初検日  601 57  被217
                    Dim 家_特退J0001 As String = KPJ301044(9) '被保険者証_初検日  601 57  家217
                    Dim 老_特退J0001 As String = KPJ301044(18) '被保険者証_初検日  601 57  老217
                    Dim 公_特退J0001 As String = KPJ301044(27) '被保険者証_初検日  601 57  公217
                    Dim 高_特退J0001 As String = KPJ301044(36) '被保険者証_初検日  601 57  高217
                    Dim 限_特退J0001 As String = KPJ301044(45) '被保険者証_初検日  601 57  限217

                    Dim 被_特退J0011 As String = KPJ301044(1) '療養期間_開始年月日  601 57  被217
                    Dim 家_特退J0011 As String = KPJ301044(10) '療養期間_開始年月日  601 57  家217
                    Dim 老_特退J0011 As String = KPJ301044(19) '療養期間_開始年月日  601 57  老217
                    Dim 公_特退J0011 As String = KPJ301044(28) '療養期間_開始年月日  601 57  公217
                    Dim 高_特退J0011 As String = KPJ301044(37) '療養期間_開始年月日  601 57  高217
                    Dim 限_特退J0011 As String = KPJ301044(46) '療養期間_開始年月日  601 57  限217

                    Dim 被_特退J0012 As String = KPJ301044(2) '療養期間_終了年月日  601 57  被217
                    Dim 家_特退J0012 As String = KPJ301044(11) '療養期間_終了年月日  601 57  家217
                    Dim 老_特退J0012 As String = KPJ301044(20) '療養期間_終了年月日  601 57  老217
                    Dim 公_特退J0012 As String = KPJ301044(29) '療養期間_終了年月日  601 57  公217
                    Dim 高_特退J0012 As String = KPJ301044(38) '療養期間_終了年月日  601 57  高217
                    Dim 限_特退J0012 As String = KPJ301044(47) '療養期間_終了年月日  601 57  限217

                    Dim 被_特退J0013 As String = KPJ301044(3) '療養期間_日数  601 57  被217
                    Dim 家_特退J0013 As String = KPJ301044(12) '療養期間_日数  601 57  家217
                    Dim 老_特退J0013 As String = KPJ301044(21) '療養期間_日数  601 57  老217
                    Dim 公_特退J0013 As String = KPJ301044(30) '療養期間_日数  601 57  公217
                    Dim 高_特退J0013 As String = KPJ301044(39) '療養期間_日数  601 57  高217
                    Dim 限_特退J0013 As String = KPJ301044(48) '療養期間_日数  601 57  限217

                    Dim 被_特退J0014 As String = KPJ301044(4) '療養期間_食事回数  601 57  被217
                    Dim 家_特退J0014 As String = KPJ301044(13) '療養期間_食事回数  601 57  家217
                    Dim 老_特退J0014 As String = KPJ301044(22) '療養期間_食事回数  601 57  老217
                    Dim 公_特退J0014 As String = KPJ301044(31) '療養期間_食事回数  601 57  公217
                    Dim 高_特退J0014 As String = KPJ301044(40) '療養期間_食事回数  601 57  高217
                    Dim 限_特退J0014 As String = KPJ301044(49) '療養期間_食事回数  601 57  限217

                    Dim 被_特退J0015 As String = KPJ301044(5) '非自家診療理由  601 57  被217
                    Dim 家_特退J0015 As String = KPJ301044(14) '非自家診療理由  601 57  家217
                    Dim 老_特退J0015 As String = KPJ301044(23) '非自家診療理由  601 57  老217
                    Dim 公_特退J0015 As String = KPJ301044(32) '非自家診療理由  601 57  公217
                    Dim 高_特退J0015 As String = KPJ301044(41) '非自家診療理由  601 57  高217
                    Dim 限_特退J0015 As String = KPJ301044(50) '非自家診療理由  601 57  限217

                    ' The J0017 locals are the only ones scaled by 100000 when formatted below.
                    Dim 被_特退J0017 As String = KPJ301044(6) '食事代  601 57  被217
                    Dim 家_特退J0017 As String = KPJ301044(15) '食事代  601 57  家217
                    Dim 老_特退J0017 As String = KPJ301044(24) '食事代  601 57  老217
                    Dim 公_特退J0017 As String = KPJ301044(33) '食事代  601 57  公217
                    Dim 高_特退J0017 As String = KPJ301044(42) '食事代  601 57  高217
                    Dim 限_特退J0017 As String = KPJ301044(51) '食事代  601 57  限217

                    Dim 被_特退J0018 As String = KPJ301044(7) '診療実日数  601 57  被217
                    Dim 家_特退J0018 As String = KPJ301044(16) '診療実日数  601 57  家217
                    Dim 老_特退J0018 As String = KPJ301044(25) '診療実日数  601 57  老217
                    Dim 公_特退J0018 As String = KPJ301044(34) '診療実日数  601 57  公217
                    Dim 高_特退J0018 As String = KPJ301044(43) '診療実日数  601 57  高217
                    Dim 限_特退J0018 As String = KPJ301044(52) '診療実日数  601 57  限217

                    Dim 被_特退J0019 As String = KPJ301044(8) '療養費率  601 57  被217
                    Dim 家_特退J0019 As String = KPJ301044(17) '療養費率  601 57  家217
                    Dim 老_特退J0019 As String = KPJ301044(26) '療養費率  601 57  老217
                    Dim 公_特退J0019 As String = KPJ301044(35) '療養費率  601 57  公217
                    Dim 高_特退J0019 As String = KPJ301044(44) '療養費率  601 57  高217
                    Dim 限_特退J0019 As String = KPJ301044(53) '療養費率  601 57  限217

                    '医科一般《被》
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so each record is a column
                    ' indexed by OUTCNT and its fields are rows 0 to 200. For example, with OUTCNT
                    ' at 3 on entry and two outer rows, records land in columns 4 and 5 and OUTCNT
                    ' ends at 5.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is turned into text, parsed as a date in the current culture, and cut
                    ' down to its two-digit year, so 2018/04/01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(rs1被("tb1_NENDO")).ToString("yy")
                    ' Val turns the code into a number and "00" zero-pads it, so TCD 7 becomes
                    ' "07".
                    JISYFDW(1, OUTCNT) = Val(rs1被("tb1_TCD")).ToString("00")
                    ' "000" sets a minimum width only, so HCD 5 becomes "005" and a code of more
                    ' than three digits is kept whole.
                    JISYFDW(2, OUTCNT) = Val(rs1被("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "11"                                                               'データ区分
                    ' This field holds the run date, so the same data yields a different record on
                    ' another day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")  'ファイル年月日
                    ' The lookup is keyed on HCD and TCD. Val of an empty or non-numeric result
                    ' yields 0, which is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs1被("tb1_HCD") & " and TCD=" & rs1被("tb1_TCD"))).ToString("0")

                    ' Field 6 is a fixed block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    '**************************************特退・特別療養費・食養生活振興法****************************************情報区分 57
                    JISYFDW(47, OUTCNT) = If(modString.LenB(rs1被("tb1_J0001")) < 10, rs1被("tb1_J0001") & New String(" ", 10 - modString.LenB(rs1被("tb1_J0001"))), rs1被("tb1_J0001"))

                    ' Numeric fields are 13 characters for magnitudes up to 12 digits: a "0" or
                    ' "-" sign character followed by the zero-padded absolute value. For example,
                    ' 1234 gives "0000000001234" and -56 gives "-000000000056". Zero takes the
                    ' non-negative branch and gives thirteen zeros. The pattern shows no decimals,
                    ' so a fractional part is rounded off, and a larger magnitude produces a
                    ' longer string.
                    JISYFDW(77, OUTCNT) = If(rs1被("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(rs1被("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs1被("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rs1被("tb1_J0012") >= 0, "0" + Math.Abs(Decimal.Parse(rs1被("tb1_J0012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs1被("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs1被("tb1_J0013") >= 0, "0" + Math.Abs(Decimal.Parse(rs1被("tb1_J0013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs1被("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs1被("tb1_J0014") >= 0, "0" + Math.Abs(Decimal.Parse(rs1被("tb1_J0014"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs1被("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs1被("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(rs1被("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs1被("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as integer digits. For example, 1.25 becomes 125000 and is written as
                    ' "0000000125000".
                    JISYFDW(82, OUTCNT) = If(rs1被("tb1_J0017") >= 0, "0" + Math.Abs(Decimal.Parse(rs1被("tb1_J0017") * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs1被("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(rs1被("tb1_J0018") >= 0, "0" + Math.Abs(Decimal.Parse(rs1被("tb1_J0018"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs1被("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rs1被("tb1_J0019") >= 0, "0" + Math.Abs(Decimal.Parse(rs1被("tb1_J0019"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs1被("tb1_J0019"))).ToString("000000000000"))

                    ' Each category writes one text field and eight numeric fields. Number the
                    ' outer row 0 and 被 to 限 as 1 to 6; category g then puts its text in field
                    ' 47+g and its numbers in fields 77+8g through 84+8g. Here g = 1 gives field
                    ' 48 and fields 85 to 92.
                    JISYFDW(48, OUTCNT) = If(modString.LenB(被_特退J0001) < 10, 被_特退J0001 & New String(" ", 10 - modString.LenB(被_特退J0001)), 被_特退J0001)
                    ' The slot strings are compared with 0 and parsed as numbers. A preset "0" is
                    ' written as thirteen zeros, and "-300" is written as "-000000000300".
                    JISYFDW(85, OUTCNT) = If(被_特退J0011 >= 0, "0" + Math.Abs(Decimal.Parse(被_特退J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(被_特退J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(被_特退J0012 >= 0, "0" + Math.Abs(Decimal.Parse(被_特退J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(被_特退J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(被_特退J0013 >= 0, "0" + Math.Abs(Decimal.Parse(被_特退J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(被_特退J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(被_特退J0014 >= 0, "0" + Math.Abs(Decimal.Parse(被_特退J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(被_特退J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(被_特退J0015 >= 0, "0" + Math.Abs(Decimal.Parse(被_特退J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(被_特退J0015)).ToString("000000000000"))
                    ' The slot string is multiplied by 100000 and the product is read back by
                    ' Decimal.Parse, so "0.5" is written as "0000000050000".
                    JISYFDW(90, OUTCNT) = If(被_特退J0017 >= 0, "0" + Math.Abs(Decimal.Parse(被_特退J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(被_特退J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(被_特退J0018 >= 0, "0" + Math.Abs(Decimal.Parse(被_特退J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(被_特退J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(被_特退J0019 >= 0, "0" + Math.Abs(Decimal.Parse(被_特退J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(被_特退J0019)).ToString("000000000000"))

                    ' 家 (t2, DIV 55) is g = 2: text field 49 and numeric fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(modString.LenB(家_特退J0001) < 10, 家_特退J0001 & New String(" ", 10 - modString.LenB(家_特退J0001)), 家_特退J0001)
                    JISYFDW(93, OUTCNT) = If(家_特退J0011 >= 0, "0" + Math.Abs(Decimal.Parse(家_特退J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(家_特退J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(家_特退J0012 >= 0, "0" + Math.Abs(Decimal.Parse(家_特退J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(家_特退J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(家_特退J0013 >= 0, "0" + Math.Abs(Decimal.Parse(家_特退J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(家_特退J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(家_特退J0014 >= 0, "0" + Math.Abs(Decimal.Parse(家_特退J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(家_特退J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(家_特退J0015 >= 0, "0" + Math.Abs(Decimal.Parse(家_特退J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(家_特退J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(家_特退J0017 >= 0, "0" + Math.Abs(Decimal.Parse(家_特退J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(家_特退J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(家_特退J0018 >= 0, "0" + Math.Abs(Decimal.Parse(家_特退J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(家_特退J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(家_特退J0019 >= 0, "0" + Math.Abs(Decimal.Parse(家_特退J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(家_特退J0019)).ToString("000000000000"))

                    ' 老 (t3, DIV 56) is g = 3: text field 50 and numeric fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(modString.LenB(老_特退J0001) < 10, 老_特退J0001 & New String(" ", 10 - modString.LenB(老_特退J0001)), 老_特退J0001)
                    JISYFDW(101, OUTCNT) = If(老_特退J0011 >= 0, "0" + Math.Abs(Decimal.Parse(老_特退J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(老_特退J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(老_特退J0012 >= 0, "0" + Math.Abs(Decimal.Parse(老_特退J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(老_特退J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(老_特退J0013 >= 0, "0" + Math.Abs(Decimal.Parse(老_特退J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(老_特退J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(老_特退J0014 >= 0, "0" + Math.Abs(Decimal.Parse(老_特退J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(老_特退J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(老_特退J0015 >= 0, "0" + Math.Abs(Decimal.Parse(老_特退J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(老_特退J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(老_特退J0017 >= 0, "0" + Math.Abs(Decimal.Parse(老_特退J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(老_特退J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(老_特退J0018 >= 0, "0" + Math.Abs(Decimal.Parse(老_特退J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(老_特退J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(老_特退J0019 >= 0, "0" + Math.Abs(Decimal.Parse(老_特退J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(老_特退J0019)).ToString("000000000000"))

                    ' 公 (t4, DIV 57) is g = 4: text field 51 and numeric fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(modString.LenB(公_特退J0001) < 10, 公_特退J0001 & New String(" ", 10 - modString.LenB(公_特退J0001)), 公_特退J0001)
                    JISYFDW(109, OUTCNT) = If(公_特退J0011 >= 0, "0" + Math.Abs(Decimal.Parse(公_特退J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(公_特退J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(公_特退J0012 >= 0, "0" + Math.Abs(Decimal.Parse(公_特退J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(公_特退J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(公_特退J0013 >= 0, "0" + Math.Abs(Decimal.Parse(公_特退J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(公_特退J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(公_特退J0014 >= 0, "0" + Math.Abs(Decimal.Parse(公_特退J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(公_特退J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(公_特退J0015 >= 0, "0" + Math.Abs(Decimal.Parse(公_特退J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(公_特退J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(公_特退J0017 >= 0, "0" + Math.Abs(Decimal.Parse(公_特退J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(公_特退J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(公_特退J0018 >= 0, "0" + Math.Abs(Decimal.Parse(公_特退J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(公_特退J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(公_特退J0019 >= 0, "0" + Math.Abs(Decimal.Parse(公_特退J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(公_特退J0019)).ToString("000000000000"))

                    ' 高 (t5, DIV 58) is g = 5: text field 52 and numeric fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(modString.LenB(高_特退J0001) < 10, 高_特退J0001 & New String(" ", 10 - modString.LenB(高_特退J0001)), 高_特退J0001)
                    JISYFDW(117, OUTCNT) = If(高_特退J0011 >= 0, "0" + Math.Abs(Decimal.Parse(高_特退J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(高_特退J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(高_特退J0012 >= 0, "0" + Math.Abs(Decimal.Parse(高_特退J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(高_特退J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(高_特退J0013 >= 0, "0" + Math.Abs(Decimal.Parse(高_特退J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(高_特退J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(高_特退J0014 >= 0, "0" + Math.Abs(Decimal.Parse(高_特退J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(高_特退J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(高_特退J0015 >= 0, "0" + Math.Abs(Decimal.Parse(高_特退J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(高_特退J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(高_特退J0017 >= 0, "0" + Math.Abs(Decimal.Parse(高_特退J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(高_特退J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(高_特退J0018 >= 0, "0" + Math.Abs(Decimal.Parse(高_特退J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(高_特退J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(高_特退J0019 >= 0, "0" + Math.Abs(Decimal.Parse(高_特退J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(高_特退J0019)).ToString("000000000000"))

                    ' 限 (t6, DIV 59) is g = 6: text field 53 and numeric fields 125 to 132. Field
                    ' 132 is the highest this method writes, inside the 0 to 200 range set by
                    ' ReDim.
                    JISYFDW(53, OUTCNT) = If(modString.LenB(限_特退J0001) < 10, 限_特退J0001 & New String(" ", 10 - modString.LenB(限_特退J0001)), 限_特退J0001)
                    JISYFDW(125, OUTCNT) = If(限_特退J0011 >= 0, "0" + Math.Abs(Decimal.Parse(限_特退J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(限_特退J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(限_特退J0012 >= 0, "0" + Math.Abs(Decimal.Parse(限_特退J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(限_特退J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(限_特退J0013 >= 0, "0" + Math.Abs(Decimal.Parse(限_特退J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(限_特退J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(限_特退J0014 >= 0, "0" + Math.Abs(Decimal.Parse(限_特退J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(限_特退J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(限_特退J0015 >= 0, "0" + Math.Abs(Decimal.Parse(限_特退J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(限_特退J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(限_特退J0017 >= 0, "0" + Math.Abs(Decimal.Parse(限_特退J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(限_特退J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(限_特退J0018 >= 0, "0" + Math.Abs(Decimal.Parse(限_特退J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(限_特退J0018)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(限_特退J0019 >= 0, "0" + Math.Abs(Decimal.Parse(限_特退J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(限_特退J0019)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' A failure in a query or in formatting is rethrown with the function name before the
            ' message, and the original is kept as the inner exception. Records appended for
            ' earlier outer rows stay in JISYFDW, and OUTCNT keeps its advanced value.
            Throw New Exception("DJOY07021F11 " + ex.Message, ex)

        Finally
            ' Runs on success and on failure, releasing the inner reader before the outer one.
            If rs3被 IsNot Nothing Then rs3被.Dispose()
            If rs1被 IsNot Nothing Then
                rs1被.Dispose()
            End If
        End Try

        ' Reached only when the Try block completed without an exception.
        DJOY07021F11 = True

    End Function

    ''' <summary>
    ''' Turns a numeric code into plain digits. NumberStyles.Integer allows surrounding white space
    ''' and a leading sign, so " 013 " becomes "13" and "-5" stays "-5". An empty or non-numeric
    ''' string throws FormatException, and a value outside the Long range throws OverflowException.
    ''' The result therefore holds only digits and an optional minus sign, which the queries place
    ''' without quotes.
    ''' </summary>
    Private Shared Function 数値コード文字列(ByVal s As String) As String
        Return Long.Parse(s, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

#End Region


End Class
