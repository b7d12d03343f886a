' Builds and runs four report queries, each gathering the HCD 999 rows of one prefecture for the
' fiscal year in gﾈﾝﾄﾞ and handing them to PrintExec under a fixed report name. Every method
' builds its SELECT by string concatenation from the page-level values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so those must be set before any method is called. The queries differ in the
' columns they take, the source table and the DIV filter. The era labels, the master-table joins
' and the derived stuki month are built the same way in all four. A method returns True only when
' PrintExec reports success, and it wraps any exception with its report name.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Reads JISY10公 rows with DIV 01 for the "J09002公印" layout; unlike J09004 it also carries
    ''' J0051, J0061 and J0071 and the J0261/J0262, J0361/J0362 and J0561/J0562 pairs.
    ''' </summary>
    Public Function J09002公印_Print() As Boolean
        ' Starts as False, so any PrintExec result other than True leaves the function reporting
        ' failure.
        J09002公印_Print = False
        Dim SQL As String = ""

        SQL = "select "
        SQL &= " tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.J0232 as tb1_J0232"
        SQL &= ",tb1.J0332 as tb1_J0332"
        SQL &= ",tb1.J0532 as tb1_J0532"
        SQL &= ",tb1.J0211 as tb1_J0211"
        SQL &= ",tb1.J0221 as tb1_J0221"
        SQL &= ",tb1.J0231 as tb1_J0231"
        SQL &= ",tb1.J0311 as tb1_J0311"
        SQL &= ",tb1.J0321 as tb1_J0321"
        SQL &= ",tb1.J0331 as tb1_J0331"
        SQL &= ",tb1.J0511 as tb1_J0511"
        SQL &= ",tb1.J0521 as tb1_J0521"
        SQL &= ",tb1.J0531 as tb1_J0531"
        SQL &= ",tb1.J0051 as tb1_J0051"
        SQL &= ",tb1.J0061 as tb1_J0061"
        SQL &= ",tb1.J0071 as tb1_J0071"
        SQL &= ",tb1.J0233 as tb1_J0233"
        SQL &= ",tb1.J0333 as tb1_J0333"
        SQL &= ",tb1.J0533 as tb1_J0533"
        SQL &= ",tb1.J0261 as tb1_J0261"
        SQL &= ",tb1.J0262 as tb1_J0262"
        SQL &= ",tb1.J0361 as tb1_J0361"
        SQL &= ",tb1.J0362 as tb1_J0362"
        SQL &= ",tb1.J0561 as tb1_J0561"
        SQL &= ",tb1.J0562 as tb1_J0562"
        ' Era-formatted year labels are computed in .NET through cm.GetWareki with spaces
        ' stripped, then embedded as quoted string literals, so every result row carries the same
        ' constant text.
        SQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 move gﾈﾝﾄﾞ forward by 1 to 5 years with DateAdd, giving labels for
        ' the following years.
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Wareki01 to Wareki05 move back by 1 to 5 years; the leading zero in the alias marks the
        ' backward offset, so Wareki01 is the year before gﾈﾝﾄﾞ.
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        SQL &= ", hm1.TNM as hm1_TNM"
        SQL &= ", hm1.HNM as hm1_HNM"
        SQL &= ", tm1.TNM as tm1_TNM"
        ' Uses the older insurer code when one is recorded: oldhcd greater than zero is taken,
        ' otherwise hcd is used. 'FM000' pads the number to three digits without a leading sign
        ' space, so hcd 7 with oldhcd 0 yields "007". If no hm1 row matches, both values are null
        ' and the column is null.
        SQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQL &= ", gm1.GENGO as gm1_GENGO"
        SQL &= ", gm1.SDATE as gm1_SDATE"
        SQL &= ", gm2.GENGO as gm2_GENGO"
        SQL &= ", gm2.SDATE as gm2_SDATE"
        SQL &= ", gm3.GENGO as gm3_GENGO"
        SQL &= ", gm3.SDATE as gm3_SDATE"
        ' VB gives And higher precedence than Or, so the test reads (1 to 299) Or 0 Or 999. Those
        ' insurer numbers step gﾈﾝｹﾞﾂ back three months, and every other number steps back two.
        ' For example, number 150 with gﾈﾝｹﾞﾂ in month 6 gives month 3, while number 300 gives
        ' month 4. IIf evaluates both DateAdd calls and returns Object, which is converted to Date
        ' here.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is embedded through the default Date-to-String conversion of the current culture,
        ' not the yyyyMMdd form used in the GENGO joins, so this column's text follows the
        ' server's date format.
        SQL &= ",'" & stuki & "' as stuki"

        SQL &= " from JISY10公 as tb1"
        ' Left joins keep the JISY10公 rows even when no matching insurer or prefecture master row
        ' exists; the hm1 and tm1 columns then come back null.
        SQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Picks the era whose SDATE to EDATE range contains the fiscal-year date. The comparison
        ' is on yyyyMMdd text, which sorts in date order because the width is fixed. gm2 does the
        ' same for gﾈﾝｹﾞﾂ and gm3 for stuki. No match leaves that era's columns null, and
        ' overlapping ranges would duplicate the source rows.
        SQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Restricts rows to the fiscal year, the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and HCD 999. gﾈﾝﾄﾞ
        ' is quoted through its default string conversion here rather than a fixed format. DIV =
        ' 01 is a numeric literal equal to 1, which separates this report's rows from the DIV 02
        ' and 03 reports.
        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999 " & " and  tb1.DIV = 01"
        SQL &= " ORDER BY tb1.hcd "
        SQL &= ";"
        Try
            ' PrintExec receives the layout name and the finished SQL; its True result is the only
            ' path to a True return.
            If PrintExec("J09002公印", SQL) = True Then
                J09002公印_Print = True
            End If
        Catch ex As Exception
            ' Rethrows with the report name prefixed to the message and the original kept as
            ' InnerException, so callers can tell which of the four reports failed.
            Throw New Exception("J09002公印" & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Same query shape as J09002, but it reads DIV 02 rows for the "J09003公印" layout. It adds
    ''' J0111, J0121, J0131, J0132, J0133, J0411, J0421, J0431, J0432 and J0433 and drops the J0051
    ''' to J0071 and J0x61/J0x62 columns.
    ''' </summary>
    Public Function J09003公印_Print() As Boolean
        J09003公印_Print = False
        Dim SQL As String = ""

        SQL = "select "
        SQL &= " tb1.J0132 as tb1_J0132"
        SQL &= ",tb1.J0111 as tb1_J0111"
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.J0232 as tb1_J0232" '後期高齢者療養給付費等請求額（Ａ）
        SQL &= ",tb1.J0332 as tb1_J0332" '調整後交付金（Ｄ）
        SQL &= ",tb1.J0432 as tb1_J0432" '概算徴収金額（Ｃ）
        SQL &= ",tb1.J0532 as tb1_J0532" '差引額（Ｅ＝Ｃ－Ｄ）
        SQL &= ",tb1.J0121 as tb1_J0121" '定額保険料
        SQL &= ",tb1.J0131 as tb1_J0131" '所得割保険料
        SQL &= ",tb1.J0211 as tb1_J0211" '自己負担額
        SQL &= ",tb1.J0221 as tb1_J0221" '公費等による負担額
        SQL &= ",tb1.J0231 as tb1_J0231" '保険給付費等交付金（Ｂ）
        SQL &= ",tb1.J0311 as tb1_J0311" '定率国庫負担額
        SQL &= ",tb1.J0321 as tb1_J0321" '都道府県調整額
        SQL &= ",tb1.J0331 as tb1_J0331" '地域支援事業支援交付金
        SQL &= ",tb1.J0411 as tb1_J0411" '前期高齢者交付金
        SQL &= ",tb1.J0421 as tb1_J0421" '介護給付費交付金
        SQL &= ",tb1.J0431 as tb1_J0431" '保険料（精算額）
        SQL &= ",tb1.J0511 as tb1_J0511"
        SQL &= ",tb1.J0521 as tb1_J0521"
        SQL &= ",tb1.J0531 as tb1_J0531"
        SQL &= ",tb1.J0133 as tb1_J0133"
        SQL &= ",tb1.J0233 as tb1_J0233"
        SQL &= ",tb1.J0333 as tb1_J0333"
        SQL &= ",tb1.J0433 as tb1_J0433"
        SQL &= ",tb1.J0533 as tb1_J0533"
        SQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        SQL &= ", hm1.TNM as hm1_TNM"
        SQL &= ", hm1.HNM as hm1_HNM"
        SQL &= ", tm1.TNM as tm1_TNM"
        SQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQL &= ", gm1.GENGO as gm1_GENGO"
        SQL &= ", gm1.SDATE as gm1_SDATE"
        SQL &= ", gm2.GENGO as gm2_GENGO"
        SQL &= ", gm2.SDATE as gm2_SDATE"
        SQL &= ", gm3.GENGO as gm3_GENGO"
        SQL &= ", gm3.SDATE as gm3_SDATE"
        ' Same stuki rule as in J09002: insurer numbers 0, 1 to 299 and 999 go back three months
        ' from gﾈﾝｹﾞﾂ, all others two.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        SQL &= ",'" & stuki & "' as stuki"

        SQL &= " from JISY10公 as tb1"
        SQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' DIV = 02 selects this report's rows; the year, prefecture and HCD conditions match
        ' J09002.
        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999 " & " and  tb1.DIV = 02"
        SQL &= " ORDER BY tb1.hcd "
        SQL &= ";"
        Try
            ' The layout name passed here must match the one used in the exception message below,
            ' so that failures are attributed to the right report.
            If PrintExec("J09003公印", SQL) = True Then
                J09003公印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("J09003公印" & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Its column set is that of J09002 without J0051, J0061, J0071 and the J0x61/J0x62 pairs, and
    ''' it reads DIV 03 rows for the "J09004公印" layout.
    ''' </summary>
    Public Function J09004公印_Print() As Boolean
        J09004公印_Print = False
        Dim SQL As String = ""

        SQL = "select "
        SQL &= " tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.J0232 as tb1_J0232"
        SQL &= ",tb1.J0332 as tb1_J0332"
        SQL &= ",tb1.J0532 as tb1_J0532"
        SQL &= ",tb1.J0211 as tb1_J0211"
        SQL &= ",tb1.J0221 as tb1_J0221"
        SQL &= ",tb1.J0231 as tb1_J0231"
        SQL &= ",tb1.J0311 as tb1_J0311"
        SQL &= ",tb1.J0321 as tb1_J0321"
        SQL &= ",tb1.J0331 as tb1_J0331"
        SQL &= ",tb1.J0511 as tb1_J0511"
        SQL &= ",tb1.J0521 as tb1_J0521"
        SQL &= ",tb1.J0531 as tb1_J0531"
        SQL &= ",tb1.J0233 as tb1_J0233"
        SQL &= ",tb1.J0333 as tb1_J0333"
        SQL &= ",tb1.J0533 as tb1_J0533"
        SQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        SQL &= ", hm1.TNM as hm1_TNM"
        SQL &= ", hm1.HNM as hm1_HNM"
        SQL &= ", tm1.TNM as tm1_TNM"
        SQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQL &= ", gm1.GENGO as gm1_GENGO"
        SQL &= ", gm1.SDATE as gm1_SDATE"
        SQL &= ", gm2.GENGO as gm2_GENGO"
        SQL &= ", gm2.SDATE as gm2_SDATE"
        SQL &= ", gm3.GENGO as gm3_GENGO"
        SQL &= ", gm3.SDATE as gm3_SDATE"
        ' Derived exactly as in the other reports, so the gm3 era and the stuki column agree
        ' across all four layouts for the same inputs.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        SQL &= ",'" & stuki & "' as stuki"

        SQL &= " from JISY10公 as tb1"
        SQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' DIV = 03 picks the third row group of JISY10公; the remaining conditions are shared with
        ' the DIV 01 and 02 reports.
        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999 " & " and  tb1.DIV = 03"
        SQL &= " ORDER BY tb1.hcd "
        SQL &= ";"
        Try
            ' A False result from PrintExec passes through as False without an exception.
            If PrintExec("J09004公印", SQL) = True Then
                J09004公印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("J09004公印" & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Takes the same columns as J09003 but from JISY10A公, and its filter has no DIV condition, so
    ''' rows of every DIV for the year, prefecture and HCD 999 are included.
    ''' </summary>
    Public Function J09005公印_Print() As Boolean
        J09005公印_Print = False
        Dim SQL As String = ""

        SQL = "select "
        SQL &= " tb1.J0132 as tb1_J0132"
        SQL &= ",tb1.J0111 as tb1_J0111"
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.J0232 as tb1_J0232" '後期高齢者療養給付費等請求額（Ａ）
        SQL &= ",tb1.J0332 as tb1_J0332" '調整後交付金（Ｄ）
        SQL &= ",tb1.J0432 as tb1_J0432" '概算徴収金額（Ｃ）
        SQL &= ",tb1.J0532 as tb1_J0532" '差引額（Ｅ＝Ｃ－Ｄ）
        SQL &= ",tb1.J0121 as tb1_J0121" '定額保険料
        SQL &= ",tb1.J0131 as tb1_J0131" '所得割保険料
        SQL &= ",tb1.J0211 as tb1_J0211" '自己負担額
        SQL &= ",tb1.J0221 as tb1_J0221" '公費等による負担額
        SQL &= ",tb1.J0231 as tb1_J0231" '保険給付費等交付金（Ｂ）
        SQL &= ",tb1.J0311 as tb1_J0311" '定率国庫負担額
        SQL &= ",tb1.J0321 as tb1_J0321" '都道府県調整額
        SQL &= ",tb1.J0331 as tb1_J0331" '地域支援事業支援交付金
        SQL &= ",tb1.J0411 as tb1_J0411" '前期高齢者交付金
        SQL &= ",tb1.J0421 as tb1_J0421" '介護給付費交付金
        SQL &= ",tb1.J0431 as tb1_J0431" '保険料（精算額）
        SQL &= ",tb1.J0511 as tb1_J0511"
        SQL &= ",tb1.J0521 as tb1_J0521"
        SQL &= ",tb1.J0531 as tb1_J0531"
        SQL &= ",tb1.J0133 as tb1_J0133"
        SQL &= ",tb1.J0233 as tb1_J0233"
        SQL &= ",tb1.J0333 as tb1_J0333"
        SQL &= ",tb1.J0433 as tb1_J0433"
        SQL &= ",tb1.J0533 as tb1_J0533"
        SQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        SQL &= ", hm1.TNM as hm1_TNM"
        SQL &= ", hm1.HNM as hm1_HNM"
        SQL &= ", tm1.TNM as tm1_TNM"
        SQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQL &= ", gm1.GENGO as gm1_GENGO"
        SQL &= ", gm1.SDATE as gm1_SDATE"
        SQL &= ", gm2.GENGO as gm2_GENGO"
        SQL &= ", gm2.SDATE as gm2_SDATE"
        SQL &= ", gm3.GENGO as gm3_GENGO"
        SQL &= ", gm3.SDATE as gm3_SDATE"
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        SQL &= ",'" & stuki & "' as stuki"

        ' This is the only query that reads JISY10A公; the master-table and GENGO joins are the
        ' same as in the JISY10公 reports.
        SQL &= " from JISY10A公 as tb1"
        SQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' With no DIV term, several rows for one year and prefecture reach PrintExec whenever the
        ' table holds more than one.
        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999"
        SQL &= " ORDER BY tb1.hcd "
        SQL &= ";"
        Try
            If PrintExec("J09005公印", SQL) = True Then
                J09005公印_Print = True
            End If
        Catch ex As Exception
            ' The wrapped message begins with "J09005公印" followed directly by the original
            ' message, with no separator.
            Throw New Exception("J09005公印" & ex.Message, ex)
        End Try
    End Function
End Class
