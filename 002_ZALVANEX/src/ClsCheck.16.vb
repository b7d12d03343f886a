' Reads GETUE0 rows for one set of outside selection values, each with its matching GETUA0, GETUB0
' and GETUB02 rows, and checks their amounts. Each database row becomes one new column in the
' two-dimensional GETUERRW array, and OUTCNT counts the columns. For each checked item the column
' holds a check code, the amount stored on GETUE0, a comparison amount and a ○/× mark showing
' whether the two agree. The comparison amount comes either from the joined tables or from a sum
' of other GETUE0 columns. The rows are chosen by gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' which are defined outside this method, together with the g選択 argument. Results reach callers
' through GETUERRW and OUTCNT, not through the return value.
Imports System.Data.Odbc
Imports System.Web
Partial Public Class ClsCheck

    ''' <summary>
    ''' Returns True once the query and every row have been processed; a failure is rethrown, so
    ''' False is never returned. g選択 picks the filter: 0 checks only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
    ''' 1 checks every HCD whose 保険者マスタ row has SEL = 1, and any other value matches no rows.
    ''' </summary>
    Public Function GE0CHK6(ByVal g選択 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can still reach the reader.
        Dim odr As OdbcDataReader = Nothing
        Dim sql As String = ""

        ' Every column gets its table prefix as an alias (tb1_, tb2_ and so on), so the reader can
        ' be indexed by name even though the four tables share NENDO, TUKI, TCD and HCD.
        sql = "SELECT "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TUKI As tb1_TUKI"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.G0E060 As tb1_G0E060"
        sql += ", tb1.G0E061 As tb1_G0E061"
        sql += ", tb1.G0E063 As tb1_G0E063"
        sql += ", tb1.G0E064 As tb1_G0E064"
        sql += ", tb1.G0E020 As tb1_G0E020"
        sql += ", tb1.G0E042 As tb1_G0E042"
        sql += ", tb1.G0E043 As tb1_G0E043"
        sql += ", tb1.G0E044 As tb1_G0E044"
        sql += ", tb1.G0E136 As tb1_G0E136"
        sql += ", tb1.G0E141 As tb1_G0E141"
        sql += ", tb1.G0E156 As tb1_G0E156"
        sql += ", tb1.G0E040 As tb1_G0E040"
        sql += ", tb1.G0E067 As tb1_G0E067"
        sql += ", tb1.G0E041 As tb1_G0E041"
        sql += ", tb1.G0E077 As tb1_G0E077"
        sql += ", tb1.G0E087 As tb1_G0E087"
        sql += ", tb1.G0E165 As tb1_G0E165"
        sql += ", tb1.G0E066 As tb1_G0E066"
        sql += ", tb1.G0E068 As tb1_G0E068"
        sql += ", tb1.G0E069 As tb1_G0E069"
        sql += ", tb1.G0E070 As tb1_G0E070"
        sql += ", tb1.G0E071 As tb1_G0E071"
        sql += ", tb1.G0E072 As tb1_G0E072"
        sql += ", tb1.G0E073 As tb1_G0E073"
        sql += ", tb1.G0E074 As tb1_G0E074"
        sql += ", tb1.G0E075 As tb1_G0E075"
        sql += ", tb1.G0E076 As tb1_G0E076"
        sql += ", tb1.G0E078 As tb1_G0E078"
        sql += ", tb1.G0E079 As tb1_G0E079"
        sql += ", tb1.G0E080 As tb1_G0E080"
        sql += ", tb1.G0E081 As tb1_G0E081"
        sql += ", tb1.G0E082 As tb1_G0E082"
        sql += ", tb1.G0E083 As tb1_G0E083"
        sql += ", tb1.G0E084 As tb1_G0E084"
        sql += ", tb1.G0E085 As tb1_G0E085"
        sql += ", tb1.G0E086 As tb1_G0E086"
        sql += ", tb1.G0E088 As tb1_G0E088"
        sql += ", tb1.G0E089 As tb1_G0E089"
        sql += ", tb1.G0E090 As tb1_G0E090"
        sql += ", tb1.G0E140 As tb1_G0E140"
        sql += ", tb1.G0E142 As tb1_G0E142"
        sql += ", tb1.G0E143 As tb1_G0E143"
        sql += ", tb1.G0E144 As tb1_G0E144"
        sql += ", tb1.G0E178 As tb1_G0E178"
        sql += ", tb1.G0E179 As tb1_G0E179"
        sql += ", tb1.G0E180 As tb1_G0E180"
        sql += ", tb1.G0E181 As tb1_G0E181"
        sql += ", tb1.G0E182 As tb1_G0E182"
        ' Only these nine joined columns feed the comparison amounts; they are copied into
        ' workKURANO below.
        sql += ", tb2.G0A020 As tb2_G0A020"
        sql += ", tb2.G0A123 As tb2_G0A123"
        sql += ", tb3.G0B081 As tb3_G0B081"
        sql += ", tb3.G0B082 As tb3_G0B082"
        sql += ", tb3.G0B083 As tb3_G0B083"
        sql += ", tb3.G0B176 As tb3_G0B176"
        sql += ", tb3.G0B156 As tb3_G0B156"
        sql += ", tb4.G0B305 As tb4_G0B305"
        sql += ", tb4.G0B306 As tb4_G0B306"

        ' GETUE0 drives the query. The LEFT JOINs keep each of its rows even when a joined table
        ' has no match, and that table's columns then come back NULL.
        sql += " FROM GETUE0 As tb1 "
        sql += " LEFT JOIN GETUA0 As tb2"
        sql += " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        sql += " LEFT JOIN GETUB0 As tb3"
        ' For tb3 and tb4, an HCD of 0 on GETUE0 is matched to HCD 999 on the joined table, and
        ' any other HCD is matched to itself. Example: a GETUE0 row with HCD 0 picks up the GETUB0
        ' row with HCD 999, while HCD 12 picks up HCD 12.
        sql += " ON(tb3.NENDO=tb1.NENDO AND tb3.TUKI=tb1.TUKI AND tb3.TCD=tb1.TCD AND CASE tb1.HCD=0 WHEN TRUE THEN tb3.HCD=999 ELSE tb3.HCD=tb1.HCD END)"
        sql += " LEFT JOIN GETUB02 As tb4"
        sql += " ON(tb4.NENDO=tb1.NENDO AND tb4.TUKI=tb1.TUKI AND tb4.TCD=tb1.TCD AND CASE tb1.HCD=0 WHEN TRUE THEN tb4.HCD=999 ELSE tb4.HCD=tb1.HCD END)"
        ' NENDO, TUKI and TCD must equal the outside values exactly. The last condition drops HCD
        ' 300 through 888, so 0, 299 and 999 pass while 300 and 888 do not. Because g選択 is written
        ' into the SQL text, the database decides which HCD branch applies.
        sql += " where tb1.NENDO >= '2008/01/01' AND tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 )) AND (tb1.HCD<300 OR tb1.HCD>888) "

        ' Starts as False and becomes True at the end only if no exception escapes.
        GE0CHK6 = False
        Try
            ' If there are no rows, the loop is skipped, OUTCNT stays unchanged and the method
            ' still ends with True.
            odr = dbj.ExecuteSql2(sql)
            If odr.HasRows Then
                Dim dt As Date
                ' Has ten slots, of which 0 to 8 are used. Each used slot is filled from a joined
                ' column or stays "0".
                Dim workKURANO(9) As String
                While odr.Read
                    dt = odr("tb1_NENDO")
                    ' Reset on every row, so a NULL join result on this row yields "0" instead of
                    ' the previous row's value.
                    For i As Integer = 0 To 9
                        workKURANO(i) = "0"
                    Next
                    If odr.HasRows Then
                        ' Slot order does not follow column order. Slot 1 holds GETUA0's G0A123,
                        ' slots 2 to 6 come from GETUB0, and slots 7 and 8 come from GETUB02.
                        If Not IsDBNull(odr("tb2_G0A020")) Then workKURANO(0) = odr("tb2_G0A020")
                        If Not IsDBNull(odr("tb2_G0A123")) Then workKURANO(1) = odr("tb2_G0A123")
                        If Not IsDBNull(odr("tb3_G0B081")) Then workKURANO(2) = odr("tb3_G0B081")
                        If Not IsDBNull(odr("tb3_G0B082")) Then workKURANO(3) = odr("tb3_G0B082")
                        If Not IsDBNull(odr("tb3_G0B083")) Then workKURANO(4) = odr("tb3_G0B083")
                        If Not IsDBNull(odr("tb3_G0B176")) Then workKURANO(5) = odr("tb3_G0B176")
                        If Not IsDBNull(odr("tb3_G0B156")) Then workKURANO(6) = odr("tb3_G0B156")
                        If Not IsDBNull(odr("tb4_G0B305")) Then workKURANO(7) = odr("tb4_G0B305")
                        If Not IsDBNull(odr("tb4_G0B306")) Then workKURANO(8) = odr("tb4_G0B306")
                    End If
                    ' Holds the submission date as yyyy/MM/dd text. It is compared below with
                    ' T請求年月日 to decide which check codes are written.
                    Dim T帳票提出年月 As String = Date.Parse(odr("tb1_NENDO")).ToString("yyyy/MM/dd")
                    ' Takes the month of TUKI. Example: 2024/04/01 formats as 20240401, characters
                    ' 4 and 5 give "04", and the Decimal becomes 4.
                    Dim T受診年月 As Decimal = Date.Parse(odr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2)
                    ' For April and May this date becomes January 1 of TUKI's year; for other
                    ' months it is NENDO itself. So the two dates differ only for April or May
                    ' rows whose NENDO is not January 1 of that year. Example: TUKI 2024/05/01
                    ' with NENDO 2024/01/01 gives equal dates, while NENDO 2023/01/01 makes them
                    ' differ.
                    Dim T請求年月日 As String = If(T受診年月 = 4L Or T受診年月 = 5L, Date.Parse(odr("tb1_TUKI")).ToString("yyyy") & "/01/01", Date.Parse(odr("tb1_NENDO")).ToString("yyyy/MM/dd"))
                    Dim T合計適用区分 As Integer = Refer("運用環境", "SYSTEM", "")
                    Dim T一般合計HCD As Decimal = If(odr("tb1_HCD") = 0, 999, odr("tb1_HCD"))
                    ' Gives 52 when TUKI is April or May and its year differs from NENDO's,
                    ' otherwise 51. Example: TUKI 2024/04/01 with NENDO 2023/01/01 gives 52. This
                    ' value chooses the name stored in row 5.
                    Dim T広域 As Decimal = If((T受診年月 = 4L Or T受診年月 = 5L) And (Date.Parse(odr("tb1_NENDO")).ToString("yyyy") <> Date.Parse(odr("tb1_TUKI")).ToString("yyyy")), 52, 51)
                    ' Val reads the leading number of the text, and a slot left at "0" yields 0,
                    ' so an unmatched join compares as zero. The temp names do not follow slot
                    ' order; for example, temp056 comes from slot 1.
                    Dim temp036 As Decimal = Val(workKURANO(0)) + 0
                    Dim temp038 As Decimal = Val(workKURANO(2)) + 0
                    Dim temp042 As Decimal = Val(workKURANO(3)) + 0
                    Dim temp044 As Decimal = Val(workKURANO(4)) + 0
                    Dim temp052 As Decimal = Val(workKURANO(5)) + 0
                    Dim temp056 As Decimal = Val(workKURANO(1)) + 0
                    Dim temp074 As Decimal = Val(workKURANO(6)) + 0
                    Dim temp086 As Decimal = Val(workKURANO(7)) + 0
                    Dim temp096 As Decimal = Val(workKURANO(8)) + 0


                    ' OUTCNT is raised before writing, so each database row fills the column one
                    ' past the previous count, and OUTCNT always equals the last column written.
                    OUTCNT += 1
                    ' Preserve keeps the earlier columns. ReDim Preserve may change only the last
                    ' dimension, so if GETUERRW already exists its first upper bound must be 400,
                    ' or this line throws.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Rows 0 to 5 identify the column. From row 7 on, each checked item uses four
                    ' rows spaced 84 apart: the code in row k, the GETUE0 amount in k+84, the
                    ' comparison amount in k+168 and the mark in k+252. Example: the item in row 7
                    ' also uses rows 91, 175 and 259.
                    GETUERRW(0, OUTCNT) = Date.Parse(odr("tb1_NENDO")).ToString("yyyy/MM/dd") '帳票提出年月
                    If Not IsDBNull(odr("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(odr("tb1_TUKI")).ToString("yyyy/MM/dd") '診療年月
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = odr("tb1_TCD") '導入保険者
                    GETUERRW(3, OUTCNT) = odr("tb1_HCD") '保険者ｺｰﾄﾞ
                    ' Repeats the T広域 calculation, so row 4 always equals T広域.
                    GETUERRW(4, OUTCNT) = If((T受診年月 = 4L Or T受診年月 = 5L) And (Date.Parse(odr("tb1_NENDO")).ToString("yyyy") <> Date.Parse(odr("tb1_TUKI")).ToString("yyyy")), 52, 51) '広域・一般の別
                    GETUERRW(5, OUTCNT) = If(T広域 = 51, "事業月報Ｅ表", "前年度事業月報Ｅ表") '帳票名
                    GETUERRW(7, OUTCNT) = "EGEC021"
                    ' Amounts are stored with thousands separators; for example, 1234567 becomes
                    ' "1,234,567". The marks compare the raw values, not this text.
                    GETUERRW(91, OUTCNT) = Val(odr("tb1_G0E060")).ToString("#,0") '公費内訳1
                    GETUERRW(175, OUTCNT) = Val(odr("tb1_G0E061") + odr("tb1_G0E063") + odr("tb1_G0E064")).ToString("#,0") '公費内訳2
                    ' The mark is ○ when G0E060 equals G0E061 + G0E063 + G0E064, otherwise ×.
                    ' Example: 500 against 200 + 200 + 100 gives ○.
                    GETUERRW(259, OUTCNT) = If(odr("tb1_G0E060") = odr("tb1_G0E061") + odr("tb1_G0E063") + odr("tb1_G0E064"), "○", "×") '公費内訳チェック
                    ' Codes written under this condition stay empty for April and May rows whose
                    ' NENDO is not January 1 of TUKI's year, but their amounts and marks are still
                    ' written. Codes written without the condition, such as those in rows 7 and
                    ' 12, are always present.
                    GETUERRW(8, OUTCNT) = If(T請求年月日 = T帳票提出年月, "EGEC039", "") '2割負担者給付額
                    GETUERRW(92, OUTCNT) = Val(odr("tb1_G0E020")).ToString("#,0") '2割負担者給付額
                    GETUERRW(176, OUTCNT) = Val(temp036).ToString("#,0") '蘇生2割者給付額
                    GETUERRW(260, OUTCNT) = If(odr("tb1_G0E020") = temp036, "○", "×") '2割給付チェック
                    GETUERRW(9, OUTCNT) = If(T請求年月日 = T帳票提出年月, "EGEC045", "") '地方単独2割者給付額
                    GETUERRW(93, OUTCNT) = Val(odr("tb1_G0E042")).ToString("#,0") '地方単独2割者給付額
                    GETUERRW(177, OUTCNT) = Val(temp038).ToString("#,0") '単独2割者給付額
                    GETUERRW(261, OUTCNT) = If(odr("tb1_G0E042") = temp038, "○", "×") '地方単独2割者給付額チェック
                    GETUERRW(10, OUTCNT) = If(T請求年月日 = T帳票提出年月, "EGEC047", "") '看２割者給付額
                    GETUERRW(94, OUTCNT) = Val(odr("tb1_G0E043")).ToString("#,0") '看２割者給付額
                    GETUERRW(178, OUTCNT) = Val(temp042).ToString("#,0") '蘇生２看護２割者給付額
                    GETUERRW(262, OUTCNT) = If(odr("tb1_G0E043") = temp042, "○", "×") '看２割者給付額チェック
                    GETUERRW(11, OUTCNT) = If(T請求年月日 = T帳票提出年月, "EGEC049", "") '低所得者２割者給付額
                    GETUERRW(95, OUTCNT) = Val(odr("tb1_G0E044")).ToString("#,0") '低所得者２割者給付額
                    GETUERRW(179, OUTCNT) = Val(temp044).ToString("#,0") '低所得者２割者給付額（更正反映後）
                    GETUERRW(263, OUTCNT) = If(odr("tb1_G0E044") = temp044, "○", "×") '低所得２割者給付額チェック
                    ' Compares two GETUE0 columns instead of a joined value, so the check still
                    ' has real figures when no joined row exists.
                    GETUERRW(12, OUTCNT) = "EGEC050"
                    GETUERRW(96, OUTCNT) = Val(odr("tb1_G0E136")).ToString("#,0") '一部負担金
                    GETUERRW(180, OUTCNT) = Val(odr("tb1_G0E141")).ToString("#,0") '一部負担金（更正反映後）
                    GETUERRW(264, OUTCNT) = If(odr("tb1_G0E136") = odr("tb1_G0E141"), "○", "×") '一部負担金チェック
                    ' This item gets blanks of fixed widths (7, 16, 16 and 2 spaces) in place of a
                    ' code, amounts and mark.
                    GETUERRW(13, OUTCNT) = Space(7) '二割未収内訳
                    GETUERRW(97, OUTCNT) = Space(8 * 2) '二割未収内訳（２割負担者分額）
                    GETUERRW(181, OUTCNT) = Space(8 * 2) '二割未収内訳（計）
                    GETUERRW(265, OUTCNT) = Space(1 * 2) '二割未収内訳チェック
                    GETUERRW(14, OUTCNT) = If(T請求年月日 = T帳票提出年月, "EGEC056", "") '別表７２
                    GETUERRW(98, OUTCNT) = Val(odr("tb1_G0E156")).ToString("#,0") '別表７２
                    GETUERRW(182, OUTCNT) = Val(temp052).ToString("#,0") '蘇生別表７２（更正反映後）
                    GETUERRW(266, OUTCNT) = If(odr("tb1_G0E156") = temp052, "○", "×") '別表７２チェック
                    GETUERRW(15, OUTCNT) = "EGEC141"
                    GETUERRW(99, OUTCNT) = Val(odr("tb1_G0E040")).ToString("#,0") '小計（保険者）
                    GETUERRW(183, OUTCNT) = Val(odr("tb1_G0E067")).ToString("#,0") '小計（保険者）（更正反映後）
                    GETUERRW(267, OUTCNT) = If(odr("tb1_G0E040") = odr("tb1_G0E067"), "○", "×") '小計（保険者）チェック
                    GETUERRW(16, OUTCNT) = "EGEC142"
                    GETUERRW(100, OUTCNT) = Val(odr("tb1_G0E041")).ToString("#,0") '小計（公費計）
                    GETUERRW(184, OUTCNT) = Val(odr("tb1_G0E077")).ToString("#,0") '小計（公費計）（更正反映後）
                    GETUERRW(268, OUTCNT) = If(odr("tb1_G0E041") = odr("tb1_G0E077"), "○", "×") '小計（公費計）チェック
                    GETUERRW(17, OUTCNT) = "EGEC143"
                    GETUERRW(101, OUTCNT) = Val(odr("tb1_G0E043")).ToString("#,0") '合計（保険＋公費）
                    GETUERRW(185, OUTCNT) = Val(odr("tb1_G0E087")).ToString("#,0") '小計（保険＋公費）（更正反映後）
                    GETUERRW(269, OUTCNT) = If(odr("tb1_G0E043") = odr("tb1_G0E087"), "○", "×") '合計（保険＋公費）チェック
                    GETUERRW(19, OUTCNT) = "EGEC144"
                    GETUERRW(103, OUTCNT) = Val(odr("tb1_G0E042")).ToString("#,0") '合計（2割給付額）
                    ' The comparison amount here is the sum of two GETUE0 columns, G0E067 plus
                    ' G0E077.
                    GETUERRW(187, OUTCNT) = Val(odr("tb1_G0E067") + odr("tb1_G0E077")).ToString("#,0") '小計（２割給付額）（更正反映後）
                    GETUERRW(271, OUTCNT) = If(odr("tb1_G0E042") = odr("tb1_G0E067") + odr("tb1_G0E077"), "○", "×") '合計（2割給付額）チェック
                    GETUERRW(21, OUTCNT) = If(T請求年月日 = T帳票提出年月, "EGEC134", "") '高額の件数
                    GETUERRW(105, OUTCNT) = Val(odr("tb1_G0E165")).ToString("#,0") '高額の件数
                    GETUERRW(189, OUTCNT) = Val(temp056).ToString("#,0") '高額の件数（更正反映後）
                    GETUERRW(273, OUTCNT) = If(odr("tb1_G0E165") = temp056, "○", "×") '高額の件数チェック
                    GETUERRW(25, OUTCNT) = "EGEC023"
                    GETUERRW(109, OUTCNT) = Val(odr("tb1_G0E066")).ToString("#,0") '合計（現金給付額計）
                    ' The comparison is the next column minus the two after it plus the fourth;
                    ' for example, 1000 − 100 − 50 + 20 = 870, so a G0E066 of 870 gives ○. The
                    ' items through row 31 use the same pattern on the four columns that follow
                    ' each compared column.
                    GETUERRW(193, OUTCNT) = Val(odr("tb1_G0E067") - odr("tb1_G0E068") - odr("tb1_G0E069") + odr("tb1_G0E070")).ToString("#,0") '小計（現金給付額計）（更正反映後）
                    GETUERRW(277, OUTCNT) = If(odr("tb1_G0E066") = odr("tb1_G0E067") - odr("tb1_G0E068") - odr("tb1_G0E069") + odr("tb1_G0E070"), "○", "×") '合計（現金給付額計）チェック
                    GETUERRW(26, OUTCNT) = "EGEC024"
                    GETUERRW(110, OUTCNT) = Val(odr("tb1_G0E071")).ToString("#,0") '合計（現金給付額（再掲））
                    GETUERRW(194, OUTCNT) = Val(odr("tb1_G0E072") - odr("tb1_G0E073") - odr("tb1_G0E074") + odr("tb1_G0E075")).ToString("#,0") '小計（現金給付額（再掲））（更正反映後）
                    GETUERRW(278, OUTCNT) = If(odr("tb1_G0E071") = odr("tb1_G0E072") - odr("tb1_G0E073") - odr("tb1_G0E074") + odr("tb1_G0E075"), "○", "×") '合計（現金給付額（再掲））チェック
                    GETUERRW(27, OUTCNT) = "EGEC025"
                    GETUERRW(111, OUTCNT) = Val(odr("tb1_G0E076")).ToString("#,0") '合計（食事療養費・生活療養費現金給付額計）
                    GETUERRW(195, OUTCNT) = Val(odr("tb1_G0E077") - odr("tb1_G0E078") - odr("tb1_G0E079") + odr("tb1_G0E080")).ToString("#,0") '小計（食事療養費・生活療養費現金給付額計）（更正反映後）
                    GETUERRW(279, OUTCNT) = If(odr("tb1_G0E076") = odr("tb1_G0E077") - odr("tb1_G0E078") - odr("tb1_G0E079") + odr("tb1_G0E080"), "○", "×") '合計（食事療養費・生活療養費現金給付額計）チェック
                    GETUERRW(28, OUTCNT) = "EGEC026"
                    GETUERRW(112, OUTCNT) = Val(odr("tb1_G0E081")).ToString("#,0") '合計（食事療養費（再掲））
                    GETUERRW(196, OUTCNT) = Val(odr("tb1_G0E082") - odr("tb1_G0E083") - odr("tb1_G0E084") + odr("tb1_G0E085")).ToString("#,0") '小計（食事療養費（再掲））（更正反映後）
                    GETUERRW(280, OUTCNT) = If(odr("tb1_G0E081") = odr("tb1_G0E082") - odr("tb1_G0E083") - odr("tb1_G0E084") + odr("tb1_G0E085"), "○", "×") '合計（食事療養費（再掲））チェック
                    GETUERRW(29, OUTCNT) = "EGEC027"
                    GETUERRW(113, OUTCNT) = Val(odr("tb1_G0E086")).ToString("#,0") '合計（生活療養費（再掲））
                    GETUERRW(197, OUTCNT) = Val(odr("tb1_G0E087") - odr("tb1_G0E088") - odr("tb1_G0E089") + odr("tb1_G0E090")).ToString("#,0") '小計（生活療養費（再掲））（更正反映後）
                    GETUERRW(281, OUTCNT) = If(odr("tb1_G0E086") = odr("tb1_G0E087") - odr("tb1_G0E088") - odr("tb1_G0E089") + odr("tb1_G0E090"), "○", "×") '合計（生活療養費（再掲））チェック
                    GETUERRW(30, OUTCNT) = "EGEC051"
                    GETUERRW(114, OUTCNT) = Val(odr("tb1_G0E140")).ToString("#,0") '合計（診療報酬請求額計）
                    GETUERRW(198, OUTCNT) = Val(odr("tb1_G0E141") - odr("tb1_G0E142") - odr("tb1_G0E143") + odr("tb1_G0E144")).ToString("#,0") '小計（診療報酬請求額計）（更正反映後）
                    GETUERRW(282, OUTCNT) = If(odr("tb1_G0E140") = odr("tb1_G0E141") - odr("tb1_G0E142") - odr("tb1_G0E143") + odr("tb1_G0E144"), "○", "×") '合計（診療報酬請求額計）チェック
                    GETUERRW(31, OUTCNT) = "EGEC140"
                    GETUERRW(115, OUTCNT) = Val(odr("tb1_G0E178")).ToString("#,0") '合計（療養費請求額計）
                    GETUERRW(199, OUTCNT) = Val(odr("tb1_G0E179") - odr("tb1_G0E180") - odr("tb1_G0E181") + odr("tb1_G0E182")).ToString("#,0") '小計（療養費請求額計）（更正反映後）
                    GETUERRW(283, OUTCNT) = If(odr("tb1_G0E178") = odr("tb1_G0E179") - odr("tb1_G0E180") - odr("tb1_G0E181") + odr("tb1_G0E182"), "○", "×") '合計（療養費請求額計）チェック
                    ' Rows 32 to 34 compare GETUE0 amounts with temp074, temp086 and temp096,
                    ' which come from GETUB0 and GETUB02, so a missing joined row compares against
                    ' 0.
                    GETUERRW(32, OUTCNT) = If(T請求年月日 = T帳票提出年月, "EGEC145", "") '保険者分一部負担金
                    GETUERRW(116, OUTCNT) = Val(odr("tb1_G0E136")).ToString("#,0") '一部負担金
                    GETUERRW(200, OUTCNT) = Val(temp074).ToString("#,0") '保険者・単独分一部負担金（更正反映後）
                    GETUERRW(284, OUTCNT) = If(odr("tb1_G0E136") = temp074, "○", "×") '保険者分一部負担金チェック
                    GETUERRW(33, OUTCNT) = If(T請求年月日 = T帳票提出年月, "EGEC146", "") '一般分給付額
                    GETUERRW(117, OUTCNT) = Val(odr("tb1_G0E040")).ToString("#,0") '保険者分給付額
                    GETUERRW(201, OUTCNT) = Val(temp086).ToString("#,0") '一般分給付額（更正反映後）
                    GETUERRW(285, OUTCNT) = If(odr("tb1_G0E040") = temp086, "○", "×") '一般分給付額チェック
                    GETUERRW(34, OUTCNT) = If(T請求年月日 = T帳票提出年月, "EGEC147", "") '一般地方単独分給付額
                    GETUERRW(118, OUTCNT) = Val(odr("tb1_G0E041")).ToString("#,0") '単独分給付額
                    GETUERRW(202, OUTCNT) = Val(temp096).ToString("#,0") '一般地方単独分給付額（更正反映後）
                    GETUERRW(286, OUTCNT) = If(odr("tb1_G0E041") = temp096, "○", "×") '一般地方単独分給付額チェック

                End While
            End If

            ' After disposing, odr is set to Nothing so the Finally block does not dispose it
            ' again. When an exception skips these lines, the Finally block disposes the reader
            ' instead.
            odr.Dispose()
            odr = Nothing

        Catch ex As Exception
            ' Adds the method name in front of the message and keeps the original exception as
            ' InnerException.
            Throw New Exception("GE0CHK6 " & ex.Message, ex)
        Finally
            If Not odr Is Nothing Then
                odr.Dispose()
            End If
        End Try

        ' Reached only when no exception was thrown, including when the query returned no rows.
        GE0CHK6 = True
    End Function

End Class
