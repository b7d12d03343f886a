' Builds and runs the queries for two printouts, JBG公印 over the JBNG table and J05公印 over JISY06公,
' and hands each query text to PrintExec under the report's name. Both functions take the same
' path: build a select string column by column, add era labels computed in code, join the insurer,
' prefecture and era masters, filter by the page's year, prefecture number and insurer code 999,
' then call PrintExec and pass on its result. They read the page members gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as they stand at call time, so these need the intended values
' before either function runs. A failure while printing comes back as a new exception whose
' message starts with the report name, with the original exception kept inside it.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web
Imports Microsoft.Reporting.WebForms
Imports System.Drawing.Printing
Imports System.Security.Cryptography

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "薬剤使用状況（一般）保険者公印"
    ''' <summary>
    ''' 薬剤使用状況（一般）保険者公印印刷
    ''' </summary>
    Public Function JBG公印_Print() As Boolean
        ' bln starts False and becomes True only when PrintExec returns True, so a False result
        ' means PrintExec finished without success rather than threw.
        Dim bln As Boolean = False
        Dim sql As String = ""

        'SQL生成
        sql = "select "
        'DataSource用SQL項目
        sql += " tb1.NENDO as tb1_NENDO" 'NENDO
        ' Each data column gets a tb1_ alias so it cannot clash with the hm1_, tm1_ and gm columns
        ' added later; renaming an alias changes the column name that the result passes on to
        ' PrintExec.
        sql += ",tb1.TCD as tb1_TCD" 'TCD
        sql += ",tb1.JB0071 as tb1_JB0071" 'JB0071
        sql += ",tb1.JB0072 as tb1_JB0072" 'JB0072
        sql += ",tb1.JB0073 as tb1_JB0073" 'JB0073
        sql += ",tb1.JB0075 as tb1_JB0075" 'JB0075
        sql += ",tb1.JB0082 as tb1_JB0082" 'JB0082
        sql += ",tb1.JB0083 as tb1_JB0083" 'JB0083
        sql += ",tb1.JB0085 as tb1_JB0085" 'JB0085
        sql += ",tb1.JB0091 as tb1_JB0091" 'JB0091
        sql += ",tb1.JB0092 as tb1_JB0092" 'JB0092
        sql += ",tb1.JB0093 as tb1_JB0093" 'JB0093
        sql += ",tb1.JB0095 as tb1_JB0095" 'JB0095
        sql += ",tb1.JB0101 as tb1_JB0101" 'JB0101
        sql += ",tb1.JB0102 as tb1_JB0102" 'JB0102
        sql += ",tb1.JB0103 as tb1_JB0103" 'JB0103
        sql += ",tb1.JB0105 as tb1_JB0105" 'JB0105
        sql += ",tb1.JB0111 as tb1_JB0111" 'JB0111
        sql += ",tb1.JB0112 as tb1_JB0112" 'JB0112
        sql += ",tb1.JB0113 as tb1_JB0113" 'JB0113
        sql += ",tb1.JB0115 as tb1_JB0115" 'JB0115
        sql += ",tb1.JB0011 as tb1_JB0011" 'JB0011
        sql += ",tb1.JB0012 as tb1_JB0012" 'JB0012
        sql += ",tb1.JB0013 as tb1_JB0013" 'JB0013
        sql += ",tb1.JB0014 as tb1_JB0014" 'JB0014
        sql += ",tb1.JB0015 as tb1_JB0015" 'JB0015
        sql += ",tb1.JB0021 as tb1_JB0021" 'JB0021
        sql += ",tb1.JB0022 as tb1_JB0022" 'JB0022
        sql += ",tb1.JB0023 as tb1_JB0023" 'JB0023
        sql += ",tb1.JB0024 as tb1_JB0024" 'JB0024
        sql += ",tb1.JB0025 as tb1_JB0025" 'JB0025
        sql += ",tb1.JB0031 as tb1_JB0031" 'JB0031
        sql += ",tb1.JB0032 as tb1_JB0032" 'JB0032
        sql += ",tb1.JB0033 as tb1_JB0033" 'JB0033
        sql += ",tb1.JB0034 as tb1_JB0034" 'JB0034
        sql += ",tb1.JB0035 as tb1_JB0035" 'JB0035
        sql += ",tb1.JB0041 as tb1_JB0041" 'JB0041
        sql += ",tb1.JB0042 as tb1_JB0042" 'JB0042
        sql += ",tb1.JB0043 as tb1_JB0043" 'JB0043
        sql += ",tb1.JB0044 as tb1_JB0044" 'JB0044
        sql += ",tb1.JB0045 as tb1_JB0045" 'JB0045
        sql += ",tb1.JB0051 as tb1_JB0051" 'JB0051
        sql += ",tb1.JB0052 as tb1_JB0052" 'JB0052
        sql += ",tb1.JB0053 as tb1_JB0053" 'JB0053
        sql += ",tb1.JB0054 as tb1_JB0054" 'JB0054
        sql += ",tb1.JB0055 as tb1_JB0055" 'JB0055
        sql += ",tb1.JB0061 as tb1_JB0061" 'JB0061
        sql += ",tb1.JB0062 as tb1_JB0062" 'JB0062
        sql += ",tb1.JB0063 as tb1_JB0063" 'JB0063
        sql += ",tb1.JB0064 as tb1_JB0064" 'JB0064
        sql += ",tb1.JB0065 as tb1_JB0065" 'JB0065
        sql += ",tb1.HCD as tb1_HCD" 'HCD
        sql += ",tb1.JB0121 as tb1_JB0121" 'JB0121
        sql += ",tb1.JB0122 as tb1_JB0122" 'JB0122
        sql += ",tb1.JB0123 as tb1_JB0123" 'JB0123
        sql += ",tb1.JB0125 as tb1_JB0125" 'JB0125
        sql += ",tb1.JB0131 as tb1_JB0131" 'JB0131
        sql += ",tb1.JB0132 as tb1_JB0132" 'JB0132
        sql += ",tb1.JB0133 as tb1_JB0133" 'JB0133
        sql += ",tb1.JB0135 as tb1_JB0135" 'JB0135
        '年度
        sql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki" 'Wareki
        ' Wareki1 to Wareki5 are era-year labels for one to five years after gﾈﾝﾄﾞ; each is the
        ' cm.GetWareki text for the shifted date with every space removed, embedded as a quoted
        ' literal so that every row carries the same labels.
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1" 'Wareki1
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2" 'Wareki2
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3" 'Wareki3
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4" 'Wareki4
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5" 'Wareki5
        ' The negative offsets count back, so Wareki01 is the year before gﾈﾝﾄﾞ and Wareki05 is
        ' five years before it.
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01" 'Wareki01
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02" 'Wareki02
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03" 'Wareki03
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04" 'Wareki04
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05" 'Wareki05

        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' hm1_hcd shows the insurer's older code when oldhcd is positive and its current code
        ' otherwise, as three zero-padded digits: oldhcd 0 with hcd 7 gives 007, and oldhcd 12
        ' gives 012. With no matching insurer row both values are null, and so is the result.
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        'ﾀｲﾄﾙ和暦
        sql += ", gm1.GENGO as gm1_GENGO"
        ' The three GENGO joins supply an era name and start date for three dates: gm1 for gﾈﾝﾄﾞ,
        ' gm2 for gﾈﾝｹﾞﾂ and gm3 for dt below.
        sql += ", gm1.SDATE as gm1_SDATE"

        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"

        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"

        ' VB evaluates And before Or, so the test reads as a code from 1 to 299, or code 0, or
        ' code 999. Those codes step back three months from gﾈﾝｹﾞﾂ and every other code steps back
        ' two: with gﾈﾝｹﾞﾂ in June, code 150 gives March and code 300 gives April. IIf evaluates
        ' both DateAdd calls and returns an Object, which is converted to DateTime on assignment.
        Dim dt As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' stuki embeds dt through the default DateTime string conversion, so its text follows the
        ' current culture, unlike the fixed yyyyMMdd form that the joins below use.
        sql += ",'" & dt & "' as stuki"

        sql += " from JBNG as tb1"
        ' The left joins keep every tb1 row even when no insurer or prefecture master row matches;
        ' the master columns are then null.
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' An era row matches when its SDATE to EDATE range contains the date, and fixed-width
        ' yyyyMMdd strings compare in date order. If no era covers the date, the gm1 columns are
        ' null; if two ranges cover it, each tb1 row appears twice.
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & dt.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dt.ToString("yyyyMMdd") & "'"

        'WHERE
        sql += "  where tb1.NENDO =  '" & (gﾈﾝﾄﾞ) & "' " ' NENDO
        ' NENDO is compared with the default string form of gﾈﾝﾄﾞ, not the yyyyMMdd form, while
        ' TCD is appended unquoted as a number.
        sql += " and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() ' TCD
        ' Only insurer code 999 is selected, whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds; that member affects only
        ' dt above.
        sql += " and  tb1.HCD = 999"    ' HCD

        sql += " ORDER BY tb1.hcd "
        sql += ";"
        ' SQL END

        Try

            ' PrintExec receives the report name and the finished query text, and its result alone
            ' decides the return value.
            If PrintExec("JBG公印", sql) = True Then
                '印刷実行
                bln = True

            End If

        Catch ex As Exception
            ' The report name is joined to the message with no separator, and ex stays attached as
            ' the inner exception.
            Throw New Exception("JBG公印" & ex.Message, ex)

        End Try

        ' This is reached only when no exception was raised.
        Return bln
    End Function

#End Region

#Region "集計表06_公印"
    ''' <summary>
    ''' 集計表06_公印印刷
    ''' </summary>
    Public Function J05公印_Print() As Boolean
        ' Same flow as JBG公印_Print, but it reads JISY06公 and passes J05公印 to PrintExec.
        Dim bln As Boolean = False
        Dim sql As String = ""

        'SQL生成
        sql = "select "
        'DataSource用SQL項目
        sql += " tb1.NENDO as tb1_NENDO" 'NENDO
        sql += ",tb1.TCD as tb1_TCD" 'TCD
        ' Unlike the JBG query, HCD comes near the top here, and the groups are uneven: some read
        ' only one column, such as J0032, J0042, J0132 or J0142.
        sql += ",tb1.HCD as tb1_HCD" 'HCD
        sql += ",tb1.J0011 as tb1_J0011" 'J0011
        sql += ",tb1.J0012 as tb1_J0012" 'J0012
        sql += ",tb1.J0013 as tb1_J0013" 'J0013
        sql += ",tb1.J0016 as tb1_J0016" 'J0016
        sql += ",tb1.J0021 as tb1_J0021" 'J0021
        sql += ",tb1.J0022 as tb1_J0022" 'J0022
        sql += ",tb1.J0023 as tb1_J0023" 'J0023
        sql += ",tb1.J0026 as tb1_J0026" 'J0026
        sql += ",tb1.J0032 as tb1_J0032" 'J0032
        sql += ",tb1.J0042 as tb1_J0042" 'J0042
        sql += ",tb1.J0051 as tb1_J0051" 'J0051
        sql += ",tb1.J0052 as tb1_J0052" 'J0052
        sql += ",tb1.J0053 as tb1_J0053" 'J0053
        sql += ",tb1.J0056 as tb1_J0056" 'J0056
        sql += ",tb1.J0061 as tb1_J0061" 'J0061
        sql += ",tb1.J0062 as tb1_J0062" 'J0062
        sql += ",tb1.J0063 as tb1_J0063" 'J0063
        sql += ",tb1.J0066 as tb1_J0066" 'J0066
        sql += ",tb1.J0071 as tb1_J0071" 'J0071
        sql += ",tb1.J0072 as tb1_J0072" 'J0072
        sql += ",tb1.J0073 as tb1_J0073" 'J0073
        sql += ",tb1.J0076 as tb1_J0076" 'J0076
        sql += ",tb1.J0081 as tb1_J0081" 'J0081
        sql += ",tb1.J0082 as tb1_J0082" 'J0082
        sql += ",tb1.J0083 as tb1_J0083" 'J0083
        sql += ",tb1.J0086 as tb1_J0086" 'J0086
        sql += ",tb1.J0091 as tb1_J0091" 'J0091
        sql += ",tb1.J0092 as tb1_J0092" 'J0092
        sql += ",tb1.J0093 as tb1_J0093" 'J0093
        sql += ",tb1.J0096 as tb1_J0096" 'J0096
        sql += ",tb1.J0101 as tb1_J0101" 'J0101
        sql += ",tb1.J0102 as tb1_J0102" 'J0102
        sql += ",tb1.J0103 as tb1_J0103" 'J0103
        sql += ",tb1.J0106 as tb1_J0106" 'J0106
        sql += ",tb1.J0111 as tb1_J0111" 'J0111
        sql += ",tb1.J0112 as tb1_J0112" 'J0112
        sql += ",tb1.J0113 as tb1_J0113" 'J0113
        sql += ",tb1.J0114 as tb1_J0114" 'J0114
        sql += ",tb1.J0115 as tb1_J0115" 'J0115
        sql += ",tb1.J0121 as tb1_J0121" 'J0121
        sql += ",tb1.J0122 as tb1_J0122" 'J0122
        sql += ",tb1.J0123 as tb1_J0123" 'J0123
        sql += ",tb1.J0124 as tb1_J0124" 'J0124
        sql += ",tb1.J0125 as tb1_J0125" 'J0125
        sql += ",tb1.J0132 as tb1_J0132" 'J0132
        sql += ",tb1.J0142 as tb1_J0142" 'J0142
        sql += ",tb1.J0151 as tb1_J0151" 'J0151
        sql += ",tb1.J0152 as tb1_J0152" 'J0152
        sql += ",tb1.J0153 as tb1_J0153" 'J0153
        sql += ",tb1.J0154 as tb1_J0154" 'J0154
        sql += ",tb1.J0155 as tb1_J0155" 'J0155
        sql += ",tb1.J0161 as tb1_J0161" 'J0161
        sql += ",tb1.J0162 as tb1_J0162" 'J0162
        sql += ",tb1.J0163 as tb1_J0163" 'J0163
        sql += ",tb1.J0164 as tb1_J0164" 'J0164
        sql += ",tb1.J0165 as tb1_J0165" 'J0165
        sql += ",tb1.J0171 as tb1_J0171" 'J0171
        sql += ",tb1.J0172 as tb1_J0172" 'J0172
        sql += ",tb1.J0173 as tb1_J0173" 'J0173
        sql += ",tb1.J0174 as tb1_J0174" 'J0174
        sql += ",tb1.J0175 as tb1_J0175" 'J0175
        sql += ",tb1.J0181 as tb1_J0181" 'J0181
        sql += ",tb1.J0182 as tb1_J0182" 'J0182
        sql += ",tb1.J0183 as tb1_J0183" 'J0183
        sql += ",tb1.J0184 as tb1_J0184" 'J0184
        sql += ",tb1.J0185 as tb1_J0185" 'J0185
        sql += ",tb1.J0191 as tb1_J0191" 'J0191
        sql += ",tb1.J0192 as tb1_J0192" 'J0192
        sql += ",tb1.J0193 as tb1_J0193" 'J0193
        sql += ",tb1.J0194 as tb1_J0194" 'J0194
        sql += ",tb1.J0195 as tb1_J0195" 'J0195
        sql += ",tb1.J0201 as tb1_J0201" 'J0201
        sql += ",tb1.J0202 as tb1_J0202" 'J0202
        sql += ",tb1.J0203 as tb1_J0203" 'J0203
        sql += ",tb1.J0204 as tb1_J0204" 'J0204
        sql += ",tb1.J0205 as tb1_J0205" 'J0205
        '年度
        sql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki" 'Wareki
        ' Same ten year offsets from gﾈﾝﾄﾞ as in JBG公印_Print, with spaces removed from each label.
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1" 'Wareki1
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2" 'Wareki2
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3" 'Wareki3
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4" 'Wareki4
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5" 'Wareki5
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01" 'Wareki01
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02" 'Wareki02
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03" 'Wareki03
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04" 'Wareki04
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05" 'Wareki05

        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' Same choice as above: the old code when it is positive, otherwise the current code,
        ' padded to three digits.
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        'ﾀｲﾄﾙ和暦
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"

        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"

        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"

        ' Same month rule: codes 0, 1 to 299 and 999 go back three months from gﾈﾝｹﾞﾂ, and all
        ' others go back two.
        Dim dt As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' Culture-dependent text, as in the JBG query, while gm3 below matches on the yyyyMMdd
        ' form of the same dt.
        sql += ",'" & dt & "' as stuki"

        sql += " from JISY06公 as tb1"
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Era ranges are matched by comparing fixed-width strings; a date that no range covers
        ' leaves the era columns null.
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & dt.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dt.ToString("yyyyMMdd") & "'"

        'WHERE
        sql += "  where tb1.NENDO =  '" & (gﾈﾝﾄﾞ) & "' " ' NENDO
        ' NENDO uses the default string form of gﾈﾝﾄﾞ, and TCD is appended as an unquoted number.
        sql += " and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() ' TCD
        sql += " and  tb1.HCD = 999 "    ' HCD
        ' The extra DIV filter is not in the JBG query; the unquoted 00 is a numeric literal equal
        ' to 0.
        sql += " and  tb1.DIV = 00"    ' DIV


        sql += " ORDER BY tb1.hcd "
        sql += ";"
        ' SQL END

        Try

            ' The report name given here is also the prefix used in the exception message below.
            If PrintExec("J05公印", sql) = True Then
                '印刷実行
                bln = True

            End If

        Catch ex As Exception
            ' Wraps any failure with the report name in front and keeps the original as the inner
            ' exception.
            Throw New Exception("J05公印" & ex.Message, ex)

        End Try

        ' True only when PrintExec returned True.
        Return bln
    End Function

#End Region

End Class
