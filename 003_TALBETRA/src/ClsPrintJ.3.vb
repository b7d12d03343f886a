' Builds one SELECT that pairs each JISY07001 row with its JISY07002 row for the same year,
' prefecture, insurer and division. It adds insurer, prefecture, status and era lookups, then
' hands the text to PrintExec under the report name J06002印. The query reads the shared values
' gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, which are joined into the SQL text as
' literals, so they must be set before the call. Era (和暦) labels come two ways: cm.GetWareki
' computes fixed labels in VB, while the GENGO table is joined by date range to convert dates
' inside the query. The function returns True only when PrintExec reports success, and it rethrows
' any failure with the report name prefixed.
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports Microsoft.Reporting.WebForms
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns False unless the print step below succeeds. The SQL is built by appending fragments,
    ''' so each fragment after the first must begin with a comma or a space to keep the statement
    ''' valid.
    ''' </summary>
    Public Function J06002印_Print() As Boolean
        ' Stays False whenever PrintExec returns anything other than True.
        Dim blnRet As Boolean = False
        Dim SQL As String = ""

        ' Each column is aliased with its source table as a prefix (tb1_J0011, tb2_J3021), so
        ' names in the result set stay distinct and show which table a value came from.
        SQL = "select "                                   '事業マスタから
        SQL += " tb1.J0011 as tb1_J0011" '対象年度（事業）
        SQL += ",tb1.NENDO as tb1_NENDO" '年度
        SQL += ",tb1.TCD as tb1_TCD" '都道府県コード
        SQL += ",tb1.HCD as tb1_HCD" '保健者コード
        SQL += ",tb1.J0012 as tb1_J0012" '事業実施期間（自）
        SQL += ",tb1.J0015 as tb1_J0015" '事業実施期間（至）
        SQL += ",tb1.J0019 as tb1_J0019" '最終報告書提出日
        SQL += ",tb1.J0022 as tb1_J0022" '要綱の添付
        SQL += ",tb1.J1212 as tb1_J1212" 'データヘルス計画URL
        SQL += ",tb1.J1217 as tb1_J1217" 'データヘルス計画【掲載】保健者
        SQL += ",tb1.J1218 as tb1_J1218" 'データヘルス計画【公表】保健者
        SQL += ",tb1.J2212 as tb1_J2212" '第三期データヘルス計画期間URL
        SQL += ",tb1.J2217 as tb1_J2217" '第三期データヘルス計画期間【構築】保健者
        SQL += ",tb1.J2218 as tb1_J2218" '第三期データヘルス計画期間【公表】保健者
        SQL += ",tb1.J2021 as tb1_J2021" '事業実施計画
        SQL += ",tb1.J2031 as tb1_J2031" '①被保険者証(両面コピーなど)等 (被保険者証などのイメージ)
        SQL += ",tb1.J2201 as tb1_J2201" '内容１
        SQL += ",tb1.J2202 as tb1_J2202" '内容２
        SQL += ",tb1.J2207 as tb1_J2207" '保険者負担額１
        SQL += ",tb1.J2208 as tb1_J2208" '保険者負担額２
        SQL += ",tb1.J2205 as tb1_J2205" '計
        SQL += ",tb1.J2211 as tb1_J2211" '事業実施計画【掲載】保健者
        SQL += ",tb1.J2215 as tb1_J2215" '事業実施計画【公表】保健者
        SQL += ",tb1.J2221 as tb1_J2221" '事業計画書の添付場所
        SQL += ",tb1.J204001 as tb1_J204001" '(保健指導指定事業)利用者の住所は対象圏域内か
        SQL += ",tb1.J204002 as tb1_J204002" '(保健指導指定事業)利用者の対象組合員は重症化予防の必要者(レセプトの請求が無くても可)か
        SQL += ",tb1.J204003 as tb1_J204003" '(保健指導指定事業)データヘルス計画に記載した保健指導対象者の選択基準に合致しているか（医療費・年齢・保健指導状況）
        SQL += ",tb1.J204004 as tb1_J204004" '(基本の保健指導)利用者の対象組合員は重症化予防の必要者(レセプトの請求が無くても可)か
        SQL += ",tb1.J204005 as tb1_J204005" '(基本の保健指導)データヘルス計画に記載した保健指導対象者の選択基準に合致しているか（医療費・年齢・保健指導状況）
        SQL += ",tb1.J204006 as tb1_J204006" '(リスク別保健指導特別促進事業(連合会))利用者の対象組合員は事業主健診受診者か
        SQL += ",tb1.J204007 as tb1_J204007" '(リスク別保健指導特別促進事業(連合会))利用者の住所は対象圏域内か
        SQL += ",tb1.J204008 as tb1_J204008" '(リスク別保健指導特別促進事業(連合会))データヘルス計画に記載した保健指導対象者の選択基準に合致しているか（医療費・年齢・保健指導状況）
        SQL += ",tb1.J204009 as tb1_J204009" '(リスク別保健指導特別促進事業(保険者))いれている場合は、利用者の住所は対象圏域内か
        SQL += ",tb1.J204101 as tb1_J204101" '対象圏域内である
        SQL += ",tb1.J204102 as tb1_J204102" '対象圏域内でない（隣接の市町だが、KDBのシステム上住所不明と判定された）
        SQL += ",tb1.J204103 as tb1_J204103" '住所不明(データヘルス計画に対象者を参加勧奨※送付できないため。)
        SQL += ",tb1.J204104 as tb1_J204104" '対象組合員である
        SQL += ",tb1.J204105 as tb1_J204105" '対象組合員でない(隣接の市町の組合員で、事業主から依頼された組合員)
        SQL += ",tb1.J204106 as tb1_J204106" '※請求なしの重症化予防が必要な方
        SQL += ",tb1.J204107 as tb1_J204107" 'はい
        SQL += ",tb1.J204108 as tb1_J204108" 'はい
        SQL += ",tb1.J204109 as tb1_J204109" 'ない
        SQL += ",tb1.J204201 as tb1_J204201" '(1)主として、範囲内
        SQL += ",tb1.J204202 as tb1_J204202" '(2)主として、総所得金額等が383万円を超える範囲ではないか
        SQL += ",tb1.J204203 as tb1_J204203" '(3)主として、健診や医療のデータが持ち出し不可の範囲
        SQL += ",tb1.J204204 as tb1_J204204" '(4)主として、「高所得者」の範囲に該当しない
        SQL += ",tb1.J204205 as tb1_J204205" '(5)主として、医療機関に受診中である
        SQL += ",tb1.J204206 as tb1_J204206" '(6)主として、喀痰や酸素吸入を要する方の範囲に主としてなっていないか
        SQL += ",tb1.J204207 as tb1_J204207" '(7)主治の医師の許可を得ている方としても、主として範囲(難病や精神)外
        SQL += ",tb1.J204208 as tb1_J204208" '(8)提供をお控えした方にはその理由が主として、示められている
        SQL += ",tb1.J204209 as tb1_J204209" 'どちらかにどうしてもなってしまう場合には代わりに(7)に主として合致する者を選択して（選択された者の医師に負担金を支払う。）
        SQL += ",tb1.J204701 as tb1_J204701"
        SQL += ",tb1.J204702 as tb1_J204702"
        SQL += ",tb1.J204703 as tb1_J204703"
        SQL += ",tb1.J204704 as tb1_J204704"
        SQL += ",tb1.J204705 as tb1_J204705"
        SQL += ",tb1.J204706 as tb1_J204706"
        SQL += ",tb1.J204707 as tb1_J204707"
        SQL += ",tb1.J204708 as tb1_J204708"
        SQL += ",tb1.J204709 as tb1_J204709"
        SQL += ",tb1.J204801 as tb1_J204801"
        SQL += ",tb1.J204802 as tb1_J204802"
        SQL += ",tb1.J204803 as tb1_J204803"
        SQL += ",tb1.J204804 as tb1_J204804"
        SQL += ",tb1.J204805 as tb1_J204805"
        SQL += ",tb1.J204806 as tb1_J204806"
        SQL += ",tb1.J204807 as tb1_J204807"
        SQL += ",tb1.J204808 as tb1_J204808"
        SQL += ",tb1.J204809 as tb1_J204809"
        SQL += ",tb1.J204401 as tb1_J204401" '(1)内容：データを使用した事業及び計画の策定方法
        SQL += ",tb1.J204402 as tb1_J204402" '(1)内容：保健事業の対象者へ事業説明および事業者選定の方法
        SQL += ",tb1.J204403 as tb1_J204403" '(1)内容：保健事業の決定、実施、評価の体制
        SQL += ",tb1.J204404 as tb1_J204404" '(2)内容：目的、目標設定
        SQL += ",tb1.J204405 as tb1_J204405" '(2)内容：目標設定の根拠（数値データに基づいているか）
        SQL += ",tb1.J204406 as tb1_J204406" '(2)内容：目標を達成するための手段（保健指導実施の有無）
        SQL += ",tb1.J204407 as tb1_J204407" '(3)内容：対象者の選定基準
        SQL += ",tb1.J204408 as tb1_J204408" '(3)内容：想定対象数
        SQL += ",tb1.J204409 as tb1_J204409" '(3)内容：対象者にかかる費用（委託の場合は、委託費）
        SQL += ",tb1.J204501 as tb1_J204501" '(1)内容：事業の内容　　　　　　　　　　　
        SQL += ",tb1.J204502 as tb1_J204502" '(2)内容：実施のタイミング
        SQL += ",tb1.J204503 as tb1_J204503" '(3)内容：実施規模
        SQL += ",tb1.J204504 as tb1_J204504" '(4)内容：面接１回あたりの時間・回数
        SQL += ",tb1.J204505 as tb1_J204505" '(5)内容：事業実施に係る費用　　　　　　　　　
        SQL += ",tb1.J204506 as tb1_J204506" '(6)内容：保健指導（行動計画）の成果評価
        SQL += ",tb1.J204507 as tb1_J204507" '(7)内容：効果的な実施方法についての考察          
        SQL += ",tb1.J204508 as tb1_J204508" '(8)内容：より効率的な実施方法の考察（方法も含む）
        SQL += ",tb1.J204509 as tb1_J204509" '(9)内容：次年度で良かった点や改善すべき点の考察
        ' From here the columns come from JISY07002. Its rows exist only where the inner join
        ' below found a match, and rows of tb1 without one are dropped from the report.
        SQL += ",tb2.J3021 as tb2_J3021"
        SQL += ",tb2.J3031 as tb2_J3031"
        SQL += ",tb2.J3201 as tb2_J3201"
        SQL += ",tb2.J3202 as tb2_J3202"
        SQL += ",tb2.J3205 as tb2_J3205"
        SQL += ",tb2.J3211 as tb2_J3211"
        SQL += ",tb2.J3215 as tb2_J3215"
        SQL += ",tb2.J3207 as tb2_J3207"
        SQL += ",tb2.J5213 as tb2_J5213"
        SQL += ",tb2.J3212 as tb2_J3212"
        SQL += ",tb2.J3217 as tb2_J3217"
        SQL += ",tb2.J5212 as tb2_J5212"
        SQL += ",tb2.J5217 as tb2_J5217"
        SQL += ",tb2.J5211 as tb2_J5211"
        SQL += ",tb2.J5215 as tb2_J5215"
        SQL += ",tb2.J5218 as tb2_J5218"
        SQL += ",tb2.J3191 as tb2_J3191"
        SQL += ",tb2.J5191 as tb2_J5191"
        SQL += ",tb2.J3208 as tb2_J3208"
        SQL += ",tb2.J3218 as tb2_J3218"
        SQL += ",tb2.J5219 as tb2_J5219"
        SQL += ",tb2.J5220 as tb2_J5220"
        SQL += ",tb2.J4212 as tb2_J4212"
        SQL += ",tb2.J4217 as tb2_J4217"
        SQL += ",tb2.J4218 as tb2_J4218"
        SQL += ",tb2.J2191 as tb2_J2191"
        SQL += ",tb2.J3221 as tb2_J3221"
        SQL += ",tb2.J304001 as tb2_J304001" '(保健指導指定事業)利用者の住所は対象圏域内か
        SQL += ",tb2.J304002 as tb2_J304002" '(保健指導指定事業)利用者の対象組合員は重症化予防の必要者(レセプトの請求が無くても可)か
        SQL += ",tb2.J304003 as tb2_J304003" '(保健指導指定事業)データヘルス計画に記載した保健指導対象者の選択基準に合致しているか（医療費・年齢・保健指導状況）
        SQL += ",tb2.J304004 as tb2_J304004" '(基本の保健指導)利用者の対象組合員は重症化予防の必要者(レセプトの請求が無くても可)か
        SQL += ",tb2.J304005 as tb2_J304005" '(基本の保健指導)データヘルス計画に記載した保健指導対象者の選択基準に合致しているか（医療費・年齢・保健指導状況）
        SQL += ",tb2.J304006 as tb2_J304006" '(リスク別保健指導特別促進事業(連合会))利用者の対象組合員は事業主健診受診者か
        SQL += ",tb2.J304007 as tb2_J304007" '(リスク別保健指導特別促進事業(連合会))利用者の住所は対象圏域内か
        SQL += ",tb2.J304008 as tb2_J304008" '(リスク別保健指導特別促進事業(連合会))データヘルス計画に記載した保健指導対象者の選択基準に合致しているか（医療費・年齢・保健指導状況）
        SQL += ",tb2.J304009 as tb2_J304009" '(リスク別保健指導特別促進事業(保険者))いれている場合は、利用者の住所は対象圏域内か
        SQL += ",tb2.J304101 as tb2_J304101" '対象圏域内である
        SQL += ",tb2.J304102 as tb2_J304102" '対象圏域内でない（隣接の市町だが、KDBのシステム上住所不明と判定された）
        SQL += ",tb2.J304103 as tb2_J304103" '住所不明(データヘルス計画に対象者を参加勧奨※送付できないため。)
        SQL += ",tb2.J304104 as tb2_J304104" '対象組合員である
        SQL += ",tb2.J304105 as tb2_J304105" '対象組合員でない(隣接の市町の組合員で、事業主から依頼された組合員)
        SQL += ",tb2.J304106 as tb2_J304106" '※請求なしの重症化予防が必要な方
        SQL += ",tb2.J304107 as tb2_J304107" 'はい
        SQL += ",tb2.J304108 as tb2_J304108" 'はい
        SQL += ",tb2.J304109 as tb2_J304109" 'ない
        SQL += ",tb2.J304201 as tb2_J304201" '(1)主として、範囲内
        SQL += ",tb2.J304202 as tb2_J304202" '(2)主として、総所得金額等が383万円を超える範囲ではないか
        SQL += ",tb2.J304203 as tb2_J304203" '(3)主として、健診や医療のデータが持ち出し不可の範囲
        SQL += ",tb2.J304204 as tb2_J304204" '(4)主として、「高所得者」の範囲に該当しない
        SQL += ",tb2.J304205 as tb2_J304205" '(5)主として、医療機関に受診中である
        SQL += ",tb2.J304206 as tb2_J304206" '(6)主として、喀痰や酸素吸入を要する方の範囲に主としてなっていないか
        SQL += ",tb2.J304207 as tb2_J304207" '(7)主治の医師の許可を得ている方としても、主として範囲(難病や精神)外
        SQL += ",tb2.J304208 as tb2_J304208" '(8)提供をお控えした方にはその理由が主として、示められている
        SQL += ",tb2.J304209 as tb2_J304209" 'どちらかにどうしてもなってしまう場合には代わりに(7)に主として合致する者を選択して（選択された者の医師に負担金を支払う。）
        SQL += ",tb2.J304401 as tb2_J304401" '(1)内容：データを使用した事業及び計画の策定方法
        SQL += ",tb2.J304402 as tb2_J304402" '(1)内容：保健事業の対象者へ事業説明および事業者選定の方法
        SQL += ",tb2.J304403 as tb2_J304403" '(1)内容：保健事業の決定、実施、評価の体制
        SQL += ",tb2.J304404 as tb2_J304404" '(2)内容：目的、目標設定
        SQL += ",tb2.J304405 as tb2_J304405" '(2)内容：目標設定の根拠（数値データに基づいているか）
        SQL += ",tb2.J304406 as tb2_J304406" '(2)内容：目標を達成するための手段（保健指導実施の有無）
        SQL += ",tb2.J304407 as tb2_J304407" '(3)内容：対象者の選定基準
        SQL += ",tb2.J304408 as tb2_J304408" '(3)内容：想定対象数
        SQL += ",tb2.J304409 as tb2_J304409" '(3)内容：対象者にかかる費用（委託の場合は、委託費）
        SQL += ",tb2.J304501 as tb2_J304501" '(1)内容：事業の内容　　　　　　　　　　　
        SQL += ",tb2.J304502 as tb2_J304502" '(2)内容：実施のタイミング
        SQL += ",tb2.J304503 as tb2_J304503" '(3)内容：実施規模
        SQL += ",tb2.J304504 as tb2_J304504" '(4)内容：面接１回あたりの時間・回数
        SQL += ",tb2.J304505 as tb2_J304505" '(5)内容：事業実施に係る費用　　　　　　　　　
        SQL += ",tb2.J304506 as tb2_J304506" '(6)内容：保健指導（行動計画）の成果評価
        SQL += ",tb2.J304507 as tb2_J304507" '(7)内容：効果的な実施方法についての考察          
        SQL += ",tb2.J304508 as tb2_J304508" '(8)内容：より効率的な実施方法の考察（方法も含む）
        SQL += ",tb2.J304509 as tb2_J304509" '(9)内容：次年度で良かった点や改善すべき点の考察
        SQL += ",tb2.J304701 as tb2_J304701"
        SQL += ",tb2.J304702 as tb2_J304702"
        SQL += ",tb2.J304703 as tb2_J304703"
        SQL += ",tb2.J304704 as tb2_J304704"
        SQL += ",tb2.J304705 as tb2_J304705"
        SQL += ",tb2.J304706 as tb2_J304706"
        SQL += ",tb2.J304707 as tb2_J304707"
        SQL += ",tb2.J304708 as tb2_J304708"
        SQL += ",tb2.J304709 as tb2_J304709"
        SQL += ",tb2.J304801 as tb2_J304801"
        SQL += ",tb2.J304802 as tb2_J304802"
        SQL += ",tb2.J304803 as tb2_J304803"
        SQL += ",tb2.J304804 as tb2_J304804"
        SQL += ",tb2.J304805 as tb2_J304805"
        SQL += ",tb2.J304806 as tb2_J304806"
        SQL += ",tb2.J304807 as tb2_J304807"
        SQL += ",tb2.J304808 as tb2_J304808"
        SQL += ",tb2.J304809 as tb2_J304809"
        SQL += ",gm10.GENGO as gm10_GENGO"
        ' Converts J0012 to an era date inside the query: the year of J0012, minus the start year
        ' of the gm10 era, plus 1. For example, if the era began in year Y and J0012 falls in Y+2,
        ' the result is 3年 followed by the month and day without leading zeros, such as 4月1日. It
        ' is null when no gm10 row matched.
        SQL += ",to_char(to_number(to_char(tb1.J0012,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0012,'FMMM月FMDD日') as gm10_WAREKI"
        SQL += ",gm11.GENGO as gm11_GENGO"
        ' Same era conversion as the line above, applied to J0019 through the gm11 join.
        SQL += ",to_char(to_number(to_char(tb1.J0019,'YYYY'),'9999') - to_number(substr(gm11.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0019,'FMMM月FMDD日') as gm11_WAREKI"

        ' These four labels are computed once in VB for gﾈﾝﾄﾞ shifted by -2, -1, 0 and +1 years,
        ' with spaces removed. They are embedded as quoted literals, so every row carries the same
        ' values.
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        SQL += ", hm1.TNM as hm1_TNM"
        SQL += ", hm1.HNM as hm1_HNM"

        SQL += ", tm1.TNM as tm1_TNM"

        ' Prefers the old insurer code when it is positive and pads to three digits, e.g. oldhcd 0
        ' and hcd 5 gives 005. A null oldhcd fails the > 0 test and also falls back to hcd.
        SQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        SQL += ", jm1.印刷F as jm1_印刷F"
        SQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are not tied to tb1, so each supplies the era row containing a fixed
        ' date (year, month, aggregation month). This is the same on every row, or null if no
        ' range covers that date.
        SQL += ", gm1.GENGO as gm1_GENGO"
        SQL += ", gm1.SDATE as gm1_SDATE"
        SQL += ", gm2.GENGO as gm2_GENGO"
        SQL += ", gm2.SDATE as gm2_SDATE"
        SQL += ", gm3.GENGO as gm3_GENGO"
        SQL += ", gm3.SDATE as gm3_SDATE"

        ' VB gives And higher precedence than Or, so the test reads (1..299) Or 0 Or 999 (000 is
        ' just 0). Insurer numbers in that set look back 3 months from gﾈﾝｹﾞﾂ, and all others look
        ' back 2. For example, 150 gives three months earlier and 300 gives two. IIf evaluates
        ' both DateAdd calls, which is harmless here.
        Dim 集計３ヶ月前 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 000 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is turned into text by VB's default Date-to-String conversion, so the stuki
        ' text follows the current culture's format. It does not use the yyyyMMdd form used in the
        ' joins below.
        SQL += ",'" & 集計３ヶ月前 & "' as stuki" '対象年月

        SQL += " from JISY07001 as tb1"
        ' The join matches on all four key columns, so each tb1 row can join only tb2 rows for the
        ' same year, prefecture, insurer and division.
        SQL += " inner join JISY07002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        SQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping by every selected column collapses identical 状況F rows. Distinct combinations of
        ' 印刷F, date and time still each produce a separate output row per tb1 row. The DIV='J'
        ' test restricts jm1 only, not tb1.
        SQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' GENGO dates are compared as text, which matches date order only because both sides are
        ' eight-digit yyyyMMdd strings. Changing either format would break the range match.
        SQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL += " left join GENGO as gm3 on gm3.SDATE <= '" & 集計３ヶ月前.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & 集計３ヶ月前.ToString("yyyyMMdd") & "'"
        ' The era for J0012 is found per row by formatting the date as YYYYMMDD and testing it
        ' against the SDATE..EDATE range. gm10 feeds the wareki column above.
        SQL += " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0012, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0012, 'YYYYMMDD')"
        SQL += " left join GENGO As gm11 On gm11.SDATE <= to_char(tb1.J0019, 'YYYYMMDD') AND gm11.EDATE >= to_char(tb1.J0019, 'YYYYMMDD')"

        ' NENDO is compared with gﾈﾝﾄﾞ's default string form, so the stored value must match that
        ' text exactly.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " '年度
        SQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " '都道府県コード
        ' gikbn1 picks the mode. With 0, only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is printed. With 1, every
        ' insurer in the prefecture whose 保険者マスタ SEL is 1 is printed. Any other value of gikbn1
        ' matches no rows.
        SQL += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        ' Regardless of mode, only insurer codes 1 to 299 pass, so a selected insurer outside that
        ' range never appears.
        SQL += " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299 "
        ' 01 is a numeric literal equal to 1, so DIV is compared as a number.
        SQL += " and  tb1.DIV = 01"
        ' Rows are ordered by insurer code, which sets the order of insurers in the printed
        ' output.
        SQL += " order by tb1.hcd"

        SQL += ";"

        ' PrintExec receives the report name and the finished SQL. Only a True result marks the
        ' print as successful.
        Try
            'Printする。
            If PrintExec("J06002印", SQL) = True Then
                blnRet = True
            End If
        Catch ex As Exception
            ' The report name is prepended to the message, and the original exception is kept as
            ' the inner exception so its stack trace survives.
            Throw New Exception("J06002印" & ex.Message, ex)

        End Try
        ' Returns True only when PrintExec returned True. A False from PrintExec comes back as
        ' False, while an exception propagates instead of returning.
        Return blnRet
    End Function


End Class
