' Builds one fixed-layout text record in the shared two-dimensional array JISYFDW for each
' matching DIV 1 row of JISY08F31B, for a range of fiscal years, one prefecture code and an
' optional insurer code. For each such row it runs two more queries through dbj.ExecuteSql2. The
' first is a six-way self-join of JISY08F31B that fetches the DIV 2 to 7 rows for the same year,
' TCD and HCD. The second looks up J0151 in JISY08F32B. Values from all three sources become
' space-padded or signed zero-filled text at fixed field positions, and OUTCNT is left as the
' index of the last record filled. Option Strict Off is relied on throughout, because reader
' values and strings are compared with numbers and passed to Decimal.Parse with conversions made
' at run time.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once every matching row has been turned into a record. The two year strings are
    ''' embedded as quoted literals and compared with BETWEEN, so both ends are included. The
    ''' prefecture and insurer codes go through Val, so text without a leading number becomes 0, as
    ''' in "1x" giving 1 and "x1" giving 0. An empty insurer code selects every insurer of the
    ''' prefecture, and a non-empty one selects only that insurer.
    ''' </summary>
    Public Function DJOY07036F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the DIV 1 rows. It stays open for the whole loop while odrT is reused for
        ' the per-row queries, and both are released in Finally.
        Dim odrS As OdbcDataReader = Nothing
        ' Holds first the join result and then the J0151 lookup for the same outer row, so it is
        ' replaced twice per pass.
        Dim odrT As OdbcDataReader = Nothing


        Dim SQLtxt As String = ""
        ' SQLtxt is built once. SQLtxtT is cleared and rebuilt twice for each outer row, first for
        ' the join and then for the J0151 lookup, so no text from an earlier row can leak into a
        ' later query.
        Dim SQLtxtT As String = ""

        ' OUTCNT counts from -1 so that the first record lands in column 0. After the call, OUTCNT
        ' + 1 is the number of records, and -1 means that no row matched.
        OUTCNT = -1
        ' The field index comes first and the record index second because ReDim Preserve can only
        ' grow the last dimension. This reset discards records from any earlier call and leaves
        ' one empty column 0 even when nothing matches. Indices 0 to 200 give 201 field slots per
        ' record.
        ReDim JISYFDW(200, 0)

        '-------------------------------------------------------------------------------
        '　事業状況テープ取得
        '-------------------------------------------------------------------------------
        SQLtxt = "Select "

        ' The loop reads NENDO, TCD and HCD from this reader by their tb1_ aliases and uses them
        ' both for the record header and as the key of the two inner queries.
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ", tb1.TCD As tb1_TCD"
        SQLtxt += ", tb1.HCD As tb1_HCD"

        SQLtxt += ", tb1.NENDO  As tb1_NENDO "
        SQLtxt += ", tb1.TCD  As tb1_TCD "

        '---------------------------------------------
        '　２次レイアウト 事業状況テープデータセット
        '---------------------------------------------
        SQLtxt += ", tb1.J0001 As tb1_J0001"        '予算定額
        ' These columns of the DIV 1 row are written straight to the record without going through
        ' MVQTY2T: J0001 to field 47, and J0011 to J0019 to fields 77 to 85 in column order.
        SQLtxt += ", tb1.J0011 As tb1_J0011"        '歳出額
        SQLtxt += ", tb1.J0012 As tb1_J0012"        '歳出額（種別）
        SQLtxt += ", tb1.J0013 As tb1_J0013"        '現年分
        SQLtxt += ", tb1.J0014 As tb1_J0014"        '現年分死亡
        SQLtxt += ", tb1.J0015 As tb1_J0015"        '滞納分　　　　　　　
        SQLtxt += ", tb1.J0016 As tb1_J0016"        '歳入額　　　　　
        SQLtxt += ", tb1.J0017 As tb1_J0017"        '国庫負担金等所要額　　　　　　　
        SQLtxt += ", tb1.J0018 As tb1_J0018"        '件　　数　　　　　
        SQLtxt += ", tb1.J0019 As tb1_J0019"        '給付額　　　　　　

        SQLtxt += ", tb1.HCD  As tb1_HCD "
        'FROM
        SQLtxt += " from JISY08F31B As tb1 "
        'WHERE
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Filters shared by both branches: only DIV 1 rows are taken, the insurer must exist
            ' in 保険者マスタ for the same TCD, its 報告マスタ row must have J_FPD equal to 1, and HCD values
            ' 901 to 914 are left out. If the 報告マスタ subquery finds no row, its result is NULL, the
            ' comparison with 1 is not true and the row is dropped. Single quotes in the year
            ' strings are doubled so they stay inside the SQL literal.
            SQLtxt += " where " _
                          & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                          & "  and  " _
                          & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                          & "  and  " _
                          & " tb1.DIV=1" _
                          & " and  " _
                          & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                          & " tb1.HCD and TCD=tb1.TCD) " _
                          & " and  " _
                          & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                          & " and  " _
                          & " HCD=tb1.HCD)=1 " _
                           & "and " _
                           & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The same filters apply, plus an exact HCD match. Val turns an insurer code such as
            ' "012" into 12, so leading zeros in the argument make no difference.
            SQLtxt += " where " _
                          & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                          & "  and  " _
                          & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                          & "  and  " _
                          & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " _
                          & "  and  " _
                          & " tb1.DIV=1" _
                          & " and  " _
                          & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                          & " tb1.HCD and TCD=tb1.TCD) " _
                          & " and  " _
                          & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                          & " and  " _
                          & " HCD=tb1.HCD)=1 " _
                          & "and " _
                           & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Set before the work starts and replaced with True only after the Try block completes.
        ' Any error leaves the function through the rethrow in Catch, so a caller sees either True
        ' or an exception.
        DJOY07036F01 = False

        ' All query and formatting work sits in one Try. A failure anywhere, including text that
        ' Decimal.Parse or Date.Parse cannot read, reaches the Catch below and ends the whole run.
        Try
            ' The returned reader is read forward once. An empty result skips the loop and leaves
            ' JISYFDW with only its blank column 0 and OUTCNT at -1.
            odrS = dbj.ExecuteSql2(SQLtxt) 'SqlCommand（SELECT用)の作成

            If odrS.HasRows Then    '行が存在するか？ 

                ' Each pass consumes one DIV 1 row and adds exactly one record column, whether or
                ' not the inner queries find data.
                While odrS.Read

                    Dim wDATE As New DateTime
                    ' The year is held as a DateTime so it can be formatted as yyyy/MM/dd for the
                    ' NENDO comparison in both inner queries. The assignment converts the reader's
                    ' value at run time.
                    wDATE = odrS("tb1_NENDO")

                    '-------------------------------------------------------------------------------
                    '　事業状況テープ３，４次元レイアウトデータの取得
                    '-------------------------------------------------------------------------------
                    SQLtxtT = ""
                    ' Selects the ten J columns from each of six aliases of the same table, giving
                    ' 60 result columns named t1_J0001 to t6_J0019. Alias tN feeds MVQTY2T slots
                    ' 10×(N−1) to 10×(N−1)+9.
                    SQLtxtT += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016"
                    SQLtxtT += ",t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014"
                    SQLtxtT += ",t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012"
                    SQLtxtT += ",t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001"
                    SQLtxtT += ",t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018"
                    SQLtxtT += ",t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016"
                    SQLtxtT += ",t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014"
                    SQLtxtT += ",t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SQLtxtT += " FROM JISY08F31B As t1,JISY08F31B As t2,JISY08F31B As t3,JISY08F31B As t4,JISY08F31B As t5,JISY08F31B As t6"
                    ' The join conditions tie all six aliases to t1's NENDO, TCD and HCD. The
                    ' current outer row's key is then applied to t1, so every alias refers to the
                    ' same year, prefecture and insurer.
                    SQLtxtT += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
                              & " t1.NENDO='" & wDATE.ToString("yyyy/MM/dd") & "' AND" _
                              & " t1.TCD=" & odrS("tb1_TCD") & " AND" _
                              & " t1.HCD=" & odrS("tb1_HCD") & ""

                    ' The database evaluates 01+1 through 06+1, so aliases t1 to t6 are the rows
                    ' with DIV 2 to 7 for the same year, prefecture and insurer. These are inner
                    ' joins. If any one of the six DIV rows is missing, no row comes back and
                    ' every slot of MVQTY2T keeps its start value.
                    SQLtxtT += " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' Disposing the previous inner reader before the next query keeps only one
                    ' inner reader alive. On the first pass odrT is still Nothing and nothing is
                    ' disposed.
                    If odrT IsNot Nothing Then odrT.Dispose()
                    odrT = dbj.ExecuteSql2(SQLtxtT) 'SqlCommand（SELECT用)の作成

                    ' 61 slots, of which 0 to 59 receive data. Slot = 10×(alias number − 1) +
                    ' offset, where the offset is 0 for J0001 and 1 to 9 for J0011 to J0019.
                    ' Example: t3_J0016 goes to 10×2 + 6 = 26.
                    Dim MVQTY2T(60) As String             '数量
                    ' The list leaves out every index ending in 0 or 7. The J0001 and J0017 slots
                    ' therefore start as Nothing, and every other slot starts as "0". Index 60 is
                    ' never set.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        MVQTY2T(k) = "0"
                    Next
                    '-------------------------------------------------------------------------------
                    '　事業状況 1次元レイアウトデータセット
                    '-------------------------------------------------------------------------------
                    If odrT.HasRows AndAlso odrT.Read() Then    '行が存在するか？ 
                        ' A NULL column leaves its slot at its start value, not zero or blank. Each value is
                        ' carried on as text.
                        If Not IsDBNull(odrT("t1_J0001")) Then
                            ' Only one joined row is read, and any further rows the join returns
                            ' are not used. Slots 0 to 9 come from alias t1, the DIV 2 row, and
                            ' end up in fields 48 and 86 to 94.
                            MVQTY2T(0) = odrT("t1_J0001")                '予算定額
                        End If
                        If Not IsDBNull(odrT("t1_J0011")) Then
                            MVQTY2T(1) = odrT("t1_J0011")                '歳出額
                        End If
                        If Not IsDBNull(odrT("t1_J0012")) Then
                            MVQTY2T(2) = odrT("t1_J0012")                '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t1_J0013")) Then
                            MVQTY2T(3) = odrT("t1_J0013")                '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t1_J0014")) Then
                            MVQTY2T(4) = odrT("t1_J0014")                '現年分
                        End If
                        If Not IsDBNull(odrT("t1_J0015")) Then
                            MVQTY2T(5) = odrT("t1_J0015")                '滞納分　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t1_J0016")) Then
                            MVQTY2T(6) = odrT("t1_J0016")                '歳入額　　　　　
                        End If
                        If Not IsDBNull(odrT("t1_J0017")) Then
                            MVQTY2T(7) = odrT("t1_J0017")                '国庫負担金等所要額　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t1_J0018")) Then
                            MVQTY2T(8) = odrT("t1_J0018")                '件　　数　　　　　
                        End If
                        If Not IsDBNull(odrT("t1_J0019")) Then
                            MVQTY2T(9) = odrT("t1_J0019")                '給付額　　　　　　
                        End If

                        ' Slots 10 to 19 come from alias t2, the DIV 3 row, and end up in fields
                        ' 49 and 95 to 103.
                        If Not IsDBNull(odrT("t2_J0001")) Then
                            MVQTY2T(10) = odrT("t2_J0001")               '予算定額
                        End If
                        If Not IsDBNull(odrT("t2_J0011")) Then
                            MVQTY2T(11) = odrT("t2_J0011")               '歳出額
                        End If
                        If Not IsDBNull(odrT("t2_J0012")) Then
                            MVQTY2T(12) = odrT("t2_J0012")               '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t2_J0013")) Then
                            MVQTY2T(13) = odrT("t2_J0013")               '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t2_J0014")) Then
                            MVQTY2T(14) = odrT("t2_J0014")               '現年分
                        End If
                        If Not IsDBNull(odrT("t2_J0015")) Then
                            MVQTY2T(15) = odrT("t2_J0015")               '滞納分　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t2_J0016")) Then
                            MVQTY2T(16) = odrT("t2_J0016")               '歳入額　　　　　
                        End If
                        If Not IsDBNull(odrT("t2_J0017")) Then
                            MVQTY2T(17) = odrT("t2_J0017")               '国庫負担金等所要額　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t2_J0018")) Then
                            MVQTY2T(18) = odrT("t2_J0018")               '件　　数　　　　　
                        End If
                        If Not IsDBNull(odrT("t2_J0019")) Then
                            MVQTY2T(19) = odrT("t2_J0019")               '給付額　　　　　　
                        End If

                        ' Slots 20 to 29 come from alias t3, the DIV 4 row, and end up in fields
                        ' 50 and 104 to 112.
                        If Not IsDBNull(odrT("t3_J0001")) Then
                            MVQTY2T(20) = odrT("t3_J0001")               '予算定額
                        End If
                        If Not IsDBNull(odrT("t3_J0011")) Then
                            MVQTY2T(21) = odrT("t3_J0011")               '歳出額
                        End If
                        If Not IsDBNull(odrT("t3_J0012")) Then
                            MVQTY2T(22) = odrT("t3_J0012")               '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t3_J0013")) Then
                            MVQTY2T(23) = odrT("t3_J0013")               '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t3_J0014")) Then
                            MVQTY2T(24) = odrT("t3_J0014")               '現年分
                        End If
                        If Not IsDBNull(odrT("t3_J0015")) Then
                            MVQTY2T(25) = odrT("t3_J0015")               '滞納分　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t3_J0016")) Then
                            MVQTY2T(26) = odrT("t3_J0016")               '歳入額　　　　　
                        End If
                        If Not IsDBNull(odrT("t3_J0017")) Then
                            MVQTY2T(27) = odrT("t3_J0017")               '国庫負担金等所要額　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t3_J0018")) Then
                            MVQTY2T(28) = odrT("t3_J0018")               '件　　数　　　　　
                        End If
                        If Not IsDBNull(odrT("t3_J0019")) Then
                            MVQTY2T(29) = odrT("t3_J0019")               '給付額　　　　　　
                        End If

                        ' Slots 30 to 39 come from alias t4, the DIV 5 row, and end up in fields
                        ' 51 and 113 to 121.
                        If Not IsDBNull(odrT("t4_J0001")) Then
                            MVQTY2T(30) = odrT("t4_J0001")               '予算定額
                        End If
                        If Not IsDBNull(odrT("t4_J0011")) Then
                            MVQTY2T(31) = odrT("t4_J0011")               '歳出額
                        End If
                        If Not IsDBNull(odrT("t4_J0012")) Then
                            MVQTY2T(32) = odrT("t4_J0012")               '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t4_J0013")) Then
                            MVQTY2T(33) = odrT("t4_J0013")               '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t4_J0014")) Then
                            MVQTY2T(34) = odrT("t4_J0014")               '現年分
                        End If
                        If Not IsDBNull(odrT("t4_J0015")) Then
                            MVQTY2T(35) = odrT("t4_J0015")               '滞納分　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t4_J0016")) Then
                            MVQTY2T(36) = odrT("t4_J0016")               '歳入額　　　　　
                        End If
                        If Not IsDBNull(odrT("t4_J0017")) Then
                            MVQTY2T(37) = odrT("t4_J0017")               '国庫負担金等所要額　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t4_J0018")) Then
                            MVQTY2T(38) = odrT("t4_J0018")               '件　　数　　　　　
                        End If
                        If Not IsDBNull(odrT("t4_J0019")) Then
                            MVQTY2T(39) = odrT("t4_J0019")               '給付額　　　　　　
                        End If

                        ' Slots 40 to 49 come from alias t5, the DIV 6 row, and end up in fields
                        ' 52 and 122 to 130.
                        If Not IsDBNull(odrT("t5_J0001")) Then
                            MVQTY2T(40) = odrT("t5_J0001")               '予算定額
                        End If
                        If Not IsDBNull(odrT("t5_J0011")) Then
                            MVQTY2T(41) = odrT("t5_J0011")               '歳出額
                        End If
                        If Not IsDBNull(odrT("t5_J0012")) Then
                            MVQTY2T(42) = odrT("t5_J0012")               '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t5_J0013")) Then
                            MVQTY2T(43) = odrT("t5_J0013")               '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t5_J0014")) Then
                            MVQTY2T(44) = odrT("t5_J0014")               '現年分
                        End If
                        If Not IsDBNull(odrT("t5_J0015")) Then
                            MVQTY2T(45) = odrT("t5_J0015")               '滞納分　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t5_J0016")) Then
                            MVQTY2T(46) = odrT("t5_J0016")               '歳入額　　　　　
                        End If
                        If Not IsDBNull(odrT("t5_J0017")) Then
                            MVQTY2T(47) = odrT("t5_J0017")               '国庫負担金等所要額　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t5_J0018")) Then
                            MVQTY2T(48) = odrT("t5_J0018")               '件　　数　　　　　
                        End If
                        If Not IsDBNull(odrT("t5_J0019")) Then
                            MVQTY2T(49) = odrT("t5_J0019")               '給付額　　　　　　
                        End If

                        ' Slots 50 to 59 come from alias t6, the DIV 7 row, and end up in fields
                        ' 53 and 131 to 139.
                        If Not IsDBNull(odrT("t6_J0001")) Then
                            MVQTY2T(50) = odrT("t6_J0001")               '予算定額
                        End If
                        If Not IsDBNull(odrT("t6_J0011")) Then
                            MVQTY2T(51) = odrT("t6_J0011")               '歳出額
                        End If
                        If Not IsDBNull(odrT("t6_J0012")) Then
                            MVQTY2T(52) = odrT("t6_J0012")               '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t6_J0013")) Then
                            MVQTY2T(53) = odrT("t6_J0013")               '歳出額（種別）
                        End If
                        If Not IsDBNull(odrT("t6_J0014")) Then
                            MVQTY2T(54) = odrT("t6_J0014")               '現年分
                        End If
                        If Not IsDBNull(odrT("t6_J0015")) Then
                            MVQTY2T(55) = odrT("t6_J0015")               '滞納分　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t6_J0016")) Then
                            MVQTY2T(56) = odrT("t6_J0016")               '歳入額　　　　　
                        End If
                        If Not IsDBNull(odrT("t6_J0017")) Then
                            MVQTY2T(57) = odrT("t6_J0017")               '国庫負担金等所要額　　　　　　　
                        End If
                        If Not IsDBNull(odrT("t6_J0018")) Then
                            MVQTY2T(58) = odrT("t6_J0018")               '件　　数　　　　　
                        End If
                        If Not IsDBNull(odrT("t6_J0019")) Then
                            MVQTY2T(59) = odrT("t6_J0019")               '給付額　　　　　　
                        End If

                    End If

                    '-------------------------------------------------------------------------------
                    '　事業状況テープ３，４次元レイアウトデータの取得
                    '-------------------------------------------------------------------------------
                    SQLtxtT = ""
                    ' J0151 comes from JISY08F32B, keyed on the same year, prefecture and insurer
                    ' but with no DIV condition. The first row returned is used.
                    SQLtxtT += "SELECT t1.J0151 As t1_J0151"
                    SQLtxtT += " FROM JISY08F32B As t1"
                    SQLtxtT += " WHERE " _
                              & " t1.NENDO='" & wDATE.ToString("yyyy/MM/dd") & "' AND" _
                              & " t1.TCD=" & odrS("tb1_TCD") & " AND" _
                              & " t1.HCD=" & odrS("tb1_HCD") & ""

                    ' Releases the join reader before the lookup runs, because its values are
                    ' already copied into MVQTY2T.
                    If odrT IsNot Nothing Then odrT.Dispose()
                    odrT = dbj.ExecuteSql2(SQLtxtT) 'SqlCommand（SELECT用)の作成
                    ' Only slot 0 is used. It stays Nothing when the lookup finds no row or finds
                    ' only a NULL.
                    Dim MVQTY4T(1) As String             '数量
                    '-------------------------------------------------------------------------------
                    '　事業状況 1次元レイアウトデータセット
                    '-------------------------------------------------------------------------------
                    If odrT.HasRows AndAlso odrT.Read() Then    '行が存在するか？ 
                        If Not IsDBNull(odrT("t1_J0151")) Then
                            MVQTY4T(0) = odrT("t1_J0151")                '予算定額
                        End If
                    End If




                    Dim wJ0151 As String

                    ' wJ0151 feeds field 140. It is multiplied by 100000000 and written as a sign
                    ' character followed by 12 zero-filled digits. Example: "12.5" becomes
                    ' 1250000000, which gives "0001250000000", and "-3" gives "-000300000000". The
                    ' product is a Double, so it is turned back into text before Decimal.Parse
                    ' reads it.
                    wJ0151 = MVQTY4T(0)

                    ' The J0001 values of DIV 2 to 7 become fields 48 to 53. Each is padded on the
                    ' right with spaces to a width of 10 as measured by LenB, and text already 10
                    ' or longer is kept as it is. The DIV 1 row's own J0001 fills field 47 the
                    ' same way. Example: a value with a LenB of 4 gets 6 trailing spaces.
                    Dim wJ0001 As String = MVQTY2T(0)
                    Dim wJ0001_02 As String = MVQTY2T(10)
                    Dim wJ0001_03 As String = MVQTY2T(20)
                    Dim wJ0001_04 As String = MVQTY2T(30)
                    Dim wJ0001_05 As String = MVQTY2T(40)
                    Dim wJ0001_06 As String = MVQTY2T(50)


                    ' Each group below holds one J column for DIV 2 to 7, with no suffix for DIV 2
                    ' and suffixes _02 to _06 for DIV 3 to 7. Within a DIV block, J0011 to J0019
                    ' go to nine consecutive fields starting at 77 + 9×(DIV − 1). DIV 1 starts at
                    ' 77, DIV 4 at 104 and DIV 7 at 131. J0011 itself lands in 77, 86, 95, 104,
                    ' 113, 122 and 131.
                    Dim wJ0011 As String = MVQTY2T(1)
                    Dim wJ0011_02 As String = MVQTY2T(11)
                    Dim wJ0011_03 As String = MVQTY2T(21)
                    Dim wJ0011_04 As String = MVQTY2T(31)
                    Dim wJ0011_05 As String = MVQTY2T(41)
                    Dim wJ0011_06 As String = MVQTY2T(51)

                    ' J0012 is the second field of each block: 78 for DIV 1, then 87, 96, 105,
                    ' 114, 123 and 132.
                    Dim wJ0012 As String = MVQTY2T(2)
                    Dim wJ0012_02 As String = MVQTY2T(12)
                    Dim wJ0012_03 As String = MVQTY2T(22)
                    Dim wJ0012_04 As String = MVQTY2T(32)
                    Dim wJ0012_05 As String = MVQTY2T(42)
                    Dim wJ0012_06 As String = MVQTY2T(52)

                    ' J0013 is the third field of each block: 79 for DIV 1, then 88, 97, 106, 115,
                    ' 124 and 133.
                    Dim wJ0013 As String = MVQTY2T(3)
                    Dim wJ0013_02 As String = MVQTY2T(13)
                    Dim wJ0013_03 As String = MVQTY2T(23)
                    Dim wJ0013_04 As String = MVQTY2T(33)
                    Dim wJ0013_05 As String = MVQTY2T(43)
                    Dim wJ0013_06 As String = MVQTY2T(53)

                    ' J0014 is the fourth field of each block: 80 for DIV 1, then 89, 98, 107,
                    ' 116, 125 and 134.
                    Dim wJ0014 As String = MVQTY2T(4)
                    Dim wJ0014_02 As String = MVQTY2T(14)
                    Dim wJ0014_03 As String = MVQTY2T(24)
                    Dim wJ0014_04 As String = MVQTY2T(34)
                    Dim wJ0014_05 As String = MVQTY2T(44)
                    Dim wJ0014_06 As String = MVQTY2T(54)

                    ' J0015 is the fifth field of each block: 81 for DIV 1, then 90, 99, 108, 117,
                    ' 126 and 135.
                    Dim wJ0015 As String = MVQTY2T(5)
                    Dim wJ0015_02 As String = MVQTY2T(15)
                    Dim wJ0015_03 As String = MVQTY2T(25)
                    Dim wJ0015_04 As String = MVQTY2T(35)
                    Dim wJ0015_05 As String = MVQTY2T(45)
                    Dim wJ0015_06 As String = MVQTY2T(55)

                    ' J0016 is the sixth field of each block: 82 for DIV 1, then 91, 100, 109,
                    ' 118, 127 and 136.
                    Dim wJ0016 As String = MVQTY2T(6)
                    Dim wJ0016_02 As String = MVQTY2T(16)
                    Dim wJ0016_03 As String = MVQTY2T(26)
                    Dim wJ0016_04 As String = MVQTY2T(36)
                    Dim wJ0016_05 As String = MVQTY2T(46)
                    Dim wJ0016_06 As String = MVQTY2T(56)

                    ' J0017 goes to fields 83, 92, 101, 110, 119, 128 and 137, and it is the only
                    ' J column scaled before formatting. Each value is multiplied by 100000, so
                    ' "0.25" becomes 25000 and is written as "0000000025000".
                    Dim wJ0017 As String = MVQTY2T(7)
                    Dim wJ0017_02 As String = MVQTY2T(17)
                    Dim wJ0017_03 As String = MVQTY2T(27)
                    Dim wJ0017_04 As String = MVQTY2T(37)
                    Dim wJ0017_05 As String = MVQTY2T(47)
                    Dim wJ0017_06 As String = MVQTY2T(57)

                    ' J0018 goes to fields 84, 93, 102, 111, 120, 129 and 138. Every amount field
                    ' from 77 to 140 has the same shape: "0" when the value is zero or more and
                    ' "-" otherwise, then the absolute value as 12 zero-filled digits with any
                    ' fraction rounded to a whole number. That is 13 characters for magnitudes
                    ' below 10^12. Example: -4500 gives "-000000004500", and 0 gives
                    ' "0000000000000".
                    Dim wJ0018 As String = MVQTY2T(8)
                    Dim wJ0018_02 As String = MVQTY2T(18)
                    Dim wJ0018_03 As String = MVQTY2T(28)
                    Dim wJ0018_04 As String = MVQTY2T(38)
                    Dim wJ0018_05 As String = MVQTY2T(48)
                    Dim wJ0018_06 As String = MVQTY2T(58)

                    ' J0019 is the last field of each block: 85 for DIV 1, then 94, 103, 112, 121,
                    ' 130 and 139.
                    Dim wJ0019 As String = MVQTY2T(9)
                    Dim wJ0019_02 As String = MVQTY2T(19)
                    Dim wJ0019_03 As String = MVQTY2T(29)
                    Dim wJ0019_04 As String = MVQTY2T(39)
                    Dim wJ0019_05 As String = MVQTY2T(49)
                    Dim wJ0019_06 As String = MVQTY2T(59)

                    ' The record column is added only after both inner lookups have run. A DIV 1
                    ' row still gets its own column when the join or the J0151 lookup returns
                    ' nothing, and its fields then come from the start values of MVQTY2T and
                    ' MVQTY4T.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve keeps every earlier column and adds one. The header fields
                    ' that follow are filled in this order: the two-digit year from NENDO, TCD as
                    ' two digits, HCD as three digits (7 gives "007"), the constant "01", today's
                    ' date as yyMMdd, the insurer's DIV from the master lookup, and 84 spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' ファイル区分
                    JISYFDW(0, OUTCNT) = Date.Parse(odrS("tb1_NENDO")).ToString("yy")

                    ' 道府県番号
                    JISYFDW(1, OUTCNT) = Val(odrS("tb1_TCD")).ToString("00")

                    ' 保険者番号
                    JISYFDW(2, OUTCNT) = Val(odrS("tb1_HCD")).ToString("000")

                    ' 構成比
                    JISYFDW(3, OUTCNT) = "01"

                    'レコードの取り出し
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' This looks up DIV in 保険者マスタ by HCD and TCD. Val turns a result
                    ' without a leading number into 0. Fields 7 to 46, 54 to 76 and 141 to 200 are
                    ' never set by this method and stay Nothing.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & odrS("tb1_HCD") & " and TCD=" & odrS("tb1_TCD"))).ToString("0")

                    '８４バイトダミー
                    JISYFDW(6, OUTCNT) = New String(" ", 84)


                    '-----------------------
                    '　　保険者負担収入金
                    '-----------------------
                    JISYFDW(140, OUTCNT) = If(wJ0151 >= 0, "0" & Abs(Decimal.Parse(wJ0151 * 1.0E+08)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0151 * 1.0E+08)).ToString("000000000000"))


                    '-----------------------
                    '　　生活保護
                    '-----------------------

                    ' 定額
                    JISYFDW(47, OUTCNT) = If(LenB(odrS("tb1_J0001")) < 10, odrS("tb1_J0001") & New String(" ", 10 - LenB(odrS("tb1_J0001"))), odrS("tb1_J0001"))

                    ' 歳出額
                    JISYFDW(77, OUTCNT) = If(odrS("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(odrS("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(odrS("tb1_J0011"))).ToString("000000000000"))

                    ' 歳出額（種別）
                    JISYFDW(78, OUTCNT) = If(odrS("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(odrS("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(odrS("tb1_J0012"))).ToString("000000000000"))

                    ' 現年分
                    JISYFDW(79, OUTCNT) = If(odrS("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(odrS("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(odrS("tb1_J0013"))).ToString("000000000000"))

                    ' 滞納分
                    JISYFDW(80, OUTCNT) = If(odrS("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(odrS("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(odrS("tb1_J0014"))).ToString("000000000000"))

                    ' 歳入額
                    JISYFDW(81, OUTCNT) = If(odrS("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(odrS("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(odrS("tb1_J0015"))).ToString("000000000000"))

                    ' 国庫負担金等所要額　
                    JISYFDW(82, OUTCNT) = If(odrS("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(odrS("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(odrS("tb1_J0016"))).ToString("000000000000"))

                    ' 件数（金額×100000)
                    JISYFDW(83, OUTCNT) = If(odrS("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(odrS("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(odrS("tb1_J0017") * 100000)).ToString("000000000000"))

                    ' 件数（単位　件）
                    JISYFDW(84, OUTCNT) = If(odrS("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(odrS("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(odrS("tb1_J0018"))).ToString("000000000000"))

                    ' 給付額　　　　　
                    JISYFDW(85, OUTCNT) = If(odrS("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(odrS("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(odrS("tb1_J0019"))).ToString("000000000000"))

                    '-----------------------
                    '　　老人保護
                    '-----------------------

                    ' 定額
                    JISYFDW(48, OUTCNT) = If(LenB(wJ0001) < 10, wJ0001 & New String(" ", 10 - LenB(wJ0001)), wJ0001)

                    ' 歳出額
                    JISYFDW(86, OUTCNT) = If(wJ0011 >= 0, "0" & Abs(Decimal.Parse(wJ0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0011)).ToString("000000000000"))

                    ' 歳出額（種別）
                    JISYFDW(87, OUTCNT) = If(wJ0012 >= 0, "0" & Abs(Decimal.Parse(wJ0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0012)).ToString("000000000000"))

                    ' 現年分
                    JISYFDW(88, OUTCNT) = If(wJ0013 >= 0, "0" & Abs(Decimal.Parse(wJ0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0013)).ToString("000000000000"))

                    ' 滞納分
                    JISYFDW(89, OUTCNT) = If(wJ0014 >= 0, "0" & Abs(Decimal.Parse(wJ0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0014)).ToString("000000000000"))

                    ' 歳入額
                    JISYFDW(90, OUTCNT) = If(wJ0015 >= 0, "0" & Abs(Decimal.Parse(wJ0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0015)).ToString("000000000000"))

                    ' 国庫負担金等所要額　
                    JISYFDW(91, OUTCNT) = If(wJ0016 >= 0, "0" & Abs(Decimal.Parse(wJ0016)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0016)).ToString("000000000000"))

                    ' 件数（金額×100000)
                    JISYFDW(92, OUTCNT) = If(wJ0017 >= 0, "0" & Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000"))

                    ' 件数（単位　件）
                    JISYFDW(93, OUTCNT) = If(wJ0018 >= 0, "0" & Abs(Decimal.Parse(wJ0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0018)).ToString("000000000000"))

                    ' 給付額　　　　　
                    JISYFDW(94, OUTCNT) = If(wJ0019 >= 0, "0" & Abs(Decimal.Parse(wJ0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0019)).ToString("000000000000"))

                    '-----------------------
                    '　　薬事給付
                    '-----------------------

                    ' 定額
                    JISYFDW(49, OUTCNT) = If(LenB(wJ0001_02) < 10, wJ0001_02 & New String(" ", 10 - LenB(wJ0001_02)), wJ0001_02)

                    ' 歳出額
                    JISYFDW(95, OUTCNT) = If(wJ0011_02 >= 0, "0" & Abs(Decimal.Parse(wJ0011_02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0011_02)).ToString("000000000000"))

                    ' 歳出額（種別）
                    JISYFDW(96, OUTCNT) = If(wJ0012_02 >= 0, "0" & Abs(Decimal.Parse(wJ0012_02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0012_02)).ToString("000000000000"))

                    ' 現年分
                    JISYFDW(97, OUTCNT) = If(wJ0013_02 >= 0, "0" & Abs(Decimal.Parse(wJ0013_02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0013_02)).ToString("000000000000"))

                    ' 滞納分
                    JISYFDW(98, OUTCNT) = If(wJ0014_02 >= 0, "0" & Abs(Decimal.Parse(wJ0014_02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0014_02)).ToString("000000000000"))

                    ' 歳入額
                    JISYFDW(99, OUTCNT) = If(wJ0015_02 >= 0, "0" & Abs(Decimal.Parse(wJ0015_02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0015_02)).ToString("000000000000"))

                    ' 国庫負担金等所要額　
                    JISYFDW(100, OUTCNT) = If(wJ0016_02 >= 0, "0" & Abs(Decimal.Parse(wJ0016_02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0016_02)).ToString("000000000000"))

                    ' 件数（金額×100000)
                    JISYFDW(101, OUTCNT) = If(wJ0017_02 >= 0, "0" & Abs(Decimal.Parse(wJ0017_02 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0017_02 * 100000)).ToString("000000000000"))
                    ' 件数（単位　件）
                    JISYFDW(102, OUTCNT) = If(wJ0018_02 >= 0, "0" & Abs(Decimal.Parse(wJ0018_02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0018_02)).ToString("000000000000"))

                    ' 給付額　　　　　
                    JISYFDW(103, OUTCNT) = If(wJ0019_02 >= 0, "0" & Abs(Decimal.Parse(wJ0019_02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0019_02)).ToString("000000000000"))


                    '-----------------------
                    '　　幼児育成補助(特別負担を含む)
                    '-----------------------

                    ' 定額
                    JISYFDW(50, OUTCNT) = If(LenB(wJ0001_03) < 10, wJ0001_03 & New String(" ", 10 - LenB(wJ0001_03)), wJ0001_03)

                    ' 歳出額
                    JISYFDW(104, OUTCNT) = If(wJ0011_03 >= 0, "0" & Abs(Decimal.Parse(wJ0011_03)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0011_03)).ToString("000000000000"))

                    ' 歳出額（種別）
                    JISYFDW(105, OUTCNT) = If(wJ0012_03 >= 0, "0" & Abs(Decimal.Parse(wJ0012_03)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0012_03)).ToString("000000000000"))

                    ' 現年分
                    JISYFDW(106, OUTCNT) = If(wJ0013_03 >= 0, "0" & Abs(Decimal.Parse(wJ0013_03)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0013_03)).ToString("000000000000"))

                    ' 滞納分
                    JISYFDW(107, OUTCNT) = If(wJ0014_03 >= 0, "0" & Abs(Decimal.Parse(wJ0014_03)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0014_03)).ToString("000000000000"))

                    ' 歳入額
                    JISYFDW(108, OUTCNT) = If(wJ0015_03 >= 0, "0" & Abs(Decimal.Parse(wJ0015_03)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0015_03)).ToString("000000000000"))

                    ' 国庫負担金等所要額　
                    JISYFDW(109, OUTCNT) = If(wJ0016_03 >= 0, "0" & Abs(Decimal.Parse(wJ0016_03)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0016_03)).ToString("000000000000"))

                    ' 件数（金額×100000)
                    JISYFDW(110, OUTCNT) = If(wJ0017_03 >= 0, "0" & Abs(Decimal.Parse(wJ0017_03 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0017_03 * 100000)).ToString("000000000000"))
                    ' 件数（単位　件）
                    JISYFDW(111, OUTCNT) = If(wJ0018_03 >= 0, "0" & Abs(Decimal.Parse(wJ0018_03)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0018_03)).ToString("000000000000"))

                    ' 給付額　　　　　
                    JISYFDW(112, OUTCNT) = If(wJ0019_03 >= 0, "0" & Abs(Decimal.Parse(wJ0019_03)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0019_03)).ToString("000000000000"))

                    '-----------------------
                    '　　結核児童育成補助
                    '-----------------------

                    ' 定額
                    JISYFDW(51, OUTCNT) = If(LenB(wJ0001_04) < 10, wJ0001_04 & New String(" ", 10 - LenB(wJ0001_04)), wJ0001_04)

                    ' 歳出額
                    JISYFDW(113, OUTCNT) = If(wJ0011_04 >= 0, "0" & Abs(Decimal.Parse(wJ0011_04)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0011_04)).ToString("000000000000"))

                    ' 歳出額（種別）
                    JISYFDW(114, OUTCNT) = If(wJ0012_04 >= 0, "0" & Abs(Decimal.Parse(wJ0012_04)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0012_04)).ToString("000000000000"))

                    ' 現年分
                    JISYFDW(115, OUTCNT) = If(wJ0013_04 >= 0, "0" & Abs(Decimal.Parse(wJ0013_04)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0013_04)).ToString("000000000000"))

                    ' 滞納分
                    JISYFDW(116, OUTCNT) = If(wJ0014_04 >= 0, "0" & Abs(Decimal.Parse(wJ0014_04)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0014_04)).ToString("000000000000"))

                    ' 歳入額
                    JISYFDW(117, OUTCNT) = If(wJ0015_04 >= 0, "0" & Abs(Decimal.Parse(wJ0015_04)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0015_04)).ToString("000000000000"))

                    ' 国庫負担金等所要額　
                    JISYFDW(118, OUTCNT) = If(wJ0016_04 >= 0, "0" & Abs(Decimal.Parse(wJ0016_04)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0016_04)).ToString("000000000000"))

                    ' 件数（金額×100000)
                    JISYFDW(119, OUTCNT) = If(wJ0017_04 >= 0, "0" & Abs(Decimal.Parse(wJ0017_04 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0017_04 * 100000)).ToString("000000000000"))
                    ' 件数（単位　件）
                    JISYFDW(120, OUTCNT) = If(wJ0018_04 >= 0, "0" & Abs(Decimal.Parse(wJ0018_04)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0018_04)).ToString("000000000000"))

                    ' 給付額　　　　　
                    JISYFDW(121, OUTCNT) = If(wJ0019_04 >= 0, "0" & Abs(Decimal.Parse(wJ0019_04)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0019_04)).ToString("000000000000"))

                    '-----------------------
                    '　　特別対策補助(措置事務費を含む)
                    '-----------------------

                    ' 定額
                    JISYFDW(52, OUTCNT) = If(LenB(wJ0001_05) < 10, wJ0001_05 & New String(" ", 10 - LenB(wJ0001_05)), wJ0001_05)

                    ' 歳出額
                    JISYFDW(122, OUTCNT) = If(wJ0011_05 >= 0, "0" & Abs(Decimal.Parse(wJ0011_05)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0011_05)).ToString("000000000000"))

                    ' 歳出額（種別）
                    JISYFDW(123, OUTCNT) = If(wJ0012_05 >= 0, "0" & Abs(Decimal.Parse(wJ0012_05)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0012_05)).ToString("000000000000"))

                    ' 現年分
                    JISYFDW(124, OUTCNT) = If(wJ0013_05 >= 0, "0" & Abs(Decimal.Parse(wJ0013_05)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0013_05)).ToString("000000000000"))

                    ' 滞納分
                    JISYFDW(125, OUTCNT) = If(wJ0014_05 >= 0, "0" & Abs(Decimal.Parse(wJ0014_05)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0014_05)).ToString("000000000000"))

                    ' 歳入額
                    JISYFDW(126, OUTCNT) = If(wJ0015_05 >= 0, "0" & Abs(Decimal.Parse(wJ0015_05)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0015_05)).ToString("000000000000"))

                    ' 国庫負担金等所要額　
                    JISYFDW(127, OUTCNT) = If(wJ0016_05 >= 0, "0" & Abs(Decimal.Parse(wJ0016_05)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0016_05)).ToString("000000000000"))

                    ' 件数（金額×100000)
                    JISYFDW(128, OUTCNT) = If(wJ0017_05 >= 0, "0" & Abs(Decimal.Parse(wJ0017_05 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0017_05 * 100000)).ToString("000000000000"))

                    ' 件数（単位　件）
                    JISYFDW(129, OUTCNT) = If(wJ0018_05 >= 0, "0" & Abs(Decimal.Parse(wJ0018_05)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0018_05)).ToString("000000000000"))

                    ' 給付額　　　　　
                    JISYFDW(130, OUTCNT) = If(wJ0019_05 >= 0, "0" & Abs(Decimal.Parse(wJ0019_05)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0019_05)).ToString("000000000000"))

                    '-----------------------
                    '　　救護施設入退所者医療給付費特別措置
                    '-----------------------

                    ' 定額
                    JISYFDW(53, OUTCNT) = If(LenB(wJ0001_06) < 10, wJ0001_06 & New String(" ", 10 - LenB(wJ0001_06)), wJ0001_06)

                    ' 歳出額
                    JISYFDW(131, OUTCNT) = If(wJ0011_06 >= 0, "0" & Abs(Decimal.Parse(wJ0011_06)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0011_06)).ToString("000000000000"))

                    ' 歳出額（種別）
                    JISYFDW(132, OUTCNT) = If(wJ0012_06 >= 0, "0" & Abs(Decimal.Parse(wJ0012_06)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0012_06)).ToString("000000000000"))

                    ' 現年分
                    JISYFDW(133, OUTCNT) = If(wJ0013_06 >= 0, "0" & Abs(Decimal.Parse(wJ0013_06)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0013_06)).ToString("000000000000"))

                    ' 滞納分
                    JISYFDW(134, OUTCNT) = If(wJ0014_06 >= 0, "0" & Abs(Decimal.Parse(wJ0014_06)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0014_06)).ToString("000000000000"))

                    ' 歳入額
                    JISYFDW(135, OUTCNT) = If(wJ0015_06 >= 0, "0" & Abs(Decimal.Parse(wJ0015_06)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0015_06)).ToString("000000000000"))

                    ' 国庫負担金等所要額　
                    JISYFDW(136, OUTCNT) = If(wJ0016_06 >= 0, "0" & Abs(Decimal.Parse(wJ0016_06)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0016_06)).ToString("000000000000"))

                    ' 件数（金額×100000)
                    JISYFDW(137, OUTCNT) = If(wJ0017_06 >= 0, "0" & Abs(Decimal.Parse(wJ0017_06 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0017_06 * 100000)).ToString("000000000000"))

                    ' 件数（単位　件）
                    JISYFDW(138, OUTCNT) = If(wJ0018_06 >= 0, "0" & Abs(Decimal.Parse(wJ0018_06)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0018_06)).ToString("000000000000"))

                    ' 給付額　　　　　
                    JISYFDW(139, OUTCNT) = If(wJ0019_06 >= 0, "0" & Abs(Decimal.Parse(wJ0019_06)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0019_06)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as InnerException. Nothing is rolled back, so JISYFDW and OUTCNT keep whatever
            ' records were written before the error.
            Throw New Exception("DJOY07036F01 " & ex.Message, ex)
        Finally
            ' Runs on success and on error. odrT may still hold the J0151 reader from the last
            ' row, or be Nothing if no outer row was read.
            If odrT IsNot Nothing Then odrT.Dispose()
            ' odrS is Nothing here only when ExecuteSql2 failed before returning the first reader.
            If odrS IsNot Nothing Then
                odrS.Dispose()
            End If
        End Try

        ' 処理正常終了
        DJOY07036F01 = True

    End Function

End Class
