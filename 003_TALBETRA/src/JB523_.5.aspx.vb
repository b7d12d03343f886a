' Copies one data-reader row into the page's input boxes: a year text, a long run of amount boxes
' formatted with digit grouping, a code padded to two digits, and two row markers kept in gupdchk
' and in the session. The reader must already be on a row, with Read having returned True, before
' the call, because every column lookup reads the current row. The amount boxes take their values
' from columns of the same name, with a tb1_ prefix for JB1011 through JB1109 and a tb2_ prefix
' from JB1111 onward. The method only writes: it reads no box and neither advances nor closes the
' reader.
Imports System
Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports System.Data.Odbc


Partial Public Class JB523画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' モード別表示項目設定
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' 画面に呼応する入力テキストボックスに項目を設定
        NENDO.Text = IIf(IsDBNull(Rd("tb1_NENDO")) = False, Rd("tb1_NENDO"), "")
        ' IIf evaluates both of its arguments, so the format call runs even when the column is
        ' null; only the chosen result is kept. A null amount shows as "0", never blank, so every
        ' amount field always holds a number.
        JB1011.Text = IIf(IsDBNull(Rd("tb1_JB1011")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1011")), "0")
        ' The pattern puts a group separator every three digits, and its final 0 placeholder makes
        ' a stored zero show as "0" rather than an empty string; for example 1234567 becomes
        ' "1,234,567" and -4500 becomes "-4,500". The pattern has no decimal places, so a
        ' fractional amount is rounded to a whole number for display.
        JB1012.Text = IIf(IsDBNull(Rd("tb1_JB1012")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1012")), "0")
        ' String.Format is called without a format provider, so the separator and the minus sign
        ' come from the current thread's culture. Under a culture that groups with ".", the same
        ' value 1234567 would show as "1.234.567".
        JB1013.Text = IIf(IsDBNull(Rd("tb1_JB1013")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1013")), "0")
        ' Each box reads the column named after the box plus the tb1_ prefix, so renaming either
        ' the control or the column means changing this line to match. A wrong column name raises
        ' an error at run time, while a wrong control name is a compile error.
        JB1015.Text = IIf(IsDBNull(Rd("tb1_JB1015")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1015")), "0")
        JB1016.Text = IIf(IsDBNull(Rd("tb1_JB1016")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1016")), "0")
        ' Within each group of ten, only columns ending in 1, 2, 3, 5, 6 and 9 are copied; no JB
        ' column ending in 4, 7, 8 or 0 is read anywhere in this method.
        JB1019.Text = IIf(IsDBNull(Rd("tb1_JB1019")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1019")), "0")
        JB1021.Text = IIf(IsDBNull(Rd("tb1_JB1021")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1021")), "0")
        JB1022.Text = IIf(IsDBNull(Rd("tb1_JB1022")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1022")), "0")
        JB1023.Text = IIf(IsDBNull(Rd("tb1_JB1023")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1023")), "0")
        JB1025.Text = IIf(IsDBNull(Rd("tb1_JB1025")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1025")), "0")
        JB1026.Text = IIf(IsDBNull(Rd("tb1_JB1026")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1026")), "0")
        JB1029.Text = IIf(IsDBNull(Rd("tb1_JB1029")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1029")), "0")
        JB1031.Text = IIf(IsDBNull(Rd("tb1_JB1031")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1031")), "0")
        JB1032.Text = IIf(IsDBNull(Rd("tb1_JB1032")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1032")), "0")
        JB1033.Text = IIf(IsDBNull(Rd("tb1_JB1033")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1033")), "0")
        JB1035.Text = IIf(IsDBNull(Rd("tb1_JB1035")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1035")), "0")
        JB1036.Text = IIf(IsDBNull(Rd("tb1_JB1036")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1036")), "0")
        JB1039.Text = IIf(IsDBNull(Rd("tb1_JB1039")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1039")), "0")
        JB1041.Text = IIf(IsDBNull(Rd("tb1_JB1041")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1041")), "0")
        ' If a column holds text rather than a number, String.Format ignores the pattern, because
        ' strings take no format string, and shows the text unchanged; for example "12a" stays
        ' "12a".
        JB1042.Text = IIf(IsDBNull(Rd("tb1_JB1042")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1042")), "0")
        JB1043.Text = IIf(IsDBNull(Rd("tb1_JB1043")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1043")), "0")
        JB1045.Text = IIf(IsDBNull(Rd("tb1_JB1045")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1045")), "0")
        JB1046.Text = IIf(IsDBNull(Rd("tb1_JB1046")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1046")), "0")
        JB1049.Text = IIf(IsDBNull(Rd("tb1_JB1049")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1049")), "0")
        JB1051.Text = IIf(IsDBNull(Rd("tb1_JB1051")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1051")), "0")
        JB1052.Text = IIf(IsDBNull(Rd("tb1_JB1052")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1052")), "0")
        JB1053.Text = IIf(IsDBNull(Rd("tb1_JB1053")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1053")), "0")
        JB1055.Text = IIf(IsDBNull(Rd("tb1_JB1055")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1055")), "0")
        JB1056.Text = IIf(IsDBNull(Rd("tb1_JB1056")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1056")), "0")
        JB1059.Text = IIf(IsDBNull(Rd("tb1_JB1059")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1059")), "0")
        ' The IIf result is typed Object and becomes the box's String text by implicit conversion,
        ' which depends on Option Strict being off for this file. With it on, each of these
        ' assignments is a compile error.
        JB1061.Text = IIf(IsDBNull(Rd("tb1_JB1061")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1061")), "0")
        JB1062.Text = IIf(IsDBNull(Rd("tb1_JB1062")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1062")), "0")
        JB1063.Text = IIf(IsDBNull(Rd("tb1_JB1063")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1063")), "0")
        JB1065.Text = IIf(IsDBNull(Rd("tb1_JB1065")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1065")), "0")
        JB1066.Text = IIf(IsDBNull(Rd("tb1_JB1066")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1066")), "0")
        JB1069.Text = IIf(IsDBNull(Rd("tb1_JB1069")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1069")), "0")
        JB1071.Text = IIf(IsDBNull(Rd("tb1_JB1071")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1071")), "0")
        JB1072.Text = IIf(IsDBNull(Rd("tb1_JB1072")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1072")), "0")
        JB1073.Text = IIf(IsDBNull(Rd("tb1_JB1073")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1073")), "0")
        JB1075.Text = IIf(IsDBNull(Rd("tb1_JB1075")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1075")), "0")
        JB1076.Text = IIf(IsDBNull(Rd("tb1_JB1076")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1076")), "0")
        JB1079.Text = IIf(IsDBNull(Rd("tb1_JB1079")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1079")), "0")
        ' Very large values still format correctly, because digits beyond the # placeholders are
        ' kept and grouping carries on to the left; for example 1234567890123456 shows as
        ' "1,234,567,890,123,456".
        JB1081.Text = IIf(IsDBNull(Rd("tb1_JB1081")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1081")), "0")
        JB1082.Text = IIf(IsDBNull(Rd("tb1_JB1082")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1082")), "0")
        JB1083.Text = IIf(IsDBNull(Rd("tb1_JB1083")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1083")), "0")
        JB1085.Text = IIf(IsDBNull(Rd("tb1_JB1085")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1085")), "0")
        JB1086.Text = IIf(IsDBNull(Rd("tb1_JB1086")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1086")), "0")
        JB1089.Text = IIf(IsDBNull(Rd("tb1_JB1089")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1089")), "0")
        JB1091.Text = IIf(IsDBNull(Rd("tb1_JB1091")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1091")), "0")
        JB1092.Text = IIf(IsDBNull(Rd("tb1_JB1092")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1092")), "0")
        JB1093.Text = IIf(IsDBNull(Rd("tb1_JB1093")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1093")), "0")
        JB1095.Text = IIf(IsDBNull(Rd("tb1_JB1095")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1095")), "0")
        JB1096.Text = IIf(IsDBNull(Rd("tb1_JB1096")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1096")), "0")
        JB1099.Text = IIf(IsDBNull(Rd("tb1_JB1099")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1099")), "0")
        ' Each column is looked up by name twice per box, once for the null test and once for
        ' formatting, and both lookups read the same current row.
        JB1101.Text = IIf(IsDBNull(Rd("tb1_JB1101")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1101")), "0")
        JB1102.Text = IIf(IsDBNull(Rd("tb1_JB1102")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1102")), "0")
        JB1103.Text = IIf(IsDBNull(Rd("tb1_JB1103")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1103")), "0")
        JB1105.Text = IIf(IsDBNull(Rd("tb1_JB1105")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1105")), "0")
        JB1106.Text = IIf(IsDBNull(Rd("tb1_JB1106")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1106")), "0")
        JB1109.Text = IIf(IsDBNull(Rd("tb1_JB1109")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1109")), "0")
        ' From here the values come from the second table (tb2_ prefix). The reader row must
        ' expose columns from both tables. A column name that the reader does not return raises
        ' IndexOutOfRangeException, and the fields after it are not filled.
        JB1111.Text = IIf(IsDBNull(Rd("tb2_JB1111")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1111")), "0")
        ' The same null rule and pattern apply to the tb2_ columns, so a row whose second-table
        ' columns are all null shows every box from here down as "0".
        JB1112.Text = IIf(IsDBNull(Rd("tb2_JB1112")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1112")), "0")
        JB1113.Text = IIf(IsDBNull(Rd("tb2_JB1113")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1113")), "0")
        JB1115.Text = IIf(IsDBNull(Rd("tb2_JB1115")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1115")), "0")
        JB1116.Text = IIf(IsDBNull(Rd("tb2_JB1116")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1116")), "0")
        JB1119.Text = IIf(IsDBNull(Rd("tb2_JB1119")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1119")), "0")
        ' The tb2_ run skips JB1121 here and fills it after JB1129 further down, so each number
        ' from JB1111 to JB1129 ending in 1, 2, 3, 5, 6 or 9 is still filled exactly once.
        JB1122.Text = IIf(IsDBNull(Rd("tb2_JB1122")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1122")), "0")
        JB1123.Text = IIf(IsDBNull(Rd("tb2_JB1123")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1123")), "0")
        JB1125.Text = IIf(IsDBNull(Rd("tb2_JB1125")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1125")), "0")
        JB1126.Text = IIf(IsDBNull(Rd("tb2_JB1126")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1126")), "0")
        JB1129.Text = IIf(IsDBNull(Rd("tb2_JB1129")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1129")), "0")
        ' The assignments are independent of each other, so their order has no effect on the
        ' result.
        JB1121.Text = IIf(IsDBNull(Rd("tb2_JB1121")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1121")), "0")
        JB1131.Text = IIf(IsDBNull(Rd("tb2_JB1131")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1131")), "0")
        JB1132.Text = IIf(IsDBNull(Rd("tb2_JB1132")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1132")), "0")
        JB1133.Text = IIf(IsDBNull(Rd("tb2_JB1133")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1133")), "0")
        JB1135.Text = IIf(IsDBNull(Rd("tb2_JB1135")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1135")), "0")
        JB1136.Text = IIf(IsDBNull(Rd("tb2_JB1136")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1136")), "0")
        JB1139.Text = IIf(IsDBNull(Rd("tb2_JB1139")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1139")), "0")
        JB1141.Text = IIf(IsDBNull(Rd("tb2_JB1141")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1141")), "0")
        JB1142.Text = IIf(IsDBNull(Rd("tb2_JB1142")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1142")), "0")
        JB1143.Text = IIf(IsDBNull(Rd("tb2_JB1143")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1143")), "0")
        JB1145.Text = IIf(IsDBNull(Rd("tb2_JB1145")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1145")), "0")
        JB1146.Text = IIf(IsDBNull(Rd("tb2_JB1146")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1146")), "0")
        JB1149.Text = IIf(IsDBNull(Rd("tb2_JB1149")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1149")), "0")
        JB1151.Text = IIf(IsDBNull(Rd("tb2_JB1151")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1151")), "0")
        JB1152.Text = IIf(IsDBNull(Rd("tb2_JB1152")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1152")), "0")
        JB1153.Text = IIf(IsDBNull(Rd("tb2_JB1153")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1153")), "0")
        JB1155.Text = IIf(IsDBNull(Rd("tb2_JB1155")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1155")), "0")
        JB1156.Text = IIf(IsDBNull(Rd("tb2_JB1156")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1156")), "0")
        JB1159.Text = IIf(IsDBNull(Rd("tb2_JB1159")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1159")), "0")
        JB1161.Text = IIf(IsDBNull(Rd("tb2_JB1161")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1161")), "0")
        JB1162.Text = IIf(IsDBNull(Rd("tb2_JB1162")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1162")), "0")
        JB1163.Text = IIf(IsDBNull(Rd("tb2_JB1163")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1163")), "0")
        JB1165.Text = IIf(IsDBNull(Rd("tb2_JB1165")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1165")), "0")
        JB1166.Text = IIf(IsDBNull(Rd("tb2_JB1166")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1166")), "0")
        ' If any lookup above throws, the boxes before it keep their new values, while gupdchk and
        ' Session("UpdChk") keep their old contents, because those are set only after every box.
        JB1169.Text = IIf(IsDBNull(Rd("tb2_JB1169")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1169")), "0")
        JB1171.Text = IIf(IsDBNull(Rd("tb2_JB1171")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1171")), "0")
        JB1172.Text = IIf(IsDBNull(Rd("tb2_JB1172")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1172")), "0")
        JB1173.Text = IIf(IsDBNull(Rd("tb2_JB1173")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1173")), "0")
        JB1175.Text = IIf(IsDBNull(Rd("tb2_JB1175")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1175")), "0")
        JB1176.Text = IIf(IsDBNull(Rd("tb2_JB1176")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1176")), "0")
        JB1179.Text = IIf(IsDBNull(Rd("tb2_JB1179")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1179")), "0")
        ' After JB1179 the tb2_ run jumps to JB1281, so JB1181 through JB1279 are not read by this
        ' method; JB1281 to JB1289 follow the same six endings as the earlier groups.
        JB1281.Text = IIf(IsDBNull(Rd("tb2_JB1281")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1281")), "0")
        JB1282.Text = IIf(IsDBNull(Rd("tb2_JB1282")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1282")), "0")
        JB1283.Text = IIf(IsDBNull(Rd("tb2_JB1283")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1283")), "0")
        JB1285.Text = IIf(IsDBNull(Rd("tb2_JB1285")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1285")), "0")
        JB1286.Text = IIf(IsDBNull(Rd("tb2_JB1286")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1286")), "0")
        JB1289.Text = IIf(IsDBNull(Rd("tb2_JB1289")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1289")), "0")

        ' "{0:00}" pads to at least two digits, so 5 becomes "05" and 123 stays "123". A null
        ' gives the single digit "0", not "00".
        TCD.Text = IIf(IsDBNull(Rd("tb1_TCD")) = False, String.Format("{0:00}", Rd("tb1_TCD")), "0")

        ' The index matches the table prefix: slot 1 holds the tb1 marker and slot 2 holds the tb2
        ' marker. Slot 0 is set to "" and is not read here. The array needs at least three
        ' elements.
        gupdchk(0) = ""
        ' Unlike the amounts, the version markers are copied without a null check. The row must
        ' carry both tb1_UPDCHK and tb2_UPDCHK.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Both markers come from the same row as the boxes, so they match the values now shown on
        ' the page; taking them from another row would pair the shown amounts with the wrong
        ' markers. With in-process session state, the session keeps a reference to this same
        ' array, so later writes to gupdchk elements are also seen through Session("UpdChk").
        gupdchk(2) = Rd("tb2_UPDCHK")

        ' Later saves use these markers to detect changes made by others since this load. This
        ' must stay after both markers are set, or the session would hold an incomplete array.
        Session("UpdChk") = gupdchk


        ' The method always returns True. Any failure, such as a missing column or a bad
        ' conversion, surfaces as an exception rather than as False.
        Return True
    End Function

End Class
