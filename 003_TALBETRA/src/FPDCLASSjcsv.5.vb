' Exports one CSV file of joined yearly records. A single SQL statement is built up as a string:
' it selects 168 J-prefixed columns from five tables joined on NENDO, TCD and HCD, filtered by
' year and TCD, and by either one HCD or every HCD whose 保険者マスタ row has SEL=1. A header line is
' written first. Then each result row becomes one line: the year is converted by GetWareki2, HCD
' is padded to three digits, a name is looked up through Refer, and the 168 values follow in
' select order. The writer is closed on both the normal and the failure path. When no data row was
' written, the file is deleted; otherwise the row count is added to JISCNT. A failure inside the
' main block is rethrown with the function name prefixed to its message.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' CSV　①関節リウマチ（JB020_23CV）
    ''' </summary>
    ''' <param name="g選択"></param>
    ''' <param name="pPATH">ファイル名ふくむ絶対パスを指定してください。</param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <param name="pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    Public Function JB02023CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever produced a
        ' reader before trying to dispose it.
        Dim MyOdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Holds the SQL statement while it is built up piece by piece; nothing reaches the
        ' database until the full text, including WHERE and ORDER BY, is complete.
        Dim B As String = ""
        ' Reused for the header line and then for every data line, so it must be cleared before
        ' each new line is assembled.
        Dim Item As String = "" 'レコード内容保存用
        ' NA is True only while the writer is open and has not yet been closed on the normal path;
        ' the Finally block closes the writer only while NA is still True, so the normal path and
        ' the failure path do not both close it.
        Dim NA As Boolean = False
        ' Counts data lines written; it stays 0 when the query returns nothing or fails before the
        ' first line, and that zero is what makes the Finally block delete the file.
        Dim ReadCNT As Integer = 0

        ' Each column gets an alias made of its table prefix and its name, and the reader below
        ' looks values up by these aliases, such as tb1_J0181, not by position; the select order
        ' tb1, tb5, tb2, tb3, tb4 is repeated in the header and the data line, so a column added
        ' or moved here must be added or moved in both of them too.
        B = "SELECT "
        ' TCD, NENDO and HCD feed the name lookup, the converted year and the three-digit number;
        ' they are not written as raw fields.
        B = B & " tb1.TCD As tb1_TCD"
        B = B & ",tb1.NENDO As tb1_NENDO"
        B = B & ",tb1.HCD As tb1_HCD"
        ' tb1 supplies 24 columns, J018 through J025, each with suffixes 1, 2 and 3.
        B = B & ",tb1.J0181 As tb1_J0181"
        B = B & ",tb1.J0182 As tb1_J0182"
        B = B & ",tb1.J0183 As tb1_J0183"
        B = B & ",tb1.J0191 As tb1_J0191"
        B = B & ",tb1.J0192 As tb1_J0192"
        B = B & ",tb1.J0193 As tb1_J0193"
        B = B & ",tb1.J0201 As tb1_J0201"
        B = B & ",tb1.J0202 As tb1_J0202"
        B = B & ",tb1.J0203 As tb1_J0203"
        B = B & ",tb1.J0211 As tb1_J0211"
        B = B & ",tb1.J0212 As tb1_J0212"
        B = B & ",tb1.J0213 As tb1_J0213"
        B = B & ",tb1.J0221 As tb1_J0221"
        B = B & ",tb1.J0222 As tb1_J0222"
        B = B & ",tb1.J0223 As tb1_J0223"
        B = B & ",tb1.J0231 As tb1_J0231"
        B = B & ",tb1.J0232 As tb1_J0232"
        B = B & ",tb1.J0233 As tb1_J0233"
        B = B & ",tb1.J0241 As tb1_J0241"
        B = B & ",tb1.J0242 As tb1_J0242"
        B = B & ",tb1.J0243 As tb1_J0243"
        B = B & ",tb1.J0251 As tb1_J0251"
        B = B & ",tb1.J0252 As tb1_J0252"
        B = B & ",tb1.J0253 As tb1_J0253"
        ' tb5 supplies 24 columns, J209 through J216, each with suffixes 1 to 3; they sit between
        ' the tb1 and tb2 blocks in the header and in the data line alike.
        B = B & ",tb5.J2091 As tb5_J2091"
        B = B & ",tb5.J2092 As tb5_J2092"
        B = B & ",tb5.J2093 As tb5_J2093"
        B = B & ",tb5.J2101 As tb5_J2101"
        B = B & ",tb5.J2102 As tb5_J2102"
        B = B & ",tb5.J2103 As tb5_J2103"
        B = B & ",tb5.J2111 As tb5_J2111"
        B = B & ",tb5.J2112 As tb5_J2112"
        B = B & ",tb5.J2113 As tb5_J2113"
        B = B & ",tb5.J2121 As tb5_J2121"
        B = B & ",tb5.J2122 As tb5_J2122"
        B = B & ",tb5.J2123 As tb5_J2123"
        B = B & ",tb5.J2131 As tb5_J2131"
        B = B & ",tb5.J2132 As tb5_J2132"
        B = B & ",tb5.J2133 As tb5_J2133"
        B = B & ",tb5.J2141 As tb5_J2141"
        B = B & ",tb5.J2142 As tb5_J2142"
        B = B & ",tb5.J2143 As tb5_J2143"
        B = B & ",tb5.J2151 As tb5_J2151"
        B = B & ",tb5.J2152 As tb5_J2152"
        B = B & ",tb5.J2153 As tb5_J2153"
        B = B & ",tb5.J2161 As tb5_J2161"
        B = B & ",tb5.J2162 As tb5_J2162"
        B = B & ",tb5.J2163 As tb5_J2163"
        ' tb2 supplies 48 columns in two runs, J076 through J083 and then J309 through J316, each
        ' code with suffixes 1 to 3.
        B = B & ",tb2.J0761 As tb2_J0761"
        B = B & ",tb2.J0762 As tb2_J0762"
        B = B & ",tb2.J0763 As tb2_J0763"
        B = B & ",tb2.J0771 As tb2_J0771"
        B = B & ",tb2.J0772 As tb2_J0772"
        B = B & ",tb2.J0773 As tb2_J0773"
        B = B & ",tb2.J0781 As tb2_J0781"
        B = B & ",tb2.J0782 As tb2_J0782"
        B = B & ",tb2.J0783 As tb2_J0783"
        B = B & ",tb2.J0791 As tb2_J0791"
        B = B & ",tb2.J0792 As tb2_J0792"
        B = B & ",tb2.J0793 As tb2_J0793"
        B = B & ",tb2.J0801 As tb2_J0801"
        B = B & ",tb2.J0802 As tb2_J0802"
        B = B & ",tb2.J0803 As tb2_J0803"
        B = B & ",tb2.J0811 As tb2_J0811"
        B = B & ",tb2.J0812 As tb2_J0812"
        B = B & ",tb2.J0813 As tb2_J0813"
        B = B & ",tb2.J0821 As tb2_J0821"
        B = B & ",tb2.J0822 As tb2_J0822"
        B = B & ",tb2.J0823 As tb2_J0823"
        B = B & ",tb2.J0831 As tb2_J0831"
        B = B & ",tb2.J0832 As tb2_J0832"
        B = B & ",tb2.J0833 As tb2_J0833"
        B = B & ",tb2.J3091 As tb2_J3091"
        B = B & ",tb2.J3092 As tb2_J3092"
        B = B & ",tb2.J3093 As tb2_J3093"
        B = B & ",tb2.J3101 As tb2_J3101"
        B = B & ",tb2.J3102 As tb2_J3102"
        B = B & ",tb2.J3103 As tb2_J3103"
        B = B & ",tb2.J3111 As tb2_J3111"
        B = B & ",tb2.J3112 As tb2_J3112"
        B = B & ",tb2.J3113 As tb2_J3113"
        B = B & ",tb2.J3121 As tb2_J3121"
        B = B & ",tb2.J3122 As tb2_J3122"
        B = B & ",tb2.J3123 As tb2_J3123"
        B = B & ",tb2.J3131 As tb2_J3131"
        B = B & ",tb2.J3132 As tb2_J3132"
        B = B & ",tb2.J3133 As tb2_J3133"
        B = B & ",tb2.J3141 As tb2_J3141"
        B = B & ",tb2.J3142 As tb2_J3142"
        B = B & ",tb2.J3143 As tb2_J3143"
        B = B & ",tb2.J3151 As tb2_J3151"
        B = B & ",tb2.J3152 As tb2_J3152"
        B = B & ",tb2.J3153 As tb2_J3153"
        B = B & ",tb2.J3161 As tb2_J3161"
        B = B & ",tb2.J3162 As tb2_J3162"
        B = B & ",tb2.J3163 As tb2_J3163"
        ' tb3 likewise supplies 48 columns, J084 through J091 followed by J109 through J116.
        B = B & ",tb3.J0841 As tb3_J0841"
        B = B & ",tb3.J0842 As tb3_J0842"
        B = B & ",tb3.J0843 As tb3_J0843"
        B = B & ",tb3.J0851 As tb3_J0851"
        B = B & ",tb3.J0852 As tb3_J0852"
        B = B & ",tb3.J0853 As tb3_J0853"
        B = B & ",tb3.J0861 As tb3_J0861"
        B = B & ",tb3.J0862 As tb3_J0862"
        B = B & ",tb3.J0863 As tb3_J0863"
        B = B & ",tb3.J0871 As tb3_J0871"
        B = B & ",tb3.J0872 As tb3_J0872"
        B = B & ",tb3.J0873 As tb3_J0873"
        B = B & ",tb3.J0881 As tb3_J0881"
        B = B & ",tb3.J0882 As tb3_J0882"
        B = B & ",tb3.J0883 As tb3_J0883"
        B = B & ",tb3.J0891 As tb3_J0891"
        B = B & ",tb3.J0892 As tb3_J0892"
        B = B & ",tb3.J0893 As tb3_J0893"
        B = B & ",tb3.J0901 As tb3_J0901"
        B = B & ",tb3.J0902 As tb3_J0902"
        B = B & ",tb3.J0903 As tb3_J0903"
        B = B & ",tb3.J0911 As tb3_J0911"
        B = B & ",tb3.J0912 As tb3_J0912"
        B = B & ",tb3.J0913 As tb3_J0913"
        B = B & ",tb3.J1091 As tb3_J1091"
        B = B & ",tb3.J1092 As tb3_J1092"
        B = B & ",tb3.J1093 As tb3_J1093"
        B = B & ",tb3.J1101 As tb3_J1101"
        B = B & ",tb3.J1102 As tb3_J1102"
        B = B & ",tb3.J1103 As tb3_J1103"
        B = B & ",tb3.J1111 As tb3_J1111"
        B = B & ",tb3.J1112 As tb3_J1112"
        B = B & ",tb3.J1113 As tb3_J1113"
        B = B & ",tb3.J1121 As tb3_J1121"
        B = B & ",tb3.J1122 As tb3_J1122"
        B = B & ",tb3.J1123 As tb3_J1123"
        B = B & ",tb3.J1131 As tb3_J1131"
        B = B & ",tb3.J1132 As tb3_J1132"
        B = B & ",tb3.J1133 As tb3_J1133"
        B = B & ",tb3.J1141 As tb3_J1141"
        B = B & ",tb3.J1142 As tb3_J1142"
        B = B & ",tb3.J1143 As tb3_J1143"
        B = B & ",tb3.J1151 As tb3_J1151"
        B = B & ",tb3.J1152 As tb3_J1152"
        B = B & ",tb3.J1153 As tb3_J1153"
        B = B & ",tb3.J1161 As tb3_J1161"
        B = B & ",tb3.J1162 As tb3_J1162"
        B = B & ",tb3.J1163 As tb3_J1163"
        ' tb4 ends the list with 24 columns, J092 through J099, which brings the J columns to 168
        ' in all (24+24+48+48+24).
        B = B & ",tb4.J0921 As tb4_J0921"
        B = B & ",tb4.J0922 As tb4_J0922"
        B = B & ",tb4.J0923 As tb4_J0923"
        B = B & ",tb4.J0931 As tb4_J0931"
        B = B & ",tb4.J0932 As tb4_J0932"
        B = B & ",tb4.J0933 As tb4_J0933"
        B = B & ",tb4.J0941 As tb4_J0941"
        B = B & ",tb4.J0942 As tb4_J0942"
        B = B & ",tb4.J0943 As tb4_J0943"
        B = B & ",tb4.J0951 As tb4_J0951"
        B = B & ",tb4.J0952 As tb4_J0952"
        B = B & ",tb4.J0953 As tb4_J0953"
        B = B & ",tb4.J0961 As tb4_J0961"
        B = B & ",tb4.J0962 As tb4_J0962"
        B = B & ",tb4.J0963 As tb4_J0963"
        B = B & ",tb4.J0971 As tb4_J0971"
        B = B & ",tb4.J0972 As tb4_J0972"
        B = B & ",tb4.J0973 As tb4_J0973"
        B = B & ",tb4.J0981 As tb4_J0981"
        B = B & ",tb4.J0982 As tb4_J0982"
        B = B & ",tb4.J0983 As tb4_J0983"
        B = B & ",tb4.J0991 As tb4_J0991"
        B = B & ",tb4.J0992 As tb4_J0992"
        B = B & ",tb4.J0993 As tb4_J0993"
        ' tb1 drives the query, and the other four tables are inner-joined on the same three keys,
        ' so a key combination missing from any one of them drops the whole row from the export.
        B = B & " from JISKT22 As tb1 "
        B = B & " inner join JISKT222 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        B = B & " inner join JISKT223 As tb3 On tb1.NENDO =  tb3.NENDO And tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD"
        B = B & " inner join JISKT224 As tb4 On tb1.NENDO =  tb4.NENDO And tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD"
        B = B & " inner join JISKT225 As tb5 On tb1.NENDO =  tb5.NENDO And tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD"

        ' The year goes in as a quoted literal with any single quote doubled; TCD and HCD go
        ' through Val and the invariant culture, so "13" becomes 13 and text with no leading
        ' digits becomes 0. g選択 is pasted in as a number: 0 takes only the given HCD, 1 takes
        ' every HCD whose 保険者マスタ row for that TCD has SEL=1 (a missing master row gives NULL and
        ' excludes it), and any other value matches nothing. HCD must also lie between 300 and 887
        ' inclusive, so HCD 250 with g選択=0 returns no rows.
        B = B & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
         & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) _
         & " and " & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) _
         & " and " & g選択 & "=0)" _
         & " or " _
         & " (" _
         & "(select SEL from 保険者マスタ where TCD=tb1.TCD " _
         & " and " & " HCD=tb1.HCD)=1 " _
         & " and " & g選択 & "=1" _
         & ")" _
         & ")" _
         & " and tb1.HCD between 300 and 887 " _
         & " and " & " tb1.NENDO=tb5.NENDO " _
         & " and " & " tb1.TCD=tb5.TCD " _
         & " and " & " tb1.HCD=tb5.HCD " _
         & ""
        ' NENDO is fixed by the WHERE clause, so the rows are in effect ordered by HCD ascending,
        ' and the CSV lines appear in that order.
        B = B & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        '----------------CSV書き込み用
        JB02023CV = False
        ' Code page 932 is used for the whole file, header included, so the Japanese header texts
        ' and the looked-up names are written in that code page rather than in the StreamWriter
        ' default.
        Dim ENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is overwritten. This call sits outside the
        ' Try, so if the path cannot be opened, the exception reaches the caller without the
        ' function-name prefix and the Finally cleanup does not run.
        Dim sw As New System.IO.StreamWriter(pPATH, False, ENC)
        ' Set only after the writer exists, so the Finally block never calls Close on a writer
        ' that was never created.
        NA = True
        Try
            Item = ""
            ' The header always has 171 fields: year, number and name, then the 168 J codes in the
            ' same tb1, tb5, tb2, tb3, tb4 order as the select list. Every header field is wrapped
            ' in double quotes, which the VB literal writes as doubled quotes.
            Item = Item & """年度"""
            Item = Item & ",""保険者番号"""
            Item = Item & ",""保険者名"""
            Item = Item & ",""J0181"""
            Item = Item & ",""J0182"""
            Item = Item & ",""J0183"""
            Item = Item & ",""J0191"""
            Item = Item & ",""J0192"""
            Item = Item & ",""J0193"""
            Item = Item & ",""J0201"""
            Item = Item & ",""J0202"""
            Item = Item & ",""J0203"""
            Item = Item & ",""J0211"""
            Item = Item & ",""J0212"""
            Item = Item & ",""J0213"""
            Item = Item & ",""J0221"""
            Item = Item & ",""J0222"""
            Item = Item & ",""J0223"""
            Item = Item & ",""J0231"""
            Item = Item & ",""J0232"""
            Item = Item & ",""J0233"""
            Item = Item & ",""J0241"""
            Item = Item & ",""J0242"""
            Item = Item & ",""J0243"""
            Item = Item & ",""J0251"""
            Item = Item & ",""J0252"""
            Item = Item & ",""J0253"""
            ' The tb5 codes J2091 to J2163 follow straight after tb1, mirroring the select list
            ' rather than numeric order.
            Item = Item & ",""J2091"""
            Item = Item & ",""J2092"""
            Item = Item & ",""J2093"""
            Item = Item & ",""J2101"""
            Item = Item & ",""J2102"""
            Item = Item & ",""J2103"""
            Item = Item & ",""J2111"""
            Item = Item & ",""J2112"""
            Item = Item & ",""J2113"""
            Item = Item & ",""J2121"""
            Item = Item & ",""J2122"""
            Item = Item & ",""J2123"""
            Item = Item & ",""J2131"""
            Item = Item & ",""J2132"""
            Item = Item & ",""J2133"""
            Item = Item & ",""J2141"""
            Item = Item & ",""J2142"""
            Item = Item & ",""J2143"""
            Item = Item & ",""J2151"""
            Item = Item & ",""J2152"""
            Item = Item & ",""J2153"""
            Item = Item & ",""J2161"""
            Item = Item & ",""J2162"""
            Item = Item & ",""J2163"""
            ' tb2 headers: J0761 to J0833, then J3091 to J3163.
            Item = Item & ",""J0761"""
            Item = Item & ",""J0762"""
            Item = Item & ",""J0763"""
            Item = Item & ",""J0771"""
            Item = Item & ",""J0772"""
            Item = Item & ",""J0773"""
            Item = Item & ",""J0781"""
            Item = Item & ",""J0782"""
            Item = Item & ",""J0783"""
            Item = Item & ",""J0791"""
            Item = Item & ",""J0792"""
            Item = Item & ",""J0793"""
            Item = Item & ",""J0801"""
            Item = Item & ",""J0802"""
            Item = Item & ",""J0803"""
            Item = Item & ",""J0811"""
            Item = Item & ",""J0812"""
            Item = Item & ",""J0813"""
            Item = Item & ",""J0821"""
            Item = Item & ",""J0822"""
            Item = Item & ",""J0823"""
            Item = Item & ",""J0831"""
            Item = Item & ",""J0832"""
            Item = Item & ",""J0833"""
            Item = Item & ",""J3091"""
            Item = Item & ",""J3092"""
            Item = Item & ",""J3093"""
            Item = Item & ",""J3101"""
            Item = Item & ",""J3102"""
            Item = Item & ",""J3103"""
            Item = Item & ",""J3111"""
            Item = Item & ",""J3112"""
            Item = Item & ",""J3113"""
            Item = Item & ",""J3121"""
            Item = Item & ",""J3122"""
            Item = Item & ",""J3123"""
            Item = Item & ",""J3131"""
            Item = Item & ",""J3132"""
            Item = Item & ",""J3133"""
            Item = Item & ",""J3141"""
            Item = Item & ",""J3142"""
            Item = Item & ",""J3143"""
            Item = Item & ",""J3151"""
            Item = Item & ",""J3152"""
            Item = Item & ",""J3153"""
            Item = Item & ",""J3161"""
            Item = Item & ",""J3162"""
            Item = Item & ",""J3163"""
            ' tb3 headers: J0841 to J0913, then J1091 to J1163.
            Item = Item & ",""J0841"""
            Item = Item & ",""J0842"""
            Item = Item & ",""J0843"""
            Item = Item & ",""J0851"""
            Item = Item & ",""J0852"""
            Item = Item & ",""J0853"""
            Item = Item & ",""J0861"""
            Item = Item & ",""J0862"""
            Item = Item & ",""J0863"""
            Item = Item & ",""J0871"""
            Item = Item & ",""J0872"""
            Item = Item & ",""J0873"""
            Item = Item & ",""J0881"""
            Item = Item & ",""J0882"""
            Item = Item & ",""J0883"""
            Item = Item & ",""J0891"""
            Item = Item & ",""J0892"""
            Item = Item & ",""J0893"""
            Item = Item & ",""J0901"""
            Item = Item & ",""J0902"""
            Item = Item & ",""J0903"""
            Item = Item & ",""J0911"""
            Item = Item & ",""J0912"""
            Item = Item & ",""J0913"""
            Item = Item & ",""J1091"""
            Item = Item & ",""J1092"""
            Item = Item & ",""J1093"""
            Item = Item & ",""J1101"""
            Item = Item & ",""J1102"""
            Item = Item & ",""J1103"""
            Item = Item & ",""J1111"""
            Item = Item & ",""J1112"""
            Item = Item & ",""J1113"""
            Item = Item & ",""J1121"""
            Item = Item & ",""J1122"""
            Item = Item & ",""J1123"""
            Item = Item & ",""J1131"""
            Item = Item & ",""J1132"""
            Item = Item & ",""J1133"""
            Item = Item & ",""J1141"""
            Item = Item & ",""J1142"""
            Item = Item & ",""J1143"""
            Item = Item & ",""J1151"""
            Item = Item & ",""J1152"""
            Item = Item & ",""J1153"""
            Item = Item & ",""J1161"""
            Item = Item & ",""J1162"""
            Item = Item & ",""J1163"""
            ' tb4 headers: J0921 to J0993, the last 24 fields.
            Item = Item & ",""J0921"""
            Item = Item & ",""J0922"""
            Item = Item & ",""J0923"""
            Item = Item & ",""J0931"""
            Item = Item & ",""J0932"""
            Item = Item & ",""J0933"""
            Item = Item & ",""J0941"""
            Item = Item & ",""J0942"""
            Item = Item & ",""J0943"""
            Item = Item & ",""J0951"""
            Item = Item & ",""J0952"""
            Item = Item & ",""J0953"""
            Item = Item & ",""J0961"""
            Item = Item & ",""J0962"""
            Item = Item & ",""J0963"""
            Item = Item & ",""J0971"""
            Item = Item & ",""J0972"""
            Item = Item & ",""J0973"""
            Item = Item & ",""J0981"""
            Item = Item & ",""J0982"""
            Item = Item & ",""J0983"""
            Item = Item & ",""J0991"""
            Item = Item & ",""J0992"""
            Item = Item & ",""J0993"""
            ' The header is written before the query runs, so a file exists even if the query
            ' fails or returns nothing; in both cases the Finally block removes it.
            sw.WriteLine(Item)
            '-----------------------------------------
            MyOdbcReader = DBJ.ExecuteSql2(B, -1)

            ' With no rows the loop is skipped, ReadCNT stays 0 and the header-only file is
            ' deleted in the Finally block.
            If MyOdbcReader.HasRows = True Then

                ' Each Read moves to the next joined row, and each row produces exactly one CSV
                ' line.
                Do Until MyOdbcReader.Read = False
                    ' Without this reset, each line would start with the whole text of the line
                    ' before it.
                    Item = ""
                    ' The first field is NENDO converted by GetWareki2 with the format ggJJ年度 and
                    ' wrapped in double quotes, like the 年度 header.
                    Item = Item & """" & GetWareki2(MyOdbcReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' HCD is formatted with "000" and left unquoted, so 305 is written as 305 and
                    ' a value such as 45 would become 045.
                    Item = Item & "," & Val(MyOdbcReader("tb1_HCD")).ToString("000")
                    ' The name comes from Refer on 保険者マスタ, using this row's TCD and HCD. A
                    ' non-empty result is wrapped in double quotes; an empty one leaves the field
                    ' empty but still emits its comma, so the line keeps 171 fields. Refer is
                    ' called twice with the same arguments, once for the test and once for the
                    ' value.
                    Item = Item & "," & If(Refer("保険者マスタ", "HNM", _
                                                                            "TCD=" & MyOdbcReader("tb1_TCD") & " AND " & _
                                                                            "HCD" & "=" & MyOdbcReader("tb1_HCD")) <> "", _
                                                                            """" & _
                                                                            Refer("保険者マスタ", "HNM", _
                                                                            "TCD=" & MyOdbcReader("tb1_TCD") & " AND " & _
                                                                            "HCD" & "=" & MyOdbcReader("tb1_HCD")) & """", _
                                                                            "")

                    ' The 168 values are appended in select order with no quoting and no
                    ' formatting, each in whatever text form the & operator gives for the reader's
                    ' value.
                    Item = Item & "," & MyOdbcReader("tb1_J0181")
                    Item = Item & "," & MyOdbcReader("tb1_J0182")
                    Item = Item & "," & MyOdbcReader("tb1_J0183")
                    Item = Item & "," & MyOdbcReader("tb1_J0191")
                    Item = Item & "," & MyOdbcReader("tb1_J0192")
                    Item = Item & "," & MyOdbcReader("tb1_J0193")
                    Item = Item & "," & MyOdbcReader("tb1_J0201")
                    Item = Item & "," & MyOdbcReader("tb1_J0202")
                    Item = Item & "," & MyOdbcReader("tb1_J0203")
                    Item = Item & "," & MyOdbcReader("tb1_J0211")
                    Item = Item & "," & MyOdbcReader("tb1_J0212")
                    Item = Item & "," & MyOdbcReader("tb1_J0213")
                    Item = Item & "," & MyOdbcReader("tb1_J0221")
                    Item = Item & "," & MyOdbcReader("tb1_J0222")
                    Item = Item & "," & MyOdbcReader("tb1_J0223")
                    Item = Item & "," & MyOdbcReader("tb1_J0231")
                    Item = Item & "," & MyOdbcReader("tb1_J0232")
                    Item = Item & "," & MyOdbcReader("tb1_J0233")
                    Item = Item & "," & MyOdbcReader("tb1_J0241")
                    Item = Item & "," & MyOdbcReader("tb1_J0242")
                    Item = Item & "," & MyOdbcReader("tb1_J0243")
                    Item = Item & "," & MyOdbcReader("tb1_J0251")
                    Item = Item & "," & MyOdbcReader("tb1_J0252")
                    Item = Item & "," & MyOdbcReader("tb1_J0253")
                    ' The tb5 values come next, after tb1 and not after tb4, matching the header.
                    Item = Item & "," & MyOdbcReader("tb5_J2091")
                    Item = Item & "," & MyOdbcReader("tb5_J2092")
                    Item = Item & "," & MyOdbcReader("tb5_J2093")
                    Item = Item & "," & MyOdbcReader("tb5_J2101")
                    Item = Item & "," & MyOdbcReader("tb5_J2102")
                    Item = Item & "," & MyOdbcReader("tb5_J2103")
                    Item = Item & "," & MyOdbcReader("tb5_J2111")
                    Item = Item & "," & MyOdbcReader("tb5_J2112")
                    Item = Item & "," & MyOdbcReader("tb5_J2113")
                    Item = Item & "," & MyOdbcReader("tb5_J2121")
                    Item = Item & "," & MyOdbcReader("tb5_J2122")
                    Item = Item & "," & MyOdbcReader("tb5_J2123")
                    Item = Item & "," & MyOdbcReader("tb5_J2131")
                    Item = Item & "," & MyOdbcReader("tb5_J2132")
                    Item = Item & "," & MyOdbcReader("tb5_J2133")
                    Item = Item & "," & MyOdbcReader("tb5_J2141")
                    Item = Item & "," & MyOdbcReader("tb5_J2142")
                    Item = Item & "," & MyOdbcReader("tb5_J2143")
                    Item = Item & "," & MyOdbcReader("tb5_J2151")
                    Item = Item & "," & MyOdbcReader("tb5_J2152")
                    Item = Item & "," & MyOdbcReader("tb5_J2153")
                    Item = Item & "," & MyOdbcReader("tb5_J2161")
                    Item = Item & "," & MyOdbcReader("tb5_J2162")
                    Item = Item & "," & MyOdbcReader("tb5_J2163")
                    ' The tb2 values: the J076 to J083 run, then J309 to J316.
                    Item = Item & "," & MyOdbcReader("tb2_J0761")
                    Item = Item & "," & MyOdbcReader("tb2_J0762")
                    Item = Item & "," & MyOdbcReader("tb2_J0763")
                    Item = Item & "," & MyOdbcReader("tb2_J0771")
                    Item = Item & "," & MyOdbcReader("tb2_J0772")
                    Item = Item & "," & MyOdbcReader("tb2_J0773")
                    Item = Item & "," & MyOdbcReader("tb2_J0781")
                    Item = Item & "," & MyOdbcReader("tb2_J0782")
                    Item = Item & "," & MyOdbcReader("tb2_J0783")
                    Item = Item & "," & MyOdbcReader("tb2_J0791")
                    Item = Item & "," & MyOdbcReader("tb2_J0792")
                    Item = Item & "," & MyOdbcReader("tb2_J0793")
                    Item = Item & "," & MyOdbcReader("tb2_J0801")
                    Item = Item & "," & MyOdbcReader("tb2_J0802")
                    Item = Item & "," & MyOdbcReader("tb2_J0803")
                    Item = Item & "," & MyOdbcReader("tb2_J0811")
                    Item = Item & "," & MyOdbcReader("tb2_J0812")
                    Item = Item & "," & MyOdbcReader("tb2_J0813")
                    Item = Item & "," & MyOdbcReader("tb2_J0821")
                    Item = Item & "," & MyOdbcReader("tb2_J0822")
                    Item = Item & "," & MyOdbcReader("tb2_J0823")
                    Item = Item & "," & MyOdbcReader("tb2_J0831")
                    Item = Item & "," & MyOdbcReader("tb2_J0832")
                    Item = Item & "," & MyOdbcReader("tb2_J0833")
                    Item = Item & "," & MyOdbcReader("tb2_J3091")
                    Item = Item & "," & MyOdbcReader("tb2_J3092")
                    Item = Item & "," & MyOdbcReader("tb2_J3093")
                    Item = Item & "," & MyOdbcReader("tb2_J3101")
                    Item = Item & "," & MyOdbcReader("tb2_J3102")
                    Item = Item & "," & MyOdbcReader("tb2_J3103")
                    Item = Item & "," & MyOdbcReader("tb2_J3111")
                    Item = Item & "," & MyOdbcReader("tb2_J3112")
                    Item = Item & "," & MyOdbcReader("tb2_J3113")
                    Item = Item & "," & MyOdbcReader("tb2_J3121")
                    Item = Item & "," & MyOdbcReader("tb2_J3122")
                    Item = Item & "," & MyOdbcReader("tb2_J3123")
                    Item = Item & "," & MyOdbcReader("tb2_J3131")
                    Item = Item & "," & MyOdbcReader("tb2_J3132")
                    Item = Item & "," & MyOdbcReader("tb2_J3133")
                    Item = Item & "," & MyOdbcReader("tb2_J3141")
                    Item = Item & "," & MyOdbcReader("tb2_J3142")
                    Item = Item & "," & MyOdbcReader("tb2_J3143")
                    Item = Item & "," & MyOdbcReader("tb2_J3151")
                    Item = Item & "," & MyOdbcReader("tb2_J3152")
                    Item = Item & "," & MyOdbcReader("tb2_J3153")
                    Item = Item & "," & MyOdbcReader("tb2_J3161")
                    Item = Item & "," & MyOdbcReader("tb2_J3162")
                    Item = Item & "," & MyOdbcReader("tb2_J3163")
                    ' The tb3 values: J084 to J091, then J109 to J116.
                    Item = Item & "," & MyOdbcReader("tb3_J0841")
                    Item = Item & "," & MyOdbcReader("tb3_J0842")
                    Item = Item & "," & MyOdbcReader("tb3_J0843")
                    Item = Item & "," & MyOdbcReader("tb3_J0851")
                    Item = Item & "," & MyOdbcReader("tb3_J0852")
                    Item = Item & "," & MyOdbcReader("tb3_J0853")
                    Item = Item & "," & MyOdbcReader("tb3_J0861")
                    Item = Item & "," & MyOdbcReader("tb3_J0862")
                    Item = Item & "," & MyOdbcReader("tb3_J0863")
                    Item = Item & "," & MyOdbcReader("tb3_J0871")
                    Item = Item & "," & MyOdbcReader("tb3_J0872")
                    Item = Item & "," & MyOdbcReader("tb3_J0873")
                    Item = Item & "," & MyOdbcReader("tb3_J0881")
                    Item = Item & "," & MyOdbcReader("tb3_J0882")
                    Item = Item & "," & MyOdbcReader("tb3_J0883")
                    Item = Item & "," & MyOdbcReader("tb3_J0891")
                    Item = Item & "," & MyOdbcReader("tb3_J0892")
                    Item = Item & "," & MyOdbcReader("tb3_J0893")
                    Item = Item & "," & MyOdbcReader("tb3_J0901")
                    Item = Item & "," & MyOdbcReader("tb3_J0902")
                    Item = Item & "," & MyOdbcReader("tb3_J0903")
                    Item = Item & "," & MyOdbcReader("tb3_J0911")
                    Item = Item & "," & MyOdbcReader("tb3_J0912")
                    Item = Item & "," & MyOdbcReader("tb3_J0913")
                    Item = Item & "," & MyOdbcReader("tb3_J1091")
                    Item = Item & "," & MyOdbcReader("tb3_J1092")
                    Item = Item & "," & MyOdbcReader("tb3_J1093")
                    Item = Item & "," & MyOdbcReader("tb3_J1101")
                    Item = Item & "," & MyOdbcReader("tb3_J1102")
                    Item = Item & "," & MyOdbcReader("tb3_J1103")
                    Item = Item & "," & MyOdbcReader("tb3_J1111")
                    Item = Item & "," & MyOdbcReader("tb3_J1112")
                    Item = Item & "," & MyOdbcReader("tb3_J1113")
                    Item = Item & "," & MyOdbcReader("tb3_J1121")
                    Item = Item & "," & MyOdbcReader("tb3_J1122")
                    Item = Item & "," & MyOdbcReader("tb3_J1123")
                    Item = Item & "," & MyOdbcReader("tb3_J1131")
                    Item = Item & "," & MyOdbcReader("tb3_J1132")
                    Item = Item & "," & MyOdbcReader("tb3_J1133")
                    Item = Item & "," & MyOdbcReader("tb3_J1141")
                    Item = Item & "," & MyOdbcReader("tb3_J1142")
                    Item = Item & "," & MyOdbcReader("tb3_J1143")
                    Item = Item & "," & MyOdbcReader("tb3_J1151")
                    Item = Item & "," & MyOdbcReader("tb3_J1152")
                    Item = Item & "," & MyOdbcReader("tb3_J1153")
                    Item = Item & "," & MyOdbcReader("tb3_J1161")
                    Item = Item & "," & MyOdbcReader("tb3_J1162")
                    Item = Item & "," & MyOdbcReader("tb3_J1163")
                    ' The tb4 values close the line, matching the last 24 header fields.
                    Item = Item & "," & MyOdbcReader("tb4_J0921")
                    Item = Item & "," & MyOdbcReader("tb4_J0922")
                    Item = Item & "," & MyOdbcReader("tb4_J0923")
                    Item = Item & "," & MyOdbcReader("tb4_J0931")
                    Item = Item & "," & MyOdbcReader("tb4_J0932")
                    Item = Item & "," & MyOdbcReader("tb4_J0933")
                    Item = Item & "," & MyOdbcReader("tb4_J0941")
                    Item = Item & "," & MyOdbcReader("tb4_J0942")
                    Item = Item & "," & MyOdbcReader("tb4_J0943")
                    Item = Item & "," & MyOdbcReader("tb4_J0951")
                    Item = Item & "," & MyOdbcReader("tb4_J0952")
                    Item = Item & "," & MyOdbcReader("tb4_J0953")
                    Item = Item & "," & MyOdbcReader("tb4_J0961")
                    Item = Item & "," & MyOdbcReader("tb4_J0962")
                    Item = Item & "," & MyOdbcReader("tb4_J0963")
                    Item = Item & "," & MyOdbcReader("tb4_J0971")
                    Item = Item & "," & MyOdbcReader("tb4_J0972")
                    Item = Item & "," & MyOdbcReader("tb4_J0973")
                    Item = Item & "," & MyOdbcReader("tb4_J0981")
                    Item = Item & "," & MyOdbcReader("tb4_J0982")
                    Item = Item & "," & MyOdbcReader("tb4_J0983")
                    Item = Item & "," & MyOdbcReader("tb4_J0991")
                    Item = Item & "," & MyOdbcReader("tb4_J0992")
                    Item = Item & "," & MyOdbcReader("tb4_J0993")
                    ' Data lines pass through CNM_CUT before being written, while the header was
                    ' written as it was, so whatever CNM_CUT changes applies to data lines only.
                    sw.WriteLine(CNM_CUT(Item))
                    ' Incremented only after the line is written, so a failure partway through a
                    ' row leaves that row out of the count.
                    ReadCNT += 1
                Loop
            End If
            ' Close on the normal path flushes the buffered text, so the file on disk is complete
            ' only after this call.
            sw.Close()
            ' Cleared right after closing so the Finally block does not close the writer a second
            ' time.
            NA = False
        Catch ex As Exception
            ' Keeps the original exception as the inner exception and prefixes the function name
            ' to the message. Because this rethrows, the final True assignment is never reached
            ' after a failure.
            Throw New System.Exception("JB02023CV " & ex.Message, ex)
        Finally
            ' NA is still True only when something failed before the normal Close, so this closes
            ' the writer on the failure path.
            If NA = True Then
                sw.Close()
            End If
            ' Runs after success and failure alike: with zero lines written, the file holds at
            ' most the header and is deleted. After a failure partway through, ReadCNT is above 0,
            ' so the partial file is kept and its lines are still counted.
            If ReadCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                ' JISCNT is not local to this function and keeps its value across calls; this call
                ' adds only the lines it wrote.
                JISCNT += ReadCNT
            End If
            ' MyOdbcReader is still Nothing when ExecuteSql2 threw or was never reached, so it is
            ' checked before Dispose.
            If MyOdbcReader IsNot Nothing Then
                MyOdbcReader.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so the result is True even when nothing matched
        ' and the file was deleted; the return value alone does not tell whether anything was
        ' exported.
        JB02023CV = True
    End Function

End Class
