' Builds and prints two report forms, J07026公印 and J07031公印, for one prefecture's aggregate
' insurer row (HCD 999) in the selected fiscal year. Each function assembles one SQL select over
' its own data table, joins the insurer, prefecture and GENGO masters, and passes the text with
' the report id to PrintExec. Both read shared page state that must be set before the call: gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and cm. The two queries differ only in source table and two
' extra columns.
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' SQL文発行（保険者）
    ''' </summary>
    ''' <returns></returns>
    Public Function J07026公印_Print() As Boolean
        ' Builds the J07026公印 query from JISY0832公 and prints it. Returns True only when PrintExec
        ' reports success. An exception from PrintExec is rethrown, not turned into False.
        Dim ret As Boolean = False

        ' The query is built as a single string and handed whole to PrintExec. Every runtime
        ' value, including dates, era labels and the prefecture number, is written into the text
        ' as a literal, not passed as a parameter.
        Dim SQL As String = ""

        ' The select list runs in this order: data columns, era labels, master names, GENGO rows,
        ' then stuki. Each column is aliased with its table prefix, such as tb1_J0011, so two
        ' columns named TNM from different tables come back under distinct names.
        SQL = "select "
        ' The J columns are not a contiguous range: J0014, J0020 and others are skipped. Adding or
        ' removing one means editing this list and the matching list in J07031公印_Print.
        SQL &= " tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.J0011 as tb1_J0011"
        SQL &= ",tb1.J0012 as tb1_J0012"
        SQL &= ",tb1.J0013 as tb1_J0013"
        SQL &= ",tb1.J0015 as tb1_J0015"
        SQL &= ",tb1.J0016 as tb1_J0016"
        SQL &= ",tb1.J0017 as tb1_J0017"
        SQL &= ",tb1.J0018 as tb1_J0018"
        SQL &= ",tb1.J0019 as tb1_J0019"
        SQL &= ",tb1.J0021 as tb1_J0021"
        SQL &= ",tb1.J0022 as tb1_J0022"
        SQL &= ",tb1.J0023 as tb1_J0023"
        SQL &= ",tb1.J0025 as tb1_J0025"
        SQL &= ",tb1.J0026 as tb1_J0026"
        SQL &= ",tb1.J0027 as tb1_J0027"
        SQL &= ",tb1.J0028 as tb1_J0028"
        SQL &= ",tb1.J0029 as tb1_J0029"
        SQL &= ",tb1.J0031 as tb1_J0031"
        SQL &= ",tb1.J0032 as tb1_J0032"
        SQL &= ",tb1.J0033 as tb1_J0033"
        SQL &= ",tb1.J0035 as tb1_J0035"
        SQL &= ",tb1.J0036 as tb1_J0036"
        SQL &= ",tb1.J0037 as tb1_J0037"
        SQL &= ",tb1.J0038 as tb1_J0038"
        SQL &= ",tb1.J0039 as tb1_J0039"
        SQL &= ",tb1.J0041 as tb1_J0041"
        SQL &= ",tb1.J0042 as tb1_J0042"
        SQL &= ",tb1.J0043 as tb1_J0043"
        SQL &= ",tb1.J0045 as tb1_J0045"
        SQL &= ",tb1.J0046 as tb1_J0046"
        SQL &= ",tb1.J0047 as tb1_J0047"
        SQL &= ",tb1.J0048 as tb1_J0048"
        SQL &= ",tb1.J0049 as tb1_J0049"
        SQL &= ",tb1.J0051 as tb1_J0051"
        SQL &= ",tb1.J0052 as tb1_J0052"
        SQL &= ",tb1.J0053 as tb1_J0053"
        SQL &= ",tb1.J0055 as tb1_J0055"
        SQL &= ",tb1.J0056 as tb1_J0056"
        SQL &= ",tb1.J0057 as tb1_J0057"
        SQL &= ",tb1.J0058 as tb1_J0058"
        SQL &= ",tb1.J0059 as tb1_J0059"
        SQL &= ",tb1.J0061 as tb1_J0061"
        SQL &= ",tb1.J0062 as tb1_J0062"
        SQL &= ",tb1.J0071 as tb1_J0071"
        SQL &= ",tb1.J0072 as tb1_J0072"
        SQL &= ",tb1.J0073 as tb1_J0073"
        SQL &= ",tb1.J0075 as tb1_J0075"
        SQL &= ",tb1.J0076 as tb1_J0076"
        SQL &= ",tb1.J0078 as tb1_J0078"
        SQL &= ",tb1.J0079 as tb1_J0079"
        SQL &= ",tb1.J0081 as tb1_J0081"
        SQL &= ",tb1.J0082 as tb1_J0082"
        SQL &= ",tb1.J0083 as tb1_J0083"
        SQL &= ",tb1.J0085 as tb1_J0085"
        SQL &= ",tb1.J0086 as tb1_J0086"
        SQL &= ",tb1.J0088 as tb1_J0088"
        SQL &= ",tb1.J0089 as tb1_J0089"
        SQL &= ",tb1.J0091 as tb1_J0091"
        SQL &= ",tb1.J0092 as tb1_J0092"
        SQL &= ",tb1.J0093 as tb1_J0093"
        SQL &= ",tb1.J0095 as tb1_J0095"
        SQL &= ",tb1.J0096 as tb1_J0096"
        SQL &= ",tb1.J0098 as tb1_J0098"
        SQL &= ",tb1.J0099 as tb1_J0099"
        SQL &= ",tb1.J0101 as tb1_J0101"
        SQL &= ",tb1.J0102 as tb1_J0102"
        SQL &= ",tb1.J0103 as tb1_J0103"
        SQL &= ",tb1.J0105 as tb1_J0105"
        SQL &= ",tb1.J0106 as tb1_J0106"
        SQL &= ",tb1.J0108 as tb1_J0108"
        SQL &= ",tb1.J0109 as tb1_J0109"
        SQL &= ",tb1.J0111 as tb1_J0111"
        SQL &= ",tb1.J0112 as tb1_J0112"
        SQL &= ",tb1.J0113 as tb1_J0113"
        SQL &= ",tb1.J0115 as tb1_J0115"
        SQL &= ",tb1.J0116 as tb1_J0116"
        SQL &= ",tb1.J0118 as tb1_J0118"
        SQL &= ",tb1.J0119 as tb1_J0119"
        SQL &= ",tb1.J0121 as tb1_J0121"
        SQL &= ",tb1.J0122 as tb1_J0122"
        SQL &= ",tb1.J0131 as tb1_J0131"
        SQL &= ",tb1.J0132 as tb1_J0132"
        SQL &= ",tb1.J0133 as tb1_J0133"
        SQL &= ",tb1.J0135 as tb1_J0135"
        SQL &= ",tb1.J0136 as tb1_J0136"
        SQL &= ",tb1.J0137 as tb1_J0137"
        SQL &= ",tb1.J0138 as tb1_J0138"
        SQL &= ",tb1.J0139 as tb1_J0139"
        SQL &= ",tb1.J0141 as tb1_J0141"
        SQL &= ",tb1.J0142 as tb1_J0142"
        SQL &= ",tb1.J0143 as tb1_J0143"
        SQL &= ",tb1.J0145 as tb1_J0145"
        SQL &= ",tb1.J0146 as tb1_J0146"
        SQL &= ",tb1.J0147 as tb1_J0147"
        SQL &= ",tb1.J0148 as tb1_J0148"
        SQL &= ",tb1.J0149 as tb1_J0149"
        SQL &= ",tb1.J0151 as tb1_J0151"
        SQL &= ",tb1.J0152 as tb1_J0152"
        SQL &= ",tb1.J0161 as tb1_J0161"
        SQL &= ",tb1.J0162 as tb1_J0162"
        SQL &= ",tb1.J0163 as tb1_J0163"
        SQL &= ",tb1.J0165 as tb1_J0165"
        SQL &= ",tb1.J0166 as tb1_J0166"
        SQL &= ",tb1.J0167 as tb1_J0167"
        SQL &= ",tb1.J0168 as tb1_J0168"
        SQL &= ",tb1.J0169 as tb1_J0169"
        SQL &= ",tb1.J0171 as tb1_J0171"
        SQL &= ",tb1.J0172 as tb1_J0172"
        SQL &= ",tb1.J0173 as tb1_J0173"
        SQL &= ",tb1.J0175 as tb1_J0175"
        SQL &= ",tb1.J0176 as tb1_J0176"
        SQL &= ",tb1.J0177 as tb1_J0177"
        SQL &= ",tb1.J0178 as tb1_J0178"
        SQL &= ",tb1.J0179 as tb1_J0179"
        SQL &= ",tb1.J0181 as tb1_J0181"
        SQL &= ",tb1.J0182 as tb1_J0182"
        SQL &= ",tb1.J0191 as tb1_J0191"
        SQL &= ",tb1.J0192 as tb1_J0192"
        SQL &= ",tb1.J0193 as tb1_J0193"
        ' J0001 sits after the J019x block rather than in numeric order. Its position in the
        ' result set follows this line, not its number.
        SQL &= ",tb1.J0001 as tb1_J0001"
        ' Era labels for the fiscal year and five years on each side, with spaces removed. For
        ' gﾈﾝﾄﾞ = 2020-04-01, Wareki1 comes from 2021-04-01 and Wareki05 from 2015-04-01.
        SQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' DateAdd with "yyyy" keeps the month and day. A gﾈﾝﾄﾞ of Feb 29 would be clamped to Feb
        ' 28 in non-leap target years before GetWareki sees it.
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

        '保険者
        SQL &= ", hm1.TNM as hm1_TNM"
        ' In the hm1_hcd case a few lines down, to_char with FM000 pads to three digits with no
        ' leading blank. An oldhcd of 5 gives 005. An oldhcd of 0 or null fails the > 0 test and
        ' falls back to hcd, which the where clause fixes at 999 and prints as 999.
        SQL &= ", hm1.HNM as hm1_HNM"
        '都道府県
        SQL &= ", tm1.TNM as tm1_TNM"
        '保険者番号
        SQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '年度和暦
        SQL &= ", gm1.GENGO as gm1_GENGO"
        ' gm1 to gm3 come from GENGO joins matched on yyyyMMdd string ranges. A date outside every
        ' era leaves these columns null. A date covered by two GENGO rows returns the report row
        ' twice.
        SQL &= ", gm1.SDATE as gm1_SDATE"
        '年月和暦
        SQL &= ", gm2.GENGO as gm2_GENGO"
        ' gm2 is matched on gﾈﾝｹﾞﾂ itself and gm3 on the shifted vstuki. The two pairs differ only
        ' when the two or three months back cross into another GENGO row's date range.
        SQL &= ", gm2.SDATE as gm2_SDATE"
        '期月和暦
        SQL &= ", gm3.GENGO as gm3_GENGO"
        ' SDATE is returned next to GENGO, so the report has each era's start date to reckon the
        ' era year from.
        SQL &= ", gm3.SDATE as gm3_SDATE"

        '期月
        Dim vstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' VB gives And higher precedence than Or, so the test reads (1 to 299) Or 0 Or 999. These
        ' codes go back three months and all others go back two. With gﾈﾝｹﾞﾂ = 2020-06-01 that
        ' gives 2020-03-01 or 2020-04-01. Here the date goes in through the default Date-to-String
        ' conversion, not the yyyyMMdd form used in the gm3 join.
        SQL &= ",'" & vstuki & "' as stuki"

        ' tb1 is the only table that must have a row. Every result row comes from it, and the
        ' masters only add columns.
        SQL &= " from JISY0832公 as tb1"

        ' Left joins keep the data row when no master row matches. The name columns then come back
        ' null.
        SQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' The prefecture master is joined on TCD alone. If it holds more than one row for a TCD,
        ' each data row repeats once per match.
        SQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '年度
        SQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '年月
        SQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        '期月
        SQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & vstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & vstuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ in the default Date-to-String form, while TCD is compared
        ' as a number. HCD is always 999, the aggregate insurer.
        SQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD = " & "999"

        ' The where clause pins HCD to 999, so every returned row has the same hcd. This ordering
        ' does not fix the order of rows among themselves.
        SQL &= " ORDER BY tb1.hcd "

        ' The trailing semicolon ends the statement. PrintExec receives the text unchanged.
        SQL &= ";"
        ' Only the PrintExec call sits inside the Try. A failure while building the string, for
        ' example inside cm.GetWareki, escapes without the report-id prefix.
        Try
            '印刷処理実行
            Dim vbsYN As Boolean = PrintExec("J07026公印", SQL)
            ' ret stays False when PrintExec returns False.
            If vbsYN = True Then
                ' True is set only on an explicit True from PrintExec. There is no other path to
                ' success.
                ret = True
            End If
        Catch ex As Exception
            ' The report id is prefixed to the message with no separator, and the original
            ' exception is kept as the inner exception.
            Throw New Exception("J07026公印" & ex.Message, ex)
        End Try

        ' False here means PrintExec returned False. An exception never reaches this line because
        ' the Catch always rethrows.
        Return ret
    End Function

    ''' <summary>
    ''' SQL文発行（保険者）
    ''' </summary>
    ''' <returns></returns>
    Public Function J07031公印_Print() As Boolean
        ' Same query as J07026公印_Print except for the source table JISY0813公 and two extra
        ' columns. Returns True only when PrintExec reports success.
        Dim ret As Boolean = False

        ' Builds the same kind of query string as J07026公印_Print and passes it to PrintExec under
        ' the id J07031公印.
        Dim SQL As String = ""

        ' The column list up to J0001 matches J07026公印_Print line for line. A change to a shared
        ' column must be made in both functions.
        SQL = "select "
        SQL &= " tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.J0011 as tb1_J0011"
        SQL &= ",tb1.J0012 as tb1_J0012"
        SQL &= ",tb1.J0013 as tb1_J0013"
        SQL &= ",tb1.J0015 as tb1_J0015"
        SQL &= ",tb1.J0016 as tb1_J0016"
        SQL &= ",tb1.J0017 as tb1_J0017"
        SQL &= ",tb1.J0018 as tb1_J0018"
        SQL &= ",tb1.J0019 as tb1_J0019"
        SQL &= ",tb1.J0021 as tb1_J0021"
        SQL &= ",tb1.J0022 as tb1_J0022"
        SQL &= ",tb1.J0023 as tb1_J0023"
        SQL &= ",tb1.J0025 as tb1_J0025"
        SQL &= ",tb1.J0026 as tb1_J0026"
        SQL &= ",tb1.J0027 as tb1_J0027"
        SQL &= ",tb1.J0028 as tb1_J0028"
        SQL &= ",tb1.J0029 as tb1_J0029"
        SQL &= ",tb1.J0031 as tb1_J0031"
        SQL &= ",tb1.J0032 as tb1_J0032"
        SQL &= ",tb1.J0033 as tb1_J0033"
        SQL &= ",tb1.J0035 as tb1_J0035"
        SQL &= ",tb1.J0036 as tb1_J0036"
        SQL &= ",tb1.J0037 as tb1_J0037"
        SQL &= ",tb1.J0038 as tb1_J0038"
        SQL &= ",tb1.J0039 as tb1_J0039"
        SQL &= ",tb1.J0041 as tb1_J0041"
        SQL &= ",tb1.J0042 as tb1_J0042"
        SQL &= ",tb1.J0043 as tb1_J0043"
        SQL &= ",tb1.J0045 as tb1_J0045"
        SQL &= ",tb1.J0046 as tb1_J0046"
        SQL &= ",tb1.J0047 as tb1_J0047"
        SQL &= ",tb1.J0048 as tb1_J0048"
        SQL &= ",tb1.J0049 as tb1_J0049"
        SQL &= ",tb1.J0051 as tb1_J0051"
        SQL &= ",tb1.J0052 as tb1_J0052"
        SQL &= ",tb1.J0053 as tb1_J0053"
        SQL &= ",tb1.J0055 as tb1_J0055"
        SQL &= ",tb1.J0056 as tb1_J0056"
        SQL &= ",tb1.J0057 as tb1_J0057"
        SQL &= ",tb1.J0058 as tb1_J0058"
        SQL &= ",tb1.J0059 as tb1_J0059"
        SQL &= ",tb1.J0061 as tb1_J0061"
        SQL &= ",tb1.J0062 as tb1_J0062"
        SQL &= ",tb1.J0071 as tb1_J0071"
        SQL &= ",tb1.J0072 as tb1_J0072"
        SQL &= ",tb1.J0073 as tb1_J0073"
        SQL &= ",tb1.J0075 as tb1_J0075"
        SQL &= ",tb1.J0076 as tb1_J0076"
        SQL &= ",tb1.J0078 as tb1_J0078"
        SQL &= ",tb1.J0079 as tb1_J0079"
        SQL &= ",tb1.J0081 as tb1_J0081"
        SQL &= ",tb1.J0082 as tb1_J0082"
        SQL &= ",tb1.J0083 as tb1_J0083"
        SQL &= ",tb1.J0085 as tb1_J0085"
        SQL &= ",tb1.J0086 as tb1_J0086"
        SQL &= ",tb1.J0088 as tb1_J0088"
        SQL &= ",tb1.J0089 as tb1_J0089"
        SQL &= ",tb1.J0091 as tb1_J0091"
        SQL &= ",tb1.J0092 as tb1_J0092"
        SQL &= ",tb1.J0093 as tb1_J0093"
        SQL &= ",tb1.J0095 as tb1_J0095"
        SQL &= ",tb1.J0096 as tb1_J0096"
        SQL &= ",tb1.J0098 as tb1_J0098"
        SQL &= ",tb1.J0099 as tb1_J0099"
        SQL &= ",tb1.J0101 as tb1_J0101"
        SQL &= ",tb1.J0102 as tb1_J0102"
        SQL &= ",tb1.J0103 as tb1_J0103"
        SQL &= ",tb1.J0105 as tb1_J0105"
        SQL &= ",tb1.J0106 as tb1_J0106"
        SQL &= ",tb1.J0108 as tb1_J0108"
        SQL &= ",tb1.J0109 as tb1_J0109"
        SQL &= ",tb1.J0111 as tb1_J0111"
        SQL &= ",tb1.J0112 as tb1_J0112"
        SQL &= ",tb1.J0113 as tb1_J0113"
        SQL &= ",tb1.J0115 as tb1_J0115"
        SQL &= ",tb1.J0116 as tb1_J0116"
        SQL &= ",tb1.J0118 as tb1_J0118"
        SQL &= ",tb1.J0119 as tb1_J0119"
        SQL &= ",tb1.J0121 as tb1_J0121"
        SQL &= ",tb1.J0122 as tb1_J0122"
        SQL &= ",tb1.J0131 as tb1_J0131"
        SQL &= ",tb1.J0132 as tb1_J0132"
        SQL &= ",tb1.J0133 as tb1_J0133"
        SQL &= ",tb1.J0135 as tb1_J0135"
        SQL &= ",tb1.J0136 as tb1_J0136"
        SQL &= ",tb1.J0137 as tb1_J0137"
        SQL &= ",tb1.J0138 as tb1_J0138"
        SQL &= ",tb1.J0139 as tb1_J0139"
        SQL &= ",tb1.J0141 as tb1_J0141"
        SQL &= ",tb1.J0142 as tb1_J0142"
        SQL &= ",tb1.J0143 as tb1_J0143"
        SQL &= ",tb1.J0145 as tb1_J0145"
        SQL &= ",tb1.J0146 as tb1_J0146"
        SQL &= ",tb1.J0147 as tb1_J0147"
        SQL &= ",tb1.J0148 as tb1_J0148"
        SQL &= ",tb1.J0149 as tb1_J0149"
        SQL &= ",tb1.J0151 as tb1_J0151"
        SQL &= ",tb1.J0152 as tb1_J0152"
        SQL &= ",tb1.J0161 as tb1_J0161"
        SQL &= ",tb1.J0162 as tb1_J0162"
        SQL &= ",tb1.J0163 as tb1_J0163"
        SQL &= ",tb1.J0165 as tb1_J0165"
        SQL &= ",tb1.J0166 as tb1_J0166"
        SQL &= ",tb1.J0167 as tb1_J0167"
        SQL &= ",tb1.J0168 as tb1_J0168"
        SQL &= ",tb1.J0169 as tb1_J0169"
        SQL &= ",tb1.J0171 as tb1_J0171"
        SQL &= ",tb1.J0172 as tb1_J0172"
        SQL &= ",tb1.J0173 as tb1_J0173"
        SQL &= ",tb1.J0175 as tb1_J0175"
        SQL &= ",tb1.J0176 as tb1_J0176"
        SQL &= ",tb1.J0177 as tb1_J0177"
        SQL &= ",tb1.J0178 as tb1_J0178"
        SQL &= ",tb1.J0179 as tb1_J0179"
        SQL &= ",tb1.J0181 as tb1_J0181"
        SQL &= ",tb1.J0182 as tb1_J0182"
        SQL &= ",tb1.J0191 as tb1_J0191"
        SQL &= ",tb1.J0192 as tb1_J0192"
        SQL &= ",tb1.J0193 as tb1_J0193"
        SQL &= ",tb1.J0001 as tb1_J0001"
        ' Only this form reads J0063 and J0123.
        SQL &= ",tb1.J0063 as tb1_J0063"
        SQL &= ",tb1.J0123 as tb1_J0123"
        ' Eleven era labels again cover the fiscal year and five years on each side, with spaces
        ' stripped, exactly as in J07026公印_Print.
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

        '保険者
        SQL &= ", hm1.TNM as hm1_TNM"
        ' Insurer and prefecture names come from the left joins below. With no match, hm1_TNM,
        ' hm1_HNM and tm1_TNM come back null and hm1_hcd falls to the else branch.
        SQL &= ", hm1.HNM as hm1_HNM"
        '都道府県
        SQL &= ", tm1.TNM as tm1_TNM"
        '保険者番号
        SQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        '年度和暦
        SQL &= ", gm1.GENGO as gm1_GENGO"
        ' The GENGO joins behave as in J07026公印_Print. A date outside every era gives null era
        ' columns, and overlapping era rows duplicate the report row.
        SQL &= ", gm1.SDATE as gm1_SDATE"
        '年月和暦
        SQL &= ", gm2.GENGO as gm2_GENGO"
        ' gm2 uses gﾈﾝｹﾞﾂ unshifted, so it can name a different era from gm3 when the month shift
        ' crosses a boundary.
        SQL &= ", gm2.SDATE as gm2_SDATE"
        '期月和暦
        SQL &= ", gm3.GENGO as gm3_GENGO"
        ' gm3 is keyed on vstuki, computed just below. Its yyyyMMdd form is what the join
        ' compares.
        SQL &= ", gm3.SDATE as gm3_SDATE"

        '期月
        Dim vstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Same three-or-two month rule as J07026公印_Print. The date goes in through the default
        ' Date-to-String conversion.
        SQL &= ",'" & vstuki & "' as stuki"

        ' Only the source table differs from J07026公印_Print. The same globals pick the rows, so
        ' both forms print the same fiscal year and prefecture when called back to back.
        SQL &= " from JISY0813公 as tb1"

        ' With HCD fixed at 999 by the where clause, this join can only match the insurer master
        ' row whose HCD is 999 for that prefecture.
        SQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' One prefecture master row per TCD is expected here. Extra rows repeat the data row.
        SQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '年度
        SQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '年月
        SQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        '期月
        SQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & vstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & vstuki.ToString("yyyyMMdd") & "'"

        ' Same filter as J07026公印_Print: fiscal year, prefecture, and HCD fixed at 999.
        SQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD = " & "999"

        ' As in J07026公印_Print, every row carries HCD 999, so this ordering does not rank rows
        ' against each other.
        SQL &= " ORDER BY tb1.hcd "

        ' The statement is terminated here and goes to PrintExec as-is.
        SQL &= ";"
        ' Only PrintExec is guarded. Errors raised while the string was being built propagate
        ' without the J07031公印 prefix.
        Try
            '印刷処理実行
            Dim vbsYN As Boolean = PrintExec("J07031公印", SQL)
            ' A False result or any other non-True answer leaves ret at False.
            If vbsYN = True Then
                ' The only path that reports success.
                ret = True
            End If
        Catch ex As Exception
            ' The report id is prefixed to the message, and the original exception stays as the
            ' inner exception.
            Throw New Exception("J07031公印" & ex.Message, ex)
        End Try

        ' Returns False only when PrintExec completed and reported failure. Exceptions are always
        ' rethrown before reaching here.
        Return ret
    End Function
End Class
