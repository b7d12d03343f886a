' Builds the data query for the "J07023印" report from the JISY0922 table and hands it to
' PrintExec, which decides whether the function reports success. The query joins each JISY0922 row
' with insurer, prefecture, status and era (GENGO) data. Every filter and date comes from globals
' (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1), so they must be set before this function
' is called. A single computed month, stmonth, is used twice: once as a constant output column and
' once to look up its era.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Configuration
Imports System.Web.HttpContext
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Imaging
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Returns False unless PrintExec returns True; any exception raised while printing is rethrown
    ''' with the report name prepended to its message.
    ''' </summary>
    Function J07023印_Print() As Boolean
        'Rnp_Report_Print
        '保険者選択  1
        J07023印_Print = False
        Dim stSQL As String
        ' Start month for the report period, derived from gﾈﾝｹﾞﾂ and the insurer number further
        ' below.
        Dim stmonth As DateTime
        stSQL = ""
        stSQL = "select "
        ' Each output column is aliased with its source table prefix, which keeps same-named
        ' columns apart, for example hm1.TNM becomes hm1_TNM and tm1.TNM becomes tm1_TNM.
        stSQL = stSQL & " tb1.NENDO as tb1_NENDO"
        stSQL = stSQL & ",tb1.TCD as tb1_TCD"
        stSQL = stSQL & ",tb1.HCD as tb1_HCD"
        stSQL = stSQL & ",tb1.J0011 as tb1_J0011"
        stSQL = stSQL & ",tb1.J0012 as tb1_J0012"
        stSQL = stSQL & ",tb1.J0013 as tb1_J0013"
        stSQL = stSQL & ",tb1.J0015 as tb1_J0015"
        stSQL = stSQL & ",tb1.J0016 as tb1_J0016"
        stSQL = stSQL & ",tb1.J0017 as tb1_J0017"
        stSQL = stSQL & ",tb1.J0018 as tb1_J0018"
        stSQL = stSQL & ",tb1.J0019 as tb1_J0019"
        stSQL = stSQL & ",tb1.J0021 as tb1_J0021"
        stSQL = stSQL & ",tb1.J0022 as tb1_J0022"
        stSQL = stSQL & ",tb1.J0023 as tb1_J0023"
        stSQL = stSQL & ",tb1.J0029 as tb1_J0029"
        stSQL = stSQL & ",tb1.J0025 as tb1_J0025"
        stSQL = stSQL & ",tb1.J0026 as tb1_J0026"
        stSQL = stSQL & ",tb1.J0027 as tb1_J0027"
        stSQL = stSQL & ",tb1.J0028 as tb1_J0028"
        stSQL = stSQL & ",tb1.J0031 as tb1_J0031"
        stSQL = stSQL & ",tb1.J0032 as tb1_J0032"
        stSQL = stSQL & ",tb1.J0033 as tb1_J0033"
        stSQL = stSQL & ",tb1.J0039 as tb1_J0039"
        stSQL = stSQL & ",tb1.J0035 as tb1_J0035"
        stSQL = stSQL & ",tb1.J0036 as tb1_J0036"
        stSQL = stSQL & ",tb1.J0037 as tb1_J0037"
        stSQL = stSQL & ",tb1.J0038 as tb1_J0038"
        stSQL = stSQL & ",tb1.J0041 as tb1_J0041"
        stSQL = stSQL & ",tb1.J0042 as tb1_J0042"
        stSQL = stSQL & ",tb1.J0043 as tb1_J0043"
        stSQL = stSQL & ",tb1.J0049 as tb1_J0049"
        stSQL = stSQL & ",tb1.J0045 as tb1_J0045"
        stSQL = stSQL & ",tb1.J0046 as tb1_J0046"
        stSQL = stSQL & ",tb1.J0047 as tb1_J0047"
        stSQL = stSQL & ",tb1.J0048 as tb1_J0048"
        stSQL = stSQL & ",tb1.J0051 as tb1_J0051"
        stSQL = stSQL & ",tb1.J0052 as tb1_J0052"
        stSQL = stSQL & ",tb1.J0053 as tb1_J0053"
        stSQL = stSQL & ",tb1.J0059 as tb1_J0059"
        stSQL = stSQL & ",tb1.J0055 as tb1_J0055"
        stSQL = stSQL & ",tb1.J0056 as tb1_J0056"
        stSQL = stSQL & ",tb1.J0057 as tb1_J0057"
        stSQL = stSQL & ",tb1.J0058 as tb1_J0058"
        stSQL = stSQL & ",tb1.J0061 as tb1_J0061"
        stSQL = stSQL & ",tb1.J0062 as tb1_J0062"
        stSQL = stSQL & ",tb1.J0071 as tb1_J0071"
        stSQL = stSQL & ",tb1.J0072 as tb1_J0072"
        stSQL = stSQL & ",tb1.J0073 as tb1_J0073"
        stSQL = stSQL & ",tb1.J0075 as tb1_J0075"
        stSQL = stSQL & ",tb1.J0076 as tb1_J0076"
        stSQL = stSQL & ",tb1.J0078 as tb1_J0078"
        stSQL = stSQL & ",tb1.J0079 as tb1_J0079"
        stSQL = stSQL & ",tb1.J0081 as tb1_J0081"
        stSQL = stSQL & ",tb1.J0082 as tb1_J0082"
        stSQL = stSQL & ",tb1.J0083 as tb1_J0083"
        stSQL = stSQL & ",tb1.J0085 as tb1_J0085"
        stSQL = stSQL & ",tb1.J0086 as tb1_J0086"
        stSQL = stSQL & ",tb1.J0088 as tb1_J0088"
        stSQL = stSQL & ",tb1.J0089 as tb1_J0089"
        stSQL = stSQL & ",tb1.J0091 as tb1_J0091"
        stSQL = stSQL & ",tb1.J0092 as tb1_J0092"
        stSQL = stSQL & ",tb1.J0093 as tb1_J0093"
        stSQL = stSQL & ",tb1.J0095 as tb1_J0095"
        stSQL = stSQL & ",tb1.J0096 as tb1_J0096"
        stSQL = stSQL & ",tb1.J0098 as tb1_J0098"
        stSQL = stSQL & ",tb1.J0099 as tb1_J0099"
        stSQL = stSQL & ",tb1.J0101 as tb1_J0101"
        stSQL = stSQL & ",tb1.J0102 as tb1_J0102"
        stSQL = stSQL & ",tb1.J0103 as tb1_J0103"
        stSQL = stSQL & ",tb1.J0105 as tb1_J0105"
        stSQL = stSQL & ",tb1.J0106 as tb1_J0106"
        stSQL = stSQL & ",tb1.J0108 as tb1_J0108"
        stSQL = stSQL & ",tb1.J0109 as tb1_J0109"
        stSQL = stSQL & ",tb1.J0111 as tb1_J0111"
        stSQL = stSQL & ",tb1.J0112 as tb1_J0112"
        stSQL = stSQL & ",tb1.J0113 as tb1_J0113"
        stSQL = stSQL & ",tb1.J0115 as tb1_J0115"
        stSQL = stSQL & ",tb1.J0116 as tb1_J0116"
        stSQL = stSQL & ",tb1.J0118 as tb1_J0118"
        stSQL = stSQL & ",tb1.J0119 as tb1_J0119"
        stSQL = stSQL & ",tb1.J0121 as tb1_J0121"
        stSQL = stSQL & ",tb1.J0122 as tb1_J0122"
        stSQL = stSQL & ",tb1.J0131 as tb1_J0131"
        stSQL = stSQL & ",tb1.J0132 as tb1_J0132"
        stSQL = stSQL & ",tb1.J0133 as tb1_J0133"
        stSQL = stSQL & ",tb1.J0139 as tb1_J0139"
        stSQL = stSQL & ",tb1.J0135 as tb1_J0135"
        stSQL = stSQL & ",tb1.J0136 as tb1_J0136"
        stSQL = stSQL & ",tb1.J0137 as tb1_J0137"
        stSQL = stSQL & ",tb1.J0138 as tb1_J0138"
        stSQL = stSQL & ",tb1.J0141 as tb1_J0141"
        stSQL = stSQL & ",tb1.J0142 as tb1_J0142"
        stSQL = stSQL & ",tb1.J0143 as tb1_J0143"
        stSQL = stSQL & ",tb1.J0149 as tb1_J0149"
        stSQL = stSQL & ",tb1.J0145 as tb1_J0145"
        stSQL = stSQL & ",tb1.J0146 as tb1_J0146"
        stSQL = stSQL & ",tb1.J0147 as tb1_J0147"
        stSQL = stSQL & ",tb1.J0148 as tb1_J0148"
        stSQL = stSQL & ",tb1.J0151 as tb1_J0151"
        stSQL = stSQL & ",tb1.J0152 as tb1_J0152"
        stSQL = stSQL & ",tb1.J0161 as tb1_J0161"
        stSQL = stSQL & ",tb1.J0162 as tb1_J0162"
        stSQL = stSQL & ",tb1.J0163 as tb1_J0163"
        stSQL = stSQL & ",tb1.J0165 as tb1_J0165"
        stSQL = stSQL & ",tb1.J0166 as tb1_J0166"
        stSQL = stSQL & ",tb1.J0167 as tb1_J0167"
        stSQL = stSQL & ",tb1.J0168 as tb1_J0168"
        stSQL = stSQL & ",tb1.J0169 as tb1_J0169"
        stSQL = stSQL & ",tb1.J0171 as tb1_J0171"
        stSQL = stSQL & ",tb1.J0172 as tb1_J0172"
        stSQL = stSQL & ",tb1.J0173 as tb1_J0173"
        stSQL = stSQL & ",tb1.J0175 as tb1_J0175"
        stSQL = stSQL & ",tb1.J0176 as tb1_J0176"
        stSQL = stSQL & ",tb1.J0177 as tb1_J0177"
        stSQL = stSQL & ",tb1.J0178 as tb1_J0178"
        stSQL = stSQL & ",tb1.J0179 as tb1_J0179"
        stSQL = stSQL & ",tb1.J0181 as tb1_J0181"
        stSQL = stSQL & ",tb1.J0182 as tb1_J0182"
        stSQL = stSQL & ",tb1.J0191 as tb1_J0191"
        stSQL = stSQL & ",tb1.J0192 as tb1_J0192"
        stSQL = stSQL & ",tb1.J0193 as tb1_J0193"
        stSQL = stSQL & ",tb1.J0001 as tb1_J0001"
        stSQL = stSQL & ", hm1.TNM as hm1_TNM"
        stSQL = stSQL & ", hm1.HNM as hm1_HNM"
        stSQL = stSQL & ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd instead of hcd when oldhcd is positive, formatted as three zero-padded
        ' digits with FM000, so 7 becomes '007'; when oldhcd is 0 or negative the current hcd is
        ' formatted the same way.
        stSQL = stSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        stSQL = stSQL & ", jm1.印刷F as jm1_印刷F"
        stSQL = stSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as a 24-hour HH24:MI:SS string rather than a raw time value.
        stSQL = stSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Three era lookups are made, one for each date: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for
        ' stmonth.
        stSQL = stSQL & ", gm1.GENGO as gm1_GENGO"
        stSQL = stSQL & ", gm1.SDATE as gm1_SDATE"
        stSQL = stSQL & ", gm2.GENGO as gm2_GENGO"
        stSQL = stSQL & ", gm2.SDATE as gm2_SDATE"
        stSQL = stSQL & ", gm3.GENGO as gm3_GENGO"
        stSQL = stSQL & ", gm3.SDATE as gm3_SDATE"

        ' Goes back three months from gﾈﾝｹﾞﾂ when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or in 1 to 299, and two
        ' months otherwise. For example, with gﾈﾝｹﾞﾂ in month 6, insurer 150 gives month 3 and
        ' insurer 500 gives month 4. IIf evaluates both DateAdd calls before choosing one.
        stmonth = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stmonth is embedded as a literal through DateTime's default string conversion, so every
        ' row carries the same stuki value, and its format follows the current culture.
        stSQL = stSQL & ",'" & stmonth & "' as stuki"

        ' Every join is a left join, so a JISY0922 row is still returned when no master, status or
        ' era row matches; the joined columns are then null.
        stSQL = stSQL & " from JISY0922 as tb1"
        stSQL = stSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        stSQL = stSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The subquery groups on every column it selects, which folds identical 状況F rows into one.
        ' DIV='J' sits in the ON clause, so rows with other DIV values only fail to match and
        ' never remove tb1 rows.
        stSQL = stSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The era range test compares yyyyMMdd strings, which sort in date order because they are
        ' fixed-width digits. If more than one GENGO row covered the date, each tb1 row would be
        ' repeated.
        stSQL = stSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        stSQL = stSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        stSQL = stSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stmonth.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stmonth.ToString("yyyyMMdd") & "'"
        ' gikbn1 is inlined as a constant, so it acts as a switch. When it is 0, only the insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. When it is 1, every insurer in the prefecture whose 保険者マスタ.SEL
        ' is 1 is selected. The HCD range of 1 to 299 applies in both modes, so gikbn1 = 0 with
        ' insurer 999 returns no rows.
        stSQL = stSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & " and  tb1.HCD between 001 and 299"
        ' Sorting by insurer code fixes the order in which rows reach the report.
        stSQL = stSQL & " order by tb1.hcd"
        stSQL = stSQL & ";"
        Try
            ' The report key "J07023印" and the finished SQL are the only inputs passed;
            ' PrintExec's Boolean result alone decides the return value.
            If PrintExec("J07023印", stSQL) Then
                J07023印_Print = True
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception, so its stack trace survives
            ' the rewrap.
            Throw New Exception("J07023印" + ex.Message, ex)
        End Try
    End Function


End Class
