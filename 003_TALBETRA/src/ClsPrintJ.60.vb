' Two print routines each build one SQL select for a single year, prefecture and division, then
' hand it with a report name to PrintExec and return its success flag. The query joins matching
' JB05001 and JB050012 rows, then left-joins insurer, prefecture, status and GENGO rows, so a
' missing lookup leaves null columns instead of dropping the row. Inputs are gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which these functions read but never set, so they must be
' filled in before either is called. Every value is concatenated into the SQL text as a literal.
' The two queries differ only in division value and report name, so a change to one normally has
' to be repeated in the other.
Imports System.Web
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds and runs the division 5 query under report name JB525印. Returns True only when
    ''' PrintExec reports success and False when it returns False. Any exception is rethrown wrapped
    ''' with the report name.
    ''' </summary>
    Public Function JB525印_Print() As Boolean

        '戻り値
        Dim RtnValue As Boolean = False

        'SQL文
        Dim SQLtxt As String = ""

        'SQL作成
        SQLtxt = "select "
        ' Each tb1 column is aliased with a tb1_ prefix and each tb2 column with tb2_, so result
        ' column names carry their source table.
        SQLtxt &= " tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.JB1011 as tb1_JB1011"
        SQLtxt &= ",tb1.JB1012 as tb1_JB1012"
        SQLtxt &= ",tb1.JB1013 as tb1_JB1013"
        SQLtxt &= ",tb1.JB1015 as tb1_JB1015"
        SQLtxt &= ",tb1.JB1016 as tb1_JB1016"
        SQLtxt &= ",tb1.JB1017 as tb1_JB1017"
        SQLtxt &= ",tb1.JB1019 as tb1_JB1019"
        SQLtxt &= ",tb1.JB1021 as tb1_JB1021"
        SQLtxt &= ",tb1.JB1022 as tb1_JB1022"
        SQLtxt &= ",tb1.JB1023 as tb1_JB1023"
        SQLtxt &= ",tb1.JB1025 as tb1_JB1025"
        SQLtxt &= ",tb1.JB1026 as tb1_JB1026"
        SQLtxt &= ",tb1.JB1027 as tb1_JB1027"
        SQLtxt &= ",tb1.JB1029 as tb1_JB1029"
        SQLtxt &= ",tb1.JB1031 as tb1_JB1031"
        SQLtxt &= ",tb1.JB1032 as tb1_JB1032"
        SQLtxt &= ",tb1.JB1033 as tb1_JB1033"
        SQLtxt &= ",tb1.JB1035 as tb1_JB1035"
        SQLtxt &= ",tb1.JB1036 as tb1_JB1036"
        SQLtxt &= ",tb1.JB1037 as tb1_JB1037"
        SQLtxt &= ",tb1.JB1039 as tb1_JB1039"
        SQLtxt &= ",tb1.JB1041 as tb1_JB1041"
        SQLtxt &= ",tb1.JB1042 as tb1_JB1042"
        SQLtxt &= ",tb1.JB1043 as tb1_JB1043"
        SQLtxt &= ",tb1.JB1045 as tb1_JB1045"
        SQLtxt &= ",tb1.JB1046 as tb1_JB1046"
        SQLtxt &= ",tb1.JB1047 as tb1_JB1047"
        SQLtxt &= ",tb1.JB1049 as tb1_JB1049"
        SQLtxt &= ",tb1.JB1051 as tb1_JB1051"
        SQLtxt &= ",tb1.JB1052 as tb1_JB1052"
        SQLtxt &= ",tb1.JB1053 as tb1_JB1053"
        SQLtxt &= ",tb1.JB1055 as tb1_JB1055"
        SQLtxt &= ",tb1.JB1056 as tb1_JB1056"
        SQLtxt &= ",tb1.JB1057 as tb1_JB1057"
        SQLtxt &= ",tb1.JB1059 as tb1_JB1059"
        SQLtxt &= ",tb1.JB1061 as tb1_JB1061"
        SQLtxt &= ",tb1.JB1062 as tb1_JB1062"
        SQLtxt &= ",tb1.JB1063 as tb1_JB1063"
        SQLtxt &= ",tb1.JB1065 as tb1_JB1065"
        SQLtxt &= ",tb1.JB1066 as tb1_JB1066"
        SQLtxt &= ",tb1.JB1067 as tb1_JB1067"
        SQLtxt &= ",tb1.JB1069 as tb1_JB1069"
        SQLtxt &= ",tb1.JB1071 as tb1_JB1071"
        SQLtxt &= ",tb1.JB1072 as tb1_JB1072"
        SQLtxt &= ",tb1.JB1073 as tb1_JB1073"
        SQLtxt &= ",tb1.JB1075 as tb1_JB1075"
        SQLtxt &= ",tb1.JB1076 as tb1_JB1076"
        SQLtxt &= ",tb1.JB1077 as tb1_JB1077"
        SQLtxt &= ",tb1.JB1079 as tb1_JB1079"
        SQLtxt &= ",tb1.JB1081 as tb1_JB1081"
        SQLtxt &= ",tb1.JB1082 as tb1_JB1082"
        SQLtxt &= ",tb1.JB1083 as tb1_JB1083"
        SQLtxt &= ",tb1.JB1085 as tb1_JB1085"
        SQLtxt &= ",tb1.JB1086 as tb1_JB1086"
        SQLtxt &= ",tb1.JB1087 as tb1_JB1087"
        SQLtxt &= ",tb1.JB1089 as tb1_JB1089"
        SQLtxt &= ",tb1.JB1091 as tb1_JB1091"
        SQLtxt &= ",tb1.JB1092 as tb1_JB1092"
        SQLtxt &= ",tb1.JB1093 as tb1_JB1093"
        SQLtxt &= ",tb1.JB1095 as tb1_JB1095"
        SQLtxt &= ",tb1.JB1096 as tb1_JB1096"
        SQLtxt &= ",tb1.JB1097 as tb1_JB1097"
        SQLtxt &= ",tb1.JB1099 as tb1_JB1099"
        SQLtxt &= ",tb1.JB1101 as tb1_JB1101"
        SQLtxt &= ",tb1.JB1102 as tb1_JB1102"
        SQLtxt &= ",tb1.JB1103 as tb1_JB1103"
        SQLtxt &= ",tb1.JB1105 as tb1_JB1105"
        SQLtxt &= ",tb1.JB1106 as tb1_JB1106"
        SQLtxt &= ",tb1.JB1107 as tb1_JB1107"
        SQLtxt &= ",tb1.JB1109 as tb1_JB1109"
        ' These tb2 values come from the one JB050012 row that the inner join below pairs with
        ' each tb1 row.
        SQLtxt &= ",tb2.JB1111 as tb2_JB1111"
        SQLtxt &= ",tb2.JB1112 as tb2_JB1112"
        SQLtxt &= ",tb2.JB1113 as tb2_JB1113"
        SQLtxt &= ",tb2.JB1115 as tb2_JB1115"
        SQLtxt &= ",tb2.JB1116 as tb2_JB1116"
        SQLtxt &= ",tb2.JB1117 as tb2_JB1117"
        SQLtxt &= ",tb2.JB1119 as tb2_JB1119"
        SQLtxt &= ",tb2.JB1121 as tb2_JB1121"
        SQLtxt &= ",tb2.JB1122 as tb2_JB1122"
        SQLtxt &= ",tb2.JB1123 as tb2_JB1123"
        SQLtxt &= ",tb2.JB1125 as tb2_JB1125"
        SQLtxt &= ",tb2.JB1126 as tb2_JB1126"
        SQLtxt &= ",tb2.JB1127 as tb2_JB1127"
        SQLtxt &= ",tb2.JB1129 as tb2_JB1129"
        SQLtxt &= ",tb2.JB1131 as tb2_JB1131"
        SQLtxt &= ",tb2.JB1132 as tb2_JB1132"
        SQLtxt &= ",tb2.JB1133 as tb2_JB1133"
        SQLtxt &= ",tb2.JB1135 as tb2_JB1135"
        SQLtxt &= ",tb2.JB1136 as tb2_JB1136"
        SQLtxt &= ",tb2.JB1137 as tb2_JB1137"
        SQLtxt &= ",tb2.JB1139 as tb2_JB1139"
        SQLtxt &= ",tb2.JB1141 as tb2_JB1141"
        SQLtxt &= ",tb2.JB1142 as tb2_JB1142"
        SQLtxt &= ",tb2.JB1143 as tb2_JB1143"
        SQLtxt &= ",tb2.JB1145 as tb2_JB1145"
        SQLtxt &= ",tb2.JB1146 as tb2_JB1146"
        SQLtxt &= ",tb2.JB1147 as tb2_JB1147"
        SQLtxt &= ",tb2.JB1149 as tb2_JB1149"
        SQLtxt &= ",tb2.JB1151 as tb2_JB1151"
        SQLtxt &= ",tb2.JB1152 as tb2_JB1152"
        SQLtxt &= ",tb2.JB1153 as tb2_JB1153"
        SQLtxt &= ",tb2.JB1155 as tb2_JB1155"
        SQLtxt &= ",tb2.JB1156 as tb2_JB1156"
        SQLtxt &= ",tb2.JB1157 as tb2_JB1157"
        SQLtxt &= ",tb2.JB1159 as tb2_JB1159"
        SQLtxt &= ",tb2.JB1161 as tb2_JB1161"
        SQLtxt &= ",tb2.JB1162 as tb2_JB1162"
        SQLtxt &= ",tb2.JB1163 as tb2_JB1163"
        SQLtxt &= ",tb2.JB1165 as tb2_JB1165"
        SQLtxt &= ",tb2.JB1166 as tb2_JB1166"
        SQLtxt &= ",tb2.JB1167 as tb2_JB1167"
        SQLtxt &= ",tb2.JB1169 as tb2_JB1169"
        SQLtxt &= ",tb2.JB1171 as tb2_JB1171"
        SQLtxt &= ",tb2.JB1172 as tb2_JB1172"
        SQLtxt &= ",tb2.JB1173 as tb2_JB1173"
        SQLtxt &= ",tb2.JB1175 as tb2_JB1175"
        SQLtxt &= ",tb2.JB1176 as tb2_JB1176"
        SQLtxt &= ",tb2.JB1177 as tb2_JB1177"
        SQLtxt &= ",tb2.JB1179 as tb2_JB1179"
        SQLtxt &= ",tb2.JB1281 as tb2_JB1281"
        SQLtxt &= ",tb2.JB1282 as tb2_JB1282"
        SQLtxt &= ",tb2.JB1283 as tb2_JB1283"
        SQLtxt &= ",tb2.JB1285 as tb2_JB1285"
        SQLtxt &= ",tb2.JB1286 as tb2_JB1286"
        SQLtxt &= ",tb2.JB1287 as tb2_JB1287"
        SQLtxt &= ",tb2.JB1289 as tb2_JB1289"
        ' The GetWareki text for gﾈﾝﾄﾞ shifted by -2, -1, 0 and +1 years becomes four quoted
        ' literal columns, with spaces removed. The same four values appear on every result row.
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQLtxt &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        ' hm1 and tm1 both have a TNM column, and the hm1_/tm1_ aliases keep the two apart in the
        ' result.
        SQLtxt &= ", hm1.TNM as hm1_TNM"
        SQLtxt &= ", hm1.HNM as hm1_HNM"
        SQLtxt &= ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is greater than zero, otherwise the current code,
        ' zero-padded to three digits by FM000. For example, oldhcd 0 and hcd 7 give "007". A null
        ' oldhcd fails the test and falls through to hcd. With no hm1 match the result is null.
        SQLtxt &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' These jm1 values come from the status row for the prefecture as a whole (HCD 000, DIV
        ' 'J'), not from the row for the tb1 insurer.
        SQLtxt &= ", jm1.印刷F as jm1_印刷F"
        SQLtxt &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is turned into 24-hour text inside the database, so the report receives a
        ' ready string.
        SQLtxt &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the GENGO rows whose date ranges contain gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' セピアbaseDate respectively.
        SQLtxt &= ", gm1.GENGO as gm1_GENGO"
        SQLtxt &= ", gm1.SDATE as gm1_SDATE"

        SQLtxt &= ", gm2.GENGO as gm2_GENGO"
        SQLtxt &= ", gm2.SDATE as gm2_SDATE"

        SQLtxt &= ", gm3.GENGO as gm3_GENGO"
        SQLtxt &= ", gm3.SDATE as gm3_SDATE"

        ' Insurer number 1 through 299, 0 or 999 gives three months before gﾈﾝｹﾞﾂ; any other
        ' number gives two months before. And binds tighter than Or in VB, so the test reads (1 to
        ' 299) Or 0 Or 999. Example: with gﾈﾝｹﾞﾂ in month 6, insurer 150 gives month 3 and insurer
        ' 300 gives month 4. IIf evaluates both DateAdd calls and keeps one.
        Dim セピアbaseDate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 _
                    Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
                    Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The date becomes text through implicit Date-to-String conversion, so its format follows
        ' the current culture. This differs from the yyyyMMdd form used in the GENGO joins.
        SQLtxt &= ",'" & セピアbaseDate & "' as stuki"

        ' tb1 drives the result, giving at most one output row per tb1 row, subject to the joins
        ' below.
        SQLtxt &= " from JB05001 as tb1"
        ' Inner join: a tb1 row with no JB050012 row of the same year, prefecture and division is
        ' left out. Because tb1.DIV is filtered, tb2 also matches only that division.
        SQLtxt &= " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"
        ' Insurer lookup keyed by prefecture and tb1.HCD. With no match, the hm1 columns are null.
        SQLtxt &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' Prefecture lookup by code alone. The tm1 columns are the same on every row.
        SQLtxt &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The subquery groups by every column it selects, which removes only exact duplicates. If
        ' several distinct status rows exist for the key, each tb1 row is repeated once per match.
        SQLtxt &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' Both bounds are inclusive. The dates are compared as yyyyMMdd strings, which sort by
        ' date only if SDATE and EDATE hold the same eight-digit form. With no containing range,
        ' the gm1 columns are null.
        SQLtxt &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same range test as gm1, applied to gﾈﾝｹﾞﾂ.
        SQLtxt &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Uses the insurer-dependent base date chosen above, so gm3 can be a different era row
        ' from gm2.
        SQLtxt &= " left join GENGO as gm3 on gm3.SDATE <= '" & セピアbaseDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & セピアbaseDate.ToString("yyyyMMdd") & "'"

        ' Limits the result to one year, one prefecture and division 5. gﾈﾝﾄﾞ goes in quoted
        ' through default Date-to-String conversion. The prefecture number goes in unquoted as a
        ' number.
        SQLtxt &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
              " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
              " and  tb1.DIV = 5"

        SQLtxt &= ";"

        'SQL実行
        Try
            ' PrintExec receives the report name and the complete SQL text. RtnValue stays False
            ' unless PrintExec returns True.
            If PrintExec("JB525印", SQLtxt) Then
                '成功時
                RtnValue = True
            End If
        Catch ex As Exception
            ' The report name is joined straight onto the message with no separator, and the
            ' original exception is kept as InnerException, so callers can tell which report
            ' failed.
            Throw New Exception("JB525印" & ex.Message, ex)
        End Try

        ' False here means PrintExec returned False without throwing.
        Return RtnValue

    End Function
    ''' <summary>
    ''' Builds the same query as JB525印_Print, except the division filter is 6 and the report name
    ''' is JB526印. Column or join changes made in one function need the same change in the other.
    ''' </summary>
    Public Function JB526印_Print() As Boolean

        '戻り値
        Dim RtnValue As Boolean = False

        'SQL文
        Dim SQLtxt As String = ""

        'SQL作成
        SQLtxt = "select "
        SQLtxt &= " tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.JB1011 as tb1_JB1011"
        SQLtxt &= ",tb1.JB1012 as tb1_JB1012"
        SQLtxt &= ",tb1.JB1013 as tb1_JB1013"
        SQLtxt &= ",tb1.JB1015 as tb1_JB1015"
        SQLtxt &= ",tb1.JB1016 as tb1_JB1016"
        SQLtxt &= ",tb1.JB1017 as tb1_JB1017"
        SQLtxt &= ",tb1.JB1019 as tb1_JB1019"
        SQLtxt &= ",tb1.JB1021 as tb1_JB1021"
        SQLtxt &= ",tb1.JB1022 as tb1_JB1022"
        SQLtxt &= ",tb1.JB1023 as tb1_JB1023"
        SQLtxt &= ",tb1.JB1025 as tb1_JB1025"
        SQLtxt &= ",tb1.JB1026 as tb1_JB1026"
        SQLtxt &= ",tb1.JB1027 as tb1_JB1027"
        SQLtxt &= ",tb1.JB1029 as tb1_JB1029"
        SQLtxt &= ",tb1.JB1031 as tb1_JB1031"
        SQLtxt &= ",tb1.JB1032 as tb1_JB1032"
        SQLtxt &= ",tb1.JB1033 as tb1_JB1033"
        SQLtxt &= ",tb1.JB1035 as tb1_JB1035"
        SQLtxt &= ",tb1.JB1036 as tb1_JB1036"
        SQLtxt &= ",tb1.JB1037 as tb1_JB1037"
        SQLtxt &= ",tb1.JB1039 as tb1_JB1039"
        SQLtxt &= ",tb1.JB1041 as tb1_JB1041"
        SQLtxt &= ",tb1.JB1042 as tb1_JB1042"
        SQLtxt &= ",tb1.JB1043 as tb1_JB1043"
        SQLtxt &= ",tb1.JB1045 as tb1_JB1045"
        SQLtxt &= ",tb1.JB1046 as tb1_JB1046"
        SQLtxt &= ",tb1.JB1047 as tb1_JB1047"
        SQLtxt &= ",tb1.JB1049 as tb1_JB1049"
        SQLtxt &= ",tb1.JB1051 as tb1_JB1051"
        SQLtxt &= ",tb1.JB1052 as tb1_JB1052"
        SQLtxt &= ",tb1.JB1053 as tb1_JB1053"
        SQLtxt &= ",tb1.JB1055 as tb1_JB1055"
        SQLtxt &= ",tb1.JB1056 as tb1_JB1056"
        SQLtxt &= ",tb1.JB1057 as tb1_JB1057"
        SQLtxt &= ",tb1.JB1059 as tb1_JB1059"
        SQLtxt &= ",tb1.JB1061 as tb1_JB1061"
        SQLtxt &= ",tb1.JB1062 as tb1_JB1062"
        SQLtxt &= ",tb1.JB1063 as tb1_JB1063"
        SQLtxt &= ",tb1.JB1065 as tb1_JB1065"
        SQLtxt &= ",tb1.JB1066 as tb1_JB1066"
        SQLtxt &= ",tb1.JB1067 as tb1_JB1067"
        SQLtxt &= ",tb1.JB1069 as tb1_JB1069"
        SQLtxt &= ",tb1.JB1071 as tb1_JB1071"
        SQLtxt &= ",tb1.JB1072 as tb1_JB1072"
        SQLtxt &= ",tb1.JB1073 as tb1_JB1073"
        SQLtxt &= ",tb1.JB1075 as tb1_JB1075"
        SQLtxt &= ",tb1.JB1076 as tb1_JB1076"
        SQLtxt &= ",tb1.JB1077 as tb1_JB1077"
        SQLtxt &= ",tb1.JB1079 as tb1_JB1079"
        SQLtxt &= ",tb1.JB1081 as tb1_JB1081"
        SQLtxt &= ",tb1.JB1082 as tb1_JB1082"
        SQLtxt &= ",tb1.JB1083 as tb1_JB1083"
        SQLtxt &= ",tb1.JB1085 as tb1_JB1085"
        SQLtxt &= ",tb1.JB1086 as tb1_JB1086"
        SQLtxt &= ",tb1.JB1087 as tb1_JB1087"
        SQLtxt &= ",tb1.JB1089 as tb1_JB1089"
        SQLtxt &= ",tb1.JB1091 as tb1_JB1091"
        SQLtxt &= ",tb1.JB1092 as tb1_JB1092"
        SQLtxt &= ",tb1.JB1093 as tb1_JB1093"
        SQLtxt &= ",tb1.JB1095 as tb1_JB1095"
        SQLtxt &= ",tb1.JB1096 as tb1_JB1096"
        SQLtxt &= ",tb1.JB1097 as tb1_JB1097"
        SQLtxt &= ",tb1.JB1099 as tb1_JB1099"
        SQLtxt &= ",tb1.JB1101 as tb1_JB1101"
        SQLtxt &= ",tb1.JB1102 as tb1_JB1102"
        SQLtxt &= ",tb1.JB1103 as tb1_JB1103"
        SQLtxt &= ",tb1.JB1105 as tb1_JB1105"
        SQLtxt &= ",tb1.JB1106 as tb1_JB1106"
        SQLtxt &= ",tb1.JB1107 as tb1_JB1107"
        SQLtxt &= ",tb1.JB1109 as tb1_JB1109"
        SQLtxt &= ",tb2.JB1111 as tb2_JB1111"
        SQLtxt &= ",tb2.JB1112 as tb2_JB1112"
        SQLtxt &= ",tb2.JB1113 as tb2_JB1113"
        SQLtxt &= ",tb2.JB1115 as tb2_JB1115"
        SQLtxt &= ",tb2.JB1116 as tb2_JB1116"
        SQLtxt &= ",tb2.JB1117 as tb2_JB1117"
        SQLtxt &= ",tb2.JB1119 as tb2_JB1119"
        SQLtxt &= ",tb2.JB1121 as tb2_JB1121"
        SQLtxt &= ",tb2.JB1122 as tb2_JB1122"
        SQLtxt &= ",tb2.JB1123 as tb2_JB1123"
        SQLtxt &= ",tb2.JB1125 as tb2_JB1125"
        SQLtxt &= ",tb2.JB1126 as tb2_JB1126"
        SQLtxt &= ",tb2.JB1127 as tb2_JB1127"
        SQLtxt &= ",tb2.JB1129 as tb2_JB1129"
        SQLtxt &= ",tb2.JB1131 as tb2_JB1131"
        SQLtxt &= ",tb2.JB1132 as tb2_JB1132"
        SQLtxt &= ",tb2.JB1133 as tb2_JB1133"
        SQLtxt &= ",tb2.JB1135 as tb2_JB1135"
        SQLtxt &= ",tb2.JB1136 as tb2_JB1136"
        SQLtxt &= ",tb2.JB1137 as tb2_JB1137"
        SQLtxt &= ",tb2.JB1139 as tb2_JB1139"
        SQLtxt &= ",tb2.JB1141 as tb2_JB1141"
        SQLtxt &= ",tb2.JB1142 as tb2_JB1142"
        SQLtxt &= ",tb2.JB1143 as tb2_JB1143"
        SQLtxt &= ",tb2.JB1145 as tb2_JB1145"
        SQLtxt &= ",tb2.JB1146 as tb2_JB1146"
        SQLtxt &= ",tb2.JB1147 as tb2_JB1147"
        SQLtxt &= ",tb2.JB1149 as tb2_JB1149"
        SQLtxt &= ",tb2.JB1151 as tb2_JB1151"
        SQLtxt &= ",tb2.JB1152 as tb2_JB1152"
        SQLtxt &= ",tb2.JB1153 as tb2_JB1153"
        SQLtxt &= ",tb2.JB1155 as tb2_JB1155"
        SQLtxt &= ",tb2.JB1156 as tb2_JB1156"
        SQLtxt &= ",tb2.JB1157 as tb2_JB1157"
        SQLtxt &= ",tb2.JB1159 as tb2_JB1159"
        SQLtxt &= ",tb2.JB1161 as tb2_JB1161"
        SQLtxt &= ",tb2.JB1162 as tb2_JB1162"
        SQLtxt &= ",tb2.JB1163 as tb2_JB1163"
        SQLtxt &= ",tb2.JB1165 as tb2_JB1165"
        SQLtxt &= ",tb2.JB1166 as tb2_JB1166"
        SQLtxt &= ",tb2.JB1167 as tb2_JB1167"
        SQLtxt &= ",tb2.JB1169 as tb2_JB1169"
        SQLtxt &= ",tb2.JB1171 as tb2_JB1171"
        SQLtxt &= ",tb2.JB1172 as tb2_JB1172"
        SQLtxt &= ",tb2.JB1173 as tb2_JB1173"
        SQLtxt &= ",tb2.JB1175 as tb2_JB1175"
        SQLtxt &= ",tb2.JB1176 as tb2_JB1176"
        SQLtxt &= ",tb2.JB1177 as tb2_JB1177"
        SQLtxt &= ",tb2.JB1179 as tb2_JB1179"
        SQLtxt &= ",tb2.JB1281 as tb2_JB1281"
        SQLtxt &= ",tb2.JB1282 as tb2_JB1282"
        SQLtxt &= ",tb2.JB1283 as tb2_JB1283"
        SQLtxt &= ",tb2.JB1285 as tb2_JB1285"
        SQLtxt &= ",tb2.JB1286 as tb2_JB1286"
        SQLtxt &= ",tb2.JB1287 as tb2_JB1287"
        SQLtxt &= ",tb2.JB1289 as tb2_JB1289"
        ' Same four GetWareki literal columns as the division 5 query, built from gﾈﾝﾄﾞ.
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQLtxt &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQLtxt &= ", hm1.TNM as hm1_TNM"
        SQLtxt &= ", hm1.HNM as hm1_HNM"
        SQLtxt &= ", tm1.TNM as tm1_TNM"
        SQLtxt &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLtxt &= ", jm1.印刷F as jm1_印刷F"
        SQLtxt &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLtxt &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQLtxt &= ", gm1.GENGO as gm1_GENGO"
        SQLtxt &= ", gm1.SDATE as gm1_SDATE"

        SQLtxt &= ", gm2.GENGO as gm2_GENGO"
        SQLtxt &= ", gm2.SDATE as gm2_SDATE"

        SQLtxt &= ", gm3.GENGO as gm3_GENGO"
        SQLtxt &= ", gm3.SDATE as gm3_SDATE"

        ' Same base-date rule: 1 through 299, 0 or 999 gives gﾈﾝｹﾞﾂ minus three months; any other
        ' insurer number gives minus two.
        Dim セピアbaseDate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 _
                    Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
                    Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' Culture-formatted date text, as in the division 5 query.
        SQLtxt &= ",'" & セピアbaseDate & "' as stuki"

        SQLtxt &= " from JB05001 as tb1"
        ' Inner join: tb1 rows without a division 6 JB050012 partner are left out.
        SQLtxt &= " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"
        SQLtxt &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLtxt &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Prefecture-wide status row (HCD 000, DIV 'J'). Distinct matching rows repeat the tb1
        ' row.
        SQLtxt &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        SQLtxt &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm3 on gm3.SDATE <= '" & セピアbaseDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & セピアbaseDate.ToString("yyyyMMdd") & "'"

        ' The only filter change from the division 5 query: division 6 for the same year and
        ' prefecture.
        SQLtxt &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
              " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
              " and  tb1.DIV = 6"

        SQLtxt &= ";"

        'SQL実行
        Try
            ' Success depends only on PrintExec's return value.
            If PrintExec("JB526印", SQLtxt) Then
                '成功時
                RtnValue = True
            End If
        Catch ex As Exception
            ' Wrapped with the JB526印 prefix so the failing report can be identified.
            Throw New Exception("JB526印" & ex.Message, ex)
        End Try

        Return RtnValue

    End Function

End Class
