' Exports per-insurer statistics for one year to a CSV file written in code page 932. HB02023CV
' builds one SELECT that inner-joins HENKT22 with HENKT222 through HENKT225 on year, prefecture
' and insurer number. It writes a quoted header line and then one line per result row: the year
' formatted by GetWareki2, the insurer number padded to three digits, the insurer name looked up
' through Refer, then 120 values. The Finally block closes the writer and deletes the file when no
' data row was written or the run failed; otherwise it adds the row count to BETCNT.
Imports NORRABEX.CmDb
Imports NORRABEX.CmDefinit


Partial Public Class ClsCsvB2

    ''' <summary>
    '''   執行支援情報ファイル書込【HB02023】
    ''' </summary>
    ''' <param name="pPATH">出力先パス＋ファイル名</param>
    ''' <returns>Boolean</returns>
    Public Function HB02023CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever produced a reader
        ' before disposing it.
        Dim dbReader1 As Odbc.OdbcDataReader = Nothing
        Dim strSQL, strFor As String
        strSQL = ""
        strFor = ""
        ' True only while the writer is open and the export has not finished. Finally reads it
        ' both to decide whether the writer still needs closing and to tell a failed run from a
        ' completed one.
        Dim blnOut As Boolean = False
        ' Counts data rows written, not the header. Zero makes Finally delete the file; any other
        ' count on a completed run is added to BETCNT.
        Dim i_cnt As Integer = 0

        ' Every column is aliased with its table prefix, such as tb1_H0181 or tb5_H1181, and the
        ' loop reads values back by these aliases. The order of columns in this SELECT therefore
        ' does not set the CSV order; the header names and the Item reads do, and those two must
        ' stay in step.
        strSQL = "SELECT "
        ' The key columns are read back: NENDO feeds the year column, and TCD and HCD feed the
        ' insurer-name lookup and the padded insurer number.
        strSQL &= " tb1.TCD As tb1_TCD"      '都道府県番号
        strSQL &= ",tb1.NENDO As tb1_NENDO"  '年度
        strSQL &= ",tb1.HCD As tb1_HCD"      '保険者番号
        strSQL &= ",tb1.H0181 As tb1_H0181"      '保険証紛失
        strSQL &= ",tb1.H0182 As tb1_H0182"      '保険証紛失
        strSQL &= ",tb1.H0183 As tb1_H0183"      '保険証紛失
        strSQL &= ",tb1.H0191 As tb1_H0191"      '加入取消
        strSQL &= ",tb1.H0192 As tb1_H0192"      '加入取消
        strSQL &= ",tb1.H0193 As tb1_H0193"      '加入取消
        strSQL &= ",tb1.H0201 As tb1_H0201"      '未加入者
        strSQL &= ",tb1.H0202 As tb1_H0202"      '未加入者
        strSQL &= ",tb1.H0203 As tb1_H0203"      '未加入者
        strSQL &= ",tb1.H0211 As tb1_H0211"      '資格喪失
        strSQL &= ",tb1.H0212 As tb1_H0212"      '資格喪失
        strSQL &= ",tb1.H0213 As tb1_H0213"      '資格喪失
        strSQL &= ",tb1.H0221 As tb1_H0221"      '滞納（2:長期）
        strSQL &= ",tb1.H0222 As tb1_H0222"      '滞納（2:長期）
        strSQL &= ",tb1.H0223 As tb1_H0223"      '滞納（2:長期）
        strSQL &= ",tb1.H0231 As tb1_H0231"      '（再掲）長期２のうち被災者
        strSQL &= ",tb1.H0232 As tb1_H0232"      '（再掲）長期２のうち被災者
        strSQL &= ",tb1.H0233 As tb1_H0233"      '（再掲）長期２のうち被災者
        strSQL &= ",tb1.H0241 As tb1_H0241"      '短期証交付
        strSQL &= ",tb1.H0242 As tb1_H0242"      '短期証交付
        strSQL &= ",tb1.H0243 As tb1_H0243"      '短期証交付
        strSQL &= ",tb1.H0251 As tb1_H0251"      '交付義務なし
        strSQL &= ",tb1.H0252 As tb1_H0252"      '交付義務なし
        strSQL &= ",tb1.H0253 As tb1_H0253"      '交付義務なし
        ' The tb5 columns come second in the header and the output, right after tb1 and ahead of
        ' tb2, even though tb5 is joined last.
        strSQL &= ",tb5.H1181 As tb5_H1181"      '滞納処分件数
        strSQL &= ",tb5.H1182 As tb5_H1182"      '滞納処分件数
        strSQL &= ",tb5.H1183 As tb5_H1183"      '滞納処分件数
        strSQL &= ",tb5.H1191 As tb5_H1191"      '差押件数
        strSQL &= ",tb5.H1192 As tb5_H1192"      '差押件数
        strSQL &= ",tb5.H1193 As tb5_H1193"      '差押件数
        strSQL &= ",tb5.H1201 As tb5_H1201"      '差押金額
        strSQL &= ",tb5.H1202 As tb5_H1202"      '差押金額
        strSQL &= ",tb5.H1203 As tb5_H1203"      '差押金額
        strSQL &= ",tb5.H1211 As tb5_H1211"      '預金
        strSQL &= ",tb5.H1212 As tb5_H1212"      '預金
        strSQL &= ",tb5.H1213 As tb5_H1213"      '預金
        strSQL &= ",tb5.H1221 As tb5_H1221"      '給与
        strSQL &= ",tb5.H1222 As tb5_H1222"      '給与
        strSQL &= ",tb5.H1223 As tb5_H1223"      '給与
        strSQL &= ",tb5.H1231 As tb5_H1231"      'その他債権（給与以外）
        strSQL &= ",tb5.H1232 As tb5_H1232"      'その他債権（給与以外）
        strSQL &= ",tb5.H1233 As tb5_H1233"      'その他債権（給与以外）
        strSQL &= ",tb5.H1241 As tb5_H1241"      '動産
        strSQL &= ",tb5.H1242 As tb5_H1242"      '動産
        strSQL &= ",tb5.H1243 As tb5_H1243"      '動産
        strSQL &= ",tb5.H1251 As tb5_H1251"      '不動産
        strSQL &= ",tb5.H1252 As tb5_H1252"      '不動産
        strSQL &= ",tb5.H1253 As tb5_H1253"      '不動産
        strSQL &= ",tb2.H0761 As tb2_H0761"      '告発件数【総数】
        strSQL &= ",tb2.H0762 As tb2_H0762"      '告発件数【総数】
        strSQL &= ",tb2.H0763 As tb2_H0763"      '告発件数【総数】
        strSQL &= ",tb2.H0771 As tb2_H0771"      '私文書偽造
        strSQL &= ",tb2.H0772 As tb2_H0772"      '私文書偽造
        strSQL &= ",tb2.H0773 As tb2_H0773"      '私文書偽造
        strSQL &= ",tb2.H0781 As tb2_H0781"      '自動車運転過失致死傷等処罰法
        strSQL &= ",tb2.H0782 As tb2_H0782"      '自動車運転過失致死傷等処罰法
        strSQL &= ",tb2.H0783 As tb2_H0783"      '自動車運転過失致死傷等処罰法
        strSQL &= ",tb2.H0791 As tb2_H0791"      '道路交通法
        strSQL &= ",tb2.H0792 As tb2_H0792"      '道路交通法
        strSQL &= ",tb2.H0793 As tb2_H0793"      '道路交通法
        strSQL &= ",tb2.H0801 As tb2_H0801"      'その他の犯罪
        strSQL &= ",tb2.H0802 As tb2_H0802"      'その他の犯罪
        strSQL &= ",tb2.H0803 As tb2_H0803"      'その他の犯罪
        strSQL &= ",tb2.H0811 As tb2_H0811"      '実刑
        strSQL &= ",tb2.H0812 As tb2_H0812"      '実刑
        strSQL &= ",tb2.H0813 As tb2_H0813"      '実刑
        strSQL &= ",tb2.H0821 As tb2_H0821"      'うち保険料に関する犯罪
        strSQL &= ",tb2.H0822 As tb2_H0822"      'うち保険料に関する犯罪
        strSQL &= ",tb2.H0823 As tb2_H0823"      'うち保険料に関する犯罪
        strSQL &= ",tb2.H0831 As tb2_H0831"      '資格証明書交付世帯（４の再掲）
        strSQL &= ",tb2.H0832 As tb2_H0832"      '資格証明書交付世帯（４の再掲）
        strSQL &= ",tb2.H0833 As tb2_H0833"      '資格証明書交付世帯（４の再掲）
        strSQL &= ",tb3.H0841 As tb3_H0841"      '新規受診者のいる世帯数
        strSQL &= ",tb3.H0842 As tb3_H0842"      '新規受診者のいる世帯数
        strSQL &= ",tb3.H0843 As tb3_H0843"      '新規受診者のいる世帯数
        strSQL &= ",tb3.H0851 As tb3_H0851"      'うち国保加入世帯数
        strSQL &= ",tb3.H0852 As tb3_H0852"      'うち国保加入世帯数
        strSQL &= ",tb3.H0853 As tb3_H0853"      'うち国保加入世帯数
        strSQL &= ",tb3.H0861 As tb3_H0861"      '療養給付費支払額
        strSQL &= ",tb3.H0862 As tb3_H0862"      '療養給付費支払額
        strSQL &= ",tb3.H0863 As tb3_H0863"      '療養給付費支払額
        strSQL &= ",tb3.H0871 As tb3_H0871"      '療養費支払額
        strSQL &= ",tb3.H0872 As tb3_H0872"      '療養費支払額
        strSQL &= ",tb3.H0873 As tb3_H0873"      '療養費支払額
        strSQL &= ",tb3.H0881 As tb3_H0881"      '柔整療養費支払額
        strSQL &= ",tb3.H0882 As tb3_H0882"      '柔整療養費支払額
        strSQL &= ",tb3.H0883 As tb3_H0883"      '柔整療養費支払額
        strSQL &= ",tb3.H0891 As tb3_H0891"      'はり・きゅう療養費支払額
        strSQL &= ",tb3.H0892 As tb3_H0892"      'はり・きゅう療養費支払額
        strSQL &= ",tb3.H0893 As tb3_H0893"      'はり・きゅう療養費支払額
        strSQL &= ",tb3.H0901 As tb3_H0901"      '移送費支払額
        strSQL &= ",tb3.H0902 As tb3_H0902"      '移送費支払額
        strSQL &= ",tb3.H0903 As tb3_H0903"      '移送費支払額
        strSQL &= ",tb3.H0911 As tb3_H0911"      'その他の保険給付費支払額
        strSQL &= ",tb3.H0912 As tb3_H0912"      'その他の保険給付費支払額
        strSQL &= ",tb3.H0913 As tb3_H0913"      'その他の保険給付費支払額
        strSQL &= ",tb4.H0921 As tb4_H0921"      '外来(再掲) 受診件数
        strSQL &= ",tb4.H0922 As tb4_H0922"      '外来(再掲) 受診件数
        strSQL &= ",tb4.H0923 As tb4_H0923"      '外来(再掲) 受診件数
        strSQL &= ",tb4.H0931 As tb4_H0931"      '     　   日数
        strSQL &= ",tb4.H0932 As tb4_H0932"      '     　   日数
        strSQL &= ",tb4.H0933 As tb4_H0933"      '     　   日数
        strSQL &= ",tb4.H0941 As tb4_H0941"      '     　   点数
        strSQL &= ",tb4.H0942 As tb4_H0942"      '     　   点数
        strSQL &= ",tb4.H0943 As tb4_H0943"      '     　   点数
        strSQL &= ",tb4.H0951 As tb4_H0951"      '入院(再掲) 受診件数
        strSQL &= ",tb4.H0952 As tb4_H0952"      '入院(再掲) 受診件数
        strSQL &= ",tb4.H0953 As tb4_H0953"      '入院(再掲) 受診件数
        strSQL &= ",tb4.H0961 As tb4_H0961"      '     　   日数
        strSQL &= ",tb4.H0962 As tb4_H0962"      '     　   日数
        strSQL &= ",tb4.H0963 As tb4_H0963"      '     　   日数
        strSQL &= ",tb4.H0971 As tb4_H0971"      '     　   点数
        strSQL &= ",tb4.H0972 As tb4_H0972"      '     　   点数
        strSQL &= ",tb4.H0973 As tb4_H0973"      '     　   点数
        strSQL &= ",tb4.H0981 As tb4_H0981"      '入院外　  受診件数
        strSQL &= ",tb4.H0982 As tb4_H0982"      '入院外　  受診件数
        strSQL &= ",tb4.H0983 As tb4_H0983"      '入院外　  受診件数
        strSQL &= ",tb4.H0991 As tb4_H0991"      '     　   日数
        strSQL &= ",tb4.H0992 As tb4_H0992"      '     　   日数
        strSQL &= ",tb4.H0993 As tb4_H0993"      '     　   点数
        ' Every join is an inner join, so an insurer appears only when all five tables hold a row
        ' with the same NENDO, TCD and HCD. A row missing from any one table drops that insurer
        ' from the file.
        strSQL &= " from HENKT22 As tb1 "
        strSQL &= " inner join HENKT222 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        strSQL &= " inner join HENKT223 As tb3 On tb1.NENDO =  tb3.NENDO And tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD"
        strSQL &= " inner join HENKT224 As tb4 On tb1.NENDO =  tb4.NENDO And tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD"
        strSQL &= " inner join HENKT225 As tb5 On tb1.NENDO =  tb5.NENDO And tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD"

        ' The year is placed inside a quoted literal with each single quote doubled, so a quote in
        ' pﾈﾝﾄﾞ cannot end the literal. The prefecture and insurer numbers pass through Val, which
        ' returns a number: Val("13") gives 13 and Val("abc") gives 0. So only numeric text
        ' reaches the SQL from those two parameters.
        strSQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' g選択 is written into the SQL as a literal, giving tests such as "0=0" or "1=0". With 0,
        ' only the insurer pﾎｹﾝｼｬﾊﾞﾝｼﾞｳ matches. With 1, that parameter is ignored and every
        ' insurer of the prefecture whose 保険者マスタ row has SEL=1 matches. With any other value,
        ' neither branch holds, no rows come back and the file is deleted.
        strSQL &= "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and " & g選択 & "=0)"
        strSQL &= " or  ((select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and " & g選択 & "=1))"

        ' The range is inclusive and applies in both selection modes. For example, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' "120" with g選択 0 returns no rows.
        strSQL &= " and tb1.HCD between 300 and 887"

        ' These three conditions repeat the tb5 join condition from the ON clause, so they do not
        ' change which rows are returned.
        strSQL &= "  and  tb1.NENDO=tb5.NENDO"
        strSQL &= "  and  tb1.TCD=tb5.TCD"
        strSQL &= "  and  tb1.HCD=tb5.HCD"
        strSQL &= " " '↙健保組合（機関コード 300から下3桁の 181までは都道府県内のみ市町村なし、182から887までは700を市町村）
        ' NENDO is fixed by the WHERE clause, so within one call the rows come out in ascending
        ' insurer number.
        strSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' This False never reaches a caller. The Catch block rethrows, so the function either
        ' returns True at its end or ends with an exception.
        HB02023CV = False
        ' The writer overwrites any existing file at pPATH. It is opened before the Try, so if
        ' opening fails the exception leaves the method directly: Finally does not run and nothing
        ' is deleted.
        Dim sw As New System.IO.StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))
        ' Set right after the file opens, so that any exception from here on marks the run as
        ' failed, and Finally both closes the writer and deletes the partial file.
        blnOut = True
        Try
            Dim strLine As String = ""
            strLine &= """年度"""
            strLine &= ",""保険者番号"""
            ' The header has three label columns for year, insurer number and name, which the loop
            ' fills from the NENDO, HCD and name lookup.
            strLine &= ",""保険者名"""

            ' The 120 code columns follow in groups of three: tb1's H018–H025, tb5's H118–H125,
            ' tb2's H076–H083, tb3's H084–H091 and tb4's H092–H099. The data lines append their
            ' values in exactly this order. Adding or moving a column means changing the SELECT,
            ' this header and the Item reads together.
            strLine &= ",""H0181"""
            strLine &= ",""H0182"""
            strLine &= ",""H0183"""
            strLine &= ",""H0191"""
            strLine &= ",""H0192"""
            strLine &= ",""H0193"""
            strLine &= ",""H0201"""
            strLine &= ",""H0202"""
            strLine &= ",""H0203"""
            strLine &= ",""H0211"""
            strLine &= ",""H0212"""
            strLine &= ",""H0213"""
            strLine &= ",""H0221"""
            strLine &= ",""H0222"""
            strLine &= ",""H0223"""
            strLine &= ",""H0231"""
            strLine &= ",""H0232"""
            strLine &= ",""H0233"""
            strLine &= ",""H0241"""
            strLine &= ",""H0242"""
            strLine &= ",""H0243"""
            strLine &= ",""H0251"""
            strLine &= ",""H0252"""
            strLine &= ",""H0253"""
            strLine &= ",""H1181"""
            strLine &= ",""H1182"""
            strLine &= ",""H1183"""
            strLine &= ",""H1191"""
            strLine &= ",""H1192"""
            strLine &= ",""H1193"""
            strLine &= ",""H1201"""
            strLine &= ",""H1202"""
            strLine &= ",""H1203"""
            strLine &= ",""H1211"""
            strLine &= ",""H1212"""
            strLine &= ",""H1213"""
            strLine &= ",""H1221"""
            strLine &= ",""H1222"""
            strLine &= ",""H1223"""
            strLine &= ",""H1231"""
            strLine &= ",""H1232"""
            strLine &= ",""H1233"""
            strLine &= ",""H1241"""
            strLine &= ",""H1242"""
            strLine &= ",""H1243"""
            strLine &= ",""H1251"""
            strLine &= ",""H1252"""
            strLine &= ",""H1253"""
            strLine &= ",""H0761"""
            strLine &= ",""H0762"""
            strLine &= ",""H0763"""
            strLine &= ",""H0771"""
            strLine &= ",""H0772"""
            strLine &= ",""H0773"""
            strLine &= ",""H0781"""
            strLine &= ",""H0782"""
            strLine &= ",""H0783"""
            strLine &= ",""H0791"""
            strLine &= ",""H0792"""
            strLine &= ",""H0793"""
            strLine &= ",""H0801"""
            strLine &= ",""H0802"""
            strLine &= ",""H0803"""
            strLine &= ",""H0811"""
            strLine &= ",""H0812"""
            strLine &= ",""H0813"""
            strLine &= ",""H0821"""
            strLine &= ",""H0822"""
            strLine &= ",""H0823"""
            strLine &= ",""H0831"""
            strLine &= ",""H0832"""
            strLine &= ",""H0833"""
            strLine &= ",""H0841"""
            strLine &= ",""H0842"""
            strLine &= ",""H0843"""
            strLine &= ",""H0851"""
            strLine &= ",""H0852"""
            strLine &= ",""H0853"""
            strLine &= ",""H0861"""
            strLine &= ",""H0862"""
            strLine &= ",""H0863"""
            strLine &= ",""H0871"""
            strLine &= ",""H0872"""
            strLine &= ",""H0873"""
            strLine &= ",""H0881"""
            strLine &= ",""H0882"""
            strLine &= ",""H0883"""
            strLine &= ",""H0891"""
            strLine &= ",""H0892"""
            strLine &= ",""H0893"""
            strLine &= ",""H0901"""
            strLine &= ",""H0902"""
            strLine &= ",""H0903"""
            strLine &= ",""H0911"""
            strLine &= ",""H0912"""
            strLine &= ",""H0913"""
            strLine &= ",""H0921"""
            strLine &= ",""H0922"""
            strLine &= ",""H0923"""
            strLine &= ",""H0931"""
            strLine &= ",""H0932"""
            strLine &= ",""H0933"""
            strLine &= ",""H0941"""
            strLine &= ",""H0942"""
            strLine &= ",""H0943"""
            strLine &= ",""H0951"""
            strLine &= ",""H0952"""
            strLine &= ",""H0953"""
            strLine &= ",""H0961"""
            strLine &= ",""H0962"""
            strLine &= ",""H0963"""
            strLine &= ",""H0971"""
            strLine &= ",""H0972"""
            strLine &= ",""H0973"""
            strLine &= ",""H0981"""
            strLine &= ",""H0982"""
            strLine &= ",""H0983"""
            strLine &= ",""H0991"""
            strLine &= ",""H0992"""
            strLine &= ",""H0993"""

            ' The header is written before the query runs, so an empty result still leaves a
            ' header-only file on disk until Finally deletes it.
            sw.WriteLine(strLine)

            ' The reader comes from dbj.ExecuteSql2. Any exception it raises is caught below,
            ' which closes the writer and removes the header-only file.
            dbReader1 = dbj.ExecuteSql2(strSQL, -1)
            ' With no rows the loop is skipped and i_cnt stays 0, which leads Finally to delete
            ' the file.
            If dbReader1.HasRows = True Then
                While dbReader1.Read

                    ' The variable that held the header is reset for each row, so every data line
                    ' starts empty.
                    strLine = ""

                    ' Only a stored year equal to 2019/01/01 is shifted. DateAdd adds five months,
                    ' giving 2019/06/01, before GetWareki2 formats it with the pattern ggJJ年度.
                    ' Every other year value is formatted as stored. In both cases the result is
                    ' wrapped in double quotes.
                    If dbReader1.Item("tb1_NENDO") = "2019/01/01" Then  '2018年度・決算統計が2019/01/01【Ｈ30年度】に該当
                        strLine &= """" & GetWareki2(DateAdd("M", 5, dbReader1.Item("tb1_NENDO")), "ggJJ年度") & """"
                    Else
                        strLine &= """" & GetWareki2(dbReader1.Item("tb1_NENDO"), "ggJJ年度") & """"
                    End If

                    ' Val then ToString("000") pads the insurer number to three digits. For
                    ' example, 45 becomes 045, while a value above 999 keeps all its digits. This
                    ' field is not quoted.
                    strLine &= "," & Val(dbReader1.Item("tb1_HCD")).ToString("000")

                    ' Refer is called up to three times with the same arguments: first to test for
                    ' DBNull, then to test for an empty string, then to fetch the name. A null or
                    ' empty name leaves the field empty without quotes. Any other name is written
                    ' inside double quotes. TCD and HCD are inserted into the condition as read
                    ' from the row.
                    strLine &= "," & If(IsDBNull(Refer("保険者マスタ", "HNM", "TCD=" & dbReader1.Item("tb1_TCD") & " AND " & "HCD" & "=" & dbReader1.Item("tb1_HCD"))), "", If(Refer("保険者マスタ", "HNM", "TCD=" & dbReader1.Item("tb1_TCD") & " AND " & "HCD" & "=" & dbReader1.Item("tb1_HCD")) = "", "", """" & Refer("保険者マスタ", "HNM", "TCD=" & dbReader1.Item("tb1_TCD") & " AND " & "HCD" & "=" & dbReader1.Item("tb1_HCD")) & """"))

                    ' The 120 values are appended unquoted, each after a comma, in the same order
                    ' as the header codes. Each alias named here must exist in the SELECT, or
                    ' reading that item fails for the row and the whole run is aborted.
                    strLine &= "," & dbReader1.Item("tb1_H0181")
                    strLine &= "," & dbReader1.Item("tb1_H0182")
                    strLine &= "," & dbReader1.Item("tb1_H0183")
                    strLine &= "," & dbReader1.Item("tb1_H0191")
                    strLine &= "," & dbReader1.Item("tb1_H0192")
                    strLine &= "," & dbReader1.Item("tb1_H0193")
                    strLine &= "," & dbReader1.Item("tb1_H0201")
                    strLine &= "," & dbReader1.Item("tb1_H0202")
                    strLine &= "," & dbReader1.Item("tb1_H0203")
                    strLine &= "," & dbReader1.Item("tb1_H0211")
                    strLine &= "," & dbReader1.Item("tb1_H0212")
                    strLine &= "," & dbReader1.Item("tb1_H0213")
                    strLine &= "," & dbReader1.Item("tb1_H0221")
                    strLine &= "," & dbReader1.Item("tb1_H0222")
                    strLine &= "," & dbReader1.Item("tb1_H0223")
                    strLine &= "," & dbReader1.Item("tb1_H0231")
                    strLine &= "," & dbReader1.Item("tb1_H0232")
                    strLine &= "," & dbReader1.Item("tb1_H0233")
                    strLine &= "," & dbReader1.Item("tb1_H0241")
                    strLine &= "," & dbReader1.Item("tb1_H0242")
                    strLine &= "," & dbReader1.Item("tb1_H0243")
                    strLine &= "," & dbReader1.Item("tb1_H0251")
                    strLine &= "," & dbReader1.Item("tb1_H0252")
                    strLine &= "," & dbReader1.Item("tb1_H0253")
                    strLine &= "," & dbReader1.Item("tb5_H1181")
                    strLine &= "," & dbReader1.Item("tb5_H1182")
                    strLine &= "," & dbReader1.Item("tb5_H1183")
                    strLine &= "," & dbReader1.Item("tb5_H1191")
                    strLine &= "," & dbReader1.Item("tb5_H1192")
                    strLine &= "," & dbReader1.Item("tb5_H1193")
                    strLine &= "," & dbReader1.Item("tb5_H1201")
                    strLine &= "," & dbReader1.Item("tb5_H1202")
                    strLine &= "," & dbReader1.Item("tb5_H1203")
                    strLine &= "," & dbReader1.Item("tb5_H1211")
                    strLine &= "," & dbReader1.Item("tb5_H1212")
                    strLine &= "," & dbReader1.Item("tb5_H1213")
                    strLine &= "," & dbReader1.Item("tb5_H1221")
                    strLine &= "," & dbReader1.Item("tb5_H1222")
                    strLine &= "," & dbReader1.Item("tb5_H1223")
                    strLine &= "," & dbReader1.Item("tb5_H1231")
                    strLine &= "," & dbReader1.Item("tb5_H1232")
                    strLine &= "," & dbReader1.Item("tb5_H1233")
                    strLine &= "," & dbReader1.Item("tb5_H1241")
                    strLine &= "," & dbReader1.Item("tb5_H1242")
                    strLine &= "," & dbReader1.Item("tb5_H1243")
                    strLine &= "," & dbReader1.Item("tb5_H1251")
                    strLine &= "," & dbReader1.Item("tb5_H1252")
                    strLine &= "," & dbReader1.Item("tb5_H1253")
                    strLine &= "," & dbReader1.Item("tb2_H0761")
                    strLine &= "," & dbReader1.Item("tb2_H0762")
                    strLine &= "," & dbReader1.Item("tb2_H0763")
                    strLine &= "," & dbReader1.Item("tb2_H0771")
                    strLine &= "," & dbReader1.Item("tb2_H0772")
                    strLine &= "," & dbReader1.Item("tb2_H0773")
                    strLine &= "," & dbReader1.Item("tb2_H0781")
                    strLine &= "," & dbReader1.Item("tb2_H0782")
                    strLine &= "," & dbReader1.Item("tb2_H0783")
                    strLine &= "," & dbReader1.Item("tb2_H0791")
                    strLine &= "," & dbReader1.Item("tb2_H0792")
                    strLine &= "," & dbReader1.Item("tb2_H0793")
                    strLine &= "," & dbReader1.Item("tb2_H0801")
                    strLine &= "," & dbReader1.Item("tb2_H0802")
                    strLine &= "," & dbReader1.Item("tb2_H0803")
                    strLine &= "," & dbReader1.Item("tb2_H0811")
                    strLine &= "," & dbReader1.Item("tb2_H0812")
                    strLine &= "," & dbReader1.Item("tb2_H0813")
                    strLine &= "," & dbReader1.Item("tb2_H0821")
                    strLine &= "," & dbReader1.Item("tb2_H0822")
                    strLine &= "," & dbReader1.Item("tb2_H0823")
                    strLine &= "," & dbReader1.Item("tb2_H0831")
                    strLine &= "," & dbReader1.Item("tb2_H0832")
                    strLine &= "," & dbReader1.Item("tb2_H0833")
                    strLine &= "," & dbReader1.Item("tb3_H0841")
                    strLine &= "," & dbReader1.Item("tb3_H0842")
                    strLine &= "," & dbReader1.Item("tb3_H0843")
                    strLine &= "," & dbReader1.Item("tb3_H0851")
                    strLine &= "," & dbReader1.Item("tb3_H0852")
                    strLine &= "," & dbReader1.Item("tb3_H0853")
                    strLine &= "," & dbReader1.Item("tb3_H0861")
                    strLine &= "," & dbReader1.Item("tb3_H0862")
                    strLine &= "," & dbReader1.Item("tb3_H0863")
                    strLine &= "," & dbReader1.Item("tb3_H0871")
                    strLine &= "," & dbReader1.Item("tb3_H0872")
                    strLine &= "," & dbReader1.Item("tb3_H0873")
                    strLine &= "," & dbReader1.Item("tb3_H0881")
                    strLine &= "," & dbReader1.Item("tb3_H0882")
                    strLine &= "," & dbReader1.Item("tb3_H0883")
                    strLine &= "," & dbReader1.Item("tb3_H0891")
                    strLine &= "," & dbReader1.Item("tb3_H0892")
                    strLine &= "," & dbReader1.Item("tb3_H0893")
                    strLine &= "," & dbReader1.Item("tb3_H0901")
                    strLine &= "," & dbReader1.Item("tb3_H0902")
                    strLine &= "," & dbReader1.Item("tb3_H0903")
                    strLine &= "," & dbReader1.Item("tb3_H0911")
                    strLine &= "," & dbReader1.Item("tb3_H0912")
                    strLine &= "," & dbReader1.Item("tb3_H0913")
                    strLine &= "," & dbReader1.Item("tb4_H0921")
                    strLine &= "," & dbReader1.Item("tb4_H0922")
                    strLine &= "," & dbReader1.Item("tb4_H0923")
                    strLine &= "," & dbReader1.Item("tb4_H0931")
                    strLine &= "," & dbReader1.Item("tb4_H0932")
                    strLine &= "," & dbReader1.Item("tb4_H0933")
                    strLine &= "," & dbReader1.Item("tb4_H0941")
                    strLine &= "," & dbReader1.Item("tb4_H0942")
                    strLine &= "," & dbReader1.Item("tb4_H0943")
                    strLine &= "," & dbReader1.Item("tb4_H0951")
                    strLine &= "," & dbReader1.Item("tb4_H0952")
                    strLine &= "," & dbReader1.Item("tb4_H0953")
                    strLine &= "," & dbReader1.Item("tb4_H0961")
                    strLine &= "," & dbReader1.Item("tb4_H0962")
                    strLine &= "," & dbReader1.Item("tb4_H0963")
                    strLine &= "," & dbReader1.Item("tb4_H0971")
                    strLine &= "," & dbReader1.Item("tb4_H0972")
                    strLine &= "," & dbReader1.Item("tb4_H0973")
                    strLine &= "," & dbReader1.Item("tb4_H0981")
                    strLine &= "," & dbReader1.Item("tb4_H0982")
                    strLine &= "," & dbReader1.Item("tb4_H0983")
                    strLine &= "," & dbReader1.Item("tb4_H0991")
                    strLine &= "," & dbReader1.Item("tb4_H0992")
                    strLine &= "," & dbReader1.Item("tb4_H0993")

                    ' CNM_CUT is applied to each data line before writing, but not to the header
                    ' written above.
                    sw.WriteLine(CNM_CUT(strLine))
                    ' The count rises only after the line was written, so a failure partway
                    ' through a row is not counted.
                    i_cnt += 1
                End While
            End If

            ' On the normal path the reader is disposed before the writer is closed; Finally
            ' disposes it again.
            dbReader1.Dispose()

            ' Closing here flushes all lines to disk. If Close throws, blnOut is still True, and
            ' the run is treated as failed.
            sw.Close()
            ' Reaching this line is the only way a run counts as completed.
            blnOut = False

        Catch ex As Exception
            ' The method name is prefixed to the message and the original is kept as the inner
            ' exception. Finally still runs first, closing the writer and deleting the partial
            ' file.
            Throw New Exception("HB02023CV " & ex.Message, ex)
        Finally
            ' Runs on both the normal and the failure path, but only when ExecuteSql2 returned a
            ' reader.
            If dbReader1 IsNot Nothing Then dbReader1.Dispose()
            ' Keeps whether the run failed, captured after the Catch block has already built its
            ' wrapped exception.
            Dim wErr As Boolean = blnOut
            ' The writer is closed here only on failure. A completed run closed it at the end of
            ' the Try block.
            If blnOut = True Then sw.Close()
            ' A run that wrote no data rows deletes the file, header included, so an empty export
            ' leaves no file behind. After an exception the partial file is deleted as well.
            If (i_cnt = 0 Or wErr) And IO.File.Exists(pPATH) Then
                ' When the file is deleted, BETCNT is left unchanged, so an empty export adds
                ' nothing to it.
                IO.File.Delete(pPATH)
            ElseIf Not wErr Then
                ' BETCNT grows across calls by the rows written here. Rows of a failed run are
                ' not added.
                BETCNT += i_cnt
            End If
        End Try
        ' Reached only without an exception. An export that found no rows also returns True, with
        ' its file deleted, so a caller cannot tell an empty export from a written one by this
        ' result alone.
        HB02023CV = True
    End Function

End Class
