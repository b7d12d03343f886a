' Checks one form of the 7-1 (part 1-2 to 1-10) family for a given year and prefecture. A single
' query joins the summary table JISY08K7 (tb1) with the detail table JISY08KF712 (tb2), and each
' row it returns is appended as one new column of the shared grid HJERRW. For every item, that
' column receives an item code built from a per-form prefix, the tb1 value, a comparison value and
' a mark of ○, × or △. The comparison value comes from tb2, from another tb1 column, or is fixed
' at zero. OUTCNT is only read and advanced here and never reset, so rows from successive calls
' accumulate in the same grid.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsCheck

    '-----------------------------------------------------------------------------
    '処理概要/* 第７－１（その１－２）～第７－１（その１－１０）チェック
    '-----------------------------------------------------------------------------
    Public Function J070112CHK(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean

        ' g選択 = 0 limits the rows to the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and g選択 = 1 to every
        ' insurer whose SEL is 1 in 保険者マスタ; any other value matches no row. g区分 is a form code
        ' such as "7112" that both selects the KBN rows and picks the item prefix and title. The
        ' function returns True whenever it completes; a failure leaves it as an exception, never
        ' as a False result.
        Dim sql As String
        ' Opened inside the Try; released on the normal path after the loop and again guarded in
        ' Finally, so it is disposed whether or not a row fails.
        Dim dRdr As OdbcDataReader = Nothing                 'データリーダー

        '---共通条件---------------------------------------------------------------------------------------
        'ＳＱＬ文の編集
        sql = ""
        ' Every column gets a tb1_ or tb2_ alias because both tables have columns with the same
        ' names (J0151 is selected from both); the reader lookups below use only the aliases, so
        ' renaming an alias here means changing every .Item call that reads it.
        sql = "SELECT "

        '集計用項目の取得
        sql &= " tb1.NENDO As tb1_NENDO"        '年度
        sql &= ", tb1.TUKI As tb1_TUKI"         '月別
        sql &= ", tb1.TCD As tb1_TCD"           '都道府県番号
        sql &= ", tb1.HCD As tb1_HCD"           '保険者番号
        sql &= ", tb1.KBN As tb1_KBN"           '区分
        sql &= ", tb1.J0001 As tb1_J0001"       '1.括弧の項目区分
        sql &= ", tb1.J0021 As tb1_J0021"       '2.括弧の項目人員
        sql &= ", tb1.J0022 As tb1_J0022"       '3.括弧の項目1～4　１
        sql &= ", tb1.J0023 As tb1_J0023"       '4.括弧の項目1～4　２～５日
        sql &= ", tb1.J0025 As tb1_J0025"       '6.括弧の項目4～6　１
        sql &= ", tb1.J0026 As tb1_J0026"       '7.括弧の項目4～6　２～５日
        sql &= ", tb1.J0027 As tb1_J0027"       '8.括弧の項目4～6　６日以上
        sql &= ", tb1.J0028 As tb1_J0028"       '9.括弧の項目6～8　１
        sql &= ", tb1.J0029 As tb1_J0029"       '10.括弧の項目6～8　２日以上
        sql &= ", tb1.J0041 As tb1_J0041"       '11.括弧の項目8～10　２日以上
        sql &= ", tb1.J0042 As tb1_J0042"       '12.括弧の項目8～10　６日以上
        sql &= ", tb1.J0043 As tb1_J0043"       '13.括弧の項目10～20　１
        sql &= ", tb1.J0045 As tb1_J0045"       '15.括弧の項目20～30　１
        sql &= ", tb1.J0046 As tb1_J0046"       '16.括弧の項目20～30　２～５日
        sql &= ", tb1.J0047 As tb1_J0047"       '17.括弧の項目20～30　６日以上
        sql &= ", tb1.J0048 As tb1_J0048"       '18.括弧の項目30～60　１
        sql &= ", tb1.J0049 As tb1_J0049"       '19.括弧の項目30～60　２～５日
        ' J0013 through J0057 are never compared with tb2; they feed only the zero-floor checks
        ' and the numerator-versus-denominator checks further down.
        sql &= ", tb1.J0013 As tb1_J0013"       '20.外来　患者数　　　　合計
        sql &= ", tb1.J0033 As tb1_J0033"       '22.外来　初診(一般)　　合計
        sql &= ", tb1.J0053 As tb1_J0053"       '23.外来　再診　　　　　合計
        sql &= ", tb1.J0011 As tb1_J0011"       '24.紹介・逆紹介　紹介率(分子)
        sql &= ", tb1.J0017 As tb1_J0017"       '25.紹介・逆紹介　紹介率(分母)
        sql &= ", tb1.J0031 As tb1_J0031"       '26.紹介・逆紹介　逆紹介率(分子)
        sql &= ", tb1.J0037 As tb1_J0037"       '27.紹介・逆紹介　逆紹介率(分母)
        sql &= ", tb1.J0051 As tb1_J0051"       '28.紹介・逆紹介　他医再他を除く紹介率等の分子
        sql &= ", tb1.J0057 As tb1_J0057"       '29.紹介・逆紹介　他医再他を除く紹介率等の分母
        sql &= ", tb1.J0081 As tb1_J0081"       '30.時間外　時間外内科
        sql &= ", tb1.J0082 As tb1_J0082"       '31.時間外　時間外小児科
        sql &= ", tb1.J0083 As tb1_J0083"       '32.時間外　休日内科
        sql &= ", tb1.J0085 As tb1_J0085"       '33.時間外　休日小児科
        sql &= ", tb1.J0086 As tb1_J0086"       '34.時間外　深夜内科
        sql &= ", tb1.J0088 As tb1_J0088"       '35.時間外　深夜小児科
        sql &= ", tb1.J0089 As tb1_J0089"       '36.時間外　他科
        sql &= ", tb1.J0101 As tb1_J0101"       '37.夜間　１月～３月
        sql &= ", tb1.J0102 As tb1_J0102"       '3８.夜間　４月～６月
        sql &= ", tb1.J0103 As tb1_J0103"       '39.夜間　７月～９月
        sql &= ", tb1.J0105 As tb1_J0105"       '40.夜間　10月～12月
        sql &= ", tb1.J0106 As tb1_J0106"       '41.夜間　合計
        sql &= ", tb1.J0108 As tb1_J0108"       '42.夜間　他科再掲
        sql &= ", tb1.J0109 As tb1_J0109"       '4３.夜間　他科外再掲(緊急医療情報)
        sql &= ", tb1.J0071 As tb1_J0071"       '44.時間外　他科再掲　内科
        sql &= ", tb1.J0072 As tb1_J0072"       '45.時間外　他科再掲　小児科
        sql &= ", tb1.J0091 As tb1_J0091"       '46.休日　他科再掲　内科
        sql &= ", tb1.J0092 As tb1_J0092"       '47.休日　他科再掲　小児科
        sql &= ", tb1.J0111 As tb1_J0111"       '48.深夜　他科再掲　内科
        sql &= ", tb1.J0112 As tb1_J0112"       '49.深夜　他科再掲　小児科
        ' J0191 is checked against the sum of the four columns that follow it, and J0192 against
        ' the sum of its own four; removing any of these columns breaks those sums.
        sql &= ", tb1.J0191 As tb1_J0191"       '50.時間外　初診　60分以上
        sql &= ", tb1.J0061 As tb1_J0061"       '51.　内科　60分以上
        sql &= ", tb1.J0121 As tb1_J0121"       '　　　　　　 同一日　60分以上
        sql &= ", tb1.J0151 As tb1_J0151"       '　　　　　 同一日内科　60分以上
        sql &= ", tb1.J0181 As tb1_J0181"       '　　　　　他科　60分以上
        sql &= ", tb1.J0192 As tb1_J0192"       '53.小児科　60分以上
        sql &= ", tb1.J0062 As tb1_J0062"       '　　　　　  同一日　60分以上
        sql &= ", tb1.J0122 As tb1_J0122"       '　　　　　 同一日小児科　60分以上
        sql &= ", tb1.J0152 As tb1_J0152"       '　　　　　 60分以上
        sql &= ", tb1.J0182 As tb1_J0182"       '　　　      60分以上
        sql &= ", tb1.J0133 As tb1_J0133"       '56.時間外　初診　15分以上
        sql &= ", tb1.J0143 As tb1_J0143"       '　　　　内科　15分以上
        sql &= ", tb1.J0163 As tb1_J0163"       '　　　　小児科　15分以上
        sql &= ", tb1.J0173 As tb1_J0173"       '　　　　他科　15分以上
        sql &= ", tb1.J0131 As tb1_J0131"       '60.　内科　15分以上　延べ
        sql &= ", tb1.J0137 As tb1_J0137"       '　　　　　 同一日　15分以上　延べ
        sql &= ", tb1.J0141 As tb1_J0141"       '62.　小児科　15分以上　延べ
        sql &= ", tb1.J0147 As tb1_J0147"       '　　　　　 同一日　15分以上　延べ
        sql &= ", tb1.J0161 As tb1_J0161"       '65.　他科　15分以上　延べ
        sql &= ", tb1.J0167 As tb1_J0167"       '　　　　　 同一日　15分以上　延べ
        sql &= ", tb1.J0171 As tb1_J0171"       '68.合計　15分以上　延べ
        sql &= ", tb1.J0177 As tb1_J0177"       '　　　　同一日　15分以上　延べ
        ' Because of the LEFT JOIN, every tb2 column arrives as DBNull when JISY08KF712 has no row
        ' with the same year, prefecture, insurer and KBN; the copy step below leaves such values
        ' at "0".
        sql &= ", tb2.J0151 As tb2_J0151"       '区分
        sql &= ", tb2.J1501 As tb2_J1501"       'その他１回目の援助
        sql &= ", tb2.J1502 As tb2_J1502"       '　　　〃　　2回目の援助
        sql &= ", tb2.J1503 As tb2_J1503"       '　　　〃　　3回目の援助
        sql &= ", tb2.J1504 As tb2_J1504"       '　　　その他の援助　１回目６人
        sql &= ", tb2.J1505 As tb2_J1505"       '　　　　　　　　　　２回目
        sql &= ", tb2.J1506 As tb2_J1506"       '　　　　　　　　　　３回目
        sql &= ", tb2.J1508 As tb2_J1508"       '　　　遷延性意識障害　１回目
        sql &= ", tb2.J1509 As tb2_J1509"       '　　　遷延性意識障害　２回目
        sql &= ", tb2.J2501 As tb2_J2501"       '　　　健康相談　実施総件数
        sql &= ", tb2.J2502 As tb2_J2502"       '　　　1回10人以上
        sql &= ", tb2.J2503 As tb2_J2503"       '　　　1回30人以上
        sql &= ", tb2.J2504 As tb2_J2504"       '　　　歯科健康相談等　実施延件数
        sql &= ", tb2.J2505 As tb2_J2505"       '　　　1回10人以上
        sql &= ", tb2.J2506 As tb2_J2506"       '　　　1回30人以上
        sql &= ", tb2.J2508 As tb2_J2508"       '　　　(6)在宅保健指導等　延件数
        sql &= ", tb2.J2509 As tb2_J2509"       '　　　このうち総件数7件以上
        sql &= ", tb2.J3501 As tb2_J3501"       '　　　経過措置　実施総件数
        sql &= ", tb2.J3502 As tb2_J3502"       '　　　1回10人以上
        sql &= ", tb2.J3503 As tb2_J3503"       '　　　1回30人以上
        sql &= ", tb2.J3504 As tb2_J3504"       '　　　歯科健康相談等　実施延件数
        sql &= ", tb2.J3505 As tb2_J3505"       '　　　1回10人以上
        sql &= ", tb2.J3508 As tb2_J3508"       '　　　(6)在宅保健指導等　延件数
        sql &= ", tb2.J3509 As tb2_J3509"       '　　　このうち総件数7件以上
        sql &= ", tb2.J4501 As tb2_J4501"       '　　　栄養管理　1回目実施総件数
        sql &= ", tb2.J4502 As tb2_J4502"       '　　　　　　　　　３人以上実施数
        sql &= ", tb2.J4503 As tb2_J4503"       '　　　　　　　　　２回目
        sql &= ", tb2.J4504 As tb2_J4504"       '　　　　　　　　　３回目
        sql &= ", tb2.J4505 As tb2_J4505"       '　　　その他の援助　実施延件数
        sql &= ", tb2.J4508 As tb2_J4508"       '　　　在宅患者重度褥瘡　実施総件数
        sql &= ", tb2.J4509 As tb2_J4509"       '　　　重度褥瘡　３人以上実施

        '表・テーブル情報
        sql &= " FROM JISY08K7 As tb1 "
        ' The join key leaves out TUKI, so every tb1 row of the same year, prefecture, insurer and
        ' KBN pairs with the same tb2 row; if tb2 held several matching rows, each tb1 row would
        ' come back once per match and take several grid columns.
        sql &= " LEFT JOIN JISY08KF712 As tb2"
        sql &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.KBN=tb1.KBN)"

        '選択区分により分岐                      '但し書き
        'g選択=0:保険者
        'g選択=1:地域単位
        '各データにて指定された印刷対象に該当するもの　300～887
        sql = sql & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR" & _
               " (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" & _
               " AND tb1.HCD between 300 AND 887" & _
               " AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' g選択 is pasted into the WHERE clause as a literal, so with 0 the text reads "HCD=n AND
        ' 0=0 OR (select SEL ...)=1 AND 0=1". Since AND binds tighter than OR, only the
        ' single-insurer branch can hold, and with 1 only the SEL=1 branch can. Insurer numbers
        ' outside 300..887 are excluded in both modes. Only g区分 has its single quotes doubled; the
        ' year goes in quoted, and the prefecture and insurer go in unquoted. The False set here
        ' is replaced by True at the end.
        J070112CHK = False

        ' Any exception from the query, a column lookup or the arithmetic below lands in the Catch
        ' and is rethrown with the form code added.
        Try
            'データリーダーオープン
            dRdr = dbj.ExecuteSql2(sql)
            ' With no rows, the loop is skipped and nothing is appended; the reader is still
            ' disposed and the function returns True.
            If dRdr.HasRows = True Then
                ' Each successful Read yields one tb1 row, which becomes exactly one new column of
                ' HJERRW with index OUTCNT.
                Do Until dRdr.Read = False

                    With dRdr
                        'ページインデックス
                        Dim nendo7 As Date = .Item("tb1_NENDO")

                        '集計用テーブル
                        Dim cal7(33) As String

                        ' The 34 slots, 0 to 33, start as "0" so that tb2 values missing from the
                        ' LEFT JOIN count as zero. Slots 4, 13 and 33 are never filled or read.
                        For i As Integer = 0 To 33

                            cal7(i) = "0"

                        Next

                        ' The outer HasRows test has already passed, so this block runs for every
                        ' row; the per-column null tests are what guard each value.
                        If dRdr.HasRows Then

                            ' For slots 0 to 18, the slot number is the item number minus one:
                            ' slot 0 feeds item 01, slot 5 feeds item 06 and slot 18 feeds item
                            ' 19. Items 05 and 14 have no tb2 column, so slots 4 and 13 stay "0".
                            If Not IsDBNull(dRdr.Item("tb2_J0151")) Then cal7(0) = .Item("tb2_J0151")       '区分
                            If Not IsDBNull(dRdr.Item("tb2_J1501")) Then cal7(1) = .Item("tb2_J1501")       'その他１回目の援助
                            If Not IsDBNull(dRdr.Item("tb2_J1502")) Then cal7(2) = .Item("tb2_J1502")       '　　　〃　　2回目の援助
                            If Not IsDBNull(dRdr.Item("tb2_J1503")) Then cal7(3) = .Item("tb2_J1503")       '　　　〃　　3回目の援助

                            If Not IsDBNull(dRdr.Item("tb2_J1504")) Then cal7(5) = .Item("tb2_J1504")       '　　　その他の援助　１回目３人
                            If Not IsDBNull(dRdr.Item("tb2_J1505")) Then cal7(6) = .Item("tb2_J1505")       '　　　　　　　　　　２回目
                            If Not IsDBNull(dRdr.Item("tb2_J1506")) Then cal7(7) = .Item("tb2_J1506")       '　　　　　　　　　　３回目
                            If Not IsDBNull(dRdr.Item("tb2_J1508")) Then cal7(8) = .Item("tb2_J1508")       '　　　遷延性意識障害　１回目
                            If Not IsDBNull(dRdr.Item("tb2_J1509")) Then cal7(9) = .Item("tb2_J1509")       '　　　遷延性意識障害　２回目

                            If Not IsDBNull(dRdr.Item("tb2_J2501")) Then cal7(10) = .Item("tb2_J2501")      '　　　健康相談　実施総件数
                            If Not IsDBNull(dRdr.Item("tb2_J2502")) Then cal7(11) = .Item("tb2_J2502")      '　　　1回10人以上
                            If Not IsDBNull(dRdr.Item("tb2_J2503")) Then cal7(12) = .Item("tb2_J2503")      '　　　1回30人以上
                            If Not IsDBNull(dRdr.Item("tb2_J2504")) Then cal7(14) = .Item("tb2_J2504")      '　　　歯科健康相談等　実施延件数
                            If Not IsDBNull(dRdr.Item("tb2_J2505")) Then cal7(15) = .Item("tb2_J2505")      '　　　1回10人以上
                            If Not IsDBNull(dRdr.Item("tb2_J2506")) Then cal7(16) = .Item("tb2_J2506")      '　　　1回30人以上
                            If Not IsDBNull(dRdr.Item("tb2_J2508")) Then cal7(17) = .Item("tb2_J2508")      '　　　(6)在宅保健指導等　延件数
                            If Not IsDBNull(dRdr.Item("tb2_J2509")) Then cal7(18) = .Item("tb2_J2509")      '　　　このうち総件数7件以上

                            ' Slots 19 to 25 are no longer tied to item numbers; they feed items
                            ' 30 to 36 through j0231 to j0239.
                            If Not IsDBNull(dRdr.Item("tb2_J3501")) Then cal7(19) = .Item("tb2_J3501")      '　　　経過措置　実施総件数
                            If Not IsDBNull(dRdr.Item("tb2_J3502")) Then cal7(20) = .Item("tb2_J3502")      '　　　1回10人以上
                            If Not IsDBNull(dRdr.Item("tb2_J3503")) Then cal7(21) = .Item("tb2_J3503")      '　　　1回30人以上
                            If Not IsDBNull(dRdr.Item("tb2_J3504")) Then cal7(22) = .Item("tb2_J3504")      '　　　歯科健康相談等　実施延件数
                            If Not IsDBNull(dRdr.Item("tb2_J3505")) Then cal7(23) = .Item("tb2_J3505")      '　　　1回10人以上
                            If Not IsDBNull(dRdr.Item("tb2_J3508")) Then cal7(24) = .Item("tb2_J3508")      '　　　(6)在宅保健指導等　延件数
                            If Not IsDBNull(dRdr.Item("tb2_J3509")) Then cal7(25) = .Item("tb2_J3509")      '　　　このうち総件数7件以上


                            ' Slots 26 to 32 feed items 37 to 43 through j0241 to j0247.
                            If Not IsDBNull(dRdr.Item("tb2_J4501")) Then cal7(26) = .Item("tb2_J4501")      '　　　栄養管理　1回目実施総件数
                            If Not IsDBNull(dRdr.Item("tb2_J4502")) Then cal7(27) = .Item("tb2_J4502")      '　　　　　　　　　３人以上実施数
                            If Not IsDBNull(dRdr.Item("tb2_J4503")) Then cal7(28) = .Item("tb2_J4503")      '　　　　　　　　　２回目
                            If Not IsDBNull(dRdr.Item("tb2_J4504")) Then cal7(29) = .Item("tb2_J4504")      '　　　　　　　　　３回目
                            If Not IsDBNull(dRdr.Item("tb2_J4505")) Then cal7(30) = .Item("tb2_J4505")      '　　　その他の援助　実施延件数
                            If Not IsDBNull(dRdr.Item("tb2_J4508")) Then cal7(31) = .Item("tb2_J4508")      '　　　在宅患者重度褥瘡　実施総件数
                            If Not IsDBNull(dRdr.Item("tb2_J4509")) Then cal7(32) = .Item("tb2_J4509")      '　　　重度褥瘡　３人以上実施


                        End If

                        ' Val reads the leading number in the stored text and gives 0 when there
                        ' is none, so "12" becomes 12 and a default "0" stays 0. The Double result
                        ' is held as Decimal for the equality tests against tb1 values below.
                        Dim j0211 As Decimal = Val(cal7(0))          '次の該当する区分,1.括弧の項目区分
                        Dim j0212 As Decimal = Val(cal7(1))          '　　　　　　　　　その他１回目の援助
                        Dim j0213 As Decimal = Val(cal7(2))          '　　　　　　　　　〃　　2回目の援助
                        Dim j0214 As Decimal = Val(cal7(3))          '　　　　　　　　　〃　　3回目の援助
                        Dim j0216 As Decimal = Val(cal7(5))          '　　　　　　　　　その他の援助　１回目３人
                        Dim j0217 As Decimal = Val(cal7(6))          '　　　　　　　　　　　　　　　　２回目
                        Dim j0218 As Decimal = Val(cal7(7))          '　　　　　　　　　　　　　　　　３回目
                        Dim j0219 As Decimal = Val(cal7(8))          '　　　　　　　　　遷延性意識障害　１回目
                        Dim j0220 As Decimal = Val(cal7(9))          '　　　　　　　　　遷延性意識障害　２回目
                        Dim j0221 As Decimal = Val(cal7(10))         '　　　　　　　　　健康相談　実施総件数
                        Dim j0222 As Decimal = Val(cal7(11))         '　　　　　　　　　1回10人以上
                        Dim j0223 As Decimal = Val(cal7(12))         '　　　　　　　　　1回30人以上
                        Dim j0225 As Decimal = Val(cal7(14))         '　　　　　　　　　歯科健康相談等　実施延件数
                        Dim j0226 As Decimal = Val(cal7(15))         '　　　　　　　　　1回10人以上
                        Dim j0227 As Decimal = Val(cal7(16))         '　　　　　　　　　1回30人以上
                        Dim j0228 As Decimal = Val(cal7(17))         '　　　　　　　　　(6)在宅保健指導等　延件数
                        Dim j0229 As Decimal = Val(cal7(18))         '　　　　　　　　　このうち総件数7件以上

                        ' These seven values are compared with tb1 time columns J0081 to J0089 in
                        ' items 30 to 36, not with the items whose slot numbers they share.
                        Dim j0231 As Decimal = Val(cal7(19))         '　　　　　　　　　経過措置　実施総件数
                        Dim j0232 As Decimal = Val(cal7(20))         '　　　　　　　　　1回10人以上
                        Dim j0233 As Decimal = Val(cal7(21))         '　　　　　　　　　1回30人以上
                        Dim j0235 As Decimal = Val(cal7(22))         '　　　　　　　　　歯科健康相談等　実施延件数
                        Dim j0236 As Decimal = Val(cal7(23))         '　　　　　　　　　1回10人以上
                        Dim j0238 As Decimal = Val(cal7(24))         '　　　　　　　　　(6)在宅保健指導等　延件数
                        Dim j0239 As Decimal = Val(cal7(25))         '　　　　　　　　　このうち総件数7件以上

                        ' These seven values are compared with tb1 columns J0101 to J0109 in items
                        ' 37 to 43.
                        Dim j0241 As Decimal = Val(cal7(26))          '　　　　　　　　　栄養管理　1回目実施総件数
                        Dim j0242 As Decimal = Val(cal7(27))         '　　　　　　　　　　　　　　　３人以上実施数
                        Dim j0243 As Decimal = Val(cal7(28))         '　　　　　　　　　　　　　　　２回目
                        Dim j0244 As Decimal = Val(cal7(29))         '　　　　　　　　　　　　　　　３回目
                        Dim j0245 As Decimal = Val(cal7(30))         '　　　　　　　　　その他の援助　実施延件数
                        Dim j0246 As Decimal = Val(cal7(31))         '　　　　　　　　　在宅患者重度褥瘡　実施総件数
                        Dim j0247 As Decimal = Val(cal7(32))         '　　　　　　　　　重度褥瘡　３人以上実施


                        'テーブル件数+1
                        OUTCNT = OUTCNT + 1

                        ' OUTCNT has just been advanced, so this adds one column. ReDim Preserve
                        ' may change only the last dimension, so the first stays 0..400 and every
                        ' earlier column keeps its contents. This method writes rows 0 to 303
                        ' only.
                        ReDim Preserve HJERRW(400, OUTCNT)

                        ' Rows 0 to 3 hold the key of the source row. A null TUKI is stored as "",
                        ' while the other three keys are copied as they are.
                        HJERRW(0, OUTCNT) = .Item("tb1_NENDO")                                  'ページインデックス
                        If Not IsDBNull(.Item("tb1_TUKI")) Then _
                        HJERRW(1, OUTCNT) = .Item("tb1_TUKI") _
                        Else HJERRW(1, OUTCNT) = ""                                             '月別
                        HJERRW(2, OUTCNT) = .Item("tb1_TCD")                                    '都道府県番号
                        HJERRW(3, OUTCNT) = .Item("tb1_HCD")                                    '保険者番号

                        ' EJ71B is the default, and it also stays in place when g区分 matches no
                        ' case below, so item codes are still built even though rows 4 and 5 are
                        ' then blank.
                        Dim preprefix As String = "EJ71B"

                        ' All rows in one call share this outcome, because the WHERE clause
                        ' already limited KBN to g区分. For example, "7113" gives the prefix EJ71C,
                        ' row 4 = 59 and the part 1-3 title; row 4 rises by 2 per form, from 57
                        ' for 7112 to 73 for 711A.
                        Select Case g区分

                            Case "7112" : preprefix = "EJ71B" : HJERRW(4, OUTCNT) = 57 : HJERRW(5, OUTCNT) = "様式第７－１（その１－２）"
                            Case "7113" : preprefix = "EJ71C" : HJERRW(4, OUTCNT) = 59 : HJERRW(5, OUTCNT) = "様式第７－１（その１－３）"
                            Case "7114" : preprefix = "EJ71D" : HJERRW(4, OUTCNT) = 61 : HJERRW(5, OUTCNT) = "様式第７－１（その１－４）"
                            Case "7115" : preprefix = "EJ71E" : HJERRW(4, OUTCNT) = 63 : HJERRW(5, OUTCNT) = "様式第７－１（その１－５）"
                            Case "7116" : preprefix = "EJ71G" : HJERRW(4, OUTCNT) = 65 : HJERRW(5, OUTCNT) = "様式第７－１（その１－６）"
                            Case "7117" : preprefix = "EJ71H" : HJERRW(4, OUTCNT) = 67 : HJERRW(5, OUTCNT) = "様式第７－１（その１－７）"
                            Case "7118" : preprefix = "EJ71I" : HJERRW(4, OUTCNT) = 69 : HJERRW(5, OUTCNT) = "様式第７－１（その１－８）"
                            Case "7119" : preprefix = "EJ71J" : HJERRW(4, OUTCNT) = 71 : HJERRW(5, OUTCNT) = "様式第７－１（その１－９）"
                            Case "711A" : preprefix = "EJ71K" : HJERRW(4, OUTCNT) = 73 : HJERRW(5, OUTCNT) = "様式第７－１（その１－１０）"
                            Case Else : HJERRW(4, OUTCNT) = "" : HJERRW(5, OUTCNT) = ""

                        End Select

                        '次の該当する区分
                        HJERRW(6, OUTCNT) = preprefix & "01"                 '1.括弧の項目区分
                        ' Each item fills four rows spaced 80 apart: the code at k, the tb1 value
                        ' at k+80, the comparison value at k+160 and the mark at k+240. Here k =
                        ' 6, giving 6, 86, 166 and 246. Item 01 alone shows eight decimals, so 3
                        ' appears as "3.00000000"; the other items use "#,0", which rounds, so
                        ' 1234.6 appears as "1,235".
                        HJERRW(86, OUTCNT) = (Val(.Item("tb1_J0001") + 0)).ToString("#,0.00000000")
                        HJERRW(166, OUTCNT) = (Val(j0211)).ToString("#,0.00000000")
                        ' The test compares the raw column plus 0 with the Decimal from tb2, not
                        ' the formatted text, so a fractional difference that "#,0" hides can
                        ' still give ×. ○ means equal, and × means any difference.
                        If (.Item("tb1_J0001") + 0) = j0211 Then
                            HJERRW(246, OUTCNT) = "○"
                        Else
                            HJERRW(246, OUTCNT) = "×"
                        End If

                        ' Items 02 to 04 compare tb1 J0021 to J0023 with the first three tb2
                        ' values, using the same equal-or-× rule.
                        HJERRW(7, OUTCNT) = preprefix & "02"            '　　　　　　　　　その他１回目の援助
                        HJERRW(87, OUTCNT) = (Val(.Item("tb1_J0021") + 0)).ToString("#,0")
                        HJERRW(167, OUTCNT) = (Val(j0212)).ToString("#,0")
                        If (.Item("tb1_J0021") + 0) = j0212 Then
                            HJERRW(247, OUTCNT) = "○"
                        Else
                            HJERRW(247, OUTCNT) = "×"
                        End If

                        HJERRW(8, OUTCNT) = preprefix & "03"            '　　　　　　　　　〃　　2回目の援助
                        HJERRW(88, OUTCNT) = (Val(.Item("tb1_J0022") + 0)).ToString("#,0")
                        HJERRW(168, OUTCNT) = (Val(j0213)).ToString("#,0")
                        If (.Item("tb1_J0022") + 0) = j0213 Then
                            HJERRW(248, OUTCNT) = "○"
                        Else
                            HJERRW(248, OUTCNT) = "×"
                        End If

                        HJERRW(9, OUTCNT) = preprefix & "04"            '　　　　　　　　　〃　　3回目の援助
                        HJERRW(89, OUTCNT) = (Val(.Item("tb1_J0023") + 0)).ToString("#,0")
                        HJERRW(169, OUTCNT) = (Val(j0214)).ToString("#,0")
                        If (.Item("tb1_J0023") + 0) = j0214 Then
                            HJERRW(249, OUTCNT) = "○"
                        Else
                            HJERRW(249, OUTCNT) = "×"
                        End If

                        ' Item 05 has no check; its four rows (10, 90, 170, 250) are set to "" so
                        ' the column carries no code, value or mark there.
                        HJERRW(10, OUTCNT) = ""

                        HJERRW(90, OUTCNT) = ""

                        HJERRW(170, OUTCNT) = ""

                        HJERRW(250, OUTCNT) = ""



                        ' From item 06 onward the tb2 value comes from slot 5 (j0216), so the slot
                        ' number falls one behind the row offset; items 06 to 10 compare J0025 to
                        ' J0029 with j0216 to j0220.
                        HJERRW(11, OUTCNT) = preprefix & "06"
                        HJERRW(91, OUTCNT) = (Val(.Item("tb1_J0025") + 0)).ToString("#,0")
                        HJERRW(171, OUTCNT) = (Val(j0216)).ToString("#,0")
                        If (.Item("tb1_J0025") + 0) = j0216 Then
                            HJERRW(251, OUTCNT) = "○"
                        Else
                            HJERRW(251, OUTCNT) = "×"
                        End If

                        HJERRW(12, OUTCNT) = preprefix & "07"
                        HJERRW(92, OUTCNT) = (Val(.Item("tb1_J0026") + 0)).ToString("#,0")
                        HJERRW(172, OUTCNT) = (Val(j0217)).ToString("#,0")
                        If (.Item("tb1_J0026") + 0) = j0217 Then
                            HJERRW(252, OUTCNT) = "○"
                        Else
                            HJERRW(252, OUTCNT) = "×"
                        End If

                        HJERRW(13, OUTCNT) = preprefix & "08"
                        HJERRW(93, OUTCNT) = (Val(.Item("tb1_J0027") + 0)).ToString("#,0")
                        HJERRW(173, OUTCNT) = (Val(j0218)).ToString("#,0")
                        If (.Item("tb1_J0027") + 0) = j0218 Then
                            HJERRW(253, OUTCNT) = "○"
                        Else
                            HJERRW(253, OUTCNT) = "×"
                        End If

                        HJERRW(14, OUTCNT) = preprefix & "09"
                        HJERRW(94, OUTCNT) = (Val(.Item("tb1_J0028") + 0)).ToString("#,0")
                        HJERRW(174, OUTCNT) = (Val(j0219)).ToString("#,0")
                        If (.Item("tb1_J0028") + 0) = j0219 Then
                            HJERRW(254, OUTCNT) = "○"
                        Else
                            HJERRW(254, OUTCNT) = "×"
                        End If

                        HJERRW(15, OUTCNT) = preprefix & "10"
                        HJERRW(95, OUTCNT) = (Val(.Item("tb1_J0029") + 0)).ToString("#,0")
                        HJERRW(175, OUTCNT) = (Val(j0220)).ToString("#,0")
                        If (.Item("tb1_J0029") + 0) = j0220 Then
                            HJERRW(255, OUTCNT) = "○"
                        Else
                            HJERRW(255, OUTCNT) = "×"
                        End If

                        ' Items 11 to 13 compare J0041 to J0043 with j0221 to j0223 under the same
                        ' equality rule.
                        HJERRW(16, OUTCNT) = preprefix & "11"
                        HJERRW(96, OUTCNT) = (Val(.Item("tb1_J0041") + 0)).ToString("#,0")
                        HJERRW(176, OUTCNT) = (Val(j0221)).ToString("#,0")
                        If (.Item("tb1_J0041") + 0) = j0221 Then
                            HJERRW(256, OUTCNT) = "○"
                        Else
                            HJERRW(256, OUTCNT) = "×"
                        End If

                        HJERRW(17, OUTCNT) = preprefix & "12"
                        HJERRW(97, OUTCNT) = (Val(.Item("tb1_J0042") + 0)).ToString("#,0")
                        HJERRW(177, OUTCNT) = (Val(j0222)).ToString("#,0")
                        If (.Item("tb1_J0042") + 0) = j0222 Then
                            HJERRW(257, OUTCNT) = "○"
                        Else
                            HJERRW(257, OUTCNT) = "×"
                        End If

                        HJERRW(18, OUTCNT) = preprefix & "13"
                        HJERRW(98, OUTCNT) = (Val(.Item("tb1_J0043") + 0)).ToString("#,0")
                        HJERRW(178, OUTCNT) = (Val(j0223)).ToString("#,0")
                        If (.Item("tb1_J0043") + 0) = j0223 Then
                            HJERRW(258, OUTCNT) = "○"
                        Else
                            HJERRW(258, OUTCNT) = "×"
                        End If

                        ' Item 14 has no check either, so rows 19, 99, 179 and 259 are blanked the
                        ' same way as item 05.
                        HJERRW(19, OUTCNT) = ""
                        HJERRW(99, OUTCNT) = ""
                        HJERRW(179, OUTCNT) = ""
                        HJERRW(259, OUTCNT) = ""

                        ' Items 15 to 19 compare J0045 to J0049 with j0225 to j0229, which come
                        ' from cal7 slots 14 to 18.
                        HJERRW(20, OUTCNT) = preprefix & "15"
                        HJERRW(100, OUTCNT) = (Val(.Item("tb1_J0045") + 0)).ToString("#,0")
                        HJERRW(180, OUTCNT) = (Val(j0225)).ToString("#,0")
                        If (.Item("tb1_J0045") + 0) = j0225 Then
                            HJERRW(260, OUTCNT) = "○"
                        Else
                            HJERRW(260, OUTCNT) = "×"
                        End If

                        HJERRW(21, OUTCNT) = preprefix & "16"
                        HJERRW(101, OUTCNT) = (Val(.Item("tb1_J0046") + 0)).ToString("#,0")
                        HJERRW(181, OUTCNT) = (Val(j0226)).ToString("#,0")
                        If (.Item("tb1_J0046") + 0) = j0226 Then
                            HJERRW(261, OUTCNT) = "○"
                        Else
                            HJERRW(261, OUTCNT) = "×"
                        End If

                        HJERRW(22, OUTCNT) = preprefix & "17"
                        HJERRW(102, OUTCNT) = (Val(.Item("tb1_J0047") + 0)).ToString("#,0")
                        HJERRW(182, OUTCNT) = (Val(j0227)).ToString("#,0")
                        If (.Item("tb1_J0047") + 0) = j0227 Then
                            HJERRW(262, OUTCNT) = "○"
                        Else
                            HJERRW(262, OUTCNT) = "×"
                        End If

                        HJERRW(23, OUTCNT) = preprefix & "18"
                        HJERRW(103, OUTCNT) = (Val(.Item("tb1_J0048") + 0)).ToString("#,0")
                        HJERRW(183, OUTCNT) = (Val(j0228)).ToString("#,0")
                        If (.Item("tb1_J0048") + 0) = j0228 Then
                            HJERRW(263, OUTCNT) = "○"
                        Else
                            HJERRW(263, OUTCNT) = "×"
                        End If

                        HJERRW(24, OUTCNT) = preprefix & "19"
                        HJERRW(104, OUTCNT) = (Val(.Item("tb1_J0049") + 0)).ToString("#,0")
                        HJERRW(184, OUTCNT) = (Val(j0229)).ToString("#,0")
                        If (.Item("tb1_J0049") + 0) = j0229 Then
                            HJERRW(264, OUTCNT) = "○"
                        Else
                            HJERRW(264, OUTCNT) = "×"
                        End If

                        ' Items 20 to 24 have no partner value: the comparison row always shows 0,
                        ' and the mark is △ only when the column is negative, so any zero or
                        ' positive count passes. Items 21 and 23 reread J0023 and J0043, the same
                        ' columns already used by items 04 and 13.
                        HJERRW(25, OUTCNT) = preprefix & "20"
                        HJERRW(105, OUTCNT) = (Val(.Item("tb1_J0013") + 0)).ToString("#,0")
                        HJERRW(185, OUTCNT) = (Val(0)).ToString("#,0")
                        If (.Item("tb1_J0013") + 0) >= 0 Then
                            HJERRW(265, OUTCNT) = "○"
                        Else
                            HJERRW(265, OUTCNT) = "△"
                        End If

                        HJERRW(26, OUTCNT) = preprefix & "21"
                        HJERRW(106, OUTCNT) = (Val(.Item("tb1_J0023") + 0)).ToString("#,0")
                        HJERRW(186, OUTCNT) = (Val(0)).ToString("#,0")
                        If (.Item("tb1_J0023") + 0) >= 0 Then
                            HJERRW(266, OUTCNT) = "○"
                        Else
                            HJERRW(266, OUTCNT) = "△"
                        End If

                        HJERRW(27, OUTCNT) = preprefix & "22"


                        HJERRW(107, OUTCNT) = (Val(.Item("tb1_J0033") + 0)).ToString("#,0")
                        HJERRW(187, OUTCNT) = (Val(0)).ToString("#,0")
                        If (.Item("tb1_J0033") + 0) >= 0 Then
                            HJERRW(267, OUTCNT) = "○"
                        Else
                            HJERRW(267, OUTCNT) = "△"
                        End If


                        HJERRW(28, OUTCNT) = preprefix & "23"
                        HJERRW(108, OUTCNT) = (Val(.Item("tb1_J0043") + 0)).ToString("#,0")
                        HJERRW(188, OUTCNT) = (Val(0)).ToString("#,0")
                        If (.Item("tb1_J0043") + 0) >= 0 Then
                            HJERRW(268, OUTCNT) = "○"
                        Else
                            HJERRW(268, OUTCNT) = "△"
                        End If

                        HJERRW(29, OUTCNT) = preprefix & "24"

                        HJERRW(109, OUTCNT) = (Val(.Item("tb1_J0053") + 0)).ToString("#,0")
                        HJERRW(189, OUTCNT) = (Val(0)).ToString("#,0")
                        If (.Item("tb1_J0053") + 0) >= 0 Then
                            HJERRW(269, OUTCNT) = "○"
                        Else
                            HJERRW(269, OUTCNT) = "△"
                        End If

                        ' Items 25 to 29 check one tb1 column against another and give ○ when the
                        ' first is at least the second. For example, J0011 = 40 and J0017 = 40
                        ' give ○, while 30 against 40 gives △, which is softer than × and marks a
                        ' relation rather than a mismatch.
                        HJERRW(30, OUTCNT) = preprefix & "25"

                        HJERRW(110, OUTCNT) = (Val(.Item("tb1_J0011") + 0)).ToString("#,0")
                        HJERRW(190, OUTCNT) = (Val(.Item("tb1_J0017") + 0)).ToString("#,0")
                        If (.Item("tb1_J0011") + 0) >= (.Item("tb1_J0017") + 0) Then
                            HJERRW(270, OUTCNT) = "○"
                        Else
                            HJERRW(270, OUTCNT) = "△"
                        End If

                        ' Item 26 reads the pair J0021/J0027, item 27 reads J0031/J0037, item 28
                        ' reads J0041/J0047 and item 29 reads J0051/J0057; changing a column here
                        ' changes only the check, not the values shown for other items.
                        HJERRW(31, OUTCNT) = preprefix & "26"

                        HJERRW(111, OUTCNT) = (Val(.Item("tb1_J0021") + 0)).ToString("#,0")
                        HJERRW(191, OUTCNT) = (Val(.Item("tb1_J0027") + 0)).ToString("#,0")
                        If (.Item("tb1_J0021") + 0) >= (.Item("tb1_J0027") + 0) Then
                            HJERRW(271, OUTCNT) = "○"
                        Else
                            HJERRW(271, OUTCNT) = "△"
                        End If

                        HJERRW(32, OUTCNT) = preprefix & "27"

                        HJERRW(112, OUTCNT) = (Val(.Item("tb1_J0031") + 0)).ToString("#,0")
                        HJERRW(192, OUTCNT) = (Val(.Item("tb1_J0037") + 0)).ToString("#,0")
                        If (.Item("tb1_J0031") + 0) >= (.Item("tb1_J0037") + 0) Then
                            HJERRW(272, OUTCNT) = "○"
                        Else
                            HJERRW(272, OUTCNT) = "△"
                        End If


                        HJERRW(33, OUTCNT) = preprefix & "28"

                        HJERRW(113, OUTCNT) = (Val(.Item("tb1_J0041") + 0)).ToString("#,0")
                        HJERRW(193, OUTCNT) = (Val(.Item("tb1_J0047") + 0)).ToString("#,0")
                        If (.Item("tb1_J0041") + 0) >= (.Item("tb1_J0047") + 0) Then
                            HJERRW(273, OUTCNT) = "○"
                        Else
                            HJERRW(273, OUTCNT) = "△"
                        End If


                        HJERRW(34, OUTCNT) = preprefix & "29"

                        HJERRW(114, OUTCNT) = (Val(.Item("tb1_J0051") + 0)).ToString("#,0")
                        HJERRW(194, OUTCNT) = (Val(.Item("tb1_J0057") + 0)).ToString("#,0")
                        If (.Item("tb1_J0051") + 0) >= (.Item("tb1_J0057") + 0) Then
                            HJERRW(274, OUTCNT) = "○"
                        Else
                            HJERRW(274, OUTCNT) = "△"
                        End If


                        ' Items 30 to 36 go back to equality with tb2, pairing J0081, J0082,
                        ' J0083, J0085, J0086, J0088 and J0089 with j0231 to j0239 in that order;
                        ' any difference gives ×.
                        HJERRW(35, OUTCNT) = preprefix & "30"

                        HJERRW(115, OUTCNT) = (Val(.Item("tb1_J0081") + 0)).ToString("#,0")
                        HJERRW(195, OUTCNT) = (Val(j0231)).ToString("#,0")
                        If (.Item("tb1_J0081") + 0) = j0231 Then
                            HJERRW(275, OUTCNT) = "○"
                        Else
                            HJERRW(275, OUTCNT) = "×"
                        End If


                        HJERRW(36, OUTCNT) = preprefix & "31"

                        HJERRW(116, OUTCNT) = (Val(.Item("tb1_J0082") + 0)).ToString("#,0")
                        HJERRW(196, OUTCNT) = (Val(j0232)).ToString("#,0")
                        If (.Item("tb1_J0082") + 0) = j0232 Then
                            HJERRW(276, OUTCNT) = "○"
                        Else
                            HJERRW(276, OUTCNT) = "×"
                        End If

                        HJERRW(37, OUTCNT) = preprefix & "32"

                        HJERRW(117, OUTCNT) = (Val(.Item("tb1_J0083") + 0)).ToString("#,0")
                        HJERRW(197, OUTCNT) = (Val(j0233)).ToString("#,0")
                        If (.Item("tb1_J0083") + 0) = j0233 Then
                            HJERRW(277, OUTCNT) = "○"
                        Else
                            HJERRW(277, OUTCNT) = "×"
                        End If


                        HJERRW(38, OUTCNT) = preprefix & "33"

                        HJERRW(118, OUTCNT) = (Val(.Item("tb1_J0085") + 0)).ToString("#,0")
                        HJERRW(198, OUTCNT) = (Val(j0235)).ToString("#,0")
                        If (.Item("tb1_J0085") + 0) = j0235 Then
                            HJERRW(278, OUTCNT) = "○"
                        Else
                            HJERRW(278, OUTCNT) = "×"
                        End If

                        HJERRW(39, OUTCNT) = preprefix & "34"

                        HJERRW(119, OUTCNT) = (Val(.Item("tb1_J0086") + 0)).ToString("#,0")
                        HJERRW(199, OUTCNT) = (Val(j0236)).ToString("#,0")
                        If (.Item("tb1_J0086") + 0) = j0236 Then
                            HJERRW(279, OUTCNT) = "○"
                        Else
                            HJERRW(279, OUTCNT) = "×"
                        End If

                        HJERRW(40, OUTCNT) = preprefix & "35"

                        HJERRW(120, OUTCNT) = (Val(.Item("tb1_J0088") + 0)).ToString("#,0")
                        HJERRW(200, OUTCNT) = (Val(j0238)).ToString("#,0")
                        If (.Item("tb1_J0088") + 0) = j0238 Then
                            HJERRW(280, OUTCNT) = "○"
                        Else
                            HJERRW(280, OUTCNT) = "×"
                        End If


                        HJERRW(41, OUTCNT) = preprefix & "36"

                        HJERRW(121, OUTCNT) = (Val(.Item("tb1_J0089") + 0)).ToString("#,0")
                        HJERRW(201, OUTCNT) = (Val(j0239)).ToString("#,0")
                        If (.Item("tb1_J0089") + 0) = j0239 Then
                            HJERRW(281, OUTCNT) = "○"
                        Else
                            HJERRW(281, OUTCNT) = "×"
                        End If

                        ' Items 37 to 43 pair J0101 to J0109 with j0241 to j0247, the last seven
                        ' tb2 values, again under equal-or-×.
                        HJERRW(42, OUTCNT) = preprefix & "37"

                        HJERRW(122, OUTCNT) = (Val(.Item("tb1_J0101") + 0)).ToString("#,0")
                        HJERRW(202, OUTCNT) = (Val(j0241)).ToString("#,0")
                        If (.Item("tb1_J0101") + 0) = j0241 Then
                            HJERRW(282, OUTCNT) = "○"
                        Else
                            HJERRW(282, OUTCNT) = "×"
                        End If

                        HJERRW(43, OUTCNT) = preprefix & "38"

                        HJERRW(123, OUTCNT) = (Val(.Item("tb1_J0102") + 0)).ToString("#,0")
                        HJERRW(203, OUTCNT) = (Val(j0242)).ToString("#,0")
                        If (.Item("tb1_J0102") + 0) = j0242 Then
                            HJERRW(283, OUTCNT) = "○"
                        Else
                            HJERRW(283, OUTCNT) = "×"
                        End If

                        HJERRW(44, OUTCNT) = preprefix & "39"

                        HJERRW(124, OUTCNT) = (Val(.Item("tb1_J0103") + 0)).ToString("#,0")
                        HJERRW(204, OUTCNT) = (Val(j0243)).ToString("#,0")
                        If (.Item("tb1_J0103") + 0) = j0243 Then
                            HJERRW(284, OUTCNT) = "○"
                        Else
                            HJERRW(284, OUTCNT) = "×"
                        End If

                        HJERRW(45, OUTCNT) = preprefix & "40"

                        HJERRW(125, OUTCNT) = (Val(.Item("tb1_J0105") + 0)).ToString("#,0")
                        HJERRW(205, OUTCNT) = (Val(j0244)).ToString("#,0")
                        If (.Item("tb1_J0105") + 0) = j0244 Then
                            HJERRW(285, OUTCNT) = "○"
                        Else
                            HJERRW(285, OUTCNT) = "×"
                        End If

                        HJERRW(46, OUTCNT) = preprefix & "41"

                        HJERRW(126, OUTCNT) = (Val(.Item("tb1_J0106") + 0)).ToString("#,0")
                        HJERRW(206, OUTCNT) = (Val(j0245)).ToString("#,0")
                        If (.Item("tb1_J0106") + 0) = j0245 Then
                            HJERRW(286, OUTCNT) = "○"
                        Else
                            HJERRW(286, OUTCNT) = "×"
                        End If

                        HJERRW(47, OUTCNT) = preprefix & "42"

                        HJERRW(127, OUTCNT) = (Val(.Item("tb1_J0108") + 0)).ToString("#,0")
                        HJERRW(207, OUTCNT) = (Val(j0246)).ToString("#,0")
                        If (.Item("tb1_J0108") + 0) = j0246 Then
                            HJERRW(287, OUTCNT) = "○"
                        Else
                            HJERRW(287, OUTCNT) = "×"
                        End If

                        HJERRW(48, OUTCNT) = preprefix & "43"

                        HJERRW(128, OUTCNT) = (Val(.Item("tb1_J0109") + 0)).ToString("#,0")
                        HJERRW(208, OUTCNT) = (Val(j0247)).ToString("#,0")
                        If (.Item("tb1_J0109") + 0) = j0247 Then
                            HJERRW(288, OUTCNT) = "○"
                        Else
                            HJERRW(288, OUTCNT) = "×"
                        End If

                        ' Items 44 to 48 get a code only when both columns are nonzero; VB And
                        ' evaluates both sides, so both lookups always run. The value rows and
                        ' mark are written in every case, so a column can hold a △ under an empty
                        ' code. ○ needs the first value to be strictly greater: 5 and 5 give △,
                        ' and 3 and 0 give ○ with no code.
                        HJERRW(49, OUTCNT) = If((.Item("tb1_J0071") + 0) <> 0 And (.Item("tb1_J0072") + 0) <> 0, preprefix & "44", "")

                        HJERRW(129, OUTCNT) = (Val(.Item("tb1_J0071") + 0)).ToString("#,0")
                        HJERRW(209, OUTCNT) = (Val(.Item("tb1_J0072") + 0)).ToString("#,0")
                        If (.Item("tb1_J0071") + 0) > (.Item("tb1_J0072") + 0) Then
                            HJERRW(289, OUTCNT) = "○"
                        Else
                            HJERRW(289, OUTCNT) = "△"
                        End If

                        ' Item 45 reuses J0081/J0082, the columns of items 30 and 31, here tested
                        ' for the first being greater than the second.
                        HJERRW(50, OUTCNT) = If((.Item("tb1_J0081") + 0) <> 0 And (.Item("tb1_J0082") + 0) <> 0, preprefix & "45", "")

                        HJERRW(130, OUTCNT) = (Val(.Item("tb1_J0081") + 0)).ToString("#,0")
                        HJERRW(210, OUTCNT) = (Val(.Item("tb1_J0082") + 0)).ToString("#,0")
                        If (.Item("tb1_J0081") + 0) > (.Item("tb1_J0082") + 0) Then
                            HJERRW(290, OUTCNT) = "○"
                        Else
                            HJERRW(290, OUTCNT) = "△"
                        End If

                        HJERRW(51, OUTCNT) = If((.Item("tb1_J0091") + 0) <> 0 And (.Item("tb1_J0092") + 0) <> 0, preprefix & "46", "")

                        HJERRW(131, OUTCNT) = (Val(.Item("tb1_J0091") + 0)).ToString("#,0")
                        HJERRW(211, OUTCNT) = (Val(.Item("tb1_J0092") + 0)).ToString("#,0")
                        If (.Item("tb1_J0091") + 0) > (.Item("tb1_J0092") + 0) Then
                            HJERRW(291, OUTCNT) = "○"
                        Else
                            HJERRW(291, OUTCNT) = "△"
                        End If

                        ' Item 47 reuses J0101/J0102, the columns of items 37 and 38, under the
                        ' same strictly-greater rule.
                        HJERRW(52, OUTCNT) = If((.Item("tb1_J0101") + 0) <> 0 And (.Item("tb1_J0102") + 0) <> 0, preprefix & "47", "")

                        HJERRW(132, OUTCNT) = (Val(.Item("tb1_J0101") + 0)).ToString("#,0")
                        HJERRW(212, OUTCNT) = (Val(.Item("tb1_J0102") + 0)).ToString("#,0")
                        If (.Item("tb1_J0101") + 0) > (.Item("tb1_J0102") + 0) Then
                            HJERRW(292, OUTCNT) = "○"
                        Else
                            HJERRW(292, OUTCNT) = "△"
                        End If


                        HJERRW(53, OUTCNT) = If((.Item("tb1_J0111") + 0) <> 0 And (.Item("tb1_J0112") + 0) <> 0, preprefix & "48", "")

                        HJERRW(133, OUTCNT) = (Val(.Item("tb1_J0111") + 0)).ToString("#,0")
                        HJERRW(213, OUTCNT) = (Val(.Item("tb1_J0112") + 0)).ToString("#,0")
                        If (.Item("tb1_J0111") + 0) > (.Item("tb1_J0112") + 0) Then
                            HJERRW(293, OUTCNT) = "○"
                        Else
                            HJERRW(293, OUTCNT) = "△"
                        End If

                        ' Item 49 compares J0191 with the sum of J0061, J0121, J0151 and J0181.
                        ' For example, with 2, 1, 0 and 3 the sum is 6, so J0191 = 6 gives ○ and
                        ' any other value gives ×.
                        HJERRW(54, OUTCNT) = preprefix & "49"

                        HJERRW(134, OUTCNT) = (Val(.Item("tb1_J0191") + 0)).ToString("#,0")
                        ' The four columns are added as late-bound objects and then passed to Val,
                        ' so the shown total and the equality test below come from the same
                        ' addition.
                        HJERRW(214, OUTCNT) = (Val(.Item("tb1_J0061") + .Item("tb1_J0121") + .Item("tb1_J0151") + .Item("tb1_J0181") + 0)).ToString("#,0")
                        If (.Item("tb1_J0191") + 0) = (.Item("tb1_J0061") + .Item("tb1_J0121") + .Item("tb1_J0151") + .Item("tb1_J0181") + 0) Then
                            HJERRW(294, OUTCNT) = "○"
                        Else
                            HJERRW(294, OUTCNT) = "×"
                        End If

                        ' Item 50 applies the same sum-equality rule to J0192 against J0062,
                        ' J0122, J0152 and J0182.
                        HJERRW(55, OUTCNT) = preprefix & "50"

                        HJERRW(135, OUTCNT) = (Val(.Item("tb1_J0192") + 0)).ToString("#,0")
                        HJERRW(215, OUTCNT) = (Val(.Item("tb1_J0062") + .Item("tb1_J0122") + .Item("tb1_J0152") + .Item("tb1_J0182") + 0)).ToString("#,0")
                        If (.Item("tb1_J0192") + 0) = (.Item("tb1_J0062") + .Item("tb1_J0122") + .Item("tb1_J0152") + .Item("tb1_J0182") + 0) Then
                            HJERRW(295, OUTCNT) = "○"
                        Else
                            HJERRW(295, OUTCNT) = "×"
                        End If

                        ' Items 51 to 54 return to the zero-floor rule for J0133, J0143, J0163 and
                        ' J0173: the comparison row is 0, and only a negative value gives △.
                        HJERRW(56, OUTCNT) = preprefix & "51"

                        HJERRW(136, OUTCNT) = (Val(.Item("tb1_J0133") + 0)).ToString("#,0")
                        HJERRW(216, OUTCNT) = (Val(0)).ToString("#,0")
                        If (.Item("tb1_J0133") + 0) >= 0 Then
                            HJERRW(296, OUTCNT) = "○"
                        Else
                            HJERRW(296, OUTCNT) = "△"
                        End If

                        HJERRW(57, OUTCNT) = preprefix & "52"

                        HJERRW(137, OUTCNT) = (Val(.Item("tb1_J0143") + 0)).ToString("#,0")
                        HJERRW(217, OUTCNT) = (Val(0)).ToString("#,0")
                        If (.Item("tb1_J0143") + 0) >= 0 Then
                            HJERRW(297, OUTCNT) = "○"
                        Else
                            HJERRW(297, OUTCNT) = "△"
                        End If

                        HJERRW(58, OUTCNT) = preprefix & "53"

                        HJERRW(138, OUTCNT) = (Val(.Item("tb1_J0163") + 0)).ToString("#,0")
                        HJERRW(218, OUTCNT) = (Val(0)).ToString("#,0")
                        If (.Item("tb1_J0163") + 0) >= 0 Then
                            HJERRW(298, OUTCNT) = "○"
                        Else
                            HJERRW(298, OUTCNT) = "△"
                        End If

                        HJERRW(59, OUTCNT) = preprefix & "54"

                        HJERRW(139, OUTCNT) = (Val(.Item("tb1_J0173") + 0)).ToString("#,0")
                        HJERRW(219, OUTCNT) = (Val(0)).ToString("#,0")
                        If (.Item("tb1_J0173") + 0) >= 0 Then
                            HJERRW(299, OUTCNT) = "○"
                        Else
                            HJERRW(299, OUTCNT) = "△"
                        End If

                        ' Items 55 to 58 test each total against its same-day counterpart
                        ' (J0131/J0137, J0141/J0147, J0161/J0167, J0171/J0177) and give ○ when the
                        ' first is greater than or equal to the second.
                        HJERRW(60, OUTCNT) = preprefix & "55"

                        HJERRW(140, OUTCNT) = (Val(.Item("tb1_J0131") + 0)).ToString("#,0")
                        HJERRW(220, OUTCNT) = (Val(.Item("tb1_J0137") + 0)).ToString("#,0")
                        If (.Item("tb1_J0131") + 0) >= (.Item("tb1_J0137") + 0) Then
                            HJERRW(300, OUTCNT) = "○"
                        Else
                            HJERRW(300, OUTCNT) = "△"
                        End If

                        HJERRW(61, OUTCNT) = preprefix & "56"

                        HJERRW(141, OUTCNT) = (Val(.Item("tb1_J0141") + 0)).ToString("#,0")
                        HJERRW(221, OUTCNT) = (Val(.Item("tb1_J0147") + 0)).ToString("#,0")
                        If (.Item("tb1_J0141") + 0) >= (.Item("tb1_J0147") + 0) Then
                            HJERRW(301, OUTCNT) = "○"
                        Else
                            HJERRW(301, OUTCNT) = "△"
                        End If

                        HJERRW(62, OUTCNT) = preprefix & "57"

                        HJERRW(142, OUTCNT) = (Val(.Item("tb1_J0161") + 0)).ToString("#,0")
                        HJERRW(222, OUTCNT) = (Val(.Item("tb1_J0167") + 0)).ToString("#,0")
                        If (.Item("tb1_J0161") + 0) >= (.Item("tb1_J0167") + 0) Then
                            HJERRW(302, OUTCNT) = "○"
                        Else
                            HJERRW(302, OUTCNT) = "△"
                        End If

                        ' Item 58 is the last item and writes rows 63, 143, 223 and 303, the
                        ' highest rows this method fills.
                        HJERRW(63, OUTCNT) = preprefix & "58"

                        HJERRW(143, OUTCNT) = (Val(.Item("tb1_J0171") + 0)).ToString("#,0")
                        HJERRW(223, OUTCNT) = (Val(.Item("tb1_J0177") + 0)).ToString("#,0")
                        If (.Item("tb1_J0171") + 0) >= (.Item("tb1_J0177") + 0) Then
                            HJERRW(303, OUTCNT) = "○"
                        Else
                            HJERRW(303, OUTCNT) = "△"
                        End If
                    End With
                Loop

            End If
            ' Setting the variable to Nothing right after Dispose stops the Finally block from
            ' disposing the same reader a second time on the normal path.
            dRdr.Dispose()
            dRdr = Nothing

        Catch ex As Exception
            ' The message gains the method name and the form code, and the original exception is
            ' kept as the inner exception, so the caller can see which form's check failed and
            ' why.
            Throw New Exception _
            ("J070112CHK(" & g区分 & ") " & _
             ex.Message, ex)
        Finally
            ' This branch matters only when an exception was thrown after the reader opened and
            ' before the normal release above.
            If dRdr IsNot Nothing Then
                dRdr.Dispose()
            End If
        End Try

        ' Reached only when the query and every row were processed without an exception; callers
        ' read the results from HJERRW and OUTCNT, not from this value.
        J070112CHK = True

    End Function

End Class
