' Two report routines each build one SELECT statement by string concatenation and pass it, with a
' report name, to PrintExec. Each routine returns True only when PrintExec returns True. Both
' queries filter on the same values: gﾈﾝﾄﾞ for NENDO, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ for TCD and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ for
' HCD, so all three must be set before either routine is called. Besides the data columns, each
' query adds four literal columns from cm.GetWareki, names from two master tables, a status row
' from 状況県F and three GENGO rows chosen by date. Option Strict Off is what lets the Object
' returned by IIf be assigned to a Date variable in both routines.
Option Strict Off
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Web.UI
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '★変数

#Region " 印刷処理 "

    ''' <summary>
    ''' Builds the JBNC11 query, which pairs each JBNC11 row with the JBNC11A row sharing its NENDO,
    ''' TCD and HCD, and passes it to PrintExec under the name JBC11印. It returns False when
    ''' PrintExec returns anything but True. An exception is rethrown rather than turned into a
    ''' False result.
    ''' </summary>
    Public Function JBC11印_Print() As Boolean
        ' The function name doubles as the return variable, so setting False first makes every
        ' path that skips the success assignment report failure.
        JBC11印_Print = False
        '-----------------------------------------------------------------------------
        '機能：印刷データを取得する
        '引数：
        '戻値：True-成功、False-失敗
        '備考：
        '-----------------------------------------------------------------------------
        Dim strSQL As String = ""

        ' Each alias carries its table prefix (tb1_, tb2_, hm1_ and so on), so same-named columns
        ' from different tables stay distinct in the result set, such as TNM in both hm1 and tm1.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"                         '年度
        strSQL = strSQL & ",tb1.JB1012 as tb1_JB1012"                       '人数
        strSQL = strSQL & ",tb1.JB1013 as tb1_JB1013"                       '人数
        strSQL = strSQL & ",tb1.JB1016 as tb1_JB1016"                       '人数
        strSQL = strSQL & ",tb1.JB1011 as tb1_JB1011"                       '人数
        strSQL = strSQL & ",tb1.JB1033 as tb1_JB1033"                       '人数
        strSQL = strSQL & ",tb1.JB1032 as tb1_JB1032"                       '人数
        strSQL = strSQL & ",tb1.JB1036 as tb1_JB1036"                       '人数
        strSQL = strSQL & ",tb1.JB1041 as tb1_JB1041"                       '人数
        strSQL = strSQL & ",tb1.JB1042 as tb1_JB1042"                       '人数
        strSQL = strSQL & ",tb1.JB1043 as tb1_JB1043"                       '人数
        strSQL = strSQL & ",tb1.JB1046 as tb1_JB1046"                       '人数
        strSQL = strSQL & ",tb1.JB1051 as tb1_JB1051"                       '人数
        strSQL = strSQL & ",tb1.JB1052 as tb1_JB1052"                       '人数
        strSQL = strSQL & ",tb1.JB1053 as tb1_JB1053"                       '人数
        strSQL = strSQL & ",tb1.JB1056 as tb1_JB1056"                       '人数
        strSQL = strSQL & ",tb1.JB1061 as tb1_JB1061"                       '人数
        strSQL = strSQL & ",tb1.JB1062 as tb1_JB1062"                       '人数
        strSQL = strSQL & ",tb1.JB1063 as tb1_JB1063"                       '人数
        strSQL = strSQL & ",tb1.JB1066 as tb1_JB1066"                       '人数
        strSQL = strSQL & ",tb1.JB1081 as tb1_JB1081"                       '人数
        strSQL = strSQL & ",tb1.JB1082 as tb1_JB1082"                       '人数
        strSQL = strSQL & ",tb1.JB1083 as tb1_JB1083"                       '人数
        strSQL = strSQL & ",tb1.JB1086 as tb1_JB1086"                       '人数
        strSQL = strSQL & ",tb1.JB1091 as tb1_JB1091"                       '人数
        strSQL = strSQL & ",tb1.JB1092 as tb1_JB1092"                       '人数
        strSQL = strSQL & ",tb1.JB1093 as tb1_JB1093"                       '人数
        strSQL = strSQL & ",tb1.JB1096 as tb1_JB1096"                       '人数
        ' HCD sits between the JB10xx groups. The order of these lines sets the column order in
        ' the result, so moving a line changes positions but not aliases.
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.JB1021 as tb1_JB1021"                       '人数
        strSQL = strSQL & ",tb1.JB1022 as tb1_JB1022"                       '人数
        strSQL = strSQL & ",tb1.JB1023 as tb1_JB1023"                       '人数
        strSQL = strSQL & ",tb1.JB1026 as tb1_JB1026"                       '人数
        strSQL = strSQL & ",tb1.JB2012 as tb1_JB2012"                       '人数
        strSQL = strSQL & ",tb1.JB2013 as tb1_JB2013"                       '人数
        strSQL = strSQL & ",tb1.JB2016 as tb1_JB2016"                       '人数
        strSQL = strSQL & ",tb1.JB2011 as tb1_JB2011"                       '人数
        strSQL = strSQL & ",tb1.JB2033 as tb1_JB2033"                       '人数
        strSQL = strSQL & ",tb1.JB2036 as tb1_JB2036"                       '人数
        strSQL = strSQL & ",tb1.JB2061 as tb1_JB2061"                       '人数
        strSQL = strSQL & ",tb1.JB2062 as tb1_JB2062"                       '人数
        strSQL = strSQL & ",tb1.JB2063 as tb1_JB2063"                       '人数
        strSQL = strSQL & ",tb1.JB2066 as tb1_JB2066"                       '人数
        strSQL = strSQL & ",tb1.JB2081 as tb1_JB2081"                       '人数
        strSQL = strSQL & ",tb1.JB2082 as tb1_JB2082"                       '人数
        strSQL = strSQL & ",tb1.JB2083 as tb1_JB2083"                       '人数
        strSQL = strSQL & ",tb1.JB2086 as tb1_JB2086"                       '人数
        strSQL = strSQL & ",tb1.JB2091 as tb1_JB2091"                       '人数
        strSQL = strSQL & ",tb1.JB2092 as tb1_JB2092"                       '人数
        strSQL = strSQL & ",tb1.JB2093 as tb1_JB2093"                       '人数
        strSQL = strSQL & ",tb1.JB2096 as tb1_JB2096"                       '人数
        strSQL = strSQL & ",tb1.JB2021 as tb1_JB2021"                       '人数
        strSQL = strSQL & ",tb1.JB2022 as tb1_JB2022"                       '人数
        strSQL = strSQL & ",tb1.JB2023 as tb1_JB2023"                       '人数
        strSQL = strSQL & ",tb1.JB2026 as tb1_JB2026"                       '人数
        strSQL = strSQL & ",tb1.JB3012 as tb1_JB3012"                       '人数
        strSQL = strSQL & ",tb1.JB3013 as tb1_JB3013"                       '人数
        strSQL = strSQL & ",tb1.JB3016 as tb1_JB3016"                       '人数
        strSQL = strSQL & ",tb1.JB3011 as tb1_JB3011"                       '人数
        strSQL = strSQL & ",tb1.JB3033 as tb1_JB3033"                       '人数
        strSQL = strSQL & ",tb1.JB3032 as tb1_JB3032"                       '人数
        strSQL = strSQL & ",tb1.JB3036 as tb1_JB3036"                       '人数
        strSQL = strSQL & ",tb1.JB3061 as tb1_JB3061"                       '人数
        strSQL = strSQL & ",tb1.JB3062 as tb1_JB3062"                       '人数
        strSQL = strSQL & ",tb1.JB3063 as tb1_JB3063"                       '人数
        strSQL = strSQL & ",tb1.JB3066 as tb1_JB3066"                       '人数
        strSQL = strSQL & ",tb1.JB3081 as tb1_JB3081"                       '人数
        strSQL = strSQL & ",tb1.JB3082 as tb1_JB3082"                       '人数
        strSQL = strSQL & ",tb1.JB3083 as tb1_JB3083"                       '人数
        strSQL = strSQL & ",tb1.JB3086 as tb1_JB3086"                       '人数
        strSQL = strSQL & ",tb1.JB3091 as tb1_JB3091"                       '人数
        strSQL = strSQL & ",tb1.JB3092 as tb1_JB3092"                       '人数
        strSQL = strSQL & ",tb1.JB3093 as tb1_JB3093"                       '人数
        strSQL = strSQL & ",tb1.JB3096 as tb1_JB3096"                       '人数
        strSQL = strSQL & ",tb1.JB3021 as tb1_JB3021"                       '人数
        strSQL = strSQL & ",tb1.JB3022 as tb1_JB3022"                       '人数
        strSQL = strSQL & ",tb1.JB3023 as tb1_JB3023"                       '人数
        strSQL = strSQL & ",tb1.JB3026 as tb1_JB3026"                       '人数
        strSQL = strSQL & ",tb1.JB4012 as tb1_JB4012"                       '人数
        strSQL = strSQL & ",tb1.JB4013 as tb1_JB4013"                       '人数
        strSQL = strSQL & ",tb1.JB4016 as tb1_JB4016"                       '人数
        strSQL = strSQL & ",tb1.JB4011 as tb1_JB4011"                       '人数
        strSQL = strSQL & ",tb1.JB4033 as tb1_JB4033"                       '人数
        strSQL = strSQL & ",tb1.JB4032 as tb1_JB4032"                       '人数
        strSQL = strSQL & ",tb1.JB4036 as tb1_JB4036"                       '人数
        strSQL = strSQL & ",tb1.JB4061 as tb1_JB4061"                       '人数
        strSQL = strSQL & ",tb1.JB4062 as tb1_JB4062"                       '人数
        strSQL = strSQL & ",tb1.JB4063 as tb1_JB4063"                       '人数
        strSQL = strSQL & ",tb1.JB4066 as tb1_JB4066"                       '人数
        strSQL = strSQL & ",tb1.JB4081 as tb1_JB4081"                       '人数
        strSQL = strSQL & ",tb1.JB4082 as tb1_JB4082"                       '人数
        strSQL = strSQL & ",tb1.JB4083 as tb1_JB4083"                       '人数
        strSQL = strSQL & ",tb1.JB4086 as tb1_JB4086"                       '人数
        strSQL = strSQL & ",tb1.JB4091 as tb1_JB4091"                       '人数
        strSQL = strSQL & ",tb1.JB4092 as tb1_JB4092"                       '人数
        strSQL = strSQL & ",tb1.JB4093 as tb1_JB4093"                       '人数
        strSQL = strSQL & ",tb1.JB4096 as tb1_JB4096"                       '人数
        strSQL = strSQL & ",tb1.JB4021 as tb1_JB4021"                       '人数
        strSQL = strSQL & ",tb1.JB4022 as tb1_JB4022"                       '人数
        strSQL = strSQL & ",tb1.JB4023 as tb1_JB4023"                       '人数
        strSQL = strSQL & ",tb1.JB4026 as tb1_JB4026"                       '人数
        strSQL = strSQL & ",tb1.JB5012 as tb1_JB5012"                       '人数
        strSQL = strSQL & ",tb1.JB5013 as tb1_JB5013"                       '人数
        strSQL = strSQL & ",tb1.JB5016 as tb1_JB5016"                       '人数
        strSQL = strSQL & ",tb1.JB5011 as tb1_JB5011"                       '人数
        strSQL = strSQL & ",tb1.JB5033 as tb1_JB5033"                       '人数
        strSQL = strSQL & ",tb1.JB5032 as tb1_JB5032"                       '人数
        strSQL = strSQL & ",tb1.JB5036 as tb1_JB5036"                       '人数
        strSQL = strSQL & ",tb1.JB5061 as tb1_JB5061"                       '人数
        strSQL = strSQL & ",tb1.JB5062 as tb1_JB5062"                       '人数
        strSQL = strSQL & ",tb1.JB5063 as tb1_JB5063"                       '人数
        strSQL = strSQL & ",tb1.JB5066 as tb1_JB5066"                       '人数
        strSQL = strSQL & ",tb1.JB5081 as tb1_JB5081"                       '人数
        strSQL = strSQL & ",tb1.JB5082 as tb1_JB5082"                       '人数
        strSQL = strSQL & ",tb1.JB5083 as tb1_JB5083"                       '人数
        strSQL = strSQL & ",tb1.JB5086 as tb1_JB5086"                       '人数
        strSQL = strSQL & ",tb1.JB5091 as tb1_JB5091"                       '人数
        strSQL = strSQL & ",tb1.JB5092 as tb1_JB5092"                       '人数
        strSQL = strSQL & ",tb1.JB5093 as tb1_JB5093"                       '人数
        strSQL = strSQL & ",tb1.JB5096 as tb1_JB5096"                       '人数
        strSQL = strSQL & ",tb1.JB5021 as tb1_JB5021"                       '人数
        strSQL = strSQL & ",tb1.JB5022 as tb1_JB5022"                       '人数
        strSQL = strSQL & ",tb1.JB5023 as tb1_JB5023"                       '人数
        strSQL = strSQL & ",tb1.JB5026 as tb1_JB5026"                       '人数
        ' JB2032 is selected apart from the other JB20xx columns and still comes from tb1. The
        ' JB6xxx, JB7xxx and JB11xx columns below come from tb2.
        strSQL = strSQL & ",tb1.JB2032 as tb1_JB2032"                       '人数
        ' TCD and DIV are returned so that each row carries its own keys. DIV is also the only
        ' sort key at the end of the query.
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"                         '道府県コード
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"                         '集計区分
        ' Columns from tb2 exist only for rows that passed the inner join with JBNC11A. They are
        ' never null merely because a partner row is missing.
        strSQL = strSQL & ",tb2.JB6012 as tb2_JB6012"                       '人数
        strSQL = strSQL & ",tb2.JB6013 as tb2_JB6013"                       '人数
        strSQL = strSQL & ",tb2.JB6016 as tb2_JB6016"                       '人数
        strSQL = strSQL & ",tb2.JB6011 as tb2_JB6011"                       '人数
        strSQL = strSQL & ",tb2.JB6033 as tb2_JB6033"                       '人数
        strSQL = strSQL & ",tb2.JB6036 as tb2_JB6036"                       '人数
        strSQL = strSQL & ",tb2.JB6061 as tb2_JB6061"                       '人数
        strSQL = strSQL & ",tb2.JB6062 as tb2_JB6062"                       '人数
        strSQL = strSQL & ",tb2.JB6063 as tb2_JB6063"                       '人数
        strSQL = strSQL & ",tb2.JB6066 as tb2_JB6066"                       '人数
        strSQL = strSQL & ",tb2.JB6081 as tb2_JB6081"                       '人数
        strSQL = strSQL & ",tb2.JB6082 as tb2_JB6082"                       '人数
        strSQL = strSQL & ",tb2.JB6083 as tb2_JB6083"                       '人数
        strSQL = strSQL & ",tb2.JB6086 as tb2_JB6086"                       '人数
        strSQL = strSQL & ",tb2.JB6091 as tb2_JB6091"                       '人数
        strSQL = strSQL & ",tb2.JB6092 as tb2_JB6092"                       '人数
        strSQL = strSQL & ",tb2.JB6093 as tb2_JB6093"                       '人数
        strSQL = strSQL & ",tb2.JB6096 as tb2_JB6096"                       '人数
        strSQL = strSQL & ",tb2.JB6021 as tb2_JB6021"                       '人数
        strSQL = strSQL & ",tb2.JB6022 as tb2_JB6022"                       '人数
        strSQL = strSQL & ",tb2.JB6023 as tb2_JB6023"                       '人数
        strSQL = strSQL & ",tb2.JB6026 as tb2_JB6026"                       '人数
        strSQL = strSQL & ",tb2.JB6032 as tb2_JB6032"                       '人数
        strSQL = strSQL & ",tb2.JB7012 as tb2_JB7012"                       '人数
        strSQL = strSQL & ",tb2.JB7013 as tb2_JB7013"                       '人数
        strSQL = strSQL & ",tb2.JB7016 as tb2_JB7016"                       '人数
        strSQL = strSQL & ",tb2.JB7011 as tb2_JB7011"                       '人数
        strSQL = strSQL & ",tb2.JB7033 as tb2_JB7033"                       '人数
        strSQL = strSQL & ",tb2.JB7036 as tb2_JB7036"                       '人数
        strSQL = strSQL & ",tb2.JB7061 as tb2_JB7061"                       '人数
        strSQL = strSQL & ",tb2.JB7062 as tb2_JB7062"                       '人数
        strSQL = strSQL & ",tb2.JB7063 as tb2_JB7063"                       '人数
        strSQL = strSQL & ",tb2.JB7066 as tb2_JB7066"                       '人数
        strSQL = strSQL & ",tb2.JB7081 as tb2_JB7081"                       '人数
        strSQL = strSQL & ",tb2.JB7082 as tb2_JB7082"                       '人数
        strSQL = strSQL & ",tb2.JB7083 as tb2_JB7083"                       '人数
        strSQL = strSQL & ",tb2.JB7086 as tb2_JB7086"                       '人数
        strSQL = strSQL & ",tb2.JB7091 as tb2_JB7091"                       '人数
        strSQL = strSQL & ",tb2.JB7092 as tb2_JB7092"                       '人数
        strSQL = strSQL & ",tb2.JB7093 as tb2_JB7093"                       '人数
        strSQL = strSQL & ",tb2.JB7096 as tb2_JB7096"                       '人数
        strSQL = strSQL & ",tb2.JB7021 as tb2_JB7021"                       '人数
        strSQL = strSQL & ",tb2.JB7022 as tb2_JB7022"                       '人数
        strSQL = strSQL & ",tb2.JB7023 as tb2_JB7023"                       '人数
        strSQL = strSQL & ",tb2.JB7026 as tb2_JB7026"                       '人数
        strSQL = strSQL & ",tb2.JB7032 as tb2_JB7032"                       '人数
        ' The JB11xx columns are read from tb2, although the JB10xx columns above come from tb1.
        strSQL = strSQL & ",tb2.JB1101 as tb2_JB1101"                       '人数
        strSQL = strSQL & ",tb2.JB1102 as tb2_JB1102"                       '人数
        strSQL = strSQL & ",tb2.JB1103 as tb2_JB1103"                       '人数
        strSQL = strSQL & ",tb2.JB1106 as tb2_JB1106"                       '人数
        strSQL = strSQL & ",tb2.JB1116 as tb2_JB1116"                       '人数
        strSQL = strSQL & ",tb2.JB1113 as tb2_JB1113"                       '人数
        strSQL = strSQL & ",tb2.JB1112 as tb2_JB1112"                       '人数
        strSQL = strSQL & ",tb2.JB1111 as tb2_JB1111"                       '人数
        strSQL = strSQL & ",tb2.JB1121 as tb2_JB1121"                       '人数
        strSQL = strSQL & ",tb2.JB1122 as tb2_JB1122"                       '人数
        strSQL = strSQL & ",tb2.JB1123 as tb2_JB1123"                       '人数
        strSQL = strSQL & ",tb2.JB1126 as tb2_JB1126"                       '人数
        strSQL = strSQL & ",tb2.JB1136 as tb2_JB1136"                       '人数
        strSQL = strSQL & ",tb2.JB1133 as tb2_JB1133"                       '人数
        strSQL = strSQL & ",tb2.JB1132 as tb2_JB1132"                       '人数
        strSQL = strSQL & ",tb2.JB1131 as tb2_JB1131"                       '人数
        ' Four literal columns are added to every row: the text cm.GetWareki returns for gﾈﾝﾄﾞ
        ' moved two years back, one year back, unchanged, and one year ahead, with all spaces
        ' stripped. They are computed once in VB, so every row carries the same four values.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        ' hm1 and tm1 come from left joins, so these names are null when 保険者マスタ or 都道府県ﾏｽﾀ has no
        ' matching row.
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd: when hm1.oldhcd is above zero it is formatted, otherwise hm1.hcd is.
        ' FM000 pads to three digits without a leading space, so 7 becomes 007 and 123 stays 123.
        ' A null oldhcd fails the > 0 test and falls through to hcd.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The status columns come from jm1, the grouped 状況県F rows, and are null when no row
        ' matches. ﾁｪｯｸ時間 is rendered as 24-hour text, so two minutes past two in the afternoon
        ' becomes 14:02:00.
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Each GENGO alias is matched on a different date: gm1 on gﾈﾝﾄﾞ, gm2 on gﾈﾝｹﾞﾂ and gm3 on
        ' stuki, as the joins below show.
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"
        ' stuki is gﾈﾝｹﾞﾂ moved back three months when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or between 1 and
        ' 299, and two months back otherwise. And binds tighter than Or, so the test reads (1 to
        ' 299) Or 0 Or 999. For a gﾈﾝｹﾞﾂ in June, a value of 150 gives March and a value of 300
        ' gives April. IIf evaluates both DateAdd calls before choosing one.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is written as text through the default Date-to-String conversion of the current
        ' culture. This differs from the yyyyMMdd form used for the same value in the gm3 join.
        strSQL = strSQL & ",'" & stuki & "' as stuki"
        ' The inner join drops any JBNC11 row that has no JBNC11A row with the same NENDO, TCD and
        ' HCD. Several JBNC11A rows on those keys would repeat the tb1 row.
        strSQL = strSQL & " from JBNC11 as tb1"
        strSQL = strSQL & " inner join JBNC11A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The left joins keep every tb1 row. A master table with more than one row for a key would
        ' repeat that row in the result.
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' GROUP BY over every column the subquery selects yields the distinct rows of 状況県F. The
        ' join ignores tb1.HCD and always looks for HCD 0 with DIV 'J', so every row of one NENDO
        ' and TCD gets the same status. If several distinct rows match, each tb1 row is repeated
        ' once per match.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' Picks the GENGO row whose SDATE to EDATE range contains gﾈﾝﾄﾞ. The date is sent as
        ' yyyyMMdd text, and for eight-digit values of that form, text order matches date order.
        ' No match leaves the gm1 columns null, and overlapping ranges would add rows.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 uses the shifted stuki date. It can therefore pick a different GENGO row from gm2
        ' when the two- or three-month step crosses an SDATE boundary.
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with quoted text from the default conversion of gﾈﾝﾄﾞ. TCD and HCD are
        ' inserted unquoted, as the text of their values. All three are concatenated directly into
        ' the statement.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Rows are ordered by DIV only, so rows sharing a DIV come back in no guaranteed order.
        strSQL = strSQL & " ORDER BY  tb1.DIV ASC"
        strSQL = strSQL & ";"

        Try
            ' PrintExec receives the report name and the finished SQL. Only a True result sets the
            ' return value; any other result leaves it False.
            If PrintExec("JBC11印", strSQL) = True Then
                JBC11印_Print = True
            End If
        Catch ex As Exception
            ' The report name is prefixed directly to the original message with no separator. The
            ' original exception is kept as InnerException, so callers can tell which report
            ' failed.
            Throw New Exception("JBC11印" & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the JBNC12 query and passes it to PrintExec as JBC12印. It reads one data table with
    ''' no partner join, so every JBNC12 row matching the filter is returned. The master joins, the
    ''' literal columns and the stuki rule match JBC11印_Print.
    ''' </summary>
    Public Function JBC12印_Print() As Boolean
        JBC12印_Print = False
        '-----------------------------------------------------------------------------
        '機能：印刷データを取得する
        '引数：
        '戻値：True-成功、False-失敗
        '備考：
        '-----------------------------------------------------------------------------
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"                         '年度
        ' The key columns HCD, TCD and DIV come first here, whereas the JBNC11 query places them
        ' among its data columns.
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        ' Every JB column in this query comes from tb1. The list is not in numeric order, and the
        ' result's column order follows it as written.
        strSQL = strSQL & ",tb1.JB1014 as tb1_JB1014"                       '中見出し
        strSQL = strSQL & ",tb1.JB1015 as tb1_JB1015"                       '中見出し
        strSQL = strSQL & ",tb1.JB1016 as tb1_JB1016"                       '中見出し
        strSQL = strSQL & ",tb1.JB1018 as tb1_JB1018"                       '中見出し
        strSQL = strSQL & ",tb1.JB1017 as tb1_JB1017"                       '中見出し
        strSQL = strSQL & ",tb1.JB1019 as tb1_JB1019"                       '中見出し
        strSQL = strSQL & ",tb1.JB2014 as tb1_JB2014"                       '中見出し
        strSQL = strSQL & ",tb1.JB2015 as tb1_JB2015"                       '中見出し
        strSQL = strSQL & ",tb1.JB2018 as tb1_JB2018"                       '中見出し
        strSQL = strSQL & ",tb1.JB2017 as tb1_JB2017"                       '中見出し
        strSQL = strSQL & ",tb1.JB2019 as tb1_JB2019"                       '中見出し
        strSQL = strSQL & ",tb1.JB3014 as tb1_JB3014"                       '中見出し
        strSQL = strSQL & ",tb1.JB3015 as tb1_JB3015"                       '中見出し
        strSQL = strSQL & ",tb1.JB3018 as tb1_JB3018"                       '中見出し
        strSQL = strSQL & ",tb1.JB3017 as tb1_JB3017"                       '中見出し
        strSQL = strSQL & ",tb1.JB3019 as tb1_JB3019"                       '中見出し
        strSQL = strSQL & ",tb1.JB4015 as tb1_JB4015"                       '中見出し
        strSQL = strSQL & ",tb1.JB4016 as tb1_JB4016"                       '中見出し
        strSQL = strSQL & ",tb1.JB4018 as tb1_JB4018"                       '中見出し
        strSQL = strSQL & ",tb1.JB4014 as tb1_JB4014"                       '中見出し
        strSQL = strSQL & ",tb1.JB4017 as tb1_JB4017"                       '中見出し
        strSQL = strSQL & ",tb1.JB4019 as tb1_JB4019"                       '中見出し
        strSQL = strSQL & ",tb1.JB1040 as tb1_JB1040"                       '中見出し
        strSQL = strSQL & ",tb1.JB1041 as tb1_JB1041"                       '中見出し
        strSQL = strSQL & ",tb1.JB2016 as tb1_JB2016"                       '中見出し
        strSQL = strSQL & ",tb1.JB2040 as tb1_JB2040"                       '中見出し
        strSQL = strSQL & ",tb1.JB2041 as tb1_JB2041"                       '中見出し
        strSQL = strSQL & ",tb1.JB3016 as tb1_JB3016"                       '中見出し
        strSQL = strSQL & ",tb1.JB3040 as tb1_JB3040"                       '中見出し
        strSQL = strSQL & ",tb1.JB3041 as tb1_JB3041"                       '中見出し
        strSQL = strSQL & ",tb1.JB4040 as tb1_JB4040"                       '中見出し
        strSQL = strSQL & ",tb1.JB4041 as tb1_JB4041"                       '中見出し
        strSQL = strSQL & ",tb1.JB1042 as tb1_JB1042"                       '中見出し
        strSQL = strSQL & ",tb1.JB6014 as tb1_JB6014"                       '中見出し
        strSQL = strSQL & ",tb1.JB6015 as tb1_JB6015"                       '中見出し
        strSQL = strSQL & ",tb1.JB6016 as tb1_JB6016"                       '中見出し
        strSQL = strSQL & ",tb1.JB6017 as tb1_JB6017"                       '中見出し
        strSQL = strSQL & ",tb1.JB6040 as tb1_JB6040"                       '中見出し
        strSQL = strSQL & ",tb1.JB6018 as tb1_JB6018"                       '中見出し
        strSQL = strSQL & ",tb1.JB6041 as tb1_JB6041"                       '中見出し
        strSQL = strSQL & ",tb1.JB6019 as tb1_JB6019"                       '中見出し
        strSQL = strSQL & ",tb1.JB7014 as tb1_JB7014"                       '中見出し
        ' These are the same four literal columns as in the JBNC11 query, with one value each for
        ' two years back, one year back, the current value and one year ahead.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"
        ' Same stuki rule as in JBC11印_Print: three months back for 0, 999 and 1 to 299, and two
        ' months back for any other value. The two copies are independent, so a change to one must
        ' be repeated in the other.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL = strSQL & ",'" & stuki & "' as stuki"
        ' With no inner join, JBNC12 alone sets the row count, apart from repeats that the left
        ' joins below can cause.
        strSQL = strSQL & " from JBNC12 as tb1"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Same 状況県F lookup as in the JBNC11 query: the HCD 0, DIV 'J' row for the same NENDO and
        ' TCD, whatever tb1.HCD holds.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' Same filter as the JBNC11 query, built from the same three values in the same way.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & " ORDER BY  tb1.DIV ASC"
        strSQL = strSQL & ";"

        Try
            ' Success depends only on PrintExec returning True for the JBC12印 report.
            If PrintExec("JBC12印", strSQL) = True Then
                JBC12印_Print = True
            End If
        Catch ex As Exception
            ' Failures are rethrown with JBC12印 prefixed to the message, and the original
            ' exception is kept as InnerException.
            Throw New Exception("JBC12印" & ex.Message, ex)
        End Try
    End Function

#End Region

End Class
