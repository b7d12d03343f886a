' Builds the select statements for three print reports and hands each one, with its report ID, to
' PrintExec, returning True only when PrintExec does. Each function reads one month of rows for
' one prefecture. It joins insurer and prefecture master names, a print-status row and era (GENGO)
' rows for the dates involved. It then narrows the insurers either to the single number in
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or to every master row flagged SEL = 1, depending on gikbn1. All filter values come
' from the fields gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, which are spliced into
' the SQL text as literals and must be set before any function here is called. Option Strict Off
' is what lets the Object returned by IIf be assigned to a DateTime without a cast.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports ZALVANEX.ClsCreate
Imports iTextSharp

Partial Public Class ClsPrint
    Inherits System.Web.UI.Page
#Region "帳票インスタンス"

    ''' <summary>
    ''' Reads the GETUF0 month row together with its GETUF04 and GETUF05 companions for the chosen
    ''' prefecture and prints them under the ID GFS印61. The whole query text is assembled before the
    ''' Try block, so only failures raised inside PrintExec are wrapped with the report ID; anything
    ''' thrown while building the string propagates unchanged.
    ''' </summary>
    Public Function GFS印61_Print() As Boolean
        ' Assigning to the function name sets the value returned on every path that does not reach
        ' the success branch, including a False result from PrintExec.
        GFS印61_Print = False
        Dim StrSQL As String = ""
        StrSQL = "select "
        ' Every column is aliased with its table alias as a prefix, so same-named columns from
        ' different tables stay apart in the result; for example TNM from hm1 and from tm1 arrives
        ' as hm1_TNM and tm1_TNM.
        StrSQL &= " tb1.TUKI as tb1_TUKI"                                  '  ---0
        StrSQL &= ",tb1.NENDO as tb1_NENDO"                                '  ---1年度
        StrSQL &= ",tb1.TCD as tb1_TCD"                                    '  --- TCD1都道府県
        StrSQL &= ",tb1.HCD as tb1_HCD"                                    '  --- HCD2保険者
        StrSQL &= ",tb1.G0F002 as tb1_G0F002"                              '  ---4総合計件数４
        StrSQL &= ",tb1.G0F001 as tb1_G0F001"                              '  ---5総合計額５
        StrSQL &= ",tb1.G0F109 as tb1_G0F109"                              '  ---9前月以前処理分件数４
        StrSQL &= ",tb1.G0F007 as tb1_G0F007"                              '  ---10前月以前処理分額５
        StrSQL &= ",tb1.G0F013 as tb1_G0F013"                              '  ---12内入院医療費件数６
        StrSQL &= ",tb1.G0F019 as tb1_G0F019"                              '  ---13内入院医療費額７
        StrSQL &= ",tb1.G0F114 as tb1_G0F114"                              '  ---14内入院食事療養費件数８
        StrSQL &= ",tb1.G0F025 as tb1_G0F025"                              '  ---15内入院食事療養費額９
        StrSQL &= ",tb1.G0F003 as tb1_G0F003"                              '  ---16内入院外医療費件数10
        StrSQL &= ",tb1.G0F004 as tb1_G0F004"                              '  ---17内入院外医療費額11
        StrSQL &= ",tb1.G0F006 as tb1_G0F006"                              '  ---18内薬剤支給件数14
        StrSQL &= ",tb1.G0F110 as tb1_G0F110"                              '  ---19内歯科医療費件数12
        StrSQL &= ",tb1.G0F111 as tb1_G0F111"                              '  ---20内歯科医療費額13
        StrSQL &= ",tb1.G0F113 as tb1_G0F113"                              '  ---21内柔整医療費件数14
        StrSQL &= ",tb1.G0F008 as tb1_G0F008"                              '  ---22内柔整医療費額15
        StrSQL &= ",tb1.G0F009 as tb1_G0F009"                              '  ---23内療養費支給件数16
        StrSQL &= ",tb1.G0F010 as tb1_G0F010"                              '  ---24内療養費支給額17
        StrSQL &= ",tb1.G0F012 as tb1_G0F012"                              '  ---25食事件数18
        StrSQL &= ",tb1.G0F014 as tb1_G0F014"                              '  ---施術件数20
        StrSQL &= ",tb1.G0F015 as tb1_G0F015"                              '  ---施術額21
        StrSQL &= ",tb1.G0F016 as tb1_G0F016"                              '  ---施術日数22
        StrSQL &= ",tb1.G0F018 as tb1_G0F018"                              '  ---施術部位数24部位数
        StrSQL &= ",tb1.G0F020 as tb1_G0F020"                              '  ---外未費用額25外
        StrSQL &= ",tb1.G0F021 as tb1_G0F021"                              '  ---外支給件数26外
        StrSQL &= ",tb1.G0F022 as tb1_G0F022"                              '  ---外支給額27外
        StrSQL &= ",tb1.G0F024 as tb1_G0F024"                              '  ---総合計点数32件数
        StrSQL &= ",tb1.G0F115 as tb1_G0F115"                              '  ---外支給ﾚｾﾌﾟﾄ件数11
        StrSQL &= ",tb1.G0F116 as tb1_G0F116"                              '  ---外支給ﾚｾﾌﾟﾄ日数7
        StrSQL &= ",tb1.G0F117 as tb1_G0F117"                              '  ---外支給ﾚｾﾌﾟﾄ点数5
        StrSQL &= ",tb1.G0F119 as tb1_G0F119"                              '  ---外支給ﾚｾﾌﾟﾄ額6
        StrSQL &= ",tb1.G0F026 as tb1_G0F026"                              '  ---一般件数24
        StrSQL &= ",tb1.G0F027 as tb1_G0F027"                              '  ---一般点数25
        StrSQL &= ",tb1.G0F028 as tb1_G0F028"                              '  ---一般額41
        StrSQL &= ",tb1.G0F030 as tb1_G0F030"                              '  ---受診実日数件数3
        StrSQL &= ",tb1.G0F211 as tb1_G0F211"                              '  ---受診実日数日数4
        StrSQL &= ",tb1.G0F212 as tb1_G0F212"                              '  ---医科入院件数5
        StrSQL &= ",tb1.G0F213 as tb1_G0F213"                              '  ---医科入院日数6
        StrSQL &= ",tb1.G0F214 as tb1_G0F214"                              '  ---医科入外件数7
        StrSQL &= ",tb1.G0F216 as tb1_G0F216"                              '  ---医科入外日数8
        StrSQL &= ",tb1.G0F064 as tb1_G0F064"                              '  ---医科入院食事日数10
        StrSQL &= ",tb1.G0F031 as tb1_G0F031"                              '  ---歯科件数4
        StrSQL &= ",tb1.G0F032 as tb1_G0F032"                              '  ---歯科日数7
        StrSQL &= ",tb1.G0F033 as tb1_G0F033"                              '  ---薬局件数5
        StrSQL &= ",tb1.G0F034 as tb1_G0F034"                              '  ---薬局日数10
        StrSQL &= ",tb1.G0F035 as tb1_G0F035"                              '  ---訪看件数8
        StrSQL &= ",tb1.G0F036 as tb1_G0F036"                              '  ---訪看日数15
        StrSQL &= ",tb1.G0F043 as tb1_G0F043"                              '  ---訪リハ件数9
        StrSQL &= ",tb1.G0F044 as tb1_G0F044"                              '  ---訪リハ日数20
        StrSQL &= ",tb1.G0F045 as tb1_G0F045"                              '  ---居宅件数10
        StrSQL &= ",tb1.G0F046 as tb1_G0F046"                              '  ---居宅日数25
        StrSQL &= ",tb1.G0F047 as tb1_G0F047"                              '  ---療養病床件数11
        StrSQL &= ",tb1.G0F048 as tb1_G0F048"                              '  ---療養病床日数12
        StrSQL &= ",tb1.G0F176 as tb1_G0F176"                              '  ---補正件数1
        StrSQL &= ",tb1.G0F177 as tb1_G0F177"                              '  ---補正日数2
        StrSQL &= ",tb1.G0F178 as tb1_G0F178"                              '  ---補正点数3
        StrSQL &= ",tb1.G0F179 as tb1_G0F179"                              '  ---再審件数4
        StrSQL &= ",tb1.G0F182 as tb1_G0F182"                              '  ---再審点数9
        StrSQL &= ",tb1.MSG101 as tb1_MSG101"                             ' MSG項目
        StrSQL &= ",tb1.MSG102 as tb1_MSG102"
        StrSQL &= ",tb1.MSG103 as tb1_MSG103"
        ' From here the amounts come from tb2 (GETUF04). Because tb2 is inner-joined, a tb1 row
        ' with no GETUF04 row for the same TCD, HCD and TUKI produces no output at all.
        StrSQL &= ",tb2.G0F326 as tb2_G0F326"                              '  ---総合計合計
        StrSQL &= ",tb2.G0F325 as tb2_G0F325"                              '  ---総合計負担金
        StrSQL &= ",tb2.G0F337 as tb2_G0F337"                              '  ---居宅給付計
        StrSQL &= ",tb2.G0F354 as tb2_G0F354"                              '  ---支給額合計
        StrSQL &= ",tb2.G0F366 as tb2_G0F366"                              '  ---外未費用額
        StrSQL &= ",tb2.G0F372 as tb2_G0F372"                              '  ---返納額
        StrSQL &= ",tb2.G0F327 as tb2_G0F327"                              '  ---一般医療給付
        StrSQL &= ",tb2.G0F328 as tb2_G0F328"                              '  ---一般医療負担金
        StrSQL &= ",tb2.G0F330 as tb2_G0F330"                              '  ---一般医療調整額
        StrSQL &= ",tb2.G0F338 as tb2_G0F338"                              '  ---療養病床給付
        StrSQL &= ",tb2.G0F339 as tb2_G0F339"                              '  ---療養病床負担金
        StrSQL &= ",tb2.G0F341 as tb2_G0F341"                              '  ---療養病床調整額
        StrSQL &= ",tb2.G0F355 as tb2_G0F355"                              '  ---支給額A
        StrSQL &= ",tb2.G0F356 as tb2_G0F356"                              '  ---支給額B
        StrSQL &= ",tb2.G0F357 as tb2_G0F357"                              '  ---A合計
        StrSQL &= ",tb2.G0F359 as tb2_G0F359"                              '  ---B合計
        StrSQL &= ",tb2.G0F367 as tb2_G0F367"                              '  ---外支給額
        StrSQL &= ",tb2.G0F368 as tb2_G0F368"                              '  ---外還付額
        StrSQL &= ",tb2.G0F369 as tb2_G0F369"                              '  ---国庫負担相殺額
        StrSQL &= ",tb2.G0F371 as tb2_G0F371"                              '  ---外返納額
        StrSQL &= ",tb2.G0F373 as tb2_G0F373"                              '  ---返納額
        StrSQL &= ",tb2.G0F374 as tb2_G0F374"                              '  ---一般診療報酬特例減額調整額
        StrSQL &= ",tb2.G0F375 as tb2_G0F375"                              '  ---一般診療報酬特例減額調整額
        StrSQL &= ",tb2.G0F377 as tb2_G0F377"                              '  ---合計
        StrSQL &= ",tb2.G0F331 as tb2_G0F331"                              '  ---補正後金額
        StrSQL &= ",tb2.G0F332 as tb2_G0F332"                              '  ---補正後一部負担金相当額
        StrSQL &= ",tb2.G0F333 as tb2_G0F333"                              '  ---差引額
        StrSQL &= ",tb2.G0F334 as tb2_G0F334"                              '  ---再審後金額
        StrSQL &= ",tb2.G0F336 as tb2_G0F336"                              '  ---再審後一部負担金相当額
        StrSQL &= ",tb2.G0F450 as tb2_G0F450"                              '  ---診療年月１件数
        StrSQL &= ",tb2.G0F452 as tb2_G0F452"                              '  ---診療年月１金額（医）
        StrSQL &= ",tb2.G0F451 as tb2_G0F451"                              '  ---診療年月１金額（歯）
        StrSQL &= ",tb2.G0F453 as tb2_G0F453"                              '  ---診療年月１金額（薬）
        StrSQL &= ",tb2.G0F455 as tb2_G0F455"                              '  ---　　  〃  　　　　　 （訪）
        StrSQL &= ",tb2.G0F454 as tb2_G0F454"                              '  ---　　  〃  　　　　　 （柔）
        StrSQL &= ",tb2.G0F462 as tb2_G0F462"                              '  ---診療年月１再審件数
        StrSQL &= ",tb2.G0F463 as tb2_G0F463"                              '  ---診療年月１再審金額（医）
        StrSQL &= ",tb2.G0F465 as tb2_G0F465"                              '  ---　　  〃  　　　　　 （歯）
        StrSQL &= ",tb2.G0F464 as tb2_G0F464"                              '  ---　　  〃  　　　　　 （薬）
        StrSQL &= ",tb2.G0F466 as tb2_G0F466"                              '  ---　　  〃  　　　　　 （訪）
        StrSQL &= ",tb2.G0F467 as tb2_G0F467"                              '  ---　　  〃  　　　　　 （柔）
        StrSQL &= ",tb2.G0F566 as tb2_G0F566"                              '  ---診療年月１決定件数
        StrSQL &= ",tb2.G0F567 as tb2_G0F567"                              '  ---診療年月１決定金額（医）
        StrSQL &= ",tb2.G0F568 as tb2_G0F568"                              '  ---　　  〃  　　　　　 （歯）
        StrSQL &= ",tb2.G0F569 as tb2_G0F569"                              '  ---　　  〃  　　　　　 （薬）
        StrSQL &= ",tb2.G0F360 as tb2_G0F360"                              '  ---　　  〃  　　　　　 （訪）
        StrSQL &= ",tb2.G0F361 as tb2_G0F361"                              '  ---　　  〃  　　　　　 （柔）
        StrSQL &= ",tb2.G0F362 as tb2_G0F362"                              '  ---　　  〃  　　　　　 （補正）
        StrSQL &= ",tb2.G0F363 as tb2_G0F363"                              '  ---　　  〃  　　　　　 （再審）
        StrSQL &= ",tb2.G0F365 as tb2_G0F365"                              '  ---　　  〃  　　　　　 （決定）
        ' The tb3 (GETUF05) columns follow the same rule: tb3 is also inner-joined, so a missing
        ' GETUF05 row drops the whole report row.
        StrSQL &= ",tb3.G0F540 as tb3_G0F540"                              '  ---診療年月２件数
        StrSQL &= ",tb3.G0F541 as tb3_G0F541"                              '  ---診療年月２金額（医）
        StrSQL &= ",tb3.G0F542 as tb3_G0F542"                              '  ---　　  〃  　　　　　 （歯）
        StrSQL &= ",tb3.G0F543 as tb3_G0F543"                              '  ---　　  〃  　　　　　 （薬）
        StrSQL &= ",tb3.G0F544 as tb3_G0F544"                              '  ---　　  〃  　　　　　 （訪）
        StrSQL &= ",tb3.G0F545 as tb3_G0F545"                              '  ---　　  〃  　　　　　 （柔）
        StrSQL &= ",tb3.G0F546 as tb3_G0F546"                              '  ---診療年月２補正件数
        StrSQL &= ",tb3.G0F547 as tb3_G0F547"                              '  ---診療年月２補正金額（医）
        StrSQL &= ",tb3.G0F548 as tb3_G0F548"                              '  ---　　  〃  　　　　　 （歯）
        StrSQL &= ",tb3.G0F549 as tb3_G0F549"                              '  ---　　  〃  　　　　　 （薬）
        StrSQL &= ",tb3.G0F550 as tb3_G0F550"                              '  ---　　  〃  　　　　　 （訪）
        StrSQL &= ",tb3.G0F551 as tb3_G0F551"                              '  ---　　  〃  　　　　　 （柔）
        StrSQL &= ",tb3.G0F552 as tb3_G0F552"                              '  ---診療年月２再審件数
        StrSQL &= ",tb3.G0F553 as tb3_G0F553"                              '  ---診療年月２再審金額（医）
        StrSQL &= ",tb3.G0F554 as tb3_G0F554"                              '  ---　　  〃  　　　　　 （歯）
        StrSQL &= ",tb3.G0F555 as tb3_G0F555"                              '  ---　　  〃  　　　　　 （薬）
        StrSQL &= ",tb3.G0F556 as tb3_G0F556"                              '  ---　　  〃  　　　　　 （訪）
        StrSQL &= ",tb3.G0F557 as tb3_G0F557"                              '  ---　　  〃  　　　　　 （柔）
        StrSQL &= ",tb3.G0F558 as tb3_G0F558"                              '  ---診療年月２決定件数
        StrSQL &= ",tb3.G0F559 as tb3_G0F559"                              '  ---診療年月２決定金額（医）
        StrSQL &= ",tb3.G0F560 as tb3_G0F560"                              '  ---　　  〃  　　　　　 （歯）
        StrSQL &= ",tb3.G0F561 as tb3_G0F561"                              '  ---　　  〃  　　　　　 （薬）
        StrSQL &= ",tb3.G0F562 as tb3_G0F562"                              '  ---　　  〃  　　　　　 （訪）
        StrSQL &= ",tb3.G0F563 as tb3_G0F563"                              '  ---　　  〃  　　　　　 （柔）
        StrSQL &= ",tb3.G0F564 as tb3_G0F564"                              '  ---診療年月２金額（補正）
        StrSQL &= ",tb3.G0F565 as tb3_G0F565"                              '  ---　　  〃  　　　　　 （再審）
        StrSQL &= ",tb3.G0F570 as tb3_G0F570"                              '  ---　　  〃  　　　　　 （決定）
        StrSQL &= ",tb3.G0F571 as tb3_G0F571"                              '  ---　　  〃  　　　　　 （決定）


        ' Master names come through left joins, so a missing master entry gives null names instead
        ' of removing the row.
        StrSQL &= ", hm1.TNM as hm1_TNM"                                   ' 都道府県マスタ名称
        StrSQL &= ", hm1.HNM as hm1_HNM"                                   ' 保険者名
        StrSQL &= ", tm1.TNM as tm1_TNM"                                   ' 都道府県名
        ' Shows the old insurer code when one is recorded (oldhcd above zero) and the current code
        ' otherwise, as three zero-padded digits; FM stops to_char from adding a leading blank.
        ' For example hcd 7 with oldhcd 0 gives '007', while oldhcd 12 gives '012' whatever hcd
        ' is. A null oldhcd fails the > 0 test and also falls back to hcd.
        StrSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"                                   ' 保険者コード
        StrSQL &= ", jm1.印刷F as jm1_印刷F"
        StrSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"                        ' 履歴チェック日付
        ' The check time is turned into an HH24:MI:SS string in SQL, while the check date on the
        ' line above is returned in the column's own type.
        StrSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"      ' 履歴チェック時間
        ' gm1 and gm2 are the era rows found for gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ respectively; their GENGO and
        ' SDATE columns are returned side by side.
        StrSQL &= ", gm1.GENGO as gm1_GENGO"
        StrSQL &= ", gm1.SDATE as gm1_SDATE"
        StrSQL &= ", gm2.GENGO as gm2_GENGO"
        StrSQL &= ", gm2.SDATE as gm2_SDATE"

        '内容
        StrSQL &= " from GETUF0 as tb1"
        ' Both detail tables must share TCD, HCD and TUKI with tb1; NENDO is not part of the join,
        ' so matching rests on those three keys alone.
        StrSQL &= " inner join GETUF04 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        StrSQL &= " inner join GETUF05 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"      '--- 保険者マスタ
        ' hm1 is matched on TCD and HCD; if the master held several rows for one pair, the report
        ' row would repeat once for each.
        StrSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"      '--- 都道府県マスタ
        StrSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"     '--- 状況ﾌｧｲﾙ

        ' The subquery's GROUP BY over all seven columns collapses identical status rows to one,
        ' so exact duplicates in 状況県F do not multiply report rows; rows that differ in any of
        ' those columns still do. The join fixes HCD to 000 and DIV to 'G', so every insurer row
        ' of the prefecture shows the prefecture-level status for the month.
        StrSQL &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' The era is chosen by range, SDATE <= date <= EDATE, compared as text. This works because
        ' yyyyMMdd writes year, month and day at fixed width with the most significant part first,
        ' so text order equals date order. If no range covers the date, the gm1 columns are null;
        ' overlapping ranges would duplicate rows.
        StrSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        StrSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' Restricts the result to one month and, on the next line, one prefecture.
        StrSQL &= "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'"
        StrSQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Keeps only the prefecture-level row (HCD 000, which is numeric zero) and codes from 889
        ' upward, so codes 1 to 888 never appear in this report.
        StrSQL &= "  and  (tb1.HCD = 000 or tb1.HCD>888)"

        ' gikbn1 is written in as a literal, so the database sees a constant test such as 0 = 0
        ' and picks a branch. With gikbn1 = 0 only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ survives;
        ' with gikbn1 = 1 every row whose master SEL is 1 survives. Any other gikbn1 makes both
        ' branches false and returns no rows. gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 500 also gives
        ' nothing, since 500 fails the HCD filter above.
        StrSQL &= "  and  (( " & gikbn1.ToString() & " = 0 " & " and "
        StrSQL &= " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        StrSQL &= ")  or  ( " & gikbn1.ToString() & "= 1 " & " and "
        ' The scalar subquery yields null when no master row exists, which fails = 1 and drops the
        ' row; more than one master row for the same TCD and HCD would make the subquery raise an
        ' error.
        StrSQL &= "  (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"

        ' Sorting by TCD then HCD puts the prefecture row (HCD 0) first, followed by codes 889 and
        ' above in ascending order.
        StrSQL &= " order by tb1.tcd, tb1.hcd"
        StrSQL &= ";"
        Try
            ' PrintExec receives the report ID and the complete statement, trailing semicolon
            ' included; a False return leaves the function result False.
            If PrintExec("GFS印61", StrSQL) = True Then
                GFS印61_Print = True
            End If
        Catch ex As Exception
            ' The report ID is prefixed to the message with no separator, and the original
            ' exception is kept as InnerException.
            Throw New Exception("GFS印61" & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads HENKT01 rows for the chosen month and prefecture, limited to insurer codes 300 to 887,
    ''' and prints them under the ID HT01印8, with the same True/False result and error wrapping as
    ''' GFS印61_Print.
    ''' </summary>
    Public Function HT01印8_Print() As Boolean                    '201902
        HT01印8_Print = False
        Dim StrSQL As String = ""
        StrSQL = "select "
        ' All data columns come from tb1 alone. The other tables are left-joined lookups with no
        ' inner joins, so every HENKT01 row that passes the filter appears at least once.
        StrSQL &= " tb1.H0014 as tb1_H0014"                    '　　帳票番号 
        StrSQL &= ",tb1.H0004 as tb1_H0004"                    '　　総括票ID
        StrSQL &= ",tb1.H0294 as tb1_H0294"                    '　　国保資格記号 （変更前） 
        StrSQL &= ",tb1.NENDO as tb1_NENDO"
        StrSQL &= ",tb1.TUKI as tb1_TUKI"
        StrSQL &= ",tb1.TCD as tb1_TCD"
        StrSQL &= ",tb1.HCD as tb1_HCD"
        StrSQL &= ",tb1.H0101 as tb1_H0101"                    '　　診療年月(西暦） 
        StrSQL &= ",tb1.H0102 as tb1_H0102"                    '　　年度
        StrSQL &= ",tb1.H0103 as tb1_H0103"                    '　　診療月
        StrSQL &= ",tb1.H0061 as tb1_H0061"                    '　　医科件数
        StrSQL &= ",tb1.H0062 as tb1_H0062"                    '　　医科支給額
        StrSQL &= ",tb1.H0063 as tb1_H0063"                    '　　医科給付額
        StrSQL &= ",tb1.H0064 as tb1_H0064"                    '　　医科返納額
        StrSQL &= ",tb1.H0065 as tb1_H0065"                    '　　医科再審査返納額
        StrSQL &= ",tb1.H0071 as tb1_H0071"                    '　　歯科件数
        StrSQL &= ",tb1.H0072 as tb1_H0072"                    '　　歯科支給額
        StrSQL &= ",tb1.H0073 as tb1_H0073"                    '　　歯科給付額
        StrSQL &= ",tb1.H0074 as tb1_H0074"                    '　　歯科返納額
        StrSQL &= ",tb1.H0075 as tb1_H0075"                    '　　歯科再審査返納額
        StrSQL &= ",tb1.H0081 as tb1_H0081"                    '　　薬剤件数
        StrSQL &= ",tb1.H0082 as tb1_H0082"                    '　　薬剤支給額
        StrSQL &= ",tb1.H0083 as tb1_H0083"                    '　　薬剤給付額
        StrSQL &= ",tb1.H0084 as tb1_H0084"                    '　　薬剤返納額
        StrSQL &= ",tb1.H0085 as tb1_H0085"                    '　　薬剤再審査返納額
        StrSQL &= ",tb1.H0091 as tb1_H0091"                    '　　訪問看護件数
        StrSQL &= ",tb1.H0092 as tb1_H0092"                    '　　訪問看護支給額
        StrSQL &= ",tb1.H0093 as tb1_H0093"                    '　　訪問看護給付額
        StrSQL &= ",tb1.H0094 as tb1_H0094"                    '　　訪問看護返納額
        StrSQL &= ",tb1.H0095 as tb1_H0095"                    '　　訪問看護再審査返納額
        StrSQL &= ",tb1.H0105 as tb1_H0105"                    '　　小計給付額(計算結果）
        StrSQL &= ",tb1.H0141 as tb1_H0141"                    '　　件数計（医科＋調剤）
        StrSQL &= ",tb1.H0142 as tb1_H0142"                    '　　支給額（医科＋調剤）
        StrSQL &= ",tb1.H0143 as tb1_H0143"                    '　　給付額（医科＋調剤）
        StrSQL &= ",tb1.H0144 as tb1_H0144"                    '　　返納額（医科＋調剤）
        StrSQL &= ",tb1.H0145 as tb1_H0145"                    '　　再審査返納額（医科＋調剤）
        StrSQL &= ", hm1.TNM as hm1_TNM"                                   ' 都道府県マスタ名称
        StrSQL &= ", hm1.HNM as hm1_HNM"                                   ' 保険者名
        StrSQL &= ", tm1.TNM as tm1_TNM"                                   ' 都道府県名
        ' Same old-code-first rule as in GFS印61: oldhcd when above zero, else hcd, as three
        ' zero-padded digits.
        StrSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"                                   ' 保険者コード
        StrSQL &= ", jm1.印刷F as jm1_印刷F"
        StrSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"                        ' 履歴チェック日付
        StrSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"        ' 履歴チェック時間
        StrSQL &= ", gm1.GENGO as gm1_GENGO"
        StrSQL &= ", gm1.SDATE as gm1_SDATE"
        StrSQL &= ", gm2.GENGO as gm2_GENGO"
        StrSQL &= ", gm2.SDATE as gm2_SDATE"
        ' gm3 is the era lookup for the sDate reference month computed below, alongside gm1 and
        ' gm2 for gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ.
        StrSQL &= ", gm3.GENGO as gm3_GENGO"
        StrSQL &= ", gm3.SDATE as gm3_SDATE"

        ' sDate is a reference month derived from gﾈﾝｹﾞﾂ. It depends on the single value in
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not on each row's HCD, so every row of one run carries the same value.
        Dim sDate As DateTime
        ' And binds tighter than Or, so the test reads (1 <= n <= 299) or n = 0 or n = 999. For n
        ' = 150 or n = 0 the date goes back three months; for n = 500 it goes back two. IIf
        ' evaluates both DateAdd calls before choosing. DateAdd clamps the day to the end of a
        ' shorter month, so day 31 moved back lands on that month's last day.
        sDate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' sDate is emitted as a constant text column named stuki, in its default string form, so
        ' the same value appears on every row.
        StrSQL &= ",'" & sDate & "' as stuki"

        '内容
        StrSQL &= " from HENKT01 as tb1"

        StrSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"      '--- 都道府県マスタ

        StrSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"     '--- 状況ﾌｧｲﾙ
        ' Here the status comes from 状況F with DIV 'B' and is matched on the row's own HCD, so each
        ' insurer shows its own print status rather than a prefecture-level one. The GROUP BY
        ' again collapses exact duplicate status rows.
        StrSQL &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='B'"
        StrSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        StrSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 finds the era containing sDate, using the same yyyyMMdd text range test as gm1 and
        ' gm2.
        StrSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & sDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sDate.ToString("yyyyMMdd") & "'"

        StrSQL &= "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'"
        StrSQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' BETWEEN includes both ends, so 300 and 887 are printed while 0 and 888 upward are
        ' excluded. With gikbn1 = 0 the printed HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so any printed run
        ' uses the two-month sDate. The three-month branch applies only when gikbn1 = 1 and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or 1 to 299.
        StrSQL &= "  and  tb1.HCD between 300 and 887"
        ' Same branch logic as GFS印61_Print: a literal gikbn1 of 0 keeps only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
        ' 1 keeps rows whose master SEL is 1, and any other value keeps nothing.
        StrSQL &= "  and  (( " & gikbn1 & " = 0 " & " and "
        StrSQL &= " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")"
        StrSQL &= " or ( " & gikbn1 & "= 1 " & " and "
        StrSQL &= "  (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"

        ' Ordering by HCD alone gives a full order within the result, because TCD is already fixed
        ' by the filter.
        StrSQL &= " ORDER BY tb1.hcd "
        StrSQL &= ";"
        Try
            If PrintExec("HT01印8", StrSQL) = True Then
                HT01印8_Print = True
            End If
        Catch ex As Exception
            ' Errors from PrintExec are rethrown with HT01印8 prepended and the original kept as
            ' InnerException.
            Throw New Exception("HT01印8" & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds the same HENKT01 query as HT01印8_Print, column for column, join for join and filter
    ''' for filter. The only differences are the report ID passed to PrintExec and the prefix on a
    ''' rethrown error, so the two outputs can differ only through how PrintExec treats the ID.
    ''' </summary>
    Public Function HT01印9_Print() As Boolean                    '201902
        HT01印9_Print = False
        Dim StrSQL As String = ""
        StrSQL = "select "
        StrSQL &= " tb1.H0014 as tb1_H0014"                    '　　帳票番号 
        StrSQL &= ",tb1.H0004 as tb1_H0004"                    '　　総括票ID
        StrSQL &= ",tb1.H0294 as tb1_H0294"                    '　　国保資格記号 （変更前） 
        StrSQL &= ",tb1.NENDO as tb1_NENDO"
        StrSQL &= ",tb1.TUKI as tb1_TUKI"
        StrSQL &= ",tb1.TCD as tb1_TCD"
        StrSQL &= ",tb1.HCD as tb1_HCD"
        StrSQL &= ",tb1.H0101 as tb1_H0101"                    '　　診療年月(西暦） 
        StrSQL &= ",tb1.H0102 as tb1_H0102"                    '　　年度
        StrSQL &= ",tb1.H0103 as tb1_H0103"                    '　　診療月
        StrSQL &= ",tb1.H0061 as tb1_H0061"                    '　　医科件数
        StrSQL &= ",tb1.H0062 as tb1_H0062"                    '　　医科支給額
        StrSQL &= ",tb1.H0063 as tb1_H0063"                    '　　医科給付額
        StrSQL &= ",tb1.H0064 as tb1_H0064"                    '　　医科返納額
        StrSQL &= ",tb1.H0065 as tb1_H0065"                    '　　医科再審査返納額
        StrSQL &= ",tb1.H0071 as tb1_H0071"                    '　　歯科件数
        StrSQL &= ",tb1.H0072 as tb1_H0072"                    '　　歯科支給額
        StrSQL &= ",tb1.H0073 as tb1_H0073"                    '　　歯科給付額
        StrSQL &= ",tb1.H0074 as tb1_H0074"                    '　　歯科返納額
        StrSQL &= ",tb1.H0075 as tb1_H0075"                    '　　歯科再審査返納額
        StrSQL &= ",tb1.H0081 as tb1_H0081"                    '　　薬剤件数
        StrSQL &= ",tb1.H0082 as tb1_H0082"                    '　　薬剤支給額
        StrSQL &= ",tb1.H0083 as tb1_H0083"                    '　　薬剤給付額
        StrSQL &= ",tb1.H0084 as tb1_H0084"                    '　　薬剤返納額
        StrSQL &= ",tb1.H0085 as tb1_H0085"                    '　　薬剤再審査返納額
        StrSQL &= ",tb1.H0091 as tb1_H0091"                    '　　訪問看護件数
        StrSQL &= ",tb1.H0092 as tb1_H0092"                    '　　訪問看護支給額
        StrSQL &= ",tb1.H0093 as tb1_H0093"                    '　　訪問看護給付額
        StrSQL &= ",tb1.H0094 as tb1_H0094"                    '　　訪問看護返納額
        StrSQL &= ",tb1.H0095 as tb1_H0095"                    '　　訪問看護再審査返納額
        StrSQL &= ",tb1.H0105 as tb1_H0105"                    '　　小計給付額(計算結果）
        StrSQL &= ",tb1.H0141 as tb1_H0141"                    '　　件数計（医科＋調剤）
        StrSQL &= ",tb1.H0142 as tb1_H0142"                    '　　支給額（医科＋調剤）
        StrSQL &= ",tb1.H0143 as tb1_H0143"                    '　　給付額（医科＋調剤）
        StrSQL &= ",tb1.H0144 as tb1_H0144"                    '　　返納額（医科＋調剤）
        StrSQL &= ",tb1.H0145 as tb1_H0145"                    '　　再審査返納額（医科＋調剤）
        StrSQL &= ", hm1.TNM as hm1_TNM"                                   ' 都道府県マスタ名称
        StrSQL &= ", hm1.HNM as hm1_HNM"                                   ' 保険者名
        StrSQL &= ", tm1.TNM as tm1_TNM"                                   ' 都道府県名
        StrSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"                                   ' 保険者コード
        StrSQL &= ", jm1.印刷F as jm1_印刷F"
        StrSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"                        ' 履歴チェック日付
        StrSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"        ' 履歴チェック時間
        StrSQL &= ", gm1.GENGO as gm1_GENGO"
        StrSQL &= ", gm1.SDATE as gm1_SDATE"
        StrSQL &= ", gm2.GENGO as gm2_GENGO"
        StrSQL &= ", gm2.SDATE as gm2_SDATE"
        StrSQL &= ", gm3.GENGO as gm3_GENGO"
        StrSQL &= ", gm3.SDATE as gm3_SDATE"

        Dim sDate As DateTime
        ' Same reference-month rule as in HT01印8: codes 0, 999 and 1 to 299 in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ step
        ' back three months from gﾈﾝｹﾞﾂ, and any other code steps back two.
        sDate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        StrSQL &= ",'" & sDate & "' as stuki"

        '内容
        StrSQL &= " from HENKT01 as tb1"

        StrSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"      '--- 都道府県マスタ

        StrSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"     '--- 状況ﾌｧｲﾙ
        ' Status is read from 状況F with DIV 'B' for the row's own HCD, exactly as in HT01印8; the ID
        ' HT01印9 does not change which status row is read.
        StrSQL &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='B'"
        StrSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        StrSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        StrSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & sDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sDate.ToString("yyyyMMdd") & "'"

        StrSQL &= "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'"
        StrSQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Same inclusive 300 to 887 window as HT01印8.
        StrSQL &= "  and  tb1.HCD between 300 and 887"
        StrSQL &= "  and  (( " & gikbn1 & " = 0 " & " and "
        StrSQL &= " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")"
        StrSQL &= " or ( " & gikbn1 & "= 1 " & " and "
        StrSQL &= "  (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"

        StrSQL &= " ORDER BY tb1.hcd "
        StrSQL &= ";"
        ' The statement is identical to HT01印8's; only the ID HT01印9 given to PrintExec
        ' distinguishes this report.
        Try
            If PrintExec("HT01印9", StrSQL) = True Then
                HT01印9_Print = True
            End If
        Catch ex As Exception
            ' Failures are rethrown with HT01印9 prepended to the message, keeping the original as
            ' InnerException.
            Throw New Exception("HT01印9" & ex.Message, ex)
        End Try
    End Function

#End Region

End Class
