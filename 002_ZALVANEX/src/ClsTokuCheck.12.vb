' Cross-checks one month's C-table report figures against companion tables and appends one result
' row per matching record to the shared grid GETUERRW. A single query joins the month's GETUC0 row
' with same-month rows of GETUC05, GETUC04, GETUC02 and GETUC03, and with earlier-month rows of
' GETUB0 and GETUC0. Each record's joined values are staged as strings in a 51-slot array and
' combined into derived totals. Each check then writes an error code, a reported value, an
' expected value and a ○/△/▲ mark. The month, prefecture, insurer number, gopt1, dbj and the row
' counter OUTCNT are read or advanced here, so they must be set before the call.
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Owin
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.EntityFramework
Imports Microsoft.AspNet.Identity.Owin

Partial Public Class ClsTokuCheck

    '事業月報C表 1 & 3
    Public Function CHKGC11_3(ByVal g選択 As Integer) As Boolean

        ' The reader starts as Nothing so the Finally block can tell whether a query actually
        ' produced one that still needs disposing.
        Dim OdrW As OdbcDataReader = Nothing
        Dim strSQLW As String = ""
        'SQL文
        strSQLW = ""
        ' Every column alias carries its table prefix (tb1_, tb2_, …) because tb6/tb7 and
        ' tb1/tb8/tb9 share column names. The reads below look values up by these aliases, so
        ' renaming one here means changing the matching read.
        strSQLW = "SELECT "             '事業実施状況
        ' NENDO, TUKI, TCD and HCD are the key that every join matches on, and they become the
        ' first four result columns.
        strSQLW += " tb1.NENDO As tb1_NENDO"
        strSQLW += ", tb1.TUKI As tb1_TUKI"
        strSQLW += ", tb1.TCD As tb1_TCD"
        strSQLW += ", tb1.HCD As tb1_HCD"
        strSQLW += ", tb1.G0C100 As tb1_G0C100"
        strSQLW += ", tb1.G0C101 As tb1_G0C101"
        strSQLW += ", tb1.G0C006 As tb1_G0C006"
        strSQLW += ", tb1.G0C024 As tb1_G0C024"
        strSQLW += ", tb1.G0C186 As tb1_G0C186"
        strSQLW += ", tb1.G0C025 As tb1_G0C025"
        strSQLW += ", tb1.G0C026 As tb1_G0C026"
        strSQLW += ", tb1.G0C027 As tb1_G0C027"
        strSQLW += ", tb1.G0C030 As tb1_G0C030"
        strSQLW += ", tb1.G0C095 As tb1_G0C095"
        strSQLW += ", tb1.G0C021 As tb1_G0C021"
        strSQLW += ", tb1.G0C002 As tb1_G0C002"         'C表３（前月）利用者数（Ⅰ）計
        strSQLW += ", tb1.G0C182 As tb1_G0C182"         'C表３（前月）利用者数（Ⅱ）計 
        strSQLW += ", tb1.G0C003 As tb1_G0C003"         'C表３（当月）利用者数（Ⅰ）計
        strSQLW += ", tb1.G0C183 As tb1_G0C183"         'C表３（当月）利用者数（Ⅱ）計 
        strSQLW += ", tb1.G0C020 As tb1_G0C020"
        ' Columns from tb2 to tb5 are staged into hantei slots 0 to 39, and the earlier-month
        ' columns from tb6 to tb9 into slots 40 to 47.
        strSQLW += ", tb2.G0C548 As tb2_G0C548"
        strSQLW += ", tb2.G0C539 As tb2_G0C539"
        strSQLW += ", tb2.G0C554 As tb2_G0C554"
        strSQLW += ", tb2.G0C555 As tb2_G0C555"
        strSQLW += ", tb2.G0C556 As tb2_G0C556"
        strSQLW += ", tb2.G0C558 As tb2_G0C558"
        strSQLW += ", tb3.G0C329 As tb3_G0C329"
        strSQLW += ", tb3.G0C306 As tb3_G0C306"
        strSQLW += ", tb3.G0C342 As tb3_G0C342"
        strSQLW += ", tb3.G0C343 As tb3_G0C343"
        strSQLW += ", tb3.G0C344 As tb3_G0C344"
        strSQLW += ", tb3.G0C347 As tb3_G0C347"
        strSQLW += ", tb3.G0C296 As tb3_G0C296"
        strSQLW += ", tb3.G0C302 As tb3_G0C302"
        strSQLW += ", tb3.G0C297 As tb3_G0C297"
        strSQLW += ", tb3.G0C303 As tb3_G0C303"
        strSQLW += ", tb3.G0C325 As tb3_G0C325"
        strSQLW += ", tb3.G0C326 As tb3_G0C326"
        strSQLW += ", tb4.G0C188 As tb4_G0C188"
        strSQLW += ", tb4.G0C194 As tb4_G0C194"
        strSQLW += ", tb4.G0C189 As tb4_G0C189"
        strSQLW += ", tb4.G0C195 As tb4_G0C195"
        strSQLW += ", tb4.G0C217 As tb4_G0C217"
        strSQLW += ", tb4.G0C218 As tb4_G0C218"
        strSQLW += ", tb5.G0C242 As tb5_G0C242"
        strSQLW += ", tb5.G0C248 As tb5_G0C248"
        strSQLW += ", tb5.G0C243 As tb5_G0C243"
        strSQLW += ", tb5.G0C249 As tb5_G0C249"
        strSQLW += ", tb5.G0C271 As tb5_G0C271"
        strSQLW += ", tb5.G0C272 As tb5_G0C272"
        strSQLW += ", tb6.G0B119 As tb6_G0B119"
        strSQLW += ", tb6.G0B129 As tb6_G0B129"
        strSQLW += ", tb6.G0B159 As tb6_G0B159"
        strSQLW += ", tb7.G0B119 As tb7_G0B119"
        strSQLW += ", tb7.G0B129 As tb7_G0B129"
        strSQLW += ", tb7.G0B159 As tb7_G0B159"
        strSQLW += ", tb8.G0C003 As tb8_G0C003"
        strSQLW += ", tb9.G0C003 As tb9_G0C003"
        ' Every join is a LEFT JOIN, so a missing companion row yields NULLs instead of dropping
        ' the tb1 row. Those NULLs leave the staged slot at "0".
        strSQLW += " FROM GETUC0 As tb1 "
        strSQLW += " LEFT JOIN GETUC05 As tb2"                      '事業年報（第２号表）調整額、利用者負担額の免除
        strSQLW += " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        strSQLW += " LEFT JOIN GETUC04 As tb3"                      '事業年報（第２-１号表）今月末利用者数、月末待機者数
        strSQLW += " ON(tb3.NENDO=tb1.NENDO AND tb3.TUKI=tb1.TUKI AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        strSQLW += " LEFT JOIN GETUC02 As tb4"                      '事業年報（第２号表２）今月末利用者数、月末待機者数
        strSQLW += " ON(tb4.NENDO=tb1.NENDO AND tb4.TUKI=tb1.TUKI AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        strSQLW += " LEFT JOIN GETUC03 As tb5"                      '事業年報（第２号表２）今月末利用者数、月末待機者数
        strSQLW += " ON(tb5.NENDO=tb1.NENDO AND tb5.TUKI=tb1.TUKI AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        strSQLW += " LEFT JOIN GETUB0  As tb6"                      '短期入所療養介護(空床) GEテーブル
        ' tb6 and tb7 take GETUB0 from two and three months before tb1.TUKI while still requiring
        ' the same NENDO. If the shifted month's row carries a different NENDO, it finds no match
        ' and reads as zero. Example: TUKI in August gives tb6 from June and tb7 from May.
        strSQLW += " ON(tb1.NENDO=tb6.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.TUKI=(tb1.TUKI + interval '-2 month'))"
        strSQLW += " LEFT JOIN GETUB0  As tb7"                      '短期入所療養介護(空床) GEテーブル
        strSQLW += " ON(tb1.NENDO=tb7.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD AND tb7.TUKI=(tb1.TUKI + interval '-3 month'))"
        strSQLW += " LEFT JOIN GETUC0  As tb8"                      'C表
        ' tb8 and tb9 join GETUC0 to itself one and two months back, supplying the earlier-month
        ' G0C003 used by the day-trip requirement values.
        strSQLW += " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD AND tb8.TUKI=(tb1.TUKI + interval '-1 month'))"
        strSQLW += " LEFT JOIN GETUC0  As tb9"                      'C表
        strSQLW += " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD AND tb9.TUKI=(tb1.TUKI + interval '-2 month'))"
        ' gﾈﾝｹﾞﾂ is inlined as a quoted literal and g選択 as a bare number, so the branch is decided
        ' inside SQL. With 0 the text reads "(0=0 AND tb1.HCD=…) OR (0=1 AND …)", matching only
        ' the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With 1, every insurer in the prefecture whose 保険者マスタ.SEL is 1
        ' matches. Any other value matches nothing.
        strSQLW = strSQLW & " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        ' False is set first, but every exit either throws from the Catch or reaches the True
        ' assignment at the end. A call that completes therefore returns True.
        CHKGC11_3 = False
        Try
            OdrW = dbj.ExecuteSql2(strSQLW)
            ' When the query returns no rows, nothing is appended and OUTCNT keeps its value.
            If OdrW.HasRows Then
                Do While OdrW.Read
                    Dim mTUKI As Date = OdrW("tb1_NENDO")
                    ' Slots 0 to 50 are preset to "0", so a NULL column (usually from an unmatched
                    ' LEFT JOIN) reads as 0 through Val later. Slots 48 to 50 are never filled.
                    Dim hantei(50) As String        '配列を定義する
                    For I As Integer = 0 To 50
                        hantei(I) = "0"
                    Next I
                    If OdrW.HasRows Then
                        ' A slot is copied only when its column is not NULL. Several consecutive
                        ' slot pairs copy the same column (1 and 2 from G0C539, 3 and 4 from
                        ' G0C554, and so on), so either index of such a pair holds the same value.
                        If Not IsDBNull(OdrW("tb2_G0C548")) Then
                            hantei(0) = OdrW("tb2_G0C548")             '合計欄短期入所生活介護開設数
                        End If
                        If Not IsDBNull(OdrW("tb2_G0C539")) Then
                            hantei(1) = OdrW("tb2_G0C539")             '合計欄利用者（Ⅰ）
                        End If
                        If Not IsDBNull(OdrW("tb2_G0C539")) Then
                            hantei(2) = OdrW("tb2_G0C539")             '合計欄利用者（Ⅱ）１ヶ月末
                        End If
                        If Not IsDBNull(OdrW("tb2_G0C554")) Then
                            hantei(3) = OdrW("tb2_G0C554")             '合計欄調整額（Ⅰ）１ヶ月末
                        End If
                        If Not IsDBNull(OdrW("tb2_G0C554")) Then
                            hantei(4) = OdrW("tb2_G0C554")             '合計欄調整額（Ⅰ）１ヶ月間
                        End If
                        If Not IsDBNull(OdrW("tb2_G0C555")) Then
                            hantei(5) = OdrW("tb2_G0C555")             '合計欄調整額（Ⅱ）１ヶ月末
                        End If
                        If Not IsDBNull(OdrW("tb2_G0C555")) Then
                            hantei(6) = OdrW("tb2_G0C555")             '合計欄調整額（Ⅱ）１ヶ月間
                        End If
                        If Not IsDBNull(OdrW("tb2_G0C556")) Then
                            hantei(7) = OdrW("tb2_G0C556")             '合計欄利用者負担額（Ⅰ）１ヶ月末
                        End If
                        If Not IsDBNull(OdrW("tb2_G0C556")) Then
                            hantei(8) = OdrW("tb2_G0C556")             '合計欄利用者負担額（Ⅰ）１ヶ月間
                        End If
                        If Not IsDBNull(OdrW("tb2_G0C558")) Then
                            hantei(9) = OdrW("tb2_G0C558")             '合計欄利用者負担額（Ⅱ）１ヶ月末
                        End If
                        If Not IsDBNull(OdrW("tb2_G0C558")) Then
                            hantei(10) = OdrW("tb2_G0C558")             '合計欄利用者負担額（Ⅱ）１ヶ月間
                        End If
                        ' Slots 11 to 27 come from tb3 (GETUC04). Slots 22 to 27 hold the counts
                        ' that later form the tb3 pair differences and the meal-count values.
                        If Not IsDBNull(OdrW("tb3_G0C329")) Then
                            hantei(11) = OdrW("tb3_G0C329")             '定員（１ヶ月末）
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C306")) Then
                            hantei(12) = OdrW("tb3_G0C306")             '今月末利用者数（１ヶ月末）
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C306")) Then
                            hantei(13) = OdrW("tb3_G0C306")             '今月末利用者数（１日平均）
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C342")) Then
                            hantei(14) = OdrW("tb3_G0C342")             '入所利用者数（退所者を含む）
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C342")) Then
                            hantei(15) = OdrW("tb3_G0C342")             '入所利用者数（日平均）
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C343")) Then
                            hantei(16) = OdrW("tb3_G0C343")             '退所利用者数／転出先の種類　３施設
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C343")) Then
                            hantei(17) = OdrW("tb3_G0C343")             '退所利用者数／転出先の種類　小計
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C344")) Then
                            hantei(18) = OdrW("tb3_G0C344")             '中止数／その他の理由
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C344")) Then
                            hantei(19) = OdrW("tb3_G0C344")             '中止数／小計
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C347")) Then
                            hantei(20) = OdrW("tb3_G0C347")             '一月末の待機者数
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C347")) Then
                            hantei(21) = OdrW("tb3_G0C347")             '一日平均待機者数
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C296")) Then
                            hantei(22) = OdrW("tb3_G0C296")             '排泄－介助なし（自立）
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C302")) Then
                            hantei(23) = OdrW("tb3_G0C302")             '入浴－介助なし（自立）
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C297")) Then
                            hantei(24) = OdrW("tb3_G0C297")             '排泄－一部介助（半自立）
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C303")) Then
                            hantei(25) = OdrW("tb3_G0C303")             '入浴－一部介助（半自立）
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C325")) Then
                            hantei(26) = OdrW("tb3_G0C325")             '食事－9時前起床、21時後就寝
                        End If
                        If Not IsDBNull(OdrW("tb3_G0C326")) Then
                            hantei(27) = OdrW("tb3_G0C326")             '食事－6回/日以上の食事
                        End If

                        ' Slots 28 to 33 come from tb4 (GETUC02) in Ⅰ/Ⅱ pairs. The differences
                        ' within 28/29 and 30/31 become derived totals, while 32 and 33 are used
                        ' as they are.
                        If Not IsDBNull(OdrW("tb4_G0C188")) Then
                            hantei(28) = OdrW("tb4_G0C188")             '月間延べ利用者数(全体) Ⅰ 合計
                        End If
                        If Not IsDBNull(OdrW("tb4_G0C194")) Then
                            hantei(29) = OdrW("tb4_G0C194")             '月間延べ利用者数(全体) Ⅱ 合計
                        End If
                        If Not IsDBNull(OdrW("tb4_G0C189")) Then
                            hantei(30) = OdrW("tb4_G0C189")             '月間延べ短期入所者数 Ⅰ 合計
                        End If
                        If Not IsDBNull(OdrW("tb4_G0C195")) Then
                            hantei(31) = OdrW("tb4_G0C195")             '月間延べ短期入所者数 Ⅱ 合計
                        End If
                        If Not IsDBNull(OdrW("tb4_G0C217")) Then
                            hantei(32) = OdrW("tb4_G0C217")             '緊急短期利用延べ日数(在宅の要介護者) Ⅰ合計
                        End If
                        If Not IsDBNull(OdrW("tb4_G0C218")) Then
                            hantei(33) = OdrW("tb4_G0C218")             '緊急短期利用延べ日数(在宅の要介護者) Ⅱ合計
                        End If

                        ' Slots 34 to 39 come from tb5 (GETUC03) in the same Ⅰ/Ⅱ pairing.
                        If Not IsDBNull(OdrW("tb5_G0C242")) Then
                            hantei(34) = OdrW("tb5_G0C242")             '利用者数　Ⅰ 合計
                        End If
                        If Not IsDBNull(OdrW("tb5_G0C248")) Then
                            hantei(35) = OdrW("tb5_G0C248")             '利用者数　Ⅱ 合計
                        End If
                        If Not IsDBNull(OdrW("tb5_G0C243")) Then
                            hantei(36) = OdrW("tb5_G0C243")             '短期入所者数　Ⅰ 合計
                        End If
                        If Not IsDBNull(OdrW("tb5_G0C249")) Then
                            hantei(37) = OdrW("tb5_G0C249")             '短期入所者数　Ⅱ 合計
                        End If
                        If Not IsDBNull(OdrW("tb5_G0C271")) Then
                            hantei(38) = OdrW("tb5_G0C271")             '日帰り利用者数　0時間～3時間 Ⅰ 合計　
                        End If
                        If Not IsDBNull(OdrW("tb5_G0C272")) Then
                            hantei(39) = OdrW("tb5_G0C272")             '日帰り利用者数　0時間～3時間 Ⅱ 合計　
                        End If
                        ' Slots 40 to 47 hold earlier-month data. Slots 40, 43 and 45 come from
                        ' two months back (tb6), slots 41, 44 and 46 from three months back (tb7),
                        ' slot 42 from one month back (tb8) and slot 47 from two months back
                        ' (tb9).
                        If Not IsDBNull(OdrW("tb6_G0B119")) Then
                            hantei(40) = OdrW("tb6_G0B119")             '空床型日帰り利用者数2か月前 Ⅰ 合計
                        End If
                        If Not IsDBNull(OdrW("tb7_G0B119")) Then
                            hantei(41) = OdrW("tb7_G0B119")             '空床型日帰り利用者数　3か月前 Ⅰ 合計
                        End If
                        If Not IsDBNull(OdrW("tb8_G0C003")) Then
                            hantei(42) = OdrW("tb8_G0C003")             '入所者数自立　1か月前 Ⅰ 合計
                        End If
                        If Not IsDBNull(OdrW("tb6_G0B129")) Then
                            hantei(43) = OdrW("tb6_G0B129")             '利用延べ者数　合計
                        End If
                        If Not IsDBNull(OdrW("tb7_G0B129")) Then
                            hantei(44) = OdrW("tb7_G0B129")             'C表　利用延べ者数　1ヶ月前　合計
                        End If
                        If Not IsDBNull(OdrW("tb6_G0B159")) Then
                            hantei(45) = OdrW("tb6_G0B159")             '当月申込後キャンセル  合計
                        End If
                        If Not IsDBNull(OdrW("tb7_G0B159")) Then
                            hantei(46) = OdrW("tb7_G0B159")             'C表　当月申込後キャンセル  1ヶ月前　合計
                        End If

                        If Not IsDBNull(OdrW("tb9_G0C003")) Then
                            hantei(47) = OdrW("tb9_G0C003")          'C表 50｜2か月前 Ⅰ 合計
                        End If
                    End If

                    ' wgetu is the two-digit month of tb1_TUKI, "01" to "12". It chooses the June
                    ' branches and the month-specific error IDs below.
                    Dim wgetu As String = DateTime.Parse(OdrW("tb1_TUKI")).ToString("MM")

                    ' This is the value compared in the column-17 check: tb6.G0B119 − tb7.G0B119 −
                    ' tb8.G0C003. Example: 50, 30 and 12 give 8.
                    Dim mG0C094lastt As Decimal = Val(hantei(40)) - Val(hantei(41)) - Val(hantei(42))                   '日帰り利用者数 前月C表の要件

                    Dim mG0C097lastt As Decimal                                                                         '事業実施状況 短期入所者数(空床短期利用) Ⅰ(前月)
                    ' In June the two-months-back total is used alone; in every other month the
                    ' three-months-back total is subtracted. Example: slot 43 = 120 and slot 44 =
                    ' 100 give 20, or 120 when wgetu is "06".
                    If wgetu = "06" Then
                        mG0C097lastt = Val(hantei(43))
                    Else
                        mG0C097lastt = Val(hantei(43)) - Val(hantei(44))
                    End If

                    ' The same June rule is applied to the G0B159 pair (slots 45 and 46),
                    ' producing the value compared in the column-19 check.
                    Dim mG0C107lastt As Decimal                                                                         '事業実施状況　当月申込後キャンセル
                    If wgetu = "06" Then
                        mG0C107lastt = Val(hantei(45))
                    Else
                        mG0C107lastt = Val(hantei(45)) - Val(hantei(46))
                    End If

                    ' The next six values are each a Ⅰ minus Ⅱ slot difference: 28−29 and 30−31
                    ' from tb4, 34−35 and 36−37 from tb5, 22−23 and 24−25 from tb3. The first of
                    ' each kind (329, 306, 325) is subtracted in mG0C001 and the second (342, 343,
                    ' 343lastt2) in mG0C002. They also form the base and the tested value of
                    ' EGC1079, EGC1081 and EGC1083.
                    Dim mG0C329lastt As Decimal =                                                                        '定員-今月末利用者数
                    Val(hantei(28)) - Val(hantei(29))                                ' 短期入所生活介護利用者数

                    Dim mG0C342lastt As Decimal =                                                                        '定員-今月末利用者数
                        Val(hantei(30)) - Val(hantei(31))                   ' 短期入所療養介護利用者数

                    Dim mG0C306lastt As Decimal =                                                                        '定員-今月末利用者数(短期入所生活介護)１ヶ月末
                       Val(hantei(34)) - Val(hantei(35))

                    Dim mG0C343lastt As Decimal =                                                                        '定員-今月末利用者数(短期入所療養介護)１ヶ月末
                       Val(hantei(36)) - Val(hantei(37))

                    Dim mG0C325lastt As Decimal =                                                                        '定員-今月末利用者数(短期入所生活介護)１日平均
                       Val(hantei(22)) - Val(hantei(23))

                    Dim mG0C343lastt2 As Decimal =                                                                        '定員-今月末利用者数(短期入所療養介護)１日平均
                       Val(hantei(24)) - Val(hantei(25))

                    ' These six values are single slots taken as they are: 32/33 for emergency
                    ' days, 38/39 for day-trip counts and 26/27 for meal counts. The first of each
                    ' pair is subtracted in mG0C0012 and is the base of EGC1080, EGC1082 and
                    ' EGC1084. The second is subtracted in mG0C003 and is the tested value.
                    Dim mG0C347lastt As Decimal = Val(hantei(32))                                                       '緊急短期入所利用延べ日数(全体) (短期入所生活介護)
                    Dim mG0C348lastt As Decimal = Val(hantei(33))                                                       '緊急短期入所利用延べ日数(全体) (短期入所療養介護)

                    Dim mG0C344lastt As Decimal = Val(hantei(38))                                                       '日帰り利用者数  前月C表の要件(短期入所生活介護)
                    Dim mG0C345lastt As Decimal = Val(hantei(39))                                                       '日帰り利用者数  前月C表の要件(短期入所療養介護)

                    Dim mG0C424lastt As Decimal = Val(hantei(26))                                                       '食事-9時前起床、21時後就寝(短期入所生活介護)
                    Dim mG0C469lastt As Decimal = Val(hantei(27))                                                       '食事-9時前起床、21時後就寝(短期入所療養介護)

                    '短期入所生活介護１ヶ月末
                    Dim mG0C001 As Decimal = Val(OdrW("tb1_G0C002")) - Val(OdrW("tb1_G0C182")) - mG0C329lastt - mG0C306lastt - mG0C325lastt
                    '短期入所療養介護１ヶ月末
                    Dim mG0C002 As Decimal = Val(OdrW("tb1_G0C003")) - Val(OdrW("tb1_G0C183")) - mG0C342lastt - mG0C343lastt - mG0C343lastt2

                    'EGC1077のチェック（小数点以下切り捨て）
                    Dim mG0C001min As Decimal = Math.Truncate(Decimal.Parse(CType(mG0C001 * Decimal.Parse(0.7), [String])))
                    'G0C001 > 0
                    Dim mG0C001check As String = If(mG0C001 > 0,
                                                    If((mG0C002 > mG0C001min - 1 And mG0C002 <= mG0C001min), "○", "△"), "")
                    'G0C001 < 0
                    Dim mG0C001check2 As String = If(mG0C001 < 0,
                            If((mG0C002 >= mG0C001min And mG0C002 < mG0C001min + 1), "○", "△"), "")

                    '緊急短期・日帰り・食事を除いた利用者数
                    Dim mG0C0012 As Decimal = Val(OdrW("tb1_G0C020")) - mG0C347lastt - mG0C344lastt - mG0C424lastt
                    ' mG0C0012 and mG0C003 are tb1.G0C020 and tb1.G0C021 minus their three
                    ' single-slot counts. Example: G0C020 = 40 with 5, 3 and 2 subtracted gives
                    ' 30.
                    Dim mG0C003 As Decimal = Val(OdrW("tb1_G0C021")) - mG0C348lastt - mG0C345lastt - mG0C469lastt

                    'EGC1078のチェック
                    Dim mG0C0012min As Decimal = Math.Truncate(Decimal.Parse(CType(mG0C0012 * Decimal.Parse(0.6999), [String])))
                    ' EGC1078 uses two bounds, trunc(base×0.6999) and trunc(base×0.7), and the
                    ' tested value must lie above the first and at most the second. Example: base
                    ' 10 gives 6 and 7, so only 7 passes among whole numbers. Base −10 gives −6
                    ' and −7, and the negative branch accepts values in [−7, −6). Each multiplier
                    ' and product passes through a string and Decimal.Parse before Math.Truncate,
                    ' which cuts toward zero.
                    Dim mG0C0012min2 As Decimal = Math.Truncate(Decimal.Parse(CType(mG0C0012 * Decimal.Parse(0.7), [String])))
                    ' For any base only one of the two check strings can be non-empty: the first
                    ' when the base is positive, the second when it is negative. At zero both are
                    ' "", and the final mark is ○ anyway.
                    Dim mG0C0012check As String = If(mG0C0012 > 0,
                            If((mG0C003 > mG0C0012min And mG0C003 <= mG0C0012min2), "○", "△"), "")
                    Dim mG0C0012check2 As String = If(mG0C0012 < 0,
                            If((mG0C003 >= mG0C0012min2 And mG0C003 < mG0C0012min), "○", "△"), "")

                    'EGC1079のチェック
                    Dim mG0C005min As Decimal = Math.Truncate(Decimal.Parse(CType(mG0C329lastt * Decimal.Parse(0.8), [String])))
                    ' EGC1079 has one bound, trunc(mG0C329lastt×0.8). A positive base needs
                    ' mG0C342lastt in (bound−1, bound] and a negative base needs [bound, bound+1).
                    ' Example: base 9 gives 7.2, truncated to 7, so 7 passes and 8 fails.
                    Dim mG0C005check As String = If(mG0C329lastt > 0,
                            If((mG0C342lastt > mG0C005min - 1 And mG0C342lastt <= mG0C005min), "○", "△"), "")
                    Dim mG0C005check2 As String = If(mG0C329lastt < 0,
                            If((mG0C342lastt >= mG0C005min And mG0C342lastt < mG0C005min + 1), "○", "△"), "")

                    'EGC1080のチェック
                    Dim mG0C0052min As Decimal = Math.Truncate(Decimal.Parse(CType(mG0C347lastt * Decimal.Parse(0.799), [String])))
                    ' EGC1080 applies the two-bound pattern to emergency days with 0.799 and 0.8.
                    ' Example: base 10 gives 7 and 8, so only mG0C348lastt = 8 passes.
                    Dim mG0C0052min2 As Decimal = Math.Truncate(Decimal.Parse(CType(mG0C347lastt * Decimal.Parse(0.8), [String])))
                    Dim mG0C0052check As String = If(mG0C347lastt > 0,
                            If((mG0C348lastt > mG0C0052min And mG0C348lastt <= mG0C0052min2), "○", "△"), "")
                    Dim mG0C0052check2 As String = If(mG0C347lastt < 0,
                            If((mG0C348lastt >= mG0C0052min2 And mG0C348lastt < mG0C0052min), "○", "△"), "")

                    'EGC1081のチェック
                    Dim mG0C006min As Decimal = Math.Truncate(Decimal.Parse(CType(mG0C306lastt * Decimal.Parse(0.7), [String])))
                    ' EGC1081 uses the single 0.7 bound on the tb5 pair differences. Example: base
                    ' 20 gives 14, so a positive base accepts only values in (13, 14].
                    Dim mG0C006check As String = If(mG0C306lastt > 0,
                            If((mG0C343lastt > mG0C006min - 1 And mG0C343lastt <= mG0C006min), "○", "△"), "")
                    Dim mG0C006check2 As String = If(mG0C306lastt < 0,
                            If((mG0C343lastt >= mG0C006min And mG0C343lastt < mG0C006min + 1), "○", "△"), "")

                    'EGC1082のチェック
                    Dim mG0C0072min As Decimal = Math.Truncate(Decimal.Parse(CType(mG0C344lastt * Decimal.Parse(0.6999), [String])))
                    '分子÷10×7
                    Dim mG0C0072min2 As Decimal = Math.Truncate(mG0C344lastt / 10 * 7)
                    ' For EGC1082 the upper bound is computed as base÷10×7 in Decimal without a
                    ' string round-trip, and the lower bound from 0.6999. Example: base 30 gives
                    ' 20.997, truncated to 20, and 21, so 21 passes.
                    Dim mG0C0072check As String = If(mG0C344lastt > 0,
                            If((mG0C345lastt > mG0C0072min And mG0C345lastt <= mG0C0072min2), "○", "△"), "")
                    Dim mG0C0072check2 As String = If(mG0C344lastt < 0,
                            If((mG0C345lastt >= mG0C0072min2 And mG0C345lastt < mG0C0072min), "○", "△"), "")

                    'EGC1083のチェック
                    Dim mG0C008max As Decimal = Math.Truncate(Decimal.Parse(CType(mG0C325lastt * Decimal.Parse(0.8), [String])))
                    ' EGC1083 follows the EGC1079 pattern on the tb3 pair differences; its bound
                    ' is named max but plays the same role. Example: base −5 gives −4, so the
                    ' negative window is [−4, −3).
                    Dim mG0C008check As String = If(mG0C325lastt > 0,
                            If((mG0C343lastt2 > mG0C008max - 1 And mG0C343lastt2 <= mG0C008max), "○", "△"), "")
                    Dim mG0C008check2 As String = If(mG0C325lastt < 0,
                            If((mG0C343lastt2 >= mG0C008max And mG0C343lastt2 < mG0C008max + 1), "○", "△"), "")

                    'EGC1084のチェック
                    Dim mG0C0073min As Decimal = Math.Truncate(Decimal.Parse(CType(mG0C424lastt * Decimal.Parse(0.799), [String])))
                    ' EGC1084 applies the two-bound pattern (0.799 and 0.8) to the meal counts in
                    ' slots 26 and 27. Example: base 20 gives 15 and 16, so only 16 passes.
                    Dim mG0C0073max As Decimal = Math.Truncate(Decimal.Parse(CType(mG0C424lastt * Decimal.Parse(0.8), [String])))
                    Dim mG0C0073check As String = If(mG0C424lastt > 0,
                            If((mG0C469lastt > mG0C0073min And mG0C469lastt <= mG0C0073max), "○", "△"), "")
                    Dim mG0C0073check2 As String = If(mG0C424lastt < 0,
                            If((mG0C469lastt >= mG0C0073max And mG0C469lastt < mG0C0073min), "○", "△"), "")

                    '日帰り利用者数 2か月前C表の要件
                    Dim mG0C095lastt As Decimal = Val(hantei(40)) - Val(hantei(41)) - Val(hantei(47))

                    ' Each tb1 record appends exactly one row. The counter is incremented before
                    ' use, so the new row's index equals the new count.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why rows are the
                    ' second index and the 401 result columns the first. Rows already written keep
                    ' their contents.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Columns 0 to 3 hold the record key: NENDO and TUKI formatted yyyy/MM/dd,
                    ' then the prefecture and insurer codes. TUKI is left blank when NULL.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(OdrW("tb1_NENDO")).ToString("yyyy/MM/dd") 'キー　nendo
                    If Not IsDBNull(OdrW("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(OdrW("tb1_TUKI")).ToString("yyyy/MM/dd")   'キー　TUKI
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = OdrW("tb1_TCD")         'キー　都道府県コード
                    GETUERRW(3, OUTCNT) = OdrW("tb1_HCD")         '               保険者番号
                    ' Columns 4 to 6 hold routine type 31, the sheet name and the first error
                    ' code.
                    GETUERRW(4, OUTCNT) = 31                      '31:3桁ルーチン
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（１）"          'ｼｰﾄ名
                    GETUERRW(6, OUTCNT) = "EGC1001"               'ｴﾗｰｺｰﾄﾞ

                    ' Each check occupies four columns spaced 84 apart: error code at k, reported
                    ' value at k+84, expected value at k+168 and mark at k+252. For k = 6 that is
                    ' 90, 174 and 258. Columns 7, 8 and 10 are not written here.
                    GETUERRW(90, OUTCNT) = Val(OdrW("tb1_G0C100")).ToString("#,0")                                          '定員(名) [事業実施状況]
                    GETUERRW(174, OUTCNT) = Val(OdrW("tb1_G0C101")).ToString("#,0")                                          '定員(名) [事業実施状況]
                    ' EGC1001 is marked ○ only when G0C100 equals G0C101. Both values are shown
                    ' with thousands separators via Val(...).ToString("#,0").
                    GETUERRW(258, OUTCNT) = If(OdrW("tb1_G0C100") = OdrW("tb1_G0C101"), "○", "△")
                    GETUERRW(9, OUTCNT) = "EGC1041"
                    GETUERRW(93, OUTCNT) = Val(OdrW("tb1_G0C006")).ToString("#,0")                                         '緊急短期入所利用者数 [事業実施状況]
                    GETUERRW(177, OUTCNT) = "0"                                                                             '緊急短期入所利用者数 [事業実施状況]
                    ' EGC1041 shows a fixed "0" as its comparison and is marked ○ when G0C006 is
                    ' positive.
                    GETUERRW(261, OUTCNT) = If(OdrW("tb1_G0C006") > 0, "○", "△")
                    GETUERRW(11, OUTCNT) = "EGC1066"
                    GETUERRW(95, OUTCNT) = Val(OdrW("tb1_G0C024")).ToString("#,0")                                         '短期入所利用者数（Ⅰ）(空床型)  全体
                    GETUERRW(179, OUTCNT) = (Val(hantei(0)) + Val(hantei(11))).ToString("#,0")
                    ' EGC1066 to EGC1076 (columns 11 to 16) each require the tb1 count to be at
                    ' least one tb2 slot plus one tb3 slot. Example: G0C024 = 12 with slots 0 and
                    ' 11 holding 5 and 6 gives an expected 11 and ○; a value of 10 would give △.
                    GETUERRW(263, OUTCNT) = If(OdrW("tb1_G0C024") >= Val(hantei(0)) + Val(hantei(11)), "○", "△")
                    GETUERRW(12, OUTCNT) = "EGC1068"
                    GETUERRW(96, OUTCNT) = Val(OdrW("tb1_G0C186")).ToString("#,0")                                         '短期入所利用者数（Ⅱ）(空床型)  全体
                    GETUERRW(180, OUTCNT) = (Val(hantei(1)) + Val(hantei(12))).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(OdrW("tb1_G0C186") >= Val(hantei(1)) + Val(hantei(12)), "○", "△")
                    GETUERRW(13, OUTCNT) = "EGC1073"
                    GETUERRW(97, OUTCNT) = Val(OdrW("tb1_G0C025")).ToString("#,0")                                         '短期入所利用者数（Ⅰ）（療養型）    要介護
                    GETUERRW(181, OUTCNT) = (Val(hantei(3)) + Val(hantei(14))).ToString("#,0")
                    ' EGC1073 pairs slot 3 (tb2.G0C554) with slot 14 (tb3.G0C342). The later
                    ' checks step through slots 5/16, 7/18 and 9/20.
                    GETUERRW(265, OUTCNT) = If(OdrW("tb1_G0C025") >= Val(hantei(3)) + Val(hantei(14)), "○", "△")
                    GETUERRW(14, OUTCNT) = "EGC1074"
                    GETUERRW(98, OUTCNT) = Val(OdrW("tb1_G0C026")).ToString("#,0")                                         '短期入所利用者数（Ⅱ）（療養型）    要介護(Ⅰ)
                    GETUERRW(182, OUTCNT) = (Val(hantei(5)) + Val(hantei(16))).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(OdrW("tb1_G0C026") >= Val(hantei(5)) + Val(hantei(16)), "○", "△")
                    GETUERRW(15, OUTCNT) = "EGC1075"
                    GETUERRW(99, OUTCNT) = Val(OdrW("tb1_G0C027")).ToString("#,0")                                         '短期入所利用者数（Ⅱ）（療養型）    要介護(Ⅱ)
                    GETUERRW(183, OUTCNT) = (Val(hantei(7)) + Val(hantei(18))).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(OdrW("tb1_G0C027") >= Val(hantei(7)) + Val(hantei(18)), "○", "△")
                    GETUERRW(16, OUTCNT) = "EGC1076"
                    GETUERRW(100, OUTCNT) = Val(OdrW("tb1_G0C030")).ToString("#,0")                                       '短期入所利用者数（Ⅱ）（療養型）    介護
                    GETUERRW(184, OUTCNT) = (Val(hantei(9)) + Val(hantei(20))).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(OdrW("tb1_G0C030") >= Val(hantei(9)) + Val(hantei(20)), "○", "△")
                    '前月チェックの表示ID
                    GETUERRW(17, OUTCNT) = If(OdrW("tb1_HCD") >= 1 And OdrW("tb1_HCD") <= 299,
                                              If(wgetu = "06", "",
                                              If(wgetu = "07", "EGC1091",
                                              If(wgetu = "08", "EGC1094",
                                              If(wgetu = "09", "EGC1098",
                                              If(wgetu = "10", "EGC1102",
                                              If(wgetu = "11", "EGC1106",
                                              If(wgetu = "12", "EGC1110",
                                              If(wgetu = "01", "EGC1114",
                                              If(wgetu = "02", "EGC1118",
                                              If(wgetu = "03", "EGC1122",
                                              If(wgetu = "04", "EGC1126",
                                              If(wgetu = "05", "EGC1130", "")))))))))))), "")
                    ' Column 17's error ID is set only for insurer codes 1 to 299 and is blank in
                    ' June; the value and mark columns are filled regardless. The compared value
                    ' comes from the one-month-back C table (tb8).
                    GETUERRW(101, OUTCNT) = Val(OdrW("tb1_G0C095")).ToString("#,0")                                         '短期入所利用者数（Ⅱ）（療養型）    退所者 介護
                    GETUERRW(185, OUTCNT) = mG0C094lastt.ToString("#,0")
                    ' A mismatch is marked △ when gopt1 is "0" or empty, and ▲ for any other
                    ' option value. Only the checks in columns 17 to 19 depend on gopt1.
                    GETUERRW(269, OUTCNT) = If(OdrW("tb1_G0C095") = mG0C094lastt, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
                    '前月チェックの表示ID
                    GETUERRW(18, OUTCNT) = If(wgetu = "06", "EGC1089",
                                           If(wgetu = "07", "EGC1092",
                                           If(wgetu = "08", "EGC1095",
                                           If(wgetu = "09", "EGC1099",
                                           If(wgetu = "10", "EGC1103",
                                           If(wgetu = "11", "EGC1107",
                                           If(wgetu = "12", "EGC1111",
                                           If(wgetu = "01", "EGC1115",
                                           If(wgetu = "02", "EGC1119",
                                           If(wgetu = "03", "EGC1123",
                                           If(wgetu = "04", "EGC1127",
                                           If(wgetu = "05", "EGC1131", ""))))))))))))
                    ' Column 18's ID depends only on the month, running from EGC1089 in June to
                    ' EGC1131 in May. It compares G0C021 with the June-adjusted G0B129 difference.
                    GETUERRW(102, OUTCNT) = Val(OdrW("tb1_G0C021")).ToString("#,0")                                         '短期入所利用者数（Ⅱ）（療養型） 要介護
                    GETUERRW(186, OUTCNT) = mG0C097lastt.ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(OdrW("tb1_G0C021") = mG0C097lastt, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
                    '前月チェックの表示ID
                    GETUERRW(19, OUTCNT) = If(wgetu = "06", "EGC1090",
                                           If(wgetu = "07", "EGC1093",
                                           If(wgetu = "08", "EGC1096",
                                           If(wgetu = "09", "EGC1100",
                                           If(wgetu = "10", "EGC1104",
                                           If(wgetu = "11", "EGC1108",
                                           If(wgetu = "12", "EGC1112",
                                           If(wgetu = "01", "EGC1116",
                                           If(wgetu = "02", "EGC1120",
                                           If(wgetu = "03", "EGC1124",
                                           If(wgetu = "04", "EGC1128",
                                           If(wgetu = "05", "EGC1132", ""))))))))))))
                    ' Column 19 compares G0C101 with the June-adjusted G0B159 difference, with IDs
                    ' EGC1090 to EGC1132 by month.
                    GETUERRW(103, OUTCNT) = Val(OdrW("tb1_G0C101")).ToString("#,0")                                         '短期入所利用者数（Ⅱ）（療養型） 算定無
                    GETUERRW(187, OUTCNT) = mG0C107lastt.ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(OdrW("tb1_G0C101") = mG0C107lastt, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
                    GETUERRW(20, OUTCNT) = "EGC1077"
                    ' mG0C001 is tb1.G0C002 − G0C182 minus the three first-kind differences, and
                    ' mG0C002 is G0C003 − G0C183 minus the second-kind ones. The reported value is
                    ' the truncated 70% bound. Example: mG0C001 = 15 gives 10.5, truncated to 10,
                    ' so mG0C002 = 10 passes and 9 fails. mG0C001 = −15 gives −10, and the window
                    ' [−10, −9) accepts −10.
                    GETUERRW(104, OUTCNT) = mG0C001min.ToString("#,0")
                    GETUERRW(188, OUTCNT) = mG0C002.ToString("#,0")
                    ' When either side is zero the check is ○ outright; otherwise the base's sign
                    ' picks which precomputed string applies. The same rule holds for EGC1078 to
                    ' EGC1084.
                    GETUERRW(272, OUTCNT) = If(mG0C001 = 0 Or mG0C002 = 0, "○", If(mG0C001 > 0, mG0C001check, mG0C001check2))
                    GETUERRW(21, OUTCNT) = "EGC1078"
                    ' For the two-bound checks (EGC1078, EGC1080, EGC1082 and EGC1084) the upper
                    ' bound is the one shown as the reported value.
                    GETUERRW(105, OUTCNT) = mG0C0012min2.ToString("#,0")
                    GETUERRW(189, OUTCNT) = mG0C003.ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(mG0C0012 = 0 Or mG0C003 = 0, "○", If(mG0C0012 > 0, mG0C0012check, mG0C0012check2))
                    GETUERRW(22, OUTCNT) = "EGC1079"
                    GETUERRW(106, OUTCNT) = mG0C005min.ToString("#,0")
                    GETUERRW(190, OUTCNT) = mG0C342lastt.ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(mG0C329lastt = 0 Or mG0C342lastt = 0, "○", If(mG0C329lastt > 0, mG0C005check, mG0C005check2))
                    GETUERRW(23, OUTCNT) = "EGC1080"
                    GETUERRW(107, OUTCNT) = mG0C0052min2.ToString("#,0")
                    GETUERRW(191, OUTCNT) = mG0C348lastt.ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(mG0C347lastt = 0 Or mG0C348lastt = 0, "○", If(mG0C347lastt > 0, mG0C0052check, mG0C0052check2))
                    GETUERRW(24, OUTCNT) = "EGC1081"
                    GETUERRW(108, OUTCNT) = mG0C006min.ToString("#,0")
                    GETUERRW(192, OUTCNT) = mG0C343lastt.ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(mG0C306lastt = 0 Or mG0C343lastt = 0, "○", If(mG0C306lastt > 0, mG0C006check, mG0C006check2))
                    GETUERRW(25, OUTCNT) = "EGC1082"
                    GETUERRW(109, OUTCNT) = mG0C0072min2.ToString("#,0")
                    GETUERRW(193, OUTCNT) = mG0C345lastt.ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(mG0C344lastt = 0 Or mG0C345lastt = 0, "○", If(mG0C344lastt > 0, mG0C0072check, mG0C0072check2))
                    GETUERRW(26, OUTCNT) = "EGC1083"
                    GETUERRW(110, OUTCNT) = mG0C008max.ToString("#,0")
                    GETUERRW(194, OUTCNT) = mG0C343lastt2.ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(mG0C325lastt = 0 Or mG0C343lastt2 = 0, "○", If(mG0C325lastt > 0, mG0C008check, mG0C008check2))
                    GETUERRW(27, OUTCNT) = "EGC1084"
                    GETUERRW(111, OUTCNT) = mG0C0073max.ToString("#,0")
                    GETUERRW(195, OUTCNT) = mG0C469lastt.ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(mG0C424lastt = 0 Or mG0C469lastt = 0, "○", If(mG0C424lastt > 0, mG0C0073check, mG0C0073check2))
                    '前月チェックの表示ID
                    GETUERRW(28, OUTCNT) = If(OdrW("tb1_HCD") >= 300 And OdrW("tb1_HCD") <= 887,
                                              If(wgetu = "06", "",
                                              If(wgetu = "07", "",
                                              If(wgetu = "08", "EGC1097",
                                              If(wgetu = "09", "EGC1101",
                                              If(wgetu = "10", "EGC1105",
                                              If(wgetu = "11", "EGC1109",
                                              If(wgetu = "12", "EGC1113",
                                              If(wgetu = "01", "EGC1117",
                                              If(wgetu = "02", "EGC1121",
                                              If(wgetu = "03", "EGC1125",
                                              If(wgetu = "04", "EGC1129",
                                              If(wgetu = "05", "EGC1133", "")))))))))))), "")
                    ' Column 28's ID is set only for insurer codes 300 to 887 and only from August
                    ' onward, being blank in June and July. The compared value is tb6.G0B119 −
                    ' tb7.G0B119 − tb9.G0C003, using the two-months-back C table instead of the
                    ' one-month-back table that column 17 uses.
                    GETUERRW(112, OUTCNT) = Val(OdrW("tb1_G0C095")).ToString("#,0")                                         '短期入所利用者数（Ⅱ）（療養型）    退所者 介護
                    GETUERRW(196, OUTCNT) = mG0C095lastt.ToString("#,0")
                    ' Unlike columns 17 to 19, a mismatch here is always △ whatever gopt1 holds.
                    GETUERRW(280, OUTCNT) = If(OdrW("tb1_G0C095") = mG0C095lastt, "○", "△")
                Loop
            End If
            ' Disposing and clearing the reference on the normal path keeps the Finally block from
            ' disposing a second time. If an exception occurs, the reference is still set and
            ' Finally closes the reader.
            OdrW.Dispose()
            OdrW = Nothing
        Catch ex As Exception
            ' The caught exception is kept as InnerException, and its message is prefixed with the
            ' method name.
            Throw New Exception("CHKGC11_3 " & ex.Message, ex)
        Finally
            If OdrW IsNot Nothing Then
                OdrW.Dispose()
            End If
        End Try
        ' Reached only when the query and every appended row completed without an exception.
        CHKGC11_3 = True
    End Function

End Class
