' Two print routines that each build one SELECT and pass it, with a report name, to PrintExec.
' Each reads one row set from its own source table for the current fiscal year, prefecture and
' insurer code 999. The rows are joined to the insurer, prefecture and GENGO master tables, and
' computed year labels and a reference date are added as constant columns. Both routines read the
' shared values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the helper cm, so these must be
' set before either is called. The two differ only in source table and report name.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports Microsoft.Reporting.WebForms
Imports TALBETRA.ClsReportJ
Imports TALBETRA.ClsCommon2

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the query for the J07034公印 report from JISY0933公 and returns True only when PrintExec
    ''' reports success. A False result with no exception means PrintExec itself returned False.
    ''' </summary>
    Public Function J07034公印_Print() As Boolean

        ' The result starts as False, so every path that does not reach the success branch returns
        ' False.
        J07034公印_Print = False

        Dim sql As String = ""

        ' Every selected column gets an alias prefixed with its table alias, such as tb1_, hm1_ or
        ' tm1_. This keeps hm1.TNM and tm1.TNM apart in the result, since both columns share the
        ' name TNM.
        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0012 as tb1_J0012"
        sql = sql & ",tb1.J0013 as tb1_J0013"
        sql = sql & ",tb1.J0015 as tb1_J0015"
        sql = sql & ",tb1.J0016 as tb1_J0016"
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & ",tb1.J0018 as tb1_J0018"
        sql = sql & ",tb1.J0019 as tb1_J0019"
        sql = sql & ",tb1.J0021 as tb1_J0021"
        sql = sql & ",tb1.J0022 as tb1_J0022"
        sql = sql & ",tb1.J0023 as tb1_J0023"
        sql = sql & ",tb1.J0025 as tb1_J0025"
        sql = sql & ",tb1.J0026 as tb1_J0026"
        sql = sql & ",tb1.J0027 as tb1_J0027"
        sql = sql & ",tb1.J0028 as tb1_J0028"
        sql = sql & ",tb1.J0029 as tb1_J0029"
        sql = sql & ",tb1.J0031 as tb1_J0031"
        sql = sql & ",tb1.J0032 as tb1_J0032"
        sql = sql & ",tb1.J0033 as tb1_J0033"
        sql = sql & ",tb1.J0035 as tb1_J0035"
        sql = sql & ",tb1.J0036 as tb1_J0036"
        sql = sql & ",tb1.J0037 as tb1_J0037"
        sql = sql & ",tb1.J0038 as tb1_J0038"
        sql = sql & ",tb1.J0039 as tb1_J0039"
        sql = sql & ",tb1.J0041 as tb1_J0041"
        sql = sql & ",tb1.J0042 as tb1_J0042"
        sql = sql & ",tb1.J0043 as tb1_J0043"
        sql = sql & ",tb1.J0045 as tb1_J0045"
        sql = sql & ",tb1.J0046 as tb1_J0046"
        sql = sql & ",tb1.J0047 as tb1_J0047"
        sql = sql & ",tb1.J0048 as tb1_J0048"
        sql = sql & ",tb1.J0049 as tb1_J0049"
        sql = sql & ",tb1.J0051 as tb1_J0051"
        sql = sql & ",tb1.J0052 as tb1_J0052"
        sql = sql & ",tb1.J0053 as tb1_J0053"
        sql = sql & ",tb1.J0055 as tb1_J0055"
        sql = sql & ",tb1.J0056 as tb1_J0056"
        sql = sql & ",tb1.J0057 as tb1_J0057"
        sql = sql & ",tb1.J0058 as tb1_J0058"
        sql = sql & ",tb1.J0059 as tb1_J0059"
        sql = sql & ",tb1.J0061 as tb1_J0061"
        sql = sql & ",tb1.J0062 as tb1_J0062"
        sql = sql & ",tb1.J0071 as tb1_J0071"
        sql = sql & ",tb1.J0072 as tb1_J0072"
        sql = sql & ",tb1.J0073 as tb1_J0073"
        sql = sql & ",tb1.J0075 as tb1_J0075"
        sql = sql & ",tb1.J0076 as tb1_J0076"
        sql = sql & ",tb1.J0078 as tb1_J0078"
        sql = sql & ",tb1.J0079 as tb1_J0079"
        sql = sql & ",tb1.J0081 as tb1_J0081"
        sql = sql & ",tb1.J0082 as tb1_J0082"
        sql = sql & ",tb1.J0083 as tb1_J0083"
        sql = sql & ",tb1.J0085 as tb1_J0085"
        sql = sql & ",tb1.J0086 as tb1_J0086"
        sql = sql & ",tb1.J0088 as tb1_J0088"
        sql = sql & ",tb1.J0089 as tb1_J0089"
        sql = sql & ",tb1.J0091 as tb1_J0091"
        sql = sql & ",tb1.J0092 as tb1_J0092"
        sql = sql & ",tb1.J0093 as tb1_J0093"
        sql = sql & ",tb1.J0095 as tb1_J0095"
        sql = sql & ",tb1.J0096 as tb1_J0096"
        sql = sql & ",tb1.J0098 as tb1_J0098"
        sql = sql & ",tb1.J0099 as tb1_J0099"
        sql = sql & ",tb1.J0101 as tb1_J0101"
        sql = sql & ",tb1.J0102 as tb1_J0102"
        sql = sql & ",tb1.J0103 as tb1_J0103"
        sql = sql & ",tb1.J0105 as tb1_J0105"
        sql = sql & ",tb1.J0106 as tb1_J0106"
        sql = sql & ",tb1.J0108 as tb1_J0108"
        sql = sql & ",tb1.J0109 as tb1_J0109"
        sql = sql & ",tb1.J0111 as tb1_J0111"
        sql = sql & ",tb1.J0112 as tb1_J0112"
        sql = sql & ",tb1.J0113 as tb1_J0113"
        sql = sql & ",tb1.J0115 as tb1_J0115"
        sql = sql & ",tb1.J0116 as tb1_J0116"
        sql = sql & ",tb1.J0118 as tb1_J0118"
        sql = sql & ",tb1.J0119 as tb1_J0119"
        sql = sql & ",tb1.J0121 as tb1_J0121"
        sql = sql & ",tb1.J0122 as tb1_J0122"
        sql = sql & ",tb1.J0131 as tb1_J0131"
        sql = sql & ",tb1.J0132 as tb1_J0132"
        sql = sql & ",tb1.J0133 as tb1_J0133"
        sql = sql & ",tb1.J0135 as tb1_J0135"
        sql = sql & ",tb1.J0136 as tb1_J0136"
        sql = sql & ",tb1.J0137 as tb1_J0137"
        sql = sql & ",tb1.J0138 as tb1_J0138"
        sql = sql & ",tb1.J0139 as tb1_J0139"
        sql = sql & ",tb1.J0141 as tb1_J0141"
        sql = sql & ",tb1.J0142 as tb1_J0142"
        sql = sql & ",tb1.J0143 as tb1_J0143"
        sql = sql & ",tb1.J0145 as tb1_J0145"
        sql = sql & ",tb1.J0146 as tb1_J0146"
        sql = sql & ",tb1.J0147 as tb1_J0147"
        sql = sql & ",tb1.J0148 as tb1_J0148"
        sql = sql & ",tb1.J0149 as tb1_J0149"
        sql = sql & ",tb1.J0151 as tb1_J0151"
        sql = sql & ",tb1.J0152 as tb1_J0152"
        sql = sql & ",tb1.J0161 as tb1_J0161"
        sql = sql & ",tb1.J0162 as tb1_J0162"
        sql = sql & ",tb1.J0163 as tb1_J0163"
        sql = sql & ",tb1.J0165 as tb1_J0165"
        sql = sql & ",tb1.J0166 as tb1_J0166"
        sql = sql & ",tb1.J0167 as tb1_J0167"
        sql = sql & ",tb1.J0168 as tb1_J0168"
        sql = sql & ",tb1.J0169 as tb1_J0169"
        sql = sql & ",tb1.J0171 as tb1_J0171"
        sql = sql & ",tb1.J0172 as tb1_J0172"
        sql = sql & ",tb1.J0173 as tb1_J0173"
        sql = sql & ",tb1.J0175 as tb1_J0175"
        sql = sql & ",tb1.J0176 as tb1_J0176"
        sql = sql & ",tb1.J0177 as tb1_J0177"
        sql = sql & ",tb1.J0178 as tb1_J0178"
        sql = sql & ",tb1.J0179 as tb1_J0179"
        sql = sql & ",tb1.J0181 as tb1_J0181"
        sql = sql & ",tb1.J0182 as tb1_J0182"
        sql = sql & ",tb1.J0191 as tb1_J0191"
        sql = sql & ",tb1.J0192 as tb1_J0192"
        sql = sql & ",tb1.J0193 as tb1_J0193"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        ' The Wareki columns are computed in VB and spliced in as quoted literals, so every row
        ' carries the same eleven labels. They cover gﾈﾝﾄﾞ itself and years +1 to +5 and -1 to -5,
        ' with spaces removed. For example, if gﾈﾝﾄﾞ is 2020-04-01, Wareki3 holds the label
        ' cm.GetWareki gives for 2023-04-01.
        sql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' The negative offsets use a leading 0 in the alias, so Wareki01 is one year back while
        ' Wareki1 is one year ahead. Both names must stay distinct for the columns to be told
        ' apart.
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        sql = sql & ", hm1.TNM as hm1_TNM"
        sql = sql & ", hm1.HNM as hm1_HNM"
        sql = sql & ", tm1.TNM as tm1_TNM"
        ' The code prefers oldhcd when it is positive and otherwise uses hcd, formatted by to_char
        ' with 'FM000' as three zero-padded digits with no padding space. For example, oldhcd 0
        ' with hcd 7 gives "007", and oldhcd 12 gives "012". With no matching insurer row, hm1 is
        ' all NULL, and so is this column.
        sql = sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' gm1, gm2 and gm3 are the GENGO rows whose date range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki
        ' respectively. Their GENGO and SDATE values are returned side by side.
        sql = sql & ", gm1.GENGO as gm1_GENGO"
        sql = sql & ", gm1.SDATE as gm1_SDATE"
        sql = sql & ", gm2.GENGO as gm2_GENGO"
        sql = sql & ", gm2.SDATE as gm2_SDATE"
        sql = sql & ", gm3.GENGO as gm3_GENGO"
        sql = sql & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' stuki is three months before gﾈﾝｹﾞﾂ when the insurer number is 1 to 299, 0 or 999, and
        ' two months before it otherwise. And binds tighter than Or, so the test is (>=1 And
        ' <=299) Or =0 Or =999. For example, with gﾈﾝｹﾞﾂ 2021-06-01, number 150 gives 2021-03-01
        ' and number 300 gives 2021-04-01. IIf evaluates both DateAdd calls and returns Object,
        ' which Option Strict Off lets convert to Date.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' This literal uses the default Date-to-string conversion, so its text follows the current
        ' culture. The GENGO joins below use the fixed yyyyMMdd form instead.
        sql = sql & ",'" & stuki & "' as stuki"

        ' Each routine reads its own source table; everything after this point is shared in shape
        ' between the two.
        sql = sql & " from JISY0933公 as tb1"
        ' The insurer join matches both prefecture and insurer code. Because the WHERE clause
        ' fixes HCD to 999, only the insurer row with HCD 999 can attach.
        sql = sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql = sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GENGO joins are not linked to tb1; each picks the era rows whose SDATE..EDATE range
        ' covers one date. They compare yyyyMMdd strings, which order correctly as text because
        ' the width is fixed and the year comes first. If no row covers the date, the gm columns
        ' are NULL; if ranges overlap, each tb1 row is repeated once per matching era row.
        sql = sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql = sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' stuki must be assigned before this line, because the same value feeds both this join and
        ' the stuki column.
        sql = sql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with the default string form of the Date gﾈﾝﾄﾞ, so a match depends on
        ' NENDO being stored in that same textual form.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' The prefecture number is appended unquoted, so the TCD comparison is numeric.
        sql = sql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' The insurer code is fixed to 999, so every returned row has the same hcd. ORDER BY hcd
        ' therefore leaves the relative order of those rows to the database.
        sql = sql & " and  tb1.HCD = 999"
        sql = sql & " ORDER BY tb1.hcd "
        sql = sql & ";"

        Try
            ' PrintExec receives the report name and the finished SQL. Only an explicit True from
            ' it turns the result True.
            If PrintExec("J07034公印", sql) = True Then
                J07034公印_Print = True
            End If
        Catch ex As Exception
            ' Any exception is rethrown with the report name put directly in front of the original
            ' message, with no separator. The original exception is kept as InnerException.
            Throw New Exception("J07034公印" & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Builds the query for the J07035公印 report from JISY0823公. The query is otherwise identical to
    ''' the one in J07034公印_Print, so a change to columns, joins or filters in one usually has to be
    ''' made in the other to keep the two reports consistent.
    ''' </summary>
    Public Function J07035公印_Print() As Boolean

        ' The result starts as False, so only the success branch below can make it True.
        J07035公印_Print = False

        Dim sql As String = ""

        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0012 as tb1_J0012"
        sql = sql & ",tb1.J0013 as tb1_J0013"
        sql = sql & ",tb1.J0015 as tb1_J0015"
        sql = sql & ",tb1.J0016 as tb1_J0016"
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & ",tb1.J0018 as tb1_J0018"
        sql = sql & ",tb1.J0019 as tb1_J0019"
        sql = sql & ",tb1.J0021 as tb1_J0021"
        sql = sql & ",tb1.J0022 as tb1_J0022"
        sql = sql & ",tb1.J0023 as tb1_J0023"
        sql = sql & ",tb1.J0025 as tb1_J0025"
        sql = sql & ",tb1.J0026 as tb1_J0026"
        sql = sql & ",tb1.J0027 as tb1_J0027"
        sql = sql & ",tb1.J0028 as tb1_J0028"
        sql = sql & ",tb1.J0029 as tb1_J0029"
        sql = sql & ",tb1.J0031 as tb1_J0031"
        sql = sql & ",tb1.J0032 as tb1_J0032"
        sql = sql & ",tb1.J0033 as tb1_J0033"
        sql = sql & ",tb1.J0035 as tb1_J0035"
        sql = sql & ",tb1.J0036 as tb1_J0036"
        sql = sql & ",tb1.J0037 as tb1_J0037"
        sql = sql & ",tb1.J0038 as tb1_J0038"
        sql = sql & ",tb1.J0039 as tb1_J0039"
        sql = sql & ",tb1.J0041 as tb1_J0041"
        sql = sql & ",tb1.J0042 as tb1_J0042"
        sql = sql & ",tb1.J0043 as tb1_J0043"
        sql = sql & ",tb1.J0045 as tb1_J0045"
        sql = sql & ",tb1.J0046 as tb1_J0046"
        sql = sql & ",tb1.J0047 as tb1_J0047"
        sql = sql & ",tb1.J0048 as tb1_J0048"
        sql = sql & ",tb1.J0049 as tb1_J0049"
        sql = sql & ",tb1.J0051 as tb1_J0051"
        sql = sql & ",tb1.J0052 as tb1_J0052"
        sql = sql & ",tb1.J0053 as tb1_J0053"
        sql = sql & ",tb1.J0055 as tb1_J0055"
        sql = sql & ",tb1.J0056 as tb1_J0056"
        sql = sql & ",tb1.J0057 as tb1_J0057"
        sql = sql & ",tb1.J0058 as tb1_J0058"
        sql = sql & ",tb1.J0059 as tb1_J0059"
        sql = sql & ",tb1.J0061 as tb1_J0061"
        sql = sql & ",tb1.J0062 as tb1_J0062"
        sql = sql & ",tb1.J0071 as tb1_J0071"
        sql = sql & ",tb1.J0072 as tb1_J0072"
        sql = sql & ",tb1.J0073 as tb1_J0073"
        sql = sql & ",tb1.J0075 as tb1_J0075"
        sql = sql & ",tb1.J0076 as tb1_J0076"
        sql = sql & ",tb1.J0078 as tb1_J0078"
        sql = sql & ",tb1.J0079 as tb1_J0079"
        sql = sql & ",tb1.J0081 as tb1_J0081"
        sql = sql & ",tb1.J0082 as tb1_J0082"
        sql = sql & ",tb1.J0083 as tb1_J0083"
        sql = sql & ",tb1.J0085 as tb1_J0085"
        sql = sql & ",tb1.J0086 as tb1_J0086"
        sql = sql & ",tb1.J0088 as tb1_J0088"
        sql = sql & ",tb1.J0089 as tb1_J0089"
        sql = sql & ",tb1.J0091 as tb1_J0091"
        sql = sql & ",tb1.J0092 as tb1_J0092"
        sql = sql & ",tb1.J0093 as tb1_J0093"
        sql = sql & ",tb1.J0095 as tb1_J0095"
        sql = sql & ",tb1.J0096 as tb1_J0096"
        sql = sql & ",tb1.J0098 as tb1_J0098"
        sql = sql & ",tb1.J0099 as tb1_J0099"
        sql = sql & ",tb1.J0101 as tb1_J0101"
        sql = sql & ",tb1.J0102 as tb1_J0102"
        sql = sql & ",tb1.J0103 as tb1_J0103"
        sql = sql & ",tb1.J0105 as tb1_J0105"
        sql = sql & ",tb1.J0106 as tb1_J0106"
        sql = sql & ",tb1.J0108 as tb1_J0108"
        sql = sql & ",tb1.J0109 as tb1_J0109"
        sql = sql & ",tb1.J0111 as tb1_J0111"
        sql = sql & ",tb1.J0112 as tb1_J0112"
        sql = sql & ",tb1.J0113 as tb1_J0113"
        sql = sql & ",tb1.J0115 as tb1_J0115"
        sql = sql & ",tb1.J0116 as tb1_J0116"
        sql = sql & ",tb1.J0118 as tb1_J0118"
        sql = sql & ",tb1.J0119 as tb1_J0119"
        sql = sql & ",tb1.J0121 as tb1_J0121"
        sql = sql & ",tb1.J0122 as tb1_J0122"
        sql = sql & ",tb1.J0131 as tb1_J0131"
        sql = sql & ",tb1.J0132 as tb1_J0132"
        sql = sql & ",tb1.J0133 as tb1_J0133"
        sql = sql & ",tb1.J0135 as tb1_J0135"
        sql = sql & ",tb1.J0136 as tb1_J0136"
        sql = sql & ",tb1.J0137 as tb1_J0137"
        sql = sql & ",tb1.J0138 as tb1_J0138"
        sql = sql & ",tb1.J0139 as tb1_J0139"
        sql = sql & ",tb1.J0141 as tb1_J0141"
        sql = sql & ",tb1.J0142 as tb1_J0142"
        sql = sql & ",tb1.J0143 as tb1_J0143"
        sql = sql & ",tb1.J0145 as tb1_J0145"
        sql = sql & ",tb1.J0146 as tb1_J0146"
        sql = sql & ",tb1.J0147 as tb1_J0147"
        sql = sql & ",tb1.J0148 as tb1_J0148"
        sql = sql & ",tb1.J0149 as tb1_J0149"
        sql = sql & ",tb1.J0151 as tb1_J0151"
        sql = sql & ",tb1.J0152 as tb1_J0152"
        sql = sql & ",tb1.J0161 as tb1_J0161"
        sql = sql & ",tb1.J0162 as tb1_J0162"
        sql = sql & ",tb1.J0163 as tb1_J0163"
        sql = sql & ",tb1.J0165 as tb1_J0165"
        sql = sql & ",tb1.J0166 as tb1_J0166"
        sql = sql & ",tb1.J0167 as tb1_J0167"
        sql = sql & ",tb1.J0168 as tb1_J0168"
        sql = sql & ",tb1.J0169 as tb1_J0169"
        sql = sql & ",tb1.J0171 as tb1_J0171"
        sql = sql & ",tb1.J0172 as tb1_J0172"
        sql = sql & ",tb1.J0173 as tb1_J0173"
        sql = sql & ",tb1.J0175 as tb1_J0175"
        sql = sql & ",tb1.J0176 as tb1_J0176"
        sql = sql & ",tb1.J0177 as tb1_J0177"
        sql = sql & ",tb1.J0178 as tb1_J0178"
        sql = sql & ",tb1.J0179 as tb1_J0179"
        sql = sql & ",tb1.J0181 as tb1_J0181"
        sql = sql & ",tb1.J0182 as tb1_J0182"
        sql = sql & ",tb1.J0191 as tb1_J0191"
        sql = sql & ",tb1.J0192 as tb1_J0192"
        sql = sql & ",tb1.J0193 as tb1_J0193"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        ' These are the same eleven constant year labels as in the other routine, relative to
        ' gﾈﾝﾄﾞ. The aliases with a leading 0 mean past years.
        sql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        sql = sql & ", hm1.TNM as hm1_TNM"
        sql = sql & ", hm1.HNM as hm1_HNM"
        sql = sql & ", tm1.TNM as tm1_TNM"
        sql = sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql = sql & ", gm1.GENGO as gm1_GENGO"
        sql = sql & ", gm1.SDATE as gm1_SDATE"
        sql = sql & ", gm2.GENGO as gm2_GENGO"
        sql = sql & ", gm2.SDATE as gm2_SDATE"
        sql = sql & ", gm3.GENGO as gm3_GENGO"
        sql = sql & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' The same three-or-two-month rule applies here. Insurer numbers 1 to 299, 0 and 999 step
        ' back three months from gﾈﾝｹﾞﾂ, and all others step back two.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sql = sql & ",'" & stuki & "' as stuki"

        ' This table is the only data source that differs from J07034公印_Print. The joins and the
        ' filter on NENDO, TCD and HCD 999 are unchanged.
        sql = sql & " from JISY0823公 as tb1"
        sql = sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql = sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sql = sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql = sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' The era join for stuki depends on stuki having been computed above. It uses the same
        ' yyyyMMdd text comparison as the other two era joins.
        sql = sql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql = sql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sql = sql & " and  tb1.HCD = 999"
        sql = sql & " ORDER BY tb1.hcd "
        sql = sql & ";"

        Try
            ' The report name passed here selects what PrintExec produces. It is also the prefix
            ' used in the error message below.
            If PrintExec("J07035公印", sql) = True Then
                J07035公印_Print = True
            End If
        Catch ex As Exception
            ' The report name is put in front of the original message, and the caught exception is
            ' kept as InnerException for callers that need the underlying cause.
            Throw New Exception("J07035公印" & ex.Message, ex)
        End Try

    End Function

End Class
