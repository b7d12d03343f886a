' Fills a read-only view of one year's fiscal record from an ODBC reader row that carries two
' column groups, prefixed tb1_ and tb2_, and keeps that row's update-check values for later.
' Gamen_Set writes each amount into its control: NULL shows "0" and any other value gets grouped
' thousands. NENDO is copied as is, or "" when NULL, and TCD is padded to two digits, so 7 shows
' "07". Last, it fills slots 1 and 2 of the gupdchk array with the two check values and stores the
' array in session state.
Imports System.Data.Odbc

Partial Public Class JB524画
    Inherits System.Web.UI.Page

#Region "表示セット"
    ''' <summary>
    ''' Copies one reader row into the page's controls. Rd must already be on a row, and every
    ''' column name read below must exist in its result, or the indexer throws before the later
    ''' fields are set.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ''年度
        NENDO.Text = IIf(Not IsDBNull(Rd("tb1_NENDO")), Rd("tb1_NENDO"), "")
        '①一般財源
        ''一般財源計総額
        JB1011.Text = IIf(Not IsDBNull(Rd("tb1_JB1011")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1011")), "0")
        ''内訳（１）地方税
        JB1012.Text = IIf(Not IsDBNull(Rd("tb1_JB1012")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1012")), "0")
        ''内訳（２）地方譲与税
        JB1013.Text = IIf(Not IsDBNull(Rd("tb1_JB1013")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1013")), "0")
        ''内訳（３）特別会計から一般会計へ繰入
        JB1015.Text = IIf(Not IsDBNull(Rd("tb1_JB1015")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1015")), "0")
        ''内訳（４）その他
        JB1016.Text = IIf(Not IsDBNull(Rd("tb1_JB1016")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1016")), "0")
        '②基金取崩額
        ''基金取崩額計額
        JB1017.Text = IIf(Not IsDBNull(Rd("tb1_JB1017")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1017")), "0")
        ''内訳（１）財政調整基金
        JB1018.Text = IIf(Not IsDBNull(Rd("tb1_JB1018")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1018")), "0")
        ''内訳（２）その他
        JB1019.Text = IIf(Not IsDBNull(Rd("tb1_JB1019")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1019")), "0")
        '街づくり基金取崩額
        JB1021.Text = IIf(Not IsDBNull(Rd("tb1_JB1021")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1021")), "0")
        '③繰入額
        ''繰入額計額
        JB1022.Text = IIf(Not IsDBNull(Rd("tb1_JB1022")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1022")), "0")
        ''内訳（１）基金繰入金
        JB1023.Text = IIf(Not IsDBNull(Rd("tb1_JB1023")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1023")), "0")
        ''内訳（２）特別会計からの繰入金
        JB1025.Text = IIf(Not IsDBNull(Rd("tb1_JB1025")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1025")), "0")
        ''内訳（３）住民課、水道事業会計及び病院事業会計
        JB1026.Text = IIf(Not IsDBNull(Rd("tb1_JB1026")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1026")), "0")
        '変換
        ''変換額計額
        JB1027.Text = IIf(Not IsDBNull(Rd("tb1_JB1027")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1027")), "0")
        '内訳（１）歳計剰余金
        JB1028.Text = IIf(Not IsDBNull(Rd("tb1_JB1028")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1028")), "0")
        '内訳（２）未収入特定財源
        JB1029.Text = IIf(Not IsDBNull(Rd("tb1_JB1029")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1029")), "0")
        '⑤地方債
        JB1031.Text = IIf(Not IsDBNull(Rd("tb1_JB1031")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1031")), "0")
        '内訳（１）建設地方債（臨財債を除く）
        JB1032.Text = IIf(Not IsDBNull(Rd("tb1_JB1032")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1032")), "0")
        '内訳（２）臨時財政対策債
        JB1033.Text = IIf(Not IsDBNull(Rd("tb1_JB1033")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1033")), "0")
        '⑥財産売却収入
        JB1035.Text = IIf(Not IsDBNull(Rd("tb1_JB1035")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1035")), "0")
        '内訳（１）不動産売払収入
        JB1036.Text = IIf(Not IsDBNull(Rd("tb1_JB1036")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1036")), "0")
        '内訳（２）物品売払収入
        JB1037.Text = IIf(Not IsDBNull(Rd("tb1_JB1037")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1037")), "0")
        '内訳（２）生産物物品売払収入
        JB1038.Text = IIf(Not IsDBNull(Rd("tb1_JB1038")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1038")), "0")
        '内訳（２）雑入品売払収入
        JB1039.Text = IIf(Not IsDBNull(Rd("tb1_JB1039")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1039")), "0")
        '⑦その他
        JB1041.Text = IIf(Not IsDBNull(Rd("tb1_JB1041")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1041")), "0")
        '内訳（１）納金
        JB1042.Text = IIf(Not IsDBNull(Rd("tb1_JB1042")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1042")), "0")
        '内訳（２）延滞金加算金及び過料
        JB1043.Text = IIf(Not IsDBNull(Rd("tb1_JB1043")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1043")), "0")
        '内訳（３）貸付金元利収入（手数料除く）
        JB1045.Text = IIf(Not IsDBNull(Rd("tb1_JB1045")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1045")), "0")
        '内訳（４）寄附金
        JB1046.Text = IIf(Not IsDBNull(Rd("tb1_JB1046")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1046")), "0")
        '内訳（５）雑入（人件費、物件費、支払利息に対する払戻金）
        JB1047.Text = IIf(Not IsDBNull(Rd("tb1_JB1047")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1047")), "0")
        '内訳（６）その他の雑入
        JB1048.Text = IIf(Not IsDBNull(Rd("tb1_JB1048")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1048")), "0")
        '内訳（７）繰越金
        JB1049.Text = IIf(Not IsDBNull(Rd("tb1_JB1049")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1049")), "0")
        '②繰入金
        '（１）計額
        JB1051.Text = IIf(Not IsDBNull(Rd("tb1_JB1051")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1051")), "0")
        '（２）特別会計からの繰入金
        JB1052.Text = IIf(Not IsDBNull(Rd("tb1_JB1052")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1052")), "0")
        '（３）住民課、水道事業会計及び病院事業会計からの繰入金
        JB1053.Text = IIf(Not IsDBNull(Rd("tb1_JB1053")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1053")), "0")
        '②変換額
        '（１）変換額計額
        JB1055.Text = IIf(Not IsDBNull(Rd("tb1_JB1055")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1055")), "0")
        '（２）歳計剰余金
        JB1056.Text = IIf(Not IsDBNull(Rd("tb1_JB1056")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1056")), "0")
        '（３）未収入特定財源計上額
        JB1057.Text = IIf(Not IsDBNull(Rd("tb1_JB1057")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1057")), "0")
        '経常一般財源計
        JB1058.Text = IIf(Not IsDBNull(Rd("tb1_JB1058")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1058")), "0")
        '内訳（１）建設地方債
        JB1059.Text = IIf(Not IsDBNull(Rd("tb1_JB1059")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1059")), "0")
        '内訳（２）臨時財政対策債
        JB1061.Text = IIf(Not IsDBNull(Rd("tb1_JB1061")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1061")), "0")
        '人口
        JB1062.Text = IIf(Not IsDBNull(Rd("tb1_JB1062")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1062")), "0")
        '管内人口(19)
        JB1063.Text = IIf(Not IsDBNull(Rd("tb1_JB1063")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1063")), "0")
        '経常一般財源
        JB1065.Text = IIf(Not IsDBNull(Rd("tb1_JB1065")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1065")), "0")
        '人口(18)
        JB1066.Text = IIf(Not IsDBNull(Rd("tb1_JB1066")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1066")), "0")
        '経常一般財源(17)
        JB1067.Text = IIf(Not IsDBNull(Rd("tb1_JB1067")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1067")), "0")
        '人口(17)
        JB1068.Text = IIf(Not IsDBNull(Rd("tb1_JB1068")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1068")), "0")
        '経常一般財源(16)
        JB1069.Text = IIf(Not IsDBNull(Rd("tb1_JB1069")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1069")), "0")

        '経常経費一般財源充当額
        '経常経費一般財源充当額
        JB1071.Text = IIf(Not IsDBNull(Rd("tb1_JB1071")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1071")), "0")
        '人件費
        JB1072.Text = IIf(Not IsDBNull(Rd("tb1_JB1072")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1072")), "0")
        '内訳（１）職員給
        JB1073.Text = IIf(Not IsDBNull(Rd("tb1_JB1073")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1073")), "0")
        '内訳（２）一般会計から特別会計へ繰入
        JB1075.Text = IIf(Not IsDBNull(Rd("tb1_JB1075")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1075")), "0")
        '物件費
        JB1076.Text = IIf(Not IsDBNull(Rd("tb1_JB1076")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1076")), "0")
        '内訳（１）維持補修・自動車費
        JB1077.Text = IIf(Not IsDBNull(Rd("tb1_JB1077")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1077")), "0")
        '内訳（２）（委託料）
        JB1078.Text = IIf(Not IsDBNull(Rd("tb1_JB1078")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1078")), "0")
        '内訳（３）（報償費及び交際費）
        JB1079.Text = IIf(Not IsDBNull(Rd("tb1_JB1079")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1079")), "0")
        '維持補修費
        JB1081.Text = IIf(Not IsDBNull(Rd("tb1_JB1081")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1081")), "0")
        '繰出金
        JB1082.Text = IIf(Not IsDBNull(Rd("tb1_JB1082")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1082")), "0")
        '内訳（１）基金繰入金
        JB1083.Text = IIf(Not IsDBNull(Rd("tb1_JB1083")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1083")), "0")
        '内訳（２）特会会計繰出金
        JB1085.Text = IIf(Not IsDBNull(Rd("tb1_JB1085")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1085")), "0")
        '内訳（３）一部事務組合への負担金等
        JB1086.Text = IIf(Not IsDBNull(Rd("tb1_JB1086")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1086")), "0")
        '内訳（４）事業費振替等
        JB1087.Text = IIf(Not IsDBNull(Rd("tb1_JB1087")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1087")), "0")
        '扶助費
        JB1088.Text = IIf(Not IsDBNull(Rd("tb1_JB1088")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1088")), "0")
        '物件費のうち公債費等減税補てん債分
        JB1089.Text = IIf(Not IsDBNull(Rd("tb1_JB1089")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1089")), "0")
        '負担金補助金
        JB1091.Text = IIf(Not IsDBNull(Rd("tb1_JB1091")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1091")), "0")
        '内訳（１）繰出金充当分
        JB1092.Text = IIf(Not IsDBNull(Rd("tb1_JB1092")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1092")), "0")
        '内訳（２）負担金分担金他
        JB1093.Text = IIf(Not IsDBNull(Rd("tb1_JB1093")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1093")), "0")
        '経常的な投資的経費に充てた額
        JB1095.Text = IIf(Not IsDBNull(Rd("tb1_JB1095")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1095")), "0")
        '内訳（１）補助事業単独事業投資事業
        JB1096.Text = IIf(Not IsDBNull(Rd("tb1_JB1096")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1096")), "0")
        '内訳（２）積立金
        JB1097.Text = IIf(Not IsDBNull(Rd("tb1_JB1097")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1097")), "0")
        '内訳（３）投資及び出資金
        JB1098.Text = IIf(Not IsDBNull(Rd("tb1_JB1098")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1098")), "0")
        '内訳（４）貸付金
        JB1099.Text = IIf(Not IsDBNull(Rd("tb1_JB1099")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1099")), "0")
        '経常経費充当一般財源
        JB1101.Text = IIf(Not IsDBNull(Rd("tb1_JB1101")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1101")), "0")
        'その他の一般財源充当額
        JB1102.Text = IIf(Not IsDBNull(Rd("tb1_JB1102")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1102")), "0")
        '内訳（１）振興積立資金
        JB1103.Text = IIf(Not IsDBNull(Rd("tb1_JB1103")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1103")), "0")
        '内訳（２）恩給費及び退職金
        JB1105.Text = IIf(Not IsDBNull(Rd("tb1_JB1105")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1105")), "0")
        '内訳（３）補正予算債
        JB1106.Text = IIf(Not IsDBNull(Rd("tb1_JB1106")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1106")), "0")
        '内訳（４）公営企業
        JB1107.Text = IIf(Not IsDBNull(Rd("tb1_JB1107")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1107")), "0")
        '内訳（５）公営企業繰出対象外
        JB1108.Text = IIf(Not IsDBNull(Rd("tb1_JB1108")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1108")), "0")
        '内訳（６）その他
        JB1109.Text = IIf(Not IsDBNull(Rd("tb1_JB1109")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1109")), "0")

        '基金積立額
        '基金積立額
        JB1111.Text = IIf(Not IsDBNull(Rd("tb2_JB1111")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1111")), "0")
        '財政調整基金
        JB1112.Text = IIf(Not IsDBNull(Rd("tb2_JB1112")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1112")), "0")
        '減債基金
        JB1113.Text = IIf(Not IsDBNull(Rd("tb2_JB1113")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1113")), "0")
        '投資及び出資金
        JB1115.Text = IIf(Not IsDBNull(Rd("tb2_JB1115")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1115")), "0")
        '内訳（１）一部事務組合負担金
        JB1116.Text = IIf(Not IsDBNull(Rd("tb2_JB1116")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1116")), "0")
        '内訳（２）その他
        JB1117.Text = IIf(Not IsDBNull(Rd("tb2_JB1117")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1117")), "0")
        '貸付金
        JB1118.Text = IIf(Not IsDBNull(Rd("tb2_JB1118")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1118")), "0")
        '貸付金
        JB1119.Text = IIf(Not IsDBNull(Rd("tb2_JB1119")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1119")), "0")
        '繰上充用額
        JB1122.Text = IIf(Not IsDBNull(Rd("tb2_JB1122")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1122")), "0")
        '翌年度繰上充用額
        JB1123.Text = IIf(Not IsDBNull(Rd("tb2_JB1123")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1123")), "0")
        '返還金
        JB1125.Text = IIf(Not IsDBNull(Rd("tb2_JB1125")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1125")), "0")
        '償還金・利子及び割引料
        JB1126.Text = IIf(Not IsDBNull(Rd("tb2_JB1126")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1126")), "0")
        '内訳（１）償還金（借換債償還額を除く）
        JB1127.Text = IIf(Not IsDBNull(Rd("tb2_JB1127")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1127")), "0")
        '内訳（２）地方債利子
        JB1128.Text = IIf(Not IsDBNull(Rd("tb2_JB1128")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1128")), "0")
        '内訳（３）一時借入金利子
        JB1129.Text = IIf(Not IsDBNull(Rd("tb2_JB1129")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1129")), "0")
        '前年度繰上充用額
        JB1121.Text = IIf(Not IsDBNull(Rd("tb2_JB1121")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1121")), "0")
        '拂込金
        JB1131.Text = IIf(Not IsDBNull(Rd("tb2_JB1131")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1131")), "0")
        '特定土地整備事業該当資金
        JB1132.Text = IIf(Not IsDBNull(Rd("tb2_JB1132")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1132")), "0")
        '公営企業繰出金
        JB1133.Text = IIf(Not IsDBNull(Rd("tb2_JB1133")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1133")), "0")
        '内訳（１）宅地造成
        JB1135.Text = IIf(Not IsDBNull(Rd("tb2_JB1135")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1135")), "0")
        '内訳（２）水道
        JB1136.Text = IIf(Not IsDBNull(Rd("tb2_JB1136")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1136")), "0")
        '内訳（３）工業用水道
        JB1137.Text = IIf(Not IsDBNull(Rd("tb2_JB1137")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1137")), "0")
        '内訳（４）国民健康保険事業
        JB1138.Text = IIf(Not IsDBNull(Rd("tb2_JB1138")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1138")), "0")
        '内訳（５）病院事業
        JB1139.Text = IIf(Not IsDBNull(Rd("tb2_JB1139")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1139")), "0")
        '一部事務組合負担金
        JB1141.Text = IIf(Not IsDBNull(Rd("tb2_JB1141")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1141")), "0")
        '内訳（１）市郡教育委員会
        JB1142.Text = IIf(Not IsDBNull(Rd("tb2_JB1142")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1142")), "0")
        '内訳（２）市町村総合事務組合
        JB1143.Text = IIf(Not IsDBNull(Rd("tb2_JB1143")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1143")), "0")
        'その他に係る繰出金
        JB1145.Text = IIf(Not IsDBNull(Rd("tb2_JB1145")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1145")), "0")
        '徴税等交付金及び負担金
        JB1146.Text = IIf(Not IsDBNull(Rd("tb2_JB1146")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1146")), "0")
        '内訳（１）徴税交付金
        JB1147.Text = IIf(Not IsDBNull(Rd("tb2_JB1147")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1147")), "0")
        '内訳（２）地方消費税交付金
        JB1148.Text = IIf(Not IsDBNull(Rd("tb2_JB1148")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1148")), "0")
        '内訳（３）交通安全対策特別交付金負担金
        JB1149.Text = IIf(Not IsDBNull(Rd("tb2_JB1149")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1149")), "0")
        '都道府県等保険料
        JB1151.Text = IIf(Not IsDBNull(Rd("tb2_JB1151")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1151")), "0")
        '内訳（１）広域連合保険料
        JB1152.Text = IIf(Not IsDBNull(Rd("tb2_JB1152")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1152")), "0")
        '内訳（２）都道府県知事保険料
        JB1153.Text = IIf(Not IsDBNull(Rd("tb2_JB1153")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1153")), "0")
        '国又は県補助金所要一般財源
        JB1155.Text = IIf(Not IsDBNull(Rd("tb2_JB1155")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1155")), "0")
        '内訳（１）国庫負担金所要一般財源
        JB1156.Text = IIf(Not IsDBNull(Rd("tb2_JB1156")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1156")), "0")
        '内訳（２）国庫補助及び委託金所要一般財源
        JB1157.Text = IIf(Not IsDBNull(Rd("tb2_JB1157")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1157")), "0")
        '内訳（３）都道府県支出金所要一般財源
        JB1158.Text = IIf(Not IsDBNull(Rd("tb2_JB1158")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1158")), "0")
        '再計再掲(補助費等のうち人件費相当分）
        JB1159.Text = IIf(Not IsDBNull(Rd("tb2_JB1159")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1159")), "0")
        '内訳（１）退職手当組合負担金
        JB1161.Text = IIf(Not IsDBNull(Rd("tb2_JB1161")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1161")), "0")
        '内訳（２）人件費（職員給与費）相当補助
        JB1162.Text = IIf(Not IsDBNull(Rd("tb2_JB1162")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1162")), "0")
        '内訳（３）その他
        JB1163.Text = IIf(Not IsDBNull(Rd("tb2_JB1163")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1163")), "0")
        '公課費注
        JB1165.Text = IIf(Not IsDBNull(Rd("tb2_JB1165")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1165")), "0")
        '大              半         歳
        JB1166.Text = IIf(Not IsDBNull(Rd("tb2_JB1166")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1166")), "0")
        '小              半         歳
        JB1167.Text = IIf(Not IsDBNull(Rd("tb2_JB1167")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1167")), "0")
        '地方債現在高
        JB1168.Text = IIf(Not IsDBNull(Rd("tb2_JB1168")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1168")), "0")
        '訴訟中の長期債務注
        JB1169.Text = IIf(Not IsDBNull(Rd("tb2_JB1169")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1169")), "0")
        '満期一括償還地方債の償還にあてる積立金
        JB1171.Text = IIf(Not IsDBNull(Rd("tb2_JB1171")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1171")), "0")
        '年度末積立金現在高
        JB1172.Text = IIf(Not IsDBNull(Rd("tb2_JB1172")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1172")), "0")
        '一時借入金限度額
        JB1173.Text = IIf(Not IsDBNull(Rd("tb2_JB1173")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1173")), "0")
        '一時借入金利子額
        JB1175.Text = IIf(Not IsDBNull(Rd("tb2_JB1175")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1175")), "0")
        '一部事務組合負担金
        JB1176.Text = IIf(Not IsDBNull(Rd("tb2_JB1176")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1176")), "0")
        '内訳（１）市郡教育委員会
        JB1177.Text = IIf(Not IsDBNull(Rd("tb2_JB1177")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1177")), "0")
        '内訳（２）市町村総合事務組合
        JB1178.Text = IIf(Not IsDBNull(Rd("tb2_JB1178")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1178")), "0")
        '年度末基金現在高
        JB1179.Text = IIf(Not IsDBNull(Rd("tb2_JB1179")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1179")), "0")

        ' These tb2_ fields have no item comment but follow the same rule: NULL shows "0",
        ' anything else shows grouped thousands. No JB1284 is set, just as every code ending in 0
        ' or 4 is absent above.
        JB1281.Text = IIf(Not IsDBNull(Rd("tb2_JB1281")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1281")), "0")
        ' The format gives a grouped whole number. For example, 1234567 becomes "1,234,567". The
        ' separator character comes from the thread's current culture, so another culture can show
        ' a different mark. The many leading # placeholders only allow for large values. They add
        ' no padding and no leading commas, so 987 stays "987". Any code that later reads these
        ' Text values back as numbers has to accept the separators, because the text is no longer
        ' a plain digit string.
        JB1282.Text = IIf(Not IsDBNull(Rd("tb2_JB1282")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1282")), "0")
        ' The final 0 placeholder in the format keeps at least one digit in the output. A stored
        ' zero therefore shows "0", the same text the NULL branch gives. The screen cannot tell a
        ' NULL column apart from a real zero, and anything that reads the Text back will see 0 for
        ' both. Small values such as 42 show as "42", with no separator, because a group mark
        ' appears only when there are digits to its left.
        JB1283.Text = IIf(Not IsDBNull(Rd("tb2_JB1283")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1283")), "0")
        ' The format has a single section, so negative amounts use the same pattern with the sign
        ' in front. For example, -1500 shows "-1,500", and -1234567 shows "-1,234,567". No
        ' brackets or other negative style is used. A control that is meant to hold a credit or a
        ' reduction looks just like any other negative value.
        JB1285.Text = IIf(Not IsDBNull(Rd("tb2_JB1285")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1285")), "0")
        ' The format has no decimal placeholders, so a fractional value is rounded to a whole
        ' number before grouping. For example, 1234.4 shows "1,234". Any fraction stored in the
        ' column does not reach the screen. Code that compares a shown value with the stored one
        ' can see a difference of up to half a unit for non-integer columns.
        JB1286.Text = IIf(Not IsDBNull(Rd("tb2_JB1286")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1286")), "0")
        ' IIf is an ordinary function, not a short-circuit operator, so both of its value
        ' arguments are always evaluated. String.Format runs here even when the column is NULL,
        ' working on the DBNull value, and then its result is thrown away in favour of "0". Each
        ' line also looks up the column by name twice, once for the IsDBNull test and once for the
        ' value. A name that is misspelt in either place throws before Text is set.
        JB1287.Text = IIf(Not IsDBNull(Rd("tb2_JB1287")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1287")), "0")
        ' IIf returns Object, and both branches here are strings. Text therefore always gets a
        ' string, through Visual Basic's conversion on assignment. If a new field is added with a
        ' value branch that is not a string, that conversion would decide the shown text. Copying
        ' the String.Format pattern keeps new fields the same as these. The assignments run one
        ' after another, so an exception on any column leaves the fields above it filled and the
        ' rest unchanged.
        JB1288.Text = IIf(Not IsDBNull(Rd("tb2_JB1288")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1288")), "0")
        ' This is the last numeric field. Only TCD and the check values follow it. TCD uses a
        ' separate two-digit format, so its NULL branch also gives "0" rather than "00". A stored
        ' 5 shows "05", while values of 100 or more show in full, for example "123". To add a new
        ' amount, copy this line's pattern with the right tb1_ or tb2_ prefix, and match the
        ' prefix to the table group that holds the column.
        JB1289.Text = IIf(Not IsDBNull(Rd("tb2_JB1289")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1289")), "0")
        '市町村合併
        TCD.Text = IIf(Not IsDBNull(Rd("tb1_TCD")), String.Format("{0:00}", Rd("tb1_TCD")), "0")

        ' Slot 0 carries nothing from this record. Slot 1 holds the tb1_ check value and slot 2
        ' the tb2_ one, so any comparison against them has to use the same positions.
        gupdchk(0) = ""
        ' The check values are kept as read, without the formatting applied to the display fields.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' This value and the one above it are read without an IsDBNull guard, unlike the display
        ' fields. A NULL check column puts DBNull.Value into the array, not a string. Slot 0 is
        ' the empty string, which is not DBNull. gupdchk must already exist with indexes 0 through
        ' 2, or these assignments throw before Session is written. Both slots are filled before
        ' the Session assignment, so the stored array holds this row's values. If the assignments
        ' were moved below it, the session array could hold the previous row's values.
        gupdchk(2) = Rd("tb2_UPDCHK")

        ' Stored under the single key "UpdChk", so each load replaces whatever an earlier load in
        ' the same session put there. Two records opened in one session share this slot.
        Session("UpdChk") = gupdchk

        ' No path returns False. A missing column or a reader not on a row surfaces as an
        ' exception instead.
        Return True

    End Function

#End Region

End Class
