' Builds the SQL for two printed forms, J07022公印 and J07023公印, hands each query and its form name
' to PrintExec, and returns whether printing succeeded. Both methods read rows for one survey year
' and prefecture with the insurer number fixed at 999. They add insurer and prefecture names from
' master tables, attach GENGO era rows for three dates, and embed era-year labels computed in VB
' as constant columns. They read the shared page values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the helper cm, so these must be set before either method is called. The two
' methods differ only in source table, form name and a few selected columns.
Imports Microsoft.VisualBasic
Imports System
Imports System.Web.UI
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WebForms
Imports System.Data.Common
Imports System.Web
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when PrintExec reports success for form J07022公印. Any other PrintExec
    ''' result leaves False, and an exception from the print step is rethrown with the form name
    ''' prefixed. The query is built entirely by string concatenation, so every value in it is taken
    ''' from the shared page state at the moment of the call.
    ''' </summary>
    Public Function J07022公印_Print() As Boolean
        ' Starts the result as False, so the method reports failure unless the print step
        ' explicitly returns True.
        J07022公印_Print = False
        Dim sSQL As String = ""
        '----------------------------------------------------------------------------------------------------------------------------------------------
        sSQL = "select "
        ' Every source column gets a tb1_ alias, and joined columns get hm1_, tm1_ and gm
        ' prefixes. This keeps same-named columns such as hm1.TNM and tm1.TNM apart as distinct
        ' result fields. The aliases are the field names passed on to PrintExec, so renaming one
        ' changes what the form receives.
        sSQL += " tb1.NENDO as tb1_NENDO"       '年度
        sSQL += ",tb1.TCD as tb1_TCD"       '都道府県コード
        sSQL += ",tb1.J0011 as tb1_J0011"       '0011年度
        sSQL += ",tb1.J0012 as tb1_J0012"       '0012都道府県コード
        sSQL += ",tb1.J0013 as tb1_J0013"       '0013※保険者コード
        sSQL += ",tb1.J0015 as tb1_J0015"       '0015施設所在地（４）
        sSQL += ",tb1.J0016 as tb1_J0016"       '0016施設所在地（５）
        sSQL += ",tb1.J0017 as tb1_J0017"       '0017施設所在地（１）
        sSQL += ",tb1.J0018 as tb1_J0018"       '0018施設所在地（２）
        sSQL += ",tb1.J0019 as tb1_J0019"       '0019施設所在地（３）
        sSQL += ",tb1.J0021 as tb1_J0021"       '0021施設所在地（４）
        sSQL += ",tb1.J0022 as tb1_J0022"       '0022施設所在地（５）
        sSQL += ",tb1.J0023 as tb1_J0023"       '0023医療機関所在地（１）
        sSQL += ",tb1.J0025 as tb1_J0025"       '0025医療機関所在地（２）
        sSQL += ",tb1.J0026 as tb1_J0026"       '0026医療機関所在地（３）
        sSQL += ",tb1.J0027 as tb1_J0027"       '0027医療機関所在地（４）
        sSQL += ",tb1.J0028 as tb1_J0028"       '0028医療機関所在地（５）
        sSQL += ",tb1.J0029 as tb1_J0029"       '0029氏名
        sSQL += ",tb1.J0031 as tb1_J0031"       '0031施設所在地（１）
        sSQL += ",tb1.J0032 as tb1_J0032"       '0032施設所在地（２）
        sSQL += ",tb1.J0033 as tb1_J0033"       '0033施設所在地（３）
        sSQL += ",tb1.J0035 as tb1_J0035"       '0035施設所在地（４）
        sSQL += ",tb1.J0036 as tb1_J0036"       '0036施設所在地（５）
        sSQL += ",tb1.J0037 as tb1_J0037"       '0037医療機関所在地（１）
        sSQL += ",tb1.J0038 as tb1_J0038"       '0038医療機関所在地（２）
        sSQL += ",tb1.J0039 as tb1_J0039"       '0039医療機関所在地（３）
        sSQL += ",tb1.J0041 as tb1_J0041"       '0041医療機関所在地（４）
        sSQL += ",tb1.J0042 as tb1_J0042"       '0042医療機関所在地（５）
        sSQL += ",tb1.J0043 as tb1_J0043"       '0043氏名
        sSQL += ",tb1.J0045 as tb1_J0045"       '0045施設所在地（１）
        sSQL += ",tb1.J0046 as tb1_J0046"       '0046施設所在地（２）
        sSQL += ",tb1.J0047 as tb1_J0047"       '0047施設所在地（３）
        sSQL += ",tb1.J0048 as tb1_J0048"       '0048施設所在地（４）
        sSQL += ",tb1.J0049 as tb1_J0049"       '0049施設所在地（５）
        sSQL += ",tb1.J0051 as tb1_J0051"       '0051医療機関所在地（１）
        sSQL += ",tb1.J0052 as tb1_J0052"       '0052医療機関所在地（２）
        sSQL += ",tb1.J0053 as tb1_J0053"       '0053医療機関所在地（３）
        sSQL += ",tb1.J0055 as tb1_J0055"       '0055医療機関所在地（４）
        sSQL += ",tb1.J0056 as tb1_J0056"       '0056医療機関所在地（５）
        sSQL += ",tb1.J0057 as tb1_J0057"       '0057氏名
        sSQL += ",tb1.J0058 as tb1_J0058"       '0058介入等の事例数
        sSQL += ",tb1.J0059 as tb1_J0059"
        sSQL += ",tb1.J0061 as tb1_J0061"       '0061施設所在地（１）
        sSQL += ",tb1.J0062 as tb1_J0062"       '0062施設所在地（２）
        sSQL += ",tb1.J0071 as tb1_J0071"       '0071施設所在地（３）
        sSQL += ",tb1.J0072 as tb1_J0072"       '0072施設所在地（４）
        sSQL += ",tb1.J0073 as tb1_J0073"       '0073施設所在地（５）
        sSQL += ",tb1.J0075 as tb1_J0075"       '0075医療機関所在地（１）
        sSQL += ",tb1.J0076 as tb1_J0076"       '0076医療機関所在地（２）
        sSQL += ",tb1.J0078 as tb1_J0078"       '0078医療機関所在地（３）
        sSQL += ",tb1.J0079 as tb1_J0079"       '0079医療機関所在地（４）
        sSQL += ",tb1.J0081 as tb1_J0081"       '0081医療機関所在地（５）
        sSQL += ",tb1.J0082 as tb1_J0082"       '0082健診・検診
        sSQL += ",tb1.J0083 as tb1_J0083"       '0083人間ドック
        sSQL += ",tb1.J0085 as tb1_J0085"
        sSQL += ",tb1.J0086 as tb1_J0086"       '0086施設所在地（２）
        sSQL += ",tb1.J0088 as tb1_J0088"       '0088施設所在地（７）
        sSQL += ",tb1.J0089 as tb1_J0089"
        sSQL += ",tb1.J0091 as tb1_J0091"
        sSQL += ",tb1.J0092 as tb1_J0092"       '0092施設所在地（２）
        sSQL += ",tb1.J0093 as tb1_J0093"       '0093施設所在地（３）
        sSQL += ",tb1.J0095 as tb1_J0095"
        sSQL += ",tb1.J0096 as tb1_J0096"       '0096施設所在地（２）
        sSQL += ",tb1.J0098 as tb1_J0098"       '0098施設所在地（３）
        sSQL += ",tb1.J0099 as tb1_J0099"
        sSQL += ",tb1.J0101 as tb1_J0101"
        sSQL += ",tb1.J0102 as tb1_J0102"       '0102施設所在地（２）
        sSQL += ",tb1.J0103 as tb1_J0103"       '0103施設所在地（３）
        sSQL += ",tb1.J0105 as tb1_J0105"
        sSQL += ",tb1.J0106 as tb1_J0106"       '0106施設所在地（２）
        sSQL += ",tb1.J0108 as tb1_J0108"       '0108施設所在地（３）
        sSQL += ",tb1.J0109 as tb1_J0109"
        sSQL += ",tb1.J0111 as tb1_J0111"
        sSQL += ",tb1.J0112 as tb1_J0112"       '0112施設所在地（２）
        sSQL += ",tb1.J0113 as tb1_J0113"       '0113施設所在地（３）
        sSQL += ",tb1.J0115 as tb1_J0115"
        sSQL += ",tb1.J0116 as tb1_J0116"       '0116施設所在地（２）
        sSQL += ",tb1.J0118 as tb1_J0118"       '0118施設所在地（３）
        sSQL += ",tb1.J0119 as tb1_J0119"
        sSQL += ",tb1.J0121 as tb1_J0121"       '0121肺がん検診
        sSQL += ",tb1.J0122 as tb1_J0122"
        sSQL += ",tb1.J0131 as tb1_J0131"
        sSQL += ",tb1.J0132 as tb1_J0132"       '0132施設所在地（２）
        sSQL += ",tb1.J0133 as tb1_J0133"       '0133施設所在地（３）
        sSQL += ",tb1.J0135 as tb1_J0135"
        sSQL += ",tb1.J0136 as tb1_J0136"       '0136施設所在地（２）
        sSQL += ",tb1.J0137 as tb1_J0137"       '0137施設所在地（３）
        sSQL += ",tb1.J0138 as tb1_J0138"
        sSQL += ",tb1.J0139 as tb1_J0139"
        sSQL += ",tb1.J0141 as tb1_J0141"
        sSQL += ",tb1.J0142 as tb1_J0142"       '0142施設所在地（２）
        sSQL += ",tb1.J0143 as tb1_J0143"       '0143施設所在地（３）
        sSQL += ",tb1.J0145 as tb1_J0145"
        sSQL += ",tb1.J0146 as tb1_J0146"       '0146施設所在地（２）
        sSQL += ",tb1.J0147 as tb1_J0147"       '0147施設所在地（３）
        sSQL += ",tb1.J0148 as tb1_J0148"
        sSQL += ",tb1.J0149 as tb1_J0149"
        sSQL += ",tb1.J0151 as tb1_J0151"
        sSQL += ",tb1.J0152 as tb1_J0152"       '0152施設所在地（２）
        sSQL += ",tb1.J0161 as tb1_J0161"
        sSQL += ",tb1.J0162 as tb1_J0162"       '0162施設所在地（２）
        sSQL += ",tb1.J0163 as tb1_J0163"       '0163施設所在地（３）
        sSQL += ",tb1.J0165 as tb1_J0165"
        sSQL += ",tb1.J0166 as tb1_J0166"       '0166施設所在地（２）
        sSQL += ",tb1.J0167 as tb1_J0167"       '0167施設所在地（３）
        sSQL += ",tb1.J0168 as tb1_J0168"
        sSQL += ",tb1.J0169 as tb1_J0169"
        sSQL += ",tb1.J0171 as tb1_J0171"
        sSQL += ",tb1.J0172 as tb1_J0172"       '0172施設所在地（２）
        sSQL += ",tb1.J0173 as tb1_J0173"       '0173
        sSQL += ",tb1.J0175 as tb1_J0175"
        sSQL += ",tb1.J0176 as tb1_J0176"       '0176施設所在地（２）
        sSQL += ",tb1.J0177 as tb1_J0177"       '0177施設所在地（３）
        sSQL += ",tb1.J0178 as tb1_J0178"
        sSQL += ",tb1.J0179 as tb1_J0179"
        sSQL += ",tb1.J0181 as tb1_J0181"
        sSQL += ",tb1.J0182 as tb1_J0182"       '0182施設所在地（２）
        sSQL += ",tb1.J0191 as tb1_J0191"       '0191年報作成予定
        sSQL += ",tb1.J0192 as tb1_J0192"       '0192月報作成頻度
        sSQL += ",tb1.J0193 as tb1_J0193"       '0193右記以外
        ' J0001, J0063 and J0123 are appended after the J0193 block. J0063 and J0123 are selected
        ' only here, not in J07023公印_Print.
        sSQL += ",tb1.J0001 as tb1_J0001"       '0001
        sSQL += ",tb1.J0063 as tb1_J0063"       '0063
        sSQL += ",tb1.J0123 as tb1_J0123"       '0123

        ' cm.GetWareki formats the era label for the survey year in VB, and the result is inserted
        ' as a quoted literal, so every returned row carries the same value. Replace strips only
        ' half-width spaces; full-width spaces are kept.
        sSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"       '該当年度
        ' Wareki1 to Wareki5 first shift gﾈﾝﾄﾞ forward by one to five years with DateAdd, giving
        ' the labels of the five following years.
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"       '該当年度
        ' Wareki01 to Wareki05 use negative offsets, so the suffix 0n means n years before gﾈﾝﾄﾞ.
        ' For example, Wareki03 is the label for three years earlier.
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"       '該当年度

        ' Both hm1 and tm1 have a TNM column. The hm1_ and tm1_ aliases keep the insurer-master
        ' value and the prefecture-master value apart.
        sSQL += ", hm1.TNM as hm1_TNM"
        sSQL += ", hm1.HNM as hm1_HNM"
        sSQL += ", tm1.TNM as tm1_TNM"
        ' Uses the older insurer code when it is greater than zero and formats it as three digits
        ' without a padding space: oldhcd 12 gives '012'. When oldhcd is 0 or null it falls back
        ' to hcd, so hcd 7 gives '007'. If the insurer join finds no row, both columns are null
        ' and so is the result.
        sSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' gm1, gm2 and gm3 give the era name and start date for the survey year, for gﾈﾝｹﾞﾂ and
        ' for stuki, in that order. A null here means no GENGO row covered that date.
        sSQL += ", gm1.GENGO as gm1_GENGO"
        sSQL += ", gm1.SDATE as gm1_SDATE"
        sSQL += ", gm2.GENGO as gm2_GENGO"
        sSQL += ", gm2.SDATE as gm2_SDATE"
        sSQL += ", gm3.GENGO as gm3_GENGO"
        sSQL += ", gm3.SDATE as gm3_SDATE"

        '該当月度を変更出来る条件を新たに定義する
        Dim stuki As Date
        ' VB's And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those insurer
        ' numbers take the month three before gﾈﾝｹﾞﾂ; any other number takes the month two before.
        ' With gﾈﾝｹﾞﾂ in month 6, insurer 150 or 999 gives month 3, while insurer 300 gives month
        ' 4. IIf evaluates both DateAdd calls before choosing, and its Object result is converted
        ' back to Date on assignment.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki goes in through VB's default Date-to-string conversion, which follows the current
        ' culture. This is unlike the yyyyMMdd text used in the GENGO joins, so the column reaches
        ' the result as text in that culture format.
        sSQL += ",'" & stuki & "' as stuki"

        ' tb1 is the only table the WHERE clause filters. The left joins below never drop a tb1
        ' row; their columns are simply null when nothing matches.
        sSQL += " from JISY0812A公 as tb1"

        ' Matches the insurer master on both prefecture and insurer code. Because the filter fixes
        ' HCD at 999, this finds the 999 entry of the selected prefecture.
        sSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GENGO joins compare against constants, not tb1 columns. Each tb1 row therefore
        ' receives every era row whose SDATE to EDATE range contains the date, written as
        ' yyyyMMdd. If two ranges cover the same date, each tb1 row appears twice.
        sSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' gm2 resolves the era for gﾈﾝｹﾞﾂ, which can fall in a different era from the survey-year
        ' date used by gm1.
        sSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 uses stuki, so this line must come after the IIf that sets it. Its era can differ
        ' from gm2 when stepping back two or three months crosses an era start.
        sSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ in VB's default date text, not the yyyyMMdd form used in
        ' the joins. The prefecture number goes in unquoted as a number, and only rows with HCD
        ' 999 are returned.
        sSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999"
        sSQL += " ORDER BY tb1.hcd "
        sSQL += ";"

        ' Only the print call is inside Try. An error while building the query above, for example
        ' from cm.GetWareki, propagates without the form-name prefix.
        Try
            '印刷
            If PrintExec("J07022公印", sSQL) = True Then
                ' Reached only when PrintExec returns exactly True.
                J07022公印_Print = True
            End If

        Catch ex As Exception
            ' Prefixes the form name directly to the message, with no separator, and keeps the
            ' original exception as InnerException so its details and stack trace are not lost.
            Throw New Exception("J07022公印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same query shape and result rule as J07022公印_Print, but it reads JISY0922公, prints form
    ''' J07023公印, and selects J0001 without J0063 and J0123. A change to the shared column list,
    ''' joins or filter has to be repeated here to keep the two forms consistent.
    ''' </summary>
    Public Function J07023公印_Print() As Boolean
        ' Stays False unless PrintExec returns True.
        J07023公印_Print = False
        Dim sSQL As String = ""
        '----------------------------------------------------------------------------------------------------------------------------------------------
        sSQL = "select "
        ' These aliases are the field names passed with the query to PrintExec for J07023公印. Apart
        ' from the missing J0063 and J0123, the list matches the J07022公印 query.
        sSQL += " tb1.NENDO as tb1_NENDO"       '年度
        sSQL += ",tb1.TCD as tb1_TCD"       '都道府県コード
        sSQL += ",tb1.J0011 as tb1_J0011"       '0011年度
        sSQL += ",tb1.J0012 as tb1_J0012"       '0012都道府県コード
        sSQL += ",tb1.J0013 as tb1_J0013"       '0013※保険者コード
        sSQL += ",tb1.J0015 as tb1_J0015"       '0015施設所在地（４）
        sSQL += ",tb1.J0016 as tb1_J0016"       '0016施設所在地（５）
        sSQL += ",tb1.J0017 as tb1_J0017"       '0017施設所在地（１）
        sSQL += ",tb1.J0018 as tb1_J0018"       '0018施設所在地（２）
        sSQL += ",tb1.J0019 as tb1_J0019"       '0019施設所在地（３）
        sSQL += ",tb1.J0021 as tb1_J0021"       '0021施設所在地（４）
        sSQL += ",tb1.J0022 as tb1_J0022"       '0022施設所在地（５）
        sSQL += ",tb1.J0023 as tb1_J0023"       '0023医療機関所在地（１）
        sSQL += ",tb1.J0025 as tb1_J0025"       '0025医療機関所在地（２）
        sSQL += ",tb1.J0026 as tb1_J0026"       '0026医療機関所在地（３）
        sSQL += ",tb1.J0027 as tb1_J0027"       '0027医療機関所在地（４）
        sSQL += ",tb1.J0028 as tb1_J0028"       '0028医療機関所在地（５）
        sSQL += ",tb1.J0029 as tb1_J0029"       '0029氏名
        sSQL += ",tb1.J0031 as tb1_J0031"       '0031施設所在地（１）
        sSQL += ",tb1.J0032 as tb1_J0032"       '0032施設所在地（２）
        sSQL += ",tb1.J0033 as tb1_J0033"       '0033施設所在地（３）
        sSQL += ",tb1.J0035 as tb1_J0035"       '0035施設所在地（４）
        sSQL += ",tb1.J0036 as tb1_J0036"       '0036施設所在地（５）
        sSQL += ",tb1.J0037 as tb1_J0037"       '0037医療機関所在地（１）
        sSQL += ",tb1.J0038 as tb1_J0038"       '0038医療機関所在地（２）
        sSQL += ",tb1.J0039 as tb1_J0039"       '0039医療機関所在地（３）
        sSQL += ",tb1.J0041 as tb1_J0041"       '0041医療機関所在地（４）
        sSQL += ",tb1.J0042 as tb1_J0042"       '0042医療機関所在地（５）
        sSQL += ",tb1.J0043 as tb1_J0043"       '0043氏名
        sSQL += ",tb1.J0045 as tb1_J0045"       '0045施設所在地（１）
        sSQL += ",tb1.J0046 as tb1_J0046"       '0046施設所在地（２）
        sSQL += ",tb1.J0047 as tb1_J0047"       '0047施設所在地（３）
        sSQL += ",tb1.J0048 as tb1_J0048"       '0048施設所在地（４）
        sSQL += ",tb1.J0049 as tb1_J0049"       '0049施設所在地（５）
        sSQL += ",tb1.J0051 as tb1_J0051"       '0051医療機関所在地（１）
        sSQL += ",tb1.J0052 as tb1_J0052"       '0052医療機関所在地（２）
        sSQL += ",tb1.J0053 as tb1_J0053"       '0053医療機関所在地（３）
        sSQL += ",tb1.J0055 as tb1_J0055"       '0055医療機関所在地（４）
        sSQL += ",tb1.J0056 as tb1_J0056"       '0056医療機関所在地（５）
        sSQL += ",tb1.J0057 as tb1_J0057"       '0057氏名
        sSQL += ",tb1.J0058 as tb1_J0058"       '0058介入等の事例数
        sSQL += ",tb1.J0059 as tb1_J0059"
        sSQL += ",tb1.J0061 as tb1_J0061"       '0061施設所在地（１）
        sSQL += ",tb1.J0062 as tb1_J0062"       '0062施設所在地（２）
        sSQL += ",tb1.J0071 as tb1_J0071"       '0071施設所在地（３）
        sSQL += ",tb1.J0072 as tb1_J0072"       '0072施設所在地（４）
        sSQL += ",tb1.J0073 as tb1_J0073"       '0073施設所在地（５）
        sSQL += ",tb1.J0075 as tb1_J0075"       '0075医療機関所在地（１）
        sSQL += ",tb1.J0076 as tb1_J0076"       '0076医療機関所在地（２）
        sSQL += ",tb1.J0078 as tb1_J0078"       '0078医療機関所在地（３）
        sSQL += ",tb1.J0079 as tb1_J0079"       '0079医療機関所在地（４）
        sSQL += ",tb1.J0081 as tb1_J0081"       '0081医療機関所在地（５）
        sSQL += ",tb1.J0082 as tb1_J0082"       '0082健診・検診
        sSQL += ",tb1.J0083 as tb1_J0083"       '0083人間ドック
        sSQL += ",tb1.J0085 as tb1_J0085"
        sSQL += ",tb1.J0086 as tb1_J0086"       '0086施設所在地（２）
        sSQL += ",tb1.J0088 as tb1_J0088"       '0088施設所在地（７）
        sSQL += ",tb1.J0089 as tb1_J0089"
        sSQL += ",tb1.J0091 as tb1_J0091"
        sSQL += ",tb1.J0092 as tb1_J0092"       '0092施設所在地（２）
        sSQL += ",tb1.J0093 as tb1_J0093"       '0093施設所在地（３）
        sSQL += ",tb1.J0095 as tb1_J0095"
        sSQL += ",tb1.J0096 as tb1_J0096"       '0096施設所在地（２）
        sSQL += ",tb1.J0098 as tb1_J0098"       '0098施設所在地（３）
        sSQL += ",tb1.J0099 as tb1_J0099"
        sSQL += ",tb1.J0101 as tb1_J0101"
        sSQL += ",tb1.J0102 as tb1_J0102"       '0102施設所在地（２）
        sSQL += ",tb1.J0103 as tb1_J0103"       '0103施設所在地（３）
        sSQL += ",tb1.J0105 as tb1_J0105"
        sSQL += ",tb1.J0106 as tb1_J0106"       '0106施設所在地（２）
        sSQL += ",tb1.J0108 as tb1_J0108"       '0108施設所在地（３）
        sSQL += ",tb1.J0109 as tb1_J0109"
        sSQL += ",tb1.J0111 as tb1_J0111"
        sSQL += ",tb1.J0112 as tb1_J0112"       '0112施設所在地（２）
        sSQL += ",tb1.J0113 as tb1_J0113"       '0113施設所在地（３）
        sSQL += ",tb1.J0115 as tb1_J0115"
        sSQL += ",tb1.J0116 as tb1_J0116"       '0116施設所在地（２）
        sSQL += ",tb1.J0118 as tb1_J0118"       '0118施設所在地（３）
        sSQL += ",tb1.J0119 as tb1_J0119"
        sSQL += ",tb1.J0121 as tb1_J0121"       '0121肺がん検診
        sSQL += ",tb1.J0122 as tb1_J0122"
        sSQL += ",tb1.J0131 as tb1_J0131"
        sSQL += ",tb1.J0132 as tb1_J0132"       '0132施設所在地（２）
        sSQL += ",tb1.J0133 as tb1_J0133"       '0133施設所在地（３）
        sSQL += ",tb1.J0135 as tb1_J0135"
        sSQL += ",tb1.J0136 as tb1_J0136"       '0136施設所在地（２）
        sSQL += ",tb1.J0137 as tb1_J0137"       '0137施設所在地（３）
        sSQL += ",tb1.J0138 as tb1_J0138"
        sSQL += ",tb1.J0139 as tb1_J0139"
        sSQL += ",tb1.J0141 as tb1_J0141"
        sSQL += ",tb1.J0142 as tb1_J0142"       '0142施設所在地（２）
        sSQL += ",tb1.J0143 as tb1_J0143"       '0143施設所在地（３）
        sSQL += ",tb1.J0145 as tb1_J0145"
        sSQL += ",tb1.J0146 as tb1_J0146"       '0146施設所在地（２）
        sSQL += ",tb1.J0147 as tb1_J0147"       '0147施設所在地（３）
        sSQL += ",tb1.J0148 as tb1_J0148"
        sSQL += ",tb1.J0149 as tb1_J0149"
        sSQL += ",tb1.J0151 as tb1_J0151"
        sSQL += ",tb1.J0152 as tb1_J0152"       '0152施設所在地（２）
        sSQL += ",tb1.J0161 as tb1_J0161"
        sSQL += ",tb1.J0162 as tb1_J0162"       '0162施設所在地（２）
        sSQL += ",tb1.J0163 as tb1_J0163"       '0163施設所在地（３）
        sSQL += ",tb1.J0165 as tb1_J0165"
        sSQL += ",tb1.J0166 as tb1_J0166"       '0166施設所在地（２）
        sSQL += ",tb1.J0167 as tb1_J0167"       '0167施設所在地（３）
        sSQL += ",tb1.J0168 as tb1_J0168"
        sSQL += ",tb1.J0169 as tb1_J0169"
        sSQL += ",tb1.J0171 as tb1_J0171"
        sSQL += ",tb1.J0172 as tb1_J0172"       '0172施設所在地（２）
        sSQL += ",tb1.J0173 as tb1_J0173"       '0173
        sSQL += ",tb1.J0175 as tb1_J0175"
        sSQL += ",tb1.J0176 as tb1_J0176"       '0176施設所在地（２）
        sSQL += ",tb1.J0177 as tb1_J0177"       '0177施設所在地（３）
        sSQL += ",tb1.J0178 as tb1_J0178"
        sSQL += ",tb1.J0179 as tb1_J0179"
        sSQL += ",tb1.J0181 as tb1_J0181"
        sSQL += ",tb1.J0182 as tb1_J0182"       '0182施設所在地（２）
        sSQL += ",tb1.J0191 as tb1_J0191"       '0191年報作成予定
        sSQL += ",tb1.J0192 as tb1_J0192"       '0192月報作成頻度
        sSQL += ",tb1.J0193 as tb1_J0193"       '0193右記以外
        ' The J column list ends with J0001 here; J0063 and J0123, which the J07022公印 query
        ' selects, are not requested.
        sSQL += ",tb1.J0001 as tb1_J0001"       '0001


        ' Same eleven constant labels as the other method: the survey year, one to five years
        ' after (Wareki1 to Wareki5) and one to five years before (Wareki01 to Wareki05).
        sSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"       '該当年度
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"       '該当年度

        sSQL += ", hm1.TNM as hm1_TNM"
        sSQL += ", hm1.HNM as hm1_HNM"
        sSQL += ", tm1.TNM as tm1_TNM"
        ' Same three-digit code rule: oldhcd when greater than zero, otherwise hcd, so a missing
        ' insurer row yields null.
        sSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSQL += ", gm1.GENGO as gm1_GENGO"
        sSQL += ", gm1.SDATE as gm1_SDATE"
        sSQL += ", gm2.GENGO as gm2_GENGO"
        sSQL += ", gm2.SDATE as gm2_SDATE"
        sSQL += ", gm3.GENGO as gm3_GENGO"
        sSQL += ", gm3.SDATE as gm3_SDATE"

        '該当月度を変更出来る条件を新たに定義する
        Dim stuki As Date
        ' Three months back for insurer numbers 0, 1 to 299 and 999, two months back otherwise.
        ' Because this matches J07022公印_Print, both forms resolve the same month and gm3 era for a
        ' given insurer number.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Inserted in the culture-dependent default date text, as in the other method, not in
        ' yyyyMMdd form.
        sSQL += ",'" & stuki & "' as stuki"

        ' Only the source table differs from the J07022公印 query. JISY0922公 needs every J column
        ' listed above, plus NENDO, TCD and HCD, for the query to run.
        sSQL += " from JISY0922公 as tb1"

        ' Left joins keep every filtered tb1 row; an unmatched master leaves hm1 or tm1 columns
        ' null.
        sSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Constant-date era joins as in the other method: each row gets whichever GENGO rows
        ' contain gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki respectively.
        sSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Depends on stuki having been assigned two statements earlier.
        sSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Same filter as J07022公印_Print: the year as default date text, the prefecture as an
        ' unquoted number, and the insurer fixed at 999.
        sSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999"
        sSQL += " ORDER BY tb1.hcd "
        sSQL += ";"

        ' As before, only the print step is guarded, and its failures are rethrown with the
        ' J07023公印 prefix.
        Try
            '印刷
            If PrintExec("J07023公印", sSQL) = True Then
                ' Set only on an explicit True from PrintExec.
                J07023公印_Print = True
            End If

        Catch ex As Exception
            ' Wraps the failure with the form name prepended directly to the message and keeps the
            ' original as the inner exception.
            Throw New Exception("J07023公印" & ex.Message, ex)
        End Try

    End Function

End Class
