' Queries the ODBC tables JISY08F221 and JISY08F222 and turns the results into rows of
' fixed-format text fields in the class-level two-dimensional array JISYFDW, with OUTCNT as the
' index of the last filled row. DJOY07021F01 first selects the DIV 1 rows of JISY08F221 for a year
' range and a prefecture code, optionally narrowed to one insurer code. For each such row it runs
' two follow-up queries keyed on the same NENDO, TCD and HCD: a six-way self-join that fetches the
' DIV 2 to 7 rows together, and a lookup of J0151 in JISY08F222. Amounts are written as a sign
' character plus at least twelve zero-padded digits, and code fields are space-padded to width 10.
' ToNumericCodeLiteral normalizes the prefecture and insurer codes before they are pasted into the
' SQL as numeric literals.
Imports System
Imports System.Data.Odbc
Imports System.Globalization

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 前期高齢者納付金等及び後期高齢者支援金等・老人保健拠出金に係る報告書（実績）検索
    ''' </summary>
    Public Function DJOY07021F01(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the DIV 1 rows. It stays open for the whole loop while dbReadert is reused
        ' for the per-row queries, and both readers are disposed in Finally.
        Dim dbReader As OdbcDataReader = Nothing         '占有
        ' Reused for each per-row query. Every new query disposes the previous reader first, so at
        ' most one of these is open at a time.
        Dim dbReadert As OdbcDataReader = Nothing         '占有
        Dim strSQL As String = ""
        Dim tblSQL As String = ""

        ' -1 means no row yet. Each accepted row increments it before writing, so the first row
        ' lands in column 0 and after the loop OUTCNT equals the row count minus one.
        OUTCNT = -1
        ' The first dimension holds 201 field slots (0 to 200) and the second holds one result row
        ' each. Only the last dimension of a VB array can grow under ReDim Preserve, which is why
        ' rows are the second index. This also clears earlier results, leaving one empty column 0
        ' even when nothing matches.
        ReDim JISYFDW(200, 0)

        ' Select list for the DIV 1 rows. Columns are read later by their tb1_ aliases, so
        ' renaming an alias here means changing every dbReader lookup below.
        strSQL = "Select "
        strSQL = strSQL + " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL + ", tb1.TCD As tb1_TCD"
        strSQL = strSQL + ", tb1.HCD As tb1_HCD"

        strSQL = strSQL + ", " & "tb1" & ".NENDO  As tb1_NENDO "
        strSQL = strSQL + ", " & "tb1" & ".TCD  As tb1_TCD "
        strSQL = strSQL + ", " & "tb1" & ".J0001 As tb1_J0001"
        strSQL = strSQL + ", " & "tb1" & ".J0011 As tb1_J0011"
        strSQL = strSQL + ", " & "tb1" & ".J0012 As tb1_J0012"
        strSQL = strSQL + ", " & "tb1" & ".J0013 As tb1_J0013"
        strSQL = strSQL + ", " & "tb1" & ".J0014 As tb1_J0014"
        strSQL = strSQL + ", " & "tb1" & ".J0015 As tb1_J0015"
        strSQL = strSQL + ", " & "tb1" & ".J0016 As tb1_J0016"
        strSQL = strSQL + ", " & "tb1" & ".J0017 As tb1_J0017"
        strSQL = strSQL + ", " & "tb1" & ".J0018 As tb1_J0018"
        strSQL = strSQL + ", " & "tb1" & ".J0019 As tb1_J0019"

        strSQL = strSQL + ", tb1.HCD  As tb1_HCD "
        ' Single-table query. tb1 is the alias used by every condition and by the correlated
        ' subqueries that follow.
        strSQL = strSQL + " from JISY08F221" & " As " & "tb1" & " "
        ' An empty insurer number selects every insurer of the prefecture; otherwise an extra HCD
        ' condition restricts the query to one insurer. All other filters are the same in both
        ' branches, so a change to one branch normally has to be mirrored in the other.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Years are compared as quoted strings with BETWEEN, which is inclusive at both ends.
            ' Doubling each single quote keeps a quote inside the value from ending the literal.
            strSQL = strSQL + " where " & " " & "tb1" & ".NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'"
            ' The prefecture code must parse as an integer. This runs before the Try below, so an
            ' empty or non-numeric code surfaces as the exception from ToNumericCodeLiteral
            ' itself, not the wrapped one.
            strSQL = strSQL + "   and   " & "tb1" & ".TCD=" & ToNumericCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' Only DIV 1 rows drive the output; the DIV 2 to 7 rows of the same key are fetched
            ' per row later.
            strSQL = strSQL + "  and   " & "tb1" & ".DIV=1"

            ' Drops rows whose HCD and TCD pair has no entry in the insurer master, so the later
            ' insurer-type lookup on the same pair always has a master row behind it.
            strSQL = strSQL + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "

            '報告FLAGCHK
            strSQL = strSQL + " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            '抽出条件
            '全てを含まない
            strSQL = strSQL + " and  " & "(" & "tb1" & ".HCD<>'901' and " & "tb1" & ".HCD<>'902' and " & "tb1" & ".HCD<>'903' and " & "tb1" & ".HCD<>'904' and " & "tb1" & ".HCD<>'905' and " & "tb1" & ".HCD<>'906' and " & "tb1" & ".HCD<>'907' and " & "tb1" & ".HCD<>'908' and " & "tb1" & ".HCD<>'909' and " & "tb1" & ".HCD<>'910' and " & "tb1" & ".HCD<>'911' and " & "tb1" & ".HCD<>'912' and " & "tb1" & ".HCD<>'913' and " & "tb1" & ".HCD<>'914')"
        Else
            ' Same inclusive string range on NENDO as in the all-insurer branch.
            strSQL = strSQL + " where " & " " & "tb1" & ".NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'"
            ' Same prefecture condition as the other branch, and before the Try as well.
            strSQL = strSQL + "   and   " & "tb1" & ".TCD=" & ToNumericCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' The insurer code goes through the same integer normalization, so for example "013"
            ' is written into the SQL as 13.
            strSQL = strSQL + "   and   " & "tb1" & ".HCD=" & ToNumericCodeLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            ' Same DIV 1 restriction as the other branch.
            strSQL = strSQL + "   and   " & "tb1" & ".DIV=1"

            ' Same master-existence check as the all-insurer branch.
            strSQL = strSQL + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "

            '報告FLAGCHK
            strSQL = strSQL + " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            '抽出条件
            '全てを含まない
            strSQL = strSQL + " and  " & "(" & "tb1" & ".HCD<>'901' and " & "tb1" & ".HCD<>'902' and " & "tb1" & ".HCD<>'903' and " & "tb1" & ".HCD<>'904' and " & "tb1" & ".HCD<>'905' and " & "tb1" & ".HCD<>'906' and " & "tb1" & ".HCD<>'907' and " & "tb1" & ".HCD<>'908' and " & "tb1" & ".HCD<>'909' and " & "tb1" & ".HCD<>'910' and " & "tb1" & ".HCD<>'911' and " & "tb1" & ".HCD<>'912' and " & "tb1" & ".HCD<>'913' and " & "tb1" & ".HCD<>'914') "
        End If

        ' The method either returns True or throws. Every exception inside the Try is rethrown, so
        ' this False is never what a caller receives.
        DJOY07021F01 = False
        Try

            ' Runs the DIV 1 query. Each row read from this reader produces one output row.
            dbReader = dbj.ExecuteSql2(strSQL)
            ' With no rows the loop is skipped, OUTCNT stays -1 and the method still returns True.
            If dbReader.HasRows = True Then
                ' Every dbReader lookup inside the loop reads the current DIV 1 row, so all its
                ' fields are taken before the next Read moves on.
                While dbReader.Read

                    '実績テーブルを検索
                    Dim Tob As Date = CDate(dbReader("tb1_NENDO"))
                    ' Reset for the six-way join. Tob, parsed from NENDO, is written back as
                    ' yyyy/MM/dd. In a .NET custom format the / stands for the current culture's
                    ' date separator, so this literal depends on the culture the process runs
                    ' under.
                    tblSQL = ""
                    ' Sixty columns, ten per alias: J0001 and J0011 to J0019 from each of t1 to
                    ' t6. The tN_Jxxxx aliases are the names read back below.
                    tblSQL = tblSQL + "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' Six copies of the same table in a comma join. The WHERE narrows the join to
                    ' the current key, and the DIV conditions give each alias a different DIV.
                    tblSQL = tblSQL + " FROM" & " JISY08F221 " & "As t1" _
                                     & "," & " JISY08F221 " & "As t2" _
                                     & "," & " JISY08F221 " & "As t3" _
                                     & "," & " JISY08F221 " & "As t4" _
                                     & "," & " JISY08F221 " & "As t5" _
                                     & "," & " JISY08F221 " & "As t6"

                    ' All six aliases must share NENDO, TCD and HCD with t1. A row therefore comes
                    ' back only when every DIV from 2 to 7 exists for the key. If one is missing,
                    ' no row comes back and every t_ary slot keeps its start value.
                    tblSQL = tblSQL + " WHERE " _
                                & "t1" & ".NENDO = " & "t2" & ".NENDO AND " & "t1" & ".TCD   = " & "t2" & ".TCD AND " & "t1" & ".HCD   = " & "t2" & ".HCD AND " _
                                & "t1" & ".NENDO = " & "t3" & ".NENDO AND " & "t1" & ".TCD   = " & "t3" & ".TCD AND " & "t1" & ".HCD   = " & "t3" & ".HCD AND " _
                                & "t1" & ".NENDO = " & "t4" & ".NENDO AND " & "t1" & ".TCD   = " & "t4" & ".TCD AND " & "t1" & ".HCD   = " & "t4" & ".HCD AND " _
                                & "t1" & ".NENDO = " & "t5" & ".NENDO AND " & "t1" & ".TCD   = " & "t5" & ".TCD AND " & "t1" & ".HCD   = " & "t5" & ".HCD AND " _
                                & "t1" & ".NENDO = " & "t6" & ".NENDO AND " & "t1" & ".TCD   = " & "t6" & ".TCD AND " & "t1" & ".HCD   = " & "t6" & ".HCD AND " _
                                & " " & "t1" & ".NENDO=" & "'" & Tob.ToString("yyyy/MM/dd") & "'" & " AND " _
                                & "t1" & ".TCD=" & dbReader("tb1_TCD") & " AND " _
                                & "t1" & ".HCD=" & dbReader("tb1_HCD")
                    ' The database evaluates 01+1 and the others as numbers, so t1 to t6 are
                    ' pinned to DIV 2, 3, 4, 5, 6 and 7. Read tN as DIV N+1 in the mapping below.
                    tblSQL = tblSQL & " AND " & "t1" & ".DIV=" & "01+1" & " AND " _
                                            & "t2" & ".DIV=" & "02+1" & " AND " _
                                            & "t3" & ".DIV=" & "03+1" & " AND " _
                                            & "t4" & ".DIV=" & "04+1" & " AND " _
                                            & "t5" & ".DIV=" & "05+1" & " AND " _
                                            & "t6" & ".DIV=" & "06+1"
                    ' Releases the reader from the previous iteration's JISY08F222 lookup before
                    ' the variable is reused. Without this, one undisposed reader would be left
                    ' behind per row.
                    If dbReadert IsNot Nothing Then dbReadert.Dispose()
                    dbReadert = dbj.ExecuteSql2(tblSQL)

                    ' Slot index is 10*(N-1) + column for alias tN, where J0001 is column 0 and
                    ' J0011 to J0019 are columns 1 to 9. For example, t3_J0014 goes to 20 + 4 =
                    ' 24. Indices 0 to 60 exist, and the copies below fill 0 to 59.
                    Dim t_ary(60) As String
                    ' The list skips every index ending in 0 or 7. The J0001 slots and the J0017
                    ' slots therefore start as Nothing, while every other amount slot starts as
                    ' "0".
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        t_ary(k) = "0"
                    Next

                    ' When there is no row, or a column is NULL, the slot keeps its start value:
                    ' "0" for the amounts, which are then written as zero, and Nothing for the
                    ' others.
                    If dbReadert.HasRows = True AndAlso dbReadert.Read() Then

                        ' Each copy converts the column value to String implicitly. Only the first
                        ' row of the join is used; if the key matches several rows, the rest are
                        ' never read.
                        If Not IsDBNull(dbReadert("t1_J0001")) Then
                            t_ary(0) = dbReadert("t1_J0001")
                        End If
                        ' Columns J0011 to J0019 of t1 (DIV 2) fill slots 1 to 9 in order.
                        If Not IsDBNull(dbReadert("t1_J0011")) Then
                            t_ary(1) = dbReadert("t1_J0011")
                        End If
                        If Not IsDBNull(dbReadert("t1_J0012")) Then
                            t_ary(2) = dbReadert("t1_J0012")
                        End If
                        If Not IsDBNull(dbReadert("t1_J0013")) Then
                            t_ary(3) = dbReadert("t1_J0013")
                        End If
                        If Not IsDBNull(dbReadert("t1_J0014")) Then
                            t_ary(4) = dbReadert("t1_J0014")
                        End If
                        If Not IsDBNull(dbReadert("t1_J0015")) Then
                            t_ary(5) = dbReadert("t1_J0015")
                        End If
                        If Not IsDBNull(dbReadert("t1_J0016")) Then
                            t_ary(6) = dbReadert("t1_J0016")
                        End If
                        If Not IsDBNull(dbReadert("t1_J0017")) Then
                            t_ary(7) = dbReadert("t1_J0017")
                        End If
                        If Not IsDBNull(dbReadert("t1_J0018")) Then
                            t_ary(8) = dbReadert("t1_J0018")
                        End If
                        If Not IsDBNull(dbReadert("t1_J0019")) Then
                            t_ary(9) = dbReadert("t1_J0019")
                        End If

                        ' t2 is DIV 3, stored at slots 10 to 19.
                        If Not IsDBNull(dbReadert("t2_J0001")) Then
                            t_ary(10) = dbReadert("t2_J0001")
                        End If
                        If Not IsDBNull(dbReadert("t2_J0011")) Then
                            t_ary(11) = dbReadert("t2_J0011")
                        End If
                        If Not IsDBNull(dbReadert("t2_J0012")) Then
                            t_ary(12) = dbReadert("t2_J0012")
                        End If
                        If Not IsDBNull(dbReadert("t2_J0013")) Then
                            t_ary(13) = dbReadert("t2_J0013")
                        End If
                        If Not IsDBNull(dbReadert("t2_J0014")) Then
                            t_ary(14) = dbReadert("t2_J0014")
                        End If
                        If Not IsDBNull(dbReadert("t2_J0015")) Then
                            t_ary(15) = dbReadert("t2_J0015")
                        End If
                        If Not IsDBNull(dbReadert("t2_J0016")) Then
                            t_ary(16) = dbReadert("t2_J0016")
                        End If
                        If Not IsDBNull(dbReadert("t2_J0017")) Then
                            t_ary(17) = dbReadert("t2_J0017")
                        End If
                        If Not IsDBNull(dbReadert("t2_J0018")) Then
                            t_ary(18) = dbReadert("t2_J0018")
                        End If
                        If Not IsDBNull(dbReadert("t2_J0019")) Then
                            t_ary(19) = dbReadert("t2_J0019")
                        End If

                        ' t3 is DIV 4, stored at slots 20 to 29.
                        If Not IsDBNull(dbReadert("t3_J0001")) Then
                            t_ary(20) = dbReadert("t3_J0001")
                        End If
                        If Not IsDBNull(dbReadert("t3_J0011")) Then
                            t_ary(21) = dbReadert("t3_J0011")
                        End If
                        If Not IsDBNull(dbReadert("t3_J0012")) Then
                            t_ary(22) = dbReadert("t3_J0012")
                        End If
                        If Not IsDBNull(dbReadert("t3_J0013")) Then
                            t_ary(23) = dbReadert("t3_J0013")
                        End If
                        If Not IsDBNull(dbReadert("t3_J0014")) Then
                            t_ary(24) = dbReadert("t3_J0014")
                        End If
                        If Not IsDBNull(dbReadert("t3_J0015")) Then
                            t_ary(25) = dbReadert("t3_J0015")
                        End If
                        If Not IsDBNull(dbReadert("t3_J0016")) Then
                            t_ary(26) = dbReadert("t3_J0016")
                        End If
                        If Not IsDBNull(dbReadert("t3_J0017")) Then
                            t_ary(27) = dbReadert("t3_J0017")
                        End If
                        If Not IsDBNull(dbReadert("t3_J0018")) Then
                            t_ary(28) = dbReadert("t3_J0018")
                        End If
                        If Not IsDBNull(dbReadert("t3_J0019")) Then
                            t_ary(29) = dbReadert("t3_J0019")
                        End If

                        ' t4 is DIV 5, stored at slots 30 to 39.
                        If Not IsDBNull(dbReadert("t4_J0001")) Then
                            t_ary(30) = dbReadert("t4_J0001")
                        End If
                        If Not IsDBNull(dbReadert("t4_J0011")) Then
                            t_ary(31) = dbReadert("t4_J0011")
                        End If
                        If Not IsDBNull(dbReadert("t4_J0012")) Then
                            t_ary(32) = dbReadert("t4_J0012")
                        End If
                        If Not IsDBNull(dbReadert("t4_J0013")) Then
                            t_ary(33) = dbReadert("t4_J0013")
                        End If
                        If Not IsDBNull(dbReadert("t4_J0014")) Then
                            t_ary(34) = dbReadert("t4_J0014")
                        End If
                        If Not IsDBNull(dbReadert("t4_J0015")) Then
                            t_ary(35) = dbReadert("t4_J0015")
                        End If
                        If Not IsDBNull(dbReadert("t4_J0016")) Then
                            t_ary(36) = dbReadert("t4_J0016")
                        End If
                        If Not IsDBNull(dbReadert("t4_J0017")) Then
                            t_ary(37) = dbReadert("t4_J0017")
                        End If
                        If Not IsDBNull(dbReadert("t4_J0018")) Then
                            t_ary(38) = dbReadert("t4_J0018")
                        End If
                        If Not IsDBNull(dbReadert("t4_J0019")) Then
                            t_ary(39) = dbReadert("t4_J0019")
                        End If

                        ' t5 is DIV 6, stored at slots 40 to 49.
                        If Not IsDBNull(dbReadert("t5_J0001")) Then
                            t_ary(40) = dbReadert("t5_J0001")
                        End If
                        If Not IsDBNull(dbReadert("t5_J0011")) Then
                            t_ary(41) = dbReadert("t5_J0011")
                        End If
                        If Not IsDBNull(dbReadert("t5_J0012")) Then
                            t_ary(42) = dbReadert("t5_J0012")
                        End If
                        If Not IsDBNull(dbReadert("t5_J0013")) Then
                            t_ary(43) = dbReadert("t5_J0013")
                        End If
                        If Not IsDBNull(dbReadert("t5_J0014")) Then
                            t_ary(44) = dbReadert("t5_J0014")
                        End If
                        If Not IsDBNull(dbReadert("t5_J0015")) Then
                            t_ary(45) = dbReadert("t5_J0015")
                        End If
                        If Not IsDBNull(dbReadert("t5_J0016")) Then
                            t_ary(46) = dbReadert("t5_J0016")
                        End If
                        If Not IsDBNull(dbReadert("t5_J0017")) Then
                            t_ary(47) = dbReadert("t5_J0017")
                        End If
                        If Not IsDBNull(dbReadert("t5_J0018")) Then
                            t_ary(48) = dbReadert("t5_J0018")
                        End If
                        If Not IsDBNull(dbReadert("t5_J0019")) Then
                            t_ary(49) = dbReadert("t5_J0019")
                        End If

                        ' t6 is DIV 7, stored at slots 50 to 59.
                        If Not IsDBNull(dbReadert("t6_J0001")) Then
                            t_ary(50) = dbReadert("t6_J0001")
                        End If
                        If Not IsDBNull(dbReadert("t6_J0011")) Then
                            t_ary(51) = dbReadert("t6_J0011")
                        End If
                        If Not IsDBNull(dbReadert("t6_J0012")) Then
                            t_ary(52) = dbReadert("t6_J0012")
                        End If
                        If Not IsDBNull(dbReadert("t6_J0013")) Then
                            t_ary(53) = dbReadert("t6_J0013")
                        End If
                        If Not IsDBNull(dbReadert("t6_J0014")) Then
                            t_ary(54) = dbReadert("t6_J0014")
                        End If
                        If Not IsDBNull(dbReadert("t6_J0015")) Then
                            t_ary(55) = dbReadert("t6_J0015")
                        End If
                        If Not IsDBNull(dbReadert("t6_J0016")) Then
                            t_ary(56) = dbReadert("t6_J0016")
                        End If
                        If Not IsDBNull(dbReadert("t6_J0017")) Then
                            t_ary(57) = dbReadert("t6_J0017")
                        End If
                        If Not IsDBNull(dbReadert("t6_J0018")) Then
                            t_ary(58) = dbReadert("t6_J0018")
                        End If
                        If Not IsDBNull(dbReadert("t6_J0019")) Then
                            t_ary(59) = dbReadert("t6_J0019")
                        End If

                    End If

                    '実績テーブルを検索
                    tblSQL = ""
                    ' Third query: J0151 from JISY08F222 for the same NENDO, TCD and HCD. No DIV
                    ' condition is applied, and only the first row returned is read.
                    tblSQL = tblSQL + "SELECT t1.J0151 As t1_J0151"

                    tblSQL = tblSQL + " FROM" & " JISY08F222 " & "As t1"

                    tblSQL = tblSQL + " WHERE " _
                                & " " & "t1" & ".NENDO=" & "'" & Tob.ToString("yyyy/MM/dd") & "'" & " AND " _
                                & "t1" & ".TCD=" & dbReader("tb1_TCD") & " AND " _
                                & "t1" & ".HCD=" & dbReader("tb1_HCD")

                    ' Closes the six-way join reader. Its values are already held in t_ary, so
                    ' nothing below reads it.
                    If dbReadert IsNot Nothing Then dbReadert.Dispose()
                    dbReadert = dbj.ExecuteSql2(tblSQL)

                    ' Slot 0 receives J0151 when a row exists and the column is not NULL;
                    ' otherwise it stays Nothing.
                    Dim salary_ary(1) As String

                    If dbReadert.HasRows = True AndAlso dbReadert.Read() Then
                        If Not IsDBNull(dbReadert("t1_J0151")) Then
                            salary_ary(0) = dbReadert("t1_J0151")
                        End If
                    End If

                    ' Used only for field 140, where it is multiplied by 100000000 before the
                    ' sign-and-twelve-digit layout. For example, 0.5 becomes 50000000 and is
                    ' written "0000050000000".
                    Dim s_zantokin_zenki As String = salary_ary(0)


                    ' J0001 of each DIV from 2 to 7, written to code fields 48 to 53 in that
                    ' order. These slots start as Nothing. Each value is padded with trailing
                    ' spaces until LenB reports 10, and values where LenB reports 10 or more pass
                    ' unchanged.
                    Dim ikou_zenkijyounoukinnp As String = t_ary(0)
                    Dim ikou_zenkiyounoukin As String = t_ary(10)
                    Dim ikou_koukishienkin As String = t_ary(20)
                    Dim ikou_rougoroukeihoken As String = t_ary(30)
                    Dim ikou_zenkijyounoukinhoukatsuout As String = t_ary(40)
                    Dim ikou_nendontikinho As String = t_ary(50)

                    ' The suffixes p, t, g, h, a, b, c, d and e stand for J0011 to J0019 in that
                    ' order. The same suffix therefore picks the same column across all six DIVs.
                    Dim ikou_zenkijyounoukinnp_p As String = t_ary(1)
                    Dim ikou_zenkiyounoukin_p As String = t_ary(11)
                    Dim ikou_koukishienkin_p As String = t_ary(21)
                    Dim ikou_rougoroukeihoken_p As String = t_ary(31)
                    Dim ikou_zenkijyounoukinhoukatsuout_p As String = t_ary(41)
                    Dim ikou_nendontikinho_p As String = t_ary(51)

                    Dim ikou_zenkijyounoukinnp_t As String = t_ary(2)
                    Dim ikou_zenkiyounoukin_t As String = t_ary(12)
                    Dim ikou_koukishienkin_t As String = t_ary(22)
                    Dim ikou_rougoroukeihoken_t As String = t_ary(32)
                    Dim ikou_zenkijyounoukinhoukatsuout_t As String = t_ary(42)
                    Dim ikou_nendontikinho_t As String = t_ary(52)

                    Dim ikou_zenkijyounoukinnp_g As String = t_ary(3)
                    Dim ikou_zenkiyounoukin_g As String = t_ary(13)
                    Dim ikou_koukishienkin_g As String = t_ary(23)
                    Dim ikou_rougoroukeihoken_g As String = t_ary(33)
                    Dim ikou_zenkijyounoukinhoukatsuout_g As String = t_ary(43)
                    Dim ikou_nendontikinho_g As String = t_ary(53)

                    Dim ikou_zenkijyounoukinnp_h As String = t_ary(4)
                    Dim ikou_zenkiyounoukin_h As String = t_ary(14)
                    Dim ikou_koukishienkin_h As String = t_ary(24)
                    Dim ikou_rougoroukeihoken_h As String = t_ary(34)
                    Dim ikou_zenkijyounoukinhoukatsuout_h As String = t_ary(44)
                    Dim ikou_nendontikinho_h As String = t_ary(54)

                    Dim ikou_zenkijyounoukinnp_a As String = t_ary(5)
                    Dim ikou_zenkiyounoukin_a As String = t_ary(15)
                    Dim ikou_koukishienkin_a As String = t_ary(25)
                    Dim ikou_rougoroukeihoken_a As String = t_ary(35)
                    Dim ikou_zenkijyounoukinhoukatsuout_a As String = t_ary(45)
                    Dim ikou_nendontikinho_a As String = t_ary(55)

                    Dim ikou_zenkijyounoukinnp_b As String = t_ary(6)
                    Dim ikou_zenkiyounoukin_b As String = t_ary(16)
                    Dim ikou_koukishienkin_b As String = t_ary(26)
                    Dim ikou_rougoroukeihoken_b As String = t_ary(36)
                    Dim ikou_zenkijyounoukinhoukatsuout_b As String = t_ary(46)
                    Dim ikou_nendontikinho_b As String = t_ary(56)

                    ' The c suffix is J0017, the column that is multiplied by 100000 when written.
                    ' Its slots are the amount slots not pre-set to "0".
                    Dim ikou_zenkijyounoukinnp_c As String = t_ary(7)
                    Dim ikou_zenkiyounoukin_c As String = t_ary(17)
                    Dim ikou_koukishienkin_c As String = t_ary(27)
                    Dim ikou_rougoroukeihoken_c As String = t_ary(37)
                    Dim ikou_zenkijyounoukinhoukatsuout_c As String = t_ary(47)
                    Dim ikou_nendontikinho_c As String = t_ary(57)

                    Dim ikou_zenkijyounoukinnp_d As String = t_ary(8)
                    Dim ikou_zenkiyounoukin_d As String = t_ary(18)
                    Dim ikou_koukishienkin_d As String = t_ary(28)
                    Dim ikou_rougoroukeihoken_d As String = t_ary(38)
                    Dim ikou_zenkijyounoukinhoukatsuout_d As String = t_ary(48)
                    Dim ikou_nendontikinho_d As String = t_ary(58)

                    Dim ikou_zenkijyounoukinnp_e As String = t_ary(9)
                    Dim ikou_zenkiyounoukin_e As String = t_ary(19)
                    Dim ikou_koukishienkin_e As String = t_ary(29)
                    Dim ikou_rougoroukeihoken_e As String = t_ary(39)
                    Dim ikou_zenkijyounoukinhoukatsuout_e As String = t_ary(49)
                    Dim ikou_nendontikinho_e As String = t_ary(59)

                    ' Advances to the next row column; OUTCNT is the column index every write
                    ' below uses.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the earlier rows while adding column OUTCNT. Only the row
                    ' dimension changes, so the 201 field slots stay fixed.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO; for example, 2021/04/01 gives "21". The raw value
                    ' is parsed again here rather than taken from Tob.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yy")      '1 年度
                    ' Val reads the leading number of TCD, and the format pads it to two digits;
                    ' for example, 7 gives "07".
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")            '2 都道府県番号
                    ' Three digits; for example, HCD 42 gives "042".
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")           '3 保険者番号
                    ' The same fixed value is written for every row.
                    JISYFDW(3, OUTCNT) = "01"                             '4 調査表種別
                    ' Today's date rather than NENDO, so runs on different days produce different
                    ' content for the same data.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")  '5 作成年月日yyMMdd
                    ' The lookup is keyed by HCD and TCD as the EXISTS filter is. Val
                    ' turns a non-numeric or empty result into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0") '6 保険者区分

                    ' Eighty-four spaces fill field 6.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                        '7 FILLER

                    '前期高齢者納付金等（事業主負担）充当前期繰入金の額
                    JISYFDW(140, OUTCNT) = If(CDbl(s_zantokin_zenki) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(s_zantokin_zenki) * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(s_zantokin_zenki) * 100000000)).ToString("000000000000"))

                    '前期高齢者納付金等
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J0001")) < 10, dbReader("tb1_J0001") & New String(" ", (10 - LenB(dbReader("tb1_J0001")))), dbReader("tb1_J0001"))                       '48
                    ' Amount layout used from here through field 140: a sign character ("0" for
                    ' zero or more, "-" below zero) followed by the absolute value as at least
                    ' twelve digits. For example, 1234 becomes "0000000001234" and -56 becomes
                    ' "-000000000056". The format pads but never truncates, so an absolute value
                    ' of 10^12 or more makes the field longer than 13 characters. Decimal.Parse
                    ' receives the value through its string form.
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"))                             '80 介護保険第1号被保険者負担分相当額　　
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"))                             '81 後期高齢者支援金等負担分相当額　　
                    ' For the DIV 1 row, J001n goes to slot 76 + n; here n = 3 gives 79.
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"))                             '82 療養給付費等負担金等負担分　　　　　
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"))                             '83 前期高齢者関係事務費負担分　　　　　
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"))                             '84 財政調整額　　　　　　　　　　　　　
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000"))                             '85 療養給付費等差引交付額　　　　　　　
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' become integer digits. For example, 1.02345 becomes 102345 and is written
                    ' "0000000102345". Any fraction left after scaling is rounded off by the
                    ' format.
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"))                             '86 伸び率
                    ' J0018 and J0019 follow without scaling.
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"))                             '87 算定額　　　　　　　　　　　　　　　
                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"))                             '88 本年度調整額　　　　　　　　　　　　

                    '前期高齢者納付金等（事業主負担）充当前期繰入金の額
                    JISYFDW(48, OUTCNT) = If(LenB(ikou_zenkijyounoukinnp) < 10, ikou_zenkijyounoukinnp & New String(" ", (10 - LenB(ikou_zenkijyounoukinnp))), ikou_zenkijyounoukinnp)
                    ' DIV=2 block (t1): code slot 48, amounts 86 to 94. A missing DIV 2 to 7 row
                    ' or a NULL column leaves these amounts at "0", written as zero.
                    JISYFDW(86, OUTCNT) = If(CDbl(ikou_zenkijyounoukinnp_p) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_p)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_p)).ToString("000000000000"))
                    ' For DIV N the amount slots start at 77 + 9*(N-1), so DIV 2 uses 86 to 94.
                    ' For example, J0013 of DIV 5 goes to 77 + 36 + 2 = 115.
                    JISYFDW(87, OUTCNT) = If(CDbl(ikou_zenkijyounoukinnp_t) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_t)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_t)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(ikou_zenkijyounoukinnp_g) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_g)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_g)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(ikou_zenkijyounoukinnp_h) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_h)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_h)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(ikou_zenkijyounoukinnp_a) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_a)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_a)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(ikou_zenkijyounoukinnp_b) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_b)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_b)).ToString("000000000000"))
                    ' Same 100000 scaling as slot 83. Here the multiplication converts the string
                    ' to a number first.
                    JISYFDW(92, OUTCNT) = If(CDbl(ikou_zenkijyounoukinnp_c) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_c * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_c * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(ikou_zenkijyounoukinnp_d) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_d)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_d)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(ikou_zenkijyounoukinnp_e) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_e)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinnp_e)).ToString("000000000000"))

                    '前期高齢者納付金等（国民健康保険）
                    JISYFDW(49, OUTCNT) = If(LenB(ikou_zenkiyounoukin) < 10, ikou_zenkiyounoukin & New String(" ", (10 - LenB(ikou_zenkiyounoukin))), ikou_zenkiyounoukin)
                    ' DIV 3 (t2) amounts, slots 95 to 103; its code field is 49.
                    JISYFDW(95, OUTCNT) = If(CDbl(ikou_zenkiyounoukin_p) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_p)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_p)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(ikou_zenkiyounoukin_t) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_t)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_t)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(ikou_zenkiyounoukin_g) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_g)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_g)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(ikou_zenkiyounoukin_h) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_h)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_h)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(ikou_zenkiyounoukin_a) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_a)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_a)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(ikou_zenkiyounoukin_b) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_b)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_b)).ToString("000000000000"))
                    ' Scaled J0017 for DIV 3, as in slot 92.
                    JISYFDW(101, OUTCNT) = If(CDbl(ikou_zenkiyounoukin_c) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_c * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_c * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(ikou_zenkiyounoukin_d) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_d)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_d)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(ikou_zenkiyounoukin_e) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_e)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkiyounoukin_e)).ToString("000000000000"))

                    '後期高齢者支援金等
                    JISYFDW(50, OUTCNT) = If(LenB(ikou_koukishienkin) < 10, ikou_koukishienkin & New String(" ", (10 - LenB(ikou_koukishienkin))), ikou_koukishienkin)
                    ' DIV 4 (t3) amounts, slots 104 to 112; its code field is 50.
                    JISYFDW(104, OUTCNT) = If(CDbl(ikou_koukishienkin_p) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_koukishienkin_p)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_koukishienkin_p)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(ikou_koukishienkin_t) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_koukishienkin_t)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_koukishienkin_t)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(ikou_koukishienkin_g) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_koukishienkin_g)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_koukishienkin_g)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(ikou_koukishienkin_h) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_koukishienkin_h)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_koukishienkin_h)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(ikou_koukishienkin_a) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_koukishienkin_a)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_koukishienkin_a)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(ikou_koukishienkin_b) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_koukishienkin_b)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_koukishienkin_b)).ToString("000000000000"))
                    ' Scaled J0017 for DIV 4.
                    JISYFDW(110, OUTCNT) = If(CDbl(ikou_koukishienkin_c) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_koukishienkin_c * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_koukishienkin_c * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(ikou_koukishienkin_d) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_koukishienkin_d)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_koukishienkin_d)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(ikou_koukishienkin_e) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_koukishienkin_e)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_koukishienkin_e)).ToString("000000000000"))

                    '老人保健制度等
                    JISYFDW(51, OUTCNT) = If(LenB(ikou_rougoroukeihoken) < 10, ikou_rougoroukeihoken & New String(" ", (10 - LenB(ikou_rougoroukeihoken))), ikou_rougoroukeihoken)
                    ' DIV 5 (t4) amounts, slots 113 to 121; its code field is 51.
                    JISYFDW(113, OUTCNT) = If(CDbl(ikou_rougoroukeihoken_p) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_p)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_p)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(ikou_rougoroukeihoken_t) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_t)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_t)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(ikou_rougoroukeihoken_g) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_g)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_g)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(ikou_rougoroukeihoken_h) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_h)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_h)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(ikou_rougoroukeihoken_a) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_a)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_a)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(ikou_rougoroukeihoken_b) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_b)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_b)).ToString("000000000000"))
                    ' Scaled J0017 for DIV 5.
                    JISYFDW(119, OUTCNT) = If(CDbl(ikou_rougoroukeihoken_c) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_c * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_c * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(ikou_rougoroukeihoken_d) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_d)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_d)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(ikou_rougoroukeihoken_e) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_e)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_rougoroukeihoken_e)).ToString("000000000000"))

                    '前期高齢者納付金等拠出金
                    JISYFDW(52, OUTCNT) = If(LenB(ikou_zenkijyounoukinhoukatsuout) < 10, ikou_zenkijyounoukinhoukatsuout & New String(" ", (10 - LenB(ikou_zenkijyounoukinhoukatsuout))), ikou_zenkijyounoukinhoukatsuout)
                    ' DIV 6 (t5) amounts, slots 122 to 130; its code field is 52.
                    JISYFDW(122, OUTCNT) = If(CDbl(ikou_zenkijyounoukinhoukatsuout_p) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_p)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_p)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(ikou_zenkijyounoukinhoukatsuout_t) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_t)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_t)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(ikou_zenkijyounoukinhoukatsuout_g) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_g)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_g)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(ikou_zenkijyounoukinhoukatsuout_h) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_h)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_h)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(ikou_zenkijyounoukinhoukatsuout_a) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_a)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_a)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(ikou_zenkijyounoukinhoukatsuout_b) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_b)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_b)).ToString("000000000000"))
                    ' Scaled J0017 for DIV 6.
                    JISYFDW(128, OUTCNT) = If(CDbl(ikou_zenkijyounoukinhoukatsuout_c) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_c * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_c * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(ikou_zenkijyounoukinhoukatsuout_d) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_d)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_d)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(ikou_zenkijyounoukinhoukatsuout_e) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_e)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_zenkijyounoukinhoukatsuout_e)).ToString("000000000000"))

                    '年度内の一時的な資金繰り
                    JISYFDW(53, OUTCNT) = If(LenB(ikou_nendontikinho) < 10, ikou_nendontikinho & New String(" ", (10 - LenB(ikou_nendontikinho))), ikou_nendontikinho)
                    ' DIV 7 (t6) amounts, slots 131 to 139; its code field is 53. Slot 140,
                    ' written earlier, holds the JISY08F222 value.
                    JISYFDW(131, OUTCNT) = If(CDbl(ikou_nendontikinho_p) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_nendontikinho_p)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_nendontikinho_p)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(ikou_nendontikinho_t) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_nendontikinho_t)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_nendontikinho_t)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(ikou_nendontikinho_g) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_nendontikinho_g)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_nendontikinho_g)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(ikou_nendontikinho_h) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_nendontikinho_h)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_nendontikinho_h)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(ikou_nendontikinho_a) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_nendontikinho_a)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_nendontikinho_a)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(ikou_nendontikinho_b) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_nendontikinho_b)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_nendontikinho_b)).ToString("000000000000"))
                    ' Scaled J0017 for DIV 7.
                    JISYFDW(137, OUTCNT) = If(CDbl(ikou_nendontikinho_c) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_nendontikinho_c * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_nendontikinho_c * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(ikou_nendontikinho_d) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_nendontikinho_d)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_nendontikinho_d)).ToString("000000000000"))
                    ' Last field of the row. The loop then reads the next DIV 1 row.
                    JISYFDW(139, OUTCNT) = If(CDbl(ikou_nendontikinho_e) >= 0, "0" & Math.Abs(Decimal.Parse(ikou_nendontikinho_e)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ikou_nendontikinho_e)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' Wraps any failure from the queries or the field formatting, prefixing the method
            ' name to the message and keeping the original as InnerException. Rows already written
            ' stay in JISYFDW, and OUTCNT still counts them.
            Throw New Exception("DJOY07021F01 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure, disposing whichever per-row reader was opened last.
            If dbReadert IsNot Nothing Then dbReadert.Dispose()
            ' The DIV 1 reader is closed only here, after every row has been processed.
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try
        ' Reached only when no exception escaped. True is returned even when no row matched, so
        ' callers use OUTCNT to tell whether there is output.
        DJOY07021F01 = True
    End Function

    ''' <summary>
    ''' Parses the code as a 64-bit integer under the invariant culture and prints it back, so only
    ''' digits and an optional leading minus reach the SQL. NumberStyles.Integer allows surrounding
    ''' white space and a leading sign. Empty or non-numeric text throws FormatException, values
    ''' beyond the Long range throw OverflowException, and Nothing throws ArgumentNullException.
    ''' </summary>
    Private Shared Function ToNumericCodeLiteral(value As String) As String
        ' Leading zeros and a plus sign are dropped; for example, " 013" becomes "13" and "+5"
        ' becomes "5".
        Return Long.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function
End Class
