' Builds fixed-width output fields for a prefecture's insurers across a range of fiscal years. For
' each year and insurer it reads one summary row (DIV 1) from JISY09F21A, the six detail rows (DIV
' 2 to 7) from the same table, and one row from JISY09F22A. DJOY08022F01 reads the summary rows in
' an outer reader and, for each one, runs the two follow-up queries on the same NENDO, TCD and
' HCD. It collects their amounts into string arrays that default to "0" and writes the result as
' one column of the shared JISYFDW array, indexed by the shared OUTCNT. Amounts are written as a
' sign character plus at least twelve zero-padded digits, and count fields as space-padded text.
' Callers read JISYFDW and OUTCNT after a True result; any failure is rethrown with the function
' name prefixed.
Option Explicit On
Imports System
Imports System.Math
Imports System.Data.Odbc
Imports jjClass
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Fills JISYFDW columns 0 to OUTCNT, one per summary row whose NENDO lies between g開始年度 and
    ''' g終了年度 in prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, narrowed to one insurer when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is not empty.
    ''' The year bounds go into the SQL as quoted text, while the prefecture and insurer numbers
    ''' pass through Val, so a non-numeric value becomes 0 in the filter. Returns True once every
    ''' summary row has been written, including when there are none.
    ''' </summary>
    Public Function DJOY08022F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the summary rows. It stays open for the whole loop while dc3 runs the
        ' per-row queries, and both are disposed in Finally.
        Dim dc As OdbcDataReader = Nothing
        ' Reader reused for every follow-up query. Each new query disposes the previous one first,
        ' so besides dc at most one follow-up reader is open at a time.
        Dim dc3 As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strWHERE As String = ""


        ' -1 means no record has been written yet. Each summary row raises it by one before its
        ' fields are written, so after the loop it holds the last filled column index, and it
        ' stays -1 when nothing matched.
        OUTCNT = -1

        ' Fields are the first dimension (0 to 200) and records the second, because ReDim Preserve
        ' can only resize the last dimension. Starting with one empty column lets the first record
        ' use column 0 without growing the array.
        ReDim JISYFDW(200, 0)

        ' Summary query: the key columns plus the ten amounts J0001 and J0011 to J0019, which
        ' later become field 47 and fields 77 to 85 of each record.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"

        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "

        '１－７　報告 J0001=総事業費（千円）、J0011=国庫支出金（千円）、J0012=都道府県支出金（千円）、J0013=地方債（千円）、J0014=その他の収入（千円）、J0015=一般被保険者等納付金（千円）、J0016=退職被保険者等納付金（千円）、J0017=被保険者数（人）、J0018=所得総額（千円）、J0019=推定納税義務者数（人）
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"


        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "

        ' Only DIV 1 rows of this table are read in the outer query; rows DIV 2 to 7 with the same
        ' key are fetched per summary row by the detail query inside the loop.
        strSQL = strSQL & " from JISY09F21A As tb1 "

        ' An empty insurer number selects every insurer of the prefecture. Both branches otherwise
        ' use the same filters: the year range, DIV 1, an existing 保険者マスタ entry for the same TCD
        ' and HCD, J_FPD = 1 in 報告マスタ, and HCD outside 901 to 914. Under SQL rules, a missing
        ' 報告マスタ row makes the subquery NULL and drops the row. Single quotes in the year strings
        ' are doubled before they go inside the quoted literals.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                        & "   and" _
                        & "   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                        & "  and" _
                        & "   tb1.DIV=1" _
                        & " and " _
                        & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and " _
                        & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                        & " and " _
                        & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the other branch, plus tb1.HCD equal to Val of the insurer number.
            ' For example "012" becomes 12 and is compared as a number, not as text.
            strSQL = strSQL & " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                        & "   and" _
                        & "   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                        & "   and" _
                        & "   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                        & "   and" _
                        & "   tb1.DIV=1" _
                        & " and " _
                        & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and " _
                        & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                        & " and " _
                        & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The success path overwrites this at EndHandler. The Catch block rethrows rather than
        ' returning, so a failed run ends in an exception, not in this False value.
        DJOY08022F01 = False

        Try
            ' dbj.ExecuteSql2 is handed the built SQL text and its result is used as an open
            ' OdbcDataReader; anything it throws is wrapped by the Catch below.
            dc = dbj.ExecuteSql2(strSQL)

            ' With no rows the loop is skipped, OUTCNT stays -1, and JISYFDW keeps its single
            ' empty column, yet the function still returns True.
            If dc.HasRows = True Then

                ' One pass per summary row, in the order the database returns them. Each pass
                ' issues two more queries, so a run makes one plus twice the number of summary
                ' rows round trips.
                Do Until dc.Read = False

                    ' The year is held as a Date so that it can be written back into both
                    ' follow-up queries in the yyyy/MM/dd shape. In a .NET custom format the "/"
                    ' is replaced by the current culture's date separator.
                    Dim c年度 As Date = dc("tb1_NENDO")

                    '２－３医療に係る後期高齢者支援金等（予算）
                    strWHERE = ""
                    ' Selects the ten amount columns from each of six aliases t1 to t6. The column
                    ' aliases t1_J0001 to t6_J0019 are the names the reads below use, so changing
                    ' one alias needs the matching read changed too.
                    strWHERE = strWHERE _
                 & "SELECT t1.J0001 As t1_J0001" &
                   ",t1.J0011 As t1_J0011" &
                   ",t1.J0012 As t1_J0012" &
                   ",t1.J0013 As t1_J0013" &
                   ",t1.J0014 As t1_J0014" &
                   ",t1.J0015 As t1_J0015" &
                   ",t1.J0016 As t1_J0016" &
                   ",t1.J0017 As t1_J0017" &
                   ",t1.J0018 As t1_J0018" &
                   ",t1.J0019 As t1_J0019" &
                   ",t2.J0001 As t2_J0001" &
                   ",t2.J0011 As t2_J0011" &
                   ",t2.J0012 As t2_J0012" &
                   ",t2.J0013 As t2_J0013" &
                   ",t2.J0014 As t2_J0014" &
                   ",t2.J0015 As t2_J0015" &
                   ",t2.J0016 As t2_J0016" &
                   ",t2.J0017 As t2_J0017" &
                   ",t2.J0018 As t2_J0018" &
                   ",t2.J0019 As t2_J0019" &
                   ",t3.J0001 As t3_J0001" &
                   ",t3.J0011 As t3_J0011" &
                   ",t3.J0012 As t3_J0012" &
                   ",t3.J0013 As t3_J0013" &
                   ",t3.J0014 As t3_J0014" &
                   ",t3.J0015 As t3_J0015" &
                   ",t3.J0016 As t3_J0016" &
                   ",t3.J0017 As t3_J0017" &
                   ",t3.J0018 As t3_J0018" &
                   ",t3.J0019 As t3_J0019" &
                   ",t4.J0001 As t4_J0001" &
                   ",t4.J0011 As t4_J0011" &
                   ",t4.J0012 As t4_J0012" &
                   ",t4.J0013 As t4_J0013" &
                   ",t4.J0014 As t4_J0014" &
                   ",t4.J0015 As t4_J0015" &
                   ",t4.J0016 As t4_J0016" &
                   ",t4.J0017 As t4_J0017" &
                   ",t4.J0018 As t4_J0018" &
                   ",t4.J0019 As t4_J0019" &
                   ",t5.J0001 As t5_J0001" &
                   ",t5.J0011 As t5_J0011" &
                   ",t5.J0012 As t5_J0012" &
                   ",t5.J0013 As t5_J0013" &
                   ",t5.J0014 As t5_J0014" &
                   ",t5.J0015 As t5_J0015" &
                   ",t5.J0016 As t5_J0016" &
                   ",t5.J0017 As t5_J0017" &
                   ",t5.J0018 As t5_J0018" &
                   ",t5.J0019 As t5_J0019" &
                   ",t6.J0001 As t6_J0001" &
                   ",t6.J0011 As t6_J0011" &
                   ",t6.J0012 As t6_J0012" &
                   ",t6.J0013 As t6_J0013" &
                   ",t6.J0014 As t6_J0014" &
                   ",t6.J0015 As t6_J0015" &
                   ",t6.J0016 As t6_J0016" &
                   ",t6.J0017 As t6_J0017" &
                   ",t6.J0018 As t6_J0018" &
                   ",t6.J0019 As t6_J0019"
                    ' Six copies of the same table, one per DIV value, joined row to row by the
                    ' WHERE clause that follows.
                    strWHERE = strWHERE _
                     & " FROM JISY09F21A As t1,JISY09F21A As t2,JISY09F21A As t3,JISY09F21A As t4,JISY09F21A As t5,JISY09F21A As t6"

                    ' Every copy must share t1's NENDO, TCD and HCD, and t1 is pinned to the
                    ' current summary row's year, prefecture and insurer. TCD and HCD are
                    ' concatenated from the outer reader's values without quotes.
                    strWHERE = strWHERE _
                     & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                     & " AND " _
                     & "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                     & " AND " _
                     & "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                     & " AND " _
                     & "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                     & " AND " _
                     & "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                     & " AND " _
                     & " t1.NENDO='" & c年度.ToString("yyyy/MM/dd") & "'" _
                     & " AND " _
                     & "t1.TCD=" & dc("tb1_TCD") _
                     & " AND " _
                     & "t1.HCD=" & dc("tb1_HCD")

                    'DIV=該当ページ、1=該当ページ、2=前期内訳/医療、3=前期内訳/支援・納付、4=後期内訳/医療、5=後期内訳/支援・納付、
                    '6=出産一時金の創設に伴う負担の増のおもな内容／高額療養費・高額介護合算療養費、

                    '該当ページ(I法人単位)はJOY01、

                    strWHERE = strWHERE & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' t1 to t6 are DIV 2 to 7 (written as 01+1 to 06+1), while the outer summary
                    ' row is DIV 1. The six copies are inner-joined, so a year and insurer missing
                    ' any one of these DIV rows yields no detail row, and every amount slot keeps
                    ' "0".
                    If dc3 IsNot Nothing Then dc3.Dispose()
                    ' Only the first row of this joined result is used, and all 60 amounts come
                    ' from that single row.
                    dc3 = dbj.ExecuteSql2(strWHERE)

                    ' Slot layout: index = block × 10 + column position. Blocks 0 to 5 are t1 to
                    ' t6, and positions follow J0001, then J0011 to J0019. For example t3_J0014 is
                    ' block 2, position 4, so it lands in データ(24). Slot 60 is never filled, and a
                    ' NULL amount leaves its slot at "0".
                    Dim データ(60) As String
                    ' Positions that are multiples of 10 are skipped, so the six J0001 slots (0,
                    ' 10, 20, 30, 40, 50) start as Nothing and the other 54 start as "0". Those
                    ' J0001 slots feed only the space-padded count fields 48 to 53, never the
                    ' signed number format.
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then データ(k0) = "0"
                    Next

                    ' Nothing is read when the detail query is empty, and every amount slot keeps
                    ' "0".
                    If dc3.HasRows = True AndAlso dc3.Read() Then
                        ' Only the first joined row is read; any further rows are ignored. Each
                        ' non-NULL value is stored in its slot as the String that assignment
                        ' converts it to, and a NULL leaves the slot's starting value.
                        If IsDBNull(dc3("t1_J0001")) = False Then
                            データ(0) = dc3("t1_J0001")
                        End If
                        If IsDBNull(dc3("t1_J0011")) = False Then
                            データ(1) = dc3("t1_J0011")
                        End If
                        If IsDBNull(dc3("t1_J0012")) = False Then
                            データ(2) = dc3("t1_J0012")
                        End If
                        If IsDBNull(dc3("t1_J0013")) = False Then
                            データ(3) = dc3("t1_J0013")
                        End If
                        If IsDBNull(dc3("t1_J0014")) = False Then
                            データ(4) = dc3("t1_J0014")
                        End If
                        If IsDBNull(dc3("t1_J0015")) = False Then
                            データ(5) = dc3("t1_J0015")
                        End If
                        If IsDBNull(dc3("t1_J0016")) = False Then
                            データ(6) = dc3("t1_J0016")
                        End If
                        If IsDBNull(dc3("t1_J0017")) = False Then
                            データ(7) = dc3("t1_J0017")
                        End If
                        If IsDBNull(dc3("t1_J0018")) = False Then
                            データ(8) = dc3("t1_J0018")
                        End If
                        If IsDBNull(dc3("t1_J0019")) = False Then
                            データ(9) = dc3("t1_J0019")
                        End If

                        ' Block 1 is t2, DIV 3, and fills slots 10 to 19 in the same column order
                        ' as block 0.
                        If IsDBNull(dc3("t2_J0001")) = False Then
                            データ(10) = dc3("t2_J0001")
                        End If
                        If IsDBNull(dc3("t2_J0011")) = False Then
                            データ(11) = dc3("t2_J0011")
                        End If
                        If IsDBNull(dc3("t2_J0012")) = False Then
                            データ(12) = dc3("t2_J0012")
                        End If
                        If IsDBNull(dc3("t2_J0013")) = False Then
                            データ(13) = dc3("t2_J0013")
                        End If
                        If IsDBNull(dc3("t2_J0014")) = False Then
                            データ(14) = dc3("t2_J0014")
                        End If
                        If IsDBNull(dc3("t2_J0015")) = False Then
                            データ(15) = dc3("t2_J0015")
                        End If
                        If IsDBNull(dc3("t2_J0016")) = False Then
                            データ(16) = dc3("t2_J0016")
                        End If
                        If IsDBNull(dc3("t2_J0017")) = False Then
                            データ(17) = dc3("t2_J0017")
                        End If
                        If IsDBNull(dc3("t2_J0018")) = False Then
                            データ(18) = dc3("t2_J0018")
                        End If
                        If IsDBNull(dc3("t2_J0019")) = False Then
                            データ(19) = dc3("t2_J0019")
                        End If

                        ' Block 2 is t3, DIV 4, and fills slots 20 to 29.
                        If IsDBNull(dc3("t3_J0001")) = False Then
                            データ(20) = dc3("t3_J0001")
                        End If
                        If IsDBNull(dc3("t3_J0011")) = False Then
                            データ(21) = dc3("t3_J0011")
                        End If
                        If IsDBNull(dc3("t3_J0012")) = False Then
                            データ(22) = dc3("t3_J0012")
                        End If
                        If IsDBNull(dc3("t3_J0013")) = False Then
                            データ(23) = dc3("t3_J0013")
                        End If
                        If IsDBNull(dc3("t3_J0014")) = False Then
                            データ(24) = dc3("t3_J0014")
                        End If
                        If IsDBNull(dc3("t3_J0015")) = False Then
                            データ(25) = dc3("t3_J0015")
                        End If
                        If IsDBNull(dc3("t3_J0016")) = False Then
                            データ(26) = dc3("t3_J0016")
                        End If
                        If IsDBNull(dc3("t3_J0017")) = False Then
                            データ(27) = dc3("t3_J0017")
                        End If
                        If IsDBNull(dc3("t3_J0018")) = False Then
                            データ(28) = dc3("t3_J0018")
                        End If
                        If IsDBNull(dc3("t3_J0019")) = False Then
                            データ(29) = dc3("t3_J0019")
                        End If

                        ' Block 3 is t4, DIV 5, and fills slots 30 to 39.
                        If IsDBNull(dc3("t4_J0001")) = False Then
                            データ(30) = dc3("t4_J0001")
                        End If
                        If IsDBNull(dc3("t4_J0011")) = False Then
                            データ(31) = dc3("t4_J0011")
                        End If
                        If IsDBNull(dc3("t4_J0012")) = False Then
                            データ(32) = dc3("t4_J0012")
                        End If
                        If IsDBNull(dc3("t4_J0013")) = False Then
                            データ(33) = dc3("t4_J0013")
                        End If
                        If IsDBNull(dc3("t4_J0014")) = False Then
                            データ(34) = dc3("t4_J0014")
                        End If
                        If IsDBNull(dc3("t4_J0015")) = False Then
                            データ(35) = dc3("t4_J0015")
                        End If
                        If IsDBNull(dc3("t4_J0016")) = False Then
                            データ(36) = dc3("t4_J0016")
                        End If
                        If IsDBNull(dc3("t4_J0017")) = False Then
                            データ(37) = dc3("t4_J0017")
                        End If
                        If IsDBNull(dc3("t4_J0018")) = False Then
                            データ(38) = dc3("t4_J0018")
                        End If
                        If IsDBNull(dc3("t4_J0019")) = False Then
                            データ(39) = dc3("t4_J0019")
                        End If

                        ' Block 4 is t5, DIV 6, and fills slots 40 to 49.
                        If IsDBNull(dc3("t5_J0001")) = False Then
                            データ(40) = dc3("t5_J0001")
                        End If
                        If IsDBNull(dc3("t5_J0011")) = False Then
                            データ(41) = dc3("t5_J0011")
                        End If
                        If IsDBNull(dc3("t5_J0012")) = False Then
                            データ(42) = dc3("t5_J0012")
                        End If
                        If IsDBNull(dc3("t5_J0013")) = False Then
                            データ(43) = dc3("t5_J0013")
                        End If
                        If IsDBNull(dc3("t5_J0014")) = False Then
                            データ(44) = dc3("t5_J0014")
                        End If
                        If IsDBNull(dc3("t5_J0015")) = False Then
                            データ(45) = dc3("t5_J0015")
                        End If
                        If IsDBNull(dc3("t5_J0016")) = False Then
                            データ(46) = dc3("t5_J0016")
                        End If
                        If IsDBNull(dc3("t5_J0017")) = False Then
                            データ(47) = dc3("t5_J0017")
                        End If
                        If IsDBNull(dc3("t5_J0018")) = False Then
                            データ(48) = dc3("t5_J0018")
                        End If
                        If IsDBNull(dc3("t5_J0019")) = False Then
                            データ(49) = dc3("t5_J0019")
                        End If


                        ' Block 5 is t6, DIV 7, and fills slots 50 to 59, the last slots the loop
                        ' above set to "0".
                        If IsDBNull(dc3("t6_J0001")) = False Then
                            データ(50) = dc3("t6_J0001")
                        End If
                        If IsDBNull(dc3("t6_J0011")) = False Then
                            データ(51) = dc3("t6_J0011")
                        End If
                        If IsDBNull(dc3("t6_J0012")) = False Then
                            データ(52) = dc3("t6_J0012")
                        End If
                        If IsDBNull(dc3("t6_J0013")) = False Then
                            データ(53) = dc3("t6_J0013")
                        End If
                        If IsDBNull(dc3("t6_J0014")) = False Then
                            データ(54) = dc3("t6_J0014")
                        End If
                        If IsDBNull(dc3("t6_J0015")) = False Then
                            データ(55) = dc3("t6_J0015")
                        End If
                        If IsDBNull(dc3("t6_J0016")) = False Then
                            データ(56) = dc3("t6_J0016")
                        End If
                        If IsDBNull(dc3("t6_J0017")) = False Then
                            データ(57) = dc3("t6_J0017")
                        End If
                        If IsDBNull(dc3("t6_J0018")) = False Then
                            データ(58) = dc3("t6_J0018")
                        End If
                        If IsDBNull(dc3("t6_J0019")) = False Then
                            データ(59) = dc3("t6_J0019")
                        End If

                    End If

                    '２－３－２保険料(税）で賄われるこれらの額の予測
                    strWHERE = ""
                    ' Second follow-up query: the single amount J0151 for this summary row's year,
                    ' prefecture and insurer. It becomes field 140 after scaling by 100000000.
                    strWHERE = strWHERE _
                     & "SELECT t1.J0151 As t1_J0151"
                    strWHERE = strWHERE _
                     & " FROM JISY09F22A As t1"

                    strWHERE = strWHERE _
                     & " WHERE " _
                     & " t1.NENDO='" & c年度.ToString("yyyy/MM/dd") & "'" _
                     & " AND " _
                     & "t1.TCD=" & dc("tb1_TCD") _
                     & " AND " _
                     & "t1.HCD=" & dc("tb1_HCD")

                    ' JISY09F22A is looked up on the same year, prefecture and insurer, with no
                    ' DIV filter. When there is no row or J0151 is NULL, 合計 keeps its start
                    ' value "0", so field 140 becomes "0000000000000".
                    If dc3 IsNot Nothing Then dc3.Dispose()
                    dc3 = dbj.ExecuteSql2(strWHERE)

                    ' Declared with two slots, but only index 0 is used. It starts at "0" so that
                    ' a missing row or a NULL still formats as zero in field 140.
                    Dim データII(1) As String
                    データII(0) = "0"
                    ' As with the detail query, only the first row is taken, and the reader is
                    ' left for the next pass or for Finally to dispose.
                    If dc3.HasRows = True AndAlso dc3.Read() Then
                        If IsDBNull(dc3("t1_J0151")) = False Then
                            データII(0) = dc3("t1_J0151")
                        End If

                    End If

                    '被保険者数を出力
                    Dim 合計 As String = データII(0)   '被保険者数計（加入者数）

                    ' Gives each slot a row name. Position 0 of block b goes to field 48 + b.
                    ' Positions 1 to 9 go to field 86 + 9 × b + (p - 1), so the groups start at
                    ' 86, 95, 104, 113, 122 and 131. For example slot 24 (block 2, position 4,
                    ' J0014) lands in field 107, and slot 51 (block 5, position 1) lands in field
                    ' 131.
                    Dim 被保険者数計被用者保険 As String = データ(0)
                    Dim 被保険者数前期被用者保険 As String = データ(10)
                    Dim 被保険者数後期被用者保険 As String = データ(20)
                    Dim 被保険者数退職者後期高齢者 As String = データ(30)
                    Dim 被保険者数一般未就学者等 As String = データ(40)
                    Dim 被保険者数退職者一般 As String = データ(50)
                    Dim 後期高齢者の数被用者 As String = データ(1)
                    Dim 後期高齢者の数前期被用者 As String = データ(11)
                    Dim 後期高齢者の数後期被用者 As String = データ(21)
                    Dim 後期高齢者の数退職者後期高齢者 As String = データ(31)
                    Dim 後期高齢者の数一般未就学者等 As String = データ(41)
                    Dim 後期高齢者の数退職未就学者等 As String = データ(51)
                    Dim 診療報酬等の額被用者保険者等保険診療分 As String = データ(2)
                    Dim 診療報酬等の額前期被用者保険者等保険診療分 As String = データ(12)
                    Dim 診療報酬等の額後期被用者保険者等保険診療分 As String = データ(22)
                    Dim 診療報酬等の額退職者後期高齢者医療制度加入者分 As String = データ(32)
                    Dim 診療報酬等の額一般未就学者等診療分 As String = データ(42)
                    Dim 診療報酬等の額退職未就学者等診療分 As String = データ(52)
                    Dim 一部負担金被用者保険者等保険診療分 As String = データ(3)
                    Dim 一部負担金前期被用者保険者等保険診療分 As String = データ(13)
                    Dim 一部負担金後期被用者保険者等保険診療分 As String = データ(23)
                    Dim 一部負担金退職者後期高齢者医療制度加入者分 As String = データ(33)
                    Dim 一部負担金一般未就学者等診療分 As String = データ(43)
                    Dim 一部負担金退職未就学者等診療分 As String = データ(53)
                    Dim 入院時食事療養費被用者保険者等保険診療分 As String = データ(4)
                    Dim 入院時食事療養費前期被用者保険者等保険診療分 As String = データ(14)
                    Dim 入院時食事療養費後期被用者保険者等保険診療分 As String = データ(24)
                    Dim 入院時食事療養費退職者後期高齢者医療制度加入者分 As String = データ(34)
                    Dim 入院時食事療養費一般未就学者等診療分 As String = データ(44)
                    Dim 入院時食事療養費退職未就学者等診療分 As String = データ(54)
                    Dim 入院時生活療養費被用者保険者等保険診療分 As String = データ(5)
                    Dim 入院時生活療養費前期被用者保険者等保険診療分 As String = データ(15)
                    Dim 入院時生活療養費後期被用者保険者等保険診療分 As String = データ(25)
                    Dim 入院時生活療養費退職者後期高齢者医療制度加入者分 As String = データ(35)
                    Dim 入院時生活療養費一般未就学者等診療分 As String = データ(45)
                    Dim 入院時生活療養費退職未就学者等診療分 As String = データ(55)
                    Dim 保険外併用の額被用者保険者等保険診療分 As String = データ(6)
                    Dim 保険外併用の額前期被用者保険者等保険診療分 As String = データ(16)
                    Dim 保険外併用の額後期被用者保険者等保険診療分 As String = データ(26)
                    Dim 保険外併用の額退職者後期高齢者医療制度加入者分 As String = データ(36)
                    Dim 保険外併用の額一般未就学者等診療分 As String = データ(46)
                    Dim 保険外併用の額退職未就学者等診療分 As String = データ(56)
                    Dim 医療費保健給付の額被用者保険者等保険診療分 As String = データ(7)
                    Dim 医療費保健給付の額前期被用者保険者等保険診療分 As String = データ(17)
                    Dim 医療費保健給付の額後期被用者保険者等保険診療分 As String = データ(27)
                    Dim 医療費保健給付の額退職者後期高齢者医療制度加入者分 As String = データ(37)
                    Dim 医療費保健給付の額一般未就学者等診療分 As String = データ(47)
                    Dim 医療費保健給付の額退職未就学者等診療分 As String = データ(57)
                    Dim 高額療養費被用者保険者等保険診療分 As String = データ(8)
                    Dim 高額療養費前期被用者保険者等保険診療分 As String = データ(18)
                    Dim 高額療養費後期被用者保険者等保険診療分 As String = データ(28)
                    Dim 高額療養費退職者後期高齢者医療制度加入者分 As String = データ(38)
                    Dim 高額療養費一般未就学者等診療分 As String = データ(48)
                    Dim 高額療養費退職未就学者等診療分 As String = データ(58)
                    Dim 出産一時金の創設に伴う負担の増被用者保険者等保険診療分 As String = データ(9)
                    Dim 出産一時金の創設に伴う負担の増前期被用者保険者等保険診療分 As String = データ(19)
                    Dim 出産一時金の創設に伴う負担の増後期被用者保険者等保険診療分 As String = データ(29)
                    Dim 出産一時金の創設に伴う負担の増退職者後期高齢者医療制度加入者分 As String = データ(39)
                    Dim 出産一時金の創設に伴う負担の増一般未就学者等診療分 As String = データ(49)
                    Dim 出産一時金の創設に伴う負担の増退職未就学者等診療分 As String = データ(59)

                    ' Adds one column per summary row, and Preserve keeps all earlier columns. The
                    ' first row makes OUTCNT 0, which the initial ReDim already covers, so the
                    ' array first really grows on the second row.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The last two digits of the NENDO year.
                    JISYFDW(0, OUTCNT) = Date.Parse(dc("tb1_NENDO")).ToString("yy")    '年度
                    ' Val followed by the "00" format pads the prefecture number to two digits, so
                    ' 7 becomes "07". The insurer number on the next line is padded to three
                    ' digits, so 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(dc("tb1_TCD")).ToString("00")      '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(dc("tb1_HCD")).ToString("000")     '保険者番号
                    JISYFDW(3, OUTCNT) = "01"                                   '戸籍
                    ' Today's date as yyMMdd, so writing the same data on different days changes
                    ' this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")          '戸籍編集年月日
                    ' Looks up the DIV of the insurer's 保険者マスタ row through Refer2 and writes Val
                    ' of it with the "0" format. A non-numeric result gives "0", and a value of 10
                    ' or more prints with more than one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dc("tb1_HCD") & " and TCD=" & dc("tb1_TCD"))).ToString("0")            '日
                    ' Field 6 is 84 spaces of filler.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)    '終了
                    '２－３　総括表（単位は全て円）
                    '被用者保険等の被保険者等の計は総括表の月平均、その内訳は１－２の被用者保険の月平均被保険者数の集計値
                    '後期高齢者の数は総括表の月平均、その内訳は月平均の線。前期内訳表の被保険者数を集計。
                    ''その他はすべて年度で集計。
                    '３ 前期被用者保険者等の総数 (加入者数)，TOTAL（被保険者等の計）				
                    JISYFDW(140, OUTCNT) = If(合計 >= 0, "0" & Abs(Decimal.Parse(合計 * 100000000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(合計 * 100000000)).ToString("000000000000"))          '３ 前期被用者保険者等の総数 (加入者数)，TOTAL（被保険者等の計）					
                    '２－３　総括表（単位は全て円）
                    '被用者保険等の被保険者等の計は総括表の月平均、その内訳は１－２の被用者保険の月平均被保険者数の集計値
                    '後期高齢者の数は総括表の月平均、その内訳は月平均の線。前期内訳表の被保険者数を集計。
                    '''その他はすべて年度で集計。
                    '３－２　医療に係る前期高齢者交付金（単位は全て円）													
                    'C5	前期高齢者交付金		１－８　報告		J0001=総事業費（千円）、J0011=国庫支出金（千円）、J0012=都道府県支出金（千円）、J0013=地方債（千円）、J0014=その他の収入（千円）、J0015=一般被保険者等納付金（千円）、J0016=退職被保険者等納付金（千円）、J0017=被保険者数（人）、J0018=所得総額（千円）、J0019=推定納税義務者数（人）
                    JISYFDW(47, OUTCNT) = If(LenB(dc("tb1_J0001")) < 10, dc("tb1_J0001") & New String(" ", 10 - LenB(dc("tb1_J0001"))), dc("tb1_J0001"))     '50 総事業費
                    ' Signed layout used for every amount: a value of 0 or more gets "0" in front
                    ' and a negative one gets "-", followed by the absolute value padded to at
                    ' least 12 digits, or 13 characters in all for values under 10^12. For example
                    ' 1234 becomes "0000000001234" and -56 becomes "-000000000056". A fraction is
                    ' rounded to a whole number by the format. Field 140 above uses the same
                    ' layout after multiplying J0151 by 100000000, so 0.5 becomes "0000050000000".
                    JISYFDW(77, OUTCNT) = If(dc("tb1_J0011") >= 0, ("0" & Abs(Decimal.Parse(dc("tb1_J0011"))).ToString("000000000000")), ("-" & Abs(Decimal.Parse(dc("tb1_J0011"))).ToString("000000000000")))      '   0120 国庫支出金
                    JISYFDW(78, OUTCNT) = If(dc("tb1_J0012") >= 0, ("0" & Abs(Decimal.Parse(dc("tb1_J0012"))).ToString("000000000000")), ("-" & Abs(Decimal.Parse(dc("tb1_J0012"))).ToString("000000000000")))      '   0140 都道府県支出金
                    JISYFDW(79, OUTCNT) = If(dc("tb1_J0013") >= 0, ("0" & Abs(Decimal.Parse(dc("tb1_J0013"))).ToString("000000000000")), ("-" & Abs(Decimal.Parse(dc("tb1_J0013"))).ToString("000000000000")))      '   0160 地方債
                    JISYFDW(80, OUTCNT) = If(dc("tb1_J0014") >= 0, ("0" & Abs(Decimal.Parse(dc("tb1_J0014"))).ToString("000000000000")), ("-" & Abs(Decimal.Parse(dc("tb1_J0014"))).ToString("000000000000")))      '   0180 その他の収入
                    JISYFDW(81, OUTCNT) = If(dc("tb1_J0015") >= 0, ("0" & Abs(Decimal.Parse(dc("tb1_J0015"))).ToString("000000000000")), ("-" & Abs(Decimal.Parse(dc("tb1_J0015"))).ToString("000000000000")))      '   0200 一般被保険者等納付金
                    JISYFDW(82, OUTCNT) = If(dc("tb1_J0016") >= 0, ("0" & Abs(Decimal.Parse(dc("tb1_J0016"))).ToString("000000000000")), ("-" & Abs(Decimal.Parse(dc("tb1_J0016"))).ToString("000000000000")))      '   0220 退職被保険者等納付金
                    ' J0017 is the only summary amount multiplied by 100000 before formatting, so
                    ' 250 becomes 25000000 and prints as "0000025000000". Position 7 of each
                    ' detail block gets the same scaling in fields 92, 101, 110, 119, 128 and 137.
                    JISYFDW(83, OUTCNT) = If(dc("tb1_J0017") >= 0, ("0" & Abs(Decimal.Parse(dc("tb1_J0017") * 100000)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(dc("tb1_J0017") * 100000)).ToString("000000000000")))      '   0240 被保険者数×１０万（×100,000）						
                    JISYFDW(84, OUTCNT) = If(dc("tb1_J0018") >= 0, ("0" & Abs(Decimal.Parse(dc("tb1_J0018"))).ToString("000000000000")), ("-" & Abs(Decimal.Parse(dc("tb1_J0018"))).ToString("000000000000")))      '   0260 被保険者の所得総額							
                    JISYFDW(85, OUTCNT) = If(dc("tb1_J0019") >= 0, ("0" & Abs(Decimal.Parse(dc("tb1_J0019"))).ToString("000000000000")), ("-" & Abs(Decimal.Parse(dc("tb1_J0019"))).ToString("000000000000")))      '   0280 推定納税義務者数							
                    'S1	被用者保険等		１－８　報告		J0001=総事業費（千円）、J0011=国庫支出金（千円）、J0012=都道府県支出金（千円）、J0013=地方債（千円）、J0014=その他の収入（千円）、J0015=一般被保険者等納付金（千円）、J0016=退職被保険者等納付金（千円）、J0017=被保険者数（人）、J0018=所得総額（千円）、J0019=推定納税義務者数（人）
                    JISYFDW(48, OUTCNT) = If(LenB(被保険者数計被用者保険) < 10, 被保険者数計被用者保険 & New String(" ", 10 - LenB(被保険者数計被用者保険)), 被保険者数計被用者保険)
                    ' Block 0 (t1, DIV 2): its J0001 went to field 48 just above, and positions 1
                    ' to 9 (J0011 to J0019) go to fields 86 to 94 in that order.
                    JISYFDW(86, OUTCNT) = If(後期高齢者の数被用者 >= 0, ("0" & Abs(Decimal.Parse(後期高齢者の数被用者)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(後期高齢者の数被用者)).ToString("000000000000")))
                    JISYFDW(87, OUTCNT) = If(診療報酬等の額被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(診療報酬等の額被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(診療報酬等の額被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(88, OUTCNT) = If(一部負担金被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(一部負担金被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(一部負担金被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(89, OUTCNT) = If(入院時食事療養費被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(入院時食事療養費被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時食事療養費被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(90, OUTCNT) = If(入院時生活療養費被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(入院時生活療養費被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時生活療養費被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(91, OUTCNT) = If(保険外併用の額被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(保険外併用の額被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(保険外併用の額被用者保険者等保険診療分)).ToString("000000000000")))
                    ' Position 7 (J0017) is multiplied by 100000, as field 83 is; the other eight
                    ' positions of the block are written unscaled.
                    JISYFDW(92, OUTCNT) = If(医療費保健給付の額被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(医療費保健給付の額被用者保険者等保険診療分 * 100000)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(医療費保健給付の額被用者保険者等保険診療分 * 100000)).ToString("000000000000")))
                    JISYFDW(93, OUTCNT) = If(高額療養費被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(高額療養費被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(高額療養費被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(94, OUTCNT) = If(出産一時金の創設に伴う負担の増被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増被用者保険者等保険診療分)).ToString("000000000000")))
                    '３－２－１　医療に係る後期高齢者交付金の前期高齢者に関する部分の適正化に伴う負担の増
                    '「被用者保険等（人数）」には被保険者数。	被用者保険等（金額）」には「後期に係る「総事業費」。

                    JISYFDW(49, OUTCNT) = If(LenB(被保険者数前期被用者保険) < 10, 被保険者数前期被用者保険 & New String(" ", 10 - LenB(被保険者数前期被用者保険)), 被保険者数前期被用者保険)
                    ' Block 1 (t2, DIV 3): field 49 above holds its J0001, and these are fields 95
                    ' to 103, with the J0017 value in field 101 scaled by 100000.
                    JISYFDW(95, OUTCNT) = If(後期高齢者の数前期被用者 >= 0, ("0" & Abs(Decimal.Parse(後期高齢者の数前期被用者)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(後期高齢者の数前期被用者)).ToString("000000000000")))
                    JISYFDW(96, OUTCNT) = If(診療報酬等の額前期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(診療報酬等の額前期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(診療報酬等の額前期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(97, OUTCNT) = If(一部負担金前期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(一部負担金前期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(一部負担金前期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(98, OUTCNT) = If(入院時食事療養費前期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(入院時食事療養費前期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時食事療養費前期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(99, OUTCNT) = If(入院時生活療養費前期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(入院時生活療養費前期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時生活療養費前期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(100, OUTCNT) = If(保険外併用の額前期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(保険外併用の額前期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(保険外併用の額前期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(101, OUTCNT) = If(医療費保健給付の額前期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(医療費保健給付の額前期被用者保険者等保険診療分 * 100000)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(医療費保健給付の額前期被用者保険者等保険診療分 * 100000)).ToString("000000000000")))
                    JISYFDW(102, OUTCNT) = If(高額療養費前期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(高額療養費前期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(高額療養費前期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(103, OUTCNT) = If(出産一時金の創設に伴う負担の増前期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増前期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増前期被用者保険者等保険診療分)).ToString("000000000000")))


                    ' Count fields 47 to 53 are text, not signed numbers. When LenB of the value
                    ' is below 10, the value gets 10 minus that many spaces appended, so a LenB of
                    ' 3 adds 7 spaces; a value whose LenB is 10 or more is kept as it is. This is
                    ' block 2 (t3, DIV 4), followed by fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(被保険者数後期被用者保険) < 10, 被保険者数後期被用者保険 & New String(" ", 10 - LenB(被保険者数後期被用者保険)), 被保険者数後期被用者保険)
                    JISYFDW(104, OUTCNT) = If(後期高齢者の数後期被用者 >= 0, ("0" & Abs(Decimal.Parse(後期高齢者の数後期被用者)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(後期高齢者の数後期被用者)).ToString("000000000000")))
                    JISYFDW(105, OUTCNT) = If(診療報酬等の額後期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(診療報酬等の額後期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(診療報酬等の額後期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(106, OUTCNT) = If(一部負担金後期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(一部負担金後期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(一部負担金後期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(107, OUTCNT) = If(入院時食事療養費後期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(入院時食事療養費後期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時食事療養費後期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(108, OUTCNT) = If(入院時生活療養費後期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(入院時生活療養費後期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時生活療養費後期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(109, OUTCNT) = If(保険外併用の額後期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(保険外併用の額後期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(保険外併用の額後期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(110, OUTCNT) = If(医療費保健給付の額後期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(医療費保健給付の額後期被用者保険者等保険診療分 * 100000)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(医療費保健給付の額後期被用者保険者等保険診療分 * 100000)).ToString("000000000000")))
                    JISYFDW(111, OUTCNT) = If(高額療養費後期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(高額療養費後期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(高額療養費後期被用者保険者等保険診療分)).ToString("000000000000")))
                    JISYFDW(112, OUTCNT) = If(出産一時金の創設に伴う負担の増後期被用者保険者等保険診療分 >= 0, ("0" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増後期被用者保険者等保険診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増後期被用者保険者等保険診療分)).ToString("000000000000")))
                    'T1	退職者被保険者		１－８　報告		J0001=総事業費（千円）、J0011=国庫支出金（千円）、J0012=都道府県支出金（千円）、J0013=地方債（千円）、J0014=その他の収入（千円）、J0015=一般被保険者等納付金（千円）、J0016=退職被保険者等納付金（千円）、J0017=被保険者数（人）、J0018=所得総額（千円）、J0019=推定納税義務者数（人）
                    JISYFDW(51, OUTCNT) = If(LenB(被保険者数退職者後期高齢者) < 10, 被保険者数退職者後期高齢者 & New String(" ", 10 - LenB(被保険者数退職者後期高齢者)), 被保険者数退職者後期高齢者)
                    ' Block 3 (t4, DIV 5): field 51 for its J0001, then fields 113 to 121, with
                    ' the J0017 value in field 119 scaled by 100000.
                    JISYFDW(113, OUTCNT) = If(後期高齢者の数退職者後期高齢者 >= 0, ("0" & Abs(Decimal.Parse(後期高齢者の数退職者後期高齢者)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(後期高齢者の数退職者後期高齢者)).ToString("000000000000")))
                    JISYFDW(114, OUTCNT) = If(診療報酬等の額退職者後期高齢者医療制度加入者分 >= 0, ("0" & Abs(Decimal.Parse(診療報酬等の額退職者後期高齢者医療制度加入者分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(診療報酬等の額退職者後期高齢者医療制度加入者分)).ToString("000000000000")))
                    JISYFDW(115, OUTCNT) = If(一部負担金退職者後期高齢者医療制度加入者分 >= 0, ("0" & Abs(Decimal.Parse(一部負担金退職者後期高齢者医療制度加入者分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(一部負担金退職者後期高齢者医療制度加入者分)).ToString("000000000000")))
                    JISYFDW(116, OUTCNT) = If(入院時食事療養費退職者後期高齢者医療制度加入者分 >= 0, ("0" & Abs(Decimal.Parse(入院時食事療養費退職者後期高齢者医療制度加入者分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時食事療養費退職者後期高齢者医療制度加入者分)).ToString("000000000000")))
                    JISYFDW(117, OUTCNT) = If(入院時生活療養費退職者後期高齢者医療制度加入者分 >= 0, ("0" & Abs(Decimal.Parse(入院時生活療養費退職者後期高齢者医療制度加入者分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時生活療養費退職者後期高齢者医療制度加入者分)).ToString("000000000000")))
                    JISYFDW(118, OUTCNT) = If(保険外併用の額退職者後期高齢者医療制度加入者分 >= 0, ("0" & Abs(Decimal.Parse(保険外併用の額退職者後期高齢者医療制度加入者分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(保険外併用の額退職者後期高齢者医療制度加入者分)).ToString("000000000000")))
                    JISYFDW(119, OUTCNT) = If(医療費保健給付の額退職者後期高齢者医療制度加入者分 >= 0, ("0" & Abs(Decimal.Parse(医療費保健給付の額退職者後期高齢者医療制度加入者分 * 100000)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(医療費保健給付の額退職者後期高齢者医療制度加入者分 * 100000)).ToString("000000000000")))
                    JISYFDW(120, OUTCNT) = If(高額療養費退職者後期高齢者医療制度加入者分 >= 0, ("0" & Abs(Decimal.Parse(高額療養費退職者後期高齢者医療制度加入者分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(高額療養費退職者後期高齢者医療制度加入者分)).ToString("000000000000")))
                    JISYFDW(121, OUTCNT) = If(出産一時金の創設に伴う負担の増退職者後期高齢者医療制度加入者分 >= 0, ("0" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増退職者後期高齢者医療制度加入者分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増退職者後期高齢者医療制度加入者分)).ToString("000000000000")))
                    '被扶養者（一般被保険者）					
                    JISYFDW(52, OUTCNT) = If(LenB(被保険者数一般未就学者等) < 10, 被保険者数一般未就学者等 & New String(" ", 10 - LenB(被保険者数一般未就学者等)), 被保険者数一般未就学者等)
                    ' Block 4 (t5, DIV 6): field 52 above holds its J0001, and these are fields
                    ' 122 to 130, with field 128 scaled by 100000.
                    JISYFDW(122, OUTCNT) = If(後期高齢者の数一般未就学者等 >= 0, ("0" & Abs(Decimal.Parse(後期高齢者の数一般未就学者等)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(後期高齢者の数一般未就学者等)).ToString("000000000000")))
                    JISYFDW(123, OUTCNT) = If(診療報酬等の額一般未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(診療報酬等の額一般未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(診療報酬等の額一般未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(124, OUTCNT) = If(一部負担金一般未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(一部負担金一般未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(一部負担金一般未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(125, OUTCNT) = If(入院時食事療養費一般未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(入院時食事療養費一般未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時食事療養費一般未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(126, OUTCNT) = If(入院時生活療養費一般未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(入院時生活療養費一般未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時生活療養費一般未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(127, OUTCNT) = If(保険外併用の額一般未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(保険外併用の額一般未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(保険外併用の額一般未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(128, OUTCNT) = If(医療費保健給付の額一般未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(医療費保健給付の額一般未就学者等診療分 * 100000)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(医療費保健給付の額一般未就学者等診療分 * 100000)).ToString("000000000000")))
                    JISYFDW(129, OUTCNT) = If(高額療養費一般未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(高額療養費一般未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(高額療養費一般未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(130, OUTCNT) = If(出産一時金の創設に伴う負担の増一般未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増一般未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増一般未就学者等診療分)).ToString("000000000000")))
                    ' Block 5 (t6, DIV 7): field 53 for its J0001, then fields 131 to 139 below.
                    ' This method writes only fields 0 to 6, 47 to 53 and 77 to 140 of each
                    ' record.
                    JISYFDW(53, OUTCNT) = If(LenB(被保険者数退職者一般) < 10, 被保険者数退職者一般 & New String(" ", 10 - LenB(被保険者数退職者一般)), 被保険者数退職者一般)
                    JISYFDW(131, OUTCNT) = If(後期高齢者の数退職未就学者等 >= 0, ("0" & Abs(Decimal.Parse(後期高齢者の数退職未就学者等)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(後期高齢者の数退職未就学者等)).ToString("000000000000")))
                    JISYFDW(132, OUTCNT) = If(診療報酬等の額退職未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(診療報酬等の額退職未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(診療報酬等の額退職未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(133, OUTCNT) = If(一部負担金退職未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(一部負担金退職未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(一部負担金退職未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(134, OUTCNT) = If(入院時食事療養費退職未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(入院時食事療養費退職未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時食事療養費退職未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(135, OUTCNT) = If(入院時生活療養費退職未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(入院時生活療養費退職未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(入院時生活療養費退職未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(136, OUTCNT) = If(保険外併用の額退職未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(保険外併用の額退職未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(保険外併用の額退職未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(137, OUTCNT) = If(医療費保健給付の額退職未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(医療費保健給付の額退職未就学者等診療分 * 100000)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(医療費保健給付の額退職未就学者等診療分 * 100000)).ToString("000000000000")))
                    JISYFDW(138, OUTCNT) = If(高額療養費退職未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(高額療養費退職未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(高額療養費退職未就学者等診療分)).ToString("000000000000")))
                    JISYFDW(139, OUTCNT) = If(出産一時金の創設に伴う負担の増退職未就学者等診療分 >= 0, ("0" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増退職未就学者等診療分)).ToString("000000000000")), ("-" & Abs(Decimal.Parse(出産一時金の創設に伴う負担の増退職未就学者等診療分)).ToString("000000000000")))

                Loop
            End If

            ' Leaving the Try through GoTo still runs Finally, so both readers are disposed before
            ' EndHandler sets the result.
            GoTo EndHandler

        Catch ex As Exception
            ' Wraps any failure, such as a non-numeric value reaching Decimal.Parse, adding the
            ' function name to the message and keeping the original as InnerException. JISYFDW and
            ' OUTCNT keep whatever was already written, and the column being filled when the
            ' failure happened may be only partly set.
            Throw New Exception("DJOY08022F01 " & ex.Message, ex)
        Finally
            ' Disposes the last follow-up reader and then the outer one. dc3 is still Nothing here
            ' when no summary row was read or the failure came before the first follow-up query.
            If dc3 IsNot Nothing Then dc3.Dispose()
            If IsNothing(dc) = False Then
                dc.Dispose()
            End If
        End Try
EndHandler:
        ' Reached only through the GoTo after every summary row has been turned into a JISYFDW
        ' column.
        DJOY08022F01 = True

    End Function

End Class
