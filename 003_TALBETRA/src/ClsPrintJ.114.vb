' Builds two prefecture-level reports. Each report is one SQL select, passed with a report id to
' PrintExec. Both functions read the same shared values, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, instead of taking parameters, so these must be set before either is called. Values
' computed in .NET, namely the era labels and the closing month, are inlined as literal columns
' beside the table columns. Master tables add names, the insurer code and era rows through left
' joins. Any exception from printing is rethrown with the report id put in front of its message.
Imports System.Web.UI
Imports iTextSharp.text.pdf

Partial Public Class ClsPrintJ
    Inherits Page

    '------------------------------
    ' ２．①　　国民健康保険実施状況報告書
    Public Function J07032公印_Print() As Boolean
        ' Builds one SQL select for the prefecture's HCD 999 row of JISY08A公 and hands it to
        ' PrintExec under the report id J07032公印. Returns False when PrintExec does not return
        ' True.
        Dim PrintFlag As Boolean = False
        ' The whole query is one string built by appending fragments. Each fragment after the
        ' first column starts with a comma or a space, so any line added, removed or moved must
        ' keep those separators intact.
        Dim Sql As String = ""

        ' Every column is aliased with its table alias as a prefix, so hm1.TNM and tm1.TNM come
        ' back as hm1_TNM and tm1_TNM instead of clashing. The result set carries only these alias
        ' names.
        Sql = "select "
        Sql &= " tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.J0011 as tb1_J0011"
        Sql &= ",tb1.J0012 as tb1_J0012"
        Sql &= ",tb1.J0013 as tb1_J0013"
        Sql &= ",tb1.J0015 as tb1_J0015"
        Sql &= ",tb1.J0016 as tb1_J0016"
        Sql &= ",tb1.J0017 as tb1_J0017"
        Sql &= ",tb1.J0018 as tb1_J0018"
        Sql &= ",tb1.J0019 as tb1_J0019"
        Sql &= ",tb1.J0021 as tb1_J0021"
        Sql &= ",tb1.J0022 as tb1_J0022"
        Sql &= ",tb1.J0023 as tb1_J0023"
        Sql &= ",tb1.J0025 as tb1_J0025"
        Sql &= ",tb1.J0026 as tb1_J0026"
        Sql &= ",tb1.J0027 as tb1_J0027"
        Sql &= ",tb1.J0028 as tb1_J0028"
        Sql &= ",tb1.J0029 as tb1_J0029"
        Sql &= ",tb1.J0031 as tb1_J0031"
        Sql &= ",tb1.J0032 as tb1_J0032"
        Sql &= ",tb1.J0033 as tb1_J0033"
        Sql &= ",tb1.J0035 as tb1_J0035"
        Sql &= ",tb1.J0036 as tb1_J0036"
        Sql &= ",tb1.J0037 as tb1_J0037"
        Sql &= ",tb1.J0038 as tb1_J0038"
        Sql &= ",tb1.J0039 as tb1_J0039"
        Sql &= ",tb1.J0041 as tb1_J0041"
        Sql &= ",tb1.J0042 as tb1_J0042"
        Sql &= ",tb1.J0043 as tb1_J0043"
        Sql &= ",tb1.J0045 as tb1_J0045"
        Sql &= ",tb1.J0046 as tb1_J0046"
        Sql &= ",tb1.J0047 as tb1_J0047"
        Sql &= ",tb1.J0048 as tb1_J0048"
        Sql &= ",tb1.J0049 as tb1_J0049"
        Sql &= ",tb1.J0051 as tb1_J0051"
        Sql &= ",tb1.J0052 as tb1_J0052"
        Sql &= ",tb1.J0053 as tb1_J0053"
        Sql &= ",tb1.J0055 as tb1_J0055"
        Sql &= ",tb1.J0056 as tb1_J0056"
        Sql &= ",tb1.J0057 as tb1_J0057"
        Sql &= ",tb1.J0058 as tb1_J0058"
        Sql &= ",tb1.J0059 as tb1_J0059"
        Sql &= ",tb1.J0061 as tb1_J0061"
        Sql &= ",tb1.J0062 as tb1_J0062"
        Sql &= ",tb1.J0071 as tb1_J0071"
        Sql &= ",tb1.J0072 as tb1_J0072"
        Sql &= ",tb1.J0073 as tb1_J0073"
        Sql &= ",tb1.J0075 as tb1_J0075"
        Sql &= ",tb1.J0076 as tb1_J0076"
        Sql &= ",tb1.J0078 as tb1_J0078"
        Sql &= ",tb1.J0079 as tb1_J0079"
        Sql &= ",tb1.J0081 as tb1_J0081"
        Sql &= ",tb1.J0082 as tb1_J0082"
        Sql &= ",tb1.J0083 as tb1_J0083"
        Sql &= ",tb1.J0085 as tb1_J0085"
        Sql &= ",tb1.J0086 as tb1_J0086"
        Sql &= ",tb1.J0088 as tb1_J0088"
        Sql &= ",tb1.J0089 as tb1_J0089"
        Sql &= ",tb1.J0091 as tb1_J0091"
        Sql &= ",tb1.J0092 as tb1_J0092"
        Sql &= ",tb1.J0093 as tb1_J0093"
        Sql &= ",tb1.J0095 as tb1_J0095"
        Sql &= ",tb1.J0096 as tb1_J0096"
        Sql &= ",tb1.J0098 as tb1_J0098"
        Sql &= ",tb1.J0099 as tb1_J0099"
        Sql &= ",tb1.J0101 as tb1_J0101"
        Sql &= ",tb1.J0102 as tb1_J0102"
        Sql &= ",tb1.J0103 as tb1_J0103"
        Sql &= ",tb1.J0105 as tb1_J0105"
        Sql &= ",tb1.J0106 as tb1_J0106"
        Sql &= ",tb1.J0108 as tb1_J0108"
        Sql &= ",tb1.J0109 as tb1_J0109"
        Sql &= ",tb1.J0111 as tb1_J0111"
        Sql &= ",tb1.J0112 as tb1_J0112"
        Sql &= ",tb1.J0113 as tb1_J0113"
        Sql &= ",tb1.J0115 as tb1_J0115"
        Sql &= ",tb1.J0116 as tb1_J0116"
        Sql &= ",tb1.J0118 as tb1_J0118"
        Sql &= ",tb1.J0119 as tb1_J0119"
        Sql &= ",tb1.J0121 as tb1_J0121"
        Sql &= ",tb1.J0122 as tb1_J0122"
        Sql &= ",tb1.J0131 as tb1_J0131"
        Sql &= ",tb1.J0132 as tb1_J0132"
        Sql &= ",tb1.J0133 as tb1_J0133"
        Sql &= ",tb1.J0135 as tb1_J0135"
        Sql &= ",tb1.J0136 as tb1_J0136"
        Sql &= ",tb1.J0137 as tb1_J0137"
        Sql &= ",tb1.J0138 as tb1_J0138"
        Sql &= ",tb1.J0139 as tb1_J0139"
        Sql &= ",tb1.J0141 as tb1_J0141"
        Sql &= ",tb1.J0142 as tb1_J0142"
        Sql &= ",tb1.J0143 as tb1_J0143"
        Sql &= ",tb1.J0145 as tb1_J0145"
        Sql &= ",tb1.J0146 as tb1_J0146"
        Sql &= ",tb1.J0147 as tb1_J0147"
        Sql &= ",tb1.J0148 as tb1_J0148"
        Sql &= ",tb1.J0149 as tb1_J0149"
        Sql &= ",tb1.J0151 as tb1_J0151"
        Sql &= ",tb1.J0152 as tb1_J0152"
        Sql &= ",tb1.J0161 as tb1_J0161"
        Sql &= ",tb1.J0162 as tb1_J0162"
        Sql &= ",tb1.J0163 as tb1_J0163"
        Sql &= ",tb1.J0165 as tb1_J0165"
        Sql &= ",tb1.J0166 as tb1_J0166"
        Sql &= ",tb1.J0167 as tb1_J0167"
        Sql &= ",tb1.J0168 as tb1_J0168"
        Sql &= ",tb1.J0169 as tb1_J0169"
        Sql &= ",tb1.J0171 as tb1_J0171"
        Sql &= ",tb1.J0172 as tb1_J0172"
        Sql &= ",tb1.J0173 as tb1_J0173"
        Sql &= ",tb1.J0175 as tb1_J0175"
        Sql &= ",tb1.J0176 as tb1_J0176"
        Sql &= ",tb1.J0177 as tb1_J0177"
        Sql &= ",tb1.J0178 as tb1_J0178"
        Sql &= ",tb1.J0179 as tb1_J0179"
        Sql &= ",tb1.J0181 as tb1_J0181"
        Sql &= ",tb1.J0182 as tb1_J0182"
        Sql &= ",tb1.J0191 as tb1_J0191"
        Sql &= ",tb1.J0192 as tb1_J0192"
        Sql &= ",tb1.J0193 as tb1_J0193"
        Sql &= ",tb1.J0001 as tb1_J0001"
        Sql &= ",tb1.J0063 as tb1_J0063"
        Sql &= ",tb1.J0123 as tb1_J0123"

        '和暦取得
        Sql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Labels for the five fiscal years after gﾈﾝﾄﾞ, and below that the five before it. They
        ' are computed in .NET and inlined as string literals with spaces removed. Adding years to
        ' Feb 29 lands on Feb 28 in non-leap years.
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        ' Wareki1 to Wareki5 count forward and Wareki01 to Wareki05 count backward: Wareki2 is two
        ' years after gﾈﾝﾄﾞ and Wareki02 is two years before.
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' hm1 is joined on this row's TCD and HCD, and HCD is fixed at 999. These are therefore
        ' the insurer master's name fields for code 999 in the selected prefecture. tm1_TNM is the
        ' prefecture master's name. Each is null when its master has no matching row.
        Sql &= ", hm1.TNM as hm1_TNM"
        Sql &= ", hm1.HNM as hm1_HNM"
        Sql &= ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is positive, otherwise the current one, padded to
        ' three digits: 7 becomes "007". A null oldhcd fails "> 0" and falls through to hcd. With
        ' no matching master row both are null, and so is the result.
        Sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' Each era name and start date pair comes from one GENGO join below: gm1 for gﾈﾝﾄﾞ, gm2
        ' for gﾈﾝｹﾞﾂ and gm3 for stuki. SQL allows these aliases in the select list even though
        ' the FROM clause declares them later.
        Sql &= ", gm1.GENGO as gm1_GENGO"
        Sql &= ", gm1.SDATE as gm1_SDATE"
        Sql &= ", gm2.GENGO as gm2_GENGO"
        Sql &= ", gm2.SDATE as gm2_SDATE"
        Sql &= ", gm3.GENGO as gm3_GENGO"
        Sql &= ", gm3.SDATE as gm3_SDATE"

        '表示期の締め年月
        Dim stuki As Date = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", 3 * -1, gﾈﾝｹﾞﾂ), DateAdd("m", 2 * -1, gﾈﾝｹﾞﾂ))

        ' Written with the current culture's default Date text, not the yyyyMMdd form used in the
        ' joins below. The report layout must read it in that form.
        Sql &= ",'" & stuki & "' as stuki"

        ' JISY08A公 is the only source of the J columns. Every other table is left-joined onto it,
        ' so if no row matches the filter, the result is empty.
        Sql &= " from JISY08A公 as tb1"

        ' tm1 joins on TCD alone, so the prefecture master must hold one row per TCD or the output
        ' row repeats. hm1 likewise needs TCD and HCD to be unique together.
        Sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO join picks the era whose inclusive SDATE..EDATE range holds the date. The
        ' dates are compared as yyyyMMdd text, which orders correctly only if SDATE and EDATE are
        ' stored in the same 8-digit form. With no match, the left join keeps the row and the era
        ' columns are null. Overlapping ranges would duplicate the row.
        Sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 is keyed to stuki, not gﾈﾝｹﾞﾂ. When an era starts between the closing month and the
        ' report month, gm2 and gm3 give different eras for the same report.
        Sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ in the culture's default Date text, so the stored value
        ' must match that text exactly. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in as an unquoted number.
        Sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999"

        ' With HCD fixed at 999, every returned row has the same hcd, so this ordering does not
        ' set an order among them.
        Sql &= " ORDER BY tb1.hcd "

        ' The trailing semicolon ends the statement, and nothing is appended after it.
        Sql &= ";"

        Try
            ' PrintExec receives the report id and the finished SQL. Only a True result sets
            ' PrintFlag, so any other result leaves it False.
            If PrintExec("J07032公印", Sql) = True Then
                PrintFlag = True
            End If
        Catch ex As Exception
            ' The report id is put in front of the message and the original exception is kept as
            ' the inner exception, so the caller can tell which report failed.
            Throw New Exception("J07032公印" & ex.Message, ex)
        End Try

        ' False here means PrintExec returned without reporting success. A thrown exception never
        ' reaches this line, because the handler above rethrows it.
        Return PrintFlag
    End Function

    '------------------------------
    ' 　３．①　 後期高齢者実施状況報告書
    Public Function J07033公印_Print() As Boolean
        ' Same as J07032公印_Print, but it reads JISY0932公, prints as J07033公印 and does not select
        ' J0063 or J0123.
        Dim PrintFlag As Boolean = False
        ' The query is built fragment by fragment as in J07032公印_Print, so the same separator
        ' rules apply to any edit.
        Dim Sql As String = ""

        Sql = "select "
        Sql &= " tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.J0011 as tb1_J0011"
        Sql &= ",tb1.J0012 as tb1_J0012"
        Sql &= ",tb1.J0013 as tb1_J0013"
        Sql &= ",tb1.J0015 as tb1_J0015"
        Sql &= ",tb1.J0016 as tb1_J0016"
        Sql &= ",tb1.J0017 as tb1_J0017"
        Sql &= ",tb1.J0018 as tb1_J0018"
        Sql &= ",tb1.J0019 as tb1_J0019"
        Sql &= ",tb1.J0021 as tb1_J0021"
        Sql &= ",tb1.J0022 as tb1_J0022"
        Sql &= ",tb1.J0023 as tb1_J0023"
        Sql &= ",tb1.J0025 as tb1_J0025"
        Sql &= ",tb1.J0026 as tb1_J0026"
        Sql &= ",tb1.J0027 as tb1_J0027"
        Sql &= ",tb1.J0028 as tb1_J0028"
        Sql &= ",tb1.J0029 as tb1_J0029"
        Sql &= ",tb1.J0031 as tb1_J0031"
        Sql &= ",tb1.J0032 as tb1_J0032"
        Sql &= ",tb1.J0033 as tb1_J0033"
        Sql &= ",tb1.J0035 as tb1_J0035"
        Sql &= ",tb1.J0036 as tb1_J0036"
        Sql &= ",tb1.J0037 as tb1_J0037"
        Sql &= ",tb1.J0038 as tb1_J0038"
        Sql &= ",tb1.J0039 as tb1_J0039"
        Sql &= ",tb1.J0041 as tb1_J0041"
        Sql &= ",tb1.J0042 as tb1_J0042"
        Sql &= ",tb1.J0043 as tb1_J0043"
        Sql &= ",tb1.J0045 as tb1_J0045"
        Sql &= ",tb1.J0046 as tb1_J0046"
        Sql &= ",tb1.J0047 as tb1_J0047"
        Sql &= ",tb1.J0048 as tb1_J0048"
        Sql &= ",tb1.J0049 as tb1_J0049"
        Sql &= ",tb1.J0051 as tb1_J0051"
        Sql &= ",tb1.J0052 as tb1_J0052"
        Sql &= ",tb1.J0053 as tb1_J0053"
        Sql &= ",tb1.J0055 as tb1_J0055"
        Sql &= ",tb1.J0056 as tb1_J0056"
        Sql &= ",tb1.J0057 as tb1_J0057"
        Sql &= ",tb1.J0058 as tb1_J0058"
        Sql &= ",tb1.J0059 as tb1_J0059"
        Sql &= ",tb1.J0061 as tb1_J0061"
        Sql &= ",tb1.J0062 as tb1_J0062"
        Sql &= ",tb1.J0071 as tb1_J0071"
        Sql &= ",tb1.J0072 as tb1_J0072"
        Sql &= ",tb1.J0073 as tb1_J0073"
        Sql &= ",tb1.J0075 as tb1_J0075"
        Sql &= ",tb1.J0076 as tb1_J0076"
        Sql &= ",tb1.J0078 as tb1_J0078"
        Sql &= ",tb1.J0079 as tb1_J0079"
        Sql &= ",tb1.J0081 as tb1_J0081"
        Sql &= ",tb1.J0082 as tb1_J0082"
        Sql &= ",tb1.J0083 as tb1_J0083"
        Sql &= ",tb1.J0085 as tb1_J0085"
        Sql &= ",tb1.J0086 as tb1_J0086"
        Sql &= ",tb1.J0088 as tb1_J0088"
        Sql &= ",tb1.J0089 as tb1_J0089"
        Sql &= ",tb1.J0091 as tb1_J0091"
        Sql &= ",tb1.J0092 as tb1_J0092"
        Sql &= ",tb1.J0093 as tb1_J0093"
        Sql &= ",tb1.J0095 as tb1_J0095"
        Sql &= ",tb1.J0096 as tb1_J0096"
        Sql &= ",tb1.J0098 as tb1_J0098"
        Sql &= ",tb1.J0099 as tb1_J0099"
        Sql &= ",tb1.J0101 as tb1_J0101"
        Sql &= ",tb1.J0102 as tb1_J0102"
        Sql &= ",tb1.J0103 as tb1_J0103"
        Sql &= ",tb1.J0105 as tb1_J0105"
        Sql &= ",tb1.J0106 as tb1_J0106"
        Sql &= ",tb1.J0108 as tb1_J0108"
        Sql &= ",tb1.J0109 as tb1_J0109"
        Sql &= ",tb1.J0111 as tb1_J0111"
        Sql &= ",tb1.J0112 as tb1_J0112"
        Sql &= ",tb1.J0113 as tb1_J0113"
        Sql &= ",tb1.J0115 as tb1_J0115"
        Sql &= ",tb1.J0116 as tb1_J0116"
        Sql &= ",tb1.J0118 as tb1_J0118"
        Sql &= ",tb1.J0119 as tb1_J0119"
        Sql &= ",tb1.J0121 as tb1_J0121"
        Sql &= ",tb1.J0122 as tb1_J0122"
        Sql &= ",tb1.J0131 as tb1_J0131"
        Sql &= ",tb1.J0132 as tb1_J0132"
        Sql &= ",tb1.J0133 as tb1_J0133"
        Sql &= ",tb1.J0135 as tb1_J0135"
        Sql &= ",tb1.J0136 as tb1_J0136"
        Sql &= ",tb1.J0137 as tb1_J0137"
        Sql &= ",tb1.J0138 as tb1_J0138"
        Sql &= ",tb1.J0139 as tb1_J0139"
        Sql &= ",tb1.J0141 as tb1_J0141"
        Sql &= ",tb1.J0142 as tb1_J0142"
        Sql &= ",tb1.J0143 as tb1_J0143"
        Sql &= ",tb1.J0145 as tb1_J0145"
        Sql &= ",tb1.J0146 as tb1_J0146"
        Sql &= ",tb1.J0147 as tb1_J0147"
        Sql &= ",tb1.J0148 as tb1_J0148"
        Sql &= ",tb1.J0149 as tb1_J0149"
        Sql &= ",tb1.J0151 as tb1_J0151"
        Sql &= ",tb1.J0152 as tb1_J0152"
        Sql &= ",tb1.J0161 as tb1_J0161"
        Sql &= ",tb1.J0162 as tb1_J0162"
        Sql &= ",tb1.J0163 as tb1_J0163"
        Sql &= ",tb1.J0165 as tb1_J0165"
        Sql &= ",tb1.J0166 as tb1_J0166"
        Sql &= ",tb1.J0167 as tb1_J0167"
        Sql &= ",tb1.J0168 as tb1_J0168"
        Sql &= ",tb1.J0169 as tb1_J0169"
        Sql &= ",tb1.J0171 as tb1_J0171"
        Sql &= ",tb1.J0172 as tb1_J0172"
        Sql &= ",tb1.J0173 as tb1_J0173"
        Sql &= ",tb1.J0175 as tb1_J0175"
        Sql &= ",tb1.J0176 as tb1_J0176"
        Sql &= ",tb1.J0177 as tb1_J0177"
        Sql &= ",tb1.J0178 as tb1_J0178"
        Sql &= ",tb1.J0179 as tb1_J0179"
        Sql &= ",tb1.J0181 as tb1_J0181"
        Sql &= ",tb1.J0182 as tb1_J0182"
        Sql &= ",tb1.J0191 as tb1_J0191"
        Sql &= ",tb1.J0192 as tb1_J0192"
        Sql &= ",tb1.J0193 as tb1_J0193"
        Sql &= ",tb1.J0001 as tb1_J0001"
        '和暦取得
        Sql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        Sql &= ", hm1.TNM as hm1_TNM"
        Sql &= ", hm1.HNM as hm1_HNM"
        Sql &= ", tm1.TNM as tm1_TNM"
        ' As in the first report, this takes oldhcd when it is positive and hcd otherwise, as
        ' three digits, so an oldhcd of 12 reads "012".
        Sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        Sql &= ", gm1.GENGO as gm1_GENGO"
        Sql &= ", gm1.SDATE as gm1_SDATE"
        Sql &= ", gm2.GENGO as gm2_GENGO"
        Sql &= ", gm2.SDATE as gm2_SDATE"
        Sql &= ", gm3.GENGO as gm3_GENGO"
        Sql &= ", gm3.SDATE as gm3_SDATE"
        '表示期の締め年月
        Dim stuki As Date = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", 3 * -1, gﾈﾝｹﾞﾂ), DateAdd("m", 2 * -1, gﾈﾝｹﾞﾂ))

        ' stuki is inlined here in the default Date text but appears in yyyyMMdd form in the gm3
        ' join below, the same split as in the first report.
        Sql &= ",'" & stuki & "' as stuki"

        ' Among the FROM and JOIN clauses, only this source table differs between the two queries.
        ' It must have every J column selected above, plus NENDO, TCD and HCD for the joins and
        ' filter.
        Sql &= " from JISY0932公 as tb1"

        Sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Same era lookups as in J07032公印_Print: gm1 for the fiscal year, gm2 for the report month
        ' and gm3 for the closing month.
        Sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' The filter matches the first report: the fiscal year in default Date text, the
        ' prefecture as an unquoted number, and insurer code 999 only.
        Sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999"

        Sql &= " ORDER BY tb1.hcd "

        Sql &= ";"

        Try
            ' If PrintExec does not return True, the function returns False. An exception goes
            ' instead to the handler below.
            If PrintExec("J07033公印", Sql) = True Then
                PrintFlag = True
            End If
        Catch ex As Exception
            ' Same wrapping as J07032公印_Print, under this report's id.
            Throw New Exception("J07033公印" & ex.Message, ex)
        End Try

        ' True is returned only after PrintExec has reported success for J07033公印.
        Return PrintFlag
    End Function
End Class
