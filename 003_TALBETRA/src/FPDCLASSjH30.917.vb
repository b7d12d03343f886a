' Writes a fixed-width text file from JISY1011 for one prefecture and, optionally, one insurer,
' over a range of NENDO values. DJOY090111 runs one query through dbj.ExecuteSql2 and writes six
' lines for each row it reads. Each line holds a 16-character header, 84 spaces, 25 signed
' 13-character numeric fields and 599 spaces, which makes 1024 characters before CR-LF. The
' class-level counters OUTCNT and JISCNT are shared state: OUTCNT is reset and counts rows for
' this call, then is added to JISCNT. If no row was written, the output file is deleted instead.
' Insurer details come from Refer and Refer2 lookups against 保険者マスタ.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Text
Imports System.IO
Imports System.Math

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True after the file is written, and throws on any failure, because the Catch always
    ''' rethrows. g開始年度 and g終了年度 are compared as quoted text against NENDO. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go through Val before use, and an empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ means every qualifying
    ''' insurer in the prefecture. gPATH is overwritten, and it is removed again if no row was
    ''' produced.
    ''' </summary>
    Public Function DJOY090111(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ran before it disposes
        ' the reader.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        ' Collects all six lines for one source row so that they are written with a single Write
        ' call.
        Dim WW_GYOU1 As String = ""

        ' The SELECT list returns NENDO, TCD and HCD plus 150 columns named J0xyz, where x and y
        ' run 1 to 5 and z runs 1 to 6. The aliases add a tb1_ prefix, and the reader is indexed
        ' by those aliases further down, so a renamed alias must also be renamed where it is read.
        SQLSTR = "select "
        SQLSTR += " tb1.NENDO as tb1_NENDO"
        SQLSTR += ",tb1.TCD as tb1_TCD"
        SQLSTR += ",tb1.HCD as tb1_HCD"

        ' Columns ending in 1 feed record 01. The order here follows x, then y, which is the same
        ' order in which record 01 emits its fields.
        SQLSTR += ",tb1.J0111 as tb1_J0111"	  	 							'[J0111]
        SQLSTR += ",tb1.J0121 as tb1_J0121"	  	 							'[J0121]
        SQLSTR += ",tb1.J0131 as tb1_J0131"	  	 							'[J0131]
        SQLSTR += ",tb1.J0141 as tb1_J0141"	  	 							'[J0141]
        SQLSTR += ",tb1.J0151 as tb1_J0151"	  	 							'[J0151]
        SQLSTR += ",tb1.J0211 as tb1_J0211"	  	 							'[J0211]
        SQLSTR += ",tb1.J0221 as tb1_J0221"	  	 							'[J0221]
        SQLSTR += ",tb1.J0231 as tb1_J0231"	  	 							'[J0231]
        SQLSTR += ",tb1.J0241 as tb1_J0241"	  	 							'[J0241]
        SQLSTR += ",tb1.J0251 as tb1_J0251"	  	 							'[J0251]
        SQLSTR += ",tb1.J0311 as tb1_J0311"	  	 							'[J0311]
        SQLSTR += ",tb1.J0321 as tb1_J0321"	  	 							'[J0321]
        SQLSTR += ",tb1.J0331 as tb1_J0331"	  	 							'[J0331]
        SQLSTR += ",tb1.J0341 as tb1_J0341"	  	 							'[J0341]
        SQLSTR += ",tb1.J0351 as tb1_J0351"	  	 							'[J0351]
        SQLSTR += ",tb1.J0411 as tb1_J0411"	  	 							'[J0411]
        SQLSTR += ",tb1.J0421 as tb1_J0421"	  	 							'[J0421]
        SQLSTR += ",tb1.J0431 as tb1_J0431"	  	 							'[J0431]
        SQLSTR += ",tb1.J0441 as tb1_J0441"	  	 							'[J0441]
        SQLSTR += ",tb1.J0451 as tb1_J0451"	  	 							'[J0451]
        SQLSTR += ",tb1.J0511 as tb1_J0511"	  	 							'[J0511]
        SQLSTR += ",tb1.J0521 as tb1_J0521"	  	 							'[J0521]
        SQLSTR += ",tb1.J0531 as tb1_J0531"	  	 							'[J0531]
        SQLSTR += ",tb1.J0541 as tb1_J0541"	  	 							'[J0541]
        SQLSTR += ",tb1.J0551 as tb1_J0551"	  	 							'[J0551]

        ' Columns ending in 2 feed record 02. The groups for z = 3 to 6 below follow the same
        ' x-then-y pattern.
        SQLSTR += ",tb1.J0112 as tb1_J0112"	  	 							'[J0112]
        SQLSTR += ",tb1.J0122 as tb1_J0122"	  	 							'[J0122]
        SQLSTR += ",tb1.J0132 as tb1_J0132"	  	 							'[J0132]
        SQLSTR += ",tb1.J0142 as tb1_J0142"	  	 							'[J0142]
        SQLSTR += ",tb1.J0152 as tb1_J0152"	  	 							'[J0152]
        SQLSTR += ",tb1.J0212 as tb1_J0212"	  	 							'[J0212]
        SQLSTR += ",tb1.J0222 as tb1_J0222"	  	 							'[J0222]
        SQLSTR += ",tb1.J0232 as tb1_J0232"	  	 							'[J0232]
        SQLSTR += ",tb1.J0242 as tb1_J0242"	  	 							'[J0242]
        SQLSTR += ",tb1.J0252 as tb1_J0252"	  	 							'[J0252]
        SQLSTR += ",tb1.J0312 as tb1_J0312"	  	 							'[J0312]
        SQLSTR += ",tb1.J0322 as tb1_J0322"	  	 							'[J0322]
        SQLSTR += ",tb1.J0332 as tb1_J0332"	  	 							'[J0332]
        SQLSTR += ",tb1.J0342 as tb1_J0342"	  	 							'[J0342]
        SQLSTR += ",tb1.J0352 as tb1_J0352"	  	 							'[J0352]
        SQLSTR += ",tb1.J0412 as tb1_J0412"	  	 							'[J0412]
        SQLSTR += ",tb1.J0422 as tb1_J0422"	  	 							'[J0422]
        SQLSTR += ",tb1.J0432 as tb1_J0432"	  	 							'[J0432]
        SQLSTR += ",tb1.J0442 as tb1_J0442"	  	 							'[J0442]
        SQLSTR += ",tb1.J0452 as tb1_J0452"	  	 							'[J0452]
        SQLSTR += ",tb1.J0512 as tb1_J0512"	  	 							'[J0512]
        SQLSTR += ",tb1.J0522 as tb1_J0522"	  	 							'[J0522]
        SQLSTR += ",tb1.J0532 as tb1_J0532"	  	 							'[J0532]
        SQLSTR += ",tb1.J0542 as tb1_J0542"	  	 							'[J0542]
        SQLSTR += ",tb1.J0552 as tb1_J0552"	  	 							'[J0552]
        ' Columns ending in 3 feed record 03.
        SQLSTR += ",tb1.J0113 as tb1_J0113"	  	 							'[J0113]
        SQLSTR += ",tb1.J0123 as tb1_J0123"	  	 							'[J0123]
        SQLSTR += ",tb1.J0133 as tb1_J0133"	  	 							'[J0133]
        SQLSTR += ",tb1.J0143 as tb1_J0143"	  	 							'[J0143]
        SQLSTR += ",tb1.J0153 as tb1_J0153"	  	 							'[J0153]
        SQLSTR += ",tb1.J0213 as tb1_J0213"	  	 							'[J0213]
        SQLSTR += ",tb1.J0223 as tb1_J0223"	  	 							'[J0223]
        SQLSTR += ",tb1.J0233 as tb1_J0233"	  	 							'[J0233]
        SQLSTR += ",tb1.J0243 as tb1_J0243"	  	 							'[J0243]
        SQLSTR += ",tb1.J0253 as tb1_J0253"	  	 							'[J0253]
        SQLSTR += ",tb1.J0313 as tb1_J0313"	  	 							'[J0313]
        SQLSTR += ",tb1.J0323 as tb1_J0323"	  	 							'[J0323]
        SQLSTR += ",tb1.J0333 as tb1_J0333"	  	 							'[J0333]
        SQLSTR += ",tb1.J0343 as tb1_J0343"	  	 							'[J0343]
        SQLSTR += ",tb1.J0353 as tb1_J0353"	  	 							'[J0353]
        SQLSTR += ",tb1.J0413 as tb1_J0413"	  	 							'[J0413]
        SQLSTR += ",tb1.J0423 as tb1_J0423"	  	 							'[J0423]
        SQLSTR += ",tb1.J0433 as tb1_J0433"	  	 							'[J0433]
        SQLSTR += ",tb1.J0443 as tb1_J0443"	  	 							'[J0443]
        SQLSTR += ",tb1.J0453 as tb1_J0453"	  	 							'[J0453]
        SQLSTR += ",tb1.J0513 as tb1_J0513"	  	 							'[J0513]
        SQLSTR += ",tb1.J0523 as tb1_J0523"	  	 							'[J0523]
        SQLSTR += ",tb1.J0533 as tb1_J0533"	  	 							'[J0533]
        SQLSTR += ",tb1.J0543 as tb1_J0543"	  	 							'[J0543]
        SQLSTR += ",tb1.J0553 as tb1_J0553"	  	 							'[J0553]

        ' Columns ending in 4 feed record 04.
        SQLSTR += ",tb1.J0114 as tb1_J0114"	  	 							'[J0114]
        SQLSTR += ",tb1.J0124 as tb1_J0124"	  	 							'[J0124]
        SQLSTR += ",tb1.J0134 as tb1_J0134"	  	 							'[J0134]
        SQLSTR += ",tb1.J0144 as tb1_J0144"	  	 							'[J0144]
        SQLSTR += ",tb1.J0154 as tb1_J0154"	  	 							'[J0154]
        SQLSTR += ",tb1.J0214 as tb1_J0214"	  	 							'[J0214]
        SQLSTR += ",tb1.J0224 as tb1_J0224"	  	 							'[J0224]
        SQLSTR += ",tb1.J0234 as tb1_J0234"	  	 							'[J0234]
        SQLSTR += ",tb1.J0244 as tb1_J0244"	  	 							'[J0244]
        SQLSTR += ",tb1.J0254 as tb1_J0254"	  	 							'[J0254]
        SQLSTR += ",tb1.J0314 as tb1_J0314"	  	 							'[J0314]
        SQLSTR += ",tb1.J0324 as tb1_J0324"	  	 							'[J0324]
        SQLSTR += ",tb1.J0334 as tb1_J0334"	  	 							'[J0334]
        SQLSTR += ",tb1.J0344 as tb1_J0344"	  	 							'[J0344]
        SQLSTR += ",tb1.J0354 as tb1_J0354"	  	 							'[J0354]
        SQLSTR += ",tb1.J0414 as tb1_J0414"	  	 							'[J0414]
        SQLSTR += ",tb1.J0424 as tb1_J0424"	  	 							'[J0424]
        SQLSTR += ",tb1.J0434 as tb1_J0434"	  	 							'[J0434]
        SQLSTR += ",tb1.J0444 as tb1_J0444"	  	 							'[J0444]
        SQLSTR += ",tb1.J0454 as tb1_J0454"	  	 							'[J0454]
        SQLSTR += ",tb1.J0514 as tb1_J0514"	  	 							'[J0514]
        SQLSTR += ",tb1.J0524 as tb1_J0524"	  	 							'[J0524]
        SQLSTR += ",tb1.J0534 as tb1_J0534"	  	 							'[J0534]
        SQLSTR += ",tb1.J0544 as tb1_J0544"	  	 							'[J0544]
        SQLSTR += ",tb1.J0554 as tb1_J0554"	  	 							'[J0554]

        ' Columns ending in 5 feed record 05.
        SQLSTR += ",tb1.J0115 as tb1_J0115"	  	 							'[J0115]
        SQLSTR += ",tb1.J0125 as tb1_J0125"	  	 							'[J0125]
        SQLSTR += ",tb1.J0135 as tb1_J0135"	  	 							'[J0135]
        SQLSTR += ",tb1.J0145 as tb1_J0145"	  	 							'[J0145]
        SQLSTR += ",tb1.J0155 as tb1_J0155"	  	 							'[J0155]
        SQLSTR += ",tb1.J0215 as tb1_J0215"	  	 							'[J0215]
        SQLSTR += ",tb1.J0225 as tb1_J0225"	  	 							'[J0225]
        SQLSTR += ",tb1.J0235 as tb1_J0235"	  	 							'[J0235]
        SQLSTR += ",tb1.J0245 as tb1_J0245"	  	 							'[J0245]
        SQLSTR += ",tb1.J0255 as tb1_J0255"	  	 							'[J0255]
        SQLSTR += ",tb1.J0315 as tb1_J0315"	  	 							'[J0315]
        SQLSTR += ",tb1.J0325 as tb1_J0325"	  	 							'[J0325]
        SQLSTR += ",tb1.J0335 as tb1_J0335"	  	 							'[J0335]
        SQLSTR += ",tb1.J0345 as tb1_J0345"	  	 							'[J0345]
        SQLSTR += ",tb1.J0355 as tb1_J0355"	  	 							'[J0355]
        SQLSTR += ",tb1.J0415 as tb1_J0415"	  	 							'[J0415]
        SQLSTR += ",tb1.J0425 as tb1_J0425"	  	 							'[J0425]
        SQLSTR += ",tb1.J0435 as tb1_J0435"	  	 							'[J0435]
        SQLSTR += ",tb1.J0445 as tb1_J0445"	  	 							'[J0445]
        SQLSTR += ",tb1.J0455 as tb1_J0455"	  	 							'[J0455]
        SQLSTR += ",tb1.J0515 as tb1_J0515"	  	 							'[J0515]
        SQLSTR += ",tb1.J0525 as tb1_J0525"	  	 							'[J0525]
        SQLSTR += ",tb1.J0535 as tb1_J0535"	  	 							'[J0535]
        SQLSTR += ",tb1.J0545 as tb1_J0545"	  	 							'[J0545]
        SQLSTR += ",tb1.J0555 as tb1_J0555"	  	 							'[J0555]

        ' Columns ending in 6 feed record 06. This is the last group before the FROM clause.
        SQLSTR += ",tb1.J0116 as tb1_J0116"	  	 							'[J0116]
        SQLSTR += ",tb1.J0126 as tb1_J0126"	  	 							'[J0126]
        SQLSTR += ",tb1.J0136 as tb1_J0136"	  	 							'[J0136]
        SQLSTR += ",tb1.J0146 as tb1_J0146"	  	 							'[J0146]
        SQLSTR += ",tb1.J0156 as tb1_J0156"	  	 							'[J0156]
        SQLSTR += ",tb1.J0216 as tb1_J0216"	  	 							'[J0216]
        SQLSTR += ",tb1.J0226 as tb1_J0226"	  	 							'[J0226]
        SQLSTR += ",tb1.J0236 as tb1_J0236"	  	 							'[J0236]
        SQLSTR += ",tb1.J0246 as tb1_J0246"	  	 							'[J0246]
        SQLSTR += ",tb1.J0256 as tb1_J0256"	  	 							'[J0256]
        SQLSTR += ",tb1.J0316 as tb1_J0316"	  	 							'[J0316]
        SQLSTR += ",tb1.J0326 as tb1_J0326"	  	 							'[J0326]
        SQLSTR += ",tb1.J0336 as tb1_J0336"	  	 							'[J0336]
        SQLSTR += ",tb1.J0346 as tb1_J0346"	  	 							'[J0346]
        SQLSTR += ",tb1.J0356 as tb1_J0356"	  	 							'[J0356]
        SQLSTR += ",tb1.J0416 as tb1_J0416"	  	 							'[J0416]
        SQLSTR += ",tb1.J0426 as tb1_J0426"	  	 							'[J0426]
        SQLSTR += ",tb1.J0436 as tb1_J0436"	  	 							'[J0436]
        SQLSTR += ",tb1.J0446 as tb1_J0446"	  	 							'[J0446]
        SQLSTR += ",tb1.J0456 as tb1_J0456"	  	 							'[J0456]
        SQLSTR += ",tb1.J0516 as tb1_J0516"	  	 							'[J0516]
        SQLSTR += ",tb1.J0526 as tb1_J0526"	  	 							'[J0526]
        SQLSTR += ",tb1.J0536 as tb1_J0536"	  	 							'[J0536]
        SQLSTR += ",tb1.J0546 as tb1_J0546"	  	 							'[J0546]
        SQLSTR += ",tb1.J0556 as tb1_J0556"	  	 							'[J0556]
        SQLSTR += " from JISY1011 as tb1 "
        ' The two WHERE clauses are identical except for the extra tb1.HCD condition in the Else
        ' branch. Any change to one clause must be copied to the other, or the single-insurer
        ' output will select different rows from the all-insurer output.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are quoted with single quotes doubled, while TCD goes in as the numeric
            ' result of Val. For example, "13" becomes 13, and an empty string becomes 0. The
            ' EXISTS clause keeps only insurers present in 保険者マスタ for the same TCD. The subquery
            ' keeps only insurers whose 報告マスタ row has J_FPD = 1. HCD values 901 to 914 are
            ' excluded, and DIV must equal 0.
            SQLSTR += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1" & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and   tb1.DIV=00"
        Else
            ' Same filter with HCD fixed to Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ). For example, "005" becomes 5, and
            ' text without leading digits becomes 0.
            SQLSTR += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1" & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and   tb1.DIV=00 "
        End If
        ' Rows come out grouped by prefecture, then insurer. NENDO is not in the sort, so the
        ' order of years within one insurer is left to the database.
        SQLSTR += " ORDER BY TCD ASC , HCD ASC "

        ' This default is replaced by True at the end on every normal return. Failures reach the
        ' caller only as exceptions.
        DJOY090111 = False

        'ｴﾗｰﾄﾗｯﾌﾟ開始
        Dim sw As StreamWriter = Nothing
        ' Everything that can fail, from opening the file to reading rows, is inside this Try, so
        ' the Finally cleanup and the empty-file deletion always run.
        Try
            ' 出力用のストリーム(ファイル)をオープンする
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Cleared before anything is written. The Finally block relies on it to decide between
            ' deleting the file and adding to JISCNT.
            OUTCNT = 0
            ' Opens gPATH for overwrite (append is False) using code page 932, so a file from an
            ' earlier run is replaced rather than extended.
            sw = New StreamWriter(gPATH, False, enc)

            ' The query text is sent exactly as built above. The reader stays open until the
            ' Finally block disposes it.
            dr = dbj.ExecuteSql2(SQLSTR)
            ' With no rows, the loop is skipped and OUTCNT stays 0, so the empty file just created
            ' is deleted in Finally.
            If dr.HasRows = True Then
                ' Each iteration turns one JISY1011 row into six consecutive 1024-character lines.
                Do Until dr.Read = False

                    Dim WW_nendo As Date
                    Dim WW_NENDO21 As String
                    Dim WW_TCD21 As String
                    Dim WW_HCD22 As String
                    Dim WW_HCD As String
                    Dim WW_HCD21 As String
                    Dim WW_TODAY21 As String
                    Dim WW_DIV As String

                    WW_nendo = dr("tb1_NENDO")
                    ' Keeps only the last two digits of the year parsed from NENDO. This requires
                    ' NENDO to be a value Date.Parse accepts.
                    WW_NENDO21 = Date.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' Zero-pads the prefecture number to two digits. For example, 1 becomes "01".
                    ' A value of 100 or more would widen the header.
                    WW_TCD21 = Val(dr("tb1_TCD")).ToString("00")

                    ' Asks Refer for the OLDHCD of this insurer in 保険者マスタ. The condition inserts
                    ' HCD and TCD without quotes, so it matches them as numbers.
                    WW_HCD22 = Refer("保険者マスタ", "OLDHCD", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))
                    ' A result of "0" is treated the same as an empty result, meaning no
                    ' replacement number is used.
                    If WW_HCD22 = "0" Then
                        WW_HCD22 = ""
                    End If

                    ' Uses the row's own HCD unless a replacement number was found. For example,
                    ' HCD 12 with OLDHCD 0 writes 12, while OLDHCD 345 writes 345.
                    If WW_HCD22 = "" Then
                        WW_HCD = dr("tb1_HCD")
                    Else
                        WW_HCD = WW_HCD22
                    End If
                    ' Zero-pads to three digits. For example, "12" becomes "012". Text without
                    ' leading digits becomes "000", because Val returns 0.
                    WW_HCD21 = Val(WW_HCD).ToString("000")

                    ' Read once per row, so all six lines of a row carry the same six-digit
                    ' creation date.
                    WW_TODAY21 = Date.Today.ToString("yyMMdd")
                    ' DIV from 保険者マスタ is formatted with at least one digit. A non-numeric result
                    ' becomes "0" through Val. A value of 10 or more would make the header one
                    ' character longer.
                    WW_DIV = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")

                    '1行目
                    WW_GYOU1 = ""
                    ' Record 1 builds its header inline, except WW_TODAY21, instead of using
                    ' WW_NENDO21 through WW_DIV, which records 2 to 6 use. The two sets of
                    ' expressions must be changed together, or record 1 will carry a different
                    ' header from the rest.
                    WW_GYOU1 += Date.Parse(dr("tb1_NENDO")).ToString("yy")									'作成年度
                    WW_GYOU1 += Val(dr("tb1_TCD")).ToString("00")											'都道府県番号
                    WW_GYOU1 += Val(WW_HCD).ToString("000")													'旧保険者番号
                    WW_GYOU1 += "01"																'レコード区分
                    WW_GYOU1 += WW_TODAY21												'作成年月日
                    WW_GYOU1 += Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")	'地域：保険者区分

                    ' The header is 2 + 2 + 3 + 2 + 6 + 1 = 16 characters. These 84 spaces bring
                    ' the line to column 100, where the numeric fields start.
                    WW_GYOU1 += Space(84)																	'空白

                    ' Each field is a one-character sign followed by twelve zero-padded digits of
                    ' the absolute value, 13 characters in total. For example, 123 becomes
                    ' "0000000000123" and -45 becomes "-000000000045". The comparison with 0 is
                    ' late-bound on the reader value, which Option Strict Off allows. The
                    ' "000000000000" format prints no decimals, so any fraction is rounded away. A
                    ' column value that cannot be compared or parsed raises an exception here, and
                    ' that exception is wrapped in the Catch.
                    WW_GYOU1 += If(dr("tb1_J0111") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0111"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0121") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0131") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0131"))).ToString("000000000000").ToString
                    ' The fourth column of every group of five (y = 4) is multiplied by 100000000
                    ' before formatting, which keeps eight decimal places as integer digits. For
                    ' example, 0.12345678 becomes "0000012345678", and 1.5 becomes
                    ' "0000150000000". The sign is still taken from the unscaled value. A
                    ' magnitude of 10000 or more gives more than twelve digits and widens the
                    ' line.
                    WW_GYOU1 += If(dr("tb1_J0141") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0141") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0151") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0151"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0211") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0211"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0221") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0221"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0231") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0231"))).ToString("000000000000").ToString
                    ' Same eight-decimal scaling as J0141. The other scaled columns in this record
                    ' are J0341, J0441 and J0541.
                    WW_GYOU1 += If(dr("tb1_J0241") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0241") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0251") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0251"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0311") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0311"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0321") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0321"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0331") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0331"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0341") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0341") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0351") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0351"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0411") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0411"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0421") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0421"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0431") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0431"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0441") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0441") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0451") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0451"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0511") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0511"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0521") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0521"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0531") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0531"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0541") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0541") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0551") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0551"))).ToString("000000000000").ToString
                    ' 16 + 84 + 25 × 13 + 599 = 1024 characters, provided every header part and
                    ' field keeps its nominal width.
                    WW_GYOU1 += Space(599)																	'空白
                    ' Each record ends with CR-LF. The six records of a row stay in one string
                    ' until the Write below.
                    WW_GYOU1 += vbCrLf																		'CR-LF

                    '2行目
                    WW_GYOU1 += WW_NENDO21																	'作成年度
                    ' Records 2 to 6 reuse the header values computed once for this row. Only the
                    ' two-character record number differs between them.
                    WW_GYOU1 += WW_TCD21																	'都道府県番号
                    WW_GYOU1 += WW_HCD21																	'旧保険者番号
                    WW_GYOU1 += "02"																		'レコード区分
                    WW_GYOU1 += WW_TODAY21																	'作成年月日
                    WW_GYOU1 += WW_DIV																		'地域：保険者区分

                    WW_GYOU1 += Space(84)																	'空白

                    ' Record 02 takes the columns ending in 2, in the same x-then-y order as
                    ' record 01. Fields at y = 4 are scaled by 100000000 just as in record 01.
                    WW_GYOU1 += If(dr("tb1_J0112") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0112"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0122") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0132") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0132"))).ToString("000000000000").ToString
                    ' Eight-decimal scaling, as in record 01.
                    WW_GYOU1 += If(dr("tb1_J0142") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0142") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0152") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0152"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0212") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0212"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0222") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0222"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0232") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0232"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0242") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0242") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0252") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0252"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0312") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0312"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0322") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0322"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0332") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0332"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0342") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0342") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0352") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0352"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0412") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0412"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0422") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0422"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0432") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0432"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0442") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0442") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0452") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0452"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0512") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0512"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0522") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0522"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0532") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0532"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0542") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0542") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0552") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0552"))).ToString("000000000000").ToString
                    ' Pads record 02 to 1024 characters, matching record 01.
                    WW_GYOU1 += Space(599)																	'空白
                    WW_GYOU1 += vbCrLf																		'CR-LF

                    '3行目
                    WW_GYOU1 += WW_NENDO21																	'作成年度
                    ' Header for record 03, built from the same per-row values as record 02.
                    WW_GYOU1 += WW_TCD21																	'都道府県番号
                    WW_GYOU1 += WW_HCD21																	'旧保険者番号
                    WW_GYOU1 += "03"																		'レコード区分
                    WW_GYOU1 += WW_TODAY21																	'作成年月日
                    WW_GYOU1 += WW_DIV																		'地域：保険者区分

                    WW_GYOU1 += Space(84)																	'空白

                    ' Record 03 takes the columns ending in 3, with the same field layout and the
                    ' same sign and scaling rules.
                    WW_GYOU1 += If(dr("tb1_J0113") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0113"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0123") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0133") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0133"))).ToString("000000000000").ToString
                    ' Eight-decimal scaling for the y = 4 column of record 03.
                    WW_GYOU1 += If(dr("tb1_J0143") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0143") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0153") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0153"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0213") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0213"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0223") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0223"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0233") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0233"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0243") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0243") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0253") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0253"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0313") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0313"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0323") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0323"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0333") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0333"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0343") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0343") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0353") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0353"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0413") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0413"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0423") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0423"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0433") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0433"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0443") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0443") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0453") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0453"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0513") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0513"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0523") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0523"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0533") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0533"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0543") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0543") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0553") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0553"))).ToString("000000000000").ToString
                    WW_GYOU1 += Space(599)																	'空白
                    WW_GYOU1 += vbCrLf																		'CR-LF

                    '4行目
                    WW_GYOU1 += WW_NENDO21																	'作成年度
                    ' Header for record 04.
                    WW_GYOU1 += WW_TCD21																	'都道府県番号
                    WW_GYOU1 += WW_HCD21																	'旧保険者番号
                    WW_GYOU1 += "04"																		'レコード区分
                    WW_GYOU1 += WW_TODAY21																	'作成年月日
                    WW_GYOU1 += WW_DIV																		'地域：保険者区分

                    WW_GYOU1 += Space(84)																	'空白

                    ' Record 04 takes the columns ending in 4, with an identical field layout.
                    WW_GYOU1 += If(dr("tb1_J0114") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0114"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0124") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0124"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0134") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0134"))).ToString("000000000000").ToString
                    ' Eight-decimal scaling for the y = 4 column of record 04.
                    WW_GYOU1 += If(dr("tb1_J0144") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0144") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0154") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0154"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0214") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0214"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0224") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0224"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0234") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0234"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0244") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0244") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0254") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0254"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0314") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0314"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0324") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0324"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0334") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0334"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0344") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0344") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0354") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0354"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0414") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0414"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0424") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0424"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0434") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0434"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0444") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0444") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0454") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0454"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0514") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0514"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0524") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0524"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0534") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0534"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0544") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0544") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0554") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0554"))).ToString("000000000000").ToString
                    WW_GYOU1 += Space(599)																	'空白
                    WW_GYOU1 += vbCrLf																		'CR-LF

                    '5行目
                    WW_GYOU1 += WW_NENDO21																	'作成年度
                    ' Header for record 05.
                    WW_GYOU1 += WW_TCD21																	'都道府県番号
                    WW_GYOU1 += WW_HCD21																	'旧保険者番号
                    WW_GYOU1 += "05"																		'レコード区分
                    WW_GYOU1 += WW_TODAY21																	'作成年月日
                    WW_GYOU1 += WW_DIV																		'地域：保険者区分

                    WW_GYOU1 += Space(84)																	'空白

                    ' Record 05 takes the columns ending in 5, with an identical field layout.
                    WW_GYOU1 += If(dr("tb1_J0115") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0115"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0125") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0125"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0135") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0135"))).ToString("000000000000").ToString
                    ' Eight-decimal scaling for the y = 4 column of record 05.
                    WW_GYOU1 += If(dr("tb1_J0145") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0145") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0155") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0155"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0215") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0215"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0225") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0225"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0235") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0235"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0245") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0245") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0255") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0255"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0315") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0315"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0325") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0325"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0335") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0335"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0345") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0345") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0355") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0355"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0415") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0415"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0425") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0425"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0435") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0435"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0445") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0445") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0455") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0455"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0515") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0515"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0525") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0525"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0535") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0535"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0545") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0545") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0555") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0555"))).ToString("000000000000").ToString
                    WW_GYOU1 += Space(599)																	'空白
                    WW_GYOU1 += vbCrLf																		'CR-LF


                    '6行目
                    WW_GYOU1 += WW_NENDO21																	'作成年度
                    ' Header for record 06, the last of the six records built from this row.
                    WW_GYOU1 += WW_TCD21																	'都道府県番号
                    WW_GYOU1 += WW_HCD21																	'旧保険者番号
                    WW_GYOU1 += "06"																		'レコード区分
                    WW_GYOU1 += WW_TODAY21																	'作成年月日
                    WW_GYOU1 += WW_DIV																		'地域：保険者区分

                    WW_GYOU1 += Space(84)																	'空白

                    ' Record 06 takes the columns ending in 6, with an identical field layout.
                    WW_GYOU1 += If(dr("tb1_J0116") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0116"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0126") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0126"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0136") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0136"))).ToString("000000000000").ToString
                    ' Eight-decimal scaling for the y = 4 column of record 06.
                    WW_GYOU1 += If(dr("tb1_J0146") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0146") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0156") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0156"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0216") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0216"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0226") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0226"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0236") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0236"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0246") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0246") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0256") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0256"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0316") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0316"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0326") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0326"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0336") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0336"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0346") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0346") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0356") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0356"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0416") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0416"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0426") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0426"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0436") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0436"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0446") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0446") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0456") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0456"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0516") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0516"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0526") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0526"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0536") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0536"))).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0546") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0546") * 100000000)).ToString("000000000000").ToString
                    WW_GYOU1 += If(dr("tb1_J0556") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dr("tb1_J0556"))).ToString("000000000000").ToString
                    ' Final padding of record 06, the last line emitted for this row.
                    WW_GYOU1 += Space(599)																	'空白
                    WW_GYOU1 += vbCrLf																		'CR-LF

                    ' A row whose formatting throws never reaches this call, so the file only ever
                    ' receives complete groups of six lines.
                    sw.Write(WW_GYOU1)

                    ' Counts source rows, not lines. For example, three rows written give OUTCNT =
                    ' 3 and eighteen lines in the file.
                    OUTCNT += 1

                Loop
            End If

            ' ファイルのクローズ
            sw.Close()
        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original exception as the
            ' inner exception. The Finally block still runs before the exception leaves the
            ' function.
            Throw New Exception("DJOY090111 " & ex.Message, ex)
        Finally
            ' Disposes the writer when the Try exits early, so buffered lines are still flushed.
            ' On a normal exit this follows the Close above.
            If sw IsNot Nothing Then sw.Dispose()
            ' If no row was written, whether because the query returned no rows or because the
            ' first row failed, the file is removed so that no empty file is left behind.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                ' Otherwise this call's row count is added to the class total JISCNT. This also
                ' happens when a later row failed after earlier rows had been written.
                JISCNT += OUTCNT
            End If
            ' The reader is Nothing only if the Try failed before the query returned.
            If Not IsNothing(dr) Then
                dr.Dispose()
            End If
        End Try
        ' Reached only when the Try completed without an exception.
        DJOY090111 = True
    End Function
End Class
