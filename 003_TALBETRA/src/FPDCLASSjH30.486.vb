' Turns rows of JISY08F11B into fixed-layout text records and appends them to the shared table
' JISYFDW, one record per main-query row. The main query picks the DIV 31 rows that match the
' caller's year range and prefecture, plus an insurer when one is given. For each of those rows, a
' second query joins the six DIV 32 to 37 rows with the same year, prefecture and insurer into one
' wide row. Each section's nine values are staged in a string array and copied into named locals,
' then formatted into padded name fields and signed amount fields. OUTCNT is class state raised
' once per record, so records from earlier calls stay and new ones follow them. Late-bound
' comparisons such as an Object against 0, and implicit String conversions, compile only with
' Option Strict off.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 国保組合事業更正報告書データ（03 様式）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>作成日　 2019/11/05(02.05)</remarks>
    Public Function DJOY07016F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader over the DIV 31 rows. It stays open while each section query runs, and the
        ' Finally block disposes it, which is why it starts as Nothing.
        Dim OdbcDRmain As OdbcDataReader = Nothing  'SELECT結果格納
        ' Reader for the per-row section query. One variable serves every main row, so the
        ' previous reader is disposed before each new query and the last one is disposed in
        ' Finally.
        Dim OdbcDRsub As OdbcDataReader = Nothing  'SELECT結果格納
        ' Text of the main query, built by concatenation. Its WHERE clause depends on whether an
        ' insurer number was given.
        Dim SqlWrite As String = ""
        ' Section-query text, rebuilt from scratch for each main row because it embeds that row's
        ' year, prefecture and insurer.
        Dim SELSQL As String = ""

        ' Every column is aliased with a tb1_ prefix, and later reads use those aliases. Renaming
        ' an alias here means renaming the matching reader lookups too.
        SqlWrite = "Select "
        ' tb1_NENDO is read twice later: through CDate to build the section query's year text, and
        ' through DateTime.Parse to give the two-digit year in field 0.
        SqlWrite = SqlWrite & " tb1.NENDO As tb1_NENDO"             '年度(退避）
        ' tb1_TCD feeds the section query's join key, the Refer2 criteria, and field 1, where it
        ' is formatted to two digits.
        SqlWrite = SqlWrite & ", tb1.TCD As tb1_TCD"               '都道府県
        ' tb1_HCD is inserted unquoted into the section query and the Refer2 criteria, and is
        ' formatted to three digits for field 2.
        SqlWrite = SqlWrite & ", tb1.HCD As tb1_HCD"               '保険者
        ' The main row's J0001 text goes to field 47, padded by the LenB rule further down.
        SqlWrite = SqlWrite & ", tb1.J0001 As tb1_J0001"    '年月
        ' J0011 to J0015 of the main row go to fields 77 to 81, in that order.
        SqlWrite = SqlWrite & ", tb1.J0011 As tb1_J0011"    '減免特別被保険者調定税額（年額）
        SqlWrite = SqlWrite & ", tb1.J0012 As tb1_J0012"    '減免特別被保険者軽減額(念額）
        SqlWrite = SqlWrite & ", tb1.J0013 As tb1_J0013"    '減免特別被保険者 減免額(年額)
        SqlWrite = SqlWrite & ", tb1.J0014 As tb1_J0014"    '減免特別被保険者 収納額(年額)
        SqlWrite = SqlWrite & ", tb1.J0015 As tb1_J0015"    '減免特別被保険者 不納欠損額(年額)
        ' J0017 goes to field 82, and it is the only column scaled by 100000 before formatting.
        SqlWrite = SqlWrite & ", tb1.J0017 As tb1_J0017"    '被保険者数（累計）
        ' J0018 and J0019 go to fields 83 and 84, which close the main row's amount block.
        SqlWrite = SqlWrite & ", tb1.J0018 As tb1_J0018"    '減免特別被保険者調定額（年額）
        SqlWrite = SqlWrite & ", tb1.J0019 As tb1_J0019"    '減免特別被保険者軽減額(年額）
        SqlWrite = SqlWrite & ", tb1.NENDO  As tb1_NENDO "
        SqlWrite = SqlWrite & ", tb1.TCD  As tb1_TCD "
        SqlWrite = SqlWrite & ", tb1.HCD  As tb1_HCD "
        ' Only JISY08F11B is read here. The master tables appear solely inside the WHERE
        ' conditions appended below.
        SqlWrite = SqlWrite & " from JISY08F11B As tb1 "   '国保組合事業年報ファイル（収入）
        ' An empty insurer number selects every qualifying insurer in the prefecture.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year bounds are doubled so the text stays inside its literal. The
            ' prefecture goes through Val, so text without leading digits becomes 0. The insurer
            ' must exist in 保険者マスタ for the same prefecture and have J_FPD=1 in 報告マスタ, and codes
            ' 901 to 914 are excluded. The scalar subquery must find at most one 報告マスタ row per
            ' prefecture and insurer, or the database raises an error.
            SqlWrite = SqlWrite & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & " and " & "  tb1.DIV=31" & _
                      " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD" & " and TCD=tb1.TCD)" & _
                      "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & " " & " and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' This applies the same filter as the branch above plus a single insurer, which also
            ' goes through Val. Keep the conditions of both branches in step.
            SqlWrite = SqlWrite & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & "  and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & "  and " & "  tb1.DIV=31" & _
                      " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD" & " and TCD=tb1.TCD)" & _
                      "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & " " & " and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The function returns True whenever it finishes, including when nothing matched. Every
        ' failure surfaces as an exception instead, so False never reaches the caller.
        DJOY07016F07 = False

        ' Both readers are opened inside this block, so the Finally can dispose them whatever
        ' happens. Any failure is rewrapped by the Catch.
        Try
            '目的：SqlWrite をSQL 文としてSELECT実行
            OdbcDRmain = dbj.ExecuteSql2(SqlWrite)

            ' With no rows, neither OUTCNT nor JISYFDW changes.
            If OdbcDRmain.HasRows = True Then
                '対象データを順次読込

                Do While OdbcDRmain.Read

                    ' NENDO must convert to a date, and a value CDate rejects throws. The section
                    ' query compares NENDO against this yyyy/MM/dd text, so it only matches rows
                    ' stored in that form. In a custom format, "/" is replaced by the current
                    ' culture's date separator.
                    Dim s03J0001 As Date = CDate(OdbcDRmain("tb1_NENDO"))

                    'SELECT文
                    SELSQL = ""
                    ' All six sections read the same nine columns. The tN_ aliases keep the names
                    ' unique and are the keys used to read the values back below.
                    SELSQL = SELSQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SELSQL = SELSQL & " FROM JISY08F11B As t1,JISY08F11B As t2,JISY08F11B As t3,JISY08F11B As t4,JISY08F11B As t5,JISY08F11B As t6"
                    ' All six aliases must share year, prefecture and insurer. The comma join is
                    ' an inner join, so if any one of the six DIV rows is absent the query returns
                    ' no row and every section is left empty.
                    SELSQL = SELSQL & " WHERE t1.NENDO = t2.NENDO" & _
                                 " AND t1.TCD   = t2.TCD" & _
                                 " AND t1.HCD   = t2.HCD" & _
                                 " AND t1.NENDO = t3.NENDO" & _
                                 " AND t1.TCD   = t3.TCD" & _
                                 " AND t1.HCD   = t3.HCD" & _
                                 " AND t1.NENDO = t4.NENDO" & _
                                 " AND t1.TCD   = t4.TCD" & _
                                 " AND t1.HCD   = t4.HCD" & _
                                 " AND t1.NENDO = t5.NENDO" & _
                                 " AND t1.TCD   = t5.TCD" & _
                                 " AND t1.HCD   = t5.HCD" & _
                                 " AND t1.NENDO = t6.NENDO" & _
                                 " AND t1.TCD   = t6.TCD" & _
                                 " AND t1.HCD   = t6.HCD" & _
                                 " AND " & _
                                 " t1.NENDO='" & s03J0001.ToString("yyyy/MM/dd") & "'" & _
                                 " AND t1.TCD=" & OdbcDRmain("tb1_TCD") & _
                                 " AND t1.HCD=" & OdbcDRmain("tb1_HCD")
                    ' SQL evaluates each sum, so sections 01 to 06 read DIV 32 to 37, while the
                    ' main query's own row is DIV 31. Renumbering a section means changing both
                    ' the offset here and the alias that feeds the matching cells.
                    SELSQL = SELSQL & " AND t1.DIV=01+31" & _
                                      " AND t2.DIV=02+31" & _
                                      " AND t3.DIV=03+31" & _
                                      " AND t4.DIV=04+31" & _
                                      " AND t5.DIV=05+31" & _
                                      " AND t6.DIV=06+31"

                    ' On the first main row this is Nothing. On later rows it disposes the reader
                    ' left by the previous iteration before the variable is overwritten.
                    If OdbcDRsub IsNot Nothing Then OdbcDRsub.Dispose()
                    ' The returned reader holds the joined row for this year, prefecture and
                    ' insurer as 54 columns named tN_J00xx, nine per section.
                    OdbcDRsub = dbj.ExecuteSql2(SELSQL)

                    ' Section N's nine values occupy slots 9*(N-1) to 9*(N-1)+8, in the column
                    ' order J0001, J0011 to J0015, J0017, J0018, J0019. For example, t3_J0014
                    ' lands at 18+4=22.
                    Dim H03Cell(54) As String
                    ' Only the amount slots are set to "0", so a missing section amount still
                    ' compares and parses as zero later. The J0001 slots 0, 9, 18, 27, 36 and 45
                    ' and the J0017 slots 6, 15, 24, 33, 42 and 51 are not in this list, so they
                    ' start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        H03Cell(k) = "0"
                    Next

                    ' When the section query has no rows, every slot keeps its start value.
                    If OdbcDRsub.HasRows = True AndAlso OdbcDRsub.Read() Then
                        ' HasRows is checked before Read, and only the first joined row is read;
                        ' any further rows for the same keys are ignored. Slots 0 to 8 take
                        ' section t1, the DIV 32 row. A DBNull column leaves its slot at the start
                        ' value.
                        If Not IsDBNull(OdbcDRsub("t1_J0001")) Then
                            H03Cell(0) = CStr(OdbcDRsub("t1_J0001"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t1_J0011")) Then
                            H03Cell(1) = CStr(OdbcDRsub("t1_J0011"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t1_J0012")) Then
                            H03Cell(2) = CStr(OdbcDRsub("t1_J0012"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t1_J0013")) Then
                            H03Cell(3) = CStr(OdbcDRsub("t1_J0013"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t1_J0014")) Then
                            H03Cell(4) = CStr(OdbcDRsub("t1_J0014"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t1_J0015")) Then
                            H03Cell(5) = CStr(OdbcDRsub("t1_J0015"))
                        End If
                        ' Slot 6 is outside the zero list, so a DBNull J0017 here leaves it
                        ' Nothing rather than "0".
                        If Not IsDBNull(OdbcDRsub("t1_J0017")) Then
                            H03Cell(6) = CStr(OdbcDRsub("t1_J0017"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t1_J0018")) Then
                            H03Cell(7) = CStr(OdbcDRsub("t1_J0018"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t1_J0019")) Then
                            H03Cell(8) = CStr(OdbcDRsub("t1_J0019"))
                        End If
                        ' Slots 9 to 17 take section t2, the DIV 33 row, in the same column order
                        ' as t1.
                        If Not IsDBNull(OdbcDRsub("t2_J0001")) Then
                            ' Unlike its neighbours, this assignment has no CStr. The Object is
                            ' converted to String implicitly, which Option Strict off allows.
                            H03Cell(9) = OdbcDRsub("t2_J0001")
                        End If
                        If Not IsDBNull(OdbcDRsub("t2_J0011")) Then
                            H03Cell(10) = CStr(OdbcDRsub("t2_J0011"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t2_J0012")) Then
                            H03Cell(11) = CStr(OdbcDRsub("t2_J0012"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t2_J0013")) Then
                            H03Cell(12) = CStr(OdbcDRsub("t2_J0013"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t2_J0014")) Then
                            H03Cell(13) = CStr(OdbcDRsub("t2_J0014"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t2_J0015")) Then
                            H03Cell(14) = CStr(OdbcDRsub("t2_J0015"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t2_J0017")) Then
                            H03Cell(15) = CStr(OdbcDRsub("t2_J0017"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t2_J0018")) Then
                            H03Cell(16) = CStr(OdbcDRsub("t2_J0018"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t2_J0019")) Then
                            H03Cell(17) = CStr(OdbcDRsub("t2_J0019"))
                        End If
                        ' Slots 18 to 26 take section t3, the DIV 34 row.
                        If Not IsDBNull(OdbcDRsub("t3_J0001")) Then
                            H03Cell(18) = CStr(OdbcDRsub("t3_J0001"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t3_J0011")) Then
                            H03Cell(19) = CStr(OdbcDRsub("t3_J0011"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t3_J0012")) Then
                            H03Cell(20) = CStr(OdbcDRsub("t3_J0012"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t3_J0013")) Then
                            H03Cell(21) = CStr(OdbcDRsub("t3_J0013"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t3_J0014")) Then
                            H03Cell(22) = CStr(OdbcDRsub("t3_J0014"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t3_J0015")) Then
                            H03Cell(23) = CStr(OdbcDRsub("t3_J0015"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t3_J0017")) Then
                            H03Cell(24) = CStr(OdbcDRsub("t3_J0017"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t3_J0018")) Then
                            H03Cell(25) = CStr(OdbcDRsub("t3_J0018"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t3_J0019")) Then
                            H03Cell(26) = CStr(OdbcDRsub("t3_J0019"))
                        End If
                        ' Slots 27 to 35 take section t4, the DIV 35 row.
                        If Not IsDBNull(OdbcDRsub("t4_J0001")) Then
                            H03Cell(27) = CStr(OdbcDRsub("t4_J0001"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t4_J0011")) Then
                            H03Cell(28) = CStr(OdbcDRsub("t4_J0011"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t4_J0012")) Then
                            H03Cell(29) = CStr(OdbcDRsub("t4_J0012"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t4_J0013")) Then
                            H03Cell(30) = CStr(OdbcDRsub("t4_J0013"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t4_J0014")) Then
                            H03Cell(31) = CStr(OdbcDRsub("t4_J0014"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t4_J0015")) Then
                            H03Cell(32) = CStr(OdbcDRsub("t4_J0015"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t4_J0017")) Then
                            H03Cell(33) = CStr(OdbcDRsub("t4_J0017"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t4_J0018")) Then
                            H03Cell(34) = CStr(OdbcDRsub("t4_J0018"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t4_J0019")) Then
                            H03Cell(35) = CStr(OdbcDRsub("t4_J0019"))
                        End If
                        ' Slots 36 to 44 take section t5, the DIV 36 row.
                        If Not IsDBNull(OdbcDRsub("t5_J0001")) Then
                            H03Cell(36) = CStr(OdbcDRsub("t5_J0001"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t5_J0011")) Then
                            H03Cell(37) = CStr(OdbcDRsub("t5_J0011"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t5_J0012")) Then
                            H03Cell(38) = CStr(OdbcDRsub("t5_J0012"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t5_J0013")) Then
                            H03Cell(39) = CStr(OdbcDRsub("t5_J0013"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t5_J0014")) Then
                            H03Cell(40) = CStr(OdbcDRsub("t5_J0014"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t5_J0015")) Then
                            H03Cell(41) = CStr(OdbcDRsub("t5_J0015"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t5_J0017")) Then
                            H03Cell(42) = CStr(OdbcDRsub("t5_J0017"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t5_J0018")) Then
                            H03Cell(43) = CStr(OdbcDRsub("t5_J0018"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t5_J0019")) Then
                            H03Cell(44) = CStr(OdbcDRsub("t5_J0019"))
                        End If
                        ' Slots 45 to 53 take section t6, the DIV 37 row. Slot 53 is the last one
                        ' written.
                        If Not IsDBNull(OdbcDRsub("t6_J0001")) Then
                            H03Cell(45) = CStr(OdbcDRsub("t6_J0001"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t6_J0011")) Then
                            H03Cell(46) = CStr(OdbcDRsub("t6_J0011"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t6_J0012")) Then
                            H03Cell(47) = CStr(OdbcDRsub("t6_J0012"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t6_J0013")) Then
                            H03Cell(48) = CStr(OdbcDRsub("t6_J0013"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t6_J0014")) Then
                            H03Cell(49) = CStr(OdbcDRsub("t6_J0014"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t6_J0015")) Then
                            H03Cell(50) = CStr(OdbcDRsub("t6_J0015"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t6_J0017")) Then
                            H03Cell(51) = CStr(OdbcDRsub("t6_J0017"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t6_J0018")) Then
                            H03Cell(52) = CStr(OdbcDRsub("t6_J0018"))
                        End If
                        If Not IsDBNull(OdbcDRsub("t6_J0019")) Then
                            H03Cell(53) = CStr(OdbcDRsub("t6_J0019"))
                        End If
                    End If

                    ' The prefixes j, t, u, v, w and q hold sections t1 to t6 in that order. Each
                    ' column steps by 9 between sections: J0001 comes from slots 0, 9, 18, 27, 36
                    ' and 45.
                    Dim js03J0001 As String = H03Cell(0)
                    ' The J0001 locals feed the name fields 48 to 53, one per section in order, so
                    ' the name field is 47 plus the section number.
                    Dim ts03J0001 As String = H03Cell(9)
                    Dim us03J0001 As String = H03Cell(18)
                    Dim vs03J0001 As String = H03Cell(27)
                    Dim ws03J0001 As String = H03Cell(36)
                    Dim qs03J0001 As String = H03Cell(45)

                    ' J0011 comes from slots 1, 10, 19, 28, 37 and 46 and goes to fields 85, 93,
                    ' 101, 109, 117 and 125.
                    Dim js03J0011 As String = H03Cell(1)
                    Dim ts03J0011 As String = H03Cell(10)
                    Dim us03J0011 As String = H03Cell(19)
                    Dim vs03J0011 As String = H03Cell(28)
                    Dim ws03J0011 As String = H03Cell(37)
                    Dim qs03J0011 As String = H03Cell(46)

                    ' J0012 comes from slots 2, 11, 20, 29, 38 and 47 and goes to fields 86, 94,
                    ' 102, 110, 118 and 126.
                    Dim js03J0012 As String = H03Cell(2)
                    Dim ts03J0012 As String = H03Cell(11)
                    Dim us03J0012 As String = H03Cell(20)
                    Dim vs03J0012 As String = H03Cell(29)
                    Dim ws03J0012 As String = H03Cell(38)
                    Dim qs03J0012 As String = H03Cell(47)

                    ' J0013 comes from slots 3, 12, 21, 30, 39 and 48 and goes to fields 87, 95,
                    ' 103, 111, 119 and 127.
                    Dim js03J0013 As String = H03Cell(3)
                    Dim ts03J0013 As String = H03Cell(12)
                    Dim us03J0013 As String = H03Cell(21)
                    Dim vs03J0013 As String = H03Cell(30)
                    Dim ws03J0013 As String = H03Cell(39)
                    Dim qs03J0013 As String = H03Cell(48)

                    ' J0014 comes from slots 4, 13, 22, 31, 40 and 49 and goes to fields 88, 96,
                    ' 104, 112, 120 and 128.
                    Dim js03J0014 As String = H03Cell(4)
                    Dim ts03J0014 As String = H03Cell(13)
                    Dim us03J0014 As String = H03Cell(22)
                    Dim vs03J0014 As String = H03Cell(31)
                    Dim ws03J0014 As String = H03Cell(40)
                    Dim qs03J0014 As String = H03Cell(49)

                    ' J0015 comes from slots 5, 14, 23, 32, 41 and 50 and goes to fields 89, 97,
                    ' 105, 113, 121 and 129.
                    Dim js03J0015 As String = H03Cell(5)
                    Dim ts03J0015 As String = H03Cell(14)
                    Dim us03J0015 As String = H03Cell(23)
                    Dim vs03J0015 As String = H03Cell(32)
                    Dim ws03J0015 As String = H03Cell(41)
                    Dim qs03J0015 As String = H03Cell(50)

                    ' J0017 comes from slots 6, 15, 24, 33, 42 and 51 and goes to fields 90, 98,
                    ' 106, 114, 122 and 130. Each of these is scaled by 100000 before formatting.
                    Dim js03J0017 As String = H03Cell(6)
                    Dim ts03J0017 As String = H03Cell(15)
                    Dim us03J0017 As String = H03Cell(24)
                    Dim vs03J0017 As String = H03Cell(33)
                    Dim ws03J0017 As String = H03Cell(42)
                    Dim qs03J0017 As String = H03Cell(51)

                    ' J0018 comes from slots 7, 16, 25, 34, 43 and 52 and goes to fields 91, 99,
                    ' 107, 115, 123 and 131.
                    Dim js03J0018 As String = H03Cell(7)
                    Dim ts03J0018 As String = H03Cell(16)
                    Dim us03J0018 As String = H03Cell(25)
                    Dim vs03J0018 As String = H03Cell(34)
                    Dim ws03J0018 As String = H03Cell(43)
                    Dim qs03J0018 As String = H03Cell(52)

                    ' J0019 comes from slots 8, 17, 26, 35, 44 and 53 and goes to fields 92, 100,
                    ' 108, 116, 124 and 132.
                    Dim js03J0019 As String = H03Cell(8)
                    Dim ts03J0019 As String = H03Cell(17)
                    Dim us03J0019 As String = H03Cell(26)
                    Dim vs03J0019 As String = H03Cell(35)
                    Dim ws03J0019 As String = H03Cell(44)
                    Dim qs03J0019 As String = H03Cell(53)


                    '★03配列への移送開始
                    '01 出力数
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can resize only the last dimension, which is why the field
                    ' index comes first (0 to 200) and the record number second. Each record
                    ' reallocates and copies the whole table. OUTCNT is raised first, so the new
                    ' record sits at the new upper bound and records already in the table are
                    ' kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '処理年月
                    JISYFDW(00, OUTCNT) = DateTime.Parse(OdbcDRmain("tb1_NENDO")).ToString("yy")
                    '組合コード
                    JISYFDW(01, OUTCNT) = Val(OdbcDRmain("tb1_TCD")).ToString("00")
                    ' Val reads the leading number and the "000" pattern pads it, so an HCD of 7
                    ' becomes "007". A value above 999 keeps all its digits and widens the field.
                    JISYFDW(02, OUTCNT) = Val(OdbcDRmain("tb1_HCD")).ToString("000")
                    ' Field 3 holds the fixed code "07" for every record this function writes.
                    JISYFDW(03, OUTCNT) = "07"
                    '数据制作时间
                    JISYFDW(04, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    '市町村识别
                    JISYFDW(05, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcDRmain("tb1_HCD") & " and TCD=" & OdbcDRmain("tb1_TCD"))).ToString("0")
                    'FILLER
                    JISYFDW(06, OUTCNT) = Space(84)

                    ' The J0001 text fields go to 47 for the main row and 48 to 53 for sections 1
                    ' to 6. Each is padded with trailing spaces up to 10 as measured by LenB. A
                    ' value of 10 or more passes through unchanged and is not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(OdbcDRmain("tb1_J0001")) < 10, OdbcDRmain("tb1_J0001") & Space(10 - LenB(OdbcDRmain("tb1_J0001"))), OdbcDRmain("tb1_J0001"))
                    ' Each amount becomes a sign character plus twelve zero-padded digits, 13
                    ' characters in all: 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234". The twelve-digit pattern rounds any fraction to a whole
                    ' number, and a magnitude above twelve digits prints in full, so the field
                    ' grows past 13 characters. A DBNull in the main row ends in an exception and
                    ' aborts the run through the Catch.
                    JISYFDW(77, OUTCNT) = If(OdbcDRmain("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0011"))).ToString("000000000000"))
                    ' This uses the same sign-and-digits encoding as field 77. The sign test
                    ' compares the raw Object late-bound, while the digits come from Decimal.Parse
                    ' of its text.
                    JISYFDW(78, OUTCNT) = If(OdbcDRmain("tb1_J0012") >= 0, "0" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(OdbcDRmain("tb1_J0013") >= 0, "0" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(OdbcDRmain("tb1_J0014") >= 0, "0" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0014"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(OdbcDRmain("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so its five decimal places are
                    ' kept as implied digits. For example, 12.34567 becomes 1234567 and is written
                    ' as "0000001234567". Values of 10,000,000 or more no longer fit in twelve
                    ' digits.
                    JISYFDW(82, OUTCNT) = If(OdbcDRmain("tb1_J0017") >= 0, "0" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0017") * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' A zero amount takes the "0" branch, so 0 is written as "0000000000000" and
                    ' never with a minus sign.
                    JISYFDW(83, OUTCNT) = If(OdbcDRmain("tb1_J0018") >= 0, "0" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0018"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0018"))).ToString("000000000000"))
                    ' Field 84 ends the main row's block, and the section blocks follow from field
                    ' 85.
                    JISYFDW(84, OUTCNT) = If(OdbcDRmain("tb1_J0019") >= 0, "0" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0019"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(OdbcDRmain("tb1_J0019"))).ToString("000000000000"))
                    ' If the section query returned nothing, the section amounts are still "0" and
                    ' are written as zero, and the section names are written as blanks.
                    JISYFDW(48, OUTCNT) = If(LenB(js03J0001) < 10, js03J0001 & Space(10 - LenB(js03J0001)), js03J0001)
                    ' The amount blocks hold eight fields each: the main row uses 77 to 84 and
                    ' section N starts at 77+8N. For example, section 6 uses 125 to 132.
                    JISYFDW(85, OUTCNT) = If(js03J0011 >= 0, "0" + Math.Abs(Decimal.Parse(js03J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(js03J0011)).ToString("000000000000"))
                    ' js03J0011 is a String, so >= 0 first converts it to a number. Text that is
                    ' not numeric throws, which aborts the run through the Catch.
                    JISYFDW(86, OUTCNT) = If(js03J0012 >= 0, "0" + Math.Abs(Decimal.Parse(js03J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(js03J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(js03J0013 >= 0, "0" + Math.Abs(Decimal.Parse(js03J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(js03J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(js03J0014 >= 0, "0" + Math.Abs(Decimal.Parse(js03J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(js03J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(js03J0015 >= 0, "0" + Math.Abs(Decimal.Parse(js03J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(js03J0015)).ToString("000000000000"))
                    ' Here the String times 100000 is computed as a Double, which is turned back
                    ' into text for Decimal.Parse; the main row's J0017 instead multiplies the
                    ' reader's own value. For "12.34567" the product is 1234567, and after the
                    ' twelve-digit rounding it prints as "0000001234567".
                    JISYFDW(90, OUTCNT) = If(js03J0017 >= 0, "0" + Math.Abs(Decimal.Parse(js03J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(js03J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(js03J0018 >= 0, "0" + Math.Abs(Decimal.Parse(js03J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(js03J0018)).ToString("000000000000"))
                    ' Field 92 ends section 1. Section 2 starts at 93, which is 77+8*2.
                    JISYFDW(92, OUTCNT) = If(js03J0019 >= 0, "0" + Math.Abs(Decimal.Parse(js03J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(js03J0019)).ToString("000000000000"))
                    ' Section 2's name goes to field 49, one after section 1's field 48.
                    JISYFDW(49, OUTCNT) = If(LenB(ts03J0001) < 10, ts03J0001 & Space(10 - LenB(ts03J0001)), ts03J0001)
                    JISYFDW(93, OUTCNT) = If(ts03J0011 >= 0, "0" + Math.Abs(Decimal.Parse(ts03J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ts03J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(ts03J0012 >= 0, "0" + Math.Abs(Decimal.Parse(ts03J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ts03J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(ts03J0013 >= 0, "0" + Math.Abs(Decimal.Parse(ts03J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ts03J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(ts03J0014 >= 0, "0" + Math.Abs(Decimal.Parse(ts03J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ts03J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(ts03J0015 >= 0, "0" + Math.Abs(Decimal.Parse(ts03J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ts03J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(ts03J0017 >= 0, "0" + Math.Abs(Decimal.Parse(ts03J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ts03J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(ts03J0018 >= 0, "0" + Math.Abs(Decimal.Parse(ts03J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ts03J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(ts03J0019 >= 0, "0" + Math.Abs(Decimal.Parse(ts03J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ts03J0019)).ToString("000000000000"))
                    ' Section 3 writes its name to field 50 and its amounts to 101 to 108, since
                    ' 77+8*3 = 101.
                    JISYFDW(50, OUTCNT) = If(LenB(us03J0001) < 10, us03J0001 & Space(10 - LenB(us03J0001)), us03J0001)
                    JISYFDW(101, OUTCNT) = If(us03J0011 >= 0, "0" + Math.Abs(Decimal.Parse(us03J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(us03J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(us03J0012 >= 0, "0" + Math.Abs(Decimal.Parse(us03J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(us03J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(us03J0013 >= 0, "0" + Math.Abs(Decimal.Parse(us03J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(us03J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(us03J0014 >= 0, "0" + Math.Abs(Decimal.Parse(us03J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(us03J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(us03J0015 >= 0, "0" + Math.Abs(Decimal.Parse(us03J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(us03J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(us03J0017 >= 0, "0" + Math.Abs(Decimal.Parse(us03J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(us03J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(us03J0018 >= 0, "0" + Math.Abs(Decimal.Parse(us03J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(us03J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(us03J0019 >= 0, "0" + Math.Abs(Decimal.Parse(us03J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(us03J0019)).ToString("000000000000"))
                    ' Section 4 writes its name to field 51 and its amounts to 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(vs03J0001) < 10, vs03J0001 & Space(10 - LenB(vs03J0001)), vs03J0001)
                    JISYFDW(109, OUTCNT) = If(vs03J0011 >= 0, "0" + Math.Abs(Decimal.Parse(vs03J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(vs03J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(vs03J0012 >= 0, "0" + Math.Abs(Decimal.Parse(vs03J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(vs03J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(vs03J0013 >= 0, "0" + Math.Abs(Decimal.Parse(vs03J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(vs03J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(vs03J0014 >= 0, "0" + Math.Abs(Decimal.Parse(vs03J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(vs03J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(vs03J0015 >= 0, "0" + Math.Abs(Decimal.Parse(vs03J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(vs03J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(vs03J0017 >= 0, "0" + Math.Abs(Decimal.Parse(vs03J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(vs03J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(vs03J0018 >= 0, "0" + Math.Abs(Decimal.Parse(vs03J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(vs03J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(vs03J0019 >= 0, "0" + Math.Abs(Decimal.Parse(vs03J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(vs03J0019)).ToString("000000000000"))
                    ' Section 5 writes its name to field 52 and its amounts to 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(ws03J0001) < 10, ws03J0001 & Space(10 - LenB(ws03J0001)), ws03J0001)
                    JISYFDW(117, OUTCNT) = If(ws03J0011 >= 0, "0" + Math.Abs(Decimal.Parse(ws03J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ws03J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(ws03J0012 >= 0, "0" + Math.Abs(Decimal.Parse(ws03J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ws03J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(ws03J0013 >= 0, "0" + Math.Abs(Decimal.Parse(ws03J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ws03J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(ws03J0014 >= 0, "0" + Math.Abs(Decimal.Parse(ws03J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ws03J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(ws03J0015 >= 0, "0" + Math.Abs(Decimal.Parse(ws03J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ws03J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(ws03J0017 >= 0, "0" + Math.Abs(Decimal.Parse(ws03J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ws03J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(ws03J0018 >= 0, "0" + Math.Abs(Decimal.Parse(ws03J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ws03J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(ws03J0019 >= 0, "0" + Math.Abs(Decimal.Parse(ws03J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(ws03J0019)).ToString("000000000000"))
                    ' Section 6 writes its name to field 53 and its amounts to 125 to 132.
                    JISYFDW(53, OUTCNT) = If(LenB(qs03J0001) < 10, qs03J0001 & Space(10 - LenB(qs03J0001)), qs03J0001)
                    JISYFDW(125, OUTCNT) = If(qs03J0011 >= 0, "0" + Math.Abs(Decimal.Parse(qs03J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(qs03J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(qs03J0012 >= 0, "0" + Math.Abs(Decimal.Parse(qs03J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(qs03J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(qs03J0013 >= 0, "0" + Math.Abs(Decimal.Parse(qs03J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(qs03J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(qs03J0014 >= 0, "0" + Math.Abs(Decimal.Parse(qs03J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(qs03J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(qs03J0015 >= 0, "0" + Math.Abs(Decimal.Parse(qs03J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(qs03J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(qs03J0017 >= 0, "0" + Math.Abs(Decimal.Parse(qs03J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(qs03J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(qs03J0018 >= 0, "0" + Math.Abs(Decimal.Parse(qs03J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(qs03J0018)).ToString("000000000000"))
                    ' This is the highest field written here. Of the 201 fields per record, those
                    ' from 7 to 46, from 54 to 76 and above 132 are not assigned by this function.
                    JISYFDW(132, OUTCNT) = If(qs03J0019 >= 0, "0" + Math.Abs(Decimal.Parse(qs03J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(qs03J0019)).ToString("000000000000"))


                Loop
            End If


        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOY07016F07 " & ex.Message, ex)
        Finally
            ' Each reader is disposed only if it was set, which covers a failure before either
            ' query ran. The sub reader is released before the main one.
            If OdbcDRsub IsNot Nothing Then OdbcDRsub.Dispose()
            'OdbcDRmain クローズ
            If OdbcDRmain IsNot Nothing Then
                ' This runs whether the loop completed or threw.
                OdbcDRmain.Dispose()
            End If
        End Try

        ' This line is reached only when no exception was raised.
        DJOY07016F07 = True
    End Function

End Class
