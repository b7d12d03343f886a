' Compares the B-table figures of one month in GETUB02 with the row for the same NENDO, TCD and
' HCD one month earlier, and writes one result record per matching row into the GETUERRW grid.
' CHKGB12_41 builds a self-joined query filtered by gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and,
' depending on g選択, by either gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or the SEL flag in 保険者マスタ. For each row it buffers the
' previous-month figures as strings, increments OUTCNT and grows GETUERRW by one column. It then
' fills header slots and, for each check item, a code, the current amount, a comparison amount and
' a ○/△/▲ mark. Neither OUTCNT nor GETUERRW is reset here, so new records are added after whatever
' earlier calls left in them.
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck
    ''' <summary> 事業月報チェック用 XXX月 B表 </summary>
    ''' <param name="g選択">0:選択した保険者名を対象  1:今月のﾃﾞｰﾀがない保険者を除く</param>
    Public Function CHKGB12_41(ByVal g選択 As Integer) As Boolean
        ' The False set here is never what callers get. An empty result and a finished loop both
        ' reach RSCLOSE and return True, and any failure inside Try is rethrown, so True only
        ' means the check ran, not that every item passed.
        CHKGB12_41 = False
        ' The reader is declared outside Try so that Finally can dispose it after an exception or
        ' after the jump taken when the query returns nothing.
        Dim rs As OdbcDataReader = Nothing
        Dim SQL As String = ""

        ' Every column gets a tb1_ or tb3_ alias because both sides of the self-join carry the
        ' same G0B names. The loop reads values only through these aliases, so renaming an alias
        ' here means renaming it in the loop too.
        SQL = "SELECT "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TUKI As tb1_TUKI"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.G0B246 As tb1_G0B246"
        SQL = SQL & ", tb1.G0B279 As tb1_G0B279"
        SQL = SQL & ", tb1.G0B254 As tb1_G0B254"
        SQL = SQL & ", tb1.G0B255 As tb1_G0B255"
        SQL = SQL & ", tb1.G0B280 As tb1_G0B280"
        SQL = SQL & ", tb1.G0B278 As tb1_G0B278"
        SQL = SQL & ", tb1.G0B282 As tb1_G0B282"
        SQL = SQL & ", tb1.G0B301 As tb1_G0B301"
        SQL = SQL & ", tb1.G0B302 As tb1_G0B302"
        SQL = SQL & ", tb1.G0B220 As tb1_G0B220"
        SQL = SQL & ", tb1.G0B231 As tb1_G0B231"
        SQL = SQL & ", tb1.G0B235 As tb1_G0B235"
        SQL = SQL & ", tb1.G0B293 As tb1_G0B293"
        SQL = SQL & ", tb1.G0B294 As tb1_G0B294"
        SQL = SQL & ", tb1.G0B295 As tb1_G0B295"
        SQL = SQL & ", tb1.G0B296 As tb1_G0B296"
        SQL = SQL & ", tb1.G0B297 As tb1_G0B297"
        SQL = SQL & ", tb1.G0B298 As tb1_G0B298"
        SQL = SQL & ", tb1.G0B299 As tb1_G0B299"
        SQL = SQL & ", tb1.G0B300 As tb1_G0B300"
        SQL = SQL & ", tb1.G0B303 As tb1_G0B303"
        SQL = SQL & ", tb1.G0B304 As tb1_G0B304"
        SQL = SQL & ", tb1.G0B226 As tb1_G0B226"
        SQL = SQL & ", tb1.G0B244 As tb1_G0B244"
        SQL = SQL & ", tb1.G0B229 As tb1_G0B229"
        SQL = SQL & ", tb1.G0B309 As tb1_G0B309"
        SQL = SQL & ", tb1.G0B312 As tb1_G0B312"
        SQL = SQL & ", tb1.G0B320 As tb1_G0B320"
        SQL = SQL & ", tb1.G0B313 As tb1_G0B313"
        SQL = SQL & ", tb1.G0B322 As tb1_G0B322"
        SQL = SQL & ", tb1.G0B314 As tb1_G0B314"
        SQL = SQL & ", tb1.G0B321 As tb1_G0B321"
        SQL = SQL & ", tb1.G0B323 As tb1_G0B323"
        SQL = SQL & ", tb1.G0B315 As tb1_G0B315"
        SQL = SQL & ", tb1.G0B316 As tb1_G0B316"
        SQL = SQL & ", tb1.G0B317 As tb1_G0B317"
        SQL = SQL & ", tb1.G0B259 As tb1_G0B259"
        SQL = SQL & ", tb1.G0B256 As tb1_G0B256"
        SQL = SQL & ", tb1.G0B260 As tb1_G0B260"
        SQL = SQL & ", tb1.G0B257 As tb1_G0B257"
        SQL = SQL & ", tb1.G0B473 As tb1_G0B473"

        ' These previous-month columns come from the LEFT JOIN, so all of them are NULL when no
        ' earlier row exists, and the loop then keeps its "0" defaults for them.
        SQL = SQL & ", tb3.G0B254 As tb3_G0B254"
        SQL = SQL & ", tb3.G0B255 As tb3_G0B255"
        SQL = SQL & ", tb3.G0B280 As tb3_G0B280"
        SQL = SQL & ", tb3.G0B278 As tb3_G0B278"
        SQL = SQL & ", tb3.G0B280 As tb3_G0B280"
        SQL = SQL & ", tb3.G0B301 As tb3_G0B301"
        SQL = SQL & ", tb3.G0B302 As tb3_G0B302"
        SQL = SQL & ", tb3.G0B220 As tb3_G0B220"
        SQL = SQL & ", tb3.G0B231 As tb3_G0B231"
        SQL = SQL & ", tb3.G0B235 As tb3_G0B235"
        SQL = SQL & ", tb3.G0B293 As tb3_G0B293"
        SQL = SQL & ", tb3.G0B294 As tb3_G0B294"
        SQL = SQL & ", tb3.G0B295 As tb3_G0B295"
        SQL = SQL & ", tb3.G0B296 As tb3_G0B296"
        SQL = SQL & ", tb3.G0B297 As tb3_G0B297"
        SQL = SQL & ", tb3.G0B298 As tb3_G0B298"
        SQL = SQL & ", tb3.G0B299 As tb3_G0B299"
        SQL = SQL & ", tb3.G0B301 As tb3_G0B301"
        SQL = SQL & ", tb3.G0B302 As tb3_G0B302"
        SQL = SQL & ", tb3.G0B300 As tb3_G0B300"
        SQL = SQL & ", tb3.G0B303 As tb3_G0B303"
        SQL = SQL & ", tb3.G0B304 As tb3_G0B304"
        SQL = SQL & ", tb3.G0B226 As tb3_G0B226"
        SQL = SQL & ", tb3.G0B244 As tb3_G0B244"
        SQL = SQL & ", tb3.G0B229 As tb3_G0B229"
        SQL = SQL & ", tb3.G0B246 As tb3_G0B246"
        SQL = SQL & ", tb3.G0B309 As tb3_G0B309"
        SQL = SQL & ", tb3.G0B312 As tb3_G0B312"
        SQL = SQL & ", tb3.G0B320 As tb3_G0B320"
        SQL = SQL & ", tb3.G0B313 As tb3_G0B313"
        SQL = SQL & ", tb3.G0B322 As tb3_G0B322"
        SQL = SQL & ", tb3.G0B314 As tb3_G0B314"
        SQL = SQL & ", tb3.G0B321 As tb3_G0B321"
        SQL = SQL & ", tb3.G0B323 As tb3_G0B323"
        SQL = SQL & ", tb3.G0B315 As tb3_G0B315"
        SQL = SQL & ", tb3.G0B316 As tb3_G0B316"
        SQL = SQL & ", tb3.G0B317 As tb3_G0B317"
        SQL = SQL & ", tb3.G0B259 As tb3_G0B259"
        SQL = SQL & ", tb3.G0B256 As tb3_G0B256"
        SQL = SQL & ", tb3.G0B260 As tb3_G0B260"
        SQL = SQL & ", tb3.G0B257 As tb3_G0B257"
        SQL = SQL & ", tb3.G0B473 As tb3_G0B473"

        SQL = SQL & " FROM GETUB02 As tb1 "

        ' tb3 is the row with the same NENDO, TCD and HCD whose TUKI is exactly one month before
        ' tb1.TUKI. LEFT keeps the current row even when that earlier month was never stored.
        SQL = SQL & " LEFT JOIN GETUB02 As tb3"
        ' The month match is an exact equality on the shifted TUKI, so a previous row only joins
        ' when its TUKI equals tb1.TUKI minus one month, as computed by the database's interval
        ' arithmetic.
        SQL = SQL & " ON(tb1.NENDO=tb3.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.TUKI=(tb1.TUKI + interval '-1 month'))"

        '款 事業勘定　項 移送事業費

        SQL = SQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND " _
                  & "tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND " _
                  & "tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND " _
                  & "((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" _
                  & " OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND " _
                  & "tb1.HCD between 1 AND 299 "
        ' The WHERE clause above inlines g選択 as a literal. With 1, the test reads (1=0 AND …) OR
        ' (1=1 AND SEL=1), so every HCD whose 保険者マスタ SEL is 1 is checked; with 0 only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' is checked, and any other value matches no row. HCD must lie between 1 and 299 in both
        ' modes, and the SEL subquery must give at most one row per TCD/HCD pair.
        Try
            rs = dbj.ExecuteSql2(SQL)
            ' With no matching row, control jumps to RSCLOSE. Leaving Try by GoTo still runs
            ' Finally, which disposes the reader, and OUTCNT and GETUERRW stay untouched.
            If Not rs.HasRows Then
                GoTo RSCLOSE
            End If

            ' Each pass handles one current-month row and appends exactly one column to GETUERRW.
            Do Until rs.Read = False
                Dim wDATE As Date = rs("tb1_NENDO")
                ' v holds the previous-month figures as strings in slots 0 to 110. Seeding every
                ' slot with "0" makes a missing or NULL previous value format and compare as zero.
                Dim v(110) As String
                For i As Integer = 0 To 110
                    v(i) = "0"
                Next i

                ' HasRows was already confirmed before the loop, so this block runs for every row.
                If rs.HasRows Then
                    '前年度
                    If Not IsDBNull(rs("tb3_G0B254")) Then v(1) = rs("tb3_G0B254")
                    ' Most tb3 columns are copied into two adjacent slots, here 2 and 3. The
                    ' checks further down read v(1) and the lower slot of such pairs, such as
                    ' v(2), v(4), v(6) and v(10).
                    If Not IsDBNull(rs("tb3_G0B255")) Then v(2) = rs("tb3_G0B255")
                    If Not IsDBNull(rs("tb3_G0B255")) Then v(3) = rs("tb3_G0B255")
                    If Not IsDBNull(rs("tb3_G0B280")) Then v(4) = rs("tb3_G0B280")
                    If Not IsDBNull(rs("tb3_G0B280")) Then v(5) = rs("tb3_G0B280")
                    If Not IsDBNull(rs("tb3_G0B278")) Then v(6) = rs("tb3_G0B278")
                    If Not IsDBNull(rs("tb3_G0B278")) Then v(7) = rs("tb3_G0B278")
                    If Not IsDBNull(rs("tb3_G0B280")) Then v(8) = rs("tb3_G0B280")
                    If Not IsDBNull(rs("tb3_G0B280")) Then v(9) = rs("tb3_G0B280")
                    If Not IsDBNull(rs("tb3_G0B301")) Then v(10) = rs("tb3_G0B301")
                    If Not IsDBNull(rs("tb3_G0B301")) Then v(11) = rs("tb3_G0B301")
                    If Not IsDBNull(rs("tb3_G0B302")) Then v(12) = rs("tb3_G0B302")
                    If Not IsDBNull(rs("tb3_G0B302")) Then v(13) = rs("tb3_G0B302")
                    If Not IsDBNull(rs("tb3_G0B220")) Then v(14) = rs("tb3_G0B220")
                    If Not IsDBNull(rs("tb3_G0B220")) Then v(15) = rs("tb3_G0B220")
                    If Not IsDBNull(rs("tb3_G0B231")) Then v(16) = rs("tb3_G0B231")
                    If Not IsDBNull(rs("tb3_G0B231")) Then v(17) = rs("tb3_G0B231")
                    ' The slot numbers jump from 17 to 26, and later from 59 to 70 and from 71 to
                    ' 80; slots in these gaps keep "0".
                    If Not IsDBNull(rs("tb3_G0B235")) Then v(26) = rs("tb3_G0B235")
                    If Not IsDBNull(rs("tb3_G0B235")) Then v(27) = rs("tb3_G0B235")
                    If Not IsDBNull(rs("tb3_G0B293")) Then v(28) = rs("tb3_G0B293")
                    If Not IsDBNull(rs("tb3_G0B293")) Then v(29) = rs("tb3_G0B293")
                    If Not IsDBNull(rs("tb3_G0B294")) Then v(30) = rs("tb3_G0B294")
                    If Not IsDBNull(rs("tb3_G0B294")) Then v(31) = rs("tb3_G0B294")
                    If Not IsDBNull(rs("tb3_G0B295")) Then v(32) = rs("tb3_G0B295")
                    If Not IsDBNull(rs("tb3_G0B295")) Then v(33) = rs("tb3_G0B295")
                    If Not IsDBNull(rs("tb3_G0B296")) Then v(34) = rs("tb3_G0B296")
                    If Not IsDBNull(rs("tb3_G0B296")) Then v(35) = rs("tb3_G0B296")
                    If Not IsDBNull(rs("tb3_G0B297")) Then v(36) = rs("tb3_G0B297")
                    If Not IsDBNull(rs("tb3_G0B297")) Then v(37) = rs("tb3_G0B297")
                    If Not IsDBNull(rs("tb3_G0B298")) Then v(38) = rs("tb3_G0B298")
                    If Not IsDBNull(rs("tb3_G0B298")) Then v(39) = rs("tb3_G0B298")
                    If Not IsDBNull(rs("tb3_G0B299")) Then v(40) = rs("tb3_G0B299")
                    If Not IsDBNull(rs("tb3_G0B299")) Then v(41) = rs("tb3_G0B299")
                    If Not IsDBNull(rs("tb3_G0B301")) Then v(42) = rs("tb3_G0B301")
                    If Not IsDBNull(rs("tb3_G0B301")) Then v(43) = rs("tb3_G0B301")
                    If Not IsDBNull(rs("tb3_G0B302")) Then v(44) = rs("tb3_G0B302")
                    If Not IsDBNull(rs("tb3_G0B302")) Then v(45) = rs("tb3_G0B302")
                    If Not IsDBNull(rs("tb3_G0B300")) Then v(46) = rs("tb3_G0B300")
                    If Not IsDBNull(rs("tb3_G0B300")) Then v(47) = rs("tb3_G0B300")
                    If Not IsDBNull(rs("tb3_G0B303")) Then v(48) = rs("tb3_G0B303")
                    If Not IsDBNull(rs("tb3_G0B303")) Then v(49) = rs("tb3_G0B303")
                    If Not IsDBNull(rs("tb3_G0B304")) Then v(50) = rs("tb3_G0B304")
                    If Not IsDBNull(rs("tb3_G0B304")) Then v(51) = rs("tb3_G0B304")
                    If Not IsDBNull(rs("tb3_G0B226")) Then v(52) = rs("tb3_G0B226")
                    If Not IsDBNull(rs("tb3_G0B226")) Then v(53) = rs("tb3_G0B226")
                    If Not IsDBNull(rs("tb3_G0B244")) Then v(54) = rs("tb3_G0B244")
                    If Not IsDBNull(rs("tb3_G0B244")) Then v(55) = rs("tb3_G0B244")
                    If Not IsDBNull(rs("tb3_G0B229")) Then v(56) = rs("tb3_G0B229")
                    If Not IsDBNull(rs("tb3_G0B229")) Then v(57) = rs("tb3_G0B229")
                    If Not IsDBNull(rs("tb3_G0B246")) Then v(58) = rs("tb3_G0B246")
                    If Not IsDBNull(rs("tb3_G0B246")) Then v(59) = rs("tb3_G0B246")
                    If Not IsDBNull(rs("tb3_G0B309")) Then v(70) = rs("tb3_G0B309")
                    If Not IsDBNull(rs("tb3_G0B309")) Then v(71) = rs("tb3_G0B309")
                    If Not IsDBNull(rs("tb3_G0B312")) Then v(80) = rs("tb3_G0B312")
                    If Not IsDBNull(rs("tb3_G0B312")) Then v(81) = rs("tb3_G0B312")
                    If Not IsDBNull(rs("tb3_G0B320")) Then v(82) = rs("tb3_G0B320")
                    If Not IsDBNull(rs("tb3_G0B320")) Then v(83) = rs("tb3_G0B320")
                    If Not IsDBNull(rs("tb3_G0B313")) Then v(84) = rs("tb3_G0B313")
                    If Not IsDBNull(rs("tb3_G0B313")) Then v(85) = rs("tb3_G0B313")
                    If Not IsDBNull(rs("tb3_G0B322")) Then v(86) = rs("tb3_G0B322")
                    If Not IsDBNull(rs("tb3_G0B322")) Then v(87) = rs("tb3_G0B322")
                    If Not IsDBNull(rs("tb3_G0B314")) Then v(88) = rs("tb3_G0B314")
                    If Not IsDBNull(rs("tb3_G0B314")) Then v(89) = rs("tb3_G0B314")
                    If Not IsDBNull(rs("tb3_G0B321")) Then v(90) = rs("tb3_G0B321")
                    If Not IsDBNull(rs("tb3_G0B321")) Then v(91) = rs("tb3_G0B321")
                    If Not IsDBNull(rs("tb3_G0B323")) Then v(92) = rs("tb3_G0B323")
                    If Not IsDBNull(rs("tb3_G0B323")) Then v(93) = rs("tb3_G0B323")
                    If Not IsDBNull(rs("tb3_G0B315")) Then v(94) = rs("tb3_G0B315")
                    If Not IsDBNull(rs("tb3_G0B315")) Then v(95) = rs("tb3_G0B315")
                    If Not IsDBNull(rs("tb3_G0B316")) Then v(96) = rs("tb3_G0B316")
                    If Not IsDBNull(rs("tb3_G0B316")) Then v(97) = rs("tb3_G0B316")
                    If Not IsDBNull(rs("tb3_G0B317")) Then v(98) = rs("tb3_G0B317")
                    If Not IsDBNull(rs("tb3_G0B317")) Then v(99) = rs("tb3_G0B317")
                    If Not IsDBNull(rs("tb3_G0B259")) Then v(100) = rs("tb3_G0B259")
                    If Not IsDBNull(rs("tb3_G0B259")) Then v(101) = rs("tb3_G0B259")
                    If Not IsDBNull(rs("tb3_G0B256")) Then v(102) = rs("tb3_G0B256")
                    If Not IsDBNull(rs("tb3_G0B256")) Then v(103) = rs("tb3_G0B256")
                    If Not IsDBNull(rs("tb3_G0B260")) Then v(104) = rs("tb3_G0B260")
                    If Not IsDBNull(rs("tb3_G0B260")) Then v(105) = rs("tb3_G0B260")
                    If Not IsDBNull(rs("tb3_G0B257")) Then v(106) = rs("tb3_G0B257")
                    If Not IsDBNull(rs("tb3_G0B257")) Then v(107) = rs("tb3_G0B257")
                    If Not IsDBNull(rs("tb3_G0B473")) Then v(108) = rs("tb3_G0B473")
                    If Not IsDBNull(rs("tb3_G0B473")) Then v(109) = rs("tb3_G0B473")
                End If

                ' 20 marks a report for the previous fiscal year. This holds when the TUKI month,
                ' read from characters 4–5 of its yyyyMMdd text, is 04 or 05 and the TUKI year
                ' differs from the NENDO year. For example, NENDO in year N with TUKI in May of
                ' year N+1 gives 20, while TUKI in May of year N gives 21.
                Dim i共済 As Decimal = CDec(If((DateTime.Parse(rs("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(rs("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(rs("tb1_TUKI")).ToString("yyyy"), 20, 21))
                ' The years and the month are kept as formatted strings. "MM" always yields two
                ' digits, so later tests such as s提出月 >= "04" And s提出月 <= "05" work as plain
                ' string comparisons.
                Dim s年度年 As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                Dim s提出年 As String = DateTime.Parse(rs("tb1_TUKI")).ToString("yyyy")
                Dim s提出月 As String = DateTime.Parse(rs("tb1_TUKI")).ToString("MM")

                ' OUTCNT is not reset here, so the new record lands after any records that earlier
                ' calls added.
                OUTCNT += 1
                ' ReDim Preserve can only grow the last dimension, so each record is a column: the
                ' first index (0 to 400) picks the slot and the second picks the record. Existing
                ' columns keep their values, and the new column starts with default values.
                ReDim Preserve GETUERRW(400, OUTCNT)

                '1.基本
                GETUERRW(0, OUTCNT) = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy/MM/dd")
                If Not IsDBNull(rs("tb1_TUKI")) Then
                    GETUERRW(1, OUTCNT) = DateTime.Parse(rs("tb1_TUKI")).ToString("yyyy/MM/dd")
                Else
                    GETUERRW(1, OUTCNT) = ""
                End If
                GETUERRW(2, OUTCNT) = rs("tb1_TCD")
                GETUERRW(3, OUTCNT) = rs("tb1_HCD")
                ' Slot 4 repeats the i共済 test and stores 20 or 21. Slot 5 turns that flag into the
                ' report label, adding （前年） for 20.
                GETUERRW(4, OUTCNT) = If((DateTime.Parse(rs("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(rs("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(rs("tb1_TUKI")).ToString("yyyy"), 20, 21)
                GETUERRW(5, OUTCNT) = If(i共済 = 20, "事業月報Ｂ表（前年）", "事業月報Ｂ表")
                ' Each check item n uses four slots spaced 84 apart. Slot n holds the code, n+84
                ' the current amount, n+168 the comparison amount and n+252 the mark. For item 7
                ' these are the code EGB1027 and slots 91, 175 and 259.
                GETUERRW(7, OUTCNT) = "EGB1027"

                '2.B表
                GETUERRW(91, OUTCNT) = Val(rs("tb1_G0B246")).ToString("#,0") '1移送事業費
                GETUERRW(175, OUTCNT) = Val(rs("tb1_G0B279")).ToString("#,0") '2移送金額計
                ' Item 7 compares two current-month columns rather than two months. The mark is ○
                ' when G0B246 equals G0B279; otherwise it is △ when gopt1 is "0" or empty and ▲
                ' for any other gopt1.
                GETUERRW(259, OUTCNT) = If(rs("tb1_G0B246") = rs("tb1_G0B279"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
                ' Item 8 is written blank in all four slots. Items 19–22, 40–44 and 47–50 below
                ' follow the same pattern.
                GETUERRW(8, OUTCNT) = ""
                GETUERRW(92, OUTCNT) = ""
                GETUERRW(176, OUTCNT) = ""
                GETUERRW(260, OUTCNT) = ""
                ' The code slot is left empty only for the April report in the NENDO year itself;
                ' every other month carries EGB1031. The amount and the mark are filled in either
                ' case.
                GETUERRW(9, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1031")
                GETUERRW(93, OUTCNT) = Val(rs("tb1_G0B254")).ToString("#,0")
                GETUERRW(177, OUTCNT) = Val(v(1)).ToString("#,0")
                ' The mark is ○ when the raw current field is not below the previous-month value
                ' in v(1), and △ otherwise. It uses the raw field, not the Val result shown in
                ' slot 93.
                GETUERRW(261, OUTCNT) = If(rs("tb1_G0B254") >= v(1), "○", "△")
                GETUERRW(10, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1033")
                GETUERRW(94, OUTCNT) = Val(rs("tb1_G0B255")).ToString("#,0")
                GETUERRW(178, OUTCNT) = Val(v(2)).ToString("#,0")
                GETUERRW(262, OUTCNT) = If(rs("tb1_G0B255") >= v(2), "○", "△")

                GETUERRW(11, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1037")
                GETUERRW(95, OUTCNT) = Val(rs("tb1_G0B280")).ToString("#,0")
                GETUERRW(179, OUTCNT) = Val(v(4)).ToString("#,0")
                GETUERRW(263, OUTCNT) = If(rs("tb1_G0B280") >= v(4), "○", "△")

                ' Items 12 and 13 carry a code only in the previous-year case: the TUKI year
                ' differs from the NENDO year and the month is "04" or "05". Both items demand
                ' equality with the previous month instead of >=.
                GETUERRW(12, OUTCNT) = If(s提出年 <> s年度年 And s提出月 >= "04" And s提出月 <= "05", "EGB1043", "")
                GETUERRW(96, OUTCNT) = Val(rs("tb1_G0B278")).ToString("#,0")
                GETUERRW(180, OUTCNT) = Val(v(6)).ToString("#,0")
                GETUERRW(264, OUTCNT) = If(rs("tb1_G0B278") = v(6), "○", "△")

                GETUERRW(13, OUTCNT) = If(s提出年 <> s年度年 And s提出月 >= "04" And s提出月 <= "05", "EGB1052", "")
                ' Item 13 shows G0B280 against v(4) like item 11, but its mark needs an exact
                ' match.
                GETUERRW(97, OUTCNT) = Val(rs("tb1_G0B280")).ToString("#,0")
                GETUERRW(181, OUTCNT) = Val(v(4)).ToString("#,0")
                GETUERRW(265, OUTCNT) = If(rs("tb1_G0B280") = v(4), "○", "△")

                ' Items 14 to 16 carry a code only for a May report whose year differs from the
                ' NENDO year.
                GETUERRW(14, OUTCNT) = If(s提出年 <> s年度年 And s提出月 = "05", "EGB1060", "")
                GETUERRW(98, OUTCNT) = Val(rs("tb1_G0B282")).ToString("#,0")
                ' Item 14 compares G0B282 with a fixed zero instead of a previous-month figure.
                ' Slot 182 shows "0", and the mark is ○ only when G0B282 equals 0.
                GETUERRW(182, OUTCNT) = CInt(0 + 0).ToString("#,0")
                GETUERRW(266, OUTCNT) = If(rs("tb1_G0B282") = CInt(0), "○", "△")

                GETUERRW(15, OUTCNT) = If(s提出年 <> s年度年 And s提出月 = "05", "EGB1154", "")
                GETUERRW(99, OUTCNT) = Val(rs("tb1_G0B301")).ToString("#,0")
                GETUERRW(183, OUTCNT) = Val(v(10)).ToString("#,0")
                ' Items 15 and 16 require G0B301 and G0B302 to equal last month's values exactly.
                GETUERRW(267, OUTCNT) = If(rs("tb1_G0B301") = v(10), "○", "△")

                GETUERRW(16, OUTCNT) = If(s提出年 <> s年度年 And s提出月 = "05", "EGB1155", "")
                GETUERRW(100, OUTCNT) = Val(rs("tb1_G0B302")).ToString("#,0")
                GETUERRW(184, OUTCNT) = Val(v(12)).ToString("#,0")
                GETUERRW(268, OUTCNT) = If(rs("tb1_G0B302") = v(12), "○", "△")

                ' From here on most items follow one rule. The code is blank only for the April
                ' report in the NENDO year, and the mark is ○ when the current value is >= the
                ' previous-month copy in v.
                GETUERRW(17, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1166")
                GETUERRW(101, OUTCNT) = Val(rs("tb1_G0B220")).ToString("#,0")
                GETUERRW(185, OUTCNT) = Val(v(14)).ToString("#,0")
                GETUERRW(269, OUTCNT) = If(rs("tb1_G0B220") >= v(14), "○", "△")

                GETUERRW(18, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1167")
                GETUERRW(102, OUTCNT) = Val(rs("tb1_G0B231")).ToString("#,0")
                GETUERRW(186, OUTCNT) = Val(v(16)).ToString("#,0")
                GETUERRW(270, OUTCNT) = If(rs("tb1_G0B231") >= v(16), "○", "△")

                GETUERRW(19, OUTCNT) = ""
                GETUERRW(103, OUTCNT) = ""
                GETUERRW(187, OUTCNT) = ""
                GETUERRW(271, OUTCNT) = ""

                GETUERRW(20, OUTCNT) = ""
                GETUERRW(104, OUTCNT) = ""
                GETUERRW(188, OUTCNT) = ""
                GETUERRW(272, OUTCNT) = ""

                GETUERRW(21, OUTCNT) = ""
                GETUERRW(105, OUTCNT) = ""
                GETUERRW(189, OUTCNT) = ""
                GETUERRW(273, OUTCNT) = ""

                GETUERRW(22, OUTCNT) = ""
                GETUERRW(106, OUTCNT) = ""
                GETUERRW(190, OUTCNT) = ""
                GETUERRW(274, OUTCNT) = ""

                GETUERRW(23, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1182")
                GETUERRW(107, OUTCNT) = Val(rs("tb1_G0B235")).ToString("#,0")
                GETUERRW(191, OUTCNT) = Val(v(26)).ToString("#,0")
                GETUERRW(275, OUTCNT) = If(rs("tb1_G0B235") >= v(26), "○", "△")

                GETUERRW(24, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1185")
                GETUERRW(108, OUTCNT) = Val(rs("tb1_G0B293")).ToString("#,0")
                GETUERRW(192, OUTCNT) = Val(v(28)).ToString("#,0")
                GETUERRW(276, OUTCNT) = If(rs("tb1_G0B293") >= v(28), "○", "△")

                GETUERRW(25, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1186")
                GETUERRW(109, OUTCNT) = Val(rs("tb1_G0B294")).ToString("#,0")
                GETUERRW(193, OUTCNT) = Val(v(30)).ToString("#,0")
                GETUERRW(277, OUTCNT) = If(rs("tb1_G0B294") >= v(30), "○", "△")

                GETUERRW(26, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1187")
                GETUERRW(110, OUTCNT) = Val(rs("tb1_G0B295")).ToString("#,0")
                GETUERRW(194, OUTCNT) = Val(v(32)).ToString("#,0")
                GETUERRW(278, OUTCNT) = If(rs("tb1_G0B295") >= v(32), "○", "△")

                GETUERRW(27, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1188")
                GETUERRW(111, OUTCNT) = Val(rs("tb1_G0B296")).ToString("#,0")
                GETUERRW(195, OUTCNT) = Val(v(34)).ToString("#,0")
                GETUERRW(279, OUTCNT) = If(rs("tb1_G0B296") >= v(34), "○", "△")

                GETUERRW(28, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1190")
                GETUERRW(112, OUTCNT) = Val(rs("tb1_G0B297")).ToString("#,0")
                GETUERRW(196, OUTCNT) = Val(v(36)).ToString("#,0")
                GETUERRW(280, OUTCNT) = If(rs("tb1_G0B297") >= v(36), "○", "△")

                GETUERRW(29, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1191")
                GETUERRW(113, OUTCNT) = Val(rs("tb1_G0B298")).ToString("#,0")
                GETUERRW(197, OUTCNT) = Val(v(38)).ToString("#,0")
                GETUERRW(281, OUTCNT) = If(rs("tb1_G0B298") >= v(38), "○", "△")

                GETUERRW(30, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1193")
                GETUERRW(114, OUTCNT) = Val(rs("tb1_G0B299")).ToString("#,0")
                GETUERRW(198, OUTCNT) = Val(v(40)).ToString("#,0")
                GETUERRW(282, OUTCNT) = If(rs("tb1_G0B299") >= v(40), "○", "△")

                ' Items 31 and 32 reuse G0B301 and G0B302 and their v(10) and v(12) copies from
                ' items 15 and 16, this time with >= instead of equality.
                GETUERRW(31, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1196")
                GETUERRW(115, OUTCNT) = Val(rs("tb1_G0B301")).ToString("#,0")
                GETUERRW(199, OUTCNT) = Val(v(10)).ToString("#,0")
                GETUERRW(283, OUTCNT) = If(rs("tb1_G0B301") >= v(10), "○", "△")

                GETUERRW(32, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1199")
                GETUERRW(116, OUTCNT) = Val(rs("tb1_G0B302")).ToString("#,0")
                GETUERRW(200, OUTCNT) = Val(v(12)).ToString("#,0")
                GETUERRW(284, OUTCNT) = If(rs("tb1_G0B302") >= v(12), "○", "△")

                GETUERRW(33, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1205")
                GETUERRW(117, OUTCNT) = Val(rs("tb1_G0B300")).ToString("#,0")
                GETUERRW(201, OUTCNT) = Val(v(46)).ToString("#,0")
                GETUERRW(285, OUTCNT) = If(rs("tb1_G0B300") >= v(46), "○", "△")

                GETUERRW(34, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1206")
                GETUERRW(118, OUTCNT) = Val(rs("tb1_G0B303")).ToString("#,0")
                GETUERRW(202, OUTCNT) = Val(v(48)).ToString("#,0")
                GETUERRW(286, OUTCNT) = If(rs("tb1_G0B303") >= v(48), "○", "△")

                GETUERRW(35, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1207")
                GETUERRW(119, OUTCNT) = Val(rs("tb1_G0B304")).ToString("#,0")
                GETUERRW(203, OUTCNT) = Val(v(50)).ToString("#,0")
                GETUERRW(287, OUTCNT) = If(rs("tb1_G0B304") >= v(50), "○", "△")

                GETUERRW(36, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1210")
                GETUERRW(120, OUTCNT) = Val(rs("tb1_G0B226")).ToString("#,0")
                GETUERRW(204, OUTCNT) = Val(v(52)).ToString("#,0")
                GETUERRW(288, OUTCNT) = If(rs("tb1_G0B226") >= v(52), "○", "△")

                GETUERRW(37, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1211")
                GETUERRW(121, OUTCNT) = Val(rs("tb1_G0B244")).ToString("#,0")
                GETUERRW(205, OUTCNT) = Val(v(54)).ToString("#,0")
                GETUERRW(289, OUTCNT) = If(rs("tb1_G0B244") >= v(54), "○", "△")

                GETUERRW(38, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1212")
                GETUERRW(122, OUTCNT) = Val(rs("tb1_G0B229")).ToString("#,0")
                GETUERRW(206, OUTCNT) = Val(v(56)).ToString("#,0")
                GETUERRW(290, OUTCNT) = If(rs("tb1_G0B229") >= v(56), "○", "△")

                ' Item 39 checks G0B246, the field also shown in item 7, against its
                ' previous-month copy in v(58).
                GETUERRW(39, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1218")
                GETUERRW(123, OUTCNT) = Val(rs("tb1_G0B246")).ToString("#,0")
                GETUERRW(207, OUTCNT) = Val(v(58)).ToString("#,0")
                GETUERRW(291, OUTCNT) = If(rs("tb1_G0B246") >= v(58), "○", "△")

                GETUERRW(40, OUTCNT) = ""
                GETUERRW(124, OUTCNT) = ""
                GETUERRW(208, OUTCNT) = ""
                GETUERRW(292, OUTCNT) = ""

                GETUERRW(41, OUTCNT) = ""
                GETUERRW(125, OUTCNT) = ""
                GETUERRW(209, OUTCNT) = ""
                GETUERRW(293, OUTCNT) = ""

                GETUERRW(42, OUTCNT) = ""
                GETUERRW(126, OUTCNT) = ""
                GETUERRW(210, OUTCNT) = ""
                GETUERRW(294, OUTCNT) = ""

                GETUERRW(43, OUTCNT) = ""
                GETUERRW(127, OUTCNT) = ""
                GETUERRW(211, OUTCNT) = ""
                GETUERRW(295, OUTCNT) = ""

                GETUERRW(44, OUTCNT) = ""
                GETUERRW(128, OUTCNT) = ""
                GETUERRW(212, OUTCNT) = ""
                GETUERRW(296, OUTCNT) = ""

                ' Item 45 is skipped. Slots 45, 129, 213 and 297 are never assigned, so they keep
                ' the default the new column was created with.
                GETUERRW(46, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1236")
                GETUERRW(130, OUTCNT) = Val(rs("tb1_G0B309")).ToString("#,0")
                GETUERRW(214, OUTCNT) = Val(v(70)).ToString("#,0")
                GETUERRW(298, OUTCNT) = If(rs("tb1_G0B309") >= v(70), "○", "△")

                GETUERRW(47, OUTCNT) = ""
                GETUERRW(131, OUTCNT) = ""
                GETUERRW(215, OUTCNT) = ""
                GETUERRW(299, OUTCNT) = ""

                GETUERRW(48, OUTCNT) = ""
                GETUERRW(132, OUTCNT) = ""
                GETUERRW(216, OUTCNT) = ""
                GETUERRW(300, OUTCNT) = ""

                GETUERRW(49, OUTCNT) = ""
                GETUERRW(133, OUTCNT) = ""
                GETUERRW(217, OUTCNT) = ""
                GETUERRW(301, OUTCNT) = ""

                GETUERRW(50, OUTCNT) = ""
                GETUERRW(134, OUTCNT) = ""
                GETUERRW(218, OUTCNT) = ""
                GETUERRW(302, OUTCNT) = ""

                ' Items 51 to 65 follow the >= rule in field order, each reading the lower v slot
                ' of its pair, from v(80) up to v(108).
                GETUERRW(51, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1241")
                GETUERRW(135, OUTCNT) = Val(rs("tb1_G0B312")).ToString("#,0")
                GETUERRW(219, OUTCNT) = Val(v(80)).ToString("#,0")
                GETUERRW(303, OUTCNT) = If(rs("tb1_G0B312") >= v(80), "○", "△")

                GETUERRW(52, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1242")
                GETUERRW(136, OUTCNT) = Val(rs("tb1_G0B320")).ToString("#,0")
                GETUERRW(220, OUTCNT) = Val(v(82)).ToString("#,0")
                GETUERRW(304, OUTCNT) = If(rs("tb1_G0B320") >= v(82), "○", "△")


                GETUERRW(53, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1243")
                GETUERRW(137, OUTCNT) = Val(rs("tb1_G0B313")).ToString("#,0")
                GETUERRW(221, OUTCNT) = Val(v(84)).ToString("#,0")
                GETUERRW(305, OUTCNT) = If(rs("tb1_G0B313") >= v(84), "○", "△")

                GETUERRW(54, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1244")
                GETUERRW(138, OUTCNT) = Val(rs("tb1_G0B322")).ToString("#,0")
                GETUERRW(222, OUTCNT) = Val(v(86)).ToString("#,0")
                GETUERRW(306, OUTCNT) = If(rs("tb1_G0B322") >= v(86), "○", "△")

                GETUERRW(55, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1245")
                GETUERRW(139, OUTCNT) = Val(rs("tb1_G0B314")).ToString("#,0")
                GETUERRW(223, OUTCNT) = Val(v(88)).ToString("#,0")
                GETUERRW(307, OUTCNT) = If(rs("tb1_G0B314") >= v(88), "○", "△")

                GETUERRW(56, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1246")
                GETUERRW(140, OUTCNT) = Val(rs("tb1_G0B321")).ToString("#,0")
                GETUERRW(224, OUTCNT) = Val(v(90)).ToString("#,0")
                GETUERRW(308, OUTCNT) = If(rs("tb1_G0B321") >= v(90), "○", "△")

                GETUERRW(57, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1247")
                GETUERRW(141, OUTCNT) = Val(rs("tb1_G0B323")).ToString("#,0")
                GETUERRW(225, OUTCNT) = Val(v(92)).ToString("#,0")
                GETUERRW(309, OUTCNT) = If(rs("tb1_G0B323") >= v(92), "○", "△")

                GETUERRW(58, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1248")
                GETUERRW(142, OUTCNT) = Val(rs("tb1_G0B315")).ToString("#,0")
                GETUERRW(226, OUTCNT) = Val(v(94)).ToString("#,0")
                GETUERRW(310, OUTCNT) = If(rs("tb1_G0B315") >= v(94), "○", "△")


                GETUERRW(59, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1249")
                GETUERRW(143, OUTCNT) = Val(rs("tb1_G0B316")).ToString("#,0")
                GETUERRW(227, OUTCNT) = Val(v(96)).ToString("#,0")
                GETUERRW(311, OUTCNT) = If(rs("tb1_G0B316") >= v(96), "○", "△")


                GETUERRW(60, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1250")
                GETUERRW(144, OUTCNT) = Val(rs("tb1_G0B317")).ToString("#,0")
                GETUERRW(228, OUTCNT) = Val(v(98)).ToString("#,0")
                GETUERRW(312, OUTCNT) = If(rs("tb1_G0B317") >= v(98), "○", "△")

                GETUERRW(61, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1253")
                GETUERRW(145, OUTCNT) = Val(rs("tb1_G0B259")).ToString("#,0")
                GETUERRW(229, OUTCNT) = Val(v(100)).ToString("#,0")
                GETUERRW(313, OUTCNT) = If(rs("tb1_G0B259") >= v(100), "○", "△")

                GETUERRW(62, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1255")
                GETUERRW(146, OUTCNT) = Val(rs("tb1_G0B256")).ToString("#,0")
                GETUERRW(230, OUTCNT) = Val(v(102)).ToString("#,0")
                ' Unlike the items around it, item 62 also blanks the mark for the April report in
                ' the NENDO year, so no ○/△ appears there.
                GETUERRW(314, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", If(rs("tb1_G0B256") >= v(102), "○", "△"))

                GETUERRW(63, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1256")
                GETUERRW(147, OUTCNT) = Val(rs("tb1_G0B260")).ToString("#,0")
                GETUERRW(231, OUTCNT) = Val(v(104)).ToString("#,0")
                GETUERRW(315, OUTCNT) = If(rs("tb1_G0B260") >= v(104), "○", "△")

                GETUERRW(64, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1257")
                GETUERRW(148, OUTCNT) = Val(rs("tb1_G0B257")).ToString("#,0")
                GETUERRW(232, OUTCNT) = Val(v(106)).ToString("#,0")
                GETUERRW(316, OUTCNT) = If(rs("tb1_G0B257") >= v(106), "○", "△")

                ' Item 65 is the last item written. Its mark lands in slot 317, and slots 318 to
                ' 400 are not touched by this method.
                GETUERRW(65, OUTCNT) = If(s提出年 = s年度年 And s提出月 = "04", "", "EGB1259")
                GETUERRW(149, OUTCNT) = Val(rs("tb1_G0B473")).ToString("#,0")
                GETUERRW(233, OUTCNT) = Val(v(108)).ToString("#,0")
                GETUERRW(317, OUTCNT) = If(rs("tb1_G0B473") >= v(108), "○", "△")
            Loop

            ' Disposing and clearing rs on the normal path leaves Finally nothing to dispose a
            ' second time.
            rs.Dispose()
            rs = Nothing

        Catch ex As Exception
            ' Any failure is rethrown with the method name as a prefix and the original kept as
            ' InnerException. If the failure comes after OUTCNT was increased, the partly filled
            ' column stays in GETUERRW and OUTCNT still counts it.
            Throw New Exception("CHKGB12_41 " & ex.Message, ex)
        Finally
            ' This runs on the exception path and on the jump from the empty-result branch; after
            ' a normal loop rs is already Nothing.
            If Not rs Is Nothing Then rs.Dispose()
        End Try

' Both the empty-result jump and the end of the loop arrive here, and both return True.
RSCLOSE:

        Return True
    End Function

End Class
