' Collects one kind of benefit-cost row from JISY09F22A into the shared grid JISYFDW, then writes
' that grid out as a fixed-width text file. DJOY08022F08 queries a year range and a prefecture,
' optionally narrowed to one insurer. It appends each row as a new column of JISYFDW, with OUTCNT
' as the last filled index, and tags the row as data kind "08". DJOY08022F09 then walks columns 0
' to OUTCNT and builds a header plus a kind-specific payload for each column. It sorts the records
' by prefecture, insurer and kind and writes them with CRLF line ends. The fill step must run
' before the write step, and OUTCNT is -1 when nothing has been collected.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Appends one JISYFDW column per matching row and returns True once the reader is exhausted.
    ''' Any failure is rethrown with the method name prefixed, so a caller never receives False.
    ''' </summary>
    Public Overloads Function DJOY08022F08(ByVal g開始年度 As String, ByVal g終了年度 As String,
      ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim r As OdbcDataReader = Nothing
        Dim SQL As String = ""
        ' Each column is aliased with a tb1_ prefix so the reader loop below can fetch it by that
        ' name.
        SQL = "Select "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ", tb1.TCD As tb1_TCD"
        SQL &= ", tb1.HCD As tb1_HCD"
        SQL &= ", tb1.J4501 As tb1_J4501"
        SQL &= ", tb1.J4502 As tb1_J4502"
        SQL &= ", tb1.J4503 As tb1_J4503"
        SQL &= ", tb1.J4504 As tb1_J4504"
        SQL &= ", tb1.J4505 As tb1_J4505"
        SQL &= ", tb1.J4508 As tb1_J4508"
        SQL &= ", tb1.J4509 As tb1_J4509"
        SQL &= " from JISY09F22A As tb1 "
        ' An empty insurer number selects every qualifying insurer in the prefecture, while the
        ' other branch adds an HCD filter. Both branches keep only insurers present in 保険者マスタ for
        ' the same prefecture, whose 報告マスタ J_FPD flag is 1, and whose code is outside 901 through
        ' 914. Year strings are quoted with single quotes doubled, while the prefecture number
        ' goes through Val, so non-numeric input becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where  " _
      & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and " _
      & "'" & Replace(g終了年度, "'", "''") & "' " _
      & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
      & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
      & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
      & "and  (tb1.HCD<>'901' " _
      & "and tb1.HCD<>'902' " _
      & "and tb1.HCD<>'903' " _
      & "and tb1.HCD<>'904' " _
      & "and tb1.HCD<>'905' " _
      & "and tb1.HCD<>'906' " _
      & "and tb1.HCD<>'907' " _
      & "and tb1.HCD<>'908' " _
      & "and tb1.HCD<>'909' " _
      & "and tb1.HCD<>'910' " _
      & "and tb1.HCD<>'911' " _
      & "and tb1.HCD<>'912' " _
      & "and tb1.HCD<>'913' " _
      & "and tb1.HCD<>'914')"

        Else
            ' Val makes the insurer filter numeric, so "012" and "12" both produce HCD=12.
            SQL = SQL & " where  " _
      & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and " _
      & "'" & Replace(g終了年度, "'", "''") & "' " _
      & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
      & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " _
     & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
     & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
      & "and  (tb1.HCD<>'901' " _
      & "and tb1.HCD<>'902' " _
      & "and tb1.HCD<>'903' " _
      & "and tb1.HCD<>'904' " _
      & "and tb1.HCD<>'905' " _
      & "and tb1.HCD<>'906' " _
      & "and tb1.HCD<>'907' " _
      & "and tb1.HCD<>'908' " _
      & "and tb1.HCD<>'909' " _
      & "and tb1.HCD<>'910' " _
      & "and tb1.HCD<>'911' " _
      & "and tb1.HCD<>'912' " _
      & "and tb1.HCD<>'913' " _
      & "and tb1.HCD<>'914') "

        End If
        DJOY08022F08 = False
        Try
            r = dbj.ExecuteSql2(SQL)
            If r.HasRows Then
                Do While r.Read
                    Dim wkNENDO As Date = r("tb1_NENDO")
                    ' OUTCNT grows before the resize, so starting from -1 the first row lands in
                    ' column 0. ReDim Preserve can only grow the last dimension, which is why
                    ' records are columns of a 201-row grid indexed as (field, record).
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Fields 0 to 5 form the record header that DJOY08022F09 writes. They are the
                    ' two-digit year of NENDO, the two-digit prefecture, the three-digit insurer,
                    ' kind "08", today's date as yyMMdd, and the DIV value of 保険者マスタ for this
                    ' insurer fetched through Refer2.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(r("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(r("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(r("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "08"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & r("tb1_HCD") & " and TCD=" & r("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Each amount becomes 13 characters: a sign position of "0" for zero or
                    ' positive and "-" for negative, then the absolute value zero-padded to 12
                    ' digits. For example, -1234 gives "-000000001234" and 500 gives
                    ' "0000000000500". The custom format has no decimal point, so any fraction is
                    ' rounded away.
                    JISYFDW(77, OUTCNT) = If(r("tb1_J4501") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J4501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J4501"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(r("tb1_J4502") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J4502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J4502"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(r("tb1_J4503") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J4503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J4503"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(r("tb1_J4504") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J4504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J4504"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(r("tb1_J4505") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J4505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J4505"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(r("tb1_J4508") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J4508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J4508"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(r("tb1_J4509") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J4509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J4509"))).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            Throw New Exception("DJOY08022F08 " & ex.Message, ex)
        Finally
            ' The reader is released on both the success and the exception path.
            If r IsNot Nothing Then r.Dispose()
        End Try
        DJOY08022F08 = True
    End Function
    ''' <summary>
    ''' Writes every collected JISYFDW column to gPATH in code page 932, replacing any existing
    ''' file. Returns True after the Finally block has either deleted an empty result or added the
    ''' row count to JISCNT.
    ''' </summary>
    Public Overloads Function DJOY08022F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
      ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim r As OdbcDataReader = Nothing
        Dim SQL$ = ""
        ' The key and record arrays are reset to one empty element so nothing from a previous call
        ' survives. With no rows collected they stay at that size, and the sort below has nothing
        ' to reorder.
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
        DJOY08022F09 = False
        Dim srBody1 As StreamWriter = Nothing
        Try
            ' データセット作成
            Dim enc1 As Encoding = Encoding.GetEncoding(932)
            '新規の場合を考慮してAppend=falseを明示しておく
            srBody1 = New StreamWriter(gPATH, False, enc1)
            For i = 0 To OUTCNT
                Dim ds$
                ' A nonzero OLDHCD from 保険者マスタ replaces the insurer number in both the record and
                ' its sort key. A result of "0" counts as no old number, so the current HCD is
                ' kept.
                ds = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                If ds = "0" Then ds = ""
                Dim _hnum$ = If(ds <> "", ds, JISYFDW(2, i))
                Dim ckyu$
                ' Eight candidate payloads are built for every row, though only the one matching
                ' the data kind in field 3 is written. Unset fields are Nothing and concatenate as
                ' empty. For a kind "08" row from DJOY08022F08, ckyu3A is fields 77 to 83, seven
                ' 13-character amounts making 91 characters.
                ckyu = JISYFDW(140, i) &
JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) &
JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) &
JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) &
JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) &
JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) &
JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)

                Dim ckyuA$
                ckyuA = _
JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i)

                Dim ckyu1$
                ckyu1 = _
JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) &
JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) &
JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) &
JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) &
JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) &
JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)

                Dim ckyu1A$
                ckyu1A = _
JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i)

                Dim ckyu2$
                ckyu2 = _
JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) &
JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) &
JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) &
JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) &
JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) &
JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)

                Dim ckyu2A$
                ckyu2A = _
JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i)

                Dim ckyu3$
                ckyu3 = _
JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) &
JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) &
JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) &
JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) &
JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) &
JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)

                Dim ckyu3A$
                ckyu3A = _
JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i)

                ' Each payload is right-padded with spaces to 924 characters but never cut, so an
                ' overlong payload lengthens the record. With the header widths set by
                ' DJOY08022F08 (2+2+3+2+6+1+84 = 100), a padded record is 1024 characters before
                ' the CRLF. A kind "08" payload of 91 characters gets 833 spaces.
                If ckyu.Length() < 924 Then
                    ckyu &= Space(924 - ckyu.Length())
                End If
                If ckyuA.Length() < 924 Then
                    ckyuA &= Space(924 - ckyuA.Length())
                End If
                If ckyu1.Length() < 924 Then
                    ckyu1 &= Space(924 - ckyu1.Length())
                End If
                If ckyu1A.Length() < 924 Then
                    ckyu1A &= Space(924 - ckyu1A.Length())
                End If

                If ckyu2.Length() < 924 Then
                    ckyu2 &= Space(924 - ckyu2.Length())
                End If
                If ckyu2A.Length() < 924 Then
                    ckyu2A &= Space(924 - ckyu2A.Length())
                End If

                If ckyu3.Length() < 924 Then
                    ckyu3 &= Space(924 - ckyu3.Length())
                End If
                If ckyu3A.Length() < 924 Then
                    ckyu3A &= Space(924 - ckyu3A.Length())
                End If

                ' レコードデータ作成
                SQL = ""
                ' SQL is reused here as the text of one output record, not as a query.
                SQL = SQL & JISYFDW(0, i)            '年度
                SQL = SQL & JISYFDW(1, i)            '都道府県番号
                ' The insurer number comes from _hnum and is normalised by Val to three digits, so
                ' an old number "12" is written as "012".
                SQL = SQL & Val(_hnum$).ToString("000") '保険者（連合会）番号
                SQL = SQL & JISYFDW(3, i)            'データ種類
                SQL = SQL & JISYFDW(4, i)            'データ抽出日
                SQL = SQL & JISYFDW(5, i)            'データ区分
                SQL = SQL & Space(84)                '予備
                ' Data kinds "01" to "08" each pick their payload. Any other kind gets an empty
                ' payload, leaving only the 100-character header and CRLF.
                SQL = SQL & If(JISYFDW(3, i) = "01", ckyu,
If(JISYFDW(3, i) = "02", ckyuA,
If(JISYFDW(3, i) = "03", ckyu1,
If(JISYFDW(3, i) = "04", ckyu1A,
If(JISYFDW(3, i) = "05", ckyu2,
If(JISYFDW(3, i) = "06", ckyu2A,
If(JISYFDW(3, i) = "07", ckyu3,
If(JISYFDW(3, i) = "08", ckyu3A, ""))))))))   '給付費
                SQL = SQL & vbCrLf               '改行コード

                ' The arrays grow one slot per record so that index i matches JISYFDW column i.
                ' keys0, keys4 and keys5 are not assigned in this loop, so their new slots hold
                ' Nothing.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)
                keys1(i) = JISYFDW(1, i) '都道府県番号
                keys2(i) = Val(_hnum$).ToString("000") '保険者（連合会）番号
                keys3(i) = JISYFDW(3, i) 'データ種類
                ary(i) = SQL

            Next i

            For i = 0 To OUTCNT
                ' The sort key is prefecture, insurer and kind concatenated, and Nothing parts add
                ' nothing. For prefecture "13", insurer "005" and kind "08" the key is "1300508".
                ' Fixed-width digit strings make text order match numeric order.
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)

            Next

            ' Array.Sort reorders ary in step with keys0. The sort is not stable, so records with
            ' equal keys, such as one insurer over several years, have no defined relative order.
            Array.Sort(keys0, ary)

            For i = 0 To OUTCNT
                If ary(i) <> "" Then
                    srBody1.Write(ary(i))
                End If
            Next
            ' Close flushes the buffered text on success. The Dispose in Finally also releases the
            ' file after an exception, and the file must be released before it can be deleted.
            srBody1.Close()
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message gains the
            ' method name.
            Throw New Exception("DJOY08022F09 " & ex.Message, ex)
        Finally
            If srBody1 IsNot Nothing Then srBody1.Dispose()
            ' OUTCNT = -1 means no rows were collected, so the empty file just created is deleted.
            ' Otherwise the row count, OUTCNT + 1, is added to JISCNT, and this also happens after
            ' an exception.
            If OUTCNT = -1 And IO.File.Exists(gPATH) Then
                IO.File.Delete(gPATH)
            Else
                JISCNT += OUTCNT + 1
            End If
            If r IsNot Nothing Then r.Dispose()
        End Try
        DJOY08022F09 = True
    End Function
End Class
