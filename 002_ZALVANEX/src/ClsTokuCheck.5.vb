' Checks each GETUB0 row for the chosen report month against the same table's row for the month
' before and the insurer master's DIV, and writes one result column per row into the shared
' two-dimensional GETUERRW array. The SQL text picks the rows, the reader loop copies
' previous-month values into a string buffer, and a fixed block of assignments fills the column.
' Rows 0 to 5 of GETUERRW hold header values and rows 6 to 64 hold code strings. Each code row r
' is paired with the current value at r+84, the comparison value at r+168 and a ○, △ or ▲ verdict
' at r+252. OUTCNT is advanced once per row read, so repeated calls append columns, and Option
' Strict Off lets the comparisons mix reader Objects, Strings and Decimals through late-bound
' conversion.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsTokuCheck

    ''' <summary>
    ''' 事業月報チェック（処遇状況）
    ''' 加算項目が０（基本サービスのみ）の事業所が加算項目報告書を提出しているか
    ''' </summary>
    ''' <param name="g選択"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Ｂ表を除く
    ''' </remarks>
    Public Function CHKGB11_312(ByVal g選択 As Integer) As Boolean

        'データリーダー
        Dim odr As OdbcDataReader = Nothing
        Dim sql_text As String = ""

        ' Columns are aliased with a tb1_ or tb3_ prefix because both sides of the GETUB0 self
        ' join carry the same column names. The reader loop looks every value up by these aliases,
        ' so renaming an alias here means changing each odr(...) lookup that uses it.
        sql_text = "SELECT "
        sql_text += " tb1.NENDO As tb1_NENDO"
        sql_text += ", tb1.TUKI As tb1_TUKI"
        sql_text += ", tb1.TCD As tb1_TCD"
        sql_text += ", tb1.HCD As tb1_HCD"
        sql_text += ", tb1.G0B208 As tb1_G0B208"
        sql_text += ", tb1.G0B209 As tb1_G0B209"
        sql_text += ", tb1.G0B210 As tb1_G0B210"
        sql_text += ", tb1.G0B211 As tb1_G0B211"
        sql_text += ", tb1.G0B041 As tb1_G0B041"
        sql_text += ", tb1.G0B042 As tb1_G0B042"
        sql_text += ", tb1.G0B043 As tb1_G0B043"
        sql_text += ", tb1.G0B044 As tb1_G0B044"
        sql_text += ", tb1.G0B099 As tb1_G0B099"
        sql_text += ", tb1.G0B105 As tb1_G0B105"
        sql_text += ", tb1.G0B111 As tb1_G0B111"
        sql_text += ", tb1.G0B174 As tb1_G0B174"
        sql_text += ", tb1.G0B175 As tb1_G0B175"
        sql_text += ", tb1.G0B186 As tb1_G0B186"
        sql_text += ", tb1.G0B021 As tb1_G0B021"
        sql_text += ", tb1.G0B187 As tb1_G0B187"
        sql_text += ", tb1.G0B176 As tb1_G0B176"
        sql_text += ", tb1.G0B177 As tb1_G0B177"
        sql_text += ", tb1.G0B188 As tb1_G0B188"
        sql_text += ", tb1.G0B022 As tb1_G0B022"
        sql_text += ", tb1.G0B189 As tb1_G0B189"
        sql_text += ", tb1.G0B023 As tb1_G0B023"
        sql_text += ", tb1.G0B190 As tb1_G0B190"
        sql_text += ", tb1.G0B030 As tb1_G0B030"
        sql_text += ", tb1.G0B207 As tb1_G0B207"
        sql_text += ", tb1.G0B033 As tb1_G0B033"
        sql_text += ", tb1.GYB4_2 As tb1_GYB4_2"
        sql_text += ", tb1.GYB5_2 As tb1_GYB5_2"
        sql_text += ", tb1.GYB6_2 As tb1_GYB6_2"
        sql_text += ", tb1.G0B035 As tb1_G0B035"
        sql_text += ", tb1.G0B037 As tb1_G0B037"
        sql_text += ", tb1.G0B039 As tb1_G0B039"
        sql_text += ", tb1.G0B071 As tb1_G0B071"
        sql_text += ", tb1.G0B072 As tb1_G0B072"
        sql_text += ", tb1.G0B073 As tb1_G0B073"
        sql_text += ", tb1.G0B074 As tb1_G0B074"
        sql_text += ", tb1.G0B075 As tb1_G0B075"
        sql_text += ", tb1.G0B152 As tb1_G0B152"
        sql_text += ", tb1.G0B154 As tb1_G0B154"
        sql_text += ", tb1.G0B077 As tb1_G0B077"
        sql_text += ", tb1.G0B078 As tb1_G0B078"
        sql_text += ", tb1.G0B079 As tb1_G0B079"
        sql_text += ", tb1.G0B080 As tb1_G0B080"
        sql_text += ", tb1.G0B081 As tb1_G0B081"
        sql_text += ", tb1.G0B082 As tb1_G0B082"
        sql_text += ", tb1.G0B156 As tb1_G0B156"
        sql_text += ", tb1.G0B083 As tb1_G0B083"
        sql_text += ", tb1.G0B084 As tb1_G0B084"
        sql_text += ", tb1.G0B085 As tb1_G0B085"
        sql_text += ", tb1.G0B091 As tb1_G0B091"
        sql_text += ", tb1.G0B093 As tb1_G0B093"
        sql_text += ", tb1.G0B201 As tb1_G0B201"

        ' DIV comes from the insurer master joined on TCD and HCD. Because the join is a LEFT
        ' JOIN, a missing master row yields DBNull, and that leaves slot 0 of tuki_2 at "0".
        sql_text += ", tb2.DIV As tb2_DIV"

        ' The tb3_ columns are the previous month's values of the tb1_ items. tb1_G0B041, G0B043
        ' and G0B044 have no tb3_ counterpart, because the checks that use them compare only
        ' within the current month or against the previous G0B042.
        sql_text += ", tb3.G0B208 As tb3_G0B208"
        sql_text += ", tb3.G0B209 As tb3_G0B209"
        sql_text += ", tb3.G0B210 As tb3_G0B210"
        sql_text += ", tb3.G0B211 As tb3_G0B211"
        sql_text += ", tb3.G0B042 As tb3_G0B042"
        sql_text += ", tb3.G0B099 As tb3_G0B099"
        sql_text += ", tb3.G0B105 As tb3_G0B105"
        sql_text += ", tb3.G0B111 As tb3_G0B111"
        sql_text += ", tb3.G0B174 As tb3_G0B174"
        sql_text += ", tb3.G0B175 As tb3_G0B175"
        sql_text += ", tb3.G0B186 As tb3_G0B186"
        sql_text += ", tb3.G0B021 As tb3_G0B021"
        sql_text += ", tb3.G0B187 As tb3_G0B187"
        sql_text += ", tb3.G0B176 As tb3_G0B176"
        sql_text += ", tb3.G0B177 As tb3_G0B177"
        sql_text += ", tb3.G0B188 As tb3_G0B188"
        sql_text += ", tb3.G0B022 As tb3_G0B022"
        sql_text += ", tb3.G0B189 As tb3_G0B189"
        sql_text += ", tb3.G0B023 As tb3_G0B023"
        sql_text += ", tb3.G0B190 As tb3_G0B190"
        sql_text += ", tb3.G0B030 As tb3_G0B030"
        sql_text += ", tb3.G0B207 As tb3_G0B207"
        sql_text += ", tb3.G0B033 As tb3_G0B033"
        sql_text += ", tb3.G0B210 As tb3_G0B210"
        sql_text += ", tb3.G0B209 As tb3_G0B209"
        sql_text += ", tb3.G0B211 As tb3_G0B211"
        sql_text += ", tb3.GYB4_2 As tb3_GYB4_2"
        sql_text += ", tb3.GYB5_2 As tb3_GYB5_2"
        sql_text += ", tb3.GYB6_2 As tb3_GYB6_2"
        sql_text += ", tb3.G0B035 As tb3_G0B035"
        sql_text += ", tb3.G0B037 As tb3_G0B037"
        sql_text += ", tb3.G0B039 As tb3_G0B039"
        sql_text += ", tb3.G0B071 As tb3_G0B071"
        sql_text += ", tb3.G0B072 As tb3_G0B072"
        sql_text += ", tb3.G0B073 As tb3_G0B073"
        sql_text += ", tb3.G0B074 As tb3_G0B074"
        sql_text += ", tb3.G0B075 As tb3_G0B075"
        sql_text += ", tb3.G0B152 As tb3_G0B152"
        sql_text += ", tb3.G0B154 As tb3_G0B154"
        sql_text += ", tb3.G0B077 As tb3_G0B077"
        sql_text += ", tb3.G0B078 As tb3_G0B078"
        sql_text += ", tb3.G0B079 As tb3_G0B079"
        sql_text += ", tb3.G0B080 As tb3_G0B080"
        sql_text += ", tb3.G0B081 As tb3_G0B081"
        sql_text += ", tb3.G0B082 As tb3_G0B082"
        sql_text += ", tb3.G0B156 As tb3_G0B156"
        sql_text += ", tb3.G0B083 As tb3_G0B083"
        sql_text += ", tb3.G0B084 As tb3_G0B084"
        sql_text += ", tb3.G0B085 As tb3_G0B085"
        sql_text += ", tb3.G0B091 As tb3_G0B091"
        sql_text += ", tb3.G0B093 As tb3_G0B093"
        sql_text += ", tb3.G0B201 As tb3_G0B201"
        ' Both joins are LEFT JOINs, so a current-month row is returned even when the insurer
        ' master row or the previous month's row is absent. The missing side comes back as DBNull.
        sql_text += " FROM GETUB0 As tb1 "
        sql_text += " LEFT JOIN 保険者マスタ As tb2"
        sql_text += " ON(tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        sql_text += " LEFT JOIN GETUB0 As tb3"
        ' The previous month is found by shifting TUKI back one month with an interval expression,
        ' and the row must also share NENDO, TCD and HCD. A previous-month row filed under a
        ' different NENDO is therefore not matched, and all of its values default to zero in the
        ' loop.
        sql_text += " ON(tb1.NENDO=tb3.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.TUKI=(tb1.TUKI + interval '-1 month'))"

        ' The filter embeds the global values directly in the text. When g選択 = 0 it keeps only the
        ' insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and when g選択 = 1 it keeps every HCD whose 保険者マスタ row has SEL = 1.
        ' Any other g選択 makes both branches false, so no rows return and nothing is appended. HCD
        ' is further limited to 1 through 299.
        sql_text &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'" &
            " AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "'" &
            " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
            " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1))" &
            " AND tb1.HCD between 1 AND 299 "

        ' The result starts as False and is set to True only after the reader has been fully
        ' processed. The Catch rethrows, so callers see either True or an exception.
        CHKGB11_312 = False

        Try

            ' The Finally block below disposes this reader if anything throws after it is
            ' assigned.
            odr = dbj.ExecuteSql2(sql_text)

            ' With no matching rows the loop is skipped, no column is added, OUTCNT stays
            ' unchanged, and the function still returns True.
            If odr.HasRows = True Then
                ' Each row read produces exactly one new GETUERRW column.
                Do Until odr.Read = False

                    Dim tuki As Date = odr("tb1_NENDO")
                    ' tuki_2 holds the previous month's values as strings. Every slot starts at
                    ' "0", so an absent previous month or a DBNull column formats and compares as
                    ' zero rather than failing in Val or the comparisons.
                    Dim tuki_2(104) As String
                    For i As Integer = 0 To 104
                        tuki_2(i) = "0"
                    Next
                    If odr.HasRows = True Then
                        ' Slot 0 receives the insurer's DIV. The previous-month item values
                        ' follow, each written into two adjacent slots.
                        If Not (IsDBNull(odr("tb2_DIV"))) Then tuki_2(0) = odr("tb2_DIV")
                        ' The checks below read only one slot from each group: 1, 2, 4 and 6 for
                        ' G0B208 to G0B211, then 8 and 9 for G0B042, then every even slot from 10
                        ' to 102.
                        If Not (IsDBNull(odr("tb3_G0B208"))) Then tuki_2(1) = odr("tb3_G0B208")                 '自治体独自通所APサービス費Ⅰ(2)要支援１・利用者数
                        If Not (IsDBNull(odr("tb3_G0B209"))) Then tuki_2(2) = odr("tb3_G0B209")                 '自治体独自通所APサービス費Ⅰ(2)要支援２・利用者数
                        If Not (IsDBNull(odr("tb3_G0B209"))) Then tuki_2(3) = odr("tb3_G0B209")                 '自治体独自通所APサービス費Ⅰ(2)要支援２・利用者数
                        If Not (IsDBNull(odr("tb3_G0B210"))) Then tuki_2(4) = odr("tb3_G0B210")                 '自治体独自通所APサービス費Ⅰ(3)要支援１・利用者数
                        If Not (IsDBNull(odr("tb3_G0B210"))) Then tuki_2(5) = odr("tb3_G0B210")                 '自治体独自通所APサービス費Ⅰ(3)要支援１・利用者数
                        If Not (IsDBNull(odr("tb3_G0B211"))) Then tuki_2(6) = odr("tb3_G0B211")                 '自治体独自通所APサービス費Ⅰ(3)要支援１・利用者数
                        If Not (IsDBNull(odr("tb3_G0B211"))) Then tuki_2(7) = odr("tb3_G0B211")                 '自治体独自通所APサービス費Ⅰ(3)要支援１・利用者数

                        ' The previous G0B042 lands in slots 8 and 9. Slot 8 feeds the row 15
                        ' check against G0B044, and slot 9 feeds the running total nst.
                        If Not (IsDBNull(odr("tb3_G0B042"))) Then tuki_2(8) = odr("tb3_G0B042")                 '総合単位数
                        If Not (IsDBNull(odr("tb3_G0B042"))) Then tuki_2(9) = odr("tb3_G0B042")                 '総合単位数

                        ' Slots 10, 12 and 14 are compared by GETUERRW rows 16 to 18 with the
                        ' current G0B099, G0B105 and G0B111.
                        If Not (IsDBNull(odr("tb3_G0B099"))) Then tuki_2(10) = odr("tb3_G0B099")                '介護予防通所介護費(3)認知症加算_人数
                        If Not (IsDBNull(odr("tb3_G0B099"))) Then tuki_2(11) = odr("tb3_G0B099")                '介護予防通所介護費(3)認知症加算_人数

                        If Not (IsDBNull(odr("tb3_G0B105"))) Then tuki_2(12) = odr("tb3_G0B105")                '総合事業通所型サービス費(3)認知症加算_人数
                        If Not (IsDBNull(odr("tb3_G0B105"))) Then tuki_2(13) = odr("tb3_G0B105")                '総合事業通所型サービス費(3)認知症加算_人数

                        If Not (IsDBNull(odr("tb3_G0B111"))) Then tuki_2(14) = odr("tb3_G0B111")                '総合事業通所型サービス費(3)生活機能向上加算_人数
                        If Not (IsDBNull(odr("tb3_G0B111"))) Then tuki_2(15) = odr("tb3_G0B111")                '総合事業通所型サービス費(3)生活機能向上加算_人数

                        ' The even slots from 16 to 44 feed GETUERRW rows 19 to 33 in the same
                        ' order they are filled here.
                        If Not (IsDBNull(odr("tb3_G0B174"))) Then tuki_2(16) = odr("tb3_G0B174")                '栄養アセスメント65単位_人数
                        If Not (IsDBNull(odr("tb3_G0B174"))) Then tuki_2(17) = odr("tb3_G0B174")                '栄養アセスメント65単位_人数

                        If Not (IsDBNull(odr("tb3_G0B175"))) Then tuki_2(18) = odr("tb3_G0B175")                '栄養アセスメント60単位_人数
                        If Not (IsDBNull(odr("tb3_G0B175"))) Then tuki_2(19) = odr("tb3_G0B175")                '栄養アセスメント60単位_人数

                        If Not (IsDBNull(odr("tb3_G0B186"))) Then tuki_2(20) = odr("tb3_G0B186")                '口腔機能向上加算205単位_人数
                        If Not (IsDBNull(odr("tb3_G0B186"))) Then tuki_2(21) = odr("tb3_G0B186")                '口腔機能向上加算205単位_人数

                        If Not (IsDBNull(odr("tb3_G0B021"))) Then tuki_2(22) = odr("tb3_G0B021")                '口腔機能向上加算200単位_人数
                        If Not (IsDBNull(odr("tb3_G0B021"))) Then tuki_2(23) = odr("tb3_G0B021")                '口腔機能向上加算200単位_人数

                        If Not (IsDBNull(odr("tb3_G0B187"))) Then tuki_2(24) = odr("tb3_G0B187")                '選択的サービス複数実施加算719単位_人数
                        If Not (IsDBNull(odr("tb3_G0B187"))) Then tuki_2(25) = odr("tb3_G0B187")                '選択的サービス複数実施加算719単位_人数

                        If Not (IsDBNull(odr("tb3_G0B176"))) Then tuki_2(26) = odr("tb3_G0B176")                '選択的サービス複数実施加算485単位_人数
                        If Not (IsDBNull(odr("tb3_G0B176"))) Then tuki_2(27) = odr("tb3_G0B176")                '選択的サービス複数実施加算485単位_人数

                        If Not (IsDBNull(odr("tb3_G0B177"))) Then tuki_2(28) = odr("tb3_G0B177")                '選択的サービス複数実施加算248単位_人数
                        If Not (IsDBNull(odr("tb3_G0B177"))) Then tuki_2(29) = odr("tb3_G0B177")                '選択的サービス複数実施加算248単位_人数

                        If Not (IsDBNull(odr("tb3_G0B188"))) Then tuki_2(30) = odr("tb3_G0B188")                '若年性認知症受入加算240単位_人数
                        If Not (IsDBNull(odr("tb3_G0B188"))) Then tuki_2(31) = odr("tb3_G0B188")                '若年性認知症受入加算240単位_人数

                        If Not (IsDBNull(odr("tb3_G0B022"))) Then tuki_2(32) = odr("tb3_G0B022")                '若年性認知症受入加算800単位_人数
                        If Not (IsDBNull(odr("tb3_G0B022"))) Then tuki_2(33) = odr("tb3_G0B022")                '若年性認知症受入加算800単位_人数

                        If Not (IsDBNull(odr("tb3_G0B189"))) Then tuki_2(34) = odr("tb3_G0B189")                '選択的サービス複数実施加算560単位_人数
                        If Not (IsDBNull(odr("tb3_G0B189"))) Then tuki_2(35) = odr("tb3_G0B189")                '選択的サービス複数実施加算560単位_人数

                        If Not (IsDBNull(odr("tb3_G0B023"))) Then tuki_2(36) = odr("tb3_G0B023")                '介護財務検体測定加算300単位_人数
                        If Not (IsDBNull(odr("tb3_G0B023"))) Then tuki_2(37) = odr("tb3_G0B023")                '介護財務検体測定加算300単位_人数

                        If Not (IsDBNull(odr("tb3_G0B190"))) Then tuki_2(38) = odr("tb3_G0B190")                '選択的サービス複数実施加算748単位_人数
                        If Not (IsDBNull(odr("tb3_G0B190"))) Then tuki_2(39) = odr("tb3_G0B190")                '選択的サービス複数実施加算748単位_人数

                        If Not (IsDBNull(odr("tb3_G0B030"))) Then tuki_2(40) = odr("tb3_G0B030")                '共生型通所介護費生活機能初回加算(3-7)560単位_人数
                        If Not (IsDBNull(odr("tb3_G0B030"))) Then tuki_2(41) = odr("tb3_G0B030")                '共生型通所介護費生活機能初回加算(3-7)560単位_人数

                        If Not (IsDBNull(odr("tb3_G0B207"))) Then tuki_2(42) = odr("tb3_G0B207")                '科学的介護推進体制加算40単位_人数
                        If Not (IsDBNull(odr("tb3_G0B207"))) Then tuki_2(43) = odr("tb3_G0B207")                '科学的介護推進体制加算40単位_人数

                        If Not (IsDBNull(odr("tb3_G0B033"))) Then tuki_2(44) = odr("tb3_G0B033")                '若年性認知症受入加算700単位_人数
                        If Not (IsDBNull(odr("tb3_G0B033"))) Then tuki_2(45) = odr("tb3_G0B033")                '若年性認知症受入加算700単位_人数

                        ' Slots 46 to 51 hold G0B210, G0B209 and G0B211 again. The checks below
                        ' read those items from slots 1, 2, 4 and 6 instead.
                        If Not (IsDBNull(odr("tb3_G0B210"))) Then tuki_2(46) = odr("tb3_G0B210")                '科学的介護推進体制加算60単位_人数
                        If Not (IsDBNull(odr("tb3_G0B210"))) Then tuki_2(47) = odr("tb3_G0B210")                '科学的介護推進体制加算60単位_人数

                        If Not (IsDBNull(odr("tb3_G0B209"))) Then tuki_2(48) = odr("tb3_G0B209")                '介護職員処遇改善加算Ⅱ_人数
                        If Not (IsDBNull(odr("tb3_G0B209"))) Then tuki_2(49) = odr("tb3_G0B209")                '介護職員処遇改善加算Ⅱ_人数

                        If Not (IsDBNull(odr("tb3_G0B211"))) Then tuki_2(50) = odr("tb3_G0B211")                '介護職員処遇改善加算Ⅲ_人数
                        If Not (IsDBNull(odr("tb3_G0B211"))) Then tuki_2(51) = odr("tb3_G0B211")                '介護職員処遇改善加算Ⅲ_人数

                        ' Slots 52, 54 and 56 are compared later with the current GYB4_2, GYB5_2
                        ' and GYB6_2 in GETUERRW rows 38 to 40.
                        If Not (IsDBNull(odr("tb3_GYB4_2"))) Then tuki_2(52) = odr("tb3_GYB4_2")                '介護職員等特定処遇改善加算(Ⅰ)_人数
                        If Not (IsDBNull(odr("tb3_GYB4_2"))) Then tuki_2(53) = odr("tb3_GYB4_2")                '介護職員等特定処遇改善加算(Ⅰ)_人数
                        If Not (IsDBNull(odr("tb3_GYB5_2"))) Then tuki_2(54) = odr("tb3_GYB5_2")                '介護職員等特定処遇改善加算(Ⅱ)_人数
                        If Not (IsDBNull(odr("tb3_GYB5_2"))) Then tuki_2(55) = odr("tb3_GYB5_2")                '介護職員等特定処遇改善加算(Ⅱ)_人数
                        If Not (IsDBNull(odr("tb3_GYB6_2"))) Then tuki_2(56) = odr("tb3_GYB6_2")                '介護職員等特定処遇改善加算(Ⅲ)_人数
                        If Not (IsDBNull(odr("tb3_GYB6_2"))) Then tuki_2(57) = odr("tb3_GYB6_2")                '介護職員等特定処遇改善加算(Ⅲ)_人数

                        ' Slots 58, 60 and 62 feed GETUERRW rows 41 to 43.
                        If Not (IsDBNull(odr("tb3_G0B035"))) Then tuki_2(58) = odr("tb3_G0B035")                '介護予防通所リハ(1)ハ経過的かかりつけ医_人数
                        If Not (IsDBNull(odr("tb3_G0B035"))) Then tuki_2(59) = odr("tb3_G0B035")                '介護予防通所リハ(1)ハ経過的かかりつけ医_人数

                        If Not (IsDBNull(odr("tb3_G0B037"))) Then tuki_2(60) = odr("tb3_G0B037")                '介護予防通所リハ(1)ハ情報提供_人数
                        If Not (IsDBNull(odr("tb3_G0B037"))) Then tuki_2(61) = odr("tb3_G0B037")                '介護予防通所リハ(1)ハ情報提供_人数

                        If Not (IsDBNull(odr("tb3_G0B039"))) Then tuki_2(62) = odr("tb3_G0B039")                '介護予防通所リハ(1)リハマネ緩和_人数
                        If Not (IsDBNull(odr("tb3_G0B039"))) Then tuki_2(63) = odr("tb3_G0B039")                '介護予防通所リハ(1)リハマネ緩和_人数

                        ' From here each pair's even slot, 64 through 102, is read by GETUERRW
                        ' rows 44 to 63 in fill order. Adding an item means shifting the slot
                        ' numbers and the four row indexes together.
                        If Not (IsDBNull(odr("tb3_G0B071"))) Then tuki_2(64) = odr("tb3_G0B071")                '訪問介護療養通所医療連携_人数
                        If Not (IsDBNull(odr("tb3_G0B071"))) Then tuki_2(65) = odr("tb3_G0B071")                '訪問介護療養通所医療連携_人数
                        If Not (IsDBNull(odr("tb3_G0B072"))) Then tuki_2(66) = odr("tb3_G0B072")                '訪問介護療養通所医療連携_回数
                        If Not (IsDBNull(odr("tb3_G0B072"))) Then tuki_2(67) = odr("tb3_G0B072")                '訪問介護療養通所医療連携_回数
                        If Not (IsDBNull(odr("tb3_G0B073"))) Then tuki_2(68) = odr("tb3_G0B073")                '訪問介護療養通所口腔連携_人数
                        If Not (IsDBNull(odr("tb3_G0B073"))) Then tuki_2(69) = odr("tb3_G0B073")                '訪問介護療養通所口腔連携_人数
                        If Not (IsDBNull(odr("tb3_G0B074"))) Then tuki_2(70) = odr("tb3_G0B074")                '訪問介護療養通所口腔連携_回数
                        If Not (IsDBNull(odr("tb3_G0B074"))) Then tuki_2(71) = odr("tb3_G0B074")                '訪問介護療養通所口腔連携_回数
                        If Not (IsDBNull(odr("tb3_G0B075"))) Then tuki_2(72) = odr("tb3_G0B075")                '訪問介護療養通所栄養提供_人数
                        If Not (IsDBNull(odr("tb3_G0B075"))) Then tuki_2(73) = odr("tb3_G0B075")                '訪問介護療養通所栄養提供_人数
                        If Not (IsDBNull(odr("tb3_G0B152"))) Then tuki_2(74) = odr("tb3_G0B152")                '訪問介護療養通所栄養提供_回数
                        If Not (IsDBNull(odr("tb3_G0B152"))) Then tuki_2(75) = odr("tb3_G0B152")                '訪問介護療養通所栄養提供_回数
                        If Not (IsDBNull(odr("tb3_G0B154"))) Then tuki_2(76) = odr("tb3_G0B154")                '訪問介護療養通所栄養連携_人数
                        If Not (IsDBNull(odr("tb3_G0B154"))) Then tuki_2(77) = odr("tb3_G0B154")                '訪問介護療養通所栄養連携_人数
                        If Not (IsDBNull(odr("tb3_G0B077"))) Then tuki_2(78) = odr("tb3_G0B077")                '訪問介護療養通所栄養連携_回数
                        If Not (IsDBNull(odr("tb3_G0B077"))) Then tuki_2(79) = odr("tb3_G0B077")                '訪問介護療養通所栄養連携_回数
                        If Not (IsDBNull(odr("tb3_G0B078"))) Then tuki_2(80) = odr("tb3_G0B078")                '訪問介護療養通所栄養アセスメント_人数
                        If Not (IsDBNull(odr("tb3_G0B078"))) Then tuki_2(81) = odr("tb3_G0B078")                '訪問介護療養通所栄養アセスメント_人数
                        If Not (IsDBNull(odr("tb3_G0B079"))) Then tuki_2(82) = odr("tb3_G0B079")                '訪問介護療養通所栄養アセスメント_回数
                        If Not (IsDBNull(odr("tb3_G0B079"))) Then tuki_2(83) = odr("tb3_G0B079")                '訪問介護療養通所栄養アセスメント_回数
                        If Not (IsDBNull(odr("tb3_G0B080"))) Then tuki_2(84) = odr("tb3_G0B080")                '訪問介護療養通所栄養スクリーニング_人数
                        If Not (IsDBNull(odr("tb3_G0B080"))) Then tuki_2(85) = odr("tb3_G0B080")                '訪問介護療養通所栄養スクリーニング_人数
                        If Not (IsDBNull(odr("tb3_G0B081"))) Then tuki_2(86) = odr("tb3_G0B081")                '訪問介護療養通所栄養スクリーニング_回数
                        If Not (IsDBNull(odr("tb3_G0B081"))) Then tuki_2(87) = odr("tb3_G0B081")                '訪問介護療養通所栄養スクリーニング_回数
                        If Not (IsDBNull(odr("tb3_G0B082"))) Then tuki_2(88) = odr("tb3_G0B082")                '療養通所介護_人数
                        If Not (IsDBNull(odr("tb3_G0B082"))) Then tuki_2(89) = odr("tb3_G0B082")                '療養通所介護_人数
                        If Not (IsDBNull(odr("tb3_G0B156"))) Then tuki_2(90) = odr("tb3_G0B156")                '療養通所介護(加算)_人数
                        If Not (IsDBNull(odr("tb3_G0B156"))) Then tuki_2(91) = odr("tb3_G0B156")                '療養通所介護(加算)_人数
                        If Not (IsDBNull(odr("tb3_G0B083"))) Then tuki_2(92) = odr("tb3_G0B083")                '療養通所退所時葉副_人数
                        If Not (IsDBNull(odr("tb3_G0B083"))) Then tuki_2(93) = odr("tb3_G0B083")                '療養通所退所時葉副_人数
                        If Not (IsDBNull(odr("tb3_G0B084"))) Then tuki_2(94) = odr("tb3_G0B084")                '療養通所体制強化_人数
                        If Not (IsDBNull(odr("tb3_G0B084"))) Then tuki_2(95) = odr("tb3_G0B084")                '療養通所体制強化_人数
                        If Not (IsDBNull(odr("tb3_G0B085"))) Then tuki_2(96) = odr("tb3_G0B085")                '療養通所介護初期加算_人数
                        If Not (IsDBNull(odr("tb3_G0B085"))) Then tuki_2(97) = odr("tb3_G0B085")                '療養通所介護初期加算_人数
                        If Not (IsDBNull(odr("tb3_G0B091"))) Then tuki_2(98) = odr("tb3_G0B091")                '療養通所移行支援加算_人数 
                        If Not (IsDBNull(odr("tb3_G0B091"))) Then tuki_2(99) = odr("tb3_G0B091")                '療養通所移行支援加算_人数 
                        If Not (IsDBNull(odr("tb3_G0B093"))) Then tuki_2(100) = odr("tb3_G0B093")               '療養通所処遇改善加算Ⅱ_人数
                        If Not (IsDBNull(odr("tb3_G0B093"))) Then tuki_2(101) = odr("tb3_G0B093")               '療養通所処遇改善加算Ⅱ_人数
                        If Not (IsDBNull(odr("tb3_G0B201"))) Then tuki_2(102) = odr("tb3_G0B201")               '療養通所処遇改善加算Ⅲ_人数
                        If Not (IsDBNull(odr("tb3_G0B201"))) Then tuki_2(103) = odr("tb3_G0B201")               '療養通所処遇改善加算Ⅲ_人数

                    End If

                    '項目変数
                    Dim pn As Decimal
                    Dim ny As Decimal
                    Dim nm As Decimal
                    Dim nd As Decimal
                    Dim nst As Decimal

                    ' pn is 20 when TUKI falls in April or May and TUKI's year differs from
                    ' NENDO's year, and 21 otherwise. The month is taken from characters five and
                    ' six of the yyyyMMdd text. For a NENDO in year N, a TUKI of May in year N+1
                    ' gives 20, while a TUKI of May in year N gives 21.
                    If (DateTime.Parse(odr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(odr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And DateTime.Parse(odr("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(odr("tb1_TUKI")).ToString("yyyy") Then
                        pn = 20
                    Else
                        pn = 21
                    End If

                    ' ny and nm are the years of NENDO and TUKI, turned from formatted text into
                    ' Decimals. nm <> ny is true exactly when TUKI lies in a later calendar year
                    ' than NENDO's own year.
                    ny = DateTime.Parse(odr("tb1_NENDO")).ToString("yyyy") '年度（年）
                    nm = DateTime.Parse(odr("tb1_TUKI")).ToString("yyyy") '利用月（年）
                    ' nd becomes a Decimal, so "04" is stored as 4. Under Option Strict Off, tests
                    ' such as nd = "04" or nd >= "04" convert the literal to a number and compare
                    ' numerically.
                    nd = DateTime.Parse(odr("tb1_TUKI")).ToString("MM") '利用月（月）

                    Dim stash As Decimal = Val(tuki_2(0)) '保険者

                    ' nst is the expected G0B042 total. In April of NENDO's own year it is just
                    ' the current G0B044. In every other month it is the previous month's G0B042
                    ' from slot 9 plus the current G0B044, so a previous 1,200 plus a current 300
                    ' gives 1,500.
                    nst = CDec(If(nm = ny And nd = "04", odr("tb1_G0B044"), Val(tuki_2(9)) + odr("tb1_G0B044")))

                    ' OUTCNT is incremented before the resize, so the new column index equals the
                    ' updated count. ReDim Preserve can grow only the last dimension, so the first
                    ' bound must stay 400 wherever GETUERRW is resized.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Rows 0 to 3 identify the result: NENDO and TUKI as yyyy/MM/dd text, followed
                    ' by TCD and HCD as read.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(odr("tb1_NENDO")).ToString("yyyy/MM/dd")                                                                                                       'DATE?
                    ' Row 1 falls back to an empty string when TUKI is DBNull.
                    If Not IsDBNull(odr("tb1_TUKI")) Then GETUERRW(1, OUTCNT) = DateTime.Parse(odr("tb1_TUKI")).ToString("yyyy/MM/dd") Else GETUERRW(1, OUTCNT) = ""                                   'ブランク？
                    GETUERRW(2, OUTCNT) = odr("tb1_TCD")                                                                                                                                                'TCD
                    GETUERRW(3, OUTCNT) = odr("tb1_HCD")                                                                                                                                                'HCD
                    ' Row 4 repeats the pn test inline and stores "20" or "21" as text. Row 5
                    ' turns pn into the source label, with the 前年 label going with 20.
                    GETUERRW(4, OUTCNT) = CStr(If((DateTime.Parse(odr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(odr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And DateTime.Parse(odr("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(odr("tb1_TUKI")).ToString("yyyy"), 20, 21)) '4月のみ
                    GETUERRW(5, OUTCNT) = CStr(If(pn = 20, "事業月報Ｂ表（前年）", "事業月報Ｂ表"))                                                                                                                     '資料
                    ' For code rows 6 to 9 the code is set only when TUKI is May of a year after
                    ' NENDO's year, and left empty otherwise.
                    GETUERRW(6, OUTCNT) = CStr(If(nm <> ny And nd = "05", "EGB1150", ""))
                    GETUERRW(90, OUTCNT) = Val(odr("tb1_G0B208")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(tuki_2(1)).ToString("#,0")
                    ' Verdict rows 258 to 261 require an exact match with the previous month. A
                    ' current 12 against a previous 12 gives ○, and against 11 gives △; the string
                    ' slot is converted at run time for the comparison.
                    GETUERRW(258, OUTCNT) = CStr(If(odr("tb1_G0B208") = tuki_2(1), "○", "△"))
                    GETUERRW(7, OUTCNT) = CStr(If(nm <> ny And nd = "05", "EGB1151", ""))
                    GETUERRW(91, OUTCNT) = Val(odr("tb1_G0B209")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(tuki_2(2)).ToString("#,0")
                    GETUERRW(259, OUTCNT) = CStr(If(odr("tb1_G0B209") = tuki_2(2), "○", "△"))
                    GETUERRW(8, OUTCNT) = CStr(If(nm <> ny And nd = "05", "EGB1152", ""))
                    GETUERRW(92, OUTCNT) = Val(odr("tb1_G0B210")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = Val(tuki_2(4)).ToString("#,0")
                    GETUERRW(260, OUTCNT) = CStr(If(odr("tb1_G0B210") = tuki_2(4), "○", "△"))
                    GETUERRW(9, OUTCNT) = CStr(If(nm <> ny And nd = "05", "EGB1153", ""))
                    GETUERRW(93, OUTCNT) = Val(odr("tb1_G0B211")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(tuki_2(6)).ToString("#,0")
                    GETUERRW(261, OUTCNT) = CStr(If(odr("tb1_G0B211") = tuki_2(6), "○", "△"))
                    ' And binds tighter than Or, so the code stays empty in the following-year May
                    ' or whenever G0B041 is zero or positive. EGB1156 is written only for a
                    ' negative G0B041 outside that May case.
                    GETUERRW(10, OUTCNT) = CStr(If(nm <> ny And nd = "05" Or (odr("tb1_G0B041") >= 0), "", "EGB1156"))
                    ' Row 94 shows the current G0B042, and row 178 shows G0B041 negated, so both
                    ' sides of the row 262 test appear in the result.
                    GETUERRW(94, OUTCNT) = Val(odr("tb1_G0B042")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(odr("tb1_G0B041") * (-1)).ToString("#,0")
                    ' The verdict tests G0B042 against G0B041 negated: with G0B041 = -500 and
                    ' G0B042 = 600, 600 >= 500 gives ○. A failure shows △ when gopt1 is "0" or
                    ' empty and ▲ for any other gopt1, the same rule rows 263 and 264 use.
                    GETUERRW(262, OUTCNT) = CStr(If(odr("tb1_G0B042") >= (odr("tb1_G0B041") * (-1)), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")))
                    ' Row 11 inverts the usual pattern: its code is empty in the following-year
                    ' May and set to EGB1157 in every other month.
                    GETUERRW(11, OUTCNT) = CStr(If(nm <> ny And nd = "05", "", "EGB1157"))
                    GETUERRW(95, OUTCNT) = Val(odr("tb1_G0B043")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(odr("tb1_G0B041") + odr("tb1_G0B042")).ToString("#,0")
                    ' G0B043 must equal G0B041 plus G0B042. With -500 and 600, the expected value
                    ' shown in row 179 is 100.
                    GETUERRW(263, OUTCNT) = CStr(If(odr("tb1_G0B043") = (odr("tb1_G0B041") + odr("tb1_G0B042")), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")))
                    GETUERRW(12, OUTCNT) = CStr(If(nm <> ny And nd = "05", "EGB1158", ""))
                    GETUERRW(96, OUTCNT) = Val(odr("tb1_G0B042")).ToString("#,0")
                    ' Rows 180 and 181 hold a fixed expected value of zero, so rows 264 and 265
                    ' pass only when G0B042 or G0B043 is zero.
                    GETUERRW(180, OUTCNT) = (0).ToString("#,0")
                    GETUERRW(264, OUTCNT) = CStr(If(odr("tb1_G0B042") = 0, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")))
                    ' Rows 13 and 14 split the following-year May case on the sign of G0B041.
                    ' EGB1159 is set when it is negative and EGB1160 when it is zero or positive,
                    ' so at most one of the two codes is set.
                    GETUERRW(13, OUTCNT) = CStr(If(nm <> ny And nd = "05" And odr("tb1_G0B041") < 0, "EGB1159", ""))
                    GETUERRW(97, OUTCNT) = Val(odr("tb1_G0B043")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = (0).ToString("#,0")
                    ' Unlike rows 262 to 264, this verdict and every later one shows only △ on
                    ' failure, whatever gopt1 holds.
                    GETUERRW(265, OUTCNT) = CStr(If(odr("tb1_G0B043") = 0, "○", "△"))
                    GETUERRW(14, OUTCNT) = CStr(If(nm <> ny And nd = "05" And odr("tb1_G0B041") >= 0, "EGB1160", ""))
                    GETUERRW(98, OUTCNT) = Val(odr("tb1_G0B041")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(odr("tb1_G0B043")).ToString("#,0")
                    ' Row 266 requires G0B041 and G0B043 to be equal.
                    GETUERRW(266, OUTCNT) = CStr(If(odr("tb1_G0B041") = odr("tb1_G0B043"), "○", "△"))
                    GETUERRW(15, OUTCNT) = CStr(If(nm <> ny And nd = "05", "EGB1161", ""))
                    GETUERRW(99, OUTCNT) = Val(odr("tb1_G0B044")).ToString("#,0")
                    ' Row 183 is the previous month's G0B042 negated, read from slot 8. A previous
                    ' 1,200 expects a current G0B044 of -1,200, and with no previous row slot 8
                    ' stays "0", so the expectation is zero.
                    GETUERRW(183, OUTCNT) = (tuki_2(8) * (-1)).ToString("#,0")
                    GETUERRW(267, OUTCNT) = CStr(If(odr("tb1_G0B044") = tuki_2(8) * (-1), "○", "△"))
                    ' Rows 16 to 18 set their codes in both April and May of a later year than
                    ' NENDO's, because nd is compared numerically between 4 and 5.
                    GETUERRW(16, OUTCNT) = CStr(If(nm <> ny And nd >= "04" And nd <= "05", "EGB1162", ""))
                    GETUERRW(100, OUTCNT) = Val(odr("tb1_G0B099")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(tuki_2(10)).ToString("#,0")
                    GETUERRW(268, OUTCNT) = CStr(If(odr("tb1_G0B099") = tuki_2(10), "○", "△"))
                    GETUERRW(17, OUTCNT) = CStr(If(nm <> ny And nd >= "04" And nd <= "05", "EGB1163", ""))
                    GETUERRW(101, OUTCNT) = Val(odr("tb1_G0B105")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(tuki_2(12)).ToString("#,0")
                    GETUERRW(269, OUTCNT) = CStr(If(odr("tb1_G0B105") = tuki_2(12), "○", "△"))
                    GETUERRW(18, OUTCNT) = CStr(If(nm <> ny And nd >= "04" And nd <= "05", "EGB1164", ""))
                    GETUERRW(102, OUTCNT) = Val(odr("tb1_G0B111")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(tuki_2(14)).ToString("#,0")
                    GETUERRW(270, OUTCNT) = CStr(If(odr("tb1_G0B111") = tuki_2(14), "○", "△"))
                    ' From row 19 to row 63, the code is empty only for April in NENDO's own year.
                    ' The verdict uses >=, so a current value at or above the previous month's
                    ' passes: 5 against a previous 5 or 4 gives ○, and 3 gives △.
                    GETUERRW(19, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1165"))
                    GETUERRW(103, OUTCNT) = Val(odr("tb1_G0B174")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(tuki_2(16)).ToString("#,0")
                    GETUERRW(271, OUTCNT) = CStr(If(odr("tb1_G0B174") >= tuki_2(16), "○", "△"))
                    GETUERRW(20, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1168"))
                    GETUERRW(104, OUTCNT) = Val(odr("tb1_G0B175")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(tuki_2(18)).ToString("#,0")
                    GETUERRW(272, OUTCNT) = CStr(If(odr("tb1_G0B175") >= tuki_2(18), "○", "△"))
                    GETUERRW(21, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1169"))
                    GETUERRW(105, OUTCNT) = Val(odr("tb1_G0B186")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(tuki_2(20)).ToString("#,0")
                    GETUERRW(273, OUTCNT) = CStr(If(odr("tb1_G0B186") >= tuki_2(20), "○", "△"))
                    GETUERRW(22, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1170"))
                    GETUERRW(106, OUTCNT) = Val(odr("tb1_G0B021")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(tuki_2(22)).ToString("#,0")
                    GETUERRW(274, OUTCNT) = CStr(If(odr("tb1_G0B021") >= tuki_2(22), "○", "△"))
                    GETUERRW(23, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1172"))
                    GETUERRW(107, OUTCNT) = Val(odr("tb1_G0B187")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(tuki_2(24)).ToString("#,0")
                    GETUERRW(275, OUTCNT) = CStr(If(odr("tb1_G0B187") >= tuki_2(24), "○", "△"))
                    GETUERRW(24, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1173"))
                    GETUERRW(108, OUTCNT) = Val(odr("tb1_G0B176")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(tuki_2(26)).ToString("#,0")
                    GETUERRW(276, OUTCNT) = CStr(If(odr("tb1_G0B176") >= tuki_2(26), "○", "△"))
                    GETUERRW(25, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1176"))
                    GETUERRW(109, OUTCNT) = Val(odr("tb1_G0B177")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = Val(tuki_2(28)).ToString("#,0")
                    GETUERRW(277, OUTCNT) = CStr(If(odr("tb1_G0B177") >= tuki_2(28), "○", "△"))
                    GETUERRW(26, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1177"))
                    GETUERRW(110, OUTCNT) = Val(odr("tb1_G0B188")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = Val(tuki_2(30)).ToString("#,0")
                    GETUERRW(278, OUTCNT) = CStr(If(odr("tb1_G0B188") >= tuki_2(30), "○", "△"))
                    GETUERRW(27, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1178"))
                    GETUERRW(111, OUTCNT) = Val(odr("tb1_G0B022")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = Val(tuki_2(32)).ToString("#,0")
                    GETUERRW(279, OUTCNT) = CStr(If(odr("tb1_G0B022") >= tuki_2(32), "○", "△"))
                    GETUERRW(28, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1180"))
                    GETUERRW(112, OUTCNT) = Val(odr("tb1_G0B189")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(tuki_2(34)).ToString("#,0")
                    GETUERRW(280, OUTCNT) = CStr(If(odr("tb1_G0B189") >= tuki_2(34), "○", "△"))
                    GETUERRW(29, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1181"))
                    GETUERRW(113, OUTCNT) = Val(odr("tb1_G0B023")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(tuki_2(36)).ToString("#,0")
                    GETUERRW(281, OUTCNT) = CStr(If(odr("tb1_G0B023") >= tuki_2(36), "○", "△"))
                    GETUERRW(30, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1183"))
                    GETUERRW(114, OUTCNT) = Val(odr("tb1_G0B190")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(tuki_2(38)).ToString("#,0")
                    GETUERRW(282, OUTCNT) = CStr(If(odr("tb1_G0B190") >= tuki_2(38), "○", "△"))
                    GETUERRW(31, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1184"))
                    GETUERRW(115, OUTCNT) = Val(odr("tb1_G0B030")).ToString("#,0")
                    GETUERRW(199, OUTCNT) = Val(tuki_2(40)).ToString("#,0")
                    GETUERRW(283, OUTCNT) = CStr(If(odr("tb1_G0B030") >= tuki_2(40), "○", "△"))
                    GETUERRW(32, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1192"))
                    GETUERRW(116, OUTCNT) = Val(odr("tb1_G0B207")).ToString("#,0")
                    GETUERRW(200, OUTCNT) = Val(tuki_2(42)).ToString("#,0")
                    GETUERRW(284, OUTCNT) = CStr(If(odr("tb1_G0B207") >= tuki_2(42), "○", "△"))
                    GETUERRW(33, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1194"))
                    GETUERRW(117, OUTCNT) = Val(odr("tb1_G0B033")).ToString("#,0")
                    GETUERRW(201, OUTCNT) = Val(tuki_2(44)).ToString("#,0")
                    GETUERRW(285, OUTCNT) = CStr(If(odr("tb1_G0B033") >= tuki_2(44), "○", "△"))
                    ' Rows 34 to 37 check G0B208, G0B210, G0B209 and G0B211 again, reusing slots
                    ' 1, 4, 2 and 6. Here they use >= rather than the exact match of rows 258 to
                    ' 261.
                    GETUERRW(34, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1195"))
                    GETUERRW(118, OUTCNT) = Val(odr("tb1_G0B208")).ToString("#,0")
                    GETUERRW(202, OUTCNT) = Val(tuki_2(1)).ToString("#,0")
                    GETUERRW(286, OUTCNT) = CStr(If(odr("tb1_G0B208") >= tuki_2(1), "○", "△"))
                    GETUERRW(35, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1197"))
                    GETUERRW(119, OUTCNT) = Val(odr("tb1_G0B210")).ToString("#,0")
                    GETUERRW(203, OUTCNT) = Val(tuki_2(4)).ToString("#,0")
                    GETUERRW(287, OUTCNT) = CStr(If(odr("tb1_G0B210") >= tuki_2(4), "○", "△"))
                    GETUERRW(36, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1198"))
                    GETUERRW(120, OUTCNT) = Val(odr("tb1_G0B209")).ToString("#,0")
                    GETUERRW(204, OUTCNT) = Val(tuki_2(2)).ToString("#,0")
                    GETUERRW(288, OUTCNT) = CStr(If(odr("tb1_G0B209") >= tuki_2(2), "○", "△"))
                    GETUERRW(37, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1200"))
                    GETUERRW(121, OUTCNT) = Val(odr("tb1_G0B211")).ToString("#,0")
                    GETUERRW(205, OUTCNT) = Val(tuki_2(6)).ToString("#,0")
                    GETUERRW(289, OUTCNT) = CStr(If(odr("tb1_G0B211") >= tuki_2(6), "○", "△"))
                    GETUERRW(38, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1201"))
                    ' Rows 38 to 40 compare GYB4_2, GYB5_2 and GYB6_2 with slots 52, 54 and 56,
                    ' which were filled side by side above.
                    GETUERRW(122, OUTCNT) = Val(odr("tb1_GYB4_2")).ToString("#,0")
                    GETUERRW(206, OUTCNT) = Val(tuki_2(52)).ToString("#,0")
                    GETUERRW(290, OUTCNT) = CStr(If(odr("tb1_GYB4_2") >= tuki_2(52), "○", "△"))
                    GETUERRW(39, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1202"))
                    GETUERRW(123, OUTCNT) = Val(odr("tb1_GYB5_2")).ToString("#,0")
                    GETUERRW(207, OUTCNT) = Val(tuki_2(54)).ToString("#,0")
                    GETUERRW(291, OUTCNT) = CStr(If(odr("tb1_GYB5_2") >= tuki_2(54), "○", "△"))
                    GETUERRW(40, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1203"))
                    GETUERRW(124, OUTCNT) = Val(odr("tb1_GYB6_2")).ToString("#,0")
                    GETUERRW(208, OUTCNT) = Val(tuki_2(56)).ToString("#,0")
                    GETUERRW(292, OUTCNT) = CStr(If(odr("tb1_GYB6_2") >= tuki_2(56), "○", "△"))
                    GETUERRW(41, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1204"))
                    ' Rows 41 to 43 pair G0B035, G0B037 and G0B039 with slots 58, 60 and 62.
                    GETUERRW(125, OUTCNT) = Val(odr("tb1_G0B035")).ToString("#,0")
                    GETUERRW(209, OUTCNT) = Val(tuki_2(58)).ToString("#,0")
                    GETUERRW(293, OUTCNT) = CStr(If(odr("tb1_G0B035") >= tuki_2(58), "○", "△"))
                    GETUERRW(42, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1208"))
                    GETUERRW(126, OUTCNT) = Val(odr("tb1_G0B037")).ToString("#,0")
                    GETUERRW(210, OUTCNT) = Val(tuki_2(60)).ToString("#,0")
                    GETUERRW(294, OUTCNT) = CStr(If(odr("tb1_G0B037") >= tuki_2(60), "○", "△"))
                    GETUERRW(43, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1209"))
                    GETUERRW(127, OUTCNT) = Val(odr("tb1_G0B039")).ToString("#,0")
                    GETUERRW(211, OUTCNT) = Val(tuki_2(62)).ToString("#,0")
                    GETUERRW(295, OUTCNT) = CStr(If(odr("tb1_G0B039") >= tuki_2(62), "○", "△"))
                    GETUERRW(44, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1213"))
                    ' Rows 44 to 63 step through slots 64 to 102 by two, matching the fill order.
                    ' Each current column name must match the tb3_ column copied into that slot.
                    GETUERRW(128, OUTCNT) = Val(odr("tb1_G0B071")).ToString("#,0")
                    GETUERRW(212, OUTCNT) = Val(tuki_2(64)).ToString("#,0")
                    GETUERRW(296, OUTCNT) = CStr(If(odr("tb1_G0B071") >= tuki_2(64), "○", "△"))
                    GETUERRW(45, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1214"))
                    GETUERRW(129, OUTCNT) = Val(odr("tb1_G0B072")).ToString("#,0")
                    GETUERRW(213, OUTCNT) = Val(tuki_2(66)).ToString("#,0")
                    GETUERRW(297, OUTCNT) = CStr(If(odr("tb1_G0B072") >= tuki_2(66), "○", "△"))
                    GETUERRW(46, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1215"))
                    GETUERRW(130, OUTCNT) = Val(odr("tb1_G0B073")).ToString("#,0")
                    GETUERRW(214, OUTCNT) = Val(tuki_2(68)).ToString("#,0")
                    GETUERRW(298, OUTCNT) = CStr(If(odr("tb1_G0B073") >= tuki_2(68), "○", "△"))
                    GETUERRW(47, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1216"))
                    GETUERRW(131, OUTCNT) = Val(odr("tb1_G0B074")).ToString("#,0")
                    GETUERRW(215, OUTCNT) = Val(tuki_2(70)).ToString("#,0")
                    GETUERRW(299, OUTCNT) = CStr(If(odr("tb1_G0B074") >= tuki_2(70), "○", "△"))
                    GETUERRW(48, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1217"))
                    GETUERRW(132, OUTCNT) = Val(odr("tb1_G0B075")).ToString("#,0")
                    GETUERRW(216, OUTCNT) = Val(tuki_2(72)).ToString("#,0")
                    GETUERRW(300, OUTCNT) = CStr(If(odr("tb1_G0B075") >= tuki_2(72), "○", "△"))
                    GETUERRW(49, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1219"))
                    GETUERRW(133, OUTCNT) = Val(odr("tb1_G0B152")).ToString("#,0")
                    GETUERRW(217, OUTCNT) = Val(tuki_2(74)).ToString("#,0")
                    GETUERRW(301, OUTCNT) = CStr(If(odr("tb1_G0B152") >= tuki_2(74), "○", "△"))
                    GETUERRW(50, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1220"))
                    GETUERRW(134, OUTCNT) = Val(odr("tb1_G0B154")).ToString("#,0")
                    GETUERRW(218, OUTCNT) = Val(tuki_2(76)).ToString("#,0")
                    GETUERRW(302, OUTCNT) = CStr(If(odr("tb1_G0B154") >= tuki_2(76), "○", "△"))
                    GETUERRW(51, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1221"))
                    GETUERRW(135, OUTCNT) = Val(odr("tb1_G0B077")).ToString("#,0")
                    GETUERRW(219, OUTCNT) = Val(tuki_2(78)).ToString("#,0")
                    GETUERRW(303, OUTCNT) = CStr(If(odr("tb1_G0B077") >= tuki_2(78), "○", "△"))
                    GETUERRW(52, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1222"))
                    GETUERRW(136, OUTCNT) = Val(odr("tb1_G0B078")).ToString("#,0")
                    GETUERRW(220, OUTCNT) = Val(tuki_2(80)).ToString("#,0")
                    GETUERRW(304, OUTCNT) = CStr(If(odr("tb1_G0B078") >= tuki_2(80), "○", "△"))
                    GETUERRW(53, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1223"))
                    GETUERRW(137, OUTCNT) = Val(odr("tb1_G0B079")).ToString("#,0")
                    GETUERRW(221, OUTCNT) = Val(tuki_2(82)).ToString("#,0")
                    GETUERRW(305, OUTCNT) = CStr(If(odr("tb1_G0B079") >= tuki_2(82), "○", "△"))
                    GETUERRW(54, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1224"))
                    GETUERRW(138, OUTCNT) = Val(odr("tb1_G0B080")).ToString("#,0")
                    GETUERRW(222, OUTCNT) = Val(tuki_2(84)).ToString("#,0")
                    GETUERRW(306, OUTCNT) = CStr(If(odr("tb1_G0B080") >= tuki_2(84), "○", "△"))
                    GETUERRW(55, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1227"))
                    GETUERRW(139, OUTCNT) = Val(odr("tb1_G0B081")).ToString("#,0")
                    GETUERRW(223, OUTCNT) = Val(tuki_2(86)).ToString("#,0")
                    GETUERRW(307, OUTCNT) = CStr(If(odr("tb1_G0B081") >= tuki_2(86), "○", "△"))
                    GETUERRW(56, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1228"))
                    ' Row 56 pairs the current G0B082 with slot 88, and row 57 pairs G0B156 with
                    ' slot 90, keeping the two-slot step.
                    GETUERRW(140, OUTCNT) = Val(odr("tb1_G0B082")).ToString("#,0")
                    GETUERRW(224, OUTCNT) = Val(tuki_2(88)).ToString("#,0")
                    GETUERRW(308, OUTCNT) = CStr(If(odr("tb1_G0B082") >= tuki_2(88), "○", "△"))
                    GETUERRW(57, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1230"))
                    GETUERRW(141, OUTCNT) = Val(odr("tb1_G0B156")).ToString("#,0")
                    GETUERRW(225, OUTCNT) = Val(tuki_2(90)).ToString("#,0")
                    GETUERRW(309, OUTCNT) = CStr(If(odr("tb1_G0B156") >= tuki_2(90), "○", "△"))
                    GETUERRW(58, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1231"))
                    GETUERRW(142, OUTCNT) = Val(odr("tb1_G0B083")).ToString("#,0")
                    GETUERRW(226, OUTCNT) = Val(tuki_2(92)).ToString("#,0")
                    GETUERRW(310, OUTCNT) = CStr(If(odr("tb1_G0B083") >= tuki_2(92), "○", "△"))
                    GETUERRW(59, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1232"))
                    GETUERRW(143, OUTCNT) = Val(odr("tb1_G0B084")).ToString("#,0")
                    GETUERRW(227, OUTCNT) = Val(tuki_2(94)).ToString("#,0")
                    GETUERRW(311, OUTCNT) = CStr(If(odr("tb1_G0B084") >= tuki_2(94), "○", "△"))
                    GETUERRW(60, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1233"))
                    GETUERRW(144, OUTCNT) = Val(odr("tb1_G0B085")).ToString("#,0")
                    GETUERRW(228, OUTCNT) = Val(tuki_2(96)).ToString("#,0")
                    GETUERRW(312, OUTCNT) = CStr(If(odr("tb1_G0B085") >= tuki_2(96), "○", "△"))
                    ' Rows 61 to 63 are the last items taken from tuki_2. Slots 98, 100 and 102
                    ' are the final even slots filled above.
                    GETUERRW(61, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1251"))
                    GETUERRW(145, OUTCNT) = Val(odr("tb1_G0B091")).ToString("#,0")
                    GETUERRW(229, OUTCNT) = Val(tuki_2(98)).ToString("#,0")
                    GETUERRW(313, OUTCNT) = CStr(If(odr("tb1_G0B091") >= tuki_2(98), "○", "△"))
                    GETUERRW(62, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1252"))
                    GETUERRW(146, OUTCNT) = Val(odr("tb1_G0B093")).ToString("#,0")
                    GETUERRW(230, OUTCNT) = Val(tuki_2(100)).ToString("#,0")
                    GETUERRW(314, OUTCNT) = CStr(If(odr("tb1_G0B093") >= tuki_2(100), "○", "△"))
                    GETUERRW(63, OUTCNT) = CStr(If(nm = ny And nd = "04", "", "EGB1254"))
                    GETUERRW(147, OUTCNT) = Val(odr("tb1_G0B201")).ToString("#,0")
                    GETUERRW(231, OUTCNT) = Val(tuki_2(102)).ToString("#,0")
                    GETUERRW(315, OUTCNT) = CStr(If(odr("tb1_G0B201") >= tuki_2(102), "○", "△"))
                    ' Row 64 holds EGB1258 in every month. Rows 148, 232 and 316 compare the
                    ' current G0B042 with nst: with nst at 1,500, a G0B042 of 1,500 gives ○ and
                    ' 1,400 gives △.
                    GETUERRW(64, OUTCNT) = CStr("EGB1258")
                    GETUERRW(148, OUTCNT) = Val(odr("tb1_G0B042")).ToString("#,0")
                    GETUERRW(232, OUTCNT) = Val(nst).ToString("#,0")
                    GETUERRW(316, OUTCNT) = CStr(If(odr("tb1_G0B042") = nst, "○", "△"))
                Loop
            End If

            '********************************************************************************
            odr.Dispose()
            ' Clearing odr after disposing keeps the Finally block from disposing it a second time
            ' on the normal path.
            odr = Nothing

        Catch ex As Exception
            ' Any exception from the query or the loop is rethrown with the method name prefixed
            ' and the original kept as the inner exception. OUTCNT and any columns already
            ' written, including a partly filled current one, stay as they are.
            Throw New Exception("CHKGB11_312 " & ex.Message, ex)
        Finally
            ' The reader is disposed here only when the Catch path left it assigned.
            If Not odr Is Nothing Then
                odr.Dispose()
            End If
        End Try

        ' This is reached only after the query and every row have completed, so True means all
        ' matching rows were appended.
        CHKGB11_312 = True
        Exit Function

    End Function


End Class
