' Runs a month-over-month consistency check on the monthly insurer figures in GETUB0 and appends
' one result column per insurer to the shared GETUERRW grid. CHKGB11_32 builds a single query. The
' query joins each GETUB0 row for the chosen NENDO, TUKI and prefecture to its 保険者マスタ row and to
' the GETUB0 row of the month before. For every row read it increments OUTCNT, grows GETUERRW by
' one column, and writes four kinds of cells at fixed row offsets: header cells, error codes,
' current and comparison values, and ○/△ marks. It relies on gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and dbj being set before the call. It also relies on GETUERRW keeping 400 as its
' first bound so that ReDim Preserve can extend it.
Partial Public Class ClsTokuCheck
    '-- 特徴チェック【前 月 比】(EGB11 32)
    Public Function CHKGB11_32(ByVal g選択 As Integer) As Boolean

        ' Declared before the Try so that the Finally block can still dispose it when a read or
        ' conversion fails part way through the loop. It stays Nothing if ExecuteSql2 itself
        ' throws.
        Dim dr As Odbc.OdbcDataReader = Nothing

        ' Holds the query text, built by concatenation. Each later fragment starts with a comma or
        ' a space so that adjacent pieces never run together.
        Dim w_Sql As String = ""

        'SQL文の設定
        w_Sql = ""
        ' Every column gets a tb1_ or tb3_ alias because tb1 and tb3 are the same GETUB0 table.
        ' The prefix is the only way the loop can tell the checked month's value from the previous
        ' month's value of the same column.
        w_Sql = w_Sql & "SELECT "
        ' NENDO, TUKI, TCD and HCD identify the row and become header rows 0 to 3 of the result
        ' column. NENDO and TUKI are later parsed as dates and reformatted.
        w_Sql = w_Sql & " tb1.NENDO As tb1_NENDO"
        w_Sql = w_Sql & ", tb1.TUKI As tb1_TUKI"
        w_Sql = w_Sql & ", tb1.TCD As tb1_TCD"
        w_Sql = w_Sql & ", tb1.HCD As tb1_HCD"
        ' G0B043 is checked on its own: row 260 gets ○ when it is zero or more and △ when it is
        ' negative.
        w_Sql = w_Sql & ", tb1.G0B043 As tb1_G0B043"
        ' The columns from here to G0B132 are listed in same-month pairs: G0B114 with G0B119,
        ' G0B115 with G0B120, G0B116 with G0B121, G0B117 with G0B122, then G0B124 to G0B127 with
        ' G0B129 to G0B132. Rows 261 to 268 give ○ only when both members of a pair are equal.
        w_Sql = w_Sql & ", tb1.G0B114 As tb1_G0B114"
        w_Sql = w_Sql & ", tb1.G0B119 As tb1_G0B119"
        w_Sql = w_Sql & ", tb1.G0B115 As tb1_G0B115"
        w_Sql = w_Sql & ", tb1.G0B120 As tb1_G0B120"
        w_Sql = w_Sql & ", tb1.G0B116 As tb1_G0B116"
        w_Sql = w_Sql & ", tb1.G0B121 As tb1_G0B121"
        w_Sql = w_Sql & ", tb1.G0B117 As tb1_G0B117"
        w_Sql = w_Sql & ", tb1.G0B122 As tb1_G0B122"
        w_Sql = w_Sql & ", tb1.G0B124 As tb1_G0B124"
        w_Sql = w_Sql & ", tb1.G0B129 As tb1_G0B129"
        w_Sql = w_Sql & ", tb1.G0B125 As tb1_G0B125"
        w_Sql = w_Sql & ", tb1.G0B130 As tb1_G0B130"
        w_Sql = w_Sql & ", tb1.G0B126 As tb1_G0B126"
        w_Sql = w_Sql & ", tb1.G0B131 As tb1_G0B131"
        w_Sql = w_Sql & ", tb1.G0B127 As tb1_G0B127"
        w_Sql = w_Sql & ", tb1.G0B132 As tb1_G0B132"
        ' G0B139 has two roles. It decides whether code rows 17 and 22 are filled, which happens
        ' only when it is zero. It is also compared with the previous month's G0B139 for equality
        ' in row 288.
        w_Sql = w_Sql & ", tb1.G0B139 As tb1_G0B139"
        ' G0B028, G0B152, G0B078, G0B079 and G0B094 are only ever compared with zero. Their
        ' comparison cells in GETUERRW are therefore written as a fixed 0 rather than read from
        ' tb3.
        w_Sql = w_Sql & ", tb1.G0B028 As tb1_G0B028"
        w_Sql = w_Sql & ", tb1.G0B152 As tb1_G0B152"
        w_Sql = w_Sql & ", tb1.G0B078 As tb1_G0B078"
        w_Sql = w_Sql & ", tb1.G0B079 As tb1_G0B079"
        w_Sql = w_Sql & ", tb1.G0B094 As tb1_G0B094"
        ' G0B090, G0B116, G0B126, G0B136, G0B161 and G0B141 are compared with the previous month
        ' twice. Rows 278 to 283 require the current value to be at least the previous one, and
        ' the same columns in rows 290, 292 and 294 to 296 require equality.
        w_Sql = w_Sql & ", tb1.G0B090 As tb1_G0B090"
        w_Sql = w_Sql & ", tb1.G0B136 As tb1_G0B136"
        w_Sql = w_Sql & ", tb1.G0B161 As tb1_G0B161"
        w_Sql = w_Sql & ", tb1.G0B141 As tb1_G0B141"
        w_Sql = w_Sql & ", tb1.G0B134 As tb1_G0B134"
        w_Sql = w_Sql & ", tb1.G0B159 As tb1_G0B159"
        w_Sql = w_Sql & ", tb1.G0B102 As tb1_G0B102"
        ' G0B118, G0B123, G0B128, G0B133, G0B138, G0B163 and G0B182 feed the zero checks in rows
        ' 297 to 302 and 304. Each gives ○ only when its value is exactly 0.
        w_Sql = w_Sql & ", tb1.G0B118 As tb1_G0B118"
        w_Sql = w_Sql & ", tb1.G0B123 As tb1_G0B123"
        w_Sql = w_Sql & ", tb1.G0B128 As tb1_G0B128"
        w_Sql = w_Sql & ", tb1.G0B133 As tb1_G0B133"
        w_Sql = w_Sql & ", tb1.G0B138 As tb1_G0B138"
        w_Sql = w_Sql & ", tb1.G0B163 As tb1_G0B163"
        w_Sql = w_Sql & ", tb1.G0B182 As tb1_G0B182"
        ' DIV arrives through a LEFT JOIN, so it is DBNull when the insurer has no 保険者マスタ row. The
        ' loop then keeps the default "0" in array(0).
        w_Sql = w_Sql & ", tb2.DIV As tb2_DIV"
        ' From here on the tb3 columns hold the previous month's figures. When that month has no
        ' row, the LEFT JOIN makes all of them DBNull, and the loop leaves each matching array
        ' slot at "0".
        w_Sql = w_Sql & ", tb3.G0B090 As tb3_G0B090"
        w_Sql = w_Sql & ", tb3.G0B116 As tb3_G0B116"
        w_Sql = w_Sql & ", tb3.G0B126 As tb3_G0B126"
        w_Sql = w_Sql & ", tb3.G0B136 As tb3_G0B136"
        w_Sql = w_Sql & ", tb3.G0B161 As tb3_G0B161"
        w_Sql = w_Sql & ", tb3.G0B141 As tb3_G0B141"
        w_Sql = w_Sql & ", tb3.G0B114 As tb3_G0B114"
        w_Sql = w_Sql & ", tb3.G0B124 As tb3_G0B124"
        w_Sql = w_Sql & ", tb3.G0B134 As tb3_G0B134"
        w_Sql = w_Sql & ", tb3.G0B159 As tb3_G0B159"
        w_Sql = w_Sql & ", tb3.G0B139 As tb3_G0B139"
        w_Sql = w_Sql & ", tb3.G0B102 As tb3_G0B102"
        w_Sql = w_Sql & ", tb3.G0B116 As tb3_G0B116"
        w_Sql = w_Sql & ", tb3.G0B121 As tb3_G0B121"
        w_Sql = w_Sql & ", tb3.G0B126 As tb3_G0B126"
        w_Sql = w_Sql & ", tb3.G0B131 As tb3_G0B131"
        w_Sql = w_Sql & ", tb3.G0B136 As tb3_G0B136"
        w_Sql = w_Sql & ", tb3.G0B161 As tb3_G0B161"
        w_Sql = w_Sql & ", tb3.G0B141 As tb3_G0B141"
        ' GETUB0 is read twice. tb1 is the month being checked and tb3 is the month before it.
        w_Sql = w_Sql & " FROM GETUB0 As tb1 "
        w_Sql = w_Sql & " LEFT JOIN 保険者マスタ As tb2"
        w_Sql = w_Sql & " ON(tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        w_Sql = w_Sql & " LEFT JOIN GETUB0 As tb3"
        ' The previous month is found by subtracting one month from tb1.TUKI with interval
        ' arithmetic and by requiring the same NENDO, TCD and HCD. Because NENDO must match as
        ' well, a TUKI whose preceding month is stored under another NENDO finds no tb3 row, and
        ' all its comparison values fall back to 0.
        w_Sql = w_Sql & " ON(tb1.NENDO=tb3.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.TUKI=(tb1.TUKI + interval '-1 month'))"
        ' g選択 is spliced into the text as a literal, so exactly one branch of the OR can hold.
        ' With 0 only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read, with 1 every insurer whose 保険者マスタ.SEL is 1 is
        ' read, and any other value matches no row. NENDO and TUKI are compared as quoted text and
        ' TCD as a number. HCD is always limited to 300 through 887 inclusive.
        w_Sql = w_Sql & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND tb1.HCD between 300 AND 887 "

        ' The function name doubles as the return variable. This False can never reach a caller:
        ' the Catch always rethrows, so the call either raises an exception or reaches the True at
        ' the end.
        CHKGB11_32 = False
        ' Everything from the query call to disposal sits inside one Try. Any failure therefore
        ' surfaces as a single exception tagged with this method's name.
        Try
            'SQL文の実行
            dr = dbj.ExecuteSql2(w_Sql)
            ' With no matching rows nothing is appended, OUTCNT stays unchanged and the function
            ' still returns True. The outcome of the check exists only in GETUERRW, never in the
            ' return value.
            If dr.HasRows Then

                ' Each row is one insurer for the requested month and adds exactly one new column
                ' to GETUERRW.
                Do While dr.Read

                    ' The direct conversion to DateTime needs NENDO to be non-null. A DBNull here
                    ' raises an exception, which the Catch wraps and rethrows.
                    Dim nendo As DateTime = dr.Item("tb1_NENDO")

                    ' array(38) declares 39 slots, indexes 0 to 38. Pre-filling each with the text
                    ' "0" makes a missing previous month, or a missing master row, take part in
                    ' the comparisons below as zero instead of DBNull.
                    Dim array(38) As String
                    For i As Integer = 0 To 38
                        array(i) = "0"
                    Next

                    '比較データ
                    If dr.HasRows Then
                        '[0]保険者区分
                        If Not IsDBNull(dr("tb2_DIV")) Then array(0) = dr("tb2_DIV")
                        '[1]Ⅶ一般被保険者数
                        If Not IsDBNull(dr("tb3_G0B090")) Then array(1) = dr("tb3_G0B090")
                        '[2]増加・少
                        If Not IsDBNull(dr("tb3_G0B116")) Then array(2) = dr("tb3_G0B116")
                        '[3]増加・少
                        If Not IsDBNull(dr("tb3_G0B116")) Then array(3) = dr("tb3_G0B116")
                        '[4]増加・少
                        If Not IsDBNull(dr("tb3_G0B126")) Then array(4) = dr("tb3_G0B126")
                        '[5]増加・少
                        If Not IsDBNull(dr("tb3_G0B126")) Then array(5) = dr("tb3_G0B126")
                        '[6]増加・少
                        If Not IsDBNull(dr("tb3_G0B136")) Then array(6) = dr("tb3_G0B136")
                        '[7]増加・少
                        If Not IsDBNull(dr("tb3_G0B136")) Then array(7) = dr("tb3_G0B136")
                        '[8]増加・少
                        If Not IsDBNull(dr("tb3_G0B161")) Then array(8) = dr("tb3_G0B161")
                        '[9]増加・少
                        If Not IsDBNull(dr("tb3_G0B161")) Then array(9) = dr("tb3_G0B161")
                        '[10]増加・少
                        If Not IsDBNull(dr("tb3_G0B141")) Then array(10) = dr("tb3_G0B141")
                        '[11]増加・少
                        If Not IsDBNull(dr("tb3_G0B141")) Then array(11) = dr("tb3_G0B141")
                        '[12]件数Ｂ⑱B
                        If Not IsDBNull(dr("tb3_G0B114")) Then array(12) = dr("tb3_G0B114")
                        '[13]件数Ｂ⑱B
                        If Not IsDBNull(dr("tb3_G0B114")) Then array(13) = dr("tb3_G0B114")
                        '[14]件数Ｂ⑱B
                        If Not IsDBNull(dr("tb3_G0B124")) Then array(14) = dr("tb3_G0B124")
                        '[15]件数Ｂ⑱B
                        If Not IsDBNull(dr("tb3_G0B124")) Then array(15) = dr("tb3_G0B124")
                        '[16]件数Ｂ⑱B
                        If Not IsDBNull(dr("tb3_G0B134")) Then array(16) = dr("tb3_G0B134")
                        '[17]件数Ｂ⑱B
                        If Not IsDBNull(dr("tb3_G0B134")) Then array(17) = dr("tb3_G0B134")
                        '[18]件数Ｂ⑱B
                        If Not IsDBNull(dr("tb3_G0B159")) Then array(18) = dr("tb3_G0B159")
                        '[19]件数Ｂ⑱B
                        If Not IsDBNull(dr("tb3_G0B159")) Then array(19) = dr("tb3_G0B159")
                        '[20]件数Ｂ当年度末加入
                        If Not IsDBNull(dr("tb3_G0B139")) Then array(20) = dr("tb3_G0B139")
                        '[21]件数Ｂ当年度末加入
                        If Not IsDBNull(dr("tb3_G0B139")) Then array(21) = dr("tb3_G0B139")
                        '[22]件数Ｂ退職被保険者の被扶養者数
                        If Not IsDBNull(dr("tb3_G0B102")) Then array(22) = dr("tb3_G0B102")
                        '[23]件数Ｂ退職被保険者の被扶養者数
                        If Not IsDBNull(dr("tb3_G0B102")) Then array(23) = dr("tb3_G0B102")
                        '[24]件数Ａ件数Ｃの転入数（扶養者用）
                        If Not IsDBNull(dr("tb3_G0B116")) Then array(24) = dr("tb3_G0B116")
                        '[25]件数Ａ件数Ｃの転入数（扶養者用）
                        If Not IsDBNull(dr("tb3_G0B116")) Then array(25) = dr("tb3_G0B116")
                        '[26]件数Ａ件数Ｃの転入数（扶養者用）
                        If Not IsDBNull(dr("tb3_G0B121")) Then array(26) = dr("tb3_G0B121")
                        '[27]件数Ａ件数Ｃの転入数（扶養者用）
                        If Not IsDBNull(dr("tb3_G0B121")) Then array(27) = dr("tb3_G0B121")
                        '[28]件数Ａ件数Ｃの転出数（扶養者用）
                        If Not IsDBNull(dr("tb3_G0B126")) Then array(28) = dr("tb3_G0B126")
                        '[29]件数Ａ件数Ｃの転出数（扶養者用）
                        If Not IsDBNull(dr("tb3_G0B126")) Then array(29) = dr("tb3_G0B126")
                        '[30]件数Ａ件数Ｃの転出数（扶養者用）
                        If Not IsDBNull(dr("tb3_G0B131")) Then array(30) = dr("tb3_G0B131")
                        '[31]件数Ａ件数Ｃの転出数（扶養者用）
                        If Not IsDBNull(dr("tb3_G0B131")) Then array(31) = dr("tb3_G0B131")
                        '[32]件数Ａ被保険者数
                        If Not IsDBNull(dr("tb3_G0B136")) Then array(32) = dr("tb3_G0B136")
                        '[33]件数Ａ被保険者数
                        If Not IsDBNull(dr("tb3_G0B136")) Then array(33) = dr("tb3_G0B136")
                        '[34]被扶養者数
                        If Not IsDBNull(dr("tb3_G0B161")) Then array(34) = dr("tb3_G0B161")
                        '[35]被扶養者数
                        If Not IsDBNull(dr("tb3_G0B161")) Then array(35) = dr("tb3_G0B161")
                        '[36]その他
                        If Not IsDBNull(dr("tb3_G0B141")) Then array(36) = dr("tb3_G0B141")
                        '[37]その他
                        If Not IsDBNull(dr("tb3_G0B141")) Then array(37) = dr("tb3_G0B141")
                    End If

                    ' kbn is the report class written to row 4, and it picks the sheet title in
                    ' row 5. The month is taken by formatting TUKI as yyyyMMdd and slicing
                    ' characters 4 and 5. kbn is 20 only when that month is 04 or 05 and TUKI's
                    ' year differs from NENDO's year; otherwise it is 21. For example, with NENDO
                    ' in year Y, TUKI in May of Y+1 gives 20, TUKI in May of Y gives 21, and TUKI
                    ' in any month other than April or May gives 21.
                    Dim kbn As Decimal = If(DateTime.Parse(dr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(dr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05", If(DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy") = DateTime.Parse(dr("tb1_TUKI")).ToString("yyyy"), 21, 20), 21)
                    ' w_年度 holds NENDO's four-digit year as text. It is compared with w_月 as a
                    ' string in every window condition below.
                    Dim w_年度 As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    ' w_月 holds TUKI's year, not its month. The window conditions compare it with
                    ' w_年度 to tell whether TUKI lies in the same calendar year as NENDO.
                    Dim w_月 As String = DateTime.Parse(dr("tb1_TUKI")).ToString("yyyy")
                    ' w_年月 holds TUKI's two-digit month. Rows 26 to 31 stay blank only when TUKI
                    ' is April of NENDO's year. Rows 33 to 44 get codes only when the years differ
                    ' and the month text lies between "04" and "05". Rows 32 and 45 to 52 get
                    ' codes only when the years differ and the month is "05". So TUKI in April of
                    ' Y leaves all of rows 26 to 52 blank, while TUKI in May of Y+1 fills every
                    ' one of them.
                    Dim w_年月 As String = DateTime.Parse(dr("tb1_TUKI")).ToString("MM")
                    ' in新 is the insurer's DIV turned into a number with Val. Val yields 0 both
                    ' for the default "0" and for text without a leading number.
                    Dim in新 As Decimal = Val(array(0))

                    ' OUTCNT is not declared here and persists across calls. It is incremented
                    ' before any cell is written, so this row lands in the column right after the
                    ' last one filled. The checks come in three kinds. Rows 260 to 268 test a tb1
                    ' value against zero or another tb1 value. Rows 269 to 275 and 297 to 304
                    ' require a tb1 value to be zero. Rows 278 to 296 compare with the previous
                    ' month.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve keeps the existing columns while adding one. Only the last
                    ' bound may change, so the first bound must stay 400, giving rows 0 to 400.
                    ' Each check uses four rows at a fixed stride: the code in row n (8 to 52),
                    ' the tb1 value in n+84, the comparison value in n+168, and the mark in n+252.
                    ' For example, code row 26 pairs with rows 110, 194 and 278. The mark is ○
                    ' when the condition holds and △ otherwise.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    '----- 0:年度
                    GETUERRW(0, OUTCNT) = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy/MM/dd")

                    '----- 1:月
                    If Not IsDBNull(dr("tb1_TUKI")) Then
                        ' Rows 0 and 1 hold NENDO and TUKI as yyyy/MM/dd text, and rows 2 and 3
                        ' hold the raw prefecture and insurer codes. Every value written below is
                        ' formatted with thousands separators through "#,0".
                        GETUERRW(1, OUTCNT) = DateTime.Parse(dr("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If

                    '----- 2:都道府県
                    GETUERRW(2, OUTCNT) = dr("tb1_TCD")

                    '----- 3:保険者
                    GETUERRW(3, OUTCNT) = dr("tb1_HCD")

                    '----- 4:届出区分
                    GETUERRW(4, OUTCNT) = kbn

                    '----- 5:事業月報表番号
                    GETUERRW(5, OUTCNT) = If(kbn = 20, "事業月報Ｂ表（前年）", "事業月報Ｂ表")

                    '----- 8:予備
                    GETUERRW(8, OUTCNT) = "EGB1101"
                    '----- 92:0件数Ｂ①
                    GETUERRW(92, OUTCNT) = Val(dr("tb1_G0B043")).ToString("#,0")
                    '----- 176:1件数Ｃ①
                    GETUERRW(176, OUTCNT) = 0.ToString("#,0")

                    '----- 260:Chk件数ＢＣ（1行目）
                    GETUERRW(260, OUTCNT) = If(dr("tb1_G0B043") >= 0, "○", "△")

                    '----- 9:予備
                    GETUERRW(9, OUTCNT) = "EGB1102"
                    '----- 93:0件数Ｂ⑱B
                    GETUERRW(93, OUTCNT) = Val(dr("tb1_G0B114")).ToString("#,0")
                    '----- 177:1件数Ｃ⑱C
                    GETUERRW(177, OUTCNT) = Val(dr("tb1_G0B119")).ToString("#,0")

                    '----- 261:Chk件数ＢＣ（2行目）
                    GETUERRW(261, OUTCNT) = If(dr("tb1_G0B114") = dr("tb1_G0B119"), "○", "△")

                    '----- 10:予備
                    GETUERRW(10, OUTCNT) = "EGB1103"
                    '----- 94:0件数Ｂ（扶養者用）
                    GETUERRW(94, OUTCNT) = Val(dr("tb1_G0B115")).ToString("#,0")
                    '----- 178:1件数Ｃ（扶養者用）
                    GETUERRW(178, OUTCNT) = Val(dr("tb1_G0B120")).ToString("#,0")

                    '----- 262:Chk件数ＢＣ（3行目）
                    GETUERRW(262, OUTCNT) = If(dr("tb1_G0B115") = dr("tb1_G0B120"), "○", "△")

                    '----- 11:予備
                    GETUERRW(11, OUTCNT) = "EGB1104"
                    '----- 95:0件数Ａ件数Ｃの転入数（扶養者用）
                    GETUERRW(95, OUTCNT) = Val(dr("tb1_G0B116")).ToString("#,0")
                    '----- 179:1（扶養者用）
                    GETUERRW(179, OUTCNT) = Val(dr("tb1_G0B121")).ToString("#,0")

                    '----- 263:Chk件数ＡＣの転入（扶養者用）
                    GETUERRW(263, OUTCNT) = If(dr("tb1_G0B116") = dr("tb1_G0B121"), "○", "△")

                    '----- 12:予備
                    GETUERRW(12, OUTCNT) = "EGB1105"
                    '----- 96:0件数Ａ件数Ｃの転出数（扶養者用）
                    GETUERRW(96, OUTCNT) = Val(dr("tb1_G0B117")).ToString("#,0")
                    '----- 180:1
                    GETUERRW(180, OUTCNT) = Val(dr("tb1_G0B122")).ToString("#,0")

                    '----- 264:Chk件数ＡＣの転出（扶養者用）
                    GETUERRW(264, OUTCNT) = If(dr("tb1_G0B117") = dr("tb1_G0B122"), "○", "△")

                    '----- 13:予備
                    GETUERRW(13, OUTCNT) = "EGB1106"
                    '----- 97:0件数Ａ⑬Ａ
                    GETUERRW(97, OUTCNT) = Val(dr("tb1_G0B124")).ToString("#,0")
                    '----- 181:1件数Ｃ⑬Ｂ
                    GETUERRW(181, OUTCNT) = Val(dr("tb1_G0B129")).ToString("#,0")

                    '----- 265:Chk件数ＡＣ（扶養者数）
                    GETUERRW(265, OUTCNT) = If(dr("tb1_G0B124") = dr("tb1_G0B129"), "○", "△")

                    '----- 14:予備
                    GETUERRW(14, OUTCNT) = "EGB1107"
                    '----- 98:0件数Ａ被保険者②
                    GETUERRW(98, OUTCNT) = Val(dr("tb1_G0B125")).ToString("#,0")
                    '----- 182:1件数Ｃ被保険者②
                    GETUERRW(182, OUTCNT) = Val(dr("tb1_G0B130")).ToString("#,0")

                    '----- 266:Chk件数ＡＣ（被保険者数）
                    GETUERRW(266, OUTCNT) = If(dr("tb1_G0B125") = dr("tb1_G0B130"), "○", "△")

                    '----- 15:予備
                    GETUERRW(15, OUTCNT) = "EGB1108"
                    '----- 99:0件数Ａ【扶養者数合計】(③Ａ +⑬Ａ+⑳Ａ)
                    GETUERRW(99, OUTCNT) = Val(dr("tb1_G0B126")).ToString("#,0")
                    '----- 183:1件数Ｃ【扶養者数合計】(③Ｂ + ⑬Ｂ + ⑳Ｂ)
                    GETUERRW(183, OUTCNT) = Val(dr("tb1_G0B131")).ToString("#,0")

                    '----- 267:Chk件数ＡＣ（扶養者数合計）
                    GETUERRW(267, OUTCNT) = If(dr("tb1_G0B126") = dr("tb1_G0B131"), "○", "△")

                    '----- 16:予備
                    GETUERRW(16, OUTCNT) = "EGB1109"
                    '----- 100:0件数Ａー被保険者数合計（④Ｂ+⑭Ｂ+㉑Ｂ）
                    GETUERRW(100, OUTCNT) = Val(dr("tb1_G0B127")).ToString("#,0")
                    '----- 184:1件数Ｃ②＋⑭Ｂ+（被保険者用）（②＋⑮＋㉑Ｂ）
                    GETUERRW(184, OUTCNT) = Val(dr("tb1_G0B132")).ToString("#,0")

                    '----- 268:Chk件数ＡＣ(被保険者数合計)
                    GETUERRW(268, OUTCNT) = If(dr("tb1_G0B127") = dr("tb1_G0B132"), "○", "△")

                    '----- 17:予備
                    '----- 101:0件数Ｂー当年度末加入(未就学児の明示)
                    GETUERRW(17, OUTCNT) = If(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887 And dr("tb1_G0B139") = 0, "EGB1110", "")
                    ' The code in row 17 is filled only when HCD is within 300 to 887 and G0B139
                    ' is zero. Because the query already limits HCD to that range, G0B139 alone
                    ' decides it. The value in row 101 and the mark in row 269 depend instead on
                    ' G0B028, with row 269 giving ○ only when G0B028 is 0. The comparison cell,
                    ' row 185, is fixed at 0.
                    GETUERRW(101, OUTCNT) = Val(dr("tb1_G0B028")).ToString("#,0")
                    '----- 185:1
                    GETUERRW(185, OUTCNT) = 0.ToString("#,0")

                    '----- 269:Chk件数ＢＣ（8月の当年度末被扶養者）
                    GETUERRW(269, OUTCNT) = If(dr("tb1_G0B028") = 0, "○", "△")

                    '----- 19:予備
                    GETUERRW(19, OUTCNT) = "EGB1111"
                    '----- 103:0件数Ｂ⑨
                    GETUERRW(103, OUTCNT) = Val(dr("tb1_G0B152")).ToString("#,0")
                    '----- 187:1
                    GETUERRW(187, OUTCNT) = 0.ToString("#,0")

                    '----- 271:Chk件数ＢＣ（９月の当年度末新規被扶養者数）
                    GETUERRW(271, OUTCNT) = If(dr("tb1_G0B152") = 0, "○", "△")

                    '----- 20:予備
                    GETUERRW(20, OUTCNT) = "EGB1112"
                    '----- 104:0件数Ｂ（扶養者用）
                    GETUERRW(104, OUTCNT) = Val(dr("tb1_G0B078")).ToString("#,0")
                    '----- 188:1件数Ｃ（扶養者用）
                    GETUERRW(188, OUTCNT) = 0.ToString("#,0")

                    '----- 272:Chk件数ＢＣ10月の当年度末新規被扶養者数
                    GETUERRW(272, OUTCNT) = If(dr("tb1_G0B078") = 0, "○", "△")

                    '----- 22:予備 1月～3月は入力時チェックで除外
                    GETUERRW(22, OUTCNT) = If(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887 And dr("tb1_G0B139") = 0, "EGB1113", "")
                    '----- 106:0件数Ｂ⑲
                    GETUERRW(106, OUTCNT) = Val(dr("tb1_G0B079")).ToString("#,0")
                    '----- 190:1
                    GETUERRW(190, OUTCNT) = 0.ToString("#,0")

                    '----- 274:Chk件数ＢＣ（11月の当年度末新規被扶養者数）
                    GETUERRW(274, OUTCNT) = If(dr("tb1_G0B079") = 0, "○", "△")

                    '----- 23:予備
                    GETUERRW(23, OUTCNT) = "EGB1114"
                    '----- 107:0件数Ｂ⑳
                    GETUERRW(107, OUTCNT) = Val(dr("tb1_G0B094")).ToString("#,0")
                    '----- 191:1
                    GETUERRW(191, OUTCNT) = 0.ToString("#,0")

                    '----- 275:Chk件数ＢＣ（12月の当年度末新規被扶養者数）
                    GETUERRW(275, OUTCNT) = If(dr("tb1_G0B094") = 0, "○", "△")

                    '26-31:４月停止
                    '----- 26:予備(４月停止)
                    GETUERRW(26, OUTCNT) = If(w_月 = w_年度 And w_年月 = "04", "", "EGB1117")
                    '----- 110:0被扶養者数（③Ｂ+
                    GETUERRW(110, OUTCNT) = Val(dr("tb1_G0B090")).ToString("#,0")
                    '----- 194:1被扶養者数（③Ｂ+
                    GETUERRW(194, OUTCNT) = Val(array(1)).ToString("#,0")
                    '----- 278:Chk被扶養者数③Ｂ
                    GETUERRW(278, OUTCNT) = If(dr("tb1_G0B090") >= array(1), "○", "△")

                    '----- 27:予備(４月停止)
                    GETUERRW(27, OUTCNT) = If(w_月 = w_年度 And w_年月 = "04", "", "EGB1119")
                    '----- 111:0被扶養者数	(③Ｃ+
                    GETUERRW(111, OUTCNT) = Val(dr("tb1_G0B116")).ToString("#,0")
                    '----- 195:1被扶養者数	(③Ｃ+
                    GETUERRW(195, OUTCNT) = Val(array(2)).ToString("#,0")
                    '----- 279:Chk被扶養者数　(③Ｃ+
                    GETUERRW(279, OUTCNT) = If(dr("tb1_G0B116") >= array(2), "○", "△")

                    '----- 28:予備(４月停止)
                    GETUERRW(28, OUTCNT) = If(w_月 = w_年度 And w_年月 = "04", "", "EGB1120")
                    '----- 112:0被扶養者数	(③Ｄ+
                    GETUERRW(112, OUTCNT) = Val(dr("tb1_G0B126")).ToString("#,0")
                    '----- 196:1被扶養者数	(③Ｄ+
                    GETUERRW(196, OUTCNT) = Val(array(4)).ToString("#,0")
                    '----- 280:Chk被扶養者数　(③Ｄ+
                    GETUERRW(280, OUTCNT) = If(dr("tb1_G0B126") >= array(4), "○", "△")

                    '----- 29:予備(４月停止)
                    GETUERRW(29, OUTCNT) = If(w_月 = w_年度 And w_年月 = "04", "", "EGB1121")
                    '----- 113:0被扶養者数	(⑬Ｂ+
                    GETUERRW(113, OUTCNT) = Val(dr("tb1_G0B136")).ToString("#,0")
                    '----- 197:1被扶養者数	(⑬Ｂ+
                    GETUERRW(197, OUTCNT) = Val(array(6)).ToString("#,0")
                    '----- 281:Chk被扶養者数	(⑬Ｂ+
                    GETUERRW(281, OUTCNT) = If(dr("tb1_G0B136") >= array(6), "○", "△")

                    '----- 30:予備(４月停止)
                    GETUERRW(30, OUTCNT) = If(w_月 = w_年度 And w_年月 = "04", "", "EGB1123")
                    '----- 114:0被扶養者数（⑳Ｂ+
                    GETUERRW(114, OUTCNT) = Val(dr("tb1_G0B161")).ToString("#,0")
                    '----- 198:1被扶養者数（⑳Ｂ+
                    GETUERRW(198, OUTCNT) = Val(array(8)).ToString("#,0")
                    '----- 282:Chk被扶養者数（⑳Ｂ+
                    GETUERRW(282, OUTCNT) = If(dr("tb1_G0B161") >= array(8), "○", "△")

                    '----- 31:予備(４月停止)
                    GETUERRW(31, OUTCNT) = If(w_月 = w_年度 And w_年月 = "04", "", "EGB1124")
                    '----- 115:0被扶養者数（Ｂその他）
                    GETUERRW(115, OUTCNT) = Val(dr("tb1_G0B141")).ToString("#,0")
                    '----- 199:1被扶養者数（Ｂその他）
                    GETUERRW(199, OUTCNT) = Val(array(10)).ToString("#,0")
                    '----- 283:Chk被扶養者数（Ｂその他）
                    GETUERRW(283, OUTCNT) = If(dr("tb1_G0B141") >= array(10), "○", "△")
                    '32-35:５月
                    '----- 32:予備(５月)
                    GETUERRW(32, OUTCNT) = If(w_月 <> w_年度 And w_年月 = "05", "EGB1125", "")
                    '----- 116:0被保険者数の内数（０～９歳）
                    GETUERRW(116, OUTCNT) = Val(dr("tb1_G0B114")).ToString("#,0")
                    '----- 200:1被保険者数の内数（０～９歳）
                    GETUERRW(200, OUTCNT) = Val(array(12)).ToString("#,0")
                    '----- 284:Chk被保険者数内数（０～９歳）
                    GETUERRW(284, OUTCNT) = If(dr("tb1_G0B114") = array(12), "○", "△")

                    '----- 33:予備(４月以外5月以降)
                    GETUERRW(33, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1126", "")
                    '----- 117:0被扶養者数
                    GETUERRW(117, OUTCNT) = Val(dr("tb1_G0B124")).ToString("#,0")
                    '----- 201:1被扶養者数
                    GETUERRW(201, OUTCNT) = Val(array(14)).ToString("#,0")
                    '----- 285:Chk被扶養者数
                    GETUERRW(285, OUTCNT) = If(dr("tb1_G0B124") = array(14), "○", "△")

                    '----- 34:予備(４月以外5月以降)
                    GETUERRW(34, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1127", "")
                    '----- 118:0被保険者数の内数
                    GETUERRW(118, OUTCNT) = Val(dr("tb1_G0B134")).ToString("#,0")
                    '----- 202:1被保険者数の内数
                    GETUERRW(202, OUTCNT) = Val(array(16)).ToString("#,0")
                    '----- 286:Chk被保険者数
                    GETUERRW(286, OUTCNT) = If(dr("tb1_G0B134") = array(16), "○", "△")

                    '----- 35:予備(４月以外5月以降)
                    GETUERRW(35, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1129", "")
                    '----- 119:0被扶養者数
                    GETUERRW(119, OUTCNT) = Val(dr("tb1_G0B159")).ToString("#,0")
                    '----- 203:1被扶養者数
                    GETUERRW(203, OUTCNT) = Val(array(18)).ToString("#,0")
                    '----- 287:Chk被扶養者数
                    GETUERRW(287, OUTCNT) = If(dr("tb1_G0B159") = array(18), "○", "△")

                    '----- 36:予備(４月以外5月以降)
                    GETUERRW(36, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1130", "")
                    '----- 120:0被保険者数
                    GETUERRW(120, OUTCNT) = Val(dr("tb1_G0B139")).ToString("#,0")
                    '----- 204:1被保険者数
                    GETUERRW(204, OUTCNT) = Val(array(20)).ToString("#,0")
                    '----- 288:Chk被保険者数
                    GETUERRW(288, OUTCNT) = If(dr("tb1_G0B139") = array(20), "○", "△")

                    '----- 37:予備(４月以外5月以降)
                    GETUERRW(37, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1131", "")
                    '----- 121:0被扶養者数
                    GETUERRW(121, OUTCNT) = Val(dr("tb1_G0B102")).ToString("#,0")
                    '----- 205:1被扶養者数
                    GETUERRW(205, OUTCNT) = Val(array(22)).ToString("#,0")
                    '----- 289:Chk被扶養者数
                    GETUERRW(289, OUTCNT) = If(dr("tb1_G0B102") = array(22), "○", "△")

                    '----- 38:予備(４月以外5月以降)
                    GETUERRW(38, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1132", "")
                    '----- 122:0被扶養者数	(③Ｃ+
                    GETUERRW(122, OUTCNT) = Val(dr("tb1_G0B116")).ToString("#,0")
                    '----- 206:1被扶養者数	(③Ｃ+
                    GETUERRW(206, OUTCNT) = Val(array(2)).ToString("#,0")
                    '----- 290:Chk被扶養者数　(③Ｃ+
                    GETUERRW(290, OUTCNT) = If(dr("tb1_G0B116") = array(2), "○", "△")

                    '----- 39:予備(４月以外5月以降)
                    GETUERRW(39, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1133", "")
                    '----- 123:0被扶養者数	(③Ｄ+
                    GETUERRW(123, OUTCNT) = Val(dr("tb1_G0B121")).ToString("#,0")
                    '----- 207:1被扶養者数	(③Ｄ+
                    GETUERRW(207, OUTCNT) = Val(array(26)).ToString("#,0")
                    '----- 291:Chk被扶養者数　(③Ｄ+
                    GETUERRW(291, OUTCNT) = If(dr("tb1_G0B121") = array(26), "○", "△")

                    '----- 40:予備(４月以外5月以降)
                    GETUERRW(40, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1134", "")
                    '----- 124:0被扶養者数	(③Ｅ+
                    GETUERRW(124, OUTCNT) = Val(dr("tb1_G0B126")).ToString("#,0")
                    '----- 208:1被扶養者数	(③Ｅ+
                    GETUERRW(208, OUTCNT) = Val(array(4)).ToString("#,0")
                    '----- 292:Chk被扶養者数　(③Ｅ+
                    GETUERRW(292, OUTCNT) = If(dr("tb1_G0B126") = array(4), "○", "△")

                    '----- 41:予備(４月以外5月以降)
                    GETUERRW(41, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1135", "")
                    '----- 125:0被扶養者数	(⑬Ｃ+
                    GETUERRW(125, OUTCNT) = Val(dr("tb1_G0B131")).ToString("#,0")
                    '----- 209:1被扶養者数	(⑬Ｃ+
                    GETUERRW(209, OUTCNT) = Val(array(30)).ToString("#,0")
                    '----- 293:Chk被扶養者数	(⑬Ｃ+
                    GETUERRW(293, OUTCNT) = If(dr("tb1_G0B131") = array(30), "○", "△")

                    '----- 42:予備(４月以外5月以降)
                    GETUERRW(42, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1136", "")
                    '----- 126:0被扶養者数	(⑬Ｄ+
                    GETUERRW(126, OUTCNT) = Val(dr("tb1_G0B136")).ToString("#,0")
                    '----- 210:1被扶養者数	(⑬Ｄ+
                    GETUERRW(210, OUTCNT) = Val(array(6)).ToString("#,0")
                    '----- 294:Chk被扶養者数	(⑬Ｄ+
                    GETUERRW(294, OUTCNT) = If(dr("tb1_G0B136") = array(6), "○", "△")

                    '----- 43:予備(４月以外5月以降)
                    GETUERRW(43, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1138", "")
                    '----- 127:0被扶養者数（⑳Ｃ+
                    GETUERRW(127, OUTCNT) = Val(dr("tb1_G0B161")).ToString("#,0")
                    '----- 211:1被扶養者数（⑳Ｃ+
                    GETUERRW(211, OUTCNT) = Val(array(8)).ToString("#,0")
                    '----- 295:Chk被扶養者数（⑳Ｃ+
                    GETUERRW(295, OUTCNT) = If(dr("tb1_G0B161") = array(8), "○", "△")

                    '----- 44:予備(４月以外5月以降)
                    GETUERRW(44, OUTCNT) = If(w_月 <> w_年度 And w_年月 >= "04" And w_年月 <= "05", "EGB1139", "")
                    '----- 128:0被扶養者数（Ｂその他）
                    GETUERRW(128, OUTCNT) = Val(dr("tb1_G0B141")).ToString("#,0")
                    '----- 212:1被扶養者数（Ｂその他）
                    GETUERRW(212, OUTCNT) = Val(array(10)).ToString("#,0")
                    '----- 296:Chk被扶養者数（Ｂその他）
                    GETUERRW(296, OUTCNT) = If(dr("tb1_G0B141") = array(10), "○", "△")

                    '----- 45:予備(５月)
                    GETUERRW(45, OUTCNT) = If(w_月 <> w_年度 And w_年月 = "05", "EGB1140", "")
                    '----- 129:0①当年度分	被扶養者数の内数（０～９歳）
                    GETUERRW(129, OUTCNT) = Val(dr("tb1_G0B118")).ToString("#,0")
                    '----- 213:1①当年度分	被扶養者数の内数（０～９歳）
                    GETUERRW(213, OUTCNT) = 0.ToString("#,0")

                    '----- 297:Chk①当年度分	被扶養者数の内数（０～９歳）
                    GETUERRW(297, OUTCNT) = If(dr("tb1_G0B118") = 0, "○", "△")

                    '----- 46:予備(５月)
                    GETUERRW(46, OUTCNT) = If(w_月 <> w_年度 And w_年月 = "05", "EGB1141", "")
                    '----- 130:0①当年度分	被扶養者数
                    GETUERRW(130, OUTCNT) = Val(dr("tb1_G0B123")).ToString("#,0")
                    '----- 214:1①当年度分	被扶養者数
                    GETUERRW(214, OUTCNT) = 0.ToString("#,0")

                    '----- 298:Chk①当年度分	被扶養者数
                    GETUERRW(298, OUTCNT) = If(dr("tb1_G0B123") = 0, "○", "△")

                    '----- 47:予備(５月)
                    GETUERRW(47, OUTCNT) = If(w_月 <> w_年度 And w_年月 = "05", "EGB1142", "")
                    '----- 131:0①前年度（年度末）継続加入者数
                    GETUERRW(131, OUTCNT) = Val(dr("tb1_G0B128")).ToString("#,0")
                    '----- 215:1①前年度（年度末）継続加入者数
                    GETUERRW(215, OUTCNT) = 0.ToString("#,0")

                    '----- 299:Chk①前年度（年度末）継続加入者数
                    GETUERRW(299, OUTCNT) = If(dr("tb1_G0B128") = 0, "○", "△")

                    '----- 48:予備(５月)
                    GETUERRW(48, OUTCNT) = If(w_月 <> w_年度 And w_年月 = "05", "EGB1143", "")
                    '----- 132:0①当年度分	 被扶養者数の内数（0～9歳）
                    GETUERRW(132, OUTCNT) = Val(dr("tb1_G0B133")).ToString("#,0")
                    '----- 216:1①当年度分	 被扶養者数の内数（0～9歳）
                    GETUERRW(216, OUTCNT) = 0.ToString("#,0")

                    '----- 300:Chk①当年度分	 被扶養者数の内数（0～9歳）
                    GETUERRW(300, OUTCNT) = If(dr("tb1_G0B133") = 0, "○", "△")

                    '----- 49:予備(５月)
                    GETUERRW(49, OUTCNT) = If(w_月 <> w_年度 And w_年月 = "05", "EGB1144", "")
                    '----- 133:0①前年度（年度末）継続加入者数
                    GETUERRW(133, OUTCNT) = Val(dr("tb1_G0B138")).ToString("#,0")
                    '----- 217:1①前年度（年度末）継続加入者数
                    GETUERRW(217, OUTCNT) = 0.ToString("#,0")

                    '----- 301:Chk①前年度（年度末）継続加入者数
                    GETUERRW(301, OUTCNT) = If(dr("tb1_G0B138") = 0, "○", "△")

                    '----- 50:予備(５月)
                    GETUERRW(50, OUTCNT) = If(w_月 <> w_年度 And w_年月 = "05", "EGB1146", "")
                    '----- 134:0②当年度分 被扶養者数
                    GETUERRW(134, OUTCNT) = Val(dr("tb1_G0B163")).ToString("#,0")
                    '----- 218:1②当年度分 被扶養者数
                    GETUERRW(218, OUTCNT) = 0.ToString("#,0")

                    '----- 302:Chk②当年度分 被扶養者数
                    GETUERRW(302, OUTCNT) = If(dr("tb1_G0B163") = 0, "○", "△")

                    '----- 52:予備(４月以外5月)
                    GETUERRW(52, OUTCNT) = If(w_月 <> w_年度 And w_年月 = "05", "EGB1149", "")
                    '----- 136:1④当年度分 被扶養者数
                    GETUERRW(136, OUTCNT) = Val(dr("tb1_G0B182")).ToString("#,0")
                    '----- 220:1
                    GETUERRW(220, OUTCNT) = 0.ToString("#,0")

                    '----- 304:Chk④当年度分 被扶養者数
                    GETUERRW(304, OUTCNT) = If(dr("tb1_G0B182") = 0, "○", "△")
                Loop

            End If

            ' Disposing the reader on the success path and then setting it to Nothing stops the
            ' Finally block from disposing it a second time.
            dr.Dispose()
            dr = Nothing

        Catch ex As Exception
            ' Any failure is rethrown with the method name put in front of the message and the
            ' original kept as InnerException. This covers the query call, a DBNull conversion, a
            ' date parse or a late-bound comparison.
            Throw New Exception("CHKGB11_32 " & ex.Message, ex)
        Finally
            ' dr is still set here only when an exception cut the Try short. After a normal run it
            ' is already Nothing.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' True means only that every row was processed without an exception. It says nothing about
        ' whether any mark written above is △.
        CHKGB11_32 = True

    End Function


End Class
