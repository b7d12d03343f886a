' Cross-checks one month's report rows against related tables and appends one result column per
' row to the shared GETUERRW array. CHKGC21_3 builds a single query that reads the GETUC0 row for
' the selected month, joins the same-month GETUC05 and GETUC04 rows, and joins the GETUB0 rows
' from two and three months earlier. For each result row it copies the joined values into a string
' buffer, derives month-dependent differences, and writes check codes, compared values and a mark
' into one new OUTCNT column. The globals gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gopt1, OUTCNT,
' GETUERRW and the dbj connection must be set before the call.
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck
    ''' <summary>
    ''' g選択 picks the row filter: 0 checks the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 checks every
    ''' insurer whose 保険者マスタ SEL is 1. Any other value matches no rows, so nothing is appended. The
    ''' function returns True when it finishes; any failure surfaces as an exception instead.
    ''' </summary>
    Public Function CHKGC21_3(ByVal g選択 As Integer) As Boolean


        ' Declared outside the Try so the Finally block can still dispose the reader if the query
        ' or a row conversion throws.
        Dim dr As OdbcDataReader = Nothing
        Dim sql As String = ""
        ' Every column is aliased with its table prefix so that columns with the same name from
        ' tb4 and tb5 (G0B154 and the others) can be read separately by alias.
        sql = "SELECT "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ", tb1.TUKI As tb1_TUKI"
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"
        sql = sql & ", tb1.G0C064 As tb1_G0C064"
        sql = sql & ", tb1.G0C105 As tb1_G0C105"
        sql = sql & ", tb1.G0C106 As tb1_G0C106"
        sql = sql & ", tb1.G0C066 As tb1_G0C066"
        sql = sql & ", tb1.G0C071 As tb1_G0C071"
        sql = sql & ", tb1.G0C036 As tb1_G0C036"
        sql = sql & ", tb1.G0C048 As tb1_G0C048"

        sql = sql & ", tb1.G0C034 As tb1_G0C034"
        sql = sql & ", tb1.G0C031 As tb1_G0C031"
        sql = sql & ", tb1.G0C032 As tb1_G0C032"
        sql = sql & ", tb1.G0C033 As tb1_G0C033"
        sql = sql & ", tb1.G0C035 As tb1_G0C035"
        sql = sql & ", tb1.G0C043 As tb1_G0C043"
        sql = sql & ", tb1.G0C044 As tb1_G0C044"
        sql = sql & ", tb1.G0C045 As tb1_G0C045"
        sql = sql & ", tb1.G0C046 As tb1_G0C046"
        sql = sql & ", tb1.G0C047 As tb1_G0C047"
        sql = sql & ", tb1.G0C074 As tb1_G0C074"


        sql = sql & ", tb2.G0C561 As tb2_G0C561"
        sql = sql & ", tb2.G0C564 As tb2_G0C564"
        sql = sql & ", tb2.G0C565 As tb2_G0C565"
        sql = sql & ", tb2.G0C566 As tb2_G0C566"
        sql = sql & ", tb2.G0C567 As tb2_G0C567"
        sql = sql & ", tb2.G0C568 As tb2_G0C568"
        sql = sql & ", tb2.G0C570 As tb2_G0C570"
        sql = sql & ", tb2.G0C572 As tb2_G0C572"
        sql = sql & ", tb2.G0C573 As tb2_G0C573"
        sql = sql & ", tb2.G0C574 As tb2_G0C574"
        sql = sql & ", tb2.G0C575 As tb2_G0C575"
        sql = sql & ", tb2.G0C576 As tb2_G0C576"
        sql = sql & ", tb2.G0C578 As tb2_G0C578"
        sql = sql & ", tb2.G0C580 As tb2_G0C580"
        sql = sql & ", tb3.G0C420 As tb3_G0C420"
        sql = sql & ", tb3.G0C421 As tb3_G0C421"
        sql = sql & ", tb3.G0C422 As tb3_G0C422"
        sql = sql & ", tb3.G0C423 As tb3_G0C423"
        sql = sql & ", tb3.G0C424 As tb3_G0C424"
        sql = sql & ", tb3.G0C425 As tb3_G0C425"
        sql = sql & ", tb3.G0C432 As tb3_G0C432"
        sql = sql & ", tb3.G0C433 As tb3_G0C433"
        sql = sql & ", tb3.G0C434 As tb3_G0C434"
        sql = sql & ", tb3.G0C435 As tb3_G0C435"
        sql = sql & ", tb3.G0C436 As tb3_G0C436"
        sql = sql & ", tb3.G0C437 As tb3_G0C437"

        sql = sql & ", tb4.G0B154 As tb4_G0B154"
        sql = sql & ", tb4.G0B077 As tb4_G0B077"
        sql = sql & ", tb4.G0B134 As tb4_G0B134"
        sql = sql & ", tb4.G0B139 As tb4_G0B139"
        ' tb5 selects the same four GETUB0 columns as tb4, but for a different month; the tb5_
        ' aliases keep the two copies apart.
        sql = sql & ", tb5.G0B154 As tb5_G0B154"
        sql = sql & ", tb5.G0B077 As tb5_G0B077"
        sql = sql & ", tb5.G0B134 As tb5_G0B134"
        sql = sql & ", tb5.G0B139 As tb5_G0B139"

        ' tb1 decides which rows come back. Each joined table is a LEFT JOIN, so a missing related
        ' row yields NULLs rather than dropping the tb1 row, and those NULLs end up as "0" in
        ' wChkData.
        sql = sql & " FROM GETUC0 As tb1 "

        ' tb2 and tb3 are matched on the full key, including the same TUKI as tb1.
        sql = sql & " LEFT JOIN GETUC05 As tb2"
        sql = sql & " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        sql = sql & " LEFT JOIN GETUC04 As tb3"
        sql = sql & " ON(tb3.NENDO=tb1.NENDO AND tb3.TUKI=tb1.TUKI AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        sql = sql & " LEFT JOIN GETUB0  As tb4"
        ' tb4 is the GETUB0 row two months before tb1's month, and tb5 (below) is the row three
        ' months before. For a TUKI in month 09, tb4 matches month 07 and tb5 matches month 06. A
        ' row is found only if it also has tb1's NENDO.
        sql = sql & " ON(tb1.NENDO=tb4.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.TUKI=(tb1.TUKI + interval '-2 month'))"
        sql = sql & " LEFT JOIN GETUB0  As tb5"
        sql = sql & " ON(tb1.NENDO=tb5.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.TUKI=(tb1.TUKI + interval '-3 month'))"

        ' Single quotes in gﾈﾝｹﾞﾂ are doubled so the value stays inside its literal, while TCD and
        ' HCD are inserted unquoted as numbers. g選択 is written into the SQL as a literal, so with
        ' 1 the filter reads (1=0 AND ...) OR (1=1 AND SEL=1), and only the second branch can
        ' match.
        sql = sql & " where tb1.TUKI='" & Replace(CStr(gﾈﾝｹﾞﾂ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "
        ' Stays False only while the query runs. The Catch rethrows, so a call that returns gives
        ' True.
        CHKGC21_3 = False

        Try

            ' dbj.ExecuteSql2 returns an open reader that this method owns and must dispose.
            dr = dbj.ExecuteSql2(sql)

            ' With no matching rows, nothing is appended to GETUERRW and OUTCNT is unchanged.
            If dr.HasRows Then
                Do While dr.Read

                    Dim wﾀｲﾄﾙ_年度 As Date
                    wﾀｲﾄﾙ_年度 = dr("tb1_NENDO")

                    ' There are 61 slots, and each starts as "0" so that a NULL or missing joined
                    ' column reads as zero through Val later. Only slots 0 to 57 are filled below.
                    Dim wChkData(60) As String
                    Dim ix As Integer

                    For ix = 0 To 60
                        wChkData(ix) = "0"
                    Next

                    If dr.HasRows Then

                        ' tb2 columns fill slots 0 to 26, and most of them are copied into two
                        ' neighbouring slots. The checks further down read slots 0 and 1 directly,
                        ' and the odd slots 3 to 25 in the paired sums.
                        If Not IsDBNull(dr("tb2_G0C561")) Then
                            wChkData(0) = dr("tb2_G0C561")
                        End If
                        If Not IsDBNull(dr("tb2_G0C564")) Then
                            wChkData(1) = dr("tb2_G0C564")
                        End If
                        If Not IsDBNull(dr("tb2_G0C564")) Then
                            wChkData(2) = dr("tb2_G0C564")
                        End If
                        If Not IsDBNull(dr("tb2_G0C565")) Then
                            wChkData(3) = dr("tb2_G0C565")
                        End If
                        If Not IsDBNull(dr("tb2_G0C565")) Then
                            wChkData(4) = dr("tb2_G0C565")
                        End If
                        If Not IsDBNull(dr("tb2_G0C566")) Then
                            wChkData(5) = dr("tb2_G0C566")
                        End If
                        If Not IsDBNull(dr("tb2_G0C566")) Then
                            wChkData(6) = dr("tb2_G0C566")
                        End If
                        If Not IsDBNull(dr("tb2_G0C567")) Then
                            wChkData(7) = dr("tb2_G0C567")
                        End If
                        If Not IsDBNull(dr("tb2_G0C567")) Then
                            wChkData(8) = dr("tb2_G0C567")
                        End If
                        If Not IsDBNull(dr("tb2_G0C568")) Then
                            wChkData(9) = dr("tb2_G0C568")
                        End If
                        If Not IsDBNull(dr("tb2_G0C568")) Then
                            wChkData(10) = dr("tb2_G0C568")
                        End If
                        If Not IsDBNull(dr("tb2_G0C570")) Then
                            wChkData(11) = dr("tb2_G0C570")
                        End If
                        If Not IsDBNull(dr("tb2_G0C570")) Then
                            wChkData(12) = dr("tb2_G0C570")
                        End If
                        If Not IsDBNull(dr("tb2_G0C572")) Then
                            wChkData(13) = dr("tb2_G0C572")
                        End If
                        If Not IsDBNull(dr("tb2_G0C572")) Then
                            wChkData(14) = dr("tb2_G0C572")
                        End If
                        If Not IsDBNull(dr("tb2_G0C573")) Then
                            wChkData(15) = dr("tb2_G0C573")
                        End If
                        If Not IsDBNull(dr("tb2_G0C573")) Then
                            wChkData(16) = dr("tb2_G0C573")
                        End If
                        If Not IsDBNull(dr("tb2_G0C574")) Then
                            wChkData(17) = dr("tb2_G0C574")
                        End If
                        If Not IsDBNull(dr("tb2_G0C574")) Then
                            wChkData(18) = dr("tb2_G0C574")
                        End If
                        If Not IsDBNull(dr("tb2_G0C575")) Then
                            wChkData(19) = dr("tb2_G0C575")
                        End If
                        If Not IsDBNull(dr("tb2_G0C575")) Then
                            wChkData(20) = dr("tb2_G0C575")
                        End If
                        If Not IsDBNull(dr("tb2_G0C576")) Then
                            wChkData(21) = dr("tb2_G0C576")
                        End If
                        If Not IsDBNull(dr("tb2_G0C576")) Then
                            wChkData(22) = dr("tb2_G0C576")
                        End If
                        If Not IsDBNull(dr("tb2_G0C578")) Then
                            wChkData(23) = dr("tb2_G0C578")
                        End If
                        If Not IsDBNull(dr("tb2_G0C578")) Then
                            wChkData(24) = dr("tb2_G0C578")
                        End If
                        If Not IsDBNull(dr("tb2_G0C580")) Then
                            wChkData(25) = dr("tb2_G0C580")
                        End If
                        If Not IsDBNull(dr("tb2_G0C580")) Then
                            wChkData(26) = dr("tb2_G0C580")
                        End If

                        ' tb3 columns fill slots 27 to 49 in the same way. The sums pair slot 27
                        ' or an even slot from 28 to 48 with a tb2 slot, for example 3 with 27 and
                        ' 5 with 28.
                        If Not IsDBNull(dr("tb3_G0C420")) Then
                            wChkData(27) = dr("tb3_G0C420")
                        End If
                        If Not IsDBNull(dr("tb3_G0C421")) Then
                            wChkData(28) = dr("tb3_G0C421")
                        End If
                        If Not IsDBNull(dr("tb3_G0C421")) Then
                            wChkData(29) = dr("tb3_G0C421")
                        End If
                        If Not IsDBNull(dr("tb3_G0C422")) Then
                            wChkData(30) = dr("tb3_G0C422")
                        End If
                        If Not IsDBNull(dr("tb3_G0C422")) Then
                            wChkData(31) = dr("tb3_G0C422")
                        End If
                        If Not IsDBNull(dr("tb3_G0C423")) Then
                            wChkData(32) = dr("tb3_G0C423")
                        End If
                        If Not IsDBNull(dr("tb3_G0C423")) Then
                            wChkData(33) = dr("tb3_G0C423")
                        End If
                        If Not IsDBNull(dr("tb3_G0C424")) Then
                            wChkData(34) = dr("tb3_G0C424")
                        End If
                        If Not IsDBNull(dr("tb3_G0C424")) Then
                            wChkData(35) = dr("tb3_G0C424")
                        End If
                        If Not IsDBNull(dr("tb3_G0C425")) Then
                            wChkData(36) = dr("tb3_G0C425")
                        End If
                        If Not IsDBNull(dr("tb3_G0C425")) Then
                            wChkData(37) = dr("tb3_G0C425")
                        End If
                        If Not IsDBNull(dr("tb3_G0C432")) Then
                            wChkData(38) = dr("tb3_G0C432")
                        End If
                        If Not IsDBNull(dr("tb3_G0C432")) Then
                            wChkData(39) = dr("tb3_G0C432")
                        End If
                        If Not IsDBNull(dr("tb3_G0C433")) Then
                            wChkData(40) = dr("tb3_G0C433")
                        End If
                        If Not IsDBNull(dr("tb3_G0C433")) Then
                            wChkData(41) = dr("tb3_G0C433")
                        End If
                        If Not IsDBNull(dr("tb3_G0C434")) Then
                            wChkData(42) = dr("tb3_G0C434")
                        End If
                        If Not IsDBNull(dr("tb3_G0C434")) Then
                            wChkData(43) = dr("tb3_G0C434")
                        End If
                        If Not IsDBNull(dr("tb3_G0C435")) Then
                            wChkData(44) = dr("tb3_G0C435")
                        End If
                        If Not IsDBNull(dr("tb3_G0C435")) Then
                            wChkData(45) = dr("tb3_G0C435")
                        End If
                        If Not IsDBNull(dr("tb3_G0C436")) Then
                            wChkData(46) = dr("tb3_G0C436")
                        End If
                        If Not IsDBNull(dr("tb3_G0C436")) Then
                            wChkData(47) = dr("tb3_G0C436")
                        End If
                        If Not IsDBNull(dr("tb3_G0C437")) Then
                            wChkData(48) = dr("tb3_G0C437")
                        End If
                        If Not IsDBNull(dr("tb3_G0C437")) Then
                            wChkData(49) = dr("tb3_G0C437")
                        End If
                        ' From here the slots alternate between the two GETUB0 joins: even slots
                        ' 50, 52, 54 and 56 hold the two-months-earlier tb4 values, and odd slots
                        ' 51, 53, 55 and 57 hold the three-months-earlier tb5 values of the same
                        ' column.
                        If Not IsDBNull(dr("tb4_G0B154")) Then
                            wChkData(50) = dr("tb4_G0B154")
                        End If
                        If Not IsDBNull(dr("tb5_G0B154")) Then
                            wChkData(51) = dr("tb5_G0B154")
                        End If
                        If Not IsDBNull(dr("tb4_G0B077")) Then
                            wChkData(52) = dr("tb4_G0B077")
                        End If
                        If Not IsDBNull(dr("tb5_G0B077")) Then
                            wChkData(53) = dr("tb5_G0B077")
                        End If
                        If Not IsDBNull(dr("tb4_G0B134")) Then
                            wChkData(54) = dr("tb4_G0B134")
                        End If
                        If Not IsDBNull(dr("tb5_G0B134")) Then
                            wChkData(55) = dr("tb5_G0B134")
                        End If
                        If Not IsDBNull(dr("tb4_G0B139")) Then
                            wChkData(56) = dr("tb4_G0B139")
                        End If
                        If Not IsDBNull(dr("tb5_G0B139")) Then
                            wChkData(57) = dr("tb5_G0B139")
                        End If

                    End If

                    ' The two-digit month ("01" to "12") drives both the derived values and the
                    ' month-specific check codes. In month 06 each derived value is the tb4 figure
                    ' alone. In any other month it is tb4 minus tb5: for example, tb4 G0B134 = 500
                    ' and tb5 G0B134 = 300 give wG0C097 = 200, while month 06 gives 500.
                    Dim wtuki As String = DateTime.Parse(dr("tb1_TUKI")).ToString("MM")

                    'ハ ○当月貸借対照表の特定資金収支差額（65）＝収支決算書の翌年度繰越支払資金（73）
                    Dim wG0C065 As Decimal = If(wtuki = "06", Val(wChkData(50)), Val(wChkData(50)) - Val(wChkData(51)))
                    'ニ ○当月貸借対照表の社会福祉充実残額（85）＝社会福祉充実計画の社会福祉充実残額の計（53(1)②⑫）
                    Dim wG0C086 As Decimal = If(wtuki = "06", Val(wChkData(52)), Val(wChkData(52)) - Val(wChkData(53)))
                    'ホ ○社会福祉充実財産の借入金等の充当（96）＝当月までの貸借対照表の返済額(153)の計－（前事業年度末の計算書類の返済額(153)の計)
                    Dim wG0C097 As Decimal = If(wtuki = "06", Val(wChkData(54)), Val(wChkData(54)) - Val(wChkData(55)))
                    'ヘ ○社会福祉充実財産の取崩による額（107）＝（当月までの収支決算書の取崩による額(311)の計）－（前事業年度末の収支計算書の取崩による額(311)の計）
                    Dim wG0C111 As Decimal = If(wtuki = "06", Val(wChkData(56)), Val(wChkData(56)) - Val(wChkData(57)))

                    ' OUTCNT is advanced before writing, so each row fills column OUTCNT+1 of the
                    ' previous count and earlier columns are left untouched.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the first dimension
                    ' stays fixed at 0 to 400 and each new column keeps earlier results.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Slots 0 to 3 identify the row (NENDO and TUKI as yyyy/MM/dd, then TCD and
                    ' HCD). Slots 4 and 5 are the same constant category and label for every row
                    ' this method writes.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy/MM/dd")
                    ' TUKI is checked for NULL here, but wtuki above has already parsed it, so a
                    ' NULL TUKI would already have raised an exception.
                    If Not IsDBNull(dr("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(dr("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If

                    GETUERRW(2, OUTCNT) = dr("tb1_TCD")
                    GETUERRW(3, OUTCNT) = dr("tb1_HCD")
                    GETUERRW(4, OUTCNT) = "32"
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（２）"
                    ' Each check uses four slots spaced 84 apart: the code at slot i, the left
                    ' value at i+84, the right value at i+168 and the mark at i+252. EGC2068 at
                    ' slot 6 therefore uses 90, 174 and 258. Values are formatted with "#,0", so
                    ' 1234567 becomes "1,234,567".
                    GETUERRW(6, OUTCNT) = "EGC2068"
                    GETUERRW(90, OUTCNT) = Val(dr("tb1_G0C064")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = "0"
                    ' ○ means the condition holds and △ means it does not. Here the condition is
                    ' that G0C064 is positive, and the right-hand value is fixed at "0".
                    GETUERRW(258, OUTCNT) = If(dr("tb1_G0C064") > 0, "○", "△")

                    GETUERRW(7, OUTCNT) = "EGC2071"
                    GETUERRW(91, OUTCNT) = Val(dr("tb1_G0C105")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(dr("tb1_G0C106")).ToString("#,0")
                    ' Passes when G0C105 does not exceed G0C106. The next check applies the same
                    ' rule to G0C066 against G0C071.
                    GETUERRW(259, OUTCNT) = If(dr("tb1_G0C105") <= dr("tb1_G0C106"), "○", "△")

                    GETUERRW(8, OUTCNT) = "EGC2072"
                    GETUERRW(92, OUTCNT) = Val(dr("tb1_G0C066")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = Val(dr("tb1_G0C071")).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(dr("tb1_G0C066") <= dr("tb1_G0C071"), "○", "△")

                    GETUERRW(9, OUTCNT) = "EGC2073"
                    GETUERRW(93, OUTCNT) = Val(dr("tb1_G0C036")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(wChkData(0)).ToString("#,0")
                    ' EGC2073 compares G0C036 with the tb2 G0C561 value in slot 0, and EGC2074
                    ' below compares G0C048 with G0C564 in slot 1.
                    GETUERRW(261, OUTCNT) = If(dr("tb1_G0C036") >= wChkData(0), "○", "△")

                    GETUERRW(10, OUTCNT) = "EGC2074"
                    GETUERRW(94, OUTCNT) = Val(dr("tb1_G0C048")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(wChkData(1)).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(dr("tb1_G0C048") >= wChkData(1), "○", "△")

                    ' Check positions 11 and 12 are written as empty strings in all four groups,
                    ' so the new column holds values there rather than nothing.
                    GETUERRW(11, OUTCNT) = ""
                    GETUERRW(95, OUTCNT) = ""
                    GETUERRW(179, OUTCNT) = ""
                    GETUERRW(263, OUTCNT) = ""

                    GETUERRW(12, OUTCNT) = ""
                    GETUERRW(96, OUTCNT) = ""
                    GETUERRW(180, OUTCNT) = ""
                    GETUERRW(264, OUTCNT) = ""

                    ' The code is set only when G0C034 is positive, but the value and mark slots
                    ' are filled regardless. A row with G0C034 of zero or less therefore carries a
                    ' mark under a blank code.
                    GETUERRW(13, OUTCNT) = If(dr("tb1_G0C034") > 0, "EGC2078", "")
                    GETUERRW(97, OUTCNT) = Val(dr("tb1_G0C064")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = (0).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(dr("tb1_G0C064") > 0, "○", "△")

                    GETUERRW(14, OUTCNT) = "EGC2095"
                    GETUERRW(98, OUTCNT) = Val(dr("tb1_G0C031")).ToString("#,0")
                    ' From here through EGC2110, each tb1 column must be at least the sum of a tb2
                    ' slot and a tb3 slot. For example, G0C031 = 1,000 against slot 3 = 600 and
                    ' slot 27 = 300 gives a sum of 900 and ○; with slot 27 = 500 the sum is 1,100
                    ' and the mark is △.
                    GETUERRW(182, OUTCNT) = (Val(wChkData(3)) + Val(wChkData(27))).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(dr("tb1_G0C031") >= (Val(wChkData(3)) + Val(wChkData(27))), "○", "△")

                    GETUERRW(15, OUTCNT) = "EGC2096"
                    GETUERRW(99, OUTCNT) = Val(dr("tb1_G0C032")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(wChkData(5) + Val(wChkData(28))).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(dr("tb1_G0C032") >= (Val(wChkData(5)) + Val(wChkData(28))), "○", "△")

                    GETUERRW(16, OUTCNT) = "EGC2097"
                    GETUERRW(100, OUTCNT) = Val(dr("tb1_G0C033")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = (Val(wChkData(7)) + Val(wChkData(30))).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(dr("tb1_G0C033") >= (Val(wChkData(7)) + Val(wChkData(30))), "○", "△")

                    GETUERRW(17, OUTCNT) = "EGC2098"
                    GETUERRW(101, OUTCNT) = Val(dr("tb1_G0C034")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = (Val(wChkData(9)) + Val(wChkData(32))).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(dr("tb1_G0C034") >= (Val(wChkData(9)) + Val(wChkData(32))), "○", "△")

                    GETUERRW(18, OUTCNT) = "EGC2100"
                    GETUERRW(102, OUTCNT) = Val(dr("tb1_G0C035")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = (Val(wChkData(11)) + Val(wChkData(34))).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(dr("tb1_G0C035") >= (Val(wChkData(11)) + Val(wChkData(34))), "○", "△")

                    GETUERRW(19, OUTCNT) = "EGC2102"
                    GETUERRW(103, OUTCNT) = Val(dr("tb1_G0C036")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = (Val(wChkData(13)) + Val(wChkData(36))).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(dr("tb1_G0C036") >= (Val(wChkData(13)) + Val(wChkData(36))), "○", "△")

                    GETUERRW(20, OUTCNT) = "EGC2103"
                    GETUERRW(104, OUTCNT) = Val(dr("tb1_G0C043")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = (Val(wChkData(15)) + Val(wChkData(38))).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(dr("tb1_G0C043") >= (Val(wChkData(15)) + Val(wChkData(38))), "○", "△")

                    GETUERRW(21, OUTCNT) = "EGC2104"
                    GETUERRW(105, OUTCNT) = Val(dr("tb1_G0C044")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = (Val(wChkData(17)) + Val(wChkData(40))).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(dr("tb1_G0C044") >= (Val(wChkData(17)) + Val(wChkData(40))), "○", "△")

                    GETUERRW(22, OUTCNT) = "EGC2105"
                    GETUERRW(106, OUTCNT) = Val(dr("tb1_G0C045")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = (Val(wChkData(19)) + Val(wChkData(42))).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(dr("tb1_G0C045") >= (Val(wChkData(19)) + Val(wChkData(42))), "○", "△")

                    GETUERRW(23, OUTCNT) = "EGC2106"
                    GETUERRW(107, OUTCNT) = Val(dr("tb1_G0C046")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = (Val(wChkData(21)) + Val(wChkData(44))).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(dr("tb1_G0C046") >= (Val(wChkData(21)) + Val(wChkData(44))), "○", "△")

                    GETUERRW(24, OUTCNT) = "EGC2108"
                    GETUERRW(108, OUTCNT) = Val(dr("tb1_G0C047")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = (Val(wChkData(23)) + Val(wChkData(46))).ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(dr("tb1_G0C047") >= (Val(wChkData(23)) + Val(wChkData(46))), "○", "△")

                    ' EGC2110 is the last of the paired sums, comparing G0C048 with tb2 G0C580
                    ' (slot 25) plus tb3 G0C437 (slot 48).
                    GETUERRW(25, OUTCNT) = "EGC2110"
                    GETUERRW(109, OUTCNT) = Val(dr("tb1_G0C048")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = (Val(wChkData(25)) + Val(wChkData(48))).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(dr("tb1_G0C048") >= (Val(wChkData(25)) + Val(wChkData(48))), "○", "△")

                    ' The code depends on the month and rises by 3 per month from EGC2118 for "06"
                    ' to EGC2151 for "05". Because wtuki always comes from an "MM" format, the
                    ' empty fallback is never reached. For "09" this slot gets EGC2127.
                    GETUERRW(26, OUTCNT) = If(wtuki = "06", "EGC2118", _
                                           If(wtuki = "07", "EGC2121", _
                                           If(wtuki = "08", "EGC2124", _
                                           If(wtuki = "09", "EGC2127", _
                                           If(wtuki = "10", "EGC2130", _
                                           If(wtuki = "11", "EGC2133", _
                                           If(wtuki = "12", "EGC2136", _
                                           If(wtuki = "01", "EGC2139", _
                                           If(wtuki = "02", "EGC2142", _
                                           If(wtuki = "03", "EGC2145", _
                                           If(wtuki = "04", "EGC2148", _
                                           If(wtuki = "05", "EGC2151", ""))))))))))))
                    ' G0C048 is compared for equality with wG0C097, the month-adjusted G0B134
                    ' figure from the two GETUB0 joins.
                    GETUERRW(110, OUTCNT) = Val(dr("tb1_G0C048")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = wG0C097.ToString("#,0")
                    ' On a mismatch the mark is △ when gopt1 is "0" or empty, and ▲ for any other
                    ' gopt1 value.
                    GETUERRW(278, OUTCNT) = If(dr("tb1_G0C048") = wG0C097, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))

                    ' Uses the same month mapping shifted up by one, from EGC2119 for "06" to
                    ' EGC2152 for "05", so "09" gives EGC2128.
                    GETUERRW(27, OUTCNT) = If(wtuki = "06", "EGC2119", _
                                           If(wtuki = "07", "EGC2122", _
                                           If(wtuki = "08", "EGC2125", _
                                           If(wtuki = "09", "EGC2128", _
                                           If(wtuki = "10", "EGC2131", _
                                           If(wtuki = "11", "EGC2134", _
                                           If(wtuki = "12", "EGC2137", _
                                           If(wtuki = "01", "EGC2140", _
                                           If(wtuki = "02", "EGC2143", _
                                           If(wtuki = "03", "EGC2146", _
                                           If(wtuki = "04", "EGC2149", _
                                           If(wtuki = "05", "EGC2152", ""))))))))))))
                    GETUERRW(111, OUTCNT) = Val(dr("tb1_G0C074")).ToString("#,0")
                    ' wG0C111 is the month-adjusted G0B139 figure: tb4 alone in month 06,
                    ' otherwise tb4 minus tb5.
                    GETUERRW(195, OUTCNT) = wG0C111.ToString("#,0")
                    ' This check requires exact equality, and unlike the previous one it gives △
                    ' on a mismatch whatever gopt1 is.
                    GETUERRW(279, OUTCNT) = If(dr("tb1_G0C074") = wG0C111, "○", "△")

                Loop

            End If

            ' The reader is cleared after disposal so the Finally block does not dispose it a
            ' second time.
            dr.Dispose()
            dr = Nothing

        Catch ex As Exception
            ' The exception is rethrown with the method name prefixed to its message and the
            ' original kept as the inner exception, so the caller sees which check failed.
            Throw New Exception("CHKGC21_3 " + ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when the query and every row finished without an exception.
        CHKGC21_3 = True

    End Function

End Class
