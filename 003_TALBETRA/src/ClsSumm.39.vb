' Builds one yearly summary row in JISY0824公 for the prefecture code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, year gﾈﾝﾄﾞ
' and division gdiv, from the JISY0824 rows of the HCD 1–299 entries that 報告マスタ marks with J_ADD =
' 1. J07045公集1 sums the J columns in one grouped select and reads the single result row. It then
' works out remainder columns, block subtotals, two grand totals and their ratio in Decimal, and
' writes them out as an insert under HCD 999, together with a check key and a value obtained
' through Refer2. The method reads the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv,
' and sets gchkkey, so the caller must fill in those fields before calling it. The previous
' summary for the same year, TCD and gdiv is deleted only after the sums have been read.
Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True when it finishes and otherwise throws, because every exception is rewrapped in
    ''' the Catch. A caller therefore never gets False back, and must handle an exception to detect
    ''' failure.
    ''' </summary>
    Public Function J07045公集1() As Boolean

        ' Starts as Nothing so that the Finally block can tell whether db.ExecuteSql2 ever
        ' returned a reader, and disposes it only in that case.
        Dim myReader As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after one of the two branches has handed its statements to
        ' db.ExecuteSql. If anything throws, control leaves through the Catch before this value
        ' changes.
        Dim rtn As Boolean = False

        'DBデータクリア
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") _
            & gdiv.ToString("d2")

        ' strTbl1 holds the aggregate select. strIns1 is built only when that select returns a
        ' row, so the empty path never touches it.
        Dim strTbl1 As String
        ' The insert is assembled as literal SQL text: each value is concatenated with its default
        ' string form, and only NENDO, CHKKEY and CDATE are wrapped in quotes.
        Dim strIns1 As String

        ' The delete is keyed on HCD 999, the value the row inserted below always has, so a
        ' rerun replaces the previous summary. DIV is in the filter, so only rows of gdiv for
        ' this year and TCD are removed.
        Dim lskey = "delete from JISY0824公"
        ' The year and TCD are put into this text the same way as in the select's filter below, so
        ' the row being replaced and the rows being summed refer to the same year and TCD. The
        ' statement is built before the Try so that both the row and no-row branches can use the
        ' same text.
        lskey = lskey & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and hcd = " & 999 & " and div = " & gdiv & ";"

        ' Only NENDO, TCD and the stored J columns are selected. The remainder columns J0013,
        ' J0033, J0053 and so on, the subtotals J0061/J0062, J0121/J0122, J0151/J0152 and
        ' J0181/J0182, and J0191 to J0193 are not summed but recomputed in code from these sums.
        ' That keeps them consistent with the totals even if the office rows disagree.
        strTbl1 = "select "
        ' Every output column carries a tb1_ alias, and the reader looks the values up by those
        ' alias names. Renaming or adding a column here needs the matching myReader("tb1_…") read
        ' further down.
        strTbl1 = strTbl1 & " NENDO as tb1_NENDO "
        strTbl1 = strTbl1 & ",TCD   as tb1_TCD "
        ' SQL SUM skips nulls in individual office rows, so an office with a null in one column
        ' simply adds nothing to that total. Only a column that is null everywhere yields a null
        ' sum.
        strTbl1 = strTbl1 & ",sum(J0011) as tb1_J0011"
        strTbl1 = strTbl1 & ",sum(J0012) as tb1_J0012"
        strTbl1 = strTbl1 & ",sum(J0015) as tb1_J0015"
        strTbl1 = strTbl1 & ",sum(J0016) as tb1_J0016"
        strTbl1 = strTbl1 & ",sum(J0017) as tb1_J0017"
        strTbl1 = strTbl1 & ",sum(J0018) as tb1_J0018"
        strTbl1 = strTbl1 & ",sum(J0019) as tb1_J0019"
        strTbl1 = strTbl1 & ",sum(J0021) as tb1_J0021"
        strTbl1 = strTbl1 & ",sum(J0022) as tb1_J0022"
        strTbl1 = strTbl1 & ",sum(J0023) as tb1_J0023"
        strTbl1 = strTbl1 & ",sum(J0025) as tb1_J0025"
        strTbl1 = strTbl1 & ",sum(J0026) as tb1_J0026"
        strTbl1 = strTbl1 & ",sum(J0027) as tb1_J0027"
        strTbl1 = strTbl1 & ",sum(J0028) as tb1_J0028"
        strTbl1 = strTbl1 & ",sum(J0029) as tb1_J0029"
        strTbl1 = strTbl1 & ",sum(J0031) as tb1_J0031"
        strTbl1 = strTbl1 & ",sum(J0032) as tb1_J0032"
        strTbl1 = strTbl1 & ",sum(J0035) as tb1_J0035"
        strTbl1 = strTbl1 & ",sum(J0036) as tb1_J0036"
        strTbl1 = strTbl1 & ",sum(J0037) as tb1_J0037"
        strTbl1 = strTbl1 & ",sum(J0038) as tb1_J0038"
        strTbl1 = strTbl1 & ",sum(J0039) as tb1_J0039"
        strTbl1 = strTbl1 & ",sum(J0041) as tb1_J0041"
        strTbl1 = strTbl1 & ",sum(J0042) as tb1_J0042"
        strTbl1 = strTbl1 & ",sum(J0043) as tb1_J0043"
        strTbl1 = strTbl1 & ",sum(J0045) as tb1_J0045"
        strTbl1 = strTbl1 & ",sum(J0046) as tb1_J0046"
        strTbl1 = strTbl1 & ",sum(J0047) as tb1_J0047"
        strTbl1 = strTbl1 & ",sum(J0048) as tb1_J0048"
        strTbl1 = strTbl1 & ",sum(J0049) as tb1_J0049"
        strTbl1 = strTbl1 & ",sum(J0051) as tb1_J0051"
        strTbl1 = strTbl1 & ",sum(J0052) as tb1_J0052"
        strTbl1 = strTbl1 & ",sum(J0055) as tb1_J0055"
        strTbl1 = strTbl1 & ",sum(J0056) as tb1_J0056"
        strTbl1 = strTbl1 & ",sum(J0057) as tb1_J0057"
        strTbl1 = strTbl1 & ",sum(J0058) as tb1_J0058"
        strTbl1 = strTbl1 & ",sum(J0059) as tb1_J0059"
        strTbl1 = strTbl1 & ",sum(J0071) as tb1_J0071"
        strTbl1 = strTbl1 & ",sum(J0072) as tb1_J0072"
        strTbl1 = strTbl1 & ",sum(J0075) as tb1_J0075"
        strTbl1 = strTbl1 & ",sum(J0076) as tb1_J0076"
        strTbl1 = strTbl1 & ",sum(J0078) as tb1_J0078"
        strTbl1 = strTbl1 & ",sum(J0079) as tb1_J0079"
        strTbl1 = strTbl1 & ",sum(J0081) as tb1_J0081"
        strTbl1 = strTbl1 & ",sum(J0082) as tb1_J0082"
        strTbl1 = strTbl1 & ",sum(J0083) as tb1_J0083"
        strTbl1 = strTbl1 & ",sum(J0085) as tb1_J0085"
        strTbl1 = strTbl1 & ",sum(J0086) as tb1_J0086"
        strTbl1 = strTbl1 & ",sum(J0088) as tb1_J0088"
        strTbl1 = strTbl1 & ",sum(J0089) as tb1_J0089"
        strTbl1 = strTbl1 & ",sum(J0091) as tb1_J0091"
        strTbl1 = strTbl1 & ",sum(J0092) as tb1_J0092"
        strTbl1 = strTbl1 & ",sum(J0095) as tb1_J0095"
        strTbl1 = strTbl1 & ",sum(J0096) as tb1_J0096"
        strTbl1 = strTbl1 & ",sum(J0098) as tb1_J0098"
        strTbl1 = strTbl1 & ",sum(J0099) as tb1_J0099"
        strTbl1 = strTbl1 & ",sum(J0101) as tb1_J0101"
        strTbl1 = strTbl1 & ",sum(J0102) as tb1_J0102"
        strTbl1 = strTbl1 & ",sum(J0103) as tb1_J0103"
        strTbl1 = strTbl1 & ",sum(J0105) as tb1_J0105"
        strTbl1 = strTbl1 & ",sum(J0106) as tb1_J0106"
        strTbl1 = strTbl1 & ",sum(J0108) as tb1_J0108"
        strTbl1 = strTbl1 & ",sum(J0109) as tb1_J0109"
        strTbl1 = strTbl1 & ",sum(J0111) as tb1_J0111"
        strTbl1 = strTbl1 & ",sum(J0112) as tb1_J0112"
        strTbl1 = strTbl1 & ",sum(J0115) as tb1_J0115"
        strTbl1 = strTbl1 & ",sum(J0116) as tb1_J0116"
        strTbl1 = strTbl1 & ",sum(J0118) as tb1_J0118"
        strTbl1 = strTbl1 & ",sum(J0119) as tb1_J0119"
        strTbl1 = strTbl1 & ",sum(J0131) as tb1_J0131"
        strTbl1 = strTbl1 & ",sum(J0132) as tb1_J0132"
        strTbl1 = strTbl1 & ",sum(J0135) as tb1_J0135"
        strTbl1 = strTbl1 & ",sum(J0136) as tb1_J0136"
        strTbl1 = strTbl1 & ",sum(J0137) as tb1_J0137"
        strTbl1 = strTbl1 & ",sum(J0138) as tb1_J0138"
        strTbl1 = strTbl1 & ",sum(J0139) as tb1_J0139"
        strTbl1 = strTbl1 & ",sum(J0141) as tb1_J0141"
        strTbl1 = strTbl1 & ",sum(J0142) as tb1_J0142"
        strTbl1 = strTbl1 & ",sum(J0145) as tb1_J0145"
        strTbl1 = strTbl1 & ",sum(J0146) as tb1_J0146"
        strTbl1 = strTbl1 & ",sum(J0147) as tb1_J0147"
        strTbl1 = strTbl1 & ",sum(J0148) as tb1_J0148"
        strTbl1 = strTbl1 & ",sum(J0149) as tb1_J0149"
        strTbl1 = strTbl1 & ",sum(J0161) as tb1_J0161"
        strTbl1 = strTbl1 & ",sum(J0162) as tb1_J0162"
        strTbl1 = strTbl1 & ",sum(J0165) as tb1_J0165"
        strTbl1 = strTbl1 & ",sum(J0166) as tb1_J0166"
        strTbl1 = strTbl1 & ",sum(J0167) as tb1_J0167"
        strTbl1 = strTbl1 & ",sum(J0168) as tb1_J0168"
        strTbl1 = strTbl1 & ",sum(J0169) as tb1_J0169"
        strTbl1 = strTbl1 & ",sum(J0171) as tb1_J0171"
        strTbl1 = strTbl1 & ",sum(J0172) as tb1_J0172"
        strTbl1 = strTbl1 & ",sum(J0175) as tb1_J0175"
        strTbl1 = strTbl1 & ",sum(J0176) as tb1_J0176"
        strTbl1 = strTbl1 & ",sum(J0177) as tb1_J0177"
        strTbl1 = strTbl1 & ",sum(J0178) as tb1_J0178"
        strTbl1 = strTbl1 & ",sum(J0179) as tb1_J0179"

        ' The alias tb1 lets the subquery on 報告マスタ refer to the TCD and HCD of the outer row being
        ' tested.
        strTbl1 = strTbl1 & " from JISY0824 as tb1"
        ' HCD between 001 and 299 is inclusive on both ends, and 001 is the numeric literal 1. An
        ' HCD is included only when its 報告マスタ row has J_ADD = 1. If there is no master row, the
        ' subquery yields null, the comparison is not true, and the row is left out. Because the
        ' WHERE clause fixes both NENDO and TCD, grouping by them gives at most one row. When
        ' nothing qualifies, no group exists and HasRows is False.
        strTbl1 = strTbl1 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD between 001 and 299" _
            & "  and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD" _
            & "  and  HCD = tb1.HCD)  = 1" _
            & " group by nendo, tcd" _
            & ";"

        ' Everything from the read to the final write sits in this Try, so the Finally block can
        ' dispose the reader whichever path is taken.
        Try
            ' The delete runs after the sums have been read, just before the insert, and shares no
            ' transaction with it. If no office qualifies, the old summary is still deleted and no
            ' new row is written; if reading the sums throws, it stays.
            myReader = db.ExecuteSql2(strTbl1)

            ' The grouped select returns either zero rows or one row. This test therefore picks
            ' between writing a new summary and only removing the old one.
            If myReader.HasRows Then

                ' The Boolean from Read is not checked. HasRows has just shown that a row exists,
                ' and the grouping allows no second row, so one Read positions the reader on the
                ' only result.
                myReader.Read()

                '基礎率取得
                Dim wKisoritu As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" + gﾈﾝﾄﾞ + "' And 区分コード = 09", ""), 8, 0)
                ' If a column is null in every included office, its sum comes back as DBNull.
                ' Converting that to Decimal throws, and the method ends through the catch before
                ' the delete has run.
                Dim J0011 As Decimal = myReader("tb1_J0011")
                Dim J0012 As Decimal = myReader("tb1_J0012")
                Dim J0015 As Decimal = myReader("tb1_J0015")
                Dim J0016 As Decimal = myReader("tb1_J0016")
                Dim J0017 As Decimal = myReader("tb1_J0017")
                Dim J0018 As Decimal = myReader("tb1_J0018")
                Dim J0019 As Decimal = myReader("tb1_J0019")
                Dim J0021 As Decimal = myReader("tb1_J0021")
                Dim J0022 As Decimal = myReader("tb1_J0022")
                Dim J0023 As Decimal = myReader("tb1_J0023")
                Dim J0025 As Decimal = myReader("tb1_J0025")
                Dim J0026 As Decimal = myReader("tb1_J0026")
                Dim J0027 As Decimal = myReader("tb1_J0027")
                Dim J0028 As Decimal = myReader("tb1_J0028")
                Dim J0029 As Decimal = myReader("tb1_J0029")
                Dim J0031 As Decimal = myReader("tb1_J0031")
                Dim J0032 As Decimal = myReader("tb1_J0032")
                Dim J0035 As Decimal = myReader("tb1_J0035")
                Dim J0036 As Decimal = myReader("tb1_J0036")
                Dim J0037 As Decimal = myReader("tb1_J0037")
                Dim J0038 As Decimal = myReader("tb1_J0038")
                Dim J0039 As Decimal = myReader("tb1_J0039")
                Dim J0041 As Decimal = myReader("tb1_J0041")
                Dim J0042 As Decimal = myReader("tb1_J0042")
                Dim J0043 As Decimal = myReader("tb1_J0043")
                Dim J0045 As Decimal = myReader("tb1_J0045")
                Dim J0046 As Decimal = myReader("tb1_J0046")
                Dim J0047 As Decimal = myReader("tb1_J0047")
                Dim J0048 As Decimal = myReader("tb1_J0048")
                Dim J0049 As Decimal = myReader("tb1_J0049")
                Dim J0051 As Decimal = myReader("tb1_J0051")
                Dim J0052 As Decimal = myReader("tb1_J0052")
                Dim J0055 As Decimal = myReader("tb1_J0055")
                Dim J0056 As Decimal = myReader("tb1_J0056")
                Dim J0057 As Decimal = myReader("tb1_J0057")
                Dim J0058 As Decimal = myReader("tb1_J0058")
                Dim J0059 As Decimal = myReader("tb1_J0059")
                Dim J0071 As Decimal = myReader("tb1_J0071")
                Dim J0072 As Decimal = myReader("tb1_J0072")
                Dim J0075 As Decimal = myReader("tb1_J0075")
                Dim J0076 As Decimal = myReader("tb1_J0076")
                Dim J0078 As Decimal = myReader("tb1_J0078")
                Dim J0079 As Decimal = myReader("tb1_J0079")
                Dim J0081 As Decimal = myReader("tb1_J0081")
                Dim J0082 As Decimal = myReader("tb1_J0082")
                Dim J0083 As Decimal = myReader("tb1_J0083")
                Dim J0085 As Decimal = myReader("tb1_J0085")
                Dim J0086 As Decimal = myReader("tb1_J0086")
                Dim J0088 As Decimal = myReader("tb1_J0088")
                Dim J0089 As Decimal = myReader("tb1_J0089")
                Dim J0091 As Decimal = myReader("tb1_J0091")
                Dim J0092 As Decimal = myReader("tb1_J0092")
                Dim J0095 As Decimal = myReader("tb1_J0095")
                Dim J0096 As Decimal = myReader("tb1_J0096")
                Dim J0098 As Decimal = myReader("tb1_J0098")
                Dim J0099 As Decimal = myReader("tb1_J0099")
                Dim J0101 As Decimal = myReader("tb1_J0101")
                Dim J0102 As Decimal = myReader("tb1_J0102")
                Dim J0103 As Decimal = myReader("tb1_J0103")
                Dim J0105 As Decimal = myReader("tb1_J0105")
                Dim J0106 As Decimal = myReader("tb1_J0106")
                Dim J0108 As Decimal = myReader("tb1_J0108")
                Dim J0109 As Decimal = myReader("tb1_J0109")
                Dim J0111 As Decimal = myReader("tb1_J0111")
                Dim J0112 As Decimal = myReader("tb1_J0112")
                Dim J0115 As Decimal = myReader("tb1_J0115")
                Dim J0116 As Decimal = myReader("tb1_J0116")
                Dim J0118 As Decimal = myReader("tb1_J0118")
                Dim J0119 As Decimal = myReader("tb1_J0119")
                Dim J0131 As Decimal = myReader("tb1_J0131")
                Dim J0132 As Decimal = myReader("tb1_J0132")
                Dim J0135 As Decimal = myReader("tb1_J0135")
                Dim J0136 As Decimal = myReader("tb1_J0136")
                Dim J0137 As Decimal = myReader("tb1_J0137")
                Dim J0138 As Decimal = myReader("tb1_J0138")
                Dim J0139 As Decimal = myReader("tb1_J0139")
                Dim J0141 As Decimal = myReader("tb1_J0141")
                Dim J0142 As Decimal = myReader("tb1_J0142")
                Dim J0145 As Decimal = myReader("tb1_J0145")
                Dim J0146 As Decimal = myReader("tb1_J0146")
                Dim J0147 As Decimal = myReader("tb1_J0147")
                Dim J0148 As Decimal = myReader("tb1_J0148")
                Dim J0149 As Decimal = myReader("tb1_J0149")
                Dim J0161 As Decimal = myReader("tb1_J0161")
                Dim J0162 As Decimal = myReader("tb1_J0162")
                Dim J0165 As Decimal = myReader("tb1_J0165")
                Dim J0166 As Decimal = myReader("tb1_J0166")
                Dim J0167 As Decimal = myReader("tb1_J0167")
                Dim J0168 As Decimal = myReader("tb1_J0168")
                Dim J0169 As Decimal = myReader("tb1_J0169")
                Dim J0171 As Decimal = myReader("tb1_J0171")
                Dim J0172 As Decimal = myReader("tb1_J0172")
                Dim J0175 As Decimal = myReader("tb1_J0175")
                Dim J0176 As Decimal = myReader("tb1_J0176")
                Dim J0177 As Decimal = myReader("tb1_J0177")
                Dim J0178 As Decimal = myReader("tb1_J0178")
                Dim J0179 As Decimal = myReader("tb1_J0179")
                ' Declared without a value and assigned only once all eight block subtotals have
                ' been formed. J0192 follows the same pattern.
                Dim J0191 As Decimal          '率の分母
                ' The subtotals below pair up column by column: wJ0061, wJ0121, wJ0151 and wJ0181
                ' add the x8 columns of their blocks, and the matching even-numbered ones add the
                ' x9 columns. J0191 then adds the four x8 subtotals and J0192 the four x9
                ' subtotals.
                Dim J0192 As Decimal          '率の分子

                'J0061 (J0018+J0028+J0038+J0048+J0058)
                Dim wJ0061 As Decimal = J0018 + J0028 + J0038 + J0048 + J0058

                'J0062 (J0019+J0029+J0039+J0049+J0059)
                Dim wJ0062 As Decimal = J0019 + J0029 + J0039 + J0049 + J0059

                'J0121 (J0078+J0088+J0098+J0108+J0118)
                Dim wJ0121 As Decimal = J0078 + J0088 + J0098 + J0108 + J0118

                'J0122 (J0079+J0089+J0099+J0109+J0119)
                Dim wJ0122 As Decimal = J0079 + J0089 + J0099 + J0109 + J0119

                'J0151 (J0138+J0148)
                Dim wJ0151 As Decimal = J0138 + J0148

                'J0152 (J0139+J0149)
                Dim wJ0152 As Decimal = J0139 + J0149

                'J0181 (J0168+J0178)
                Dim wJ0181 As Decimal = J0168 + J0178

                'J0182 (J0169+J0179)
                Dim wJ0182 As Decimal = J0169 + J0179

                'J0191 (J0061+J0121+J0151+J0181)
                J0191 = wJ0061 + wJ0121 + wJ0151 + wJ0181

                'J0192 (J0062+J0122+J0152+J0182)
                J0192 = wJ0062 + wJ0122 + wJ0152 + wJ0182

                ' The column list and the values list are positional: each name here pairs with
                ' the value appended at the same position in the values part. A column added or
                ' removed on one side must be changed at the same place on the other side, or
                ' values shift into the wrong columns.
                strIns1 = "insert into JISY0824公("
                strIns1 = strIns1 & "  NENDO"
                strIns1 = strIns1 & " ,TUKI"
                strIns1 = strIns1 & " ,TCD"
                strIns1 = strIns1 & " ,HCD"
                strIns1 = strIns1 & " ,DIV"
                strIns1 = strIns1 & " ,CHKKEY"
                ' J0001 gets wKisoritu. Its Refer2 filter uses only the year and 区分コード 09, not TCD
                ' or gdiv, so every summary for the same year receives the same value.
                strIns1 = strIns1 & " ,J0001"   '基礎率
                strIns1 = strIns1 & " ,J0011"
                strIns1 = strIns1 & " ,J0012"
                ' J0013 is not among the selected sums. Its value is derived in the values list
                ' from J0011, J0012, J0015 and J0016.
                strIns1 = strIns1 & " ,J0013"
                strIns1 = strIns1 & " ,J0015"
                strIns1 = strIns1 & " ,J0016"
                strIns1 = strIns1 & " ,J0017"
                strIns1 = strIns1 & " ,J0018"
                strIns1 = strIns1 & " ,J0019"
                strIns1 = strIns1 & " ,J0021"
                strIns1 = strIns1 & " ,J0022"
                strIns1 = strIns1 & " ,J0023"
                strIns1 = strIns1 & " ,J0025"
                strIns1 = strIns1 & " ,J0026"
                strIns1 = strIns1 & " ,J0027"
                strIns1 = strIns1 & " ,J0028"
                strIns1 = strIns1 & " ,J0029"
                strIns1 = strIns1 & " ,J0031"
                strIns1 = strIns1 & " ,J0032"
                strIns1 = strIns1 & " ,J0033"
                strIns1 = strIns1 & " ,J0035"
                strIns1 = strIns1 & " ,J0036"
                strIns1 = strIns1 & " ,J0037"
                strIns1 = strIns1 & " ,J0038"
                strIns1 = strIns1 & " ,J0039"
                strIns1 = strIns1 & " ,J0041"
                strIns1 = strIns1 & " ,J0042"
                strIns1 = strIns1 & " ,J0043"
                strIns1 = strIns1 & " ,J0045"
                strIns1 = strIns1 & " ,J0046"
                strIns1 = strIns1 & " ,J0047"
                strIns1 = strIns1 & " ,J0048"
                strIns1 = strIns1 & " ,J0049"
                strIns1 = strIns1 & " ,J0051"
                strIns1 = strIns1 & " ,J0052"
                strIns1 = strIns1 & " ,J0053"
                strIns1 = strIns1 & " ,J0055"
                strIns1 = strIns1 & " ,J0056"
                strIns1 = strIns1 & " ,J0057"
                strIns1 = strIns1 & " ,J0058"
                strIns1 = strIns1 & " ,J0059"
                strIns1 = strIns1 & " ,J0061"
                strIns1 = strIns1 & " ,J0062"
                strIns1 = strIns1 & " ,J0071"
                strIns1 = strIns1 & " ,J0072"
                strIns1 = strIns1 & " ,J0073"
                strIns1 = strIns1 & " ,J0075"
                strIns1 = strIns1 & " ,J0076"
                strIns1 = strIns1 & " ,J0078"
                strIns1 = strIns1 & " ,J0079"
                strIns1 = strIns1 & " ,J0081"
                strIns1 = strIns1 & " ,J0082"
                strIns1 = strIns1 & " ,J0083"
                strIns1 = strIns1 & " ,J0085"
                strIns1 = strIns1 & " ,J0086"
                strIns1 = strIns1 & " ,J0088"
                strIns1 = strIns1 & " ,J0089"
                strIns1 = strIns1 & " ,J0091"
                strIns1 = strIns1 & " ,J0092"
                strIns1 = strIns1 & " ,J0093"
                strIns1 = strIns1 & " ,J0095"
                strIns1 = strIns1 & " ,J0096"
                strIns1 = strIns1 & " ,J0098"
                strIns1 = strIns1 & " ,J0099"
                strIns1 = strIns1 & " ,J0101"
                strIns1 = strIns1 & " ,J0102"
                strIns1 = strIns1 & " ,J0103"
                strIns1 = strIns1 & " ,J0105"
                strIns1 = strIns1 & " ,J0106"
                strIns1 = strIns1 & " ,J0108"
                strIns1 = strIns1 & " ,J0109"
                strIns1 = strIns1 & " ,J0111"
                strIns1 = strIns1 & " ,J0112"
                strIns1 = strIns1 & " ,J0113"
                strIns1 = strIns1 & " ,J0115"
                strIns1 = strIns1 & " ,J0116"
                strIns1 = strIns1 & " ,J0118"
                strIns1 = strIns1 & " ,J0119"
                strIns1 = strIns1 & " ,J0121"
                strIns1 = strIns1 & " ,J0122"
                strIns1 = strIns1 & " ,J0131"
                strIns1 = strIns1 & " ,J0132"
                strIns1 = strIns1 & " ,J0133"
                strIns1 = strIns1 & " ,J0135"
                strIns1 = strIns1 & " ,J0136"
                strIns1 = strIns1 & " ,J0137"
                strIns1 = strIns1 & " ,J0138"
                strIns1 = strIns1 & " ,J0139"
                strIns1 = strIns1 & " ,J0141"
                strIns1 = strIns1 & " ,J0142"
                strIns1 = strIns1 & " ,J0143"
                strIns1 = strIns1 & " ,J0145"
                strIns1 = strIns1 & " ,J0146"
                strIns1 = strIns1 & " ,J0147"
                strIns1 = strIns1 & " ,J0148"
                strIns1 = strIns1 & " ,J0149"
                strIns1 = strIns1 & " ,J0151"
                strIns1 = strIns1 & " ,J0152"
                strIns1 = strIns1 & " ,J0161"
                strIns1 = strIns1 & " ,J0162"
                strIns1 = strIns1 & " ,J0163"
                strIns1 = strIns1 & " ,J0165"
                strIns1 = strIns1 & " ,J0166"
                strIns1 = strIns1 & " ,J0167"
                strIns1 = strIns1 & " ,J0168"
                strIns1 = strIns1 & " ,J0169"
                strIns1 = strIns1 & " ,J0171"
                strIns1 = strIns1 & " ,J0172"
                strIns1 = strIns1 & " ,J0173"
                strIns1 = strIns1 & " ,J0175"
                strIns1 = strIns1 & " ,J0176"
                strIns1 = strIns1 & " ,J0177"
                strIns1 = strIns1 & " ,J0178"
                strIns1 = strIns1 & " ,J0179"
                strIns1 = strIns1 & " ,J0181"
                strIns1 = strIns1 & " ,J0182"
                strIns1 = strIns1 & " ,J0191"
                strIns1 = strIns1 & " ,J0192"
                ' J0193 is the ratio of J0192 to J0191, guarded against a zero J0191 in the values
                ' list.
                strIns1 = strIns1 & " ,J0193"   '国産比
                ' SEL is always written as 0 for the summary row.
                strIns1 = strIns1 & " ,SEL"
                ' CDATE records the moment the insert text was built, taken from Now.
                strIns1 = strIns1 & " ,CDATE"
                strIns1 = strIns1 & ")"
                ' From here on, each appended value must stay in step with the column list above.
                strIns1 = strIns1 & " values("
                ' NENDO and TCD are copied from the result row rather than from the shared fields.
                ' Because the select filtered on gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, they carry the same
                ' year and code.
                strIns1 += " '" & myReader("tb1_NENDO") & "'"   'NENDO
                ' TUKI is written as SQL null because one row covers the whole group, not a single
                ' TUKI value.
                strIns1 += ",null"                              'TUKI
                strIns1 += "," & myReader("tb1_TCD")            'TCD
                ' The HCD of 999 must match the hcd = 999 in lskey. Otherwise a rerun would add a
                ' second summary row instead of replacing this one.
                strIns1 += "," & 999                            'HCD
                ' The same gdiv is used in lskey's div filter, so only a later run with this gdiv
                ' replaces this row; runs with other gdiv values keep their own rows.
                strIns1 += "," & gdiv                           'DIV
                ' gchkkey is set at the start of the method: the year formatted as yyyy, then
                ' 000000, TCD as two digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as three digits and gdiv as two digits.
                ' For example, TCD 5, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 12 and gdiv 3 give the year followed by
                ' 0000000501203.
                strIns1 += ",'" & gchkkey & "'"                 'CHKKEY
                ' wKisoritu is the Refer2 result passed through cm.Round with 8 and 0.
                strIns1 += "," & wKisoritu                      'J0001
                strIns1 += "," & J0011                          'J0011
                strIns1 += "," & J0012                          'J0012
                ' The remainder is the first column minus the second, fifth and sixth columns of
                ' its block. For example, J0011 = 100, J0012 = 20, J0015 = 30 and J0016 = 10 give
                ' J0013 = 40. The result can go negative if the parts exceed the first column, and
                ' no check prevents that.
                strIns1 += "," & (J0011 - J0012 - J0015 - J0016)    'J0013
                strIns1 += "," & J0015                          'J0015
                strIns1 += "," & J0016                          'J0016
                strIns1 += "," & J0017                          'J0017
                strIns1 += "," & J0018                          'J0018
                strIns1 += "," & J0019                          'J0019
                strIns1 += "," & J0021                          'J0021
                strIns1 += "," & J0022                          'J0022
                ' J0023 is inserted as summed. Unlike J0013 and J0033 it is not rederived; the
                ' same holds for J0043, J0083 and J0103.
                strIns1 += "," & J0023                          'J0023
                strIns1 += "," & J0025                          'J0025
                strIns1 += "," & J0026                          'J0026
                strIns1 += "," & J0027                          'J0027
                strIns1 += "," & J0028                          'J0028
                strIns1 += "," & J0029                          'J0029
                strIns1 += "," & J0031                          'J0031
                strIns1 += "," & J0032                          'J0032
                ' J0033 follows the same pattern as J0013, using J0031, J0032, J0035 and J0036.
                strIns1 += "," & (J0031 - J0032 - J0035 - J0036)    'J0033
                strIns1 += "," & J0035                          'J0035
                strIns1 += "," & J0036                          'J0036
                strIns1 += "," & J0037                          'J0037
                strIns1 += "," & J0038                          'J0038
                strIns1 += "," & J0039                          'J0039
                strIns1 += "," & J0041                          'J0041
                strIns1 += "," & J0042                          'J0042
                strIns1 += "," & J0043                          'J0043
                strIns1 += "," & J0045                          'J0045
                strIns1 += "," & J0046                          'J0046
                strIns1 += "," & J0047                          'J0047
                strIns1 += "," & J0048                          'J0048
                strIns1 += "," & J0049                          'J0049
                strIns1 += "," & J0051                          'J0051
                strIns1 += "," & J0052                          'J0052
                strIns1 += "," & (J0051 - J0052 - J0055 - J0056)    'J0053
                strIns1 += "," & J0055                          'J0055
                strIns1 += "," & J0056                          'J0056
                strIns1 += "," & J0057                          'J0057
                strIns1 += "," & J0058                          'J0058
                strIns1 += "," & J0059                          'J0059
                ' wJ0061 adds the x8 columns of the five blocks J0018, J0028, J0038, J0048 and
                ' J0058. For example, 10, 20, 30, 40 and 50 give 150. wJ0062 does the same with
                ' the x9 columns.
                strIns1 += "," & wJ0061                         'J0061
                strIns1 += "," & wJ0062                         'J0062
                strIns1 += "," & J0071                          'J0071
                strIns1 += "," & J0072                          'J0072
                strIns1 += "," & (J0071 - J0072 - J0075 - J0076)    'J0073
                strIns1 += "," & J0075                          'J0075
                strIns1 += "," & J0076                          'J0076
                strIns1 += "," & J0078                          'J0078
                strIns1 += "," & J0079                          'J0079
                strIns1 += "," & J0081                          'J0081
                strIns1 += "," & J0082                          'J0082
                strIns1 += "," & J0083                          'J0083
                strIns1 += "," & J0085                          'J0085
                strIns1 += "," & J0086                          'J0086
                strIns1 += "," & J0088                          'J0088
                strIns1 += "," & J0089                          'J0089
                strIns1 += "," & J0091                          'J0091
                strIns1 += "," & J0092                          'J0092
                strIns1 += "," & (J0091 - J0092 - J0095 - J0096)    'J0093
                strIns1 += "," & J0095                          'J0095
                strIns1 += "," & J0096                          'J0096
                strIns1 += "," & J0098                          'J0098
                strIns1 += "," & J0099                          'J0099
                strIns1 += "," & J0101                          'J0101
                strIns1 += "," & J0102                          'J0102
                strIns1 += "," & J0103                          'J0103
                strIns1 += "," & J0105                          'J0105
                strIns1 += "," & J0106                          'J0106
                strIns1 += "," & J0108                          'J0108
                strIns1 += "," & J0109                          'J0109
                strIns1 += "," & J0111                          'J0111
                strIns1 += "," & J0112                          'J0112
                strIns1 += "," & (J0111 - J0112 - J0115 - J0116)    'J0113
                strIns1 += "," & J0115                          'J0115
                strIns1 += "," & J0116                          'J0116
                strIns1 += "," & J0118                          'J0118
                strIns1 += "," & J0119                          'J0119
                ' wJ0121 and wJ0122 add the x8 and x9 columns of the five blocks J0078 to J0118,
                ' in the same way as wJ0061 and wJ0062.
                strIns1 += "," & wJ0121                         'J0121
                strIns1 += "," & wJ0122                         'J0122
                strIns1 += "," & J0131                          'J0131
                strIns1 += "," & J0132                          'J0132
                strIns1 += "," & (J0131 - J0132 - J0135 - J0136)    'J0133
                strIns1 += "," & J0135                          'J0135
                strIns1 += "," & J0136                          'J0136
                strIns1 += "," & J0137                          'J0137
                strIns1 += "," & J0138                          'J0138
                strIns1 += "," & J0139                          'J0139
                strIns1 += "," & J0141                          'J0141
                strIns1 += "," & J0142                          'J0142
                strIns1 += "," & (J0141 - J0142 - J0145 - J0146)    'J0143
                strIns1 += "," & J0145                          'J0145
                strIns1 += "," & J0146                          'J0146
                strIns1 += "," & J0147                          'J0147
                strIns1 += "," & J0148                          'J0148
                strIns1 += "," & J0149                          'J0149
                ' wJ0151 and wJ0152 cover only the two blocks J0138/J0148 and J0139/J0149.
                strIns1 += "," & wJ0151                         'J0151
                strIns1 += "," & wJ0152                         'J0152
                strIns1 += "," & J0161                          'J0161
                strIns1 += "," & J0162                          'J0162
                strIns1 += "," & (J0161 - J0162 - J0165 - J0166)    'J0163
                strIns1 += "," & J0165                          'J0165
                strIns1 += "," & J0166                          'J0166
                strIns1 += "," & J0167                          'J0167
                strIns1 += "," & J0168                          'J0168
                strIns1 += "," & J0169                          'J0169
                strIns1 += "," & J0171                          'J0171
                strIns1 += "," & J0172                          'J0172
                strIns1 += "," & (J0171 - J0172 - J0175 - J0176)    'J0173
                strIns1 += "," & J0175                          'J0175
                strIns1 += "," & J0176                          'J0176
                strIns1 += "," & J0177                          'J0177
                strIns1 += "," & J0178                          'J0178
                strIns1 += "," & J0179                          'J0179
                ' wJ0181 and wJ0182 cover the two blocks J0168/J0178 and J0169/J0179.
                strIns1 += "," & wJ0181                         'J0181
                strIns1 += "," & wJ0182                         'J0182
                ' J0191 adds the four x8 subtotals. For example, wJ0061 = 150, wJ0121 = 60, wJ0151
                ' = 20 and wJ0181 = 10 give 240.
                strIns1 += "," & J0191                          'J0191
                strIns1 += "," & J0192                          'J0192
                ' If only evaluates the branch it selects, so the Decimal division runs only when
                ' J0191 is not zero; dividing a Decimal by zero would throw. When J0191 is zero,
                ' the value written is 0. For example, J0192 = 60 and J0191 = 240 pass 0.25 to
                ' cm.Round with 8 and 0.
                strIns1 += "," & If(J0191 = 0, 0D, cm.Round(J0192 / J0191, 8, 0))   'J0193
                strIns1 += "," & 0                              'SEL
                ' Now is put into the text in its default string form and quoted, so the column
                ' receives whatever text the current culture produces for date and time.
                strIns1 += ",'" & Now & "'"                     'CDATE
                strIns1 += ");"

                ' lskey is passed before strIns1 so that the old row for this year, TCD, HCD 999
                ' and gdiv is gone before the new one is added. Reversing the two calls would
                ' delete the new row straight after inserting it.
                db.ExecuteSql(lskey)
                ' The insert is a separate call, not part of one transaction with the delete. If
                ' this call throws, the Catch runs after the old row has already been removed.
                db.ExecuteSql(strIns1)

            Else
                ' With no qualifying rows, only the old summary is removed, so a year and TCD with
                ' nothing to add up ends up with no summary row at all.
                db.ExecuteSql(lskey)
            End If
            ' Reached only after the branch's db.ExecuteSql calls have returned without throwing.
            rtn = True
            ' Exit Try leaves the Try block and skips the Catch. The Finally block still runs
            ' before the return.
            Exit Try

        Catch ex As Exception
            ' The method name is added as a prefix to the message, and the original exception is
            ' kept as the inner exception. That way the caller sees which summary failed without
            ' losing the original stack trace.
            Throw New Exception("J07045公集1 " & ex.Message, ex)
        Finally
            ' The Nothing test covers the case where db.ExecuteSql2 threw before myReader was
            ' assigned. In every other case the reader is disposed, including after a successful
            ' insert.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' The only way to reach this line is through a completed Try block, so rtn is True here.
        Return rtn

    End Function

End Class
