' Builds three report queries and hands each finished SQL string, with a report key, to PrintExec.
' Each query selects one year's rows for one prefecture code from a summary table. It adds
' master-table names, a status record, era rows and era-label literals. All three read the same
' class-level values (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 for two of them), so
' these must be set before any method is called. JB82印_Print covers the whole prefecture, while
' J0102印_Print and J01印2_Print keep only HCD 300 to 887 under a selection rule.
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page



    ''' <summary>
    ''' Returns True only when PrintExec returns True, and False without throwing when it returns
    ''' False. Any exception is wrapped with the original kept as the inner exception.
    ''' </summary>
    Public Function JB82印_Print() As Boolean
        Dim blnRtn As Boolean = False
        Dim strSQL As String = ""
        strSQL = "select "

        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0011 as tb1_JB0011"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        ' JB08022 is joined on year and prefecture code only, so each tb1 row is paired with every
        ' JB08022 row of that year and prefecture, whatever its HCD.
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001103 as tb2_JB001103"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001403 as tb2_JB001403"
        ' Era labels are computed in .NET, stripped of spaces and embedded as quoted literals.
        ' Every result row therefore carries the same four labels, covering two years before
        ' through one year after gﾈﾝﾄﾞ.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Prints the old code when it is above zero, else the current one, as three digits with
        ' leading zeros. An oldhcd of 0 with an hcd of 7 gives "007", while an oldhcd of 12 gives
        ' "012" whatever hcd is.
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
        ' VB's And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those codes
        ' step gﾈﾝｹﾞﾂ back three months and all others two: a June month gives March for code 150
        ' and April for code 300. IIf evaluates both DateAdd calls and returns Object, which is
        ' converted back to Date here.
        Dim getsuji As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Embeds getsuji using the default Date-to-string conversion, unlike the yyyyMMdd form
        ' used in the GENGO joins below.
        strSQL &= ",'" & getsuji & "' as stuki"
        strSQL &= " from JB08021 as tb1"
        ' Because this is an inner join, a tb1 row with no JB08022 row of the same year and
        ' prefecture code is left out of the report.
        strSQL &= " inner join JB08022 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses duplicate status rows. Only the status with
        ' HCD 0 and DIV 'J' for the year and prefecture is joined, so all rows of this report
        ' share one print flag and one check date and time.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' Each GENGO alias picks rows whose SDATE..EDATE range contains a date, compared as
        ' yyyyMMdd strings: gm1 uses gﾈﾝﾄﾞ, gm2 uses gﾈﾝｹﾞﾂ and gm3 uses getsuji. With no covering
        ' row the columns are null, and with several covering rows the result rows multiply.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & getsuji.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & getsuji.ToString("yyyyMMdd") & "'"
        ' gﾈﾝﾄﾞ is quoted using its default string conversion, while the prefecture code is
        ' embedded as an unquoted number.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Sorting by year, prefecture and then HCD keeps each insurer code's rows together in
        ' ascending order.
        strSQL &= " ORDER BY " _
        & " tb1.NENDO ASC" _
        & ",tb1.TCD ASC" _
        & ",tb1.HCD ASC"
        strSQL &= ";"

        Try
            ' PrintExec receives the report key and the complete SQL, and its Boolean result
            ' becomes this method's return value.
            If PrintExec("JB82印", strSQL) = True Then
                blnRtn = True
            End If
        Catch ex As Exception
            ' The report key is joined to the message with no separator, so the message reads as
            ' the key followed directly by the original text.
            Throw New Exception("JB82印" & ex.Message, ex)
        End Try

        Return blnRtn
    End Function

    ''' <summary>
    ''' Reads JISY012 for one year and prefecture, limited to HCD 300 to 887, with era labels five
    ''' years either side of gﾈﾝﾄﾞ. It returns and rethrows in the same way as JB82印_Print.
    ''' </summary>
    Public Function J0102印_Print() As Boolean
        Dim blnRtn As Boolean = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0064 as tb1_J0064"
        strSQL &= ",tb1.J0065 as tb1_J0065"
        strSQL &= ",tb1.J0066 as tb1_J0066"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J0062 as tb1_J0062"
        strSQL &= ",tb1.J0063 as tb1_J0063"
        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0073 as tb1_J0073"
        strSQL &= ",tb1.J0074 as tb1_J0074"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0084 as tb1_J0084"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0094 as tb1_J0094"
        strSQL &= ",tb1.J0121 as tb1_J0121"
        strSQL &= ",tb1.J0122 as tb1_J0122"
        strSQL &= ",tb1.J0123 as tb1_J0123"
        strSQL &= ",tb1.J0124 as tb1_J0124"
        strSQL &= ",tb1.J0141 as tb1_J0141"
        strSQL &= ",tb1.J0142 as tb1_J0142"
        strSQL &= ",tb1.J0143 as tb1_J0143"
        strSQL &= ",tb1.J0144 as tb1_J0144"
        strSQL &= ",tb1.J0171 as tb1_J0171"
        strSQL &= ",tb1.J0172 as tb1_J0172"
        strSQL &= ",tb1.J0173 as tb1_J0173"
        strSQL &= ",tb1.J0174 as tb1_J0174"
        ' These scalar subqueries give null when no master row matches. They raise a database
        ' error if more than one master row has the same TCD and HCD.
        strSQL &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        strSQL &= ",(select DIV from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as DIV"
        ' Eleven era labels, from five years before to five years after gﾈﾝﾄﾞ, are embedded as
        ' literals that are identical on every row.
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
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
        ' Uses the same three-or-two month rule as JB82印_Print, with codes 1 to 299, 0 and 999
        ' stepping back three months.
        Dim getsuji As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & getsuji & "' as stuki"
        strSQL &= " from JISY012 as tb1"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Unlike JB82印_Print, status comes from 状況F and is joined on the row's own HCD, so each
        ' insurer row gets its own print flag and check time.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & getsuji.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & getsuji.ToString("yyyyMMdd") & "'"
        ' With gikbn1 = 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With gikbn1 = 1,
        ' every HCD whose master SEL is 1 qualifies, and any other gikbn1 yields no rows. The 300
        ' to 887 bound applies on top, so gikbn1 = 0 with code 150 returns nothing, while code 400
        ' returns that insurer's rows.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
        & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
        & "  and   " & gikbn1.ToString & " = 0)" _
        & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" _
        & "  and   " & gikbn1.ToString & "= 1))" _
        & "  and  tb1.HCD between 300 and 887"
        ' Year and prefecture are fixed by the filter, so ordering by HCD alone gives ascending
        ' insurer order.
        strSQL &= " order by tb1.hcd"
        strSQL &= ";"

        Try
            If PrintExec("J0102印", strSQL) = True Then
                blnRtn = True
            End If
        Catch ex As Exception
            ' The J0102印 prefix identifies which report failed when this exception reaches the
            ' caller.
            Throw New Exception("J0102印" & ex.Message, ex)
        End Try

        Return blnRtn
    End Function

    ''' <summary>
    ''' Has the same shape as J0102印_Print but reads JISY01 and selects a wider column set (J0021 to
    ''' J0054, J0101, J0111, J0131 to J0139, J0160). The filter, joins and error handling are
    ''' unchanged.
    ''' </summary>
    Public Function J01印2_Print() As Boolean
        Dim blnRtn As Boolean = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0064 as tb1_J0064"
        strSQL &= ",tb1.J0065 as tb1_J0065"
        strSQL &= ",tb1.J0066 as tb1_J0066"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J0022 as tb1_J0022"
        strSQL &= ",tb1.J0032_A as tb1_J0032_A"
        strSQL &= ",tb1.J0036_A as tb1_J0036_A"
        strSQL &= ",tb1.J0042_A as tb1_J0042_A"
        strSQL &= ",tb1.J0043 as tb1_J0043"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0052 as tb1_J0052"
        strSQL &= ",tb1.J0053 as tb1_J0053"
        strSQL &= ",tb1.J0054 as tb1_J0054"
        strSQL &= ",tb1.J0101 as tb1_J0101"
        strSQL &= ",tb1.J0111 as tb1_J0111"
        strSQL &= ",tb1.J0021 as tb1_J0021"
        strSQL &= ",tb1.J0031 as tb1_J0031"
        strSQL &= ",tb1.J0024 as tb1_J0024"
        strSQL &= ",tb1.J0035_A as tb1_J0035_A"
        strSQL &= ",tb1.J0041_A as tb1_J0041_A"
        strSQL &= ",tb1.J0023_A as tb1_J0023_A"
        strSQL &= ",tb1.J0034 as tb1_J0034"
        strSQL &= ",tb1.J0131 as tb1_J0131"
        strSQL &= ",tb1.J0134 as tb1_J0134"
        strSQL &= ",tb1.J0139 as tb1_J0139"
        strSQL &= ",tb1.J0133 as tb1_J0133"
        strSQL &= ",tb1.J0137 as tb1_J0137"
        strSQL &= ",tb1.J0132 as tb1_J0132"
        strSQL &= ",tb1.J0136 as tb1_J0136"
        strSQL &= ",tb1.J0138 as tb1_J0138"
        strSQL &= ",tb1.J0062 as tb1_J0062"
        strSQL &= ",tb1.J0063 as tb1_J0063"
        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0073 as tb1_J0073"
        strSQL &= ",tb1.J0074 as tb1_J0074"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0084 as tb1_J0084"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0094 as tb1_J0094"
        strSQL &= ",tb1.J0121 as tb1_J0121"
        strSQL &= ",tb1.J0122 as tb1_J0122"
        strSQL &= ",tb1.J0123 as tb1_J0123"
        strSQL &= ",tb1.J0124 as tb1_J0124"
        strSQL &= ",tb1.J0141 as tb1_J0141"
        strSQL &= ",tb1.J0142 as tb1_J0142"
        strSQL &= ",tb1.J0143 as tb1_J0143"
        strSQL &= ",tb1.J0144 as tb1_J0144"
        strSQL &= ",tb1.J0160 as tb1_J0160"
        strSQL &= ",tb1.J0171 as tb1_J0171"
        strSQL &= ",tb1.J0172 as tb1_J0172"
        strSQL &= ",tb1.J0173 as tb1_J0173"
        strSQL &= ",tb1.J0174 as tb1_J0174"
        ' HNAME and DIV come from per-row lookups into 保険者マスタ, null when no master row matches.
        strSQL &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        strSQL &= ",(select DIV from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as DIV"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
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
        ' This is the third copy of the month rule. Changing the code ranges in one method alone
        ' would make gm3 and stuki disagree between reports.
        Dim getsuji As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & getsuji & "' as stuki"
        strSQL &= " from JISY01 as tb1"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Status is taken per row's HCD from 状況F with DIV 'J', as in J0102印_Print.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & getsuji.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & getsuji.ToString("yyyyMMdd") & "'"
        ' The filter matches J0102印_Print, so a single insurer code outside 300 to 887 yields no
        ' rows here either.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
        & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
        & "  and   " & gikbn1.ToString & " = 0)" _
        & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" _
        & "  and   " & gikbn1.ToString & "= 1))" _
        & "  and  tb1.HCD between 300 and 887"
        strSQL &= " order by tb1.hcd"
        strSQL &= ";"

        Try
            ' The key passed here is also the prefix used in any rethrown message below.
            If PrintExec("J01印2", strSQL) = True Then
                blnRtn = True
            End If
        Catch ex As Exception
            Throw New Exception("J01印2" & ex.Message, ex)
        End Try

        Return blnRtn
    End Function

End Class
