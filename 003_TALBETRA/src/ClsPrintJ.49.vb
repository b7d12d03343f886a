' Builds one SQL query per report and passes it with the report name to PrintExec, which runs the
' print and returns success as a Boolean. All three queries read the same class fields, so gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1 and cm must be set before any call; JNB0印1 also
' reads gskbn1 and gskbn2. Each query joins the same insurer, prefecture, status and GENGO tables
' and computes stuki with the same rule. The queries differ in their data table, column list and
' insurer-code ceiling. Any exception is rethrown with the report name prefixed.
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    Public Function JNB0印1_Print() As Boolean
        ' Only a True result from PrintExec sets this. A failure there returns False, while an
        ' exception never reaches the return.
        Dim Rtn As Boolean = False
        Dim strSQL As String = ""

        ' Each column alias carries its table alias as a prefix, so hm1.TNM and tm1.TNM arrive as
        ' the distinct columns hm1_TNM and tm1_TNM.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0024 as tb1_J0024"
        strSQL += ",tb1.J0025 as tb1_J0025"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0034 as tb1_J0034"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0044 as tb1_J0044"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0095 as tb1_J0095"
        strSQL += ",tb1.J0094 as tb1_J0094"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0091 as tb1_J0091"
        ' gskbn1 and gskbn2 come back as constant columns on every row. Doubling single quotes
        ' keeps a quote inside the value from closing the literal: a'b is sent as 'a''b'.
        strSQL += ",'" & gskbn1.ToString.Replace("'", "''") & "' as tb1_gskbn1"
        strSQL += ",'" & gskbn2.ToString.Replace("'", "''") & "' as tb1_gskbn2"
        ' Four constant columns hold the strings cm.GetWareki returns for gﾈﾝﾄﾞ moved back two
        ' years, back one year, unchanged and forward one year. Every space is removed from each
        ' string before it is quoted.
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Formats the insurer code as three digits, using oldhcd when it is above zero. For
        ' example, oldhcd 0 with hcd 7 gives '007', and oldhcd 12 gives '012' whatever hcd is. FM
        ' drops the leading blank that to_char would otherwise add.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' HH24 gives a 24-hour clock, so a check time at 2 PM comes out as 14:MM:SS.
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' These GENGO columns come from the three range joins below, keyed on gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki.
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"
        ' VB's And binds tighter than Or, so the test reads (1..299) Or 0 Or 999. Those codes take
        ' gﾈﾝｹﾞﾂ minus three months, and every other code takes minus two. For example, code 150
        ' and code 999 step back three months, while code 300 steps back two. IIf evaluates both
        ' DateAdd calls before it picks one.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki goes into the select list in the default Date string form, not the yyyyMMdd form
        ' used for the gm3 join.
        strSQL += ",'" & stuki & "' as stuki"

        ' JISNB is the only data table, and every other join is a left join. A JISNB row that
        ' passes the filter therefore prints even when its master, status or GENGO rows are
        ' missing, with those columns null.
        strSQL += " from JISNB as tb1"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column makes the subquery return distinct rows. Keeping
        ' DIV='J' in the ON clause keeps data rows that have no 'J' status. Two distinct 'J'
        ' status rows for one key would print that record twice.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The range test compares against a yyyyMMdd literal, which orders the same way as the
        ' date it comes from. With no covering range the gm1 columns are null, and overlapping
        ' ranges would repeat each row.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= " & "'" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" & " AND gm1.EDATE >= " & "'" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= " & "'" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" & " AND gm2.EDATE >= " & "'" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= " & "'" & stuki.ToString("yyyyMMdd") & "'" & " AND gm3.EDATE >= " & "'" & stuki.ToString("yyyyMMdd") & "'"

        ' gikbn1 is written into the SQL as a literal and picks the mode. With 0, only the row
        ' whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1, every row whose 保険者マスタ SEL is 1 is kept.
        ' Any other value matches nothing. The literal 001 is the number 1, so the range caps
        ' codes at 1..299. For example, gikbn1 0 with code 350 returns no rows.
        strSQL += "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299"

        ' Sorting by hcd sets the order in which insurers reach PrintExec.
        strSQL += " order by tb1.hcd"
        strSQL += ";"

        Try
            ' The report name passed here is also the prefix used in the rethrown message below.
            If PrintExec("JNB0印1", strSQL) Then
                Rtn = True
            End If
        Catch ex As Exception
            ' The report name is joined to the message with no separator, and the original
            ' exception is kept as the inner exception.
            Throw New Exception("JNB0印1" & ex.Message, ex)
        End Try

        ' Assigning to the function name sets its return value.
        JNB0印1_Print = Rtn
    End Function
    ''' <summary>
    ''' Prints TALRORA11印 with the same filters as JNB0印1, except insurer codes run from 1 to 887. Codes
    ''' from 300 up use the two-month stuki offset.
    ''' </summary>
    Public Function TALRORA11印_Print() As Boolean
        Dim Rtn As Boolean = False
        Dim strSQL As String = ""

        ' The select list draws from both tb1 and tb2. The tb1_ and tb2_ prefixes tell a column's
        ' source table apart when the same J-number pattern appears in both.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J1012 as tb1_J1012"
        strSQL += ",tb1.J1013 as tb1_J1013"
        strSQL += ",tb1.J1016 as tb1_J1016"
        strSQL += ",tb1.J1011 as tb1_J1011"
        strSQL += ",tb1.J1033 as tb1_J1033"
        strSQL += ",tb1.J1032 as tb1_J1032"
        strSQL += ",tb1.J1036 as tb1_J1036"
        strSQL += ",tb1.J1041 as tb1_J1041"
        strSQL += ",tb1.J1042 as tb1_J1042"
        strSQL += ",tb1.J1043 as tb1_J1043"
        strSQL += ",tb1.J1046 as tb1_J1046"
        strSQL += ",tb1.J1051 as tb1_J1051"
        strSQL += ",tb1.J1052 as tb1_J1052"
        strSQL += ",tb1.J1053 as tb1_J1053"
        strSQL += ",tb1.J1056 as tb1_J1056"
        strSQL += ",tb1.J1061 as tb1_J1061"
        strSQL += ",tb1.J1062 as tb1_J1062"
        strSQL += ",tb1.J1063 as tb1_J1063"
        strSQL += ",tb1.J1066 as tb1_J1066"
        strSQL += ",tb1.J1081 as tb1_J1081"
        strSQL += ",tb1.J1082 as tb1_J1082"
        strSQL += ",tb1.J1083 as tb1_J1083"
        strSQL += ",tb1.J1086 as tb1_J1086"
        strSQL += ",tb1.J1091 as tb1_J1091"
        strSQL += ",tb1.J1092 as tb1_J1092"
        strSQL += ",tb1.J1093 as tb1_J1093"
        strSQL += ",tb1.J1096 as tb1_J1096"
        strSQL += ",tb1.J1021 as tb1_J1021"
        strSQL += ",tb1.J1022 as tb1_J1022"
        strSQL += ",tb1.J1023 as tb1_J1023"
        strSQL += ",tb1.J1026 as tb1_J1026"
        strSQL += ",tb1.J2012 as tb1_J2012"
        strSQL += ",tb1.J2013 as tb1_J2013"
        strSQL += ",tb1.J2016 as tb1_J2016"
        strSQL += ",tb1.J2011 as tb1_J2011"
        strSQL += ",tb1.J2033 as tb1_J2033"
        strSQL += ",tb1.J2036 as tb1_J2036"
        strSQL += ",tb1.J2061 as tb1_J2061"
        strSQL += ",tb1.J2062 as tb1_J2062"
        strSQL += ",tb1.J2063 as tb1_J2063"
        strSQL += ",tb1.J2066 as tb1_J2066"
        strSQL += ",tb1.J2081 as tb1_J2081"
        strSQL += ",tb1.J2082 as tb1_J2082"
        strSQL += ",tb1.J2083 as tb1_J2083"
        strSQL += ",tb1.J2086 as tb1_J2086"
        strSQL += ",tb1.J2091 as tb1_J2091"
        strSQL += ",tb1.J2092 as tb1_J2092"
        strSQL += ",tb1.J2093 as tb1_J2093"
        strSQL += ",tb1.J2096 as tb1_J2096"
        strSQL += ",tb1.J2021 as tb1_J2021"
        strSQL += ",tb1.J2022 as tb1_J2022"
        strSQL += ",tb1.J2023 as tb1_J2023"
        strSQL += ",tb1.J2026 as tb1_J2026"
        strSQL += ",tb1.J3012 as tb1_J3012"
        strSQL += ",tb1.J3013 as tb1_J3013"
        strSQL += ",tb1.J3016 as tb1_J3016"
        strSQL += ",tb1.J3011 as tb1_J3011"
        strSQL += ",tb1.J3033 as tb1_J3033"
        strSQL += ",tb1.J3032 as tb1_J3032"
        strSQL += ",tb1.J3036 as tb1_J3036"
        strSQL += ",tb1.J3061 as tb1_J3061"
        strSQL += ",tb1.J3062 as tb1_J3062"
        strSQL += ",tb1.J3063 as tb1_J3063"
        strSQL += ",tb1.J3066 as tb1_J3066"
        strSQL += ",tb1.J3081 as tb1_J3081"
        strSQL += ",tb1.J3082 as tb1_J3082"
        strSQL += ",tb1.J3083 as tb1_J3083"
        strSQL += ",tb1.J3086 as tb1_J3086"
        strSQL += ",tb1.J3091 as tb1_J3091"
        strSQL += ",tb1.J3092 as tb1_J3092"
        strSQL += ",tb1.J3093 as tb1_J3093"
        strSQL += ",tb1.J3096 as tb1_J3096"
        strSQL += ",tb1.J3021 as tb1_J3021"
        strSQL += ",tb1.J3022 as tb1_J3022"
        strSQL += ",tb1.J3023 as tb1_J3023"
        strSQL += ",tb1.J3026 as tb1_J3026"
        strSQL += ",tb1.J4012 as tb1_J4012"
        strSQL += ",tb1.J4013 as tb1_J4013"
        strSQL += ",tb1.J4016 as tb1_J4016"
        strSQL += ",tb1.J4011 as tb1_J4011"
        strSQL += ",tb1.J4033 as tb1_J4033"
        strSQL += ",tb1.J4032 as tb1_J4032"
        strSQL += ",tb1.J4036 as tb1_J4036"
        strSQL += ",tb1.J4061 as tb1_J4061"
        strSQL += ",tb1.J4062 as tb1_J4062"
        strSQL += ",tb1.J4063 as tb1_J4063"
        strSQL += ",tb1.J4066 as tb1_J4066"
        strSQL += ",tb1.J4081 as tb1_J4081"
        strSQL += ",tb1.J4082 as tb1_J4082"
        strSQL += ",tb1.J4083 as tb1_J4083"
        strSQL += ",tb1.J4086 as tb1_J4086"
        strSQL += ",tb1.J4091 as tb1_J4091"
        strSQL += ",tb1.J4092 as tb1_J4092"
        strSQL += ",tb1.J4093 as tb1_J4093"
        strSQL += ",tb1.J4096 as tb1_J4096"
        strSQL += ",tb1.J4021 as tb1_J4021"
        strSQL += ",tb1.J4022 as tb1_J4022"
        strSQL += ",tb1.J4023 as tb1_J4023"
        strSQL += ",tb1.J4026 as tb1_J4026"
        strSQL += ",tb1.J5012 as tb1_J5012"
        strSQL += ",tb1.J5013 as tb1_J5013"
        strSQL += ",tb1.J5016 as tb1_J5016"
        strSQL += ",tb1.J5011 as tb1_J5011"
        strSQL += ",tb1.J5033 as tb1_J5033"
        strSQL += ",tb1.J5032 as tb1_J5032"
        strSQL += ",tb1.J5036 as tb1_J5036"
        strSQL += ",tb1.J5061 as tb1_J5061"
        strSQL += ",tb1.J5062 as tb1_J5062"
        strSQL += ",tb1.J5063 as tb1_J5063"
        strSQL += ",tb1.J5066 as tb1_J5066"
        strSQL += ",tb1.J5081 as tb1_J5081"
        strSQL += ",tb1.J5082 as tb1_J5082"
        strSQL += ",tb1.J5083 as tb1_J5083"
        strSQL += ",tb1.J5086 as tb1_J5086"
        strSQL += ",tb1.J5091 as tb1_J5091"
        strSQL += ",tb1.J5092 as tb1_J5092"
        strSQL += ",tb1.J5093 as tb1_J5093"
        strSQL += ",tb1.J5096 as tb1_J5096"
        strSQL += ",tb1.J5021 as tb1_J5021"
        strSQL += ",tb1.J5022 as tb1_J5022"
        strSQL += ",tb1.J5023 as tb1_J5023"
        strSQL += ",tb1.J5026 as tb1_J5026"
        strSQL += ",tb1.J2032 as tb1_J2032"
        strSQL += ",tb2.J6012 as tb2_J6012"
        strSQL += ",tb2.J6013 as tb2_J6013"
        strSQL += ",tb2.J6016 as tb2_J6016"
        strSQL += ",tb2.J6011 as tb2_J6011"
        strSQL += ",tb2.J6033 as tb2_J6033"
        strSQL += ",tb2.J6036 as tb2_J6036"
        strSQL += ",tb2.J6061 as tb2_J6061"
        strSQL += ",tb2.J6062 as tb2_J6062"
        strSQL += ",tb2.J6063 as tb2_J6063"
        strSQL += ",tb2.J6066 as tb2_J6066"
        strSQL += ",tb2.J6081 as tb2_J6081"
        strSQL += ",tb2.J6082 as tb2_J6082"
        strSQL += ",tb2.J6083 as tb2_J6083"
        strSQL += ",tb2.J6086 as tb2_J6086"
        strSQL += ",tb2.J6091 as tb2_J6091"
        strSQL += ",tb2.J6092 as tb2_J6092"
        strSQL += ",tb2.J6093 as tb2_J6093"
        strSQL += ",tb2.J6096 as tb2_J6096"
        strSQL += ",tb2.J6021 as tb2_J6021"
        strSQL += ",tb2.J6022 as tb2_J6022"
        strSQL += ",tb2.J6023 as tb2_J6023"
        strSQL += ",tb2.J6026 as tb2_J6026"
        strSQL += ",tb2.J6032 as tb2_J6032"
        strSQL += ",tb2.J7012 as tb2_J7012"
        strSQL += ",tb2.J7013 as tb2_J7013"
        strSQL += ",tb2.J7016 as tb2_J7016"
        strSQL += ",tb2.J7011 as tb2_J7011"
        strSQL += ",tb2.J7033 as tb2_J7033"
        strSQL += ",tb2.J7036 as tb2_J7036"
        strSQL += ",tb2.J7061 as tb2_J7061"
        strSQL += ",tb2.J7062 as tb2_J7062"
        strSQL += ",tb2.J7063 as tb2_J7063"
        strSQL += ",tb2.J7066 as tb2_J7066"
        strSQL += ",tb2.J7081 as tb2_J7081"
        strSQL += ",tb2.J7082 as tb2_J7082"
        strSQL += ",tb2.J7083 as tb2_J7083"
        strSQL += ",tb2.J7086 as tb2_J7086"
        strSQL += ",tb2.J7091 as tb2_J7091"
        strSQL += ",tb2.J7092 as tb2_J7092"
        strSQL += ",tb2.J7093 as tb2_J7093"
        strSQL += ",tb2.J7096 as tb2_J7096"
        strSQL += ",tb2.J7021 as tb2_J7021"
        strSQL += ",tb2.J7022 as tb2_J7022"
        strSQL += ",tb2.J7023 as tb2_J7023"
        strSQL += ",tb2.J7026 as tb2_J7026"
        strSQL += ",tb2.J7032 as tb2_J7032"
        strSQL += ",tb2.J1101 as tb2_J1101"
        strSQL += ",tb2.J1102 as tb2_J1102"
        strSQL += ",tb2.J1103 as tb2_J1103"
        strSQL += ",tb2.J1106 as tb2_J1106"
        strSQL += ",tb2.J1116 as tb2_J1116"
        strSQL += ",tb2.J1113 as tb2_J1113"
        strSQL += ",tb2.J1112 as tb2_J1112"
        strSQL += ",tb2.J1111 as tb2_J1111"
        strSQL += ",tb2.J1121 as tb2_J1121"
        strSQL += ",tb2.J1122 as tb2_J1122"
        strSQL += ",tb2.J1123 as tb2_J1123"
        strSQL += ",tb2.J1126 as tb2_J1126"
        strSQL += ",tb2.J1136 as tb2_J1136"
        strSQL += ",tb2.J1133 as tb2_J1133"
        strSQL += ",tb2.J1132 as tb2_J1132"
        strSQL += ",tb2.J1131 as tb2_J1131"
        ' These four constant columns follow the same rule as in JNB0印1. This query sends no
        ' gskbn1 or gskbn2 columns.
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"
        ' The rule is the same as in JNB0印1. Code 0, codes 1 to 299 and code 999 step back three
        ' months, and all other codes step back two. For example, code 999 takes three months even
        ' though it is above 300.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL += ",'" & stuki & "' as stuki"

        strSQL += " from JISNC11 as tb1"
        ' This join is an inner join. An insurer row in JISNC11 with no JISNC11A row of the same
        ' NENDO, TCD and HCD is dropped from the report, not printed with nulls.
        strSQL += " inner join JISNC11A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= " & "'" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" & " AND gm1.EDATE >= " & "'" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= " & "'" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" & " AND gm2.EDATE >= " & "'" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= " & "'" & stuki.ToString("yyyyMMdd") & "'" & " AND gm3.EDATE >= " & "'" & stuki.ToString("yyyyMMdd") & "'"

        ' The filter follows JNB0印1 except for the upper bound of 887. In selection mode (gikbn1
        ' 1), codes 300 to 887 whose SEL is 1 are also printed.
        strSQL += "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 887"
        strSQL += " order by tb1.hcd"
        strSQL += ";"

        Try
            ' The SQL and report name go to PrintExec, and its Boolean becomes the return value.
            If PrintExec("TALRORA11印", strSQL) Then
                Rtn = True
            End If
        Catch ex As Exception
            ' The report name is prefixed with no separator, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("TALRORA11印" & ex.Message, ex)
        End Try

        TALRORA11印_Print = Rtn
    End Function
    ''' <summary>
    ''' Prints TALRORA12印 from JISNC12 alone. It uses the same year, prefecture and insurer filter as
    ''' TALRORA11印, with codes 1 to 887.
    ''' </summary>
    Public Function TALRORA12印_Print() As Boolean
        Dim Rtn As Boolean = False
        Dim strSQL As String = ""

        ' All data columns come from JISNC12 alone. A year with no JISNC12 row for an insurer
        ' prints nothing for it, however the other tables stand.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J1014 as tb1_J1014"
        strSQL += ",tb1.J1015 as tb1_J1015"
        strSQL += ",tb1.J1016 as tb1_J1016"
        strSQL += ",tb1.J1018 as tb1_J1018"
        strSQL += ",tb1.J1017 as tb1_J1017"
        strSQL += ",tb1.J1019 as tb1_J1019"
        strSQL += ",tb1.J2014 as tb1_J2014"
        strSQL += ",tb1.J2015 as tb1_J2015"
        strSQL += ",tb1.J2018 as tb1_J2018"
        strSQL += ",tb1.J2017 as tb1_J2017"
        strSQL += ",tb1.J2019 as tb1_J2019"
        strSQL += ",tb1.J3014 as tb1_J3014"
        strSQL += ",tb1.J3015 as tb1_J3015"
        strSQL += ",tb1.J3018 as tb1_J3018"
        strSQL += ",tb1.J3017 as tb1_J3017"
        strSQL += ",tb1.J3019 as tb1_J3019"
        strSQL += ",tb1.J4015 as tb1_J4015"
        strSQL += ",tb1.J4016 as tb1_J4016"
        strSQL += ",tb1.J4018 as tb1_J4018"
        strSQL += ",tb1.J4014 as tb1_J4014"
        strSQL += ",tb1.J4017 as tb1_J4017"
        strSQL += ",tb1.J4019 as tb1_J4019"
        strSQL += ",tb1.J1040 as tb1_J1040"
        strSQL += ",tb1.J1041 as tb1_J1041"
        strSQL += ",tb1.J2016 as tb1_J2016"
        strSQL += ",tb1.J2040 as tb1_J2040"
        strSQL += ",tb1.J2041 as tb1_J2041"
        strSQL += ",tb1.J3016 as tb1_J3016"
        strSQL += ",tb1.J3040 as tb1_J3040"
        strSQL += ",tb1.J3041 as tb1_J3041"
        strSQL += ",tb1.J4040 as tb1_J4040"
        strSQL += ",tb1.J4041 as tb1_J4041"
        strSQL += ",tb1.J1042 as tb1_J1042"
        strSQL += ",tb1.J6014 as tb1_J6014"
        strSQL += ",tb1.J6015 as tb1_J6015"
        strSQL += ",tb1.J6016 as tb1_J6016"
        strSQL += ",tb1.J6017 as tb1_J6017"
        strSQL += ",tb1.J6040 as tb1_J6040"
        strSQL += ",tb1.J6018 as tb1_J6018"
        strSQL += ",tb1.J6041 as tb1_J6041"
        strSQL += ",tb1.J6019 as tb1_J6019"
        strSQL += ",tb1.J7014 as tb1_J7014"
        ' The four constant columns are built exactly as in the other two reports, so a report
        ' layout shared across them sees the same names.
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"
        ' The rule is the same as above. Inside this report's range 1 to 887, codes 300 to 887
        ' step back two months, and codes 1 to 299 step back three.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL += ",'" & stuki & "' as stuki"

        ' Every join after the data table is a left join, so missing master, status or GENGO rows
        ' only leave null columns.
        strSQL += " from JISNC12 as tb1"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= " & "'" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" & " AND gm1.EDATE >= " & "'" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= " & "'" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" & " AND gm2.EDATE >= " & "'" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= " & "'" & stuki.ToString("yyyyMMdd") & "'" & " AND gm3.EDATE >= " & "'" & stuki.ToString("yyyyMMdd") & "'"

        ' The filter is the same as TALRORA11印's. Writing ToString() with parentheses yields the
        ' same text as the bare ToString used there.
        strSQL += "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))  and  tb1.HCD between 001 and 887"
        strSQL += " order by tb1.hcd"
        strSQL += ";"

        Try
            ' A False result from PrintExec leaves Rtn False, and the caller gets False with no
            ' exception.
            If PrintExec("TALRORA12印", strSQL) Then
                Rtn = True
            End If
        Catch ex As Exception
            ' The report name is prefixed to the message, and the caught exception is kept as the
            ' inner exception for the caller.
            Throw New Exception("TALRORA12印" & ex.Message, ex)
        End Try

        TALRORA12印_Print = Rtn
    End Function
End Class
