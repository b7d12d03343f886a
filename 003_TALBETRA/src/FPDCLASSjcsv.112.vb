' Exports the JISY1011 rows for one NENDO and TCD to a CSV file at pPATH. JY090111CV builds the
' SELECT as text and opens a StreamWriter on code page 932. It writes a header of 153 quoted
' labels, then reads the ODBC result from DBJ.ExecuteSql2 and writes one line per row in the same
' column order. Each line gets the HNM value from 保険者マスタ through Refer and passes through CNM_CUT
' before it is written. The Finally block closes the writer, deletes the file when no data line
' was written, adds the line count to JISCNT and disposes the reader.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True once the export finishes. The False assigned first is never returned, because
    ''' the Catch always rethrows, so a caller sees either True or an exception. g選択 chooses the row
    ''' set (see the WHERE clause). pPATH is overwritten, not appended. pﾈﾝﾄﾞ, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
    ''' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ become the filter values for NENDO, TCD and HCD.
    ''' </summary>
    Public Function JY090111CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Stays Nothing until ExecuteSql2 returns, so the Finally block can tell whether there is
        ' a reader to dispose.
        Dim objcmd As OdbcDataReader = Nothing

        Dim SSQL As String = ""

        ' Holds one CSV line at a time and is rebuilt for each reader row.
        Dim csv_body As String = ""

        ' True only while the writer is open and the normal path has not closed it yet. Finally
        ' uses it to close the file exactly once on the error path.
        Dim wsw As Boolean = False

        ' Counts data lines only, not the header. A value of zero at the end means the file is
        ' deleted instead of counted.
        Dim csv_cnt As Integer = 0

        'SQL文作成（共通）
        SSQL = "SELECT "
        ' Each tb1_ alias here is read back by the same name in the loop. The SELECT list, the
        ' header labels and the row fields follow the same order, so a new column must be added at
        ' the matching position in all three. The 150 J columns run through digit groups of 1–5,
        ' 1–5 and 1–6 (5 × 5 × 6).
        SSQL += " tb1.TCD As tb1_TCD"
        SSQL += ",tb1.NENDO As tb1_NENDO"
        SSQL += ",tb1.HCD As tb1_HCD"
        SSQL += ",tb1.J0111 As tb1_J0111"
        SSQL += ",tb1.J0112 As tb1_J0112"
        SSQL += ",tb1.J0113 As tb1_J0113"
        SSQL += ",tb1.J0114 As tb1_J0114"
        SSQL += ",tb1.J0115 As tb1_J0115"
        SSQL += ",tb1.J0116 As tb1_J0116"
        SSQL += ",tb1.J0121 As tb1_J0121"
        SSQL += ",tb1.J0122 As tb1_J0122"
        SSQL += ",tb1.J0123 As tb1_J0123"
        SSQL += ",tb1.J0124 As tb1_J0124"
        SSQL += ",tb1.J0125 As tb1_J0125"
        SSQL += ",tb1.J0126 As tb1_J0126"
        SSQL += ",tb1.J0131 As tb1_J0131"
        SSQL += ",tb1.J0132 As tb1_J0132"
        SSQL += ",tb1.J0133 As tb1_J0133"
        SSQL += ",tb1.J0134 As tb1_J0134"
        SSQL += ",tb1.J0135 As tb1_J0135"
        SSQL += ",tb1.J0136 As tb1_J0136"
        SSQL += ",tb1.J0141 As tb1_J0141"
        SSQL += ",tb1.J0142 As tb1_J0142"
        SSQL += ",tb1.J0143 As tb1_J0143"
        SSQL += ",tb1.J0144 As tb1_J0144"
        SSQL += ",tb1.J0145 As tb1_J0145"
        SSQL += ",tb1.J0146 As tb1_J0146"
        SSQL += ",tb1.J0151 As tb1_J0151"
        SSQL += ",tb1.J0152 As tb1_J0152"
        SSQL += ",tb1.J0153 As tb1_J0153"
        SSQL += ",tb1.J0154 As tb1_J0154"
        SSQL += ",tb1.J0155 As tb1_J0155"
        SSQL += ",tb1.J0156 As tb1_J0156"
        SSQL += ",tb1.J0211 As tb1_J0211"
        SSQL += ",tb1.J0212 As tb1_J0212"
        SSQL += ",tb1.J0213 As tb1_J0213"
        SSQL += ",tb1.J0214 As tb1_J0214"
        SSQL += ",tb1.J0215 As tb1_J0215"
        SSQL += ",tb1.J0216 As tb1_J0216"
        SSQL += ",tb1.J0221 As tb1_J0221"
        SSQL += ",tb1.J0222 As tb1_J0222"
        SSQL += ",tb1.J0223 As tb1_J0223"
        SSQL += ",tb1.J0224 As tb1_J0224"
        SSQL += ",tb1.J0225 As tb1_J0225"
        SSQL += ",tb1.J0226 As tb1_J0226"
        SSQL += ",tb1.J0231 As tb1_J0231"
        SSQL += ",tb1.J0232 As tb1_J0232"
        SSQL += ",tb1.J0233 As tb1_J0233"
        SSQL += ",tb1.J0234 As tb1_J0234"
        SSQL += ",tb1.J0235 As tb1_J0235"
        SSQL += ",tb1.J0236 As tb1_J0236"
        SSQL += ",tb1.J0241 As tb1_J0241"
        SSQL += ",tb1.J0242 As tb1_J0242"
        SSQL += ",tb1.J0243 As tb1_J0243"
        SSQL += ",tb1.J0244 As tb1_J0244"
        SSQL += ",tb1.J0245 As tb1_J0245"
        SSQL += ",tb1.J0246 As tb1_J0246"
        SSQL += ",tb1.J0251 As tb1_J0251"
        SSQL += ",tb1.J0252 As tb1_J0252"
        SSQL += ",tb1.J0253 As tb1_J0253"
        SSQL += ",tb1.J0254 As tb1_J0254"
        SSQL += ",tb1.J0255 As tb1_J0255"
        SSQL += ",tb1.J0256 As tb1_J0256"
        SSQL += ",tb1.J0311 As tb1_J0311"
        SSQL += ",tb1.J0312 As tb1_J0312"
        SSQL += ",tb1.J0313 As tb1_J0313"
        SSQL += ",tb1.J0314 As tb1_J0314"
        SSQL += ",tb1.J0315 As tb1_J0315"
        SSQL += ",tb1.J0316 As tb1_J0316"
        SSQL += ",tb1.J0321 As tb1_J0321"
        SSQL += ",tb1.J0322 As tb1_J0322"
        SSQL += ",tb1.J0323 As tb1_J0323"
        SSQL += ",tb1.J0324 As tb1_J0324"
        SSQL += ",tb1.J0325 As tb1_J0325"
        SSQL += ",tb1.J0326 As tb1_J0326"
        SSQL += ",tb1.J0331 As tb1_J0331"
        SSQL += ",tb1.J0332 As tb1_J0332"
        SSQL += ",tb1.J0333 As tb1_J0333"
        SSQL += ",tb1.J0334 As tb1_J0334"
        SSQL += ",tb1.J0335 As tb1_J0335"
        SSQL += ",tb1.J0336 As tb1_J0336"
        SSQL += ",tb1.J0341 As tb1_J0341"
        SSQL += ",tb1.J0342 As tb1_J0342"
        SSQL += ",tb1.J0343 As tb1_J0343"
        SSQL += ",tb1.J0344 As tb1_J0344"
        SSQL += ",tb1.J0345 As tb1_J0345"
        SSQL += ",tb1.J0346 As tb1_J0346"
        SSQL += ",tb1.J0351 As tb1_J0351"
        SSQL += ",tb1.J0352 As tb1_J0352"
        SSQL += ",tb1.J0353 As tb1_J0353"
        SSQL += ",tb1.J0354 As tb1_J0354"
        SSQL += ",tb1.J0355 As tb1_J0355"
        SSQL += ",tb1.J0356 As tb1_J0356"
        SSQL += ",tb1.J0411 As tb1_J0411"
        SSQL += ",tb1.J0412 As tb1_J0412"
        SSQL += ",tb1.J0413 As tb1_J0413"
        SSQL += ",tb1.J0414 As tb1_J0414"
        SSQL += ",tb1.J0415 As tb1_J0415"
        SSQL += ",tb1.J0416 As tb1_J0416"
        SSQL += ",tb1.J0421 As tb1_J0421"
        SSQL += ",tb1.J0422 As tb1_J0422"
        SSQL += ",tb1.J0423 As tb1_J0423"
        SSQL += ",tb1.J0424 As tb1_J0424"
        SSQL += ",tb1.J0425 As tb1_J0425"
        SSQL += ",tb1.J0426 As tb1_J0426"
        SSQL += ",tb1.J0431 As tb1_J0431"
        SSQL += ",tb1.J0432 As tb1_J0432"
        SSQL += ",tb1.J0433 As tb1_J0433"
        SSQL += ",tb1.J0434 As tb1_J0434"
        SSQL += ",tb1.J0435 As tb1_J0435"
        SSQL += ",tb1.J0436 As tb1_J0436"
        SSQL += ",tb1.J0441 As tb1_J0441"
        SSQL += ",tb1.J0442 As tb1_J0442"
        SSQL += ",tb1.J0443 As tb1_J0443"
        SSQL += ",tb1.J0444 As tb1_J0444"
        SSQL += ",tb1.J0445 As tb1_J0445"
        SSQL += ",tb1.J0446 As tb1_J0446"
        SSQL += ",tb1.J0451 As tb1_J0451"
        SSQL += ",tb1.J0452 As tb1_J0452"
        SSQL += ",tb1.J0453 As tb1_J0453"
        SSQL += ",tb1.J0454 As tb1_J0454"
        SSQL += ",tb1.J0455 As tb1_J0455"
        SSQL += ",tb1.J0456 As tb1_J0456"
        SSQL += ",tb1.J0511 As tb1_J0511"
        SSQL += ",tb1.J0512 As tb1_J0512"
        SSQL += ",tb1.J0513 As tb1_J0513"
        SSQL += ",tb1.J0514 As tb1_J0514"
        SSQL += ",tb1.J0515 As tb1_J0515"
        SSQL += ",tb1.J0516 As tb1_J0516"
        SSQL += ",tb1.J0521 As tb1_J0521"
        SSQL += ",tb1.J0522 As tb1_J0522"
        SSQL += ",tb1.J0523 As tb1_J0523"
        SSQL += ",tb1.J0524 As tb1_J0524"
        SSQL += ",tb1.J0525 As tb1_J0525"
        SSQL += ",tb1.J0526 As tb1_J0526"
        SSQL += ",tb1.J0531 As tb1_J0531"
        SSQL += ",tb1.J0532 As tb1_J0532"
        SSQL += ",tb1.J0533 As tb1_J0533"
        SSQL += ",tb1.J0534 As tb1_J0534"
        SSQL += ",tb1.J0535 As tb1_J0535"
        SSQL += ",tb1.J0536 As tb1_J0536"
        SSQL += ",tb1.J0541 As tb1_J0541"
        SSQL += ",tb1.J0542 As tb1_J0542"
        SSQL += ",tb1.J0543 As tb1_J0543"
        SSQL += ",tb1.J0544 As tb1_J0544"
        SSQL += ",tb1.J0545 As tb1_J0545"
        SSQL += ",tb1.J0546 As tb1_J0546"
        SSQL += ",tb1.J0551 As tb1_J0551"
        SSQL += ",tb1.J0552 As tb1_J0552"
        SSQL += ",tb1.J0553 As tb1_J0553"
        SSQL += ",tb1.J0554 As tb1_J0554"
        SSQL += ",tb1.J0555 As tb1_J0555"
        SSQL += ",tb1.J0556 As tb1_J0556"
        ' tb1 is the alias that both the WHERE clause and its subquery refer to.
        SSQL += " from JISY1011 As tb1 "

        ' Single quotes in pﾈﾝﾄﾞ are doubled so the value stays inside the SQL string literal,
        ' e.g. ab'c is sent as 'ab''c'.
        SSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        ' Val turns the text into a number that is inserted unquoted, so "13" gives 13 and
        ' non-numeric text gives 0.
        SSQL += " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "

        ' AND binds tighter than OR, so this reads (HCD = given number AND g選択 = 0) OR (SEL in
        ' 保険者マスタ for this TCD/HCD is 1 AND g選択 = 1). With g選択 = 0 and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "312", the
        ' text becomes HCD=312 and 0=0 or (...) and 0=1, which selects only HCD 312. With g選択 = 1,
        ' every HCD whose master row has SEL=1 is taken. Any other g選択 value matches nothing.
        SSQL += " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and  " & g選択 & "=0 or  "
        ' The scalar subquery must return at most one row per TCD/HCD pair. A pair with no master
        ' row gives NULL, which does not equal 1, so that row is not selected.
        SSQL += "(select SEL from 保険者マスタ where TCD=tb1.TCD " & " " & " and  HCD=tb1.HCD)=1 "
        ' Whichever branch matched, HCD must also lie in 300–887, so a pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ that Val reads
        ' as 0 yields no rows.
        SSQL += " and  " & g選択 & "=1)) and tb1.HCD between 300 and 887 "

        ' The literal 00 is numeric, so this matches DIV equal to 0.
        SSQL += " and  tb1.DIV=00 "
        ' NENDO is fixed by the WHERE clause, so in practice rows come out in ascending HCD order.
        SSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY090111CV = False

        ' Code page 932 is used for the header labels and the HNM text instead of the
        ' StreamWriter's UTF-8 default.
        Dim cn As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' The False append argument overwrites any existing file. The writer is opened before the
        ' Try, so a failure here reaches the caller without the JY090111CV prefix and without the
        ' Finally cleanup.
        Dim sw As New System.IO.StreamWriter(pPATH, False, cn)

        wsw = True

        Try

            'タイトル

            Dim titletext As String = ""

            ' Header labels are all quoted, while data fields other than NENDO and the name are
            ' written unquoted.
            titletext += """年度"""
            titletext += ",""保険者番号"""
            titletext += ",""保険者名"""
            titletext += ",""J0111"""
            titletext += ",""J0112"""
            titletext += ",""J0113"""
            titletext += ",""J0114"""
            titletext += ",""J0115"""
            titletext += ",""J0116"""
            titletext += ",""J0121"""
            titletext += ",""J0122"""
            titletext += ",""J0123"""
            titletext += ",""J0124"""
            titletext += ",""J0125"""
            titletext += ",""J0126"""
            titletext += ",""J0131"""
            titletext += ",""J0132"""
            titletext += ",""J0133"""
            titletext += ",""J0134"""
            titletext += ",""J0135"""
            titletext += ",""J0136"""
            titletext += ",""J0141"""
            titletext += ",""J0142"""
            titletext += ",""J0143"""
            titletext += ",""J0144"""
            titletext += ",""J0145"""
            titletext += ",""J0146"""
            titletext += ",""J0151"""
            titletext += ",""J0152"""
            titletext += ",""J0153"""
            titletext += ",""J0154"""
            titletext += ",""J0155"""
            titletext += ",""J0156"""
            titletext += ",""J0211"""
            titletext += ",""J0212"""
            titletext += ",""J0213"""
            titletext += ",""J0214"""
            titletext += ",""J0215"""
            titletext += ",""J0216"""
            titletext += ",""J0221"""
            titletext += ",""J0222"""
            titletext += ",""J0223"""
            titletext += ",""J0224"""
            titletext += ",""J0225"""
            titletext += ",""J0226"""
            titletext += ",""J0231"""
            titletext += ",""J0232"""
            titletext += ",""J0233"""
            titletext += ",""J0234"""
            titletext += ",""J0235"""
            titletext += ",""J0236"""
            titletext += ",""J0241"""
            titletext += ",""J0242"""
            titletext += ",""J0243"""
            titletext += ",""J0244"""
            titletext += ",""J0245"""
            titletext += ",""J0246"""
            titletext += ",""J0251"""
            titletext += ",""J0252"""
            titletext += ",""J0253"""
            titletext += ",""J0254"""
            titletext += ",""J0255"""
            titletext += ",""J0256"""
            titletext += ",""J0311"""
            titletext += ",""J0312"""
            titletext += ",""J0313"""
            titletext += ",""J0314"""
            titletext += ",""J0315"""
            titletext += ",""J0316"""
            titletext += ",""J0321"""
            titletext += ",""J0322"""
            titletext += ",""J0323"""
            titletext += ",""J0324"""
            titletext += ",""J0325"""
            titletext += ",""J0326"""
            titletext += ",""J0331"""
            titletext += ",""J0332"""
            titletext += ",""J0333"""
            titletext += ",""J0334"""
            titletext += ",""J0335"""
            titletext += ",""J0336"""
            titletext += ",""J0341"""
            titletext += ",""J0342"""
            titletext += ",""J0343"""
            titletext += ",""J0344"""
            titletext += ",""J0345"""
            titletext += ",""J0346"""
            titletext += ",""J0351"""
            titletext += ",""J0352"""
            titletext += ",""J0353"""
            titletext += ",""J0354"""
            titletext += ",""J0355"""
            titletext += ",""J0356"""
            titletext += ",""J0411"""
            titletext += ",""J0412"""
            titletext += ",""J0413"""
            titletext += ",""J0414"""
            titletext += ",""J0415"""
            titletext += ",""J0416"""
            titletext += ",""J0421"""
            titletext += ",""J0422"""
            titletext += ",""J0423"""
            titletext += ",""J0424"""
            titletext += ",""J0425"""
            titletext += ",""J0426"""
            titletext += ",""J0431"""
            titletext += ",""J0432"""
            titletext += ",""J0433"""
            titletext += ",""J0434"""
            titletext += ",""J0435"""
            titletext += ",""J0436"""
            titletext += ",""J0441"""
            titletext += ",""J0442"""
            titletext += ",""J0443"""
            titletext += ",""J0444"""
            titletext += ",""J0445"""
            titletext += ",""J0446"""
            titletext += ",""J0451"""
            titletext += ",""J0452"""
            titletext += ",""J0453"""
            titletext += ",""J0454"""
            titletext += ",""J0455"""
            titletext += ",""J0456"""
            titletext += ",""J0511"""
            titletext += ",""J0512"""
            titletext += ",""J0513"""
            titletext += ",""J0514"""
            titletext += ",""J0515"""
            titletext += ",""J0516"""
            titletext += ",""J0521"""
            titletext += ",""J0522"""
            titletext += ",""J0523"""
            titletext += ",""J0524"""
            titletext += ",""J0525"""
            titletext += ",""J0526"""
            titletext += ",""J0531"""
            titletext += ",""J0532"""
            titletext += ",""J0533"""
            titletext += ",""J0534"""
            titletext += ",""J0535"""
            titletext += ",""J0536"""
            titletext += ",""J0541"""
            titletext += ",""J0542"""
            titletext += ",""J0543"""
            titletext += ",""J0544"""
            titletext += ",""J0545"""
            titletext += ",""J0546"""
            titletext += ",""J0551"""
            titletext += ",""J0552"""
            titletext += ",""J0553"""
            titletext += ",""J0554"""
            titletext += ",""J0555"""
            titletext += ",""J0556"""
            ' The header is written before the query runs, so it reaches the file even when no
            ' rows follow. The Finally block then removes such a header-only file.
            sw.WriteLine(titletext)

            ' The returned OdbcDataReader is read forward once, so each row is formatted and
            ' written as soon as Read moves to it.
            objcmd = DBJ.ExecuteSql2(SSQL, -1)

            ' When the result is empty the loop is skipped, csv_cnt stays 0 and the file is
            ' deleted in Finally.
            If objcmd.HasRows = True Then

                ' Do Until Read() <> True keeps looping while Read returns True, which stops after
                ' the last row.
                Do Until objcmd.Read() <> True

                    ' Cleared for each row because it is declared once, outside the loop.
                    csv_body = ""

                    ' NENDO goes through GetWareki2 with the pattern ggJJ年度, and the result is
                    ' wrapped in double quotes. Any quote inside that result is not doubled,
                    ' unlike the name field.
                    csv_body += """" & GetWareki2(objcmd("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val returns a Double, and the 000 format pads to at least three digits and
                    ' drops any fraction. So 312 is written as 312, and 5 would become 005,
                    ' although the WHERE clause already limits HCD to 300–887.
                    csv_body += "," & (Val(objcmd("tb1_HCD"))).ToString("000")
                    ' Refer is called twice with the same TCD/HCD condition: once to test for an
                    ' empty result and once to get the value. A non-empty HNM is quoted with its
                    ' inner quotes doubled, so A"B becomes "A""B". An empty result leaves the
                    ' field blank and unquoted. TCD and HCD go into the condition unquoted.
                    csv_body += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & objcmd("tb1_TCD") & " AND " & "HCD" & "=" & objcmd("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & objcmd("tb1_TCD") & " AND " & "HCD" & "=" & objcmd("tb1_HCD")), """", """""") & """", "")
                    ' Plain J columns are appended as the reader value's string form, with no
                    ' quoting, rounding or padding.
                    csv_body += "," & objcmd("tb1_J0111")
                    csv_body += "," & objcmd("tb1_J0112")
                    csv_body += "," & objcmd("tb1_J0113")
                    csv_body += "," & objcmd("tb1_J0114")
                    csv_body += "," & objcmd("tb1_J0115")
                    csv_body += "," & objcmd("tb1_J0116")
                    csv_body += "," & objcmd("tb1_J0121")
                    csv_body += "," & objcmd("tb1_J0122")
                    csv_body += "," & objcmd("tb1_J0123")
                    csv_body += "," & objcmd("tb1_J0124")
                    csv_body += "," & objcmd("tb1_J0125")
                    csv_body += "," & objcmd("tb1_J0126")
                    csv_body += "," & objcmd("tb1_J0131")
                    csv_body += "," & objcmd("tb1_J0132")
                    csv_body += "," & objcmd("tb1_J0133")
                    csv_body += "," & objcmd("tb1_J0134")
                    csv_body += "," & objcmd("tb1_J0135")
                    csv_body += "," & objcmd("tb1_J0136")
                    ' The columns ending 41–46 in each group are cut to eight decimals, not
                    ' rounded. Decimal.Parse reads the value's string form in the current culture,
                    ' the value is multiplied by 100000000, Fix drops the rest toward zero, and
                    ' dividing restores the scale. For example 0.123456789 → 12345678.9 → 12345678
                    ' → 0.12345678, and -1.234567899 → -1.23456789. The 0.00000000 format always
                    ' prints eight digits, so 0.5 is written as 0.50000000.
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0141")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0142")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0143")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0144")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0145")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0146")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & objcmd("tb1_J0151")
                    csv_body += "," & objcmd("tb1_J0152")
                    csv_body += "," & objcmd("tb1_J0153")
                    csv_body += "," & objcmd("tb1_J0154")
                    csv_body += "," & objcmd("tb1_J0155")
                    csv_body += "," & objcmd("tb1_J0156")
                    csv_body += "," & objcmd("tb1_J0211")
                    csv_body += "," & objcmd("tb1_J0212")
                    csv_body += "," & objcmd("tb1_J0213")
                    csv_body += "," & objcmd("tb1_J0214")
                    csv_body += "," & objcmd("tb1_J0215")
                    csv_body += "," & objcmd("tb1_J0216")
                    csv_body += "," & objcmd("tb1_J0221")
                    csv_body += "," & objcmd("tb1_J0222")
                    csv_body += "," & objcmd("tb1_J0223")
                    csv_body += "," & objcmd("tb1_J0224")
                    csv_body += "," & objcmd("tb1_J0225")
                    csv_body += "," & objcmd("tb1_J0226")
                    csv_body += "," & objcmd("tb1_J0231")
                    csv_body += "," & objcmd("tb1_J0232")
                    csv_body += "," & objcmd("tb1_J0233")
                    csv_body += "," & objcmd("tb1_J0234")
                    csv_body += "," & objcmd("tb1_J0235")
                    csv_body += "," & objcmd("tb1_J0236")
                    ' Same eight-decimal truncation, applied to J0241–J0246.
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0241")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0242")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0243")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0244")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0245")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0246")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & objcmd("tb1_J0251")
                    csv_body += "," & objcmd("tb1_J0252")
                    csv_body += "," & objcmd("tb1_J0253")
                    csv_body += "," & objcmd("tb1_J0254")
                    csv_body += "," & objcmd("tb1_J0255")
                    csv_body += "," & objcmd("tb1_J0256")
                    csv_body += "," & objcmd("tb1_J0311")
                    csv_body += "," & objcmd("tb1_J0312")
                    csv_body += "," & objcmd("tb1_J0313")
                    csv_body += "," & objcmd("tb1_J0314")
                    csv_body += "," & objcmd("tb1_J0315")
                    csv_body += "," & objcmd("tb1_J0316")
                    csv_body += "," & objcmd("tb1_J0321")
                    csv_body += "," & objcmd("tb1_J0322")
                    csv_body += "," & objcmd("tb1_J0323")
                    csv_body += "," & objcmd("tb1_J0324")
                    csv_body += "," & objcmd("tb1_J0325")
                    csv_body += "," & objcmd("tb1_J0326")
                    csv_body += "," & objcmd("tb1_J0331")
                    csv_body += "," & objcmd("tb1_J0332")
                    csv_body += "," & objcmd("tb1_J0333")
                    csv_body += "," & objcmd("tb1_J0334")
                    csv_body += "," & objcmd("tb1_J0335")
                    csv_body += "," & objcmd("tb1_J0336")
                    ' Same eight-decimal truncation, applied to J0341–J0346.
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0341")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0342")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0343")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0344")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0345")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0346")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & objcmd("tb1_J0351")
                    csv_body += "," & objcmd("tb1_J0352")
                    csv_body += "," & objcmd("tb1_J0353")
                    csv_body += "," & objcmd("tb1_J0354")
                    csv_body += "," & objcmd("tb1_J0355")
                    csv_body += "," & objcmd("tb1_J0356")
                    csv_body += "," & objcmd("tb1_J0411")
                    csv_body += "," & objcmd("tb1_J0412")
                    csv_body += "," & objcmd("tb1_J0413")
                    csv_body += "," & objcmd("tb1_J0414")
                    csv_body += "," & objcmd("tb1_J0415")
                    csv_body += "," & objcmd("tb1_J0416")
                    csv_body += "," & objcmd("tb1_J0421")
                    csv_body += "," & objcmd("tb1_J0422")
                    csv_body += "," & objcmd("tb1_J0423")
                    csv_body += "," & objcmd("tb1_J0424")
                    csv_body += "," & objcmd("tb1_J0425")
                    csv_body += "," & objcmd("tb1_J0426")
                    csv_body += "," & objcmd("tb1_J0431")
                    csv_body += "," & objcmd("tb1_J0432")
                    csv_body += "," & objcmd("tb1_J0433")
                    csv_body += "," & objcmd("tb1_J0434")
                    csv_body += "," & objcmd("tb1_J0435")
                    csv_body += "," & objcmd("tb1_J0436")
                    ' Same eight-decimal truncation, applied to J0441–J0446.
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0441")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0442")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0443")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0444")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0445")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0446")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & objcmd("tb1_J0451")
                    csv_body += "," & objcmd("tb1_J0452")
                    csv_body += "," & objcmd("tb1_J0453")
                    csv_body += "," & objcmd("tb1_J0454")
                    csv_body += "," & objcmd("tb1_J0455")
                    csv_body += "," & objcmd("tb1_J0456")
                    csv_body += "," & objcmd("tb1_J0511")
                    csv_body += "," & objcmd("tb1_J0512")
                    csv_body += "," & objcmd("tb1_J0513")
                    csv_body += "," & objcmd("tb1_J0514")
                    csv_body += "," & objcmd("tb1_J0515")
                    csv_body += "," & objcmd("tb1_J0516")
                    csv_body += "," & objcmd("tb1_J0521")
                    csv_body += "," & objcmd("tb1_J0522")
                    csv_body += "," & objcmd("tb1_J0523")
                    csv_body += "," & objcmd("tb1_J0524")
                    csv_body += "," & objcmd("tb1_J0525")
                    csv_body += "," & objcmd("tb1_J0526")
                    csv_body += "," & objcmd("tb1_J0531")
                    csv_body += "," & objcmd("tb1_J0532")
                    csv_body += "," & objcmd("tb1_J0533")
                    csv_body += "," & objcmd("tb1_J0534")
                    csv_body += "," & objcmd("tb1_J0535")
                    csv_body += "," & objcmd("tb1_J0536")
                    ' Same eight-decimal truncation, applied to J0541–J0546.
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0541")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0542")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0543")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0544")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0545")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & ((Fix(Decimal.Parse(objcmd("tb1_J0546")) * 100000000)) / 100000000).ToString("0.00000000")
                    csv_body += "," & objcmd("tb1_J0551")
                    csv_body += "," & objcmd("tb1_J0552")
                    csv_body += "," & objcmd("tb1_J0553")
                    csv_body += "," & objcmd("tb1_J0554")
                    csv_body += "," & objcmd("tb1_J0555")
                    csv_body += "," & objcmd("tb1_J0556")

                    ' The whole line passes through CNM_CUT, and only its result reaches the file.
                    sw.WriteLine(CNM_CUT(csv_body))

                    ' Counted after the line is written, so a failure while building a row leaves
                    ' csv_cnt equal to the number of complete lines already in the file.
                    csv_cnt += 1


                Loop

            End If

            ' Closing here flushes the buffered text. wsw is cleared right after, so the Finally
            ' block does not close the writer a second time.
            sw.Close()

            wsw = False


        Catch ex As Exception

            ' The caught exception is kept as InnerException and its message gets the method name
            ' as a prefix. Finally still runs before the new exception leaves the method.
            Throw New Exception("JY090111CV " & ex.Message, ex)

        Finally


            ' On the error path the writer is still open, so it is closed here. This must happen
            ' before the delete below, because the open writer holds the file.
            If wsw Then

                sw.Close()
            End If

            ' Reached on success and on error alike. With csv_cnt at 0, the header-only file is
            ' removed. Otherwise the file stays, even if an exception cut the export short, and
            ' its line count is added to JISCNT.
            If csv_cnt = 0 And System.IO.File.Exists(pPATH) Then

                System.IO.File.Delete(pPATH)

            Else

                'ログ出力件数
                JISCNT += csv_cnt

            End If

            ' objcmd is still Nothing if ExecuteSql2 failed, so the check avoids a
            ' NullReferenceException. The reader is released only after the file work is done.
            If Not objcmd Is Nothing Then

                objcmd.Dispose()

            End If

        End Try

        ' Reached only when the Try block finished without an exception, since the Catch always
        ' throws.
        JY090111CV = True

    End Function


End Class
