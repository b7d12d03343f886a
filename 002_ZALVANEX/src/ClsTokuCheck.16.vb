' Checks monthly report figures against each other and adds one error-list row for each matching
' record to shared arrays. CHKGC25 builds one SQL query that takes GETUC05 rows for the selected
' month and prefecture, LEFT JOINs the matching GETUC02, GETUC03 and GETUC04 rows plus two
' earlier-month GETUB02 rows, and reads them with an ODBC reader. For each row it copies the
' joined columns into a string work array, derives a prior-month figure, then writes header
' fields, check codes, actual values, comparison values and ○/△/▲ marks into GETUERRW at the
' column given by the shared counter OUTCNT. The code reads the globals gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gopt1 and dbj but never sets them, so they must hold values before the call.
Option Explicit On

Imports ZALVANEX.CmdDaoManager

Partial Public Class ClsTokuCheck

    ''' <summary>
    ''' g選択 picks the insurer scope in the WHERE clause: 0 limits the query to the single insurer in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every insurer of the prefecture whose 保険者マスタ row has SEL = 1. With
    ''' any other value neither branch of the OR can be true, so no rows come back and nothing is
    ''' appended. The function returns True whenever it finishes; any failure comes out as an
    ''' exception.
    ''' </summary>
    Public Function CHKGC25(ByVal g選択 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was opened and still
        ' needs disposing.
        Dim reader As Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        ' The query is built as one string, and each selected column gets an alias that starts
        ' with its table alias (tb1_…, tb2_…). The loop below reads every value by these aliases,
        ' so renaming an alias here means changing the matching reader(...) call as well.
        SQLSTR = ""
        SQLSTR &= "SELECT "

        ' NENDO, TUKI, TCD and HCD are the key the four joined tables share. They also fill the
        ' header slots 0 to 3 of each error row.
        SQLSTR &= " tb1.NENDO As tb1_NENDO" '年度
        SQLSTR &= ", tb1.TUKI As tb1_TUKI" '処理年月

        SQLSTR &= ", tb1.TCD As tb1_TCD" '都道府県番号
        SQLSTR &= ", tb1.HCD As tb1_HCD" '保険者番号
        ' The tb1 G0C columns are the actual values under test, one for each of the 25 numbered
        ' items. Each one is written to GETUERRW rows 90 to 114 and compared against a figure
        ' built from the other tables.
        SQLSTR &= ", tb1.G0C598 As tb1_G0C598" '(1) 居宅(予防)サービス費_給付費（単位数）
        SQLSTR &= ", tb1.G0C565 As tb1_G0C565" '(2) 訪問介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C566 As tb1_G0C566" '(3) 訪問入浴介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C567 As tb1_G0C567" '(4) 訪問看護_給付費（単位数）
        SQLSTR &= ", tb1.G0C568 As tb1_G0C568" '(5) 訪問リハビリテーション_給付費（単位数）
        SQLSTR &= ", tb1.G0C569 As tb1_G0C569" '(6) 通所介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C570 As tb1_G0C570" '(7) 通所リハビリテーション_給付費（単位数）
        SQLSTR &= ", tb1.G0C571 As tb1_G0C571" '(8) 短期入所生活介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C572 As tb1_G0C572" '(9) 短期入所療養介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C573 As tb1_G0C573" '⑽該当なし
        SQLSTR &= ", tb1.G0C574 As tb1_G0C574" '(11) 特定施設入居者生活介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C575 As tb1_G0C575" '(12) 福祉用具貸与_給付費（単位数）
        SQLSTR &= ", tb1.G0C576 As tb1_G0C576" '(13) 地域交流（旧介護予防）_給付費（単位数）
        SQLSTR &= ", tb1.G0C577 As tb1_G0C577" '(14) 居宅介護支援_給付費（単位数）
        SQLSTR &= ", tb1.G0C578 As tb1_G0C578" '(15) 要支援者／要支援者相当／事業対象者_給付費（単位数）
        SQLSTR &= ", tb1.G0C579 As tb1_G0C579" '(16) (介護予防) 認知症対応型通所介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C580 As tb1_G0C580" '(17) (介護予防) 小規模多機能型居宅介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C559 As tb1_G0C559" '(18) (介護予防) 認知症対応型共同生活介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C560 As tb1_G0C560" '(19) (介護予防) 地域密着型特定施設入居者生活介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C562 As tb1_G0C562" '(20) (介護予防) 地域密着型介護老人福祉施設入所者生活介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C563 As tb1_G0C563" '(21) (介護予防) 看護小規模多機能型居宅介護_給付費（単位数）
        SQLSTR &= ", tb1.G0C599 As tb1_G0C599" '(22) 総合事業_訪問型（介護予防） _給付費（単位数）
        SQLSTR &= ", tb1.G0C600 As tb1_G0C600" '(23) 総合事業_通所型（介護予防）_給付費（単位数）
        SQLSTR &= ", tb1.G0C601 As tb1_G0C601" '(24) 総合事業_その他の生活支援サービス（介護予防）_給付費（単位数）
        SQLSTR &= ", tb1.G0C602 As tb1_G0C602" '(25) 総合事業_介護予防支援_給付費（単位数）

        ' These tb2 columns are copied into work slots 0 to 30. Most of them land in two adjacent
        ' slots, but only some of those slots are read by the checks.
        SQLSTR &= ", tb2.G0C375 As tb2_G0C375" '(1) 計画日数
        SQLSTR &= ", tb2.G0C376 As tb2_G0C376" '訪問介護_計画人数
        SQLSTR &= ", tb2.G0C581 As tb2_G0C581" '(2) 訪問介護_包括的
        SQLSTR &= ", tb2.G0C377 As tb2_G0C377" '訪問入浴介護_計画人数
        SQLSTR &= ", tb2.G0C582 As tb2_G0C582" '(3) 訪問入浴介護_包括的
        SQLSTR &= ", tb2.G0C378 As tb2_G0C378" '訪問看護_計画人数
        SQLSTR &= ", tb2.G0C583 As tb2_G0C583" '(4) 訪問看護_包括的
        SQLSTR &= ", tb2.G0C379 As tb2_G0C379" '訪問リハビリテーション_計画人数
        SQLSTR &= ", tb2.G0C391 As tb2_G0C391" '(5) 訪問リハビリテーション_計画日数
        SQLSTR &= ", tb2.G0C392 As tb2_G0C392" '通所介護_計画人数
        SQLSTR &= ", tb2.G0C584 As tb2_G0C584" '(6) 通所介護_包括的
        SQLSTR &= ", tb2.G0C393 As tb2_G0C393" '通所リハビリテーション_計画人数
        SQLSTR &= ", tb2.G0C585 As tb2_G0C585" '(7) 通所リハビリテーション_包括的
        SQLSTR &= ", tb2.G0C394 As tb2_G0C394" '短期入所生活介護_計画人数
        SQLSTR &= ", tb2.G0C586 As tb2_G0C586" '(8) 短期入所生活介護_包括的
        SQLSTR &= ", tb2.G0C395 As tb2_G0C395" '短期入所療養介護_計画人数

        ' These tb3 columns feed work slots 31 to 61, which line up with the tb2 slots 31
        ' positions earlier when the sums are formed.
        SQLSTR &= ", tb3.G0C399 As tb3_G0C399" '短期入所療養介護_計画人数
        SQLSTR &= ", tb3.G0C400 As tb3_G0C400" '短期入所療養介護_計画日数
        SQLSTR &= ", tb3.G0C587 As tb3_G0C587" '(9) 短期入所療養介護_包括的
        SQLSTR &= ", tb3.G0C401 As tb3_G0C401" '該当なし_計画日数
        SQLSTR &= ", tb3.G0C588 As tb3_G0C588" '⑽該当なし_包括的
        SQLSTR &= ", tb3.G0C402 As tb3_G0C402" '特定施設入居者生活介護_計画人数
        SQLSTR &= ", tb3.G0C589 As tb3_G0C589" '(11) 特定施設入居者生活介護 _包括的
        SQLSTR &= ", tb3.G0C403 As tb3_G0C403" '福祉用具貸与_計画人数
        SQLSTR &= ", tb3.G0C415 As tb3_G0C415" '(12) 福祉用具貸与_計画日数
        SQLSTR &= ", tb3.G0C416 As tb3_G0C416" '地域交流_計画人数
        SQLSTR &= ", tb3.G0C590 As tb3_G0C590" '(13) 地域交流 _包括的
        SQLSTR &= ", tb3.G0C417 As tb3_G0C417" '居宅介護支援_計画人数
        SQLSTR &= ", tb3.G0C591 As tb3_G0C591" '(14) 居宅介護支援 _包括的
        SQLSTR &= ", tb3.G0C418 As tb3_G0C418" '要支援者／要支援者相当／事業対象者_計画人数
        SQLSTR &= ", tb3.G0C592 As tb3_G0C592" '(15) 要支援者／要支援者相当／事業対象者_包括的
        SQLSTR &= ", tb3.G0C419 As tb3_G0C419" '認知症対応型通所介護_計画人数

        ' These tb4 columns feed work slots 62 to 68. Four of those slots are added to tb1 columns
        ' for items (18) to (21).
        SQLSTR &= ", tb4.G0C593 As tb4_G0C593" '(16) (介護予防) 認知症対応型通所介護_包括的
        SQLSTR &= ", tb4.G0C594 As tb4_G0C594" '小規模多機能型居宅介護_計画人数
        SQLSTR &= ", tb4.G0C595 As tb4_G0C595" '(17) (介護予防) 小規模多機能型居宅介護_包括的
        SQLSTR &= ", tb4.G0C596 As tb4_G0C596" '看護小規模多機能型居宅介護_計画人数

        ' The same GETUB02 column is read from two different month rows (tb5 and tb6), and the two
        ' values give the prior-month figure w前月.
        SQLSTR &= ", tb5.G0B278 As tb5_G0B278" '前月_(1) 計画日数合計数
        SQLSTR &= ", tb6.G0B278 As tb6_G0B278" '前々月_(1) 計画日数合計数

        ' GETUC05 drives the query. Because every other table is LEFT JOINed, a tb1 row still
        ' comes back when a related row is missing, and those columns are then NULL.
        SQLSTR &= " FROM GETUC05 As tb1 "

        SQLSTR &= " LEFT JOIN GETUC02 As tb2"
        SQLSTR &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"

        SQLSTR &= " LEFT JOIN GETUC03 As tb3"
        SQLSTR &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TUKI=tb1.TUKI AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"

        SQLSTR &= " LEFT JOIN GETUC04 As tb4"
        SQLSTR &= " ON(tb4.NENDO=tb1.NENDO AND tb4.TUKI=tb1.TUKI AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"

        SQLSTR &= " LEFT JOIN GETUB02 As tb5"
        ' tb5 matches the GETUB02 row whose TUKI is two months before tb1.TUKI and whose NENDO
        ' equals tb1's. If no such row exists, tb5_G0B278 is NULL and its work slot stays "0".
        SQLSTR &= " ON(tb1.NENDO=tb5.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.TUKI=(tb1.TUKI + interval '-2 month'))"

        SQLSTR &= " LEFT JOIN GETUB02 As tb6"
        ' tb6 is matched the same way as tb5 but three months back, so tb5 and tb6 are the two
        ' consecutive earlier months used in the difference below.
        SQLSTR &= " ON(tb1.NENDO=tb6.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.TUKI=(tb1.TUKI + interval '-3 month'))"

        ' The month, prefecture, insurer and g選択 values are pasted into the SQL as literals. For
        ' g選択 = 1 the subquery must give SEL = 1. If the insurer has no 保険者マスタ row, the subquery
        ' yields NULL and the row is left out.
        SQLSTR &= " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        ' The function name is preset to False, but the Try block ends in Return True and the
        ' Catch rethrows, so a caller never gets this False from the shown paths.
        CHKGC25 = False

        Try
            ' The result of dbj.ExecuteSql2 is cast straight to an OdbcDataReader. A query failure
            ' or a different return type raises an exception here, which the Catch wraps.
            reader = DirectCast(dbj.ExecuteSql2(SQLSTR), Odbc.OdbcDataReader)


            ' On an empty result no error rows are added and OUTCNT is untouched, yet the function
            ' still returns True.
            If reader.HasRows = True Then
                Do While reader.Read
                    Dim wNENDO As Date = reader("tb1_NENDO")


                    ' The 81 work slots (0 to 80) all start as "0", so a NULL or missing joined
                    ' column later counts as zero through Val. Slots 71 to 80 are never filled
                    ' from the query.
                    Dim wHITSU(80) As String
                    For ix = 0 To 80
                        wHITSU(ix) = "0"
                    Next

                    ' wTUKI holds the month number of the processing month, and w前月 the
                    ' prior-month figure compared with item (1).
                    Dim wTUKI As Decimal
                    Dim w前月 As Decimal

                    If reader.HasRows Then

                        ' Copy stage: each non-NULL joined value is stored as a string in a fixed
                        ' slot. The checks later read slot 0 with slot 31, and each odd slot i
                        ' from 1 to 29 with slot i+31. Because of this alignment, moving one
                        ' assignment shifts which columns get summed.
                        If IsDBNull(reader("tb2_G0C375")) = False Then
                            wHITSU(0) = reader("tb2_G0C375")
                        End If
                        If IsDBNull(reader("tb2_G0C376")) = False Then
                            ' G0C376 goes into slots 1 and 2. Slot 1 pairs with slot 32
                            ' (tb3_G0C400) for item (3), and slot 2 is not read by any check.
                            wHITSU(1) = reader("tb2_G0C376")
                        End If
                        If IsDBNull(reader("tb2_G0C376")) = False Then
                            wHITSU(2) = reader("tb2_G0C376")
                        End If
                        If IsDBNull(reader("tb2_G0C581")) = False Then
                            wHITSU(3) = reader("tb2_G0C581")
                        End If
                        If IsDBNull(reader("tb2_G0C581")) = False Then
                            wHITSU(4) = reader("tb2_G0C581")
                        End If
                        ' G0C377 fills slots 5 and 6. Slot 5 pairs with slot 36 (tb3_G0C401) in
                        ' the item (5) sum.
                        If IsDBNull(reader("tb2_G0C377")) = False Then
                            wHITSU(5) = reader("tb2_G0C377")
                        End If
                        If IsDBNull(reader("tb2_G0C377")) = False Then
                            wHITSU(6) = reader("tb2_G0C377")
                        End If

                        If IsDBNull(reader("tb2_G0C582")) = False Then
                            wHITSU(7) = reader("tb2_G0C582")
                        End If
                        If IsDBNull(reader("tb2_G0C582")) = False Then
                            wHITSU(8) = reader("tb2_G0C582")
                        End If

                        If IsDBNull(reader("tb2_G0C378")) = False Then
                            wHITSU(9) = reader("tb2_G0C378")
                        End If
                        If IsDBNull(reader("tb2_G0C378")) = False Then
                            wHITSU(10) = reader("tb2_G0C378")
                        End If
                        If IsDBNull(reader("tb2_G0C583")) = False Then
                            wHITSU(11) = reader("tb2_G0C583")
                        End If
                        If IsDBNull(reader("tb2_G0C583")) = False Then
                            wHITSU(12) = reader("tb2_G0C583")
                        End If
                        If IsDBNull(reader("tb2_G0C379")) = False Then
                            wHITSU(13) = reader("tb2_G0C379")
                        End If
                        If IsDBNull(reader("tb2_G0C379")) = False Then
                            wHITSU(14) = reader("tb2_G0C379")
                        End If

                        ' G0C391 fills slots 15 and 16. Slot 15 pairs with slot 46 (tb3_G0C415) in
                        ' the item (10) sum.
                        If IsDBNull(reader("tb2_G0C391")) = False Then
                            wHITSU(15) = reader("tb2_G0C391")
                        End If
                        If IsDBNull(reader("tb2_G0C391")) = False Then
                            wHITSU(16) = reader("tb2_G0C391")
                        End If
                        If IsDBNull(reader("tb2_G0C392")) = False Then
                            wHITSU(17) = reader("tb2_G0C392")
                        End If
                        If IsDBNull(reader("tb2_G0C392")) = False Then
                            wHITSU(18) = reader("tb2_G0C392")
                        End If
                        If IsDBNull(reader("tb2_G0C584")) = False Then
                            wHITSU(19) = reader("tb2_G0C584")
                        End If
                        If IsDBNull(reader("tb2_G0C584")) = False Then
                            wHITSU(20) = reader("tb2_G0C584")
                        End If
                        If IsDBNull(reader("tb2_G0C393")) = False Then
                            wHITSU(21) = reader("tb2_G0C393")
                        End If
                        If IsDBNull(reader("tb2_G0C393")) = False Then
                            wHITSU(22) = reader("tb2_G0C393")
                        End If
                        If IsDBNull(reader("tb2_G0C585")) = False Then
                            wHITSU(23) = reader("tb2_G0C585")
                        End If
                        If IsDBNull(reader("tb2_G0C585")) = False Then
                            wHITSU(24) = reader("tb2_G0C585")
                        End If
                        If IsDBNull(reader("tb2_G0C394")) = False Then
                            wHITSU(25) = reader("tb2_G0C394")
                        End If
                        If IsDBNull(reader("tb2_G0C394")) = False Then
                            wHITSU(26) = reader("tb2_G0C394")
                        End If
                        If IsDBNull(reader("tb2_G0C586")) = False Then
                            wHITSU(27) = reader("tb2_G0C586")
                        End If
                        If IsDBNull(reader("tb2_G0C586")) = False Then
                            wHITSU(28) = reader("tb2_G0C586")
                        End If
                        ' G0C395 ends the tb2 block at slots 29 and 30. Slot 29 pairs with slot 60
                        ' (tb3_G0C419) for item (17).
                        If IsDBNull(reader("tb2_G0C395")) = False Then
                            wHITSU(29) = reader("tb2_G0C395")
                        End If
                        If IsDBNull(reader("tb2_G0C395")) = False Then
                            wHITSU(30) = reader("tb2_G0C395")
                        End If

                        ' The tb3 block starts at slot 31 with a single copy. This single copy
                        ' shifts the doubled copies that follow so that slot 32 lines up with slot
                        ' 1, slot 34 with slot 3, and so on.
                        If IsDBNull(reader("tb3_G0C399")) = False Then
                            wHITSU(31) = reader("tb3_G0C399")
                        End If
                        ' G0C400 goes into slots 32 and 33, and slot 32 is the one added to slot
                        ' 1.
                        If IsDBNull(reader("tb3_G0C400")) = False Then
                            wHITSU(32) = reader("tb3_G0C400")
                        End If

                        If IsDBNull(reader("tb3_G0C400")) = False Then
                            wHITSU(33) = reader("tb3_G0C400")
                        End If
                        If IsDBNull(reader("tb3_G0C587")) = False Then
                            wHITSU(34) = reader("tb3_G0C587")
                        End If
                        If IsDBNull(reader("tb3_G0C587")) = False Then
                            wHITSU(35) = reader("tb3_G0C587")
                        End If

                        If IsDBNull(reader("tb3_G0C401")) = False Then
                            wHITSU(36) = reader("tb3_G0C401")
                        End If
                        If IsDBNull(reader("tb3_G0C401")) = False Then
                            wHITSU(37) = reader("tb3_G0C401")
                        End If
                        If IsDBNull(reader("tb3_G0C588")) = False Then
                            wHITSU(38) = reader("tb3_G0C588")
                        End If
                        If IsDBNull(reader("tb3_G0C588")) = False Then
                            wHITSU(39) = reader("tb3_G0C588")
                        End If
                        If IsDBNull(reader("tb3_G0C402")) = False Then
                            wHITSU(40) = reader("tb3_G0C402")
                        End If
                        If IsDBNull(reader("tb3_G0C402")) = False Then
                            wHITSU(41) = reader("tb3_G0C402")
                        End If
                        If IsDBNull(reader("tb3_G0C589")) = False Then
                            wHITSU(42) = reader("tb3_G0C589")
                        End If
                        If IsDBNull(reader("tb3_G0C589")) = False Then
                            wHITSU(43) = reader("tb3_G0C589")
                        End If
                        If IsDBNull(reader("tb3_G0C403")) = False Then
                            wHITSU(44) = reader("tb3_G0C403")
                        End If
                        If IsDBNull(reader("tb3_G0C403")) = False Then
                            wHITSU(45) = reader("tb3_G0C403")
                        End If
                        If IsDBNull(reader("tb3_G0C415")) = False Then
                            wHITSU(46) = reader("tb3_G0C415")
                        End If
                        If IsDBNull(reader("tb3_G0C415")) = False Then
                            wHITSU(47) = reader("tb3_G0C415")
                        End If
                        If IsDBNull(reader("tb3_G0C416")) = False Then
                            wHITSU(48) = reader("tb3_G0C416")
                        End If
                        If IsDBNull(reader("tb3_G0C416")) = False Then
                            wHITSU(49) = reader("tb3_G0C416")
                        End If
                        If IsDBNull(reader("tb3_G0C590")) = False Then
                            wHITSU(50) = reader("tb3_G0C590")
                        End If
                        If IsDBNull(reader("tb3_G0C590")) = False Then
                            wHITSU(51) = reader("tb3_G0C590")
                        End If
                        If IsDBNull(reader("tb3_G0C417")) = False Then
                            wHITSU(52) = reader("tb3_G0C417")
                        End If
                        If IsDBNull(reader("tb3_G0C417")) = False Then
                            wHITSU(53) = reader("tb3_G0C417")
                        End If
                        If IsDBNull(reader("tb3_G0C591")) = False Then
                            wHITSU(54) = reader("tb3_G0C591")
                        End If
                        If IsDBNull(reader("tb3_G0C591")) = False Then
                            wHITSU(55) = reader("tb3_G0C591")
                        End If
                        If IsDBNull(reader("tb3_G0C418")) = False Then
                            wHITSU(56) = reader("tb3_G0C418")
                        End If
                        If IsDBNull(reader("tb3_G0C418")) = False Then
                            wHITSU(57) = reader("tb3_G0C418")
                        End If
                        If IsDBNull(reader("tb3_G0C592")) = False Then
                            wHITSU(58) = reader("tb3_G0C592")
                        End If
                        If IsDBNull(reader("tb3_G0C592")) = False Then
                            wHITSU(59) = reader("tb3_G0C592")
                        End If
                        ' G0C419 fills slots 60 and 61. Slot 60 is the last tb3 slot read by a
                        ' check (item (17)).
                        If IsDBNull(reader("tb3_G0C419")) = False Then
                            wHITSU(60) = reader("tb3_G0C419")
                        End If
                        If IsDBNull(reader("tb3_G0C419")) = False Then
                            wHITSU(61) = reader("tb3_G0C419")
                        End If

                        ' tb4 starts at slot 62 with a single copy. The checks then read slots 62,
                        ' 63, 65 and 67, one each for items (18) to (21).
                        If IsDBNull(reader("tb4_G0C593")) = False Then
                            wHITSU(62) = reader("tb4_G0C593")
                        End If
                        If IsDBNull(reader("tb4_G0C594")) = False Then
                            wHITSU(63) = reader("tb4_G0C594")
                        End If
                        If IsDBNull(reader("tb4_G0C594")) = False Then
                            wHITSU(64) = reader("tb4_G0C594")
                        End If
                        If IsDBNull(reader("tb4_G0C595")) = False Then
                            wHITSU(65) = reader("tb4_G0C595")
                        End If
                        If IsDBNull(reader("tb4_G0C595")) = False Then
                            wHITSU(66) = reader("tb4_G0C595")
                        End If
                        If IsDBNull(reader("tb4_G0C596")) = False Then
                            wHITSU(67) = reader("tb4_G0C596")
                        End If
                        If IsDBNull(reader("tb4_G0C596")) = False Then
                            wHITSU(68) = reader("tb4_G0C596")
                        End If

                        ' Slot 69 takes the two-months-back figure and slot 70 the
                        ' three-months-back figure. Either stays "0" when its GETUB02 row was not
                        ' found.
                        If IsDBNull(reader("tb5_G0B278")) = False Then
                            wHITSU(69) = reader("tb5_G0B278")
                        End If
                        If IsDBNull(reader("tb6_G0B278")) = False Then
                            wHITSU(70) = reader("tb6_G0B278")
                        End If

                    End If

                    ' The month part of TUKI becomes a number. For example, a July processing
                    ' month gives "07" and so wTUKI = 7, which picks both the prior-month rule and
                    ' the error code below.
                    wTUKI = CDec(DateTime.Parse(reader("tb1_TUKI")).ToString("MM"))

                    '前月比較
                    If Convert.ToDouble(wTUKI) = CDbl("06") Then
                        ' When the processing month is June, the prior-month figure is the
                        ' two-months-back total alone, with no subtraction.
                        w前月 = Val(wHITSU(69))
                    Else
                        ' In every other month the figure is the difference of the two earlier
                        ' totals. For example, slot 69 = 1200 and slot 70 = 900 give w前月 = 300.
                        w前月 = Val(wHITSU(69)) - Val(wHITSU(70))
                    End If

                    ' OUTCNT is shared with whatever else fills GETUERRW, so each result row gets
                    ' the next free column after rows added earlier.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, so the item dimension
                    ' stays fixed at 0 to 400 while the row dimension grows by one for each record
                    ' and keeps earlier rows.
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    'エラーリスト項目の設定
                    GETUERRW(0, OUTCNT) = DateTime.Parse(reader("tb1_NENDO")).ToString("yyyy/MM/dd") '年度

                    ' The WHERE clause already requires tb1.TUKI to equal gﾈﾝｹﾞﾂ. The empty-string
                    ' branch is only taken when the column reads as NULL.
                    If Not IsDBNull(reader("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = (DateTime.Parse(reader("tb1_TUKI"))).ToString("yyyy/MM/dd") '処理年月
                    Else
                        GETUERRW(1, OUTCNT) = "" '処理年月
                    End If

                    ' Header slots 2 and 3 take the prefecture and insurer numbers as they come
                    ' from tb1.
                    GETUERRW(2, OUTCNT) = reader("tb1_TCD") '都道府県番号
                    GETUERRW(3, OUTCNT) = reader("tb1_HCD") '保険者番号
                    ' Slots 4 and 5 mark every row from this method as kind 32 with this form
                    ' name, which sets these rows apart from the others in GETUERRW.
                    GETUERRW(4, OUTCNT) = 32 '種類

                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（２）" '帳票名

                    ' Slot 6 gets a code chosen by month. Codes run from EGC2117 for June upward
                    ' in steps of 3 to EGC2150 for May; for example, September (9) gives EGC2126.
                    ' A month outside 1 to 12 leaves the slot empty.
                    If Convert.ToDouble(wTUKI) = CDbl("06") Then
                        GETUERRW(6, OUTCNT) = "EGC2117"
                    ElseIf Convert.ToDouble(wTUKI) = CDbl("07") Then
                        GETUERRW(6, OUTCNT) = "EGC2120"
                    ElseIf Convert.ToDouble(wTUKI) = CDbl("08") Then
                        GETUERRW(6, OUTCNT) = "EGC2123"
                    ElseIf Convert.ToDouble(wTUKI) = CDbl("09") Then
                        GETUERRW(6, OUTCNT) = "EGC2126"
                    ElseIf Convert.ToDouble(wTUKI) = CDbl("10") Then
                        GETUERRW(6, OUTCNT) = "EGC2129"
                    ElseIf Convert.ToDouble(wTUKI) = CDbl("11") Then
                        GETUERRW(6, OUTCNT) = "EGC2132"
                    ElseIf Convert.ToDouble(wTUKI) = CDbl("12") Then
                        GETUERRW(6, OUTCNT) = "EGC2135"
                    ElseIf Convert.ToDouble(wTUKI) = CDbl("01") Then
                        GETUERRW(6, OUTCNT) = "EGC2138"
                    ElseIf Convert.ToDouble(wTUKI) = CDbl("02") Then
                        GETUERRW(6, OUTCNT) = "EGC2141"
                    ElseIf Convert.ToDouble(wTUKI) = CDbl("03") Then
                        GETUERRW(6, OUTCNT) = "EGC2144"
                    ElseIf Convert.ToDouble(wTUKI) = CDbl("04") Then
                        GETUERRW(6, OUTCNT) = "EGC2147"
                    ElseIf Convert.ToDouble(wTUKI) = CDbl("05") Then
                        GETUERRW(6, OUTCNT) = "EGC2150"
                    Else
                        GETUERRW(6, OUTCNT) = ""
                    End If

                    ' GETUERRW row layout for item k (0 to 24): check code at 6+k, actual value at
                    ' 90+k, comparison value at 174+k, mark at 258+k. Values are formatted with a
                    ' thousands separator, so 1234567 shows as 1,234,567.
                    GETUERRW(90, OUTCNT) = Val(reader("tb1_G0C598")).ToString("#,0") '(1) 居宅(予防)サービス費_給付費（単位数）
                    GETUERRW(174, OUTCNT) = Val(w前月).ToString("#,0") '(1) 前月 居宅(予防)サービス費_給付費（単位数）


                    ' Item (1) is marked ○ only when the value equals w前月 exactly, and △
                    ' otherwise. Item (1) uses an equality test, while items (2) to (21) use ≥.
                    GETUERRW(258, OUTCNT) = If(reader("tb1_G0C598") = w前月, "○", "△")
                    ' Items (2) to (17) all follow the same pattern: the comparison value is the
                    ' sum of a tb2 slot and the tb3 slot 31 positions later.
                    GETUERRW(7, OUTCNT) = "EGC2079"
                    GETUERRW(91, OUTCNT) = Val(reader("tb1_G0C565")).ToString("#,0") '(2) 訪問介護_給付費（単位数）
                    ' Item (2) sums slot 0 (tb2_G0C375) and slot 31 (tb3_G0C399). For example, 20
                    ' + 10 gives a comparison value of 30.
                    GETUERRW(175, OUTCNT) = (Val(wHITSU(0)) + Val(wHITSU(31))).ToString("#,0") '訪問介護_計画人数
                    ' The mark is ○ when the actual value is at least the sum, else △. With a sum
                    ' of 30, an actual value of 25 gives △ and 30 gives ○.
                    GETUERRW(259, OUTCNT) = If(reader("tb1_G0C565") >= (Val(wHITSU(0)) + Val(wHITSU(31))), "○", "△")
                    GETUERRW(8, OUTCNT) = "EGC2080"
                    GETUERRW(92, OUTCNT) = Val(reader("tb1_G0C566")).ToString("#,0") '(3) 訪問入浴介護_給付費（単位数）
                    GETUERRW(176, OUTCNT) = (Val(wHITSU(1)) + Val(wHITSU(32))).ToString("#,0") '訪問入浴介護_計画人数
                    GETUERRW(260, OUTCNT) = If(reader("tb1_G0C566") >= (Val(wHITSU(1)) + Val(wHITSU(32))), "○", "△")
                    GETUERRW(9, OUTCNT) = "EGC2081"
                    GETUERRW(93, OUTCNT) = Val(reader("tb1_G0C567")).ToString("#,0") '(4) 訪問看護_給付費（単位数）
                    GETUERRW(177, OUTCNT) = (Val(wHITSU(3)) + Val(wHITSU(34))).ToString("#,0") '訪問看護_計画人数
                    GETUERRW(261, OUTCNT) = If(reader("tb1_G0C567") >= (Val(wHITSU(3)) + Val(wHITSU(34))), "○", "△")
                    GETUERRW(10, OUTCNT) = "EGC2082"
                    GETUERRW(94, OUTCNT) = Val(reader("tb1_G0C568")).ToString("#,0") '(5) 訪問リハビリテーション_給付費（単位数）
                    GETUERRW(178, OUTCNT) = (Val(wHITSU(5)) + Val(wHITSU(36))).ToString("#,0") '訪問リハビリテーション_計画人数
                    GETUERRW(262, OUTCNT) = If(reader("tb1_G0C568") >= (Val(wHITSU(5)) + Val(wHITSU(36))), "○", "△")
                    GETUERRW(11, OUTCNT) = "EGC2083"
                    GETUERRW(95, OUTCNT) = Val(reader("tb1_G0C569")).ToString("#,0") '(6) 通所介護_給付費（単位数）
                    GETUERRW(179, OUTCNT) = (Val(wHITSU(7)) + Val(wHITSU(38))).ToString("#,0") '通所介護_計画人数
                    GETUERRW(263, OUTCNT) = If(reader("tb1_G0C569") >= (Val(wHITSU(7)) + Val(wHITSU(38))), "○", "△")
                    GETUERRW(12, OUTCNT) = "EGC2084"
                    GETUERRW(96, OUTCNT) = Val(reader("tb1_G0C570")).ToString("#,0") '(7) 通所リハビリテーション_給付費（単位数）
                    GETUERRW(180, OUTCNT) = (Val(wHITSU(9)) + Val(wHITSU(40))).ToString("#,0") '通所リハビリテーション_計画人数
                    GETUERRW(264, OUTCNT) = If(reader("tb1_G0C570") >= (Val(wHITSU(9)) + Val(wHITSU(40))), "○", "△")
                    GETUERRW(13, OUTCNT) = "EGC2085"
                    GETUERRW(97, OUTCNT) = Val(reader("tb1_G0C571")).ToString("#,0") '(8) 短期入所生活介護_給付費（単位数）
                    GETUERRW(181, OUTCNT) = (Val(wHITSU(11)) + Val(wHITSU(42))).ToString("#,0") '短期入所生活介護_計画人数
                    GETUERRW(265, OUTCNT) = If(reader("tb1_G0C571") >= (Val(wHITSU(11)) + Val(wHITSU(42))), "○", "△")
                    GETUERRW(14, OUTCNT) = "EGC2086"
                    GETUERRW(98, OUTCNT) = Val(reader("tb1_G0C572")).ToString("#,0") '(9) 短期入所療養介護_給付費（単位数）
                    GETUERRW(182, OUTCNT) = (Val(wHITSU(13)) + Val(wHITSU(44))).ToString("#,0") '短期入所療養介護_計画人数
                    GETUERRW(266, OUTCNT) = If(reader("tb1_G0C572") >= (Val(wHITSU(13)) + Val(wHITSU(44))), "○", "△")
                    GETUERRW(15, OUTCNT) = "EGC2087"
                    ' Item (10) adds slot 15 (tb2_G0C391) and slot 46 (tb3_G0C415).
                    GETUERRW(99, OUTCNT) = Val(reader("tb1_G0C573")).ToString("#,0") '⑽該当なし_給付費（単位数）
                    GETUERRW(183, OUTCNT) = (Val(wHITSU(15)) + Val(wHITSU(46))).ToString("#,0") '該当なし_計画人数
                    GETUERRW(267, OUTCNT) = If(reader("tb1_G0C573") >= (Val(wHITSU(15)) + Val(wHITSU(46))), "○", "△")
                    GETUERRW(16, OUTCNT) = "EGC2088"
                    GETUERRW(100, OUTCNT) = Val(reader("tb1_G0C574")).ToString("#,0") '特定施設入居者生活介護_給付費（単位数）
                    GETUERRW(184, OUTCNT) = (Val(wHITSU(17)) + Val(wHITSU(48))).ToString("#,0") '特定施設入居者生活介護_計画人数
                    GETUERRW(268, OUTCNT) = If(reader("tb1_G0C574") >= (Val(wHITSU(17)) + Val(wHITSU(48))), "○", "△")
                    GETUERRW(17, OUTCNT) = "EGC2089"
                    GETUERRW(101, OUTCNT) = Val(reader("tb1_G0C575")).ToString("#,0") '福祉用具貸与_給付費（単位数）
                    GETUERRW(185, OUTCNT) = (Val(wHITSU(19)) + Val(wHITSU(50))).ToString("#,0") '福祉用具貸与_計画人数
                    GETUERRW(269, OUTCNT) = If(reader("tb1_G0C575") >= (Val(wHITSU(19)) + Val(wHITSU(50))), "○", "△")
                    GETUERRW(18, OUTCNT) = "EGC2090"
                    GETUERRW(102, OUTCNT) = Val(reader("tb1_G0C576")).ToString("#,0") '地域交流(旧介護予防)_給付費（単位数）
                    GETUERRW(186, OUTCNT) = (Val(wHITSU(21)) + Val(wHITSU(52))).ToString("#,0") '地域交流(旧介護予防)_計画人数
                    GETUERRW(270, OUTCNT) = If(reader("tb1_G0C576") >= (Val(wHITSU(21)) + Val(wHITSU(52))), "○", "△")
                    GETUERRW(19, OUTCNT) = "EGC2091"
                    GETUERRW(103, OUTCNT) = Val(reader("tb1_G0C577")).ToString("#,0") '居宅介護支援_給付費（単位数）
                    GETUERRW(187, OUTCNT) = (Val(wHITSU(23)) + Val(wHITSU(54))).ToString("#,0") '居宅介護支援_計画人数
                    GETUERRW(271, OUTCNT) = If(reader("tb1_G0C577") >= (Val(wHITSU(23)) + Val(wHITSU(54))), "○", "△")
                    GETUERRW(20, OUTCNT) = "EGC2092"
                    GETUERRW(104, OUTCNT) = Val(reader("tb1_G0C578")).ToString("#,0") '要支援者／要支援者相当／事業対象者_給付費（単位数）
                    GETUERRW(188, OUTCNT) = (Val(wHITSU(25)) + Val(wHITSU(56))).ToString("#,0") '要支援者／要支援者相当／事業対象者_計画人数
                    GETUERRW(272, OUTCNT) = If(reader("tb1_G0C578") >= (Val(wHITSU(25)) + Val(wHITSU(56))), "○", "△")
                    GETUERRW(21, OUTCNT) = "EGC2093"
                    GETUERRW(105, OUTCNT) = Val(reader("tb1_G0C579")).ToString("#,0") '(介護予防)認知症対応型通所介護_給付費（単位数）
                    GETUERRW(189, OUTCNT) = (Val(wHITSU(27)) + Val(wHITSU(58))).ToString("#,0") '(介護予防)認知症対応型通所介護_計画人数
                    GETUERRW(273, OUTCNT) = If(reader("tb1_G0C579") >= (Val(wHITSU(27)) + Val(wHITSU(58))), "○", "△")
                    GETUERRW(22, OUTCNT) = "EGC2094"
                    GETUERRW(106, OUTCNT) = Val(reader("tb1_G0C580")).ToString("#,0") '(介護予防)小規模多機能型居宅介護_給付費（単位数）
                    GETUERRW(190, OUTCNT) = (Val(wHITSU(29)) + Val(wHITSU(60))).ToString("#,0") '(介護予防)小規模多機能型居宅介護_計画人数
                    GETUERRW(274, OUTCNT) = If(reader("tb1_G0C580") >= (Val(wHITSU(29)) + Val(wHITSU(60))), "○", "△")
                    ' Items (18) to (21) build their sum differently: a tb1 column read again from
                    ' the reader plus a tb4 slot, instead of two work slots.
                    GETUERRW(23, OUTCNT) = "EGC2099"
                    GETUERRW(107, OUTCNT) = Val(reader("tb1_G0C559")).ToString("#,0") '(介護予防)認知症対応型共同生活介護_給付費（単位数）
                    ' Item (18) compares G0C559 against tb1_G0C569 plus slot 62 (tb4_G0C593). For
                    ' example, 500 + 40 = 540, so a G0C559 of 540 or more gets ○.
                    GETUERRW(191, OUTCNT) = (Val(reader("tb1_G0C569")) + Val(wHITSU(62))).ToString("#,0") '(介護予防)認知症対応型共同生活介護_計画人数
                    GETUERRW(275, OUTCNT) = If(reader("tb1_G0C559") >= (Val(reader("tb1_G0C569")) + Val(wHITSU(62))), "○", "△")
                    GETUERRW(24, OUTCNT) = "EGC2101"
                    GETUERRW(108, OUTCNT) = Val(reader("tb1_G0C560")).ToString("#,0") '(介護予防)地域密着型特定施設入居者生活介護_給付費（単位数）
                    ' Item (19) sums tb1_G0C571 and slot 63 (tb4_G0C594).
                    GETUERRW(192, OUTCNT) = (Val(reader("tb1_G0C571")) + Val(wHITSU(63))).ToString("#,0") '(介護予防)地域密着型特定施設入居者生活介護_計画人数
                    GETUERRW(276, OUTCNT) = If(reader("tb1_G0C560") >= (Val(reader("tb1_G0C571")) + Val(wHITSU(63))), "○", "△")
                    GETUERRW(25, OUTCNT) = "EGC2107"
                    GETUERRW(109, OUTCNT) = Val(reader("tb1_G0C562")).ToString("#,0") '(介護予防)地域密着型介護老人福祉施設入所者生活介護_給付費（単位数）
                    ' Item (20) sums tb1_G0C577 and slot 65 (tb4_G0C595).
                    GETUERRW(193, OUTCNT) = (Val(reader("tb1_G0C577")) + Val(wHITSU(65))).ToString("#,0") '(介護予防)地域密着型介護老人福祉施設入所者生活介護_計画人数
                    GETUERRW(277, OUTCNT) = If(reader("tb1_G0C562") >= (Val(reader("tb1_G0C577")) + Val(wHITSU(65))), "○", "△")
                    GETUERRW(26, OUTCNT) = "EGC2109"
                    GETUERRW(110, OUTCNT) = Val(reader("tb1_G0C563")).ToString("#,0") '(介護予防)看護小規模多機能型居宅介護_給付費（単位数）
                    ' Item (21) sums tb1_G0C579 and slot 67 (tb4_G0C596).
                    GETUERRW(194, OUTCNT) = (Val(reader("tb1_G0C579")) + Val(wHITSU(67))).ToString("#,0") '(介護予防)看護小規模多機能型居宅介護_計画人数
                    GETUERRW(278, OUTCNT) = If(reader("tb1_G0C563") >= (Val(reader("tb1_G0C579")) + Val(wHITSU(67))), "○", "△")
                    ' Items (22) to (25) get their check code only when the insurer number lies in
                    ' 1 to 299. For example, HCD 150 gets EGC2113, and HCD 300 leaves the code
                    ' empty.
                    GETUERRW(27, OUTCNT) = If(reader("tb1_HCD") >= 1 And reader("tb1_HCD") <= 299, "EGC2113", "")
                    GETUERRW(111, OUTCNT) = Val(reader("tb1_G0C599")).ToString("#,0") '総合事業_訪問型（介護予防）_給付費（単位数）
                    ' The comparison value shown for items (22) to (25) is a constant 0, because
                    ' these items are only checked for being zero.
                    GETUERRW(195, OUTCNT) = 0.ToString("#,0")
                    ' Any non-zero value gives △, and zero gives ○.
                    GETUERRW(279, OUTCNT) = If(reader("tb1_G0C599") = 0, "○", "△")
                    GETUERRW(28, OUTCNT) = If(reader("tb1_HCD") >= 1 And reader("tb1_HCD") <= 299, "EGC2114", "")
                    GETUERRW(112, OUTCNT) = Val(reader("tb1_G0C600")).ToString("#,0") '総合事業_通所型（介護予防）_給付費（単位数）
                    GETUERRW(196, OUTCNT) = 0.ToString("#,0")
                    ' For items (23) and (25) a non-zero value is graded by gopt1: "0" or an empty
                    ' string gives △, and any other value gives ▲.
                    GETUERRW(280, OUTCNT) = If(reader("tb1_G0C600") = 0, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
                    GETUERRW(29, OUTCNT) = If(reader("tb1_HCD") >= 1 And reader("tb1_HCD") <= 299, "EGC2115", "")
                    GETUERRW(113, OUTCNT) = Val(reader("tb1_G0C601")).ToString("#,0") '総合事業_その他の生活支援サービス（介護予防）_給付費（単位数）
                    GETUERRW(197, OUTCNT) = 0.ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(reader("tb1_G0C601") = 0, "○", "△")
                    GETUERRW(30, OUTCNT) = If(reader("tb1_HCD") >= 1 And reader("tb1_HCD") <= 299, "EGC2116", "")
                    GETUERRW(114, OUTCNT) = Val(reader("tb1_G0C602")).ToString("#,0") '総合事業_介護予防支援_給付費（単位数）
                    GETUERRW(198, OUTCNT) = 0.ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(reader("tb1_G0C602") = 0, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
                Loop
            End If

            ' The reader is disposed and then set to Nothing, so the Finally block skips it.
            ' Finally only disposes a reader that is still open because an exception interrupted
            ' the loop.
            reader.Dispose()
            reader = Nothing

            ' The only value this function returns is True, which also covers an empty result.
            ' Failures reach the caller as exceptions.
            Return True
        Catch ex As Exception
            ' The exception is rethrown with the method name in front of the message and the
            ' original kept as the inner exception, so a caller sees which check failed.
            Throw New Exception("CHKGC25 " & ex.Message, ex)
        Finally
            ' This runs only when the reader was opened but the normal disposal above was not
            ' reached, for example when a conversion in the loop threw.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
    End Function

End Class
