' Builds one combined row with HCD 999 in JISY0813公 for the year gﾈﾝﾄﾞ and the TCD gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
' The row sums the JISY0813 rows for that year and TCD whose HCD is 1 to 299 and whose 報告マスタ entry
' has J_ADD = 1. J07031公集1 reads all the sums in one grouped query and looks up 率 in 基礎率 through
' Refer2. It then works out remainder columns, subtotals and a ratio in Decimal arithmetic, and
' deletes the old 999 row and inserts the new one through db. The values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv are read but never set here, so they must be set before the call; the
' method itself sets gchkkey. It either returns True or throws an exception that names the method.
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.Logging
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.SqlClient

Partial Public Class ClsSumm


    '#### 2020.08.17 ####↓
    Public Function J07031公集1() As Boolean

        ' The reader is declared outside the Try and starts as Nothing so that the Finally block
        ' can dispose it. The Nothing check there also covers a failure that happens before
        ' ExecuteSql2 returns.
        Dim odr As OdbcDataReader = Nothing

        ' The False default never reaches a caller, because every failure inside the Try is
        ' rethrown; a caller sees either True or an exception.
        J07031公集1 = False

        ' The key is four year digits, six zeros, then gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as two digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' as three and gdiv as two. For example, year 2020, 13, 5 and 1 give "20200000001300501",
        ' 17 characters. It is stored in gchkkey rather than a local, so it stays set after the
        ' call even when nothing is inserted.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Three statements are built: strSQL deletes the old combined row, W1_SQL reads the sums,
        ' and W2_SQL inserts the new row.
        Dim strSQL As String
        Dim W1_SQL As String
        Dim W2_SQL As String

        ' Removes the earlier combined record (HCD 999) for this year and prefecture before a new
        ' one is inserted.
        strSQL = "delete from JISY0813公"
        ' The delete filters only on year, TCD and the fixed HCD 999, not on DIV, so a 999 row for
        ' this year and TCD is removed whatever its DIV is.
        strSQL = strSQL & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and hcd = " & 999 & ";"

        ' The select sums only the columns that are stored as read. The third column of several
        ' groups (J0013, J0033 and others) is left out because it is recomputed from the sums
        ' before the insert.
        W1_SQL = "select "
        W1_SQL = W1_SQL & " NENDO as tb1_NENDO "
        W1_SQL = W1_SQL & ",TCD   as tb1_TCD "
        W1_SQL = W1_SQL & ",sum(J0011) as tb1_J0011"
        W1_SQL = W1_SQL & ",sum(J0012) as tb1_J0012"
        W1_SQL = W1_SQL & ",sum(J0015) as tb1_J0015"
        W1_SQL = W1_SQL & ",sum(J0016) as tb1_J0016"
        W1_SQL = W1_SQL & ",sum(J0017) as tb1_J0017"
        W1_SQL = W1_SQL & ",sum(J0018) as tb1_J0018"
        W1_SQL = W1_SQL & ",sum(J0019) as tb1_J0019"
        W1_SQL = W1_SQL & ",sum(J0021) as tb1_J0021"
        W1_SQL = W1_SQL & ",sum(J0022) as tb1_J0022"
        W1_SQL = W1_SQL & ",sum(J0023) as tb1_J0023"
        W1_SQL = W1_SQL & ",sum(J0025) as tb1_J0025"
        W1_SQL = W1_SQL & ",sum(J0026) as tb1_J0026"
        W1_SQL = W1_SQL & ",sum(J0027) as tb1_J0027"
        W1_SQL = W1_SQL & ",sum(J0028) as tb1_J0028"
        W1_SQL = W1_SQL & ",sum(J0029) as tb1_J0029"
        W1_SQL = W1_SQL & ",sum(J0031) as tb1_J0031"
        W1_SQL = W1_SQL & ",sum(J0032) as tb1_J0032"
        W1_SQL = W1_SQL & ",sum(J0035) as tb1_J0035"
        W1_SQL = W1_SQL & ",sum(J0036) as tb1_J0036"
        W1_SQL = W1_SQL & ",sum(J0037) as tb1_J0037"
        W1_SQL = W1_SQL & ",sum(J0038) as tb1_J0038"
        W1_SQL = W1_SQL & ",sum(J0039) as tb1_J0039"
        W1_SQL = W1_SQL & ",sum(J0041) as tb1_J0041"
        W1_SQL = W1_SQL & ",sum(J0042) as tb1_J0042"
        W1_SQL = W1_SQL & ",sum(J0043) as tb1_J0043"
        W1_SQL = W1_SQL & ",sum(J0045) as tb1_J0045"
        W1_SQL = W1_SQL & ",sum(J0046) as tb1_J0046"
        W1_SQL = W1_SQL & ",sum(J0047) as tb1_J0047"
        W1_SQL = W1_SQL & ",sum(J0048) as tb1_J0048"
        W1_SQL = W1_SQL & ",sum(J0049) as tb1_J0049"
        W1_SQL = W1_SQL & ",sum(J0051) as tb1_J0051"
        W1_SQL = W1_SQL & ",sum(J0052) as tb1_J0052"
        W1_SQL = W1_SQL & ",sum(J0055) as tb1_J0055"
        W1_SQL = W1_SQL & ",sum(J0056) as tb1_J0056"
        W1_SQL = W1_SQL & ",sum(J0057) as tb1_J0057"
        W1_SQL = W1_SQL & ",sum(J0058) as tb1_J0058"
        W1_SQL = W1_SQL & ",sum(J0059) as tb1_J0059"
        W1_SQL = W1_SQL & ",sum(J0071) as tb1_J0071"
        W1_SQL = W1_SQL & ",sum(J0072) as tb1_J0072"
        W1_SQL = W1_SQL & ",sum(J0075) as tb1_J0075"
        W1_SQL = W1_SQL & ",sum(J0076) as tb1_J0076"
        W1_SQL = W1_SQL & ",sum(J0078) as tb1_J0078"
        W1_SQL = W1_SQL & ",sum(J0079) as tb1_J0079"
        W1_SQL = W1_SQL & ",sum(J0081) as tb1_J0081"
        W1_SQL = W1_SQL & ",sum(J0082) as tb1_J0082"
        W1_SQL = W1_SQL & ",sum(J0083) as tb1_J0083"
        W1_SQL = W1_SQL & ",sum(J0085) as tb1_J0085"
        W1_SQL = W1_SQL & ",sum(J0086) as tb1_J0086"
        W1_SQL = W1_SQL & ",sum(J0088) as tb1_J0088"
        W1_SQL = W1_SQL & ",sum(J0089) as tb1_J0089"
        W1_SQL = W1_SQL & ",sum(J0091) as tb1_J0091"
        W1_SQL = W1_SQL & ",sum(J0092) as tb1_J0092"
        W1_SQL = W1_SQL & ",sum(J0095) as tb1_J0095"
        W1_SQL = W1_SQL & ",sum(J0096) as tb1_J0096"
        W1_SQL = W1_SQL & ",sum(J0098) as tb1_J0098"
        W1_SQL = W1_SQL & ",sum(J0099) as tb1_J0099"
        W1_SQL = W1_SQL & ",sum(J0101) as tb1_J0101"
        W1_SQL = W1_SQL & ",sum(J0102) as tb1_J0102"
        W1_SQL = W1_SQL & ",sum(J0103) as tb1_J0103"
        W1_SQL = W1_SQL & ",sum(J0105) as tb1_J0105"
        W1_SQL = W1_SQL & ",sum(J0106) as tb1_J0106"
        W1_SQL = W1_SQL & ",sum(J0108) as tb1_J0108"
        W1_SQL = W1_SQL & ",sum(J0109) as tb1_J0109"
        W1_SQL = W1_SQL & ",sum(J0111) as tb1_J0111"
        W1_SQL = W1_SQL & ",sum(J0112) as tb1_J0112"
        W1_SQL = W1_SQL & ",sum(J0115) as tb1_J0115"
        W1_SQL = W1_SQL & ",sum(J0116) as tb1_J0116"
        W1_SQL = W1_SQL & ",sum(J0118) as tb1_J0118"
        W1_SQL = W1_SQL & ",sum(J0119) as tb1_J0119"
        W1_SQL = W1_SQL & ",sum(J0131) as tb1_J0131"
        W1_SQL = W1_SQL & ",sum(J0132) as tb1_J0132"
        W1_SQL = W1_SQL & ",sum(J0135) as tb1_J0135"
        W1_SQL = W1_SQL & ",sum(J0136) as tb1_J0136"
        W1_SQL = W1_SQL & ",sum(J0137) as tb1_J0137"
        W1_SQL = W1_SQL & ",sum(J0138) as tb1_J0138"
        W1_SQL = W1_SQL & ",sum(J0139) as tb1_J0139"
        W1_SQL = W1_SQL & ",sum(J0141) as tb1_J0141"
        W1_SQL = W1_SQL & ",sum(J0142) as tb1_J0142"
        W1_SQL = W1_SQL & ",sum(J0145) as tb1_J0145"
        W1_SQL = W1_SQL & ",sum(J0146) as tb1_J0146"
        W1_SQL = W1_SQL & ",sum(J0147) as tb1_J0147"
        W1_SQL = W1_SQL & ",sum(J0148) as tb1_J0148"
        W1_SQL = W1_SQL & ",sum(J0149) as tb1_J0149"
        W1_SQL = W1_SQL & ",sum(J0161) as tb1_J0161"
        W1_SQL = W1_SQL & ",sum(J0162) as tb1_J0162"
        W1_SQL = W1_SQL & ",sum(J0165) as tb1_J0165"
        W1_SQL = W1_SQL & ",sum(J0166) as tb1_J0166"
        W1_SQL = W1_SQL & ",sum(J0167) as tb1_J0167"
        W1_SQL = W1_SQL & ",sum(J0168) as tb1_J0168"
        W1_SQL = W1_SQL & ",sum(J0169) as tb1_J0169"
        W1_SQL = W1_SQL & ",sum(J0171) as tb1_J0171"
        W1_SQL = W1_SQL & ",sum(J0172) as tb1_J0172"
        W1_SQL = W1_SQL & ",sum(J0175) as tb1_J0175"
        W1_SQL = W1_SQL & ",sum(J0176) as tb1_J0176"
        W1_SQL = W1_SQL & ",sum(J0177) as tb1_J0177"
        W1_SQL = W1_SQL & ",sum(J0178) as tb1_J0178"
        W1_SQL = W1_SQL & ",sum(J0179) as tb1_J0179"

        ' The sums come from JISY0813, while the combined row goes to JISY0813公. Earlier combined
        ' rows therefore never feed into the new totals.
        W1_SQL = W1_SQL & " from JISY0813 as tb1"
        ' HCD is compared as a number, so the range is 1 to 299 inclusive. The correlated subquery
        ' must give a single J_ADD for each TCD and HCD; a source row with no 報告マスタ entry compares
        ' as null and is left out of the sums.
        W1_SQL = W1_SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD between 001 and 299  and  " &
                  " (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1" &
                  " group by nendo, tcd;"

        ' Every database call sits inside this Try. Any error, whether from SQL or from a value
        ' conversion, is wrapped by the Catch below.
        Try
            ' The delete runs as its own statement only after the sums have been read, so a
            ' failure while reading them leaves the previous combined record in place.
            odr = db.ExecuteSql2(W1_SQL)

            ' NENDO and TCD are both fixed by the where clause, so the grouped query yields one
            ' row or none. With none, nothing is inserted, but the delete below still runs
            ' and the method still returns True.
            If odr.HasRows Then
                odr.Read()

                ' The rate is looked up for the same year with 区分コード 09 and passed through
                ' cm.Round with arguments 8 and 0, the same call used for the ratio stored in
                ' J0193. It is written to J0001.
                Dim mKISO_R As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)

                ' Each sum is converted implicitly to Decimal. If every source value in a column
                ' is null, SUM gives null, the conversion throws, and the error leaves through the
                ' Catch before anything is deleted.
                Dim mJ0011 As Decimal = odr("tb1_J0011")
                Dim mJ0012 As Decimal = odr("tb1_J0012")
                Dim mJ0015 As Decimal = odr("tb1_J0015")
                Dim mJ0016 As Decimal = odr("tb1_J0016")
                Dim mJ0017 As Decimal = odr("tb1_J0017")
                Dim mJ0018 As Decimal = odr("tb1_J0018")
                Dim mJ0019 As Decimal = odr("tb1_J0019")
                Dim mJ0021 As Decimal = odr("tb1_J0021")
                Dim mJ0022 As Decimal = odr("tb1_J0022")
                Dim mJ0023 As Decimal = odr("tb1_J0023")
                Dim mJ0025 As Decimal = odr("tb1_J0025")
                Dim mJ0026 As Decimal = odr("tb1_J0026")
                Dim mJ0027 As Decimal = odr("tb1_J0027")
                Dim mJ0028 As Decimal = odr("tb1_J0028")
                Dim mJ0029 As Decimal = odr("tb1_J0029")
                Dim mJ0031 As Decimal = odr("tb1_J0031")
                Dim mJ0032 As Decimal = odr("tb1_J0032")
                Dim mJ0035 As Decimal = odr("tb1_J0035")
                Dim mJ0036 As Decimal = odr("tb1_J0036")
                Dim mJ0037 As Decimal = odr("tb1_J0037")
                Dim mJ0038 As Decimal = odr("tb1_J0038")
                Dim mJ0039 As Decimal = odr("tb1_J0039")
                Dim mJ0041 As Decimal = odr("tb1_J0041")
                Dim mJ0042 As Decimal = odr("tb1_J0042")
                Dim mJ0043 As Decimal = odr("tb1_J0043")
                Dim mJ0045 As Decimal = odr("tb1_J0045")
                Dim mJ0046 As Decimal = odr("tb1_J0046")
                Dim mJ0047 As Decimal = odr("tb1_J0047")
                Dim mJ0048 As Decimal = odr("tb1_J0048")
                Dim mJ0049 As Decimal = odr("tb1_J0049")
                Dim mJ0051 As Decimal = odr("tb1_J0051")
                Dim mJ0052 As Decimal = odr("tb1_J0052")
                Dim mJ0055 As Decimal = odr("tb1_J0055")
                Dim mJ0056 As Decimal = odr("tb1_J0056")
                Dim mJ0057 As Decimal = odr("tb1_J0057")
                Dim mJ0058 As Decimal = odr("tb1_J0058")
                Dim mJ0059 As Decimal = odr("tb1_J0059")
                Dim mJ0071 As Decimal = odr("tb1_J0071")
                Dim mJ0072 As Decimal = odr("tb1_J0072")
                Dim mJ0075 As Decimal = odr("tb1_J0075")
                Dim mJ0076 As Decimal = odr("tb1_J0076")
                Dim mJ0078 As Decimal = odr("tb1_J0078")
                Dim mJ0079 As Decimal = odr("tb1_J0079")
                Dim mJ0081 As Decimal = odr("tb1_J0081")
                Dim mJ0082 As Decimal = odr("tb1_J0082")
                Dim mJ0083 As Decimal = odr("tb1_J0083")
                Dim mJ0085 As Decimal = odr("tb1_J0085")
                Dim mJ0086 As Decimal = odr("tb1_J0086")
                Dim mJ0088 As Decimal = odr("tb1_J0088")
                Dim mJ0089 As Decimal = odr("tb1_J0089")
                Dim mJ0091 As Decimal = odr("tb1_J0091")
                Dim mJ0092 As Decimal = odr("tb1_J0092")
                Dim mJ0095 As Decimal = odr("tb1_J0095")
                Dim mJ0096 As Decimal = odr("tb1_J0096")
                Dim mJ0098 As Decimal = odr("tb1_J0098")
                Dim mJ0099 As Decimal = odr("tb1_J0099")
                Dim mJ0101 As Decimal = odr("tb1_J0101")
                Dim mJ0102 As Decimal = odr("tb1_J0102")
                Dim mJ0103 As Decimal = odr("tb1_J0103")
                Dim mJ0105 As Decimal = odr("tb1_J0105")
                Dim mJ0106 As Decimal = odr("tb1_J0106")
                Dim mJ0108 As Decimal = odr("tb1_J0108")
                Dim mJ0109 As Decimal = odr("tb1_J0109")
                Dim mJ0111 As Decimal = odr("tb1_J0111")
                Dim mJ0112 As Decimal = odr("tb1_J0112")
                Dim mJ0115 As Decimal = odr("tb1_J0115")
                Dim mJ0116 As Decimal = odr("tb1_J0116")
                Dim mJ0118 As Decimal = odr("tb1_J0118")
                Dim mJ0119 As Decimal = odr("tb1_J0119")
                Dim mJ0131 As Decimal = odr("tb1_J0131")
                Dim mJ0132 As Decimal = odr("tb1_J0132")
                Dim mJ0135 As Decimal = odr("tb1_J0135")
                Dim mJ0136 As Decimal = odr("tb1_J0136")
                Dim mJ0137 As Decimal = odr("tb1_J0137")
                Dim mJ0138 As Decimal = odr("tb1_J0138")
                Dim mJ0139 As Decimal = odr("tb1_J0139")
                Dim mJ0141 As Decimal = odr("tb1_J0141")
                Dim mJ0142 As Decimal = odr("tb1_J0142")
                Dim mJ0145 As Decimal = odr("tb1_J0145")
                Dim mJ0146 As Decimal = odr("tb1_J0146")
                Dim mJ0147 As Decimal = odr("tb1_J0147")
                Dim mJ0148 As Decimal = odr("tb1_J0148")
                Dim mJ0149 As Decimal = odr("tb1_J0149")
                Dim mJ0161 As Decimal = odr("tb1_J0161")
                Dim mJ0162 As Decimal = odr("tb1_J0162")
                Dim mJ0165 As Decimal = odr("tb1_J0165")
                Dim mJ0166 As Decimal = odr("tb1_J0166")
                Dim mJ0167 As Decimal = odr("tb1_J0167")
                Dim mJ0168 As Decimal = odr("tb1_J0168")
                Dim mJ0169 As Decimal = odr("tb1_J0169")
                Dim mJ0171 As Decimal = odr("tb1_J0171")
                Dim mJ0172 As Decimal = odr("tb1_J0172")
                Dim mJ0175 As Decimal = odr("tb1_J0175")
                Dim mJ0176 As Decimal = odr("tb1_J0176")
                Dim mJ0177 As Decimal = odr("tb1_J0177")
                Dim mJ0178 As Decimal = odr("tb1_J0178")
                Dim mJ0179 As Decimal = odr("tb1_J0179")


                ' J0221 adds the "8" columns of the 01x to 05x groups, and J0222 adds their "9"
                ' columns. For example, J0018=10, J0028=20, J0038=0, J0048=5 and J0058=5 give
                ' J0221=40.
                Dim mJ0221 As Decimal = mJ0018 + mJ0028 + mJ0038 + mJ0048 + mJ0058
                Dim mJ0222 As Decimal = mJ0019 + mJ0029 + mJ0039 + mJ0049 + mJ0059
                ' J0223 and J0224 do the same for the 07x to 11x groups, J0225 and J0226 for the
                ' 13x and 14x groups, and J0227 and J0228 for the 16x and 17x groups.
                Dim mJ0223 As Decimal = mJ0078 + mJ0088 + mJ0098 + mJ0108 + mJ0118
                Dim mJ0224 As Decimal = mJ0079 + mJ0089 + mJ0099 + mJ0109 + mJ0119
                Dim mJ0225 As Decimal = mJ0138 + mJ0148
                Dim mJ0226 As Decimal = mJ0139 + mJ0149
                Dim mJ0227 As Decimal = mJ0168 + mJ0178
                Dim mJ0228 As Decimal = mJ0169 + mJ0179
                ' J0229 and J0230 are the grand totals of all the "8" columns and all the "9"
                ' columns. They feed J0191, J0192 and the ratio J0193.
                Dim mJ0229 As Decimal = mJ0221 + mJ0223 + mJ0225 + mJ0227
                Dim mJ0230 As Decimal = mJ0222 + mJ0224 + mJ0226 + mJ0228

                ' The column list and the values appended from the values( clause onward must stay
                ' in the same order, one to one. Adding or moving a column means changing both
                ' lists at the same place.
                W2_SQL = "insert into JISY0813公("
                W2_SQL = W2_SQL & "  NENDO"
                W2_SQL = W2_SQL & " ,TUKI"
                W2_SQL = W2_SQL & " ,TCD"
                W2_SQL = W2_SQL & " ,HCD"
                W2_SQL = W2_SQL & " ,DIV"
                W2_SQL = W2_SQL & " ,CHKKEY"
                W2_SQL = W2_SQL & " ,J0001"
                W2_SQL = W2_SQL & " ,J0011"
                W2_SQL = W2_SQL & " ,J0012"
                W2_SQL = W2_SQL & " ,J0013"
                W2_SQL = W2_SQL & " ,J0015"
                W2_SQL = W2_SQL & " ,J0016"
                W2_SQL = W2_SQL & " ,J0017"
                W2_SQL = W2_SQL & " ,J0018"
                W2_SQL = W2_SQL & " ,J0019"
                W2_SQL = W2_SQL & " ,J0021"
                W2_SQL = W2_SQL & " ,J0022"
                W2_SQL = W2_SQL & " ,J0023"
                W2_SQL = W2_SQL & " ,J0025"
                W2_SQL = W2_SQL & " ,J0026"
                W2_SQL = W2_SQL & " ,J0027"
                W2_SQL = W2_SQL & " ,J0028"
                W2_SQL = W2_SQL & " ,J0029"
                W2_SQL = W2_SQL & " ,J0031"
                W2_SQL = W2_SQL & " ,J0032"
                W2_SQL = W2_SQL & " ,J0033"
                W2_SQL = W2_SQL & " ,J0035"
                W2_SQL = W2_SQL & " ,J0036"
                W2_SQL = W2_SQL & " ,J0037"
                W2_SQL = W2_SQL & " ,J0038"
                W2_SQL = W2_SQL & " ,J0039"
                W2_SQL = W2_SQL & " ,J0041"
                W2_SQL = W2_SQL & " ,J0042"
                W2_SQL = W2_SQL & " ,J0043"
                W2_SQL = W2_SQL & " ,J0045"
                W2_SQL = W2_SQL & " ,J0046"
                W2_SQL = W2_SQL & " ,J0047"
                W2_SQL = W2_SQL & " ,J0048"
                W2_SQL = W2_SQL & " ,J0049"
                W2_SQL = W2_SQL & " ,J0051"
                W2_SQL = W2_SQL & " ,J0052"
                W2_SQL = W2_SQL & " ,J0053"
                W2_SQL = W2_SQL & " ,J0055"
                W2_SQL = W2_SQL & " ,J0056"
                W2_SQL = W2_SQL & " ,J0057"
                W2_SQL = W2_SQL & " ,J0058"
                W2_SQL = W2_SQL & " ,J0059"
                W2_SQL = W2_SQL & " ,J0061"
                W2_SQL = W2_SQL & " ,J0062"
                W2_SQL = W2_SQL & " ,J0063"
                W2_SQL = W2_SQL & " ,J0071"
                W2_SQL = W2_SQL & " ,J0072"
                W2_SQL = W2_SQL & " ,J0073"
                W2_SQL = W2_SQL & " ,J0075"
                W2_SQL = W2_SQL & " ,J0076"
                W2_SQL = W2_SQL & " ,J0078"
                W2_SQL = W2_SQL & " ,J0079"
                W2_SQL = W2_SQL & " ,J0081"
                W2_SQL = W2_SQL & " ,J0082"
                W2_SQL = W2_SQL & " ,J0083"
                W2_SQL = W2_SQL & " ,J0085"
                W2_SQL = W2_SQL & " ,J0086"
                W2_SQL = W2_SQL & " ,J0088"
                W2_SQL = W2_SQL & " ,J0089"
                W2_SQL = W2_SQL & " ,J0091"
                W2_SQL = W2_SQL & " ,J0092"
                W2_SQL = W2_SQL & " ,J0093"
                W2_SQL = W2_SQL & " ,J0095"
                W2_SQL = W2_SQL & " ,J0096"
                W2_SQL = W2_SQL & " ,J0098"
                W2_SQL = W2_SQL & " ,J0099"
                W2_SQL = W2_SQL & " ,J0101"
                W2_SQL = W2_SQL & " ,J0102"
                W2_SQL = W2_SQL & " ,J0103"
                W2_SQL = W2_SQL & " ,J0105"
                W2_SQL = W2_SQL & " ,J0106"
                W2_SQL = W2_SQL & " ,J0108"
                W2_SQL = W2_SQL & " ,J0109"
                W2_SQL = W2_SQL & " ,J0111"
                W2_SQL = W2_SQL & " ,J0112"
                W2_SQL = W2_SQL & " ,J0113"
                W2_SQL = W2_SQL & " ,J0115"
                W2_SQL = W2_SQL & " ,J0116"
                W2_SQL = W2_SQL & " ,J0118"
                W2_SQL = W2_SQL & " ,J0119"
                W2_SQL = W2_SQL & " ,J0121"
                W2_SQL = W2_SQL & " ,J0122"
                W2_SQL = W2_SQL & " ,J0123"
                W2_SQL = W2_SQL & " ,J0131"
                W2_SQL = W2_SQL & " ,J0132"
                W2_SQL = W2_SQL & " ,J0133"
                W2_SQL = W2_SQL & " ,J0135"
                W2_SQL = W2_SQL & " ,J0136"
                W2_SQL = W2_SQL & " ,J0137"
                W2_SQL = W2_SQL & " ,J0138"
                W2_SQL = W2_SQL & " ,J0139"
                W2_SQL = W2_SQL & " ,J0141"
                W2_SQL = W2_SQL & " ,J0142"
                W2_SQL = W2_SQL & " ,J0143"
                W2_SQL = W2_SQL & " ,J0145"
                W2_SQL = W2_SQL & " ,J0146"
                W2_SQL = W2_SQL & " ,J0147"
                W2_SQL = W2_SQL & " ,J0148"
                W2_SQL = W2_SQL & " ,J0149"
                W2_SQL = W2_SQL & " ,J0151"
                W2_SQL = W2_SQL & " ,J0152"
                W2_SQL = W2_SQL & " ,J0161"
                W2_SQL = W2_SQL & " ,J0162"
                W2_SQL = W2_SQL & " ,J0163"
                W2_SQL = W2_SQL & " ,J0165"
                W2_SQL = W2_SQL & " ,J0166"
                W2_SQL = W2_SQL & " ,J0167"
                W2_SQL = W2_SQL & " ,J0168"
                W2_SQL = W2_SQL & " ,J0169"
                W2_SQL = W2_SQL & " ,J0171"
                W2_SQL = W2_SQL & " ,J0172"
                W2_SQL = W2_SQL & " ,J0173"
                W2_SQL = W2_SQL & " ,J0175"
                W2_SQL = W2_SQL & " ,J0176"
                W2_SQL = W2_SQL & " ,J0177"
                W2_SQL = W2_SQL & " ,J0178"
                W2_SQL = W2_SQL & " ,J0179"
                W2_SQL = W2_SQL & " ,J0181"
                W2_SQL = W2_SQL & " ,J0182"
                W2_SQL = W2_SQL & " ,J0191"
                W2_SQL = W2_SQL & " ,J0192"
                W2_SQL = W2_SQL & " ,J0193"
                W2_SQL = W2_SQL & " ,SEL"
                W2_SQL = W2_SQL & " ,CDATE"
                W2_SQL = W2_SQL & ")"
                W2_SQL = W2_SQL & " values("

                ' NENDO and TCD are copied from the result row, which the where clause fixes to
                ' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. TUKI is written as null, and HCD gets the fixed 999
                ' that the delete also targets.
                W2_SQL = W2_SQL & " '" & odr("tb1_NENDO") & "'"
                W2_SQL = W2_SQL & ",null"
                W2_SQL = W2_SQL & "," & odr("tb1_TCD")
                W2_SQL = W2_SQL & "," & 999
                W2_SQL = W2_SQL & "," & gdiv
                W2_SQL = W2_SQL & ",'" & gchkkey & "'"
                W2_SQL = W2_SQL & "," & mKISO_R
                W2_SQL = W2_SQL & "," & mJ0011
                W2_SQL = W2_SQL & "," & mJ0012
                ' VB applies arithmetic before &, so the subtraction is done first and only its
                ' result is joined onto the comma. This gives J0013 = J0011 - J0012 - J0015 -
                ' J0016; for example, 100, 20, 10 and 5 give 65. J0033, J0053, J0073, J0093,
                ' J0113, J0133, J0143, J0163 and J0173 follow the same pattern.
                W2_SQL = W2_SQL & "," & mJ0011 - mJ0012 - mJ0015 - mJ0016
                W2_SQL = W2_SQL & "," & mJ0015
                W2_SQL = W2_SQL & "," & mJ0016
                W2_SQL = W2_SQL & "," & mJ0017
                W2_SQL = W2_SQL & "," & mJ0018
                W2_SQL = W2_SQL & "," & mJ0019
                W2_SQL = W2_SQL & "," & mJ0021
                W2_SQL = W2_SQL & "," & mJ0022
                W2_SQL = W2_SQL & "," & mJ0023
                W2_SQL = W2_SQL & "," & mJ0025
                W2_SQL = W2_SQL & "," & mJ0026
                W2_SQL = W2_SQL & "," & mJ0027
                W2_SQL = W2_SQL & "," & mJ0028
                W2_SQL = W2_SQL & "," & mJ0029
                W2_SQL = W2_SQL & "," & mJ0031
                W2_SQL = W2_SQL & "," & mJ0032
                W2_SQL = W2_SQL & "," & mJ0031 - mJ0032 - mJ0035 - mJ0036
                W2_SQL = W2_SQL & "," & mJ0035
                W2_SQL = W2_SQL & "," & mJ0036
                W2_SQL = W2_SQL & "," & mJ0037
                W2_SQL = W2_SQL & "," & mJ0038
                W2_SQL = W2_SQL & "," & mJ0039
                W2_SQL = W2_SQL & "," & mJ0041
                W2_SQL = W2_SQL & "," & mJ0042
                ' Unlike J0013, J0033 and J0053, the third columns of the 02x and 04x groups
                ' (J0023 and J0043) are inserted as summed, not recomputed.
                W2_SQL = W2_SQL & "," & mJ0043
                W2_SQL = W2_SQL & "," & mJ0045
                W2_SQL = W2_SQL & "," & mJ0046
                W2_SQL = W2_SQL & "," & mJ0047
                W2_SQL = W2_SQL & "," & mJ0048
                W2_SQL = W2_SQL & "," & mJ0049
                W2_SQL = W2_SQL & "," & mJ0051
                W2_SQL = W2_SQL & "," & mJ0052
                W2_SQL = W2_SQL & "," & mJ0051 - mJ0052 - mJ0055 - mJ0056
                W2_SQL = W2_SQL & "," & mJ0055
                W2_SQL = W2_SQL & "," & mJ0056
                W2_SQL = W2_SQL & "," & mJ0057
                W2_SQL = W2_SQL & "," & mJ0058
                W2_SQL = W2_SQL & "," & mJ0059
                ' J0061 and J0062 receive the 01x to 05x subtotals J0221 and J0222.
                W2_SQL = W2_SQL & "," & mJ0221
                W2_SQL = W2_SQL & "," & mJ0222
                ' J0063 is (J0022 + J0027 - J0029) + (J0042 + J0047 - J0049). For example, 50 + 10
                ' - 5 plus 30 + 0 - 5 gives 80. The parentheses group the terms only; the whole
                ' sum is still evaluated before it is joined onto the string.
                W2_SQL = W2_SQL & "," & (mJ0022 + mJ0027 - mJ0029) + (mJ0042 + mJ0047 - mJ0049)
                W2_SQL = W2_SQL & "," & mJ0071
                W2_SQL = W2_SQL & "," & mJ0072
                W2_SQL = W2_SQL & "," & mJ0071 - mJ0072 - mJ0075 - mJ0076
                W2_SQL = W2_SQL & "," & mJ0075
                W2_SQL = W2_SQL & "," & mJ0076
                W2_SQL = W2_SQL & "," & mJ0078
                W2_SQL = W2_SQL & "," & mJ0079
                W2_SQL = W2_SQL & "," & mJ0081
                W2_SQL = W2_SQL & "," & mJ0082
                W2_SQL = W2_SQL & "," & mJ0083
                W2_SQL = W2_SQL & "," & mJ0085
                W2_SQL = W2_SQL & "," & mJ0086
                W2_SQL = W2_SQL & "," & mJ0088
                W2_SQL = W2_SQL & "," & mJ0089
                W2_SQL = W2_SQL & "," & mJ0091
                W2_SQL = W2_SQL & "," & mJ0092
                W2_SQL = W2_SQL & "," & mJ0091 - mJ0092 - mJ0095 - mJ0096
                W2_SQL = W2_SQL & "," & mJ0095
                W2_SQL = W2_SQL & "," & mJ0096
                W2_SQL = W2_SQL & "," & mJ0098
                W2_SQL = W2_SQL & "," & mJ0099
                W2_SQL = W2_SQL & "," & mJ0101
                W2_SQL = W2_SQL & "," & mJ0102
                W2_SQL = W2_SQL & "," & mJ0103
                W2_SQL = W2_SQL & "," & mJ0105
                W2_SQL = W2_SQL & "," & mJ0106
                W2_SQL = W2_SQL & "," & mJ0108
                W2_SQL = W2_SQL & "," & mJ0109
                W2_SQL = W2_SQL & "," & mJ0111
                W2_SQL = W2_SQL & "," & mJ0112
                W2_SQL = W2_SQL & "," & mJ0111 - mJ0112 - mJ0115 - mJ0116
                W2_SQL = W2_SQL & "," & mJ0115
                W2_SQL = W2_SQL & "," & mJ0116
                W2_SQL = W2_SQL & "," & mJ0118
                W2_SQL = W2_SQL & "," & mJ0119
                ' J0121 and J0122 receive the 07x to 11x subtotals J0223 and J0224.
                W2_SQL = W2_SQL & "," & mJ0223
                W2_SQL = W2_SQL & "," & mJ0224
                ' J0123 is (J0082 - J0089) + (J0102 - J0109). For example, 40 - 10 plus 25 - 5
                ' gives 50.
                W2_SQL = W2_SQL & "," & (mJ0082 - mJ0089) + (mJ0102 - mJ0109)
                W2_SQL = W2_SQL & "," & mJ0131
                W2_SQL = W2_SQL & "," & mJ0132
                W2_SQL = W2_SQL & "," & mJ0131 - mJ0132 - mJ0135 - mJ0136
                W2_SQL = W2_SQL & "," & mJ0135
                W2_SQL = W2_SQL & "," & mJ0136
                W2_SQL = W2_SQL & "," & mJ0137
                W2_SQL = W2_SQL & "," & mJ0138
                W2_SQL = W2_SQL & "," & mJ0139
                W2_SQL = W2_SQL & "," & mJ0141
                W2_SQL = W2_SQL & "," & mJ0142
                W2_SQL = W2_SQL & "," & mJ0141 - mJ0142 - mJ0145 - mJ0146
                W2_SQL = W2_SQL & "," & mJ0145
                W2_SQL = W2_SQL & "," & mJ0146
                W2_SQL = W2_SQL & "," & mJ0147
                W2_SQL = W2_SQL & "," & mJ0148
                W2_SQL = W2_SQL & "," & mJ0149
                ' J0151 and J0152 receive the 13x and 14x subtotals. The 16x and 17x subtotals go
                ' to J0181 and J0182 further down.
                W2_SQL = W2_SQL & "," & mJ0225
                W2_SQL = W2_SQL & "," & mJ0226
                W2_SQL = W2_SQL & "," & mJ0161
                W2_SQL = W2_SQL & "," & mJ0162
                W2_SQL = W2_SQL & "," & mJ0161 - mJ0162 - mJ0165 - mJ0166
                W2_SQL = W2_SQL & "," & mJ0165
                W2_SQL = W2_SQL & "," & mJ0166
                W2_SQL = W2_SQL & "," & mJ0167
                W2_SQL = W2_SQL & "," & mJ0168
                W2_SQL = W2_SQL & "," & mJ0169
                W2_SQL = W2_SQL & "," & mJ0171
                W2_SQL = W2_SQL & "," & mJ0172
                W2_SQL = W2_SQL & "," & mJ0171 - mJ0172 - mJ0175 - mJ0176
                W2_SQL = W2_SQL & "," & mJ0175
                W2_SQL = W2_SQL & "," & mJ0176
                W2_SQL = W2_SQL & "," & mJ0177
                W2_SQL = W2_SQL & "," & mJ0178
                W2_SQL = W2_SQL & "," & mJ0179
                W2_SQL = W2_SQL & "," & mJ0227
                W2_SQL = W2_SQL & "," & mJ0228
                ' J0191 and J0192 receive the grand totals J0229 and J0230.
                W2_SQL = W2_SQL & "," & mJ0229
                W2_SQL = W2_SQL & "," & mJ0230
                ' J0193 is J0230 divided by J0229, passed through cm.Round with 8 and 0. When
                ' J0229 is zero the division is skipped and 0 is written instead. For example,
                ' J0229=400 and J0230=100 give 0.25.
                W2_SQL = W2_SQL & "," & If(mJ0229 = 0, 0, cm.Round(mJ0230 / mJ0229, 8, 0))
                ' SEL is always written as 0 for the combined row.
                W2_SQL = W2_SQL & "," & 0
                ' CDATE is set to the current local time, quoted as text.
                W2_SQL = W2_SQL & ",'" & Now() & "'"
                W2_SQL = W2_SQL & ");"


                ' The delete runs right before the insert, so a rerun for the same year and TCD
                ' replaces the HCD 999 row instead of adding another one beside it.
                db.ExecuteSql(strSQL)
                Call db.ExecuteSql(W2_SQL)

            Else
                ' When nothing qualifies, the old combined row is still removed. This leaves no
                ' stale 999 totals for a year and TCD that now have no source rows.
                db.ExecuteSql(strSQL)
            End If

            ' Reached only when the delete, and the insert if there were sums, both finished
            ' without an exception.
            J07031公集1 = True

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception. Callers therefore see where the error came from and still have
            ' the underlying database or conversion error.
            Throw New Exception("J07031公集1 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader opened by ExecuteSql2 is disposed
            ' either way.
            If odr IsNot Nothing Then odr.Dispose()
        End Try

    End Function
    '#### 2020.08.17 ####↑


End Class
