' Reads yearly figures for the insurers of one prefecture from a join of JISKT223 and JISKT224,
' and appends each result row to the shared two-dimensional array JISYFDW as fixed-width text
' fields. DJOK2212 builds the SQL filter from a year range, a prefecture number and an optional
' insurer number, and runs it through dbj.ExecuteSql2. Each row yields key fields, a DIV code
' looked up per row through Refer2, and 58 signed 13-character amounts. OUTCNT is shared with the
' rest of the class and is not reset here, so repeated calls keep appending rows after whatever is
' already in the array.
Imports System.Data.Odbc
Imports TALBETRA.CmnMod
Imports TALBETRA.MyDBConn
Imports TALBETRA.MyFileIO
Imports TALBETRA.MyComFnc
Imports TALBETRA.CmnCtrlFnc
Imports TALBETRA.JISKYUFU
Partial Public Class FPDCLASSjH30

#Region "JYOHOU TEIKYOU"
    ''' <summary>
    ''' Returns True once every matching row has been appended to JISYFDW at columns OUTCNT+1
    ''' onward, or throws with the message prefixed by "DJOK2212". An empty insurer number selects
    ''' every qualifying insurer in the prefecture, and a non-empty one selects just that insurer.
    ''' </summary>
    Public Function DJOK2212(ByVal g開始年度 As String, ByVal g終了年度 As String,
  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so the Finally block can dispose whatever reader was opened,
        ' even when a row fails to format.
        Dim myReader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        ' The select list is built one column at a time. Each column is aliased with its table
        ' prefix, and the loop reads values by these aliases.
        SQLSTR = "Select "
        ' Columns aliased tb1_ come from JISKT223 and fill JISYFDW slots 77 to 105 in the order
        ' listed here.
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ", tb1.TCD As tb1_TCD"
        SQLSTR += ", tb1.HCD As tb1_HCD"
        SQLSTR += ", tb1.J0401 As tb1_J0401"
        SQLSTR += ", tb1.J0402 As tb1_J0402"
        SQLSTR += ", tb1.J0403 As tb1_J0403"
        SQLSTR += ", tb1.J0404 As tb1_J0404"
        SQLSTR += ", tb1.J0407 As tb1_J0407"
        SQLSTR += ", tb1.J0411 As tb1_J0411"
        SQLSTR += ", tb1.J0412 As tb1_J0412"
        SQLSTR += ", tb1.J0413 As tb1_J0413"
        SQLSTR += ", tb1.J0414 As tb1_J0414"
        SQLSTR += ", tb1.J0417 As tb1_J0417"
        SQLSTR += ", tb1.J0421 As tb1_J0421"
        SQLSTR += ", tb1.J0423 As tb1_J0423"
        SQLSTR += ", tb1.J0424 As tb1_J0424"
        SQLSTR += ", tb1.J0427 As tb1_J0427"
        SQLSTR += ", tb1.J0451 As tb1_J0451"
        SQLSTR += ", tb1.J0452 As tb1_J0452"
        SQLSTR += ", tb1.J0453 As tb1_J0453"
        SQLSTR += ", tb1.J0454 As tb1_J0454"
        SQLSTR += ", tb1.J0457 As tb1_J0457"
        SQLSTR += ", tb1.J0471 As tb1_J0471"
        SQLSTR += ", tb1.J0472 As tb1_J0472"
        SQLSTR += ", tb1.J0473 As tb1_J0473"
        SQLSTR += ", tb1.J0474 As tb1_J0474"
        SQLSTR += ", tb1.J0477 As tb1_J0477"
        SQLSTR += ", tb1.J0481 As tb1_J0481"
        SQLSTR += ", tb1.J0482 As tb1_J0482"
        SQLSTR += ", tb1.J0483 As tb1_J0483"
        SQLSTR += ", tb1.J0484 As tb1_J0484"
        SQLSTR += ", tb1.J0487 As tb1_J0487"
        ' Columns aliased tb2_ come from JISKT224 and fill slots 106 to 134 in this same order, so
        ' adding a column means adding an alias here and a slot assignment below.
        SQLSTR += ", tb2.J0491 As tb2_J0491"
        SQLSTR += ", tb2.J0492 As tb2_J0492"
        SQLSTR += ", tb2.J0493 As tb2_J0493"
        SQLSTR += ", tb2.J0494 As tb2_J0494"
        SQLSTR += ", tb2.J0497 As tb2_J0497"
        SQLSTR += ", tb2.J0501 As tb2_J0501"
        SQLSTR += ", tb2.J0502 As tb2_J0502"
        SQLSTR += ", tb2.J0503 As tb2_J0503"
        SQLSTR += ", tb2.J0504 As tb2_J0504"
        SQLSTR += ", tb2.J0507 As tb2_J0507"
        SQLSTR += ", tb2.J0511 As tb2_J0511"
        SQLSTR += ", tb2.J0513 As tb2_J0513"
        SQLSTR += ", tb2.J0514 As tb2_J0514"
        SQLSTR += ", tb2.J0517 As tb2_J0517"
        SQLSTR += ", tb2.J0541 As tb2_J0541"
        SQLSTR += ", tb2.J0542 As tb2_J0542"
        SQLSTR += ", tb2.J0543 As tb2_J0543"
        SQLSTR += ", tb2.J0544 As tb2_J0544"
        SQLSTR += ", tb2.J0547 As tb2_J0547"
        SQLSTR += ", tb2.J0561 As tb2_J0561"
        SQLSTR += ", tb2.J0562 As tb2_J0562"
        SQLSTR += ", tb2.J0563 As tb2_J0563"
        SQLSTR += ", tb2.J0564 As tb2_J0564"
        SQLSTR += ", tb2.J0567 As tb2_J0567"
        SQLSTR += ", tb2.J0571 As tb2_J0571"
        SQLSTR += ", tb2.J0572 As tb2_J0572"
        SQLSTR += ", tb2.J0573 As tb2_J0573"
        SQLSTR += ", tb2.J0574 As tb2_J0574"
        SQLSTR += ", tb2.J0577 As tb2_J0577"
        SQLSTR += " from JISKT223 As tb1 "
        ' Because this is an inner join on TCD, HCD and NENDO, a year and insurer present in only
        ' one of the two tables produces no row at all.
        SQLSTR += " inner join JISKT224 As tb2 On tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD And tb1.NENDO =  tb2.NENDO"
        ' The two branches differ only in the extra HCD condition. Both require the insurer to
        ' exist in 保険者マスタ and exclude HCD values 901 through 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the SQL string
            ' literals. The prefecture goes through Val, so "13" and "13abc" both give TCD=13, and
            ' an empty or non-numeric value gives TCD=0, which matches only rows stored with
            ' prefecture 0.
            SQLSTR += " where " _
         & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
         & " and " _
         & "  tb1.TCD=" & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) _
         & " and " _
         & "  EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " _
         & " and " _
         & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer number is also passed through Val and written unquoted, so "012" becomes
            ' HCD=12. Text that doesn't start with a digit becomes HCD=0.
            SQLSTR += " where " _
         & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
         & " and " _
         & "  tb1.TCD=" & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "  " _
         & " and " _
         & "  tb1.HCD=" & CStr(Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) & "" _
         & " and " _
         & "  EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " _
         & " and " _
         & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' This False only holds while the query runs. The Catch rethrows, so a caller sees either
        ' True or an exception.
        DJOK2212 = False
        Try
            ' The reader stays open for the whole loop, because every field is read straight from
            ' it while the array is filled.
            myReader = dbj.ExecuteSql2(SQLSTR)
            ' When no rows match, nothing is appended, OUTCNT is left as it was, and the function
            ' still returns True.
            If myReader.HasRows = True Then
                While (myReader.Read)
                    ' This converts NENDO to a Date before any slot is touched. A value that isn't
                    ' a date throws here, before OUTCNT is incremented, so no half-filled row is
                    ' left in the array.
                    Dim wk2_Date As Date = myReader("tb1_NENDO")
                    ' OUTCNT is incremented before use, so each row lands one column past the last
                    ' one written. Starting from 0, the first row goes to column 1.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension. The field dimension
                    ' therefore stays fixed at slots 0 to 200, and only the row count grows,
                    ' keeping the rows already stored.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Slot 0 holds the two-digit year of NENDO. A NENDO of April 1 2018 gives
                    ' "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yy")
                    ' Slot 1 holds the prefecture zero-padded to two digits, for example 7 becomes
                    ' "07".
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00")
                    ' Slot 2 holds the insurer number zero-padded to three digits, for example 12
                    ' becomes "012".
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"　　　　　　　　　　　　 '2 固定
                    ' Slot 4 is the run date, not a date from the data. Rows written on different
                    ' days therefore differ here even for the same source values.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' This makes a separate lookup on 保険者マスタ for every row, keyed by the row's own
                    ' HCD and TCD, to fetch DIV. Val turns non-numeric text into 0, and "0" keeps
                    ' a single digit, so the result is "0" in that case.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV",
                                     "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a block of 84 blanks, giving a fixed-width filler field.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Every amount slot uses the same pattern: one sign character, "0" for zero or
                    ' positive and "-" for negative, followed by the absolute value padded to 12
                    ' digits. For example, 5678 becomes "0000000005678", -1234 becomes
                    ' "-000000001234", and 0 becomes "0000000000000". A magnitude of 13 or more
                    ' digits is not cut off, so that field comes out wider than 13 characters.
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J0401") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0401")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0401")))).ToString("000000000000"))        '５（１）①契約に係る給付費
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J0402") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0402")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0402")))).ToString("000000000000"))        '５（１）①契約に係る経過措置 給付費
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J0403") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0403")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0403")))).ToString("000000000000"))        '５（１）①任意給付費
                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J0404") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0404")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0404")))).ToString("000000000000"))        '５（１）①契約に係る保険料適用分
                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J0407") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0407")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0407")))).ToString("000000000000"))        '５（１）①契約に係る事業費勘定繰入額
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J0411") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0411")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0411")))).ToString("000000000000"))        '５（１）②契約に係る給付費
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J0412") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0412")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0412")))).ToString("000000000000"))        '５（１）②契約に係る経過措置 給付費
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J0413") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0413")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0413")))).ToString("000000000000"))        '５（１）②任意給付費
                    JISYFDW(85, OUTCNT) = If(myReader("tb1_J0414") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0414")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0414")))).ToString("000000000000"))        '５（１）②契約に係る保険料適用分
                    JISYFDW(86, OUTCNT) = If(myReader("tb1_J0417") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0417")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0417")))).ToString("000000000000"))        '５（１）②契約に係る事業費勘定繰入額
                    JISYFDW(87, OUTCNT) = If(myReader("tb1_J0421") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0421")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0421")))).ToString("000000000000"))        '５（１）③契約に係る給付費
                    JISYFDW(88, OUTCNT) = If(myReader("tb1_J0423") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0423")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0423")))).ToString("000000000000"))        '５（１）③契約に係る経過措置 給付費
                    JISYFDW(89, OUTCNT) = If(myReader("tb1_J0424") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0424")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0424")))).ToString("000000000000"))        '５（１）③任意給付費
                    JISYFDW(90, OUTCNT) = If(myReader("tb1_J0427") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0427")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0427")))).ToString("000000000000"))        '５（１）③契約に係る事業費勘定繰入額
                    ' Slots 91 to 105 repeat the five-amount grouping of slots 77 to 90 for the
                    ' next groups of source columns, one group per set of five in the select list.
                    JISYFDW(91, OUTCNT) = If(myReader("tb1_J0451") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0451")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0451")))).ToString("000000000000"))        '５（２）契約に係る給付費
                    JISYFDW(92, OUTCNT) = If(myReader("tb1_J0452") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0452")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0452")))).ToString("000000000000"))        '５（２）契約に係る経過措置 給付費
                    JISYFDW(93, OUTCNT) = If(myReader("tb1_J0453") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0453")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0453")))).ToString("000000000000"))        '５（２）任意給付費
                    JISYFDW(94, OUTCNT) = If(myReader("tb1_J0454") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0454")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0454")))).ToString("000000000000"))        '５（２）契約に係る保険料適用分
                    JISYFDW(95, OUTCNT) = If(myReader("tb1_J0457") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0457")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0457")))).ToString("000000000000"))        '５（２）契約に係る事業費勘定繰入額
                    JISYFDW(96, OUTCNT) = If(myReader("tb1_J0471") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0471")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0471")))).ToString("000000000000"))        '５（２）契約に係る給付費
                    JISYFDW(97, OUTCNT) = If(myReader("tb1_J0472") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0472")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0472")))).ToString("000000000000"))        '５（２）契約に係る経過措置 給付費
                    JISYFDW(98, OUTCNT) = If(myReader("tb1_J0473") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0473")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0473")))).ToString("000000000000"))        '５（２）任意給付費
                    JISYFDW(99, OUTCNT) = If(myReader("tb1_J0474") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0474")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0474")))).ToString("000000000000"))        '５（２）契約に係る保険料適用分
                    JISYFDW(100, OUTCNT) = If(myReader("tb1_J0477") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0477")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0477")))).ToString("000000000000"))        '５（２）契約に係る事業費勘定繰入額
                    JISYFDW(101, OUTCNT) = If(myReader("tb1_J0481") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0481")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0481")))).ToString("000000000000"))        '５（３）契約に係る給付費
                    JISYFDW(102, OUTCNT) = If(myReader("tb1_J0482") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0482")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0482")))).ToString("000000000000"))        '５（３）契約に係る経過措置 給付費
                    JISYFDW(103, OUTCNT) = If(myReader("tb1_J0483") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0483")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0483")))).ToString("000000000000"))        '５（３）任意給付費
                    JISYFDW(104, OUTCNT) = If(myReader("tb1_J0484") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0484")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0484")))).ToString("000000000000"))        '５（３）契約に係る保険料適用分
                    JISYFDW(105, OUTCNT) = If(myReader("tb1_J0487") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb1_J0487")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb1_J0487")))).ToString("000000000000"))        '５（３）契約に係る事業費勘定繰入額
                    ' From here on the values come from the JISKT224 side of the join, in the same
                    ' order as the tb2_ aliases. The format is the same as for the tb1 amounts.
                    JISYFDW(106, OUTCNT) = If(myReader("tb2_J0491") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0491")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0491")))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(myReader("tb2_J0492") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0492")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0492")))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(myReader("tb2_J0493") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0493")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0493")))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(myReader("tb2_J0494") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0494")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0494")))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(myReader("tb2_J0497") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0497")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0497")))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(myReader("tb2_J0501") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0501")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0501")))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(myReader("tb2_J0502") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0502")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0502")))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(myReader("tb2_J0503") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0503")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0503")))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(myReader("tb2_J0504") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0504")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0504")))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(myReader("tb2_J0507") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0507")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0507")))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(myReader("tb2_J0511") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0511")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0511")))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(myReader("tb2_J0513") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0513")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0513")))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(myReader("tb2_J0514") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0514")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0514")))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(myReader("tb2_J0517") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0517")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0517")))).ToString("000000000000"))
                    ' Slots 120 to 134 take the J054x, J056x and J057x columns as three groups of
                    ' five, matching the tb2 select order one for one.
                    JISYFDW(120, OUTCNT) = If(myReader("tb2_J0541") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0541")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0541")))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(myReader("tb2_J0542") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0542")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0542")))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(myReader("tb2_J0543") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0543")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0543")))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(myReader("tb2_J0544") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0544")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0544")))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(myReader("tb2_J0547") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0547")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0547")))).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(myReader("tb2_J0561") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0561")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0561")))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(myReader("tb2_J0562") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0562")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0562")))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(myReader("tb2_J0563") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0563")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0563")))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(myReader("tb2_J0564") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0564")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0564")))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(myReader("tb2_J0567") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0567")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0567")))).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(myReader("tb2_J0571") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0571")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0571")))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(myReader("tb2_J0572") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0572")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0572")))).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(myReader("tb2_J0573") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0573")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0573")))).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(myReader("tb2_J0574") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0574")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0574")))).ToString("000000000000"))
                    ' Slot 134 is the last one filled here. Slots 7 to 76 and 135 to 200 of each
                    ' new row are not assigned by this method.
                    JISYFDW(134, OUTCNT) = If(myReader("tb2_J0577") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader("tb2_J0577")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(myReader("tb2_J0577")))).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is put in
            ' front of its message so callers can tell which query failed.
            Throw New Exception("DJOK2212 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw. A failure in
            ' dbj.ExecuteSql2 leaves it as Nothing, which is why the check comes first.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
        ' This is reached only when the query and every row have been processed without an
        ' exception.
        DJOK2212 = True

    End Function
#End Region

End Class
