' Builds the SQL text that reads DIV 6 data for one NENDO and TCD from JB05001 joined with
' JB050012. Sql_Select_Set concatenates a column list, a join and a where clause into one string
' and returns it; nothing here opens a connection or runs the query. The filter values come from
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so these must hold the wanted values before the method is called.
' Every column is aliased with its table prefix, so code reading the result must use names such as
' tb1_JB1012 or tb2_UPDCHK rather than the bare column names.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient

Partial Public Class JB526画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns the statement as text; the order of the select list decides the column order of the
    ''' result set, so any code reading columns by position depends on this order.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sql As String = ""
        sql = "select "
        ' Columns are prefixed tb1_ or tb2_ so names that appear in both tables, such as UPDCHK,
        ' do not collide in the result.
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.JB1012 as tb1_JB1012"
        sql += ",tb1.JB1013 as tb1_JB1013"
        sql += ",tb1.JB1015 as tb1_JB1015"
        sql += ",tb1.JB1016 as tb1_JB1016"
        sql += ",tb1.JB1017 as tb1_JB1017"
        sql += ",tb1.JB1019 as tb1_JB1019"
        sql += ",tb1.JB1022 as tb1_JB1022"
        sql += ",tb1.JB1023 as tb1_JB1023"
        sql += ",tb1.JB1025 as tb1_JB1025"
        sql += ",tb1.JB1026 as tb1_JB1026"
        sql += ",tb1.JB1027 as tb1_JB1027"
        sql += ",tb1.JB1029 as tb1_JB1029"
        sql += ",tb1.JB1032 as tb1_JB1032"
        sql += ",tb1.JB1033 as tb1_JB1033"
        sql += ",tb1.JB1035 as tb1_JB1035"
        sql += ",tb1.JB1036 as tb1_JB1036"
        sql += ",tb1.JB1037 as tb1_JB1037"
        sql += ",tb1.JB1039 as tb1_JB1039"
        sql += ",tb1.JB1042 as tb1_JB1042"
        sql += ",tb1.JB1043 as tb1_JB1043"
        sql += ",tb1.JB1045 as tb1_JB1045"
        sql += ",tb1.JB1046 as tb1_JB1046"
        sql += ",tb1.JB1047 as tb1_JB1047"
        sql += ",tb1.JB1049 as tb1_JB1049"
        sql += ",tb1.JB1052 as tb1_JB1052"
        sql += ",tb1.JB1053 as tb1_JB1053"
        sql += ",tb1.JB1055 as tb1_JB1055"
        sql += ",tb1.JB1056 as tb1_JB1056"
        sql += ",tb1.JB1057 as tb1_JB1057"
        sql += ",tb1.JB1059 as tb1_JB1059"
        sql += ",tb1.JB1062 as tb1_JB1062"
        sql += ",tb1.JB1063 as tb1_JB1063"
        sql += ",tb1.JB1065 as tb1_JB1065"
        sql += ",tb1.JB1066 as tb1_JB1066"
        sql += ",tb1.JB1067 as tb1_JB1067"
        sql += ",tb1.JB1069 as tb1_JB1069"
        sql += ",tb1.JB1072 as tb1_JB1072"
        sql += ",tb1.JB1073 as tb1_JB1073"
        sql += ",tb1.JB1075 as tb1_JB1075"
        sql += ",tb1.JB1076 as tb1_JB1076"
        sql += ",tb1.JB1077 as tb1_JB1077"
        sql += ",tb1.JB1079 as tb1_JB1079"
        sql += ",tb1.JB1082 as tb1_JB1082"
        sql += ",tb1.JB1083 as tb1_JB1083"
        sql += ",tb1.JB1085 as tb1_JB1085"
        sql += ",tb1.JB1086 as tb1_JB1086"
        sql += ",tb1.JB1087 as tb1_JB1087"
        sql += ",tb1.JB1089 as tb1_JB1089"
        sql += ",tb1.JB1092 as tb1_JB1092"
        sql += ",tb1.JB1093 as tb1_JB1093"
        sql += ",tb1.JB1095 as tb1_JB1095"
        sql += ",tb1.JB1096 as tb1_JB1096"
        sql += ",tb1.JB1097 as tb1_JB1097"
        sql += ",tb1.JB1099 as tb1_JB1099"
        sql += ",tb1.JB1102 as tb1_JB1102"
        sql += ",tb1.JB1103 as tb1_JB1103"
        sql += ",tb1.JB1105 as tb1_JB1105"
        sql += ",tb1.JB1106 as tb1_JB1106"
        sql += ",tb1.JB1107 as tb1_JB1107"
        sql += ",tb1.JB1109 as tb1_JB1109"
        ' The JB10x1 columns of tb1 are listed after all the other tb1 fields rather than in
        ' numeric order.
        sql += ",tb1.JB1011 as tb1_JB1011"
        sql += ",tb1.JB1021 as tb1_JB1021"
        sql += ",tb1.JB1031 as tb1_JB1031"
        sql += ",tb1.JB1041 as tb1_JB1041"
        sql += ",tb1.JB1051 as tb1_JB1051"
        sql += ",tb1.JB1061 as tb1_JB1061"
        sql += ",tb1.JB1071 as tb1_JB1071"
        sql += ",tb1.JB1081 as tb1_JB1081"
        sql += ",tb1.JB1091 as tb1_JB1091"
        sql += ",tb1.JB1101 as tb1_JB1101"
        ' From here on the fields come from the joined table JB050012, including the JB1281 group
        ' and its own UPDCHK.
        sql += ",tb2.JB1112 as tb2_JB1112"
        sql += ",tb2.JB1113 as tb2_JB1113"
        sql += ",tb2.JB1115 as tb2_JB1115"
        sql += ",tb2.JB1116 as tb2_JB1116"
        sql += ",tb2.JB1117 as tb2_JB1117"
        sql += ",tb2.JB1119 as tb2_JB1119"
        sql += ",tb2.JB1122 as tb2_JB1122"
        sql += ",tb2.JB1123 as tb2_JB1123"
        sql += ",tb2.JB1125 as tb2_JB1125"
        sql += ",tb2.JB1126 as tb2_JB1126"
        sql += ",tb2.JB1127 as tb2_JB1127"
        sql += ",tb2.JB1129 as tb2_JB1129"
        sql += ",tb2.JB1132 as tb2_JB1132"
        sql += ",tb2.JB1133 as tb2_JB1133"
        sql += ",tb2.JB1135 as tb2_JB1135"
        sql += ",tb2.JB1136 as tb2_JB1136"
        sql += ",tb2.JB1137 as tb2_JB1137"
        sql += ",tb2.JB1139 as tb2_JB1139"
        sql += ",tb2.JB1142 as tb2_JB1142"
        sql += ",tb2.JB1143 as tb2_JB1143"
        sql += ",tb2.JB1145 as tb2_JB1145"
        sql += ",tb2.JB1146 as tb2_JB1146"
        sql += ",tb2.JB1147 as tb2_JB1147"
        sql += ",tb2.JB1149 as tb2_JB1149"
        sql += ",tb2.JB1152 as tb2_JB1152"
        sql += ",tb2.JB1153 as tb2_JB1153"
        sql += ",tb2.JB1155 as tb2_JB1155"
        sql += ",tb2.JB1156 as tb2_JB1156"
        sql += ",tb2.JB1157 as tb2_JB1157"
        sql += ",tb2.JB1159 as tb2_JB1159"
        sql += ",tb2.JB1162 as tb2_JB1162"
        sql += ",tb2.JB1163 as tb2_JB1163"
        sql += ",tb2.JB1165 as tb2_JB1165"
        sql += ",tb2.JB1166 as tb2_JB1166"
        sql += ",tb2.JB1167 as tb2_JB1167"
        sql += ",tb2.JB1169 as tb2_JB1169"
        sql += ",tb2.JB1172 as tb2_JB1172"
        sql += ",tb2.JB1173 as tb2_JB1173"
        sql += ",tb2.JB1175 as tb2_JB1175"
        sql += ",tb2.JB1176 as tb2_JB1176"
        sql += ",tb2.JB1177 as tb2_JB1177"
        sql += ",tb2.JB1179 as tb2_JB1179"
        sql += ",tb2.JB1111 as tb2_JB1111"
        sql += ",tb2.JB1121 as tb2_JB1121"
        sql += ",tb2.JB1131 as tb2_JB1131"
        sql += ",tb2.JB1141 as tb2_JB1141"
        sql += ",tb2.JB1151 as tb2_JB1151"
        sql += ",tb2.JB1161 as tb2_JB1161"
        sql += ",tb2.JB1171 as tb2_JB1171"
        sql += ",tb2.JB1281 as tb2_JB1281"
        sql += ",tb2.JB1282 as tb2_JB1282"
        sql += ",tb2.JB1283 as tb2_JB1283"
        sql += ",tb2.JB1285 as tb2_JB1285"
        sql += ",tb2.JB1286 as tb2_JB1286"
        sql += ",tb2.JB1287 as tb2_JB1287"
        sql += ",tb2.JB1289 as tb2_JB1289"
        ' Both UPDCHK values are returned, one for each table, so each row's check value can be
        ' read separately.
        sql += ",tb1.UPDCHK as tb1_UPDCHK"
        sql += ",tb2.UPDCHK as tb2_UPDCHK"

        sql += " from JB05001 as tb1"
        ' An inner join drops any JB05001 row that has no JB050012 row with the same NENDO, TCD
        ' and DIV, so the query returns nothing when that companion row is absent. Because DIV is
        ' part of the join, the DIV = 6 filter on tb1 also limits tb2 to DIV 6.
        sql += " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"


        ' NENDO is compared as a quoted string while TCD is written unquoted, as a number. For
        ' example, gﾈﾝﾄﾞ = "A1" and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 give " where tb1.NENDO =  'A1'   and
        ' tb1.TCD =  13  and   tb1.DIV = 6". The values are pasted straight into the text, so any
        ' quote inside gﾈﾝﾄﾞ becomes part of the SQL.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and  " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and  " & " tb1.DIV = 6"
        ' The statement ends with a semicolon, so the caller receives a complete single statement.
        sql += ";"
        Return sql
    End Function

End Class
