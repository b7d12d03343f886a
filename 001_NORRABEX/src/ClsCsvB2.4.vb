' Writes a Shift JIS CSV file for one NENDO and one TCD by joining HENKT22 with HENKT222 to
' HENKT225 on NENDO, TCD and HCD, writing a quoted header line to pPATH, and then turning each row
' of the reader from dbj.ExecuteSql2 into one comma-separated line. Each data line starts with the
' year formatted by GetWareki2, the HCD as three digits and the HNM found in 保険者マスタ through Refer,
' followed by the joined columns in header order. The CSV column order is kept in two places, the
' header block and the read loop, and these must stay aligned; the SELECT only has to supply every
' alias the loop reads. A file with no data rows, or one left by a failure, is deleted in Finally,
' and only a run that finishes cleanly adds its row count to BETCNT. Option Strict Off is what
' lets the loop compare and concatenate the untyped rs.Item values directly.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsCsvB2

    '''<summary>
    ''' 特定健診ファイル出力()
    '''</summary>
    Public Function HB02021CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so that Finally can tell whether the query ever returned a reader; if
        ' ExecuteSql2 throws, rs stays Nothing and no Dispose is attempted.
        Dim rs As OdbcDataReader = Nothing
        ' The whole statement is built as one string, with the year, TCD, HCD and g選択 values
        ' placed directly into its text rather than passed as ODBC parameters.
        Dim Sql As String = ""
        ' Reused first for the header and then for every data row; each row resets it to an empty
        ' string before appending, so no text carries over between lines.
        Dim wLine As String = ""
        ' True from the moment the writer exists until Close succeeds inside Try; Finally reads it
        ' as "control left Try while the file was still open", which means the run failed.
        Dim FileOpen As Boolean = False
        ' Counts data lines written, not including the header; Finally uses it to decide between
        ' deleting the file and adding to BETCNT.
        Dim wRecCount As Integer = 0
        '
        Sql = "SELECT "
        ' Every column gets an alias of the form tbN_name, and the read loop fetches values by
        ' these aliases, so renaming an alias here without changing the matching rs.Item call
        ' makes that lookup fail at run time.
        Sql = Sql & " tb1.TCD As tb1_TCD"
        Sql = Sql & ",tb1.NENDO As tb1_NENDO"
        Sql = Sql & ",tb1.HCD As tb1_HCD"
        Sql = Sql & ",tb1.H0011 As tb1_H0011"
        Sql = Sql & ",tb1.H0012 As tb1_H0012"
        Sql = Sql & ",tb1.H0013 As tb1_H0013"
        Sql = Sql & ",tb1.H0014 As tb1_H0014"
        Sql = Sql & ",tb1.H0017 As tb1_H0017"
        Sql = Sql & ",tb1.H0301 As tb1_H0301"
        Sql = Sql & ",tb1.H0302 As tb1_H0302"
        Sql = Sql & ",tb1.H0303 As tb1_H0303"
        Sql = Sql & ",tb1.H0304 As tb1_H0304"
        Sql = Sql & ",tb1.H0307 As tb1_H0307"
        Sql = Sql & ",tb1.H0021 As tb1_H0021"
        Sql = Sql & ",tb1.H0023 As tb1_H0023"
        Sql = Sql & ",tb1.H0024 As tb1_H0024"
        Sql = Sql & ",tb1.H0027 As tb1_H0027"
        Sql = Sql & ",tb1.H0031 As tb1_H0031"
        Sql = Sql & ",tb1.H0032 As tb1_H0032"
        Sql = Sql & ",tb1.H0033 As tb1_H0033"
        Sql = Sql & ",tb1.H0034 As tb1_H0034"
        Sql = Sql & ",tb1.H0037 As tb1_H0037"
        '
        Sql = Sql & ",tb5.H1261 As tb5_H1261"
        Sql = Sql & ",tb5.H1262 As tb5_H1262"
        Sql = Sql & ",tb5.H1263 As tb5_H1263"
        Sql = Sql & ",tb5.H1264 As tb5_H1264"
        Sql = Sql & ",tb5.H1267 As tb5_H1267"
        Sql = Sql & ",tb5.H1271 As tb5_H1271"
        Sql = Sql & ",tb5.H1272 As tb5_H1272"
        Sql = Sql & ",tb5.H1273 As tb5_H1273"
        Sql = Sql & ",tb5.H1274 As tb5_H1274"
        Sql = Sql & ",tb5.H1277 As tb5_H1277"
        Sql = Sql & ",tb5.H1281 As tb5_H1281"
        Sql = Sql & ",tb5.H1282 As tb5_H1282"
        Sql = Sql & ",tb5.H1283 As tb5_H1283"
        Sql = Sql & ",tb5.H1284 As tb5_H1284"
        Sql = Sql & ",tb5.H1287 As tb5_H1287"
        Sql = Sql & ",tb5.H1291 As tb5_H1291"
        Sql = Sql & ",tb5.H1292 As tb5_H1292"
        Sql = Sql & ",tb5.H1293 As tb5_H1293"
        Sql = Sql & ",tb5.H1294 As tb5_H1294"
        Sql = Sql & ",tb5.H1297 As tb5_H1297"


        ' Back to HENKT22 columns, which appear in the CSV after the tb5 H126x group, following
        ' the same order in the header and the loop.
        Sql = Sql & ",tb1.H0041 As tb1_H0041"
        Sql = Sql & ",tb1.H0042 As tb1_H0042"
        Sql = Sql & ",tb1.H0043 As tb1_H0043"
        Sql = Sql & ",tb1.H0044 As tb1_H0044"
        Sql = Sql & ",tb1.H0047 As tb1_H0047"
        Sql = Sql & ",tb1.H0051 As tb1_H0051"
        Sql = Sql & ",tb1.H0052 As tb1_H0052"
        Sql = Sql & ",tb1.H0053 As tb1_H0053"
        Sql = Sql & ",tb1.H0054 As tb1_H0054"
        Sql = Sql & ",tb1.H0057 As tb1_H0057"
        Sql = Sql & ",tb1.H0071 As tb1_H0071"
        Sql = Sql & ",tb1.H0072 As tb1_H0072"
        Sql = Sql & ",tb1.H0073 As tb1_H0073"
        Sql = Sql & ",tb1.H0074 As tb1_H0074"
        Sql = Sql & ",tb1.H0077 As tb1_H0077"
        Sql = Sql & ",tb1.H0081 As tb1_H0081"
        Sql = Sql & ",tb1.H0082 As tb1_H0082"
        Sql = Sql & ",tb1.H0083 As tb1_H0083"
        Sql = Sql & ",tb1.H0084 As tb1_H0084"
        Sql = Sql & ",tb1.H0087 As tb1_H0087"

        Sql = Sql & ",tb5.H1001 As tb5_H1001"
        Sql = Sql & ",tb5.H1002 As tb5_H1002"
        Sql = Sql & ",tb5.H1003 As tb5_H1003"
        Sql = Sql & ",tb5.H1004 As tb5_H1004"
        Sql = Sql & ",tb5.H1007 As tb5_H1007"
        Sql = Sql & ",tb5.H1011 As tb5_H1011"
        Sql = Sql & ",tb5.H1012 As tb5_H1012"
        Sql = Sql & ",tb5.H1013 As tb5_H1013"
        Sql = Sql & ",tb5.H1014 As tb5_H1014"
        Sql = Sql & ",tb5.H1017 As tb5_H1017"
        Sql = Sql & ",tb5.H1021 As tb5_H1021"
        Sql = Sql & ",tb5.H1023 As tb5_H1023"
        Sql = Sql & ",tb5.H1024 As tb5_H1024"
        Sql = Sql & ",tb5.H1027 As tb5_H1027"
        Sql = Sql & ",tb5.H1031 As tb5_H1031"
        Sql = Sql & ",tb5.H1032 As tb5_H1032"
        Sql = Sql & ",tb5.H1033 As tb5_H1033"
        Sql = Sql & ",tb5.H1034 As tb5_H1034"
        Sql = Sql & ",tb5.H1037 As tb5_H1037"
        Sql = Sql & ",tb5.H1041 As tb5_H1041"
        Sql = Sql & ",tb5.H1042 As tb5_H1042"
        Sql = Sql & ",tb5.H1043 As tb5_H1043"
        Sql = Sql & ",tb5.H1044 As tb5_H1044"
        Sql = Sql & ",tb5.H1047 As tb5_H1047"
        Sql = Sql & ",tb5.H1051 As tb5_H1051"
        Sql = Sql & ",tb5.H1052 As tb5_H1052"
        Sql = Sql & ",tb5.H1053 As tb5_H1053"
        Sql = Sql & ",tb5.H1054 As tb5_H1054"
        Sql = Sql & ",tb5.H1057 As tb5_H1057"

        ' tb2, tb3 and tb4 each supply 29 columns, in runs of five suffixes 1,2,3,4,7 plus one run
        ' of four that has no suffix 2; the header and loop repeat exactly these gaps.
        Sql = Sql & ",tb2.H0311 As tb2_H0311"
        Sql = Sql & ",tb2.H0312 As tb2_H0312"
        Sql = Sql & ",tb2.H0313 As tb2_H0313"
        Sql = Sql & ",tb2.H0314 As tb2_H0314"
        Sql = Sql & ",tb2.H0317 As tb2_H0317"
        Sql = Sql & ",tb2.H0321 As tb2_H0321"
        Sql = Sql & ",tb2.H0322 As tb2_H0322"
        Sql = Sql & ",tb2.H0323 As tb2_H0323"
        Sql = Sql & ",tb2.H0324 As tb2_H0324"
        Sql = Sql & ",tb2.H0327 As tb2_H0327"
        Sql = Sql & ",tb2.H0331 As tb2_H0331"
        Sql = Sql & ",tb2.H0333 As tb2_H0333"
        Sql = Sql & ",tb2.H0334 As tb2_H0334"
        Sql = Sql & ",tb2.H0337 As tb2_H0337"
        Sql = Sql & ",tb2.H0361 As tb2_H0361"
        Sql = Sql & ",tb2.H0362 As tb2_H0362"
        Sql = Sql & ",tb2.H0363 As tb2_H0363"
        Sql = Sql & ",tb2.H0364 As tb2_H0364"
        Sql = Sql & ",tb2.H0367 As tb2_H0367"
        Sql = Sql & ",tb2.H0381 As tb2_H0381"
        Sql = Sql & ",tb2.H0382 As tb2_H0382"
        Sql = Sql & ",tb2.H0383 As tb2_H0383"
        Sql = Sql & ",tb2.H0384 As tb2_H0384"
        Sql = Sql & ",tb2.H0387 As tb2_H0387"
        Sql = Sql & ",tb2.H0391 As tb2_H0391"
        Sql = Sql & ",tb2.H0392 As tb2_H0392"
        Sql = Sql & ",tb2.H0393 As tb2_H0393"
        Sql = Sql & ",tb2.H0394 As tb2_H0394"
        Sql = Sql & ",tb2.H0397 As tb2_H0397"

        Sql = Sql & ",tb3.H0401 As tb3_H0401"
        Sql = Sql & ",tb3.H0402 As tb3_H0402"
        Sql = Sql & ",tb3.H0403 As tb3_H0403"
        Sql = Sql & ",tb3.H0404 As tb3_H0404"
        Sql = Sql & ",tb3.H0407 As tb3_H0407"
        Sql = Sql & ",tb3.H0411 As tb3_H0411"
        Sql = Sql & ",tb3.H0412 As tb3_H0412"
        Sql = Sql & ",tb3.H0413 As tb3_H0413"
        Sql = Sql & ",tb3.H0414 As tb3_H0414"
        Sql = Sql & ",tb3.H0417 As tb3_H0417"
        Sql = Sql & ",tb3.H0421 As tb3_H0421"
        Sql = Sql & ",tb3.H0423 As tb3_H0423"
        Sql = Sql & ",tb3.H0424 As tb3_H0424"
        Sql = Sql & ",tb3.H0427 As tb3_H0427"
        Sql = Sql & ",tb3.H0451 As tb3_H0451"
        Sql = Sql & ",tb3.H0452 As tb3_H0452"
        Sql = Sql & ",tb3.H0453 As tb3_H0453"
        Sql = Sql & ",tb3.H0454 As tb3_H0454"
        Sql = Sql & ",tb3.H0457 As tb3_H0457"
        Sql = Sql & ",tb3.H0471 As tb3_H0471"
        Sql = Sql & ",tb3.H0472 As tb3_H0472"
        Sql = Sql & ",tb3.H0473 As tb3_H0473"
        Sql = Sql & ",tb3.H0474 As tb3_H0474"
        Sql = Sql & ",tb3.H0477 As tb3_H0477"
        Sql = Sql & ",tb3.H0481 As tb3_H0481"
        Sql = Sql & ",tb3.H0482 As tb3_H0482"
        Sql = Sql & ",tb3.H0483 As tb3_H0483"
        Sql = Sql & ",tb3.H0484 As tb3_H0484"
        Sql = Sql & ",tb3.H0487 As tb3_H0487"

        Sql = Sql & ",tb4.H0491 As tb4_H0491"
        Sql = Sql & ",tb4.H0492 As tb4_H0492"
        Sql = Sql & ",tb4.H0493 As tb4_H0493"
        Sql = Sql & ",tb4.H0494 As tb4_H0494"
        Sql = Sql & ",tb4.H0497 As tb4_H0497"
        Sql = Sql & ",tb4.H0501 As tb4_H0501"
        Sql = Sql & ",tb4.H0502 As tb4_H0502"
        Sql = Sql & ",tb4.H0503 As tb4_H0503"
        Sql = Sql & ",tb4.H0504 As tb4_H0504"
        Sql = Sql & ",tb4.H0507 As tb4_H0507"
        Sql = Sql & ",tb4.H0511 As tb4_H0511"
        Sql = Sql & ",tb4.H0513 As tb4_H0513"
        Sql = Sql & ",tb4.H0514 As tb4_H0514"
        Sql = Sql & ",tb4.H0517 As tb4_H0517"
        Sql = Sql & ",tb4.H0541 As tb4_H0541"
        Sql = Sql & ",tb4.H0542 As tb4_H0542"
        Sql = Sql & ",tb4.H0543 As tb4_H0543"
        Sql = Sql & ",tb4.H0544 As tb4_H0544"
        Sql = Sql & ",tb4.H0547 As tb4_H0547"
        Sql = Sql & ",tb4.H0561 As tb4_H0561"
        Sql = Sql & ",tb4.H0562 As tb4_H0562"
        Sql = Sql & ",tb4.H0563 As tb4_H0563"
        Sql = Sql & ",tb4.H0564 As tb4_H0564"
        Sql = Sql & ",tb4.H0567 As tb4_H0567"
        Sql = Sql & ",tb4.H0571 As tb4_H0571"
        Sql = Sql & ",tb4.H0572 As tb4_H0572"
        Sql = Sql & ",tb4.H0573 As tb4_H0573"
        Sql = Sql & ",tb4.H0574 As tb4_H0574"
        Sql = Sql & ",tb4.H0577 As tb4_H0577"


        '
        Sql = Sql & " from HENKT22 As tb1 "
        ' HENKT22 drives the query, and every join matches all three keys NENDO, TCD and HCD.
        Sql = Sql & " inner join HENKT222 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        Sql = Sql & " inner join HENKT223 As tb3 On tb1.NENDO =  tb3.NENDO And tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD"
        ' Because these are inner joins, a key that is missing from any one of HENKT222 to
        ' HENKT225 drops the whole row from the file; no line with blank columns is written for
        ' it.
        Sql = Sql & " inner join HENKT224 As tb4 On tb1.NENDO =  tb4.NENDO And tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD"
        ' In the WHERE clause that follows, g選択 picks the HCD set: with g選択 = 0 and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ =
        ' "305" only HCD 305 is read, with g選択 = 1 every HCD whose 保険者マスタ row has SEL = 1 is read
        ' and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored, and any other value matches no row. HCD must also lie
        ' between 300 and 887. TCD and HCD pass through Val, so "13" gives 13 and "abc" gives 0.
        ' The year is quoted with its apostrophes doubled. Rows come out sorted by year, then HCD.
        Sql = Sql & " inner join HENKT225 As tb5 On tb1.NENDO =  tb5.NENDO And tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD"
        '
        Sql = Sql & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                                             " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                                             "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and " & g選択 & "=0) or " & _
                                             " ((select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                                             " and  HCD=tb1.HCD)=1  and " & g選択 & "=1))" & _
                                             " and tb1.HCD between 300 and 887 " & _
                                             " and  tb1.NENDO=tb5.NENDO " & _
                                             " and  tb1.TCD=tb5.TCD " & _
                                             " and  tb1.HCD=tb5.HCD "
        '
        Sql = Sql & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        '
        HB02021CV = False
        ' The header and every data line pass through this one encoding, so whatever reads the
        ' file must decode it with the same code page.
        Dim Encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)   '932は'Shift JISの区点(コードページ)

        ' The writer is created before Try with append set to False, so an existing file at pPATH
        ' is emptied at once; if opening it throws, the exception leaves unwrapped, Finally is not
        ' reached, and BETCNT is unchanged.
        Dim sw As New System.IO.StreamWriter(pPATH, False, Encoding)
        '
        FileOpen = True
        '
        Try

            ' Every header field is wrapped in double quotes, while most data fields are not; the
            ' first three titles are fixed Japanese labels, and the rest are the column names
            ' without their tbN_ prefix.
            wLine = ""
            ' The first three titles match the year, HCD and insurer-name values that each data
            ' line builds before the raw columns.
            wLine = wLine & """" & "年度" & """"                           '年度
            wLine = wLine & "," & """" & "保険者番号" & """"                       '保険者番号
            wLine = wLine & "," & """" & "保険者名" & """"                       '保険者名
            wLine = wLine & "," & """" & "H0011" & """"
            wLine = wLine & "," & """" & "H0012" & """"
            wLine = wLine & "," & """" & "H0013" & """"
            wLine = wLine & "," & """" & "H0014" & """"
            wLine = wLine & "," & """" & "H0017" & """"
            wLine = wLine & "," & """" & "H0301" & """"
            wLine = wLine & "," & """" & "H0302" & """"
            wLine = wLine & "," & """" & "H0303" & """"
            wLine = wLine & "," & """" & "H0304" & """"
            wLine = wLine & "," & """" & "H0307" & """"
            wLine = wLine & "," & """" & "H0021" & """"
            wLine = wLine & "," & """" & "H0023" & """"
            wLine = wLine & "," & """" & "H0024" & """"
            wLine = wLine & "," & """" & "H0027" & """"
            wLine = wLine & "," & """" & "H0031" & """"
            wLine = wLine & "," & """" & "H0032" & """"
            wLine = wLine & "," & """" & "H0033" & """"
            wLine = wLine & "," & """" & "H0034" & """"
            wLine = wLine & "," & """" & "H0037" & """"

            ' This tb5 group must come right after H0037 because the loop reads tb5_H1261
            ' immediately after tb1_H0037.
            wLine = wLine & "," & """" & "H1261" & """"
            wLine = wLine & "," & """" & "H1262" & """"
            wLine = wLine & "," & """" & "H1263" & """"
            wLine = wLine & "," & """" & "H1264" & """"
            wLine = wLine & "," & """" & "H1267" & """"
            wLine = wLine & "," & """" & "H1271" & """"
            wLine = wLine & "," & """" & "H1272" & """"
            wLine = wLine & "," & """" & "H1273" & """"
            wLine = wLine & "," & """" & "H1274" & """"
            wLine = wLine & "," & """" & "H1277" & """"
            wLine = wLine & "," & """" & "H1281" & """"
            wLine = wLine & "," & """" & "H1282" & """"
            wLine = wLine & "," & """" & "H1283" & """"
            wLine = wLine & "," & """" & "H1284" & """"
            wLine = wLine & "," & """" & "H1287" & """"
            wLine = wLine & "," & """" & "H1291" & """"
            wLine = wLine & "," & """" & "H1292" & """"
            wLine = wLine & "," & """" & "H1293" & """"
            wLine = wLine & "," & """" & "H1294" & """"
            wLine = wLine & "," & """" & "H1297" & """"


            wLine = wLine & "," & """" & "H0041" & """"
            wLine = wLine & "," & """" & "H0042" & """"
            wLine = wLine & "," & """" & "H0043" & """"
            wLine = wLine & "," & """" & "H0044" & """"
            wLine = wLine & "," & """" & "H0047" & """"
            wLine = wLine & "," & """" & "H0051" & """"
            wLine = wLine & "," & """" & "H0052" & """"
            wLine = wLine & "," & """" & "H0053" & """"
            wLine = wLine & "," & """" & "H0054" & """"
            wLine = wLine & "," & """" & "H0057" & """"
            wLine = wLine & "," & """" & "H0071" & """"
            wLine = wLine & "," & """" & "H0072" & """"
            wLine = wLine & "," & """" & "H0073" & """"
            wLine = wLine & "," & """" & "H0074" & """"
            wLine = wLine & "," & """" & "H0077" & """"
            wLine = wLine & "," & """" & "H0081" & """"
            wLine = wLine & "," & """" & "H0082" & """"
            wLine = wLine & "," & """" & "H0083" & """"
            wLine = wLine & "," & """" & "H0084" & """"
            wLine = wLine & "," & """" & "H0087" & """"

            ' Only the H102x run in this tb5 group skips suffix 2, matching both the SELECT and
            ' the loop.
            wLine = wLine & "," & """" & "H1001" & """"
            wLine = wLine & "," & """" & "H1002" & """"
            wLine = wLine & "," & """" & "H1003" & """"
            wLine = wLine & "," & """" & "H1004" & """"
            wLine = wLine & "," & """" & "H1007" & """"
            wLine = wLine & "," & """" & "H1011" & """"
            wLine = wLine & "," & """" & "H1012" & """"
            wLine = wLine & "," & """" & "H1013" & """"
            wLine = wLine & "," & """" & "H1014" & """"
            wLine = wLine & "," & """" & "H1017" & """"
            wLine = wLine & "," & """" & "H1021" & """"
            wLine = wLine & "," & """" & "H1023" & """"
            wLine = wLine & "," & """" & "H1024" & """"
            wLine = wLine & "," & """" & "H1027" & """"
            wLine = wLine & "," & """" & "H1031" & """"
            wLine = wLine & "," & """" & "H1032" & """"
            wLine = wLine & "," & """" & "H1033" & """"
            wLine = wLine & "," & """" & "H1034" & """"
            wLine = wLine & "," & """" & "H1037" & """"
            wLine = wLine & "," & """" & "H1041" & """"
            wLine = wLine & "," & """" & "H1042" & """"
            wLine = wLine & "," & """" & "H1043" & """"
            wLine = wLine & "," & """" & "H1044" & """"
            wLine = wLine & "," & """" & "H1047" & """"
            wLine = wLine & "," & """" & "H1051" & """"
            wLine = wLine & "," & """" & "H1052" & """"
            wLine = wLine & "," & """" & "H1053" & """"
            wLine = wLine & "," & """" & "H1054" & """"
            wLine = wLine & "," & """" & "H1057" & """"

            wLine = wLine & "," & """" & "H0311" & """"
            wLine = wLine & "," & """" & "H0312" & """"
            wLine = wLine & "," & """" & "H0313" & """"
            wLine = wLine & "," & """" & "H0314" & """"
            wLine = wLine & "," & """" & "H0317" & """"
            wLine = wLine & "," & """" & "H0321" & """"
            wLine = wLine & "," & """" & "H0322" & """"
            wLine = wLine & "," & """" & "H0323" & """"
            wLine = wLine & "," & """" & "H0324" & """"
            wLine = wLine & "," & """" & "H0327" & """"
            wLine = wLine & "," & """" & "H0331" & """"
            wLine = wLine & "," & """" & "H0333" & """"
            wLine = wLine & "," & """" & "H0334" & """"
            wLine = wLine & "," & """" & "H0337" & """"
            wLine = wLine & "," & """" & "H0361" & """"
            wLine = wLine & "," & """" & "H0362" & """"
            wLine = wLine & "," & """" & "H0363" & """"
            wLine = wLine & "," & """" & "H0364" & """"
            wLine = wLine & "," & """" & "H0367" & """"
            wLine = wLine & "," & """" & "H0381" & """"
            wLine = wLine & "," & """" & "H0382" & """"
            wLine = wLine & "," & """" & "H0383" & """"
            wLine = wLine & "," & """" & "H0384" & """"
            wLine = wLine & "," & """" & "H0387" & """"
            wLine = wLine & "," & """" & "H0391" & """"
            wLine = wLine & "," & """" & "H0392" & """"
            wLine = wLine & "," & """" & "H0393" & """"
            wLine = wLine & "," & """" & "H0394" & """"
            wLine = wLine & "," & """" & "H0397" & """"

            wLine = wLine & "," & """" & "H0401" & """"
            wLine = wLine & "," & """" & "H0402" & """"
            wLine = wLine & "," & """" & "H0403" & """"
            wLine = wLine & "," & """" & "H0404" & """"
            wLine = wLine & "," & """" & "H0407" & """"
            wLine = wLine & "," & """" & "H0411" & """"
            wLine = wLine & "," & """" & "H0412" & """"
            wLine = wLine & "," & """" & "H0413" & """"
            wLine = wLine & "," & """" & "H0414" & """"
            wLine = wLine & "," & """" & "H0417" & """"
            wLine = wLine & "," & """" & "H0421" & """"
            wLine = wLine & "," & """" & "H0423" & """"
            wLine = wLine & "," & """" & "H0424" & """"
            wLine = wLine & "," & """" & "H0427" & """"
            wLine = wLine & "," & """" & "H0451" & """"
            wLine = wLine & "," & """" & "H0452" & """"
            wLine = wLine & "," & """" & "H0453" & """"
            wLine = wLine & "," & """" & "H0454" & """"
            wLine = wLine & "," & """" & "H0457" & """"
            wLine = wLine & "," & """" & "H0471" & """"
            wLine = wLine & "," & """" & "H0472" & """"
            wLine = wLine & "," & """" & "H0473" & """"
            wLine = wLine & "," & """" & "H0474" & """"
            wLine = wLine & "," & """" & "H0477" & """"
            wLine = wLine & "," & """" & "H0481" & """"
            wLine = wLine & "," & """" & "H0482" & """"
            wLine = wLine & "," & """" & "H0483" & """"
            wLine = wLine & "," & """" & "H0484" & """"
            wLine = wLine & "," & """" & "H0487" & """"

            ' Last header group; once the header is complete it is written unchanged, without
            ' passing through CNM_CUT as the data lines do.
            wLine = wLine & "," & """" & "H0491" & """"
            wLine = wLine & "," & """" & "H0492" & """"
            wLine = wLine & "," & """" & "H0493" & """"
            wLine = wLine & "," & """" & "H0494" & """"
            wLine = wLine & "," & """" & "H0497" & """"
            wLine = wLine & "," & """" & "H0501" & """"
            wLine = wLine & "," & """" & "H0502" & """"
            wLine = wLine & "," & """" & "H0503" & """"
            wLine = wLine & "," & """" & "H0504" & """"
            wLine = wLine & "," & """" & "H0507" & """"
            wLine = wLine & "," & """" & "H0511" & """"
            wLine = wLine & "," & """" & "H0513" & """"
            wLine = wLine & "," & """" & "H0514" & """"
            wLine = wLine & "," & """" & "H0517" & """"
            wLine = wLine & "," & """" & "H0541" & """"
            wLine = wLine & "," & """" & "H0542" & """"
            wLine = wLine & "," & """" & "H0543" & """"
            wLine = wLine & "," & """" & "H0544" & """"
            wLine = wLine & "," & """" & "H0547" & """"
            wLine = wLine & "," & """" & "H0561" & """"
            wLine = wLine & "," & """" & "H0562" & """"
            wLine = wLine & "," & """" & "H0563" & """"
            wLine = wLine & "," & """" & "H0564" & """"
            wLine = wLine & "," & """" & "H0567" & """"
            wLine = wLine & "," & """" & "H0571" & """"
            wLine = wLine & "," & """" & "H0572" & """"
            wLine = wLine & "," & """" & "H0573" & """"
            wLine = wLine & "," & """" & "H0574" & """"
            wLine = wLine & "," & """" & "H0577" & """"


            '
            sw.WriteLine(wLine)
            '
            rs = dbj.ExecuteSql2(Sql, -1)
            '
            If rs.HasRows Then
                '
                Do While rs.Read
                    '
                    wLine = ""
                    'tb1_NENDOが2019/01/01の場合、令和元年度にする
                    If rs.Item("tb1_NENDO") = "2019/01/01" Then
                        ' Only a year value equal to "2019/01/01" is shifted by DateAdd, five
                        ' months ahead to 2019/06/01, before GetWareki2 formats it with "ggJJ年度";
                        ' the comparison is late-bound under Option Strict Off.
                        wLine = wLine & """" & GetWareki2(DateAdd("M", 5, rs.Item("tb1_NENDO")), "ggJJ年度") & """"
                    Else
                        ' Every other year is passed to GetWareki2 unchanged and, like the special
                        ' case, written wrapped in double quotes.
                        wLine = wLine & """" & GetWareki2(rs.Item("tb1_NENDO"), "ggJJ年度") & """"                           '年度
                    End If

                    ' Val turns the HCD into a number and "000" pads it to three digits, so 305 is
                    ' written as 305 without quotes; the WHERE range 300 to 887 keeps every
                    ' written value at three digits.
                    wLine = wLine & "," & Val(rs.Item("tb1_HCD")).ToString("000")                           '保険者番号
                    ' Refer is called with the same table, column and TCD/HCD condition up to
                    ' three times per row: the first result is tested for DBNull, the second for
                    ' an empty string, and the third supplies the quoted name. A DBNull or empty
                    ' name gives an empty, unquoted field, so the column count stays the same.
                    wLine = wLine & "," & (If(Not IsDBNull(Refer("保険者マスタ", "HNM", "TCD=" & rs.Item("tb1_TCD") & " AND " & "HCD" & "=" & rs.Item("tb1_HCD"))),
                                             If(Refer("保険者マスタ", "HNM", "TCD=" & rs.Item("tb1_TCD") & " AND " & "HCD" & "=" & rs.Item("tb1_HCD")) <> "",
                                             """" & Refer("保険者マスタ", "HNM", "TCD=" & rs.Item("tb1_TCD") & " AND " & "HCD" & "=" & rs.Item("tb1_HCD")) & """", ""), ""))                         '保険者名
                    ' From here each value is appended raw, with no quoting or formatting; under
                    ' VB's & a DBNull value concatenates as an empty string, so a NULL column
                    ' gives an empty field and keeps later columns in place.
                    wLine = wLine & "," & rs.Item("tb1_H0011")
                    wLine = wLine & "," & rs.Item("tb1_H0012")
                    wLine = wLine & "," & rs.Item("tb1_H0013")
                    wLine = wLine & "," & rs.Item("tb1_H0014")
                    wLine = wLine & "," & rs.Item("tb1_H0017")
                    wLine = wLine & "," & rs.Item("tb1_H0301")
                    wLine = wLine & "," & rs.Item("tb1_H0302")
                    wLine = wLine & "," & rs.Item("tb1_H0303")
                    wLine = wLine & "," & rs.Item("tb1_H0304")
                    wLine = wLine & "," & rs.Item("tb1_H0307")
                    wLine = wLine & "," & rs.Item("tb1_H0021")
                    wLine = wLine & "," & rs.Item("tb1_H0023")
                    wLine = wLine & "," & rs.Item("tb1_H0024")
                    wLine = wLine & "," & rs.Item("tb1_H0027")
                    wLine = wLine & "," & rs.Item("tb1_H0031")
                    wLine = wLine & "," & rs.Item("tb1_H0032")
                    wLine = wLine & "," & rs.Item("tb1_H0033")
                    wLine = wLine & "," & rs.Item("tb1_H0034")
                    wLine = wLine & "," & rs.Item("tb1_H0037")
                    ' The tb5 H126x values follow tb1_H0037 here, mirroring the header at the same
                    ' position.
                    wLine = wLine & "," & rs.Item("tb5_H1261")
                    wLine = wLine & "," & rs.Item("tb5_H1262")
                    wLine = wLine & "," & rs.Item("tb5_H1263")
                    wLine = wLine & "," & rs.Item("tb5_H1264")
                    wLine = wLine & "," & rs.Item("tb5_H1267")
                    wLine = wLine & "," & rs.Item("tb5_H1271")
                    wLine = wLine & "," & rs.Item("tb5_H1272")
                    wLine = wLine & "," & rs.Item("tb5_H1273")
                    wLine = wLine & "," & rs.Item("tb5_H1274")
                    wLine = wLine & "," & rs.Item("tb5_H1277")
                    wLine = wLine & "," & rs.Item("tb5_H1281")
                    wLine = wLine & "," & rs.Item("tb5_H1282")
                    wLine = wLine & "," & rs.Item("tb5_H1283")
                    wLine = wLine & "," & rs.Item("tb5_H1284")
                    wLine = wLine & "," & rs.Item("tb5_H1287")
                    wLine = wLine & "," & rs.Item("tb5_H1291")
                    wLine = wLine & "," & rs.Item("tb5_H1292")
                    wLine = wLine & "," & rs.Item("tb5_H1293")
                    wLine = wLine & "," & rs.Item("tb5_H1294")
                    wLine = wLine & "," & rs.Item("tb5_H1297")
                    ' tb1 resumes with H004x to H008x, in the same order as the SELECT and header.
                    wLine = wLine & "," & rs.Item("tb1_H0041")
                    wLine = wLine & "," & rs.Item("tb1_H0042")
                    wLine = wLine & "," & rs.Item("tb1_H0043")
                    wLine = wLine & "," & rs.Item("tb1_H0044")
                    wLine = wLine & "," & rs.Item("tb1_H0047")
                    wLine = wLine & "," & rs.Item("tb1_H0051")
                    wLine = wLine & "," & rs.Item("tb1_H0052")
                    wLine = wLine & "," & rs.Item("tb1_H0053")
                    wLine = wLine & "," & rs.Item("tb1_H0054")
                    wLine = wLine & "," & rs.Item("tb1_H0057")
                    wLine = wLine & "," & rs.Item("tb1_H0071")
                    wLine = wLine & "," & rs.Item("tb1_H0072")
                    wLine = wLine & "," & rs.Item("tb1_H0073")
                    wLine = wLine & "," & rs.Item("tb1_H0074")
                    wLine = wLine & "," & rs.Item("tb1_H0077")
                    wLine = wLine & "," & rs.Item("tb1_H0081")
                    wLine = wLine & "," & rs.Item("tb1_H0082")
                    wLine = wLine & "," & rs.Item("tb1_H0083")
                    wLine = wLine & "," & rs.Item("tb1_H0084")
                    wLine = wLine & "," & rs.Item("tb1_H0087")
                    ' Twenty-nine tb5 values, with H102x lacking suffix 2, as in the header.
                    wLine = wLine & "," & rs.Item("tb5_H1001")
                    wLine = wLine & "," & rs.Item("tb5_H1002")
                    wLine = wLine & "," & rs.Item("tb5_H1003")
                    wLine = wLine & "," & rs.Item("tb5_H1004")
                    wLine = wLine & "," & rs.Item("tb5_H1007")
                    wLine = wLine & "," & rs.Item("tb5_H1011")
                    wLine = wLine & "," & rs.Item("tb5_H1012")
                    wLine = wLine & "," & rs.Item("tb5_H1013")
                    wLine = wLine & "," & rs.Item("tb5_H1014")
                    wLine = wLine & "," & rs.Item("tb5_H1017")
                    wLine = wLine & "," & rs.Item("tb5_H1021")
                    wLine = wLine & "," & rs.Item("tb5_H1023")
                    wLine = wLine & "," & rs.Item("tb5_H1024")
                    wLine = wLine & "," & rs.Item("tb5_H1027")
                    wLine = wLine & "," & rs.Item("tb5_H1031")
                    wLine = wLine & "," & rs.Item("tb5_H1032")
                    wLine = wLine & "," & rs.Item("tb5_H1033")
                    wLine = wLine & "," & rs.Item("tb5_H1034")
                    wLine = wLine & "," & rs.Item("tb5_H1037")
                    wLine = wLine & "," & rs.Item("tb5_H1041")
                    wLine = wLine & "," & rs.Item("tb5_H1042")
                    wLine = wLine & "," & rs.Item("tb5_H1043")
                    wLine = wLine & "," & rs.Item("tb5_H1044")
                    wLine = wLine & "," & rs.Item("tb5_H1047")
                    wLine = wLine & "," & rs.Item("tb5_H1051")
                    wLine = wLine & "," & rs.Item("tb5_H1052")
                    wLine = wLine & "," & rs.Item("tb5_H1053")
                    wLine = wLine & "," & rs.Item("tb5_H1054")
                    wLine = wLine & "," & rs.Item("tb5_H1057")

                    ' tb2 values start here; any column added to HENKT222 must be inserted at the
                    ' matching place in the SELECT, the header and this block.
                    wLine = wLine & "," & rs.Item("tb2_H0311")
                    wLine = wLine & "," & rs.Item("tb2_H0312")
                    wLine = wLine & "," & rs.Item("tb2_H0313")
                    wLine = wLine & "," & rs.Item("tb2_H0314")
                    wLine = wLine & "," & rs.Item("tb2_H0317")
                    wLine = wLine & "," & rs.Item("tb2_H0321")
                    wLine = wLine & "," & rs.Item("tb2_H0322")
                    wLine = wLine & "," & rs.Item("tb2_H0323")
                    wLine = wLine & "," & rs.Item("tb2_H0324")
                    wLine = wLine & "," & rs.Item("tb2_H0327")
                    wLine = wLine & "," & rs.Item("tb2_H0331")
                    wLine = wLine & "," & rs.Item("tb2_H0333")
                    wLine = wLine & "," & rs.Item("tb2_H0334")
                    wLine = wLine & "," & rs.Item("tb2_H0337")
                    wLine = wLine & "," & rs.Item("tb2_H0361")
                    wLine = wLine & "," & rs.Item("tb2_H0362")
                    wLine = wLine & "," & rs.Item("tb2_H0363")
                    wLine = wLine & "," & rs.Item("tb2_H0364")
                    wLine = wLine & "," & rs.Item("tb2_H0367")
                    wLine = wLine & "," & rs.Item("tb2_H0381")
                    wLine = wLine & "," & rs.Item("tb2_H0382")
                    wLine = wLine & "," & rs.Item("tb2_H0383")
                    wLine = wLine & "," & rs.Item("tb2_H0384")
                    wLine = wLine & "," & rs.Item("tb2_H0387")
                    wLine = wLine & "," & rs.Item("tb2_H0391")
                    wLine = wLine & "," & rs.Item("tb2_H0392")
                    wLine = wLine & "," & rs.Item("tb2_H0393")
                    wLine = wLine & "," & rs.Item("tb2_H0394")
                    wLine = wLine & "," & rs.Item("tb2_H0397")
                    ' tb3 values follow tb2 with the same 29-column pattern.
                    wLine = wLine & "," & rs.Item("tb3_H0401")
                    wLine = wLine & "," & rs.Item("tb3_H0402")
                    wLine = wLine & "," & rs.Item("tb3_H0403")
                    wLine = wLine & "," & rs.Item("tb3_H0404")
                    wLine = wLine & "," & rs.Item("tb3_H0407")
                    wLine = wLine & "," & rs.Item("tb3_H0411")
                    wLine = wLine & "," & rs.Item("tb3_H0412")
                    wLine = wLine & "," & rs.Item("tb3_H0413")
                    wLine = wLine & "," & rs.Item("tb3_H0414")
                    wLine = wLine & "," & rs.Item("tb3_H0417")
                    wLine = wLine & "," & rs.Item("tb3_H0421")
                    wLine = wLine & "," & rs.Item("tb3_H0423")
                    wLine = wLine & "," & rs.Item("tb3_H0424")
                    wLine = wLine & "," & rs.Item("tb3_H0427")
                    wLine = wLine & "," & rs.Item("tb3_H0451")
                    wLine = wLine & "," & rs.Item("tb3_H0452")
                    wLine = wLine & "," & rs.Item("tb3_H0453")
                    wLine = wLine & "," & rs.Item("tb3_H0454")
                    wLine = wLine & "," & rs.Item("tb3_H0457")
                    wLine = wLine & "," & rs.Item("tb3_H0471")
                    wLine = wLine & "," & rs.Item("tb3_H0472")
                    wLine = wLine & "," & rs.Item("tb3_H0473")
                    wLine = wLine & "," & rs.Item("tb3_H0474")
                    wLine = wLine & "," & rs.Item("tb3_H0477")
                    wLine = wLine & "," & rs.Item("tb3_H0481")
                    wLine = wLine & "," & rs.Item("tb3_H0482")
                    wLine = wLine & "," & rs.Item("tb3_H0483")
                    wLine = wLine & "," & rs.Item("tb3_H0484")
                    wLine = wLine & "," & rs.Item("tb3_H0487")

                    ' tb4 values close the line; the last column written here must match the last
                    ' header title, H0577.
                    wLine = wLine & "," & rs.Item("tb4_H0491")
                    wLine = wLine & "," & rs.Item("tb4_H0492")
                    wLine = wLine & "," & rs.Item("tb4_H0493")
                    wLine = wLine & "," & rs.Item("tb4_H0494")
                    wLine = wLine & "," & rs.Item("tb4_H0497")
                    wLine = wLine & "," & rs.Item("tb4_H0501")
                    wLine = wLine & "," & rs.Item("tb4_H0502")
                    wLine = wLine & "," & rs.Item("tb4_H0503")
                    wLine = wLine & "," & rs.Item("tb4_H0504")
                    wLine = wLine & "," & rs.Item("tb4_H0507")
                    wLine = wLine & "," & rs.Item("tb4_H0511")
                    wLine = wLine & "," & rs.Item("tb4_H0513")
                    wLine = wLine & "," & rs.Item("tb4_H0514")
                    wLine = wLine & "," & rs.Item("tb4_H0517")
                    wLine = wLine & "," & rs.Item("tb4_H0541")
                    wLine = wLine & "," & rs.Item("tb4_H0542")
                    wLine = wLine & "," & rs.Item("tb4_H0543")
                    wLine = wLine & "," & rs.Item("tb4_H0544")
                    wLine = wLine & "," & rs.Item("tb4_H0547")
                    wLine = wLine & "," & rs.Item("tb4_H0561")
                    wLine = wLine & "," & rs.Item("tb4_H0562")
                    wLine = wLine & "," & rs.Item("tb4_H0563")
                    wLine = wLine & "," & rs.Item("tb4_H0564")
                    wLine = wLine & "," & rs.Item("tb4_H0567")
                    wLine = wLine & "," & rs.Item("tb4_H0571")
                    wLine = wLine & "," & rs.Item("tb4_H0572")
                    wLine = wLine & "," & rs.Item("tb4_H0573")
                    wLine = wLine & "," & rs.Item("tb4_H0574")
                    wLine = wLine & "," & rs.Item("tb4_H0577")


                    ' Only data lines pass through CNM_CUT before writing; the count below goes up
                    ' for each line written.
                    sw.WriteLine(CNM_CUT(wLine))
                    '
                    wRecCount = wRecCount + 1
                    '
                Loop
                '
            End If
            '
            rs.Dispose()
            '
            sw.Close()
            ' Cleared only after Close has succeeded, so reaching this line is what marks the run
            ' as successful for Finally.
            FileOpen = False
            '
        Catch ex As Exception
            ' Adds the method name to the message and keeps the original exception as the inner
            ' exception. The Finally block still runs, and removes a file left partly written by the
            ' failure without adding its rows to BETCNT.
            Throw New Exception("HB02021CV " & ex.Message, ex)
        Finally
            ' Runs on every path that entered Try, so the reader is released even when building a
            ' line throws midway through the rows.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
            ' Captures the state before the writer is closed below; True here means control left
            ' Try before the normal Close.
            Dim wErr As Boolean = FileOpen
            ' Closes the writer only if Try did not, which releases the file handle so that the
            ' Delete below can remove the file.
            If FileOpen Then
                sw.Close()
            End If
            ' Zero rows means either the query found nothing or it failed before the first line
            ' was written. In both cases the header-only file is removed, and so is a partial file
            ' after a failure.
            If (wRecCount = 0 Or wErr) And System.IO.File.Exists(pPATH) Then
                ' Deletion is checked with File.Exists, so a file that is already gone causes no
                ' second error.
                System.IO.File.Delete(pPATH)
            ElseIf Not wErr Then
                ' With no error, 12 written rows keep the file and add 12 to BETCNT, while 0 rows
                ' delete it and leave BETCNT as it was; an error after 5 rows deletes the file and
                ' adds nothing. A run without an exception then returns True even when nothing was
                ' kept, so the caller learns about an empty result only through BETCNT or through
                ' the missing file.
                BETCNT = BETCNT + wRecCount
            End If
        End Try
        '
        HB02021CV = True
        '
    End Function

End Class
