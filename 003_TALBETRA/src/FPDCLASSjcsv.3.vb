' Exports the joined records for one year and one prefecture code to a Shift JIS CSV file, either
' for one insurer code or for every insurer flagged in 保険者マスタ. The function builds a SELECT that
' inner-joins JISKT22 with JISKT222 through JISKT225 on NENDO, TCD and HCD. It opens the output
' file and writes a 236-field header. It then streams the reader rows into CSV lines, counting
' each line in ct. The Finally block uses that count: with no data lines the file is deleted,
' otherwise the count is added to JISCNT. The header text, the SELECT list and the row-building
' code must list the value columns in the same order, or fields land under the wrong headings.
Imports System.IO

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 特定健康診査受診結果ファイル出力２０２１CSV
    ''' </summary>
    ''' <param name="g選択">0=本人のみ 1=本人配下を含む</param>
    ''' <param name="pPATH">出力ファイル名(フルパス)</param>
    ''' <param name="pﾈﾝﾄﾞ">年度</param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <param name="pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">保険者番号</param>
    Public Function JB02021CV(ByVal g選択 As Integer _
                              , ByVal pPATH As String _
                              , ByVal pﾈﾝﾄﾞ As String _
                              , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                              , ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader returned by DBJ.ExecuteSql2; it stays Nothing until the query has run, so the
        ' Finally block checks it before disposing.
        Dim tbl As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        ' Holds one CSV data line; it is rebuilt from empty for each reader row.
        Dim strL As String = ""
        ' True while the StreamWriter is open and not yet closed by the normal path; the Finally
        ' block reads it to decide whether it still has to close the writer.
        Dim spd As Boolean = False
        ' Number of data lines written. Zero makes the Finally block delete the output file, and a
        ' non-zero value is added to JISCNT.
        Dim ct As Integer = 0

        ' Every column is aliased with its table prefix (tb1_, tb2_ …) because all five tables
        ' share NENDO, TCD and HCD. The loop below reads values by these alias names, so renaming
        ' an alias here means changing the matching tbl("…") lookup.
        SQL = "SELECT "
        ' tb1_TCD is not written as a field. The loop uses it only to build the 保険者マスタ lookup for
        ' the insurer name.
        SQL += " tb1.TCD As tb1_TCD"
        SQL += ",tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.HCD As tb1_HCD"
        ' The 59 tb1 value columns from here through J0087 become the first block of data fields,
        ' right after the three fixed fields of year, insurer code and insurer name.
        SQL += ",tb1.J0011 As tb1_J0011"
        SQL += ",tb1.J0012 As tb1_J0012"
        SQL += ",tb1.J0013 As tb1_J0013"
        SQL += ",tb1.J0014 As tb1_J0014"
        SQL += ",tb1.J0017 As tb1_J0017"
        SQL += ",tb1.J0301 As tb1_J0301"
        SQL += ",tb1.J0302 As tb1_J0302"
        SQL += ",tb1.J0303 As tb1_J0303"
        SQL += ",tb1.J0304 As tb1_J0304"
        SQL += ",tb1.J0307 As tb1_J0307"
        SQL += ",tb1.J0021 As tb1_J0021"
        SQL += ",tb1.J0023 As tb1_J0023"
        SQL += ",tb1.J0024 As tb1_J0024"
        SQL += ",tb1.J0027 As tb1_J0027"
        SQL += ",tb1.J0031 As tb1_J0031"
        SQL += ",tb1.J0032 As tb1_J0032"
        SQL += ",tb1.J0033 As tb1_J0033"
        SQL += ",tb1.J0034 As tb1_J0034"
        SQL += ",tb1.J0037 As tb1_J0037"
        SQL += ",tb1.J1261 As tb1_J1261"
        SQL += ",tb1.J1262 As tb1_J1262"
        SQL += ",tb1.J1263 As tb1_J1263"
        SQL += ",tb1.J1264 As tb1_J1264"
        SQL += ",tb1.J1267 As tb1_J1267"
        SQL += ",tb1.J1271 As tb1_J1271"
        SQL += ",tb1.J1272 As tb1_J1272"
        SQL += ",tb1.J1273 As tb1_J1273"
        SQL += ",tb1.J1274 As tb1_J1274"
        SQL += ",tb1.J1277 As tb1_J1277"
        SQL += ",tb1.J1281 As tb1_J1281"
        SQL += ",tb1.J1282 As tb1_J1282"
        SQL += ",tb1.J1283 As tb1_J1283"
        SQL += ",tb1.J1284 As tb1_J1284"
        SQL += ",tb1.J1287 As tb1_J1287"
        SQL += ",tb1.J1291 As tb1_J1291"
        SQL += ",tb1.J1292 As tb1_J1292"
        SQL += ",tb1.J1293 As tb1_J1293"
        SQL += ",tb1.J1294 As tb1_J1294"
        SQL += ",tb1.J1297 As tb1_J1297"
        SQL += ",tb1.J0041 As tb1_J0041"
        SQL += ",tb1.J0042 As tb1_J0042"
        SQL += ",tb1.J0043 As tb1_J0043"
        SQL += ",tb1.J0044 As tb1_J0044"
        SQL += ",tb1.J0047 As tb1_J0047"
        SQL += ",tb1.J0051 As tb1_J0051"
        SQL += ",tb1.J0052 As tb1_J0052"
        SQL += ",tb1.J0053 As tb1_J0053"
        SQL += ",tb1.J0054 As tb1_J0054"
        SQL += ",tb1.J0057 As tb1_J0057"
        SQL += ",tb1.J0071 As tb1_J0071"
        SQL += ",tb1.J0072 As tb1_J0072"
        SQL += ",tb1.J0073 As tb1_J0073"
        SQL += ",tb1.J0074 As tb1_J0074"
        SQL += ",tb1.J0077 As tb1_J0077"
        SQL += ",tb1.J0081 As tb1_J0081"
        SQL += ",tb1.J0082 As tb1_J0082"
        SQL += ",tb1.J0083 As tb1_J0083"
        SQL += ",tb1.J0084 As tb1_J0084"
        SQL += ",tb1.J0087 As tb1_J0087"
        ' The tb5 (JISKT225) block is selected before tb2, tb3 and tb4, so the file order is tb1,
        ' tb5, tb2, tb3, tb4 rather than the join order. The header at the J2001 entry and the row
        ' code at tb5_J2001 follow the same order.
        SQL += ",tb5.J2001 As tb5_J2001"
        SQL += ",tb5.J2002 As tb5_J2002"
        SQL += ",tb5.J2003 As tb5_J2003"
        SQL += ",tb5.J2004 As tb5_J2004"
        SQL += ",tb5.J2007 As tb5_J2007"
        SQL += ",tb5.J2011 As tb5_J2011"
        SQL += ",tb5.J2012 As tb5_J2012"
        SQL += ",tb5.J2013 As tb5_J2013"
        SQL += ",tb5.J2014 As tb5_J2014"
        SQL += ",tb5.J2017 As tb5_J2017"
        SQL += ",tb5.J2021 As tb5_J2021"
        SQL += ",tb5.J2023 As tb5_J2023"
        SQL += ",tb5.J2024 As tb5_J2024"
        SQL += ",tb5.J2027 As tb5_J2027"
        SQL += ",tb5.J2051 As tb5_J2051"
        SQL += ",tb5.J2052 As tb5_J2052"
        SQL += ",tb5.J2053 As tb5_J2053"
        SQL += ",tb5.J2054 As tb5_J2054"
        SQL += ",tb5.J2057 As tb5_J2057"
        SQL += ",tb5.J2071 As tb5_J2071"
        SQL += ",tb5.J2072 As tb5_J2072"
        SQL += ",tb5.J2073 As tb5_J2073"
        SQL += ",tb5.J2074 As tb5_J2074"
        SQL += ",tb5.J2077 As tb5_J2077"
        SQL += ",tb5.J2081 As tb5_J2081"
        SQL += ",tb5.J2082 As tb5_J2082"
        SQL += ",tb5.J2083 As tb5_J2083"
        SQL += ",tb5.J2084 As tb5_J2084"
        SQL += ",tb5.J2087 As tb5_J2087"
        ' The 58 tb2 (JISKT222) columns from J0311 through J3087 form the third block. Their
        ' header entries begin at J0311 and their reads begin at tb2_J0311.
        SQL += ",tb2.J0311 As tb2_J0311"
        SQL += ",tb2.J0312 As tb2_J0312"
        SQL += ",tb2.J0313 As tb2_J0313"
        SQL += ",tb2.J0314 As tb2_J0314"
        SQL += ",tb2.J0317 As tb2_J0317"
        SQL += ",tb2.J0321 As tb2_J0321"
        SQL += ",tb2.J0322 As tb2_J0322"
        SQL += ",tb2.J0323 As tb2_J0323"
        SQL += ",tb2.J0324 As tb2_J0324"
        SQL += ",tb2.J0327 As tb2_J0327"
        SQL += ",tb2.J0331 As tb2_J0331"
        SQL += ",tb2.J0333 As tb2_J0333"
        SQL += ",tb2.J0334 As tb2_J0334"
        SQL += ",tb2.J0337 As tb2_J0337"
        SQL += ",tb2.J0361 As tb2_J0361"
        SQL += ",tb2.J0362 As tb2_J0362"
        SQL += ",tb2.J0363 As tb2_J0363"
        SQL += ",tb2.J0364 As tb2_J0364"
        SQL += ",tb2.J0367 As tb2_J0367"
        SQL += ",tb2.J0381 As tb2_J0381"
        SQL += ",tb2.J0382 As tb2_J0382"
        SQL += ",tb2.J0383 As tb2_J0383"
        SQL += ",tb2.J0384 As tb2_J0384"
        SQL += ",tb2.J0387 As tb2_J0387"
        SQL += ",tb2.J0391 As tb2_J0391"
        SQL += ",tb2.J0392 As tb2_J0392"
        SQL += ",tb2.J0393 As tb2_J0393"
        SQL += ",tb2.J0394 As tb2_J0394"
        SQL += ",tb2.J0397 As tb2_J0397"
        SQL += ",tb2.J3001 As tb2_J3001"
        SQL += ",tb2.J3002 As tb2_J3002"
        SQL += ",tb2.J3003 As tb2_J3003"
        SQL += ",tb2.J3004 As tb2_J3004"
        SQL += ",tb2.J3007 As tb2_J3007"
        SQL += ",tb2.J3011 As tb2_J3011"
        SQL += ",tb2.J3012 As tb2_J3012"
        SQL += ",tb2.J3013 As tb2_J3013"
        SQL += ",tb2.J3014 As tb2_J3014"
        SQL += ",tb2.J3017 As tb2_J3017"
        SQL += ",tb2.J3021 As tb2_J3021"
        SQL += ",tb2.J3023 As tb2_J3023"
        SQL += ",tb2.J3024 As tb2_J3024"
        SQL += ",tb2.J3027 As tb2_J3027"
        SQL += ",tb2.J3051 As tb2_J3051"
        SQL += ",tb2.J3052 As tb2_J3052"
        SQL += ",tb2.J3053 As tb2_J3053"
        SQL += ",tb2.J3054 As tb2_J3054"
        SQL += ",tb2.J3057 As tb2_J3057"
        SQL += ",tb2.J3071 As tb2_J3071"
        SQL += ",tb2.J3072 As tb2_J3072"
        SQL += ",tb2.J3073 As tb2_J3073"
        SQL += ",tb2.J3074 As tb2_J3074"
        SQL += ",tb2.J3077 As tb2_J3077"
        SQL += ",tb2.J3081 As tb2_J3081"
        SQL += ",tb2.J3082 As tb2_J3082"
        SQL += ",tb2.J3083 As tb2_J3083"
        SQL += ",tb2.J3084 As tb2_J3084"
        SQL += ",tb2.J3087 As tb2_J3087"
        ' The 58 tb3 (JISKT223) columns form the fourth block, matched by the header from J0401
        ' and the reads from tb3_J0401.
        SQL += ",tb3.J0401 As tb3_J0401"
        SQL += ",tb3.J0402 As tb3_J0402"
        SQL += ",tb3.J0403 As tb3_J0403"
        SQL += ",tb3.J0404 As tb3_J0404"
        SQL += ",tb3.J0407 As tb3_J0407"
        SQL += ",tb3.J0411 As tb3_J0411"
        SQL += ",tb3.J0412 As tb3_J0412"
        SQL += ",tb3.J0413 As tb3_J0413"
        SQL += ",tb3.J0414 As tb3_J0414"
        SQL += ",tb3.J0417 As tb3_J0417"
        SQL += ",tb3.J0421 As tb3_J0421"
        SQL += ",tb3.J0423 As tb3_J0423"
        SQL += ",tb3.J0424 As tb3_J0424"
        SQL += ",tb3.J0427 As tb3_J0427"
        SQL += ",tb3.J0451 As tb3_J0451"
        SQL += ",tb3.J0452 As tb3_J0452"
        SQL += ",tb3.J0453 As tb3_J0453"
        SQL += ",tb3.J0454 As tb3_J0454"
        SQL += ",tb3.J0457 As tb3_J0457"
        SQL += ",tb3.J0471 As tb3_J0471"
        SQL += ",tb3.J0472 As tb3_J0472"
        SQL += ",tb3.J0473 As tb3_J0473"
        SQL += ",tb3.J0474 As tb3_J0474"
        SQL += ",tb3.J0477 As tb3_J0477"
        SQL += ",tb3.J0481 As tb3_J0481"
        SQL += ",tb3.J0482 As tb3_J0482"
        SQL += ",tb3.J0483 As tb3_J0483"
        SQL += ",tb3.J0484 As tb3_J0484"
        SQL += ",tb3.J0487 As tb3_J0487"
        SQL += ",tb3.J1001 As tb3_J1001"
        SQL += ",tb3.J1002 As tb3_J1002"
        SQL += ",tb3.J1003 As tb3_J1003"
        SQL += ",tb3.J1004 As tb3_J1004"
        SQL += ",tb3.J1007 As tb3_J1007"
        SQL += ",tb3.J1011 As tb3_J1011"
        SQL += ",tb3.J1012 As tb3_J1012"
        SQL += ",tb3.J1013 As tb3_J1013"
        SQL += ",tb3.J1014 As tb3_J1014"
        SQL += ",tb3.J1017 As tb3_J1017"
        SQL += ",tb3.J1021 As tb3_J1021"
        SQL += ",tb3.J1023 As tb3_J1023"
        SQL += ",tb3.J1024 As tb3_J1024"
        SQL += ",tb3.J1027 As tb3_J1027"
        SQL += ",tb3.J1051 As tb3_J1051"
        SQL += ",tb3.J1052 As tb3_J1052"
        SQL += ",tb3.J1053 As tb3_J1053"
        SQL += ",tb3.J1054 As tb3_J1054"
        SQL += ",tb3.J1057 As tb3_J1057"
        SQL += ",tb3.J1071 As tb3_J1071"
        SQL += ",tb3.J1072 As tb3_J1072"
        SQL += ",tb3.J1073 As tb3_J1073"
        SQL += ",tb3.J1074 As tb3_J1074"
        SQL += ",tb3.J1077 As tb3_J1077"
        SQL += ",tb3.J1081 As tb3_J1081"
        SQL += ",tb3.J1082 As tb3_J1082"
        SQL += ",tb3.J1083 As tb3_J1083"
        SQL += ",tb3.J1084 As tb3_J1084"
        SQL += ",tb3.J1087 As tb3_J1087"
        ' The 29 tb4 (JISKT224) columns close the list, matched by the final header entries from
        ' J0491 and the reads from tb4_J0491.
        SQL += ",tb4.J0491 As tb4_J0491"
        SQL += ",tb4.J0492 As tb4_J0492"
        SQL += ",tb4.J0493 As tb4_J0493"
        SQL += ",tb4.J0494 As tb4_J0494"
        SQL += ",tb4.J0497 As tb4_J0497"
        SQL += ",tb4.J0501 As tb4_J0501"
        SQL += ",tb4.J0502 As tb4_J0502"
        SQL += ",tb4.J0503 As tb4_J0503"
        SQL += ",tb4.J0504 As tb4_J0504"
        SQL += ",tb4.J0507 As tb4_J0507"
        SQL += ",tb4.J0511 As tb4_J0511"
        SQL += ",tb4.J0513 As tb4_J0513"
        SQL += ",tb4.J0514 As tb4_J0514"
        SQL += ",tb4.J0517 As tb4_J0517"
        SQL += ",tb4.J0541 As tb4_J0541"
        SQL += ",tb4.J0542 As tb4_J0542"
        SQL += ",tb4.J0543 As tb4_J0543"
        SQL += ",tb4.J0544 As tb4_J0544"
        SQL += ",tb4.J0547 As tb4_J0547"
        SQL += ",tb4.J0561 As tb4_J0561"
        SQL += ",tb4.J0562 As tb4_J0562"
        SQL += ",tb4.J0563 As tb4_J0563"
        SQL += ",tb4.J0564 As tb4_J0564"
        SQL += ",tb4.J0567 As tb4_J0567"
        SQL += ",tb4.J0571 As tb4_J0571"
        SQL += ",tb4.J0572 As tb4_J0572"
        SQL += ",tb4.J0573 As tb4_J0573"
        SQL += ",tb4.J0574 As tb4_J0574"
        SQL += ",tb4.J0577 As tb4_J0577"
        ' Because all four joins are inner joins, a tb1 record appears only if JISKT222, JISKT223,
        ' JISKT224 and JISKT225 each have a row with the same NENDO, TCD and HCD. A record missing
        ' from any of them is left out of the file, and duplicated keys in a joined table produce
        ' repeated lines.
        SQL += " from JISKT22 As tb1 "
        SQL += " inner join JISKT222 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        SQL += " inner join JISKT223 As tb3 On tb1.NENDO =  tb3.NENDO And tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD"
        SQL += " inner join JISKT224 As tb4 On tb1.NENDO =  tb4.NENDO And tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD"
        SQL += " inner join JISKT225 As tb5 On tb1.NENDO =  tb5.NENDO And tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD"

        SQL += " where "
        ' The year is placed inside a quoted literal with any single quote doubled. The prefecture
        ' and insurer codes pass through Val, so they enter the SQL as numbers: Val("13") gives
        ' 13, Val("12ab") gives 12, and Val("") gives 0. g選択 is written into the SQL as a literal
        ' 0 or 1 that the database compares. With g選択=0 and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ="0305", the first branch
        ' reads "tb1.HCD=305 and 0=0", so only that insurer is selected. With g選択=1 the insurer
        ' argument is not used, and every HCD whose 保険者マスタ row for the same TCD has SEL=1 is
        ' selected. Any other g選択 value satisfies neither branch, so no rows are returned.
        SQL += "tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
            & " and " _
            & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
            & " and " _
            & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and " & g選択 & "=0) " _
            & "or " _
            & " ((select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and " & g選択 & "=1))" _
            & " and " _
            & "tb1.HCD between 300 and 887 " _
            & " and " _
            & " tb1.NENDO=tb5.NENDO " _
            & " and " _
            & " tb1.TCD=tb5.TCD " _
            & " and " _
            & " tb1.HCD=tb5.HCD " _
            & ""

        ' NENDO is already fixed to one value by the WHERE clause, so the rows come out grouped by
        ' ascending HCD. The order among rows that share an HCD is whatever the database returns.
        SQL += " ORDER BY"
        SQL += " tb1.NENDO ASC"
        SQL += " , tb1.HCD ASC "
        SQL += ""

        ' flg is only ever set to True just before the return. Failures reach the caller as
        ' exceptions and are never signalled by a False result.
        Dim flg As Boolean = False
        Dim sw As System.IO.StreamWriter
        ' Code page 932 is Shift JIS, so every character written below must be representable in
        ' that code page.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932) '文字コード指定(Shift JIS)

        ' Opening with append False replaces any existing file at pPATH. This line is outside the
        ' Try, so a bad path raises the StreamWriter's own exception without the JB02021CV prefix,
        ' and the cleanup in the Finally block does not run.
        sw = New System.IO.StreamWriter(pPATH, False, enc)
        ' Set straight after the open succeeds, so any exception from here on lets the Finally
        ' block close the file before it may be deleted.
        spd = True


        Try
            Dim ss As String = ""

            ' The header has three fixed Japanese labels followed by the 233 column codes, each
            ' wrapped in double quotes, giving 236 fields. That matches the three fixed values and
            ' 233 column values written for each row.
            ss += """年度"""
            ss += ",""保険者番号"""
            ss += ",""保険者名"""
            ss += ",""J0011"""
            ss += ",""J0012"""
            ss += ",""J0013"""
            ss += ",""J0014"""
            ss += ",""J0017"""
            ss += ",""J0301"""
            ss += ",""J0302"""
            ss += ",""J0303"""
            ss += ",""J0304"""
            ss += ",""J0307"""
            ss += ",""J0021"""
            ss += ",""J0023"""
            ss += ",""J0024"""
            ss += ",""J0027"""
            ss += ",""J0031"""
            ss += ",""J0032"""
            ss += ",""J0033"""
            ss += ",""J0034"""
            ss += ",""J0037"""
            ss += ",""J1261"""
            ss += ",""J1262"""
            ss += ",""J1263"""
            ss += ",""J1264"""
            ss += ",""J1267"""
            ss += ",""J1271"""
            ss += ",""J1272"""
            ss += ",""J1273"""
            ss += ",""J1274"""
            ss += ",""J1277"""
            ss += ",""J1281"""
            ss += ",""J1282"""
            ss += ",""J1283"""
            ss += ",""J1284"""
            ss += ",""J1287"""
            ss += ",""J1291"""
            ss += ",""J1292"""
            ss += ",""J1293"""
            ss += ",""J1294"""
            ss += ",""J1297"""
            ss += ",""J0041"""
            ss += ",""J0042"""
            ss += ",""J0043"""
            ss += ",""J0044"""
            ss += ",""J0047"""
            ss += ",""J0051"""
            ss += ",""J0052"""
            ss += ",""J0053"""
            ss += ",""J0054"""
            ss += ",""J0057"""
            ss += ",""J0071"""
            ss += ",""J0072"""
            ss += ",""J0073"""
            ss += ",""J0074"""
            ss += ",""J0077"""
            ss += ",""J0081"""
            ss += ",""J0082"""
            ss += ",""J0083"""
            ss += ",""J0084"""
            ss += ",""J0087"""
            ' From here the header switches to the tb5 codes, matching the position of the tb5
            ' block in the SELECT list.
            ss += ",""J2001"""
            ss += ",""J2002"""
            ss += ",""J2003"""
            ss += ",""J2004"""
            ss += ",""J2007"""
            ss += ",""J2011"""
            ss += ",""J2012"""
            ss += ",""J2013"""
            ss += ",""J2014"""
            ss += ",""J2017"""
            ss += ",""J2021"""
            ss += ",""J2023"""
            ss += ",""J2024"""
            ss += ",""J2027"""
            ss += ",""J2051"""
            ss += ",""J2052"""
            ss += ",""J2053"""
            ss += ",""J2054"""
            ss += ",""J2057"""
            ss += ",""J2071"""
            ss += ",""J2072"""
            ss += ",""J2073"""
            ss += ",""J2074"""
            ss += ",""J2077"""
            ss += ",""J2081"""
            ss += ",""J2082"""
            ss += ",""J2083"""
            ss += ",""J2084"""
            ss += ",""J2087"""
            ss += ",""J0311"""
            ss += ",""J0312"""
            ss += ",""J0313"""
            ss += ",""J0314"""
            ss += ",""J0317"""
            ss += ",""J0321"""
            ss += ",""J0322"""
            ss += ",""J0323"""
            ss += ",""J0324"""
            ss += ",""J0327"""
            ss += ",""J0331"""
            ss += ",""J0333"""
            ss += ",""J0334"""
            ss += ",""J0337"""
            ss += ",""J0361"""
            ss += ",""J0362"""
            ss += ",""J0363"""
            ss += ",""J0364"""
            ss += ",""J0367"""
            ss += ",""J0381"""
            ss += ",""J0382"""
            ss += ",""J0383"""
            ss += ",""J0384"""
            ss += ",""J0387"""
            ss += ",""J0391"""
            ss += ",""J0392"""
            ss += ",""J0393"""
            ss += ",""J0394"""
            ss += ",""J0397"""
            ss += ",""J3001"""
            ss += ",""J3002"""
            ss += ",""J3003"""
            ss += ",""J3004"""
            ss += ",""J3007"""
            ss += ",""J3011"""
            ss += ",""J3012"""
            ss += ",""J3013"""
            ss += ",""J3014"""
            ss += ",""J3017"""
            ss += ",""J3021"""
            ss += ",""J3023"""
            ss += ",""J3024"""
            ss += ",""J3027"""
            ss += ",""J3051"""
            ss += ",""J3052"""
            ss += ",""J3053"""
            ss += ",""J3054"""
            ss += ",""J3057"""
            ss += ",""J3071"""
            ss += ",""J3072"""
            ss += ",""J3073"""
            ss += ",""J3074"""
            ss += ",""J3077"""
            ss += ",""J3081"""
            ss += ",""J3082"""
            ss += ",""J3083"""
            ss += ",""J3084"""
            ss += ",""J3087"""
            ss += ",""J0401"""
            ss += ",""J0402"""
            ss += ",""J0403"""
            ss += ",""J0404"""
            ss += ",""J0407"""
            ss += ",""J0411"""
            ss += ",""J0412"""
            ss += ",""J0413"""
            ss += ",""J0414"""
            ss += ",""J0417"""
            ss += ",""J0421"""
            ss += ",""J0423"""
            ss += ",""J0424"""
            ss += ",""J0427"""
            ss += ",""J0451"""
            ss += ",""J0452"""
            ss += ",""J0453"""
            ss += ",""J0454"""
            ss += ",""J0457"""
            ss += ",""J0471"""
            ss += ",""J0472"""
            ss += ",""J0473"""
            ss += ",""J0474"""
            ss += ",""J0477"""
            ss += ",""J0481"""
            ss += ",""J0482"""
            ss += ",""J0483"""
            ss += ",""J0484"""
            ss += ",""J0487"""
            ss += ",""J1001"""
            ss += ",""J1002"""
            ss += ",""J1003"""
            ss += ",""J1004"""
            ss += ",""J1007"""
            ss += ",""J1011"""
            ss += ",""J1012"""
            ss += ",""J1013"""
            ss += ",""J1014"""
            ss += ",""J1017"""
            ss += ",""J1021"""
            ss += ",""J1023"""
            ss += ",""J1024"""
            ss += ",""J1027"""
            ss += ",""J1051"""
            ss += ",""J1052"""
            ss += ",""J1053"""
            ss += ",""J1054"""
            ss += ",""J1057"""
            ss += ",""J1071"""
            ss += ",""J1072"""
            ss += ",""J1073"""
            ss += ",""J1074"""
            ss += ",""J1077"""
            ss += ",""J1081"""
            ss += ",""J1082"""
            ss += ",""J1083"""
            ss += ",""J1084"""
            ss += ",""J1087"""
            ss += ",""J0491"""
            ss += ",""J0492"""
            ss += ",""J0493"""
            ss += ",""J0494"""
            ss += ",""J0497"""
            ss += ",""J0501"""
            ss += ",""J0502"""
            ss += ",""J0503"""
            ss += ",""J0504"""
            ss += ",""J0507"""
            ss += ",""J0511"""
            ss += ",""J0513"""
            ss += ",""J0514"""
            ss += ",""J0517"""
            ss += ",""J0541"""
            ss += ",""J0542"""
            ss += ",""J0543"""
            ss += ",""J0544"""
            ss += ",""J0547"""
            ss += ",""J0561"""
            ss += ",""J0562"""
            ss += ",""J0563"""
            ss += ",""J0564"""
            ss += ",""J0567"""
            ss += ",""J0571"""
            ss += ",""J0572"""
            ss += ",""J0573"""
            ss += ",""J0574"""
            ss += ",""J0577"""

            ' The header is written before the query runs. When no rows follow, ct stays 0 and the
            ' Finally block deletes this header-only file.
            sw.WriteLine(ss)

            ' The query runs only after the file has been opened and the header written, so a
            ' query error still passes through the Finally block, which closes the file and
            ' deletes it because ct is 0.
            tbl = DBJ.ExecuteSql2(SQL, -1)

            ' When the reader has no rows the loop is skipped, and the file ends up deleted as
            ' described above.
            If tbl.HasRows Then

                While tbl.Read

                    strL = ""
                    ' The year value is passed to GetWareki2 with the format "ggJJ年度", and the
                    ' result is wrapped in double quotes as the first field.
                    strL += """" & GetWareki2(tbl("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val makes the insurer code numeric, and the format "000" pads it to three
                    ' digits: 45 becomes "045" and 305 stays "305". The WHERE clause already
                    ' limits HCD to 300 through 887, so the padding only changes output if that
                    ' range is widened.
                    strL += "," & Val(tbl("tb1_HCD")).ToString("000")
                    ' The insurer name comes from 保険者マスタ by TCD and HCD. A non-empty name is
                    ' quoted, with each embedded double quote doubled as CSV requires: a"b becomes
                    ' "a""b". An empty result leaves an empty, unquoted field. The Refer call
                    ' appears twice with identical arguments, once for the test and once for the
                    ' value, so it is evaluated twice for every row.
                    strL += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & tbl("tb1_TCD") & " AND " & "HCD" & "=" & tbl("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & tbl("tb1_TCD") & " AND " & "HCD" & "=" & tbl("tb1_HCD")), """", """""") & """", "")
                    ' The column values are appended unquoted, in their default string form, one
                    ' comma-prefixed field each. Their order follows the header exactly, so
                    ' inserting or removing a column means editing the SELECT list, the header and
                    ' this sequence together.
                    strL += "," & tbl("tb1_J0011")
                    strL += "," & tbl("tb1_J0012")
                    strL += "," & tbl("tb1_J0013")
                    strL += "," & tbl("tb1_J0014")
                    strL += "," & tbl("tb1_J0017")
                    strL += "," & tbl("tb1_J0301")
                    strL += "," & tbl("tb1_J0302")
                    strL += "," & tbl("tb1_J0303")
                    strL += "," & tbl("tb1_J0304")
                    strL += "," & tbl("tb1_J0307")
                    strL += "," & tbl("tb1_J0021")
                    strL += "," & tbl("tb1_J0023")
                    strL += "," & tbl("tb1_J0024")
                    strL += "," & tbl("tb1_J0027")
                    strL += "," & tbl("tb1_J0031")
                    strL += "," & tbl("tb1_J0032")
                    strL += "," & tbl("tb1_J0033")
                    strL += "," & tbl("tb1_J0034")
                    strL += "," & tbl("tb1_J0037")
                    strL += "," & tbl("tb1_J1261")
                    strL += "," & tbl("tb1_J1262")
                    strL += "," & tbl("tb1_J1263")
                    strL += "," & tbl("tb1_J1264")
                    strL += "," & tbl("tb1_J1267")
                    strL += "," & tbl("tb1_J1271")
                    strL += "," & tbl("tb1_J1272")
                    strL += "," & tbl("tb1_J1273")
                    strL += "," & tbl("tb1_J1274")
                    strL += "," & tbl("tb1_J1277")
                    strL += "," & tbl("tb1_J1281")
                    strL += "," & tbl("tb1_J1282")
                    strL += "," & tbl("tb1_J1283")
                    strL += "," & tbl("tb1_J1284")
                    strL += "," & tbl("tb1_J1287")
                    strL += "," & tbl("tb1_J1291")
                    strL += "," & tbl("tb1_J1292")
                    strL += "," & tbl("tb1_J1293")
                    strL += "," & tbl("tb1_J1294")
                    strL += "," & tbl("tb1_J1297")
                    strL += "," & tbl("tb1_J0041")
                    strL += "," & tbl("tb1_J0042")
                    strL += "," & tbl("tb1_J0043")
                    strL += "," & tbl("tb1_J0044")
                    strL += "," & tbl("tb1_J0047")
                    strL += "," & tbl("tb1_J0051")
                    strL += "," & tbl("tb1_J0052")
                    strL += "," & tbl("tb1_J0053")
                    strL += "," & tbl("tb1_J0054")
                    strL += "," & tbl("tb1_J0057")
                    strL += "," & tbl("tb1_J0071")
                    strL += "," & tbl("tb1_J0072")
                    strL += "," & tbl("tb1_J0073")
                    strL += "," & tbl("tb1_J0074")
                    strL += "," & tbl("tb1_J0077")
                    strL += "," & tbl("tb1_J0081")
                    strL += "," & tbl("tb1_J0082")
                    strL += "," & tbl("tb1_J0083")
                    strL += "," & tbl("tb1_J0084")
                    strL += "," & tbl("tb1_J0087")
                    ' The tb5 values are read here, between the tb1 and tb2 blocks, keeping the
                    ' row aligned with the header's J2001 to J2087 entries.
                    strL += "," & tbl("tb5_J2001")
                    strL += "," & tbl("tb5_J2002")
                    strL += "," & tbl("tb5_J2003")
                    strL += "," & tbl("tb5_J2004")
                    strL += "," & tbl("tb5_J2007")
                    strL += "," & tbl("tb5_J2011")
                    strL += "," & tbl("tb5_J2012")
                    strL += "," & tbl("tb5_J2013")
                    strL += "," & tbl("tb5_J2014")
                    strL += "," & tbl("tb5_J2017")
                    strL += "," & tbl("tb5_J2021")
                    strL += "," & tbl("tb5_J2023")
                    strL += "," & tbl("tb5_J2024")
                    strL += "," & tbl("tb5_J2027")
                    strL += "," & tbl("tb5_J2051")
                    strL += "," & tbl("tb5_J2052")
                    strL += "," & tbl("tb5_J2053")
                    strL += "," & tbl("tb5_J2054")
                    strL += "," & tbl("tb5_J2057")
                    strL += "," & tbl("tb5_J2071")
                    strL += "," & tbl("tb5_J2072")
                    strL += "," & tbl("tb5_J2073")
                    strL += "," & tbl("tb5_J2074")
                    strL += "," & tbl("tb5_J2077")
                    strL += "," & tbl("tb5_J2081")
                    strL += "," & tbl("tb5_J2082")
                    strL += "," & tbl("tb5_J2083")
                    strL += "," & tbl("tb5_J2084")
                    strL += "," & tbl("tb5_J2087")
                    ' The tb2 block is read here, in the same order as its header entries starting
                    ' at J0311.
                    strL += "," & tbl("tb2_J0311")
                    strL += "," & tbl("tb2_J0312")
                    strL += "," & tbl("tb2_J0313")
                    strL += "," & tbl("tb2_J0314")
                    strL += "," & tbl("tb2_J0317")
                    strL += "," & tbl("tb2_J0321")
                    strL += "," & tbl("tb2_J0322")
                    strL += "," & tbl("tb2_J0323")
                    strL += "," & tbl("tb2_J0324")
                    strL += "," & tbl("tb2_J0327")
                    strL += "," & tbl("tb2_J0331")
                    strL += "," & tbl("tb2_J0333")
                    strL += "," & tbl("tb2_J0334")
                    strL += "," & tbl("tb2_J0337")
                    strL += "," & tbl("tb2_J0361")
                    strL += "," & tbl("tb2_J0362")
                    strL += "," & tbl("tb2_J0363")
                    strL += "," & tbl("tb2_J0364")
                    strL += "," & tbl("tb2_J0367")
                    strL += "," & tbl("tb2_J0381")
                    strL += "," & tbl("tb2_J0382")
                    strL += "," & tbl("tb2_J0383")
                    strL += "," & tbl("tb2_J0384")
                    strL += "," & tbl("tb2_J0387")
                    strL += "," & tbl("tb2_J0391")
                    strL += "," & tbl("tb2_J0392")
                    strL += "," & tbl("tb2_J0393")
                    strL += "," & tbl("tb2_J0394")
                    strL += "," & tbl("tb2_J0397")
                    strL += "," & tbl("tb2_J3001")
                    strL += "," & tbl("tb2_J3002")
                    strL += "," & tbl("tb2_J3003")
                    strL += "," & tbl("tb2_J3004")
                    strL += "," & tbl("tb2_J3007")
                    strL += "," & tbl("tb2_J3011")
                    strL += "," & tbl("tb2_J3012")
                    strL += "," & tbl("tb2_J3013")
                    strL += "," & tbl("tb2_J3014")
                    strL += "," & tbl("tb2_J3017")
                    strL += "," & tbl("tb2_J3021")
                    strL += "," & tbl("tb2_J3023")
                    strL += "," & tbl("tb2_J3024")
                    strL += "," & tbl("tb2_J3027")
                    strL += "," & tbl("tb2_J3051")
                    strL += "," & tbl("tb2_J3052")
                    strL += "," & tbl("tb2_J3053")
                    strL += "," & tbl("tb2_J3054")
                    strL += "," & tbl("tb2_J3057")
                    strL += "," & tbl("tb2_J3071")
                    strL += "," & tbl("tb2_J3072")
                    strL += "," & tbl("tb2_J3073")
                    strL += "," & tbl("tb2_J3074")
                    strL += "," & tbl("tb2_J3077")
                    strL += "," & tbl("tb2_J3081")
                    strL += "," & tbl("tb2_J3082")
                    strL += "," & tbl("tb2_J3083")
                    strL += "," & tbl("tb2_J3084")
                    strL += "," & tbl("tb2_J3087")
                    ' The tb3 block is read here, in the same order as its header entries starting
                    ' at J0401.
                    strL += "," & tbl("tb3_J0401")
                    strL += "," & tbl("tb3_J0402")
                    strL += "," & tbl("tb3_J0403")
                    strL += "," & tbl("tb3_J0404")
                    strL += "," & tbl("tb3_J0407")
                    strL += "," & tbl("tb3_J0411")
                    strL += "," & tbl("tb3_J0412")
                    strL += "," & tbl("tb3_J0413")
                    strL += "," & tbl("tb3_J0414")
                    strL += "," & tbl("tb3_J0417")
                    strL += "," & tbl("tb3_J0421")
                    strL += "," & tbl("tb3_J0423")
                    strL += "," & tbl("tb3_J0424")
                    strL += "," & tbl("tb3_J0427")
                    strL += "," & tbl("tb3_J0451")
                    strL += "," & tbl("tb3_J0452")
                    strL += "," & tbl("tb3_J0453")
                    strL += "," & tbl("tb3_J0454")
                    strL += "," & tbl("tb3_J0457")
                    strL += "," & tbl("tb3_J0471")
                    strL += "," & tbl("tb3_J0472")
                    strL += "," & tbl("tb3_J0473")
                    strL += "," & tbl("tb3_J0474")
                    strL += "," & tbl("tb3_J0477")
                    strL += "," & tbl("tb3_J0481")
                    strL += "," & tbl("tb3_J0482")
                    strL += "," & tbl("tb3_J0483")
                    strL += "," & tbl("tb3_J0484")
                    strL += "," & tbl("tb3_J0487")
                    strL += "," & tbl("tb3_J1001")
                    strL += "," & tbl("tb3_J1002")
                    strL += "," & tbl("tb3_J1003")
                    strL += "," & tbl("tb3_J1004")
                    strL += "," & tbl("tb3_J1007")
                    strL += "," & tbl("tb3_J1011")
                    strL += "," & tbl("tb3_J1012")
                    strL += "," & tbl("tb3_J1013")
                    strL += "," & tbl("tb3_J1014")
                    strL += "," & tbl("tb3_J1017")
                    strL += "," & tbl("tb3_J1021")
                    strL += "," & tbl("tb3_J1023")
                    strL += "," & tbl("tb3_J1024")
                    strL += "," & tbl("tb3_J1027")
                    strL += "," & tbl("tb3_J1051")
                    strL += "," & tbl("tb3_J1052")
                    strL += "," & tbl("tb3_J1053")
                    strL += "," & tbl("tb3_J1054")
                    strL += "," & tbl("tb3_J1057")
                    strL += "," & tbl("tb3_J1071")
                    strL += "," & tbl("tb3_J1072")
                    strL += "," & tbl("tb3_J1073")
                    strL += "," & tbl("tb3_J1074")
                    strL += "," & tbl("tb3_J1077")
                    strL += "," & tbl("tb3_J1081")
                    strL += "," & tbl("tb3_J1082")
                    strL += "," & tbl("tb3_J1083")
                    strL += "," & tbl("tb3_J1084")
                    strL += "," & tbl("tb3_J1087")
                    ' The tb4 block comes last, ending at J0577 to match the final header field.
                    strL += "," & tbl("tb4_J0491")
                    strL += "," & tbl("tb4_J0492")
                    strL += "," & tbl("tb4_J0493")
                    strL += "," & tbl("tb4_J0494")
                    strL += "," & tbl("tb4_J0497")
                    strL += "," & tbl("tb4_J0501")
                    strL += "," & tbl("tb4_J0502")
                    strL += "," & tbl("tb4_J0503")
                    strL += "," & tbl("tb4_J0504")
                    strL += "," & tbl("tb4_J0507")
                    strL += "," & tbl("tb4_J0511")
                    strL += "," & tbl("tb4_J0513")
                    strL += "," & tbl("tb4_J0514")
                    strL += "," & tbl("tb4_J0517")
                    strL += "," & tbl("tb4_J0541")
                    strL += "," & tbl("tb4_J0542")
                    strL += "," & tbl("tb4_J0543")
                    strL += "," & tbl("tb4_J0544")
                    strL += "," & tbl("tb4_J0547")
                    strL += "," & tbl("tb4_J0561")
                    strL += "," & tbl("tb4_J0562")
                    strL += "," & tbl("tb4_J0563")
                    strL += "," & tbl("tb4_J0564")
                    strL += "," & tbl("tb4_J0567")
                    strL += "," & tbl("tb4_J0571")
                    strL += "," & tbl("tb4_J0572")
                    strL += "," & tbl("tb4_J0573")
                    strL += "," & tbl("tb4_J0574")
                    strL += "," & tbl("tb4_J0577")


                    ' The finished line goes through CNM_CUT before being written. The header line
                    ' is written directly and does not pass through it.
                    sw.WriteLine(CNM_CUT(strL))

                    ' Counted only after the write call returns, so a line whose write throws is
                    ' not included in the count used by the Finally block.
                    ct += 1

                End While

            End If

            ' This is the normal close, which flushes the buffered text to disk. Clearing spd
            ' right after keeps the Finally block from closing the writer a second time.
            sw.Close()
            spd = False

        Catch ex As Exception
            ' Wraps any failure with the method name as a prefix and keeps the original as
            ' InnerException. The Finally block still runs before the exception reaches the
            ' caller.
            Throw New Exception("JB02021CV " & ex.Message, ex)
        Finally
            ' Reached with spd still True only when an exception came before the normal close.
            ' Closing here releases the file handle, so the delete below is not blocked by this
            ' process's own open writer.
            If spd Then
                sw.Close()
            End If
            ' The delete depends only on ct. A run that fails before any data line, or finds no
            ' rows, leaves no file behind. A run that fails after writing some lines keeps the
            ' partial file and still adds its count to JISCNT.
            If ct = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is only added to here, never reset, so across several export calls it
                ' holds the total number of data lines written.
                JISCNT += ct
            End If
            ' tbl is Nothing when the exception came before ExecuteSql2 returned, so disposal
            ' happens only when a reader was actually obtained.
            If Not tbl Is Nothing Then
                tbl.Dispose()
            End If
        End Try

        ' Reached only when no exception propagated, which is why this function never returns
        ' False.
        flg = True

        Return flg
    End Function

End Class
