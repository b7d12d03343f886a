' Exports rows from five joined tables to a quoted, comma-separated text file in code page 932,
' one line per month and insurer key, and reports the row count through shared counters. HB01023CV
' builds a single SELECT, opens the output file, writes a fixed header line, then reads the result
' and appends one formatted line per row. OUTCNT is reset here and holds the rows written by this
' call. HENCNT is a running total that grows only when this call produced rows. An output file
' that ends up with no data rows is deleted in the Finally block, so callers only find files that
' hold data.
Imports System.IO
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class FPDCLASS別添
    ''' <summary>療養費用帳票　'24/04/01
    ''' </summary>
    Public Function HB01023CV(ByVal gS_TUKI As String, ByVal gE_TUKI As String, ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader over the query result; it stays Nothing until ExecuteSql2 returns, which is why
        ' the Finally block checks it before closing.
        Dim MyRec As OdbcDataReader = Nothing
        ' The whole query is assembled as one string: the column list first, then the joins, the
        ' filter and the sort.
        Dim wSQL As String = ""

        '1行設定（エクセル用）  2021/05/06  
        Dim wRecData As String = ""

        ' Tells the Finally block whether the writer is still open. It is cleared after the normal
        ' Close so the writer is not closed a second time.
        Dim SW_Open As Boolean = False
        ' Writer for the output file. It is created before the Try block, so a failure to open the
        ' path propagates without the "HB01023CV " prefix.
        Dim mySR As System.IO.StreamWriter

        'SELECT文設定
        wSQL = "select "

        ' Key columns shared by all five tables. Every selected column gets an alias with its
        ' table prefix, because the data loop reads the reader by alias name, not by position.
        wSQL += " tb1.TUKI As tb1_TUKI"
        wSQL += ",tb1.TCD As tb1_TCD"
        wSQL += ",tb1.HCD As tb1_HCD"
        wSQL += ",tb1.H0181 As tb1_H0181"
        wSQL += ",tb1.H0182 As tb1_H0182"
        wSQL += ",tb1.H0183 As tb1_H0183"
        wSQL += ",tb1.H0191 As tb1_H0191"
        wSQL += ",tb1.H0192 As tb1_H0192"
        wSQL += ",tb1.H0193 As tb1_H0193"
        wSQL += ",tb1.H0201 As tb1_H0201"
        wSQL += ",tb1.H0202 As tb1_H0202"
        wSQL += ",tb1.H0203 As tb1_H0203"
        wSQL += ",tb1.H0211 As tb1_H0211"
        wSQL += ",tb1.H0212 As tb1_H0212"
        wSQL += ",tb1.H0213 As tb1_H0213"
        wSQL += ",tb1.H0221 As tb1_H0221"
        wSQL += ",tb1.H0222 As tb1_H0222"
        wSQL += ",tb1.H0223 As tb1_H0223"
        wSQL += ",tb1.H0231 As tb1_H0231"
        wSQL += ",tb1.H0232 As tb1_H0232"
        wSQL += ",tb1.H0233 As tb1_H0233"
        wSQL += ",tb1.H0241 As tb1_H0241"
        wSQL += ",tb1.H0242 As tb1_H0242"
        wSQL += ",tb1.H0243 As tb1_H0243"
        wSQL += ",tb1.H0251 As tb1_H0251"
        wSQL += ",tb1.H0252 As tb1_H0252"
        wSQL += ",tb1.H0253 As tb1_H0253"
        ' The tb5 columns come second in the select list, directly after tb1. This matches their
        ' place in the header and in each data line. Within each table the columns run in groups
        ' of three suffixes, 1, 2 and 3, with 8 groups per table, giving 24 columns per table.
        wSQL += ",tb5.H1181 As tb5_H1181"
        wSQL += ",tb5.H1182 As tb5_H1182"
        wSQL += ",tb5.H1183 As tb5_H1183"
        wSQL += ",tb5.H1191 As tb5_H1191"
        wSQL += ",tb5.H1192 As tb5_H1192"
        wSQL += ",tb5.H1193 As tb5_H1193"
        wSQL += ",tb5.H1201 As tb5_H1201"
        wSQL += ",tb5.H1202 As tb5_H1202"
        wSQL += ",tb5.H1203 As tb5_H1203"
        wSQL += ",tb5.H1211 As tb5_H1211"
        wSQL += ",tb5.H1212 As tb5_H1212"
        wSQL += ",tb5.H1213 As tb5_H1213"
        wSQL += ",tb5.H1221 As tb5_H1221"
        wSQL += ",tb5.H1222 As tb5_H1222"
        wSQL += ",tb5.H1223 As tb5_H1223"
        wSQL += ",tb5.H1231 As tb5_H1231"
        wSQL += ",tb5.H1232 As tb5_H1232"
        wSQL += ",tb5.H1233 As tb5_H1233"
        wSQL += ",tb5.H1241 As tb5_H1241"
        wSQL += ",tb5.H1242 As tb5_H1242"
        wSQL += ",tb5.H1243 As tb5_H1243"
        wSQL += ",tb5.H1251 As tb5_H1251"
        wSQL += ",tb5.H1252 As tb5_H1252"
        wSQL += ",tb5.H1253 As tb5_H1253"

        ' tb2 supplies the H076x to H083x groups (24 columns), which follow the tb5 block in the
        ' header and in each data line.
        wSQL += ",tb2.H0761 As tb2_H0761"
        wSQL += ",tb2.H0762 As tb2_H0762"
        wSQL += ",tb2.H0763 As tb2_H0763"
        wSQL += ",tb2.H0771 As tb2_H0771"
        wSQL += ",tb2.H0772 As tb2_H0772"
        wSQL += ",tb2.H0773 As tb2_H0773"
        wSQL += ",tb2.H0781 As tb2_H0781"
        wSQL += ",tb2.H0782 As tb2_H0782"
        wSQL += ",tb2.H0783 As tb2_H0783"
        wSQL += ",tb2.H0791 As tb2_H0791"
        wSQL += ",tb2.H0792 As tb2_H0792"
        wSQL += ",tb2.H0793 As tb2_H0793"
        wSQL += ",tb2.H0801 As tb2_H0801"
        wSQL += ",tb2.H0802 As tb2_H0802"
        wSQL += ",tb2.H0803 As tb2_H0803"
        wSQL += ",tb2.H0811 As tb2_H0811"
        wSQL += ",tb2.H0812 As tb2_H0812"
        wSQL += ",tb2.H0813 As tb2_H0813"
        wSQL += ",tb2.H0821 As tb2_H0821"
        wSQL += ",tb2.H0822 As tb2_H0822"
        wSQL += ",tb2.H0823 As tb2_H0823"
        wSQL += ",tb2.H0831 As tb2_H0831"
        wSQL += ",tb2.H0832 As tb2_H0832"
        wSQL += ",tb2.H0833 As tb2_H0833"
        ' tb3 supplies the H084x to H091x groups (24 columns), placed after tb2 in the output.
        wSQL += ",tb3.H0841 As tb3_H0841"
        wSQL += ",tb3.H0842 As tb3_H0842"
        wSQL += ",tb3.H0843 As tb3_H0843"
        wSQL += ",tb3.H0851 As tb3_H0851"
        wSQL += ",tb3.H0852 As tb3_H0852"
        wSQL += ",tb3.H0853 As tb3_H0853"
        wSQL += ",tb3.H0861 As tb3_H0861"
        wSQL += ",tb3.H0862 As tb3_H0862"
        wSQL += ",tb3.H0863 As tb3_H0863"
        wSQL += ",tb3.H0871 As tb3_H0871"
        wSQL += ",tb3.H0872 As tb3_H0872"
        wSQL += ",tb3.H0873 As tb3_H0873"
        wSQL += ",tb3.H0881 As tb3_H0881"
        wSQL += ",tb3.H0882 As tb3_H0882"
        wSQL += ",tb3.H0883 As tb3_H0883"
        wSQL += ",tb3.H0891 As tb3_H0891"
        wSQL += ",tb3.H0892 As tb3_H0892"
        wSQL += ",tb3.H0893 As tb3_H0893"
        wSQL += ",tb3.H0901 As tb3_H0901"
        wSQL += ",tb3.H0902 As tb3_H0902"
        wSQL += ",tb3.H0903 As tb3_H0903"
        wSQL += ",tb3.H0911 As tb3_H0911"
        wSQL += ",tb3.H0912 As tb3_H0912"
        wSQL += ",tb3.H0913 As tb3_H0913"

        ' tb4 supplies the H092x to H099x groups (24 columns), the last block of each line. Five
        ' blocks of 24 plus the three leading columns give 123 fields per line.
        wSQL += ",tb4.H0921 As tb4_H0921"
        wSQL += ",tb4.H0922 As tb4_H0922"
        wSQL += ",tb4.H0923 As tb4_H0923"
        wSQL += ",tb4.H0931 As tb4_H0931"
        wSQL += ",tb4.H0932 As tb4_H0932"
        wSQL += ",tb4.H0933 As tb4_H0933"
        wSQL += ",tb4.H0941 As tb4_H0941"
        wSQL += ",tb4.H0942 As tb4_H0942"
        wSQL += ",tb4.H0943 As tb4_H0943"
        wSQL += ",tb4.H0951 As tb4_H0951"
        wSQL += ",tb4.H0952 As tb4_H0952"
        wSQL += ",tb4.H0953 As tb4_H0953"
        wSQL += ",tb4.H0961 As tb4_H0961"
        wSQL += ",tb4.H0962 As tb4_H0962"
        wSQL += ",tb4.H0963 As tb4_H0963"
        wSQL += ",tb4.H0971 As tb4_H0971"
        wSQL += ",tb4.H0972 As tb4_H0972"
        wSQL += ",tb4.H0973 As tb4_H0973"
        wSQL += ",tb4.H0981 As tb4_H0981"
        wSQL += ",tb4.H0982 As tb4_H0982"
        wSQL += ",tb4.H0983 As tb4_H0983"
        wSQL += ",tb4.H0991 As tb4_H0991"
        wSQL += ",tb4.H0992 As tb4_H0992"
        wSQL += ",tb4.H0993 As tb4_H0993"
        ' HENKT12 is the driving table. The other four are attached by inner joins on the same
        ' three-part key.
        wSQL += " from HENKT12 As tb1 "
        ' The join key is TUKI, TCD and HCD. Because every join is inner, a key must be present in
        ' all five tables to produce an output line; a key missing from any one of them is dropped
        ' silently.
        wSQL += " inner join HENKT122 As tb2 On tb1.TUKI =  tb2.TUKI And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        wSQL += " inner join HENKT123 As tb3 On tb1.TUKI =  tb3.TUKI And tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD"
        wSQL += " inner join HENKT124 As tb4 On tb1.TUKI =  tb4.TUKI And tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD"
        ' tb5 is joined last, although its columns are emitted second in each line.
        wSQL += " inner join HENKT125 As tb5 On tb1.TUKI =  tb5.TUKI And tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD"

        ' Filters by the month range, one TCD and a choice of insurers. Single quotes in the month
        ' bounds are doubled, so O'X becomes O''X and stays inside the literal. Val turns the
        ' number parameters into numbers, so "0301" becomes 301 and non-numeric text becomes 0.
        ' With g選択 = 0, only HCD equal to the given insurer number is kept. With g選択 = 1, rows are
        ' kept whose master entry has SEL = 1. Any other value matches neither branch and yields
        ' no rows. All rows must also have HCD between 300 and 887.
        wSQL &= " where " _
            & " tb1.TUKI between '" & Replace(gS_TUKI & "", "'", "''") & "' and '" & Replace(gE_TUKI & "", "'", "''") & "'  " _
            & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
            & " and   ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  " _
            & " and   " & g選択 & "=0) or   " _
            & "(select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  " _
            & " and   " & g選択 & "=1) and  tb1.HCD between 300 and 887 "


        ' Sorts by month and then by insurer number, so the file is grouped by month with insurers
        ' ascending within each month.
        wSQL &= " ORDER BY tb1.TUKI ASC , tb1.HCD ASC "

        ' The function ends with True on the normal path. Failures inside the Try block are
        ' rethrown, so False is never returned to a caller.
        HB01023CV = False
        ' Code page 932 is the Windows Japanese (Shift_JIS) encoding, so the Japanese header text
        ' and insurer names are written in that encoding.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Passing False for append means an existing file at pPATH is overwritten, not extended.
        mySR = New System.IO.StreamWriter(pPATH, False, enc)
        ' Set immediately after the writer is created, so the Finally block closes it if anything
        ' in the Try fails.
        SW_Open = True
        Try
            'タイトル行の出力
            Dim W_INSATU As String = ""
            ' The header has three leading columns: month, insurer number and insurer name. Each
            ' header field is wrapped in double quotes.
            W_INSATU &= """" & "年月" & """"
            W_INSATU &= ",""" & "保険者番号" & """"
            W_INSATU &= ",""" & "保険者名" & """"
            ' The header names for the value columns are the bare column codes. Their order must
            ' stay identical to the data loop below, because fields are matched by position in the
            ' file.
            W_INSATU &= ",""" & "H0181" & """"
            W_INSATU &= ",""" & "H0182" & """"
            W_INSATU &= ",""" & "H0183" & """"
            W_INSATU &= ",""" & "H0191" & """"
            W_INSATU &= ",""" & "H0192" & """"
            W_INSATU &= ",""" & "H0193" & """"
            W_INSATU &= ",""" & "H0201" & """"
            W_INSATU &= ",""" & "H0202" & """"
            W_INSATU &= ",""" & "H0203" & """"
            W_INSATU &= ",""" & "H0211" & """"
            W_INSATU &= ",""" & "H0212" & """"
            W_INSATU &= ",""" & "H0213" & """"
            W_INSATU &= ",""" & "H0221" & """"
            W_INSATU &= ",""" & "H0222" & """"
            W_INSATU &= ",""" & "H0223" & """"
            W_INSATU &= ",""" & "H0231" & """"
            W_INSATU &= ",""" & "H0232" & """"
            W_INSATU &= ",""" & "H0233" & """"
            W_INSATU &= ",""" & "H0241" & """"
            W_INSATU &= ",""" & "H0242" & """"
            W_INSATU &= ",""" & "H0243" & """"
            W_INSATU &= ",""" & "H0251" & """"
            W_INSATU &= ",""" & "H0252" & """"
            W_INSATU &= ",""" & "H0253" & """"
            ' The tb5 header block, H118x to H125x, sits between the tb1 and tb2 blocks, as the
            ' values do in each data line.
            W_INSATU &= ",""" & "H1181" & """"
            W_INSATU &= ",""" & "H1182" & """"
            W_INSATU &= ",""" & "H1183" & """"
            W_INSATU &= ",""" & "H1191" & """"
            W_INSATU &= ",""" & "H1192" & """"
            W_INSATU &= ",""" & "H1193" & """"
            W_INSATU &= ",""" & "H1201" & """"
            W_INSATU &= ",""" & "H1202" & """"
            W_INSATU &= ",""" & "H1203" & """"
            W_INSATU &= ",""" & "H1211" & """"
            W_INSATU &= ",""" & "H1212" & """"
            W_INSATU &= ",""" & "H1213" & """"
            W_INSATU &= ",""" & "H1221" & """"
            W_INSATU &= ",""" & "H1222" & """"
            W_INSATU &= ",""" & "H1223" & """"
            W_INSATU &= ",""" & "H1231" & """"
            W_INSATU &= ",""" & "H1232" & """"
            W_INSATU &= ",""" & "H1233" & """"
            W_INSATU &= ",""" & "H1241" & """"
            W_INSATU &= ",""" & "H1242" & """"
            W_INSATU &= ",""" & "H1243" & """"
            W_INSATU &= ",""" & "H1251" & """"
            W_INSATU &= ",""" & "H1252" & """"
            W_INSATU &= ",""" & "H1253" & """"
            ' The tb2 header block begins here, followed by the tb3 and tb4 blocks in ascending
            ' code order.
            W_INSATU &= ",""" & "H0761" & """"
            W_INSATU &= ",""" & "H0762" & """"
            W_INSATU &= ",""" & "H0763" & """"
            W_INSATU &= ",""" & "H0771" & """"
            W_INSATU &= ",""" & "H0772" & """"
            W_INSATU &= ",""" & "H0773" & """"
            W_INSATU &= ",""" & "H0781" & """"
            W_INSATU &= ",""" & "H0782" & """"
            W_INSATU &= ",""" & "H0783" & """"
            W_INSATU &= ",""" & "H0791" & """"
            W_INSATU &= ",""" & "H0792" & """"
            W_INSATU &= ",""" & "H0793" & """"
            W_INSATU &= ",""" & "H0801" & """"
            W_INSATU &= ",""" & "H0802" & """"
            W_INSATU &= ",""" & "H0803" & """"
            W_INSATU &= ",""" & "H0811" & """"
            W_INSATU &= ",""" & "H0812" & """"
            W_INSATU &= ",""" & "H0813" & """"
            W_INSATU &= ",""" & "H0821" & """"
            W_INSATU &= ",""" & "H0822" & """"
            W_INSATU &= ",""" & "H0823" & """"
            W_INSATU &= ",""" & "H0831" & """"
            W_INSATU &= ",""" & "H0832" & """"
            W_INSATU &= ",""" & "H0833" & """"
            W_INSATU &= ",""" & "H0841" & """"
            W_INSATU &= ",""" & "H0842" & """"
            W_INSATU &= ",""" & "H0843" & """"
            W_INSATU &= ",""" & "H0851" & """"
            W_INSATU &= ",""" & "H0852" & """"
            W_INSATU &= ",""" & "H0853" & """"
            W_INSATU &= ",""" & "H0861" & """"
            W_INSATU &= ",""" & "H0862" & """"
            W_INSATU &= ",""" & "H0863" & """"
            W_INSATU &= ",""" & "H0871" & """"
            W_INSATU &= ",""" & "H0872" & """"
            W_INSATU &= ",""" & "H0873" & """"
            W_INSATU &= ",""" & "H0881" & """"
            W_INSATU &= ",""" & "H0882" & """"
            W_INSATU &= ",""" & "H0883" & """"
            W_INSATU &= ",""" & "H0891" & """"
            W_INSATU &= ",""" & "H0892" & """"
            W_INSATU &= ",""" & "H0893" & """"
            W_INSATU &= ",""" & "H0901" & """"
            W_INSATU &= ",""" & "H0902" & """"
            W_INSATU &= ",""" & "H0903" & """"
            W_INSATU &= ",""" & "H0911" & """"
            W_INSATU &= ",""" & "H0912" & """"
            W_INSATU &= ",""" & "H0913" & """"
            W_INSATU &= ",""" & "H0921" & """"
            W_INSATU &= ",""" & "H0922" & """"
            W_INSATU &= ",""" & "H0923" & """"
            W_INSATU &= ",""" & "H0931" & """"
            W_INSATU &= ",""" & "H0932" & """"
            W_INSATU &= ",""" & "H0933" & """"
            W_INSATU &= ",""" & "H0941" & """"
            W_INSATU &= ",""" & "H0942" & """"
            W_INSATU &= ",""" & "H0943" & """"
            W_INSATU &= ",""" & "H0951" & """"
            W_INSATU &= ",""" & "H0952" & """"
            W_INSATU &= ",""" & "H0953" & """"
            W_INSATU &= ",""" & "H0961" & """"
            W_INSATU &= ",""" & "H0962" & """"
            W_INSATU &= ",""" & "H0963" & """"
            W_INSATU &= ",""" & "H0971" & """"
            W_INSATU &= ",""" & "H0972" & """"
            W_INSATU &= ",""" & "H0973" & """"
            W_INSATU &= ",""" & "H0981" & """"
            W_INSATU &= ",""" & "H0982" & """"
            W_INSATU &= ",""" & "H0983" & """"
            W_INSATU &= ",""" & "H0991" & """"
            W_INSATU &= ",""" & "H0992" & """"
            W_INSATU &= ",""" & "H0993" & """"
            ' The header is written before the query runs. If the query returns nothing, the file
            ' holds only this line and is deleted in Finally.
            mySR.WriteLine(W_INSATU)

            ' Reset before reading, so that OUTCNT counts only lines written by this call. Finally
            ' uses that count to decide between deleting the file and adding to HENCNT.
            OUTCNT = 0
            'SELECT文実行
            MyRec = dbj.ExecuteSql2(wSQL, -1) ' ﾚｺｰﾄﾞｾｯﾄ取得
            ' With no rows the loop is skipped entirely and OUTCNT stays 0.
            If MyRec.HasRows Then
                ' Each row becomes one line. Fields are appended in the same order as the header.
                While MyRec.Read()
                    'データ行の取得
                    wRecData = ""
                    ' The month key is passed to GetWareki2 with the format ggJJ年MM月, and the
                    ' result is wrapped in quotes as the first field.
                    wRecData &= """" & GetWareki2(MyRec("tb1_TUKI"), "ggJJ年MM月") & """" '年月
                    ' The insurer number is written unquoted, as the raw reader value.
                    wRecData &= "," & MyRec("tb1_HCD")                                      '保険者番号
                    ' The insurer name is fetched per row by calling Refer on the insurer master
                    ' with a condition built from this row's TCD and HCD, and the result is
                    ' wrapped in quotes. This is one extra lookup for each output line.
                    wRecData &= ",""" & Refer("保険者マスタ", "HNM", "TCD=" & MyRec("tb1_TCD") & " AND " & "HCD" & "=" & MyRec("tb1_HCD")) & """" '保険者名 
                    ' Adding 0 to the reader's Object value makes late binding evaluate it
                    ' numerically before & turns it into text. Value fields are therefore written
                    ' unquoted, unlike the header names.
                    wRecData &= "," & ((MyRec("tb1_H0181")) + 0) 'H0181
                    wRecData &= "," & ((MyRec("tb1_H0182")) + 0) 'H0182
                    wRecData &= "," & ((MyRec("tb1_H0183")) + 0) 'H0183
                    wRecData &= "," & ((MyRec("tb1_H0191")) + 0) 'H0191
                    wRecData &= "," & ((MyRec("tb1_H0192")) + 0) 'H0192
                    wRecData &= "," & ((MyRec("tb1_H0193")) + 0) 'H0193
                    wRecData &= "," & ((MyRec("tb1_H0201")) + 0) 'H0201
                    wRecData &= "," & ((MyRec("tb1_H0202")) + 0) 'H0202
                    wRecData &= "," & ((MyRec("tb1_H0203")) + 0) 'H0203
                    wRecData &= "," & ((MyRec("tb1_H0211")) + 0) 'H0211
                    wRecData &= "," & ((MyRec("tb1_H0212")) + 0) 'H0212
                    wRecData &= "," & ((MyRec("tb1_H0213")) + 0) 'H0213
                    wRecData &= "," & ((MyRec("tb1_H0221")) + 0) 'H0221
                    wRecData &= "," & ((MyRec("tb1_H0222")) + 0) 'H0222
                    wRecData &= "," & ((MyRec("tb1_H0223")) + 0) 'H0223
                    wRecData &= "," & ((MyRec("tb1_H0231")) + 0) 'H0231
                    wRecData &= "," & ((MyRec("tb1_H0232")) + 0) 'H0232
                    wRecData &= "," & ((MyRec("tb1_H0233")) + 0) 'H0233
                    wRecData &= "," & ((MyRec("tb1_H0241")) + 0) 'H0241
                    wRecData &= "," & ((MyRec("tb1_H0242")) + 0) 'H0242
                    wRecData &= "," & ((MyRec("tb1_H0243")) + 0) 'H0243
                    wRecData &= "," & ((MyRec("tb1_H0251")) + 0) 'H0251
                    wRecData &= "," & ((MyRec("tb1_H0252")) + 0) 'H0252
                    wRecData &= "," & ((MyRec("tb1_H0253")) + 0) 'H0253

                    ' The tb5 values follow, in the same H118x to H125x order as their header
                    ' names.
                    wRecData &= "," & ((MyRec("tb5_H1181")) + 0) 'H1181
                    wRecData &= "," & ((MyRec("tb5_H1182")) + 0) 'H1182
                    wRecData &= "," & ((MyRec("tb5_H1183")) + 0) 'H1183
                    wRecData &= "," & ((MyRec("tb5_H1191")) + 0) 'H1191
                    wRecData &= "," & ((MyRec("tb5_H1192")) + 0) 'H1192
                    wRecData &= "," & ((MyRec("tb5_H1193")) + 0) 'H1193
                    wRecData &= "," & ((MyRec("tb5_H1201")) + 0) 'H1201
                    wRecData &= "," & ((MyRec("tb5_H1202")) + 0) 'H1202
                    wRecData &= "," & ((MyRec("tb5_H1203")) + 0) 'H1203
                    wRecData &= "," & ((MyRec("tb5_H1211")) + 0) 'H1211
                    wRecData &= "," & ((MyRec("tb5_H1212")) + 0) 'H1212
                    wRecData &= "," & ((MyRec("tb5_H1213")) + 0) 'H1213
                    wRecData &= "," & ((MyRec("tb5_H1221")) + 0) 'H1221
                    wRecData &= "," & ((MyRec("tb5_H1222")) + 0) 'H1222
                    wRecData &= "," & ((MyRec("tb5_H1223")) + 0) 'H1223
                    wRecData &= "," & ((MyRec("tb5_H1231")) + 0) 'H1231
                    wRecData &= "," & ((MyRec("tb5_H1232")) + 0) 'H1232
                    wRecData &= "," & ((MyRec("tb5_H1233")) + 0) 'H1233
                    wRecData &= "," & ((MyRec("tb5_H1241")) + 0) 'H1241
                    wRecData &= "," & ((MyRec("tb5_H1242")) + 0) 'H1242
                    wRecData &= "," & ((MyRec("tb5_H1243")) + 0) 'H1243
                    wRecData &= "," & ((MyRec("tb5_H1251")) + 0) 'H1251
                    wRecData &= "," & ((MyRec("tb5_H1252")) + 0) 'H1252
                    wRecData &= "," & ((MyRec("tb5_H1253")) + 0) 'H1253

                    ' The tb2 values, H076x to H083x, come next, followed by tb3. This mirrors the
                    ' header.
                    wRecData &= "," & ((MyRec("tb2_H0761")) + 0) 'H0761
                    wRecData &= "," & ((MyRec("tb2_H0762")) + 0) 'H0762
                    wRecData &= "," & ((MyRec("tb2_H0763")) + 0) 'H0763
                    wRecData &= "," & ((MyRec("tb2_H0771")) + 0) 'H0771
                    wRecData &= "," & ((MyRec("tb2_H0772")) + 0) 'H0772
                    wRecData &= "," & ((MyRec("tb2_H0773")) + 0) 'H0773
                    wRecData &= "," & ((MyRec("tb2_H0781")) + 0) 'H0781
                    wRecData &= "," & ((MyRec("tb2_H0782")) + 0) 'H0782
                    wRecData &= "," & ((MyRec("tb2_H0783")) + 0) 'H0783
                    wRecData &= "," & ((MyRec("tb2_H0791")) + 0) 'H0791
                    wRecData &= "," & ((MyRec("tb2_H0792")) + 0) 'H0792
                    wRecData &= "," & ((MyRec("tb2_H0793")) + 0) 'H0793
                    wRecData &= "," & ((MyRec("tb2_H0801")) + 0) 'H0801
                    wRecData &= "," & ((MyRec("tb2_H0802")) + 0) 'H0802
                    wRecData &= "," & ((MyRec("tb2_H0803")) + 0) 'H0803
                    wRecData &= "," & ((MyRec("tb2_H0811")) + 0) 'H0811
                    wRecData &= "," & ((MyRec("tb2_H0812")) + 0) 'H0812
                    wRecData &= "," & ((MyRec("tb2_H0813")) + 0) 'H0813
                    wRecData &= "," & ((MyRec("tb2_H0821")) + 0) 'H0821
                    wRecData &= "," & ((MyRec("tb2_H0822")) + 0) 'H0822
                    wRecData &= "," & ((MyRec("tb2_H0823")) + 0) 'H0823
                    wRecData &= "," & ((MyRec("tb2_H0831")) + 0) 'H0831
                    wRecData &= "," & ((MyRec("tb2_H0832")) + 0) 'H0832
                    wRecData &= "," & ((MyRec("tb2_H0833")) + 0) 'H0833
                    wRecData &= "," & ((MyRec("tb3_H0841")) + 0) 'H0841
                    wRecData &= "," & ((MyRec("tb3_H0842")) + 0) 'H0842
                    wRecData &= "," & ((MyRec("tb3_H0843")) + 0) 'H0843
                    wRecData &= "," & ((MyRec("tb3_H0851")) + 0) 'H0851
                    wRecData &= "," & ((MyRec("tb3_H0852")) + 0) 'H0852
                    wRecData &= "," & ((MyRec("tb3_H0853")) + 0) 'H0853
                    wRecData &= "," & ((MyRec("tb3_H0861")) + 0) 'H0861
                    wRecData &= "," & ((MyRec("tb3_H0862")) + 0) 'H0862
                    wRecData &= "," & ((MyRec("tb3_H0863")) + 0) 'H0863
                    wRecData &= "," & ((MyRec("tb3_H0871")) + 0) 'H0871
                    wRecData &= "," & ((MyRec("tb3_H0872")) + 0) 'H0872
                    wRecData &= "," & ((MyRec("tb3_H0873")) + 0) 'H0873
                    wRecData &= "," & ((MyRec("tb3_H0881")) + 0) 'H0881
                    wRecData &= "," & ((MyRec("tb3_H0882")) + 0) 'H0882
                    wRecData &= "," & ((MyRec("tb3_H0883")) + 0) 'H0883
                    wRecData &= "," & ((MyRec("tb3_H0891")) + 0) 'H0891
                    wRecData &= "," & ((MyRec("tb3_H0892")) + 0) 'H0892
                    wRecData &= "," & ((MyRec("tb3_H0893")) + 0) 'H0893
                    wRecData &= "," & ((MyRec("tb3_H0901")) + 0) 'H0901
                    wRecData &= "," & ((MyRec("tb3_H0902")) + 0) 'H0902
                    wRecData &= "," & ((MyRec("tb3_H0903")) + 0) 'H0903
                    wRecData &= "," & ((MyRec("tb3_H0911")) + 0) 'H0911
                    wRecData &= "," & ((MyRec("tb3_H0912")) + 0) 'H0912
                    wRecData &= "," & ((MyRec("tb3_H0913")) + 0) 'H0913

                    ' The tb4 values close the line. After this line each data row has 123 fields,
                    ' matching the header.
                    wRecData &= "," & ((MyRec("tb4_H0921")) + 0) 'H0921
                    wRecData &= "," & ((MyRec("tb4_H0922")) + 0) 'H0922
                    wRecData &= "," & ((MyRec("tb4_H0923")) + 0) 'H0923
                    wRecData &= "," & ((MyRec("tb4_H0931")) + 0) 'H0931
                    wRecData &= "," & ((MyRec("tb4_H0932")) + 0) 'H0932
                    wRecData &= "," & ((MyRec("tb4_H0933")) + 0) 'H0933
                    wRecData &= "," & ((MyRec("tb4_H0941")) + 0) 'H0941
                    wRecData &= "," & ((MyRec("tb4_H0942")) + 0) 'H0942
                    wRecData &= "," & ((MyRec("tb4_H0943")) + 0) 'H0943
                    wRecData &= "," & ((MyRec("tb4_H0951")) + 0) 'H0951
                    wRecData &= "," & ((MyRec("tb4_H0952")) + 0) 'H0952
                    wRecData &= "," & ((MyRec("tb4_H0953")) + 0) 'H0953
                    wRecData &= "," & ((MyRec("tb4_H0961")) + 0) 'H0961
                    wRecData &= "," & ((MyRec("tb4_H0962")) + 0) 'H0962
                    wRecData &= "," & ((MyRec("tb4_H0963")) + 0) 'H0963
                    wRecData &= "," & ((MyRec("tb4_H0971")) + 0) 'H0971
                    wRecData &= "," & ((MyRec("tb4_H0972")) + 0) 'H0972
                    wRecData &= "," & ((MyRec("tb4_H0973")) + 0) 'H0973
                    wRecData &= "," & ((MyRec("tb4_H0981")) + 0) 'H0981
                    wRecData &= "," & ((MyRec("tb4_H0982")) + 0) 'H0982
                    wRecData &= "," & ((MyRec("tb4_H0983")) + 0) 'H0983
                    wRecData &= "," & ((MyRec("tb4_H0991")) + 0) 'H0991
                    wRecData &= "," & ((MyRec("tb4_H0992")) + 0) 'H0992
                    wRecData &= "," & ((MyRec("tb4_H0993")) + 0) 'H0993

                    '1行の出力
                    mySR.WriteLine(CNM_CUT(wRecData))
                    '出力件数カウント
                    OUTCNT += 1
                End While
            End If
            ' Closing here flushes the file on the normal path. Clearing SW_Open on the next line
            ' stops Finally from closing it again.
            mySR.Close()
            ' Cleared after the normal Close, so the Finally block skips the writer and only deals
            ' with the reader and the counters.
            SW_Open = False
        Catch ex As Exception
            ' Any failure inside the Try is rethrown with the method name prepended to the message
            ' and the original kept as the inner exception. The Finally block still runs before
            ' the exception leaves.
            Throw New System.Exception("HB01023CV " & ex.Message, ex)
        Finally
            ' Reached only when the Try did not finish. The writer is closed here so the file
            ' handle is released before the file may be deleted.
            If SW_Open = True Then
                mySR.Close()
            End If
            ' The reader is closed in every case where it was obtained, whether or not rows were
            ' read.
            If MyRec IsNot Nothing Then
                MyRec.Close()
            End If

            ' A file with no data lines is removed. For example, a month range with no matching
            ' rows leaves OUTCNT at 0, so the header-only file is deleted. This also runs after an
            ' exception, once the writer has been closed above.
            If OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)

            Else
                ' Only a call that wrote rows adds to HENCNT, so HENCNT accumulates the data lines
                ' written across calls that share it.
                HENCNT += OUTCNT
            End If

        End Try
        '処理終了
        HB01023CV = True
        ' Returns the True set on the line above. This point is reached only when no exception
        ' escaped the Try.
        Exit Function
    End Function

End Class
