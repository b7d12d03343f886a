' Builds and runs the SQL for three print reports, JB419印, JB420印 and JB51印. Each method assembles
' one SELECT string from the page-wide values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then
' passes it with the report name to PrintExec. Each query adds constant header columns computed
' here: four era labels from cm.GetWareki and the stuki date. These sit next to the table data,
' together with lookups into 保険者マスタ, 都道府県ﾏｽﾀ, 状況県F and GENGO. JB419印 and JB420印 share one query
' shape over JB04001 and JB04002 and differ only in the DIV they select, while JB51印 reads JB05000
' alone. The globals must be set before any method runs, because the dates and the year and
' prefecture filters come from them.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "帳票JB419 "
    ''' <summary>
    ''' Returns True only when PrintExec reports success for JB419印. A False from PrintExec leaves
    ''' the result False, and any exception is rethrown wrapped.
    ''' </summary>
    Public Function JB419印_Print() As Boolean
        JB419印_Print = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.JB0012 as tb1_JB0012"
        strSQL += ",tb1.JB0013 as tb1_JB0013"
        strSQL += ",tb1.JB0014 as tb1_JB0014"
        strSQL += ",tb1.JB0015 as tb1_JB0015"
        strSQL += ",tb2.件数03 as tb2_件数03"
        strSQL += ",tb2.JB001203 as tb2_JB001203"
        strSQL += ",tb2.JB001303 as tb2_JB001303"
        strSQL += ",tb2.JB001403 as tb2_JB001403"
        strSQL += ",tb2.JB001503 as tb2_JB001503"
        ' Builds four era labels for gﾈﾝﾄﾞ two years back, one year back, the same year and one
        ' year ahead. Each has its half-width spaces stripped and is placed in quotes as a
        ' constant column, so every returned row carries the same header text.
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"    ''2019/04/09 半角スペース削除
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"    ''2019/04/09 半角スペース削除
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"              ''2019/04/09 半角スペース削除
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"         ''2019/04/09 半角スペース削除
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is greater than zero, otherwise hcd. The value is formatted as
        ' three digits with leading zeros and no sign space, so 7 becomes 007. A null oldhcd fails
        ' the test and falls back to hcd.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Keeps only the time of day from ﾁｪｯｸ時間, as HH24:MI:SS text.
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those insurer
        ' numbers step back three months from gﾈﾝｹﾞﾂ, and every other number steps back two. For
        ' example, 150 turns month 6 into month 3, while 300 turns it into month 4. IIf evaluates
        ' both DateAdd calls before choosing, and its Object result is converted back to Date.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Writes stuki with the Date's default string conversion, not the yyyyMMdd form that the
        ' GENGO join below uses for the same value.
        strSQL += ",'" & stuki & "' as stuki"
        strSQL += " from JB04001 as tb1"                    ''介護保険集計P結果A F
        ' The inner join drops JB04001 rows that have no JB04002 match on year, prefecture and
        ' DIV01. It repeats a row once per match when several matches exist.
        strSQL += " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses identical 状況県F rows. Only rows with HCD 0 and DIV 'J' for
        ' the same year and prefecture are attached, so each insurer row shows the
        ' prefecture-level print flag and check time. If several distinct such rows exist, each
        ' report row appears once per row.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' Each GENGO join picks the row whose SDATE to EDATE range contains the given day,
        ' compared as yyyyMMdd text, which sorts in date order. gm1 uses gﾈﾝﾄﾞ, gm2 uses gﾈﾝｹﾞﾂ
        ' and gm3 uses stuki. A day that no range covers leaves those columns null.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' The year is inserted in quotes using the default string form of gﾈﾝﾄﾞ, while the
        ' prefecture number is inserted unquoted.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' DIV 19 is what separates this report from JB420印. Through the join on DIV01 it also
        ' limits the JB04002 rows.
        strSQL += " and  tb1.DIV = 19"
        strSQL += " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strSQL += ";"

        Try
            ' PrintExec receives the report name and the finished SQL, and its Boolean decides the
            ' return value.
            If PrintExec("JB419印", strSQL) = True Then
                JB419印_Print = True
            End If
        Catch ex As Exception
            ' Prefixes the report name to the message and keeps the original exception as
            ' InnerException, so callers can tell which report failed.
            Throw New Exception("JB419印" & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "帳票JB420 "
    ''' <summary>
    ''' Runs the same query as JB419印_Print except for DIV 20. The two are separate copies, so a
    ''' change to the shared columns or joins has to be made in both to keep the reports alike.
    ''' </summary>
    Public Function JB420印_Print() As Boolean
        JB420印_Print = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.JB0012 as tb1_JB0012"
        strSQL += ",tb1.JB0013 as tb1_JB0013"
        strSQL += ",tb1.JB0014 as tb1_JB0014"
        strSQL += ",tb1.JB0015 as tb1_JB0015"
        strSQL += ",tb2.件数03 as tb2_件数03"
        strSQL += ",tb2.JB001203 as tb2_JB001203"
        strSQL += ",tb2.JB001303 as tb2_JB001303"
        strSQL += ",tb2.JB001403 as tb2_JB001403"
        strSQL += ",tb2.JB001503 as tb2_JB001503"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"   ''2019/04/09 半角スペース削除
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"   ''2019/04/09 半角スペース削除
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"             ''2019/04/09 半角スペース削除
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"        ''2019/04/09 半角スペース削除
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
        ' Applies the same insurer-number rule as JB419印: numbers 1 to 299, 0 or 999 go back three
        ' months, and all others go back two.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL += ",'" & stuki & "' as stuki"
        strSQL += " from JB04001 as tb1"                    ''介護保険集計P結果A F
        strSQL += " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' DIV 20 is the only difference from the JB419印 query.
        strSQL += " and  tb1.DIV = 20"
        strSQL += " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strSQL += ";"

        Try
            ' The result is True only when PrintExec returns True for JB420印.
            If PrintExec("JB420印", strSQL) = True Then
                JB420印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("JB420印" & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "帳票JB51 "
    ''' <summary>
    ''' Builds the JB51印 query over JB05000 alone. It has many more data columns than the other two
    ''' reports but uses the same header columns, lookups and return handling.
    ''' </summary>
    Public Function JB51印_Print() As Boolean
        JB51印_Print = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.JB0011 as tb1_JB0011"
        strSQL += ",tb1.JB0012 as tb1_JB0012"
        strSQL += ",tb1.JB0013 as tb1_JB0013"
        strSQL += ",tb1.JB0015 as tb1_JB0015"
        strSQL += ",tb1.JB0016 as tb1_JB0016"
        strSQL += ",tb1.JB0017 as tb1_JB0017"
        strSQL += ",tb1.JB0018 as tb1_JB0018"
        strSQL += ",tb1.JB0019 as tb1_JB0019"
        strSQL += ",tb1.JB0020 as tb1_JB0020"
        strSQL += ",tb1.JB0021 as tb1_JB0021"
        strSQL += ",tb1.JB0051 as tb1_JB0051"
        strSQL += ",tb1.JB0052 as tb1_JB0052"
        strSQL += ",tb1.JB0053 as tb1_JB0053"
        strSQL += ",tb1.JB0055 as tb1_JB0055"
        strSQL += ",tb1.JB0056 as tb1_JB0056"
        strSQL += ",tb1.JB0061 as tb1_JB0061"
        strSQL += ",tb1.JB0071 as tb1_JB0071"
        strSQL += ",tb1.JB0072 as tb1_JB0072"
        strSQL += ",tb1.JB0073 as tb1_JB0073"
        strSQL += ",tb1.JB0075 as tb1_JB0075"
        strSQL += ",tb1.JB0076 as tb1_JB0076"
        strSQL += ",tb1.JB0077 as tb1_JB0077"
        strSQL += ",tb1.JB0078 as tb1_JB0078"
        strSQL += ",tb1.JB0081 as tb1_JB0081"
        strSQL += ",tb1.JB0091 as tb1_JB0091"
        strSQL += ",tb1.JB0092 as tb1_JB0092"
        strSQL += ",tb1.JB0093 as tb1_JB0093"
        strSQL += ",tb1.JB0095 as tb1_JB0095"
        strSQL += ",tb1.JB0096 as tb1_JB0096"
        strSQL += ",tb1.JB0097 as tb1_JB0097"
        strSQL += ",tb1.JB0098 as tb1_JB0098"
        strSQL += ",tb1.JB0101 as tb1_JB0101"
        strSQL += ",tb1.JB0057 as tb1_JB0057"
        strSQL += ",tb1.JB0079 as tb1_JB0079"
        strSQL += ",tb1.JB0099 as tb1_JB0099"
        strSQL += ",tb1.JB0022 as tb1_JB0022"
        strSQL += ",tb1.JB0111 as tb1_JB0111"
        strSQL += ",tb1.JB0112 as tb1_JB0112"
        strSQL += ",tb1.JB0113 as tb1_JB0113"
        strSQL += ",tb1.JB0115 as tb1_JB0115"
        strSQL += ",tb1.JB0116 as tb1_JB0116"
        strSQL += ",tb1.JB0117 as tb1_JB0117"
        strSQL += ",tb1.JB0118 as tb1_JB0118"
        strSQL += ",tb1.JB0119 as tb1_JB0119"
        strSQL += ",tb1.JB0080 as tb1_JB0080"
        strSQL += ",tb1.JB0082 as tb1_JB0082"
        strSQL += ",tb1.JB0121 as tb1_JB0121"
        strSQL += ",tb1.JB0131 as tb1_JB0131"
        strSQL += ",tb1.JB0132 as tb1_JB0132"
        strSQL += ",tb1.JB0133 as tb1_JB0133"
        strSQL += ",tb1.JB0135 as tb1_JB0135"
        strSQL += ",tb1.JB0136 as tb1_JB0136"
        strSQL += ",tb1.JB0141 as tb1_JB0141"
        strSQL += ",tb1.JB0137 as tb1_JB0137"
        strSQL += ",tb1.JB0058 as tb1_JB0058"
        strSQL += ",tb1.JB0059 as tb1_JB0059"
        strSQL += ",tb1.JB0060 as tb1_JB0060"
        strSQL += ",tb1.JB0062 as tb1_JB0062"
        strSQL += ",tb1.JB0063 as tb1_JB0063"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"   ''2019/04/09 半角スペース削除
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"   ''2019/04/09 半角スペース削除
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"             ''2019/04/09 半角スペース削除
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"        ''2019/04/09 半角スペース削除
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
        ' Applies the same stuki rule as the other reports, so the three reports agree on the
        ' stepped-back month for a given insurer number.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL += ",'" & stuki & "' as stuki"
        ' No second table is joined, and there is no DIV filter, so every JB05000 row for the year
        ' and prefecture is kept.
        strSQL += " from JB05000 as tb1"                ''後期高齢者広域 F
        ' Uses tb1.HCD for the insurer lookup even though it is not in the select list.
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' Unlike the other two reports there is no ORDER BY, so the database decides the row
        ' order.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strSQL += ";"

        Try
            If PrintExec("JB51印", strSQL) = True Then
                JB51印_Print = True
            End If
        Catch ex As Exception
            ' Wraps errors with the JB51印 prefix, as in the other reports.
            Throw New Exception("JB51印" & ex.Message, ex)
        End Try
    End Function
#End Region

End Class
