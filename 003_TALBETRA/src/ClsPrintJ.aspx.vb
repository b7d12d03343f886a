' Builds SQL text for two report prints and passes each, under a report ID, to PrintExec; each
' Boolean method returns True only when PrintExec returns True. Each method selects one row per
' matching insurer from a single source table. It left-joins the insurer master, the prefecture
' master, a de-duplicated status table and the GENGO era table, then adds constant era labels
' computed in VB. Both methods read the shared values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' and gikbn1, so these must be set before either is called. Neither method depends on the other,
' and they can run in any order.
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''# 共有変数 --- Start
    ''# 共有変数 --- End

    '' クラス
    ''

    ''' <summary>
    ''' 療養費給付申請書請求用総括表の都道府県別件数一覧表
    ''' </summary>
    ''' <returns>処理正常終了：true、異常終了：false</returns>
    ''' <remarks>
    ''' 
    ''' </remarks>
    Public Function J05印_Print() As Boolean
        ''// 戻り値
        Dim bl As Boolean = False
        ' strSQL collects the whole statement by repeated concatenation, so the order of the
        ' appends below is exactly the column order and clause order of the SELECT that is run.
        Dim strSQL As String = ""

        ' The first column appended after this keyword has no leading comma and every later column
        ' starts with one, so a column added at the very top must take over that pattern or the
        ' SQL breaks.
        strSQL = "select "

        ''::::::::::::::::::::::::::::::::::::::::
        ''//// テーブル
        ''::::::::::::::::::::::::::::::::::::::::
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO" ''// 年度
        strSQL = strSQL & ",tb1.TCD as tb1_TCD" ''// 都道府県コード
        strSQL = strSQL & ",tb1.HCD as tb1_HCD" ''// 保険者コード
        ' Each tb1 column is aliased as its own name with a tb1_ prefix, so names stay distinct
        ' from the hm1_, tm1_, jm1_ and gm prefixed columns of the joined tables.
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011" ''// 35-38療養費整理区分1(S24)
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012" ''// 35-39療養費整理区分2(S25)
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013" ''// 35-40療養費整理区分3(S26)
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016" ''// 35-41療養費整理区分計(S27)
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021" ''// 36-38療養費整理区分1(S24)
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022" ''// 36-39療養費整理区分2(S25)
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023" ''// 36-40療養費整理区分3(S26)
        strSQL = strSQL & ",tb1.J0026 as tb1_J0026" ''// 36-41療養費整理区分計(S27)
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032" ''// 受付月
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042" ''// 審査月
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051" ''// 35-38療養費整理区分1(S44)
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052" ''// 35-39療養費整理区分2(S45)
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053" ''// 35-40療養費整理区分3(S46)
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056" ''// 35-41療養費整理区分計(S47)
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061" ''// 36-38療養費整理区分1(S44)
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062" ''// 36-39療養費整理区分2(S45)
        strSQL = strSQL & ",tb1.J0063 as tb1_J0063" ''// 36-40療養費整理区分3(S46)
        strSQL = strSQL & ",tb1.J0066 as tb1_J0066" ''// 36-41療養費整理区分計(S47)
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071" ''// 37-38療養費整理区分1(S44)
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072" ''// 37-39療養費整理区分2(S45)
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073" ''// 37-40療養費整理区分3(S46)
        strSQL = strSQL & ",tb1.J0076 as tb1_J0076" ''// 37-41療養費整理区分計(S47)
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081" ''// 38-38療養費整理区分1(S44)
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082" ''// 38-39療養費整理区分2(S45)
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083" ''// 38-40療養費整理区分3(S46)
        strSQL = strSQL & ",tb1.J0086 as tb1_J0086" ''// 38-41療養費整理区分計(S47)
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091" ''// 事故-38療養費整理区分1(S44)
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092" ''// 事故-39療養費整理区分2(S45)
        strSQL = strSQL & ",tb1.J0093 as tb1_J0093" ''// 事故-40療養費整理区分3(S46)
        strSQL = strSQL & ",tb1.J0096 as tb1_J0096" ''// 事故-41療養費整理区分計(S47)
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101" ''// 一体-38療養費整理区分1(S44)
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102" ''// 一体-39療養費整理区分2(S45)
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103" ''// 一体-40療養費整理区分3(S46)
        strSQL = strSQL & ",tb1.J0106 as tb1_J0106" ''// 一体-41療養費整理区分計(S47)
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111" ''// 福祉-38療養費整理区分1(S52)
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112" ''// 福祉-39療養費整理区分2(S53)
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113" ''// 福祉-40療養費整理区分3(S54)
        ' From the 福祉 group on, a fourth category column comes before the total, so these groups
        ' have five columns and their total sits at suffix 5 instead of 6.
        strSQL = strSQL & ",tb1.J0114 as tb1_J0114" ''// 福祉-41療養費整理区分4(整理対象)
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115" ''// 福祉-41療養費整理区分計(S55)
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121" ''// 食事20-38療養費整理区分1(S52)
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122" ''// 食事20-39療養費整理区分2(S53)
        strSQL = strSQL & ",tb1.J0123 as tb1_J0123" ''// 食事20-40療養費整理区分3(S54)
        strSQL = strSQL & ",tb1.J0124 as tb1_J0124" ''// 食事20-41療養費整理区分4(整理対象)
        strSQL = strSQL & ",tb1.J0125 as tb1_J0125" ''// 食事20-41療養費整理区分計(S55)
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132" ''// 受付月兼
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142" ''// 審査月兼
        ' Every 兼三者 group below has the five-column layout: categories 1 to 4, then the total at
        ' suffix 5.
        strSQL = strSQL & ",tb1.J0151 as tb1_J0151" ''// 35-兼三者療養費整理区分1(S24)
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152" ''// 35-兼三者療養費整理区分2(S25)
        strSQL = strSQL & ",tb1.J0153 as tb1_J0153" ''// 35-兼三者療養費整理区分3(S26)
        strSQL = strSQL & ",tb1.J0154 as tb1_J0154" ''// 35-兼三者療養費整理区分4(整理対象)
        strSQL = strSQL & ",tb1.J0155 as tb1_J0155" ''// 35-兼三者療養費整理区分計(S27)
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161" ''// 36-兼三者療養費整理区分1(S24)
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162" ''// 36-兼三者療養費整理区分2(S25)
        strSQL = strSQL & ",tb1.J0163 as tb1_J0163" ''// 36-兼三者療養費整理区分3(S26)
        strSQL = strSQL & ",tb1.J0164 as tb1_J0164" ''// 36-兼三者療養費整理区分4(整理対象)
        strSQL = strSQL & ",tb1.J0165 as tb1_J0165" ''// 36-兼三者療養費整理区分計(S27)
        strSQL = strSQL & ",tb1.J0171 as tb1_J0171" ''// 37-兼三者療養費整理区分1(S44)
        strSQL = strSQL & ",tb1.J0172 as tb1_J0172" ''// 37-兼三者療養費整理区分2(S45)
        strSQL = strSQL & ",tb1.J0173 as tb1_J0173" ''// 37-兼三者療養費整理区分3(S46)
        strSQL = strSQL & ",tb1.J0174 as tb1_J0174" ''// 37-兼三者療養費整理区分4(整理対象)
        strSQL = strSQL & ",tb1.J0175 as tb1_J0175" ''// 37-兼三者療養費整理区分計(S47)
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181" ''// 38-兼三者療養費整理区分1(S44)
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182" ''// 38-兼三者療養費整理区分2(S45)
        strSQL = strSQL & ",tb1.J0183 as tb1_J0183" ''// 38-兼三者療養費整理区分3(S46)
        strSQL = strSQL & ",tb1.J0184 as tb1_J0184" ''// 38-兼三者療養費整理区分4(整理対象)
        strSQL = strSQL & ",tb1.J0185 as tb1_J0185" ''// 38-兼三者療養費整理区分計(S47)
        strSQL = strSQL & ",tb1.J0191 as tb1_J0191" ''// 事故-兼三者療養費整理区分1(S44)
        strSQL = strSQL & ",tb1.J0192 as tb1_J0192" ''// 事故-兼三者療養費整理区分2(S45)
        strSQL = strSQL & ",tb1.J0193 as tb1_J0193" ''// 事故-兼三者療養費整理区分3(S46)
        strSQL = strSQL & ",tb1.J0194 as tb1_J0194" ''// 事故-兼三者療養費整理区分4(整理対象)
        ' J0195 is the fifth column of the 事故 兼三者 group and follows the same alias pattern as the
        ' others.
        strSQL = strSQL & ",tb1.J0195 as tb1_J0195"
        strSQL = strSQL & ",tb1.J0201 as tb1_J0201" ''// 一体-兼三者療養費整理区分1(S44)
        strSQL = strSQL & ",tb1.J0202 as tb1_J0202" ''// 一体-兼三者療養費整理区分2(S45)
        strSQL = strSQL & ",tb1.J0203 as tb1_J0203" ''// 一体-兼三者療養費整理区分3(S46)
        strSQL = strSQL & ",tb1.J0204 as tb1_J0204" ''// 一体-兼三者療養費整理区分4(整理対象)
        strSQL = strSQL & ",tb1.J0205 as tb1_J0205" ''// 一体-兼三者療養費整理区分計(S47)

        ''::::::::::::::::::::::::::::::::::::::::
        ''//// 和暦取得
        ''::::::::::::::::::::::::::::::::::::::::
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, CDate(gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki02"
        ' These lines, with the one just above, add four constant columns holding cm.GetWareki
        ' results for gﾈﾝﾄﾞ shifted by -2, -1, 0 and +1 years, with every space removed. The
        ' values are inserted as quoted literals, so each result row carries the same four labels.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, CDate(gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(CDate(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, CDate(gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki1"

        ''::::::::::::::::::::::::::::::::::::::::
        ''//// 都道府県、保険者マスタ
        ''::::::::::::::::::::::::::::::::::::::::
        strSQL = strSQL & ", hm1.TNM as hm1_TNM" ''// 県名
        ' hm1 and tm1 both have a TNM column, and the hm1_ and tm1_ aliases keep the two apart in
        ' the result set.
        strSQL = strSQL & ", hm1.HNM as hm1_HNM" ''// 保険者名
        strSQL = strSQL & ", tm1.TNM as tm1_TNM" ''// 都道府県名
        ' A positive oldhcd wins over hcd, and the chosen value is zero-padded to three digits:
        ' oldhcd 7 gives "007", while oldhcd 0 with hcd 12 gives "012". A NULL oldhcd makes the
        ' comparison unknown, so the else branch uses hcd.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" ''// 保険者番号（旧番号でなければ新番号を出力）
        ' The three jm1 columns come from the left-joined status subquery, so they are NULL when
        ' no 状況F row with DIV 'J' matches the year, prefecture and insurer. The time is turned
        ' into HH24:MI:SS text in SQL, and the date is returned as stored.
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F" ''// 一括印刷対象フラグ
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付" ''// チェック日付
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間" ''// チェック時刻
        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range holds gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki respectively. Each pair of columns is NULL when no era row spans that date.
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO" ''// 年度
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO" ''// 年月
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO" ''// 対象月
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"
        ' stuki is gﾈﾝｹﾞﾂ moved back three months when the insurer number is 1 to 299, 0 or 999,
        ' and two months otherwise. For example, 150 with gﾈﾝｹﾞﾂ in June gives March, while 300
        ' gives April. IIf evaluates both DateAdd calls before choosing, so CDate(gﾈﾝｹﾞﾂ) must
        ' convert in either case.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, CDate(gﾈﾝｹﾞﾂ)), DateAdd("m", -2, CDate(gﾈﾝｹﾞﾂ)))
        ' stuki is placed in the select list through VB's default Date-to-String conversion, while
        ' the GENGO join below formats the same value as yyyyMMdd. The two forms are not the same
        ' text.
        strSQL = strSQL & ",'" & (stuki) & "' as stuki"
        ' JISY06 is the driving table, and every other table is left-joined. A tb1 row that meets
        ' the filter is kept even when a master row is missing, with that master's columns NULL.
        strSQL = strSQL & " from JISY06 as tb1"
        ' The insurer master is matched on both prefecture and insurer code, because insurer codes
        ' are only unique within a prefecture in this join.
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column of 状況F collapses exactly duplicated rows before the
        ' join. Rows that differ in any column, such as a different check time, still each join
        ' and repeat the tb1 row. Only DIV 'J' rows are matched.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ''::::::::::::::::::::::::::::::::::::::::
        ''//// 元号マスタ
        ''::::::::::::::::::::::::::::::::::::::::
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" ''// 年度
        ' The era bounds are compared as eight-digit yyyyMMdd strings, whose text order matches
        ' date order. If two GENGO rows both span the date, the tb1 row appears once for each of
        ' them.
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" ''// 年月
        ' The era for the target month uses stuki, chosen above, so its month offset follows the
        ' same insurer-number rule.
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & (stuki).ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & (stuki).ToString("yyyyMMdd") & "'" ''// 元号マスタ（対象月）

        ''::::::::::::::::::::::::::::::::::::::::
        ''/// 検索条件
        ''::::::::::::::::::::::::::::::::::::::::
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " _
                                   & gikbn1.ToString & " = 0) or ( " _
                                   & "(select SEL from 保険者マスタ where  TCD = tb1.TCD" _
                        & "  and  HCD = tb1.HCD)  = 1  and   " _
                        & gikbn1.ToString _
                        & "= 1))" _
                        & "  and  tb1.HCD between 001 and 299" _
                        & "  and  tb1.DIV = 00"

        ' The filter above keeps rows for year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with HCD from
        ' 1 to 299 and DIV 00. When gikbn1 is 0, only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ passes, so 12
        ' selects just insurer 12, and 0 or 999 select nothing. When gikbn1 is 1, every insurer
        ' whose master SEL is 1 passes, whatever the insurer number. Any other gikbn1 matches no
        ' rows. Results are then sorted by insurer code.
        strSQL = strSQL & " order by tb1.hcd"

        ' A semicolon ends the single statement, and the whole text is handed to PrintExec in one
        ' string.
        strSQL &= ";"

        Try
            ' The report ID passed here is also the prefix used in the wrapped error message
            ' below. bl becomes True only if PrintExec returns True; otherwise it stays False.
            If PrintExec("J05印", strSQL) Then
                bl = True
            End If

        Catch ex As Exception
            ' Any exception is rethrown with the report ID prefixed to its message, and the
            ' original exception is kept as InnerException for callers that need the details.
            Throw New Exception("J05印" & ex.Message, ex)
        End Try

        ' False means PrintExec returned False. An exception never reaches this line, because it
        ' is rethrown instead.
        Return bl
    End Function


    ''' <summary>
    ''' 6001 都道府県別一覧表（帳票ID   KLJH03_J６０01印）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J06001Z印_Print() As Boolean
        ''// 戻り値
        Dim bl As Boolean = False
        ' strSQL is built in the same append order as in J05印_Print, first the select list, then
        ' the FROM and JOIN clauses, then the filter.
        Dim strSQL As String = ""

        ' As in the first method, only the first column appended after select has no leading
        ' comma.
        strSQL = "select "

        ''::::::::::::::::::::::::::::::::::::::::
        ''//// テーブル
        ''::::::::::::::::::::::::::::::::::::::::
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO" ''// 年度
        strSQL = strSQL & ",tb1.TCD as tb1_TCD" ''// 都道府県コード
        strSQL = strSQL & ",tb1.HCD as tb1_HCD" ''// 保険者コード
        ' J0012 and J0019 are the only tb1 dates also turned into era text in SQL, through gm10
        ' and gm11 below. The J12xx date columns are returned as stored.
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012" ''// 35-23 決定年月日（レセプトより）
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019" ''// 35-30 申請書の保留年月日
        strSQL = strSQL & ",tb1.J1201 as tb1_J1201" ''// 38-23 決定年月日（レセプトより）
        strSQL = strSQL & ",tb1.J1202 as tb1_J1202" ''// 38-28 申請書の審査年月日
        strSQL = strSQL & ",tb1.J1205 as tb1_J1205" ''// 38-31 申請書の保留年月日
        strSQL = strSQL & ",tb1.J1207 as tb1_J1207" ''// 38-33 検察、警察への連絡年月日
        strSQL = strSQL & ",tb1.J1208 as tb1_J1208" ''// 38-34 公安委員会への連絡年月日
        ' The J104 columns come in seven blocks of fifteen, with suffixes 01 to 15 under the
        ' prefixes J1040, J1041, J1042, J1044, J1045, J1047 and J1048. There are no J1043 or J1046
        ' blocks.
        strSQL = strSQL & ",tb1.J104001 as tb1_J104001"
        strSQL = strSQL & ",tb1.J104002 as tb1_J104002"
        strSQL = strSQL & ",tb1.J104003 as tb1_J104003"
        strSQL = strSQL & ",tb1.J104004 as tb1_J104004"
        strSQL = strSQL & ",tb1.J104005 as tb1_J104005"
        strSQL = strSQL & ",tb1.J104006 as tb1_J104006"
        strSQL = strSQL & ",tb1.J104007 as tb1_J104007"
        strSQL = strSQL & ",tb1.J104008 as tb1_J104008"
        strSQL = strSQL & ",tb1.J104009 as tb1_J104009"
        strSQL = strSQL & ",tb1.J104010 as tb1_J104010"
        strSQL = strSQL & ",tb1.J104011 as tb1_J104011"
        strSQL = strSQL & ",tb1.J104012 as tb1_J104012"
        strSQL = strSQL & ",tb1.J104013 as tb1_J104013"
        strSQL = strSQL & ",tb1.J104014 as tb1_J104014"
        strSQL = strSQL & ",tb1.J104015 as tb1_J104015"
        strSQL = strSQL & ",tb1.J104101 as tb1_J104101"
        strSQL = strSQL & ",tb1.J104102 as tb1_J104102"
        strSQL = strSQL & ",tb1.J104103 as tb1_J104103"
        strSQL = strSQL & ",tb1.J104104 as tb1_J104104"
        strSQL = strSQL & ",tb1.J104105 as tb1_J104105"
        strSQL = strSQL & ",tb1.J104106 as tb1_J104106"
        strSQL = strSQL & ",tb1.J104107 as tb1_J104107"
        strSQL = strSQL & ",tb1.J104108 as tb1_J104108"
        strSQL = strSQL & ",tb1.J104109 as tb1_J104109"
        strSQL = strSQL & ",tb1.J104110 as tb1_J104110"
        strSQL = strSQL & ",tb1.J104111 as tb1_J104111"
        strSQL = strSQL & ",tb1.J104112 as tb1_J104112"
        strSQL = strSQL & ",tb1.J104113 as tb1_J104113"
        strSQL = strSQL & ",tb1.J104114 as tb1_J104114"
        strSQL = strSQL & ",tb1.J104115 as tb1_J104115"
        strSQL = strSQL & ",tb1.J104201 as tb1_J104201"
        strSQL = strSQL & ",tb1.J104202 as tb1_J104202"
        strSQL = strSQL & ",tb1.J104203 as tb1_J104203"
        strSQL = strSQL & ",tb1.J104204 as tb1_J104204"
        strSQL = strSQL & ",tb1.J104205 as tb1_J104205"
        strSQL = strSQL & ",tb1.J104206 as tb1_J104206"
        strSQL = strSQL & ",tb1.J104207 as tb1_J104207"
        strSQL = strSQL & ",tb1.J104208 as tb1_J104208"
        strSQL = strSQL & ",tb1.J104209 as tb1_J104209"
        strSQL = strSQL & ",tb1.J104210 as tb1_J104210"
        strSQL = strSQL & ",tb1.J104211 as tb1_J104211"
        strSQL = strSQL & ",tb1.J104212 as tb1_J104212"
        strSQL = strSQL & ",tb1.J104213 as tb1_J104213"
        strSQL = strSQL & ",tb1.J104214 as tb1_J104214"
        strSQL = strSQL & ",tb1.J104215 as tb1_J104215"
        strSQL = strSQL & ",tb1.J104401 as tb1_J104401"
        strSQL = strSQL & ",tb1.J104402 as tb1_J104402"
        strSQL = strSQL & ",tb1.J104403 as tb1_J104403"
        strSQL = strSQL & ",tb1.J104404 as tb1_J104404"
        strSQL = strSQL & ",tb1.J104405 as tb1_J104405"
        strSQL = strSQL & ",tb1.J104406 as tb1_J104406"
        strSQL = strSQL & ",tb1.J104407 as tb1_J104407"
        strSQL = strSQL & ",tb1.J104408 as tb1_J104408"
        strSQL = strSQL & ",tb1.J104409 as tb1_J104409"
        strSQL = strSQL & ",tb1.J104410 as tb1_J104410"
        strSQL = strSQL & ",tb1.J104411 as tb1_J104411"
        strSQL = strSQL & ",tb1.J104412 as tb1_J104412"
        strSQL = strSQL & ",tb1.J104413 as tb1_J104413"
        strSQL = strSQL & ",tb1.J104414 as tb1_J104414"
        strSQL = strSQL & ",tb1.J104415 as tb1_J104415"
        strSQL = strSQL & ",tb1.J104501 as tb1_J104501"
        strSQL = strSQL & ",tb1.J104502 as tb1_J104502"
        strSQL = strSQL & ",tb1.J104503 as tb1_J104503"
        strSQL = strSQL & ",tb1.J104504 as tb1_J104504"
        strSQL = strSQL & ",tb1.J104505 as tb1_J104505"
        strSQL = strSQL & ",tb1.J104506 as tb1_J104506"
        strSQL = strSQL & ",tb1.J104507 as tb1_J104507"
        strSQL = strSQL & ",tb1.J104508 as tb1_J104508"
        strSQL = strSQL & ",tb1.J104509 as tb1_J104509"
        strSQL = strSQL & ",tb1.J104510 as tb1_J104510"
        strSQL = strSQL & ",tb1.J104511 as tb1_J104511"
        strSQL = strSQL & ",tb1.J104512 as tb1_J104512"
        strSQL = strSQL & ",tb1.J104513 as tb1_J104513"
        strSQL = strSQL & ",tb1.J104514 as tb1_J104514"
        strSQL = strSQL & ",tb1.J104515 as tb1_J104515"
        strSQL = strSQL & ",tb1.J104701 as tb1_J104701"
        strSQL = strSQL & ",tb1.J104702 as tb1_J104702"
        strSQL = strSQL & ",tb1.J104703 as tb1_J104703"
        strSQL = strSQL & ",tb1.J104704 as tb1_J104704"
        strSQL = strSQL & ",tb1.J104705 as tb1_J104705"
        strSQL = strSQL & ",tb1.J104706 as tb1_J104706"
        strSQL = strSQL & ",tb1.J104707 as tb1_J104707"
        strSQL = strSQL & ",tb1.J104708 as tb1_J104708"
        strSQL = strSQL & ",tb1.J104709 as tb1_J104709"
        strSQL = strSQL & ",tb1.J104710 as tb1_J104710"
        strSQL = strSQL & ",tb1.J104711 as tb1_J104711"
        strSQL = strSQL & ",tb1.J104712 as tb1_J104712"
        strSQL = strSQL & ",tb1.J104713 as tb1_J104713"
        strSQL = strSQL & ",tb1.J104714 as tb1_J104714"
        strSQL = strSQL & ",tb1.J104715 as tb1_J104715"
        strSQL = strSQL & ",tb1.J104801 as tb1_J104801"
        strSQL = strSQL & ",tb1.J104802 as tb1_J104802"
        strSQL = strSQL & ",tb1.J104803 as tb1_J104803"
        strSQL = strSQL & ",tb1.J104804 as tb1_J104804"
        strSQL = strSQL & ",tb1.J104805 as tb1_J104805"
        strSQL = strSQL & ",tb1.J104806 as tb1_J104806"
        strSQL = strSQL & ",tb1.J104807 as tb1_J104807"
        strSQL = strSQL & ",tb1.J104808 as tb1_J104808"
        strSQL = strSQL & ",tb1.J104809 as tb1_J104809"
        strSQL = strSQL & ",tb1.J104810 as tb1_J104810"
        strSQL = strSQL & ",tb1.J104811 as tb1_J104811"
        strSQL = strSQL & ",tb1.J104812 as tb1_J104812"
        strSQL = strSQL & ",tb1.J104813 as tb1_J104813"
        strSQL = strSQL & ",tb1.J104814 as tb1_J104814"
        strSQL = strSQL & ",tb1.J104815 as tb1_J104815"
        ' The J22xx columns repeat the J12xx suffixes 01, 02, 05, 07 and 08 under a J2 prefix.
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2202 as tb1_J2202"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.J2207 as tb1_J2207"
        strSQL = strSQL & ",tb1.J2208 as tb1_J2208"
        ' The J204 blocks repeat the seven-block, fifteen-column layout of the J104 blocks, with
        ' the prefixes J2040 to J2048 and the same gaps at 43 and 46.
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204008 as tb1_J204008"
        strSQL = strSQL & ",tb1.J204009 as tb1_J204009"
        strSQL = strSQL & ",tb1.J204010 as tb1_J204010"
        strSQL = strSQL & ",tb1.J204011 as tb1_J204011"
        strSQL = strSQL & ",tb1.J204012 as tb1_J204012"
        strSQL = strSQL & ",tb1.J204013 as tb1_J204013"
        strSQL = strSQL & ",tb1.J204014 as tb1_J204014"
        strSQL = strSQL & ",tb1.J204015 as tb1_J204015"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"
        strSQL = strSQL & ",tb1.J204110 as tb1_J204110"
        strSQL = strSQL & ",tb1.J204111 as tb1_J204111"
        strSQL = strSQL & ",tb1.J204112 as tb1_J204112"
        strSQL = strSQL & ",tb1.J204113 as tb1_J204113"
        strSQL = strSQL & ",tb1.J204114 as tb1_J204114"
        strSQL = strSQL & ",tb1.J204115 as tb1_J204115"
        strSQL = strSQL & ",tb1.J204201 as tb1_J204201"
        strSQL = strSQL & ",tb1.J204202 as tb1_J204202"
        strSQL = strSQL & ",tb1.J204203 as tb1_J204203"
        strSQL = strSQL & ",tb1.J204204 as tb1_J204204"
        strSQL = strSQL & ",tb1.J204205 as tb1_J204205"
        strSQL = strSQL & ",tb1.J204206 as tb1_J204206"
        strSQL = strSQL & ",tb1.J204207 as tb1_J204207"
        strSQL = strSQL & ",tb1.J204208 as tb1_J204208"
        strSQL = strSQL & ",tb1.J204209 as tb1_J204209"
        strSQL = strSQL & ",tb1.J204210 as tb1_J204210"
        strSQL = strSQL & ",tb1.J204211 as tb1_J204211"
        strSQL = strSQL & ",tb1.J204212 as tb1_J204212"
        strSQL = strSQL & ",tb1.J204213 as tb1_J204213"
        strSQL = strSQL & ",tb1.J204214 as tb1_J204214"
        strSQL = strSQL & ",tb1.J204215 as tb1_J204215"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"
        strSQL = strSQL & ",tb1.J204410 as tb1_J204410"
        strSQL = strSQL & ",tb1.J204411 as tb1_J204411"
        strSQL = strSQL & ",tb1.J204412 as tb1_J204412"
        strSQL = strSQL & ",tb1.J204413 as tb1_J204413"
        strSQL = strSQL & ",tb1.J204414 as tb1_J204414"
        strSQL = strSQL & ",tb1.J204415 as tb1_J204415"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"
        strSQL = strSQL & ",tb1.J204510 as tb1_J204510"
        strSQL = strSQL & ",tb1.J204511 as tb1_J204511"
        strSQL = strSQL & ",tb1.J204512 as tb1_J204512"
        strSQL = strSQL & ",tb1.J204513 as tb1_J204513"
        strSQL = strSQL & ",tb1.J204514 as tb1_J204514"
        strSQL = strSQL & ",tb1.J204515 as tb1_J204515"
        strSQL = strSQL & ",tb1.J204701 as tb1_J204701"
        strSQL = strSQL & ",tb1.J204702 as tb1_J204702"
        strSQL = strSQL & ",tb1.J204703 as tb1_J204703"
        strSQL = strSQL & ",tb1.J204704 as tb1_J204704"
        strSQL = strSQL & ",tb1.J204705 as tb1_J204705"
        strSQL = strSQL & ",tb1.J204706 as tb1_J204706"
        strSQL = strSQL & ",tb1.J204707 as tb1_J204707"
        strSQL = strSQL & ",tb1.J204708 as tb1_J204708"
        strSQL = strSQL & ",tb1.J204709 as tb1_J204709"
        strSQL = strSQL & ",tb1.J204710 as tb1_J204710"
        strSQL = strSQL & ",tb1.J204711 as tb1_J204711"
        strSQL = strSQL & ",tb1.J204712 as tb1_J204712"
        strSQL = strSQL & ",tb1.J204713 as tb1_J204713"
        strSQL = strSQL & ",tb1.J204714 as tb1_J204714"
        strSQL = strSQL & ",tb1.J204715 as tb1_J204715"
        strSQL = strSQL & ",tb1.J204801 as tb1_J204801"
        strSQL = strSQL & ",tb1.J204802 as tb1_J204802"
        strSQL = strSQL & ",tb1.J204803 as tb1_J204803"
        strSQL = strSQL & ",tb1.J204804 as tb1_J204804"
        strSQL = strSQL & ",tb1.J204805 as tb1_J204805"
        strSQL = strSQL & ",tb1.J204806 as tb1_J204806"
        strSQL = strSQL & ",tb1.J204807 as tb1_J204807"
        strSQL = strSQL & ",tb1.J204808 as tb1_J204808"
        strSQL = strSQL & ",tb1.J204809 as tb1_J204809"
        strSQL = strSQL & ",tb1.J204810 as tb1_J204810"
        strSQL = strSQL & ",tb1.J204811 as tb1_J204811"
        strSQL = strSQL & ",tb1.J204812 as tb1_J204812"
        strSQL = strSQL & ",tb1.J204813 as tb1_J204813"
        strSQL = strSQL & ",tb1.J204814 as tb1_J204814"
        strSQL = strSQL & ",tb1.J204815 as tb1_J204815"

        ''::::::::::::::::::::::::::::::::::::::::
        ''//// マスタ
        ''::::::::::::::::::::::::::::::::::::::::
        strSQL = strSQL & ",gm10.GENGO as gm10_GENGO"
        '' 元号は西暦年ベースの為調整
        strSQL = strSQL & ",to_char(to_number(to_char(tb1.J0012,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0012,'FMMM月FMDD日') as gm10_WAREKI"

        ' The gm10_WAREKI expression just above gives the era year as the year of J0012 minus the
        ' first four digits of gm10.SDATE, plus one. Month and day follow without leading zeros.
        ' For an era starting in year Y and a J0012 date in year Y+2, the text starts "3年". When
        ' J0012 or gm10 is NULL, the year arithmetic has no value.
        strSQL = strSQL & ",gm11.GENGO as gm11_GENGO"
        ' This repeats the gm10_WAREKI computation for J0019, using the era row gm11 joined on
        ' that date.
        strSQL = strSQL & ",to_char(to_number(to_char(tb1.J0019,'YYYY'),'9999') - to_number(substr(gm11.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0019,'FMMM月FMDD日') as gm11_WAREKI"

        ''::::::::::::::::::::::::::::::::::::::::
        ''//// 和暦取得
        ''::::::::::::::::::::::::::::::::::::::::
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, CDate(gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki02"
        ' These are the same four constant era labels as in J05印_Print: gﾈﾝﾄﾞ shifted by -2, -1, 0
        ' and +1 years, with spaces removed.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, CDate(gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(CDate(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, CDate(gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki1"

        ''::::::::::::::::::::::::::::::::::::::::
        ''//// 都道府県、保険者マスタ
        ''::::::::::::::::::::::::::::::::::::::::
        strSQL = strSQL & ", hm1.TNM as hm1_TNM" ''// 県名
        strSQL = strSQL & ", hm1.HNM as hm1_HNM" ''// 保険者名
        strSQL = strSQL & ", tm1.TNM as tm1_TNM" ''// 都道府県名
        ' The three-digit insurer number follows the same oldhcd-over-hcd rule as in J05印_Print.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" ''// 保険者番号（旧番号でなければ新番号を出力）
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F" ''// 一括印刷対象フラグ
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付" ''// チェック日付
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間" ''// チェック時刻
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO" ''// 年度
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO" ''// 年月
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO" ''// 対象月
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"
        ' stuki follows the same rule as in J05印_Print. For example, insurer 999 moves gﾈﾝｹﾞﾂ back
        ' three months, while 500 moves it back two.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, CDate(gﾈﾝｹﾞﾂ)), DateAdd("m", -2, CDate(gﾈﾝｹﾞﾂ)))
        strSQL = strSQL & ",'" & (stuki) & "' as stuki"
        ' JISY07001 is the driving table here, and every master is left-joined to it as in the
        ' first method.
        strSQL = strSQL & " from JISY07001 as tb1"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The status subquery matches the one in J05印_Print, so the same duplicate-collapsing and
        ' DIV 'J' rules hold.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ''::::::::::::::::::::::::::::::::::::::::
        ''//// 元号マスタ
        ''::::::::::::::::::::::::::::::::::::::::
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" ''// 年度
        ' The constant-date era joins use yyyyMMdd strings, as in the first method.
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" ''// 年月
        ' The target-month era row again depends on stuki.
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & (stuki).ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & (stuki).ToString("yyyyMMdd") & "'" ''// 元号マスタ（対象月）

        '' 35-23 決定年月日（レセプトより）
        '' 35-30 申請書の保留年月日
        strSQL = strSQL & " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0012, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0012, 'YYYYMMDD')"
        ' gm11 feeds gm11_GENGO and gm11_WAREKI for J0019, in the same way that gm10 feeds the
        ' J0012 columns.
        strSQL = strSQL & " left join GENGO As gm11 On gm11.SDATE <= to_char(tb1.J0019, 'YYYYMMDD') AND gm11.EDATE >= to_char(tb1.J0019, 'YYYYMMDD')"

        ''::::::::::::::::::::::::::::::::::::::::
        ''/// 検索条件
        ''::::::::::::::::::::::::::::::::::::::::
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " _
                                   & gikbn1.ToString & " = 0) or ( " _
                                   & "(select SEL from 保険者マスタ where  TCD = tb1.TCD" _
                        & "  and  HCD = tb1.HCD)  = 1  and   " _
                        & gikbn1.ToString _
                        & "= 1))" _
                        & "  and  tb1.HCD between 001 and 299" _
                        & "  and  tb1.DIV = 04"
        ' The filter above works like the one in J05印_Print, covering year, prefecture, HCD 1 to
        ' 299 and the gikbn1 switch between one insurer and SEL=1 insurers, except that DIV must
        ' be 04.
        strSQL = strSQL & " order by tb1.hcd"

        ' The closing semicolon ends the statement before it is handed to PrintExec.
        strSQL &= ";"

        ' The try block covers only the PrintExec call. The SQL text is built before it, without
        ' any database access.
        Try
            ' The ID J06001Z印 is passed to PrintExec and is also used as the error-message prefix.
            If PrintExec("J06001Z印", strSQL) Then
                ' Only a True result from PrintExec changes the return value.
                bl = True
            End If

        Catch ex As Exception
            ' The rethrow keeps the original exception as InnerException and adds the report ID in
            ' front of its message.
            Throw New Exception("J06001Z印" & ex.Message, ex)
        End Try

        ' The caller gets True or False, or an exception from the block above.
        Return bl
    End Function
End Class
