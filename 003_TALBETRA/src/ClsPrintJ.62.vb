' Holds four report methods of the ClsPrintJ page class, each of which builds one SQL SELECT
' string and passes it, under a report label, to PrintExec. Every query reads the report's own
' table(s) as tb1 (and tb2 where joined), filtered by gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with JB61印 and
' JB62印 also filtered by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Each query left-joins the same lookups: 保険者マスタ and 都道府県ﾏｽﾀ
' for names, 状況県F for a print flag and check time, and GENGO three times for era rows. The shared
' values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must be set before any method is called,
' because they are spliced into the SQL text as literals.
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the JB5D印 query over JB05131 joined to JB05132 for every HCD of the current NENDO and
    ''' TCD, then returns True only when PrintExec reports success for it.
    ''' </summary>
    Public Function JB5D印_Print() As Boolean
        ' The result starts as False, so a PrintExec result other than True leaves the function
        ' returning False without an exception.
        JB5D印_Print = False

        Dim strSQL As String
        strSQL = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0011 as tb1_JB0011"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001103 as tb2_JB001103"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        ' These four columns are constants computed in VB rather than read from the database, so
        ' every row carries the same text: the cm.GetWareki strings for gﾈﾝﾄﾞ shifted by -2, -1, 0
        ' and +1 years, with all spaces removed.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, as a zero-padded three-digit string;
        ' FM drops the sign space, so 7 prints as 007. If the hm1 join finds no row, both values
        ' are null and the column is null.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        Dim stuki As Date
        ' VB's And binds tighter than Or, so the test is (1..299) or 0 or 999; for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ =
        ' 150, stuki is gﾈﾝｹﾞﾂ minus 3 months, while for 500 it is gﾈﾝｹﾞﾂ minus 2 months. IIf
        ' evaluates both DateAdd calls before it picks one.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki goes into the output column through VB's default Date-to-string conversion, while
        ' the gm3 join below formats the same value as yyyyMMdd, so the two text forms can differ.
        strSQL &= ",'" & stuki & "' as stuki"

        strSQL &= " from JB05131 as tb1"
        ' The join matches only on NENDO and TCD, not HCD, so each tb1 row pairs with every
        ' JB05132 row of the same year and prefecture. tb1 rows with no JB05132 match are dropped.
        strSQL &= " inner join JB05132 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column acts as a DISTINCT. The join takes only the HCD
        ' = 0, DIV = 'J' status row, so all insurers in the result share one prefecture-level
        ' print flag and check time. Two distinct status rows for that key would repeat each tb1
        ' row.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' None of the three GENGO joins refers to tb1, so each adds the same era row to every
        ' result row. yyyyMMdd strings compare in date order, so SDATE <= d <= EDATE selects the
        ' range that contains d. If no range matches, the gm columns are null.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' gﾈﾝﾄﾞ is written into the NENDO comparison through default string conversion, not
        ' through the yyyyMMdd format used in the GENGO joins. The HCD filter is absent here, so
        ' all insurers of the prefecture are returned.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strSQL &= ";"
        Try
            ' The label passed here is the same one used as the prefix of the wrapped exception
            ' message.
            If PrintExec("JB5D印", strSQL) = True Then
                JB5D印_Print = True
            End If
        Catch ex As Exception
            ' The message is the label followed directly by the inner message with no separator,
            ' for example "JB5D印" plus the original text. The original exception is kept as
            ' InnerException.
            Throw New Exception("JB5D印" & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the JB61印 query from JB06011 alone for one insurer (NENDO, TCD and HCD all fixed),
    ''' then returns True only when PrintExec reports success.
    ''' </summary>
    Public Function JB61印_Print() As Boolean
        JB61印_Print = False

        Dim strSQL As String
        strSQL = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.JB0011 as tb1_JB0011"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0021 as tb1_JB0021"
        strSQL &= ",tb1.JB0022 as tb1_JB0022"
        strSQL &= ",tb1.JB0023 as tb1_JB0023"
        strSQL &= ",tb1.JB0024 as tb1_JB0024"
        strSQL &= ",tb1.JB0025 as tb1_JB0025"
        strSQL &= ",tb1.JB0026 as tb1_JB0026"
        strSQL &= ",tb1.JB0028 as tb1_JB0028"
        strSQL &= ",tb1.JB0031 as tb1_JB0031"
        strSQL &= ",tb1.JB0032 as tb1_JB0032"
        strSQL &= ",tb1.JB0033 as tb1_JB0033"
        strSQL &= ",tb1.JB0034 as tb1_JB0034"
        strSQL &= ",tb1.JB0035 as tb1_JB0035"
        strSQL &= ",tb1.JB0036 as tb1_JB0036"
        strSQL &= ",tb1.JB0038 as tb1_JB0038"
        strSQL &= ",tb1.JB0043 as tb1_JB0043"
        strSQL &= ",tb1.JB0044 as tb1_JB0044"
        strSQL &= ",tb1.JB0045 as tb1_JB0045"
        strSQL &= ",tb1.JB0046 as tb1_JB0046"
        strSQL &= ",tb1.JB0047 as tb1_JB0047"
        strSQL &= ",tb1.JB0048 as tb1_JB0048"
        strSQL &= ",tb1.JB0051 as tb1_JB0051"
        strSQL &= ",tb1.JB0052 as tb1_JB0052"
        strSQL &= ",tb1.JB0053 as tb1_JB0053"
        strSQL &= ",tb1.JB0054 as tb1_JB0054"
        strSQL &= ",tb1.JB0055 as tb1_JB0055"
        strSQL &= ",tb1.JB0056 as tb1_JB0056"
        strSQL &= ",tb1.JB0057 as tb1_JB0057"
        strSQL &= ",tb1.JB0058 as tb1_JB0058"
        strSQL &= ",tb1.JB0061 as tb1_JB0061"
        strSQL &= ",tb1.JB0062 as tb1_JB0062"
        strSQL &= ",tb1.JB0063 as tb1_JB0063"
        strSQL &= ",tb1.JB0064 as tb1_JB0064"
        strSQL &= ",tb1.JB0065 as tb1_JB0065"
        strSQL &= ",tb1.JB0066 as tb1_JB0066"
        strSQL &= ",tb1.JB0067 as tb1_JB0067"
        strSQL &= ",tb1.JB0068 as tb1_JB0068"
        strSQL &= ",tb1.JB0071 as tb1_JB0071"
        strSQL &= ",tb1.JB0072 as tb1_JB0072"
        strSQL &= ",tb1.JB0073 as tb1_JB0073"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0081 as tb1_JB0081"
        strSQL &= ",tb1.JB0082 as tb1_JB0082"
        strSQL &= ",tb1.JB0083 as tb1_JB0083"
        strSQL &= ",tb1.JB0091 as tb1_JB0091"
        strSQL &= ",tb1.JB0092 as tb1_JB0092"
        strSQL &= ",tb1.JB0093 as tb1_JB0093"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' hm1 is keyed on both TCD and HCD, so with the HCD filter below this resolves a single
        ' insurer's code and names.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        Dim stuki As Date
        ' The same stuki rule as in JB5D印_Print: gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 0, 1 to 299 or 999 steps back 3
        ' months, and any other value steps back 2 months.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & stuki & "' as stuki"

        ' No second data table is joined here, so each JB06011 row for the key yields one output
        ' row, multiplied only by the jm1 and GENGO joins.
        strSQL &= " from JB06011 as tb1"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' The added HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ condition narrows the result to one insurer. No ORDER BY
        ' follows, so row order is whatever the database returns.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        strSQL &= ";"
        Try
            If PrintExec("JB61印", strSQL) = True Then
                JB61印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("JB61印" & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds the JB62印 query from JB06012 with the same joins and the same single-insurer filter
    ''' as JB61印_Print, selecting a different set of JB columns.
    ''' </summary>
    Public Function JB62印_Print() As Boolean
        JB62印_Print = False

        Dim strSQL As String
        strSQL = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb1.JB0015 as tb1_JB0015"
        strSQL &= ",tb1.JB0016 as tb1_JB0016"
        strSQL &= ",tb1.JB0017 as tb1_JB0017"
        strSQL &= ",tb1.JB0018 as tb1_JB0018"
        strSQL &= ",tb1.JB0021 as tb1_JB0021"
        strSQL &= ",tb1.JB0022 as tb1_JB0022"
        strSQL &= ",tb1.JB0024 as tb1_JB0024"
        strSQL &= ",tb1.JB0025 as tb1_JB0025"
        strSQL &= ",tb1.JB0026 as tb1_JB0026"
        strSQL &= ",tb1.JB0027 as tb1_JB0027"
        strSQL &= ",tb1.JB0028 as tb1_JB0028"
        strSQL &= ",tb1.JB0031 as tb1_JB0031"
        strSQL &= ",tb1.JB0032 as tb1_JB0032"
        strSQL &= ",tb1.JB0034 as tb1_JB0034"
        strSQL &= ",tb1.JB0035 as tb1_JB0035"
        strSQL &= ",tb1.JB0036 as tb1_JB0036"
        strSQL &= ",tb1.JB0037 as tb1_JB0037"
        strSQL &= ",tb1.JB0038 as tb1_JB0038"
        strSQL &= ",tb1.JB0041 as tb1_JB0041"
        strSQL &= ",tb1.JB0051 as tb1_JB0051"
        strSQL &= ",tb1.JB0061 as tb1_JB0061"
        strSQL &= ",tb1.JB0073 as tb1_JB0073"
        strSQL &= ",tb1.JB0074 as tb1_JB0074"
        strSQL &= ",tb1.JB0075 as tb1_JB0075"
        strSQL &= ",tb1.JB0076 as tb1_JB0076"
        strSQL &= ",tb1.JB0077 as tb1_JB0077"
        strSQL &= ",tb1.JB0078 as tb1_JB0078"
        strSQL &= ",tb1.JB0081 as tb1_JB0081"
        strSQL &= ",tb1.JB0083 as tb1_JB0083"
        strSQL &= ",tb1.JB0084 as tb1_JB0084"
        strSQL &= ",tb1.JB0085 as tb1_JB0085"
        strSQL &= ",tb1.JB0086 as tb1_JB0086"
        strSQL &= ",tb1.JB0087 as tb1_JB0087"
        strSQL &= ",tb1.JB0088 as tb1_JB0088"
        strSQL &= ",tb1.JB0091 as tb1_JB0091"
        strSQL &= ",tb1.JB0093 as tb1_JB0093"
        strSQL &= ",tb1.JB0094 as tb1_JB0094"
        strSQL &= ",tb1.JB0095 as tb1_JB0095"
        strSQL &= ",tb1.JB0096 as tb1_JB0096"
        strSQL &= ",tb1.JB0097 as tb1_JB0097"
        strSQL &= ",tb1.JB0098 as tb1_JB0098"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        Dim stuki As Date
        ' stuki only feeds the stuki output column and the gm3 era join. It does not affect which
        ' JB06012 rows are selected.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & stuki & "' as stuki"

        strSQL &= " from JB06012 as tb1"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' The filter matches JB61印_Print: NENDO, TCD and HCD all come from the shared values, and
        ' there is no ORDER BY.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        strSQL &= ";"
        Try
            If PrintExec("JB62印", strSQL) = True Then
                JB62印_Print = True
            End If
        Catch ex As Exception
            ' Failures from PrintExec reach the caller as a new Exception labelled JB62印. A False
            ' result is returned, not thrown.
            Throw New Exception("JB62印" & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the JB81印 query over JB08011 joined to JB08012 for every HCD of the current NENDO and
    ''' TCD, with the four year-label columns. It follows the same shape as JB5D印_Print but selects
    ''' more columns.
    ''' </summary>
    Public Function JB81印_Print() As Boolean
        JB81印_Print = False

        Dim strSQL As String
        strSQL = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0011 as tb1_JB0011"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb1.JB0015 as tb1_JB0015"
        strSQL &= ",tb1.JB0016 as tb1_JB0016"
        strSQL &= ",tb1.JB0017 as tb1_JB0017"
        strSQL &= ",tb1.JB0018 as tb1_JB0018"
        strSQL &= ",tb1.JB0019 as tb1_JB0019"
        strSQL &= ",tb1.JB0020 as tb1_JB0020"
        ' These tb2 columns come from JB08012, which is joined without HCD. Each JB08011 row
        ' therefore repeats the same prefecture-wide values for every insurer row.
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001103 as tb2_JB001103"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001403 as tb2_JB001403"
        strSQL &= ",tb2.JB001503 as tb2_JB001503"
        strSQL &= ",tb2.JB001603 as tb2_JB001603"
        strSQL &= ",tb2.JB001703 as tb2_JB001703"
        strSQL &= ",tb2.JB001803 as tb2_JB001803"
        strSQL &= ",tb2.JB001903 as tb2_JB001903"
        strSQL &= ",tb2.JB002003 as tb2_JB002003"
        ' As in JB5D印_Print, these are constant strings built in VB from gﾈﾝﾄﾞ at offsets of -2,
        ' -1, 0 and +1 years.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        Dim stuki As Date
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & stuki & "' as stuki"

        strSQL &= " from JB08011 as tb1"
        ' This is an inner join on NENDO and TCD only, so a prefecture with no JB08012 row gives
        ' an empty result. Several JB08012 rows for the key would duplicate each tb1 row.
        strSQL &= " inner join JB08012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Sorting by NENDO, TCD and then HCD keeps each insurer's rows together in ascending HCD
        ' order.
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strSQL &= ";"
        Try
            If PrintExec("JB81印", strSQL) = True Then
                JB81印_Print = True
            End If
        Catch ex As Exception
            ' The same wrapping as the other reports, with the JB81印 label placed in front of the
            ' inner message.
            Throw New Exception("JB81印" & ex.Message, ex)
        End Try
    End Function
End Class
