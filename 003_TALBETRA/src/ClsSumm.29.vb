' Rebuilds one prefecture-wide summary row in JISY0933公 for the current year and prefecture from
' the per-insurer rows of JISY0933. A single aggregate query sums 97 columns over insurers 1 to
' 299 whose 報告マスタ entry has J_ADD = 1. The sums are copied into an insert statement together with
' columns derived from them: remainders, group subtotals, grand totals and one ratio. The row is
' stored under HCD 999 with a key built from the shared year, prefecture, insurer and division
' values. The delete of the previous HCD 999 row and the insert are both deferred until the
' aggregate query has been read.
Imports System.Data.Odbc
Imports System.Math
Imports System.Text.RegularExpressions
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports iTextSharp.text.xml
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports System.Runtime

Partial Public Class ClsSumm


    ''' <summary>
    ''' Returns True when the delete (and, when any insurer qualifies, the insert) has been issued;
    ''' any failure is rethrown with the method name in front, so False is never returned to a
    ''' caller.
    ''' </summary>
    Public Function J07034公集1() As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim flg As Boolean = False
        ' sqlstr keeps the delete statement for the whole method, while strsql is reused: it holds
        ' the aggregate select first and is then overwritten with the insert once the reader has
        ' supplied the sums.
        Dim sqlstr As String
        Dim strsql As String

        ' The key is the four-digit year, six zeros, the prefecture as two digits, the insurer
        ' number as three digits and the division as two digits, 18 characters in all; for
        ' prefecture 5, insurer 12 and division 1 the tail is "000000" & "05" & "012" & "01". It
        ' uses the shared insurer number, not the 999 written to HCD.
        gchkkey = CStr(gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2"))

        'データ削除（指定された保険者のみ）
        sqlstr = "delete from JISY0933公"
        ' The delete matches on hcd 999, the HCD the insert always writes, so a rerun replaces
        ' the earlier row.
        sqlstr += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and hcd = " & 999 & ";"

        'データ抽出SQL
        strsql = "select "
        ' Every aggregate gets a tb1_ alias, and the reader later fetches each value by that
        ' alias, so renaming an alias here means renaming the matching dr(...) lookup.
        strsql += " NENDO as tb1_NENDO "
        strsql += ",TCD   as tb1_TCD "

        ' Only source columns are summed. J0013, J0033 and J0053 are not selected because they are
        ' recomputed before the insert, while J0023 and J0043 are summed and passed through
        ' unchanged. J0061 and J0062 are rebuilt from subtotals.
        strsql += ",sum(J0011) as tb1_J0011"
        strsql += ",sum(J0012) as tb1_J0012"
        strsql += ",sum(J0015) as tb1_J0015"
        strsql += ",sum(J0016) as tb1_J0016"
        strsql += ",sum(J0017) as tb1_J0017"
        strsql += ",sum(J0018) as tb1_J0018"
        strsql += ",sum(J0019) as tb1_J0019"
        strsql += ",sum(J0021) as tb1_J0021"
        strsql += ",sum(J0022) as tb1_J0022"
        strsql += ",sum(J0023) as tb1_J0023"
        strsql += ",sum(J0025) as tb1_J0025"
        strsql += ",sum(J0026) as tb1_J0026"
        strsql += ",sum(J0027) as tb1_J0027"
        strsql += ",sum(J0028) as tb1_J0028"
        strsql += ",sum(J0029) as tb1_J0029"
        strsql += ",sum(J0031) as tb1_J0031"
        strsql += ",sum(J0032) as tb1_J0032"
        strsql += ",sum(J0035) as tb1_J0035"
        strsql += ",sum(J0036) as tb1_J0036"
        strsql += ",sum(J0037) as tb1_J0037"
        strsql += ",sum(J0038) as tb1_J0038"
        strsql += ",sum(J0039) as tb1_J0039"
        strsql += ",sum(J0041) as tb1_J0041"
        strsql += ",sum(J0042) as tb1_J0042"
        strsql += ",sum(J0043) as tb1_J0043"
        strsql += ",sum(J0045) as tb1_J0045"
        strsql += ",sum(J0046) as tb1_J0046"
        strsql += ",sum(J0047) as tb1_J0047"
        strsql += ",sum(J0048) as tb1_J0048"
        strsql += ",sum(J0049) as tb1_J0049"
        strsql += ",sum(J0051) as tb1_J0051"
        strsql += ",sum(J0052) as tb1_J0052"
        strsql += ",sum(J0055) as tb1_J0055"
        strsql += ",sum(J0056) as tb1_J0056"
        strsql += ",sum(J0057) as tb1_J0057"
        strsql += ",sum(J0058) as tb1_J0058"
        strsql += ",sum(J0059) as tb1_J0059"

        ' The second half covers the J0071 to J0179 groups. In each block of ten, the third column
        ' (J0073, J0093, J0113, J0133, J0143, J0163, J0173) is derived rather than summed. J0077,
        ' J0087, J0097, J0107 and J0117 are neither read nor written.
        strsql += ",sum(J0071) as tb1_J0071"
        strsql += ",sum(J0072) as tb1_J0072"
        strsql += ",sum(J0075) as tb1_J0075"
        strsql += ",sum(J0076) as tb1_J0076"
        strsql += ",sum(J0078) as tb1_J0078"
        strsql += ",sum(J0079) as tb1_J0079"
        strsql += ",sum(J0081) as tb1_J0081"
        strsql += ",sum(J0082) as tb1_J0082"
        strsql += ",sum(J0083) as tb1_J0083"
        strsql += ",sum(J0085) as tb1_J0085"
        strsql += ",sum(J0086) as tb1_J0086"
        strsql += ",sum(J0088) as tb1_J0088"
        strsql += ",sum(J0089) as tb1_J0089"
        strsql += ",sum(J0091) as tb1_J0091"
        strsql += ",sum(J0092) as tb1_J0092"
        strsql += ",sum(J0095) as tb1_J0095"
        strsql += ",sum(J0096) as tb1_J0096"
        strsql += ",sum(J0098) as tb1_J0098"
        strsql += ",sum(J0099) as tb1_J0099"
        strsql += ",sum(J0101) as tb1_J0101"
        strsql += ",sum(J0102) as tb1_J0102"
        strsql += ",sum(J0103) as tb1_J0103"
        strsql += ",sum(J0105) as tb1_J0105"
        strsql += ",sum(J0106) as tb1_J0106"
        strsql += ",sum(J0108) as tb1_J0108"
        strsql += ",sum(J0109) as tb1_J0109"
        strsql += ",sum(J0111) as tb1_J0111"
        strsql += ",sum(J0112) as tb1_J0112"
        strsql += ",sum(J0115) as tb1_J0115"
        strsql += ",sum(J0116) as tb1_J0116"
        strsql += ",sum(J0118) as tb1_J0118"
        strsql += ",sum(J0119) as tb1_J0119"
        strsql += ",sum(J0131) as tb1_J0131"
        strsql += ",sum(J0132) as tb1_J0132"
        strsql += ",sum(J0135) as tb1_J0135"
        strsql += ",sum(J0136) as tb1_J0136"
        strsql += ",sum(J0137) as tb1_J0137"
        strsql += ",sum(J0138) as tb1_J0138"
        strsql += ",sum(J0139) as tb1_J0139"
        strsql += ",sum(J0141) as tb1_J0141"
        strsql += ",sum(J0142) as tb1_J0142"
        strsql += ",sum(J0145) as tb1_J0145"
        strsql += ",sum(J0146) as tb1_J0146"
        strsql += ",sum(J0147) as tb1_J0147"
        strsql += ",sum(J0148) as tb1_J0148"
        strsql += ",sum(J0149) as tb1_J0149"
        strsql += ",sum(J0161) as tb1_J0161"
        strsql += ",sum(J0162) as tb1_J0162"
        strsql += ",sum(J0165) as tb1_J0165"
        strsql += ",sum(J0166) as tb1_J0166"
        strsql += ",sum(J0167) as tb1_J0167"
        strsql += ",sum(J0168) as tb1_J0168"
        strsql += ",sum(J0169) as tb1_J0169"
        strsql += ",sum(J0171) as tb1_J0171"
        strsql += ",sum(J0172) as tb1_J0172"
        strsql += ",sum(J0175) as tb1_J0175"
        strsql += ",sum(J0176) as tb1_J0176"
        strsql += ",sum(J0177) as tb1_J0177"
        strsql += ",sum(J0178) as tb1_J0178"
        strsql += ",sum(J0179) as tb1_J0179"
        ' The sums come from the per-insurer table JISY0933; the result goes to JISY0933公, which
        ' is the same table the delete targets.
        strsql += " from JISY0933 as tb1"

        ' NENDO and TCD are fixed here and are also the group-by keys, so the query yields at most
        ' one row. Insurers 1 to 299 are included only when the correlated 報告マスタ lookup for the
        ' same TCD and HCD returns J_ADD = 1. An insurer without a master row gets NULL from the
        ' subquery and is left out.
        strsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD between 001 and 299 " &
                  " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" &
                  " group by nendo, tcd;"

        Try

            ' The delete runs after the sums have been read, just before the insert, so a failure
            ' while reading them leaves the old row.
            dr = db.ExecuteSql2(strsql)

            ' When no insurer qualifies, nothing is inserted. The old row is still deleted and the
            ' method still reports success.
            If dr.HasRows Then
                ' A single Read is enough because the grouping cannot produce a second row.
                dr.Read()

                'パラメータの取得
                Dim rate09 As Decimal
                ' The 基礎率 rate for category code 09 and the same year is fetched through Refer2
                ' and passed through cm.Round with 8 and 0, the same call later used for J0193. It
                ' ends up in J0001 unchanged.
                rate09 = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)


                ' Each c### local mirrors one summed column in select order. A sum that comes back
                ' as DBNull cannot be converted to Decimal, so the CType raises an exception,
                ' which the Catch block rewraps with the method name.
                Dim c001 As Decimal = CType(dr("tb1_J0011"), Decimal)
                Dim c002 As Decimal = CType(dr("tb1_J0012"), Decimal)
                Dim c003 As Decimal = CType(dr("tb1_J0015"), Decimal)
                Dim c004 As Decimal = CType(dr("tb1_J0016"), Decimal)
                Dim c005 As Decimal = CType(dr("tb1_J0017"), Decimal)
                Dim c006 As Decimal = CType(dr("tb1_J0018"), Decimal)
                Dim c007 As Decimal = CType(dr("tb1_J0019"), Decimal)
                Dim c008 As Decimal = CType(dr("tb1_J0021"), Decimal)
                Dim c009 As Decimal = CType(dr("tb1_J0022"), Decimal)
                Dim c010 As Decimal = CType(dr("tb1_J0023"), Decimal)
                Dim c011 As Decimal = CType(dr("tb1_J0025"), Decimal)
                Dim c012 As Decimal = CType(dr("tb1_J0026"), Decimal)
                Dim c013 As Decimal = CType(dr("tb1_J0027"), Decimal)
                Dim c014 As Decimal = CType(dr("tb1_J0028"), Decimal)
                Dim c015 As Decimal = CType(dr("tb1_J0029"), Decimal)
                Dim c016 As Decimal = CType(dr("tb1_J0031"), Decimal)
                Dim c017 As Decimal = CType(dr("tb1_J0032"), Decimal)
                Dim c018 As Decimal = CType(dr("tb1_J0035"), Decimal)
                Dim c019 As Decimal = CType(dr("tb1_J0036"), Decimal)
                Dim c020 As Decimal = CType(dr("tb1_J0037"), Decimal)
                Dim c021 As Decimal = CType(dr("tb1_J0038"), Decimal)
                Dim c022 As Decimal = CType(dr("tb1_J0039"), Decimal)
                Dim c023 As Decimal = CType(dr("tb1_J0041"), Decimal)
                Dim c024 As Decimal = CType(dr("tb1_J0042"), Decimal)
                Dim c025 As Decimal = CType(dr("tb1_J0043"), Decimal)
                Dim c026 As Decimal = CType(dr("tb1_J0045"), Decimal)
                Dim c027 As Decimal = CType(dr("tb1_J0046"), Decimal)
                Dim c028 As Decimal = CType(dr("tb1_J0047"), Decimal)
                Dim c029 As Decimal = CType(dr("tb1_J0048"), Decimal)
                Dim c030 As Decimal = CType(dr("tb1_J0049"), Decimal)
                ' The numbering jumps from c030 to c032 with no c031; c032 is J0051, and the
                ' insert below refers to c032 to c038 for the J005x block.
                Dim c032 As Decimal = CType(dr("tb1_J0051"), Decimal)
                Dim c033 As Decimal = CType(dr("tb1_J0052"), Decimal)
                Dim c034 As Decimal = CType(dr("tb1_J0055"), Decimal)
                Dim c035 As Decimal = CType(dr("tb1_J0056"), Decimal)
                Dim c036 As Decimal = CType(dr("tb1_J0057"), Decimal)
                Dim c037 As Decimal = CType(dr("tb1_J0058"), Decimal)
                Dim c038 As Decimal = CType(dr("tb1_J0059"), Decimal)
                ' c039 to c070 hold the J0071 to J0119 sums. In the insert their first pair and
                ' the pair after each remainder feed the derived J0073, J0093 and J0113 values.
                Dim c039 As Decimal = CType(dr("tb1_J0071"), Decimal)
                Dim c040 As Decimal = CType(dr("tb1_J0072"), Decimal)
                Dim c041 As Decimal = CType(dr("tb1_J0075"), Decimal)
                Dim c042 As Decimal = CType(dr("tb1_J0076"), Decimal)
                Dim c043 As Decimal = CType(dr("tb1_J0078"), Decimal)
                Dim c044 As Decimal = CType(dr("tb1_J0079"), Decimal)
                Dim c045 As Decimal = CType(dr("tb1_J0081"), Decimal)
                Dim c046 As Decimal = CType(dr("tb1_J0082"), Decimal)
                Dim c047 As Decimal = CType(dr("tb1_J0083"), Decimal)
                Dim c048 As Decimal = CType(dr("tb1_J0085"), Decimal)
                Dim c049 As Decimal = CType(dr("tb1_J0086"), Decimal)
                Dim c050 As Decimal = CType(dr("tb1_J0088"), Decimal)
                Dim c051 As Decimal = CType(dr("tb1_J0089"), Decimal)
                Dim c052 As Decimal = CType(dr("tb1_J0091"), Decimal)
                Dim c053 As Decimal = CType(dr("tb1_J0092"), Decimal)
                Dim c054 As Decimal = CType(dr("tb1_J0095"), Decimal)
                Dim c055 As Decimal = CType(dr("tb1_J0096"), Decimal)
                Dim c056 As Decimal = CType(dr("tb1_J0098"), Decimal)
                Dim c057 As Decimal = CType(dr("tb1_J0099"), Decimal)
                Dim c058 As Decimal = CType(dr("tb1_J0101"), Decimal)
                Dim c059 As Decimal = CType(dr("tb1_J0102"), Decimal)
                Dim c060 As Decimal = CType(dr("tb1_J0103"), Decimal)
                Dim c061 As Decimal = CType(dr("tb1_J0105"), Decimal)
                Dim c062 As Decimal = CType(dr("tb1_J0106"), Decimal)
                Dim c063 As Decimal = CType(dr("tb1_J0108"), Decimal)
                Dim c064 As Decimal = CType(dr("tb1_J0109"), Decimal)
                Dim c065 As Decimal = CType(dr("tb1_J0111"), Decimal)
                Dim c066 As Decimal = CType(dr("tb1_J0112"), Decimal)
                Dim c067 As Decimal = CType(dr("tb1_J0115"), Decimal)
                Dim c068 As Decimal = CType(dr("tb1_J0116"), Decimal)
                Dim c069 As Decimal = CType(dr("tb1_J0118"), Decimal)
                Dim c070 As Decimal = CType(dr("tb1_J0119"), Decimal)
                ' c071 to c084 hold J0131 to J0149, whose J0138/J0148 and J0139/J0149 columns are
                ' subtotalled into c103 and c104.
                Dim c071 As Decimal = CType(dr("tb1_J0131"), Decimal)
                Dim c072 As Decimal = CType(dr("tb1_J0132"), Decimal)
                Dim c073 As Decimal = CType(dr("tb1_J0135"), Decimal)
                Dim c074 As Decimal = CType(dr("tb1_J0136"), Decimal)
                Dim c075 As Decimal = CType(dr("tb1_J0137"), Decimal)
                Dim c076 As Decimal = CType(dr("tb1_J0138"), Decimal)
                Dim c077 As Decimal = CType(dr("tb1_J0139"), Decimal)
                Dim c078 As Decimal = CType(dr("tb1_J0141"), Decimal)
                Dim c079 As Decimal = CType(dr("tb1_J0142"), Decimal)
                Dim c080 As Decimal = CType(dr("tb1_J0145"), Decimal)
                Dim c081 As Decimal = CType(dr("tb1_J0146"), Decimal)
                Dim c082 As Decimal = CType(dr("tb1_J0147"), Decimal)
                Dim c083 As Decimal = CType(dr("tb1_J0148"), Decimal)
                Dim c084 As Decimal = CType(dr("tb1_J0149"), Decimal)
                ' c085 to c098 hold J0161 to J0179, whose J0168/J0178 and J0169/J0179 columns are
                ' subtotalled into c105 and c106.
                Dim c085 As Decimal = CType(dr("tb1_J0161"), Decimal)
                Dim c086 As Decimal = CType(dr("tb1_J0162"), Decimal)
                Dim c087 As Decimal = CType(dr("tb1_J0165"), Decimal)
                Dim c088 As Decimal = CType(dr("tb1_J0166"), Decimal)
                Dim c089 As Decimal = CType(dr("tb1_J0167"), Decimal)
                Dim c090 As Decimal = CType(dr("tb1_J0168"), Decimal)
                Dim c091 As Decimal = CType(dr("tb1_J0169"), Decimal)
                Dim c092 As Decimal = CType(dr("tb1_J0171"), Decimal)
                Dim c093 As Decimal = CType(dr("tb1_J0172"), Decimal)
                Dim c094 As Decimal = CType(dr("tb1_J0175"), Decimal)
                Dim c095 As Decimal = CType(dr("tb1_J0176"), Decimal)
                Dim c096 As Decimal = CType(dr("tb1_J0177"), Decimal)
                Dim c097 As Decimal = CType(dr("tb1_J0178"), Decimal)
                Dim c098 As Decimal = CType(dr("tb1_J0179"), Decimal)


                '合計の作成
                Dim c099 As Decimal = c006 + c014 + c021 + c029 + c037
                ' c099 adds the J0018, J0028, J0038, J0048 and J0058 sums, and c100 adds the
                ' matching J00x9 sums; with 1, 2, 3, 4 and 5 in the x8 columns c099 is 15. They
                ' are written to J0061 and J0062.
                Dim c100 As Decimal = c007 + c015 + c022 + c030 + c038
                ' The same pairing over the second group: c101 adds J0078, J0088, J0098, J0108 and
                ' J0118, c102 the x9 columns, stored as J0121 and J0122.
                Dim c101 As Decimal = c043 + c050 + c056 + c063 + c069
                Dim c102 As Decimal = c044 + c051 + c057 + c064 + c070
                ' Only J0138 and J0148 (and J0139 and J0149) belong to this subtotal, which fills
                ' J0151 and J0152.
                Dim c103 As Decimal = c076 + c083
                Dim c104 As Decimal = c077 + c084
                ' J0168 plus J0178 and J0169 plus J0179 give c105 and c106, stored as J0181 and
                ' J0182.
                Dim c105 As Decimal = c090 + c097
                Dim c106 As Decimal = c091 + c098
                ' The grand totals add the four x8 subtotals and the four x9 subtotals; they fill
                ' J0191 and J0192 and are the denominator and numerator of J0193.
                Dim c107 As Decimal = c099 + c101 + c103 + c105
                Dim c108 As Decimal = c100 + c102 + c104 + c106

                ' The column list and the values list are matched purely by position, so adding,
                ' removing or reordering a column here requires the same change in the values
                ' section further down.
                strsql = "insert into JISY0933公("
                strsql += "  NENDO"
                strsql += " ,TUKI"
                strsql += " ,TCD"
                strsql += " ,HCD"
                strsql += " ,DIV"
                strsql += " ,CHKKEY"

                ' J0001 receives rate09, the only value not drawn from the aggregated row.
                strsql += " ,J0001"
                strsql += " ,J0011"
                strsql += " ,J0012"
                ' J0013 has no source sum; its value is computed in the values list from J0011,
                ' J0012, J0015 and J0016.
                strsql += " ,J0013"
                strsql += " ,J0015"
                strsql += " ,J0016"
                strsql += " ,J0017"
                strsql += " ,J0018"
                strsql += " ,J0019"
                strsql += " ,J0021"
                strsql += " ,J0022"
                strsql += " ,J0023"
                strsql += " ,J0025"
                strsql += " ,J0026"
                strsql += " ,J0027"
                strsql += " ,J0028"
                strsql += " ,J0029"
                strsql += " ,J0031"
                strsql += " ,J0032"
                strsql += " ,J0033"
                strsql += " ,J0035"
                strsql += " ,J0036"
                strsql += " ,J0037"
                strsql += " ,J0038"
                strsql += " ,J0039"
                strsql += " ,J0041"
                strsql += " ,J0042"
                strsql += " ,J0043"
                strsql += " ,J0045"
                strsql += " ,J0046"
                strsql += " ,J0047"
                strsql += " ,J0048"
                strsql += " ,J0049"
                strsql += " ,J0051"
                strsql += " ,J0052"
                strsql += " ,J0053"
                strsql += " ,J0055"
                strsql += " ,J0056"
                strsql += " ,J0057"
                strsql += " ,J0058"
                strsql += " ,J0059"
                ' J0061 and J0062 close the first group with the c099 and c100 subtotals.
                strsql += " ,J0061"
                strsql += " ,J0062"
                strsql += " ,J0071"
                strsql += " ,J0072"
                strsql += " ,J0073"
                strsql += " ,J0075"
                strsql += " ,J0076"
                strsql += " ,J0078"
                strsql += " ,J0079"
                strsql += " ,J0081"
                strsql += " ,J0082"
                strsql += " ,J0083"
                strsql += " ,J0085"
                strsql += " ,J0086"
                strsql += " ,J0088"
                strsql += " ,J0089"
                strsql += " ,J0091"
                strsql += " ,J0092"
                strsql += " ,J0093"
                strsql += " ,J0095"
                strsql += " ,J0096"
                strsql += " ,J0098"
                strsql += " ,J0099"
                strsql += " ,J0101"
                strsql += " ,J0102"
                strsql += " ,J0103"
                strsql += " ,J0105"
                strsql += " ,J0106"
                strsql += " ,J0108"
                strsql += " ,J0109"
                strsql += " ,J0111"
                strsql += " ,J0112"
                strsql += " ,J0113"
                strsql += " ,J0115"
                strsql += " ,J0116"
                strsql += " ,J0118"
                strsql += " ,J0119"
                ' J0121 and J0122 take the second group's subtotals c101 and c102.
                strsql += " ,J0121"
                strsql += " ,J0122"
                strsql += " ,J0131"
                strsql += " ,J0132"
                strsql += " ,J0133"
                strsql += " ,J0135"
                strsql += " ,J0136"
                strsql += " ,J0137"
                strsql += " ,J0138"
                strsql += " ,J0139"
                strsql += " ,J0141"
                strsql += " ,J0142"
                strsql += " ,J0143"
                strsql += " ,J0145"
                strsql += " ,J0146"
                strsql += " ,J0147"
                strsql += " ,J0148"
                strsql += " ,J0149"
                strsql += " ,J0151"
                strsql += " ,J0152"
                strsql += " ,J0161"
                strsql += " ,J0162"
                strsql += " ,J0163"
                strsql += " ,J0165"
                strsql += " ,J0166"
                strsql += " ,J0167"
                strsql += " ,J0168"
                strsql += " ,J0169"
                strsql += " ,J0171"
                strsql += " ,J0172"
                strsql += " ,J0173"
                strsql += " ,J0175"
                strsql += " ,J0176"
                strsql += " ,J0177"
                strsql += " ,J0178"
                strsql += " ,J0179"
                strsql += " ,J0181"
                strsql += " ,J0182"
                ' J0191 and J0192 are the grand totals and J0193 is their ratio.
                strsql += " ,J0191"
                strsql += " ,J0192"
                strsql += " ,J0193"

                strsql += " ,SEL"
                strsql += " ,CDATE"
                strsql += ")"

                strsql += " values("
                ' NENDO and TCD are copied from the aggregated row, TUKI is left null and HCD is
                ' fixed at 999, which keeps this row outside the 1 to 299 range the select reads
                ' from.
                strsql += " '" & dr("tb1_NENDO") & "'"
                strsql += ",null"
                strsql += "," & dr("tb1_TCD")
                strsql += "," & 999 & ""
                strsql += "," & gdiv & ""
                strsql += ",'" & gchkkey & "'"

                ' rate09 is concatenated as a Decimal, so its text form is whatever the string
                ' conversion produces for that value.
                strsql += "," & rate09 & ""

                strsql += "," & c001 & ""
                strsql += "," & c002 & ""
                ' The remainder is J0011 minus J0012, J0015 and J0016: with sums 100, 30, 20 and
                ' 10 it stores 40. It can go negative if the three parts exceed the whole.
                strsql += "," & c001 - c002 - c003 - c004 & ""
                strsql += "," & c003 & ""
                strsql += "," & c004 & ""
                strsql += "," & c005 & ""
                strsql += "," & c006 & ""
                strsql += "," & c007 & ""
                strsql += "," & c008 & ""
                strsql += "," & c009 & ""
                strsql += "," & c010 & ""
                strsql += "," & c011 & ""
                strsql += "," & c012 & ""
                strsql += "," & c013 & ""
                strsql += "," & c014 & ""
                strsql += "," & c015 & ""
                strsql += "," & c016 & ""
                strsql += "," & c017 & ""
                ' Same remainder rule for J0033, built from J0031, J0032, J0035 and J0036.
                strsql += "," & c016 - c017 - c018 - c019 & ""
                strsql += "," & c018 & ""
                strsql += "," & c019 & ""
                strsql += "," & c020 & ""
                strsql += "," & c021 & ""
                strsql += "," & c022 & ""
                strsql += "," & c023 & ""
                strsql += "," & c024 & ""
                strsql += "," & c025 & ""
                strsql += "," & c026 & ""
                strsql += "," & c027 & ""
                strsql += "," & c028 & ""
                strsql += "," & c029 & ""
                strsql += "," & c030 & ""
                strsql += "," & c032 & ""
                strsql += "," & c033 & ""
                ' J0053 is the remainder of J0051 after J0052, J0055 and J0056.
                strsql += "," & c032 - c033 - c034 - c035 & ""
                strsql += "," & c034 & ""
                strsql += "," & c035 & ""
                strsql += "," & c036 & ""
                strsql += "," & c037 & ""
                strsql += "," & c038 & ""
                ' These two values land in J0061 and J0062, matching the position of those columns
                ' in the list.
                strsql += "," & c099 & ""
                strsql += "," & c100 & ""

                strsql += "," & c039 & ""
                strsql += "," & c040 & ""
                ' J0073 is J0071 minus J0072, J0075 and J0076; the second group has no x7 column,
                ' so the next value is J0078.
                strsql += "," & c039 - c040 - c041 - c042 & ""
                strsql += "," & c041 & ""
                strsql += "," & c042 & ""
                strsql += "," & c043 & ""
                strsql += "," & c044 & ""
                strsql += "," & c045 & ""
                strsql += "," & c046 & ""
                strsql += "," & c047 & ""
                strsql += "," & c048 & ""
                strsql += "," & c049 & ""
                strsql += "," & c050 & ""
                strsql += "," & c051 & ""
                strsql += "," & c052 & ""
                strsql += "," & c053 & ""
                ' J0093 follows the same remainder pattern from J0091, J0092, J0095 and J0096.
                strsql += "," & c052 - c053 - c054 - c055 & ""
                strsql += "," & c054 & ""
                strsql += "," & c055 & ""
                strsql += "," & c056 & ""
                strsql += "," & c057 & ""
                strsql += "," & c058 & ""
                strsql += "," & c059 & ""
                strsql += "," & c060 & ""
                strsql += "," & c061 & ""
                strsql += "," & c062 & ""
                strsql += "," & c063 & ""
                strsql += "," & c064 & ""
                strsql += "," & c065 & ""
                strsql += "," & c066 & ""
                ' J0113 is the remainder of J0111 after J0112, J0115 and J0116.
                strsql += "," & c065 - c066 - c067 - c068 & ""
                strsql += "," & c067 & ""
                strsql += "," & c068 & ""
                strsql += "," & c069 & ""
                strsql += "," & c070 & ""
                ' Subtotals c101 and c102 fill J0121 and J0122.
                strsql += "," & c101 & ""
                strsql += "," & c102 & ""

                strsql += "," & c071 & ""
                strsql += "," & c072 & ""
                ' J0133 and, further down, J0143 use the same remainder rule within the third
                ' group.
                strsql += "," & c071 - c072 - c073 - c074 & ""
                strsql += "," & c073 & ""
                strsql += "," & c074 & ""
                strsql += "," & c075 & ""
                strsql += "," & c076 & ""
                strsql += "," & c077 & ""
                strsql += "," & c078 & ""
                strsql += "," & c079 & ""
                strsql += "," & c078 - c079 - c080 - c081 & ""
                strsql += "," & c080 & ""
                strsql += "," & c081 & ""
                strsql += "," & c082 & ""
                strsql += "," & c083 & ""
                strsql += "," & c084 & ""
                ' J0151 and J0152 take c103 and c104.
                strsql += "," & c103 & ""
                strsql += "," & c104 & ""

                strsql += "," & c085 & ""
                strsql += "," & c086 & ""
                ' J0163 and, further down, J0173 are the remainders for the fourth group.
                strsql += "," & c085 - c086 - c087 - c088 & ""
                strsql += "," & c087 & ""
                strsql += "," & c088 & ""
                strsql += "," & c089 & ""
                strsql += "," & c090 & ""
                strsql += "," & c091 & ""
                strsql += "," & c092 & ""
                strsql += "," & c093 & ""
                strsql += "," & c092 - c093 - c094 - c095 & ""
                strsql += "," & c094 & ""
                strsql += "," & c095 & ""
                strsql += "," & c096 & ""
                strsql += "," & c097 & ""
                strsql += "," & c098 & ""
                ' J0181 and J0182 take c105 and c106.
                strsql += "," & c105 & ""
                strsql += "," & c106 & ""

                ' The grand totals c107 and c108 go into J0191 and J0192.
                strsql += "," & c107 & ""
                strsql += "," & c108 & ""
                ' The ratio is written as 0 when the denominator is zero, which avoids the
                ' division by zero. Otherwise, for example, c108 = 50 over c107 = 200 gives 0.25,
                ' passed through cm.Round with 8 and 0.
                If c107 = 0 Then
                    strsql += "," & 0 & ""
                Else
                    strsql += "," & cm.Round(c108 / c107, 8, 0) & ""
                End If
                ' SEL is always stored as 0 for this summary row.
                strsql += "," & 0 & ""

                ' CDATE takes the current local time converted to text with the default
                ' Date-to-String conversion, quoted as a literal.
                strsql += ",'" & Now & "'"
                strsql += ");"

                ' The stale HCD 999 row is removed immediately before the new one is inserted, so
                ' a rerun never leaves two summary rows for the same year and prefecture.
                db.ExecuteSql(sqlstr)
                db.ExecuteSql(strsql)

            Else
                db.ExecuteSql(sqlstr)
            End If
            ' Reached after either branch; an exception in either branch skips this assignment and
            ' goes straight to the Catch block.
            flg = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message is prefixed
            ' with the method name so callers can tell which summary step failed.
            Throw New Exception("J07034公集1 " & ex.Message, ex)
        Finally
            ' The reader is released on every path, including when the select itself failed and dr
            ' was never assigned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Because the Catch block always rethrows, this only ever returns True.
        Return flg
    End Function
End Class
