' Builds one SQL SELECT per report key and hands the key and SQL to PrintExec, returning whether
' it reported success. Each of the five functions joins a pair of tables on NENDO and TCD. It adds
' left-joined lookups and literal columns computed from the page-level values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must be set before any of them is called. The functions
' share no state of their own and can run in any order. They differ only in the table pair, the
' report key and four extra columns in JB5A印_Print.
Imports Microsoft.Reporting
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "印刷"

    ''' <summary>
    ''' Prints from JB05081 joined to JB05082 under key "JB58印". Returns True only when PrintExec
    ''' returns True; any exception comes back wrapped with the key prepended.
    ''' </summary>
    Function JB58印_Print() As Boolean
        ' The function name acts as the return variable, so presetting False makes every path that
        ' skips the True assignment below report failure.
        JB58印_Print = False

        Dim strSQL As String = ""

        'JB58抽出SQL
        strSQL = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.JB0002 as tb1_JB0002"
        strSQL &= ",tb1.JB0011 as tb1_JB0011"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0010 as tb1_JB0010"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        ' These tb2 columns exist on every row, because tb2 is inner-joined below.
        strSQL &= ",tb2.JB0911 as tb2_JB0911"
        strSQL &= ",tb2.JB0912 as tb2_JB0912"
        strSQL &= ",tb2.JB0913 as tb2_JB0913"
        strSQL &= ",tb2.JB0914 as tb2_JB0914"
        '年度から２年前の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        '年度から１年前の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        '年度の和暦取得
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        '年度から１年後の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        ' hm1 and tm1 are left joins, so these name columns come back null when no master row
        ' matches, and the tb1 row is still printed.
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive, otherwise hcd, padded by 'FM000' to three digits
        ' with no leading blank. For example, oldhcd 12 gives "012", and oldhcd 0 with hcd 7 gives
        ' "007". A null oldhcd fails the > 0 test, so hcd is used.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' HH24 gives 24-hour text, so a time of 1:05:09 pm appears as "13:05:09".
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE..EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' st respectively. They are null when no range covers the date.
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' st is gﾈﾝｹﾞﾂ moved back 3 months when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 1 to 299, or 999, and 2 months
        ' for any other value. For example, with gﾈﾝｹﾞﾂ in month 6, code 150 gives month 3 and
        ' code 300 gives month 4. DateAdd clamps the day to the target month's end, and IIf
        ' evaluates both DateAdd calls before choosing.
        Dim st As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki uses VB's default Date-to-String conversion, while the gm3 join below formats the
        ' same st as yyyyMMdd.
        strSQL &= ",'" & st & "' as stuki"
        strSQL &= " from JB05081 as tb1"
        ' A tb1 row with no tb2 match on NENDO and TCD is dropped. Several tb2 matches repeat the
        ' tb1 row once per match.
        strSQL &= " inner join JB05082 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column turns the subquery into its distinct rows. Only rows
        ' with HCD 000 and DIV 'J' attach, so more than one distinct combination for a NENDO and
        ' TCD would repeat each report row.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' The date is embedded as fixed-width yyyyMMdd text on both sides of the range test. A
        ' date covered by two overlapping GENGO ranges would yield two rows.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' This join relies on st, so st has to be computed before the FROM clause is appended.
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & st.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & st.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with gﾈﾝﾄﾞ quoted in its default string form. TCD takes gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' unquoted, so that value must render as a bare number.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Within one NENDO and TCD, JB0002 sets the row order the report receives.
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"
        strSQL &= ";"

        ' Only PrintExec runs inside the Try. Errors from building the string above, such as a
        ' failing cm.GetWareki call, propagate unwrapped.
        Try
            '印刷処理
            If PrintExec("JB58印", strSQL) Then
                JB58印_Print = True
            End If
        Catch ex As Exception
            ' The key is prepended to the message with no separator, and the original exception is
            ' kept as InnerException for the full stack.
            Throw New Exception("JB58印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same extraction and print flow as JB58印_Print, but it reads JB05091 and JB05092 under key
    ''' "JB59印".
    ''' </summary>
    Function JB59印_Print() As Boolean
        JB59印_Print = False

        Dim strSQL As String = ""

        'JB59抽出SQL
        strSQL = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.JB0002 as tb1_JB0002"
        strSQL &= ",tb1.JB0011 as tb1_JB0011"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0010 as tb1_JB0010"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb2.JB0911 as tb2_JB0911"
        strSQL &= ",tb2.JB0912 as tb2_JB0912"
        strSQL &= ",tb2.JB0913 as tb2_JB0913"
        strSQL &= ",tb2.JB0914 as tb2_JB0914"
        '年度から２年前の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        '年度から１年前の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        '年度の和暦取得
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        '年度から１年後の和暦取得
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
        ' Same 3-month or 2-month rule as above. A change to the code ranges must be copied into
        ' every function, since each one computes st itself.
        Dim st As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & st & "' as stuki"
        ' Only the table pair in this FROM and the inner join differs from the JB58 query. The
        ' select list and filters are identical.
        strSQL &= " from JB05091 as tb1"
        strSQL &= " inner join JB05092 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Like the other functions, this keeps only the HCD 000 / DIV 'J' status rows. Report rows
        ' with no such row get null print flag and check columns.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & st.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & st.ToString("yyyyMMdd") & "'"
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"
        strSQL &= ";"

        Try
            '印刷処理
            If PrintExec("JB59印", strSQL) Then
                JB59印_Print = True
            End If
        Catch ex As Exception
            ' The "JB59印" prefix identifies which of the print functions failed when the exception
            ' reaches the caller.
            Throw New Exception("JB59印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads JB05101 and JB05102 under key "JB5A印". It is the only function here that also selects
    ''' tb2 columns JB1011 to JB1014.
    ''' </summary>
    Function JB5A印_Print() As Boolean
        JB5A印_Print = False

        Dim strSQL As String = ""

        'JB5A抽出SQL
        strSQL = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.JB0002 as tb1_JB0002"
        strSQL &= ",tb1.JB0011 as tb1_JB0011"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0010 as tb1_JB0010"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb2.JB0911 as tb2_JB0911"
        strSQL &= ",tb2.JB0912 as tb2_JB0912"
        strSQL &= ",tb2.JB0913 as tb2_JB0913"
        strSQL &= ",tb2.JB0914 as tb2_JB0914"
        ' These four extra columns must exist in JB05102, or the query fails inside PrintExec and
        ' surfaces as the wrapped "JB5A印" exception.
        strSQL &= ",tb2.JB1011 as tb2_JB1011"
        strSQL &= ",tb2.JB1012 as tb2_JB1012"
        strSQL &= ",tb2.JB1013 as tb2_JB1013"
        strSQL &= ",tb2.JB1014 as tb2_JB1014"
        '年度から２年前の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        '年度から１年前の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        '年度の和暦取得
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        '年度から１年後の和暦取得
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
        ' st drives both the stuki literal and the gm3 join, so both change together when gﾈﾝｹﾞﾂ
        ' or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ changes.
        Dim st As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & st & "' as stuki"
        ' The tb1 and tb2 aliases stay the same across all functions, so only these two table
        ' names separate this query from the others.
        strSQL &= " from JB05101 as tb1"
        strSQL &= " inner join JB05102 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & st.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & st.ToString("yyyyMMdd") & "'"
        ' If no tb1 row matches this NENDO and TCD, the query returns no rows. What that means for
        ' printing is decided by PrintExec.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"
        strSQL &= ";"

        Try
            '印刷処理
            If PrintExec("JB5A印", strSQL) Then
                JB5A印_Print = True
            End If
        Catch ex As Exception
            ' The wrapped exception replaces a False return, so callers must handle both outcomes.
            Throw New Exception("JB5A印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads JB05111 and JB05112 under key "JB5B印", with the same column list as JB58印_Print.
    ''' </summary>
    Function JB5B印_Print() As Boolean
        JB5B印_Print = False

        Dim strSQL As String = ""

        'JB5B抽出SQL
        strSQL = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.JB0002 as tb1_JB0002"
        strSQL &= ",tb1.JB0011 as tb1_JB0011"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0010 as tb1_JB0010"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb2.JB0911 as tb2_JB0911"
        strSQL &= ",tb2.JB0912 as tb2_JB0912"
        strSQL &= ",tb2.JB0913 as tb2_JB0913"
        strSQL &= ",tb2.JB0914 as tb2_JB0914"
        '年度から２年前の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        '年度から１年前の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        '年度の和暦取得
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        '年度から１年後の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' The alias hm1_hcd is the text form of the code chosen here, not the raw HCD from tb1.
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
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values 0 and 999 are grouped with 1 to 299 and take the 3-month offset.
        Dim st As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & st & "' as stuki"
        ' Rows come only from JB05111 entries that also have a JB05112 row with the same NENDO and
        ' TCD.
        strSQL &= " from JB05111 as tb1"
        strSQL &= " inner join JB05112 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & st.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & st.ToString("yyyyMMdd") & "'"
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"
        strSQL &= ";"

        Try
            '印刷処理
            If PrintExec("JB5B印", strSQL) Then
                JB5B印_Print = True
            End If
        Catch ex As Exception
            ' Rethrown under the "JB5B印" prefix, with the original exception kept as inner.
            Throw New Exception("JB5B印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads JB05121 and JB05122 under key "JB5C印", with the same column list as JB58印_Print.
    ''' </summary>
    Function JB5C印_Print() As Boolean
        JB5C印_Print = False

        Dim strSQL As String = ""

        'JB5C抽出SQL
        strSQL = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.JB0002 as tb1_JB0002"
        strSQL &= ",tb1.JB0011 as tb1_JB0011"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0010 as tb1_JB0010"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb2.JB0911 as tb2_JB0911"
        strSQL &= ",tb2.JB0912 as tb2_JB0912"
        strSQL &= ",tb2.JB0913 as tb2_JB0913"
        strSQL &= ",tb2.JB0914 as tb2_JB0914"
        '年度から２年前の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        '年度から１年前の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        '年度の和暦取得
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        '年度から１年後の和暦取得
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' When hm1 finds no row, both codes are null and hm1_hcd comes back null.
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
        ' Both IIf branches subtract from gﾈﾝｹﾞﾂ, so st always lies 2 or 3 months before it.
        Dim st As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & st & "' as stuki"
        ' JB05121 is the source for the tb1 columns and the WHERE filter. JB05122 must share its
        ' NENDO and TCD keys.
        strSQL &= " from JB05121 as tb1"
        strSQL &= " inner join JB05122 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & st.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & st.ToString("yyyyMMdd") & "'"
        ' The filter applies to tb1 only. The joined tables are narrowed through their join
        ' conditions.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"
        strSQL &= ";"

        Try
            '印刷処理
            If PrintExec("JB5C印", strSQL) Then
                JB5C印_Print = True
            End If
        Catch ex As Exception
            ' The "JB5C印" prefix plus the inner exception let a caller trace the failure to this
            ' query.
            Throw New Exception("JB5C印" & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
