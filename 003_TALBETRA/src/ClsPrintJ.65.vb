' Builds and runs the SQL for three summary-table printouts in the partial page class ClsPrintJ,
' passing each one to PrintExec with a report name. Each method builds one select statement from
' the shared settings gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gikbn1, so these must be set
' before any method is called. The three statements share their joins, era-label columns, stuki
' rule and insurer filters. They differ only in source table, selected amount columns and the
' fixed DIV value. Each method returns True only when PrintExec reports success, and rethrows any
' PrintExec failure with the report name prefixed.
Imports System.Web.UI
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '*************************************************************************************************
    '　機能：第２号－１－２様式別総括表（療養給付費）
    '　引数：
    '　戻値：なし
    '*************************************************************************************************
    Public Function J0502H印_Print() As Boolean
        ' The result stays False unless PrintExec succeeds. The query text is built outside the
        ' Try, so an error raised while building it, for example inside cm.GetWareki, reaches the
        ' caller without the report-name prefix.
        Dim bRet As Boolean = False
        Dim strSQL As String = ""
        '
        strSQL = "select "
        ' Every tb1 column gets a tb1_ alias and joined columns get hm1_, tm1_, jm1_ and gm1_ to
        ' gm3_ aliases, so fields that share a name across tables, such as TNM in hm1 and tm1,
        ' come back under distinct column names.
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        ' The J-numbered amounts are read straight from JISY062 with no aggregation, so each
        ' matching tb1 row yields one output row, multiplied only by duplicate join matches.
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0013 as tb1_J0013"
        strSQL &= ",tb1.J0016 as tb1_J0016"
        strSQL &= ",tb1.J0021 as tb1_J0021"
        strSQL &= ",tb1.J0022 as tb1_J0022"
        strSQL &= ",tb1.J0023 as tb1_J0023"
        strSQL &= ",tb1.J0026 as tb1_J0026"
        strSQL &= ",tb1.J0032 as tb1_J0032"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0052 as tb1_J0052"
        strSQL &= ",tb1.J0053 as tb1_J0053"
        strSQL &= ",tb1.J0056 as tb1_J0056"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0062 as tb1_J0062"
        strSQL &= ",tb1.J0063 as tb1_J0063"
        strSQL &= ",tb1.J0066 as tb1_J0066"
        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0073 as tb1_J0073"
        strSQL &= ",tb1.J0076 as tb1_J0076"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0086 as tb1_J0086"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0096 as tb1_J0096"
        strSQL &= ",tb1.J0101 as tb1_J0101"
        strSQL &= ",tb1.J0102 as tb1_J0102"
        strSQL &= ",tb1.J0103 as tb1_J0103"
        strSQL &= ",tb1.J0106 as tb1_J0106"
        ' This scalar subquery repeats the name lookup behind hm1_HNM by TCD and HCD, and is null
        ' when no master row matches.
        strSQL &= ",(select HNM from 保険者マスタ where "
        strSQL &= " TCD=tb1.TCD "
        strSQL &= " and  HCD=tb1.HCD) as HNAME"
        ' Eleven literal columns hold cm.GetWareki of gﾈﾝﾄﾞ shifted by -5 to +5 years, computed in
        ' VB and embedded as quoted text with every space removed. Wareki1 to Wareki5 are the
        ' following years and Wareki01 to Wareki05 the preceding ones; for example, Wareki02 uses
        ' gﾈﾝﾄﾞ minus two years.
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
        ' Gives a three-digit insurer code: oldhcd when it is positive, otherwise hcd, so a null
        ' or zero oldhcd falls back. FM000 zero-pads without a leading blank, so an oldhcd of 7
        ' becomes 007 and an hcd of 450 with oldhcd 0 becomes 450.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time becomes 24-hour text, so 1:05:09 in the afternoon reads 13:05:09.
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 supply the GENGO row and start date whose range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ
        ' and stuki respectively.
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' stuki is gﾈﾝｹﾞﾂ minus three months when the insurer number is 0, 999 or 1 to 299, and
        ' minus two months otherwise. For example, with gﾈﾝｹﾞﾂ in month 5, insurer 150 gives month
        ' 2 and insurer 400 gives month 3. IIf evaluates both DateAdd calls and returns Object,
        ' which is converted back to Date here.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is embedded using the Date's default string conversion, not the yyyyMMdd form used
        ' by the gm3 join, so this column's text follows the current culture's date format.
        strSQL &= ",'" & stuki & "' as stuki"
        '
        strSQL &= " from JISY062 as tb1"
        ' Left joins keep every qualifying JISY062 row even without a matching master, prefecture,
        ' status or era row; the joined columns then come back null.
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and "
        strSQL &= " hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery reduces 状況F to distinct combinations of its listed columns, and
        ' only DIV 'J' rows take part in the join. If one NENDO, TCD and HCD key still has several
        ' distinct print-flag or check-time combinations, the tb1 row is returned once per
        ' combination.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' An era row matches when the yyyyMMdd text of gﾈﾝﾄﾞ lies between SDATE and EDATE
        ' inclusive. The fixed eight-digit form makes text order agree with date order.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with gﾈﾝﾄﾞ in its default string form inside quotes, while the
        ' prefecture and insurer numbers below are inserted unquoted as numbers.
        strSQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' gikbn1 sets the insurer scope: 0 keeps only tb1.HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps
        ' every insurer of the prefecture flagged SEL = 1 in 保険者マスタ. Any other value satisfies
        ' neither branch and returns no rows. With 1, the insurer number affects only stuki.
        strSQL &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1)) "
        ' Only insurer codes 300 to 887 inclusive pass, whichever scope gikbn1 selects.
        strSQL &= " and  tb1.HCD between 300 and 887 "
        ' DIV is appended as 01 without quotes. This report reads the DIV 01 rows of JISY062,
        ' while J0502印_Print reads DIV 00 from the same table.
        strSQL &= " and  tb1.DIV = " & "01"     '帳票種類 01固定
        ' Rows come back in ascending tb1.hcd order.
        strSQL &= " order by tb1.hcd"
        strSQL &= ";"
        '
        Try
            '帳票出力
            If PrintExec("J0502H印", strSQL) = True Then
                bRet = True
            End If

        Catch e As Exception
            ' A failure from PrintExec is rethrown with the report name joined directly to its
            ' message with no separator, and the original exception is kept as InnerException; for
            ' example, a message "timeout" becomes "J0502H印timeout".
            Throw New Exception("J0502H印" & e.Message, e)
        End Try
        ' False here means PrintExec ran without throwing but did not report success.
        Return bRet
    End Function

    '*************************************************************************************************
    '　機能：第２号－１－2様式別総括表（療養給付費にかかる再審査）
    '　引数：
    '　戻値：なし
    '*************************************************************************************************
    Public Function J0502印_Print() As Boolean
        ' Builds the same statement as J0502H印_Print column for column; only the DIV filter and
        ' the report name differ, so edits to the shared parts must be copied to keep both reports
        ' consistent.
        Dim bRet As Boolean = False
        Dim strSQL As String = ""
        '
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0013 as tb1_J0013"
        strSQL &= ",tb1.J0016 as tb1_J0016"
        strSQL &= ",tb1.J0021 as tb1_J0021"
        strSQL &= ",tb1.J0022 as tb1_J0022"
        strSQL &= ",tb1.J0023 as tb1_J0023"
        strSQL &= ",tb1.J0026 as tb1_J0026"
        strSQL &= ",tb1.J0032 as tb1_J0032"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0052 as tb1_J0052"
        strSQL &= ",tb1.J0053 as tb1_J0053"
        strSQL &= ",tb1.J0056 as tb1_J0056"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0062 as tb1_J0062"
        strSQL &= ",tb1.J0063 as tb1_J0063"
        strSQL &= ",tb1.J0066 as tb1_J0066"
        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0073 as tb1_J0073"
        strSQL &= ",tb1.J0076 as tb1_J0076"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0086 as tb1_J0086"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0096 as tb1_J0096"
        strSQL &= ",tb1.J0101 as tb1_J0101"
        strSQL &= ",tb1.J0102 as tb1_J0102"
        strSQL &= ",tb1.J0103 as tb1_J0103"
        strSQL &= ",tb1.J0106 as tb1_J0106"
        strSQL &= ",(select HNM from 保険者マスタ where "
        strSQL &= " TCD=tb1.TCD "
        strSQL &= " and  HCD=tb1.HCD) as HNAME"
        ' Same eleven era labels, from five years before to five years after gﾈﾝﾄﾞ.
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
        ' Same rule as in J0502H印_Print: insurer 0, 999 or 1 to 299 steps back three months from
        ' gﾈﾝｹﾞﾂ, and any other number steps back two.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & stuki & "' as stuki"
        '
        strSQL &= " from JISY062 as tb1"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and "
        strSQL &= " hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Only DIV 'J' status rows join, and several distinct status combinations for one key
        ' repeat the tb1 row.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        strSQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' gikbn1 0 restricts the rows to the one insurer, 1 to the SEL-flagged insurers, and any
        ' other value matches nothing.
        strSQL &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1)) "
        strSQL &= " and  tb1.HCD between 300 and 887 "
        ' DIV 00 selects this report's rows from JISY062 instead of the DIV 01 rows used by
        ' J0502H印_Print.
        strSQL &= " and  tb1.DIV = " & "00"     '帳票種類 00固定
        strSQL &= " order by tb1.hcd"
        strSQL &= ";"
        '
        Try
            '帳票出力
            If PrintExec("J0502印", strSQL) = True Then
                bRet = True
            End If

        Catch e As Exception
            ' Failures are rethrown with J0502印 prefixed to the message and the original kept as
            ' InnerException.
            Throw New Exception("J0502印" & e.Message, e)
        End Try
        ' True only when PrintExec reported success.
        Return bRet
    End Function

    '*************************************************************************************************
    '　機能：第２号－第70条第1項の規定による届出に係る療養費の請求書の審査のための県単位総括表
    '       （指定訪問看護療養費）（電算項目使用）
    '　引数：
    '　戻値：なし
    '*************************************************************************************************
    Public Function J060111Z印_Print() As Boolean
        ' Reads JISY07011 instead of JISY062 and selects its own amount columns, but uses the same
        ' joins, era labels, stuki rule and insurer filters as the two methods above, with DIV
        ' fixed at 04.
        Dim bRet As Boolean = False
        Dim strSQL As String = ""
        '
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        ' The six J22, J25 and J28 columns and eight groups of nine columns (J2040, J2041, J2044,
        ' J2045, J2341, J2345, J2641 and J2645, suffixes 01 to 09) are passed through unchanged.
        strSQL &= ",tb1.J2201 as tb1_J2201"
        strSQL &= ",tb1.J2205 as tb1_J2205"
        strSQL &= ",tb1.J2501 as tb1_J2501"
        strSQL &= ",tb1.J2505 as tb1_J2505"
        strSQL &= ",tb1.J2801 as tb1_J2801"
        strSQL &= ",tb1.J2805 as tb1_J2805"
        strSQL &= ",tb1.J204001 as tb1_J204001"
        strSQL &= ",tb1.J204002 as tb1_J204002"
        strSQL &= ",tb1.J204003 as tb1_J204003"
        strSQL &= ",tb1.J204004 as tb1_J204004"
        strSQL &= ",tb1.J204005 as tb1_J204005"
        strSQL &= ",tb1.J204006 as tb1_J204006"
        strSQL &= ",tb1.J204007 as tb1_J204007"
        strSQL &= ",tb1.J204008 as tb1_J204008"
        strSQL &= ",tb1.J204009 as tb1_J204009"
        strSQL &= ",tb1.J204101 as tb1_J204101"
        strSQL &= ",tb1.J204102 as tb1_J204102"
        strSQL &= ",tb1.J204103 as tb1_J204103"
        strSQL &= ",tb1.J204104 as tb1_J204104"
        strSQL &= ",tb1.J204105 as tb1_J204105"
        strSQL &= ",tb1.J204106 as tb1_J204106"
        strSQL &= ",tb1.J204107 as tb1_J204107"
        strSQL &= ",tb1.J204108 as tb1_J204108"
        strSQL &= ",tb1.J204109 as tb1_J204109"
        strSQL &= ",tb1.J204401 as tb1_J204401"
        strSQL &= ",tb1.J204402 as tb1_J204402"
        strSQL &= ",tb1.J204403 as tb1_J204403"
        strSQL &= ",tb1.J204404 as tb1_J204404"
        strSQL &= ",tb1.J204405 as tb1_J204405"
        strSQL &= ",tb1.J204406 as tb1_J204406"
        strSQL &= ",tb1.J204407 as tb1_J204407"
        strSQL &= ",tb1.J204408 as tb1_J204408"
        strSQL &= ",tb1.J204409 as tb1_J204409"
        strSQL &= ",tb1.J204501 as tb1_J204501"
        strSQL &= ",tb1.J204502 as tb1_J204502"
        strSQL &= ",tb1.J204503 as tb1_J204503"
        strSQL &= ",tb1.J204504 as tb1_J204504"
        strSQL &= ",tb1.J204505 as tb1_J204505"
        strSQL &= ",tb1.J204506 as tb1_J204506"
        strSQL &= ",tb1.J204507 as tb1_J204507"
        strSQL &= ",tb1.J204508 as tb1_J204508"
        strSQL &= ",tb1.J204509 as tb1_J204509"
        strSQL &= ",tb1.J234101 as tb1_J234101"
        strSQL &= ",tb1.J234102 as tb1_J234102"
        strSQL &= ",tb1.J234103 as tb1_J234103"
        strSQL &= ",tb1.J234104 as tb1_J234104"
        strSQL &= ",tb1.J234105 as tb1_J234105"
        strSQL &= ",tb1.J234106 as tb1_J234106"
        strSQL &= ",tb1.J234107 as tb1_J234107"
        strSQL &= ",tb1.J234108 as tb1_J234108"
        strSQL &= ",tb1.J234109 as tb1_J234109"
        strSQL &= ",tb1.J234501 as tb1_J234501"
        strSQL &= ",tb1.J234502 as tb1_J234502"
        strSQL &= ",tb1.J234503 as tb1_J234503"
        strSQL &= ",tb1.J234504 as tb1_J234504"
        strSQL &= ",tb1.J234505 as tb1_J234505"
        strSQL &= ",tb1.J234506 as tb1_J234506"
        strSQL &= ",tb1.J234507 as tb1_J234507"
        strSQL &= ",tb1.J234508 as tb1_J234508"
        strSQL &= ",tb1.J234509 as tb1_J234509"
        strSQL &= ",tb1.J264101 as tb1_J264101"
        strSQL &= ",tb1.J264102 as tb1_J264102"
        strSQL &= ",tb1.J264103 as tb1_J264103"
        strSQL &= ",tb1.J264104 as tb1_J264104"
        strSQL &= ",tb1.J264105 as tb1_J264105"
        strSQL &= ",tb1.J264106 as tb1_J264106"
        strSQL &= ",tb1.J264107 as tb1_J264107"
        strSQL &= ",tb1.J264108 as tb1_J264108"
        strSQL &= ",tb1.J264109 as tb1_J264109"
        strSQL &= ",tb1.J264501 as tb1_J264501"
        strSQL &= ",tb1.J264502 as tb1_J264502"
        strSQL &= ",tb1.J264503 as tb1_J264503"
        strSQL &= ",tb1.J264504 as tb1_J264504"
        strSQL &= ",tb1.J264505 as tb1_J264505"
        strSQL &= ",tb1.J264506 as tb1_J264506"
        strSQL &= ",tb1.J264507 as tb1_J264507"
        strSQL &= ",tb1.J264508 as tb1_J264508"
        strSQL &= ",tb1.J264509 as tb1_J264509"
        strSQL &= ",(select HNM from 保険者マスタ where "
        strSQL &= " TCD=tb1.TCD "
        strSQL &= " and  HCD=tb1.HCD) as HNAME"
        ' Era labels again span gﾈﾝﾄﾞ minus five to plus five years, computed before the query
        ' runs.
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
        ' Shows oldhcd when positive, otherwise hcd, zero-padded to three digits.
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
        ' stuki follows the same three- or two-month step back from gﾈﾝｹﾞﾂ, driven only by the
        ' insurer number.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & stuki & "' as stuki"
        '
        strSQL &= " from JISY07011 as tb1"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and "
        strSQL &= " hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Era lookups compare the eight-digit text of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki against each GENGO
        ' range.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        strSQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' The scope test is the same as above: gikbn1 0 keeps one insurer, 1 keeps the SEL-flagged
        ' ones, and codes must lie between 300 and 887.
        strSQL &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1)) "
        strSQL &= " and  tb1.HCD between 300 and 887 "
        ' DIV is fixed at 04 for this report, appended without quotes.
        strSQL &= " and   tb1.DIV = " & "04"     '帳票種類  04固定
        strSQL &= " order by tb1.hcd"
        strSQL &= ";"
        '
        Try
            '帳票出力
            If PrintExec("J060111Z印", strSQL) = True Then
                bRet = True
            End If

        Catch e As Exception
            ' Failures are rethrown with J060111Z印 prefixed to the message and the original kept
            ' as InnerException.
            Throw New Exception("J060111Z印" & e.Message, e)
        End Try
        ' False means PrintExec completed without an exception but did not report success.
        Return bRet
    End Function
End Class
