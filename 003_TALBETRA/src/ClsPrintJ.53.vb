' Builds one SQL query for each of three printed reports and passes it to PrintExec with the
' report's name. Each function selects the report table's columns and appends literal columns
' built from cm.GetWareki, gﾈﾝﾄﾞ and a date derived from gﾈﾝｹﾞﾂ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. It left-joins
' the same insurer, prefecture, status and GENGO tables, then filters on year and prefecture. The
' shared globals gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before any of these
' functions is called. Each function returns PrintExec's result, and any error is rethrown tagged
' with the report name.
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ＪＢＣ１３用印刷処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function JBC13印_Print() As Boolean
        ' The result starts as False, so the function reports failure unless PrintExec returns
        ' True; a failure inside PrintExec reaches the caller as an exception, not as False.
        JBC13印_Print = False

        ' The whole statement is built by concatenating strings in this one variable, so each
        ' fragment must supply its own leading space or comma.
        Dim wrkSQL As String = ""
        'SQL文の設定
        wrkSQL = "select "
        ' Each column alias is the table alias plus an underscore plus the column name, e.g.
        ' tb1.HCD becomes tb1_HCD. This keeps names unique where joined tables share a column, as
        ' hm1.TNM and tm1.TNM do further down.
        wrkSQL = wrkSQL & " tb1.NENDO as tb1_NENDO"
        wrkSQL = wrkSQL & ",tb1.HCD as tb1_HCD"
        wrkSQL = wrkSQL & ",tb1.TCD as tb1_TCD"
        wrkSQL = wrkSQL & ",tb1.DIV as tb1_DIV"
        ' The JB columns from group 1 to group 6 each follow the pattern group digit, then 01 to
        ' 08, then 1 to 3, giving 24 columns per group in ascending order.
        wrkSQL = wrkSQL & ",tb1.JB1011 as tb1_JB1011"
        wrkSQL = wrkSQL & ",tb1.JB1012 as tb1_JB1012"
        wrkSQL = wrkSQL & ",tb1.JB1013 as tb1_JB1013"
        wrkSQL = wrkSQL & ",tb1.JB1021 as tb1_JB1021"
        wrkSQL = wrkSQL & ",tb1.JB1022 as tb1_JB1022"
        wrkSQL = wrkSQL & ",tb1.JB1023 as tb1_JB1023"
        wrkSQL = wrkSQL & ",tb1.JB1031 as tb1_JB1031"
        wrkSQL = wrkSQL & ",tb1.JB1032 as tb1_JB1032"
        wrkSQL = wrkSQL & ",tb1.JB1033 as tb1_JB1033"
        wrkSQL = wrkSQL & ",tb1.JB1041 as tb1_JB1041"
        wrkSQL = wrkSQL & ",tb1.JB1042 as tb1_JB1042"
        wrkSQL = wrkSQL & ",tb1.JB1043 as tb1_JB1043"
        wrkSQL = wrkSQL & ",tb1.JB1051 as tb1_JB1051"
        wrkSQL = wrkSQL & ",tb1.JB1052 as tb1_JB1052"
        wrkSQL = wrkSQL & ",tb1.JB1053 as tb1_JB1053"
        wrkSQL = wrkSQL & ",tb1.JB1061 as tb1_JB1061"
        wrkSQL = wrkSQL & ",tb1.JB1062 as tb1_JB1062"
        wrkSQL = wrkSQL & ",tb1.JB1063 as tb1_JB1063"
        wrkSQL = wrkSQL & ",tb1.JB1071 as tb1_JB1071"
        wrkSQL = wrkSQL & ",tb1.JB1072 as tb1_JB1072"
        wrkSQL = wrkSQL & ",tb1.JB1073 as tb1_JB1073"
        wrkSQL = wrkSQL & ",tb1.JB1081 as tb1_JB1081"
        wrkSQL = wrkSQL & ",tb1.JB1082 as tb1_JB1082"
        wrkSQL = wrkSQL & ",tb1.JB1083 as tb1_JB1083"
        wrkSQL = wrkSQL & ",tb1.JB2011 as tb1_JB2011"
        wrkSQL = wrkSQL & ",tb1.JB2012 as tb1_JB2012"
        wrkSQL = wrkSQL & ",tb1.JB2013 as tb1_JB2013"
        wrkSQL = wrkSQL & ",tb1.JB2021 as tb1_JB2021"
        wrkSQL = wrkSQL & ",tb1.JB2022 as tb1_JB2022"
        wrkSQL = wrkSQL & ",tb1.JB2023 as tb1_JB2023"
        wrkSQL = wrkSQL & ",tb1.JB2031 as tb1_JB2031"
        wrkSQL = wrkSQL & ",tb1.JB2032 as tb1_JB2032"
        wrkSQL = wrkSQL & ",tb1.JB2033 as tb1_JB2033"
        wrkSQL = wrkSQL & ",tb1.JB2041 as tb1_JB2041"
        wrkSQL = wrkSQL & ",tb1.JB2042 as tb1_JB2042"
        wrkSQL = wrkSQL & ",tb1.JB2043 as tb1_JB2043"
        wrkSQL = wrkSQL & ",tb1.JB2051 as tb1_JB2051"
        wrkSQL = wrkSQL & ",tb1.JB2052 as tb1_JB2052"
        wrkSQL = wrkSQL & ",tb1.JB2053 as tb1_JB2053"
        wrkSQL = wrkSQL & ",tb1.JB2061 as tb1_JB2061"
        wrkSQL = wrkSQL & ",tb1.JB2062 as tb1_JB2062"
        wrkSQL = wrkSQL & ",tb1.JB2063 as tb1_JB2063"
        wrkSQL = wrkSQL & ",tb1.JB2071 as tb1_JB2071"
        wrkSQL = wrkSQL & ",tb1.JB2072 as tb1_JB2072"
        wrkSQL = wrkSQL & ",tb1.JB2073 as tb1_JB2073"
        wrkSQL = wrkSQL & ",tb1.JB2081 as tb1_JB2081"
        wrkSQL = wrkSQL & ",tb1.JB2082 as tb1_JB2082"
        wrkSQL = wrkSQL & ",tb1.JB2083 as tb1_JB2083"
        wrkSQL = wrkSQL & ",tb1.JB3011 as tb1_JB3011"
        wrkSQL = wrkSQL & ",tb1.JB3012 as tb1_JB3012"
        wrkSQL = wrkSQL & ",tb1.JB3013 as tb1_JB3013"
        wrkSQL = wrkSQL & ",tb1.JB3021 as tb1_JB3021"
        wrkSQL = wrkSQL & ",tb1.JB3022 as tb1_JB3022"
        wrkSQL = wrkSQL & ",tb1.JB3023 as tb1_JB3023"
        wrkSQL = wrkSQL & ",tb1.JB3031 as tb1_JB3031"
        wrkSQL = wrkSQL & ",tb1.JB3032 as tb1_JB3032"
        wrkSQL = wrkSQL & ",tb1.JB3033 as tb1_JB3033"
        wrkSQL = wrkSQL & ",tb1.JB3041 as tb1_JB3041"
        wrkSQL = wrkSQL & ",tb1.JB3042 as tb1_JB3042"
        wrkSQL = wrkSQL & ",tb1.JB3043 as tb1_JB3043"
        wrkSQL = wrkSQL & ",tb1.JB3051 as tb1_JB3051"
        wrkSQL = wrkSQL & ",tb1.JB3052 as tb1_JB3052"
        wrkSQL = wrkSQL & ",tb1.JB3053 as tb1_JB3053"
        wrkSQL = wrkSQL & ",tb1.JB3061 as tb1_JB3061"
        wrkSQL = wrkSQL & ",tb1.JB3062 as tb1_JB3062"
        wrkSQL = wrkSQL & ",tb1.JB3063 as tb1_JB3063"
        wrkSQL = wrkSQL & ",tb1.JB3071 as tb1_JB3071"
        wrkSQL = wrkSQL & ",tb1.JB3072 as tb1_JB3072"
        wrkSQL = wrkSQL & ",tb1.JB3073 as tb1_JB3073"
        wrkSQL = wrkSQL & ",tb1.JB3081 as tb1_JB3081"
        wrkSQL = wrkSQL & ",tb1.JB3082 as tb1_JB3082"
        wrkSQL = wrkSQL & ",tb1.JB3083 as tb1_JB3083"
        wrkSQL = wrkSQL & ",tb1.JB4011 as tb1_JB4011"
        wrkSQL = wrkSQL & ",tb1.JB4012 as tb1_JB4012"
        wrkSQL = wrkSQL & ",tb1.JB4013 as tb1_JB4013"
        wrkSQL = wrkSQL & ",tb1.JB4021 as tb1_JB4021"
        wrkSQL = wrkSQL & ",tb1.JB4022 as tb1_JB4022"
        wrkSQL = wrkSQL & ",tb1.JB4023 as tb1_JB4023"
        wrkSQL = wrkSQL & ",tb1.JB4031 as tb1_JB4031"
        wrkSQL = wrkSQL & ",tb1.JB4032 as tb1_JB4032"
        wrkSQL = wrkSQL & ",tb1.JB4033 as tb1_JB4033"
        wrkSQL = wrkSQL & ",tb1.JB4041 as tb1_JB4041"
        wrkSQL = wrkSQL & ",tb1.JB4042 as tb1_JB4042"
        wrkSQL = wrkSQL & ",tb1.JB4043 as tb1_JB4043"
        wrkSQL = wrkSQL & ",tb1.JB4051 as tb1_JB4051"
        wrkSQL = wrkSQL & ",tb1.JB4052 as tb1_JB4052"
        wrkSQL = wrkSQL & ",tb1.JB4053 as tb1_JB4053"
        wrkSQL = wrkSQL & ",tb1.JB4061 as tb1_JB4061"
        wrkSQL = wrkSQL & ",tb1.JB4062 as tb1_JB4062"
        wrkSQL = wrkSQL & ",tb1.JB4063 as tb1_JB4063"
        wrkSQL = wrkSQL & ",tb1.JB4071 as tb1_JB4071"
        wrkSQL = wrkSQL & ",tb1.JB4072 as tb1_JB4072"
        wrkSQL = wrkSQL & ",tb1.JB4073 as tb1_JB4073"
        wrkSQL = wrkSQL & ",tb1.JB4081 as tb1_JB4081"
        wrkSQL = wrkSQL & ",tb1.JB4082 as tb1_JB4082"
        wrkSQL = wrkSQL & ",tb1.JB4083 as tb1_JB4083"
        wrkSQL = wrkSQL & ",tb1.JB5011 as tb1_JB5011"
        wrkSQL = wrkSQL & ",tb1.JB5012 as tb1_JB5012"
        wrkSQL = wrkSQL & ",tb1.JB5013 as tb1_JB5013"
        wrkSQL = wrkSQL & ",tb1.JB5021 as tb1_JB5021"
        wrkSQL = wrkSQL & ",tb1.JB5022 as tb1_JB5022"
        wrkSQL = wrkSQL & ",tb1.JB5023 as tb1_JB5023"
        wrkSQL = wrkSQL & ",tb1.JB5031 as tb1_JB5031"
        wrkSQL = wrkSQL & ",tb1.JB5032 as tb1_JB5032"
        wrkSQL = wrkSQL & ",tb1.JB5033 as tb1_JB5033"
        wrkSQL = wrkSQL & ",tb1.JB5041 as tb1_JB5041"
        wrkSQL = wrkSQL & ",tb1.JB5042 as tb1_JB5042"
        wrkSQL = wrkSQL & ",tb1.JB5043 as tb1_JB5043"
        wrkSQL = wrkSQL & ",tb1.JB5051 as tb1_JB5051"
        wrkSQL = wrkSQL & ",tb1.JB5052 as tb1_JB5052"
        wrkSQL = wrkSQL & ",tb1.JB5053 as tb1_JB5053"
        wrkSQL = wrkSQL & ",tb1.JB5061 as tb1_JB5061"
        wrkSQL = wrkSQL & ",tb1.JB5062 as tb1_JB5062"
        wrkSQL = wrkSQL & ",tb1.JB5063 as tb1_JB5063"
        wrkSQL = wrkSQL & ",tb1.JB5071 as tb1_JB5071"
        wrkSQL = wrkSQL & ",tb1.JB5072 as tb1_JB5072"
        wrkSQL = wrkSQL & ",tb1.JB5073 as tb1_JB5073"
        wrkSQL = wrkSQL & ",tb1.JB5081 as tb1_JB5081"
        wrkSQL = wrkSQL & ",tb1.JB5082 as tb1_JB5082"
        wrkSQL = wrkSQL & ",tb1.JB5083 as tb1_JB5083"
        wrkSQL = wrkSQL & ",tb1.JB6011 as tb1_JB6011"
        wrkSQL = wrkSQL & ",tb1.JB6012 as tb1_JB6012"
        wrkSQL = wrkSQL & ",tb1.JB6013 as tb1_JB6013"
        wrkSQL = wrkSQL & ",tb1.JB6021 as tb1_JB6021"
        wrkSQL = wrkSQL & ",tb1.JB6022 as tb1_JB6022"
        wrkSQL = wrkSQL & ",tb1.JB6023 as tb1_JB6023"
        wrkSQL = wrkSQL & ",tb1.JB6031 as tb1_JB6031"
        wrkSQL = wrkSQL & ",tb1.JB6032 as tb1_JB6032"
        wrkSQL = wrkSQL & ",tb1.JB6033 as tb1_JB6033"
        wrkSQL = wrkSQL & ",tb1.JB6041 as tb1_JB6041"
        wrkSQL = wrkSQL & ",tb1.JB6042 as tb1_JB6042"
        wrkSQL = wrkSQL & ",tb1.JB6043 as tb1_JB6043"
        wrkSQL = wrkSQL & ",tb1.JB6051 as tb1_JB6051"
        wrkSQL = wrkSQL & ",tb1.JB6052 as tb1_JB6052"
        wrkSQL = wrkSQL & ",tb1.JB6053 as tb1_JB6053"
        wrkSQL = wrkSQL & ",tb1.JB6061 as tb1_JB6061"
        wrkSQL = wrkSQL & ",tb1.JB6062 as tb1_JB6062"
        wrkSQL = wrkSQL & ",tb1.JB6063 as tb1_JB6063"
        wrkSQL = wrkSQL & ",tb1.JB6071 as tb1_JB6071"
        wrkSQL = wrkSQL & ",tb1.JB6072 as tb1_JB6072"
        wrkSQL = wrkSQL & ",tb1.JB6073 as tb1_JB6073"
        wrkSQL = wrkSQL & ",tb1.JB6081 as tb1_JB6081"
        wrkSQL = wrkSQL & ",tb1.JB6082 as tb1_JB6082"
        wrkSQL = wrkSQL & ",tb1.JB6083 as tb1_JB6083"
        ' Group 7 lists the same 24 suffix combinations as the earlier groups, each exactly once,
        ' but not in ascending order.
        wrkSQL = wrkSQL & ",tb1.JB7021 as tb1_JB7021"
        wrkSQL = wrkSQL & ",tb1.JB7011 as tb1_JB7011"
        wrkSQL = wrkSQL & ",tb1.JB7031 as tb1_JB7031"
        wrkSQL = wrkSQL & ",tb1.JB7041 as tb1_JB7041"
        wrkSQL = wrkSQL & ",tb1.JB7051 as tb1_JB7051"
        wrkSQL = wrkSQL & ",tb1.JB7061 as tb1_JB7061"
        wrkSQL = wrkSQL & ",tb1.JB7071 as tb1_JB7071"
        wrkSQL = wrkSQL & ",tb1.JB7081 as tb1_JB7081"
        wrkSQL = wrkSQL & ",tb1.JB7082 as tb1_JB7082"
        wrkSQL = wrkSQL & ",tb1.JB7072 as tb1_JB7072"
        wrkSQL = wrkSQL & ",tb1.JB7062 as tb1_JB7062"
        wrkSQL = wrkSQL & ",tb1.JB7052 as tb1_JB7052"
        wrkSQL = wrkSQL & ",tb1.JB7042 as tb1_JB7042"
        wrkSQL = wrkSQL & ",tb1.JB7032 as tb1_JB7032"
        wrkSQL = wrkSQL & ",tb1.JB7022 as tb1_JB7022"
        wrkSQL = wrkSQL & ",tb1.JB7012 as tb1_JB7012"
        wrkSQL = wrkSQL & ",tb1.JB7013 as tb1_JB7013"
        wrkSQL = wrkSQL & ",tb1.JB7023 as tb1_JB7023"
        wrkSQL = wrkSQL & ",tb1.JB7033 as tb1_JB7033"
        wrkSQL = wrkSQL & ",tb1.JB7053 as tb1_JB7053"
        wrkSQL = wrkSQL & ",tb1.JB7043 as tb1_JB7043"
        wrkSQL = wrkSQL & ",tb1.JB7063 as tb1_JB7063"
        wrkSQL = wrkSQL & ",tb1.JB7073 as tb1_JB7073"
        wrkSQL = wrkSQL & ",tb1.JB7083 as tb1_JB7083"

        '和暦年月日の設定
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ' With the lines around it, this embeds the text of cm.GetWareki for gﾈﾝﾄﾞ shifted by -2,
        ' -1, 0 and +1 years, with spaces removed, as four constant columns. The suffix 02 means
        ' two years back, 01 means one back, none means the year itself and 1 means one ahead.
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        ' hm1 and tm1 come from left joins, so these columns are null when no master row matches,
        ' and the report row is still returned.
        wrkSQL = wrkSQL & ", hm1.TNM as hm1_TNM"
        wrkSQL = wrkSQL & ", hm1.HNM as hm1_HNM"
        wrkSQL = wrkSQL & ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive, otherwise falls back to hcd, zero-padded to three
        ' digits. For example, oldhcd 7 gives '007', while oldhcd 0 with hcd 12 gives '012'. A
        ' null oldhcd also falls to the else branch, because null > 0 is not true.
        wrkSQL = wrkSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The jm1 values come from the status subquery joined below, not from the row's own HCD,
        ' so every row of the result carries the same status values.
        wrkSQL = wrkSQL & ", jm1.印刷F as jm1_印刷F"
        wrkSQL = wrkSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' HH24:MI:SS renders the time on a 24-hour clock with seconds. For example, 2:05:09 in the
        ' afternoon becomes 14:05:09.
        wrkSQL = wrkSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' The gm1, gm2 and gm3 pairs come from the GENGO row whose SDATE to EDATE range contains
        ' gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and wrkStuki respectively. They are null if no range covers that date.
        wrkSQL = wrkSQL & ", gm1.GENGO as gm1_GENGO"
        wrkSQL = wrkSQL & ", gm1.SDATE as gm1_SDATE"
        wrkSQL = wrkSQL & ", gm2.GENGO as gm2_GENGO"
        wrkSQL = wrkSQL & ", gm2.SDATE as gm2_SDATE"
        wrkSQL = wrkSQL & ", gm3.GENGO as gm3_GENGO"
        wrkSQL = wrkSQL & ", gm3.SDATE as gm3_SDATE"

        'ストアドの日付取得
        Dim wrkStuki As Date
        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999; those numbers step
        ' back three months from gﾈﾝｹﾞﾂ and all others step back two. For example, with gﾈﾝｹﾞﾂ in
        ' June, insurer 150 gives March and insurer 300 gives April. IIf evaluates both DateAdd
        ' calls before choosing one.
        wrkStuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' wrkStuki is concatenated through the default Date-to-String conversion here. The gm3
        ' join formats the same value explicitly as yyyyMMdd.
        wrkSQL = wrkSQL & ",'" & wrkStuki & "' as stuki"

        'FROM句の設定
        wrkSQL = wrkSQL & " from " & "JBNC13" & " as tb1"
        ' Left joins keep every tb1 row that passes the where clause, whether or not the master
        ' rows exist.
        wrkSQL = wrkSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & " hm1.HCD = tb1." & "HCD"
        wrkSQL = wrkSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The group by over every selected column returns each distinct status combination once.
        ' The join pins HCD to 0 and DIV to 'J', so several distinct combinations for one year and
        ' prefecture would repeat each report row.
        wrkSQL = wrkSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' The dates are quoted yyyyMMdd strings, so SDATE and EDATE are compared as text, and that
        ' format sorts in date order. A date equal to SDATE or EDATE still matches because both
        ' bounds are inclusive.
        wrkSQL = wrkSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        wrkSQL = wrkSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 depends on wrkStuki, so it shifts with the insurer-number rule above.
        wrkSQL = wrkSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & wrkStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wrkStuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with the quoted string form of gﾈﾝﾄﾞ, while TCD and HCD are inserted
        ' unquoted as numbers. The result holds one year, one prefecture and one insurer.
        wrkSQL = wrkSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & " and" & " tb1." & "HCD = " & "" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' Rows reach PrintExec in ascending DIV order.
        wrkSQL = wrkSQL & " ORDER BY " & " tb1." & "DIV " & " ASC"
        wrkSQL = wrkSQL & ";"

        ' Only PrintExec runs inside the Try. An exception raised while building the SQL, for
        ' example by cm.GetWareki, propagates without the report-name prefix.
        Try

            'SQL実行処理
            If PrintExec("JBC13印", wrkSQL) = True Then
                ' The report name "JBC13印" passed above is the same text used to tag errors below.
                JBC13印_Print = True
            End If

        Catch ex As Exception
            ' The report name is joined to the original message with no separator, and the
            ' original exception is kept as InnerException for its stack trace.
            Throw New Exception("JBC13印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' ＪＢＣ２用印刷処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function JBC2印_Print() As Boolean
        ' Follows the same steps as JBC13印_Print, with a different table, column list and report
        ' name; the joins, filters and wrkStuki rule are repeated verbatim.
        JBC2印_Print = False

        ' As in JBC13印_Print, every fragment appended to this variable supplies its own leading
        ' comma or space.
        Dim wrkSQL As String = ""
        'SQL文の設定
        wrkSQL = "select "
        wrkSQL = wrkSQL & " tb1.NENDO as tb1_NENDO"
        ' The select order is the JB003x group, HCD, the JB004x and JB005x groups, then JB001x and
        ' JB002x, with TCD and DIV last. Each JB group has suffixes 1 to 5.
        wrkSQL = wrkSQL & ",tb1.JB0031 as tb1_JB0031"
        wrkSQL = wrkSQL & ",tb1.HCD as tb1_HCD"
        wrkSQL = wrkSQL & ",tb1.JB0032 as tb1_JB0032"
        wrkSQL = wrkSQL & ",tb1.JB0033 as tb1_JB0033"
        wrkSQL = wrkSQL & ",tb1.JB0034 as tb1_JB0034"
        wrkSQL = wrkSQL & ",tb1.JB0035 as tb1_JB0035"
        wrkSQL = wrkSQL & ",tb1.JB0041 as tb1_JB0041"
        wrkSQL = wrkSQL & ",tb1.JB0042 as tb1_JB0042"
        wrkSQL = wrkSQL & ",tb1.JB0043 as tb1_JB0043"
        wrkSQL = wrkSQL & ",tb1.JB0044 as tb1_JB0044"
        wrkSQL = wrkSQL & ",tb1.JB0045 as tb1_JB0045"
        wrkSQL = wrkSQL & ",tb1.JB0051 as tb1_JB0051"
        wrkSQL = wrkSQL & ",tb1.JB0052 as tb1_JB0052"
        wrkSQL = wrkSQL & ",tb1.JB0053 as tb1_JB0053"
        wrkSQL = wrkSQL & ",tb1.JB0054 as tb1_JB0054"
        wrkSQL = wrkSQL & ",tb1.JB0055 as tb1_JB0055"
        wrkSQL = wrkSQL & ",tb1.JB0011 as tb1_JB0011"
        wrkSQL = wrkSQL & ",tb1.JB0012 as tb1_JB0012"
        wrkSQL = wrkSQL & ",tb1.JB0013 as tb1_JB0013"
        wrkSQL = wrkSQL & ",tb1.JB0014 as tb1_JB0014"
        wrkSQL = wrkSQL & ",tb1.JB0015 as tb1_JB0015"
        wrkSQL = wrkSQL & ",tb1.JB0021 as tb1_JB0021"
        wrkSQL = wrkSQL & ",tb1.JB0022 as tb1_JB0022"
        wrkSQL = wrkSQL & ",tb1.JB0023 as tb1_JB0023"
        wrkSQL = wrkSQL & ",tb1.JB0024 as tb1_JB0024"
        wrkSQL = wrkSQL & ",tb1.JB0025 as tb1_JB0025"
        wrkSQL = wrkSQL & ",tb1.TCD as tb1_TCD"
        wrkSQL = wrkSQL & ",tb1.DIV as tb1_DIV"

        '和暦年月日の設定
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ' These four columns are identical to those in JBC13印_Print: cm.GetWareki of gﾈﾝﾄﾞ shifted
        ' -2, -1, 0 and +1 years, with spaces removed.
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        wrkSQL = wrkSQL & ", hm1.TNM as hm1_TNM"
        wrkSQL = wrkSQL & ", hm1.HNM as hm1_HNM"
        wrkSQL = wrkSQL & ", tm1.TNM as tm1_TNM"
        ' Same insurer-code choice as in JBC13印_Print: a positive oldhcd wins, otherwise hcd,
        ' padded to three digits.
        wrkSQL = wrkSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        wrkSQL = wrkSQL & ", jm1.印刷F as jm1_印刷F"
        wrkSQL = wrkSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        wrkSQL = wrkSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        wrkSQL = wrkSQL & ", gm1.GENGO as gm1_GENGO"
        wrkSQL = wrkSQL & ", gm1.SDATE as gm1_SDATE"
        wrkSQL = wrkSQL & ", gm2.GENGO as gm2_GENGO"
        wrkSQL = wrkSQL & ", gm2.SDATE as gm2_SDATE"
        wrkSQL = wrkSQL & ", gm3.GENGO as gm3_GENGO"
        wrkSQL = wrkSQL & ", gm3.SDATE as gm3_SDATE"

        'ストアドの日付取得
        Dim wrkStuki As Date
        ' This rule is duplicated in all three functions, and stuki and gm3 depend on it, so any
        ' change must be made in each copy.
        wrkStuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        wrkSQL = wrkSQL & ",'" & wrkStuki & "' as stuki"

        'FROM句の設定
        wrkSQL = wrkSQL & " from " & "JBNC2" & " as tb1"
        ' The same left joins as JBC13印_Print, so missing master or status rows yield nulls rather
        ' than dropping report rows.
        wrkSQL = wrkSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & " hm1.HCD = tb1." & "HCD"
        wrkSQL = wrkSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' As before, the status row is matched on HCD 0 and DIV 'J', independent of tb1.HCD.
        wrkSQL = wrkSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        wrkSQL = wrkSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        wrkSQL = wrkSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 follows wrkStuki, so it shifts with the insurer-number rule above.
        wrkSQL = wrkSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & wrkStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wrkStuki.ToString("yyyyMMdd") & "'"

        ' The filter is the same as in JBC13印_Print: the string form of gﾈﾝﾄﾞ plus numeric
        ' prefecture and insurer codes.
        wrkSQL = wrkSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & " and" & " tb1." & "HCD = " & "" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' Rows are ordered by DIV ascending, as in JBC13印_Print.
        wrkSQL = wrkSQL & " ORDER BY " & " tb1." & "DIV " & " ASC"
        wrkSQL = wrkSQL & ";"

        ' Only PrintExec is inside the Try; errors while building the SQL are not prefixed.
        Try
            'SQL実行処理
            If PrintExec("JBC2印", wrkSQL) = True Then
                ' True is returned only when PrintExec returns True.
                JBC2印_Print = True
            End If

        Catch ex As Exception
            ' Errors are tagged with "JBC2印" in the same way as JBC13印_Print.
            Throw New Exception("JBC2印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' ＪＢ４１印刷処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function JB401印_Print() As Boolean
        ' Unlike the other two, this query joins a second report table and does not filter by
        ' insurer, so one call covers every HCD in the prefecture.
        JB401印_Print = False

        ' As in the other functions, each appended fragment carries its own leading comma or
        ' space.
        Dim wrkSQL As String = ""
        'SQL文の設定
        wrkSQL = "select "
        wrkSQL = wrkSQL & " tb1.NENDO as tb1_NENDO"
        wrkSQL = wrkSQL & ",tb1.TCD as tb1_TCD"
        wrkSQL = wrkSQL & ",tb1.HCD as tb1_HCD"
        ' tb1 supplies JB0012, JB0013 and JB0015 to JB0021; JB0014 is absent.
        wrkSQL = wrkSQL & ",tb1.JB0012 as tb1_JB0012"
        wrkSQL = wrkSQL & ",tb1.JB0013 as tb1_JB0013"
        wrkSQL = wrkSQL & ",tb1.JB0015 as tb1_JB0015"
        wrkSQL = wrkSQL & ",tb1.JB0016 as tb1_JB0016"
        wrkSQL = wrkSQL & ",tb1.JB0017 as tb1_JB0017"
        wrkSQL = wrkSQL & ",tb1.JB0018 as tb1_JB0018"
        wrkSQL = wrkSQL & ",tb1.JB0019 as tb1_JB0019"
        wrkSQL = wrkSQL & ",tb1.JB0020 as tb1_JB0020"
        wrkSQL = wrkSQL & ",tb1.JB0021 as tb1_JB0021"
        ' tb2 has three suffixed variants, 01 to 03, for each JB column taken from tb1, plus 件数01
        ' to 件数03.
        wrkSQL = wrkSQL & ",tb2.件数01 as tb2_件数01"
        wrkSQL = wrkSQL & ",tb2.件数02 as tb2_件数02"
        wrkSQL = wrkSQL & ",tb2.件数03 as tb2_件数03"
        wrkSQL = wrkSQL & ",tb2.JB001201 as tb2_JB001201"
        wrkSQL = wrkSQL & ",tb2.JB001202 as tb2_JB001202"
        wrkSQL = wrkSQL & ",tb2.JB001203 as tb2_JB001203"
        wrkSQL = wrkSQL & ",tb2.JB001301 as tb2_JB001301"
        wrkSQL = wrkSQL & ",tb2.JB001302 as tb2_JB001302"
        wrkSQL = wrkSQL & ",tb2.JB001303 as tb2_JB001303"
        wrkSQL = wrkSQL & ",tb2.JB001501 as tb2_JB001501"
        wrkSQL = wrkSQL & ",tb2.JB001502 as tb2_JB001502"
        wrkSQL = wrkSQL & ",tb2.JB001503 as tb2_JB001503"
        wrkSQL = wrkSQL & ",tb2.JB001601 as tb2_JB001601"
        wrkSQL = wrkSQL & ",tb2.JB001602 as tb2_JB001602"
        wrkSQL = wrkSQL & ",tb2.JB001603 as tb2_JB001603"
        wrkSQL = wrkSQL & ",tb2.JB001701 as tb2_JB001701"
        wrkSQL = wrkSQL & ",tb2.JB001801 as tb2_JB001801"
        wrkSQL = wrkSQL & ",tb2.JB001702 as tb2_JB001702"
        wrkSQL = wrkSQL & ",tb2.JB001802 as tb2_JB001802"
        wrkSQL = wrkSQL & ",tb2.JB001703 as tb2_JB001703"
        wrkSQL = wrkSQL & ",tb2.JB001803 as tb2_JB001803"
        wrkSQL = wrkSQL & ",tb2.JB001901 as tb2_JB001901"
        wrkSQL = wrkSQL & ",tb2.JB001902 as tb2_JB001902"
        wrkSQL = wrkSQL & ",tb2.JB001903 as tb2_JB001903"
        wrkSQL = wrkSQL & ",tb2.JB002001 as tb2_JB002001"
        wrkSQL = wrkSQL & ",tb2.JB002002 as tb2_JB002002"
        wrkSQL = wrkSQL & ",tb2.JB002003 as tb2_JB002003"
        wrkSQL = wrkSQL & ",tb2.JB002101 as tb2_JB002101"
        wrkSQL = wrkSQL & ",tb2.JB002102 as tb2_JB002102"
        wrkSQL = wrkSQL & ",tb2.JB002103 as tb2_JB002103"

        '和暦年月日の設定
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ' The same four constant columns built from cm.GetWareki as in the other functions.
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        wrkSQL = wrkSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        wrkSQL = wrkSQL & ", hm1.TNM as hm1_TNM"
        wrkSQL = wrkSQL & ", hm1.HNM as hm1_HNM"
        wrkSQL = wrkSQL & ", tm1.TNM as tm1_TNM"
        ' A positive oldhcd is preferred over hcd and padded to three digits. Because rows here
        ' span many insurers, this value differs per row.
        wrkSQL = wrkSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        wrkSQL = wrkSQL & ", jm1.印刷F as jm1_印刷F"
        wrkSQL = wrkSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        wrkSQL = wrkSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        wrkSQL = wrkSQL & ", gm1.GENGO as gm1_GENGO"
        wrkSQL = wrkSQL & ", gm1.SDATE as gm1_SDATE"
        wrkSQL = wrkSQL & ", gm2.GENGO as gm2_GENGO"
        wrkSQL = wrkSQL & ", gm2.SDATE as gm2_SDATE"
        wrkSQL = wrkSQL & ", gm3.GENGO as gm3_GENGO"
        wrkSQL = wrkSQL & ", gm3.SDATE as gm3_SDATE"

        'ストアドの日付取得
        Dim wrkStuki As Date
        ' The insurer-number rule is the same as in the other functions. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ still
        ' decides stuki and gm3 here, even though the where clause ignores it.
        wrkStuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        wrkSQL = wrkSQL & ",'" & wrkStuki & "' as stuki"

        'FROM句の設定
        wrkSQL = wrkSQL & " from " & "JB04001" & " as tb1"
        ' Inner join: a tb1 row with no JB04002 row for the same NENDO and TCD, and DIV01 equal to
        ' its DIV, is dropped. A tb1 row with several matches appears once per match.
        wrkSQL = wrkSQL & " inner join " & "JB04002" & " as tb2 on tb1.NENDO =  tb2." & "NENDO and tb1.TCD =  tb2." & "TCD and tb1.DIV =  tb2." & "DIV01"
        ' The left join on TCD and the row's own HCD gives each insurer row its own hm1 names.
        wrkSQL = wrkSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & " hm1.HCD = tb1." & "HCD"
        wrkSQL = wrkSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The status row is again fixed to HCD 0 and DIV 'J', so it is the same for every insurer
        ' row.
        wrkSQL = wrkSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        wrkSQL = wrkSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        wrkSQL = wrkSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 uses wrkStuki and so depends on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, even though the rows are not filtered
        ' by it.
        wrkSQL = wrkSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & wrkStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wrkStuki.ToString("yyyyMMdd") & "'"

        ' DIV is compared with the unquoted literal 01, which SQL reads as the number 1. NENDO and
        ' TCD are filtered as in the other functions, and HCD is not filtered.
        wrkSQL = wrkSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & " and " & " tb1." & "DIV = " & "01"
        ' With one year and one prefecture fixed by the filter, rows effectively arrive in
        ' ascending HCD order.
        wrkSQL = wrkSQL & " ORDER BY " & " tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        wrkSQL = wrkSQL & ";"

        ' As elsewhere, only PrintExec runs inside the Try.
        Try

            'SQL実行処理
            If PrintExec("JB401印", wrkSQL) = True Then
                ' True is returned only when PrintExec returns True for "JB401印".
                JB401印_Print = True
            End If

        Catch ex As Exception
            ' The error is tagged with "JB401印" ahead of the original message, and the original is
            ' kept as InnerException.
            Throw New Exception("JB401印" & ex.Message, ex)
        End Try


    End Function
End Class
