' Builds one summary row in JISY092公 for a year and region by summing JISY092 figures over
' qualifying bodies and writing the result under HCD 999. A single grouped select feeds an
' OdbcDataReader. From the one row it returns, the code derives several figures: difference
' columns, eight group totals, two grand totals and their quotient. It then deletes the earlier
' 999 row and inserts the new one, built by string concatenation. The caller must set the shared
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv first. Each call overwrites gchkkey before
' any database work, so it changes even when the method later throws.
Imports System.Data.Odbc
Imports TALBETRA.ClsCalc
Partial Public Class ClsSumm


    ''' <summary>
    ''' This builds the aggregate row in JISY092公 for the current year and region. It sums the
    ''' JISY092 rows of the bodies included by 報告マスタ, adds derived columns, subtotals, grand
    ''' totals and their ratio, and replaces the previous row with the result. It returns True whenever no exception
    ''' occurs, including when there was nothing to sum.
    ''' </summary>
    Public Function J07013公集1() As Boolean

        ' Declared outside the Try so the Finally block can still see it. It stays Nothing if the
        ' select throws before a reader is returned.
        Dim dt As OdbcDataReader = Nothing
        ' Starts False and is set True only after the SQL for the chosen branch has run.
        Dim flg As Boolean = False

        ' The key joins the four-digit year from gﾈﾝﾄﾞ, six literal zeros and three zero-padded
        ' numbers. With a region of 7, a body of 12 and a division of 3, the tail is "07" & "012"
        ' & "03", giving a 17-character key. A number with more digits than its pad width is
        ' written in full and lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim sql2 As String
        Dim Wsql As String
        Dim insSql As String

        '削除SQL実行
        sql2 = "delete from JISY092公"
        ' Only built here; it runs later in either branch, after the select has succeeded, so a
        ' failing select leaves the old row in place. It matches on year, region and HCD 999 only,
        ' so a 999 row is removed whatever its DIV or CHKKEY.
        sql2 &= " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"

        ' Only the input columns are summed. The columns that the insert derives, such as J0013,
        ' J0033, the J006x/J012x/J015x/J018x pairs and J019x, are computed in code and are not
        ' read here. Every alias carries the tb1_ prefix, and the reads below must use the same
        ' names.
        Wsql = "select "
        Wsql &= " NENDO as tb1_NENDO "
        Wsql &= ",TCD   as tb1_TCD "
        Wsql &= ",sum(J0011) as tb1_J0011"
        Wsql &= ",sum(J0012) as tb1_J0012"
        Wsql &= ",sum(J0015) as tb1_J0015"
        Wsql &= ",sum(J0016) as tb1_J0016"
        Wsql &= ",sum(J0017) as tb1_J0017"
        Wsql &= ",sum(J0018) as tb1_J0018"
        Wsql &= ",sum(J0019) as tb1_J0019"
        Wsql &= ",sum(J0021) as tb1_J0021"
        Wsql &= ",sum(J0022) as tb1_J0022"
        Wsql &= ",sum(J0023) as tb1_J0023"
        Wsql &= ",sum(J0025) as tb1_J0025"
        Wsql &= ",sum(J0026) as tb1_J0026"
        Wsql &= ",sum(J0027) as tb1_J0027"
        Wsql &= ",sum(J0028) as tb1_J0028"
        Wsql &= ",sum(J0029) as tb1_J0029"
        Wsql &= ",sum(J0031) as tb1_J0031"
        Wsql &= ",sum(J0032) as tb1_J0032"
        Wsql &= ",sum(J0035) as tb1_J0035"
        Wsql &= ",sum(J0036) as tb1_J0036"
        Wsql &= ",sum(J0037) as tb1_J0037"
        Wsql &= ",sum(J0038) as tb1_J0038"
        Wsql &= ",sum(J0039) as tb1_J0039"
        Wsql &= ",sum(J0041) as tb1_J0041"
        Wsql &= ",sum(J0042) as tb1_J0042"
        Wsql &= ",sum(J0043) as tb1_J0043"
        Wsql &= ",sum(J0045) as tb1_J0045"
        Wsql &= ",sum(J0046) as tb1_J0046"
        Wsql &= ",sum(J0047) as tb1_J0047"
        Wsql &= ",sum(J0048) as tb1_J0048"
        Wsql &= ",sum(J0049) as tb1_J0049"
        Wsql &= ",sum(J0051) as tb1_J0051"
        Wsql &= ",sum(J0052) as tb1_J0052"
        Wsql &= ",sum(J0055) as tb1_J0055"
        Wsql &= ",sum(J0056) as tb1_J0056"
        Wsql &= ",sum(J0057) as tb1_J0057"
        Wsql &= ",sum(J0058) as tb1_J0058"
        Wsql &= ",sum(J0059) as tb1_J0059"
        Wsql &= ",sum(J0071) as tb1_J0071"
        Wsql &= ",sum(J0072) as tb1_J0072"
        Wsql &= ",sum(J0075) as tb1_J0075"
        Wsql &= ",sum(J0076) as tb1_J0076"
        Wsql &= ",sum(J0078) as tb1_J0078"
        Wsql &= ",sum(J0079) as tb1_J0079"
        Wsql &= ",sum(J0081) as tb1_J0081"
        Wsql &= ",sum(J0082) as tb1_J0082"
        Wsql &= ",sum(J0083) as tb1_J0083"
        Wsql &= ",sum(J0085) as tb1_J0085"
        Wsql &= ",sum(J0086) as tb1_J0086"
        Wsql &= ",sum(J0088) as tb1_J0088"
        Wsql &= ",sum(J0089) as tb1_J0089"
        Wsql &= ",sum(J0091) as tb1_J0091"
        Wsql &= ",sum(J0092) as tb1_J0092"
        Wsql &= ",sum(J0095) as tb1_J0095"
        Wsql &= ",sum(J0096) as tb1_J0096"
        Wsql &= ",sum(J0098) as tb1_J0098"
        Wsql &= ",sum(J0099) as tb1_J0099"
        Wsql &= ",sum(J0101) as tb1_J0101"
        Wsql &= ",sum(J0102) as tb1_J0102"
        Wsql &= ",sum(J0103) as tb1_J0103"
        Wsql &= ",sum(J0105) as tb1_J0105"
        Wsql &= ",sum(J0106) as tb1_J0106"
        Wsql &= ",sum(J0108) as tb1_J0108"
        Wsql &= ",sum(J0109) as tb1_J0109"
        Wsql &= ",sum(J0111) as tb1_J0111"
        Wsql &= ",sum(J0112) as tb1_J0112"
        Wsql &= ",sum(J0115) as tb1_J0115"
        Wsql &= ",sum(J0116) as tb1_J0116"
        Wsql &= ",sum(J0118) as tb1_J0118"
        Wsql &= ",sum(J0119) as tb1_J0119"
        Wsql &= ",sum(J0131) as tb1_J0131"
        Wsql &= ",sum(J0132) as tb1_J0132"
        Wsql &= ",sum(J0135) as tb1_J0135"
        Wsql &= ",sum(J0136) as tb1_J0136"
        Wsql &= ",sum(J0137) as tb1_J0137"
        Wsql &= ",sum(J0138) as tb1_J0138"
        Wsql &= ",sum(J0139) as tb1_J0139"
        Wsql &= ",sum(J0141) as tb1_J0141"
        Wsql &= ",sum(J0142) as tb1_J0142"
        Wsql &= ",sum(J0145) as tb1_J0145"
        Wsql &= ",sum(J0146) as tb1_J0146"
        Wsql &= ",sum(J0147) as tb1_J0147"
        Wsql &= ",sum(J0148) as tb1_J0148"
        Wsql &= ",sum(J0149) as tb1_J0149"
        Wsql &= ",sum(J0161) as tb1_J0161"
        Wsql &= ",sum(J0162) as tb1_J0162"
        Wsql &= ",sum(J0165) as tb1_J0165"
        Wsql &= ",sum(J0166) as tb1_J0166"
        Wsql &= ",sum(J0167) as tb1_J0167"
        Wsql &= ",sum(J0168) as tb1_J0168"
        Wsql &= ",sum(J0169) as tb1_J0169"
        Wsql &= ",sum(J0171) as tb1_J0171"
        Wsql &= ",sum(J0172) as tb1_J0172"
        Wsql &= ",sum(J0175) as tb1_J0175"
        Wsql &= ",sum(J0176) as tb1_J0176"
        Wsql &= ",sum(J0177) as tb1_J0177"
        Wsql &= ",sum(J0178) as tb1_J0178"
        Wsql &= ",sum(J0179) as tb1_J0179"

        Wsql &= " from JISY092 as tb1"
        ' Only bodies with HCD from 1 to 299 inclusive are summed. A body is included only when
        ' its 報告マスタ row has J_ADD = 1. A body with no 報告マスタ row yields NULL from the subquery, and
        ' NULL = 1 is not true, so that body is left out. Because the year and region are fixed,
        ' the group by yields either no row or exactly one.
        Wsql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  tb1.HCD between 001 and 299 " _
              & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
              & " group by nendo, tcd;"

        Try

            ' The reader stays open through the delete and insert calls and is released only in
            ' Finally.
            dt = CType(db.ExecuteSql2(Wsql), OdbcDataReader)
            ' k1 holds the value written to J0001. The J00xx locals mirror the summed columns one
            ' for one.
            Dim k1 As Decimal
            Dim J0011 As Decimal
            Dim J0012 As Decimal
            Dim J0015 As Decimal
            Dim J0016 As Decimal
            Dim J0017 As Decimal
            Dim J0018 As Decimal
            Dim J0019 As Decimal
            Dim J0021 As Decimal
            Dim J0022 As Decimal
            Dim J0023 As Decimal
            Dim J0025 As Decimal
            Dim J0026 As Decimal
            Dim J0027 As Decimal
            Dim J0028 As Decimal
            Dim J0029 As Decimal
            Dim J0031 As Decimal
            Dim J0032 As Decimal
            Dim J0035 As Decimal
            Dim J0036 As Decimal
            Dim J0037 As Decimal
            Dim J0038 As Decimal
            Dim J0039 As Decimal
            Dim J0041 As Decimal
            Dim J0042 As Decimal
            Dim J0043 As Decimal
            Dim J0045 As Decimal
            Dim J0046 As Decimal
            Dim J0047 As Decimal
            Dim J0048 As Decimal
            Dim J0049 As Decimal
            Dim J0051 As Decimal
            Dim J0052 As Decimal
            Dim J0055 As Decimal
            Dim J0056 As Decimal
            Dim J0057 As Decimal
            Dim J0058 As Decimal
            Dim J0059 As Decimal
            Dim J0071 As Decimal
            Dim J0072 As Decimal
            Dim J0075 As Decimal
            Dim J0076 As Decimal
            Dim J0078 As Decimal
            Dim J0079 As Decimal
            Dim J0081 As Decimal
            Dim J0082 As Decimal
            Dim J0083 As Decimal
            Dim J0085 As Decimal
            Dim J0086 As Decimal
            Dim J0088 As Decimal
            Dim J0089 As Decimal
            Dim J0091 As Decimal
            Dim J0092 As Decimal
            Dim J0095 As Decimal
            Dim J0096 As Decimal
            Dim J0098 As Decimal
            Dim J0099 As Decimal
            Dim J0101 As Decimal
            Dim J0102 As Decimal
            Dim J0103 As Decimal
            Dim J0105 As Decimal
            Dim J0106 As Decimal
            Dim J0108 As Decimal
            Dim J0109 As Decimal
            Dim J0111 As Decimal
            Dim J0112 As Decimal
            Dim J0115 As Decimal
            Dim J0116 As Decimal
            Dim J0118 As Decimal
            Dim J0119 As Decimal
            Dim J0131 As Decimal
            Dim J0132 As Decimal
            Dim J0135 As Decimal
            Dim J0136 As Decimal
            Dim J0137 As Decimal
            Dim J0138 As Decimal
            Dim J0139 As Decimal
            Dim J0141 As Decimal
            Dim J0142 As Decimal
            Dim J0145 As Decimal
            Dim J0146 As Decimal
            Dim J0147 As Decimal
            Dim J0148 As Decimal
            Dim J0149 As Decimal
            Dim J0161 As Decimal
            Dim J0162 As Decimal
            Dim J0165 As Decimal
            Dim J0166 As Decimal
            Dim J0167 As Decimal
            Dim J0168 As Decimal
            Dim J0169 As Decimal
            Dim J0171 As Decimal
            Dim J0172 As Decimal
            Dim J0175 As Decimal
            Dim J0176 As Decimal
            Dim J0177 As Decimal
            Dim J0178 As Decimal
            Dim J0179 As Decimal
            ' J0801 to J0810 are not read from the database. They are totals computed below from
            ' the summed values.
            Dim J0801 As Decimal
            Dim J0802 As Decimal
            Dim J0803 As Decimal
            Dim J0804 As Decimal
            Dim J0805 As Decimal
            Dim J0806 As Decimal
            Dim J0807 As Decimal
            Dim J0808 As Decimal
            Dim J0809 As Decimal
            Dim J0810 As Decimal


            ' When no body qualifies, nothing is inserted. The earlier aggregate is still deleted
            ' (Else below), and the function still returns True. Otherwise it is deleted only after
            ' the sums have been read, just before the insert.
            If dt.HasRows Then

                ' A single Read is enough because the grouping can yield at most one row.
                dt.Read()

                ' Looked up only when there is something to insert. Refer2's result passes through
                ' cm.Round with arguments 8 and 0 before it is stored in k1, which ends up in
                ' J0001.
                k1 = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)

                ' Each reader value is converted implicitly to Decimal. If every value in a summed
                ' column is NULL, SQL sum returns NULL. Converting that DBNull to Decimal throws,
                ' and the Catch below receives the exception.
                J0011 = dt("tb1_J0011")
                J0012 = dt("tb1_J0012")
                J0015 = dt("tb1_J0015")
                J0016 = dt("tb1_J0016")
                J0017 = dt("tb1_J0017")
                J0018 = dt("tb1_J0018")
                J0019 = dt("tb1_J0019")
                J0021 = dt("tb1_J0021")
                J0022 = dt("tb1_J0022")
                J0023 = dt("tb1_J0023")
                J0025 = dt("tb1_J0025")
                J0026 = dt("tb1_J0026")
                J0027 = dt("tb1_J0027")
                J0028 = dt("tb1_J0028")
                J0029 = dt("tb1_J0029")
                J0031 = dt("tb1_J0031")
                J0032 = dt("tb1_J0032")
                J0035 = dt("tb1_J0035")
                J0036 = dt("tb1_J0036")
                J0037 = dt("tb1_J0037")
                J0038 = dt("tb1_J0038")
                J0039 = dt("tb1_J0039")
                J0041 = dt("tb1_J0041")
                J0042 = dt("tb1_J0042")
                J0043 = dt("tb1_J0043")
                J0045 = dt("tb1_J0045")
                J0046 = dt("tb1_J0046")
                J0047 = dt("tb1_J0047")
                J0048 = dt("tb1_J0048")
                J0049 = dt("tb1_J0049")
                J0051 = dt("tb1_J0051")
                J0052 = dt("tb1_J0052")
                J0055 = dt("tb1_J0055")
                J0056 = dt("tb1_J0056")
                J0057 = dt("tb1_J0057")
                J0058 = dt("tb1_J0058")
                J0059 = dt("tb1_J0059")
                J0071 = dt("tb1_J0071")
                J0072 = dt("tb1_J0072")
                J0075 = dt("tb1_J0075")
                J0076 = dt("tb1_J0076")
                J0078 = dt("tb1_J0078")
                J0079 = dt("tb1_J0079")
                J0081 = dt("tb1_J0081")
                J0082 = dt("tb1_J0082")
                J0083 = dt("tb1_J0083")
                J0085 = dt("tb1_J0085")
                J0086 = dt("tb1_J0086")
                J0088 = dt("tb1_J0088")
                J0089 = dt("tb1_J0089")
                J0091 = dt("tb1_J0091")
                J0092 = dt("tb1_J0092")
                J0095 = dt("tb1_J0095")
                J0096 = dt("tb1_J0096")
                J0098 = dt("tb1_J0098")
                J0099 = dt("tb1_J0099")
                J0101 = dt("tb1_J0101")
                J0102 = dt("tb1_J0102")
                J0103 = dt("tb1_J0103")
                J0105 = dt("tb1_J0105")
                J0106 = dt("tb1_J0106")
                J0108 = dt("tb1_J0108")
                J0109 = dt("tb1_J0109")
                J0111 = dt("tb1_J0111")
                J0112 = dt("tb1_J0112")
                J0115 = dt("tb1_J0115")
                J0116 = dt("tb1_J0116")
                J0118 = dt("tb1_J0118")
                J0119 = dt("tb1_J0119")
                J0131 = dt("tb1_J0131")
                J0132 = dt("tb1_J0132")
                J0135 = dt("tb1_J0135")
                J0136 = dt("tb1_J0136")
                J0137 = dt("tb1_J0137")
                J0138 = dt("tb1_J0138")
                J0139 = dt("tb1_J0139")
                J0141 = dt("tb1_J0141")
                J0142 = dt("tb1_J0142")
                J0145 = dt("tb1_J0145")
                J0146 = dt("tb1_J0146")
                J0147 = dt("tb1_J0147")
                J0148 = dt("tb1_J0148")
                J0149 = dt("tb1_J0149")
                J0161 = dt("tb1_J0161")
                J0162 = dt("tb1_J0162")
                J0165 = dt("tb1_J0165")
                J0166 = dt("tb1_J0166")
                J0167 = dt("tb1_J0167")
                J0168 = dt("tb1_J0168")
                J0169 = dt("tb1_J0169")
                J0171 = dt("tb1_J0171")
                J0172 = dt("tb1_J0172")
                J0175 = dt("tb1_J0175")
                J0176 = dt("tb1_J0176")
                J0177 = dt("tb1_J0177")
                J0178 = dt("tb1_J0178")
                J0179 = dt("tb1_J0179")

                ' 合計金額②・行
                J0801 = J0018 + J0028 + J0038 + J0048 + J0058
                ' J0802 to J0808 follow the same pattern as J0801: each odd total sums the …8
                ' columns of its group and the next even total sums the …9 columns. For example,
                ' J0018=10, J0028=20, J0038=30, J0048=40 and J0058=0 give J0801=100.
                J0802 = J0019 + J0029 + J0039 + J0049 + J0059
                J0803 = J0078 + J0088 + J0098 + J0108 + J0118
                J0804 = J0079 + J0089 + J0099 + J0109 + J0119
                J0805 = J0138 + J0148
                J0806 = J0139 + J0149
                J0807 = J0168 + J0178
                J0808 = J0169 + J0179

                ' The grand totals add the four odd group totals and the four even ones. For
                ' example, J0801=100, J0803=200, J0805=50 and J0807=50 give J0809=400.
                J0809 = J0801 + J0803 + J0805 + J0807
                J0810 = J0802 + J0804 + J0806 + J0808


                ' The column list and the values list below are matched by position only. Adding,
                ' removing or moving a column on one side without doing the same at the same place
                ' on the other would write figures into the wrong columns or make the insert fail.
                insSql = "insert into JISY092公("
                insSql &= "  NENDO"
                insSql &= " ,TUKI"
                insSql &= " ,TCD"
                insSql &= " ,HCD"
                insSql &= " ,DIV"
                insSql &= " ,CHKKEY"
                insSql &= " ,J0001"
                insSql &= " ,J0011"
                insSql &= " ,J0012"
                insSql &= " ,J0013"
                insSql &= " ,J0015"
                insSql &= " ,J0016"
                insSql &= " ,J0017"
                insSql &= " ,J0018"
                insSql &= " ,J0019"
                insSql &= " ,J0021"
                insSql &= " ,J0022"
                insSql &= " ,J0023"
                insSql &= " ,J0025"
                insSql &= " ,J0026"
                insSql &= " ,J0027"
                insSql &= " ,J0028"
                insSql &= " ,J0029"
                insSql &= " ,J0031"
                insSql &= " ,J0032"
                insSql &= " ,J0033"
                insSql &= " ,J0035"
                insSql &= " ,J0036"
                insSql &= " ,J0037"
                insSql &= " ,J0038"
                insSql &= " ,J0039"
                insSql &= " ,J0041"
                insSql &= " ,J0042"
                insSql &= " ,J0043"
                insSql &= " ,J0045"
                insSql &= " ,J0046"
                insSql &= " ,J0047"
                insSql &= " ,J0048"
                insSql &= " ,J0049"
                insSql &= " ,J0051"
                insSql &= " ,J0052"
                insSql &= " ,J0053"
                insSql &= " ,J0055"
                insSql &= " ,J0056"
                insSql &= " ,J0057"
                insSql &= " ,J0058"
                insSql &= " ,J0059"
                insSql &= " ,J0061"
                insSql &= " ,J0062"
                insSql &= " ,J0071"
                insSql &= " ,J0072"
                insSql &= " ,J0073"
                insSql &= " ,J0075"
                insSql &= " ,J0076"
                insSql &= " ,J0078"
                insSql &= " ,J0079"
                insSql &= " ,J0081"
                insSql &= " ,J0082"
                insSql &= " ,J0083"
                insSql &= " ,J0085"
                insSql &= " ,J0086"
                insSql &= " ,J0088"
                insSql &= " ,J0089"
                insSql &= " ,J0091"
                insSql &= " ,J0092"
                insSql &= " ,J0093"
                insSql &= " ,J0095"
                insSql &= " ,J0096"
                insSql &= " ,J0098"
                insSql &= " ,J0099"
                insSql &= " ,J0101"
                insSql &= " ,J0102"
                insSql &= " ,J0103"
                insSql &= " ,J0105"
                insSql &= " ,J0106"
                insSql &= " ,J0108"
                insSql &= " ,J0109"
                insSql &= " ,J0111"
                insSql &= " ,J0112"
                insSql &= " ,J0113"
                insSql &= " ,J0115"
                insSql &= " ,J0116"
                insSql &= " ,J0118"
                insSql &= " ,J0119"
                insSql &= " ,J0121"
                insSql &= " ,J0122"
                insSql &= " ,J0131"
                insSql &= " ,J0132"
                insSql &= " ,J0133"
                insSql &= " ,J0135"
                insSql &= " ,J0136"
                insSql &= " ,J0137"
                insSql &= " ,J0138"
                insSql &= " ,J0139"
                insSql &= " ,J0141"
                insSql &= " ,J0142"
                insSql &= " ,J0143"
                insSql &= " ,J0145"
                insSql &= " ,J0146"
                insSql &= " ,J0147"
                insSql &= " ,J0148"
                insSql &= " ,J0149"
                insSql &= " ,J0151"
                insSql &= " ,J0152"
                insSql &= " ,J0161"
                insSql &= " ,J0162"
                insSql &= " ,J0163"
                insSql &= " ,J0165"
                insSql &= " ,J0166"
                insSql &= " ,J0167"
                insSql &= " ,J0168"
                insSql &= " ,J0169"
                insSql &= " ,J0171"
                insSql &= " ,J0172"
                insSql &= " ,J0173"
                insSql &= " ,J0175"
                insSql &= " ,J0176"
                insSql &= " ,J0177"
                insSql &= " ,J0178"
                insSql &= " ,J0179"
                insSql &= " ,J0181"
                insSql &= " ,J0182"
                insSql &= " ,J0191"
                insSql &= " ,J0192"
                insSql &= " ,J0193"
                insSql &= " ,SEL"
                insSql &= " ,CDATE"
                insSql &= ")"

                insSql &= " values("
                ' NENDO and TCD come from the grouped row, so they equal the filter values. NENDO
                ' is quoted and TCD is not. TUKI is written as null, HCD as 999 and DIV as gdiv.
                insSql += " '" & dt("tb1_NENDO") & "'"
                insSql &= ",null"
                insSql += "," & dt("tb1_TCD")
                insSql &= "," & 999
                insSql &= "," & gdiv
                insSql &= ",'" & gchkkey & "'"
                ' This position maps to J0001.
                insSql &= "," & k1
                insSql &= "," & J0011
                insSql &= "," & J0012
                ' In VB, arithmetic binds tighter than &, so the subtraction is done before
                ' concatenation and only its result is appended. For example, 1000 - 200 - 300 -
                ' 100 gives 400 for J0013. J0033, J0053, J0073, J0093, J0113, J0133, J0143, J0163
                ' and J0173 are computed the same way from their own groups.
                insSql &= "," & J0011 - J0012 - J0015 - J0016
                insSql &= "," & J0015
                insSql &= "," & J0016
                insSql &= "," & J0017
                insSql &= "," & J0018
                insSql &= "," & J0019
                insSql &= "," & J0021
                insSql &= "," & J0022
                insSql &= "," & J0023
                insSql &= "," & J0025
                insSql &= "," & J0026
                insSql &= "," & J0027
                insSql &= "," & J0028
                insSql &= "," & J0029
                insSql &= "," & J0031
                insSql &= "," & J0032
                insSql &= "," & J0031 - J0032 - J0035 - J0036
                insSql &= "," & J0035
                insSql &= "," & J0036
                insSql &= "," & J0037
                insSql &= "," & J0038
                insSql &= "," & J0039
                insSql &= "," & J0041
                insSql &= "," & J0042
                insSql &= "," & J0043
                insSql &= "," & J0045
                insSql &= "," & J0046
                insSql &= "," & J0047
                insSql &= "," & J0048
                insSql &= "," & J0049
                insSql &= "," & J0051
                insSql &= "," & J0052
                insSql &= "," & J0051 - J0052 - J0055 - J0056
                insSql &= "," & J0055
                insSql &= "," & J0056
                insSql &= "," & J0057
                insSql &= "," & J0058
                insSql &= "," & J0059
                ' These two values fill J0061 and J0062, the columns that follow J0059 in the
                ' column list.
                insSql &= "," & J0801
                insSql &= "," & J0802
                insSql &= "," & J0071
                insSql &= "," & J0072
                insSql &= "," & J0071 - J0072 - J0075 - J0076
                insSql &= "," & J0075
                insSql &= "," & J0076
                insSql &= "," & J0078
                insSql &= "," & J0079
                insSql &= "," & J0081
                insSql &= "," & J0082
                insSql &= "," & J0083
                insSql &= "," & J0085
                insSql &= "," & J0086
                insSql &= "," & J0088
                insSql &= "," & J0089
                insSql &= "," & J0091
                insSql &= "," & J0092
                insSql &= "," & J0091 - J0092 - J0095 - J0096
                insSql &= "," & J0095
                insSql &= "," & J0096
                insSql &= "," & J0098
                insSql &= "," & J0099
                insSql &= "," & J0101
                insSql &= "," & J0102
                insSql &= "," & J0103
                insSql &= "," & J0105
                insSql &= "," & J0106
                insSql &= "," & J0108
                insSql &= "," & J0109
                insSql &= "," & J0111
                insSql &= "," & J0112
                insSql &= "," & J0111 - J0112 - J0115 - J0116
                insSql &= "," & J0115
                insSql &= "," & J0116
                insSql &= "," & J0118
                insSql &= "," & J0119
                ' Positionally these are J0121 and J0122.
                insSql &= "," & J0803
                insSql &= "," & J0804
                insSql &= "," & J0131
                insSql &= "," & J0132
                insSql &= "," & J0131 - J0132 - J0135 - J0136
                insSql &= "," & J0135
                insSql &= "," & J0136
                insSql &= "," & J0137
                insSql &= "," & J0138
                insSql &= "," & J0139
                insSql &= "," & J0141
                insSql &= "," & J0142
                insSql &= "," & J0141 - J0142 - J0145 - J0146
                insSql &= "," & J0145
                insSql &= "," & J0146
                insSql &= "," & J0147
                insSql &= "," & J0148
                insSql &= "," & J0149
                ' Positionally these are J0151 and J0152.
                insSql &= "," & J0805
                insSql &= "," & J0806
                insSql &= "," & J0161
                insSql &= "," & J0162
                insSql &= "," & J0161 - J0162 - J0165 - J0166
                insSql &= "," & J0165
                insSql &= "," & J0166
                insSql &= "," & J0167
                insSql &= "," & J0168
                insSql &= "," & J0169
                insSql &= "," & J0171
                insSql &= "," & J0172
                insSql &= "," & J0171 - J0172 - J0175 - J0176
                insSql &= "," & J0175
                insSql &= "," & J0176
                insSql &= "," & J0177
                insSql &= "," & J0178
                insSql &= "," & J0179
                ' Positionally these are J0181 and J0182. The grand totals that follow fill J0191
                ' and J0192.
                insSql &= "," & J0807
                insSql &= "," & J0808
                insSql &= "," & J0809
                insSql &= "," & J0810
                ' Fills J0193. Dividing a Decimal by zero throws DivideByZeroException, so a zero
                ' J0809 writes 0 instead. For example, J0810=100 and J0809=400 pass 0.25 to
                ' cm.Round with 8 and 0.
                insSql &= "," & If(J0809 = 0, 0, cm.Round(J0810 / J0809, 8, 0))
                ' SEL is written as 0. CDATE receives Now converted to text in the current
                ' culture's default date-time format and wrapped in quotes.
                insSql &= "," & 0
                insSql &= ",'" & Now & "'"
                insSql &= ");"

                'sql2実行
                db.ExecuteSql(sql2)
                ' The delete runs first so a rerun does not leave the previous aggregate beside
                ' the new one. The two statements are separate calls, so if the insert throws, the
                ' delete has already taken effect and the exception goes to Catch.
                db.ExecuteSql(insSql)

            Else
                db.ExecuteSql(sql2)
            End If

            ' Reached only after the chosen branch's statements have returned without throwing.
            flg = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException. Because the exception is rethrown, the caller receives it and never
            ' gets a False return.
            Throw New Exception("J07013公集1 " & ex.Message, ex)

        Finally
            ' Disposes the reader on both the success and the failure path. The Nothing check
            ' covers the case where ExecuteSql2 threw before assigning dt.
            If dt IsNot Nothing Then dt.Dispose()
        End Try

        ' Only True can reach this line, because every failure leaves through the rethrow above.
        Return flg

    End Function
End Class
