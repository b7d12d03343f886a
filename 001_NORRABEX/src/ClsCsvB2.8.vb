' Exports one year of rows joined from JISKT22 and the tables JISKT222 to JISKT225 into a
' Shift-JIS CSV file, limited to one prefecture and to insurer numbers 300 through 887. The file
' has one quoted header line and one line per insurer. JB02021CV first builds the whole SQL
' string, then opens the writer and writes the header, and only then runs the query through
' dbj.ExecuteSql2 and writes the reader's rows to the file. Each data line takes its year text
' from GetWareki2 and its insurer name from Refer lookups on 保険者マスタ, and it passes through CNM_CUT
' before it is written. The Finally block closes whatever is still open, then either deletes the
' file or adds the data-line count to BETCNT, a counter held outside this method that grows across
' calls.
Option Strict Off
Imports System.Text
Imports System.IO


Partial Public Class ClsCsvB2

    ''' <summary>
    ''' Writes one year's rows for one prefecture to pPATH as a Shift-JIS CSV: a header line, then
    ''' one line per insurer that passes the selection. g選択 chooses between a single insurer (0) and
    ''' all insurers flagged SEL=1 in 保険者マスタ (1). Returns True when it finishes, including when no
    ''' rows were found; any failure leaves as an exception instead.
    ''' </summary>
    Public Function JB02021CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether the query ever returned a
        ' reader. If the header write or ExecuteSql2 throws, it stays Nothing and no Dispose is
        ' attempted on it.
        Dim cmp As System.Data.Odbc.OdbcDataReader = Nothing
        ' Grows into the full statement in three stages: the SELECT list, then FROM with the
        ' joins, then WHERE and ORDER BY. Nothing runs against the database until all three are
        ' appended.
        Dim wSQL As String = ""
        ' Holds one CSV line while it is built. Each pass of the read loop empties it first, so no
        ' field of one insurer carries into the next line.
        Dim wRec As String = ""
        ' True from the moment the writer exists until the normal close inside the Try. The
        ' Finally block uses it twice: to decide whether the writer still needs closing, and,
        ' copied into wErr, as the sign that the Try did not finish.
        Dim bOpenFlag As Boolean = False
        ' Counts the data lines written by this call only. The Finally block uses it to decide
        ' whether the file is kept, and on success adds it to BETCNT; when three insurers are
        ' written, BETCNT grows by 3.
        Dim nCount As Integer = 0

        ' NENDO, TCD and HCD exist in all five tables, so every column gets an alias prefixed with
        ' its table. The row builder reads each field by these aliases, so renaming an alias here
        ' means changing the matching read below.
        wSQL = "SELECT "
        ' Only tb1's copies of the three keys are selected. The join conditions force the other
        ' four tables to hold the same year, prefecture and insurer values, so their copies would
        ' add nothing.
        wSQL &= " tb1.TCD As tb1_TCD"
        wSQL &= ",tb1.NENDO As tb1_NENDO"
        wSQL &= ",tb1.HCD As tb1_HCD"
        ' tb1's data columns come in groups that share all but the last digit and end in 1, 2, 3,
        ' 4 and 7, or in 1, 3, 4 and 7 for the four-column groups. tb1 contributes 59 data columns
        ' in all, and the CSV keeps the same grouping.
        wSQL &= ",tb1.J0011 As tb1_J0011"
        wSQL &= ",tb1.J0012 As tb1_J0012"
        wSQL &= ",tb1.J0013 As tb1_J0013"
        wSQL &= ",tb1.J0014 As tb1_J0014"
        wSQL &= ",tb1.J0017 As tb1_J0017"
        wSQL &= ",tb1.J0301 As tb1_J0301"
        wSQL &= ",tb1.J0302 As tb1_J0302"
        wSQL &= ",tb1.J0303 As tb1_J0303"
        wSQL &= ",tb1.J0304 As tb1_J0304"
        wSQL &= ",tb1.J0307 As tb1_J0307"
        wSQL &= ",tb1.J0021 As tb1_J0021"
        wSQL &= ",tb1.J0023 As tb1_J0023"
        wSQL &= ",tb1.J0024 As tb1_J0024"
        wSQL &= ",tb1.J0027 As tb1_J0027"
        wSQL &= ",tb1.J0031 As tb1_J0031"
        wSQL &= ",tb1.J0032 As tb1_J0032"
        wSQL &= ",tb1.J0033 As tb1_J0033"
        wSQL &= ",tb1.J0034 As tb1_J0034"
        wSQL &= ",tb1.J0037 As tb1_J0037"
        wSQL &= ",tb1.J1261 As tb1_J1261"
        wSQL &= ",tb1.J1262 As tb1_J1262"
        wSQL &= ",tb1.J1263 As tb1_J1263"
        wSQL &= ",tb1.J1264 As tb1_J1264"
        wSQL &= ",tb1.J1267 As tb1_J1267"
        wSQL &= ",tb1.J1271 As tb1_J1271"
        wSQL &= ",tb1.J1272 As tb1_J1272"
        wSQL &= ",tb1.J1273 As tb1_J1273"
        wSQL &= ",tb1.J1274 As tb1_J1274"
        wSQL &= ",tb1.J1277 As tb1_J1277"
        wSQL &= ",tb1.J1281 As tb1_J1281"
        wSQL &= ",tb1.J1282 As tb1_J1282"
        wSQL &= ",tb1.J1283 As tb1_J1283"
        wSQL &= ",tb1.J1284 As tb1_J1284"
        wSQL &= ",tb1.J1287 As tb1_J1287"
        wSQL &= ",tb1.J1291 As tb1_J1291"
        wSQL &= ",tb1.J1292 As tb1_J1292"
        wSQL &= ",tb1.J1293 As tb1_J1293"
        wSQL &= ",tb1.J1294 As tb1_J1294"
        wSQL &= ",tb1.J1297 As tb1_J1297"
        wSQL &= ",tb1.J0041 As tb1_J0041"
        wSQL &= ",tb1.J0042 As tb1_J0042"
        wSQL &= ",tb1.J0043 As tb1_J0043"
        wSQL &= ",tb1.J0044 As tb1_J0044"
        wSQL &= ",tb1.J0047 As tb1_J0047"
        wSQL &= ",tb1.J0051 As tb1_J0051"
        wSQL &= ",tb1.J0052 As tb1_J0052"
        wSQL &= ",tb1.J0053 As tb1_J0053"
        wSQL &= ",tb1.J0054 As tb1_J0054"
        wSQL &= ",tb1.J0057 As tb1_J0057"
        wSQL &= ",tb1.J0071 As tb1_J0071"
        wSQL &= ",tb1.J0072 As tb1_J0072"
        wSQL &= ",tb1.J0073 As tb1_J0073"
        wSQL &= ",tb1.J0074 As tb1_J0074"
        wSQL &= ",tb1.J0077 As tb1_J0077"
        wSQL &= ",tb1.J0081 As tb1_J0081"
        wSQL &= ",tb1.J0082 As tb1_J0082"
        wSQL &= ",tb1.J0083 As tb1_J0083"
        wSQL &= ",tb1.J0084 As tb1_J0084"
        wSQL &= ",tb1.J0087 As tb1_J0087"
        ' tb5 is joined last but is selected, titled and written second, right after tb1, so its
        ' 29 J20xx columns follow tb1's in the CSV.
        wSQL &= ",tb5.J2001 As tb5_J2001"
        wSQL &= ",tb5.J2002 As tb5_J2002"
        wSQL &= ",tb5.J2003 As tb5_J2003"
        wSQL &= ",tb5.J2004 As tb5_J2004"
        wSQL &= ",tb5.J2007 As tb5_J2007"
        wSQL &= ",tb5.J2011 As tb5_J2011"
        wSQL &= ",tb5.J2012 As tb5_J2012"
        wSQL &= ",tb5.J2013 As tb5_J2013"
        wSQL &= ",tb5.J2014 As tb5_J2014"
        wSQL &= ",tb5.J2017 As tb5_J2017"
        wSQL &= ",tb5.J2021 As tb5_J2021"
        wSQL &= ",tb5.J2023 As tb5_J2023"
        wSQL &= ",tb5.J2024 As tb5_J2024"
        wSQL &= ",tb5.J2027 As tb5_J2027"
        wSQL &= ",tb5.J2051 As tb5_J2051"
        wSQL &= ",tb5.J2052 As tb5_J2052"
        wSQL &= ",tb5.J2053 As tb5_J2053"
        wSQL &= ",tb5.J2054 As tb5_J2054"
        wSQL &= ",tb5.J2057 As tb5_J2057"
        wSQL &= ",tb5.J2071 As tb5_J2071"
        wSQL &= ",tb5.J2072 As tb5_J2072"
        wSQL &= ",tb5.J2073 As tb5_J2073"
        wSQL &= ",tb5.J2074 As tb5_J2074"
        wSQL &= ",tb5.J2077 As tb5_J2077"
        wSQL &= ",tb5.J2081 As tb5_J2081"
        wSQL &= ",tb5.J2082 As tb5_J2082"
        wSQL &= ",tb5.J2083 As tb5_J2083"
        wSQL &= ",tb5.J2084 As tb5_J2084"
        wSQL &= ",tb5.J2087 As tb5_J2087"
        ' tb2 supplies 58 columns, its J03xx groups followed by its J30xx groups. Two of its
        ' groups have four columns.
        wSQL &= ",tb2.J0311 As tb2_J0311"
        wSQL &= ",tb2.J0312 As tb2_J0312"
        wSQL &= ",tb2.J0313 As tb2_J0313"
        wSQL &= ",tb2.J0314 As tb2_J0314"
        wSQL &= ",tb2.J0317 As tb2_J0317"
        wSQL &= ",tb2.J0321 As tb2_J0321"
        wSQL &= ",tb2.J0322 As tb2_J0322"
        wSQL &= ",tb2.J0323 As tb2_J0323"
        wSQL &= ",tb2.J0324 As tb2_J0324"
        wSQL &= ",tb2.J0327 As tb2_J0327"
        wSQL &= ",tb2.J0331 As tb2_J0331"
        wSQL &= ",tb2.J0333 As tb2_J0333"
        wSQL &= ",tb2.J0334 As tb2_J0334"
        wSQL &= ",tb2.J0337 As tb2_J0337"
        wSQL &= ",tb2.J0361 As tb2_J0361"
        wSQL &= ",tb2.J0362 As tb2_J0362"
        wSQL &= ",tb2.J0363 As tb2_J0363"
        wSQL &= ",tb2.J0364 As tb2_J0364"
        wSQL &= ",tb2.J0367 As tb2_J0367"
        wSQL &= ",tb2.J0381 As tb2_J0381"
        wSQL &= ",tb2.J0382 As tb2_J0382"
        wSQL &= ",tb2.J0383 As tb2_J0383"
        wSQL &= ",tb2.J0384 As tb2_J0384"
        wSQL &= ",tb2.J0387 As tb2_J0387"
        wSQL &= ",tb2.J0391 As tb2_J0391"
        wSQL &= ",tb2.J0392 As tb2_J0392"
        wSQL &= ",tb2.J0393 As tb2_J0393"
        wSQL &= ",tb2.J0394 As tb2_J0394"
        wSQL &= ",tb2.J0397 As tb2_J0397"
        wSQL &= ",tb2.J3001 As tb2_J3001"
        wSQL &= ",tb2.J3002 As tb2_J3002"
        wSQL &= ",tb2.J3003 As tb2_J3003"
        wSQL &= ",tb2.J3004 As tb2_J3004"
        wSQL &= ",tb2.J3007 As tb2_J3007"
        wSQL &= ",tb2.J3011 As tb2_J3011"
        wSQL &= ",tb2.J3012 As tb2_J3012"
        wSQL &= ",tb2.J3013 As tb2_J3013"
        wSQL &= ",tb2.J3014 As tb2_J3014"
        wSQL &= ",tb2.J3017 As tb2_J3017"
        wSQL &= ",tb2.J3021 As tb2_J3021"
        wSQL &= ",tb2.J3023 As tb2_J3023"
        wSQL &= ",tb2.J3024 As tb2_J3024"
        wSQL &= ",tb2.J3027 As tb2_J3027"
        wSQL &= ",tb2.J3051 As tb2_J3051"
        wSQL &= ",tb2.J3052 As tb2_J3052"
        wSQL &= ",tb2.J3053 As tb2_J3053"
        wSQL &= ",tb2.J3054 As tb2_J3054"
        wSQL &= ",tb2.J3057 As tb2_J3057"
        wSQL &= ",tb2.J3071 As tb2_J3071"
        wSQL &= ",tb2.J3072 As tb2_J3072"
        wSQL &= ",tb2.J3073 As tb2_J3073"
        wSQL &= ",tb2.J3074 As tb2_J3074"
        wSQL &= ",tb2.J3077 As tb2_J3077"
        wSQL &= ",tb2.J3081 As tb2_J3081"
        wSQL &= ",tb2.J3082 As tb2_J3082"
        wSQL &= ",tb2.J3083 As tb2_J3083"
        wSQL &= ",tb2.J3084 As tb2_J3084"
        wSQL &= ",tb2.J3087 As tb2_J3087"
        ' tb3 supplies 58 columns in the same layout as tb2, with the J04xx groups first and then
        ' the J10xx groups.
        wSQL &= ",tb3.J0401 As tb3_J0401"
        wSQL &= ",tb3.J0402 As tb3_J0402"
        wSQL &= ",tb3.J0403 As tb3_J0403"
        wSQL &= ",tb3.J0404 As tb3_J0404"
        wSQL &= ",tb3.J0407 As tb3_J0407"
        wSQL &= ",tb3.J0411 As tb3_J0411"
        wSQL &= ",tb3.J0412 As tb3_J0412"
        wSQL &= ",tb3.J0413 As tb3_J0413"
        wSQL &= ",tb3.J0414 As tb3_J0414"
        wSQL &= ",tb3.J0417 As tb3_J0417"
        wSQL &= ",tb3.J0421 As tb3_J0421"
        wSQL &= ",tb3.J0423 As tb3_J0423"
        wSQL &= ",tb3.J0424 As tb3_J0424"
        wSQL &= ",tb3.J0427 As tb3_J0427"
        wSQL &= ",tb3.J0451 As tb3_J0451"
        wSQL &= ",tb3.J0452 As tb3_J0452"
        wSQL &= ",tb3.J0453 As tb3_J0453"
        wSQL &= ",tb3.J0454 As tb3_J0454"
        wSQL &= ",tb3.J0457 As tb3_J0457"
        wSQL &= ",tb3.J0471 As tb3_J0471"
        wSQL &= ",tb3.J0472 As tb3_J0472"
        wSQL &= ",tb3.J0473 As tb3_J0473"
        wSQL &= ",tb3.J0474 As tb3_J0474"
        wSQL &= ",tb3.J0477 As tb3_J0477"
        wSQL &= ",tb3.J0481 As tb3_J0481"
        wSQL &= ",tb3.J0482 As tb3_J0482"
        wSQL &= ",tb3.J0483 As tb3_J0483"
        wSQL &= ",tb3.J0484 As tb3_J0484"
        wSQL &= ",tb3.J0487 As tb3_J0487"
        wSQL &= ",tb3.J1001 As tb3_J1001"
        wSQL &= ",tb3.J1002 As tb3_J1002"
        wSQL &= ",tb3.J1003 As tb3_J1003"
        wSQL &= ",tb3.J1004 As tb3_J1004"
        wSQL &= ",tb3.J1007 As tb3_J1007"
        wSQL &= ",tb3.J1011 As tb3_J1011"
        wSQL &= ",tb3.J1012 As tb3_J1012"
        wSQL &= ",tb3.J1013 As tb3_J1013"
        wSQL &= ",tb3.J1014 As tb3_J1014"
        wSQL &= ",tb3.J1017 As tb3_J1017"
        wSQL &= ",tb3.J1021 As tb3_J1021"
        wSQL &= ",tb3.J1023 As tb3_J1023"
        wSQL &= ",tb3.J1024 As tb3_J1024"
        wSQL &= ",tb3.J1027 As tb3_J1027"
        wSQL &= ",tb3.J1051 As tb3_J1051"
        wSQL &= ",tb3.J1052 As tb3_J1052"
        wSQL &= ",tb3.J1053 As tb3_J1053"
        wSQL &= ",tb3.J1054 As tb3_J1054"
        wSQL &= ",tb3.J1057 As tb3_J1057"
        wSQL &= ",tb3.J1071 As tb3_J1071"
        wSQL &= ",tb3.J1072 As tb3_J1072"
        wSQL &= ",tb3.J1073 As tb3_J1073"
        wSQL &= ",tb3.J1074 As tb3_J1074"
        wSQL &= ",tb3.J1077 As tb3_J1077"
        wSQL &= ",tb3.J1081 As tb3_J1081"
        wSQL &= ",tb3.J1082 As tb3_J1082"
        wSQL &= ",tb3.J1083 As tb3_J1083"
        wSQL &= ",tb3.J1084 As tb3_J1084"
        wSQL &= ",tb3.J1087 As tb3_J1087"
        ' tb4 supplies the last 29 columns. Each CSV line therefore has 236 fields: year, insurer
        ' number and name, then 233 data values (59 + 29 + 58 + 58 + 29). TCD is selected only for
        ' the name lookup and is not written as a column of its own.
        wSQL &= ",tb4.J0491 As tb4_J0491"
        wSQL &= ",tb4.J0492 As tb4_J0492"
        wSQL &= ",tb4.J0493 As tb4_J0493"
        wSQL &= ",tb4.J0494 As tb4_J0494"
        wSQL &= ",tb4.J0497 As tb4_J0497"
        wSQL &= ",tb4.J0501 As tb4_J0501"
        wSQL &= ",tb4.J0502 As tb4_J0502"
        wSQL &= ",tb4.J0503 As tb4_J0503"
        wSQL &= ",tb4.J0504 As tb4_J0504"
        wSQL &= ",tb4.J0507 As tb4_J0507"
        wSQL &= ",tb4.J0511 As tb4_J0511"
        wSQL &= ",tb4.J0513 As tb4_J0513"
        wSQL &= ",tb4.J0514 As tb4_J0514"
        wSQL &= ",tb4.J0517 As tb4_J0517"
        wSQL &= ",tb4.J0541 As tb4_J0541"
        wSQL &= ",tb4.J0542 As tb4_J0542"
        wSQL &= ",tb4.J0543 As tb4_J0543"
        wSQL &= ",tb4.J0544 As tb4_J0544"
        wSQL &= ",tb4.J0547 As tb4_J0547"
        wSQL &= ",tb4.J0561 As tb4_J0561"
        wSQL &= ",tb4.J0562 As tb4_J0562"
        wSQL &= ",tb4.J0563 As tb4_J0563"
        wSQL &= ",tb4.J0564 As tb4_J0564"
        wSQL &= ",tb4.J0567 As tb4_J0567"
        wSQL &= ",tb4.J0571 As tb4_J0571"
        wSQL &= ",tb4.J0572 As tb4_J0572"
        wSQL &= ",tb4.J0573 As tb4_J0573"
        wSQL &= ",tb4.J0574 As tb4_J0574"
        wSQL &= ",tb4.J0577 As tb4_J0577"
        ' All four joins are inner joins on year, prefecture and insurer. An insurer missing from
        ' any one of the five tables therefore produces no row at all, even when it is selected.
        wSQL &= " from JISKT22 As tb1 "
        ' Every join matches on all three keys. Matching on fewer would pair a tb1 row with
        ' another table's rows for other years or insurers, and the same insurer would then appear
        ' on several lines.
        wSQL &= " inner join JISKT222 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        wSQL &= " inner join JISKT223 As tb3 On tb1.NENDO =  tb3.NENDO And tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD"
        wSQL &= " inner join JISKT224 As tb4 On tb1.NENDO =  tb4.NENDO And tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD"
        wSQL &= " inner join JISKT225 As tb5 On tb1.NENDO =  tb5.NENDO And tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD"


        ' g選択 is pasted into the SQL as a literal, so the database picks the branch itself. With
        ' 0, the test "0=0" keeps only the insurer given in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With 1, the test "1=1"
        ' keeps every insurer whose master row has SEL=1. Any other value matches neither branch,
        ' which gives no rows and a deleted file. The scalar subquery expects at most one master
        ' row per TCD and HCD. An insurer with no master row gets NULL there and is left out in
        ' mode 1. The HCD range applies in both modes, so a single chosen insurer outside it also
        ' gives no rows. The prefecture and insurer numbers go through Val: "27" becomes 27,
        ' "12ab" becomes 12, and a non-numeric string becomes 0. Only the year is quoted, with its
        ' single quotes doubled.
        wSQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
              & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
              & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                         & " and " & g選択 & "=0)" _
                &  " or  ((select SEL from 保険者マスタ" _
                          & " where TCD=tb1.TCD " _
                          & " and " _
                          & " HCD=tb1.HCD)=1 " _
                          & " and " & g選択 & "=1))" _
              & " and tb1.HCD between 300 and 887 " _
              & " and  tb1.NENDO=tb5.NENDO " _
              & " and  tb1.TCD=tb5.TCD " _
              & " and  tb1.HCD=tb5.HCD "

        ' The WHERE clause fixes the year, so rows come out in ascending insurer number.
        wSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Assigning to the function name sets the return value without leaving the method. It is
        ' replaced by True only after the Finally block has run.
        JB02021CV = False

        ' Code page 932 is Shift-JIS. The Japanese header titles and the insurer names are written
        ' in that encoding.
        Dim fl As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Declared without a value and assigned on the next statement, outside the Try, so the
        ' Finally block only ever runs when a writer has actually been created.
        Dim objFile As System.IO.StreamWriter

        ' The writer is created before the Try. If pPATH cannot be opened or created, that
        ' exception is not wrapped with the method name, nothing is deleted and BETCNT is left
        ' alone. Passing False overwrites any existing file instead of appending to it.
        objFile = New System.IO.StreamWriter(pPATH, False, fl)
        ' Set only after the constructor succeeds. A failed open throws before the Try is entered,
        ' so neither Close nor Finally is ever reached for a writer that was never made.
        bOpenFlag = True

        ' From here on, any exception passes through the Catch, which rethrows, and then through
        ' Finally, which cleans up. This includes an exception from the query or from a lookup
        ' inside the loop.
        Try
            ' The header columns must stay in the same order and number as the fields appended to
            ' wRec below. Fields are read by alias, so the SELECT order does not matter here. A
            ' column added to only one of the two lists shifts every later CSV column against its
            ' title. Some groups have four columns instead of five, for example J0021, J0023,
            ' J0024, J0027; the header and the row leave out the same one.
            Dim wHead As String = ""
            ' The literal of four double quotes holds a single double-quote character, so this
            ' line produces "年度". Each later line produces a comma followed by a quoted title, for
            ' example ,"J0011". Titles are quoted here even though the numeric data values below
            ' are not.
            wHead &= """" & "年度" & """"
            ' The header holds 236 quoted titles: year, insurer number and insurer name, then the
            ' data-column names in the same order as the values appended for each row.
            wHead &= ",""" & "保険者番号" & """"
            wHead &= ",""" & "保険者名" & """"
            ' Titles 4 to 62 name tb1's 59 columns, grouped as in the SELECT.
            wHead &= ",""" & "J0011" & """"
            wHead &= ",""" & "J0012" & """"
            wHead &= ",""" & "J0013" & """"
            wHead &= ",""" & "J0014" & """"
            wHead &= ",""" & "J0017" & """"
            wHead &= ",""" & "J0301" & """"
            wHead &= ",""" & "J0302" & """"
            wHead &= ",""" & "J0303" & """"
            wHead &= ",""" & "J0304" & """"
            wHead &= ",""" & "J0307" & """"
            wHead &= ",""" & "J0021" & """"
            wHead &= ",""" & "J0023" & """"
            wHead &= ",""" & "J0024" & """"
            wHead &= ",""" & "J0027" & """"
            wHead &= ",""" & "J0031" & """"
            wHead &= ",""" & "J0032" & """"
            wHead &= ",""" & "J0033" & """"
            wHead &= ",""" & "J0034" & """"
            wHead &= ",""" & "J0037" & """"
            wHead &= ",""" & "J1261" & """"
            wHead &= ",""" & "J1262" & """"
            wHead &= ",""" & "J1263" & """"
            wHead &= ",""" & "J1264" & """"
            wHead &= ",""" & "J1267" & """"
            wHead &= ",""" & "J1271" & """"
            wHead &= ",""" & "J1272" & """"
            wHead &= ",""" & "J1273" & """"
            wHead &= ",""" & "J1274" & """"
            wHead &= ",""" & "J1277" & """"
            wHead &= ",""" & "J1281" & """"
            wHead &= ",""" & "J1282" & """"
            wHead &= ",""" & "J1283" & """"
            wHead &= ",""" & "J1284" & """"
            wHead &= ",""" & "J1287" & """"
            wHead &= ",""" & "J1291" & """"
            wHead &= ",""" & "J1292" & """"
            wHead &= ",""" & "J1293" & """"
            wHead &= ",""" & "J1294" & """"
            wHead &= ",""" & "J1297" & """"
            wHead &= ",""" & "J0041" & """"
            wHead &= ",""" & "J0042" & """"
            wHead &= ",""" & "J0043" & """"
            wHead &= ",""" & "J0044" & """"
            wHead &= ",""" & "J0047" & """"
            wHead &= ",""" & "J0051" & """"
            wHead &= ",""" & "J0052" & """"
            wHead &= ",""" & "J0053" & """"
            wHead &= ",""" & "J0054" & """"
            wHead &= ",""" & "J0057" & """"
            wHead &= ",""" & "J0071" & """"
            wHead &= ",""" & "J0072" & """"
            wHead &= ",""" & "J0073" & """"
            wHead &= ",""" & "J0074" & """"
            wHead &= ",""" & "J0077" & """"
            wHead &= ",""" & "J0081" & """"
            wHead &= ",""" & "J0082" & """"
            wHead &= ",""" & "J0083" & """"
            wHead &= ",""" & "J0084" & """"
            wHead &= ",""" & "J0087" & """"
            ' Titles 63 to 91 name tb5's 29 columns, the same position tb5 takes in each data
            ' line.
            wHead &= ",""" & "J2001" & """"
            wHead &= ",""" & "J2002" & """"
            wHead &= ",""" & "J2003" & """"
            wHead &= ",""" & "J2004" & """"
            wHead &= ",""" & "J2007" & """"
            wHead &= ",""" & "J2011" & """"
            wHead &= ",""" & "J2012" & """"
            wHead &= ",""" & "J2013" & """"
            wHead &= ",""" & "J2014" & """"
            wHead &= ",""" & "J2017" & """"
            wHead &= ",""" & "J2021" & """"
            wHead &= ",""" & "J2023" & """"
            wHead &= ",""" & "J2024" & """"
            wHead &= ",""" & "J2027" & """"
            wHead &= ",""" & "J2051" & """"
            wHead &= ",""" & "J2052" & """"
            wHead &= ",""" & "J2053" & """"
            wHead &= ",""" & "J2054" & """"
            wHead &= ",""" & "J2057" & """"
            wHead &= ",""" & "J2071" & """"
            wHead &= ",""" & "J2072" & """"
            wHead &= ",""" & "J2073" & """"
            wHead &= ",""" & "J2074" & """"
            wHead &= ",""" & "J2077" & """"
            wHead &= ",""" & "J2081" & """"
            wHead &= ",""" & "J2082" & """"
            wHead &= ",""" & "J2083" & """"
            wHead &= ",""" & "J2084" & """"
            wHead &= ",""" & "J2087" & """"
            ' Titles 92 to 149 name tb2's 58 columns.
            wHead &= ",""" & "J0311" & """"
            wHead &= ",""" & "J0312" & """"
            wHead &= ",""" & "J0313" & """"
            wHead &= ",""" & "J0314" & """"
            wHead &= ",""" & "J0317" & """"
            wHead &= ",""" & "J0321" & """"
            wHead &= ",""" & "J0322" & """"
            wHead &= ",""" & "J0323" & """"
            wHead &= ",""" & "J0324" & """"
            wHead &= ",""" & "J0327" & """"
            wHead &= ",""" & "J0331" & """"
            wHead &= ",""" & "J0333" & """"
            wHead &= ",""" & "J0334" & """"
            wHead &= ",""" & "J0337" & """"
            wHead &= ",""" & "J0361" & """"
            wHead &= ",""" & "J0362" & """"
            wHead &= ",""" & "J0363" & """"
            wHead &= ",""" & "J0364" & """"
            wHead &= ",""" & "J0367" & """"
            wHead &= ",""" & "J0381" & """"
            wHead &= ",""" & "J0382" & """"
            wHead &= ",""" & "J0383" & """"
            wHead &= ",""" & "J0384" & """"
            wHead &= ",""" & "J0387" & """"
            wHead &= ",""" & "J0391" & """"
            wHead &= ",""" & "J0392" & """"
            wHead &= ",""" & "J0393" & """"
            wHead &= ",""" & "J0394" & """"
            wHead &= ",""" & "J0397" & """"
            wHead &= ",""" & "J3001" & """"
            wHead &= ",""" & "J3002" & """"
            wHead &= ",""" & "J3003" & """"
            wHead &= ",""" & "J3004" & """"
            wHead &= ",""" & "J3007" & """"
            wHead &= ",""" & "J3011" & """"
            wHead &= ",""" & "J3012" & """"
            wHead &= ",""" & "J3013" & """"
            wHead &= ",""" & "J3014" & """"
            wHead &= ",""" & "J3017" & """"
            wHead &= ",""" & "J3021" & """"
            wHead &= ",""" & "J3023" & """"
            wHead &= ",""" & "J3024" & """"
            wHead &= ",""" & "J3027" & """"
            wHead &= ",""" & "J3051" & """"
            wHead &= ",""" & "J3052" & """"
            wHead &= ",""" & "J3053" & """"
            wHead &= ",""" & "J3054" & """"
            wHead &= ",""" & "J3057" & """"
            wHead &= ",""" & "J3071" & """"
            wHead &= ",""" & "J3072" & """"
            wHead &= ",""" & "J3073" & """"
            wHead &= ",""" & "J3074" & """"
            wHead &= ",""" & "J3077" & """"
            wHead &= ",""" & "J3081" & """"
            wHead &= ",""" & "J3082" & """"
            wHead &= ",""" & "J3083" & """"
            wHead &= ",""" & "J3084" & """"
            wHead &= ",""" & "J3087" & """"
            ' Titles 150 to 207 name tb3's 58 columns.
            wHead &= ",""" & "J0401" & """"
            wHead &= ",""" & "J0402" & """"
            wHead &= ",""" & "J0403" & """"
            wHead &= ",""" & "J0404" & """"
            wHead &= ",""" & "J0407" & """"
            wHead &= ",""" & "J0411" & """"
            wHead &= ",""" & "J0412" & """"
            wHead &= ",""" & "J0413" & """"
            wHead &= ",""" & "J0414" & """"
            wHead &= ",""" & "J0417" & """"
            wHead &= ",""" & "J0421" & """"
            wHead &= ",""" & "J0423" & """"
            wHead &= ",""" & "J0424" & """"
            wHead &= ",""" & "J0427" & """"
            wHead &= ",""" & "J0451" & """"
            wHead &= ",""" & "J0452" & """"
            wHead &= ",""" & "J0453" & """"
            wHead &= ",""" & "J0454" & """"
            wHead &= ",""" & "J0457" & """"
            wHead &= ",""" & "J0471" & """"
            wHead &= ",""" & "J0472" & """"
            wHead &= ",""" & "J0473" & """"
            wHead &= ",""" & "J0474" & """"
            wHead &= ",""" & "J0477" & """"
            wHead &= ",""" & "J0481" & """"
            wHead &= ",""" & "J0482" & """"
            wHead &= ",""" & "J0483" & """"
            wHead &= ",""" & "J0484" & """"
            wHead &= ",""" & "J0487" & """"
            wHead &= ",""" & "J1001" & """"
            wHead &= ",""" & "J1002" & """"
            wHead &= ",""" & "J1003" & """"
            wHead &= ",""" & "J1004" & """"
            wHead &= ",""" & "J1007" & """"
            wHead &= ",""" & "J1011" & """"
            wHead &= ",""" & "J1012" & """"
            wHead &= ",""" & "J1013" & """"
            wHead &= ",""" & "J1014" & """"
            wHead &= ",""" & "J1017" & """"
            wHead &= ",""" & "J1021" & """"
            wHead &= ",""" & "J1023" & """"
            wHead &= ",""" & "J1024" & """"
            wHead &= ",""" & "J1027" & """"
            wHead &= ",""" & "J1051" & """"
            wHead &= ",""" & "J1052" & """"
            wHead &= ",""" & "J1053" & """"
            wHead &= ",""" & "J1054" & """"
            wHead &= ",""" & "J1057" & """"
            wHead &= ",""" & "J1071" & """"
            wHead &= ",""" & "J1072" & """"
            wHead &= ",""" & "J1073" & """"
            wHead &= ",""" & "J1074" & """"
            wHead &= ",""" & "J1077" & """"
            wHead &= ",""" & "J1081" & """"
            wHead &= ",""" & "J1082" & """"
            wHead &= ",""" & "J1083" & """"
            wHead &= ",""" & "J1084" & """"
            wHead &= ",""" & "J1087" & """"
            ' Titles 208 to 236 name tb4's 29 columns, which end the header. The last title must
            ' stay in step with the last value appended in the read loop.
            wHead &= ",""" & "J0491" & """"
            wHead &= ",""" & "J0492" & """"
            wHead &= ",""" & "J0493" & """"
            wHead &= ",""" & "J0494" & """"
            wHead &= ",""" & "J0497" & """"
            wHead &= ",""" & "J0501" & """"
            wHead &= ",""" & "J0502" & """"
            wHead &= ",""" & "J0503" & """"
            wHead &= ",""" & "J0504" & """"
            wHead &= ",""" & "J0507" & """"
            wHead &= ",""" & "J0511" & """"
            wHead &= ",""" & "J0513" & """"
            wHead &= ",""" & "J0514" & """"
            wHead &= ",""" & "J0517" & """"
            wHead &= ",""" & "J0541" & """"
            wHead &= ",""" & "J0542" & """"
            wHead &= ",""" & "J0543" & """"
            wHead &= ",""" & "J0544" & """"
            wHead &= ",""" & "J0547" & """"
            wHead &= ",""" & "J0561" & """"
            wHead &= ",""" & "J0562" & """"
            wHead &= ",""" & "J0563" & """"
            wHead &= ",""" & "J0564" & """"
            wHead &= ",""" & "J0567" & """"
            wHead &= ",""" & "J0571" & """"
            wHead &= ",""" & "J0572" & """"
            wHead &= ",""" & "J0573" & """"
            wHead &= ",""" & "J0574" & """"
            wHead &= ",""" & "J0577" & """"


            ' The header goes out before the query runs. An empty result still first leaves a
            ' header-only file, which the Finally block then removes.
            objFile.WriteLine(wHead)

            ' The query runs only after the header is written. If it fails, the exception still
            ' goes through Catch and Finally, and the header-only file is deleted there because
            ' wErr is True.
            cmp = dbj.ExecuteSql2(wSQL, -1)

            ' When the query finds nothing, the loop is skipped and nCount stays 0.
            If cmp.HasRows = True Then
                ' Each Read moves to the next row and returns False after the last one, so the
                ' lines in the file follow the query's ORDER BY sequence.
                While cmp.Read = True
                    ' Cleared first on every pass. Without it, each line would repeat the fields
                    ' of every earlier insurer.
                    wRec = ""

                    ' Comparing the Object from the reader with a string literal is late-bound and
                    ' compiles only because Option Strict is Off. Only the year stored as
                    ' 2019/01/01 is moved five months forward, so GetWareki2 receives 2019/06/01
                    ' for it. Every other year is passed on unchanged.
                    If (cmp("tb1_NENDO") = "2019/01/01") Then
                        wRec &= """" & GetWareki2(DateAdd("M", 5.0, cmp("tb1_NENDO")), "ggJJ年度") & """"
                    Else
                        ' Both branches wrap GetWareki2's result in double quotes, so the first
                        ' field of every data line is quoted.
                        wRec &= """" & GetWareki2(cmp("tb1_NENDO"), "ggJJ年度") & """"
                    End If

                    ' Val returns a Double, which is padded to at least three digits: 5 becomes
                    ' "005" and 312 stays "312". The insurer number is written without quotes,
                    ' unlike the year and the name.
                    wRec &= "," & Val(cmp("tb1_HCD")).ToString("000")

                    ' Refer runs the same lookup twice, once to test the result and once to write
                    ' it. An empty result leaves the name field empty and unquoted; a found name
                    ' is wrapped in double quotes.
                    wRec &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & cmp("tb1_TCD") & " AND " & "HCD" & "=" & cmp("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & cmp("tb1_TCD") & " AND " & "HCD" & "=" & cmp("tb1_HCD")) & """", "")

                    ' Data values are appended as the reader returns them, without quotes or
                    ' formatting of their own.
                    wRec &= "," & cmp("tb1_J0011")
                    wRec &= "," & cmp("tb1_J0012")
                    wRec &= "," & cmp("tb1_J0013")
                    wRec &= "," & cmp("tb1_J0014")
                    wRec &= "," & cmp("tb1_J0017")

                    ' J030x values follow J001x here, filling fields 9 to 13, which matches the
                    ' titles J0301 to J0307.
                    wRec &= "," & cmp("tb1_J0301")
                    wRec &= "," & cmp("tb1_J0302")
                    wRec &= "," & cmp("tb1_J0303")
                    wRec &= "," & cmp("tb1_J0304")
                    wRec &= "," & cmp("tb1_J0307")

                    ' This four-column group fills fields 14 to 17. Adding a J0022 value here
                    ' without its title would push every later field one column to the right.
                    wRec &= "," & cmp("tb1_J0021")
                    wRec &= "," & cmp("tb1_J0023")
                    wRec &= "," & cmp("tb1_J0024")
                    wRec &= "," & cmp("tb1_J0027")

                    wRec &= "," & cmp("tb1_J0031")
                    wRec &= "," & cmp("tb1_J0032")
                    wRec &= "," & cmp("tb1_J0033")
                    wRec &= "," & cmp("tb1_J0034")
                    wRec &= "," & cmp("tb1_J0037")

                    ' The J126x to J129x groups fill fields 23 to 42 before the row returns to the
                    ' J004x groups, mirroring the header order.
                    wRec &= "," & cmp("tb1_J1261")
                    wRec &= "," & cmp("tb1_J1262")
                    wRec &= "," & cmp("tb1_J1263")
                    wRec &= "," & cmp("tb1_J1264")
                    wRec &= "," & cmp("tb1_J1267")

                    wRec &= "," & cmp("tb1_J1271")
                    wRec &= "," & cmp("tb1_J1272")
                    wRec &= "," & cmp("tb1_J1273")
                    wRec &= "," & cmp("tb1_J1274")
                    wRec &= "," & cmp("tb1_J1277")

                    wRec &= "," & cmp("tb1_J1281")
                    wRec &= "," & cmp("tb1_J1282")
                    wRec &= "," & cmp("tb1_J1283")
                    wRec &= "," & cmp("tb1_J1284")
                    wRec &= "," & cmp("tb1_J1287")

                    wRec &= "," & cmp("tb1_J1291")
                    wRec &= "," & cmp("tb1_J1292")
                    wRec &= "," & cmp("tb1_J1293")
                    wRec &= "," & cmp("tb1_J1294")
                    wRec &= "," & cmp("tb1_J1297")

                    ' J004x, J005x, J007x and J008x fill fields 43 to 62, the last of tb1's
                    ' values.
                    wRec &= "," & cmp("tb1_J0041")
                    wRec &= "," & cmp("tb1_J0042")
                    wRec &= "," & cmp("tb1_J0043")
                    wRec &= "," & cmp("tb1_J0044")
                    wRec &= "," & cmp("tb1_J0047")

                    wRec &= "," & cmp("tb1_J0051")
                    wRec &= "," & cmp("tb1_J0052")
                    wRec &= "," & cmp("tb1_J0053")
                    wRec &= "," & cmp("tb1_J0054")
                    wRec &= "," & cmp("tb1_J0057")

                    wRec &= "," & cmp("tb1_J0071")
                    wRec &= "," & cmp("tb1_J0072")
                    wRec &= "," & cmp("tb1_J0073")
                    wRec &= "," & cmp("tb1_J0074")
                    wRec &= "," & cmp("tb1_J0077")

                    wRec &= "," & cmp("tb1_J0081")
                    wRec &= "," & cmp("tb1_J0082")
                    wRec &= "," & cmp("tb1_J0083")
                    wRec &= "," & cmp("tb1_J0084")
                    wRec &= "," & cmp("tb1_J0087")

                    ' tb5's values start at field 63, directly after tb1's, in the order of the
                    ' titles that begin with J2001.
                    wRec &= "," & cmp("tb5_J2001")
                    wRec &= "," & cmp("tb5_J2002")
                    wRec &= "," & cmp("tb5_J2003")
                    wRec &= "," & cmp("tb5_J2004")
                    wRec &= "," & cmp("tb5_J2007")

                    wRec &= "," & cmp("tb5_J2011")
                    wRec &= "," & cmp("tb5_J2012")
                    wRec &= "," & cmp("tb5_J2013")
                    wRec &= "," & cmp("tb5_J2014")
                    wRec &= "," & cmp("tb5_J2017")

                    ' Four-column group of tb5, fields 73 to 76.
                    wRec &= "," & cmp("tb5_J2021")
                    wRec &= "," & cmp("tb5_J2023")
                    wRec &= "," & cmp("tb5_J2024")
                    wRec &= "," & cmp("tb5_J2027")

                    wRec &= "," & cmp("tb5_J2051")
                    wRec &= "," & cmp("tb5_J2052")
                    wRec &= "," & cmp("tb5_J2053")
                    wRec &= "," & cmp("tb5_J2054")
                    wRec &= "," & cmp("tb5_J2057")

                    wRec &= "," & cmp("tb5_J2071")
                    wRec &= "," & cmp("tb5_J2072")
                    wRec &= "," & cmp("tb5_J2073")
                    wRec &= "," & cmp("tb5_J2074")
                    wRec &= "," & cmp("tb5_J2077")

                    wRec &= "," & cmp("tb5_J2081")
                    wRec &= "," & cmp("tb5_J2082")
                    wRec &= "," & cmp("tb5_J2083")
                    wRec &= "," & cmp("tb5_J2084")
                    wRec &= "," & cmp("tb5_J2087")

                    ' tb2's values start at field 92. The J03xx groups come first, then J3001
                    ' onward from field 121.
                    wRec &= "," & cmp("tb2_J0311")
                    wRec &= "," & cmp("tb2_J0312")
                    wRec &= "," & cmp("tb2_J0313")
                    wRec &= "," & cmp("tb2_J0314")
                    wRec &= "," & cmp("tb2_J0317")

                    wRec &= "," & cmp("tb2_J0321")
                    wRec &= "," & cmp("tb2_J0322")
                    wRec &= "," & cmp("tb2_J0323")
                    wRec &= "," & cmp("tb2_J0324")
                    wRec &= "," & cmp("tb2_J0327")

                    ' Four-column group of tb2, fields 102 to 105.
                    wRec &= "," & cmp("tb2_J0331")
                    wRec &= "," & cmp("tb2_J0333")
                    wRec &= "," & cmp("tb2_J0334")
                    wRec &= "," & cmp("tb2_J0337")

                    wRec &= "," & cmp("tb2_J0361")
                    wRec &= "," & cmp("tb2_J0362")
                    wRec &= "," & cmp("tb2_J0363")
                    wRec &= "," & cmp("tb2_J0364")
                    wRec &= "," & cmp("tb2_J0367")

                    wRec &= "," & cmp("tb2_J0381")
                    wRec &= "," & cmp("tb2_J0382")
                    wRec &= "," & cmp("tb2_J0383")
                    wRec &= "," & cmp("tb2_J0384")
                    wRec &= "," & cmp("tb2_J0387")

                    wRec &= "," & cmp("tb2_J0391")
                    wRec &= "," & cmp("tb2_J0392")
                    wRec &= "," & cmp("tb2_J0393")
                    wRec &= "," & cmp("tb2_J0394")
                    wRec &= "," & cmp("tb2_J0397")

                    ' tb2's J30xx groups occupy fields 121 to 149.
                    wRec &= "," & cmp("tb2_J3001")
                    wRec &= "," & cmp("tb2_J3002")
                    wRec &= "," & cmp("tb2_J3003")
                    wRec &= "," & cmp("tb2_J3004")
                    wRec &= "," & cmp("tb2_J3007")

                    wRec &= "," & cmp("tb2_J3011")
                    wRec &= "," & cmp("tb2_J3012")
                    wRec &= "," & cmp("tb2_J3013")
                    wRec &= "," & cmp("tb2_J3014")
                    wRec &= "," & cmp("tb2_J3017")

                    ' Four-column group, fields 131 to 134.
                    wRec &= "," & cmp("tb2_J3021")
                    wRec &= "," & cmp("tb2_J3023")
                    wRec &= "," & cmp("tb2_J3024")
                    wRec &= "," & cmp("tb2_J3027")

                    wRec &= "," & cmp("tb2_J3051")
                    wRec &= "," & cmp("tb2_J3052")
                    wRec &= "," & cmp("tb2_J3053")
                    wRec &= "," & cmp("tb2_J3054")
                    wRec &= "," & cmp("tb2_J3057")

                    wRec &= "," & cmp("tb2_J3071")
                    wRec &= "," & cmp("tb2_J3072")
                    wRec &= "," & cmp("tb2_J3073")
                    wRec &= "," & cmp("tb2_J3074")
                    wRec &= "," & cmp("tb2_J3077")

                    wRec &= "," & cmp("tb2_J3081")
                    wRec &= "," & cmp("tb2_J3082")
                    wRec &= "," & cmp("tb2_J3083")
                    wRec &= "," & cmp("tb2_J3084")
                    wRec &= "," & cmp("tb2_J3087")

                    ' tb3's values start at field 150 with the J04xx groups.
                    wRec &= "," & cmp("tb3_J0401")
                    wRec &= "," & cmp("tb3_J0402")
                    wRec &= "," & cmp("tb3_J0403")
                    wRec &= "," & cmp("tb3_J0404")
                    wRec &= "," & cmp("tb3_J0407")

                    wRec &= "," & cmp("tb3_J0411")
                    wRec &= "," & cmp("tb3_J0412")
                    wRec &= "," & cmp("tb3_J0413")
                    wRec &= "," & cmp("tb3_J0414")
                    wRec &= "," & cmp("tb3_J0417")

                    wRec &= "," & cmp("tb3_J0421")
                    wRec &= "," & cmp("tb3_J0423")
                    wRec &= "," & cmp("tb3_J0424")
                    wRec &= "," & cmp("tb3_J0427")

                    wRec &= "," & cmp("tb3_J0451")
                    wRec &= "," & cmp("tb3_J0452")
                    wRec &= "," & cmp("tb3_J0453")
                    wRec &= "," & cmp("tb3_J0454")
                    wRec &= "," & cmp("tb3_J0457")

                    wRec &= "," & cmp("tb3_J0471")
                    wRec &= "," & cmp("tb3_J0472")
                    wRec &= "," & cmp("tb3_J0473")
                    wRec &= "," & cmp("tb3_J0474")
                    wRec &= "," & cmp("tb3_J0477")

                    wRec &= "," & cmp("tb3_J0481")
                    wRec &= "," & cmp("tb3_J0482")
                    wRec &= "," & cmp("tb3_J0483")
                    wRec &= "," & cmp("tb3_J0484")
                    wRec &= "," & cmp("tb3_J0487")

                    ' tb3's J10xx groups occupy fields 179 to 207.
                    wRec &= "," & cmp("tb3_J1001")
                    wRec &= "," & cmp("tb3_J1002")
                    wRec &= "," & cmp("tb3_J1003")
                    wRec &= "," & cmp("tb3_J1004")
                    wRec &= "," & cmp("tb3_J1007")

                    wRec &= "," & cmp("tb3_J1011")
                    wRec &= "," & cmp("tb3_J1012")
                    wRec &= "," & cmp("tb3_J1013")
                    wRec &= "," & cmp("tb3_J1014")
                    wRec &= "," & cmp("tb3_J1017")

                    wRec &= "," & cmp("tb3_J1021")
                    wRec &= "," & cmp("tb3_J1023")
                    wRec &= "," & cmp("tb3_J1024")
                    wRec &= "," & cmp("tb3_J1027")

                    wRec &= "," & cmp("tb3_J1051")
                    wRec &= "," & cmp("tb3_J1052")
                    wRec &= "," & cmp("tb3_J1053")
                    wRec &= "," & cmp("tb3_J1054")
                    wRec &= "," & cmp("tb3_J1057")

                    wRec &= "," & cmp("tb3_J1071")
                    wRec &= "," & cmp("tb3_J1072")
                    wRec &= "," & cmp("tb3_J1073")
                    wRec &= "," & cmp("tb3_J1074")
                    wRec &= "," & cmp("tb3_J1077")

                    wRec &= "," & cmp("tb3_J1081")
                    wRec &= "," & cmp("tb3_J1082")
                    wRec &= "," & cmp("tb3_J1083")
                    wRec &= "," & cmp("tb3_J1084")
                    wRec &= "," & cmp("tb3_J1087")

                    ' tb4's values start at field 208. Unlike the other tables, its groups are not
                    ' separated by blank lines here, but they follow the same five-and-four
                    ' pattern.
                    wRec &= "," & cmp("tb4_J0491")
                    wRec &= "," & cmp("tb4_J0492")
                    wRec &= "," & cmp("tb4_J0493")
                    wRec &= "," & cmp("tb4_J0494")
                    wRec &= "," & cmp("tb4_J0497")
                    wRec &= "," & cmp("tb4_J0501")
                    wRec &= "," & cmp("tb4_J0502")
                    wRec &= "," & cmp("tb4_J0503")
                    wRec &= "," & cmp("tb4_J0504")
                    wRec &= "," & cmp("tb4_J0507")
                    ' Four-column group of tb4, fields 218 to 221.
                    wRec &= "," & cmp("tb4_J0511")
                    wRec &= "," & cmp("tb4_J0513")
                    wRec &= "," & cmp("tb4_J0514")
                    wRec &= "," & cmp("tb4_J0517")
                    wRec &= "," & cmp("tb4_J0541")
                    wRec &= "," & cmp("tb4_J0542")
                    wRec &= "," & cmp("tb4_J0543")
                    wRec &= "," & cmp("tb4_J0544")
                    wRec &= "," & cmp("tb4_J0547")
                    wRec &= "," & cmp("tb4_J0561")
                    wRec &= "," & cmp("tb4_J0562")
                    wRec &= "," & cmp("tb4_J0563")
                    wRec &= "," & cmp("tb4_J0564")
                    wRec &= "," & cmp("tb4_J0567")
                    ' The J057x group fills fields 232 to 236, so J0577 is the last value on each
                    ' line and lines up with the last header title.
                    wRec &= "," & cmp("tb4_J0571")
                    wRec &= "," & cmp("tb4_J0572")
                    wRec &= "," & cmp("tb4_J0573")
                    wRec &= "," & cmp("tb4_J0574")
                    wRec &= "," & cmp("tb4_J0577")

                    ' CNM_CUT is applied to each data line but not to the header line.
                    objFile.WriteLine(CNM_CUT(wRec))
                    ' Counted after the write, so nCount is the number of data lines and never
                    ' includes the header.
                    nCount += 1

                End While
            End If
            ' On the normal path the reader is disposed here, before the writer closes. The
            ' Finally block's check on cmp covers paths where an exception skipped this line.
            cmp.Dispose()

            ' Closing flushes the writer's buffered text to pPATH. Until then, some of the lines
            ' may exist only in memory.
            objFile.Close()
            ' Cleared right after closing so that the Finally block does not close the writer a
            ' second time.
            bOpenFlag = False


        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message gets the
            ' method name as a prefix. Because every failure leaves through this throw, the False
            ' set at the start is never what a caller receives.
            Throw New Exception("JB02021CV " + ex.Message, ex)
        Finally
            ' cmp is still Nothing when the header write or the query itself threw, so this test
            ' keeps the Finally block from raising an exception of its own.
            If cmp IsNot Nothing Then
                cmp.Dispose()
            End If
            ' wErr is True exactly when the Try block left before bOpenFlag was cleared after the
            ' normal close, which happens only through an exception.
            Dim wErr As Boolean = bOpenFlag
            If bOpenFlag = True Then
                ' On the failure path this is the only close, so the file handle is released
                ' before the delete below.
                objFile.Close()
            End If

            ' The file is deleted when no data row was written; the header line alone does
            ' not count. It is also deleted, uncounted, when an exception stopped the loop after
            ' some rows. Otherwise the number of rows written is added to BETCNT. The delete must
            ' come after the close above, because File.Delete cannot remove a file this process
            ' still holds open through the writer.
            If (nCount = 0 Or wErr) And System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH) Else If Not wErr Then BETCNT += nCount

        End Try

        ' Reached only when no exception escaped, since the Catch always rethrows. A call that
        ' wrote no rows also gets here, with its file already deleted by Finally.
        JB02021CV = True
    End Function

End Class
