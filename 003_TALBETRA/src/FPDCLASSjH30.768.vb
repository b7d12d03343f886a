' Exports per-insurer figures from JISY08F212 as fixed-width Shift_JIS text lines. DJOY08032F08
' queries rows for a year range and prefecture and appends one column set per row to the shared
' JISYFDW grid, raising the shared counter OUTCNT. DJOY08032F09 then turns grid rows 0 through
' OUTCNT into lines, sorts them by prefecture, insurer number and record type, and writes them to
' a file. F08 must fill the grid before F09 runs, with OUTCNT holding the last filled row index;
' F09 treats -1 as no rows. F09 also adds the number of written rows to JISCNT.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Partial Public Class FPDCLASSjH30
    '-------------------------- 20181221 
    '-------------------------- 20181221 

    '-------------------------- 20181221 
    Public Function DJOY08032F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Rows accumulate: each row read goes to index OUTCNT + 1, so repeated calls append after
        ' earlier rows. The function returns True when it finishes, and any failure is rethrown
        ' with the method name prefixed rather than returned as False.
        Dim MySqlStr As String

        Dim MyDr As OdbcDataReader = Nothing

        MySqlStr = ""


        ' Each column gets a tb1_ alias, and the read loop below reads values by those aliases.
        MySqlStr = "Select "
        MySqlStr = MySqlStr & " tb1.NENDO As tb1_NENDO"
        MySqlStr = MySqlStr & ", tb1.TCD As tb1_TCD"
        MySqlStr = MySqlStr & ", tb1.HCD As tb1_HCD"
        MySqlStr = MySqlStr & ", tb1.J4501 As tb1_J4501"
        MySqlStr = MySqlStr & ", tb1.J4502 As tb1_J4502"
        MySqlStr = MySqlStr & ", tb1.J4503 As tb1_J4503"
        MySqlStr = MySqlStr & ", tb1.J4504 As tb1_J4504"
        MySqlStr = MySqlStr & ", tb1.J4505 As tb1_J4505"
        MySqlStr = MySqlStr & ", tb1.J4508 As tb1_J4508"
        MySqlStr = MySqlStr & ", tb1.J4509 As tb1_J4509"


        MySqlStr = MySqlStr & " from JISY08F212 As tb1 "
        ' With no insurer number, every insurer of the prefecture is selected; otherwise only the
        ' one given. Both branches require that the insurer exist in 保険者マスタ for the same
        ' prefecture, that its 報告マスタ J_FPD flag be 1, and that its HCD lie outside 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted literals with single quotes doubled. The prefecture code
            ' goes through Val, so "07" is sent as 7 and non-numeric text as 0.
            MySqlStr = MySqlStr & " where " & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This is the same filter with an insurer match added; the insurer number also goes
            ' through Val, so "012" is sent as 12.
            MySqlStr = MySqlStr & " where " & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        DJOY08032F08 = False
        Try


            MyDr = dbj.ExecuteSql2(MySqlStr)

            If MyDr.HasRows Then
                Do While MyDr.Read
                    Dim wNendo As Date = MyDr("tb1_NENDO")

                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only change the last dimension, so rows are the second
                    ' index. The 201 columns stay fixed, and the row count grows by one for each
                    ' record read, copying the grid each time.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is parsed as a date and cut to a two-digit year, so 2018-04-01 gives
                    ' "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(MyDr("tb1_NENDO")).ToString("yy")
                    ' The prefecture and insurer codes are zero-padded to 2 and 3 digits, so 5
                    ' becomes "05" and "005". DJOY08032F09 uses these padded values in its lookup
                    ' and its sort key.
                    JISYFDW(1, OUTCNT) = Val(MyDr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(MyDr("tb1_HCD")).ToString("000")
                    ' DJOY08032F09 chooses the body layout by this type code, and "08" selects the
                    ' seven amount fields alone.
                    JISYFDW(3, OUTCNT) = "08"
                    ' The creation date is the run day in yyMMdd form, not the data year.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' This is the DIV of the matching 保険者マスタ row as one digit; Val turns an empty
                    ' or non-numeric result into "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MyDr("tb1_HCD") & " and TCD=" & MyDr("tb1_TCD"))).ToString("0")
                    '-------------------------- 20181221 
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    '-------------------------- 20181221 
                    If MyDr("tb1_J4501") >= 0 Then
                        ' Each amount becomes a 13-character signed field: "0" for zero or
                        ' positive or "-" for negative, then the absolute value in 12 zero-padded
                        ' digits. For example, 1234 gives "0000000001234" and -1234 gives
                        ' "-000000001234". A magnitude of 10^12 or more yields more digits and
                        ' lengthens the field. Columns 77 to 83 hold J4501 to J4505, J4508 and
                        ' J4509 in that order.
                        JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MyDr("tb1_J4501"))).ToString("000000000000")
                    Else
                        JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MyDr("tb1_J4501"))).ToString("000000000000")
                    End If

                    If MyDr("tb1_J4502") >= 0 Then
                        JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MyDr("tb1_J4502"))).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MyDr("tb1_J4502"))).ToString("000000000000")
                    End If

                    If MyDr("tb1_J4503") >= 0 Then
                        JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MyDr("tb1_J4503"))).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MyDr("tb1_J4503"))).ToString("000000000000")
                    End If

                    If MyDr("tb1_J4504") >= 0 Then
                        JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MyDr("tb1_J4504"))).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MyDr("tb1_J4504"))).ToString("000000000000")
                    End If

                    If MyDr("tb1_J4505") >= 0 Then
                        JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MyDr("tb1_J4505"))).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MyDr("tb1_J4505"))).ToString("000000000000")
                    End If

                    If MyDr("tb1_J4508") >= 0 Then
                        JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MyDr("tb1_J4508"))).ToString("000000000000")
                    Else
                        JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MyDr("tb1_J4508"))).ToString("000000000000")
                    End If

                    If MyDr("tb1_J4509") >= 0 Then
                        JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MyDr("tb1_J4509"))).ToString("000000000000")
                    Else
                        JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MyDr("tb1_J4509"))).ToString("000000000000")
                    End If


                Loop
            End If

        Catch ex As Exception

            ' The inner exception is kept, so the original cause and stack stay available to the
            ' caller.
            Throw New Exception("DJOY08032F08 " & ex.Message, ex)
        Finally
            'クローズ
            If Not MyDr Is Nothing Then
                MyDr.Dispose()

            End If

        End Try

        ' Reached only when nothing was thrown.
        DJOY08032F08 = True
    End Function


    ''' <summary>
    ''' Writes grid rows 0 through OUTCNT to gPATH as one line each, ordered by a key built from
    ''' each row.
    ''' </summary>
    Public Function DJOY08032F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim MySqlStr As String
        Dim MyDr As OdbcDataReader = Nothing
        MySqlStr = ""

        '-------------------------- 20181221 
        ReDim keys0(0)
        ' The key-part arrays and the line buffer are reset to a single element, so no keys or
        ' lines from an earlier call carry over. With no rows they stay at that size, and
        ' Array.Sort below still gets arrays of matching length.
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)

        ' Slots added later by ReDim Preserve start as Nothing, which VB string concatenation
        ' treats as empty, so the key building works for both kinds of slot.
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""

        ary(0) = ""
        '-------------------------- 20181221 

        DJOY08032F09 = False
        Dim Sw1 As StreamWriter = Nothing
        Try

            ' Code page 932 is Shift_JIS. The fields DJOY08032F08 produces are ASCII digits, signs
            ' and spaces, so the 924-character padding below is also 924 bytes.
            Dim enc As Encoding = Encoding.GetEncoding(932)

            ' False overwrites any existing file instead of appending to it.
            Sw1 = New StreamWriter(gPATH, False, enc)

            ' The loop runs OUTCNT + 1 times, and not at all when OUTCNT is -1.
            For TI As Integer = 0 To OUTCNT
                Dim ghokensha As String
                ' The insurer's OLDHCD replaces the current number in the output when it is set,
                ' and a result of "0" counts as not set. For example, OLDHCD 0 keeps HCD "005",
                ' while OLDHCD 12 writes "012".
                ghokensha = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, TI) & " and TCD=" & JISYFDW(1, TI))
                If ghokensha = "0" Then ghokensha = ""
                Dim g保険者番号 As String = If(ghokensha <> "", ghokensha, JISYFDW(2, TI))


                '-------------------------- 20181221 FROM
                Dim w1_keys0 As String, w1_keys1 As String, w1_keys2 As String, w1_keys3 As String, w1_keys4 As String, w1_keys5 As String, w1_keys6 As String, w1_keys7 As String

                ' Eight body layouts are built for every row, one for each record type 01 to 08,
                ' each joining grid columns in its own order. Only the one that column 3 selects
                ' is written. Columns never filled for a row are Nothing and add no characters.
                w1_keys0 = JISYFDW(140, TI) & JISYFDW(47, TI) & JISYFDW(77, TI) & JISYFDW(78, TI) & JISYFDW(79, TI) & JISYFDW(80, TI) & JISYFDW(81, TI) & JISYFDW(82, TI) & JISYFDW(83, TI) & JISYFDW(84, TI) & JISYFDW(85, TI) & JISYFDW(48, TI) & JISYFDW(86, TI) & JISYFDW(87, TI) & JISYFDW(88, TI) & JISYFDW(89, TI) & JISYFDW(90, TI) & JISYFDW(91, TI) & JISYFDW(92, TI) & JISYFDW(93, TI) & JISYFDW(94, TI) & JISYFDW(49, TI) & JISYFDW(95, TI) & JISYFDW(96, TI) & JISYFDW(97, TI) & JISYFDW(98, TI) & JISYFDW(99, TI) & JISYFDW(100, TI) & JISYFDW(101, TI) & JISYFDW(102, TI) & JISYFDW(103, TI) & JISYFDW(50, TI) & JISYFDW(104, TI) & JISYFDW(105, TI) & JISYFDW(106, TI) & JISYFDW(107, TI) & JISYFDW(108, TI) & JISYFDW(109, TI) & JISYFDW(110, TI) & JISYFDW(111, TI) & JISYFDW(112, TI) & JISYFDW(51, TI) & JISYFDW(113, TI) & JISYFDW(114, TI) & JISYFDW(115, TI) & JISYFDW(116, TI) & JISYFDW(117, TI) & JISYFDW(118, TI) & JISYFDW(119, TI) & JISYFDW(120, TI) & JISYFDW(121, TI) & JISYFDW(52, TI) & JISYFDW(122, TI) & JISYFDW(123, TI) & JISYFDW(124, TI) & JISYFDW(125, TI) & JISYFDW(126, TI) & JISYFDW(127, TI) & JISYFDW(128, TI) & JISYFDW(129, TI) & JISYFDW(130, TI) & JISYFDW(53, TI) & JISYFDW(131, TI) & JISYFDW(132, TI) & JISYFDW(133, TI) & JISYFDW(134, TI) & JISYFDW(135, TI) & JISYFDW(136, TI) & JISYFDW(137, TI) & JISYFDW(138, TI) & JISYFDW(139, TI)
                w1_keys1 = JISYFDW(77, TI) & JISYFDW(78, TI) & JISYFDW(79, TI) & JISYFDW(80, TI) & JISYFDW(81, TI) & JISYFDW(82, TI) & JISYFDW(83, TI) & JISYFDW(84, TI)
                w1_keys2 = JISYFDW(47, TI) & JISYFDW(77, TI) & JISYFDW(78, TI) & JISYFDW(79, TI) & JISYFDW(80, TI) & JISYFDW(81, TI) & JISYFDW(82, TI) & JISYFDW(83, TI) & JISYFDW(84, TI) & JISYFDW(85, TI) & JISYFDW(48, TI) & JISYFDW(86, TI) & JISYFDW(87, TI) & JISYFDW(88, TI) & JISYFDW(89, TI) & JISYFDW(90, TI) & JISYFDW(91, TI) & JISYFDW(92, TI) & JISYFDW(93, TI) & JISYFDW(94, TI) & JISYFDW(49, TI) & JISYFDW(95, TI) & JISYFDW(96, TI) & JISYFDW(97, TI) & JISYFDW(98, TI) & JISYFDW(99, TI) & JISYFDW(100, TI) & JISYFDW(101, TI) & JISYFDW(102, TI) & JISYFDW(103, TI) & JISYFDW(50, TI) & JISYFDW(104, TI) & JISYFDW(105, TI) & JISYFDW(106, TI) & JISYFDW(107, TI) & JISYFDW(108, TI) & JISYFDW(109, TI) & JISYFDW(110, TI) & JISYFDW(111, TI) & JISYFDW(112, TI) & JISYFDW(51, TI) & JISYFDW(113, TI) & JISYFDW(114, TI) & JISYFDW(115, TI) & JISYFDW(116, TI) & JISYFDW(117, TI) & JISYFDW(118, TI) & JISYFDW(119, TI) & JISYFDW(120, TI) & JISYFDW(121, TI) & JISYFDW(52, TI) & JISYFDW(122, TI) & JISYFDW(123, TI) & JISYFDW(124, TI) & JISYFDW(125, TI) & JISYFDW(126, TI) & JISYFDW(127, TI) & JISYFDW(128, TI) & JISYFDW(129, TI) & JISYFDW(130, TI) & JISYFDW(53, TI) & JISYFDW(131, TI) & JISYFDW(132, TI) & JISYFDW(133, TI) & JISYFDW(134, TI) & JISYFDW(135, TI) & JISYFDW(136, TI) & JISYFDW(137, TI) & JISYFDW(138, TI) & JISYFDW(139, TI)

                w1_keys3 = JISYFDW(77, TI) & JISYFDW(78, TI) & JISYFDW(79, TI) & JISYFDW(80, TI) & JISYFDW(81, TI) & JISYFDW(82, TI) & JISYFDW(83, TI) & JISYFDW(84, TI)
                w1_keys4 = JISYFDW(47, TI) & JISYFDW(77, TI) & JISYFDW(78, TI) & JISYFDW(79, TI) & JISYFDW(80, TI) & JISYFDW(81, TI) & JISYFDW(82, TI) & JISYFDW(83, TI) & JISYFDW(84, TI) & JISYFDW(48, TI) & JISYFDW(85, TI) & JISYFDW(86, TI) & JISYFDW(87, TI) & JISYFDW(88, TI) & JISYFDW(89, TI) & JISYFDW(90, TI) & JISYFDW(91, TI) & JISYFDW(92, TI) & JISYFDW(49, TI) & JISYFDW(93, TI) & JISYFDW(94, TI) & JISYFDW(95, TI) & JISYFDW(96, TI) & JISYFDW(97, TI) & JISYFDW(98, TI) & JISYFDW(99, TI) & JISYFDW(100, TI) & JISYFDW(50, TI) & JISYFDW(101, TI) & JISYFDW(102, TI) & JISYFDW(103, TI) & JISYFDW(104, TI) & JISYFDW(105, TI) & JISYFDW(106, TI) & JISYFDW(107, TI) & JISYFDW(108, TI) & JISYFDW(51, TI) & JISYFDW(109, TI) & JISYFDW(110, TI) & JISYFDW(111, TI) & JISYFDW(112, TI) & JISYFDW(113, TI) & JISYFDW(114, TI) & JISYFDW(115, TI) & JISYFDW(116, TI) & JISYFDW(52, TI) & JISYFDW(117, TI) & JISYFDW(118, TI) & JISYFDW(119, TI) & JISYFDW(120, TI) & JISYFDW(121, TI) & JISYFDW(122, TI) & JISYFDW(123, TI) & JISYFDW(124, TI) & JISYFDW(53, TI) & JISYFDW(125, TI) & JISYFDW(126, TI) & JISYFDW(127, TI) & JISYFDW(128, TI) & JISYFDW(129, TI) & JISYFDW(130, TI) & JISYFDW(131, TI) & JISYFDW(132, TI)
                w1_keys5 = JISYFDW(77, TI) & JISYFDW(78, TI) & JISYFDW(79, TI) & JISYFDW(80, TI) & JISYFDW(81, TI) & JISYFDW(82, TI) & JISYFDW(83, TI)
                w1_keys6 = JISYFDW(47, TI) & JISYFDW(77, TI) & JISYFDW(78, TI) & JISYFDW(79, TI) & JISYFDW(80, TI) & JISYFDW(81, TI) & JISYFDW(82, TI) & JISYFDW(83, TI) & JISYFDW(84, TI) & JISYFDW(48, TI) & JISYFDW(85, TI) & JISYFDW(86, TI) & JISYFDW(87, TI) & JISYFDW(88, TI) & JISYFDW(89, TI) & JISYFDW(90, TI) & JISYFDW(91, TI) & JISYFDW(92, TI) & JISYFDW(49, TI) & JISYFDW(93, TI) & JISYFDW(94, TI) & JISYFDW(95, TI) & JISYFDW(96, TI) & JISYFDW(97, TI) & JISYFDW(98, TI) & JISYFDW(99, TI) & JISYFDW(100, TI) & JISYFDW(50, TI) & JISYFDW(101, TI) & JISYFDW(102, TI) & JISYFDW(103, TI) & JISYFDW(104, TI) & JISYFDW(105, TI) & JISYFDW(106, TI) & JISYFDW(107, TI) & JISYFDW(108, TI) & JISYFDW(51, TI) & JISYFDW(109, TI) & JISYFDW(110, TI) & JISYFDW(111, TI) & JISYFDW(112, TI) & JISYFDW(113, TI) & JISYFDW(114, TI) & JISYFDW(115, TI) & JISYFDW(116, TI) & JISYFDW(52, TI) & JISYFDW(117, TI) & JISYFDW(118, TI) & JISYFDW(119, TI) & JISYFDW(120, TI) & JISYFDW(121, TI) & JISYFDW(122, TI) & JISYFDW(123, TI) & JISYFDW(124, TI) & JISYFDW(53, TI) & JISYFDW(125, TI) & JISYFDW(126, TI) & JISYFDW(127, TI) & JISYFDW(128, TI) & JISYFDW(129, TI) & JISYFDW(130, TI) & JISYFDW(131, TI) & JISYFDW(132, TI)
                ' For type 08 the body is the seven 13-character amounts in columns 77 to 83, 91
                ' characters before padding.
                w1_keys7 = JISYFDW(77, TI) & JISYFDW(78, TI) & JISYFDW(79, TI) & JISYFDW(80, TI) & JISYFDW(81, TI) & JISYFDW(82, TI) & JISYFDW(83, TI)

                '-------------------------- 20181221 TO

                If w1_keys0.Length < 924 Then w1_keys0 = w1_keys0 & New String(" ", 924 - w1_keys0.Length)
                ' Each body is right-padded with spaces to 924 characters; a body already longer
                ' is left as it is and makes its line longer.
                If w1_keys1.Length < 924 Then w1_keys1 = w1_keys1 & New String(" ", 924 - w1_keys1.Length)
                If w1_keys2.Length < 924 Then w1_keys2 = w1_keys2 & New String(" ", 924 - w1_keys2.Length)
                If w1_keys3.Length < 924 Then w1_keys3 = w1_keys3 & New String(" ", 924 - w1_keys3.Length)
                If w1_keys4.Length < 924 Then w1_keys4 = w1_keys4 & New String(" ", 924 - w1_keys4.Length)
                If w1_keys5.Length < 924 Then w1_keys5 = w1_keys5 & New String(" ", 924 - w1_keys5.Length)
                If w1_keys6.Length < 924 Then w1_keys6 = w1_keys6 & New String(" ", 924 - w1_keys6.Length)
                If w1_keys7.Length < 924 Then w1_keys7 = w1_keys7 & New String(" ", 924 - w1_keys7.Length)


                MySqlStr = ""
                MySqlStr = MySqlStr & JISYFDW(0, TI)
                MySqlStr = MySqlStr & JISYFDW(1, TI)
                ' The insurer written is the OLDHCD-or-HCD choice, padded again to three digits.
                MySqlStr = MySqlStr & Val(g保険者番号).ToString("000")
                MySqlStr = MySqlStr & JISYFDW(3, TI)
                MySqlStr = MySqlStr & JISYFDW(4, TI)
                MySqlStr = MySqlStr & JISYFDW(5, TI)
                MySqlStr = MySqlStr & New String(" ", 84)

                ' A type code outside 01 to 08 gives an empty body, leaving that line as the
                ' 100-character header alone.
                MySqlStr = MySqlStr & If(JISYFDW(3, TI) = "01", w1_keys0,
                                       If(JISYFDW(3, TI) = "02", w1_keys1,
                                       If(JISYFDW(3, TI) = "03", w1_keys2,
                                       If(JISYFDW(3, TI) = "04", w1_keys3,
                                       If(JISYFDW(3, TI) = "05", w1_keys4,
                                       If(JISYFDW(3, TI) = "06", w1_keys5,
                                       If(JISYFDW(3, TI) = "07", w1_keys6,
                                       If(JISYFDW(3, TI) = "08", w1_keys7, ""))))))))
                MySqlStr = MySqlStr & vbNewLine
                '-------------------------- 20181221 FROM
                ReDim Preserve keys0(TI)
                ' Each array grows to TI + 1 elements so that index TI exists. keys4 and keys5 get
                ' no values past index 0, so they add nothing to the sort key.
                ReDim Preserve keys1(TI)
                ReDim Preserve keys2(TI)
                ReDim Preserve keys3(TI)
                ReDim Preserve keys4(TI)
                ReDim Preserve keys5(TI)
                ReDim Preserve ary(TI)

                keys1(TI) = JISYFDW(1, TI)  '県番号
                ' The key uses the written insurer number, so an insurer with an OLDHCD sorts
                ' under its old number.
                keys2(TI) = Val(g保険者番号).ToString("000")
                keys3(TI) = JISYFDW(3, TI)
                ' The finished line is held rather than written so the whole set can be reordered
                ' before output.
                ary(TI) = MySqlStr
                '-------------------------- 20181221 TO

            Next

            '-------------------------- 20181221 FROM
            For TI As Integer = 0 To OUTCNT
                ' The key is prefecture + insurer + type, so "13" + "101" + "08" gives "1310108";
                ' the year is not part of it.
                keys0(TI) = keys0(TI) & keys1(TI)
                keys0(TI) = keys0(TI) & keys2(TI)
                keys0(TI) = keys0(TI) & keys3(TI)
                keys0(TI) = keys0(TI) & keys4(TI)
                keys0(TI) = keys0(TI) & keys5(TI)
            Next
            ' This sorts keys0 and moves the entries of ary in step with it. Array.Sort is not
            ' stable, so lines with equal keys, such as one insurer in several years, have no
            ' guaranteed relative order.
            Array.Sort(keys0, ary)

            For TI As Integer = 0 To OUTCNT
                ' Empty entries are skipped, which covers the single empty slot left when there
                ' are no rows.
                If ary(TI) <> "" Then Sw1.Write(ary(TI))
            Next

            Sw1.Close()
            '-------------------------- 20181221 TO

        Catch ex As Exception

            ' Sw1 is closed on the normal path; Finally disposes it on every path.
            Throw New Exception("DJOY08032F09 " & ex.Message, ex)
        Finally
            ' The writer is disposed before the delete below, because it holds the file open until
            ' then.
            If Sw1 IsNot Nothing Then Sw1.Dispose()
                ' OUTCNT = -1 means there were no rows, so the empty file the StreamWriter created
                ' is removed. Otherwise JISCNT grows by OUTCNT + 1, the number of lines, so OUTCNT
                ' 4 adds 5. Because this sits in Finally, it also runs when an exception was
                ' thrown.
                If OUTCNT = -1 And File.Exists(gPATH) = True Then
                    File.Delete(gPATH)
                Else
                    JISCNT = JISCNT + OUTCNT + 1
                End If
                If Not MyDr Is Nothing Then
                    MyDr.Dispose()
                End If

            End Try

        ' This is reached only after a complete write; any failure leaves through the rethrow
        ' above.
        DJOY08032F09 = True

    End Function

End Class
