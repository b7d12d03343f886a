' Three print routines each build one SELECT over a different source table (JISY10B公, JISY11公,
' JISY01公) and pass it with a report name to PrintExec, returning True only when PrintExec returns
' True. All three read the same class-level values: gﾈﾝﾄﾞ for the year filter and the eleven
' Wareki columns, gﾈﾝｹﾞﾂ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ for the stuki date, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ for the TCD
' filter, so these must be set before any routine runs. Each source row is joined to 保険者マスタ,
' 都道府県ﾏｽﾀ and three GENGO lookups and limited to HCD 999. Exceptions from PrintExec are rethrown
' with the report name prefixed.
Option Explicit On
Imports Microsoft.Reporting.WebForms
Imports System.Data.OleDb
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Prints report J09006公印 from JISY10B公; returns False unless PrintExec returns True, and lets
    ''' wrapped exceptions propagate to the caller.
    ''' </summary>
    Public Function J09006公印_Print() As Boolean
        ' Assigning to the function name sets the default result, so any path that skips the
        ' success branch returns False.
        J09006公印_Print = False
        Dim sSQL As String = ""

        ' Every column is aliased with its source alias as a prefix (tb1_, hm1_, tm1_, gm1_ and so
        ' on), which keeps same-named columns such as hm1.TNM and tm1.TNM apart in the result set
        ' the report reads.
        sSQL = "select "
        sSQL += " tb1.J0132 as tb1_J0132"
        sSQL += ",tb1.J0111 as tb1_J0111"
        sSQL += ",tb1.NENDO as tb1_NENDO"
        sSQL += ",tb1.TCD as tb1_TCD"
        sSQL += ",tb1.HCD as tb1_HCD"
        sSQL += ",tb1.J0232 as tb1_J0232"
        sSQL += ",tb1.J0332 as tb1_J0332"
        sSQL += ",tb1.J0432 as tb1_J0432"
        sSQL += ",tb1.J0532 as tb1_J0532"
        sSQL += ",tb1.J0121 as tb1_J0121"
        sSQL += ",tb1.J0131 as tb1_J0131"
        sSQL += ",tb1.J0211 as tb1_J0211"
        sSQL += ",tb1.J0221 as tb1_J0221"
        sSQL += ",tb1.J0231 as tb1_J0231"
        sSQL += ",tb1.J0311 as tb1_J0311"
        sSQL += ",tb1.J0321 as tb1_J0321"
        sSQL += ",tb1.J0331 as tb1_J0331"
        sSQL += ",tb1.J0411 as tb1_J0411"
        sSQL += ",tb1.J0421 as tb1_J0421"
        sSQL += ",tb1.J0431 as tb1_J0431"
        sSQL += ",tb1.J0511 as tb1_J0511"
        sSQL += ",tb1.J0521 as tb1_J0521"
        sSQL += ",tb1.J0531 as tb1_J0531"
        sSQL += ",tb1.J0133 as tb1_J0133"
        sSQL += ",tb1.J0233 as tb1_J0233"
        sSQL += ",tb1.J0333 as tb1_J0333"
        sSQL += ",tb1.J0433 as tb1_J0433"
        sSQL += ",tb1.J0533 as tb1_J0533"
        ' The Wareki columns are constants built here rather than by the database: each is the
        ' text cm.GetWareki returns for gﾈﾝﾄﾞ shifted by whole years, with half-width spaces
        ' removed, embedded as a quoted literal. Suffixes 1 to 5 are years after gﾈﾝﾄﾞ and 01 to
        ' 05 years before, so the values are identical on every row.
        sSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        sSQL += ", hm1.TNM as hm1_TNM"
        sSQL += ", hm1.HNM as hm1_HNM"
        sSQL += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is greater than zero, otherwise hcd, formatted to three digits by
        ' 'FM000' with no leading blank; for example oldhcd 7 gives "007". A null oldhcd fails the
        ' comparison and falls to hcd.
        sSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSQL += ", gm1.GENGO as gm1_GENGO"
        sSQL += ", gm1.SDATE as gm1_SDATE"
        sSQL += ", gm2.GENGO as gm2_GENGO"
        sSQL += ", gm2.SDATE as gm2_SDATE"
        ' VB's And binds tighter than Or, so the test reads (1 to 299) or 0 or 999; those numbers
        ' take three months before gﾈﾝｹﾞﾂ, any other number two. With gﾈﾝｹﾞﾂ in May, number 150
        ' gives February and number 300 gives March. IIf evaluates both DateAdd calls and returns
        ' Object, which is converted to Date.
        Dim st As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSQL += ", gm3.GENGO as gm3_GENGO"
        sSQL += ", gm3.SDATE as gm3_SDATE"
        ' st is turned into text by default Date-to-String conversion, so stuki follows the
        ' current culture's date format, unlike the yyyyMMdd form used in the GENGO joins.
        sSQL += ",'" & st & "' as stuki"

        sSQL += " from JISY10B公 as tb1"
        sSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO join picks the row whose SDATE to EDATE range contains the given date;
        ' yyyyMMdd strings sort in date order, so the text comparison works as a date comparison.
        ' As a left join, no match leaves the gm columns null, and overlapping ranges would return
        ' one row per match.
        sSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & st.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & st.ToString("yyyyMMdd") & "'"
        ' NENDO is compared against gﾈﾝﾄﾞ converted to text by default conversion and quoted,
        ' while TCD is inserted unquoted as a number.
        sSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and "
        sSQL += " tb1.HCD = 999"
        sSQL += " ORDER BY tb1.hcd "
        sSQL += ";"
        ' Only the PrintExec call sits inside the Try, so exceptions raised while building the
        ' SQL, for example in cm.GetWareki, escape without the report-name prefix.
        Try

            If PrintExec("J09006公印", sSQL) = True Then
                J09006公印_Print = True
            End If
        Catch ex As Exception
            ' The report name is joined directly to the original message with no separator, and
            ' the original exception is kept as InnerException.
            Throw New Exception("J09006公印" & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Prints J10公印 from JISY11公 with the same joins, filters and error handling as J09006公印_Print;
    ''' only the selected tb1 columns and two Wareki calls differ.
    ''' </summary>
    Public Function J10公印_Print() As Boolean
        J10公印_Print = False
        Dim sSQL As String = ""

        sSQL = "select "
        sSQL += " tb1.J0011 as tb1_J0011"
        sSQL += ",tb1.J0021 as tb1_J0021"
        sSQL += ",tb1.J0031 as tb1_J0031"
        sSQL += ",tb1.J0041 as tb1_J0041"
        sSQL += ",tb1.J0042 as tb1_J0042"
        sSQL += ",tb1.J0051 as tb1_J0051"
        sSQL += ",tb1.J0052 as tb1_J0052"
        sSQL += ",tb1.J0061 as tb1_J0061"
        sSQL += ",tb1.J0062 as tb1_J0062"
        sSQL += ",tb1.NENDO as tb1_NENDO"
        sSQL += ",tb1.TCD as tb1_TCD"
        sSQL += ",tb1.HCD as tb1_HCD"
        sSQL += ",tb1.J0091 as tb1_J0091"
        sSQL += ",tb1.J0092 as tb1_J0092"
        sSQL += ",tb1.J0141 as tb1_J0141"
        sSQL += ",tb1.J0142 as tb1_J0142"
        sSQL += ",tb1.J0101 as tb1_J0101"
        sSQL += ",tb1.J0102 as tb1_J0102"
        sSQL += ",tb1.J0111 as tb1_J0111"
        sSQL += ",tb1.J0112 as tb1_J0112"
        sSQL += ",tb1.J0121 as tb1_J0121"
        sSQL += ",tb1.J0131 as tb1_J0131"
        sSQL += ",tb1.J0122 as tb1_J0122"
        sSQL += ",tb1.J0132 as tb1_J0132"
        sSQL += ",tb1.J0151 as tb1_J0151"
        sSQL += ",tb1.J0152 as tb1_J0152"
        sSQL += ",tb1.J0161 as tb1_J0161"
        sSQL += ",tb1.J0162 as tb1_J0162"
        sSQL += ",tb1.J0171 as tb1_J0171"
        sSQL += ",tb1.J0172 as tb1_J0172"
        sSQL += ",tb1.J0191 as tb1_J0191"
        sSQL += ",tb1.J0192 as tb1_J0192"
        sSQL += ",tb1.J0201 as tb1_J0201"
        sSQL += ",tb1.J0202 as tb1_J0202"
        sSQL += ",tb1.J0301 as tb1_J0301"
        sSQL += ",tb1.J0302 as tb1_J0302"
        ' Unlike the other two routines, the base year here and the -2 offset at Wareki02 use
        ' cm.GetWarekiR; the remaining nine Wareki columns use cm.GetWareki.
        sSQL += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        sSQL += ", hm1.TNM as hm1_TNM"
        sSQL += ", hm1.HNM as hm1_HNM"
        sSQL += ", tm1.TNM as tm1_TNM"
        sSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSQL += ", gm1.GENGO as gm1_GENGO"
        sSQL += ", gm1.SDATE as gm1_SDATE"
        sSQL += ", gm2.GENGO as gm2_GENGO"
        sSQL += ", gm2.SDATE as gm2_SDATE"
        ' Same rule as in J09006公印_Print: three months before gﾈﾝｹﾞﾂ for insurer numbers 0, 1 to
        ' 299 and 999, otherwise two months before.
        Dim st As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSQL += ", gm3.GENGO as gm3_GENGO"
        sSQL += ", gm3.SDATE as gm3_SDATE"
        sSQL += ",'" & st & "' as stuki"

        ' Only the source table differs from the other routines' FROM clause, so the report
        ' receives the same hm1_, tm1_, gm1_ to gm3_ and stuki columns.
        sSQL += " from JISY11公 as tb1"
        sSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & st.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & st.ToString("yyyyMMdd") & "'"
        sSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and "
        sSQL += " tb1.HCD = 999"
        sSQL += " ORDER BY tb1.hcd "
        sSQL += ";"
        Try

            ' The result is True only when PrintExec returns True; any other return leaves the
            ' default False set at the start.
            If PrintExec("J10公印", sSQL) = True Then
                J10公印_Print = True
            End If
        Catch ex As Exception
            ' Same wrapping as in J09006公印_Print, with this report's name as the message prefix.
            Throw New Exception("J10公印" & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Prints J01公印 from JISY01公, following the same steps as J09006公印_Print with its own tb1
    ''' column list; all eleven Wareki columns use cm.GetWareki.
    ''' </summary>
    Public Function J01公印_Print() As Boolean
        J01公印_Print = False
        Dim sSQL As String = ""

        sSQL = "select "
        sSQL += " tb1.J0061 as tb1_J0061"
        sSQL += ",tb1.J0062 as tb1_J0062"
        sSQL += ",tb1.J0063 as tb1_J0063"
        sSQL += ",tb1.J0064 as tb1_J0064"
        sSQL += ",tb1.J0065 as tb1_J0065"
        sSQL += ",tb1.J0066 as tb1_J0066"
        sSQL += ",tb1.J0071 as tb1_J0071"
        sSQL += ",tb1.J0072 as tb1_J0072"
        sSQL += ",tb1.J0073 as tb1_J0073"
        sSQL += ",tb1.J0074 as tb1_J0074"
        sSQL += ",tb1.J0081 as tb1_J0081"
        sSQL += ",tb1.J0082 as tb1_J0082"
        sSQL += ",tb1.J0083 as tb1_J0083"
        sSQL += ",tb1.J0084 as tb1_J0084"
        sSQL += ",tb1.J0091 as tb1_J0091"
        sSQL += ",tb1.J0092 as tb1_J0092"
        sSQL += ",tb1.J0093 as tb1_J0093"
        sSQL += ",tb1.J0094 as tb1_J0094"
        sSQL += ",tb1.NENDO as tb1_NENDO"
        sSQL += ",tb1.TCD as tb1_TCD"
        sSQL += ",tb1.HCD as tb1_HCD"
        sSQL += ",tb1.J0121 as tb1_J0121"
        sSQL += ",tb1.J0122 as tb1_J0122"
        sSQL += ",tb1.J0123 as tb1_J0123"
        sSQL += ",tb1.J0124 as tb1_J0124"
        sSQL += ",tb1.J0141 as tb1_J0141"
        sSQL += ",tb1.J0142 as tb1_J0142"
        sSQL += ",tb1.J0143 as tb1_J0143"
        sSQL += ",tb1.J0144 as tb1_J0144"
        sSQL += ",tb1.J0171 as tb1_J0171"
        sSQL += ",tb1.J0172 as tb1_J0172"
        sSQL += ",tb1.J0173 as tb1_J0173"
        sSQL += ",tb1.J0174 as tb1_J0174"
        sSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        sSQL += ", hm1.TNM as hm1_TNM"
        sSQL += ", hm1.HNM as hm1_HNM"
        sSQL += ", tm1.TNM as tm1_TNM"
        sSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSQL += ", gm1.GENGO as gm1_GENGO"
        sSQL += ", gm1.SDATE as gm1_SDATE"
        sSQL += ", gm2.GENGO as gm2_GENGO"
        sSQL += ", gm2.SDATE as gm2_SDATE"
        ' Computed before the gm3 join and stuki column so both use the same date; the month
        ' offset follows the same insurer-number rule as the other routines.
        Dim st As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSQL += ", gm3.GENGO as gm3_GENGO"
        sSQL += ", gm3.SDATE as gm3_SDATE"
        sSQL += ",'" & st & "' as stuki"

        ' The source table is the only change in this clause; the three GENGO joins use gﾈﾝﾄﾞ,
        ' gﾈﾝｹﾞﾂ and st as in the other routines.
        sSQL += " from JISY01公 as tb1"
        sSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & st.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & st.ToString("yyyyMMdd") & "'"
        ' Restricts rows to the year in gﾈﾝﾄﾞ, the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and, with the next
        ' line, HCD 999, so hm1 joins at most the 保険者マスタ rows for that code.
        sSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and "
        sSQL += " tb1.HCD = 999"
        sSQL += " ORDER BY tb1.hcd "
        sSQL += ";"
        Try

            If PrintExec("J01公印", sSQL) = True Then
                J01公印_Print = True
            End If
        Catch ex As Exception
            ' Same wrapping as in J09006公印_Print, with this report's name as the message prefix.
            Throw New Exception("J01公印" & ex.Message, ex)
        End Try
    End Function

End Class
