' Exports one CSV file of JISY1011 rows for a given year and prefecture, limited to insurer codes
' 300 to 887 and DIV 02. It selects either one insurer or every insurer flagged SEL=1 in 保険者マスタ.
' JY090112CV builds the SQL text, opens the output file in code page 932, writes a fixed header,
' then reads rows through DBJ.ExecuteSql2 and turns each row into one comma-separated line. The
' year is rendered through GetWareki2, the insurer name is fetched per row through Refer, and the
' J0x41 to J0x44 columns of each group are truncated to eight decimals. A file that ends up with
' no data rows is deleted; otherwise the row count is added to the shared JISCNT counter.
Imports System.IO
Imports System.IO.Compression
Imports TALBETRA.DAL.DBJ
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes the CSV to pPATH and returns True. A failure surfaces as an exception rather than a
    ''' False result, because every path that does not throw reaches the final assignment. g選択 picks
    ''' the insurer filter: 0 exports only the insurer whose number is pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 exports every
    ''' insurer marked SEL=1 in 保険者マスタ, and any other value matches no row. pﾈﾝﾄﾞ is compared as
    ''' text, while the prefecture and insurer numbers go through Val, so non-numeric input becomes
    ''' 0.
    ''' </summary>
    Function JY090112CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '='======================================================================================
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlSTRG, strOUT As String
        strOUT = ""
        ' True while the StreamWriter is open and the normal path has not yet closed it; the
        ' Finally block uses it to close the writer only when the success path did not.
        Dim subret As Boolean
        subret = False
        ' Counts written data rows, not the header. It starts at 0 and decides both whether the
        ' file is deleted and how much JISCNT grows.
        Dim cnt As Integer

        ' Selects the keys plus 100 J columns named J0 + group 1–5 + item 1–5 + slot 1–4. The
        ' aliased names are read back one by one below, so this list, the header and the row
        ' builder must stay in the same order.
        sqlSTRG = "SELECT "
        sqlSTRG &= " tb1.TCD As tb1_TCD"
        sqlSTRG &= ",tb1.NENDO As tb1_NENDO"
        sqlSTRG &= ",tb1.HCD As tb1_HCD"
        sqlSTRG &= ",tb1.J0111 As tb1_J0111"
        sqlSTRG &= ",tb1.J0112 As tb1_J0112"
        sqlSTRG &= ",tb1.J0113 As tb1_J0113"
        sqlSTRG &= ",tb1.J0114 As tb1_J0114"
        sqlSTRG &= ",tb1.J0121 As tb1_J0121"
        sqlSTRG &= ",tb1.J0122 As tb1_J0122"
        sqlSTRG &= ",tb1.J0123 As tb1_J0123"
        sqlSTRG &= ",tb1.J0124 As tb1_J0124"
        sqlSTRG &= ",tb1.J0131 As tb1_J0131"
        sqlSTRG &= ",tb1.J0132 As tb1_J0132"
        sqlSTRG &= ",tb1.J0133 As tb1_J0133"
        sqlSTRG &= ",tb1.J0134 As tb1_J0134"
        sqlSTRG &= ",tb1.J0141 As tb1_J0141"
        sqlSTRG &= ",tb1.J0142 As tb1_J0142"
        sqlSTRG &= ",tb1.J0143 As tb1_J0143"
        sqlSTRG &= ",tb1.J0144 As tb1_J0144"
        sqlSTRG &= ",tb1.J0151 As tb1_J0151"
        sqlSTRG &= ",tb1.J0152 As tb1_J0152"
        sqlSTRG &= ",tb1.J0153 As tb1_J0153"
        sqlSTRG &= ",tb1.J0154 As tb1_J0154"
        sqlSTRG &= ",tb1.J0211 As tb1_J0211"
        sqlSTRG &= ",tb1.J0212 As tb1_J0212"
        sqlSTRG &= ",tb1.J0213 As tb1_J0213"
        sqlSTRG &= ",tb1.J0214 As tb1_J0214"
        sqlSTRG &= ",tb1.J0221 As tb1_J0221"
        sqlSTRG &= ",tb1.J0222 As tb1_J0222"
        sqlSTRG &= ",tb1.J0223 As tb1_J0223"
        sqlSTRG &= ",tb1.J0224 As tb1_J0224"
        sqlSTRG &= ",tb1.J0231 As tb1_J0231"
        sqlSTRG &= ",tb1.J0232 As tb1_J0232"
        sqlSTRG &= ",tb1.J0233 As tb1_J0233"
        sqlSTRG &= ",tb1.J0234 As tb1_J0234"
        sqlSTRG &= ",tb1.J0241 As tb1_J0241"
        sqlSTRG &= ",tb1.J0242 As tb1_J0242"
        sqlSTRG &= ",tb1.J0243 As tb1_J0243"
        sqlSTRG &= ",tb1.J0244 As tb1_J0244"
        sqlSTRG &= ",tb1.J0251 As tb1_J0251"
        sqlSTRG &= ",tb1.J0252 As tb1_J0252"
        sqlSTRG &= ",tb1.J0253 As tb1_J0253"
        sqlSTRG &= ",tb1.J0254 As tb1_J0254"
        sqlSTRG &= ",tb1.J0311 As tb1_J0311"
        sqlSTRG &= ",tb1.J0312 As tb1_J0312"
        sqlSTRG &= ",tb1.J0313 As tb1_J0313"
        sqlSTRG &= ",tb1.J0314 As tb1_J0314"
        sqlSTRG &= ",tb1.J0321 As tb1_J0321"
        sqlSTRG &= ",tb1.J0322 As tb1_J0322"
        sqlSTRG &= ",tb1.J0323 As tb1_J0323"
        sqlSTRG &= ",tb1.J0324 As tb1_J0324"
        sqlSTRG &= ",tb1.J0331 As tb1_J0331"
        sqlSTRG &= ",tb1.J0332 As tb1_J0332"
        sqlSTRG &= ",tb1.J0333 As tb1_J0333"
        sqlSTRG &= ",tb1.J0334 As tb1_J0334"
        sqlSTRG &= ",tb1.J0341 As tb1_J0341"
        sqlSTRG &= ",tb1.J0342 As tb1_J0342"
        sqlSTRG &= ",tb1.J0343 As tb1_J0343"
        sqlSTRG &= ",tb1.J0344 As tb1_J0344"
        sqlSTRG &= ",tb1.J0351 As tb1_J0351"
        sqlSTRG &= ",tb1.J0352 As tb1_J0352"
        sqlSTRG &= ",tb1.J0353 As tb1_J0353"
        sqlSTRG &= ",tb1.J0354 As tb1_J0354"
        sqlSTRG &= ",tb1.J0411 As tb1_J0411"
        sqlSTRG &= ",tb1.J0412 As tb1_J0412"
        sqlSTRG &= ",tb1.J0413 As tb1_J0413"
        sqlSTRG &= ",tb1.J0414 As tb1_J0414"
        sqlSTRG &= ",tb1.J0421 As tb1_J0421"
        sqlSTRG &= ",tb1.J0422 As tb1_J0422"
        sqlSTRG &= ",tb1.J0423 As tb1_J0423"
        sqlSTRG &= ",tb1.J0424 As tb1_J0424"
        sqlSTRG &= ",tb1.J0431 As tb1_J0431"
        sqlSTRG &= ",tb1.J0432 As tb1_J0432"
        sqlSTRG &= ",tb1.J0433 As tb1_J0433"
        sqlSTRG &= ",tb1.J0434 As tb1_J0434"
        sqlSTRG &= ",tb1.J0441 As tb1_J0441"
        sqlSTRG &= ",tb1.J0442 As tb1_J0442"
        sqlSTRG &= ",tb1.J0443 As tb1_J0443"
        sqlSTRG &= ",tb1.J0444 As tb1_J0444"
        sqlSTRG &= ",tb1.J0451 As tb1_J0451"
        sqlSTRG &= ",tb1.J0452 As tb1_J0452"
        sqlSTRG &= ",tb1.J0453 As tb1_J0453"
        sqlSTRG &= ",tb1.J0454 As tb1_J0454"
        sqlSTRG &= ",tb1.J0511 As tb1_J0511"
        sqlSTRG &= ",tb1.J0512 As tb1_J0512"
        sqlSTRG &= ",tb1.J0513 As tb1_J0513"
        sqlSTRG &= ",tb1.J0514 As tb1_J0514"
        sqlSTRG &= ",tb1.J0521 As tb1_J0521"
        sqlSTRG &= ",tb1.J0522 As tb1_J0522"
        sqlSTRG &= ",tb1.J0523 As tb1_J0523"
        sqlSTRG &= ",tb1.J0524 As tb1_J0524"
        sqlSTRG &= ",tb1.J0531 As tb1_J0531"
        sqlSTRG &= ",tb1.J0532 As tb1_J0532"
        sqlSTRG &= ",tb1.J0533 As tb1_J0533"
        sqlSTRG &= ",tb1.J0534 As tb1_J0534"
        sqlSTRG &= ",tb1.J0541 As tb1_J0541"
        sqlSTRG &= ",tb1.J0542 As tb1_J0542"
        sqlSTRG &= ",tb1.J0543 As tb1_J0543"
        sqlSTRG &= ",tb1.J0544 As tb1_J0544"
        sqlSTRG &= ",tb1.J0551 As tb1_J0551"
        sqlSTRG &= ",tb1.J0552 As tb1_J0552"
        sqlSTRG &= ",tb1.J0553 As tb1_J0553"
        sqlSTRG &= ",tb1.J0554 As tb1_J0554"
        '.....................................................................
        sqlSTRG &= " from JISY1011 As tb1 "
        ' pﾈﾝﾄﾞ is embedded with single quotes doubled, and the numbers go through Val. Because
        ' AND binds tighter than OR, the HCD test reads (HCD=n AND g=0) OR (SEL=1 AND g=1). For
        ' example, g選択=0 with pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ="305" yields HCD=305 and 0=0 or ... and 0=1, so only
        ' insurer 305 survives. With g選択=1 the first half is false and the subquery on the same
        ' TCD and HCD decides. The range and DIV conditions apply in both cases.
        sqlSTRG &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                    " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                    " and " & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & " " & g選択 & "=0" & _
                    " or " & " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                    " and " & " HCD=tb1.HCD)=1" & " " & " and " & " " & g選択 & "=1" & ")) and tb1.HCD between 300 and 887 " &
                    " and " & " tb1.DIV=02" & " "


        ' Rows come out by year and then by insurer number, which is the order the CSV lines
        ' appear in.
        sqlSTRG &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        ' This False is never handed back, because the function either throws or reaches the
        ' assignment of True at the end.
        JY090112CV = False
        ' Created before the Try, so a failure to open pPATH propagates unwrapped and skips the
        ' cleanup below. The False argument overwrites any existing file, and code page 932
        ' (Shift_JIS) carries the Japanese header text.
        Dim SR As StreamWriter = New StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))

        ' From here the Finally block is responsible for closing the writer, unless the success
        ' path clears this flag.
        subret = True
        Try

            ' The header holds three quoted Japanese labels for year, insurer number and insurer
            ' name, then the 100 J column names, each quoted, in SELECT order.
            Dim buf As String
            buf = ""
            buf &= """" & "年度" & """"
            buf &= "," & """" & "保険者番号" & """"
            buf &= "," & """" & "保険者名" & """"
            buf &= "," & """" & "J0111" & """"
            buf &= "," & """" & "J0112" & """"
            buf &= "," & """" & "J0113" & """"
            buf &= "," & """" & "J0114" & """"
            buf &= "," & """" & "J0121" & """"
            buf &= "," & """" & "J0122" & """"
            buf &= "," & """" & "J0123" & """"
            buf &= "," & """" & "J0124" & """"
            buf &= "," & """" & "J0131" & """"
            buf &= "," & """" & "J0132" & """"
            buf &= "," & """" & "J0133" & """"
            buf &= "," & """" & "J0134" & """"
            buf &= "," & """" & "J0141" & """"
            buf &= "," & """" & "J0142" & """"
            buf &= "," & """" & "J0143" & """"
            buf &= "," & """" & "J0144" & """"
            buf &= "," & """" & "J0151" & """"
            buf &= "," & """" & "J0152" & """"
            buf &= "," & """" & "J0153" & """"
            buf &= "," & """" & "J0154" & """"
            buf &= "," & """" & "J0211" & """"
            buf &= "," & """" & "J0212" & """"
            buf &= "," & """" & "J0213" & """"
            buf &= "," & """" & "J0214" & """"
            buf &= "," & """" & "J0221" & """"
            buf &= "," & """" & "J0222" & """"
            buf &= "," & """" & "J0223" & """"
            buf &= "," & """" & "J0224" & """"
            buf &= "," & """" & "J0231" & """"
            buf &= "," & """" & "J0232" & """"
            buf &= "," & """" & "J0233" & """"
            buf &= "," & """" & "J0234" & """"
            buf &= "," & """" & "J0241" & """"
            buf &= "," & """" & "J0242" & """"
            buf &= "," & """" & "J0243" & """"
            buf &= "," & """" & "J0244" & """"
            buf &= "," & """" & "J0251" & """"
            buf &= "," & """" & "J0252" & """"
            buf &= "," & """" & "J0253" & """"
            buf &= "," & """" & "J0254" & """"
            buf &= "," & """" & "J0311" & """"
            buf &= "," & """" & "J0312" & """"
            buf &= "," & """" & "J0313" & """"
            buf &= "," & """" & "J0314" & """"
            buf &= "," & """" & "J0321" & """"
            buf &= "," & """" & "J0322" & """"
            buf &= "," & """" & "J0323" & """"
            buf &= "," & """" & "J0324" & """"
            buf &= "," & """" & "J0331" & """"
            buf &= "," & """" & "J0332" & """"
            buf &= "," & """" & "J0333" & """"
            buf &= "," & """" & "J0334" & """"
            buf &= "," & """" & "J0341" & """"
            buf &= "," & """" & "J0342" & """"
            buf &= "," & """" & "J0343" & """"
            buf &= "," & """" & "J0344" & """"
            buf &= "," & """" & "J0351" & """"
            buf &= "," & """" & "J0352" & """"
            buf &= "," & """" & "J0353" & """"
            buf &= "," & """" & "J0354" & """"
            buf &= "," & """" & "J0411" & """"
            buf &= "," & """" & "J0412" & """"
            buf &= "," & """" & "J0413" & """"
            buf &= "," & """" & "J0414" & """"
            buf &= "," & """" & "J0421" & """"
            buf &= "," & """" & "J0422" & """"
            buf &= "," & """" & "J0423" & """"
            buf &= "," & """" & "J0424" & """"
            buf &= "," & """" & "J0431" & """"
            buf &= "," & """" & "J0432" & """"
            buf &= "," & """" & "J0433" & """"
            buf &= "," & """" & "J0434" & """"
            buf &= "," & """" & "J0441" & """"
            buf &= "," & """" & "J0442" & """"
            buf &= "," & """" & "J0443" & """"
            buf &= "," & """" & "J0444" & """"
            buf &= "," & """" & "J0451" & """"
            buf &= "," & """" & "J0452" & """"
            buf &= "," & """" & "J0453" & """"
            buf &= "," & """" & "J0454" & """"
            buf &= "," & """" & "J0511" & """"
            buf &= "," & """" & "J0512" & """"
            buf &= "," & """" & "J0513" & """"
            buf &= "," & """" & "J0514" & """"
            buf &= "," & """" & "J0521" & """"
            buf &= "," & """" & "J0522" & """"
            buf &= "," & """" & "J0523" & """"
            buf &= "," & """" & "J0524" & """"
            buf &= "," & """" & "J0531" & """"
            buf &= "," & """" & "J0532" & """"
            buf &= "," & """" & "J0533" & """"
            buf &= "," & """" & "J0534" & """"
            buf &= "," & """" & "J0541" & """"
            buf &= "," & """" & "J0542" & """"
            buf &= "," & """" & "J0543" & """"
            buf &= "," & """" & "J0544" & """"
            buf &= "," & """" & "J0551" & """"
            buf &= "," & """" & "J0552" & """"
            buf &= "," & """" & "J0553" & """"
            buf &= "," & """" & "J0554" & """"
            ' The header is written before the query runs, so even a zero-row export has content
            ' until the cleanup deletes the file.
            SR.WriteLine(buf)


            ' Reader over the built SQL; the columns are fetched below by their tb1_ aliases.
            dr = DBJ.ExecuteSql2(sqlSTRG, -1)
            ' With no rows the loop is skipped, cnt stays 0 and the file is removed in Finally.
            If dr.HasRows Then
                Do While dr.Read()
                    ' Each row starts from an empty line buffer.
                    strOUT = ""
                    ' The first field is NENDO rendered by GetWareki2 with the ggJJ年度 pattern,
                    ' then quoted. It already ends with a comma, so the next field is appended
                    ' without one.
                    strOUT &= """" & GetWareki2(dr("tb1_NENDO"), "ggJJ年度") & ""","
                    ' The insurer number is unquoted and zero-padded to three digits. With the
                    ' 300–887 filter it always has three digits anyway, so 305 stays "305".
                    strOUT &= Val(dr("tb1_HCD")).ToString("000")
                    ' The insurer name is looked up in 保険者マスタ by the row's TCD and HCD, with Refer
                    ' called twice: once to test and once to write. A non-empty name is quoted
                    ' with embedded quotes doubled, so A"B becomes "A""B". An empty result leaves
                    ' the field empty and unquoted.
                    strOUT &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dr("tb1_TCD") & " AND " & "HCD" & "=" & dr("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & dr("tb1_TCD") & " AND " & "HCD" & "=" & dr("tb1_HCD")), """", """""") & """", "")
                    ' Plain J values are appended unquoted, in the default string form of whatever
                    ' the reader returns.
                    strOUT &= "," & dr("tb1_J0111")
                    strOUT &= "," & dr("tb1_J0112")
                    strOUT &= "," & dr("tb1_J0113")
                    strOUT &= "," & dr("tb1_J0114")
                    strOUT &= "," & dr("tb1_J0121")
                    strOUT &= "," & dr("tb1_J0122")
                    strOUT &= "," & dr("tb1_J0123")
                    strOUT &= "," & dr("tb1_J0124")
                    strOUT &= "," & dr("tb1_J0131")
                    strOUT &= "," & dr("tb1_J0132")
                    strOUT &= "," & dr("tb1_J0133")
                    strOUT &= "," & dr("tb1_J0134")
                    ' The value is truncated, not rounded, to eight decimals. For example,
                    ' 0.123456789 × 100000000 = 12345678.9, Fix gives 12345678, and dividing back
                    ' gives 0.12345678. Fix cuts toward zero, so -0.123456789 becomes -0.12345678.
                    ' The format always prints eight decimals, so 1 becomes 1.00000000.
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0141")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0142")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0143")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0144")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & dr("tb1_J0151")
                    strOUT &= "," & dr("tb1_J0152")
                    strOUT &= "," & dr("tb1_J0153")
                    strOUT &= "," & dr("tb1_J0154")
                    strOUT &= "," & dr("tb1_J0211")
                    strOUT &= "," & dr("tb1_J0212")
                    strOUT &= "," & dr("tb1_J0213")
                    strOUT &= "," & dr("tb1_J0214")
                    strOUT &= "," & dr("tb1_J0221")
                    strOUT &= "," & dr("tb1_J0222")
                    strOUT &= "," & dr("tb1_J0223")
                    strOUT &= "," & dr("tb1_J0224")
                    strOUT &= "," & dr("tb1_J0231")
                    strOUT &= "," & dr("tb1_J0232")
                    strOUT &= "," & dr("tb1_J0233")
                    strOUT &= "," & dr("tb1_J0234")
                    ' The same eight-decimal truncation applies to item 4 of groups 2 through 5
                    ' below; all other columns pass through as read.
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0241")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0242")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0243")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0244")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & dr("tb1_J0251")
                    strOUT &= "," & dr("tb1_J0252")
                    strOUT &= "," & dr("tb1_J0253")
                    strOUT &= "," & dr("tb1_J0254")
                    strOUT &= "," & dr("tb1_J0311")
                    strOUT &= "," & dr("tb1_J0312")
                    strOUT &= "," & dr("tb1_J0313")
                    strOUT &= "," & dr("tb1_J0314")
                    strOUT &= "," & dr("tb1_J0321")
                    strOUT &= "," & dr("tb1_J0322")
                    strOUT &= "," & dr("tb1_J0323")
                    strOUT &= "," & dr("tb1_J0324")
                    strOUT &= "," & dr("tb1_J0331")
                    strOUT &= "," & dr("tb1_J0332")
                    strOUT &= "," & dr("tb1_J0333")
                    strOUT &= "," & dr("tb1_J0334")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0341")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0342")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0343")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0344")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & dr("tb1_J0351")
                    strOUT &= "," & dr("tb1_J0352")
                    strOUT &= "," & dr("tb1_J0353")
                    strOUT &= "," & dr("tb1_J0354")
                    strOUT &= "," & dr("tb1_J0411")
                    strOUT &= "," & dr("tb1_J0412")
                    strOUT &= "," & dr("tb1_J0413")
                    strOUT &= "," & dr("tb1_J0414")
                    strOUT &= "," & dr("tb1_J0421")
                    strOUT &= "," & dr("tb1_J0422")
                    strOUT &= "," & dr("tb1_J0423")
                    strOUT &= "," & dr("tb1_J0424")
                    strOUT &= "," & dr("tb1_J0431")
                    strOUT &= "," & dr("tb1_J0432")
                    strOUT &= "," & dr("tb1_J0433")
                    strOUT &= "," & dr("tb1_J0434")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0441")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0442")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0443")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0444")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & dr("tb1_J0451")
                    strOUT &= "," & dr("tb1_J0452")
                    strOUT &= "," & dr("tb1_J0453")
                    strOUT &= "," & dr("tb1_J0454")
                    strOUT &= "," & dr("tb1_J0511")
                    strOUT &= "," & dr("tb1_J0512")
                    strOUT &= "," & dr("tb1_J0513")
                    strOUT &= "," & dr("tb1_J0514")
                    strOUT &= "," & dr("tb1_J0521")
                    strOUT &= "," & dr("tb1_J0522")
                    strOUT &= "," & dr("tb1_J0523")
                    strOUT &= "," & dr("tb1_J0524")
                    strOUT &= "," & dr("tb1_J0531")
                    strOUT &= "," & dr("tb1_J0532")
                    strOUT &= "," & dr("tb1_J0533")
                    strOUT &= "," & dr("tb1_J0534")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0541")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0542")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0543")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & (Fix(Decimal.Parse(dr("tb1_J0544")) * 100000000) / 100000000).ToString("0.00000000")
                    strOUT &= "," & dr("tb1_J0551")
                    strOUT &= "," & dr("tb1_J0552")
                    strOUT &= "," & dr("tb1_J0553")
                    strOUT &= "," & dr("tb1_J0554")

                    ' The finished line passes through CNM_CUT before it is written.
                    SR.WriteLine(CNM_CUT(strOUT))
                    ' A row is counted only after its line is written, so a failure partway
                    ' through a row does not count that row.
                    cnt += 1
                Loop
            End If
            ' Closing here flushes the file on success. Clearing subret stops the Finally block
            ' from closing it a second time.
            SR.Close()
            subret = False

        Catch ex As Exception
            ' Rethrows with the method name prefixed to the message and the original exception
            ' kept as InnerException; the Finally block still runs as the exception leaves the
            ' method.
            Throw New Exception("JY090112CV " + ex.Message, ex)
        Finally
            ' True only when the Catch path was taken, so the writer is also closed on errors and
            ' the file is released before the deletion check.
            If subret = True Then
                SR.Close()
            End If
            ' A run that wrote no data rows deletes the header-only file, including a run that
            ' failed before the first row. For example, an insurer number of "abc" gives HCD=0,
            ' matches nothing and leaves no file.
            If cnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' Otherwise the shared JISCNT total grows by the rows written, even when an
                ' exception followed some written rows.
                JISCNT = JISCNT + cnt
            End If
            ' Disposed on every path; it stays Nothing when the query itself threw.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when no exception occurred.
        JY090112CV = True
        '='======================================================================================
    End Function

End Class
