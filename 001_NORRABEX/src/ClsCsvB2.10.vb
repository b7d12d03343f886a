' JB02023CV exports one CSV file built from a five-table join on NENDO, TCD and HCD, filtered by
' the year, TCD and HCD selection passed in, and written with code page 932. It writes a quoted
' header line first. It then runs the query through dbj.ExecuteSql2 and writes one line per row:
' the year formatted by GetWareki2, the HCD padded to three digits, the HNM name found through
' Refer in 保険者マスタ, and 168 value columns in header order. Each data line passes through CNM_CUT
' before it is written, and wCnt counts the lines written. The Finally block deletes the file when
' no rows were written or the Try did not finish; otherwise it adds wCnt to the shared counter
' BETCNT.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsCsvB2


    ''' <summary>
    ''' Returns True whenever it completes without an exception, and any failure inside the Try
    ''' leaves as an exception whose message starts with JB02023CV. g選択 picks the row filter: 0
    ''' exports only the HCD given in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 exports every HCD marked SEL=1 in 保険者マスタ
    ''' for that TCD. pﾈﾝﾄﾞ is matched as text against NENDO. pPATH is overwritten, then kept or
    ''' deleted depending on how many rows were written.
    ''' </summary>
    Public Function JB02023CV(ByVal g選択 As Integer, ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Holds the reader returned by dbj.ExecuteSql2. It starts as Nothing, so the Finally block
        ' can tell whether the query returned before a failure.
        Dim tas As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wSQL As String = ""
        Dim ssQRY As String = ""
        ' Set to True once the writer exists and cleared only after the normal close at the end of
        ' the Try. In Finally, a True value therefore means the Try did not run to completion.
        Dim flgOpen As Boolean = False
        ' Counts the data lines written. The Finally block uses it to decide whether the file is
        ' kept and to update BETCNT.
        Dim wCnt As Integer = 0

        ' The select list holds TCD, NENDO and HCD plus 168 value columns, in the order tb1, tb5,
        ' tb2, tb3, tb4. The header and the row loop list those 168 columns in the same order. A
        ' column added here must be added at the same position in both places, or the CSV fields
        ' will no longer line up with their headings.
        wSQL = "SELECT "
        wSQL &= " tb1.TCD As tb1_TCD"
        wSQL &= ",tb1.NENDO As tb1_NENDO"
        wSQL &= ",tb1.HCD As tb1_HCD"
        wSQL &= ",tb1.J0181 As tb1_J0181"
        wSQL &= ",tb1.J0182 As tb1_J0182"
        wSQL &= ",tb1.J0183 As tb1_J0183"
        wSQL &= ",tb1.J0191 As tb1_J0191"
        wSQL &= ",tb1.J0192 As tb1_J0192"
        wSQL &= ",tb1.J0193 As tb1_J0193"
        wSQL &= ",tb1.J0201 As tb1_J0201"
        wSQL &= ",tb1.J0202 As tb1_J0202"
        wSQL &= ",tb1.J0203 As tb1_J0203"
        wSQL &= ",tb1.J0211 As tb1_J0211"
        wSQL &= ",tb1.J0212 As tb1_J0212"
        wSQL &= ",tb1.J0213 As tb1_J0213"
        wSQL &= ",tb1.J0221 As tb1_J0221"
        wSQL &= ",tb1.J0222 As tb1_J0222"
        wSQL &= ",tb1.J0223 As tb1_J0223"
        wSQL &= ",tb1.J0231 As tb1_J0231"
        wSQL &= ",tb1.J0232 As tb1_J0232"
        wSQL &= ",tb1.J0233 As tb1_J0233"
        wSQL &= ",tb1.J0241 As tb1_J0241"
        wSQL &= ",tb1.J0242 As tb1_J0242"
        wSQL &= ",tb1.J0243 As tb1_J0243"
        wSQL &= ",tb1.J0251 As tb1_J0251"
        wSQL &= ",tb1.J0252 As tb1_J0252"
        wSQL &= ",tb1.J0253 As tb1_J0253"
        ' The tb5 columns sit right after tb1, matching their position in the header and in the
        ' row loop, even though tb5 is the last table joined.
        wSQL &= ",tb5.J2091 As tb5_J2091"
        wSQL &= ",tb5.J2092 As tb5_J2092"
        wSQL &= ",tb5.J2093 As tb5_J2093"
        wSQL &= ",tb5.J2101 As tb5_J2101"
        wSQL &= ",tb5.J2102 As tb5_J2102"
        wSQL &= ",tb5.J2103 As tb5_J2103"
        wSQL &= ",tb5.J2111 As tb5_J2111"
        wSQL &= ",tb5.J2112 As tb5_J2112"
        wSQL &= ",tb5.J2113 As tb5_J2113"
        wSQL &= ",tb5.J2121 As tb5_J2121"
        wSQL &= ",tb5.J2122 As tb5_J2122"
        wSQL &= ",tb5.J2123 As tb5_J2123"
        wSQL &= ",tb5.J2131 As tb5_J2131"
        wSQL &= ",tb5.J2132 As tb5_J2132"
        wSQL &= ",tb5.J2133 As tb5_J2133"
        wSQL &= ",tb5.J2141 As tb5_J2141"
        wSQL &= ",tb5.J2142 As tb5_J2142"
        wSQL &= ",tb5.J2143 As tb5_J2143"
        wSQL &= ",tb5.J2151 As tb5_J2151"
        wSQL &= ",tb5.J2152 As tb5_J2152"
        wSQL &= ",tb5.J2153 As tb5_J2153"
        wSQL &= ",tb5.J2161 As tb5_J2161"
        wSQL &= ",tb5.J2162 As tb5_J2162"
        wSQL &= ",tb5.J2163 As tb5_J2163"
        ' tb2 contributes two runs of columns, J076x to J083x and then J309x to J316x, each with
        ' the suffixes 1, 2 and 3.
        wSQL &= ",tb2.J0761 As tb2_J0761"
        wSQL &= ",tb2.J0762 As tb2_J0762"
        wSQL &= ",tb2.J0763 As tb2_J0763"
        wSQL &= ",tb2.J0771 As tb2_J0771"
        wSQL &= ",tb2.J0772 As tb2_J0772"
        wSQL &= ",tb2.J0773 As tb2_J0773"
        wSQL &= ",tb2.J0781 As tb2_J0781"
        wSQL &= ",tb2.J0782 As tb2_J0782"
        wSQL &= ",tb2.J0783 As tb2_J0783"
        wSQL &= ",tb2.J0791 As tb2_J0791"
        wSQL &= ",tb2.J0792 As tb2_J0792"
        wSQL &= ",tb2.J0793 As tb2_J0793"
        wSQL &= ",tb2.J0801 As tb2_J0801"
        wSQL &= ",tb2.J0802 As tb2_J0802"
        wSQL &= ",tb2.J0803 As tb2_J0803"
        wSQL &= ",tb2.J0811 As tb2_J0811"
        wSQL &= ",tb2.J0812 As tb2_J0812"
        wSQL &= ",tb2.J0813 As tb2_J0813"
        wSQL &= ",tb2.J0821 As tb2_J0821"
        wSQL &= ",tb2.J0822 As tb2_J0822"
        wSQL &= ",tb2.J0823 As tb2_J0823"
        wSQL &= ",tb2.J0831 As tb2_J0831"
        wSQL &= ",tb2.J0832 As tb2_J0832"
        wSQL &= ",tb2.J0833 As tb2_J0833"
        wSQL &= ",tb2.J3091 As tb2_J3091"
        wSQL &= ",tb2.J3092 As tb2_J3092"
        wSQL &= ",tb2.J3093 As tb2_J3093"
        wSQL &= ",tb2.J3101 As tb2_J3101"
        wSQL &= ",tb2.J3102 As tb2_J3102"
        wSQL &= ",tb2.J3103 As tb2_J3103"
        wSQL &= ",tb2.J3111 As tb2_J3111"
        wSQL &= ",tb2.J3112 As tb2_J3112"
        wSQL &= ",tb2.J3113 As tb2_J3113"
        wSQL &= ",tb2.J3121 As tb2_J3121"
        wSQL &= ",tb2.J3122 As tb2_J3122"
        wSQL &= ",tb2.J3123 As tb2_J3123"
        wSQL &= ",tb2.J3131 As tb2_J3131"
        wSQL &= ",tb2.J3132 As tb2_J3132"
        wSQL &= ",tb2.J3133 As tb2_J3133"
        wSQL &= ",tb2.J3141 As tb2_J3141"
        wSQL &= ",tb2.J3142 As tb2_J3142"
        wSQL &= ",tb2.J3143 As tb2_J3143"
        wSQL &= ",tb2.J3151 As tb2_J3151"
        wSQL &= ",tb2.J3152 As tb2_J3152"
        wSQL &= ",tb2.J3153 As tb2_J3153"
        wSQL &= ",tb2.J3161 As tb2_J3161"
        wSQL &= ",tb2.J3162 As tb2_J3162"
        wSQL &= ",tb2.J3163 As tb2_J3163"
        ' tb3 likewise contributes two runs, J084x to J091x and then J109x to J116x.
        wSQL &= ",tb3.J0841 As tb3_J0841"
        wSQL &= ",tb3.J0842 As tb3_J0842"
        wSQL &= ",tb3.J0843 As tb3_J0843"
        wSQL &= ",tb3.J0851 As tb3_J0851"
        wSQL &= ",tb3.J0852 As tb3_J0852"
        wSQL &= ",tb3.J0853 As tb3_J0853"
        wSQL &= ",tb3.J0861 As tb3_J0861"
        wSQL &= ",tb3.J0862 As tb3_J0862"
        wSQL &= ",tb3.J0863 As tb3_J0863"
        wSQL &= ",tb3.J0871 As tb3_J0871"
        wSQL &= ",tb3.J0872 As tb3_J0872"
        wSQL &= ",tb3.J0873 As tb3_J0873"
        wSQL &= ",tb3.J0881 As tb3_J0881"
        wSQL &= ",tb3.J0882 As tb3_J0882"
        wSQL &= ",tb3.J0883 As tb3_J0883"
        wSQL &= ",tb3.J0891 As tb3_J0891"
        wSQL &= ",tb3.J0892 As tb3_J0892"
        wSQL &= ",tb3.J0893 As tb3_J0893"
        wSQL &= ",tb3.J0901 As tb3_J0901"
        wSQL &= ",tb3.J0902 As tb3_J0902"
        wSQL &= ",tb3.J0903 As tb3_J0903"
        wSQL &= ",tb3.J0911 As tb3_J0911"
        wSQL &= ",tb3.J0912 As tb3_J0912"
        wSQL &= ",tb3.J0913 As tb3_J0913"
        wSQL &= ",tb3.J1091 As tb3_J1091"
        wSQL &= ",tb3.J1092 As tb3_J1092"
        wSQL &= ",tb3.J1093 As tb3_J1093"
        wSQL &= ",tb3.J1101 As tb3_J1101"
        wSQL &= ",tb3.J1102 As tb3_J1102"
        wSQL &= ",tb3.J1103 As tb3_J1103"
        wSQL &= ",tb3.J1111 As tb3_J1111"
        wSQL &= ",tb3.J1112 As tb3_J1112"
        wSQL &= ",tb3.J1113 As tb3_J1113"
        wSQL &= ",tb3.J1121 As tb3_J1121"
        wSQL &= ",tb3.J1122 As tb3_J1122"
        wSQL &= ",tb3.J1123 As tb3_J1123"
        wSQL &= ",tb3.J1131 As tb3_J1131"
        wSQL &= ",tb3.J1132 As tb3_J1132"
        wSQL &= ",tb3.J1133 As tb3_J1133"
        wSQL &= ",tb3.J1141 As tb3_J1141"
        wSQL &= ",tb3.J1142 As tb3_J1142"
        wSQL &= ",tb3.J1143 As tb3_J1143"
        wSQL &= ",tb3.J1151 As tb3_J1151"
        wSQL &= ",tb3.J1152 As tb3_J1152"
        wSQL &= ",tb3.J1153 As tb3_J1153"
        wSQL &= ",tb3.J1161 As tb3_J1161"
        wSQL &= ",tb3.J1162 As tb3_J1162"
        wSQL &= ",tb3.J1163 As tb3_J1163"
        wSQL &= ",tb4.J0921 As tb4_J0921"
        wSQL &= ",tb4.J0922 As tb4_J0922"
        wSQL &= ",tb4.J0923 As tb4_J0923"
        wSQL &= ",tb4.J0931 As tb4_J0931"
        wSQL &= ",tb4.J0932 As tb4_J0932"
        wSQL &= ",tb4.J0933 As tb4_J0933"
        wSQL &= ",tb4.J0941 As tb4_J0941"
        wSQL &= ",tb4.J0942 As tb4_J0942"
        wSQL &= ",tb4.J0943 As tb4_J0943"
        wSQL &= ",tb4.J0951 As tb4_J0951"
        wSQL &= ",tb4.J0952 As tb4_J0952"
        wSQL &= ",tb4.J0953 As tb4_J0953"
        wSQL &= ",tb4.J0961 As tb4_J0961"
        wSQL &= ",tb4.J0962 As tb4_J0962"
        wSQL &= ",tb4.J0963 As tb4_J0963"
        wSQL &= ",tb4.J0971 As tb4_J0971"
        wSQL &= ",tb4.J0972 As tb4_J0972"
        wSQL &= ",tb4.J0973 As tb4_J0973"
        wSQL &= ",tb4.J0981 As tb4_J0981"
        wSQL &= ",tb4.J0982 As tb4_J0982"
        wSQL &= ",tb4.J0983 As tb4_J0983"
        wSQL &= ",tb4.J0991 As tb4_J0991"
        wSQL &= ",tb4.J0992 As tb4_J0992"
        wSQL &= ",tb4.J0993 As tb4_J0993"
        wSQL &= " from JISKT22 As tb1 "
        ' Every join matches on all three of NENDO, TCD and HCD. A tb1 row is exported only when
        ' JISKT222, JISKT223, JISKT224 and JISKT225 each hold a row with the same keys. A key with
        ' several matching rows in a joined table would produce one output line per combination.
        wSQL &= " inner join JISKT222 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        wSQL &= " inner join JISKT223 As tb3 On tb1.NENDO =  tb3.NENDO And tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD"
        wSQL &= " inner join JISKT224 As tb4 On tb1.NENDO =  tb4.NENDO And tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD"
        wSQL &= " inner join JISKT225 As tb5 On tb1.NENDO =  tb5.NENDO And tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD"
        ' pﾈﾝﾄﾞ goes in as a quoted literal with apostrophes doubled. The two codes go through Val
        ' then CLng, so "13" becomes 13 and non-numeric text becomes 0. g選択 is inlined as a
        ' literal, so g選択=0 with HCD "301" reads (tb1.HCD=301 and 0=0) or (subquery=1 and 0=1),
        ' which selects only HCD 301. With g選択=1 the first branch is false, and every HCD whose
        ' SEL is 1 is taken. Any other g選択 matches nothing. The 300 to 887 range applies in both
        ' modes, so a requested HCD outside it yields no rows.
        wSQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " &
                " tb1.TCD=" & CLng(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " & " and " &
                " ((tb1.HCD=" & CLng(Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) & "  and " & g選択 & "=0) " &
                "or " &
                " ((select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and " & g選択 & "=1))" & " and " &
                "tb1.HCD between 300 and 887 " & " and " &
                " tb1.NENDO=tb5.NENDO " & " and " &
                " tb1.TCD=tb5.TCD " & " and " &
                " tb1.HCD=tb5.HCD "

        ' NENDO is fixed to a single value by the filter above, so in practice the CSV lines come
        ' out in ascending HCD order.
        wSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' This value is only changed to True at the very end. Because every failure is rethrown,
        ' callers receive True after any run that does not throw.
        JB02023CV = False

        'ファイルを書くためにStreamWriterオブジェクトを作成する
        Dim enc = System.Text.Encoding.GetEncoding(932)

        ' Opens pPATH for overwrite (append False) with code page 932, before the Try. If the path
        ' cannot be opened, the exception leaves unwrapped and the Finally cleanup does not run.
        Dim swHD03 As New System.IO.StreamWriter(pPATH, False, enc)

        ' Marks the file as open and unfinished. Only the normal close inside the Try clears this
        ' flag again.
        flgOpen = True
        ' Everything from the header write to the normal close runs inside this Try, so any
        ' failure there is wrapped and triggers the cleanup in Finally.
        Try

            ' Every header name is wrapped in double quotes by doubling the quote character inside
            ' the VB literal. The header has 171 fields: the three Japanese labels followed by the
            ' 168 J column names.
            ssQRY = ""
            '見出し行
            ssQRY &= """年度"""

            ssQRY &= ",""保険者番号"""
            ssQRY &= ",""保険者名"""
            ssQRY &= ",""J0181"""
            ssQRY &= ",""J0182"""
            ssQRY &= ",""J0183"""
            ssQRY &= ",""J0191"""
            ssQRY &= ",""J0192"""
            ssQRY &= ",""J0193"""
            ssQRY &= ",""J0201"""
            ssQRY &= ",""J0202"""
            ssQRY &= ",""J0203"""
            ssQRY &= ",""J0211"""
            ssQRY &= ",""J0212"""
            ssQRY &= ",""J0213"""
            ssQRY &= ",""J0221"""
            ssQRY &= ",""J0222"""
            ssQRY &= ",""J0223"""
            ssQRY &= ",""J0231"""
            ssQRY &= ",""J0232"""
            ssQRY &= ",""J0233"""
            ssQRY &= ",""J0241"""
            ssQRY &= ",""J0242"""
            ssQRY &= ",""J0243"""
            ssQRY &= ",""J0251"""
            ssQRY &= ",""J0252"""
            ssQRY &= ",""J0253"""
            ' The headings for the tb5 columns, J209x to J216x, come next, matching their place in
            ' the select list.
            ssQRY &= ",""J2091"""
            ssQRY &= ",""J2092"""
            ssQRY &= ",""J2093"""
            ssQRY &= ",""J2101"""
            ssQRY &= ",""J2102"""
            ssQRY &= ",""J2103"""
            ssQRY &= ",""J2111"""
            ssQRY &= ",""J2112"""
            ssQRY &= ",""J2113"""
            ssQRY &= ",""J2121"""
            ssQRY &= ",""J2122"""
            ssQRY &= ",""J2123"""
            ssQRY &= ",""J2131"""
            ssQRY &= ",""J2132"""
            ssQRY &= ",""J2133"""
            ssQRY &= ",""J2141"""
            ssQRY &= ",""J2142"""
            ssQRY &= ",""J2143"""
            ssQRY &= ",""J2151"""
            ssQRY &= ",""J2152"""
            ssQRY &= ",""J2153"""
            ssQRY &= ",""J2161"""
            ssQRY &= ",""J2162"""
            ssQRY &= ",""J2163"""
            ' The headings for the two tb2 runs come next, J076x to J083x then J309x to J316x.
            ssQRY &= ",""J0761"""
            ssQRY &= ",""J0762"""
            ssQRY &= ",""J0763"""
            ssQRY &= ",""J0771"""
            ssQRY &= ",""J0772"""
            ssQRY &= ",""J0773"""
            ssQRY &= ",""J0781"""
            ssQRY &= ",""J0782"""
            ssQRY &= ",""J0783"""
            ssQRY &= ",""J0791"""
            ssQRY &= ",""J0792"""
            ssQRY &= ",""J0793"""
            ssQRY &= ",""J0801"""
            ssQRY &= ",""J0802"""
            ssQRY &= ",""J0803"""
            ssQRY &= ",""J0811"""
            ssQRY &= ",""J0812"""
            ssQRY &= ",""J0813"""
            ssQRY &= ",""J0821"""
            ssQRY &= ",""J0822"""
            ssQRY &= ",""J0823"""
            ssQRY &= ",""J0831"""
            ssQRY &= ",""J0832"""
            ssQRY &= ",""J0833"""
            ssQRY &= ",""J3091"""
            ssQRY &= ",""J3092"""
            ssQRY &= ",""J3093"""
            ssQRY &= ",""J3101"""
            ssQRY &= ",""J3102"""
            ssQRY &= ",""J3103"""
            ssQRY &= ",""J3111"""
            ssQRY &= ",""J3112"""
            ssQRY &= ",""J3113"""
            ssQRY &= ",""J3121"""
            ssQRY &= ",""J3122"""
            ssQRY &= ",""J3123"""
            ssQRY &= ",""J3131"""
            ssQRY &= ",""J3132"""
            ssQRY &= ",""J3133"""
            ssQRY &= ",""J3141"""
            ssQRY &= ",""J3142"""
            ssQRY &= ",""J3143"""
            ssQRY &= ",""J3151"""
            ssQRY &= ",""J3152"""
            ssQRY &= ",""J3153"""
            ssQRY &= ",""J3161"""
            ssQRY &= ",""J3162"""
            ssQRY &= ",""J3163"""
            ' The headings for the two tb3 runs come next, J084x to J091x then J109x to J116x.
            ssQRY &= ",""J0841"""
            ssQRY &= ",""J0842"""
            ssQRY &= ",""J0843"""
            ssQRY &= ",""J0851"""
            ssQRY &= ",""J0852"""
            ssQRY &= ",""J0853"""
            ssQRY &= ",""J0861"""
            ssQRY &= ",""J0862"""
            ssQRY &= ",""J0863"""
            ssQRY &= ",""J0871"""
            ssQRY &= ",""J0872"""
            ssQRY &= ",""J0873"""
            ssQRY &= ",""J0881"""
            ssQRY &= ",""J0882"""
            ssQRY &= ",""J0883"""
            ssQRY &= ",""J0891"""
            ssQRY &= ",""J0892"""
            ssQRY &= ",""J0893"""
            ssQRY &= ",""J0901"""
            ssQRY &= ",""J0902"""
            ssQRY &= ",""J0903"""
            ssQRY &= ",""J0911"""
            ssQRY &= ",""J0912"""
            ssQRY &= ",""J0913"""
            ssQRY &= ",""J1091"""
            ssQRY &= ",""J1092"""
            ssQRY &= ",""J1093"""
            ssQRY &= ",""J1101"""
            ssQRY &= ",""J1102"""
            ssQRY &= ",""J1103"""
            ssQRY &= ",""J1111"""
            ssQRY &= ",""J1112"""
            ssQRY &= ",""J1113"""
            ssQRY &= ",""J1121"""
            ssQRY &= ",""J1122"""
            ssQRY &= ",""J1123"""
            ssQRY &= ",""J1131"""
            ssQRY &= ",""J1132"""
            ssQRY &= ",""J1133"""
            ssQRY &= ",""J1141"""
            ssQRY &= ",""J1142"""
            ssQRY &= ",""J1143"""
            ssQRY &= ",""J1151"""
            ssQRY &= ",""J1152"""
            ssQRY &= ",""J1153"""
            ssQRY &= ",""J1161"""
            ssQRY &= ",""J1162"""
            ssQRY &= ",""J1163"""
            ' The headings for the tb4 columns, J092x to J099x, close the header line.
            ssQRY &= ",""J0921"""
            ssQRY &= ",""J0922"""
            ssQRY &= ",""J0923"""
            ssQRY &= ",""J0931"""
            ssQRY &= ",""J0932"""
            ssQRY &= ",""J0933"""
            ssQRY &= ",""J0941"""
            ssQRY &= ",""J0942"""
            ssQRY &= ",""J0943"""
            ssQRY &= ",""J0951"""
            ssQRY &= ",""J0952"""
            ssQRY &= ",""J0953"""
            ssQRY &= ",""J0961"""
            ssQRY &= ",""J0962"""
            ssQRY &= ",""J0963"""
            ssQRY &= ",""J0971"""
            ssQRY &= ",""J0972"""
            ssQRY &= ",""J0973"""
            ssQRY &= ",""J0981"""
            ssQRY &= ",""J0982"""
            ssQRY &= ",""J0983"""
            ssQRY &= ",""J0991"""
            ssQRY &= ",""J0992"""
            ssQRY &= ",""J0993"""

            ' The header is written before the query runs. If the query then fails, the
            ' header-only file is deleted by the Finally block, because flgOpen is still True.
            swHD03.WriteLine(ssQRY)

            ' The SQL built above runs only after the header is on disk. The returned reader is
            ' read forward once, producing one CSV line per row.
            tas = dbj.ExecuteSql2(wSQL, -1)

            ' With no rows, nothing follows the header and wCnt stays 0, so the Finally block
            ' deletes the file even though the call returns True.
            If tas.HasRows = True Then
                While tas.Read = True
                    'テキストに書き込む文字列を作成する


                    ssQRY = ""


                    ' tas.Item returns an Object, and with Option Strict Off it is compared
                    ' late-bound against this string. Only this one NENDO value is moved five
                    ' months forward with DateAdd before formatting.
                    If tas.Item("tb1_NENDO") = "2019/01/01" Then     '2019年度だけ改元後の年号で表示
                        ' The shifted date, not the stored one, goes to GetWareki2 with the format
                        ' ggJJ年度, and the result is wrapped in double quotes.
                        ssQRY &= """" & GetWareki2(DateAdd("M", 5, tas.Item("tb1_NENDO")), "ggJJ年度") & """"
                    Else
                        ' Every other NENDO value goes to GetWareki2 unchanged with the same
                        ' format and is quoted the same way.
                        ssQRY &= """" & GetWareki2(tas.Item("tb1_NENDO"), "ggJJ年度") & """"
                    End If
                    ' Val turns the HCD into a Double, and the format 000 pads it to three digits,
                    ' so 7 would become 007. Given the 300 to 887 filter, a value such as 301
                    ' passes through as 301. Unlike the year and name fields, this field is not
                    ' quoted.
                    ssQRY &= "," & Val(tas.Item("tb1_HCD")).ToString("000")
                    ' 保険者マスタ is looked up by this row's TCD and HCD. The same Refer call appears
                    ' twice, once for the emptiness test and once for the value, and If()
                    ' evaluates only the branch it picks. A non-empty name is written in double
                    ' quotes and an empty one as an empty field, so the line keeps 171 fields
                    ' either way.
                    ssQRY &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & tas.Item("tb1_TCD") & " AND " & "HCD" & "=" & tas.Item("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & tas.Item("tb1_TCD") & " AND " & "HCD" & "=" & tas.Item("tb1_HCD")) & """", "")

                    ' The 168 value columns are appended as the reader returns them, with no
                    ' quoting or formatting, each preceded by a comma. Their order must mirror the
                    ' select list and the header.
                    ssQRY &= "," & tas.Item("tb1_J0181")
                    ssQRY &= "," & tas.Item("tb1_J0182")
                    ssQRY &= "," & tas.Item("tb1_J0183")
                    ssQRY &= "," & tas.Item("tb1_J0191")
                    ssQRY &= "," & tas.Item("tb1_J0192")
                    ssQRY &= "," & tas.Item("tb1_J0193")
                    ssQRY &= "," & tas.Item("tb1_J0201")
                    ssQRY &= "," & tas.Item("tb1_J0202")
                    ssQRY &= "," & tas.Item("tb1_J0203")
                    ssQRY &= "," & tas.Item("tb1_J0211")
                    ssQRY &= "," & tas.Item("tb1_J0212")
                    ssQRY &= "," & tas.Item("tb1_J0213")
                    ssQRY &= "," & tas.Item("tb1_J0221")
                    ssQRY &= "," & tas.Item("tb1_J0222")
                    ssQRY &= "," & tas.Item("tb1_J0223")
                    ssQRY &= "," & tas.Item("tb1_J0231")
                    ssQRY &= "," & tas.Item("tb1_J0232")
                    ssQRY &= "," & tas.Item("tb1_J0233")
                    ssQRY &= "," & tas.Item("tb1_J0241")
                    ssQRY &= "," & tas.Item("tb1_J0242")
                    ssQRY &= "," & tas.Item("tb1_J0243")
                    ssQRY &= "," & tas.Item("tb1_J0251")
                    ssQRY &= "," & tas.Item("tb1_J0252")
                    ssQRY &= "," & tas.Item("tb1_J0253")
                    ' The tb5 values follow, in the same position their headings take in the
                    ' header.
                    ssQRY &= "," & tas.Item("tb5_J2091")
                    ssQRY &= "," & tas.Item("tb5_J2092")
                    ssQRY &= "," & tas.Item("tb5_J2093")
                    ssQRY &= "," & tas.Item("tb5_J2101")
                    ssQRY &= "," & tas.Item("tb5_J2102")
                    ssQRY &= "," & tas.Item("tb5_J2103")
                    ssQRY &= "," & tas.Item("tb5_J2111")
                    ssQRY &= "," & tas.Item("tb5_J2112")
                    ssQRY &= "," & tas.Item("tb5_J2113")
                    ssQRY &= "," & tas.Item("tb5_J2121")
                    ssQRY &= "," & tas.Item("tb5_J2122")
                    ssQRY &= "," & tas.Item("tb5_J2123")
                    ssQRY &= "," & tas.Item("tb5_J2131")
                    ssQRY &= "," & tas.Item("tb5_J2132")
                    ssQRY &= "," & tas.Item("tb5_J2133")
                    ssQRY &= "," & tas.Item("tb5_J2141")
                    ssQRY &= "," & tas.Item("tb5_J2142")
                    ssQRY &= "," & tas.Item("tb5_J2143")
                    ssQRY &= "," & tas.Item("tb5_J2151")
                    ssQRY &= "," & tas.Item("tb5_J2152")
                    ssQRY &= "," & tas.Item("tb5_J2153")
                    ssQRY &= "," & tas.Item("tb5_J2161")
                    ssQRY &= "," & tas.Item("tb5_J2162")
                    ssQRY &= "," & tas.Item("tb5_J2163")
                    ' The tb2 values follow, the J076x to J083x run first and then the J309x to
                    ' J316x run.
                    ssQRY &= "," & tas.Item("tb2_J0761")
                    ssQRY &= "," & tas.Item("tb2_J0762")
                    ssQRY &= "," & tas.Item("tb2_J0763")
                    ssQRY &= "," & tas.Item("tb2_J0771")
                    ssQRY &= "," & tas.Item("tb2_J0772")
                    ssQRY &= "," & tas.Item("tb2_J0773")
                    ssQRY &= "," & tas.Item("tb2_J0781")
                    ssQRY &= "," & tas.Item("tb2_J0782")
                    ssQRY &= "," & tas.Item("tb2_J0783")
                    ssQRY &= "," & tas.Item("tb2_J0791")
                    ssQRY &= "," & tas.Item("tb2_J0792")
                    ssQRY &= "," & tas.Item("tb2_J0793")
                    ssQRY &= "," & tas.Item("tb2_J0801")
                    ssQRY &= "," & tas.Item("tb2_J0802")
                    ssQRY &= "," & tas.Item("tb2_J0803")
                    ssQRY &= "," & tas.Item("tb2_J0811")
                    ssQRY &= "," & tas.Item("tb2_J0812")
                    ssQRY &= "," & tas.Item("tb2_J0813")
                    ssQRY &= "," & tas.Item("tb2_J0821")
                    ssQRY &= "," & tas.Item("tb2_J0822")
                    ssQRY &= "," & tas.Item("tb2_J0823")
                    ssQRY &= "," & tas.Item("tb2_J0831")
                    ssQRY &= "," & tas.Item("tb2_J0832")
                    ssQRY &= "," & tas.Item("tb2_J0833")
                    ssQRY &= "," & tas.Item("tb2_J3091")
                    ssQRY &= "," & tas.Item("tb2_J3092")
                    ssQRY &= "," & tas.Item("tb2_J3093")
                    ssQRY &= "," & tas.Item("tb2_J3101")
                    ssQRY &= "," & tas.Item("tb2_J3102")
                    ssQRY &= "," & tas.Item("tb2_J3103")
                    ssQRY &= "," & tas.Item("tb2_J3111")
                    ssQRY &= "," & tas.Item("tb2_J3112")
                    ssQRY &= "," & tas.Item("tb2_J3113")
                    ssQRY &= "," & tas.Item("tb2_J3121")
                    ssQRY &= "," & tas.Item("tb2_J3122")
                    ssQRY &= "," & tas.Item("tb2_J3123")
                    ssQRY &= "," & tas.Item("tb2_J3131")
                    ssQRY &= "," & tas.Item("tb2_J3132")
                    ssQRY &= "," & tas.Item("tb2_J3133")
                    ssQRY &= "," & tas.Item("tb2_J3141")
                    ssQRY &= "," & tas.Item("tb2_J3142")
                    ssQRY &= "," & tas.Item("tb2_J3143")
                    ssQRY &= "," & tas.Item("tb2_J3151")
                    ssQRY &= "," & tas.Item("tb2_J3152")
                    ssQRY &= "," & tas.Item("tb2_J3153")
                    ssQRY &= "," & tas.Item("tb2_J3161")
                    ssQRY &= "," & tas.Item("tb2_J3162")
                    ssQRY &= "," & tas.Item("tb2_J3163")
                    ' The tb3 values follow, the J084x to J091x run first and then the J109x to
                    ' J116x run.
                    ssQRY &= "," & tas.Item("tb3_J0841")
                    ssQRY &= "," & tas.Item("tb3_J0842")
                    ssQRY &= "," & tas.Item("tb3_J0843")
                    ssQRY &= "," & tas.Item("tb3_J0851")
                    ssQRY &= "," & tas.Item("tb3_J0852")
                    ssQRY &= "," & tas.Item("tb3_J0853")
                    ssQRY &= "," & tas.Item("tb3_J0861")
                    ssQRY &= "," & tas.Item("tb3_J0862")
                    ssQRY &= "," & tas.Item("tb3_J0863")
                    ssQRY &= "," & tas.Item("tb3_J0871")
                    ssQRY &= "," & tas.Item("tb3_J0872")
                    ssQRY &= "," & tas.Item("tb3_J0873")
                    ssQRY &= "," & tas.Item("tb3_J0881")
                    ssQRY &= "," & tas.Item("tb3_J0882")
                    ssQRY &= "," & tas.Item("tb3_J0883")
                    ssQRY &= "," & tas.Item("tb3_J0891")
                    ssQRY &= "," & tas.Item("tb3_J0892")
                    ssQRY &= "," & tas.Item("tb3_J0893")
                    ssQRY &= "," & tas.Item("tb3_J0901")
                    ssQRY &= "," & tas.Item("tb3_J0902")
                    ssQRY &= "," & tas.Item("tb3_J0903")
                    ssQRY &= "," & tas.Item("tb3_J0911")
                    ssQRY &= "," & tas.Item("tb3_J0912")
                    ssQRY &= "," & tas.Item("tb3_J0913")
                    ssQRY &= "," & tas.Item("tb3_J1091")
                    ssQRY &= "," & tas.Item("tb3_J1092")
                    ssQRY &= "," & tas.Item("tb3_J1093")
                    ssQRY &= "," & tas.Item("tb3_J1101")
                    ssQRY &= "," & tas.Item("tb3_J1102")
                    ssQRY &= "," & tas.Item("tb3_J1103")
                    ssQRY &= "," & tas.Item("tb3_J1111")
                    ssQRY &= "," & tas.Item("tb3_J1112")
                    ssQRY &= "," & tas.Item("tb3_J1113")
                    ssQRY &= "," & tas.Item("tb3_J1121")
                    ssQRY &= "," & tas.Item("tb3_J1122")
                    ssQRY &= "," & tas.Item("tb3_J1123")
                    ssQRY &= "," & tas.Item("tb3_J1131")
                    ssQRY &= "," & tas.Item("tb3_J1132")
                    ssQRY &= "," & tas.Item("tb3_J1133")
                    ssQRY &= "," & tas.Item("tb3_J1141")
                    ssQRY &= "," & tas.Item("tb3_J1142")
                    ssQRY &= "," & tas.Item("tb3_J1143")
                    ssQRY &= "," & tas.Item("tb3_J1151")
                    ssQRY &= "," & tas.Item("tb3_J1152")
                    ssQRY &= "," & tas.Item("tb3_J1153")
                    ssQRY &= "," & tas.Item("tb3_J1161")
                    ssQRY &= "," & tas.Item("tb3_J1162")
                    ssQRY &= "," & tas.Item("tb3_J1163")
                    ' The tb4 values close the line, matching the last headings of the header.
                    ssQRY &= "," & tas.Item("tb4_J0921")
                    ssQRY &= "," & tas.Item("tb4_J0922")
                    ssQRY &= "," & tas.Item("tb4_J0923")
                    ssQRY &= "," & tas.Item("tb4_J0931")
                    ssQRY &= "," & tas.Item("tb4_J0932")
                    ssQRY &= "," & tas.Item("tb4_J0933")
                    ssQRY &= "," & tas.Item("tb4_J0941")
                    ssQRY &= "," & tas.Item("tb4_J0942")
                    ssQRY &= "," & tas.Item("tb4_J0943")
                    ssQRY &= "," & tas.Item("tb4_J0951")
                    ssQRY &= "," & tas.Item("tb4_J0952")
                    ssQRY &= "," & tas.Item("tb4_J0953")
                    ssQRY &= "," & tas.Item("tb4_J0961")
                    ssQRY &= "," & tas.Item("tb4_J0962")
                    ssQRY &= "," & tas.Item("tb4_J0963")
                    ssQRY &= "," & tas.Item("tb4_J0971")
                    ssQRY &= "," & tas.Item("tb4_J0972")
                    ssQRY &= "," & tas.Item("tb4_J0973")
                    ssQRY &= "," & tas.Item("tb4_J0981")
                    ssQRY &= "," & tas.Item("tb4_J0982")
                    ssQRY &= "," & tas.Item("tb4_J0983")
                    ssQRY &= "," & tas.Item("tb4_J0991")
                    ssQRY &= "," & tas.Item("tb4_J0992")
                    ' After this last column the line goes through CNM_CUT before WriteLine, so
                    ' the text on disk is what CNM_CUT returns for ssQRY.
                    ssQRY &= "," & tas.Item("tb4_J0993")
                    '印字
                    swHD03.WriteLine(CNM_CUT(ssQRY))
                    ' The row is counted only after the write call returns, so a row whose write
                    ' throws is not counted. The total reaches BETCNT only in the Finally block.
                    wCnt += 1   '出力件数+1

                End While
            End If

            ' Releases the reader before the file is closed. tas is not set back to Nothing, so
            ' the Finally block disposes it again.
            tas.Dispose()

            ' Closing flushes the buffered text to pPATH. Clearing flgOpen afterwards is what
            ' tells the Finally block that the export completed.
            swHD03.Close()
            flgOpen = False

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException. The Finally block still runs before the new exception leaves the
            ' method.
            Throw New Exception("JB02023CV " & ex.Message, ex)
        Finally
            ' This closes the reader when the Try exited before disposing it.
            If tas IsNot Nothing Then
                ' If the failure came before ExecuteSql2 returned, tas is still Nothing and this
                ' dispose is skipped.
                tas.Dispose()
            End If
            ' True here means the writer was never closed by the Try. The delete test below
            ' depends on this value.
            Dim wErr As Boolean = flgOpen
            ' Closes the writer left open by a failed Try, so the file handle is released before
            ' the delete below.
            If flgOpen Then
                swHD03.Close()
            End If
            ' This runs on success and on failure alike. With zero data rows, or when the Try
            ' exited early, the file is removed. Otherwise the file is kept and wCnt is added to
            ' BETCNT.
            If (wCnt = 0 Or wErr) And System.IO.File.Exists(pPATH) Then
                ' A run that writes 0 rows, or one that fails after writing 5 rows, leaves no file
                ' at pPATH.
                System.IO.File.Delete(pPATH)
            ElseIf Not wErr Then
                ' Reached only for a completed export with at least one row. For example, 12 rows
                ' written adds 12 to BETCNT, so the counter accumulates across calls.
                BETCNT += wCnt
            End If
        End Try

        ' Reached only when no exception was thrown, including the zero-row case in which the file
        ' has just been deleted.
        JB02023CV = True

    End Function


End Class
