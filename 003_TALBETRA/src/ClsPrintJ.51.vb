' Two print routines each build one SELECT over JBNB for the year in gﾈﾝﾄﾞ and the prefecture in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. They add insurer and prefecture names, a status row and three era lookups, then
' pass the SQL text with a report ID to PrintExec. Both read the shared values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the cm helper, so these must be set before either call.
' JBB0印1_Print reads the fixed insurer row 999, while JBB0印2_Print reads the selected insurer's
' row and adds the age and sex columns. Each returns True only when PrintExec does, and rethrows
' any failure prefixed with its report ID.
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    'Print（被帽用（高齢者よう（都道府県版） JBB0印１）
    Public Function JBB0印1_Print() As Boolean
        ' Stays False unless PrintExec reports success.
        Dim intRetuenCode As Boolean = False
        Dim stSQL As String = ""

        '  *(2)ｾﾚｸﾄ文設定
        stSQL = "select "
        ' Each alias carries its source prefix (tb1_, hm1_, tm1_ and so on), so same-named columns
        ' such as TNM from both hm1 and tm1 stay distinct in one result set.
        stSQL = stSQL & " tb1.NENDO as tb1_NENDO"                                               '年度
        stSQL = stSQL & ",tb1.TCD as tb1_TCD"                                                   '都道府県
        stSQL = stSQL & ",tb1.JB0011 as tb1_JB0011"                                             '一般（？）被帽者数入院　年度末
        stSQL = stSQL & ",tb1.JB0012 as tb1_JB0012"                                             '一般（？）被帽者数入院_　6 月末
        stSQL = stSQL & ",tb1.JB0013 as tb1_JB0013"                                             '一般（？）被帽者数入院_1 2月末
        stSQL = stSQL & ",tb1.JB0014 as tb1_JB0014"                                             '一般（？）被帽者数入院外　年度末
        stSQL = stSQL & ",tb1.JB0015 as tb1_JB0015"                                             '一般（？）被帽者数入院外_　6 月末
        stSQL = stSQL & ",tb1.JB0021 as tb1_JB0021"                                             '退職（？）被帽者数入院_　年度末
        stSQL = stSQL & ",tb1.JB0022 as tb1_JB0022"                                             '退職（？）被帽者数入院_　6 月末
        stSQL = stSQL & ",tb1.JB0023 as tb1_JB0023"                                             '退職（？）被帽者数入院_1 2月末
        stSQL = stSQL & ",tb1.JB0024 as tb1_JB0024"                                             '退職（？）被帽者数入院外　年度末
        stSQL = stSQL & ",tb1.JB0025 as tb1_JB0025"                                             '退職（？）被帽者数入院外_　6 月末
        stSQL = stSQL & ",tb1.JB0031 as tb1_JB0031"                                             '(一般+退職)被帽者数入院　月平均
        stSQL = stSQL & ",tb1.JB0032 as tb1_JB0032"                                             '(一般+退職)被帽者数入院　年度末
        stSQL = stSQL & ",tb1.JB0033 as tb1_JB0033"                                             '(一般+退職)被帽者数入院_6 月末
        stSQL = stSQL & ",tb1.JB0034 as tb1_JB0034"                                             '(一般+退職)被帽者数入院_1 2月末
        stSQL = stSQL & ",tb1.JB0035 as tb1_JB0035"                                             '(一般+退職)被帽者数入院_月末最大
        stSQL = stSQL & ",tb1.JB0041 as tb1_JB0041"                                             '(一般+退職)被帽者数入院外　月平均
        stSQL = stSQL & ",tb1.JB0042 as tb1_JB0042"                                             '(一般+退職)被帽者数入院外　年度末
        stSQL = stSQL & ",tb1.JB0043 as tb1_JB0043"                                             '(一般+退職)被帽者数入院外_　6 月末
        stSQL = stSQL & ",tb1.JB0044 as tb1_JB0044"                                             '(一般+退職)被帽者数入院外_1 2 月末
        stSQL = stSQL & ",tb1.JB0045 as tb1_JB0045"                                             '(一般+退職)被帽者数入院外_月末最大
        stSQL = stSQL & ",tb1.HCD as tb1_HCD"                                                   '保険者番号
        stSQL = stSQL & ",tb1.DIV as tb1_DIV"                                                   '保険者区分
        stSQL = stSQL & ",tb1.JB0095 as tb1_JB0095"                                             '適用区分（月（５）
        stSQL = stSQL & ",tb1.JB0094 as tb1_JB0094"                                             '適用区分（月（４）
        stSQL = stSQL & ",tb1.JB0093 as tb1_JB0093"                                             '適用区分（月（３）
        stSQL = stSQL & ",tb1.JB0092 as tb1_JB0092"                                             '適用区分（月（２）
        stSQL = stSQL & ",tb1.JB0091 as tb1_JB0091"                                             '適用区分（月（１）
        ' The four era labels are computed in VB, not in SQL, and embedded as quoted literals, so
        ' every row carries the same values. DateAdd shifts gﾈﾝﾄﾞ by -2, -1, 0 or +1 whole years
        ' before cm.GetWareki formats it, and all spaces are stripped from the text.
        stSQL = stSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02" '前々年度
        stSQL = stSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01" '前年度
        stSQL = stSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"               '和暦年度
        stSQL = stSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1" '次年度
        stSQL = stSQL & ", hm1.TNM as hm1_TNM"  '都道府県名称
        stSQL = stSQL & ", hm1.HNM as hm1_HNM"  '保険者名称
        stSQL = stSQL & ", tm1.TNM as tm1_TNM"  '都道府県名称
        ' When the insurer master holds a positive oldhcd, that old code is shown instead of hcd.
        ' 'FM000' pads to three digits without a leading blank, so 7 becomes 007. If hm1 found no
        ' match, both values are null and so is the result.
        stSQL = stSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"  '保険者コード
        stSQL = stSQL & ", jm1.印刷F as jm1_印刷F"  '印刷区分フラグ
        stSQL = stSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"  'チェック日付
        ' Only the time of day is formatted, in 24-hour form, so a check at quarter past two in
        ' the afternoon reads 14:15:00.
        stSQL = stSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"  'チェック時間
        stSQL = stSQL & ", gm1.GENGO as gm1_GENGO"  '年度和暦
        stSQL = stSQL & ", gm1.SDATE as gm1_SDATE"  '年度開始日付
        stSQL = stSQL & ", gm2.GENGO as gm2_GENGO"  '作成月和暦
        stSQL = stSQL & ", gm2.SDATE as gm2_SDATE"  '作成月開始日付
        stSQL = stSQL & ", gm3.GENGO as gm3_GENGO"  '作成月和暦
        stSQL = stSQL & ", gm3.SDATE as gm3_SDATE"  '作成月開始日付
        ' And binds tighter than Or, so the test is (1 to 299) or 0 or 999. Those insurer numbers
        ' take the month three before gﾈﾝｹﾞﾂ, and all others take the month two before. With
        ' gﾈﾝｹﾞﾂ in month 6, insurer 150 gives month 3 and insurer 300 gives month 4. IIf
        ' evaluates both DateAdd calls and returns Object, which is converted back to Date here.
        ' In this routine the offset follows gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ even though the WHERE clause reads row
        ' 999.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' CStr uses the current culture's date format, unlike the yyyyMMdd text built from the
        ' same value for the gm3 join.
        stSQL = stSQL & ",'" & CStr(stuki) & "' as stuki"                    '｟作成月計数｠
        stSQL = stSQL & " from JBNB as tb1"
        stSQL = stSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        stSQL = stSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on all seven columns collapses exact duplicate status rows before the join. The
        ' match is always the HCD 0 row (000 compares as zero) with DIV 'J' for the same year and
        ' prefecture, whatever tb1.HCD is. Combinations that differ in 印刷F or check date or time
        ' still each add a row.
        stSQL = stSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' Each GENGO join picks the era whose SDATE to EDATE range contains the date. The bounds
        ' are compared with yyyyMMdd text, which sorts chronologically only if those columns hold
        ' the same eight-digit form. gm1 uses the year date, gm2 the month date, and gm3 the
        ' shifted month from stuki.
        stSQL = stSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        stSQL = stSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        stSQL = stSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"    '｟作成月計数｠
        ' gﾈﾝﾄﾞ is concatenated through the default Date-to-string conversion, so NENDO must match
        ' that text rather than the yyyyMMdd form used in the joins. TCD and HCD are compared as
        ' unquoted numbers. HCD 999 fixes this report to a single insurer row regardless of
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        stSQL = stSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999"
        ' When several DIV rows exist for the same year, prefecture and insurer, they reach
        ' PrintExec in ascending DIV order.
        stSQL = stSQL & " ORDER BY  tb1.DIV ASC"
        stSQL = stSQL & ";"

        ' The report ID handed to PrintExec is the same text used as the error prefix below, and
        ' only a True return from PrintExec changes the result.
        Try

            '  *(3)データリード後～印刷前書込
            If PrintExec("JBB0印1", stSQL) Then
                intRetuenCode = True
            End If

        Catch ex As Exception

            ' The report ID is prepended with no separator, so the message is JBB0印1 run directly
            ' into the original text. The original exception is kept as InnerException.
            Throw New Exception("JBB0印1" & ex.Message, ex)

        End Try

        ' False here means PrintExec returned False; any exception is rethrown and never reaches
        ' this line.
        Return intRetuenCode
    End Function

    'Print（被帽用（高齢者よう（被帽者保健者版） JBB0印2）
    Public Function JBB0印2_Print() As Boolean
        ' Same flow as JBB0印1_Print: the result stays False until PrintExec succeeds.
        Dim intRetuenCode As Boolean = False
        Dim stSQL As String = ""

        '  *(2)ｾﾚｸﾄ文設定
        stSQL = "select "
        stSQL = stSQL & " tb1.NENDO as tb1_NENDO"                                               '年度
        stSQL = stSQL & ",tb1.TCD as tb1_TCD"                                                   '都道府県
        stSQL = stSQL & ",tb1.JB0011 as tb1_JB0011"                                             '一般（？）被帽者数入院　年度末
        stSQL = stSQL & ",tb1.JB0012 as tb1_JB0012"                                             '一般（？）被帽者数入院_　6 月末
        stSQL = stSQL & ",tb1.JB0013 as tb1_JB0013"                                             '一般（？）被帽者数入院_1 2月末
        stSQL = stSQL & ",tb1.JB0014 as tb1_JB0014"                                             '一般（？）被帽者数入院外　年度末
        stSQL = stSQL & ",tb1.JB0015 as tb1_JB0015"                                             '一般（？）被帽者数入院外_　6 月末
        stSQL = stSQL & ",tb1.JB0021 as tb1_JB0021"                                             '退職（？）被帽者数入院_　年度末
        stSQL = stSQL & ",tb1.JB0022 as tb1_JB0022"                                             '退職（？）被帽者数入院_　6 月末
        stSQL = stSQL & ",tb1.JB0023 as tb1_JB0023"                                             '退職（？）被帽者数入院_1 2月末
        stSQL = stSQL & ",tb1.JB0024 as tb1_JB0024"                                             '退職（？）被帽者数入院外　年度末
        stSQL = stSQL & ",tb1.JB0025 as tb1_JB0025"                                             '退職（？）被帽者数入院外_　6 月末
        stSQL = stSQL & ",tb1.JB0031 as tb1_JB0031"                                             '(一般+退職)被帽者数入院　月平均
        stSQL = stSQL & ",tb1.JB0032 as tb1_JB0032"                                             '(一般+退職)被帽者数入院　年度末
        stSQL = stSQL & ",tb1.JB0033 as tb1_JB0033"                                             '(一般+退職)被帽者数入院_6 月末
        stSQL = stSQL & ",tb1.JB0034 as tb1_JB0034"                                             '(一般+退職)被帽者数入院_1 2月末
        stSQL = stSQL & ",tb1.JB0035 as tb1_JB0035"                                             '(一般+退職)被帽者数入院_月末最大
        stSQL = stSQL & ",tb1.JB0041 as tb1_JB0041"                                             '(一般+退職)被帽者数入院外　月平均
        stSQL = stSQL & ",tb1.JB0042 as tb1_JB0042"                                             '(一般+退職)被帽者数入院外　年度末
        stSQL = stSQL & ",tb1.JB0043 as tb1_JB0043"                                             '(一般+退職)被帽者数入院外_　6 月末
        stSQL = stSQL & ",tb1.JB0044 as tb1_JB0044"                                             '(一般+退職)被帽者数入院外_1 2 月末
        stSQL = stSQL & ",tb1.JB0045 as tb1_JB0045"                                             '(一般+退職)被帽者数入院外_月末最大
        stSQL = stSQL & ",tb1.HCD as tb1_HCD"                                                   '保険者番号
        ' From here the select adds the 65 to 74 and 75-and-over counts split by sex, in total and
        ' for the general group, which JBB0印1_Print does not read.
        stSQL = stSQL & ",tb1.JB0051 as tb1_JB0051"                                             '被帽者数（65～74歳）被帽者男_　年度末
        stSQL = stSQL & ",tb1.JB0052 as tb1_JB0052"                                             '被帽者数（65～74歳）被帽者男_　6 月末
        stSQL = stSQL & ",tb1.JB0053 as tb1_JB0053"                                             '被帽者数（65～74歳）被帽者男_1 2月末
        stSQL = stSQL & ",tb1.JB0054 as tb1_JB0054"                                             '被帽者数（65～74歳）被帽者女_　年度末
        stSQL = stSQL & ",tb1.JB0055 as tb1_JB0055"                                             '被帽者数（65～74歳）被帽者女_　6 月末
        stSQL = stSQL & ",tb1.JB0061 as tb1_JB0061"                                             '被帽者数（75歳～）被帽者男_　年度末
        stSQL = stSQL & ",tb1.JB0062 as tb1_JB0062"                                             '被帽者数（75歳～）被帽者男_　6 月末
        stSQL = stSQL & ",tb1.JB0063 as tb1_JB0063"                                             '被帽者数（75歳～）被帽者男_1 2月末
        stSQL = stSQL & ",tb1.JB0064 as tb1_JB0064"                                             '被帽者数（75歳～）被帽者女_　年度末
        stSQL = stSQL & ",tb1.JB0065 as tb1_JB0065"                                             '被帽者数（75歳～）被帽者女_　6 月末
        stSQL = stSQL & ",tb1.JB0071 as tb1_JB0071"                                             '一般  被帽者数（65～74歳）被帽者男_　年度末
        stSQL = stSQL & ",tb1.JB0072 as tb1_JB0072"                                             '一般  被帽者数（65～74歳）被帽者男_　6 月末
        stSQL = stSQL & ",tb1.JB0073 as tb1_JB0073"                                             '一般  被帽者数（65～74歳）被帽者男_1 2月末
        stSQL = stSQL & ",tb1.JB0074 as tb1_JB0074"                                             '一般  被帽者数（65～74歳）被帽者女_　年度末
        stSQL = stSQL & ",tb1.JB0075 as tb1_JB0075"                                             '一般  被帽者数（65～74歳）被帽者女_　6 月末
        stSQL = stSQL & ",tb1.JB0081 as tb1_JB0081"                                             '一般  被帽者数（75歳～）被帽者男_　年度末
        stSQL = stSQL & ",tb1.JB0082 as tb1_JB0082"                                             '一般  被帽者数（75歳～）被帽者男_　6 月末
        stSQL = stSQL & ",tb1.JB0083 as tb1_JB0083"                                             '一般  被帽者数（75歳～）被帽者男_1 2月末
        stSQL = stSQL & ",tb1.JB0084 as tb1_JB0084"                                             '一般  被帽者数（75歳～）被帽者女_　年度末
        stSQL = stSQL & ",tb1.JB0085 as tb1_JB0085"                                             '一般  被帽者数（75歳～）被帽者女_　6 月末
        stSQL = stSQL & ",tb1.DIV as tb1_DIV"                                                   '保険者区分
        stSQL = stSQL & ",tb1.JB0095 as tb1_JB0095"                                             '適用区分（月（５）
        stSQL = stSQL & ",tb1.JB0094 as tb1_JB0094"                                             '適用区分（月（４）
        stSQL = stSQL & ",tb1.JB0093 as tb1_JB0093"                                             '適用区分（月（３）
        stSQL = stSQL & ",tb1.JB0092 as tb1_JB0092"                                             '適用区分（月（２）
        stSQL = stSQL & ",tb1.JB0091 as tb1_JB0091"                                             '適用区分（月（１）
        ' The retirement 65 to 74 columns follow. Per the existing comments, JB0105 is the male
        ' 12-month-end count and is listed after the female ones, so the number order does not
        ' follow the meaning.
        stSQL = stSQL & ",tb1.JB0101 as tb1_JB0101"                                             '退職  被帽者数（65～74歳）被帽者男_　年度末
        stSQL = stSQL & ",tb1.JB0102 as tb1_JB0102"                                             '退職  被帽者数（65～74歳）被帽者男_　6 月末
        stSQL = stSQL & ",tb1.JB0103 as tb1_JB0103"                                             '退職  被帽者数（65～74歳）被帽者女_　年度末
        stSQL = stSQL & ",tb1.JB0104 as tb1_JB0104"                                             '退職  被帽者数（65～74歳）被帽者女_　6 月末
        stSQL = stSQL & ",tb1.JB0105 as tb1_JB0105"                                             '退職  被帽者数（65～74歳）被帽者男_1 2月末
        stSQL = stSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02" '前々年度
        stSQL = stSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01" '前年度
        stSQL = stSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"               '和暦年度
        stSQL = stSQL & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1" '次年度
        stSQL = stSQL & ", hm1.TNM as hm1_TNM"  '都道府県名称
        stSQL = stSQL & ", hm1.HNM as hm1_HNM"  '保険者名称
        stSQL = stSQL & ", tm1.TNM as tm1_TNM"  '都道府県名称
        stSQL = stSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"  '保険者コード
        stSQL = stSQL & ", jm1.印刷F as jm1_印刷F"  '印刷区分フラグ
        stSQL = stSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"  'チェック日付
        stSQL = stSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"  'チェック時間
        stSQL = stSQL & ", gm1.GENGO as gm1_GENGO"  '年度和暦
        stSQL = stSQL & ", gm1.SDATE as gm1_SDATE"  '年度開始日付
        stSQL = stSQL & ", gm2.GENGO as gm2_GENGO"  '作成月和暦
        stSQL = stSQL & ", gm2.SDATE as gm2_SDATE"  '作成月開始日付
        stSQL = stSQL & ", gm3.GENGO as gm3_GENGO"  '作成月和暦
        stSQL = stSQL & ", gm3.SDATE as gm3_SDATE"  '作成月開始日付
        ' Same month rule as in the first routine. Here gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ also selects the data row, so
        ' the offset and the data refer to the same insurer. Insurer 999 falls in the three-month
        ' group.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        stSQL = stSQL & ",'" & CStr(stuki) & "' as stuki"                    '｟作成月計数｠
        stSQL = stSQL & " from JBNB as tb1"
        stSQL = stSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        stSQL = stSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The status join still targets HCD 0, so the print flag and check time shown are the
        ' prefecture-level ones, not the selected insurer's.
        stSQL = stSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        stSQL = stSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        stSQL = stSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        stSQL = stSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"    '｟作成月計数｠
        ' Unlike JBB0印1_Print, the insurer filter comes from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so one call reads only
        ' that insurer's rows. With it set to 999, this query reads the same rows as the first
        ' routine, plus the extra columns.
        stSQL = stSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        stSQL = stSQL & " ORDER BY  tb1.DIV ASC"
        stSQL = stSQL & ";"

        ' A False return from PrintExec is not an error here; it only leaves the result False.
        Try

            '  *(3)データリード後～印刷前書込
            If PrintExec("JBB0印2", stSQL) Then
                intRetuenCode = True
            End If

        Catch ex As Exception

            ' The prefix JBB0印2 lets the caller tell which of the two reports failed, and the
            ' original exception travels as InnerException.
            Throw New Exception("JBB0印2" & ex.Message, ex)

        End Try

        ' True only when PrintExec accepted the report ID and SQL for the selected insurer.
        Return intRetuenCode
    End Function

End Class
