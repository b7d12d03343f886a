' Builds and prints two report queries, each as one SQL SELECT string that joins the JISY07001 and
' JISY07002 tables with insurer, prefecture, status and era lookups. Every filter and derived
' column comes from shared state set elsewhere in the class: gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, plus the helpers cm.GetWareki and PrintExec. These values must be
' assigned before either method is called. Each method then hands its SQL and a report identifier
' to PrintExec and returns that call's Boolean result. The two methods share the same join, WHERE
' and era logic. They differ only in their column lists and in the DIV value they filter on (02
' versus 03).
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "J60総括"

    ''' <summary>
    ''' Returns True only when PrintExec reports success for report J06003印. It returns False when
    ''' PrintExec returns False. Any exception raised while printing is rethrown with the report
    ''' identifier in front of its message.
    ''' </summary>
    Public Function J06003印_Print() As Boolean
        ' The result is set to False first, so every path that skips the success assignment inside
        ' the Try returns False.
        J06003印_Print = False

        '抽出データセット
        Dim strSQL As String
        strSQL = ""

        ' Each output column is aliased as table alias, underscore, column name, so columns from
        ' tb1 and tb2 that share a name cannot clash. The aliases are the column names the result
        ' set carries, so renaming one changes what any reader of the result sees. This query
        ' takes the J1 and J2 column groups from tb1 and the J3, J4 and J5 groups from tb2,
        ' including the J1191 to J5191 columns.
        strSQL = "select " &
                                " tb1.J1021 as tb1_J1021" &
                               ",tb1.J1031 as tb1_J1031" &
                               ",tb1.J1201 as tb1_J1201" &
                               ",tb1.J1205 as tb1_J1205" &
                               ",tb1.J1211 as tb1_J1211" &
                               ",tb1.J1215 as tb1_J1215" &
                               ",tb1.NENDO as tb1_NENDO" &
                               ",tb1.TCD as tb1_TCD" &
                               ",tb1.HCD as tb1_HCD" &
                               ",tb1.J2021 as tb1_J2021" &
                               ",tb1.J2031 as tb1_J2031" &
                               ",tb1.J2201 as tb1_J2201" &
                               ",tb1.J2205 as tb1_J2205" &
                               ",tb1.J2211 as tb1_J2211" &
                               ",tb1.J2215 as tb1_J2215" &
                               ",tb1.J104001 as tb1_J104001" &
                               ",tb1.J104002 as tb1_J104002" &
                               ",tb1.J104003 as tb1_J104003" &
                               ",tb1.J104004 as tb1_J104004" &
                               ",tb1.J104005 as tb1_J104005" &
                               ",tb1.J104006 as tb1_J104006" &
                               ",tb1.J104007 as tb1_J104007" &
                               ",tb1.J104008 as tb1_J104008" &
                               ",tb1.J104009 as tb1_J104009" &
                               ",tb1.J104010 as tb1_J104010" &
                               ",tb1.J104011 as tb1_J104011" &
                               ",tb1.J104012 as tb1_J104012" &
                               ",tb1.J104013 as tb1_J104013" &
                               ",tb1.J104014 as tb1_J104014" &
                               ",tb1.J104015 as tb1_J104015" &
                               ",tb1.J104101 as tb1_J104101" &
                               ",tb1.J104102 as tb1_J104102" &
                               ",tb1.J104103 as tb1_J104103" &
                               ",tb1.J104104 as tb1_J104104" &
                               ",tb1.J104105 as tb1_J104105" &
                               ",tb1.J104106 as tb1_J104106" &
                               ",tb1.J104107 as tb1_J104107" &
                               ",tb1.J104108 as tb1_J104108" &
                               ",tb1.J104109 as tb1_J104109" &
                               ",tb1.J104110 as tb1_J104110" &
                               ",tb1.J104111 as tb1_J104111" &
                               ",tb1.J104112 as tb1_J104112" &
                               ",tb1.J104113 as tb1_J104113" &
                               ",tb1.J104114 as tb1_J104114" &
                               ",tb1.J104115 as tb1_J104115" &
                               ",tb1.J104401 as tb1_J104401" &
                               ",tb1.J104402 as tb1_J104402" &
                               ",tb1.J104403 as tb1_J104403" &
                               ",tb1.J104404 as tb1_J104404" &
                               ",tb1.J104405 as tb1_J104405" &
                               ",tb1.J104406 as tb1_J104406" &
                               ",tb1.J104407 as tb1_J104407" &
                               ",tb1.J104408 as tb1_J104408" &
                               ",tb1.J104409 as tb1_J104409" &
                               ",tb1.J104410 as tb1_J104410" &
                               ",tb1.J104411 as tb1_J104411" &
                               ",tb1.J104412 as tb1_J104412" &
                               ",tb1.J104413 as tb1_J104413" &
                               ",tb1.J104414 as tb1_J104414" &
                               ",tb1.J104415 as tb1_J104415" &
                               ",tb1.J104501 as tb1_J104501" &
                               ",tb1.J104502 as tb1_J104502" &
                               ",tb1.J104503 as tb1_J104503" &
                               ",tb1.J104504 as tb1_J104504" &
                               ",tb1.J104505 as tb1_J104505" &
                               ",tb1.J104506 as tb1_J104506" &
                               ",tb1.J104507 as tb1_J104507" &
                               ",tb1.J104508 as tb1_J104508" &
                               ",tb1.J104509 as tb1_J104509" &
                               ",tb1.J104510 as tb1_J104510" &
                               ",tb1.J104511 as tb1_J104511" &
                               ",tb1.J104512 as tb1_J104512" &
                               ",tb1.J104513 as tb1_J104513" &
                               ",tb1.J104514 as tb1_J104514" &
                               ",tb1.J104515 as tb1_J104515" &
                               ",tb1.J204001 as tb1_J204001" &
                               ",tb1.J204002 as tb1_J204002" &
                               ",tb1.J204003 as tb1_J204003" &
                               ",tb1.J204004 as tb1_J204004" &
                               ",tb1.J204005 as tb1_J204005" &
                               ",tb1.J204006 as tb1_J204006" &
                               ",tb1.J204007 as tb1_J204007" &
                               ",tb1.J204008 as tb1_J204008" &
                               ",tb1.J204009 as tb1_J204009" &
                               ",tb1.J204101 as tb1_J204101" &
                               ",tb1.J204102 as tb1_J204102" &
                               ",tb1.J204103 as tb1_J204103" &
                               ",tb1.J204104 as tb1_J204104" &
                               ",tb1.J204105 as tb1_J204105" &
                               ",tb1.J204106 as tb1_J204106" &
                               ",tb1.J204107 as tb1_J204107" &
                               ",tb1.J204108 as tb1_J204108" &
                               ",tb1.J204109 as tb1_J204109" &
                               ",tb1.J204401 as tb1_J204401" &
                               ",tb1.J204402 as tb1_J204402" &
                               ",tb1.J204403 as tb1_J204403" &
                               ",tb1.J204404 as tb1_J204404" &
                               ",tb1.J204405 as tb1_J204405" &
                               ",tb1.J204406 as tb1_J204406" &
                               ",tb1.J204407 as tb1_J204407" &
                               ",tb1.J204408 as tb1_J204408" &
                               ",tb1.J204409 as tb1_J204409" &
                               ",tb1.J204501 as tb1_J204501" &
                               ",tb1.J204502 as tb1_J204502" &
                               ",tb1.J204503 as tb1_J204503" &
                               ",tb1.J204504 as tb1_J204504" &
                               ",tb1.J204505 as tb1_J204505" &
                               ",tb1.J204506 as tb1_J204506" &
                               ",tb1.J204507 as tb1_J204507" &
                               ",tb1.J204508 as tb1_J204508" &
                               ",tb1.J204509 as tb1_J204509" &
                               ",tb2.J3021 as tb2_J3021" &
                               ",tb2.J3031 as tb2_J3031" &
                               ",tb2.J3201 as tb2_J3201" &
                               ",tb2.J3205 as tb2_J3205" &
                               ",tb2.J3211 as tb2_J3211" &
                               ",tb2.J3215 as tb2_J3215" &
                               ",tb2.J4021 as tb2_J4021" &
                               ",tb2.J4031 as tb2_J4031" &
                               ",tb2.J4201 as tb2_J4201" &
                               ",tb2.J4205 as tb2_J4205" &
                               ",tb2.J4215 as tb2_J4215" &
                               ",tb2.J5211 as tb2_J5211" &
                               ",tb2.J5215 as tb2_J5215" &
                               ",tb2.J1191 as tb2_J1191" &
                               ",tb2.J2191 as tb2_J2191" &
                               ",tb2.J3191 as tb2_J3191" &
                               ",tb2.J4191 as tb2_J4191" &
                               ",tb2.J5191 as tb2_J5191" &
                               ",tb2.J4211 as tb2_J4211" &
                               ",tb2.J304001 as tb2_J304001" &
                               ",tb2.J304002 as tb2_J304002" &
                               ",tb2.J304003 as tb2_J304003" &
                               ",tb2.J304004 as tb2_J304004" &
                               ",tb2.J304005 as tb2_J304005" &
                               ",tb2.J304006 as tb2_J304006" &
                               ",tb2.J304007 as tb2_J304007" &
                               ",tb2.J304008 as tb2_J304008" &
                               ",tb2.J304009 as tb2_J304009" &
                               ",tb2.J304101 as tb2_J304101" &
                               ",tb2.J304102 as tb2_J304102" &
                               ",tb2.J304103 as tb2_J304103" &
                               ",tb2.J304104 as tb2_J304104" &
                               ",tb2.J304105 as tb2_J304105" &
                               ",tb2.J304106 as tb2_J304106" &
                               ",tb2.J304107 as tb2_J304107" &
                               ",tb2.J304108 as tb2_J304108" &
                               ",tb2.J304109 as tb2_J304109" &
                               ",tb2.J304401 as tb2_J304401" &
                               ",tb2.J304402 as tb2_J304402" &
                               ",tb2.J304403 as tb2_J304403" &
                               ",tb2.J304404 as tb2_J304404" &
                               ",tb2.J304405 as tb2_J304405" &
                               ",tb2.J304406 as tb2_J304406" &
                               ",tb2.J304407 as tb2_J304407" &
                               ",tb2.J304408 as tb2_J304408" &
                               ",tb2.J304409 as tb2_J304409" &
                               ",tb2.J304501 as tb2_J304501" &
                               ",tb2.J304502 as tb2_J304502" &
                               ",tb2.J304503 as tb2_J304503" &
                               ",tb2.J304504 as tb2_J304504" &
                               ",tb2.J304505 as tb2_J304505" &
                               ",tb2.J304506 as tb2_J304506" &
                               ",tb2.J304507 as tb2_J304507" &
                               ",tb2.J304508 as tb2_J304508" &
                               ",tb2.J304509 as tb2_J304509" &
                               ",tb2.J404001 as tb2_J404001" &
                               ",tb2.J404002 as tb2_J404002" &
                               ",tb2.J404003 as tb2_J404003" &
                               ",tb2.J404004 as tb2_J404004" &
                               ",tb2.J404005 as tb2_J404005" &
                               ",tb2.J404006 as tb2_J404006" &
                               ",tb2.J404007 as tb2_J404007" &
                               ",tb2.J404008 as tb2_J404008" &
                               ",tb2.J404009 as tb2_J404009" &
                               ",tb2.J404101 as tb2_J404101" &
                               ",tb2.J404102 as tb2_J404102" &
                               ",tb2.J404103 as tb2_J404103" &
                               ",tb2.J404104 as tb2_J404104" &
                               ",tb2.J404105 as tb2_J404105" &
                               ",tb2.J404106 as tb2_J404106" &
                               ",tb2.J404107 as tb2_J404107" &
                               ",tb2.J404108 as tb2_J404108" &
                               ",tb2.J404109 as tb2_J404109" &
                               ",tb2.J404401 as tb2_J404401" &
                               ",tb2.J404402 as tb2_J404402" &
                               ",tb2.J404403 as tb2_J404403" &
                               ",tb2.J404404 as tb2_J404404" &
                               ",tb2.J404405 as tb2_J404405" &
                               ",tb2.J404406 as tb2_J404406" &
                               ",tb2.J404407 as tb2_J404407" &
                               ",tb2.J404408 as tb2_J404408" &
                               ",tb2.J404409 as tb2_J404409" &
                               ",tb2.J404501 as tb2_J404501" &
                               ",tb2.J404502 as tb2_J404502" &
                               ",tb2.J404503 as tb2_J404503" &
                               ",tb2.J404504 as tb2_J404504" &
                               ",tb2.J404505 as tb2_J404505" &
                               ",tb2.J404506 as tb2_J404506" &
                               ",tb2.J404507 as tb2_J404507" &
                               ",tb2.J404508 as tb2_J404508" &
                               ",tb2.J404509 as tb2_J404509"

        '２年前年度(和暦)
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        '前年度(和暦)
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        '処理年度(和暦)
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        '翌年度(和暦)
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        '保険者マスタ
        strSQL += ", hm1.TNM as hm1_TNM"
        ' hm1 is left joined, so a JISY07001 row with no insurer master match still appears, with
        ' a null name here.
        strSQL += ", hm1.HNM as hm1_HNM"
        ' Both the prefecture and insurer masters have a TNM column, and the tm1_ and hm1_
        ' prefixes keep the two apart in the result.
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Prints the older insurer number when one is set and the current one otherwise,
        ' zero-padded to three digits with no leading blank: oldhcd 7 gives '007', while oldhcd 0
        ' with hcd 42 gives '042'. A null oldhcd makes the comparison unknown, so the else branch
        ' is used.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '状況F
        strSQL += ", jm1.印刷F as jm1_印刷F"
        ' jm1 is joined on the status key, so these status columns are null when no matching
        ' status row exists.
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is formatted as 24-hour text, for example 14:05:09, rather than returned
        ' as a time value.
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        '元号
        '処理年度の元号
        strSQL += ", gm1.GENGO as gm1_GENGO"
        ' Era name and start date for the processing year gﾈﾝﾄﾞ, taken from the gm1 join added
        ' further down.
        strSQL += ", gm1.SDATE as gm1_SDATE"
        '処理年月の元号
        strSQL += ", gm2.GENGO as gm2_GENGO"
        ' Era for the processing month gﾈﾝｹﾞﾂ, from the gm2 join.
        strSQL += ", gm2.SDATE as gm2_SDATE"
        '最低賃金適用年月の元号
        strSQL += ", gm3.GENGO as gm3_GENGO"
        ' Era for the derived date teki_ym, from the gm3 join. That join reads teki_ym, so teki_ym
        ' has to be assigned before the FROM clause is built.
        strSQL += ", gm3.SDATE as gm3_SDATE"
        ' teki_ym is a date shifted back from gﾈﾝｹﾞﾂ. It feeds both the stuki column and the gm3
        ' era join.
        Dim teki_ym As Date
        ' In VB, And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. For gﾈﾝｹﾞﾂ =
        ' 2024-06-01: insurer number 150 gives 2024-03-01 (three months back), while 300 gives
        ' 2024-04-01 (two months back). IIf evaluates both DateAdd branches before choosing one.
        teki_ym = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is embedded as a literal through VB's default Date-to-string conversion, so its
        ' text follows the current culture's date format. The era joins below use yyyyMMdd
        ' instead.
        strSQL += ",'" & teki_ym & "' as stuki"

        ' The inner join requires a matching tb2 row with the same year, prefecture, insurer and
        ' DIV; tb1 rows without one are dropped. The 状況F subquery groups by every column it
        ' selects, which collapses exact duplicate status rows. Rows that differ in flag, date or
        ' time for the same key still yield one output row each. The DIV='J' test sits in the join
        ' condition, so it limits which status rows match without removing tb1 rows.
        strSQL += " from JISY07001 as tb1" &
                  " inner join JISY07002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV" &
                  " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD" &
                  " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD" &
                  " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        '処理年度の元号
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '処理年月の元号
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        '最低賃金適用年月の元号
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & teki_ym.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & teki_ym.ToString("yyyyMMdd") & "'"

        ' gikbn1 picks the insurer scope. With 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken.
        ' With 1, every insurer whose master row has SEL = 1 is taken. Any other value satisfies
        ' neither branch and returns no rows. The scalar SEL subquery must find at most one master
        ' row per TCD and HCD, or the database raises an error. The between 001 and 299 range
        ' applies in both modes, so a selected insurer number of 0 or 999 matches nothing. DIV =
        ' 02 limits this report to that division.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                  " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                  " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                  " and   " & gikbn1.ToString & " = 0) " &
                  "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  " &
                  "and   " & gikbn1.ToString & "= 1)) " &
                  " and  tb1.HCD between 001 and 299 " &
                  " and  tb1.DIV = 02"

        ' Rows are ordered by insurer number, so with gikbn1 = 1 the insurers come out in
        ' ascending HCD order.
        strSQL += " order by tb1.hcd"

        ' The statement is closed with a semicolon before it is passed on.
        strSQL += ";"
        ' Only the PrintExec call is guarded. Building the string above runs outside the Try, so
        ' errors there are not wrapped.
        Try
            ' The identifier string passed first tells PrintExec which report this SQL belongs to.
            If PrintExec("J06003印", strSQL) Then
                ' Success is recorded only when PrintExec returns True; otherwise the initial
                ' False stands.
                J06003印_Print = True
            End If
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the report identifier is
            ' prefixed directly to its message with no separator.
            Throw New Exception("J06003印" + ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns PrintExec's result for report J06004印. Its SQL keeps the join, filter and era logic
    ''' of J06003印_Print but selects only the J2 group from tb1 and the J3 and J5 groups from tb2,
    ''' plus J2191 and J3191. It also filters on DIV = 03 instead of 02.
    ''' </summary>
    Public Function J06004印_Print() As Boolean
        ' Starts as False, so a False from PrintExec, or any path that skips the success branch,
        ' returns False.
        J06004印_Print = False

        '抽出データセット
        Dim strSQL As String
        strSQL = ""

        ' tb1 contributes only NENDO, TCD, HCD and the J2 columns; tb2 contributes the J3 and J5
        ' columns, J2191 and J3191. The J1 and J4 groups are not selected, so anything that reads
        ' the result must not expect those aliases.
        strSQL = "select " &
                                " tb1.NENDO as tb1_NENDO" &
                               ",tb1.TCD as tb1_TCD" &
                               ",tb1.HCD as tb1_HCD" &
                               ",tb1.J2021 as tb1_J2021" &
                               ",tb1.J2031 as tb1_J2031" &
                               ",tb1.J2201 as tb1_J2201" &
                               ",tb1.J2205 as tb1_J2205" &
                               ",tb1.J2211 as tb1_J2211" &
                               ",tb1.J2215 as tb1_J2215" &
                               ",tb1.J204001 as tb1_J204001" &
                               ",tb1.J204002 as tb1_J204002" &
                               ",tb1.J204003 as tb1_J204003" &
                               ",tb1.J204004 as tb1_J204004" &
                               ",tb1.J204005 as tb1_J204005" &
                               ",tb1.J204006 as tb1_J204006" &
                               ",tb1.J204007 as tb1_J204007" &
                               ",tb1.J204008 as tb1_J204008" &
                               ",tb1.J204009 as tb1_J204009" &
                               ",tb1.J204101 as tb1_J204101" &
                               ",tb1.J204102 as tb1_J204102" &
                               ",tb1.J204103 as tb1_J204103" &
                               ",tb1.J204104 as tb1_J204104" &
                               ",tb1.J204105 as tb1_J204105" &
                               ",tb1.J204106 as tb1_J204106" &
                               ",tb1.J204107 as tb1_J204107" &
                               ",tb1.J204108 as tb1_J204108" &
                               ",tb1.J204109 as tb1_J204109" &
                               ",tb1.J204401 as tb1_J204401" &
                               ",tb1.J204402 as tb1_J204402" &
                               ",tb1.J204403 as tb1_J204403" &
                               ",tb1.J204404 as tb1_J204404" &
                               ",tb1.J204405 as tb1_J204405" &
                               ",tb1.J204406 as tb1_J204406" &
                               ",tb1.J204407 as tb1_J204407" &
                               ",tb1.J204408 as tb1_J204408" &
                               ",tb1.J204409 as tb1_J204409" &
                               ",tb1.J204501 as tb1_J204501" &
                               ",tb1.J204502 as tb1_J204502" &
                               ",tb1.J204503 as tb1_J204503" &
                               ",tb1.J204504 as tb1_J204504" &
                               ",tb1.J204505 as tb1_J204505" &
                               ",tb1.J204506 as tb1_J204506" &
                               ",tb1.J204507 as tb1_J204507" &
                               ",tb1.J204508 as tb1_J204508" &
                               ",tb1.J204509 as tb1_J204509" &
                               ",tb2.J3021 as tb2_J3021" &
                               ",tb2.J3031 as tb2_J3031" &
                               ",tb2.J3201 as tb2_J3201" &
                               ",tb2.J3205 as tb2_J3205" &
                               ",tb2.J3211 as tb2_J3211" &
                               ",tb2.J3215 as tb2_J3215" &
                               ",tb2.J5211 as tb2_J5211" &
                               ",tb2.J5215 as tb2_J5215" &
                               ",tb2.J3191 as tb2_J3191" &
                               ",tb2.J5191 as tb2_J5191" &
                               ",tb2.J2191 as tb2_J2191" &
                               ",tb2.J304001 as tb2_J304001" &
                               ",tb2.J304002 as tb2_J304002" &
                               ",tb2.J304003 as tb2_J304003" &
                               ",tb2.J304004 as tb2_J304004" &
                               ",tb2.J304005 as tb2_J304005" &
                               ",tb2.J304006 as tb2_J304006" &
                               ",tb2.J304007 as tb2_J304007" &
                               ",tb2.J304008 as tb2_J304008" &
                               ",tb2.J304009 as tb2_J304009" &
                               ",tb2.J304101 as tb2_J304101" &
                               ",tb2.J304102 as tb2_J304102" &
                               ",tb2.J304103 as tb2_J304103" &
                               ",tb2.J304104 as tb2_J304104" &
                               ",tb2.J304105 as tb2_J304105" &
                               ",tb2.J304106 as tb2_J304106" &
                               ",tb2.J304107 as tb2_J304107" &
                               ",tb2.J304108 as tb2_J304108" &
                               ",tb2.J304109 as tb2_J304109" &
                               ",tb2.J304401 as tb2_J304401" &
                               ",tb2.J304402 as tb2_J304402" &
                               ",tb2.J304403 as tb2_J304403" &
                               ",tb2.J304404 as tb2_J304404" &
                               ",tb2.J304405 as tb2_J304405" &
                               ",tb2.J304406 as tb2_J304406" &
                               ",tb2.J304407 as tb2_J304407" &
                               ",tb2.J304408 as tb2_J304408" &
                               ",tb2.J304409 as tb2_J304409" &
                               ",tb2.J304501 as tb2_J304501" &
                               ",tb2.J304502 as tb2_J304502" &
                               ",tb2.J304503 as tb2_J304503" &
                               ",tb2.J304504 as tb2_J304504" &
                               ",tb2.J304505 as tb2_J304505" &
                               ",tb2.J304506 as tb2_J304506" &
                               ",tb2.J304507 as tb2_J304507" &
                               ",tb2.J304508 as tb2_J304508" &
                               ",tb2.J304509 as tb2_J304509"

        '２年前年度(和暦)
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        '前年度(和暦)
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        '処理年度(和暦)
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        '翌年度(和暦)
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        '保険者マスタ
        strSQL += ", hm1.TNM as hm1_TNM"
        ' Null when the left-joined insurer master has no row for this TCD and HCD.
        strSQL += ", hm1.HNM as hm1_HNM"
        ' The prefecture name comes through a join on TCD alone, so every insurer row in one
        ' prefecture carries the same value.
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Uses the same three-digit rule as in J06003印_Print: a positive oldhcd wins, otherwise
        ' hcd is printed, for example 5 becomes '005'.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '状況F
        strSQL += ", jm1.印刷F as jm1_印刷F"
        ' Null when no 状況F row with DIV 'J' matches this year, prefecture and insurer.
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Check time as HH24:MI:SS text.
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        '元号
        '処理年度の元号
        strSQL += ", gm1.GENGO as gm1_GENGO"
        ' Resolved by the gm1 join on gﾈﾝﾄﾞ; null if no GENGO range contains that date.
        strSQL += ", gm1.SDATE as gm1_SDATE"
        '処理年月の元号
        strSQL += ", gm2.GENGO as gm2_GENGO"
        ' Resolved by the gm2 join on gﾈﾝｹﾞﾂ.
        strSQL += ", gm2.SDATE as gm2_SDATE"
        '最低賃金適用年月の元号
        strSQL += ", gm3.GENGO as gm3_GENGO"
        ' Resolved by the gm3 join on teki_ym, which is computed next and must exist before the
        ' FROM clause is appended.
        strSQL += ", gm3.SDATE as gm3_SDATE"
        ' teki_ym is derived the same way as in J06003印_Print.
        Dim teki_ym As Date
        ' Insurer numbers 1 to 299, 0 and 999 step back three months; any other number steps back
        ' two. For example, gﾈﾝｹﾞﾂ = 2024-01-01 with insurer 10 gives 2023-10-01, crossing into
        ' the previous year.
        teki_ym = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Every row carries the same stuki literal, formatted by the default Date-to-string
        ' conversion.
        strSQL += ",'" & teki_ym & "' as stuki"

        ' Same joins as the J06003印 query. A tb2 row must share tb1's DIV, so the DIV = 03 filter
        ' below applies to both tables. Each GENGO join compares yyyyMMdd text against SDATE and
        ' EDATE, so an output row is repeated for every era row whose range contains the date.
        strSQL += " from JISY07001 as tb1" &
                  " inner join JISY07002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV" &
                  " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD" &
                  " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD" &
                  " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        '処理年度の元号
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '処理年月の元号
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        '最低賃金適用年月の元号
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & teki_ym.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & teki_ym.ToString("yyyyMMdd") & "'"

        ' Same insurer-scope rule as the other report: gikbn1 = 0 takes one insurer, and 1 takes
        ' the insurers whose SEL flag is 1, always limited to HCD 1 to 299. DIV = 03 is what
        ' separates this report's rows from the DIV 02 rows of J06003印.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                  " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                  " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                  " and   " & gikbn1.ToString & " = 0) " &
                  "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  " &
                  "and   " & gikbn1.ToString & "= 1)) " &
                  " and  tb1.HCD between 001 and 299 " &
                  " and  tb1.DIV = 03"

        ' Rows are ordered by insurer number in ascending order.
        strSQL += " order by tb1.hcd"

        ' The statement is terminated before it is handed to PrintExec.
        strSQL += ";"
        ' Wraps only the print call; failures from PrintExec are rethrown below with this report's
        ' identifier.
        Try
            ' The report identifier J06004印 and the finished SQL are the only inputs PrintExec
            ' receives from this method.
            If PrintExec("J06004印", strSQL) Then
                ' Set only when PrintExec returns True.
                J06004印_Print = True
            End If
        Catch ex As Exception
            ' The new exception message starts with J06004印 so the failing report can be
            ' identified, and the caught exception is kept as the inner exception.
            Throw New Exception("J06004印" + ex.Message, ex)
        End Try

    End Function

#End Region


End Class
