' Builds one SQL SELECT per report and hands it, with the report name, to PrintExec; the two
' functions differ only in the columns they read and the DIV value they filter on. Each reads
' JB05001 inner-joined to JB050012 for the year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and
' left-joins master tables so missing master rows leave nulls rather than drop data. Fixed values
' (four cm.GetWareki results and a date derived from gﾈﾝｹﾞﾂ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) are written into the
' SQL as literal columns, so every row carries the same values. Those shared fields must be set
' before either function is called. A function returns True only when PrintExec returns True, and
' rethrows any exception with the report name as a prefix.
Imports System.Web.Configuration
Imports System.Web.UI
Imports System.Data.OleDb
Imports TALBETRA.ClsLogicJ
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrintJ
    Inherits Page

    ''' <summary>
    ''' Selects DIV 3 data and prints report JB523印. From each JB05001 group 101 to 110 it reads the
    ''' columns ending in 1, 2, 3, 5, 6 and 9 (60 columns). From JB050012 groups 111 to 117 and 128
    ''' it reads the same endings (48 columns).
    ''' </summary>
    Public Function JB523印_Print() As Boolean
        ' The result stays False unless PrintExec returns True below. A False return from
        ' PrintExec is passed on as False without an exception.
        JB523印_Print = False
        Dim w_SQL As String = ""
        ' Each column is aliased with its table prefix (tb1_ or tb2_) so same-shaped names from
        ' the two tables stay distinct in the result set.
        w_SQL = "select "
        w_SQL = w_SQL & " tb1.NENDO as tb1_NENDO"
        w_SQL = w_SQL & ",tb1.TCD as tb1_TCD"
        w_SQL = w_SQL & ",tb1.JB1011 as tb1_JB1011"
        w_SQL = w_SQL & ",tb1.JB1012 as tb1_JB1012"
        w_SQL = w_SQL & ",tb1.JB1013 as tb1_JB1013"
        w_SQL = w_SQL & ",tb1.JB1015 as tb1_JB1015"
        w_SQL = w_SQL & ",tb1.JB1016 as tb1_JB1016"
        w_SQL = w_SQL & ",tb1.JB1019 as tb1_JB1019"
        w_SQL = w_SQL & ",tb1.JB1021 as tb1_JB1021"
        w_SQL = w_SQL & ",tb1.JB1022 as tb1_JB1022"
        w_SQL = w_SQL & ",tb1.JB1023 as tb1_JB1023"
        w_SQL = w_SQL & ",tb1.JB1025 as tb1_JB1025"
        w_SQL = w_SQL & ",tb1.JB1026 as tb1_JB1026"
        w_SQL = w_SQL & ",tb1.JB1029 as tb1_JB1029"
        w_SQL = w_SQL & ",tb1.JB1031 as tb1_JB1031"
        w_SQL = w_SQL & ",tb1.JB1032 as tb1_JB1032"
        w_SQL = w_SQL & ",tb1.JB1033 as tb1_JB1033"
        w_SQL = w_SQL & ",tb1.JB1035 as tb1_JB1035"
        w_SQL = w_SQL & ",tb1.JB1036 as tb1_JB1036"
        w_SQL = w_SQL & ",tb1.JB1039 as tb1_JB1039"
        w_SQL = w_SQL & ",tb1.JB1041 as tb1_JB1041"
        w_SQL = w_SQL & ",tb1.JB1042 as tb1_JB1042"
        w_SQL = w_SQL & ",tb1.JB1043 as tb1_JB1043"
        w_SQL = w_SQL & ",tb1.JB1045 as tb1_JB1045"
        w_SQL = w_SQL & ",tb1.JB1046 as tb1_JB1046"
        w_SQL = w_SQL & ",tb1.JB1049 as tb1_JB1049"
        w_SQL = w_SQL & ",tb1.JB1051 as tb1_JB1051"
        w_SQL = w_SQL & ",tb1.JB1052 as tb1_JB1052"
        w_SQL = w_SQL & ",tb1.JB1053 as tb1_JB1053"
        w_SQL = w_SQL & ",tb1.JB1055 as tb1_JB1055"
        w_SQL = w_SQL & ",tb1.JB1056 as tb1_JB1056"
        w_SQL = w_SQL & ",tb1.JB1059 as tb1_JB1059"
        w_SQL = w_SQL & ",tb1.JB1061 as tb1_JB1061"
        w_SQL = w_SQL & ",tb1.JB1062 as tb1_JB1062"
        w_SQL = w_SQL & ",tb1.JB1063 as tb1_JB1063"
        w_SQL = w_SQL & ",tb1.JB1065 as tb1_JB1065"
        w_SQL = w_SQL & ",tb1.JB1066 as tb1_JB1066"
        w_SQL = w_SQL & ",tb1.JB1069 as tb1_JB1069"
        w_SQL = w_SQL & ",tb1.JB1071 as tb1_JB1071"
        w_SQL = w_SQL & ",tb1.JB1072 as tb1_JB1072"
        w_SQL = w_SQL & ",tb1.JB1073 as tb1_JB1073"
        w_SQL = w_SQL & ",tb1.JB1075 as tb1_JB1075"
        w_SQL = w_SQL & ",tb1.JB1076 as tb1_JB1076"
        w_SQL = w_SQL & ",tb1.JB1079 as tb1_JB1079"
        w_SQL = w_SQL & ",tb1.JB1081 as tb1_JB1081"
        w_SQL = w_SQL & ",tb1.JB1082 as tb1_JB1082"
        w_SQL = w_SQL & ",tb1.JB1083 as tb1_JB1083"
        w_SQL = w_SQL & ",tb1.JB1085 as tb1_JB1085"
        w_SQL = w_SQL & ",tb1.JB1086 as tb1_JB1086"
        w_SQL = w_SQL & ",tb1.JB1089 as tb1_JB1089"
        w_SQL = w_SQL & ",tb1.JB1091 as tb1_JB1091"
        w_SQL = w_SQL & ",tb1.JB1092 as tb1_JB1092"
        w_SQL = w_SQL & ",tb1.JB1093 as tb1_JB1093"
        w_SQL = w_SQL & ",tb1.JB1095 as tb1_JB1095"
        w_SQL = w_SQL & ",tb1.JB1096 as tb1_JB1096"
        w_SQL = w_SQL & ",tb1.JB1099 as tb1_JB1099"
        w_SQL = w_SQL & ",tb1.JB1101 as tb1_JB1101"
        w_SQL = w_SQL & ",tb1.JB1102 as tb1_JB1102"
        w_SQL = w_SQL & ",tb1.JB1103 as tb1_JB1103"
        w_SQL = w_SQL & ",tb1.JB1105 as tb1_JB1105"
        w_SQL = w_SQL & ",tb1.JB1106 as tb1_JB1106"
        w_SQL = w_SQL & ",tb1.JB1109 as tb1_JB1109"
        ' The JB050012 columns begin here. Groups 111 to 117 run in order, and the list then jumps
        ' to group 128 with no 118 to 127.
        w_SQL = w_SQL & ",tb2.JB1111 as tb2_JB1111"
        w_SQL = w_SQL & ",tb2.JB1112 as tb2_JB1112"
        w_SQL = w_SQL & ",tb2.JB1113 as tb2_JB1113"
        w_SQL = w_SQL & ",tb2.JB1115 as tb2_JB1115"
        w_SQL = w_SQL & ",tb2.JB1116 as tb2_JB1116"
        w_SQL = w_SQL & ",tb2.JB1119 as tb2_JB1119"
        w_SQL = w_SQL & ",tb2.JB1121 as tb2_JB1121"
        w_SQL = w_SQL & ",tb2.JB1122 as tb2_JB1122"
        w_SQL = w_SQL & ",tb2.JB1123 as tb2_JB1123"
        w_SQL = w_SQL & ",tb2.JB1125 as tb2_JB1125"
        w_SQL = w_SQL & ",tb2.JB1126 as tb2_JB1126"
        w_SQL = w_SQL & ",tb2.JB1129 as tb2_JB1129"
        w_SQL = w_SQL & ",tb2.JB1131 as tb2_JB1131"
        w_SQL = w_SQL & ",tb2.JB1132 as tb2_JB1132"
        w_SQL = w_SQL & ",tb2.JB1133 as tb2_JB1133"
        w_SQL = w_SQL & ",tb2.JB1135 as tb2_JB1135"
        w_SQL = w_SQL & ",tb2.JB1136 as tb2_JB1136"
        w_SQL = w_SQL & ",tb2.JB1139 as tb2_JB1139"
        w_SQL = w_SQL & ",tb2.JB1141 as tb2_JB1141"
        w_SQL = w_SQL & ",tb2.JB1142 as tb2_JB1142"
        w_SQL = w_SQL & ",tb2.JB1143 as tb2_JB1143"
        w_SQL = w_SQL & ",tb2.JB1145 as tb2_JB1145"
        w_SQL = w_SQL & ",tb2.JB1146 as tb2_JB1146"
        w_SQL = w_SQL & ",tb2.JB1149 as tb2_JB1149"
        w_SQL = w_SQL & ",tb2.JB1151 as tb2_JB1151"
        w_SQL = w_SQL & ",tb2.JB1152 as tb2_JB1152"
        w_SQL = w_SQL & ",tb2.JB1153 as tb2_JB1153"
        w_SQL = w_SQL & ",tb2.JB1155 as tb2_JB1155"
        w_SQL = w_SQL & ",tb2.JB1156 as tb2_JB1156"
        w_SQL = w_SQL & ",tb2.JB1159 as tb2_JB1159"
        w_SQL = w_SQL & ",tb2.JB1161 as tb2_JB1161"
        w_SQL = w_SQL & ",tb2.JB1162 as tb2_JB1162"
        w_SQL = w_SQL & ",tb2.JB1163 as tb2_JB1163"
        w_SQL = w_SQL & ",tb2.JB1165 as tb2_JB1165"
        w_SQL = w_SQL & ",tb2.JB1166 as tb2_JB1166"
        w_SQL = w_SQL & ",tb2.JB1169 as tb2_JB1169"
        w_SQL = w_SQL & ",tb2.JB1171 as tb2_JB1171"
        w_SQL = w_SQL & ",tb2.JB1172 as tb2_JB1172"
        w_SQL = w_SQL & ",tb2.JB1173 as tb2_JB1173"
        w_SQL = w_SQL & ",tb2.JB1175 as tb2_JB1175"
        w_SQL = w_SQL & ",tb2.JB1176 as tb2_JB1176"
        w_SQL = w_SQL & ",tb2.JB1179 as tb2_JB1179"
        ' Group 128 uses the same six endings as the groups above it.
        w_SQL = w_SQL & ",tb2.JB1281 as tb2_JB1281"
        w_SQL = w_SQL & ",tb2.JB1282 as tb2_JB1282"
        w_SQL = w_SQL & ",tb2.JB1283 as tb2_JB1283"
        w_SQL = w_SQL & ",tb2.JB1285 as tb2_JB1285"
        w_SQL = w_SQL & ",tb2.JB1286 as tb2_JB1286"
        w_SQL = w_SQL & ",tb2.JB1289 as tb2_JB1289"

        ' Four literal columns for gﾈﾝﾄﾞ shifted by -2, -1, 0 and +1 years, with spaces stripped
        ' from each GetWareki result. If gﾈﾝﾄﾞ is 2020-04-01, GetWareki receives 2018-04-01,
        ' 2019-04-01, 2020-04-01 and 2021-04-01. The values are quoted text and are the same on
        ' every row.
        w_SQL = w_SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        w_SQL = w_SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        w_SQL = w_SQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        w_SQL = w_SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        ' hm1 and tm1 are left joins, so these columns are null when no master row matches.
        w_SQL = w_SQL & ", hm1.TNM as hm1_TNM"
        w_SQL = w_SQL & ", hm1.HNM as hm1_HNM"
        w_SQL = w_SQL & ", tm1.TNM as tm1_TNM"
        ' Takes oldhcd when it is positive, otherwise hcd, as three digits with leading zeros.
        ' With oldhcd 0 and hcd 7 the result is "007", and with oldhcd 12 it is "012". With no hm1
        ' match, both are null and the result is null.
        w_SQL = w_SQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        w_SQL = w_SQL & ", jm1.印刷F as jm1_印刷F"
        w_SQL = w_SQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Formats the time as 24-hour text, for example "14:05:09".
        w_SQL = w_SQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range holds gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' Stuki respectively. These are set up by the joins below.
        w_SQL = w_SQL & ", gm1.GENGO as gm1_GENGO"
        w_SQL = w_SQL & ", gm1.SDATE as gm1_SDATE"
        w_SQL = w_SQL & ", gm2.GENGO as gm2_GENGO"
        w_SQL = w_SQL & ", gm2.SDATE as gm2_SDATE"
        w_SQL = w_SQL & ", gm3.GENGO as gm3_GENGO"
        w_SQL = w_SQL & ", gm3.SDATE as gm3_SDATE"

        ' In VB, And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999, and those
        ' codes go back three months; every other code goes back two. With gﾈﾝｹﾞﾂ at 2021-06-01,
        ' code 150 gives 2021-03-01 and code 300 gives 2021-04-01. DateAdd clamps the day, so
        ' 2021-05-31 minus three months gives 2021-02-28. IIf evaluates both DateAdd calls every
        ' time.
        Dim Stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is turned into text with the default Date-to-String conversion, which follows
        ' the current culture. This differs from the fixed yyyyMMdd form used for the gm3 join.
        w_SQL = w_SQL & ",'" & Stuki & "' as stuki"

        ' The inner join keeps only NENDO/TCD/DIV keys present in both tables. A key in only one
        ' of them is missing from the report.
        w_SQL = w_SQL & " from JB05001 as tb1"
        w_SQL = w_SQL & " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"

        ' hm1 is matched on tb1.HCD as well as TCD. tm1 is matched on TCD alone, so a duplicate
        ' TCD in that master would repeat rows.
        w_SQL = w_SQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        w_SQL = w_SQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses duplicate rows. The join ignores tb1.HCD and
        ' takes only HCD 000 with DIV 'J', so each distinct matching row repeats every tb1 row
        ' once.
        w_SQL = w_SQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' yyyyMMdd text sorts in the same order as the dates, so these string comparisons act as a
        ' date-range lookup. A date inside two overlapping ranges would double the rows, and a
        ' date in no range leaves nulls.
        w_SQL = w_SQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        w_SQL = w_SQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        w_SQL = w_SQL & " left join GENGO as gm3 on gm3.SDATE <= '" & Stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ in its default string form, inside quotes. TCD is inserted
        ' unquoted as a number. Because tb2 is joined on DIV, the DIV 3 filter applies to both
        ' tables.
        w_SQL = w_SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.DIV = 3"
        w_SQL = w_SQL & ";"
        ' Any exception from PrintExec is rethrown with the report name prefixed to its message,
        ' with no separator, and the original kept as InnerException.
        Try
            ' The name passed here identifies the report to PrintExec, alongside the finished SQL.
            If PrintExec("JB523印", w_SQL) = True Then
                JB523印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("JB523印" + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Selects DIV 4 data and prints report JB524印. Each JB05001 group also reads its columns
    ''' ending in 7 and 8, giving 80 columns. Each JB050012 group reads endings 1, 2, 3, 5, 6, 7, 8
    ''' and 9, giving 64 columns. The joins, literal columns and Stuki rule match JB523印_Print.
    ''' </summary>
    Public Function JB524印_Print() As Boolean
        ' Returns False unless PrintExec reports success.
        JB524印_Print = False
        Dim w_SQL As String = ""
        w_SQL = "select "
        w_SQL = w_SQL & " tb1.NENDO as tb1_NENDO"
        w_SQL = w_SQL & ",tb1.TCD as tb1_TCD"
        w_SQL = w_SQL & ",tb1.JB1011 as tb1_JB1011"
        w_SQL = w_SQL & ",tb1.JB1012 as tb1_JB1012"
        w_SQL = w_SQL & ",tb1.JB1013 as tb1_JB1013"
        w_SQL = w_SQL & ",tb1.JB1015 as tb1_JB1015"
        w_SQL = w_SQL & ",tb1.JB1016 as tb1_JB1016"
        ' The columns ending in 7 sit inside their groups, while the columns ending in 8 for
        ' JB05001 come after the last group.
        w_SQL = w_SQL & ",tb1.JB1017 as tb1_JB1017"
        w_SQL = w_SQL & ",tb1.JB1019 as tb1_JB1019"
        w_SQL = w_SQL & ",tb1.JB1021 as tb1_JB1021"
        w_SQL = w_SQL & ",tb1.JB1022 as tb1_JB1022"
        w_SQL = w_SQL & ",tb1.JB1023 as tb1_JB1023"
        w_SQL = w_SQL & ",tb1.JB1025 as tb1_JB1025"
        w_SQL = w_SQL & ",tb1.JB1026 as tb1_JB1026"
        w_SQL = w_SQL & ",tb1.JB1027 as tb1_JB1027"
        w_SQL = w_SQL & ",tb1.JB1029 as tb1_JB1029"
        w_SQL = w_SQL & ",tb1.JB1031 as tb1_JB1031"
        w_SQL = w_SQL & ",tb1.JB1032 as tb1_JB1032"
        w_SQL = w_SQL & ",tb1.JB1033 as tb1_JB1033"
        w_SQL = w_SQL & ",tb1.JB1035 as tb1_JB1035"
        w_SQL = w_SQL & ",tb1.JB1036 as tb1_JB1036"
        w_SQL = w_SQL & ",tb1.JB1037 as tb1_JB1037"
        w_SQL = w_SQL & ",tb1.JB1039 as tb1_JB1039"
        w_SQL = w_SQL & ",tb1.JB1041 as tb1_JB1041"
        w_SQL = w_SQL & ",tb1.JB1042 as tb1_JB1042"
        w_SQL = w_SQL & ",tb1.JB1043 as tb1_JB1043"
        w_SQL = w_SQL & ",tb1.JB1045 as tb1_JB1045"
        w_SQL = w_SQL & ",tb1.JB1046 as tb1_JB1046"
        w_SQL = w_SQL & ",tb1.JB1047 as tb1_JB1047"
        w_SQL = w_SQL & ",tb1.JB1049 as tb1_JB1049"
        w_SQL = w_SQL & ",tb1.JB1051 as tb1_JB1051"
        w_SQL = w_SQL & ",tb1.JB1052 as tb1_JB1052"
        w_SQL = w_SQL & ",tb1.JB1053 as tb1_JB1053"
        w_SQL = w_SQL & ",tb1.JB1055 as tb1_JB1055"
        w_SQL = w_SQL & ",tb1.JB1056 as tb1_JB1056"
        w_SQL = w_SQL & ",tb1.JB1057 as tb1_JB1057"
        w_SQL = w_SQL & ",tb1.JB1059 as tb1_JB1059"
        w_SQL = w_SQL & ",tb1.JB1061 as tb1_JB1061"
        w_SQL = w_SQL & ",tb1.JB1062 as tb1_JB1062"
        w_SQL = w_SQL & ",tb1.JB1063 as tb1_JB1063"
        w_SQL = w_SQL & ",tb1.JB1065 as tb1_JB1065"
        w_SQL = w_SQL & ",tb1.JB1066 as tb1_JB1066"
        w_SQL = w_SQL & ",tb1.JB1067 as tb1_JB1067"
        w_SQL = w_SQL & ",tb1.JB1069 as tb1_JB1069"
        w_SQL = w_SQL & ",tb1.JB1071 as tb1_JB1071"
        w_SQL = w_SQL & ",tb1.JB1072 as tb1_JB1072"
        w_SQL = w_SQL & ",tb1.JB1073 as tb1_JB1073"
        w_SQL = w_SQL & ",tb1.JB1075 as tb1_JB1075"
        w_SQL = w_SQL & ",tb1.JB1076 as tb1_JB1076"
        w_SQL = w_SQL & ",tb1.JB1077 as tb1_JB1077"
        w_SQL = w_SQL & ",tb1.JB1079 as tb1_JB1079"
        w_SQL = w_SQL & ",tb1.JB1081 as tb1_JB1081"
        w_SQL = w_SQL & ",tb1.JB1082 as tb1_JB1082"
        w_SQL = w_SQL & ",tb1.JB1083 as tb1_JB1083"
        w_SQL = w_SQL & ",tb1.JB1085 as tb1_JB1085"
        w_SQL = w_SQL & ",tb1.JB1086 as tb1_JB1086"
        w_SQL = w_SQL & ",tb1.JB1087 as tb1_JB1087"
        w_SQL = w_SQL & ",tb1.JB1089 as tb1_JB1089"
        w_SQL = w_SQL & ",tb1.JB1091 as tb1_JB1091"
        w_SQL = w_SQL & ",tb1.JB1092 as tb1_JB1092"
        w_SQL = w_SQL & ",tb1.JB1093 as tb1_JB1093"
        w_SQL = w_SQL & ",tb1.JB1095 as tb1_JB1095"
        w_SQL = w_SQL & ",tb1.JB1096 as tb1_JB1096"
        w_SQL = w_SQL & ",tb1.JB1097 as tb1_JB1097"
        w_SQL = w_SQL & ",tb1.JB1099 as tb1_JB1099"
        w_SQL = w_SQL & ",tb1.JB1101 as tb1_JB1101"
        w_SQL = w_SQL & ",tb1.JB1102 as tb1_JB1102"
        w_SQL = w_SQL & ",tb1.JB1103 as tb1_JB1103"
        w_SQL = w_SQL & ",tb1.JB1105 as tb1_JB1105"
        w_SQL = w_SQL & ",tb1.JB1106 as tb1_JB1106"
        w_SQL = w_SQL & ",tb1.JB1107 as tb1_JB1107"
        w_SQL = w_SQL & ",tb1.JB1109 as tb1_JB1109"
        ' The JB10x8 columns are added after JB1109 rather than in group order. Because every
        ' column is aliased, this changes only column position, not names.
        w_SQL = w_SQL & ",tb1.JB1018 as tb1_JB1018"
        w_SQL = w_SQL & ",tb1.JB1028 as tb1_JB1028"
        w_SQL = w_SQL & ",tb1.JB1038 as tb1_JB1038"
        w_SQL = w_SQL & ",tb1.JB1048 as tb1_JB1048"
        w_SQL = w_SQL & ",tb1.JB1058 as tb1_JB1058"
        w_SQL = w_SQL & ",tb1.JB1068 as tb1_JB1068"
        w_SQL = w_SQL & ",tb1.JB1078 as tb1_JB1078"
        w_SQL = w_SQL & ",tb1.JB1088 as tb1_JB1088"
        w_SQL = w_SQL & ",tb1.JB1098 as tb1_JB1098"
        w_SQL = w_SQL & ",tb1.JB1108 as tb1_JB1108"
        ' Unlike JB05001, the JB050012 columns ending in 7 and 8 are listed within each group.
        w_SQL = w_SQL & ",tb2.JB1111 as tb2_JB1111"
        w_SQL = w_SQL & ",tb2.JB1112 as tb2_JB1112"
        w_SQL = w_SQL & ",tb2.JB1113 as tb2_JB1113"
        w_SQL = w_SQL & ",tb2.JB1115 as tb2_JB1115"
        w_SQL = w_SQL & ",tb2.JB1116 as tb2_JB1116"
        w_SQL = w_SQL & ",tb2.JB1117 as tb2_JB1117"
        w_SQL = w_SQL & ",tb2.JB1118 as tb2_JB1118"
        w_SQL = w_SQL & ",tb2.JB1119 as tb2_JB1119"
        w_SQL = w_SQL & ",tb2.JB1121 as tb2_JB1121"
        w_SQL = w_SQL & ",tb2.JB1122 as tb2_JB1122"
        w_SQL = w_SQL & ",tb2.JB1123 as tb2_JB1123"
        w_SQL = w_SQL & ",tb2.JB1125 as tb2_JB1125"
        w_SQL = w_SQL & ",tb2.JB1126 as tb2_JB1126"
        w_SQL = w_SQL & ",tb2.JB1127 as tb2_JB1127"
        w_SQL = w_SQL & ",tb2.JB1128 as tb2_JB1128"
        w_SQL = w_SQL & ",tb2.JB1129 as tb2_JB1129"
        w_SQL = w_SQL & ",tb2.JB1131 as tb2_JB1131"
        w_SQL = w_SQL & ",tb2.JB1132 as tb2_JB1132"
        w_SQL = w_SQL & ",tb2.JB1133 as tb2_JB1133"
        w_SQL = w_SQL & ",tb2.JB1135 as tb2_JB1135"
        w_SQL = w_SQL & ",tb2.JB1136 as tb2_JB1136"
        w_SQL = w_SQL & ",tb2.JB1137 as tb2_JB1137"
        w_SQL = w_SQL & ",tb2.JB1138 as tb2_JB1138"
        w_SQL = w_SQL & ",tb2.JB1139 as tb2_JB1139"
        w_SQL = w_SQL & ",tb2.JB1141 as tb2_JB1141"
        w_SQL = w_SQL & ",tb2.JB1142 as tb2_JB1142"
        w_SQL = w_SQL & ",tb2.JB1143 as tb2_JB1143"
        w_SQL = w_SQL & ",tb2.JB1145 as tb2_JB1145"
        w_SQL = w_SQL & ",tb2.JB1146 as tb2_JB1146"
        w_SQL = w_SQL & ",tb2.JB1147 as tb2_JB1147"
        w_SQL = w_SQL & ",tb2.JB1148 as tb2_JB1148"
        w_SQL = w_SQL & ",tb2.JB1149 as tb2_JB1149"
        w_SQL = w_SQL & ",tb2.JB1151 as tb2_JB1151"
        w_SQL = w_SQL & ",tb2.JB1152 as tb2_JB1152"
        w_SQL = w_SQL & ",tb2.JB1153 as tb2_JB1153"
        w_SQL = w_SQL & ",tb2.JB1155 as tb2_JB1155"
        w_SQL = w_SQL & ",tb2.JB1156 as tb2_JB1156"
        w_SQL = w_SQL & ",tb2.JB1157 as tb2_JB1157"
        w_SQL = w_SQL & ",tb2.JB1158 as tb2_JB1158"
        w_SQL = w_SQL & ",tb2.JB1159 as tb2_JB1159"
        w_SQL = w_SQL & ",tb2.JB1161 as tb2_JB1161"
        w_SQL = w_SQL & ",tb2.JB1162 as tb2_JB1162"
        w_SQL = w_SQL & ",tb2.JB1163 as tb2_JB1163"
        w_SQL = w_SQL & ",tb2.JB1165 as tb2_JB1165"
        w_SQL = w_SQL & ",tb2.JB1166 as tb2_JB1166"
        w_SQL = w_SQL & ",tb2.JB1167 as tb2_JB1167"
        w_SQL = w_SQL & ",tb2.JB1168 as tb2_JB1168"
        w_SQL = w_SQL & ",tb2.JB1169 as tb2_JB1169"
        w_SQL = w_SQL & ",tb2.JB1171 as tb2_JB1171"
        w_SQL = w_SQL & ",tb2.JB1172 as tb2_JB1172"
        w_SQL = w_SQL & ",tb2.JB1173 as tb2_JB1173"
        w_SQL = w_SQL & ",tb2.JB1175 as tb2_JB1175"
        w_SQL = w_SQL & ",tb2.JB1176 as tb2_JB1176"
        w_SQL = w_SQL & ",tb2.JB1177 as tb2_JB1177"
        w_SQL = w_SQL & ",tb2.JB1178 as tb2_JB1178"
        w_SQL = w_SQL & ",tb2.JB1179 as tb2_JB1179"
        ' Group 128 follows group 117 with all eight endings, matching the groups above.
        w_SQL = w_SQL & ",tb2.JB1281 as tb2_JB1281"
        w_SQL = w_SQL & ",tb2.JB1282 as tb2_JB1282"
        w_SQL = w_SQL & ",tb2.JB1283 as tb2_JB1283"
        w_SQL = w_SQL & ",tb2.JB1285 as tb2_JB1285"
        w_SQL = w_SQL & ",tb2.JB1286 as tb2_JB1286"
        w_SQL = w_SQL & ",tb2.JB1287 as tb2_JB1287"
        w_SQL = w_SQL & ",tb2.JB1288 as tb2_JB1288"
        w_SQL = w_SQL & ",tb2.JB1289 as tb2_JB1289"

        ' Same four literal columns as in JB523印_Print, for years -2 to +1 around gﾈﾝﾄﾞ.
        w_SQL = w_SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        w_SQL = w_SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        w_SQL = w_SQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        w_SQL = w_SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        w_SQL = w_SQL & ", hm1.TNM as hm1_TNM"
        w_SQL = w_SQL & ", hm1.HNM as hm1_HNM"
        w_SQL = w_SQL & ", tm1.TNM as tm1_TNM"
        ' Same rule as before: a positive oldhcd wins over hcd, padded to three digits.
        w_SQL = w_SQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        w_SQL = w_SQL & ", jm1.印刷F as jm1_印刷F"
        w_SQL = w_SQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        w_SQL = w_SQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        w_SQL = w_SQL & ", gm1.GENGO as gm1_GENGO"
        w_SQL = w_SQL & ", gm1.SDATE as gm1_SDATE"
        w_SQL = w_SQL & ", gm2.GENGO as gm2_GENGO"
        w_SQL = w_SQL & ", gm2.SDATE as gm2_SDATE"
        w_SQL = w_SQL & ", gm3.GENGO as gm3_GENGO"
        w_SQL = w_SQL & ", gm3.SDATE as gm3_SDATE"

        ' This is the same month-offset rule as in JB523印_Print. Codes 0, 999 and 1 to 299 go back
        ' three months and the rest go back two, so a change here needs the same change there.
        Dim Stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        w_SQL = w_SQL & ",'" & Stuki & "' as stuki"

        ' Same inner join. Only keys present in both tables, filtered to DIV 4 below, reach the
        ' report.
        w_SQL = w_SQL & " from JB05001 as tb1"
        w_SQL = w_SQL & " inner join JB050012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV"

        w_SQL = w_SQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        w_SQL = w_SQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' As in JB523印_Print, only HCD 000 and DIV 'J' rows are joined, regardless of tb1.HCD or
        ' the DIV filter.
        w_SQL = w_SQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' Range lookups use yyyyMMdd text. No matching GENGO row leaves the gm columns null, and
        ' overlapping ranges would multiply rows.
        w_SQL = w_SQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        w_SQL = w_SQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        w_SQL = w_SQL & " left join GENGO as gm3 on gm3.SDATE <= '" & Stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Stuki.ToString("yyyyMMdd") & "'"

        ' DIV = 4 is the only filter that differs from JB523印_Print.
        w_SQL = w_SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.DIV = 4"
        w_SQL = w_SQL & ";"
        ' Failures are rethrown with the prefix JB524印 and the original exception as
        ' InnerException.
        Try
            If PrintExec("JB524印", w_SQL) = True Then
                JB524印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("JB524印" + ex.Message, ex)
        End Try
    End Function

End Class
