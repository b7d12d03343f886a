' Sums one year's report rows for one prefecture into fifteen groups of figures and writes them,
' with their subtotals and grand totals, into two summary tables. JB52集C first rebuilds the shared
' key gchkkey, then runs one joined SELECT and reads its rows once. Each row's J0020/J0019 pair
' picks a group, whose slots take J3021, J3031, J3215 and up to seven amounts sorted into four
' buckets by the code in the paired code column. After the loop it derives one subtotal per group
' and nine grand totals, then sends two UPDATE statements in a single call, both keyed by gchkkey.
' Option Strict Off is what lets the reader's Object values be compared with numbers and strings
' and added to Decimal variables without casts.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once the rows have been summed and, if any matched, both updates have been
    ''' handed to db.ExecuteSql. Every failure, whether in the query, a conversion or the update,
    ''' leaves through the Catch as a wrapped exception, so False is never returned. When the query
    ''' yields no rows nothing is written, and whatever JB05001 and JB050012 held for the key is
    ''' left as it was. The year, the prefecture number and gdiv must be set before the call,
    ''' because the query and the key are built from them.
    ''' </summary>
    Public Function JB52集C() As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained; if
        ' ExecuteSql2 or the cast throws, it stays Nothing and nothing is disposed.
        Dim OdrJB52 As OdbcDataReader = Nothing

        ' Holds the one SELECT; the year and prefecture number are pasted into its text as
        ' literals, the year inside quotes and the prefecture as a bare number.
        Dim SQL As String
        ' Collects two UPDATE statements, each ended by a semicolon, which are then sent together
        ' through one ExecuteSql call.
        Dim SQLsub As String

        ' Accumulators come in fifteen groups of ten numbers, each laid out from a base b (1031,
        ' 1041 and so on up to 1171): b holds the subtotal, b+1 the J3021 sum, b+2 the J3031 sum,
        ' b+4 to b+7 the amounts coded 23, 28, 26 and 24, b+8 the J3215 sum, and b+9 is never
        ' added to. No slot number ends in 4. Gen1281 to Gen1290 reuse the same offsets for the
        ' grand totals. All start at 0, so a group that no row matches is written as zeros.
        Dim Gen1031 As Decimal = 0 'JB1031(歳入決算額-歳入計)
        ' Offset b+1 of the first group: it gains J3021 from rows with J0020 1 and J0019 0, and it
        ' later feeds both the subtotal Gen1031 and the grand total Gen1282.
        Dim Gen1032 As Decimal = 0 'JB1032(〃-Ａ市町村税)
        Dim Gen1033 As Decimal = 0 'JB1033(〃-  〃   -  1 市町村民税)
        ' First of the four code buckets of the first group: whichever of the seven code columns
        ' holds 23 sends its paired amount here.
        Dim Gen1035 As Decimal = 0 'JB1035(〃-Ｂｿ   の 他 の 税)
        Dim Gen1036 As Decimal = 0 'JB1036(〃-  　　〃　 　　の地方消費譲与税)
        Dim Gen1037 As Decimal = 0 'JB1037(〃-  　　〃　　　　　　　 自動車取得譲与税)
        Dim Gen1038 As Decimal = 0 'JB1038(〃-  　　〃　　　　　　　　 本予算市町村たばこ税)
        ' Offset b+8: J3215 of rows with J0020 1 and J0019 0 lands here. The subtotal Gen1031
        ' leaves it out, so it reaches only JB1039 and the grand total Gen1289.
        Dim Gen1039 As Decimal = 0 'JB1039(〃-Ｃ分与税･交付税〔28/29以外〕)
        ' No row ever adds to this b+9 slot, so it is still 0 when it enters Gen1031 and Gen1290
        ' and when JB1040 is written. The same holds for Gen1050, Gen1060 and every later slot
        ' ending in 0 up to Gen1180.
        Dim Gen1040 As Decimal = 0 'JB1040(〃-  〃      〔 28/29 分〕)
        ' Base of the second group, rows with J0020 2 and J0019 0. It is set only after the loop,
        ' from 1042, 1043, 1045 to 1048 and 1050.
        Dim Gen1041 As Decimal = 0 'JB1041(〃-Ｄｿの他の交付金)
        Dim Gen1042 As Decimal = 0 'JB1042(〃-Ｅ国庫支出金～都府県支出金)
        Dim Gen1043 As Decimal = 0 'JB1043(〃-Ｅ国庫支出金～都府県支出金)
        Dim Gen1045 As Decimal = 0 'JB1045(〃-Ｅ国庫支出金～              )
        Dim Gen1046 As Decimal = 0 'JB1046(〃-Ｅ国庫支出金～－都府県支出金)
        Dim Gen1047 As Decimal = 0 'JB1047(〃-Ｅ都府県支出金～            )
        Dim Gen1048 As Decimal = 0 'JB1048(〃-Ｅ都府県支出金～    28/29 分)
        Dim Gen1049 As Decimal = 0 'JB1049(〃-Ｇﾗ特別交付税・震災復興特別交付税市町村交付金)
        Dim Gen1050 As Decimal = 0 'JB1050(〃-Ｆﾗ県支出金[ 一般分 ])
        ' Base of the group for J0020 2 and J0019 3, covering slots 1052 to 1060.
        Dim Gen1051 As Decimal = 0 'JB1051(〃-Ｃｿ      の 交 付 金)
        Dim Gen1052 As Decimal = 0 'JB1052(〃-Ｆ都府県支出金～            )
        Dim Gen1053 As Decimal = 0 'JB1053(〃-Ｇ地方債～市町村貸付資金）
        Dim Gen1055 As Decimal = 0 'JB1055(〃-Ｇ地方債～市町村貸付資金      （県資金）        村定額資金）)
        Dim Gen1056 As Decimal = 0 'JB1056(〃-Ｇ地方債～市町村貸付資金              （振興資金）)
        Dim Gen1057 As Decimal = 0 'JB1057(〃-Ｇ地方債～市町村貸付資金              （運転資金）)
        Dim Gen1058 As Decimal = 0 'JB1058(〃-Ｇ地方債～小 河 川 防 災 対 策 事 業)
        Dim Gen1059 As Decimal = 0 'JB1059(〃-Ｇ地方債～一  般  行  政  貸  付  金)
        Dim Gen1060 As Decimal = 0 'JB1060(〃-Ｇ地方債～北海道有明地区土地改良土地基盤整備事業)
        ' Base of the group for J0020 2 and J0019 5, covering slots 1062 to 1070.
        Dim Gen1061 As Decimal = 0 'JB1061(〃-Ｈﾗｿ    の     他)
        Dim Gen1062 As Decimal = 0 'JB1062(〃-  一   時  借   入   金)
        Dim Gen1063 As Decimal = 0 'JB1063(〃-  　　ｿ  　　　　　の   他)
        ' Offset b+4 of the J0020 2 / J0019 5 group: only amounts coded 23 from those rows
        ' accumulate here, and it is never computed from other slots.
        Dim Gen1065 As Decimal = 0 'JB1065(　　　　　 　歳入資金計)
        Dim Gen1066 As Decimal = 0 'JB1066(　　　　　 　　Ｂの内訳－小学校分)
        Dim Gen1067 As Decimal = 0 'JB1067(　　　　　　　  〃　－中･高等学校分)
        Dim Gen1068 As Decimal = 0 'JB1068(　　　　　　　  〃　－特別支援学校分)
        Dim Gen1069 As Decimal = 0 'JB1069(　　　　　 　　Ｃの内訳－幼稚園分)
        Dim Gen1070 As Decimal = 0 'JB1070(　　　　　　　  〃　－定時制高等学校分)
        ' Base of the group for J0020 2 and J0019 8, the last group that J0020 2 reaches.
        Dim Gen1071 As Decimal = 0 'JB1071(〃　ｿ　　の社会産業 教                    育)
        Dim Gen1072 As Decimal = 0 'JB1072(〃　 　の元利償還金　-  30　　　 の割合)
        Dim Gen1073 As Decimal = 0 'JB1073(〃　　　　　　　　　-  31　           の割合)
        Dim Gen1075 As Decimal = 0 'JB1075(〃　　　　　　　　　-  32　           の割合)
        Dim Gen1076 As Decimal = 0 'JB1076(〃　　　　　　　　　-  33　           の割合)
        Dim Gen1077 As Decimal = 0 'JB1077(〃　　　　　　　　　-  34　           の割合)
        Dim Gen1078 As Decimal = 0 'JB1078(〃　　　　　　　　　-  35　           の割合)
        Dim Gen1079 As Decimal = 0 'JB1079(〃　　　　　　　　　-  36　           の割合)
        Dim Gen1080 As Decimal = 0 'JB1080(〃　　　　　　　　　-  37　           の割合)
        ' Base of the first J0020 3 group, J0019 0, covering slots 1082 to 1090.
        Dim Gen1081 As Decimal = 0 'JB1081(〃　ｿ  　の　の    他)
        Dim Gen1082 As Decimal = 0 'JB1082(〃　　　　　　　　　　　県貸付金)
        ' Offset b+2 of the J0020 3 / J0019 0 group: it is the running sum of J3031 for those rows
        ' and is not built from other slots.
        Dim Gen1083 As Decimal = 0 'JB1083(　　　　　貸　付　金　計)
        Dim Gen1085 As Decimal = 0 'JB1085(　　　　　　　　　　・　　　－公共事業)
        Dim Gen1086 As Decimal = 0 'JB1086(　　　　　　　　　　・　　　－災害復旧事業)
        Dim Gen1087 As Decimal = 0 'JB1087(　　　　　　　　　　・　Ｄ　－失業対策事業)
        Dim Gen1088 As Decimal = 0 'JB1088(　　　　　　　　　　・　　　－単独事業)
        Dim Gen1089 As Decimal = 0 'JB1089(　Ｄ職員〔教育委員会に属しないもの〕)
        Dim Gen1090 As Decimal = 0 'JB1090(　Ｄその他の人件費)
        ' Base of the group for J0020 3 and J0019 3, covering slots 1092 to 1100.
        Dim Gen1091 As Decimal = 0 'JB1091(　Ｅ物件費)
        Dim Gen1092 As Decimal = 0 'JB1092(　 Ｆ 維持修繕費－市町村有施設分)
        Dim Gen1093 As Decimal = 0 'JB1093(　 ｿ         　　　の他施設分)
        Dim Gen1095 As Decimal = 0 'JB1095(　 ｿ 扶助費－保護費)
        Dim Gen1096 As Decimal = 0 'JB1096(　 ｿ      －委託料)
        Dim Gen1097 As Decimal = 0 'JB1097(　 ｿ 積増し分)
        Dim Gen1098 As Decimal = 0 'JB1098(　Ｇ補助費等－一部事務組合県分)
        Dim Gen1099 As Decimal = 0 'JB1099(　　　　　－一部事務組合市町分)
        Dim Gen1100 As Decimal = 0 'JB1100(　　　　　－ｿ      　その他の市町分)
        ' Base of the group for J0020 3 and J0019 5. Its slots 1102 to 1110 are the last ones the
        ' first UPDATE writes to JB05001.
        Dim Gen1101 As Decimal = 0 'JB1101(　 ｿ          　区画整理会計繰出金)
        Dim Gen1102 As Decimal = 0 'JB1102(　 Ｈ貸付金－県貸付資金)
        Dim Gen1103 As Decimal = 0 'JB1103(　 Ｈ貸付金－ｿの他村の貸付金)
        Dim Gen1105 As Decimal = 0 'JB1105(　　　　　積　増　金)
        Dim Gen1106 As Decimal = 0 'JB1106(　 Ｉ 　 積 立       金)
        Dim Gen1107 As Decimal = 0 'JB1107(　 Ｊ 繰上償還金　　－Ａ市町村債)
        Dim Gen1108 As Decimal = 0 'JB1108(　 Ｊ 　　　　 　　　－Ｂ県　債)
        Dim Gen1109 As Decimal = 0 'JB1109(　　　　　 Ｋ一時借入金利子)
        Dim Gen1110 As Decimal = 0 'JB1110(　 Ｌ         予 備 費       )
        ' Base of the group for J0020 3 and J0019 8; from this slot on, every figure is written to
        ' JB050012 by the second UPDATE.
        Dim Gen1111 As Decimal = 0 'JB1111(　 Ｌ         予 備 費       )
        ' Offset b+1 of the J0020 3 / J0019 8 group, so it sums J3021 from those rows only.
        Dim Gen1112 As Decimal = 0 'JB1112(　歳 出 決 算 額)
        Dim Gen1113 As Decimal = 0 'JB1113(　歳 入 ・ 歳 出)
        Dim Gen1115 As Decimal = 0 'JB1115(([譲渡下水道資産]財産譲渡割合))
        Dim Gen1116 As Decimal = 0 'JB1116([譲渡下水道資産]決算額の内訳=市債)
        Dim Gen1117 As Decimal = 0 'JB1117([譲渡下水道資産]決算額の内訳=財源調整債)
        Dim Gen1118 As Decimal = 0 'JB1118(([譲渡下水道資産]その他))
        Dim Gen1119 As Decimal = 0 'JB1119(([譲渡下水道資産]一般財源+他会計繰入金))
        ' Offset b+9 of the J0020 3 / J0019 8 group, so JB1120 receives 0 from this method.
        Dim Gen1120 As Decimal = 0 'JB1120(歳入決算額-歳入計 【含譲渡下水道資産】)
        ' Base of the group for J0020 3 and J0019 10, covering slots 1122 to 1130.
        Dim Gen1121 As Decimal = 0 'JB1121(　 　　　　　-Ａ市町村税)
        Dim Gen1122 As Decimal = 0 'JB1122(　 ｿ        -  1 市町村民税)
        Dim Gen1123 As Decimal = 0 'JB1123(　 ｿ        -Ｂ    ｿ   の 他 の 税)
        Dim Gen1125 As Decimal = 0 'JB1125(　 ｿ        -  　　〃　 　　の地方消費譲与税)
        Dim Gen1126 As Decimal = 0 'JB1126(　 ｿ        -  　　〃　　　　　　　 自動車取得譲与税)
        Dim Gen1127 As Decimal = 0 'JB1127(　 ｿ        -  　　〃　　　　　　　　 本予算市町村たばこ税)
        Dim Gen1128 As Decimal = 0 'JB1128(　 ｿ        -Ｃ分与税･交付税〔28/29以外〕)
        Dim Gen1129 As Decimal = 0 'JB1129(　 ｿ        -  〃       〔28/29　分〕)
        Dim Gen1130 As Decimal = 0 'JB1130(　 ｿ        -Ｄ     ｿの他の交付金)
        ' Base of the group for J0020 3 and J0019 13, covering slots 1132 to 1140.
        Dim Gen1131 As Decimal = 0 'JB1131(　 ｿ        -Ｅ国庫支出金～都府県支出金)
        Dim Gen1132 As Decimal = 0 'JB1132(　 ｿ        -Ｅ国庫支出金～都府県支出金)
        Dim Gen1133 As Decimal = 0 'JB1133(　 ｿ        -Ｅ国庫支出金～              )
        Dim Gen1135 As Decimal = 0 'JB1135(　 ｿ        -Ｅ国庫支出金～-都府県支出金)
        Dim Gen1136 As Decimal = 0 'JB1136(　 ｿ        -Ｅ都府県支出金～            )
        Dim Gen1137 As Decimal = 0 'JB1137(　 ｿ        -Ｅ都府県支出金～    28/29 分)
        Dim Gen1138 As Decimal = 0 'JB1138(　 ｿ        -Ｇﾗ特別交付税・震災復興特別交付税市町村交付金)
        Dim Gen1139 As Decimal = 0 'JB1139(　 ｿ        -Ｆﾗ県支出金[ 一般分 ])
        Dim Gen1140 As Decimal = 0 'JB1140(　 ｿ        -Ｃ    ｿ      の交付金)
        ' Base of the group for J0020 3 and J0019 15, covering slots 1142 to 1150.
        Dim Gen1141 As Decimal = 0 'JB1141(　 ｿ        -Ｆ都府県支出金～            )
        Dim Gen1142 As Decimal = 0 'JB1142(　 ｿ        -Ｇﾗ地 方 債～市町村貸付資金）
        Dim Gen1143 As Decimal = 0 'JB1143(　 ｿ        -Ｇﾗ地 方 債～市町村貸付資金      （県資金）        村定額資金）)
        Dim Gen1145 As Decimal = 0 'JB1145(　 ｿ        -Ｇﾗ地 方 債～市町村貸付資金              （振興資金）)
        Dim Gen1146 As Decimal = 0 'JB1146(　 ｿ        -Ｇﾗ地 方 債～市町村貸付資金              （運転資金）)
        Dim Gen1147 As Decimal = 0 'JB1147(　 ｿ        -Ｇﾗ地 方 債～小 河 川 防 災 対 策 事 業)
        Dim Gen1148 As Decimal = 0 'JB1148(　 ｿ        -Ｇﾗ地 方 債～一  般  行  政  貸  付  金)
        Dim Gen1149 As Decimal = 0 'JB1149(　 ｿ        -Ｇﾗ地 方 債～北海道有明地区土地改良土地基盤整備事業)
        Dim Gen1150 As Decimal = 0 'JB1150(　 ｿ        -Ｈﾗｿ    の     他)
        ' Base of the group for J0020 3 and J0019 18, covering slots 1152 to 1160.
        Dim Gen1151 As Decimal = 0 'JB1151(　 ｿ        -  一   時  借   入   金)
        Dim Gen1152 As Decimal = 0 'JB1152(　 ｿ        -  　　ｿ  　　　　　の   他)
        ' Offset b+2 of the J0020 3 / J0019 18 group: a plain J3031 sum for those rows, not a
        ' total of other slots.
        Dim Gen1153 As Decimal = 0 'JB1153(　 ｿ      明 歳入資金計【含譲渡下水道資産】)
        Dim Gen1155 As Decimal = 0 'JB1155(　 ｿ        -Ｂの内訳－小学校分)
        Dim Gen1156 As Decimal = 0 'JB1156(　 ｿ        -Ｂの内訳－中･高等学校分)
        Dim Gen1157 As Decimal = 0 'JB1157(　 ｿ        -Ｂの内訳－特別支援学校分)
        Dim Gen1158 As Decimal = 0 'JB1158(　 ｿ        -Ｃの内訳－幼稚園分)
        Dim Gen1159 As Decimal = 0 'JB1159(　 ｿ        -Ｃの内訳－定時制高等学校分)
        Dim Gen1160 As Decimal = 0 'JB1160(　 ｿ      明ｿ     の社会産業 教                    育)
        ' Base of the group for J0020 3 and J0019 20, covering slots 1162 to 1170.
        Dim Gen1161 As Decimal = 0 'JB1161(　 ｿ      明ｿの元利償還金-  30　          の割合)
        Dim Gen1162 As Decimal = 0 'JB1162(　 ｿ      明 　　　　　　-  31　          の割合)
        Dim Gen1163 As Decimal = 0 'JB1163(　 ｿ      明 　　　　　　-  32　          の割合)
        Dim Gen1165 As Decimal = 0 'JB1165(　 ｿ      明 　　　　　　-  33　          の割合)
        Dim Gen1166 As Decimal = 0 'JB1166(　 ｿ      明 　　　　　　-  34　          の割合)
        Dim Gen1167 As Decimal = 0 'JB1167(　 ｿ      明 　　　　　　-  35　          の割合)
        Dim Gen1168 As Decimal = 0 'JB1168(　 ｿ      明 　　　　　　-  36　          の割合)
        Dim Gen1169 As Decimal = 0 'JB1169(　 ｿ      明 　　　　　　-  37　          の割合)
        Dim Gen1170 As Decimal = 0 'JB1170(　 ｿ      明ｿ  　の　の    他)
        ' Base of the last group, J0020 3 and J0019 23, covering slots 1172 to 1180.
        Dim Gen1171 As Decimal = 0 'JB1171(　 ｿ      明      　　　　件県貸付金)
        ' Offset b+1 of the last group: J3021 summed from J0020 3 / J0019 23 rows, not a computed
        ' total.
        Dim Gen1172 As Decimal = 0 'JB1172(　 ｿ      明 貸　付　金　計)
        Dim Gen1173 As Decimal = 0 'JB1173(　 ｿ      明        　　　－公共事業)
        Dim Gen1175 As Decimal = 0 'JB1175(　 ｿ      明        　　　－災害復旧事業)
        Dim Gen1176 As Decimal = 0 'JB1176(　 ｿ      明        　　　－失業対策事業)
        Dim Gen1177 As Decimal = 0 'JB1177(　 ｿ      明        　　　－単独事業)
        Dim Gen1178 As Decimal = 0 'JB1178(　 ｿ      明Ｄ職員〔教育委員会に属しないもの〕)
        Dim Gen1179 As Decimal = 0 'JB1179(　 ｿ      明Ｄその他の人件費)
        Dim Gen1180 As Decimal = 0 'JB1180(　 ｿ      明Ｅ物件費)
        ' Grand totals start here, and the numbers 1181 to 1280 are not used. Gen1281 adds the
        ' fifteen subtotals, and Gen1282 to Gen1290 each add one offset across all groups. Gen1282
        ' follows offset b+1, Gen1285 follows b+4 and Gen1289 follows b+8.
        Dim Gen1281 As Decimal = 0 'JB1281(　 ｿ      明Ｆ維 持 修 繕 費－市町村有施設分)
        Dim Gen1282 As Decimal = 0 'JB1282(　 ｿ      明 ｿ        　　　の他施設分)
        Dim Gen1283 As Decimal = 0 'JB1283(　 ｿ      明 扶  助  費－保護費)
        Dim Gen1285 As Decimal = 0 'JB1285(　 ｿ      明 　 ｿ   　    －委託料)
        Dim Gen1286 As Decimal = 0 'JB1286(　 ｿ      明        　　　積増し分)
        Dim Gen1287 As Decimal = 0 'JB1287(　 ｿ      明Ｇ補助費等－一部事務組合県分)
        Dim Gen1288 As Decimal = 0 'JB1288(　 ｿ      明        　　　－一部事務組合市町分)
        Dim Gen1289 As Decimal = 0 'JB1289(　 ｿ      明        　　　－ｿ      　その他の市町分)
        ' Adds the fifteen b+9 slots, so it is 0 whenever this method writes it.
        Dim Gen1290 As Decimal = 0 'JB1290(　 ｿ      明 　　　　積　増　金)

        ' Builds the 17-character key used by both UPDATEs: four year digits from gﾈﾝﾄﾞ, six
        ' zeros, the prefecture number padded to two digits, three zeros, and gdiv padded to two
        ' digits. For prefecture 7 and gdiv 0 the year is followed by 0000000700000. The d2 format
        ' only pads, so a value of 100 or more gives three digits and a longer key. gchkkey is not
        ' a local variable, so it keeps this value after the call.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "000" & gdiv.ToString("d2")

        '****************************************************************************************************
        'JB52[Ｅ]-from
        '****************************************************************************************************

        SQL = "Select"
        ' tb1.* supplies every column read in the loop: J3021, J3031, J300401 to J300407, J304101
        ' to J304107 and J3215. The reader looks these up by name, so renaming a column breaks the
        ' matching line.
        SQL += " tb1.*"
        SQL += ",tb2.J0019"
        SQL += ",tb2.J0020"
        ' JISY07032 (tb1) holds the amounts and codes; JISY07031 (tb2) contributes only J0019 and
        ' J0020, which decide the group.
        SQL += " From JISY07032 As tb1"
        SQL += " Inner Join JISY07031 As tb2"
        ' Matches on all four key columns, so each tb1 row pairs with the tb2 row for the same
        ' year, prefecture, HCD and DIV. Two tb2 rows sharing that key would return the tb1 row
        ' twice and add its amounts twice.
        SQL += " On tb1.NENDO = tb2.NENDO And tb1.TCD = tb2.TCD And tb1.HCD = tb2.HCD And tb1.DIV = tb2.DIV"
        SQL += " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        SQL += "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' BETWEEN includes both ends, so HCD 300 and HCD 887 are summed, while 299 and 888 are
        ' not.
        SQL += "   And tb1.HCD Between 300 And 887"
        ' Only DIV 0 rows are read whatever gdiv holds; gdiv affects only the key that the totals
        ' are written under.
        SQL += "   And tb1.DIV = 00"
        ' A scalar subquery keeps only HCDs whose 報告マスタ entry has J_ADD equal to 1. An HCD with no
        ' entry makes the comparison NULL, so its rows are dropped as well.
        SQL += "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
        ' The order does not change any result, because rows are only added into Decimal sums; it
        ' fixes only the sequence in which they are read.
        SQL += " Order By tb1.HCD"
        SQL += ";"

        ' One Try covers the query, the loop and the updates, so the first failure stops every
        ' later step, including the write.
        Try

            ' CType turns the Object from ExecuteSql2 into an OdbcDataReader; any other type
            ' raises an InvalidCastException, which the Catch wraps.
            OdrJB52 = CType(db.ExecuteSql2(SQL), OdbcDataReader)
            ' With no rows, the aggregation and both updates are skipped, yet the method still
            ' reaches the True assignment below.
            If OdrJB52.HasRows Then

                ' Read returns False after the last row, which ends the loop. Every row is tested
                ' against all fifteen If blocks, but since their J0020/J0019 pairs all differ, at
                ' most one block fires per row.
                Do Until OdrJB52.Read = False

                    ' Group J0020 1 / J0019 0, base 1031. Both tests use And rather than AndAlso,
                    ' so J0019 is read and compared even when J0020 already differs. Example row:
                    ' J3021 1,000, J3031 300, J300401 23 with J304101 40, J300402 99 with J304102
                    ' 7, J3215 5. It gives Gen1032 +1,000, Gen1033 +300, Gen1035 +40 and Gen1039
                    ' +5, and the 7 matches no code and is dropped.
                    If OdrJB52("J0020") = 1 And OdrJB52("J0019") = 0 Then
                        Gen1032 += OdrJB52("J3021") 'JB1032(〃-Ａ市町村税)-1
                        Gen1033 += OdrJB52("J3031") 'JB1033(〃-  〃   -  1 市町村民税)
                        ' Pair 1 of 7: the code in J300401 decides where J304101 goes, with 23 to
                        ' Gen1035, 28 to Gen1036, 26 to Gen1037 and 24 to Gen1038. The reader
                        ' value is compared with these string literals at run time. There is no
                        ' Case Else, so an amount with any other code is not counted anywhere.
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1035 += OdrJB52("J304101") 'JB1035(〃-Ｂｿ   の 他 の 税)
                            Case "28"
                                Gen1036 += OdrJB52("J304101") 'JB1036(〃-  　　〃　 　　の地方消費譲与税)
                            Case "26"
                                Gen1037 += OdrJB52("J304101") 'JB1037(〃-  　　〃　　　　　　　 自動車取得譲与税)
                            Case "24"
                                Gen1038 += OdrJB52("J304101") 'JB1038(〃-  　　〃　　　　　　　　 本予算市町村たばこ税)
                        End Select
                        ' Pairs 2 to 7 repeat the same mapping with their own columns, so a code
                        ' repeated in several pairs adds up. For example, 28 with 60 in pair 2 and
                        ' 28 with 15 in pair 5 put 75 into Gen1036 for one row.
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1035 += OdrJB52("J304102")
                            Case "28"
                                Gen1036 += OdrJB52("J304102")
                            Case "26"
                                Gen1037 += OdrJB52("J304102")
                            Case "24"
                                Gen1038 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1035 += OdrJB52("J304103")
                            Case "28"
                                Gen1036 += OdrJB52("J304103")
                            Case "26"
                                Gen1037 += OdrJB52("J304103")
                            Case "24"
                                Gen1038 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1035 += OdrJB52("J304104")
                            Case "28"
                                Gen1036 += OdrJB52("J304104")
                            Case "26"
                                Gen1037 += OdrJB52("J304104")
                            Case "24"
                                Gen1038 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1035 += OdrJB52("J304105")
                            Case "28"
                                Gen1036 += OdrJB52("J304105")
                            Case "26"
                                Gen1037 += OdrJB52("J304105")
                            Case "24"
                                Gen1038 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1035 += OdrJB52("J304106")
                            Case "28"
                                Gen1036 += OdrJB52("J304106")
                            Case "26"
                                Gen1037 += OdrJB52("J304106")
                            Case "24"
                                Gen1038 += OdrJB52("J304106")
                        End Select
                        ' Pair 7 is the last code column, so a row can place at most seven amounts
                        ' into the buckets.
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1035 += OdrJB52("J304107")
                            Case "28"
                                Gen1036 += OdrJB52("J304107")
                            Case "26"
                                Gen1037 += OdrJB52("J304107")
                            Case "24"
                                Gen1038 += OdrJB52("J304107")
                        End Select
                        ' J3215 is added whole, with no code check, into offset b+8 of this group.
                        Gen1039 += OdrJB52("J3215")
                    End If

                    ' Group J0020 2 / J0019 0, base 1041, with the same shape as the block above.
                    ' The blocks are separate Ifs, not ElseIf, so a new block that reused an
                    ' existing pair would count the same row into two groups.
                    If OdrJB52("J0020") = 2 And OdrJB52("J0019") = 0 Then
                        Gen1042 += OdrJB52("J3021") 'JB1042(〃-Ｅ国庫支出金～都府県支出金)
                        Gen1043 += OdrJB52("J3031") 'JB1043(〃-Ｅ国庫支出金～都府県支出金)
                        ' Bucket offsets follow the code order 23, 28, 26, 24, not numeric order:
                        ' code 26 goes to b+6 (Gen1047) and code 24 to b+7 (Gen1048).
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1045 += OdrJB52("J304101") 'JB1045(〃-Ｅ国庫支出金～              )
                            Case "28"
                                Gen1046 += OdrJB52("J304101") 'JB1046(〃-Ｅ国庫支出金～－都府県支出金)
                            Case "26"
                                Gen1047 += OdrJB52("J304101") 'JB1047(〃-Ｅ都府県支出金～            )
                            Case "24"
                                Gen1048 += OdrJB52("J304101") 'JB1048(〃-Ｅ都府県支出金～    28/29 分)
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1045 += OdrJB52("J304102")
                            Case "28"
                                Gen1046 += OdrJB52("J304102")
                            Case "26"
                                Gen1047 += OdrJB52("J304102")
                            Case "24"
                                Gen1048 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1045 += OdrJB52("J304103")
                            Case "28"
                                Gen1046 += OdrJB52("J304103")
                            Case "26"
                                Gen1047 += OdrJB52("J304103")
                            Case "24"
                                Gen1048 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1045 += OdrJB52("J304104")
                            Case "28"
                                Gen1046 += OdrJB52("J304104")
                            Case "26"
                                Gen1047 += OdrJB52("J304104")
                            Case "24"
                                Gen1048 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1045 += OdrJB52("J304105")
                            Case "28"
                                Gen1046 += OdrJB52("J304105")
                            Case "26"
                                Gen1047 += OdrJB52("J304105")
                            Case "24"
                                Gen1048 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1045 += OdrJB52("J304106")
                            Case "28"
                                Gen1046 += OdrJB52("J304106")
                            Case "26"
                                Gen1047 += OdrJB52("J304106")
                            Case "24"
                                Gen1048 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1045 += OdrJB52("J304107")
                            Case "28"
                                Gen1046 += OdrJB52("J304107")
                            Case "26"
                                Gen1047 += OdrJB52("J304107")
                            Case "24"
                                Gen1048 += OdrJB52("J304107")
                        End Select
                        ' The subtotal Gen1041 excludes this slot. A J0020 2 / J0019 0 row with
                        ' J3215 300 therefore raises Gen1289 by 300 but leaves Gen1041 and Gen1281
                        ' unchanged.
                        Gen1049 += OdrJB52("J3215") 'JB1049(〃-Ｇﾗ特別交付税・震災復興特別交付税市町村交付金)
                    End If

                    ' Group J0020 2 / J0019 3, base 1051. Under J0020 2 only J0019 values 0, 3, 5
                    ' and 8 have blocks, so a row with J0019 1, 2, 4 or any other value passes
                    ' every test and adds nothing.
                    If OdrJB52("J0020") = 2 And OdrJB52("J0019") = 3 Then
                        Gen1052 += OdrJB52("J3021") 'JB1052(〃-Ｆ都府県支出金～            )
                        Gen1053 += OdrJB52("J3031") 'JB1053(〃-Ｇ地方債～市町村貸付資金）
                        ' Example for this group: J300401 24 with J304101 120 adds 120 to Gen1058,
                        ' its offset b+7.
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1055 += OdrJB52("J304101") 'JB1055(〃-Ｇ地方債～市町村貸付資金      （県資金）        村定額資金）)
                            Case "28"
                                Gen1056 += OdrJB52("J304101") 'JB1056(〃-Ｇ地方債～市町村貸付資金              （振興資金）)
                            Case "26"
                                Gen1057 += OdrJB52("J304101") 'JB1057(〃-Ｇ地方債～市町村貸付資金              （運転資金）)
                            Case "24"
                                Gen1058 += OdrJB52("J304101") 'JB1058(〃-Ｇ地方債～小 河 川 防 災 対 策 事 業)
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1055 += OdrJB52("J304102")
                            Case "28"
                                Gen1056 += OdrJB52("J304102")
                            Case "26"
                                Gen1057 += OdrJB52("J304102")
                            Case "24"
                                Gen1058 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1055 += OdrJB52("J304103")
                            Case "28"
                                Gen1056 += OdrJB52("J304103")
                            Case "26"
                                Gen1057 += OdrJB52("J304103")
                            Case "24"
                                Gen1058 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1055 += OdrJB52("J304104")
                            Case "28"
                                Gen1056 += OdrJB52("J304104")
                            Case "26"
                                Gen1057 += OdrJB52("J304104")
                            Case "24"
                                Gen1058 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1055 += OdrJB52("J304105")
                            Case "28"
                                Gen1056 += OdrJB52("J304105")
                            Case "26"
                                Gen1057 += OdrJB52("J304105")
                            Case "24"
                                Gen1058 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1055 += OdrJB52("J304106")
                            Case "28"
                                Gen1056 += OdrJB52("J304106")
                            Case "26"
                                Gen1057 += OdrJB52("J304106")
                            Case "24"
                                Gen1058 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1055 += OdrJB52("J304107")
                            Case "28"
                                Gen1056 += OdrJB52("J304107")
                            Case "26"
                                Gen1057 += OdrJB52("J304107")
                            Case "24"
                                Gen1058 += OdrJB52("J304107")
                        End Select
                        Gen1059 += OdrJB52("J3215") 'JB1059(〃-Ｇ地方債～一  般  行  政  貸  付  金)
                    End If

                    ' Group J0020 2 / J0019 5, base 1061. Its four code buckets are Gen1065 to
                    ' Gen1068 and its J3215 slot is Gen1069.
                    If OdrJB52("J0020") = 2 And OdrJB52("J0019") = 5 Then
                        Gen1062 += OdrJB52("J3021") 'JB1062(〃-  一   時  借   入   金)
                        Gen1063 += OdrJB52("J3031") 'JB1063(〃-  　　ｿ  　　　　　の   他)
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1065 += OdrJB52("J304101") 'JB1065(　　　　　 　歳入資金計)
                            Case "28"
                                Gen1066 += OdrJB52("J304101") 'JB1066(　　　　　 　　Ｂの内訳－小学校分)
                            Case "26"
                                Gen1067 += OdrJB52("J304101") 'JB1067(　　　　　　　  〃　－中･高等学校分)
                            Case "24"
                                Gen1068 += OdrJB52("J304101") 'JB1068(　　　　　　　  〃　－特別支援学校分)
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1065 += OdrJB52("J304102")
                            Case "28"
                                Gen1066 += OdrJB52("J304102")
                            Case "26"
                                Gen1067 += OdrJB52("J304102")
                            Case "24"
                                Gen1068 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1065 += OdrJB52("J304103")
                            Case "28"
                                Gen1066 += OdrJB52("J304103")
                            Case "26"
                                Gen1067 += OdrJB52("J304103")
                            Case "24"
                                Gen1068 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1065 += OdrJB52("J304104")
                            Case "28"
                                Gen1066 += OdrJB52("J304104")
                            Case "26"
                                Gen1067 += OdrJB52("J304104")
                            Case "24"
                                Gen1068 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1065 += OdrJB52("J304105")
                            Case "28"
                                Gen1066 += OdrJB52("J304105")
                            Case "26"
                                Gen1067 += OdrJB52("J304105")
                            Case "24"
                                Gen1068 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1065 += OdrJB52("J304106")
                            Case "28"
                                Gen1066 += OdrJB52("J304106")
                            Case "26"
                                Gen1067 += OdrJB52("J304106")
                            Case "24"
                                Gen1068 += OdrJB52("J304106")
                        End Select
                        ' Example: J300407 23 with J304107 9 adds 9 to Gen1065, the same bucket
                        ' that pair 1 feeds for code 23.
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1065 += OdrJB52("J304107")
                            Case "28"
                                Gen1066 += OdrJB52("J304107")
                            Case "26"
                                Gen1067 += OdrJB52("J304107")
                            Case "24"
                                Gen1068 += OdrJB52("J304107")
                        End Select
                        Gen1069 += OdrJB52("J3215") 'JB1069(　　　　　 　　Ｃの内訳－幼稚園分)
                    End If

                    ' Group J0020 2 / J0019 8, base 1071; these lines carry no labels but follow
                    ' the same offsets as every other group.
                    If OdrJB52("J0020") = 2 And OdrJB52("J0019") = 8 Then
                        Gen1072 += OdrJB52("J3021")
                        Gen1073 += OdrJB52("J3031")
                        ' The code and amount columns come from tb1 while the group test used
                        ' tb2's J0019 and J0020, so which group a tb1 row lands in depends
                        ' entirely on its joined JISY07031 row.
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1075 += OdrJB52("J304101")
                            Case "28"
                                Gen1076 += OdrJB52("J304101")
                            Case "26"
                                Gen1077 += OdrJB52("J304101")
                            Case "24"
                                Gen1078 += OdrJB52("J304101")
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1075 += OdrJB52("J304102")
                            Case "28"
                                Gen1076 += OdrJB52("J304102")
                            Case "26"
                                Gen1077 += OdrJB52("J304102")
                            Case "24"
                                Gen1078 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1075 += OdrJB52("J304103")
                            Case "28"
                                Gen1076 += OdrJB52("J304103")
                            Case "26"
                                Gen1077 += OdrJB52("J304103")
                            Case "24"
                                Gen1078 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1075 += OdrJB52("J304104")
                            Case "28"
                                Gen1076 += OdrJB52("J304104")
                            Case "26"
                                Gen1077 += OdrJB52("J304104")
                            Case "24"
                                Gen1078 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1075 += OdrJB52("J304105")
                            Case "28"
                                Gen1076 += OdrJB52("J304105")
                            Case "26"
                                Gen1077 += OdrJB52("J304105")
                            Case "24"
                                Gen1078 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1075 += OdrJB52("J304106")
                            Case "28"
                                Gen1076 += OdrJB52("J304106")
                            Case "26"
                                Gen1077 += OdrJB52("J304106")
                            Case "24"
                                Gen1078 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1075 += OdrJB52("J304107")
                            Case "28"
                                Gen1076 += OdrJB52("J304107")
                            Case "26"
                                Gen1077 += OdrJB52("J304107")
                            Case "24"
                                Gen1078 += OdrJB52("J304107")
                        End Select
                        Gen1079 += OdrJB52("J3215")
                    End If

                    ' Group J0020 3 / J0019 0, base 1081. J0020 3 has ten groups, for J0019 0, 3,
                    ' 5, 8, 10, 13, 15, 18, 20 and 23; a J0020 3 row with any other J0019 is
                    ' ignored.
                    If OdrJB52("J0020") = 3 And OdrJB52("J0019") = 0 Then
                        ' Gen1082 is offset b+1 of this group: a plain J3021 sum for J0020 3 /
                        ' J0019 0 rows.
                        Gen1082 += OdrJB52("J3021")
                        Gen1083 += OdrJB52("J3031")
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1085 += OdrJB52("J304101")
                            Case "28"
                                Gen1086 += OdrJB52("J304101")
                            Case "26"
                                Gen1087 += OdrJB52("J304101")
                            Case "24"
                                Gen1088 += OdrJB52("J304101")
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1085 += OdrJB52("J304102")
                            Case "28"
                                Gen1086 += OdrJB52("J304102")
                            Case "26"
                                Gen1087 += OdrJB52("J304102")
                            Case "24"
                                Gen1088 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1085 += OdrJB52("J304103")
                            Case "28"
                                Gen1086 += OdrJB52("J304103")
                            Case "26"
                                Gen1087 += OdrJB52("J304103")
                            Case "24"
                                Gen1088 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1085 += OdrJB52("J304104")
                            Case "28"
                                Gen1086 += OdrJB52("J304104")
                            Case "26"
                                Gen1087 += OdrJB52("J304104")
                            Case "24"
                                Gen1088 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1085 += OdrJB52("J304105")
                            Case "28"
                                Gen1086 += OdrJB52("J304105")
                            Case "26"
                                Gen1087 += OdrJB52("J304105")
                            Case "24"
                                Gen1088 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1085 += OdrJB52("J304106")
                            Case "28"
                                Gen1086 += OdrJB52("J304106")
                            Case "26"
                                Gen1087 += OdrJB52("J304106")
                            Case "24"
                                Gen1088 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1085 += OdrJB52("J304107")
                            Case "28"
                                Gen1086 += OdrJB52("J304107")
                            Case "26"
                                Gen1087 += OdrJB52("J304107")
                            Case "24"
                                Gen1088 += OdrJB52("J304107")
                        End Select
                        Gen1089 += OdrJB52("J3215")
                    End If

                    ' Group J0020 3 / J0019 3, base 1091. Its code buckets are Gen1095 to Gen1098
                    ' and its J3215 sum is Gen1099.
                    If OdrJB52("J0020") = 3 And OdrJB52("J0019") = 3 Then
                        Gen1092 += OdrJB52("J3021")
                        Gen1093 += OdrJB52("J3031")
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1095 += OdrJB52("J304101")
                            Case "28"
                                Gen1096 += OdrJB52("J304101")
                            Case "26"
                                Gen1097 += OdrJB52("J304101")
                            Case "24"
                                Gen1098 += OdrJB52("J304101")
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1095 += OdrJB52("J304102")
                            Case "28"
                                Gen1096 += OdrJB52("J304102")
                            Case "26"
                                Gen1097 += OdrJB52("J304102")
                            Case "24"
                                Gen1098 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1095 += OdrJB52("J304103")
                            Case "28"
                                Gen1096 += OdrJB52("J304103")
                            Case "26"
                                Gen1097 += OdrJB52("J304103")
                            Case "24"
                                Gen1098 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1095 += OdrJB52("J304104")
                            Case "28"
                                Gen1096 += OdrJB52("J304104")
                            Case "26"
                                Gen1097 += OdrJB52("J304104")
                            Case "24"
                                Gen1098 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1095 += OdrJB52("J304105")
                            Case "28"
                                Gen1096 += OdrJB52("J304105")
                            Case "26"
                                Gen1097 += OdrJB52("J304105")
                            Case "24"
                                Gen1098 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1095 += OdrJB52("J304106")
                            Case "28"
                                Gen1096 += OdrJB52("J304106")
                            Case "26"
                                Gen1097 += OdrJB52("J304106")
                            Case "24"
                                Gen1098 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1095 += OdrJB52("J304107")
                            Case "28"
                                Gen1096 += OdrJB52("J304107")
                            Case "26"
                                Gen1097 += OdrJB52("J304107")
                            Case "24"
                                Gen1098 += OdrJB52("J304107")
                        End Select
                        Gen1099 += OdrJB52("J3215")
                    End If

                    ' Group J0020 3 / J0019 5, base 1101, the last group whose figures go to
                    ' JB05001.
                    If OdrJB52("J0020") = 3 And OdrJB52("J0019") = 5 Then
                        Gen1102 += OdrJB52("J3021")
                        Gen1103 += OdrJB52("J3031")
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1105 += OdrJB52("J304101")
                            Case "28"
                                Gen1106 += OdrJB52("J304101")
                            Case "26"
                                Gen1107 += OdrJB52("J304101")
                            Case "24"
                                Gen1108 += OdrJB52("J304101")
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1105 += OdrJB52("J304102")
                            Case "28"
                                Gen1106 += OdrJB52("J304102")
                            Case "26"
                                Gen1107 += OdrJB52("J304102")
                            Case "24"
                                Gen1108 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1105 += OdrJB52("J304103")
                            Case "28"
                                Gen1106 += OdrJB52("J304103")
                            Case "26"
                                Gen1107 += OdrJB52("J304103")
                            Case "24"
                                Gen1108 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1105 += OdrJB52("J304104")
                            Case "28"
                                Gen1106 += OdrJB52("J304104")
                            Case "26"
                                Gen1107 += OdrJB52("J304104")
                            Case "24"
                                Gen1108 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1105 += OdrJB52("J304105")
                            Case "28"
                                Gen1106 += OdrJB52("J304105")
                            Case "26"
                                Gen1107 += OdrJB52("J304105")
                            Case "24"
                                Gen1108 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1105 += OdrJB52("J304106")
                            Case "28"
                                Gen1106 += OdrJB52("J304106")
                            Case "26"
                                Gen1107 += OdrJB52("J304106")
                            Case "24"
                                Gen1108 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1105 += OdrJB52("J304107")
                            Case "28"
                                Gen1106 += OdrJB52("J304107")
                            Case "26"
                                Gen1107 += OdrJB52("J304107")
                            Case "24"
                                Gen1108 += OdrJB52("J304107")
                        End Select
                        ' Gen1109 is offset b+8 of this group, so it reaches JB1109 and Gen1289
                        ' only.
                        Gen1109 += OdrJB52("J3215")
                    End If

                    ' Group J0020 3 / J0019 8, base 1111. From this group on, every figure is
                    ' written to JB050012 by the second UPDATE.
                    If OdrJB52("J0020") = 3 And OdrJB52("J0019") = 8 Then
                        ' Gen1112 is offset b+1, the J3021 sum for J0020 3 / J0019 8 rows alone.
                        Gen1112 += OdrJB52("J3021")
                        Gen1113 += OdrJB52("J3031")
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1115 += OdrJB52("J304101")
                            Case "28"
                                Gen1116 += OdrJB52("J304101")
                            Case "26"
                                Gen1117 += OdrJB52("J304101")
                            Case "24"
                                Gen1118 += OdrJB52("J304101")
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1115 += OdrJB52("J304102")
                            Case "28"
                                Gen1116 += OdrJB52("J304102")
                            Case "26"
                                Gen1117 += OdrJB52("J304102")
                            Case "24"
                                Gen1118 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1115 += OdrJB52("J304103")
                            Case "28"
                                Gen1116 += OdrJB52("J304103")
                            Case "26"
                                Gen1117 += OdrJB52("J304103")
                            Case "24"
                                Gen1118 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1115 += OdrJB52("J304104")
                            Case "28"
                                Gen1116 += OdrJB52("J304104")
                            Case "26"
                                Gen1117 += OdrJB52("J304104")
                            Case "24"
                                Gen1118 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1115 += OdrJB52("J304105")
                            Case "28"
                                Gen1116 += OdrJB52("J304105")
                            Case "26"
                                Gen1117 += OdrJB52("J304105")
                            Case "24"
                                Gen1118 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1115 += OdrJB52("J304106")
                            Case "28"
                                Gen1116 += OdrJB52("J304106")
                            Case "26"
                                Gen1117 += OdrJB52("J304106")
                            Case "24"
                                Gen1118 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1115 += OdrJB52("J304107")
                            Case "28"
                                Gen1116 += OdrJB52("J304107")
                            Case "26"
                                Gen1117 += OdrJB52("J304107")
                            Case "24"
                                Gen1118 += OdrJB52("J304107")
                        End Select
                        Gen1119 += OdrJB52("J3215")
                    End If

                    ' Group J0020 3 / J0019 10, base 1121. J0019 9 and 11 have no block, so such
                    ' rows add nothing.
                    If OdrJB52("J0020") = 3 And OdrJB52("J0019") = 10 Then
                        Gen1122 += OdrJB52("J3021")
                        Gen1123 += OdrJB52("J3031")
                        ' Example: code 23 in pair 1 with 10 and code 26 in pair 6 with 4 give
                        ' Gen1125 +10 and Gen1127 +4 for one row.
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1125 += OdrJB52("J304101")
                            Case "28"
                                Gen1126 += OdrJB52("J304101")
                            Case "26"
                                Gen1127 += OdrJB52("J304101")
                            Case "24"
                                Gen1128 += OdrJB52("J304101")
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1125 += OdrJB52("J304102")
                            Case "28"
                                Gen1126 += OdrJB52("J304102")
                            Case "26"
                                Gen1127 += OdrJB52("J304102")
                            Case "24"
                                Gen1128 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1125 += OdrJB52("J304103")
                            Case "28"
                                Gen1126 += OdrJB52("J304103")
                            Case "26"
                                Gen1127 += OdrJB52("J304103")
                            Case "24"
                                Gen1128 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1125 += OdrJB52("J304104")
                            Case "28"
                                Gen1126 += OdrJB52("J304104")
                            Case "26"
                                Gen1127 += OdrJB52("J304104")
                            Case "24"
                                Gen1128 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1125 += OdrJB52("J304105")
                            Case "28"
                                Gen1126 += OdrJB52("J304105")
                            Case "26"
                                Gen1127 += OdrJB52("J304105")
                            Case "24"
                                Gen1128 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1125 += OdrJB52("J304106")
                            Case "28"
                                Gen1126 += OdrJB52("J304106")
                            Case "26"
                                Gen1127 += OdrJB52("J304106")
                            Case "24"
                                Gen1128 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1125 += OdrJB52("J304107")
                            Case "28"
                                Gen1126 += OdrJB52("J304107")
                            Case "26"
                                Gen1127 += OdrJB52("J304107")
                            Case "24"
                                Gen1128 += OdrJB52("J304107")
                        End Select
                        Gen1129 += OdrJB52("J3215")
                    End If

                    ' Group J0020 3 / J0019 13, base 1131, with buckets Gen1135 to Gen1138 and
                    ' J3215 in Gen1139.
                    If OdrJB52("J0020") = 3 And OdrJB52("J0019") = 13 Then
                        Gen1132 += OdrJB52("J3021")
                        Gen1133 += OdrJB52("J3031")
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1135 += OdrJB52("J304101")
                            Case "28"
                                Gen1136 += OdrJB52("J304101")
                            Case "26"
                                Gen1137 += OdrJB52("J304101")
                            Case "24"
                                Gen1138 += OdrJB52("J304101")
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1135 += OdrJB52("J304102")
                            Case "28"
                                Gen1136 += OdrJB52("J304102")
                            Case "26"
                                Gen1137 += OdrJB52("J304102")
                            Case "24"
                                Gen1138 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1135 += OdrJB52("J304103")
                            Case "28"
                                Gen1136 += OdrJB52("J304103")
                            Case "26"
                                Gen1137 += OdrJB52("J304103")
                            Case "24"
                                Gen1138 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1135 += OdrJB52("J304104")
                            Case "28"
                                Gen1136 += OdrJB52("J304104")
                            Case "26"
                                Gen1137 += OdrJB52("J304104")
                            Case "24"
                                Gen1138 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1135 += OdrJB52("J304105")
                            Case "28"
                                Gen1136 += OdrJB52("J304105")
                            Case "26"
                                Gen1137 += OdrJB52("J304105")
                            Case "24"
                                Gen1138 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1135 += OdrJB52("J304106")
                            Case "28"
                                Gen1136 += OdrJB52("J304106")
                            Case "26"
                                Gen1137 += OdrJB52("J304106")
                            Case "24"
                                Gen1138 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1135 += OdrJB52("J304107")
                            Case "28"
                                Gen1136 += OdrJB52("J304107")
                            Case "26"
                                Gen1137 += OdrJB52("J304107")
                            Case "24"
                                Gen1138 += OdrJB52("J304107")
                        End Select
                        Gen1139 += OdrJB52("J3215")
                    End If

                    ' Group J0020 3 / J0019 15, base 1141, with buckets Gen1145 to Gen1148 and
                    ' J3215 in Gen1149.
                    If OdrJB52("J0020") = 3 And OdrJB52("J0019") = 15 Then
                        Gen1142 += OdrJB52("J3021")
                        Gen1143 += OdrJB52("J3031")
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1145 += OdrJB52("J304101")
                            Case "28"
                                Gen1146 += OdrJB52("J304101")
                            Case "26"
                                Gen1147 += OdrJB52("J304101")
                            Case "24"
                                Gen1148 += OdrJB52("J304101")
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1145 += OdrJB52("J304102")
                            Case "28"
                                Gen1146 += OdrJB52("J304102")
                            Case "26"
                                Gen1147 += OdrJB52("J304102")
                            Case "24"
                                Gen1148 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1145 += OdrJB52("J304103")
                            Case "28"
                                Gen1146 += OdrJB52("J304103")
                            Case "26"
                                Gen1147 += OdrJB52("J304103")
                            Case "24"
                                Gen1148 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1145 += OdrJB52("J304104")
                            Case "28"
                                Gen1146 += OdrJB52("J304104")
                            Case "26"
                                Gen1147 += OdrJB52("J304104")
                            Case "24"
                                Gen1148 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1145 += OdrJB52("J304105")
                            Case "28"
                                Gen1146 += OdrJB52("J304105")
                            Case "26"
                                Gen1147 += OdrJB52("J304105")
                            Case "24"
                                Gen1148 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1145 += OdrJB52("J304106")
                            Case "28"
                                Gen1146 += OdrJB52("J304106")
                            Case "26"
                                Gen1147 += OdrJB52("J304106")
                            Case "24"
                                Gen1148 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1145 += OdrJB52("J304107")
                            Case "28"
                                Gen1146 += OdrJB52("J304107")
                            Case "26"
                                Gen1147 += OdrJB52("J304107")
                            Case "24"
                                Gen1148 += OdrJB52("J304107")
                        End Select
                        Gen1149 += OdrJB52("J3215")
                    End If

                    ' Group J0020 3 / J0019 18, base 1151; Gen1153 takes this group's J3031.
                    If OdrJB52("J0020") = 3 And OdrJB52("J0019") = 18 Then
                        Gen1152 += OdrJB52("J3021")
                        Gen1153 += OdrJB52("J3031")
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1155 += OdrJB52("J304101")
                            Case "28"
                                Gen1156 += OdrJB52("J304101")
                            Case "26"
                                Gen1157 += OdrJB52("J304101")
                            Case "24"
                                Gen1158 += OdrJB52("J304101")
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1155 += OdrJB52("J304102")
                            Case "28"
                                Gen1156 += OdrJB52("J304102")
                            Case "26"
                                Gen1157 += OdrJB52("J304102")
                            Case "24"
                                Gen1158 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1155 += OdrJB52("J304103")
                            Case "28"
                                Gen1156 += OdrJB52("J304103")
                            Case "26"
                                Gen1157 += OdrJB52("J304103")
                            Case "24"
                                Gen1158 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1155 += OdrJB52("J304104")
                            Case "28"
                                Gen1156 += OdrJB52("J304104")
                            Case "26"
                                Gen1157 += OdrJB52("J304104")
                            Case "24"
                                Gen1158 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1155 += OdrJB52("J304105")
                            Case "28"
                                Gen1156 += OdrJB52("J304105")
                            Case "26"
                                Gen1157 += OdrJB52("J304105")
                            Case "24"
                                Gen1158 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1155 += OdrJB52("J304106")
                            Case "28"
                                Gen1156 += OdrJB52("J304106")
                            Case "26"
                                Gen1157 += OdrJB52("J304106")
                            Case "24"
                                Gen1158 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1155 += OdrJB52("J304107")
                            Case "28"
                                Gen1156 += OdrJB52("J304107")
                            Case "26"
                                Gen1157 += OdrJB52("J304107")
                            Case "24"
                                Gen1158 += OdrJB52("J304107")
                        End Select
                        Gen1159 += OdrJB52("J3215")
                    End If

                    ' Group J0020 3 / J0019 20, base 1161, with buckets Gen1165 to Gen1168 and
                    ' J3215 in Gen1169.
                    If OdrJB52("J0020") = 3 And OdrJB52("J0019") = 20 Then
                        Gen1162 += OdrJB52("J3021")
                        Gen1163 += OdrJB52("J3031")
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1165 += OdrJB52("J304101")
                            Case "28"
                                Gen1166 += OdrJB52("J304101")
                            Case "26"
                                Gen1167 += OdrJB52("J304101")
                            Case "24"
                                Gen1168 += OdrJB52("J304101")
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1165 += OdrJB52("J304102")
                            Case "28"
                                Gen1166 += OdrJB52("J304102")
                            Case "26"
                                Gen1167 += OdrJB52("J304102")
                            Case "24"
                                Gen1168 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1165 += OdrJB52("J304103")
                            Case "28"
                                Gen1166 += OdrJB52("J304103")
                            Case "26"
                                Gen1167 += OdrJB52("J304103")
                            Case "24"
                                Gen1168 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1165 += OdrJB52("J304104")
                            Case "28"
                                Gen1166 += OdrJB52("J304104")
                            Case "26"
                                Gen1167 += OdrJB52("J304104")
                            Case "24"
                                Gen1168 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1165 += OdrJB52("J304105")
                            Case "28"
                                Gen1166 += OdrJB52("J304105")
                            Case "26"
                                Gen1167 += OdrJB52("J304105")
                            Case "24"
                                Gen1168 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1165 += OdrJB52("J304106")
                            Case "28"
                                Gen1166 += OdrJB52("J304106")
                            Case "26"
                                Gen1167 += OdrJB52("J304106")
                            Case "24"
                                Gen1168 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1165 += OdrJB52("J304107")
                            Case "28"
                                Gen1166 += OdrJB52("J304107")
                            Case "26"
                                Gen1167 += OdrJB52("J304107")
                            Case "24"
                                Gen1168 += OdrJB52("J304107")
                        End Select
                        Gen1169 += OdrJB52("J3215")
                    End If

                    ' Group J0020 3 / J0019 23, base 1171, the last block. A row matching none of
                    ' the fifteen pairs reaches the next Read having changed nothing.
                    If OdrJB52("J0020") = 3 And OdrJB52("J0019") = 23 Then
                        Gen1172 += OdrJB52("J3021")
                        Gen1173 += OdrJB52("J3031")
                        Select Case OdrJB52("J300401")
                            Case "23"
                                Gen1175 += OdrJB52("J304101")
                            Case "28"
                                Gen1176 += OdrJB52("J304101")
                            Case "26"
                                Gen1177 += OdrJB52("J304101")
                            Case "24"
                                Gen1178 += OdrJB52("J304101")
                        End Select
                        Select Case OdrJB52("J300402")
                            Case "23"
                                Gen1175 += OdrJB52("J304102")
                            Case "28"
                                Gen1176 += OdrJB52("J304102")
                            Case "26"
                                Gen1177 += OdrJB52("J304102")
                            Case "24"
                                Gen1178 += OdrJB52("J304102")
                        End Select
                        Select Case OdrJB52("J300403")
                            Case "23"
                                Gen1175 += OdrJB52("J304103")
                            Case "28"
                                Gen1176 += OdrJB52("J304103")
                            Case "26"
                                Gen1177 += OdrJB52("J304103")
                            Case "24"
                                Gen1178 += OdrJB52("J304103")
                        End Select
                        Select Case OdrJB52("J300404")
                            Case "23"
                                Gen1175 += OdrJB52("J304104")
                            Case "28"
                                Gen1176 += OdrJB52("J304104")
                            Case "26"
                                Gen1177 += OdrJB52("J304104")
                            Case "24"
                                Gen1178 += OdrJB52("J304104")
                        End Select
                        Select Case OdrJB52("J300405")
                            Case "23"
                                Gen1175 += OdrJB52("J304105")
                            Case "28"
                                Gen1176 += OdrJB52("J304105")
                            Case "26"
                                Gen1177 += OdrJB52("J304105")
                            Case "24"
                                Gen1178 += OdrJB52("J304105")
                        End Select
                        Select Case OdrJB52("J300406")
                            Case "23"
                                Gen1175 += OdrJB52("J304106")
                            Case "28"
                                Gen1176 += OdrJB52("J304106")
                            Case "26"
                                Gen1177 += OdrJB52("J304106")
                            Case "24"
                                Gen1178 += OdrJB52("J304106")
                        End Select
                        Select Case OdrJB52("J300407")
                            Case "23"
                                Gen1175 += OdrJB52("J304107")
                            Case "28"
                                Gen1176 += OdrJB52("J304107")
                            Case "26"
                                Gen1177 += OdrJB52("J304107")
                            Case "24"
                                Gen1178 += OdrJB52("J304107")
                        End Select
                        ' Gen1179 is the last b+8 slot; together with the fourteen before it, it
                        ' makes up Gen1289.
                        Gen1179 += OdrJB52("J3215")
                    End If

                Loop

                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '小計
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Gen1031 = Gen1032 + Gen1033 + Gen1035 + Gen1036 + Gen1037 + Gen1038 + Gen1040
                ' Each subtotal, including Gen1031 just above, adds offsets b+1, b+2, b+4 to b+7
                ' and b+9 of its group and leaves out b+8, the J3215 sum. Example: Gen1042 1,000,
                ' Gen1043 200, Gen1047 50, Gen1049 300 and the rest 0 give Gen1041 = 1,250, and
                ' the 300 reaches only Gen1289.
                Gen1041 = Gen1042 + Gen1043 + Gen1045 + Gen1046 + Gen1047 + Gen1048 + Gen1050
                Gen1051 = Gen1052 + Gen1053 + Gen1055 + Gen1056 + Gen1057 + Gen1058 + Gen1060
                Gen1061 = Gen1062 + Gen1063 + Gen1065 + Gen1066 + Gen1067 + Gen1068 + Gen1070
                Gen1071 = Gen1072 + Gen1073 + Gen1075 + Gen1076 + Gen1077 + Gen1078 + Gen1080
                Gen1081 = Gen1082 + Gen1083 + Gen1085 + Gen1086 + Gen1087 + Gen1088 + Gen1090
                Gen1091 = Gen1092 + Gen1093 + Gen1095 + Gen1096 + Gen1097 + Gen1098 + Gen1100
                Gen1101 = Gen1102 + Gen1103 + Gen1105 + Gen1106 + Gen1107 + Gen1108 + Gen1110
                ' Gen1120 belongs to this group's b+9 offset, so it adds 0 here just as the other
                ' groups' ending-in-0 slots do.
                Gen1111 = Gen1112 + Gen1113 + Gen1115 + Gen1116 + Gen1117 + Gen1118 + Gen1120
                Gen1121 = Gen1122 + Gen1123 + Gen1125 + Gen1126 + Gen1127 + Gen1128 + Gen1130
                Gen1131 = Gen1132 + Gen1133 + Gen1135 + Gen1136 + Gen1137 + Gen1138 + Gen1140
                Gen1141 = Gen1142 + Gen1143 + Gen1145 + Gen1146 + Gen1147 + Gen1148 + Gen1150
                Gen1151 = Gen1152 + Gen1153 + Gen1155 + Gen1156 + Gen1157 + Gen1158 + Gen1160
                Gen1161 = Gen1162 + Gen1163 + Gen1165 + Gen1166 + Gen1167 + Gen1168 + Gen1170
                ' The subtotals are assigned only after the loop, so they hold 0 during
                ' accumulation, and the grand totals below depend on them being set first.
                Gen1171 = Gen1172 + Gen1173 + Gen1175 + Gen1176 + Gen1177 + Gen1178 + Gen1180

                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '合計
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Gen1281 = Gen1031 + Gen1041 + Gen1051 + Gen1061 + Gen1071 + Gen1081 + Gen1091 + Gen1101 + Gen1111 + Gen1121 + Gen1131 + Gen1141 + Gen1151 + Gen1161 + Gen1171
                ' Gen1281, on the line above, adds the fifteen subtotals; this line and the ones
                ' below add one offset across all groups. Together they satisfy Gen1281 = Gen1282
                ' + Gen1283 + Gen1285 + Gen1286 + Gen1287 + Gen1288 + Gen1290. With the example
                ' subtotal of 1,250 and no other rows, Gen1281 is 1,250 and Gen1282 is 1,000.
                Gen1282 = Gen1032 + Gen1042 + Gen1052 + Gen1062 + Gen1072 + Gen1082 + Gen1092 + Gen1102 + Gen1112 + Gen1122 + Gen1132 + Gen1142 + Gen1152 + Gen1162 + Gen1172
                ' Every J3031 sum, so with the same example Gen1283 is 200.
                Gen1283 = Gen1033 + Gen1043 + Gen1053 + Gen1063 + Gen1073 + Gen1083 + Gen1093 + Gen1103 + Gen1113 + Gen1123 + Gen1133 + Gen1143 + Gen1153 + Gen1163 + Gen1173
                ' Every amount coded 23 across all groups; the next three lines do the same for
                ' codes 28, 26 and 24. In the example, Gen1287 is 50.
                Gen1285 = Gen1035 + Gen1045 + Gen1055 + Gen1065 + Gen1075 + Gen1085 + Gen1095 + Gen1105 + Gen1115 + Gen1125 + Gen1135 + Gen1145 + Gen1155 + Gen1165 + Gen1175
                Gen1286 = Gen1036 + Gen1046 + Gen1056 + Gen1066 + Gen1076 + Gen1086 + Gen1096 + Gen1106 + Gen1116 + Gen1126 + Gen1136 + Gen1146 + Gen1156 + Gen1166 + Gen1176
                Gen1287 = Gen1037 + Gen1047 + Gen1057 + Gen1067 + Gen1077 + Gen1087 + Gen1097 + Gen1107 + Gen1117 + Gen1127 + Gen1137 + Gen1147 + Gen1157 + Gen1167 + Gen1177
                Gen1288 = Gen1038 + Gen1048 + Gen1058 + Gen1068 + Gen1078 + Gen1088 + Gen1098 + Gen1108 + Gen1118 + Gen1128 + Gen1138 + Gen1148 + Gen1158 + Gen1168 + Gen1178
                ' The only place the J3215 sums are totalled, since no subtotal includes them; in
                ' the example Gen1289 is 300 while Gen1281 stays 1,250.
                Gen1289 = Gen1039 + Gen1049 + Gen1059 + Gen1069 + Gen1079 + Gen1089 + Gen1099 + Gen1109 + Gen1119 + Gen1129 + Gen1139 + Gen1149 + Gen1159 + Gen1169 + Gen1179
                ' Every addend is a b+9 slot that no block fills, so Gen1290 is always 0 here.
                Gen1290 = Gen1040 + Gen1050 + Gen1060 + Gen1070 + Gen1080 + Gen1090 + Gen1100 + Gen1110 + Gen1120 + Gen1130 + Gen1140 + Gen1150 + Gen1160 + Gen1170 + Gen1180

                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '更新  JB1
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                SQLsub = "Update JB05001 Set"
                ' Each Decimal is appended as an unquoted numeric literal in its default string
                ' form, so a negative sum appears with a leading minus sign.
                SQLsub += " JB1031 =" & Gen1031    'JB1031(歳入決算額-歳入計)
                SQLsub += ",JB1032 =" & Gen1032    'JB1032(〃-Ａ市町村税)
                SQLsub += ",JB1033 =" & Gen1033    'JB1033(〃-  〃   -  1 市町村民税)
                SQLsub += ",JB1035 =" & Gen1035    'JB1035(〃-Ｂｿ   の 他 の 税)
                SQLsub += ",JB1036 =" & Gen1036    'JB1036(〃-  　　〃　 　　の地方消費譲与税)
                SQLsub += ",JB1037 =" & Gen1037    'JB1037(〃-  　　〃　　　　　　　 自動車取得譲与税)
                SQLsub += ",JB1038 =" & Gen1038    'JB1038(〃-  　　〃　　　　　　　　 本予算市町村たばこ税)
                SQLsub += ",JB1039 =" & Gen1039    'JB1039(〃-Ｃ分与税･交付税〔28/29以外〕)
                SQLsub += ",JB1040 =" & Gen1040    'JB1040(〃-  〃      〔 28/29 分〕)
                SQLsub += ",JB1041 =" & Gen1041    'JB1041(〃-Ｄｿの他の交付金)
                SQLsub += ",JB1042 =" & Gen1042    'JB1042(〃-Ｅ国庫支出金～都府県支出金)
                SQLsub += ",JB1043 =" & Gen1043    'JB1043(〃-Ｅ国庫支出金～都府県支出金)
                SQLsub += ",JB1045 =" & Gen1045    'JB1045(〃-Ｅ国庫支出金～              )
                SQLsub += ",JB1046 =" & Gen1046    'JB1046(〃-Ｅ国庫支出金～－都府県支出金)
                SQLsub += ",JB1047 =" & Gen1047    'JB1047(〃-Ｅ都府県支出金～            )
                SQLsub += ",JB1048 =" & Gen1048    'JB1048(〃-Ｅ都府県支出金～    28/29 分)
                SQLsub += ",JB1049 =" & Gen1049    'JB1049(〃-Ｇﾗ特別交付税・震災復興特別交付税市町村交付金)
                SQLsub += ",JB1050 =" & Gen1050    'JB1050(〃-Ｆﾗ県支出金[ 一般分 ])
                SQLsub += ",JB1051 =" & Gen1051    'JB1051(〃-Ｃｿ      の 交 付 金)
                SQLsub += ",JB1052 =" & Gen1052    'JB1052(〃-Ｆ都府県支出金～            )
                SQLsub += ",JB1053 =" & Gen1053    'JB1053(〃-Ｇ地方債～市町村貸付資金）
                SQLsub += ",JB1055 =" & Gen1055    'JB1055(〃-Ｇ地方債～市町村貸付資金      （県資金）        村定額資金）)
                SQLsub += ",JB1056 =" & Gen1056    'JB1056(〃-Ｇ地方債～市町村貸付資金              （振興資金）)
                SQLsub += ",JB1057 =" & Gen1057    'JB1057(〃-Ｇ地方債～市町村貸付資金              （運転資金）)
                SQLsub += ",JB1058 =" & Gen1058    'JB1058(〃-Ｇ地方債～小 河 川 防 災 対 策 事 業)
                SQLsub += ",JB1059 =" & Gen1059    'JB1059(〃-Ｇ地方債～一  般  行  政  貸  付  金)
                SQLsub += ",JB1060 =" & Gen1060    'JB1060(〃-Ｇ地方債～北海道有明地区土地改良土地基盤整備事業)
                SQLsub += ",JB1061 =" & Gen1061    'JB1061(〃-Ｈﾗｿ    の     他)
                SQLsub += ",JB1062 =" & Gen1062    'JB1062(〃-  一   時  借   入   金)
                SQLsub += ",JB1063 =" & Gen1063    'JB1063(〃-  　　ｿ  　　　　　の   他)
                SQLsub += ",JB1065 =" & Gen1065    'JB1065(　　　　　 　歳入資金計)
                SQLsub += ",JB1066 =" & Gen1066    'JB1066(　　　　　 　　Ｂの内訳－小学校分)
                SQLsub += ",JB1067 =" & Gen1067    'JB1067(　　　　　　　  〃　－中･高等学校分)
                SQLsub += ",JB1068 =" & Gen1068    'JB1068(　　　　　　　  〃　－特別支援学校分)
                SQLsub += ",JB1069 =" & Gen1069    'JB1069(　　　　　 　　Ｃの内訳－幼稚園分)
                SQLsub += ",JB1070 =" & Gen1070    'JB1070(　　　　　　　  〃　－定時制高等学校分)
                SQLsub += ",JB1071 =" & Gen1071    'JB1071(〃　ｿ　　の社会産業 教                    育)
                SQLsub += ",JB1072 =" & Gen1072    'JB1072(〃　 　の元利償還金　-  30　　　 の割合)
                SQLsub += ",JB1073 =" & Gen1073    'JB1073(〃　　　　　　　　　-  31　           の割合)
                SQLsub += ",JB1075 =" & Gen1075    'JB1075(〃　　　　　　　　　-  32　           の割合)
                SQLsub += ",JB1076 =" & Gen1076    'JB1076(〃　　　　　　　　　-  33　           の割合)
                SQLsub += ",JB1077 =" & Gen1077    'JB1077(〃　　　　　　　　　-  34　           の割合)
                SQLsub += ",JB1078 =" & Gen1078    'JB1078(〃　　　　　　　　　-  35　           の割合)
                SQLsub += ",JB1079 =" & Gen1079    'JB1079(〃　　　　　　　　　-  36　           の割合)
                SQLsub += ",JB1080 =" & Gen1080    'JB1080(〃　　　　　　　　　-  37　           の割合)
                SQLsub += ",JB1081 =" & Gen1081    'JB1081(〃　ｿ  　の　の    他)
                SQLsub += ",JB1082 =" & Gen1082    'JB1082(〃　　　　　　　　　　　県貸付金)
                SQLsub += ",JB1083 =" & Gen1083    'JB1083(　　　　　貸　付　金　計)
                SQLsub += ",JB1085 =" & Gen1085    'JB1085(　　　　　　　　　　・　　　－公共事業)
                SQLsub += ",JB1086 =" & Gen1086    'JB1086(　　　　　　　　　　・　　　－災害復旧事業)
                SQLsub += ",JB1087 =" & Gen1087    'JB1087(　　　　　　　　　　・　Ｄ　－失業対策事業)
                SQLsub += ",JB1088 =" & Gen1088    'JB1088(　　　　　　　　　　・　　　－単独事業)
                SQLsub += ",JB1089 =" & Gen1089    'JB1089(　Ｄ職員〔教育委員会に属しないもの〕)
                SQLsub += ",JB1090 =" & Gen1090    'JB1090(　Ｄその他の人件費)
                SQLsub += ",JB1091 =" & Gen1091    'JB1091(　Ｅ物件費)
                SQLsub += ",JB1092 =" & Gen1092    'JB1092(　 Ｆ 維持修繕費－市町村有施設分)
                SQLsub += ",JB1093 =" & Gen1093    'JB1093(　 ｿ         　　　の他施設分)
                SQLsub += ",JB1095 =" & Gen1095    'JB1095(　 ｿ 扶助費－保護費)
                SQLsub += ",JB1096 =" & Gen1096    'JB1096(　 ｿ      －委託料)
                SQLsub += ",JB1097 =" & Gen1097    'JB1097(　 ｿ 積増し分)
                SQLsub += ",JB1098 =" & Gen1098    'JB1098(　Ｇ補助費等－一部事務組合県分)
                SQLsub += ",JB1099 =" & Gen1099    'JB1099(　　　　　－一部事務組合市町分)
                SQLsub += ",JB1100 =" & Gen1100    'JB1100(　　　　　－ｿ      　その他の市町分)
                SQLsub += ",JB1101 =" & Gen1101    'JB1101(　 ｿ          　区画整理会計繰出金)
                SQLsub += ",JB1102 =" & Gen1102    'JB1102(　 Ｈ貸付金－県貸付資金)
                SQLsub += ",JB1103 =" & Gen1103    'JB1103(　 Ｈ貸付金－ｿの他村の貸付金)
                SQLsub += ",JB1105 =" & Gen1105    'JB1105(　　　　　積　増　金)
                SQLsub += ",JB1106 =" & Gen1106    'JB1106(　 Ｉ 　 積 立       金)
                SQLsub += ",JB1107 =" & Gen1107    'JB1107(　 Ｊ 繰上償還金　　－Ａ市町村債)
                SQLsub += ",JB1108 =" & Gen1108    'JB1108(　 Ｊ 　　　　 　　　－Ｂ県　債)
                SQLsub += ",JB1109 =" & Gen1109    'JB1109(　　　　　 Ｋ一時借入金利子)
                SQLsub += ",JB1110 =" & Gen1110    'JB1110(　 Ｌ         予 備 費       )
                ' Only the row whose CHKKEY equals gchkkey is changed. If no such row exists, the
                ' UPDATE matches nothing and inserts nothing, so the row must already be in place
                ' for the totals to be stored.
                SQLsub += " Where CHKKEY ='" & gchkkey & "'"
                ' The semicolon separates this statement from the second, which is appended
                ' straight onto the same string.
                SQLsub += ";"
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '更新  JB1(続き)
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                SQLsub += "Update JB050012 Set"
                ' Gen1111, the subtotal of the J0020 3 / J0019 8 group, opens this table; JB050012
                ' takes everything from JB1111 onward, including all grand totals.
                SQLsub += " JB1111 =" & Gen1111    'JB1111(　 Ｌ         予 備 費       )
                SQLsub += ",JB1112 =" & Gen1112    'JB1112(　歳 出 決 算 額)
                SQLsub += ",JB1113 =" & Gen1113    'JB1113(　歳 入 ・ 歳 出)
                SQLsub += ",JB1115 =" & Gen1115    'JB1115(([譲渡下水道資産]財産譲渡割合))
                SQLsub += ",JB1116 =" & Gen1116    'JB1116([譲渡下水道資産]決算額の内訳=市債)
                SQLsub += ",JB1117 =" & Gen1117    'JB1117([譲渡下水道資産]決算額の内訳=財源調整債)
                SQLsub += ",JB1118 =" & Gen1118    'JB1118(([譲渡下水道資産]その他))
                SQLsub += ",JB1119 =" & Gen1119    'JB1119(([譲渡下水道資産]一般財源+他会計繰入金))
                SQLsub += ",JB1120 =" & Gen1120    'JB1120(歳入決算額-歳入計 【含譲渡下水道資産】)
                SQLsub += ",JB1121 =" & Gen1121    'JB1121(　 　　　　　-Ａ市町村税)
                SQLsub += ",JB1122 =" & Gen1122    'JB1122(　 ｿ        -  1 市町村民税)
                SQLsub += ",JB1123 =" & Gen1123    'JB1123(　 ｿ        -Ｂ    ｿ   の 他 の 税)
                SQLsub += ",JB1125 =" & Gen1125    'JB1125(　 ｿ        -  　　〃　 　　の地方消費譲与税)
                SQLsub += ",JB1126 =" & Gen1126    'JB1126(　 ｿ        -  　　〃　　　　　　　 自動車取得譲与税)
                SQLsub += ",JB1127 =" & Gen1127    'JB1127(　 ｿ        -  　　〃　　　　　　　　 本予算市町村たばこ税)
                SQLsub += ",JB1128 =" & Gen1128    'JB1128(　 ｿ        -Ｃ分与税･交付税〔28/29以外〕)
                SQLsub += ",JB1129 =" & Gen1129    'JB1129(　 ｿ        -  〃       〔28/29　分〕)
                SQLsub += ",JB1130 =" & Gen1130    'JB1130(　 ｿ        -Ｄ     ｿの他の交付金)
                SQLsub += ",JB1131 =" & Gen1131    'JB1131(　 ｿ        -Ｅ国庫支出金～都府県支出金)
                SQLsub += ",JB1132 =" & Gen1132    'JB1132(　 ｿ        -Ｅ国庫支出金～都府県支出金)
                SQLsub += ",JB1133 =" & Gen1133    'JB1133(　 ｿ        -Ｅ国庫支出金～              )
                SQLsub += ",JB1135 =" & Gen1135    'JB1135(　 ｿ        -Ｅ国庫支出金～-都府県支出金)
                SQLsub += ",JB1136 =" & Gen1136    'JB1136(　 ｿ        -Ｅ都府県支出金～            )
                SQLsub += ",JB1137 =" & Gen1137    'JB1137(　 ｿ        -Ｅ都府県支出金～    28/29 分)
                SQLsub += ",JB1138 =" & Gen1138    'JB1138(　 ｿ        -Ｇﾗ特別交付税・震災復興特別交付税市町村交付金)
                SQLsub += ",JB1139 =" & Gen1139    'JB1139(　 ｿ        -Ｆﾗ県支出金[ 一般分 ])
                SQLsub += ",JB1140 =" & Gen1140    'JB1140(　 ｿ        -Ｃ    ｿ      の交付金)
                SQLsub += ",JB1141 =" & Gen1141    'JB1141(　 ｿ        -Ｆ都府県支出金～            )
                SQLsub += ",JB1142 =" & Gen1142    'JB1142(　 ｿ        -Ｇﾗ地 方 債～市町村貸付資金）
                SQLsub += ",JB1143 =" & Gen1143    'JB1143(　 ｿ        -Ｇﾗ地 方 債～市町村貸付資金      （県資金）        村定額資金）)
                SQLsub += ",JB1145 =" & Gen1145    'JB1145(　 ｿ        -Ｇﾗ地 方 債～市町村貸付資金              （振興資金）)
                SQLsub += ",JB1146 =" & Gen1146    'JB1146(　 ｿ        -Ｇﾗ地 方 債～市町村貸付資金              （運転資金）)
                SQLsub += ",JB1147 =" & Gen1147    'JB1147(　 ｿ        -Ｇﾗ地 方 債～小 河 川 防 災 対 策 事 業)
                SQLsub += ",JB1148 =" & Gen1148    'JB1148(　 ｿ        -Ｇﾗ地 方 債～一  般  行  政  貸  付  金)
                SQLsub += ",JB1149 =" & Gen1149    'JB1149(　 ｿ        -Ｇﾗ地 方 債～北海道有明地区土地改良土地基盤整備事業)
                SQLsub += ",JB1150 =" & Gen1150    'JB1150(　 ｿ        -Ｈﾗｿ    の     他)
                SQLsub += ",JB1151 =" & Gen1151    'JB1151(　 ｿ        -  一   時  借   入   金)
                SQLsub += ",JB1152 =" & Gen1152    'JB1152(　 ｿ        -  　　ｿ  　　　　　の   他)
                SQLsub += ",JB1153 =" & Gen1153    'JB1153(　 ｿ      明 歳入資金計【含譲渡下水道資産】)
                SQLsub += ",JB1155 =" & Gen1155    'JB1155(　 ｿ        -Ｂの内訳－小学校分)
                SQLsub += ",JB1156 =" & Gen1156    'JB1156(　 ｿ        -Ｂの内訳－中･高等学校分)
                SQLsub += ",JB1157 =" & Gen1157    'JB1157(　 ｿ        -Ｂの内訳－特別支援学校分)
                SQLsub += ",JB1158 =" & Gen1158    'JB1158(　 ｿ        -Ｃの内訳－幼稚園分)
                SQLsub += ",JB1159 =" & Gen1159    'JB1159(　 ｿ        -Ｃの内訳－定時制高等学校分)
                SQLsub += ",JB1160 =" & Gen1160    'JB1160(　 ｿ      明ｿ     の社会産業 教                    育)
                SQLsub += ",JB1161 =" & Gen1161    'JB1161(　 ｿ      明ｿの元利償還金-  30　          の割合)
                SQLsub += ",JB1162 =" & Gen1162    'JB1162(　 ｿ      明 　　　　　　-  31　          の割合)
                SQLsub += ",JB1163 =" & Gen1163    'JB1163(　 ｿ      明 　　　　　　-  32　          の割合)
                SQLsub += ",JB1165 =" & Gen1165    'JB1165(　 ｿ      明 　　　　　　-  33　          の割合)
                SQLsub += ",JB1166 =" & Gen1166    'JB1166(　 ｿ      明 　　　　　　-  34　          の割合)
                SQLsub += ",JB1167 =" & Gen1167    'JB1167(　 ｿ      明 　　　　　　-  35　          の割合)
                SQLsub += ",JB1168 =" & Gen1168    'JB1168(　 ｿ      明 　　　　　　-  36　          の割合)
                SQLsub += ",JB1169 =" & Gen1169    'JB1169(　 ｿ      明 　　　　　　-  37　          の割合)
                SQLsub += ",JB1170 =" & Gen1170    'JB1170(　 ｿ      明ｿ  　の　の    他)
                SQLsub += ",JB1171 =" & Gen1171    'JB1171(　 ｿ      明      　　　　件県貸付金)
                SQLsub += ",JB1172 =" & Gen1172    'JB1172(　 ｿ      明 貸　付　金　計)
                SQLsub += ",JB1173 =" & Gen1173    'JB1173(　 ｿ      明        　　　－公共事業)
                SQLsub += ",JB1175 =" & Gen1175    'JB1175(　 ｿ      明        　　　－災害復旧事業)
                SQLsub += ",JB1176 =" & Gen1176    'JB1176(　 ｿ      明        　　　－失業対策事業)
                SQLsub += ",JB1177 =" & Gen1177    'JB1177(　 ｿ      明        　　　－単独事業)
                SQLsub += ",JB1178 =" & Gen1178    'JB1178(　 ｿ      明Ｄ職員〔教育委員会に属しないもの〕)
                SQLsub += ",JB1179 =" & Gen1179    'JB1179(　 ｿ      明Ｄその他の人件費)
                SQLsub += ",JB1180 =" & Gen1180    'JB1180(　 ｿ      明Ｅ物件費)
                ' JB1281 to JB1290 receive the grand totals with the same offsets: JB1282 the
                ' J3021 total, JB1283 J3031, JB1285 to JB1288 the code buckets, JB1289 J3215 and
                ' JB1290 the b+9 total.
                SQLsub += ",JB1281 =" & Gen1281    'JB1281(　 ｿ      明Ｆ維 持 修 繕 費－市町村有施設分)
                SQLsub += ",JB1282 =" & Gen1282    'JB1282(　 ｿ      明 ｿ        　　　の他施設分)
                SQLsub += ",JB1283 =" & Gen1283    'JB1283(　 ｿ      明 扶  助  費－保護費)
                SQLsub += ",JB1285 =" & Gen1285    'JB1285(　 ｿ      明 　 ｿ   　    －委託料)
                SQLsub += ",JB1286 =" & Gen1286    'JB1286(　 ｿ      明        　　　積増し分)
                SQLsub += ",JB1287 =" & Gen1287    'JB1287(　 ｿ      明Ｇ補助費等－一部事務組合県分)
                SQLsub += ",JB1288 =" & Gen1288    'JB1288(　 ｿ      明        　　　－一部事務組合市町分)
                SQLsub += ",JB1289 =" & Gen1289    'JB1289(　 ｿ      明        　　　－ｿ      　その他の市町分)
                SQLsub += ",JB1290 =" & Gen1290    'JB1290(　 ｿ      明 　　　　積　増　金)

                ' The same key as the first statement, so both tables are updated for the same
                ' year, prefecture and gdiv.
                SQLsub += " Where CHKKEY ='" & gchkkey & "'"
                SQLsub += ";"

                ' Both UPDATEs go out in this single call while OdrJB52 is still undisposed;
                ' disposal waits for the Finally block.
                db.ExecuteSql(SQLsub)
            End If

            ' Reached whether or not any rows matched; only an exception skips it.
            JB52集C = True       '終了

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as InnerException, so
            ' callers see both where it failed and the underlying ODBC, cast or conversion error.
            Throw New Exception("JB52集C " + ex.Message, ex)
        Finally
            ' Runs on success and failure alike, so the reader is released even when a conversion
            ' throws mid-loop or the update fails.
            If Not OdrJB52 Is Nothing Then
                OdrJB52.Dispose()
            End If
        End Try

    End Function

End Class
