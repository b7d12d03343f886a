' Turns rows of table JISY09F42 into fixed-width text lines and writes them to a file. DJOY0804F08
' runs a query for a range of years, one prefecture and optionally one insurer. It appends each
' row as preformatted text fields to the shared two-dimensional array JISYFDW and advances the
' shared last-row index OUTCNT. DJOY0804F09 later reads rows 0 through OUTCNT, builds a header
' plus a body chosen by the class code in field 3, sorts the lines by prefecture, insurer and
' class, and writes them in Shift-JIS. F08 must run before F09, because F09 only reads the shared
' array, never resets OUTCNT, and adds the row count to JISCNT.
Option Explicit On
Imports System.Data.Odbc
Imports System.Text
Imports System.IO
Imports System.Globalization

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Parses the text as a whole number using invariant culture, which allows leading and trailing
    ''' spaces and a sign, and returns its canonical digits. Only a plain integer can reach the SQL
    ''' text this way. For example " 07" becomes "7" and "-3" stays "-3". Input such as "7a", an
    ''' empty string or a value outside Long range throws an ArgumentException that names the value.
    ''' </summary>
    Private Shared Function SqlNumberLiteral4(ByVal value As String) As String
        Dim n As Long
        If Not Long.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("数値ではありません: " & value)
        End If
        Return n.ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' JISKANA08データ作成
    ''' </summary>
    Public Function DJOY0804F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim myReader As OdbcDataReader = Nothing
        Dim mySQL As String = ""

        ' ****  取込 SQL ********************************************************************
        mySQL = "Select "
        mySQL = mySQL & " tb1.NENDO As tb1_NENDO"
        mySQL = mySQL & ", tb1.TCD As tb1_TCD"
        mySQL = mySQL & ", tb1.HCD As tb1_HCD"
        mySQL = mySQL & ", tb1.J4501 As tb1_J4501"
        mySQL = mySQL & ", tb1.J4502 As tb1_J4502"
        mySQL = mySQL & ", tb1.J4503 As tb1_J4503"
        mySQL = mySQL & ", tb1.J4504 As tb1_J4504"
        mySQL = mySQL & ", tb1.J4505 As tb1_J4505"
        mySQL = mySQL & ", tb1.J4508 As tb1_J4508"
        mySQL = mySQL & ", tb1.J4509 As tb1_J4509"
        mySQL = mySQL & " from JISY09F42 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture. Both branches share the
        ' same other filters: the year range, an existing 保険者マスタ row for the same TCD and HCD
        ' pair, J_FPD = 1 in 報告マスタ, and HCD outside 901 to 914. A row with no matching 報告マスタ row
        ' compares NULL and drops out.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' **全て
            mySQL = mySQL & " where  tb1.NENDO between '" & SqlTextLiteral(g開始年度) & "' and '" & SqlTextLiteral(g終了年度) & "' " &
             "  and   tb1.TCD=" & SqlNumberLiteral4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
             " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
             " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
             " and   HCD=tb1.HCD)=1" &
             " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" &
             " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" &
             " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters, narrowed to one HCD. The query text is built before the Try, so a
            ' non-numeric prefecture or insurer number throws from SqlNumberLiteral4 without the
            ' "DJOY0804F08" prefix and before any query runs.
            mySQL = mySQL & " where  tb1.NENDO between '" & SqlTextLiteral(g開始年度) & "' and '" & SqlTextLiteral(g終了年度) & "' " &
                "  and   tb1.TCD=" & SqlNumberLiteral4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                "   and   tb1.HCD=" & SqlNumberLiteral4(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                " and   HCD=tb1.HCD)=1" &
             " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" &
             " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" &
             " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' ************************************************************************************************
        DJOY0804F08 = False
        Try
            ' Any failure while executing or reading is rethrown below with the method name
            ' prefixed, so the False assigned above never reaches a caller.
            myReader = dbj.ExecuteSql2(mySQL)
            If myReader.HasRows Then
                While myReader.Read
                    Dim NENDO As Date = myReader("tb1_NENDO")
                    ' OUTCNT is the shared index of the last used row, not a count for this call.
                    ' Rows are appended after whatever is already stored, and DJOY0804F09 later
                    ' walks indexes 0 through OUTCNT and treats -1 as no rows.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve may only grow the last dimension, so the row is the second
                    ' index and the 201 field slots (0 to 200) are the first. Each new row starts
                    ' with every slot Nothing, and only slots 0 to 6 and 77 to 83 are filled here.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is converted to text and parsed again with the current culture, and
                    ' only the last two digits of its year are kept.
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yy") '年度(年度(西暦後2桁)
                    ' Val keeps the leading numeric part before formatting, so TCD 7 becomes "07"
                    ' and HCD 5 (next line) becomes "005". A value too wide for its pattern just
                    ' gets more digits, which shifts every later column of the written line.
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00") '1:都道府県番号 
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000") '2:保険者番号 
                    ' Every row from this method is tagged class 08, which makes DJOY0804F09
                    ' choose the DATA08 body for it.
                    JISYFDW(3, OUTCNT) = "08" '3:給付区分=08 
                    ' The transfer date is the run date as two-digit year, month and day, six
                    ' characters, so the same data read on different days gives different lines.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")    '4:レセプト振替年月日(システム年月日) 
                    ' DIV is looked up in 保険者マスタ with the row's raw HCD and TCD in the condition.
                    ' If the result does not start with a number, Val yields 0. Format "0" gives
                    ' one digit for values 0 to 9, keeping the header at its fixed width.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0") '5:市町村区分(保険者マスタ「DIV」項目) 
                    ' DJOY0804F09 never reads slot 6; it writes its own 84 spaces into the header.
                    JISYFDW(6, OUTCNT) = Space(84)    '84バイトクリア 
                    ' Each amount becomes 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value zero-padded to 12
                    ' digits. For example 1234 gives "0000000001234" and -56 gives
                    ' "-000000000056". The format has no decimal places, so no fraction is
                    ' written. The next six lines apply the same rule to J4502 through J4509,
                    ' filling slots 78 to 83.
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J4501") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J4501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J4501"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J4502") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J4502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J4502"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J4503") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J4503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J4503"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J4504") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J4504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J4504"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J4505") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J4505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J4505"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J4508") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J4508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J4508"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J4509") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J4509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J4509"))).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' The original exception stays as InnerException. Callers only ever get True or an
            ' exception from this method.
            Throw New Exception("DJOY0804F08 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader never outlives the call.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, and rows appended before a failure stay in
        ' JISYFDW.
        DJOY0804F08 = True
    End Function

    ''' <summary>
    ''' Writes every row held in JISYFDW (0 to OUTCNT) as one fixed-width line to gPATH, replacing
    ''' any existing file. Lines are sorted by prefecture, insurer and class, and JISCNT is
    ''' increased by the number of rows handled.
    ''' </summary>
    Public Function DJOY0804F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim mySQL As String = ""

        ' The class-level key and line arrays are cut back to one empty element, so nothing from
        ' an earlier file joins this sort.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        ' As in DJOY0804F08, failures are rethrown, so False is never returned.
        DJOY0804F09 = False
        Dim writer As StreamWriter = Nothing
        Try
            Dim i As Integer
            ' Code page 932 is Shift-JIS. Append False truncates an existing file at gPATH. Every
            ' character written is ASCII, so character counts below equal byte counts.
            Dim sjisEncoding As Encoding = System.Text.Encoding.GetEncoding(932)      'Shift-JIS
            writer = New StreamWriter(gPATH, False, sjisEncoding)


            ' With OUTCNT = -1 this loop does nothing, and the file stays empty until the Finally
            ' block deletes it.
            For i = 0 To OUTCNT

                ' An OLDHCD of "0" counts as none. When the insurer has another old number, that
                ' number goes into the line header and the sort key in place of the current one,
                ' while slot 2 itself is left unchanged.
                Dim OLDHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                If OLDHCD = "0" Then
                    OLDHCD = ""
                End If
                Dim HCD As String
                If OLDHCD <> "" Then
                    HCD = OLDHCD
                Else
                    HCD = JISYFDW(2, i)
                End If
                Dim DATA01 As String = ""
                ' DATA01 to DATA08 are the candidate bodies for classes 01 to 08, and all of them
                ' are built for every row. Slots never filled for a row are Nothing and join as
                ' empty text, so a class 08 row contributes only slots 77 to 83 to every
                ' candidate.
                DATA01 = JISYFDW(140, i) &
                            JISYFDW(47, i) &
                            JISYFDW(77, i) &
                            JISYFDW(78, i) &
                            JISYFDW(79, i) &
                            JISYFDW(80, i) &
                            JISYFDW(81, i) &
                            JISYFDW(82, i) &
                            JISYFDW(83, i) &
                            JISYFDW(84, i) &
                            JISYFDW(85, i) &
                            JISYFDW(48, i) &
                            JISYFDW(86, i) &
                            JISYFDW(87, i) &
                            JISYFDW(88, i) &
                            JISYFDW(89, i) &
                            JISYFDW(90, i) &
                            JISYFDW(91, i) &
                            JISYFDW(92, i) &
                            JISYFDW(93, i) &
                            JISYFDW(94, i) &
                            JISYFDW(49, i) &
                            JISYFDW(95, i) &
                            JISYFDW(96, i) &
                            JISYFDW(97, i) &
                            JISYFDW(98, i) &
                            JISYFDW(99, i) &
                            JISYFDW(100, i) &
                            JISYFDW(101, i) &
                            JISYFDW(102, i) &
                            JISYFDW(103, i) &
                            JISYFDW(50, i) &
                            JISYFDW(104, i) &
                            JISYFDW(105, i) &
                            JISYFDW(106, i) &
                            JISYFDW(107, i) &
                            JISYFDW(108, i) &
                            JISYFDW(109, i) &
                            JISYFDW(110, i) &
                            JISYFDW(111, i) &
                            JISYFDW(112, i) &
                            JISYFDW(51, i) &
                            JISYFDW(113, i) &
                            JISYFDW(114, i) &
                            JISYFDW(115, i) &
                            JISYFDW(116, i) &
                            JISYFDW(117, i) &
                            JISYFDW(118, i) &
                            JISYFDW(119, i) &
                            JISYFDW(120, i) &
                            JISYFDW(121, i) &
                            JISYFDW(52, i) &
                            JISYFDW(122, i) &
                            JISYFDW(123, i) &
                            JISYFDW(124, i) &
                            JISYFDW(125, i) &
                            JISYFDW(126, i) &
                            JISYFDW(127, i) &
                            JISYFDW(128, i) &
                            JISYFDW(129, i) &
                            JISYFDW(130, i) &
                            JISYFDW(53, i) &
                            JISYFDW(131, i) &
                            JISYFDW(132, i) &
                            JISYFDW(133, i) &
                            JISYFDW(134, i) &
                            JISYFDW(135, i) &
                            JISYFDW(136, i) &
                            JISYFDW(137, i) &
                            JISYFDW(138, i) &
                            JISYFDW(139, i)
                ' DATA02 holds only the eight amount slots 77 to 84. DATA04 below has the same
                ' content.
                Dim DATA02 As String = ""
                DATA02 = JISYFDW(77, i) &
                            JISYFDW(78, i) &
                            JISYFDW(79, i) &
                            JISYFDW(80, i) &
                            JISYFDW(81, i) &
                            JISYFDW(82, i) &
                            JISYFDW(83, i) &
                            JISYFDW(84, i)
                Dim DATA03 As String = ""
                DATA03 = JISYFDW(47, i) &
                            JISYFDW(77, i) &
                            JISYFDW(78, i) &
                            JISYFDW(79, i) &
                            JISYFDW(80, i) &
                            JISYFDW(81, i) &
                            JISYFDW(82, i) &
                            JISYFDW(83, i) &
                            JISYFDW(84, i) &
                            JISYFDW(85, i) &
                            JISYFDW(48, i) &
                            JISYFDW(86, i) &
                            JISYFDW(87, i) &
                            JISYFDW(88, i) &
                            JISYFDW(89, i) &
                            JISYFDW(90, i) &
                            JISYFDW(91, i) &
                            JISYFDW(92, i) &
                            JISYFDW(93, i) &
                            JISYFDW(94, i) &
                            JISYFDW(49, i) &
                            JISYFDW(95, i) &
                            JISYFDW(96, i) &
                            JISYFDW(97, i) &
                            JISYFDW(98, i) &
                            JISYFDW(99, i) &
                            JISYFDW(100, i) &
                            JISYFDW(101, i) &
                            JISYFDW(102, i) &
                            JISYFDW(103, i) &
                            JISYFDW(50, i) &
                            JISYFDW(104, i) &
                            JISYFDW(105, i) &
                            JISYFDW(106, i) &
                            JISYFDW(107, i) &
                            JISYFDW(108, i) &
                            JISYFDW(109, i) &
                            JISYFDW(110, i) &
                            JISYFDW(111, i) &
                            JISYFDW(112, i) &
                            JISYFDW(51, i) &
                            JISYFDW(113, i) &
                            JISYFDW(114, i) &
                            JISYFDW(115, i) &
                            JISYFDW(116, i) &
                            JISYFDW(117, i) &
                            JISYFDW(118, i) &
                            JISYFDW(119, i) &
                            JISYFDW(120, i) &
                            JISYFDW(121, i) &
                            JISYFDW(52, i) &
                            JISYFDW(122, i) &
                            JISYFDW(123, i) &
                            JISYFDW(124, i) &
                            JISYFDW(125, i) &
                            JISYFDW(126, i) &
                            JISYFDW(127, i) &
                            JISYFDW(128, i) &
                            JISYFDW(129, i) &
                            JISYFDW(130, i) &
                            JISYFDW(53, i) &
                            JISYFDW(131, i) &
                            JISYFDW(132, i) &
                            JISYFDW(133, i) &
                            JISYFDW(134, i) &
                            JISYFDW(135, i) &
                            JISYFDW(136, i) &
                            JISYFDW(137, i) &
                            JISYFDW(138, i) &
                            JISYFDW(139, i)
                Dim DATA04 As String = ""
                DATA04 = JISYFDW(77, i) &
                            JISYFDW(78, i) &
                            JISYFDW(79, i) &
                            JISYFDW(80, i) &
                            JISYFDW(81, i) &
                            JISYFDW(82, i) &
                            JISYFDW(83, i) &
                            JISYFDW(84, i)
                ' Uses the same slots as DATA03 up to 132, but places 48 to 53 after every eighth
                ' amount instead of every tenth. The list ends at 132, and DATA07 below repeats
                ' this layout.
                Dim DATA05 As String = ""
                DATA05 = JISYFDW(47, i) &
                            JISYFDW(77, i) &
                            JISYFDW(78, i) &
                            JISYFDW(79, i) &
                            JISYFDW(80, i) &
                            JISYFDW(81, i) &
                            JISYFDW(82, i) &
                            JISYFDW(83, i) &
                            JISYFDW(84, i) &
                            JISYFDW(48, i) &
                            JISYFDW(85, i) &
                            JISYFDW(86, i) &
                            JISYFDW(87, i) &
                            JISYFDW(88, i) &
                            JISYFDW(89, i) &
                            JISYFDW(90, i) &
                            JISYFDW(91, i) &
                            JISYFDW(92, i) &
                            JISYFDW(49, i) &
                            JISYFDW(93, i) &
                            JISYFDW(94, i) &
                            JISYFDW(95, i) &
                            JISYFDW(96, i) &
                            JISYFDW(97, i) &
                            JISYFDW(98, i) &
                            JISYFDW(99, i) &
                            JISYFDW(100, i) &
                            JISYFDW(50, i) &
                            JISYFDW(101, i) &
                            JISYFDW(102, i) &
                            JISYFDW(103, i) &
                            JISYFDW(104, i) &
                            JISYFDW(105, i) &
                            JISYFDW(106, i) &
                            JISYFDW(107, i) &
                            JISYFDW(108, i) &
                            JISYFDW(51, i) &
                            JISYFDW(109, i) &
                            JISYFDW(110, i) &
                            JISYFDW(111, i) &
                            JISYFDW(112, i) &
                            JISYFDW(113, i) &
                            JISYFDW(114, i) &
                            JISYFDW(115, i) &
                            JISYFDW(116, i) &
                            JISYFDW(52, i) &
                            JISYFDW(117, i) &
                            JISYFDW(118, i) &
                            JISYFDW(119, i) &
                            JISYFDW(120, i) &
                            JISYFDW(121, i) &
                            JISYFDW(122, i) &
                            JISYFDW(123, i) &
                            JISYFDW(124, i) &
                            JISYFDW(53, i) &
                            JISYFDW(125, i) &
                            JISYFDW(126, i) &
                            JISYFDW(127, i) &
                            JISYFDW(128, i) &
                            JISYFDW(129, i) &
                            JISYFDW(130, i) &
                            JISYFDW(131, i) &
                            JISYFDW(132, i)
                ' Seven amount slots 77 to 83, the same as DATA08, which is the body used for rows
                ' from DJOY0804F08: 7 × 13 = 91 characters before padding.
                Dim DATA06 As String = ""
                DATA06 = JISYFDW(77, i) &
                            JISYFDW(78, i) &
                            JISYFDW(79, i) &
                            JISYFDW(80, i) &
                            JISYFDW(81, i) &
                            JISYFDW(82, i) &
                            JISYFDW(83, i)
                Dim DATA07 As String = ""
                DATA07 = JISYFDW(47, i) &
                            JISYFDW(77, i) &
                            JISYFDW(78, i) &
                            JISYFDW(79, i) &
                            JISYFDW(80, i) &
                            JISYFDW(81, i) &
                            JISYFDW(82, i) &
                            JISYFDW(83, i) &
                            JISYFDW(84, i) &
                            JISYFDW(48, i) &
                            JISYFDW(85, i) &
                            JISYFDW(86, i) &
                            JISYFDW(87, i) &
                            JISYFDW(88, i) &
                            JISYFDW(89, i) &
                            JISYFDW(90, i) &
                            JISYFDW(91, i) &
                            JISYFDW(92, i) &
                            JISYFDW(49, i) &
                            JISYFDW(93, i) &
                            JISYFDW(94, i) &
                            JISYFDW(95, i) &
                            JISYFDW(96, i) &
                            JISYFDW(97, i) &
                            JISYFDW(98, i) &
                            JISYFDW(99, i) &
                            JISYFDW(100, i) &
                            JISYFDW(50, i) &
                            JISYFDW(101, i) &
                            JISYFDW(102, i) &
                            JISYFDW(103, i) &
                            JISYFDW(104, i) &
                            JISYFDW(105, i) &
                            JISYFDW(106, i) &
                            JISYFDW(107, i) &
                            JISYFDW(108, i) &
                            JISYFDW(51, i) &
                            JISYFDW(109, i) &
                            JISYFDW(110, i) &
                            JISYFDW(111, i) &
                            JISYFDW(112, i) &
                            JISYFDW(113, i) &
                            JISYFDW(114, i) &
                            JISYFDW(115, i) &
                            JISYFDW(116, i) &
                            JISYFDW(52, i) &
                            JISYFDW(117, i) &
                            JISYFDW(118, i) &
                            JISYFDW(119, i) &
                            JISYFDW(120, i) &
                            JISYFDW(121, i) &
                            JISYFDW(122, i) &
                            JISYFDW(123, i) &
                            JISYFDW(124, i) &
                            JISYFDW(53, i) &
                            JISYFDW(125, i) &
                            JISYFDW(126, i) &
                            JISYFDW(127, i) &
                            JISYFDW(128, i) &
                            JISYFDW(129, i) &
                            JISYFDW(130, i) &
                            JISYFDW(131, i) &
                            JISYFDW(132, i)
                Dim DATA08 As String = ""
                DATA08 = JISYFDW(77, i) &
                            JISYFDW(78, i) &
                            JISYFDW(79, i) &
                            JISYFDW(80, i) &
                            JISYFDW(81, i) &
                            JISYFDW(82, i) &
                            JISYFDW(83, i)
                ' Each body is padded with spaces to exactly 924 characters. A body that is
                ' already longer is left as it is, so its line grows beyond the fixed width.
                If DATA01.Length < 924 Then
                    DATA01 = DATA01 & Space(924 - DATA01.Length)
                End If
                If DATA02.Length < 924 Then
                    DATA02 = DATA02 & Space(924 - DATA02.Length)
                End If
                If DATA03.Length < 924 Then
                    DATA03 = DATA03 & Space(924 - DATA03.Length)
                End If
                If DATA04.Length < 924 Then
                    DATA04 = DATA04 & Space(924 - DATA04.Length)
                End If
                If DATA05.Length < 924 Then
                    DATA05 = DATA05 & Space(924 - DATA05.Length)
                End If
                If DATA06.Length < 924 Then
                    DATA06 = DATA06 & Space(924 - DATA06.Length)
                End If
                If DATA07.Length < 924 Then
                    DATA07 = DATA07 & Space(924 - DATA07.Length)
                End If
                If DATA08.Length < 924 Then
                    DATA08 = DATA08 & Space(924 - DATA08.Length)
                End If

                ' Header widths: year 2 + prefecture 2 + insurer 3 + class 2 + date 6 + DIV 1 + 84
                ' spaces = 100 characters, provided each value fits its format.
                Dim s As String = ""
                s = s & JISYFDW(0, i)    '年度(西暦後2桁) 
                s = s & JISYFDW(1, i)    '都道府県番号 
                ' HCD may be the old insurer number from the lookup above, again padded to three
                ' digits.
                s = s & Val(HCD).ToString("000")    '保険者番号 
                s = s & JISYFDW(3, i)    '給付区分 
                s = s & JISYFDW(4, i)    'レセプト振替年月日 
                s = s & JISYFDW(5, i)    '市町村区分 
                s = s & Space(84)             '84バイトクリア 

                ' The body is chosen by the class text in slot 3. A code outside 01 to 08 gives an
                ' empty body, so that line holds only the 100-character header.
                s = s & If(JISYFDW(3, i) = "01", DATA01, If(JISYFDW(3, i) = "02", DATA02, If(JISYFDW(3, i) = "03", DATA03, If(JISYFDW(3, i) = "04", DATA04, If(JISYFDW(3, i) = "05", DATA05, If(JISYFDW(3, i) = "06", DATA06, If(JISYFDW(3, i) = "07", DATA07, If(JISYFDW(3, i) = "08", DATA08, ""))))))))

                ' A class 08 line is therefore 100 + 924 = 1024 characters before the CR LF.
                s = s + vbCrLf
                ' Each array grows to index i while keeping earlier entries. keys0, keys4 and
                ' keys5 receive no value here, so from index 1 on they stay Nothing.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)
                ' keys1 to keys3 are the parts of the sort key. The insurer part uses the same
                ' possibly-old number as the header.
                keys1(i) = JISYFDW(1, i)
                keys2(i) = Val(HCD).ToString("000")
                keys3(i) = JISYFDW(3, i)
                ary(i) = s
            Next

            Dim ii As Integer
            ' The key is prefecture, insurer and class joined. For example TCD "07", HCD "005" and
            ' class "08" give "0700508". String + treats Nothing as empty, so the unset keys0,
            ' keys4 and keys5 entries add nothing.
            For ii = 0 To OUTCNT
                keys0(ii) = keys0(ii) + keys1(ii)
                keys0(ii) = keys0(ii) + keys2(ii)
                keys0(ii) = keys0(ii) + keys3(ii)
                keys0(ii) = keys0(ii) + keys4(ii)
                keys0(ii) = keys0(ii) + keys5(ii)
            Next
            ' Reorders ary by the parallel keys0 array. The key parts have fixed widths, so text
            ' order matches numeric order. Array.Sort is not stable, so lines with equal keys may
            ' not keep the order they were read in.
            Array.Sort(keys0, ary)

            For ii = 0 To OUTCNT
                ' An empty entry, which is the untouched index 0 when there are no rows, is
                ' skipped so no blank line is written.
                If ary(ii) <> "" Then
                    writer.Write(ary(ii))
                End If
            Next

            ' Close flushes the buffered Shift-JIS text to the file before the Finally block runs.
            writer.Close()

        Catch ex As Exception
            ' As in DJOY0804F08, the original exception stays as InnerException.
            Throw New Exception("DJOY0804F09 " & ex.Message, ex)
        Finally
            If writer IsNot Nothing Then writer.Dispose()
            ' This runs even after an exception. With no rows, the empty file just created is
            ' deleted. Otherwise JISCNT grows by OUTCNT + 1, the number of rows, so for example
            ' OUTCNT = 4 adds 5.
            If OUTCNT = -1 And File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        DJOY0804F09 = True
    End Function

End Class
