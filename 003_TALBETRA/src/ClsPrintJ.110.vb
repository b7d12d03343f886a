' Builds and hands off the data queries for two printed insurer-level premium summary reports that
' share one query shape. Each public function builds one SELECT string, runs nothing itself, and
' passes the string with a report id to PrintExec, returning whatever Boolean it reports. The
' query reads one summary table and left-joins the insurer master, the prefecture master and three
' GENGO rows, each picked by a date range. Both functions read the page-level values gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the cm member, so these must already be set before
' either function is called. The functions differ only in source table, report id and a few
' selected columns.
Imports System.Data.SqlClient
Imports TALBETRA.ClsCommon

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '宣言


#Region "保健"


    ''' <summary>
    ''' 住民、後期、国保組合負担保険者別保険料集計表
    ''' </summary>
    Public Function J07016公印_Print() As Boolean
        ' Starts as False and is overwritten only from PrintExec's result, so an exception never
        ' yields a True return; the Catch below rethrows instead of returning.
        Dim RtnVal As Boolean = False
        ' The whole statement is accumulated in this one string by repeated concatenation, and
        ' each piece supplies its own leading comma or space, so inserting or removing a line must
        ' keep that separator on the added piece.
        Dim strSQL_GetTable As String = ""

        'アドレッサーA3のシングル帳票用データ取得SQL文
        strSQL_GetTable = "select "
        ' Every table column is renamed with a tb1_ prefix, and the joined masters use hm1_, tm1_
        ' and gm1_ to gm3_, so same-named columns from different tables (TNM appears in both
        ' masters) stay distinct in the result handed to PrintExec.
        strSQL_GetTable = strSQL_GetTable & " tb1.NENDO as tb1_NENDO"
        strSQL_GetTable = strSQL_GetTable & ",tb1.TCD as tb1_TCD"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0011 as tb1_J0011"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0012 as tb1_J0012"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0013 as tb1_J0013"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0014 as tb1_J0014"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0015 as tb1_J0015"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0016 as tb1_J0016"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0017 as tb1_J0017"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0018 as tb1_J0018"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0019 as tb1_J0019"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0021 as tb1_J0021"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0022 as tb1_J0022"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0023 as tb1_J0023"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0024 as tb1_J0024"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0025 as tb1_J0025"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0026 as tb1_J0026"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0027 as tb1_J0027"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0028 as tb1_J0028"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0029 as tb1_J0029"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0031 as tb1_J0031"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0032 as tb1_J0032"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0033 as tb1_J0033"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0034 as tb1_J0034"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0035 as tb1_J0035"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0036 as tb1_J0036"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0037 as tb1_J0037"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0038 as tb1_J0038"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0039 as tb1_J0039"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0041 as tb1_J0041"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0042 as tb1_J0042"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0043 as tb1_J0043"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0044 as tb1_J0044"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0045 as tb1_J0045"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0046 as tb1_J0046"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0047 as tb1_J0047"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0048 as tb1_J0048"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0049 as tb1_J0049"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0051 as tb1_J0051"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0052 as tb1_J0052"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0053 as tb1_J0053"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0054 as tb1_J0054"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0055 as tb1_J0055"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0056 as tb1_J0056"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0057 as tb1_J0057"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0058 as tb1_J0058"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0059 as tb1_J0059"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0061 as tb1_J0061"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0062 as tb1_J0062"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0071 as tb1_J0071"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0072 as tb1_J0072"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0073 as tb1_J0073"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0075 as tb1_J0075"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0076 as tb1_J0076"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0078 as tb1_J0078"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0079 as tb1_J0079"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0081 as tb1_J0081"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0082 as tb1_J0082"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0083 as tb1_J0083"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0085 as tb1_J0085"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0086 as tb1_J0086"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0088 as tb1_J0088"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0089 as tb1_J0089"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0091 as tb1_J0091"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0092 as tb1_J0092"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0093 as tb1_J0093"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0095 as tb1_J0095"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0096 as tb1_J0096"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0098 as tb1_J0098"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0099 as tb1_J0099"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0101 as tb1_J0101"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0102 as tb1_J0102"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0103 as tb1_J0103"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0105 as tb1_J0105"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0106 as tb1_J0106"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0108 as tb1_J0108"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0109 as tb1_J0109"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0111 as tb1_J0111"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0112 as tb1_J0112"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0113 as tb1_J0113"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0115 as tb1_J0115"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0116 as tb1_J0116"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0118 as tb1_J0118"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0119 as tb1_J0119"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0121 as tb1_J0121"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0122 as tb1_J0122"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0131 as tb1_J0131"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0132 as tb1_J0132"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0133 as tb1_J0133"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0134 as tb1_J0134"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0135 as tb1_J0135"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0136 as tb1_J0136"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0137 as tb1_J0137"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0138 as tb1_J0138"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0139 as tb1_J0139"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0141 as tb1_J0141"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0142 as tb1_J0142"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0143 as tb1_J0143"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0144 as tb1_J0144"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0145 as tb1_J0145"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0146 as tb1_J0146"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0147 as tb1_J0147"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0148 as tb1_J0148"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0149 as tb1_J0149"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0151 as tb1_J0151"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0152 as tb1_J0152"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0161 as tb1_J0161"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0162 as tb1_J0162"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0163 as tb1_J0163"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0165 as tb1_J0165"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0166 as tb1_J0166"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0167 as tb1_J0167"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0168 as tb1_J0168"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0169 as tb1_J0169"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0171 as tb1_J0171"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0172 as tb1_J0172"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0173 as tb1_J0173"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0175 as tb1_J0175"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0176 as tb1_J0176"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0177 as tb1_J0177"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0178 as tb1_J0178"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0179 as tb1_J0179"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0181 as tb1_J0181"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0182 as tb1_J0182"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0191 as tb1_J0191"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0192 as tb1_J0192"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0193 as tb1_J0193"
        ' J0001 is selected last although it sorts first by name; only the alias matters to the
        ' result columns, so its position in the list carries no meaning.
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0001 as tb1_J0001"

        ' The eleven Wareki columns are constant string literals computed on the client, so every
        ' returned row carries the same values; each is the cm.GetWareki string for a date with
        ' all spaces removed.
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 shift gﾈﾝﾄﾞ forward by one to five years with DateAdd; when gﾈﾝﾄﾞ
        ' falls on a leap day, a shift to a non-leap year lands on the last day of that February.
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Wareki01 to Wareki05 are the same for one to five years before gﾈﾝﾄﾞ; the leading zero
        ' in the alias marks the negative offset, so Wareki1 and Wareki01 are different columns.
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        '保険者マスタ
        strSQL_GetTable = strSQL_GetTable & ", hm1.TNM as hm1_TNM"
        ' Both hm1 columns come from the left join on TCD and HCD below; if no insurer master row
        ' matches, hm1_TNM and hm1_HNM come back null rather than dropping the row.
        strSQL_GetTable = strSQL_GetTable & ", hm1.HNM as hm1_HNM"
        '都道府県マスタ
        strSQL_GetTable = strSQL_GetTable & ", tm1.TNM as tm1_TNM"

        '************************
        '20180228 追加
        '************************
        strSQL_GetTable = strSQL_GetTable & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' Each gm pair returns the GENGO and SDATE of the row whose date range contains one
        ' reference date: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for stuki.
        strSQL_GetTable = strSQL_GetTable & ", gm1.GENGO as gm1_GENGO"
        strSQL_GetTable = strSQL_GetTable & ", gm1.SDATE as gm1_SDATE"
        strSQL_GetTable = strSQL_GetTable & ", gm2.GENGO as gm2_GENGO"
        strSQL_GetTable = strSQL_GetTable & ", gm2.SDATE as gm2_SDATE"
        strSQL_GetTable = strSQL_GetTable & ", gm3.GENGO as gm3_GENGO"
        strSQL_GetTable = strSQL_GetTable & ", gm3.SDATE as gm3_SDATE"

        ' stuki is a reference month derived from gﾈﾝｹﾞﾂ; it is both emitted as a column and used
        ' to choose the gm3 row, so the two stay consistent.
        Dim stuki As Date
        ' VB evaluates And before Or, so the three-month shift applies when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is in
        ' 1..299, is 0 or is 999, and a two-month shift applies otherwise. With gﾈﾝｹﾞﾂ in month 6,
        ' insurer 150 gives month 3 and insurer 300 gives month 4. IIf evaluates both DateAdd
        ' calls either way, which is harmless here.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The Date is concatenated with VB's implicit Date-to-String conversion, whose format
        ' depends on the current culture, unlike the fixed yyyyMMdd text used in the GENGO joins
        ' below.
        strSQL_GetTable = strSQL_GetTable & ",'" & stuki & "' as stuki"

        'From
        strSQL_GetTable = strSQL_GetTable & " from JISY083公 as tb1"

        ' Joining on both TCD and HCD picks the single insurer master row for this prefecture and
        ' insurer; the left join keeps summary rows with no master row, and then the hm1_hcd case
        ' yields null because both oldhcd and hcd are null.
        strSQL_GetTable = strSQL_GetTable & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        '都道府県マスタ
        strSQL_GetTable = strSQL_GetTable & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The GENGO joins have no condition on tb1; each is a lookup of the row whose SDATE..EDATE
        ' range covers the date, with the date written as eight-digit yyyyMMdd text so that text
        ' order equals date order. No covering row leaves the gm columns null, and two overlapping
        ' rows would duplicate every result row.
        strSQL_GetTable = strSQL_GetTable & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same lookup keyed on gﾈﾝｹﾞﾂ, which can fall in a different GENGO range from gﾈﾝﾄﾞ when a
        ' range boundary lies between them.
        strSQL_GetTable = strSQL_GetTable & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Same lookup keyed on stuki, formatted here with an explicit yyyyMMdd pattern, not the
        ' culture-dependent text used for the stuki column.
        strSQL_GetTable = strSQL_GetTable & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        'Where
        strSQL_GetTable = strSQL_GetTable & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is emitted unquoted, so TCD is compared as a number, while NENDO on the
        ' previous line is compared with a quoted literal built from gﾈﾝﾄﾞ by implicit conversion.
        strSQL_GetTable = strSQL_GetTable & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Only the HCD 999 row is read for the year and prefecture, regardless of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
        ' which affects only the stuki month.
        strSQL_GetTable = strSQL_GetTable & " and  tb1.HCD = 999"

        '並び順
        strSQL_GetTable = strSQL_GetTable & " ORDER BY tb1.hcd "

        ' With HCD fixed to 999 by the filter, every returned row has the same hcd, so the ORDER
        ' BY above does not settle the order between rows if several match.
        strSQL_GetTable = strSQL_GetTable & ";"

        ' The report id string passed to PrintExec must match the one used in the Catch message so
        ' that failures are attributed to the right report.
        Try
            ' The If/Else only copies PrintExec's Boolean into RtnVal; a False from PrintExec is
            ' returned as is, not raised.
            If PrintExec("J07016公印", strSQL_GetTable) = True Then
                RtnVal = True
            Else
                RtnVal = False
            End If
        Catch ex As Exception
            ' The original exception is kept as InnerException and its message is appended
            ' directly after the report id with no separator, so a failure reading "timeout"
            ' surfaces as "J07016公印timeout".
            Throw New Exception("J07016公印" & ex.Message, ex)
        End Try

        ' Reached only when PrintExec returned normally; any exception leaves through the rethrow
        ' above.
        Return RtnVal
    End Function


    ''' <summary>
    ''' 住民、後期、国保組合負担保険者別保険料集計表2
    ''' </summary>
    Public Function J07021公印_Print() As Boolean
        ' Same flow as J07016公印_Print; the differences are the source table JISY0812公, the report
        ' id J07021公印 and the column list.
        Dim RtnVal As Boolean = False
        Dim strSQL_GetTable As String = ""

        'アドレッサーA3のシングル帳票用データ取得SQL文
        strSQL_GetTable = "select "
        ' Compared with J07016公印_Print, this list leaves out J0014, J0024, J0034, J0044, J0054,
        ' J0134 and J0144 and adds J0063 and J0123 at the end, so a layout that reads tb1_ columns
        ' must expect exactly this set.
        strSQL_GetTable = strSQL_GetTable & " tb1.NENDO as tb1_NENDO"
        strSQL_GetTable = strSQL_GetTable & ",tb1.TCD as tb1_TCD"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0011 as tb1_J0011"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0012 as tb1_J0012"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0013 as tb1_J0013"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0015 as tb1_J0015"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0016 as tb1_J0016"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0017 as tb1_J0017"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0018 as tb1_J0018"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0019 as tb1_J0019"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0021 as tb1_J0021"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0022 as tb1_J0022"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0023 as tb1_J0023"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0025 as tb1_J0025"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0026 as tb1_J0026"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0027 as tb1_J0027"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0028 as tb1_J0028"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0029 as tb1_J0029"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0031 as tb1_J0031"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0032 as tb1_J0032"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0033 as tb1_J0033"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0035 as tb1_J0035"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0036 as tb1_J0036"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0037 as tb1_J0037"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0038 as tb1_J0038"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0039 as tb1_J0039"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0041 as tb1_J0041"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0042 as tb1_J0042"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0043 as tb1_J0043"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0045 as tb1_J0045"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0046 as tb1_J0046"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0047 as tb1_J0047"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0048 as tb1_J0048"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0049 as tb1_J0049"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0051 as tb1_J0051"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0052 as tb1_J0052"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0053 as tb1_J0053"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0055 as tb1_J0055"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0056 as tb1_J0056"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0057 as tb1_J0057"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0058 as tb1_J0058"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0059 as tb1_J0059"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0061 as tb1_J0061"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0062 as tb1_J0062"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0071 as tb1_J0071"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0072 as tb1_J0072"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0073 as tb1_J0073"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0075 as tb1_J0075"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0076 as tb1_J0076"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0078 as tb1_J0078"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0079 as tb1_J0079"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0081 as tb1_J0081"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0082 as tb1_J0082"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0083 as tb1_J0083"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0085 as tb1_J0085"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0086 as tb1_J0086"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0088 as tb1_J0088"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0089 as tb1_J0089"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0091 as tb1_J0091"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0092 as tb1_J0092"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0093 as tb1_J0093"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0095 as tb1_J0095"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0096 as tb1_J0096"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0098 as tb1_J0098"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0099 as tb1_J0099"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0101 as tb1_J0101"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0102 as tb1_J0102"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0103 as tb1_J0103"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0105 as tb1_J0105"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0106 as tb1_J0106"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0108 as tb1_J0108"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0109 as tb1_J0109"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0111 as tb1_J0111"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0112 as tb1_J0112"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0113 as tb1_J0113"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0115 as tb1_J0115"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0116 as tb1_J0116"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0118 as tb1_J0118"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0119 as tb1_J0119"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0121 as tb1_J0121"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0122 as tb1_J0122"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0131 as tb1_J0131"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0132 as tb1_J0132"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0133 as tb1_J0133"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0135 as tb1_J0135"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0136 as tb1_J0136"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0137 as tb1_J0137"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0138 as tb1_J0138"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0139 as tb1_J0139"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0141 as tb1_J0141"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0142 as tb1_J0142"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0143 as tb1_J0143"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0145 as tb1_J0145"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0146 as tb1_J0146"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0147 as tb1_J0147"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0148 as tb1_J0148"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0149 as tb1_J0149"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0151 as tb1_J0151"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0152 as tb1_J0152"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0161 as tb1_J0161"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0162 as tb1_J0162"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0163 as tb1_J0163"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0165 as tb1_J0165"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0166 as tb1_J0166"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0167 as tb1_J0167"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0168 as tb1_J0168"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0169 as tb1_J0169"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0171 as tb1_J0171"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0172 as tb1_J0172"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0173 as tb1_J0173"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0175 as tb1_J0175"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0176 as tb1_J0176"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0177 as tb1_J0177"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0178 as tb1_J0178"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0179 as tb1_J0179"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0181 as tb1_J0181"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0182 as tb1_J0182"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0191 as tb1_J0191"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0192 as tb1_J0192"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0193 as tb1_J0193"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0001 as tb1_J0001"
        ' J0063 and J0123 are appended after J0001 instead of in numeric order; only their aliases
        ' identify them in the result.
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0063 as tb1_J0063"
        strSQL_GetTable = strSQL_GetTable & ",tb1.J0123 as tb1_J0123"

        ' The eleven Wareki literals are built exactly as in J07016公印_Print: gﾈﾝﾄﾞ itself, then
        ' plus one to five years, then minus one to five years, each with spaces removed.
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL_GetTable = strSQL_GetTable & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        '保険者マスタ
        strSQL_GetTable = strSQL_GetTable & ", hm1.TNM as hm1_TNM"
        ' hm1_TNM, hm1_HNM and tm1_TNM are null whenever the matching master row is missing,
        ' because both masters are left-joined.
        strSQL_GetTable = strSQL_GetTable & ", hm1.HNM as hm1_HNM"
        '都道府県マスタ
        strSQL_GetTable = strSQL_GetTable & ", tm1.TNM as tm1_TNM"
        ' Prefers the insurer master's oldhcd when it is above zero and otherwise uses hcd,
        ' formatted by to_char with FM000 as three zero-padded digits without the leading sign
        ' space. An oldhcd of 7 gives 007, and an oldhcd of 0 or null falls to hcd, because a null
        ' comparison is not true.
        strSQL_GetTable = strSQL_GetTable & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' gm1, gm2 and gm3 take GENGO and SDATE from the rows covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki, as
        ' in the first report.
        strSQL_GetTable = strSQL_GetTable & ", gm1.GENGO as gm1_GENGO"
        strSQL_GetTable = strSQL_GetTable & ", gm1.SDATE as gm1_SDATE"
        strSQL_GetTable = strSQL_GetTable & ", gm2.GENGO as gm2_GENGO"
        strSQL_GetTable = strSQL_GetTable & ", gm2.SDATE as gm2_SDATE"
        strSQL_GetTable = strSQL_GetTable & ", gm3.GENGO as gm3_GENGO"
        strSQL_GetTable = strSQL_GetTable & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' Same precedence as before: a three-month shift for insurer numbers 1 to 299, 0 or 999,
        ' and a two-month shift for any other value, including negatives and 300 to 998.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' Implicit culture-dependent Date-to-String conversion, as in the first report; the gm3
        ' join below formats the same value as yyyyMMdd.
        strSQL_GetTable = strSQL_GetTable & ",'" & stuki & "' as stuki"

        'From
        strSQL_GetTable = strSQL_GetTable & " from JISY0812公 as tb1"

        ' Left join on prefecture and insurer code, so a summary row without a master entry still
        ' prints with null insurer fields.
        strSQL_GetTable = strSQL_GetTable & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        '都道府県マスタ
        strSQL_GetTable = strSQL_GetTable & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Date-range lookups with no link to tb1; overlapping GENGO ranges would multiply rows and
        ' a gap would leave the gm columns null.
        strSQL_GetTable = strSQL_GetTable & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL_GetTable = strSQL_GetTable & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL_GetTable = strSQL_GetTable & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        'Where
        strSQL_GetTable = strSQL_GetTable & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' The prefecture filter is numeric and the year filter above is a quoted literal, matching
        ' the first report's WHERE clause.
        strSQL_GetTable = strSQL_GetTable & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Only the HCD 999 rows for the year and prefecture are selected, so the ORDER BY on hcd
        ' below has a single value to sort by.
        strSQL_GetTable = strSQL_GetTable & " and  tb1.HCD = 999"

        '並び順
        strSQL_GetTable = strSQL_GetTable & " ORDER BY tb1.hcd "

        ' The statement ends with a semicolon, as in the first report, before it is passed whole
        ' to PrintExec.
        strSQL_GetTable = strSQL_GetTable & ";"

        Try
            ' PrintExec receives the report id J07021公印; its Boolean result becomes this
            ' function's return value unchanged.
            If PrintExec("J07021公印", strSQL_GetTable) = True Then
                RtnVal = True
            Else
                RtnVal = False
            End If
        Catch ex As Exception
            ' Wraps any failure with the report id prefixed to the message and the original
            ' exception as InnerException, so callers see which of the two reports failed.
            Throw New Exception("J07021公印" & ex.Message, ex)
        End Try

        ' True only when PrintExec reported success; a False result from PrintExec passes through
        ' without an exception.
        Return RtnVal
    End Function
#End Region
End Class
