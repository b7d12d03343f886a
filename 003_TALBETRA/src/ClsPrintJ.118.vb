' Each function builds one SQL SELECT string for a named report and passes the name and SQL to
' PrintExec. The SQL is built from the class-level values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Every query reads one source table aliased tb1 and left-joins the 保険者マスタ and
' 都道府県ﾏｽﾀ masters plus three GENGO lookups. It also adds literal columns computed in VB:
' cm.GetWareki or cm.GetWarekiR text for the base year and five years either side, and a shifted
' month stuki. Those class-level values must be set before any function here is called, because
' they feed both the WHERE filter and the computed columns. Each function returns True only when
' PrintExec does, and rethrows any failure with the report name in front.
Option Explicit On


Imports System.Web.UI

Imports System.Web.UI.WebControls


Imports System.Web.HttpContext

Imports System.Data.OleDb
Imports Microsoft.Reporting.WebForms
Imports System.Web.Optimization

Imports System.Data.SqlClient
Imports Microsoft.Owin.Security.Provider

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Selects the J00xx columns of JISY0834公 for the current year, prefecture and HCD 999, then
    ''' prints them as report J07046公印. The result starts False and turns True only on a True return
    ''' from PrintExec, so a False return leaves the function False without an exception.
    ''' </summary>
    Public Function J07046公印_Print() As Boolean
        J07046公印_Print = False
        'レポートへの内容設定
        Dim sql As String = ""
        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0013 as tb1_J0013"
        sql += ",tb1.J0015 as tb1_J0015"
        sql += ",tb1.J0016 as tb1_J0016"
        sql += ",tb1.J0017 as tb1_J0017"
        sql += ",tb1.J0018 as tb1_J0018"
        sql += ",tb1.J0019 as tb1_J0019"
        sql += ",tb1.J0021 as tb1_J0021"
        sql += ",tb1.J0022 as tb1_J0022"
        sql += ",tb1.J0023 as tb1_J0023"
        sql += ",tb1.J0025 as tb1_J0025"
        sql += ",tb1.J0026 as tb1_J0026"
        sql += ",tb1.J0027 as tb1_J0027"
        sql += ",tb1.J0028 as tb1_J0028"
        sql += ",tb1.J0029 as tb1_J0029"
        sql += ",tb1.J0031 as tb1_J0031"
        sql += ",tb1.J0032 as tb1_J0032"
        sql += ",tb1.J0033 as tb1_J0033"
        sql += ",tb1.J0035 as tb1_J0035"
        sql += ",tb1.J0036 as tb1_J0036"
        sql += ",tb1.J0037 as tb1_J0037"
        sql += ",tb1.J0038 as tb1_J0038"
        sql += ",tb1.J0039 as tb1_J0039"
        sql += ",tb1.J0041 as tb1_J0041"
        sql += ",tb1.J0042 as tb1_J0042"
        sql += ",tb1.J0043 as tb1_J0043"
        sql += ",tb1.J0045 as tb1_J0045"
        sql += ",tb1.J0046 as tb1_J0046"
        sql += ",tb1.J0047 as tb1_J0047"
        sql += ",tb1.J0048 as tb1_J0048"
        sql += ",tb1.J0049 as tb1_J0049"
        sql += ",tb1.J0051 as tb1_J0051"
        sql += ",tb1.J0052 as tb1_J0052"
        sql += ",tb1.J0053 as tb1_J0053"
        sql += ",tb1.J0055 as tb1_J0055"
        sql += ",tb1.J0056 as tb1_J0056"
        sql += ",tb1.J0057 as tb1_J0057"
        sql += ",tb1.J0058 as tb1_J0058"
        sql += ",tb1.J0059 as tb1_J0059"
        sql += ",tb1.J0061 as tb1_J0061"
        sql += ",tb1.J0062 as tb1_J0062"
        sql += ",tb1.J0071 as tb1_J0071"
        sql += ",tb1.J0072 as tb1_J0072"
        sql += ",tb1.J0073 as tb1_J0073"
        sql += ",tb1.J0075 as tb1_J0075"
        sql += ",tb1.J0076 as tb1_J0076"
        sql += ",tb1.J0078 as tb1_J0078"
        sql += ",tb1.J0079 as tb1_J0079"
        sql += ",tb1.J0081 as tb1_J0081"
        sql += ",tb1.J0082 as tb1_J0082"
        sql += ",tb1.J0083 as tb1_J0083"
        sql += ",tb1.J0085 as tb1_J0085"
        sql += ",tb1.J0086 as tb1_J0086"
        sql += ",tb1.J0088 as tb1_J0088"
        sql += ",tb1.J0089 as tb1_J0089"
        sql += ",tb1.J0091 as tb1_J0091"
        sql += ",tb1.J0092 as tb1_J0092"
        sql += ",tb1.J0093 as tb1_J0093"
        sql += ",tb1.J0095 as tb1_J0095"
        sql += ",tb1.J0096 as tb1_J0096"
        sql += ",tb1.J0098 as tb1_J0098"
        sql += ",tb1.J0099 as tb1_J0099"
        sql += ",tb1.J0101 as tb1_J0101"
        sql += ",tb1.J0102 as tb1_J0102"
        sql += ",tb1.J0103 as tb1_J0103"
        sql += ",tb1.J0105 as tb1_J0105"
        sql += ",tb1.J0106 as tb1_J0106"
        sql += ",tb1.J0108 as tb1_J0108"
        sql += ",tb1.J0109 as tb1_J0109"
        sql += ",tb1.J0111 as tb1_J0111"
        sql += ",tb1.J0112 as tb1_J0112"
        sql += ",tb1.J0113 as tb1_J0113"
        sql += ",tb1.J0115 as tb1_J0115"
        sql += ",tb1.J0116 as tb1_J0116"
        sql += ",tb1.J0118 as tb1_J0118"
        sql += ",tb1.J0119 as tb1_J0119"
        sql += ",tb1.J0121 as tb1_J0121"
        sql += ",tb1.J0122 as tb1_J0122"
        sql += ",tb1.J0131 as tb1_J0131"
        sql += ",tb1.J0132 as tb1_J0132"
        sql += ",tb1.J0133 as tb1_J0133"
        sql += ",tb1.J0135 as tb1_J0135"
        sql += ",tb1.J0136 as tb1_J0136"
        sql += ",tb1.J0137 as tb1_J0137"
        sql += ",tb1.J0138 as tb1_J0138"
        sql += ",tb1.J0139 as tb1_J0139"
        sql += ",tb1.J0141 as tb1_J0141"
        sql += ",tb1.J0142 as tb1_J0142"
        sql += ",tb1.J0143 as tb1_J0143"
        sql += ",tb1.J0145 as tb1_J0145"
        sql += ",tb1.J0146 as tb1_J0146"
        sql += ",tb1.J0147 as tb1_J0147"
        sql += ",tb1.J0148 as tb1_J0148"
        sql += ",tb1.J0149 as tb1_J0149"
        sql += ",tb1.J0151 as tb1_J0151"
        sql += ",tb1.J0152 as tb1_J0152"
        sql += ",tb1.J0161 as tb1_J0161"
        sql += ",tb1.J0162 as tb1_J0162"
        sql += ",tb1.J0163 as tb1_J0163"
        sql += ",tb1.J0165 as tb1_J0165"
        sql += ",tb1.J0166 as tb1_J0166"
        sql += ",tb1.J0167 as tb1_J0167"
        sql += ",tb1.J0168 as tb1_J0168"
        sql += ",tb1.J0169 as tb1_J0169"
        sql += ",tb1.J0171 as tb1_J0171"
        sql += ",tb1.J0172 as tb1_J0172"
        sql += ",tb1.J0173 as tb1_J0173"
        sql += ",tb1.J0175 as tb1_J0175"
        sql += ",tb1.J0176 as tb1_J0176"
        sql += ",tb1.J0177 as tb1_J0177"
        sql += ",tb1.J0178 as tb1_J0178"
        sql += ",tb1.J0179 as tb1_J0179"
        sql += ",tb1.J0181 as tb1_J0181"
        sql += ",tb1.J0182 as tb1_J0182"
        sql += ",tb1.J0191 as tb1_J0191"
        sql += ",tb1.J0192 as tb1_J0192"
        sql += ",tb1.J0193 as tb1_J0193"
        sql += ",tb1.J0001 as tb1_J0001"
        ' The Wareki columns are not read from the database: each one is cm.GetWareki text with
        ' all spaces removed, spliced into the SELECT as a quoted constant. So every returned row
        ' carries the same values, and a quote inside that text would end the literal early.
        sql += ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        ' DateAdd with "yyyy" shifts gﾈﾝﾄﾞ by whole years. Wareki1 to Wareki5 hold the years after
        ' the base year, and Wareki01 to Wareki05 below hold the years before it, in the same
        ' order.
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"
        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' Gives a three-digit insurer code, preferring oldhcd when it is positive. For example,
        ' oldhcd 12 yields "012", while oldhcd 0 with hcd 7 yields "007". A null oldhcd makes the
        ' test unknown rather than true, so hcd is used; FM stops to_char adding a leading blank.
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"
        Dim stuki As Date
        ' Picks the reference month stuki from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. For codes 0, 1 to 299 and 999 it lies
        ' three months before gﾈﾝｹﾞﾂ, and for any other code two months before. For example, code
        ' 150 or 999 gives gﾈﾝｹﾞﾂ minus 3 months, and code 300 gives minus 2. IIf evaluates both
        ' DateAdd calls before choosing.
        stuki = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299)) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Here the Date is turned into text by the default VB conversion, not by the yyyyMMdd
        ' format used in the joins below, so this column's layout follows the current culture.
        sql += ",'" + stuki + "' as stuki"
        sql += " from JISY0834公 as tb1"
        ' Left joins keep every tb1 row even when no insurer or prefecture row matches; the hm1
        ' and tm1 columns then come back null.
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO alias finds the row whose SDATE..EDATE range contains one date, compared as
        ' yyyyMMdd text: gm1 uses gﾈﾝﾄﾞ, gm2 uses gﾈﾝｹﾞﾂ and gm3 uses stuki. A date inside two
        ' ranges would repeat each tb1 row, and a date in none leaves that alias's columns null.
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' NENDO is compared to gﾈﾝﾄﾞ as a quoted string made by the default Date conversion, while
        ' TCD is compared unquoted as a number. Only rows with HCD 999 are kept.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and " & _
                    " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & " and " & _
                    " tb1.HCD = 999"

        sql += " ORDER BY tb1.hcd "
        sql += ";"
        Try
            ' PrintExec receives the report name together with the finished SQL, and its Boolean
            ' result becomes this function's result.
            If PrintExec("J07046公印", sql) = True Then
                J07046公印_Print = True
            End If
        Catch ex As Exception
            ' Wraps any failure in a new Exception whose message is the report name followed
            ' directly by the original message, with no separator. The original exception is kept
            ' as InnerException, so its stack trace is still available.
            Throw New Exception("J07046公印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Follows the same steps as J07046公印_Print but reads the J5xxx columns of JISY07001C公 and
    ''' prints report J0600B公印. Unlike that function, it also selects tb1.HCD.
    ''' </summary>
    Public Function J0600B公印_Print() As Boolean
        J0600B公印_Print = False
        'レポートへの内容設定
        Dim sql As String = ""
        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J5222 as tb1_J5222"
        sql += ",tb1.J5223 as tb1_J5223"
        sql += ",tb1.J5225 as tb1_J5225"
        sql += ",tb1.J5241 as tb1_J5241"
        sql += ",tb1.J5252 as tb1_J5252"
        sql += ",tb1.J5264 as tb1_J5264"
        sql += ",tb1.J5211 as tb1_J5211"
        sql += ",tb1.J5212 as tb1_J5212"
        sql += ",tb1.J5214 as tb1_J5214"
        sql += ",tb1.J5301 as tb1_J5301"
        sql += ",tb1.J5302 as tb1_J5302"
        sql += ",tb1.J5303 as tb1_J5303"
        sql += ",tb1.J5311 as tb1_J5311"
        sql += ",tb1.J5312 as tb1_J5312"
        sql += ",tb1.J5313 as tb1_J5313"
        sql += ",tb1.J5341 as tb1_J5341"
        ' The base year goes through cm.GetWarekiR here, not cm.GetWareki. So Wareki can differ in
        ' form from the other year columns, and a report that reads it must expect the GetWarekiR
        ' output.
        sql += ",'" + cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        ' Wareki02, two years back, also uses cm.GetWarekiR. All the other offsets in this
        ' function use cm.GetWareki, so changing a single call changes only that one column.
        sql += ",'" + cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"
        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"
        Dim stuki As Date
        ' Uses the same month rule as the other functions: codes 0, 1 to 299 and 999 step back
        ' three months from gﾈﾝｹﾞﾂ, and all other codes step back two. Any change to the rule has
        ' to be made in all three copies to keep the reports consistent.
        stuki = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299)) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sql += ",'" + stuki + "' as stuki"
        ' The source table differs per report. The joins, computed columns and filter that follow
        ' match the J07046公印 query, so PrintExec gets the same shared column names for each
        ' report.
        sql += " from JISY07001C公 as tb1"
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and " & _
                    " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & " and " & _
                    " tb1.HCD = 999"

        ' With HCD fixed at 999 by the filter, all rows share one hcd value.
        sql += " ORDER BY tb1.hcd "
        sql += ";"
        Try
            If PrintExec("J0600B公印", sql) = True Then
                J0600B公印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("J0600B公印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Prints report J09001公印 from JISY10公. On top of the year, prefecture and HCD 999 filter used
    ''' by the other two functions, it also keeps only rows whose DIV is 0. The selected columns are
    ''' grouped J01xx to J05xx by position in the name.
    ''' </summary>
    Public Function J09001公印_Print() As Boolean
        J09001公印_Print = False
        'レポートへの内容設定
        Dim sql As String = ""
        sql = "select "
        sql += " tb1.J0132 as tb1_J0132"
        sql += ",tb1.J0111 as tb1_J0111"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J0232 as tb1_J0232"
        sql += ",tb1.J0332 as tb1_J0332"
        sql += ",tb1.J0432 as tb1_J0432"
        sql += ",tb1.J0532 as tb1_J0532"
        sql += ",tb1.J0121 as tb1_J0121"
        sql += ",tb1.J0131 as tb1_J0131"
        sql += ",tb1.J0211 as tb1_J0211"
        sql += ",tb1.J0221 as tb1_J0221"
        sql += ",tb1.J0231 as tb1_J0231"
        sql += ",tb1.J0311 as tb1_J0311"
        sql += ",tb1.J0321 as tb1_J0321"
        sql += ",tb1.J0331 as tb1_J0331"
        sql += ",tb1.J0411 as tb1_J0411"
        sql += ",tb1.J0421 as tb1_J0421"
        sql += ",tb1.J0431 as tb1_J0431"
        sql += ",tb1.J0511 as tb1_J0511"
        sql += ",tb1.J0521 as tb1_J0521"
        sql += ",tb1.J0531 as tb1_J0531"
        sql += ",tb1.J0051 as tb1_J0051"
        sql += ",tb1.J0061 as tb1_J0061"
        sql += ",tb1.J0071 as tb1_J0071"
        sql += ",tb1.J0133 as tb1_J0133"
        sql += ",tb1.J0233 as tb1_J0233"
        sql += ",tb1.J0333 as tb1_J0333"
        sql += ",tb1.J0433 as tb1_J0433"
        sql += ",tb1.J0533 as tb1_J0533"
        sql += ",tb1.J0081 as tb1_J0081"
        sql += ",tb1.J0082 as tb1_J0082"
        sql += ",tb1.J0161 as tb1_J0161"
        sql += ",tb1.J0162 as tb1_J0162"
        sql += ",tb1.J0261 as tb1_J0261"
        sql += ",tb1.J0262 as tb1_J0262"
        sql += ",tb1.J0361 as tb1_J0361"
        sql += ",tb1.J0362 as tb1_J0362"
        sql += ",tb1.J0461 as tb1_J0461"
        sql += ",tb1.J0462 as tb1_J0462"
        sql += ",tb1.J0561 as tb1_J0561"
        sql += ",tb1.J0562 as tb1_J0562"
        ' Every year offset here uses cm.GetWareki, including the base year and two years back, so
        ' these columns can differ from the J0600B公印 output for the same year.
        sql += ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"
        sql += ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"
        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"
        Dim stuki As Date
        ' The stuki rule is repeated from the functions above; the same gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ ranges choose
        ' three or two months before gﾈﾝｹﾞﾂ.
        stuki = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299)) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sql += ",'" + stuki + "' as stuki"
        sql += " from JISY10公 as tb1"
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' The DIV comparison is written unquoted as 00, so the database reads it as the number
        ' zero, not a two-character string.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and " & _
                    " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & " and " & _
                    " tb1.HCD = 999 " _
             & " and " & _
                    " tb1.DIV = 00"

        sql += " ORDER BY tb1.hcd "
        sql += ";"
        Try
            ' A True result from PrintExec is the only path that makes this function return True.
            ' An exception from PrintExec skips the assignment and leaves through the Catch below.
            If PrintExec("J09001公印", sql) = True Then
                J09001公印_Print = True
            End If
        Catch ex As Exception
            ' The report name is prefixed to the message here as well, so a caller can tell which
            ' of the three reports failed from the message alone.
            Throw New Exception("J09001公印" & ex.Message, ex)
        End Try

    End Function


End Class
