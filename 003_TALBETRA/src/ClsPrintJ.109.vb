' Builds and runs two report queries, each reading its own source table for one fiscal-year date,
' one prefecture code and HCD 999, then passing the SQL with a report label to PrintExec. Both
' methods follow the same pattern: data columns aliased with a tb1_ prefix, eleven era-year
' literals computed from gﾈﾝﾄﾞ, insurer and prefecture name lookups, and three GENGO rows matched
' to gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and a derived month, stuki. The fields gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ are only read here, so they must be set before either method is called. Neither
' method depends on the other having run.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


#Region "J05H公印"
    '********************************************************************
    'データ定義            ?
    'パラメータ            無し
    '関連Function          無し
    '機能    J05H印刷
    '備考                  ?
    '
    '********************************************************************
    Public Function J05H公印_Print() As Boolean
        ' Stays False unless PrintExec returns True; an exception from PrintExec is rethrown
        ' rather than turned into False.
        Dim rtn As Boolean = False

        Dim sSql As String = ""
        '2016.12.16 Add st
        sSql = "select "
        ' Every source column gets a tb1_ alias so its name stays distinct from the joined tables,
        ' which also expose columns such as TNM; a column the print layout reads must be added
        ' here under its own alias.
        sSql += " tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        sSql += ",tb1.J0011 as tb1_J0011"
        sSql += ",tb1.J0012 as tb1_J0012"
        sSql += ",tb1.J0013 as tb1_J0013"
        sSql += ",tb1.J0016 as tb1_J0016"
        sSql += ",tb1.J0021 as tb1_J0021"
        sSql += ",tb1.J0022 as tb1_J0022"
        sSql += ",tb1.J0023 as tb1_J0023"
        sSql += ",tb1.J0026 as tb1_J0026"
        sSql += ",tb1.J0032 as tb1_J0032"
        sSql += ",tb1.J0042 as tb1_J0042"

        sSql += ",tb1.J0051 as tb1_J0051"
        sSql += ",tb1.J0052 as tb1_J0052"
        sSql += ",tb1.J0053 as tb1_J0053"
        sSql += ",tb1.J0056 as tb1_J0056"
        sSql += ",tb1.J0061 as tb1_J0061"
        sSql += ",tb1.J0062 as tb1_J0062"
        sSql += ",tb1.J0063 as tb1_J0063"
        sSql += ",tb1.J0066 as tb1_J0066"
        sSql += ",tb1.J0071 as tb1_J0071"
        sSql += ",tb1.J0072 as tb1_J0072"
        sSql += ",tb1.J0073 as tb1_J0073"
        sSql += ",tb1.J0076 as tb1_J0076"
        sSql += ",tb1.J0081 as tb1_J0081"
        sSql += ",tb1.J0082 as tb1_J0082"
        sSql += ",tb1.J0083 as tb1_J0083"
        sSql += ",tb1.J0086 as tb1_J0086"
        sSql += ",tb1.J0091 as tb1_J0091"
        sSql += ",tb1.J0092 as tb1_J0092"
        sSql += ",tb1.J0093 as tb1_J0093"
        sSql += ",tb1.J0096 as tb1_J0096"
        sSql += ",tb1.J0101 as tb1_J0101"
        sSql += ",tb1.J0102 as tb1_J0102"
        sSql += ",tb1.J0103 as tb1_J0103"
        sSql += ",tb1.J0106 as tb1_J0106"
        sSql += ",tb1.J0111 as tb1_J0111"
        sSql += ",tb1.J0112 as tb1_J0112"
        sSql += ",tb1.J0113 as tb1_J0113"
        sSql += ",tb1.J0114 as tb1_J0114"
        sSql += ",tb1.J0115 as tb1_J0115"

        sSql += ",tb1.J0121 as tb1_J0121"
        sSql += ",tb1.J0122 as tb1_J0122"
        sSql += ",tb1.J0123 as tb1_J0123"
        sSql += ",tb1.J0124 as tb1_J0124"
        sSql += ",tb1.J0125 as tb1_J0125"
        sSql += ",tb1.J0132 as tb1_J0132"
        sSql += ",tb1.J0142 as tb1_J0142"

        sSql += ",tb1.J0151 as tb1_J0151"
        sSql += ",tb1.J0152 as tb1_J0152"
        sSql += ",tb1.J0153 as tb1_J0153"
        sSql += ",tb1.J0154 as tb1_J0154"
        sSql += ",tb1.J0155 as tb1_J0155"
        sSql += ",tb1.J0161 as tb1_J0161"
        sSql += ",tb1.J0162 as tb1_J0162"
        sSql += ",tb1.J0163 as tb1_J0163"
        sSql += ",tb1.J0164 as tb1_J0164"
        sSql += ",tb1.J0165 as tb1_J0165"
        sSql += ",tb1.J0171 as tb1_J0171"
        sSql += ",tb1.J0172 as tb1_J0172"
        sSql += ",tb1.J0173 as tb1_J0173"
        sSql += ",tb1.J0174 as tb1_J0174"
        sSql += ",tb1.J0175 as tb1_J0175"
        sSql += ",tb1.J0181 as tb1_J0181"
        sSql += ",tb1.J0182 as tb1_J0182"
        sSql += ",tb1.J0183 as tb1_J0183"
        sSql += ",tb1.J0184 as tb1_J0184"
        sSql += ",tb1.J0185 as tb1_J0185"

        sSql += ",tb1.J0191 as tb1_J0191"
        sSql += ",tb1.J0192 as tb1_J0192"
        sSql += ",tb1.J0193 as tb1_J0193"
        sSql += ",tb1.J0194 as tb1_J0194"
        sSql += ",tb1.J0195 as tb1_J0195"

        sSql += ",tb1.J0201 as tb1_J0201"
        sSql += ",tb1.J0202 as tb1_J0202"
        sSql += ",tb1.J0203 as tb1_J0203"
        sSql += ",tb1.J0204 as tb1_J0204"
        sSql += ",tb1.J0205 as tb1_J0205"


        ' Computed in VB, not in SQL: the result of cm.GetWareki for gﾈﾝﾄﾞ has all spaces removed
        ' and is embedded as a quoted literal, so every result row carries the same value.
        sSql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"

        '%%%%%% 2020.4.30
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        ' DateAdd with "yyyy" shifts gﾈﾝﾄﾞ by whole years, giving eleven literals for offsets -5
        ' through +5; for gﾈﾝﾄﾞ in year Y, Wareki2 comes from Y+2 and Wareki03 from Y-3. A 29
        ' February date moves to 28 February when the target year is not a leap year.
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        '%%%%%%%%%%%%%%%
        sSql += ", hm1.TNM as hm1_TNM"
        sSql += ", hm1.HNM as hm1_HNM"
        sSql += ", tm1.TNM as tm1_TNM"
        ' Uses the insurer's oldhcd when it is positive and hcd otherwise, formatted by to_char
        ' with 'FM000' as three zero-padded digits and no leading blank: oldhcd 0 with hcd 7 gives
        ' '007', and oldhcd 12 gives '012'. If no insurer row matched, both are null, and so is
        ' the result.
        sSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE–EDATE span contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki respectively; each gives null columns when no span matches.
        sSql += ", gm1.GENGO as gm1_GENGO"
        sSql += ", gm1.SDATE as gm1_SDATE"
        sSql += ", gm2.GENGO as gm2_GENGO"
        sSql += ", gm2.SDATE as gm2_SDATE"
        sSql += ", gm3.GENGO as gm3_GENGO"
        sSql += ", gm3.SDATE as gm3_SDATE"
        '委託業者ならば２ヶ月前
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is three months before gﾈﾝｹﾞﾂ when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or from 1 to 299 (And
        ' binds tighter than Or), and two months before otherwise. For example, with gﾈﾝｹﾞﾂ in
        ' month M, 150 gives M-3 and 300 gives M-2. Here the Date is concatenated through VB's
        ' default date-to-string conversion, not the yyyyMMdd form used in the joins below.
        sSql += ",'" & stuki & "' as stuki"

        ' JISY06公 supplies the figures. Both lookups are left joins, so a row with no matching
        ' insurer or prefecture still prints, with null names.
        sSql += " from JISY06公 as tb1"
        sSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Dates are rendered as yyyyMMdd so that comparing strings against SDATE and EDATE orders
        ' them as dates, which holds only while those columns use the same fixed-width form.
        sSql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") _
            & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") _
            & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") _
             & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"


        ' Restricts rows to the year gﾈﾝﾄﾞ (again through default Date-to-string conversion), the
        ' prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, HCD 999 and DIV 01, which SQL reads as the number 1. The hm1
        ' join therefore resolves the insurer row whose HCD is 999.
        sSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                                      & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                                      & " and  tb1.HCD = 999" _
                                      & " and  tb1.DIV = 01"
        sSql += " ORDER BY tb1.hcd "
        '2016.12.16 Add en

        sSql += ";"

        Try

            ' PrintExec receives the report label and the finished SQL; only a True return counts
            ' as success.
            If PrintExec("J05H公印", sSql) = True Then
                rtn = True
            End If

        Catch ex As Exception
            ' Prefixes the label to the message and keeps the original exception as
            ' InnerException, so callers can tell which report failed.
            Throw New Exception("J05H公印" & ex.Message, ex)
        End Try


        ' False here means PrintExec finished without throwing and without returning True.
        Return rtn
    End Function
#End Region
#Region "J07011公印"
    '********************************************************************
    'データ定義            ?
    'パラメータ            無し
    '関連Function          無し
    '機能    J07011印刷
    '備考                  ?
    '
    '********************************************************************
    Public Function J07011公印_Print() As Boolean
        ' Same result contract as J05H公印_Print: True only when PrintExec returns True.
        Dim rtn As Boolean = False

        Dim sSql As String = ""
        '2016.12.16 Add st
        sSql = "select "
        ' Reads JISY081公 with a wider column set than J05H公印_Print. J0001, J0063 and J0123 are
        ' appended after J0193, so the result's column order does not follow numeric order.
        sSql += " tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TCD as tb1_TCD"
        '%%%%%%↑2019.6.18　追加
        sSql += ",tb1.J0011 as tb1_J0011"
        sSql += ",tb1.J0012 as tb1_J0012"
        sSql += ",tb1.J0013 as tb1_J0013"
        sSql += ",tb1.J0014 as tb1_J0014"
        sSql += ",tb1.J0015 as tb1_J0015"
        sSql += ",tb1.J0016 as tb1_J0016"
        sSql += ",tb1.J0017 as tb1_J0017"
        sSql += ",tb1.J0018 as tb1_J0018"
        sSql += ",tb1.J0019 as tb1_J0019"

        sSql += ",tb1.J0021 as tb1_J0021"
        sSql += ",tb1.J0022 as tb1_J0022"
        sSql += ",tb1.J0023 as tb1_J0023"
        sSql += ",tb1.J0024 as tb1_J0024"
        sSql += ",tb1.J0025 as tb1_J0025"
        sSql += ",tb1.J0026 as tb1_J0026"
        sSql += ",tb1.J0027 as tb1_J0027"
        sSql += ",tb1.J0028 as tb1_J0028"
        sSql += ",tb1.J0029 as tb1_J0029"

        sSql += ",tb1.J0031 as tb1_J0031"
        sSql += ",tb1.J0032 as tb1_J0032"
        sSql += ",tb1.J0033 as tb1_J0033"
        sSql += ",tb1.J0034 as tb1_J0034"
        sSql += ",tb1.J0035 as tb1_J0035"
        sSql += ",tb1.J0036 as tb1_J0036"
        sSql += ",tb1.J0037 as tb1_J0037"
        sSql += ",tb1.J0038 as tb1_J0038"
        sSql += ",tb1.J0039 as tb1_J0039"

        sSql += ",tb1.J0041 as tb1_J0041"
        sSql += ",tb1.J0042 as tb1_J0042"
        sSql += ",tb1.J0043 as tb1_J0043"
        sSql += ",tb1.J0044 as tb1_J0044"
        sSql += ",tb1.J0045 as tb1_J0045"
        sSql += ",tb1.J0046 as tb1_J0046"
        sSql += ",tb1.J0047 as tb1_J0047"
        sSql += ",tb1.J0048 as tb1_J0048"
        sSql += ",tb1.J0049 as tb1_J0049"

        sSql += ",tb1.J0051 as tb1_J0051"
        sSql += ",tb1.J0052 as tb1_J0052"
        sSql += ",tb1.J0053 as tb1_J0053"
        sSql += ",tb1.J0054 as tb1_J0054"
        sSql += ",tb1.J0055 as tb1_J0055"
        sSql += ",tb1.J0056 as tb1_J0056"
        sSql += ",tb1.J0057 as tb1_J0057"
        sSql += ",tb1.J0058 as tb1_J0058"
        sSql += ",tb1.J0059 as tb1_J0059"

        sSql += ",tb1.J0061 as tb1_J0061"
        sSql += ",tb1.J0062 as tb1_J0062"
        sSql += ",tb1.J0071 as tb1_J0071"
        sSql += ",tb1.J0072 as tb1_J0072"
        sSql += ",tb1.J0073 as tb1_J0073"
        sSql += ",tb1.J0075 as tb1_J0075"
        sSql += ",tb1.J0076 as tb1_J0076"
        sSql += ",tb1.J0078 as tb1_J0078"
        sSql += ",tb1.J0079 as tb1_J0079"
        sSql += ",tb1.J0081 as tb1_J0081"
        sSql += ",tb1.J0082 as tb1_J0082"
        sSql += ",tb1.J0083 as tb1_J0083"
        sSql += ",tb1.J0085 as tb1_J0085"
        sSql += ",tb1.J0086 as tb1_J0086"
        sSql += ",tb1.J0088 as tb1_J0088"
        sSql += ",tb1.J0089 as tb1_J0089"
        sSql += ",tb1.J0091 as tb1_J0091"
        sSql += ",tb1.J0092 as tb1_J0092"
        sSql += ",tb1.J0093 as tb1_J0093"
        sSql += ",tb1.J0095 as tb1_J0095"
        sSql += ",tb1.J0096 as tb1_J0096"
        sSql += ",tb1.J0098 as tb1_J0098"
        sSql += ",tb1.J0099 as tb1_J0099"
        sSql += ",tb1.J0101 as tb1_J0101"
        sSql += ",tb1.J0102 as tb1_J0102"
        sSql += ",tb1.J0103 as tb1_J0103"
        sSql += ",tb1.J0105 as tb1_J0105"
        sSql += ",tb1.J0106 as tb1_J0106"
        sSql += ",tb1.J0108 as tb1_J0108"
        sSql += ",tb1.J0109 as tb1_J0109"

        sSql += ",tb1.J0111 as tb1_J0111"
        sSql += ",tb1.J0112 as tb1_J0112"
        sSql += ",tb1.J0113 as tb1_J0113"

        sSql += ",tb1.J0115 as tb1_J0115"
        sSql += ",tb1.J0116 as tb1_J0116"
        sSql += ",tb1.J0118 as tb1_J0118"
        sSql += ",tb1.J0119 as tb1_J0119"

        sSql += ",tb1.J0121 as tb1_J0121"
        sSql += ",tb1.J0122 as tb1_J0122"
        sSql += ",tb1.J0131 as tb1_J0131"
        sSql += ",tb1.J0132 as tb1_J0132"
        sSql += ",tb1.J0133 as tb1_J0133"
        sSql += ",tb1.J0134 as tb1_J0134"
        sSql += ",tb1.J0135 as tb1_J0135"
        sSql += ",tb1.J0136 as tb1_J0136"
        sSql += ",tb1.J0137 as tb1_J0137"
        sSql += ",tb1.J0138 as tb1_J0138"
        sSql += ",tb1.J0139 as tb1_J0139"

        sSql += ",tb1.J0141 as tb1_J0141"
        sSql += ",tb1.J0142 as tb1_J0142"
        sSql += ",tb1.J0143 as tb1_J0143"
        sSql += ",tb1.J0144 as tb1_J0144"
        sSql += ",tb1.J0145 as tb1_J0145"
        sSql += ",tb1.J0146 as tb1_J0146"
        sSql += ",tb1.J0147 as tb1_J0147"
        sSql += ",tb1.J0148 as tb1_J0148"
        sSql += ",tb1.J0149 as tb1_J0149"

        sSql += ",tb1.J0151 as tb1_J0151"
        sSql += ",tb1.J0152 as tb1_J0152"

        sSql += ",tb1.J0161 as tb1_J0161"
        sSql += ",tb1.J0162 as tb1_J0162"
        sSql += ",tb1.J0163 as tb1_J0163"

        sSql += ",tb1.J0165 as tb1_J0165"
        sSql += ",tb1.J0166 as tb1_J0166"

        sSql += ",tb1.J0167 as tb1_J0167"
        sSql += ",tb1.J0168 as tb1_J0168"
        sSql += ",tb1.J0169 as tb1_J0169"

        sSql += ",tb1.J0171 as tb1_J0171"
        sSql += ",tb1.J0172 as tb1_J0172"
        sSql += ",tb1.J0173 as tb1_J0173"

        sSql += ",tb1.J0175 as tb1_J0175"
        sSql += ",tb1.J0176 as tb1_J0176"

        sSql += ",tb1.J0177 as tb1_J0177"
        sSql += ",tb1.J0178 as tb1_J0178"
        sSql += ",tb1.J0179 as tb1_J0179"

        sSql += ",tb1.J0181 as tb1_J0181"
        sSql += ",tb1.J0182 as tb1_J0182"

        sSql += ",tb1.J0191 as tb1_J0191"
        sSql += ",tb1.J0192 as tb1_J0192"
        '2016.12.06　追加
        sSql += ",tb1.J0193 as tb1_J0193"

        '2019.6.18追加↓
        sSql += ",tb1.J0001 as tb1_J0001"
        sSql += ",tb1.J0063 as tb1_J0063"
        sSql += ",tb1.J0123 as tb1_J0123"

        ' The era literals and their -5 to +5 year offsets are built exactly as in J05H公印_Print,
        ' with spaces removed and one value shared by all rows.
        sSql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"

        '%%%%%% 2020.4.30
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sSql += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        '%%%%%%%%%%%%%%%

        sSql += ", hm1.TNM as hm1_TNM"
        sSql += ", hm1.HNM as hm1_HNM"
        sSql += ", tm1.TNM as tm1_TNM"
        ' Same rule as the other report: oldhcd when positive, otherwise hcd, padded to three
        ' digits, and null when no insurer row matched.
        sSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        sSql += ", gm1.GENGO as gm1_GENGO"
        sSql += ", gm1.SDATE as gm1_SDATE"
        sSql += ", gm2.GENGO as gm2_GENGO"
        sSql += ", gm2.SDATE as gm2_SDATE"
        sSql += ", gm3.GENGO as gm3_GENGO"
        sSql += ", gm3.SDATE as gm3_SDATE"
        '委託業者ならば２ヶ月前
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Same three-or-two-month rule on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as in J05H公印_Print, and the same default
        ' Date-to-string conversion for the literal.
        sSql += ",'" & stuki & "' as stuki"

        ' JISY081公 is joined to the same insurer, prefecture and GENGO lookups as JISY06公, so rows
        ' with no match keep null lookup columns.
        sSql += " from JISY081公 as tb1"
        sSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        sSql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") _
            & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") _
            & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") _
             & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"


        ' Unlike J05H公印_Print, there is no DIV condition, so rows with any DIV value for HCD 999
        ' in that year and prefecture are returned, ordered by hcd.
        sSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                                      & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & " and  tb1.HCD = 999"
        sSql += " ORDER BY tb1.hcd "
        '2016.12.16 Add en

        sSql += ";"

        Try

            ' The label J07011公印 is passed to PrintExec along with the SQL, and is also the prefix
            ' used when wrapping an error below.
            If PrintExec("J07011公印", sSql) = True Then
                rtn = True
            End If

        Catch ex As Exception
            ' Wraps the failure with the report label and keeps the original exception as inner,
            ' matching J05H公印_Print.
            Throw New Exception("J07011公印" & ex.Message, ex)
        End Try


        ' Returns True only after PrintExec has reported success for this report's SQL.
        Return rtn
    End Function
#End Region

End Class
