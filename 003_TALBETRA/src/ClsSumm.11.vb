' Builds one prefecture-wide total row, with HCD 999, in JISY0812公 from the per-insurer rows of
' JISY0812 for the year in gﾈﾝﾄﾞ and the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07021公集1 sums each listed
' J column over insurers with HCD 1 to 299 whose 報告マスタ row has J_ADD = 1, and fetches one base
' rate through Refer2. It then works out subtotals, four-term differences and a ratio in memory,
' and writes the result as the prepared delete followed by a single insert built by string
' concatenation. It reads gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv from outside the function
' and leaves gchkkey set after it returns. A failure surfaces as an exception tagged with the
' function name, so a normal return always yields True.
Imports System.Web.Mvc
Imports System.Data.Odbc
Imports Microsoft.Office.Interop
Partial Public Class ClsSumm

    '********************************************************************************
    '	内容　：J07021公集1
    '   機能  ：共済実績概況報告における集計処理（正味）
    '                J07021公集1
    '********************************************************************************
    Public Function J07021公集1() As Boolean

        ' w_sql first holds the aggregate select and is later overwritten with the insert text.
        ' w_sqlsyu keeps the delete apart so that it can run only once the sums have been read.
        Dim w_sql As String
        Dim w_sqlsyu As String
        ' rs starts as Nothing so that the Finally block can tell whether a reader was ever
        ' obtained. If ExecuteSql2 or the cast throws, there is nothing to dispose.
        Dim rs As OdbcDataReader = Nothing
        ' This flag becomes True only after the write path completes. Any failure leaves through
        ' the Catch as an exception, so False is never what a normal return hands back.
        Dim rtn_Boolean As Boolean = False

        ' Key layout: the year formatted with "yyyy", six literal zeros, then the prefecture
        ' padded with "d2", the insurer with "d3" and the division with "d2". With prefecture 5,
        ' insurer 12 and division 1, the tail is "000000" & "05" & "012" & "01" = "0000000501201".
        ' "d2" and "d3" pad but never truncate, so a number of 100 or more still writes all its
        ' digits and lengthens the key. The insurer part comes from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not from the 999
        ' written to HCD.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & _
                   "000000" & _
                   gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                   gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                   gdiv.ToString("d2")

        ''***** 中間更新 ******
        w_sqlsyu = "delete from JISY0812公"
        ' The delete covers every row for the year, the prefecture and HCD 999, the row the
        ' insert below writes. It runs as a statement of its own after the sums have been read, just
        ' before the insert, so a failure while reading them leaves the rows in place.
        w_sqlsyu = w_sqlsyu & _
                        " where nendo = '" & gﾈﾝﾄﾞ & _
                        "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                        " and hcd = " & 999 & ";"


        '' 項目を取得

        w_sql = "select "
        ' NENDO and TCD are selected next to the sums so the insert can copy them back. Both are
        ' in the group by, which is what lets them appear unaggregated.
        w_sql = w_sql & " NENDO as tb1_NENDO "
        w_sql = w_sql & ",TCD   as tb1_TCD "
        ' Each J column is summed under an alias with the prefix tb1_, and the reader lookups
        ' below use exactly that alias. A new column has to be added here, in the reads, in the
        ' insert column list and at the matching position in the values.
        w_sql = w_sql & ",sum(J0011) as tb1_J0011"
        w_sql = w_sql & ",sum(J0012) as tb1_J0012"
        ' Some columns never appear in this list, such as J0013, J0033, J0061 and J0063. They are
        ' not summed, and the insert fills them with values computed in code.
        w_sql = w_sql & ",sum(J0015) as tb1_J0015"
        w_sql = w_sql & ",sum(J0016) as tb1_J0016"
        w_sql = w_sql & ",sum(J0017) as tb1_J0017"
        w_sql = w_sql & ",sum(J0018) as tb1_J0018"
        w_sql = w_sql & ",sum(J0019) as tb1_J0019"
        w_sql = w_sql & ",sum(J0021) as tb1_J0021"
        w_sql = w_sql & ",sum(J0022) as tb1_J0022"
        w_sql = w_sql & ",sum(J0023) as tb1_J0023"
        w_sql = w_sql & ",sum(J0025) as tb1_J0025"
        w_sql = w_sql & ",sum(J0026) as tb1_J0026"
        w_sql = w_sql & ",sum(J0027) as tb1_J0027"
        w_sql = w_sql & ",sum(J0028) as tb1_J0028"
        w_sql = w_sql & ",sum(J0029) as tb1_J0029"
        w_sql = w_sql & ",sum(J0031) as tb1_J0031"
        w_sql = w_sql & ",sum(J0032) as tb1_J0032"
        w_sql = w_sql & ",sum(J0035) as tb1_J0035"
        w_sql = w_sql & ",sum(J0036) as tb1_J0036"
        w_sql = w_sql & ",sum(J0037) as tb1_J0037"
        w_sql = w_sql & ",sum(J0038) as tb1_J0038"
        w_sql = w_sql & ",sum(J0039) as tb1_J0039"
        ' The J0041–J0049 block has the same shape as J0021–J0029. Its sums J0048, J0049, J0042
        ' and J0047 feed J0061, J0062 and J0063 below.
        w_sql = w_sql & ",sum(J0041) as tb1_J0041"
        w_sql = w_sql & ",sum(J0042) as tb1_J0042"
        w_sql = w_sql & ",sum(J0043) as tb1_J0043"
        w_sql = w_sql & ",sum(J0045) as tb1_J0045"
        w_sql = w_sql & ",sum(J0046) as tb1_J0046"
        w_sql = w_sql & ",sum(J0047) as tb1_J0047"
        w_sql = w_sql & ",sum(J0048) as tb1_J0048"
        w_sql = w_sql & ",sum(J0049) as tb1_J0049"
        w_sql = w_sql & ",sum(J0051) as tb1_J0051"
        w_sql = w_sql & ",sum(J0052) as tb1_J0052"
        w_sql = w_sql & ",sum(J0055) as tb1_J0055"
        w_sql = w_sql & ",sum(J0056) as tb1_J0056"
        w_sql = w_sql & ",sum(J0057) as tb1_J0057"
        w_sql = w_sql & ",sum(J0058) as tb1_J0058"
        w_sql = w_sql & ",sum(J0059) as tb1_J0059"
        ' From J0071 onward only some columns of each block are summed. J0078/J0079 through
        ' J0118/J0119 later feed the subtotals J0121 and J0122.
        w_sql = w_sql & ",sum(J0071) as tb1_J0071"
        w_sql = w_sql & ",sum(J0072) as tb1_J0072"
        w_sql = w_sql & ",sum(J0075) as tb1_J0075"
        w_sql = w_sql & ",sum(J0076) as tb1_J0076"
        w_sql = w_sql & ",sum(J0078) as tb1_J0078"
        w_sql = w_sql & ",sum(J0079) as tb1_J0079"
        w_sql = w_sql & ",sum(J0081) as tb1_J0081"
        w_sql = w_sql & ",sum(J0082) as tb1_J0082"
        w_sql = w_sql & ",sum(J0083) as tb1_J0083"
        w_sql = w_sql & ",sum(J0085) as tb1_J0085"
        w_sql = w_sql & ",sum(J0086) as tb1_J0086"
        w_sql = w_sql & ",sum(J0088) as tb1_J0088"
        w_sql = w_sql & ",sum(J0089) as tb1_J0089"
        w_sql = w_sql & ",sum(J0091) as tb1_J0091"
        w_sql = w_sql & ",sum(J0092) as tb1_J0092"
        w_sql = w_sql & ",sum(J0095) as tb1_J0095"
        w_sql = w_sql & ",sum(J0096) as tb1_J0096"
        w_sql = w_sql & ",sum(J0098) as tb1_J0098"
        w_sql = w_sql & ",sum(J0099) as tb1_J0099"
        w_sql = w_sql & ",sum(J0101) as tb1_J0101"
        w_sql = w_sql & ",sum(J0102) as tb1_J0102"
        w_sql = w_sql & ",sum(J0103) as tb1_J0103"
        w_sql = w_sql & ",sum(J0105) as tb1_J0105"
        w_sql = w_sql & ",sum(J0106) as tb1_J0106"
        w_sql = w_sql & ",sum(J0108) as tb1_J0108"
        w_sql = w_sql & ",sum(J0109) as tb1_J0109"
        w_sql = w_sql & ",sum(J0111) as tb1_J0111"
        w_sql = w_sql & ",sum(J0112) as tb1_J0112"
        w_sql = w_sql & ",sum(J0115) as tb1_J0115"
        w_sql = w_sql & ",sum(J0116) as tb1_J0116"
        w_sql = w_sql & ",sum(J0118) as tb1_J0118"
        w_sql = w_sql & ",sum(J0119) as tb1_J0119"
        ' The J0131–J0149 sums feed J0151 and J0152 through the pairs J0138/J0148 and J0139/J0149.
        w_sql = w_sql & ",sum(J0131) as tb1_J0131"
        w_sql = w_sql & ",sum(J0132) as tb1_J0132"
        w_sql = w_sql & ",sum(J0135) as tb1_J0135"
        w_sql = w_sql & ",sum(J0136) as tb1_J0136"
        w_sql = w_sql & ",sum(J0137) as tb1_J0137"
        w_sql = w_sql & ",sum(J0138) as tb1_J0138"
        w_sql = w_sql & ",sum(J0139) as tb1_J0139"
        w_sql = w_sql & ",sum(J0141) as tb1_J0141"
        w_sql = w_sql & ",sum(J0142) as tb1_J0142"
        w_sql = w_sql & ",sum(J0145) as tb1_J0145"
        w_sql = w_sql & ",sum(J0146) as tb1_J0146"
        w_sql = w_sql & ",sum(J0147) as tb1_J0147"
        w_sql = w_sql & ",sum(J0148) as tb1_J0148"
        w_sql = w_sql & ",sum(J0149) as tb1_J0149"
        ' The J0161–J0179 sums feed J0181 and J0182 through the pairs J0168/J0178 and J0169/J0179.
        w_sql = w_sql & ",sum(J0161) as tb1_J0161"
        w_sql = w_sql & ",sum(J0162) as tb1_J0162"
        w_sql = w_sql & ",sum(J0165) as tb1_J0165"
        w_sql = w_sql & ",sum(J0166) as tb1_J0166"
        w_sql = w_sql & ",sum(J0167) as tb1_J0167"
        w_sql = w_sql & ",sum(J0168) as tb1_J0168"
        w_sql = w_sql & ",sum(J0169) as tb1_J0169"
        w_sql = w_sql & ",sum(J0171) as tb1_J0171"
        w_sql = w_sql & ",sum(J0172) as tb1_J0172"
        w_sql = w_sql & ",sum(J0175) as tb1_J0175"
        w_sql = w_sql & ",sum(J0176) as tb1_J0176"
        w_sql = w_sql & ",sum(J0177) as tb1_J0177"
        w_sql = w_sql & ",sum(J0178) as tb1_J0178"
        w_sql = w_sql & ",sum(J0179) as tb1_J0179"
        ' The source is JISY0812 and the target is JISY0812公, and the HCD range below also
        ' excludes 999. A total row written by this function therefore never feeds back into its
        ' own sum.
        w_sql = w_sql & " from JISY0812 as tb1"
        ' The year goes into the text quoted and compared as a string, while the prefecture goes
        ' in bare and compared as a number. Each comes from the default string conversion of its
        ' global.
        w_sql = w_sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        w_sql = w_sql & "   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' 001 and 299 are numeric literals, so the range is 1 to 299 inclusive. HCD 999 and any
        ' code from 300 up are left out of the sum.
        w_sql = w_sql & "  and  tb1.HCD between 001 and 299"
        ' This correlated subquery finds the 報告マスタ row with the same TCD and HCD, and the insurer
        ' counts only when its J_ADD is 1. With no master row the subquery yields NULL, the
        ' comparison is not true and the insurer drops out. Standard SQL treats more than one
        ' matching master row as an error.
        w_sql = w_sql & "  and   (select J_ADD from 報告マスタ where"
        ' Grouping by nendo and tcd, which the where clause already fixes, gives at most one row.
        ' When no insurer qualifies the query returns no row at all rather than a row of NULL
        ' sums, and that is the case HasRows tests.
        w_sql = w_sql & "  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 group by nendo, tcd;"

        Try



            ' CType throws InvalidCastException if ExecuteSql2 returns anything but an
            ' OdbcDataReader, and the Catch then wraps it. The reader is kept in rs so the Finally
            ' block can dispose it.
            rs = CType(db.ExecuteSql2(w_sql), OdbcDataReader)

            ' With no qualifying insurer nothing is inserted. The delete still runs, and the
            ' function still returns True, so the table then holds no total row for this key.
            If rs.HasRows = True Then
                ' A single Read is enough because the grouping allows at most one row. Its return
                ' value can be ignored because HasRows has already confirmed a row.
                rs.Read()
                ' The base rate is taken through Refer2 as 率 from 基礎率 for this year with 区分コード 09,
                ' then passed to cm.Round with 8 and 0. It is fetched once per call and only when
                ' sums exist.
                Dim w_J0013 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)
                ' Each Decimal is filled by implicit conversion of the reader value. If every
                ' contributing value of a column is NULL, the sum is DBNull and the conversion
                ' throws InvalidCastException. That ends the run in the Catch before the delete
                ' runs, so the previous total row stays.
                Dim w_J0011 As Decimal = rs("tb1_J0011")
                Dim w_J0012 As Decimal = rs("tb1_J0012")
                Dim w_J0015 As Decimal = rs("tb1_J0015")
                Dim w_J0016 As Decimal = rs("tb1_J0016")
                Dim w_J0017 As Decimal = rs("tb1_J0017")
                Dim w_J0018 As Decimal = rs("tb1_J0018")
                Dim w_J0019 As Decimal = rs("tb1_J0019")
                Dim w_J0021 As Decimal = rs("tb1_J0021")
                Dim w_J0022 As Decimal = rs("tb1_J0022")
                Dim w_J0023 As Decimal = rs("tb1_J0023")
                Dim w_J0025 As Decimal = rs("tb1_J0025")
                Dim w_J0026 As Decimal = rs("tb1_J0026")
                Dim w_J0027 As Decimal = rs("tb1_J0027")
                Dim w_J0028 As Decimal = rs("tb1_J0028")
                Dim w_J0029 As Decimal = rs("tb1_J0029")
                Dim w_J0031 As Decimal = rs("tb1_J0031")
                Dim w_J0032 As Decimal = rs("tb1_J0032")
                ' The J0031 block is read like the first one. J0031, J0032, J0035 and J0036 later
                ' form the difference that the insert places in column J0033.
                Dim w_J0035 As Decimal = rs("tb1_J0035")
                Dim w_J0036 As Decimal = rs("tb1_J0036")
                Dim w_J0037 As Decimal = rs("tb1_J0037")
                Dim w_J0038 As Decimal = rs("tb1_J0038")
                Dim w_J0039 As Decimal = rs("tb1_J0039")
                Dim w_J0041 As Decimal = rs("tb1_J0041")
                Dim w_J0042 As Decimal = rs("tb1_J0042")
                Dim w_J0043 As Decimal = rs("tb1_J0043")
                Dim w_J0045 As Decimal = rs("tb1_J0045")
                Dim w_J0046 As Decimal = rs("tb1_J0046")
                Dim w_J0047 As Decimal = rs("tb1_J0047")
                Dim w_J0048 As Decimal = rs("tb1_J0048")
                Dim w_J0049 As Decimal = rs("tb1_J0049")
                Dim w_J0051 As Decimal = rs("tb1_J0051")
                Dim w_J0052 As Decimal = rs("tb1_J0052")
                Dim w_J0055 As Decimal = rs("tb1_J0055")
                Dim w_J0056 As Decimal = rs("tb1_J0056")
                Dim w_J0057 As Decimal = rs("tb1_J0057")
                Dim w_J0058 As Decimal = rs("tb1_J0058")
                Dim w_J0059 As Decimal = rs("tb1_J0059")
                Dim w_J0071 As Decimal = rs("tb1_J0071")
                Dim w_J0072 As Decimal = rs("tb1_J0072")
                Dim w_J0075 As Decimal = rs("tb1_J0075")
                Dim w_J0076 As Decimal = rs("tb1_J0076")
                Dim w_J0078 As Decimal = rs("tb1_J0078")
                Dim w_J0079 As Decimal = rs("tb1_J0079")
                Dim w_J0081 As Decimal = rs("tb1_J0081")
                Dim w_J0082 As Decimal = rs("tb1_J0082")
                Dim w_J0083 As Decimal = rs("tb1_J0083")
                Dim w_J0085 As Decimal = rs("tb1_J0085")
                Dim w_J0086 As Decimal = rs("tb1_J0086")
                Dim w_J0088 As Decimal = rs("tb1_J0088")
                Dim w_J0089 As Decimal = rs("tb1_J0089")
                Dim w_J0091 As Decimal = rs("tb1_J0091")
                Dim w_J0092 As Decimal = rs("tb1_J0092")
                Dim w_J0095 As Decimal = rs("tb1_J0095")
                Dim w_J0096 As Decimal = rs("tb1_J0096")
                Dim w_J0098 As Decimal = rs("tb1_J0098")
                Dim w_J0099 As Decimal = rs("tb1_J0099")
                Dim w_J0101 As Decimal = rs("tb1_J0101")
                Dim w_J0102 As Decimal = rs("tb1_J0102")
                Dim w_J0103 As Decimal = rs("tb1_J0103")
                Dim w_J0105 As Decimal = rs("tb1_J0105")
                Dim w_J0106 As Decimal = rs("tb1_J0106")
                Dim w_J0108 As Decimal = rs("tb1_J0108")
                Dim w_J0109 As Decimal = rs("tb1_J0109")
                Dim w_J0111 As Decimal = rs("tb1_J0111")
                Dim w_J0112 As Decimal = rs("tb1_J0112")
                Dim w_J0115 As Decimal = rs("tb1_J0115")
                Dim w_J0116 As Decimal = rs("tb1_J0116")
                Dim w_J0118 As Decimal = rs("tb1_J0118")
                Dim w_J0119 As Decimal = rs("tb1_J0119")
                Dim w_J0131 As Decimal = rs("tb1_J0131")
                Dim w_J0132 As Decimal = rs("tb1_J0132")
                Dim w_J0135 As Decimal = rs("tb1_J0135")
                Dim w_J0136 As Decimal = rs("tb1_J0136")
                Dim w_J0137 As Decimal = rs("tb1_J0137")
                Dim w_J0138 As Decimal = rs("tb1_J0138")
                Dim w_J0139 As Decimal = rs("tb1_J0139")
                Dim w_J0141 As Decimal = rs("tb1_J0141")
                Dim w_J0142 As Decimal = rs("tb1_J0142")
                Dim w_J0145 As Decimal = rs("tb1_J0145")
                Dim w_J0146 As Decimal = rs("tb1_J0146")
                Dim w_J0147 As Decimal = rs("tb1_J0147")
                Dim w_J0148 As Decimal = rs("tb1_J0148")
                Dim w_J0149 As Decimal = rs("tb1_J0149")
                Dim w_J0161 As Decimal = rs("tb1_J0161")
                Dim w_J0162 As Decimal = rs("tb1_J0162")
                Dim w_J0165 As Decimal = rs("tb1_J0165")
                Dim w_J0166 As Decimal = rs("tb1_J0166")
                Dim w_J0167 As Decimal = rs("tb1_J0167")
                Dim w_J0168 As Decimal = rs("tb1_J0168")
                Dim w_J0169 As Decimal = rs("tb1_J0169")
                Dim w_J0171 As Decimal = rs("tb1_J0171")
                Dim w_J0172 As Decimal = rs("tb1_J0172")
                Dim w_J0175 As Decimal = rs("tb1_J0175")
                Dim w_J0176 As Decimal = rs("tb1_J0176")
                Dim w_J0177 As Decimal = rs("tb1_J0177")
                Dim w_J0178 As Decimal = rs("tb1_J0178")
                Dim w_J0179 As Decimal = rs("tb1_J0179")

                ' J0061 adds the five J00x8 sums of the blocks from J0011 to J0059. For example,
                ' 10 + 20 + 30 + 40 + 50 gives 150. J0062 does the same with the J00x9 sums.
                Dim w_J0061 As Decimal = w_J0018 + w_J0028 + w_J0038 + w_J0048 + w_J0058
                Dim w_J0062 As Decimal = w_J0019 + w_J0029 + w_J0039 + w_J0049 + w_J0059
                ' J0121 and J0122 repeat that pattern over the five blocks from J0071 to J0119,
                ' using the sums ending in 8 and 9.
                Dim w_J0121 As Decimal = w_J0078 + w_J0088 + w_J0098 + w_J0108 + w_J0118
                Dim w_J0122 As Decimal = w_J0079 + w_J0089 + w_J0099 + w_J0109 + w_J0119
                ' The later sections have only two blocks each, so J0151/J0152 and J0181/J0182
                ' each add just two sums.
                Dim w_J0151 As Decimal = w_J0138 + w_J0148
                Dim w_J0152 As Decimal = w_J0139 + w_J0149
                Dim w_J0181 As Decimal = w_J0168 + w_J0178
                Dim w_J0182 As Decimal = w_J0169 + w_J0179

                ' The grand total adds the four subtotals. For example, J0061 150, J0121 60, J0151
                ' 20 and J0181 10 give 240. That value also serves as the denominator of the ratio
                ' in J0193.
                Dim w_J0191 As Decimal = w_J0061 + w_J0121 + w_J0151 + w_J0181
                ' J0192 is built from the J0062/J0122/J0152/J0182 subtotals the same way, and is
                ' the numerator of the J0193 ratio.
                Dim w_J0192 As Decimal = w_J0062 + w_J0122 + w_J0152 + w_J0182


                ' Columns and values are written as separate lists and are matched by position
                ' only. A value inserted or dropped anywhere below shifts every later value into
                ' the wrong column, or makes the counts differ so the statement fails.
                w_sql = "insert into JISY0812公("
                w_sql = w_sql & "  NENDO"
                w_sql = w_sql & " ,TUKI"
                w_sql = w_sql & " ,TCD"
                w_sql = w_sql & " ,HCD"
                w_sql = w_sql & " ,DIV"
                ' CHKKEY takes gchkkey as built at the top, including the insurer digits from
                ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
                w_sql = w_sql & " ,CHKKEY"
                w_sql = w_sql & " ,J0001"
                w_sql = w_sql & " ,J0011"
                w_sql = w_sql & " ,J0012"
                w_sql = w_sql & " ,J0013"
                w_sql = w_sql & " ,J0015"
                w_sql = w_sql & " ,J0016"
                w_sql = w_sql & " ,J0017"
                w_sql = w_sql & " ,J0018"
                w_sql = w_sql & " ,J0019"
                w_sql = w_sql & " ,J0021"
                w_sql = w_sql & " ,J0022"
                w_sql = w_sql & " ,J0023"
                w_sql = w_sql & " ,J0025"
                w_sql = w_sql & " ,J0026"
                w_sql = w_sql & " ,J0027"
                w_sql = w_sql & " ,J0028"
                w_sql = w_sql & " ,J0029"
                w_sql = w_sql & " ,J0031"
                w_sql = w_sql & " ,J0032"
                w_sql = w_sql & " ,J0033"
                w_sql = w_sql & " ,J0035"
                w_sql = w_sql & " ,J0036"
                w_sql = w_sql & " ,J0037"
                w_sql = w_sql & " ,J0038"
                w_sql = w_sql & " ,J0039"
                w_sql = w_sql & " ,J0041"
                w_sql = w_sql & " ,J0042"
                w_sql = w_sql & " ,J0043"
                w_sql = w_sql & " ,J0045"
                w_sql = w_sql & " ,J0046"
                w_sql = w_sql & " ,J0047"
                w_sql = w_sql & " ,J0048"
                w_sql = w_sql & " ,J0049"
                w_sql = w_sql & " ,J0051"
                w_sql = w_sql & " ,J0052"
                w_sql = w_sql & " ,J0053"
                w_sql = w_sql & " ,J0055"
                w_sql = w_sql & " ,J0056"
                w_sql = w_sql & " ,J0057"
                w_sql = w_sql & " ,J0058"
                w_sql = w_sql & " ,J0059"
                ' J0061, J0062 and J0063 are never read from the select. Their values come from
                ' the totals and the expression computed in code.
                w_sql = w_sql & " ,J0061"
                w_sql = w_sql & " ,J0062"
                w_sql = w_sql & " ,J0063"
                w_sql = w_sql & " ,J0071"
                w_sql = w_sql & " ,J0072"
                w_sql = w_sql & " ,J0073"
                w_sql = w_sql & " ,J0075"
                w_sql = w_sql & " ,J0076"
                w_sql = w_sql & " ,J0078"
                w_sql = w_sql & " ,J0079"
                w_sql = w_sql & " ,J0081"
                w_sql = w_sql & " ,J0082"
                w_sql = w_sql & " ,J0083"
                w_sql = w_sql & " ,J0085"
                w_sql = w_sql & " ,J0086"
                w_sql = w_sql & " ,J0088"
                w_sql = w_sql & " ,J0089"
                w_sql = w_sql & " ,J0091"
                w_sql = w_sql & " ,J0092"
                w_sql = w_sql & " ,J0093"
                w_sql = w_sql & " ,J0095"
                w_sql = w_sql & " ,J0096"
                w_sql = w_sql & " ,J0098"
                w_sql = w_sql & " ,J0099"
                w_sql = w_sql & " ,J0101"
                w_sql = w_sql & " ,J0102"
                w_sql = w_sql & " ,J0103"
                w_sql = w_sql & " ,J0105"
                w_sql = w_sql & " ,J0106"
                w_sql = w_sql & " ,J0108"
                w_sql = w_sql & " ,J0109"
                w_sql = w_sql & " ,J0111"
                w_sql = w_sql & " ,J0112"
                w_sql = w_sql & " ,J0113"
                w_sql = w_sql & " ,J0115"
                w_sql = w_sql & " ,J0116"
                w_sql = w_sql & " ,J0118"
                w_sql = w_sql & " ,J0119"
                w_sql = w_sql & " ,J0121"
                w_sql = w_sql & " ,J0122"
                w_sql = w_sql & " ,J0123"
                w_sql = w_sql & " ,J0131"
                w_sql = w_sql & " ,J0132"
                w_sql = w_sql & " ,J0133"
                w_sql = w_sql & " ,J0135"
                w_sql = w_sql & " ,J0136"
                w_sql = w_sql & " ,J0137"
                w_sql = w_sql & " ,J0138"
                w_sql = w_sql & " ,J0139"
                w_sql = w_sql & " ,J0141"
                w_sql = w_sql & " ,J0142"
                w_sql = w_sql & " ,J0143"
                w_sql = w_sql & " ,J0145"
                w_sql = w_sql & " ,J0146"
                w_sql = w_sql & " ,J0147"
                w_sql = w_sql & " ,J0148"
                w_sql = w_sql & " ,J0149"
                w_sql = w_sql & " ,J0151"
                w_sql = w_sql & " ,J0152"
                w_sql = w_sql & " ,J0161"
                w_sql = w_sql & " ,J0162"
                w_sql = w_sql & " ,J0163"
                w_sql = w_sql & " ,J0165"
                w_sql = w_sql & " ,J0166"
                w_sql = w_sql & " ,J0167"
                w_sql = w_sql & " ,J0168"
                w_sql = w_sql & " ,J0169"
                w_sql = w_sql & " ,J0171"
                w_sql = w_sql & " ,J0172"
                w_sql = w_sql & " ,J0173"
                w_sql = w_sql & " ,J0175"
                w_sql = w_sql & " ,J0176"
                w_sql = w_sql & " ,J0177"
                w_sql = w_sql & " ,J0178"
                w_sql = w_sql & " ,J0179"
                w_sql = w_sql & " ,J0181"
                w_sql = w_sql & " ,J0182"
                ' The last three J columns hold the grand totals and their ratio. None of them is
                ' read from the select.
                w_sql = w_sql & " ,J0191"
                w_sql = w_sql & " ,J0192"
                w_sql = w_sql & " ,J0193"
                ' SEL and CDATE come last in the list, and the last two values appended below line
                ' up with them.
                w_sql = w_sql & " ,SEL"
                w_sql = w_sql & " ,CDATE"
                w_sql = w_sql & ")"
                w_sql = w_sql & " values("
                ' NENDO and TCD are copied from the result row, not from the globals. The where
                ' clause fixes both to the same values the delete uses.
                w_sql = w_sql & " '" & rs("tb1_NENDO") & "'"
                '*******************************************以下追加*********************************************************
                w_sql = w_sql & ",null"
                '***********************************************************************************************************
                w_sql = w_sql & "," & rs("tb1_TCD")
                ' HCD is fixed at 999, the same value the delete targets. A rerun for the same
                ' year and prefecture therefore replaces the total row rather than adding a second
                ' one.
                w_sql = w_sql & "," & 999
                ' gdiv is written unquoted into DIV, while CHKKEY on the next line is quoted.
                w_sql = w_sql & "," & gdiv
                w_sql = w_sql & ",'" & gchkkey & "'"
                ' This is the seventh value, so by position it fills J0001, the seventh column.
                w_sql = w_sql & "," & w_J0013                                                                                           'J0013 基礎率
                w_sql = w_sql & "," & w_J0011                                                                                           'J0011 認可対象者数　約定数
                w_sql = w_sql & "," & w_J0012                                                                                           'J0012 うち借受者数
                ' Example: 100 − 30 − 20 − 10 = 40. This is the tenth value, so by position it
                ' fills column J0013. A negative result is written as it is, with no clamping.
                w_sql = w_sql & "," & (w_J0011 - w_J0012 - w_J0015 - w_J0016)                                                           'J0014 非借受者約定数
                w_sql = w_sql & "," & w_J0015                                                                                           'J0015 再加入者
                w_sql = w_sql & "," & w_J0016                                                                                           'J0016 うち満期再加入者
                w_sql = w_sql & "," & w_J0017                                                                                           'J0017 再加入不能者数
                w_sql = w_sql & "," & w_J0018                                                                                           'J0018 加入口数
                w_sql = w_sql & "," & w_J0019                                                                                           'J0019 加入金額
                w_sql = w_sql & "," & w_J0021                                                                                           'J0021 新規約定数
                w_sql = w_sql & "," & w_J0022                                                                                           'J0022 うち満期新規加入者
                w_sql = w_sql & "," & w_J0023                                                                                           'J0023 新規加入口数
                w_sql = w_sql & "," & w_J0025                                                                                           'J0025 脱退者数
                w_sql = w_sql & "," & w_J0026                                                                                           'J0026 脱退口数
                w_sql = w_sql & "," & w_J0027                                                                                           'J0027 加入者数
                w_sql = w_sql & "," & w_J0028                                                                                           'J0028 加入継続口数
                w_sql = w_sql & "," & w_J0029                                                                                           'J0029 年度末現在の加入者数
                w_sql = w_sql & "," & w_J0031                                                                                           'J0031 無効約定数
                w_sql = w_sql & "," & w_J0032                                                                                           'J0032 うち満期再加入者
                w_sql = w_sql & "," & (w_J0031 - w_J0032 - w_J0035 - w_J0036)                                                           'J0034 非借受者無効約定数
                w_sql = w_sql & "," & w_J0035                                                                                           'J0035 再加入者
                w_sql = w_sql & "," & w_J0036                                                                                           'J0036 うち満期再加入者
                w_sql = w_sql & "," & w_J0037                                                                                           'J0037 再加入不能者数
                w_sql = w_sql & "," & w_J0038                                                                                           'J0038 加入口数
                w_sql = w_sql & "," & w_J0039                                                                                           'J0039 加入金額
                w_sql = w_sql & "," & w_J0041                                                                                           'J0041 新規約定数
                w_sql = w_sql & "," & w_J0042                                                                                           'J0042 うち満期再加入者
                w_sql = w_sql & "," & w_J0043                                                                                           'J0043 新規加入口数
                w_sql = w_sql & "," & w_J0045                                                                                           'J0045 脱退者数
                w_sql = w_sql & "," & w_J0046                                                                                           'J0046 脱退口数
                w_sql = w_sql & "," & w_J0047                                                                                           'J0047 加入者数
                w_sql = w_sql & "," & w_J0048                                                                                           'J0048 加入継続口数
                w_sql = w_sql & "," & w_J0049                                                                                           'J0049 年度末現在の加入者数
                w_sql = w_sql & "," & w_J0051                                                                                           'J0051 解約約定数
                w_sql = w_sql & "," & w_J0052                                                                                           'J0052 うち満期再加入者
                w_sql = w_sql & "," & (w_J0051 - w_J0052 - w_J0055 - w_J0056)                                                           'J0054 非借受者解約約定数
                w_sql = w_sql & "," & w_J0055                                                                                           'J0055 再加入者
                w_sql = w_sql & "," & w_J0056                                                                                           'J0056 うち満期再加入者
                w_sql = w_sql & "," & w_J0057                                                                                           'J0057 再加入不能者数
                w_sql = w_sql & "," & w_J0058                                                                                           'J0058 加入口数
                w_sql = w_sql & "," & w_J0059                                                                                           'J0059 加入金額
                w_sql = w_sql & "," & w_J0061                                                                                           'J0061
                w_sql = w_sql & "," & w_J0062                                                                                           'J0062
                ' Example: (5 + 100 − 90) + (2 + 40 − 38) = 15 + 4 = 19. The result goes into
                ' column J0063.
                w_sql = w_sql & "," & (w_J0022 + w_J0027 - w_J0029 + (w_J0042 + w_J0047 - w_J0049))                                   'J0063
                w_sql = w_sql & "," & w_J0071                                                                                           'J0071 （Ｆ）期間中の増加
                w_sql = w_sql & "," & w_J0072                                                                                           'J0072 （Ｇ）期間中の減少
                ' Example: 80 − 25 − 10 − 5 = 40. By position this value fills column J0073.
                w_sql = w_sql & "," & (w_J0071 - w_J0072 - w_J0075 - w_J0076)                                                           'J0073 年度末現在の総約定数
                w_sql = w_sql & "," & w_J0075                                                                                           'J0075 （Ｉ）うち再加入者数
                w_sql = w_sql & "," & w_J0076                                                                                           'J0076 （Ｊ）うち再加入不能者数
                w_sql = w_sql & "," & w_J0078                                                                                           'J0078 （Ｌ）うち指定再加入者数
                w_sql = w_sql & "," & w_J0079                                                                                           'J0079 （Ｍ）うち指定再加入者の加入口数
                w_sql = w_sql & "," & w_J0081                                                                                           'J0081 （Ｆ）新規加入口数
                w_sql = w_sql & "," & w_J0082                                                                                           'J0082 （Ｇ）脱退口数+解約口数
                w_sql = w_sql & "," & w_J0083                                                                                           'J0083 年度末現在の総加入口数
                w_sql = w_sql & "," & w_J0085                                                                                           'J0085 （Ｉ）うち再加入口数
                w_sql = w_sql & "," & w_J0086                                                                                           'J0086 （Ｊ）うち再加入不能者の脱退口数
                w_sql = w_sql & "," & w_J0088                                                                                           'J0088 （Ｌ）うち指定再加入者を除く加入者の脱退口数
                w_sql = w_sql & "," & w_J0089                                                                                           'J0089 （Ｍ）うち指定再加入者の脱退口数
                w_sql = w_sql & "," & w_J0091                                                                                           'J0091 （Ｈ）解約約定数
                w_sql = w_sql & "," & w_J0092                                                                                           'J0092 うち不能者（転籍）
                ' The J0091 block repeats the four-term difference, and its result fills column
                ' J0093.
                w_sql = w_sql & "," & (w_J0091 - w_J0092 - w_J0095 - w_J0096)                                                           'J0093
                w_sql = w_sql & "," & w_J0095                                                                                           'J0095 （Ｏ）解約整理残高増加翌年度分保留約定数
                w_sql = w_sql & "," & w_J0096                                                                                           'J0096 （Ｐ）うち再加入不能者（未再加入）
                w_sql = w_sql & "," & w_J0098                                                                                           'J0098 （Ｒ）解約事故金年度内復活口数
                w_sql = w_sql & "," & w_J0099                                                                                           'J0099 うち事故金現在高がある口数
                w_sql = w_sql & "," & w_J0101                                                                                           'J0101 （Ｋ）脱退約定数
                w_sql = w_sql & "," & w_J0102                                                                                           'J0102 うち不能者（死亡・失格）
                w_sql = w_sql & "," & w_J0103                                                                                           'J0103 うち不能者（転籍）
                w_sql = w_sql & "," & w_J0105                                                                                           'J0105 脱退整理残高増加翌年度分保留約定数
                w_sql = w_sql & "," & w_J0106                                                                                           'J0106 うち再加入不能者（未再加入）
                w_sql = w_sql & "," & w_J0108                                                                                           'J0108 脱退事故金年度内復活口数
                w_sql = w_sql & "," & w_J0109                                                                                           'J0109 うち事故金現在高のある口数
                w_sql = w_sql & "," & w_J0111                                                                                           'J0111 脱退約定失効数
                w_sql = w_sql & "," & w_J0112                                                                                           'J0112 うち不能者（死亡・失格）
                ' The J0111 block repeats the four-term difference, and its result fills column
                ' J0113.
                w_sql = w_sql & "," & (w_J0111 - w_J0112 - w_J0115 - w_J0116)                                                           'J0113
                w_sql = w_sql & "," & w_J0115                                                                                           'J0115 脱退失効未更改復活口数
                w_sql = w_sql & "," & w_J0116                                                                                           'J0116 うち事故金現在高のある口数
                w_sql = w_sql & "," & w_J0118                                                                                           'J0118 解約残高分保留約定（当初契約）を解約した約定数
                w_sql = w_sql & "," & w_J0119                                                                                           'J0119 解約残高分保留約定（指定再加入入）を解約した約定数
                w_sql = w_sql & "," & w_J0121                                                                                           'J0121
                w_sql = w_sql & "," & w_J0122                                                                                           'J0122
                ' Example: (50 − 5) + (12 − 2) = 55. The result fills column J0123.
                w_sql = w_sql & "," & (w_J0082 - w_J0089 + (w_J0102 - w_J0109))                                                       'J0123
                w_sql = w_sql & "," & w_J0131                                                                                           'J0131 （Ｑ）軽減無効約定数
                w_sql = w_sql & "," & w_J0132                                                                                           'J0132 うち再加入者
                ' The same four-term difference is repeated for J0133, J0143, J0163 and J0173,
                ' each filling the column of that name.
                w_sql = w_sql & "," & (w_J0131 - w_J0132 - w_J0135 - w_J0136)                                                           'J0133
                w_sql = w_sql & "," & w_J0135                                                                                           'J0135 （Ｓ）再加入者
                w_sql = w_sql & "," & w_J0136                                                                                           'J0136 （Ｔ）うち満期再加入者
                w_sql = w_sql & "," & w_J0137                                                                                           'J0137 再加入不能者数
                w_sql = w_sql & "," & w_J0138                                                                                           'J0138 加入口数
                w_sql = w_sql & "," & w_J0139                                                                                           'J0139 加入金額
                w_sql = w_sql & "," & w_J0141                                                                                           'J0141 新規約定数
                w_sql = w_sql & "," & w_J0142                                                                                           'J0142 うち満期新規加入者
                w_sql = w_sql & "," & (w_J0141 - w_J0142 - w_J0145 - w_J0146)                                                           'J0143
                w_sql = w_sql & "," & w_J0145                                                                                           'J0145 脱退者数
                w_sql = w_sql & "," & w_J0146                                                                                           'J0146 脱退口数
                w_sql = w_sql & "," & w_J0147                                                                                           'J0147 失格口数
                w_sql = w_sql & "," & w_J0148                                                                                           'J0148 加入者数
                w_sql = w_sql & "," & w_J0149                                                                                           'J0149 加入継続口数
                ' J0151 and J0152 are the two-block subtotals computed above, not read from the
                ' select.
                w_sql = w_sql & "," & w_J0151                                                                                           'J0151 加入不継続口数
                w_sql = w_sql & "," & w_J0152                                                                                           'J0152 満期継続口数
                w_sql = w_sql & "," & w_J0161                                                                                           'J0161 解約約定数
                w_sql = w_sql & "," & w_J0162                                                                                           'J0162 うち満期再加入者
                w_sql = w_sql & "," & (w_J0161 - w_J0162 - w_J0165 - w_J0166)                                                           'J0163
                w_sql = w_sql & "," & w_J0165                                                                                           'J0165 （Ｕ）再加入者
                w_sql = w_sql & "," & w_J0166                                                                                           'J0166 （Ｖ）うち満期再加入者
                w_sql = w_sql & "," & w_J0167                                                                                           'J0167 再加入不能者数
                w_sql = w_sql & "," & w_J0168                                                                                           'J0168 加入口数
                w_sql = w_sql & "," & w_J0169                                                                                           'J0169 加入金額
                w_sql = w_sql & "," & w_J0171                                                                                           'J0171 新規約定数
                w_sql = w_sql & "," & w_J0172                                                                                           'J0172 うち満期新規加入者
                w_sql = w_sql & "," & (w_J0171 - w_J0172 - w_J0175 - w_J0176)                                                           'J0173
                w_sql = w_sql & "," & w_J0175                                                                                           'J0175 解約者数
                w_sql = w_sql & "," & w_J0176                                                                                           'J0176 解約口数
                w_sql = w_sql & "," & w_J0177                                                                                           'J0177 事故金（計上分）
                w_sql = w_sql & "," & w_J0178                                                                                           'J0178 加入者数
                w_sql = w_sql & "," & w_J0179                                                                                           'J0179 加入継続口数
                w_sql = w_sql & "," & w_J0181                                                                                           'J0181 加入不継続口数（1）
                w_sql = w_sql & "," & w_J0182                                                                                           'J0182 加入不継続口数2
                ' J0191 and J0192 are the grand totals from the four subtotals.
                w_sql = w_sql & "," & w_J0191                                                                                           'J0191
                w_sql = w_sql & "," & w_J0192                                                                                           'J0192
                ' The division runs only when J0191 is not zero. If() evaluates only the chosen
                ' branch, so the DivideByZeroException that Decimal division throws on zero never
                ' arises. Example: 1000 / 240 = 4.1666…, which is then passed to cm.Round with 8
                ' and 0.
                w_sql = w_sql & "," & If(w_J0191 = 0, 0, cm.Round(w_J0192 / w_J0191, 8, 0))                                          'J0193
                ' SEL is always written as 0 for this row.
                w_sql = w_sql & "," & 0
                ' CDATE takes Now turned to text in the current culture's default date and time
                ' format and quoted. The database has to accept that format.
                w_sql = w_sql & ",'" & Now & "'"
                ' The statement is closed with a semicolon, like the delete.
                w_sql = w_sql & ");"
                '中間更新
                db.ExecuteSql(w_sqlsyu)
                ' The insert runs directly after the delete. The reader rs is still open here and
                ' is only disposed in the Finally block.
                db.ExecuteSql(w_sql)


            Else
                db.ExecuteSql(w_sqlsyu)
            End If

            ' This line is reached only when no statement in either branch threw.
            rtn_Boolean = True

        Catch ex As Exception
            ' The rethrown exception's message starts with the function name, and the original is
            ' kept as InnerException. A caller therefore gets an exception rather than False.
            Throw New Exception("J07021公集1 " & ex.Message, ex)
        Finally
            ' Finally runs on both the success path and the rethrow path. The Nothing check covers
            ' a failure before the reader was assigned.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' A normal return always gives True here. Every failure has already left through the
        ' Catch.
        Return rtn_Boolean

    End Function

End Class
