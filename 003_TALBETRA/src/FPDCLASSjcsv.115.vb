' Exports the JISY1011 rows matching a year, a TCD and an insurer selection to a CSV file encoded
' as Shift-JIS (code page 932). The SQL is built first. A fixed header line is written, and then
' each reader row becomes one line: the year is rendered by GetWareki2, the HCD is zero-padded,
' the HNM name is looked up through Refer, and the J0241–J0246, J0341–J0346 and J0541–J0546
' columns are truncated to eight decimals. The Finally block closes the writer if it is still
' open, deletes the file when no data row was written, and otherwise adds the row count to the
' shared JISCNT counter. The method either returns True or rethrows the failure with its name
' prefixed.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes to pPATH, replacing any existing file. g選択 picks the row filter: 0 keeps only the
    ''' single HCD given in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every HCD whose 保険者マスタ SEL is 1. Any other
    ''' value matches no row, so the file ends up deleted.
    ''' </summary>
    Public Function JY090121CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim AccReader As OdbcDataReader = Nothing
        Dim mySql As String = ""
        Dim strOUT As String = ""
        ' True while w_file is open and not yet closed by the normal path, so the Finally block
        ' knows it still has to close it.
        Dim wFLAG As Boolean = False
        ' Number of data lines written, not counting the header. It decides in Finally whether the
        ' file is kept and how much is added to JISCNT.
        Dim wkCNT As Integer = 0

        ' Every column is aliased with a tb1_ prefix, and the loop below reads fields by those
        ' aliases. A column added here needs the matching alias in the reader calls and a matching
        ' header entry.
        mySql = ""
        mySql += "SELECT "
        mySql += " tb1.TCD As tb1_TCD"
        mySql += ",tb1.NENDO As tb1_NENDO"
        mySql += ",tb1.HCD As tb1_HCD"
        mySql += ",tb1.J0211 As tb1_J0211"
        mySql += ",tb1.J0212 As tb1_J0212"
        mySql += ",tb1.J0213 As tb1_J0213"
        mySql += ",tb1.J0214 As tb1_J0214"
        mySql += ",tb1.J0215 As tb1_J0215"
        mySql += ",tb1.J0216 As tb1_J0216"
        mySql += ",tb1.J0221 As tb1_J0221"
        mySql += ",tb1.J0222 As tb1_J0222"
        mySql += ",tb1.J0223 As tb1_J0223"
        mySql += ",tb1.J0224 As tb1_J0224"
        mySql += ",tb1.J0225 As tb1_J0225"
        mySql += ",tb1.J0226 As tb1_J0226"
        mySql += ",tb1.J0231 As tb1_J0231"
        mySql += ",tb1.J0232 As tb1_J0232"
        mySql += ",tb1.J0233 As tb1_J0233"
        mySql += ",tb1.J0234 As tb1_J0234"
        mySql += ",tb1.J0235 As tb1_J0235"
        mySql += ",tb1.J0236 As tb1_J0236"
        mySql += ",tb1.J0241 As tb1_J0241"
        mySql += ",tb1.J0242 As tb1_J0242"
        mySql += ",tb1.J0243 As tb1_J0243"
        mySql += ",tb1.J0244 As tb1_J0244"
        mySql += ",tb1.J0245 As tb1_J0245"
        mySql += ",tb1.J0246 As tb1_J0246"
        mySql += ",tb1.J0251 As tb1_J0251"
        mySql += ",tb1.J0252 As tb1_J0252"
        mySql += ",tb1.J0253 As tb1_J0253"
        mySql += ",tb1.J0254 As tb1_J0254"
        mySql += ",tb1.J0255 As tb1_J0255"
        mySql += ",tb1.J0256 As tb1_J0256"
        mySql += ",tb1.J0311 As tb1_J0311"
        mySql += ",tb1.J0312 As tb1_J0312"
        mySql += ",tb1.J0313 As tb1_J0313"
        mySql += ",tb1.J0314 As tb1_J0314"
        mySql += ",tb1.J0315 As tb1_J0315"
        mySql += ",tb1.J0316 As tb1_J0316"
        mySql += ",tb1.J0321 As tb1_J0321"
        mySql += ",tb1.J0322 As tb1_J0322"
        mySql += ",tb1.J0323 As tb1_J0323"
        mySql += ",tb1.J0324 As tb1_J0324"
        mySql += ",tb1.J0325 As tb1_J0325"
        mySql += ",tb1.J0326 As tb1_J0326"
        mySql += ",tb1.J0331 As tb1_J0331"
        mySql += ",tb1.J0332 As tb1_J0332"
        mySql += ",tb1.J0333 As tb1_J0333"
        mySql += ",tb1.J0334 As tb1_J0334"
        mySql += ",tb1.J0335 As tb1_J0335"
        mySql += ",tb1.J0336 As tb1_J0336"
        mySql += ",tb1.J0341 As tb1_J0341"
        mySql += ",tb1.J0342 As tb1_J0342"
        mySql += ",tb1.J0343 As tb1_J0343"
        mySql += ",tb1.J0344 As tb1_J0344"
        mySql += ",tb1.J0345 As tb1_J0345"
        mySql += ",tb1.J0346 As tb1_J0346"
        mySql += ",tb1.J0351 As tb1_J0351"
        mySql += ",tb1.J0352 As tb1_J0352"
        mySql += ",tb1.J0353 As tb1_J0353"
        mySql += ",tb1.J0354 As tb1_J0354"
        mySql += ",tb1.J0355 As tb1_J0355"
        mySql += ",tb1.J0356 As tb1_J0356"
        mySql += ",tb1.J0511 As tb1_J0511"
        mySql += ",tb1.J0512 As tb1_J0512"
        mySql += ",tb1.J0513 As tb1_J0513"
        mySql += ",tb1.J0514 As tb1_J0514"
        mySql += ",tb1.J0515 As tb1_J0515"
        mySql += ",tb1.J0516 As tb1_J0516"
        mySql += ",tb1.J0521 As tb1_J0521"
        mySql += ",tb1.J0522 As tb1_J0522"
        mySql += ",tb1.J0523 As tb1_J0523"
        mySql += ",tb1.J0524 As tb1_J0524"
        mySql += ",tb1.J0525 As tb1_J0525"
        mySql += ",tb1.J0526 As tb1_J0526"
        mySql += ",tb1.J0531 As tb1_J0531"
        mySql += ",tb1.J0532 As tb1_J0532"
        mySql += ",tb1.J0533 As tb1_J0533"
        mySql += ",tb1.J0534 As tb1_J0534"
        mySql += ",tb1.J0535 As tb1_J0535"
        mySql += ",tb1.J0536 As tb1_J0536"
        mySql += ",tb1.J0541 As tb1_J0541"
        mySql += ",tb1.J0542 As tb1_J0542"
        mySql += ",tb1.J0543 As tb1_J0543"
        mySql += ",tb1.J0544 As tb1_J0544"
        mySql += ",tb1.J0545 As tb1_J0545"
        mySql += ",tb1.J0546 As tb1_J0546"
        mySql += ",tb1.J0551 As tb1_J0551"
        mySql += ",tb1.J0552 As tb1_J0552"
        mySql += ",tb1.J0553 As tb1_J0553"
        mySql += ",tb1.J0554 As tb1_J0554"
        mySql += ",tb1.J0555 As tb1_J0555"
        mySql += ",tb1.J0556 As tb1_J0556"
        mySql += " from JISY1011 As tb1 "

        ' The year is quoted with embedded single quotes doubled, while TCD and HCD go through
        ' Val, so "13" gives 13 and non-numeric text gives 0. AND binds tighter than OR, so the
        ' filter is (HCD=given AND g選択=0) OR (SEL=1 AND g選択=1). For example, g選択=0 with HCD "305"
        ' keeps only HCD 305, but g選択=1 ignores pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ entirely. HCD must also fall between
        ' 300 and 887 and DIV must equal 01.
        mySql += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
              & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
              & "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  and  " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1)) " _
              & "and tb1.HCD between 300 and 887 " _
              & " and  tb1.DIV=01 "

        ' NENDO is fixed by the filter, so lines come out in ascending HCD order.
        mySql += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The function returns False only if nothing later assigns it. Every path that leaves
        ' without an exception reaches the True at the end.
        JY090121CV = False

        ' Code page 932 is Shift-JIS, so the Japanese header text and insurer names are written in
        ' that encoding rather than UTF-8.
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' The writer is created before the Try. A bad path or a locked file throws here without
        ' the JY090121CV prefix, and the Finally cleanup does not run.
        Dim w_file As StreamWriter = New StreamWriter(pPATH, False, enc)
        wFLAG = True

        Try

            ' The header has three leading columns, then 90 J columns in the same order as the
            ' SELECT list and the per-row fields. All three lists must stay aligned, or values
            ' land under the wrong heading.
            strOUT = ""
            strOUT += """年度"""
            strOUT += ",""保険者番号"""
            strOUT += ",""保険者名"""
            strOUT += ",""J0211"""
            strOUT += ",""J0212"""
            strOUT += ",""J0213"""
            strOUT += ",""J0214"""
            strOUT += ",""J0215"""
            strOUT += ",""J0216"""
            strOUT += ",""J0221"""
            strOUT += ",""J0222"""
            strOUT += ",""J0223"""
            strOUT += ",""J0224"""
            strOUT += ",""J0225"""
            strOUT += ",""J0226"""
            strOUT += ",""J0231"""
            strOUT += ",""J0232"""
            strOUT += ",""J0233"""
            strOUT += ",""J0234"""
            strOUT += ",""J0235"""
            strOUT += ",""J0236"""
            strOUT += ",""J0241"""
            strOUT += ",""J0242"""
            strOUT += ",""J0243"""
            strOUT += ",""J0244"""
            strOUT += ",""J0245"""
            strOUT += ",""J0246"""
            strOUT += ",""J0251"""
            strOUT += ",""J0252"""
            strOUT += ",""J0253"""
            strOUT += ",""J0254"""
            strOUT += ",""J0255"""
            strOUT += ",""J0256"""
            strOUT += ",""J0311"""
            strOUT += ",""J0312"""
            strOUT += ",""J0313"""
            strOUT += ",""J0314"""
            strOUT += ",""J0315"""
            strOUT += ",""J0316"""
            strOUT += ",""J0321"""
            strOUT += ",""J0322"""
            strOUT += ",""J0323"""
            strOUT += ",""J0324"""
            strOUT += ",""J0325"""
            strOUT += ",""J0326"""
            strOUT += ",""J0331"""
            strOUT += ",""J0332"""
            strOUT += ",""J0333"""
            strOUT += ",""J0334"""
            strOUT += ",""J0335"""
            strOUT += ",""J0336"""
            strOUT += ",""J0341"""
            strOUT += ",""J0342"""
            strOUT += ",""J0343"""
            strOUT += ",""J0344"""
            strOUT += ",""J0345"""
            strOUT += ",""J0346"""
            strOUT += ",""J0351"""
            strOUT += ",""J0352"""
            strOUT += ",""J0353"""
            strOUT += ",""J0354"""
            strOUT += ",""J0355"""
            strOUT += ",""J0356"""
            strOUT += ",""J0511"""
            strOUT += ",""J0512"""
            strOUT += ",""J0513"""
            strOUT += ",""J0514"""
            strOUT += ",""J0515"""
            strOUT += ",""J0516"""
            strOUT += ",""J0521"""
            strOUT += ",""J0522"""
            strOUT += ",""J0523"""
            strOUT += ",""J0524"""
            strOUT += ",""J0525"""
            strOUT += ",""J0526"""
            strOUT += ",""J0531"""
            strOUT += ",""J0532"""
            strOUT += ",""J0533"""
            strOUT += ",""J0534"""
            strOUT += ",""J0535"""
            strOUT += ",""J0536"""
            strOUT += ",""J0541"""
            strOUT += ",""J0542"""
            strOUT += ",""J0543"""
            strOUT += ",""J0544"""
            strOUT += ",""J0545"""
            strOUT += ",""J0546"""
            strOUT += ",""J0551"""
            strOUT += ",""J0552"""
            strOUT += ",""J0553"""
            strOUT += ",""J0554"""
            strOUT += ",""J0555"""
            strOUT += ",""J0556"""
            w_file.WriteLine(strOUT)

            ' The reader is disposed in Finally whether or not the loop completes.
            AccReader = DBJ.ExecuteSql2(mySql, -1)
            ' When the query returns nothing, the loop is skipped and wkCNT stays 0. The Finally
            ' block then deletes the file that holds only the header.
            If AccReader.HasRows Then
                Do Until (AccReader.Read = False)
                    strOUT = ""
                    ' The year is written quoted, as whatever text GetWareki2 produces for the
                    ' stored NENDO with the "ggJJ年度" format.
                    strOUT += """" & GetWareki2(AccReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val turns the field into a number, and "000" pads it to at least three
                    ' digits. Because the WHERE limits HCD to 300–887, the value is already three
                    ' digits, so 305 is written as 305.
                    strOUT += "," & Val(AccReader("tb1_HCD")).ToString("000")                                               '保険者番号
                    ' Refer looks up HNM in 保険者マスタ for this row's TCD and HCD, once to test and
                    ' once to write. A non-empty name is wrapped in double quotes with embedded
                    ' quotes doubled, so A"B becomes "A""B". An empty result leaves the field
                    ' empty and unquoted.
                    strOUT += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & AccReader("tb1_TCD") & " AND " & "HCD" & "=" & AccReader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & AccReader("tb1_TCD") & " AND " & "HCD" & "=" & AccReader("tb1_HCD")), """", """""") & """", "")           '保険者名
                    ' Fields in the plain groups are appended as the reader returns them,
                    ' converted by VB string concatenation. They are not quoted and not
                    ' reformatted.
                    strOUT += "," & AccReader("tb1_J0211")                          'J0211
                    strOUT += "," & AccReader("tb1_J0212")                          'J0212
                    strOUT += "," & AccReader("tb1_J0213")                          'J0213
                    strOUT += "," & AccReader("tb1_J0214")                          'J0214
                    strOUT += "," & AccReader("tb1_J0215")                          'J0215
                    strOUT += "," & AccReader("tb1_J0216")                          'J0216
                    strOUT += "," & AccReader("tb1_J0221")                          'J0221
                    strOUT += "," & AccReader("tb1_J0222")                          'J0222
                    strOUT += "," & AccReader("tb1_J0223")                          'J0223
                    strOUT += "," & AccReader("tb1_J0224")                          'J0224
                    strOUT += "," & AccReader("tb1_J0225")                          'J0225
                    strOUT += "," & AccReader("tb1_J0226")                          'J0226
                    strOUT += "," & AccReader("tb1_J0231")                          'J0231
                    strOUT += "," & AccReader("tb1_J0232")                          'J0232
                    strOUT += "," & AccReader("tb1_J0233")                          'J0233
                    strOUT += "," & AccReader("tb1_J0234")                          'J0234
                    strOUT += "," & AccReader("tb1_J0235")                          'J0235
                    strOUT += "," & AccReader("tb1_J0236")                          'J0236
                    ' Each of these six fields is parsed as Decimal, scaled by 10^8, cut with Fix,
                    ' which drops the fraction toward zero, and scaled back. For example,
                    ' 0.123456789 becomes 12345678.9, then 12345678, then 0.12345678, written as
                    ' "0.12345678"; likewise -0.123456789 gives "-0.12345678". The value must be
                    ' text that Decimal.Parse can read, or the row throws and the Catch rewraps
                    ' the error.
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0241"))) * 100000000) / 100000000).ToString("0.00000000")    'J0241
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0242"))) * 100000000) / 100000000).ToString("0.00000000")    'J0242
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0243"))) * 100000000) / 100000000).ToString("0.00000000")    'J0243
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0244"))) * 100000000) / 100000000).ToString("0.00000000")    'J0244
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0245"))) * 100000000) / 100000000).ToString("0.00000000")    'J0245
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0246"))) * 100000000) / 100000000).ToString("0.00000000")    'J0246
                    strOUT += "," & AccReader("tb1_J0251")                          'J0251
                    strOUT += "," & AccReader("tb1_J0252")                          'J0252
                    strOUT += "," & AccReader("tb1_J0253")                          'J0253
                    strOUT += "," & AccReader("tb1_J0254")                          'J0254
                    strOUT += "," & AccReader("tb1_J0255")                          'J0255
                    strOUT += "," & AccReader("tb1_J0256")                          'J0256
                    strOUT += "," & AccReader("tb1_J0311")                          'J0311
                    strOUT += "," & AccReader("tb1_J0312")                          'J0312
                    strOUT += "," & AccReader("tb1_J0313")                          'J0313
                    strOUT += "," & AccReader("tb1_J0314")                          'J0314
                    strOUT += "," & AccReader("tb1_J0315")                          'J0315
                    strOUT += "," & AccReader("tb1_J0316")                          'J0316
                    strOUT += "," & AccReader("tb1_J0321")                          'J0321
                    strOUT += "," & AccReader("tb1_J0322")                          'J0322
                    strOUT += "," & AccReader("tb1_J0323")                          'J0323
                    strOUT += "," & AccReader("tb1_J0324")                          'J0324
                    strOUT += "," & AccReader("tb1_J0325")                          'J0325
                    strOUT += "," & AccReader("tb1_J0326")                          'J0326
                    strOUT += "," & AccReader("tb1_J0331")                          'J0331
                    strOUT += "," & AccReader("tb1_J0332")                          'J0332
                    strOUT += "," & AccReader("tb1_J0333")                          'J0333
                    strOUT += "," & AccReader("tb1_J0334")                          'J0334
                    strOUT += "," & AccReader("tb1_J0335")                          'J0335
                    strOUT += "," & AccReader("tb1_J0336")                          'J0336
                    ' The J0341–J0346 group follows the same eight-decimal truncation as
                    ' J0241–J0246.
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0341"))) * 100000000) / 100000000).ToString("0.00000000")    'J0341
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0342"))) * 100000000) / 100000000).ToString("0.00000000")    'J0342
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0343"))) * 100000000) / 100000000).ToString("0.00000000")    'J0343
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0344"))) * 100000000) / 100000000).ToString("0.00000000")    'J0344
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0345"))) * 100000000) / 100000000).ToString("0.00000000")    'J0345
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0346"))) * 100000000) / 100000000).ToString("0.00000000")    'J0346
                    strOUT += "," & AccReader("tb1_J0351")                          'J0351
                    strOUT += "," & AccReader("tb1_J0352")                          'J0352
                    strOUT += "," & AccReader("tb1_J0353")                          'J0353
                    strOUT += "," & AccReader("tb1_J0354")                          'J0354
                    strOUT += "," & AccReader("tb1_J0355")                          'J0355
                    strOUT += "," & AccReader("tb1_J0356")                          'J0356
                    strOUT += "," & AccReader("tb1_J0511")                          'J0511
                    strOUT += "," & AccReader("tb1_J0512")                          'J0512
                    strOUT += "," & AccReader("tb1_J0513")                          'J0513
                    strOUT += "," & AccReader("tb1_J0514")                          'J0514
                    strOUT += "," & AccReader("tb1_J0515")                          'J0515
                    strOUT += "," & AccReader("tb1_J0516")                          'J0516
                    strOUT += "," & AccReader("tb1_J0521")                          'J0521
                    strOUT += "," & AccReader("tb1_J0522")                          'J0522
                    strOUT += "," & AccReader("tb1_J0523")                          'J0523
                    strOUT += "," & AccReader("tb1_J0524")                          'J0524
                    strOUT += "," & AccReader("tb1_J0525")                          'J0525
                    strOUT += "," & AccReader("tb1_J0526")                          'J0526
                    strOUT += "," & AccReader("tb1_J0531")                          'J0531
                    strOUT += "," & AccReader("tb1_J0532")                          'J0532
                    strOUT += "," & AccReader("tb1_J0533")                          'J0533
                    strOUT += "," & AccReader("tb1_J0534")                          'J0534
                    strOUT += "," & AccReader("tb1_J0535")                          'J0535
                    strOUT += "," & AccReader("tb1_J0536")                          'J0536
                    ' The J0541–J0546 group follows the same eight-decimal truncation as
                    ' J0241–J0246.
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0541"))) * 100000000) / 100000000).ToString("0.00000000")    'J0541
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0542"))) * 100000000) / 100000000).ToString("0.00000000")    'J0542
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0543"))) * 100000000) / 100000000).ToString("0.00000000")    'J0543
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0544"))) * 100000000) / 100000000).ToString("0.00000000")    'J0544
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0545"))) * 100000000) / 100000000).ToString("0.00000000")    'J0545
                    strOUT += "," & (Fix(Decimal.Parse(CStr(AccReader("tb1_J0546"))) * 100000000) / 100000000).ToString("0.00000000")    'J0546
                    strOUT += "," & AccReader("tb1_J0551")                          'J0551
                    strOUT += "," & AccReader("tb1_J0552")                          'J0552
                    strOUT += "," & AccReader("tb1_J0553")                          'J0553
                    strOUT += "," & AccReader("tb1_J0554")                          'J0554
                    strOUT += "," & AccReader("tb1_J0555")                          'J0555
                    strOUT += "," & AccReader("tb1_J0556")                          'J0556
                    ' Each data line passes through CNM_CUT before it is written. The header line
                    ' above is written without it.
                    w_file.WriteLine(CNM_CUT(strOUT))

                    ' The count increases only after a line has been written, so a failure partway
                    ' through leaves wkCNT equal to the number of lines already in the file.
                    wkCNT += 1
                Loop
            End If
            ' Clearing wFLAG right after Close stops the Finally block from closing the writer a
            ' second time.
            w_file.Close()
            wFLAG = False

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception. The Finally block still runs before the new exception leaves.
            Throw New Exception("JY090121CV " & ex.Message, ex)
        Finally
            ' This branch only runs when an exception interrupted the Try before the normal Close.
            If wFLAG = True Then
                w_file.Close()
            End If

            ' With no data line written, the header-only file is removed and JISCNT is left
            ' unchanged. Otherwise JISCNT grows by wkCNT, even after a failure partway through.
            ' For example, two earlier exports of 10 and 5 lines followed by this one writing 3
            ' leave JISCNT 18 higher than before them.
            If wkCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT += wkCNT
            End If

            ' AccReader stays Nothing if the query call threw, so the check avoids calling Dispose
            ' on nothing.
            If Not AccReader Is Nothing Then
                AccReader.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped, including the case where zero rows
        ' were found and the file was deleted.
        JY090121CV = True

    End Function

End Class
