' Copies one database row that has already been read onto the page: the year as plain text, 126
' numeric figures from the tb1_ and tb2_ columns shown with digit grouping, and a two-digit code.
' It then puts both tables' update stamps in the session. Gamen_Set is private and receives a
' reader that the caller has already moved onto a row. It neither calls Read nor closes the
' reader, so positioning and disposal stay with the caller. It fills each control's Text first,
' then fills the gupdchk array and stores that array in Session under "UpdChk" as its last step.
' Option Strict Off is what lets the Object that each IIf returns go into a Text property with no
' explicit conversion.
Option Strict Off
Option Explicit On
Partial Public Class JB525画
    Inherits System.Web.UI.Page

#Region "画面セット"

    '************************************************************************************************
    '　関数名　: Gamen_Set
    '　機能　　: 画面へ値をセット
    '　引数　　: readerデータ
    '　戻り値　: True
    '--------------------------ヘッダー部--------------------------------------------------------------
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean

        ' Rd must already be on a row that carries both tb1_ and tb2_ columns. A missing column
        ' name throws instead of returning False, so the True result never reports a failure. Only
        ' the year falls back to an empty string rather than "0".
        NENDO.Text = IIf(Not IsDBNull(Rd("tb1_NENDO")), Rd("tb1_NENDO"), "")

        ' IIf evaluates both arguments, so String.Format runs on every column even when it is
        ' DBNull, and that result is then thrown away. The pattern groups digits by three with the
        ' current culture's separator and always keeps one digit: 1234567 shows as "1,234,567", 0
        ' as "0" and -5000 as "-5,000". A NULL column and a stored zero both display as "0", so
        ' the screen cannot tell them apart.
        JB1011.Text = IIf(Not IsDBNull(Rd("tb1_JB1011")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1011")), "0")
        ' Every figure line has the same shape. The quoted name must match a column in the
        ' reader's result, and the name on the left must be a control field of this page. Adding a
        ' figure therefore takes a matching column, a matching control and a line here. Each line
        ' looks its column up by name twice, once for the IsDBNull test and once for the value.
        JB1012.Text = IIf(Not IsDBNull(Rd("tb1_JB1012")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1012")), "0")
        JB1013.Text = IIf(Not IsDBNull(Rd("tb1_JB1013")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1013")), "0")
        JB1015.Text = IIf(Not IsDBNull(Rd("tb1_JB1015")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1015")), "0")
        JB1016.Text = IIf(Not IsDBNull(Rd("tb1_JB1016")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1016")), "0")
        JB1017.Text = IIf(Not IsDBNull(Rd("tb1_JB1017")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1017")), "0")
        ' Within each group of ten, the lines read only the numbers ending in 1, 2, 3, 5, 6, 7 and
        ' 9. That is why JB1021 follows JB1019. Numbers ending in 0, 4 or 8 are not loaded by this
        ' method in any group.
        JB1019.Text = IIf(Not IsDBNull(Rd("tb1_JB1019")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1019")), "0")
        JB1021.Text = IIf(Not IsDBNull(Rd("tb1_JB1021")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1021")), "0")
        JB1022.Text = IIf(Not IsDBNull(Rd("tb1_JB1022")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1022")), "0")
        JB1023.Text = IIf(Not IsDBNull(Rd("tb1_JB1023")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1023")), "0")
        JB1025.Text = IIf(Not IsDBNull(Rd("tb1_JB1025")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1025")), "0")
        JB1026.Text = IIf(Not IsDBNull(Rd("tb1_JB1026")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1026")), "0")
        JB1027.Text = IIf(Not IsDBNull(Rd("tb1_JB1027")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1027")), "0")
        ' The pattern has no decimal places, so a fractional value is rounded to a whole number.
        ' For example, 1234.4 shows as "1,234", and 0.4 shows as "0" because the last 0
        ' placeholder forces at least one digit.
        JB1029.Text = IIf(Not IsDBNull(Rd("tb1_JB1029")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1029")), "0")
        JB1031.Text = IIf(Not IsDBNull(Rd("tb1_JB1031")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1031")), "0")
        JB1032.Text = IIf(Not IsDBNull(Rd("tb1_JB1032")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1032")), "0")
        JB1033.Text = IIf(Not IsDBNull(Rd("tb1_JB1033")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1033")), "0")
        JB1035.Text = IIf(Not IsDBNull(Rd("tb1_JB1035")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1035")), "0")
        JB1036.Text = IIf(Not IsDBNull(Rd("tb1_JB1036")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1036")), "0")
        JB1037.Text = IIf(Not IsDBNull(Rd("tb1_JB1037")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1037")), "0")
        JB1039.Text = IIf(Not IsDBNull(Rd("tb1_JB1039")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1039")), "0")
        JB1041.Text = IIf(Not IsDBNull(Rd("tb1_JB1041")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1041")), "0")
        JB1042.Text = IIf(Not IsDBNull(Rd("tb1_JB1042")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1042")), "0")
        JB1043.Text = IIf(Not IsDBNull(Rd("tb1_JB1043")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1043")), "0")
        JB1045.Text = IIf(Not IsDBNull(Rd("tb1_JB1045")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1045")), "0")
        JB1046.Text = IIf(Not IsDBNull(Rd("tb1_JB1046")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1046")), "0")
        JB1047.Text = IIf(Not IsDBNull(Rd("tb1_JB1047")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1047")), "0")
        JB1049.Text = IIf(Not IsDBNull(Rd("tb1_JB1049")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1049")), "0")
        ' The fifteen digit placeholders do not limit the width. An integer part with more digits
        ' is still printed in full, and grouping continues across it, so 1234567890123456 shows as
        ' "1,234,567,890,123,456".
        JB1051.Text = IIf(Not IsDBNull(Rd("tb1_JB1051")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1051")), "0")
        JB1052.Text = IIf(Not IsDBNull(Rd("tb1_JB1052")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1052")), "0")
        JB1053.Text = IIf(Not IsDBNull(Rd("tb1_JB1053")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1053")), "0")
        JB1055.Text = IIf(Not IsDBNull(Rd("tb1_JB1055")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1055")), "0")
        JB1056.Text = IIf(Not IsDBNull(Rd("tb1_JB1056")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1056")), "0")
        JB1057.Text = IIf(Not IsDBNull(Rd("tb1_JB1057")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1057")), "0")
        JB1059.Text = IIf(Not IsDBNull(Rd("tb1_JB1059")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1059")), "0")
        ' If the reader returns a column as a String rather than a number, String.Format cannot
        ' apply the numeric pattern to it and shows the text unchanged. A text value "1234" would
        ' therefore appear without a separator.
        JB1061.Text = IIf(Not IsDBNull(Rd("tb1_JB1061")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1061")), "0")
        JB1062.Text = IIf(Not IsDBNull(Rd("tb1_JB1062")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1062")), "0")
        JB1063.Text = IIf(Not IsDBNull(Rd("tb1_JB1063")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1063")), "0")
        JB1065.Text = IIf(Not IsDBNull(Rd("tb1_JB1065")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1065")), "0")
        JB1066.Text = IIf(Not IsDBNull(Rd("tb1_JB1066")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1066")), "0")
        JB1067.Text = IIf(Not IsDBNull(Rd("tb1_JB1067")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1067")), "0")
        JB1069.Text = IIf(Not IsDBNull(Rd("tb1_JB1069")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1069")), "0")
        JB1071.Text = IIf(Not IsDBNull(Rd("tb1_JB1071")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1071")), "0")
        JB1072.Text = IIf(Not IsDBNull(Rd("tb1_JB1072")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1072")), "0")
        JB1073.Text = IIf(Not IsDBNull(Rd("tb1_JB1073")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1073")), "0")
        JB1075.Text = IIf(Not IsDBNull(Rd("tb1_JB1075")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1075")), "0")
        JB1076.Text = IIf(Not IsDBNull(Rd("tb1_JB1076")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1076")), "0")
        JB1077.Text = IIf(Not IsDBNull(Rd("tb1_JB1077")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1077")), "0")
        JB1079.Text = IIf(Not IsDBNull(Rd("tb1_JB1079")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1079")), "0")
        JB1081.Text = IIf(Not IsDBNull(Rd("tb1_JB1081")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1081")), "0")
        JB1082.Text = IIf(Not IsDBNull(Rd("tb1_JB1082")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1082")), "0")
        JB1083.Text = IIf(Not IsDBNull(Rd("tb1_JB1083")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1083")), "0")
        JB1085.Text = IIf(Not IsDBNull(Rd("tb1_JB1085")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1085")), "0")
        JB1086.Text = IIf(Not IsDBNull(Rd("tb1_JB1086")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1086")), "0")
        JB1087.Text = IIf(Not IsDBNull(Rd("tb1_JB1087")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1087")), "0")
        JB1089.Text = IIf(Not IsDBNull(Rd("tb1_JB1089")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1089")), "0")
        JB1091.Text = IIf(Not IsDBNull(Rd("tb1_JB1091")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1091")), "0")
        JB1092.Text = IIf(Not IsDBNull(Rd("tb1_JB1092")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1092")), "0")
        JB1093.Text = IIf(Not IsDBNull(Rd("tb1_JB1093")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1093")), "0")
        JB1095.Text = IIf(Not IsDBNull(Rd("tb1_JB1095")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1095")), "0")
        JB1096.Text = IIf(Not IsDBNull(Rd("tb1_JB1096")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1096")), "0")
        JB1097.Text = IIf(Not IsDBNull(Rd("tb1_JB1097")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1097")), "0")
        JB1099.Text = IIf(Not IsDBNull(Rd("tb1_JB1099")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1099")), "0")
        JB1101.Text = IIf(Not IsDBNull(Rd("tb1_JB1101")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1101")), "0")
        JB1102.Text = IIf(Not IsDBNull(Rd("tb1_JB1102")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1102")), "0")
        JB1103.Text = IIf(Not IsDBNull(Rd("tb1_JB1103")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1103")), "0")
        JB1105.Text = IIf(Not IsDBNull(Rd("tb1_JB1105")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1105")), "0")
        JB1106.Text = IIf(Not IsDBNull(Rd("tb1_JB1106")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1106")), "0")
        JB1107.Text = IIf(Not IsDBNull(Rd("tb1_JB1107")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1107")), "0")
        ' JB1109 ends the tb1_ figures. They form ten groups, 101x through 110x, of seven lines
        ' each, giving 70 fields.
        JB1109.Text = IIf(Not IsDBNull(Rd("tb1_JB1109")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1109")), "0")

        ' From here the figures are read from the tb2_ columns, although the field names keep the
        ' same JB numbering as the tb1_ block above.
        JB1111.Text = IIf(Not IsDBNull(Rd("tb2_JB1111")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1111")), "0")
        ' The tb2_ figures form seven groups, 111x through 117x, plus the 128x group further down:
        ' 49 and 7, or 56 fields. A row whose tb2_ columns are all NULL still loads without error,
        ' and every one of these fields then shows "0".
        JB1112.Text = IIf(Not IsDBNull(Rd("tb2_JB1112")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1112")), "0")
        JB1113.Text = IIf(Not IsDBNull(Rd("tb2_JB1113")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1113")), "0")
        JB1115.Text = IIf(Not IsDBNull(Rd("tb2_JB1115")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1115")), "0")
        JB1116.Text = IIf(Not IsDBNull(Rd("tb2_JB1116")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1116")), "0")
        JB1117.Text = IIf(Not IsDBNull(Rd("tb2_JB1117")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1117")), "0")
        JB1119.Text = IIf(Not IsDBNull(Rd("tb2_JB1119")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1119")), "0")
        JB1122.Text = IIf(Not IsDBNull(Rd("tb2_JB1122")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1122")), "0")
        JB1123.Text = IIf(Not IsDBNull(Rd("tb2_JB1123")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1123")), "0")
        JB1125.Text = IIf(Not IsDBNull(Rd("tb2_JB1125")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1125")), "0")
        JB1126.Text = IIf(Not IsDBNull(Rd("tb2_JB1126")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1126")), "0")
        JB1127.Text = IIf(Not IsDBNull(Rd("tb2_JB1127")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1127")), "0")
        JB1129.Text = IIf(Not IsDBNull(Rd("tb2_JB1129")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1129")), "0")
        ' JB1121 is set after JB1129 rather than in numeric order. Each line writes its own field,
        ' so the order of these assignments has no effect.
        JB1121.Text = IIf(Not IsDBNull(Rd("tb2_JB1121")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1121")), "0")
        ' IsDBNull is the test that matches this reader, because an ODBC data reader returns
        ' DBNull.Value for a NULL column, not Nothing.
        JB1131.Text = IIf(Not IsDBNull(Rd("tb2_JB1131")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1131")), "0")
        JB1132.Text = IIf(Not IsDBNull(Rd("tb2_JB1132")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1132")), "0")
        JB1133.Text = IIf(Not IsDBNull(Rd("tb2_JB1133")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1133")), "0")
        JB1135.Text = IIf(Not IsDBNull(Rd("tb2_JB1135")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1135")), "0")
        JB1136.Text = IIf(Not IsDBNull(Rd("tb2_JB1136")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1136")), "0")
        JB1137.Text = IIf(Not IsDBNull(Rd("tb2_JB1137")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1137")), "0")
        JB1139.Text = IIf(Not IsDBNull(Rd("tb2_JB1139")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1139")), "0")
        JB1141.Text = IIf(Not IsDBNull(Rd("tb2_JB1141")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1141")), "0")
        JB1142.Text = IIf(Not IsDBNull(Rd("tb2_JB1142")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1142")), "0")
        JB1143.Text = IIf(Not IsDBNull(Rd("tb2_JB1143")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1143")), "0")
        JB1145.Text = IIf(Not IsDBNull(Rd("tb2_JB1145")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1145")), "0")
        JB1146.Text = IIf(Not IsDBNull(Rd("tb2_JB1146")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1146")), "0")
        JB1147.Text = IIf(Not IsDBNull(Rd("tb2_JB1147")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1147")), "0")
        JB1149.Text = IIf(Not IsDBNull(Rd("tb2_JB1149")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1149")), "0")
        JB1151.Text = IIf(Not IsDBNull(Rd("tb2_JB1151")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1151")), "0")
        JB1152.Text = IIf(Not IsDBNull(Rd("tb2_JB1152")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1152")), "0")
        JB1153.Text = IIf(Not IsDBNull(Rd("tb2_JB1153")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1153")), "0")
        JB1155.Text = IIf(Not IsDBNull(Rd("tb2_JB1155")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1155")), "0")
        JB1156.Text = IIf(Not IsDBNull(Rd("tb2_JB1156")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1156")), "0")
        JB1157.Text = IIf(Not IsDBNull(Rd("tb2_JB1157")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1157")), "0")
        ' A separator appears only once a value has four or more digits. For example, -999 shows
        ' as "-999" and -1000 as "-1,000"; the minus sign comes from the current culture's number
        ' format.
        JB1159.Text = IIf(Not IsDBNull(Rd("tb2_JB1159")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1159")), "0")
        JB1161.Text = IIf(Not IsDBNull(Rd("tb2_JB1161")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1161")), "0")
        JB1162.Text = IIf(Not IsDBNull(Rd("tb2_JB1162")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1162")), "0")
        JB1163.Text = IIf(Not IsDBNull(Rd("tb2_JB1163")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1163")), "0")
        JB1165.Text = IIf(Not IsDBNull(Rd("tb2_JB1165")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1165")), "0")
        JB1166.Text = IIf(Not IsDBNull(Rd("tb2_JB1166")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1166")), "0")
        JB1167.Text = IIf(Not IsDBNull(Rd("tb2_JB1167")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1167")), "0")
        JB1169.Text = IIf(Not IsDBNull(Rd("tb2_JB1169")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1169")), "0")
        JB1171.Text = IIf(Not IsDBNull(Rd("tb2_JB1171")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1171")), "0")
        JB1172.Text = IIf(Not IsDBNull(Rd("tb2_JB1172")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1172")), "0")
        JB1173.Text = IIf(Not IsDBNull(Rd("tb2_JB1173")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1173")), "0")
        JB1175.Text = IIf(Not IsDBNull(Rd("tb2_JB1175")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1175")), "0")
        JB1176.Text = IIf(Not IsDBNull(Rd("tb2_JB1176")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1176")), "0")
        JB1177.Text = IIf(Not IsDBNull(Rd("tb2_JB1177")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1177")), "0")
        ' The 117x group ends here. This method sets no control outside the numbers listed, so any
        ' other control on the page keeps the text it had before the call rather than being reset
        ' to "0".
        JB1179.Text = IIf(Not IsDBNull(Rd("tb2_JB1179")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1179")), "0")

        ' This block also reads tb2_ columns and jumps straight from JB1179 to JB1281. Only the
        ' numbers listed here are loaded onto the screen.
        JB1281.Text = IIf(Not IsDBNull(Rd("tb2_JB1281")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1281")), "0")
        ' The 128x group follows the same seven-in-ten pattern as the groups above, from JB1281 to
        ' JB1289, and it reads tb2_ columns.
        JB1282.Text = IIf(Not IsDBNull(Rd("tb2_JB1282")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1282")), "0")
        JB1283.Text = IIf(Not IsDBNull(Rd("tb2_JB1283")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1283")), "0")
        JB1285.Text = IIf(Not IsDBNull(Rd("tb2_JB1285")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1285")), "0")
        JB1286.Text = IIf(Not IsDBNull(Rd("tb2_JB1286")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1286")), "0")
        JB1287.Text = IIf(Not IsDBNull(Rd("tb2_JB1287")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1287")), "0")
        ' JB1289 is the last grouped figure. The next assignment, TCD, comes from a tb1_ column
        ' and uses a zero-padded pattern instead of digit grouping.
        JB1289.Text = IIf(Not IsDBNull(Rd("tb2_JB1289")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1289")), "0")
        
        ' "{0:00}" pads to at least two digits, so 3 shows as "03" and 12 as "12". A NULL shows
        ' the single digit "0", not "00", so the empty case differs in width from a stored zero.
        TCD.Text = IIf(Not IsDBNull(Rd("tb1_TCD")), String.Format("{0:00}", Rd("tb1_TCD")), "0")


        '更新チェック用クエリー格納変数設定
        gupdchk(0) = ""
        ' Slot 0 is cleared, slot 1 takes the tb1 stamp and slot 2 the tb2 stamp. Code that reads
        ' Session("UpdChk") finds each table's stamp by these positions, so the order must be
        ' kept.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Neither stamp goes through an IsDBNull check, so a NULL stamp gets no fallback text the
        ' way the figures do. Both stamps come from the same row as the figures, so they match the
        ' version of each table's data that the screen is now showing.
        gupdchk(2) = Rd("tb2_UPDCHK")
        ' The stamps are kept in the session so that a later save can compare them with the stored
        ' ones and detect an edit made in between. Every load overwrites the stamps saved by the
        ' previous load.
        Session("UpdChk") = gupdchk

        ' If any column lookup or conversion above throws, this line is never reached. The
        ' controls set before the failing line keep their new text, the later ones keep their old
        ' text, and the Session assignment is not made.
        Return True
    End Function

#End Region

End Class
