' Builds fixed-format output rows by reading JISY08F21F over ODBC. One query picks each DIV 16 row
' for a year range and a prefecture, optionally for one insurer, and for each such row a second
' query fetches the six matching DIV 17 to 22 rows. Values from both reads are turned into
' fixed-width text (zero-padded codes, sign plus twelve-digit amounts, space-padded counts) and
' stored in a new column of JISYFDW, with OUTCNT counting the columns. Two helpers escape or check
' caller input before it enters SQL, and errors inside the read are rethrown with the method name
' as prefix.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.Globalization

Partial Public Class FPDCLASSjH30

#Region "データ取得　テーブル：JISY08F21F（保険給付の状況　分割（財政）関係）"
    ''' <summary>
    ''' Returns True once every matching row has been appended; any failure comes out as an
    ''' exception, so False is never returned. g開始年度 and g終了年度 become quoted, inclusive NENDO
    ''' bounds, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must parse as a whole number. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ either narrows the
    ''' read to one insurer or, when empty, keeps every insurer of the prefecture that passes the
    ''' master-table checks.
    ''' </summary>
    Public Function DJOY07021FZ04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Set to True only after the Try block ends without an exception; the Catch always
        ' rethrows, so the initial False never reaches the caller.
        Dim fc As Boolean

        ' Reader over the DIV 16 rows; it stays open for the whole loop while a per-row reader is
        ' opened and disposed inside it.
        Dim joy7_myconn As OdbcDataReader = Nothing
        ' Reader for the six-way self-join; replaced on each outer row with the previous one
        ' disposed first, and the last one disposed in Finally.
        Dim joy7_myconn_S As OdbcDataReader = Nothing

        ' Outer query text, built once before the Try; mySQL_S is rebuilt from empty for every
        ' outer row.
        Dim mySQL As String = ""                        ' SQL文
        Dim mySQL_S As String = ""                        ' SQL文

        '２．検索データをセットする（一括）
        mySQL = "Select "
        ' The outer select supplies the 総数 values: J0001 becomes the padded count in field 47, and
        ' J0011 to J0019 become the nine amount fields 77 to 85.
        mySQL = mySQL & " tb1.NENDO As tb1_NENDO"
        mySQL = mySQL & ", tb1.TCD As tb1_TCD"
        mySQL = mySQL & ", tb1.HCD As tb1_HCD"
        mySQL = mySQL & ", tb1.J0001 As tb1_J0001"
        mySQL = mySQL & ", tb1.J0011 As tb1_J0011"
        mySQL = mySQL & ", tb1.J0012 As tb1_J0012"
        mySQL = mySQL & ", tb1.J0013 As tb1_J0013"
        mySQL = mySQL & ", tb1.J0014 As tb1_J0014"
        mySQL = mySQL & ", tb1.J0015 As tb1_J0015"
        mySQL = mySQL & ", tb1.J0016 As tb1_J0016"
        mySQL = mySQL & ", tb1.J0017 As tb1_J0017"
        mySQL = mySQL & ", tb1.J0018 As tb1_J0018"
        mySQL = mySQL & ", tb1.J0019 As tb1_J0019"
        mySQL = mySQL & ", tb1.NENDO  As tb1_NENDO "
        mySQL = mySQL & ", tb1.TCD  As tb1_TCD "
        mySQL = mySQL & ", tb1.HCD  As tb1_HCD "
        mySQL = mySQL & " from JISY08F21F As tb1 "

        ' An empty insurer code selects every insurer of the prefecture, and VB's = treats a
        ' Nothing string as empty, so Nothing also takes this branch. The two branches differ only
        ' in the extra HCD condition.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            mySQL = mySQL & " where "
            ' BETWEEN includes both ends. The bounds are sent as quoted text with any single quote
            ' doubled by DJOY07021FZ04_SqlText, and the database compares them with NENDO itself.
            mySQL = mySQL & " tb1.NENDO between '" & DJOY07021FZ04_SqlText(g開始年度) & "'"
            mySQL = mySQL & " and '" & DJOY07021FZ04_SqlText(g終了年度) & "'"
            ' The prefecture number goes in unquoted, so DJOY07021FZ04_SqlNumber must accept it as
            ' a whole number first. Otherwise an ArgumentException is raised here, before the Try,
            ' and no query runs. A Nothing value fails even earlier, at ToString.
            mySQL = mySQL & "   and   tb1.TCD=" & DJOY07021FZ04_SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString)
            ' DIV 16 marks the total row. The per-category rows with DIV 17 to 22 are read later
            ' by the self-join, once for each outer row.
            mySQL = mySQL & "  and   tb1.DIV=" & 16
            '保険者マスタ
            mySQL = mySQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = "
            ' Keeps only rows whose insurer exists in 保険者マスタ under the same prefecture.
            mySQL = mySQL & " tb1.HCD and TCD=tb1.TCD) "
            '報告マスタの対象であれば
            mySQL = mySQL & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            ' The scalar subquery must equal 1. When 報告マスタ has no row for the pair, it yields
            ' NULL, the comparison is not true, and the row is dropped.
            mySQL = mySQL & " and   HCD=tb1.HCD)=1"
            ' Insurer codes 901 to 914 are left out even when they pass the checks above.
            mySQL = mySQL & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' " _
                & "and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' " _
                & "and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                & " and tb1.HCD<>'911'" _
                & " and tb1.HCD<>'912'" _
                & " and tb1.HCD<>'913'" _
                & " and tb1.HCD<>'914')"
        Else
            ' Same filters as the all-insurer branch, plus an exact match on the insurer number.
            mySQL = mySQL & " where "
            mySQL = mySQL & " tb1.NENDO between '" & DJOY07021FZ04_SqlText(g開始年度) & "'"
            mySQL = mySQL & " and '" & DJOY07021FZ04_SqlText(g終了年度) & "'"
            mySQL = mySQL & "   and   tb1.TCD=" & DJOY07021FZ04_SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString)
            ' The insurer code is checked the same way as the prefecture number, so a non-numeric
            ' code throws before the Try. Surrounding blanks are trimmed before it is inserted.
            mySQL = mySQL & "   and   tb1.HCD=" & DJOY07021FZ04_SqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString)
            mySQL = mySQL & "   and   tb1.DIV=" & 16
            '保険者マスタ
            mySQL = mySQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = "
            mySQL = mySQL & " tb1.HCD and TCD=tb1.TCD) "
            '報告マスタの対象であれば
            mySQL = mySQL & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            mySQL = mySQL & " and   HCD=tb1.HCD)=1"
            mySQL = mySQL & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' " _
                & "and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' " _
                & "and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                & " and tb1.HCD<>'911'" _
                & " and tb1.HCD<>'912'" _
                & " and tb1.HCD<>'913'" _
                & " and tb1.HCD<>'914') "
        End If

        fc = False

        Try
            ' ExecuteSql2 returns an open reader over mySQL. A failure here or anywhere in the
            ' loop below is caught and rethrown with the method name.
            joy7_myconn = dbj.ExecuteSql2(mySQL)

            ' With no matching rows, nothing is appended and OUTCNT is unchanged, yet the method
            ' still returns True.
            If joy7_myconn.HasRows Then      'レコードが見つかった場合
                ' データの読み込み
                Do While joy7_myconn.Read()
                    ' NENDO is read into a Date by implicit conversion under Option Strict Off, so
                    ' it can be written in the fixed yyyy/MM/dd form the inner query compares
                    ' against.
                    Dim nen As Date = joy7_myconn("tb1_NENDO")

                    ' Cleared because the inner query is built afresh for every outer row.
                    mySQL_S = ""
                    ' Columns are aliased t1_ to t6_ so the same ten column names from six copies
                    ' of the table can be told apart. Each copy lists J0001 first and then J0011
                    ' to J0019, matching the strj layout.
                    mySQL_S = mySQL_S & "SELECT " _
                        & "t1.J0001 As t1_J0001" _
                        & ",t1.J0011 As t1_J0011" _
                        & ",t1.J0012 As t1_J0012" _
                        & ",t1.J0013 As t1_J0013" _
                        & ",t1.J0014 As t1_J0014" _
                        & ",t1.J0015 As t1_J0015" _
                        & ",t1.J0016 As t1_J0016" _
                        & ",t1.J0017 As t1_J0017" _
                        & ",t1.J0018 As t1_J0018" _
                        & ",t1.J0019 As t1_J0019" _
                        & ",t2.J0001 As t2_J0001" _
                        & ",t2.J0011 As t2_J0011" _
                        & ",t2.J0012 As t2_J0012" _
                        & ",t2.J0013 As t2_J0013" _
                        & ",t2.J0014 As t2_J0014" _
                        & ",t2.J0015 As t2_J0015" _
                        & ",t2.J0016 As t2_J0016" _
                        & ",t2.J0017 As t2_J0017" _
                        & ",t2.J0018 As t2_J0018" _
                        & ",t2.J0019 As t2_J0019" _
                        & ",t3.J0001 As t3_J0001" _
                        & ",t3.J0011 As t3_J0011" _
                        & ",t3.J0012 As t3_J0012" _
                        & ",t3.J0013 As t3_J0013" _
                        & ",t3.J0014 As t3_J0014" _
                        & ",t3.J0015 As t3_J0015" _
                        & ",t3.J0016 As t3_J0016" _
                        & ",t3.J0017 As t3_J0017" _
                        & ",t3.J0018 As t3_J0018" _
                        & ",t3.J0019 As t3_J0019" _
                        & ",t4.J0001 As t4_J0001" _
                        & ",t4.J0011 As t4_J0011" _
                        & ",t4.J0012 As t4_J0012" _
                        & ",t4.J0013 As t4_J0013" _
                        & ",t4.J0014 As t4_J0014" _
                        & ",t4.J0015 As t4_J0015" _
                        & ",t4.J0016 As t4_J0016" _
                        & ",t4.J0017 As t4_J0017" _
                        & ",t4.J0018 As t4_J0018" _
                        & ",t4.J0019 As t4_J0019" _
                        & ",t5.J0001 As t5_J0001" _
                        & ",t5.J0011 As t5_J0011" _
                        & ",t5.J0012 As t5_J0012" _
                        & ",t5.J0013 As t5_J0013" _
                        & ",t5.J0014 As t5_J0014" _
                        & ",t5.J0015 As t5_J0015" _
                        & ",t5.J0016 As t5_J0016" _
                        & ",t5.J0017 As t5_J0017" _
                        & ",t5.J0018 As t5_J0018" _
                        & ",t5.J0019 As t5_J0019" _
                        & ",t6.J0001 As t6_J0001" _
                        & ",t6.J0011 As t6_J0011" _
                        & ",t6.J0012 As t6_J0012" _
                        & ",t6.J0013 As t6_J0013" _
                        & ",t6.J0014 As t6_J0014" _
                        & ",t6.J0015 As t6_J0015" _
                        & ",t6.J0016 As t6_J0016" _
                        & ",t6.J0017 As t6_J0017" _
                        & ",t6.J0018 As t6_J0018" _
                        & ",t6.J0019 As t6_J0019"
                    ' Six aliases of the same table, one per category row; they are tied together
                    ' only through the WHERE clause below.
                    mySQL_S = mySQL_S & " FROM JISY08F21F As t1" _
                        & ",JISY08F21F As t2" _
                        & ",JISY08F21F As t3" _
                        & ",JISY08F21F As t4" _
                        & ",JISY08F21F As t5" _
                        & ",JISY08F21F As t6"

                    ' The self-join returns a row only when all six category rows exist for the
                    ' same NENDO, TCD and HCD. If any one is missing, nothing is read and every
                    ' strj slot keeps its start value ("0" for the amounts).
                    mySQL_S = mySQL_S & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD"
                    mySQL_S = mySQL_S & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD"
                    mySQL_S = mySQL_S & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD"
                    mySQL_S = mySQL_S & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD"
                    mySQL_S = mySQL_S & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD"
                    ' Pins t1 to the outer row's year, prefecture and insurer, and the join
                    ' conditions above carry that key to t2 through t6. TCD and HCD are inserted
                    ' exactly as the outer reader returns them.
                    mySQL_S = mySQL_S & " AND  t1.NENDO='" & nen.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & joy7_myconn("tb1_TCD") & " AND t1.HCD=" & joy7_myconn("tb1_HCD")
                    ' The sums evaluate to DIV 17 to 22. So t1 is the 一般 row, t2 特定, t3 退職, t4 結核,
                    ' t5 出産 and t6 死亡その他, matching the output blocks filled later.
                    mySQL_S = mySQL_S & " AND t1.DIV=01+16 AND t2.DIV=02+16 AND t3.DIV=03+16 AND t4.DIV=04+16 AND t5.DIV=05+16 AND t6.DIV=06+16"
                    ' Disposes the previous row's reader before a new one is assigned, so at most
                    ' one inner reader is open at a time.
                    If joy7_myconn_S IsNot Nothing Then joy7_myconn_S.Dispose()
                    ' Runs once per outer row, so N outer rows cost 1 + N queries in all.
                    joy7_myconn_S = dbj.ExecuteSql2(mySQL_S)

                    ' Slots run from 0 to 60. Category c (1 to 6, meaning t1 to t6) uses slots
                    ' 10*(c-1) to 10*(c-1)+9, with J0001 at offset 0 and J0011 to J0019 at offsets
                    ' 1 to 9. Slot 60 is never filled.
                    Dim strj(60) As String
                    ' Start values so that a missing joined row or a DBNull column is written as
                    ' zero. The list covers offsets 1 to 6, 8 and 9 of each category.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        strj(k) = "0"
                    Next

                    ' Only the first joined row is read; any further rows are ignored.
                    If joy7_myconn_S.HasRows AndAlso joy7_myconn_S.Read() Then

                        ' A DBNull column leaves its slot at its start value.
                        If Not IsDBNull(joy7_myconn_S("t1_J0001")) Then
                            ' t1 (一般, DIV 17) fills slots 0 to 9; each non-null value is turned
                            ' into a String by implicit conversion.
                            strj(0) = joy7_myconn_S("t1_J0001")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t1_J0011")) Then
                            strj(1) = joy7_myconn_S("t1_J0011")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t1_J0012")) Then
                            strj(2) = joy7_myconn_S("t1_J0012")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t1_J0013")) Then
                            strj(3) = joy7_myconn_S("t1_J0013")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t1_J0014")) Then
                            strj(4) = joy7_myconn_S("t1_J0014")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t1_J0015")) Then
                            strj(5) = joy7_myconn_S("t1_J0015")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t1_J0016")) Then
                            strj(6) = joy7_myconn_S("t1_J0016")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t1_J0017")) Then
                            strj(7) = joy7_myconn_S("t1_J0017")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t1_J0018")) Then
                            strj(8) = joy7_myconn_S("t1_J0018")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t1_J0019")) Then
                            strj(9) = joy7_myconn_S("t1_J0019")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t2_J0001")) Then
                            ' t2 (特定, DIV 18) fills slots 10 to 19.
                            strj(10) = joy7_myconn_S("t2_J0001")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t2_J0011")) Then
                            strj(11) = joy7_myconn_S("t2_J0011")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t2_J0012")) Then
                            strj(12) = joy7_myconn_S("t2_J0012")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t2_J0013")) Then
                            strj(13) = joy7_myconn_S("t2_J0013")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t2_J0014")) Then
                            strj(14) = joy7_myconn_S("t2_J0014")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t2_J0015")) Then
                            strj(15) = joy7_myconn_S("t2_J0015")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t2_J0016")) Then
                            strj(16) = joy7_myconn_S("t2_J0016")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t2_J0017")) Then
                            strj(17) = joy7_myconn_S("t2_J0017")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t2_J0018")) Then
                            strj(18) = joy7_myconn_S("t2_J0018")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t2_J0019")) Then
                            strj(19) = joy7_myconn_S("t2_J0019")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t3_J0001")) Then
                            ' t3 (退職, DIV 19) fills slots 20 to 29.
                            strj(20) = joy7_myconn_S("t3_J0001")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t3_J0011")) Then
                            strj(21) = joy7_myconn_S("t3_J0011")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t3_J0012")) Then
                            strj(22) = joy7_myconn_S("t3_J0012")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t3_J0013")) Then
                            strj(23) = joy7_myconn_S("t3_J0013")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t3_J0014")) Then
                            strj(24) = joy7_myconn_S("t3_J0014")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t3_J0015")) Then
                            strj(25) = joy7_myconn_S("t3_J0015")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t3_J0016")) Then
                            strj(26) = joy7_myconn_S("t3_J0016")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t3_J0017")) Then
                            strj(27) = joy7_myconn_S("t3_J0017")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t3_J0018")) Then
                            strj(28) = joy7_myconn_S("t3_J0018")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t3_J0019")) Then
                            strj(29) = joy7_myconn_S("t3_J0019")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t4_J0001")) Then
                            ' t4 (結核, DIV 20) fills slots 30 to 39.
                            strj(30) = joy7_myconn_S("t4_J0001")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t4_J0011")) Then
                            strj(31) = joy7_myconn_S("t4_J0011")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t4_J0012")) Then
                            strj(32) = joy7_myconn_S("t4_J0012")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t4_J0013")) Then
                            strj(33) = joy7_myconn_S("t4_J0013")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t4_J0014")) Then
                            strj(34) = joy7_myconn_S("t4_J0014")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t4_J0015")) Then
                            strj(35) = joy7_myconn_S("t4_J0015")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t4_J0016")) Then
                            strj(36) = joy7_myconn_S("t4_J0016")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t4_J0017")) Then
                            strj(37) = joy7_myconn_S("t4_J0017")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t4_J0018")) Then
                            strj(38) = joy7_myconn_S("t4_J0018")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t4_J0019")) Then
                            strj(39) = joy7_myconn_S("t4_J0019")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t5_J0001")) Then
                            ' t5 (出産, DIV 21) fills slots 40 to 49.
                            strj(40) = joy7_myconn_S("t5_J0001")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t5_J0011")) Then
                            strj(41) = joy7_myconn_S("t5_J0011")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t5_J0012")) Then
                            strj(42) = joy7_myconn_S("t5_J0012")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t5_J0013")) Then
                            strj(43) = joy7_myconn_S("t5_J0013")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t5_J0014")) Then
                            strj(44) = joy7_myconn_S("t5_J0014")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t5_J0015")) Then
                            strj(45) = joy7_myconn_S("t5_J0015")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t5_J0016")) Then
                            strj(46) = joy7_myconn_S("t5_J0016")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t5_J0017")) Then
                            strj(47) = joy7_myconn_S("t5_J0017")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t5_J0018")) Then
                            strj(48) = joy7_myconn_S("t5_J0018")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t5_J0019")) Then
                            strj(49) = joy7_myconn_S("t5_J0019")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t6_J0001")) Then
                            ' t6 (死亡その他, DIV 22) fills slots 50 to 59.
                            strj(50) = joy7_myconn_S("t6_J0001")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t6_J0011")) Then
                            strj(51) = joy7_myconn_S("t6_J0011")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t6_J0012")) Then
                            strj(52) = joy7_myconn_S("t6_J0012")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t6_J0013")) Then
                            strj(53) = joy7_myconn_S("t6_J0013")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t6_J0014")) Then
                            strj(54) = joy7_myconn_S("t6_J0014")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t6_J0015")) Then
                            strj(55) = joy7_myconn_S("t6_J0015")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t6_J0016")) Then
                            strj(56) = joy7_myconn_S("t6_J0016")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t6_J0017")) Then
                            strj(57) = joy7_myconn_S("t6_J0017")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t6_J0018")) Then
                            strj(58) = joy7_myconn_S("t6_J0018")
                        End If
                        If Not IsDBNull(joy7_myconn_S("t6_J0019")) Then
                            strj(59) = joy7_myconn_S("t6_J0019")
                        End If
                    End If


                    ' strX_Y holds category X and column position Y, read from strj(10*(X-1)+Y-1);
                    ' for example, str3_4 is strj(23), the t3 (退職) J0013 value. The six str?_1
                    ' counts go to fields 48 to 53, padded on the right with spaces until
                    ' modString.LenB reports 10, or left as they are when already 10 or longer.
                    ' The 総数 count from the outer row goes to field 47 the same way.
                    Dim str1_1 As String = strj(0)
                    Dim str2_1 As String = strj(10)
                    Dim str3_1 As String = strj(20)
                    Dim str4_1 As String = strj(30)
                    Dim str5_1 As String = strj(40)
                    Dim str6_1 As String = strj(50)
                    ' str?_2 to str?_10 are written as amounts. The first character is "0" when
                    ' the value compares as >= 0 (a numeric comparison under Option Strict Off)
                    ' and "-" otherwise, followed by the absolute value in twelve zero-padded
                    ' digits. So 1234 gives "0000000001234" and -1234 gives "-000000001234"; a
                    ' value needing more than twelve digits is not cut, so its field grows past 13
                    ' characters.
                    Dim str1_2 As String = strj(1)
                    Dim str2_2 As String = strj(11)
                    Dim str3_2 As String = strj(21)
                    Dim str4_2 As String = strj(31)
                    Dim str5_2 As String = strj(41)
                    Dim str6_2 As String = strj(51)
                    ' Category X's nine amounts go to fields 77+9X to 85+9X, in order of Y from 2
                    ' to 10. For example, X = 3 (退職) fills 104 to 112, while the 総数 amounts from
                    ' the outer row fill 77 to 85.
                    Dim str1_3 As String = strj(2)
                    Dim str2_3 As String = strj(12)
                    Dim str3_3 As String = strj(22)
                    Dim str4_3 As String = strj(32)
                    Dim str5_3 As String = strj(42)
                    Dim str6_3 As String = strj(52)
                    Dim str1_4 As String = strj(3)
                    Dim str2_4 As String = strj(13)
                    Dim str3_4 As String = strj(23)
                    Dim str4_4 As String = strj(33)
                    Dim str5_4 As String = strj(43)
                    Dim str6_4 As String = strj(53)
                    Dim str1_5 As String = strj(4)
                    Dim str2_5 As String = strj(14)
                    Dim str3_5 As String = strj(24)
                    Dim str4_5 As String = strj(34)
                    Dim str5_5 As String = strj(44)
                    Dim str6_5 As String = strj(54)
                    Dim str1_6 As String = strj(5)
                    Dim str2_6 As String = strj(15)
                    Dim str3_6 As String = strj(25)
                    Dim str4_6 As String = strj(35)
                    Dim str5_6 As String = strj(45)
                    Dim str6_6 As String = strj(55)
                    Dim str1_7 As String = strj(6)
                    Dim str2_7 As String = strj(16)
                    Dim str3_7 As String = strj(26)
                    Dim str4_7 As String = strj(36)
                    Dim str5_7 As String = strj(46)
                    Dim str6_7 As String = strj(56)
                    ' The J0017 values (position 8) are multiplied by 100000 before the sign and
                    ' twelve-digit formatting, as is tb1_J0017 for 総数. For example, 0.25 becomes
                    ' 25000 and is written as "0000000025000"; digits past the fifth decimal are
                    ' rounded away by the integer format.
                    Dim str1_8 As String = strj(7)
                    Dim str2_8 As String = strj(17)
                    Dim str3_8 As String = strj(27)
                    Dim str4_8 As String = strj(37)
                    Dim str5_8 As String = strj(47)
                    Dim str6_8 As String = strj(57)
                    Dim str1_9 As String = strj(8)
                    Dim str2_9 As String = strj(18)
                    Dim str3_9 As String = strj(28)
                    Dim str4_9 As String = strj(38)
                    Dim str5_9 As String = strj(48)
                    Dim str6_9 As String = strj(58)
                    ' The J0019 values (position 10) land in the last field of each block: 94,
                    ' 103, 112, 121, 130 and 139.
                    Dim str1_10 As String = strj(9)
                    Dim str2_10 As String = strj(19)
                    Dim str3_10 As String = strj(29)
                    Dim str4_10 As String = strj(39)
                    Dim str5_10 As String = strj(49)
                    Dim str6_10 As String = strj(59)

                    '件数
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT is incremented first and never reset here, so each outer row takes
                    ' the next column and Preserve keeps earlier ones. ReDim Preserve may change
                    ' only the last dimension, so the counter is the second index. Header fields
                    ' follow: 0 the two-digit NENDO year; 1 the prefecture as two digits (7 gives
                    ' "07"); 2 the insurer as three digits (5 gives "005"); 3 the constant "04"; 4
                    ' today's date as yyMMdd; 5 the insurer's DIV from Refer2 through Val; 6 84
                    ' spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '0.年度
                    JISYFDW(0, OUTCNT) = Date.Parse(joy7_myconn("tb1_NENDO")).ToString("yy")
                    '1.都道府県番号
                    JISYFDW(1, OUTCNT) = Val(joy7_myconn("tb1_TCD")).ToString("00")
                    '2.保険者番号
                    JISYFDW(2, OUTCNT) = Val(joy7_myconn("tb1_HCD")).ToString("000")
                    '3.診療年月
                    JISYFDW(3, OUTCNT) = "04"
                    '4.処理年月日
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    '5.保険者属性
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & joy7_myconn("tb1_HCD") & " and TCD=" & joy7_myconn("tb1_TCD"))).ToString("0")  'ワーク様式5  9.保険者属性1(総数)
                    '6.空白
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    '19.1(総数) 給付件数
                    JISYFDW(47, OUTCNT) = If(modString.LenB(joy7_myconn("tb1_J0001")) < 10, joy7_myconn("tb1_J0001") & New String(" ", 10 - modString.LenB(joy7_myconn("tb1_J0001"))), joy7_myconn("tb1_J0001"))
                    '87.1(総数) 現年度調定額
                    JISYFDW(77, OUTCNT) = If(joy7_myconn("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0011"))).ToString("000000000000"))
                    '88.1(総数) 現年度収入済額
                    JISYFDW(78, OUTCNT) = If(joy7_myconn("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0012"))).ToString("000000000000"))
                    '89.1(総数) 過年度調定額
                    JISYFDW(79, OUTCNT) = If(joy7_myconn("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0013"))).ToString("000000000000"))
                    '90.1(総数) 過年度収入済額
                    JISYFDW(80, OUTCNT) = If(joy7_myconn("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0014"))).ToString("000000000000"))
                    '91.1(総数) 還付未済額
                    JISYFDW(81, OUTCNT) = If(joy7_myconn("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0015"))).ToString("000000000000"))
                    '92.1(総数) 不納欠損額
                    JISYFDW(82, OUTCNT) = If(joy7_myconn("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0016"))).ToString("000000000000"))
                    '93.1(総数) 件数割（分子）
                    JISYFDW(83, OUTCNT) = If(joy7_myconn("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0017") * 100000)).ToString("000000000000"))
                    '94.1(総数) 件数割（分母）
                    JISYFDW(84, OUTCNT) = If(joy7_myconn("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0018"))).ToString("000000000000"))
                    '95.1(総数) 保険者負担額
                    JISYFDW(85, OUTCNT) = If(joy7_myconn("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy7_myconn("tb1_J0019"))).ToString("000000000000"))

                    '20.2（一般） 給付件数
                    JISYFDW(48, OUTCNT) = If(modString.LenB(str1_1) < 10, str1_1 & New String(" ", 10 - modString.LenB(str1_1)), str1_1)
                    '87.2（一般） 現年度調定額
                    JISYFDW(86, OUTCNT) = If(str1_2 >= 0, "0" & Math.Abs(Decimal.Parse(str1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str1_2)).ToString("000000000000"))
                    '88.2（一般） 現年度収入済額
                    JISYFDW(87, OUTCNT) = If(str1_3 >= 0, "0" & Math.Abs(Decimal.Parse(str1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str1_3)).ToString("000000000000"))
                    '89.2（一般） 過年度調定額
                    JISYFDW(88, OUTCNT) = If(str1_4 >= 0, "0" & Math.Abs(Decimal.Parse(str1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str1_4)).ToString("000000000000"))
                    '90.2（一般） 過年度収入済額
                    JISYFDW(89, OUTCNT) = If(str1_5 >= 0, "0" & Math.Abs(Decimal.Parse(str1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str1_5)).ToString("000000000000"))
                    '91.2（一般） 還付未済額
                    JISYFDW(90, OUTCNT) = If(str1_6 >= 0, "0" & Math.Abs(Decimal.Parse(str1_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str1_6)).ToString("000000000000"))
                    '92.2（一般） 不納欠損額
                    JISYFDW(91, OUTCNT) = If(str1_7 >= 0, "0" & Math.Abs(Decimal.Parse(str1_7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str1_7)).ToString("000000000000"))
                    '93.2（一般） 件数割（分子）
                    JISYFDW(92, OUTCNT) = If(str1_8 >= 0, "0" & Math.Abs(Decimal.Parse(str1_8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str1_8 * 100000)).ToString("000000000000"))
                    '94.2（一般） 件数割（分母）
                    JISYFDW(93, OUTCNT) = If(str1_9 >= 0, "0" & Math.Abs(Decimal.Parse(str1_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str1_9)).ToString("000000000000"))
                    '95.2（一般） 保険者負担額
                    JISYFDW(94, OUTCNT) = If(str1_10 >= 0, "0" & Math.Abs(Decimal.Parse(str1_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str1_10)).ToString("000000000000"))

                    '20.3（特定） 給付件数
                    JISYFDW(49, OUTCNT) = If(modString.LenB(str2_1) < 10, str2_1 & New String(" ", 10 - modString.LenB(str2_1)), str2_1)
                    '87.3（特定） 現年度調定額
                    JISYFDW(95, OUTCNT) = If(str2_2 >= 0, "0" & Math.Abs(Decimal.Parse(str2_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str2_2)).ToString("000000000000"))
                    '88.3（特定） 現年度収入済額
                    JISYFDW(96, OUTCNT) = If(str2_3 >= 0, "0" & Math.Abs(Decimal.Parse(str2_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str2_3)).ToString("000000000000"))
                    '89.3（特定） 過年度調定額
                    JISYFDW(97, OUTCNT) = If(str2_4 >= 0, "0" & Math.Abs(Decimal.Parse(str2_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str2_4)).ToString("000000000000"))
                    '90.3（特定） 過年度収入済額
                    JISYFDW(98, OUTCNT) = If(str2_5 >= 0, "0" & Math.Abs(Decimal.Parse(str2_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str2_5)).ToString("000000000000"))
                    '91.3（特定） 還付未済額
                    JISYFDW(99, OUTCNT) = If(str2_6 >= 0, "0" & Math.Abs(Decimal.Parse(str2_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str2_6)).ToString("000000000000"))
                    '92.3（特定） 不納欠損額
                    JISYFDW(100, OUTCNT) = If(str2_7 >= 0, "0" & Math.Abs(Decimal.Parse(str2_7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str2_7)).ToString("000000000000"))
                    '93.3（特定） 件数割（分子）
                    JISYFDW(101, OUTCNT) = If(str2_8 >= 0, "0" & Math.Abs(Decimal.Parse(str2_8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str2_8 * 100000)).ToString("000000000000"))
                    '94.3（特定） 件数割（分母）
                    JISYFDW(102, OUTCNT) = If(str2_9 >= 0, "0" & Math.Abs(Decimal.Parse(str2_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str2_9)).ToString("000000000000"))
                    '95.3（特定） 保険者負担額
                    JISYFDW(103, OUTCNT) = If(str2_10 >= 0, "0" & Math.Abs(Decimal.Parse(str2_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str2_10)).ToString("000000000000"))

                    '20.4（退職） 給付件数
                    JISYFDW(50, OUTCNT) = If(modString.LenB(str3_1) < 10, str3_1 & New String(" ", 10 - modString.LenB(str3_1)), str3_1)
                    '87.4（退職） 現年度調定額
                    JISYFDW(104, OUTCNT) = If(str3_2 >= 0, "0" & Math.Abs(Decimal.Parse(str3_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str3_2)).ToString("000000000000"))
                    '88.4（退職） 現年度収入済額
                    JISYFDW(105, OUTCNT) = If(str3_3 >= 0, "0" & Math.Abs(Decimal.Parse(str3_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str3_3)).ToString("000000000000"))
                    '89.4（退職） 過年度調定額
                    JISYFDW(106, OUTCNT) = If(str3_4 >= 0, "0" & Math.Abs(Decimal.Parse(str3_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str3_4)).ToString("000000000000"))
                    '90.4（退職） 過年度収入済額
                    JISYFDW(107, OUTCNT) = If(str3_5 >= 0, "0" & Math.Abs(Decimal.Parse(str3_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str3_5)).ToString("000000000000"))
                    '91.4（退職） 還付未済額
                    JISYFDW(108, OUTCNT) = If(str3_6 >= 0, "0" & Math.Abs(Decimal.Parse(str3_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str3_6)).ToString("000000000000"))
                    '92.4（退職） 不納欠損額
                    JISYFDW(109, OUTCNT) = If(str3_7 >= 0, "0" & Math.Abs(Decimal.Parse(str3_7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str3_7)).ToString("000000000000"))
                    '93.4（退職） 件数割（分子）
                    JISYFDW(110, OUTCNT) = If(str3_8 >= 0, "0" & Math.Abs(Decimal.Parse(str3_8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str3_8 * 100000)).ToString("000000000000"))
                    '94.4（退職） 件数割（分母）
                    JISYFDW(111, OUTCNT) = If(str3_9 >= 0, "0" & Math.Abs(Decimal.Parse(str3_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str3_9)).ToString("000000000000"))
                    '95.4（退職） 保険者負担額
                    JISYFDW(112, OUTCNT) = If(str3_10 >= 0, "0" & Math.Abs(Decimal.Parse(str3_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str3_10)).ToString("000000000000"))

                    '20.5（結核） 給付件数
                    JISYFDW(51, OUTCNT) = If(modString.LenB(str4_1) < 10, str4_1 & New String(" ", 10 - modString.LenB(str4_1)), str4_1)
                    '87.5（結核） 現年度調定額
                    JISYFDW(113, OUTCNT) = If(str4_2 >= 0, "0" & Math.Abs(Decimal.Parse(str4_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str4_2)).ToString("000000000000"))
                    '88.5（結核） 現年度収入済額
                    JISYFDW(114, OUTCNT) = If(str4_3 >= 0, "0" & Math.Abs(Decimal.Parse(str4_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str4_3)).ToString("000000000000"))
                    '89.5（結核） 過年度調定額
                    JISYFDW(115, OUTCNT) = If(str4_4 >= 0, "0" & Math.Abs(Decimal.Parse(str4_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str4_4)).ToString("000000000000"))
                    '90.5（結核） 過年度収入済額
                    JISYFDW(116, OUTCNT) = If(str4_5 >= 0, "0" & Math.Abs(Decimal.Parse(str4_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str4_5)).ToString("000000000000"))
                    '91.5（結核） 還付未済額
                    JISYFDW(117, OUTCNT) = If(str4_6 >= 0, "0" & Math.Abs(Decimal.Parse(str4_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str4_6)).ToString("000000000000"))
                    '92.5（結核） 不納欠損額
                    JISYFDW(118, OUTCNT) = If(str4_7 >= 0, "0" & Math.Abs(Decimal.Parse(str4_7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str4_7)).ToString("000000000000"))
                    '93.5（結核） 件数割（分子）
                    JISYFDW(119, OUTCNT) = If(str4_8 >= 0, "0" & Math.Abs(Decimal.Parse(str4_8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str4_8 * 100000)).ToString("000000000000"))
                    '94.5（結核） 件数割（分母）
                    JISYFDW(120, OUTCNT) = If(str4_9 >= 0, "0" & Math.Abs(Decimal.Parse(str4_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str4_9)).ToString("000000000000"))
                    '95.5（結核） 保険者負担額
                    JISYFDW(121, OUTCNT) = If(str4_10 >= 0, "0" & Math.Abs(Decimal.Parse(str4_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str4_10)).ToString("000000000000"))

                    '20.6（出産） 給付件数
                    JISYFDW(52, OUTCNT) = If(modString.LenB(str5_1) < 10, str5_1 & New String(" ", 10 - modString.LenB(str5_1)), str5_1)
                    '87.6（出産） 現年度調定額
                    JISYFDW(122, OUTCNT) = If(str5_2 >= 0, "0" & Math.Abs(Decimal.Parse(str5_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str5_2)).ToString("000000000000"))
                    '88.6（出産） 現年度収入済額
                    JISYFDW(123, OUTCNT) = If(str5_3 >= 0, "0" & Math.Abs(Decimal.Parse(str5_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str5_3)).ToString("000000000000"))
                    '89.6（出産） 過年度調定額
                    JISYFDW(124, OUTCNT) = If(str5_4 >= 0, "0" & Math.Abs(Decimal.Parse(str5_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str5_4)).ToString("000000000000"))
                    '90.6（出産） 過年度収入済額
                    JISYFDW(125, OUTCNT) = If(str5_5 >= 0, "0" & Math.Abs(Decimal.Parse(str5_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str5_5)).ToString("000000000000"))
                    '91.6（出産） 還付未済額
                    JISYFDW(126, OUTCNT) = If(str5_6 >= 0, "0" & Math.Abs(Decimal.Parse(str5_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str5_6)).ToString("000000000000"))
                    '92.6（出産） 不納欠損額
                    JISYFDW(127, OUTCNT) = If(str5_7 >= 0, "0" & Math.Abs(Decimal.Parse(str5_7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str5_7)).ToString("000000000000"))
                    '93.6（出産） 件数割（分子）
                    JISYFDW(128, OUTCNT) = If(str5_8 >= 0, "0" & Math.Abs(Decimal.Parse(str5_8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str5_8 * 100000)).ToString("000000000000"))
                    '94.6（出産） 件数割（分母）
                    JISYFDW(129, OUTCNT) = If(str5_9 >= 0, "0" & Math.Abs(Decimal.Parse(str5_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str5_9)).ToString("000000000000"))
                    '95.6（出産） 保険者負担額
                    JISYFDW(130, OUTCNT) = If(str5_10 >= 0, "0" & Math.Abs(Decimal.Parse(str5_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str5_10)).ToString("000000000000"))

                    '20.7（死亡その他） 給付件数
                    JISYFDW(53, OUTCNT) = If(modString.LenB(str6_1) < 10, str6_1 & New String(" ", 10 - modString.LenB(str6_1)), str6_1)
                    '87.7（死亡その他） 現年度調定額
                    JISYFDW(131, OUTCNT) = If(str6_2 >= 0, "0" & Math.Abs(Decimal.Parse(str6_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str6_2)).ToString("000000000000"))
                    '88.7（死亡その他） 現年度収入済額
                    JISYFDW(132, OUTCNT) = If(str6_3 >= 0, "0" & Math.Abs(Decimal.Parse(str6_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str6_3)).ToString("000000000000"))
                    '89.7（死亡その他） 過年度調定額
                    JISYFDW(133, OUTCNT) = If(str6_4 >= 0, "0" & Math.Abs(Decimal.Parse(str6_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str6_4)).ToString("000000000000"))
                    '90.7（死亡その他） 過年度収入済額
                    JISYFDW(134, OUTCNT) = If(str6_5 >= 0, "0" & Math.Abs(Decimal.Parse(str6_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str6_5)).ToString("000000000000"))
                    '91.7（死亡その他） 還付未済額
                    JISYFDW(135, OUTCNT) = If(str6_6 >= 0, "0" & Math.Abs(Decimal.Parse(str6_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str6_6)).ToString("000000000000"))
                    '92.7（死亡その他） 不納欠損額
                    JISYFDW(136, OUTCNT) = If(str6_7 >= 0, "0" & Math.Abs(Decimal.Parse(str6_7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str6_7)).ToString("000000000000"))
                    '93.7（死亡その他） 件数割（分子）
                    JISYFDW(137, OUTCNT) = If(str6_8 >= 0, "0" & Math.Abs(Decimal.Parse(str6_8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str6_8 * 100000)).ToString("000000000000"))
                    '94.7（死亡その他） 件数割（分母）
                    JISYFDW(138, OUTCNT) = If(str6_9 >= 0, "0" & Math.Abs(Decimal.Parse(str6_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str6_9)).ToString("000000000000"))
                    '95.7（死亡その他） 保険者負担額
                    JISYFDW(139, OUTCNT) = If(str6_10 >= 0, "0" & Math.Abs(Decimal.Parse(str6_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str6_10)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Wraps every failure inside the Try with the method name before the message and keeps
            ' the original as InnerException. Columns already appended to JISYFDW, and the
            ' matching OUTCNT increments, stay in place.
            Throw New Exception("DJOY07021FZ04 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure; the inner reader is disposed first, then the outer
            ' one.
            If joy7_myconn_S IsNot Nothing Then joy7_myconn_S.Dispose()
            If joy7_myconn IsNot Nothing Then
                joy7_myconn.Dispose()
            End If
        End Try
        ' Reached only when the Try block finished without an exception.
        fc = True

        Return fc
    End Function

    ' 文字列リテラル用に単一引用符を二重化する
    Private Shared Function DJOY07021FZ04_SqlText(ByVal value As String) As String
        ' Nothing is turned into an empty string rather than raising, so the query text can still
        ' be built.
        If value Is Nothing Then
            Return ""
        End If
        ' Doubling each single quote keeps the value inside its quoted SQL literal; for example,
        ' 20'1 becomes 20''1.
        Return value.Replace("'", "''")
    End Function

    ' 数値として埋め込む値が整数であることを確認する
    Private Shared Function DJOY07021FZ04_SqlNumber(ByVal value As String) As String
        ' n only receives the parsed value for the check; the trimmed text, not n, is what gets
        ' returned.
        Dim n As Long
        ' Nothing is treated as empty and then fails the parse below, as does blank input.
        Dim s As String = If(value, "").Trim()
        ' NumberStyles.Integer allows surrounding white space and a leading sign under the
        ' invariant culture. Decimals, group separators and values outside the Long range fail.
        If Not Long.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then
            ' The message carries the method name and the raw value. Because this runs while the
            ' query is built, before the Try, the Catch in DJOY07021FZ04 does not wrap it.
            Throw New ArgumentException("DJOY07021FZ04 " & value)
        End If
        ' Returns the trimmed original text: " 13 " becomes "13", "-5" stays "-5", and leading
        ' zeros such as in "007" are kept.
        Return s
    End Function
#End Region
End Class
