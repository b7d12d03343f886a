' Copies yearly records from the two-dimensional string array JISYFDW2 into the JISY12 table, one
' database row per record. Each column of the array is one record and each row is one field. Row 0
' holds a two-digit year, row 3 a record type and row 7 a form code. For every form Y11, type 01
' record whose year lies in the requested range and whose insurer passes the ワーク有 check, the
' method fetches the matching REC=02 data through ワーク参照1. It then tries an UPDATE keyed by CHKKEY
' and falls back to an INSERT when no row was changed.
Option Strict Off
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

#Region "DJIY1100 B4wbgt[^zVj"
    ''' <summary>
    ''' Returns True once every column has been processed and False only when JISYFDW2 is Nothing.
    ''' Any other failure is rethrown. The two year bounds are compared as text against the
    ''' converted date string, so callers must pass them in the same format that a Date takes when
    ''' it becomes a String under the current culture. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is used twice: as text,
    ''' unchanged, inside CHKKEY, and as a number in the TCD column. Passing "3" and "03" therefore
    ''' writes the same TCD but different keys.
    ''' </summary>
    Public Function DJIY1100(ByVal g開始年度 As String, ByVal g終了年度 As String,
                             ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Receives the result of each INSERT; nothing later in the method reads it.
        Dim WRECCNT As Integer
        ' The function name is set to False first, so only the explicit assignment at the end
        ' makes the result True.
        DJIY1100 = False

        ' Exceptions from any record stop the whole loop. Statements already executed for earlier
        ' records are not undone here.
        Try


            ' With no array loaded there is nothing to copy, so the method reports False instead
            ' of throwing.
            If JISYFDW2 Is Nothing Then
                Return False
            End If

            ' First holds the eight-digit "yyyy0101" text and then the culture text of that date.
            ' That text is used for the range test, NENDO and the key.
            Dim WDATETIME As String

            ' Holds the SQL text and is rebuilt from empty for each UPDATE and INSERT.
            Dim 米 As String = ""

            ' GetLength(1) gives the number of record columns. Fields are read from rows 0 to 61,
            ' so the array needs at least 62 rows.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first column with an empty year ends processing, so any records placed after
                ' a gap are never read.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                ' A year field of "18" becomes 18 + 2000 = 2018 and then "20180101". The year is
                ' always treated as falling in the 2000s.
                WDATETIME = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' Under Option Strict Off the parsed Date is converted back to a String on
                ' assignment. WDATETIME therefore stops being "20180101" and becomes the current
                ' culture's text for that date.
                WDATETIME = Date.Parse(WDATETIME.Substring(0, 4) & "/" & WDATETIME.Substring(4, 2) & "/" & WDATETIME.Substring(6, 2))
                ' Both bounds and WDATETIME are Strings, so >= and <= compare text, not dates.
                ' Records with a form code other than Y11 or a type other than 01 are skipped. The
                ' plain And evaluates all four tests for every column.
                If JISYFDW2(7, i) = "Y11" And JISYFDW2(3, i) = "01" And WDATETIME >= g開始年度 And WDATETIME <= g終了年度 Then
                    Dim wTCD As String
                    ' The prefecture code goes into the key exactly as the caller passed it,
                    ' without padding or conversion.
                    wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                    Dim wHCD As String
                    ' Fixed division code. Integer.Parse("00").ToString("00") gives "00", so the
                    ' key always ends in those two characters, and the DIV column is written as
                    ' 00.
                    wHCD = "00"

                    ' The key combines year, six zeros, prefecture text, three-digit insurer code
                    ' and "00". The UPDATE's WHERE clause and the INSERT both use it, so it
                    ' decides whether an existing row is replaced.
                    Dim wKEY As String
                    ' For 2018, prefecture "13" and insurer "001" it is "20180000001300100".
                    ' DateTime.Parse reads back the culture text from above, so both steps must run
                    ' under the same culture. The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    wKEY = System.DateTime.Parse(WDATETIME).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wHCD).ToString("00")
                    ' The insurer code in row 2 is looked up with "保険者マスタ", "HCD" and a filter on
                    ' the caller's prefecture with SEL=1. When the check is not True the record is
                    ' skipped without any error.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") = True Then
                        ' Indexes 0 to 17 are read below. Index 16 must have at least 13
                        ' characters and index 17 at least 6, or Substring throws and the whole
                        ' call fails.
                        Dim ary() As String
                        ' The companion REC=02 row is selected by the same year, prefecture and
                        ' insurer as the current record. Here the prefecture comes from row 1 of
                        ' the array, not from the parameter, and i + 1 is passed as the last
                        ' argument. Elements 0 to 15 are later divided by 100000, so "1234567" is
                        ' written as 12.34567. Each character of elements 16 and 17 becomes its
                        ' own column, so "1010…" gives 1, 0, 1, 0.
                        ary = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y11 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        米 = ""
                        米 = 米 & "UPDATE JISY12"
                        米 = 米 & "   SET "
                        米 = 米 & "NENDO = '" & WDATETIME & "'"
                        米 = 米 & ",TUKI = null"
                        米 = 米 & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        米 = 米 & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        米 = 米 & ",DIV = " & "00"
                        米 = 米 & ",CHKKEY = '" & wKEY.Replace("'", "''") & "'"
                        米 = 米 & ",J0011 = " & Val(JISYFDW2(8, i))
                        米 = 米 & ",J0012 = " & Val(JISYFDW2(9, i))
                        米 = 米 & ",J0013 = " & Val(JISYFDW2(10, i))
                        米 = 米 & ",J0021 = " & Val(JISYFDW2(11, i))
                        米 = 米 & ",J0023 = " & Val(JISYFDW2(12, i))
                        米 = 米 & ",J0031 = " & Val(JISYFDW2(13, i))
                        米 = 米 & ",J0032 = " & Val(JISYFDW2(14, i))
                        米 = 米 & ",J0033 = " & Val(JISYFDW2(15, i))
                        米 = 米 & ",J0241 = " & Val(JISYFDW2(16, i))
                        米 = 米 & ",J0242 = " & Val(JISYFDW2(17, i))
                        米 = 米 & ",J0251 = " & Val(JISYFDW2(18, i))
                        米 = 米 & ",J0252 = " & Val(JISYFDW2(19, i))
                        米 = 米 & ",J0261 = " & Val(JISYFDW2(20, i))
                        米 = 米 & ",J0262 = " & Val(JISYFDW2(21, i))
                        米 = 米 & ",J0271 = " & Val(JISYFDW2(22, i))
                        米 = 米 & ",J0272 = " & Val(JISYFDW2(23, i))
                        米 = 米 & ",J0281 = " & Val(JISYFDW2(24, i))
                        米 = 米 & ",J0282 = " & Val(JISYFDW2(25, i))
                        米 = 米 & ",J0291 = " & Val(JISYFDW2(26, i))
                        米 = 米 & ",J0292 = " & Val(JISYFDW2(27, i))
                        米 = 米 & ",J0331 = " & Val(JISYFDW2(28, i))
                        米 = 米 & ",J0332 = " & Val(JISYFDW2(29, i))
                        米 = 米 & ",J0341 = " & Val(JISYFDW2(30, i))
                        米 = 米 & ",J0342 = " & Val(JISYFDW2(31, i))
                        米 = 米 & ",J0351 = " & Val(JISYFDW2(32, i))
                        米 = 米 & ",J0352 = " & Val(JISYFDW2(33, i))
                        米 = 米 & ",J0361 = " & Val(JISYFDW2(34, i))
                        米 = 米 & ",J0362 = " & Val(JISYFDW2(35, i))
                        米 = 米 & ",J0371 = " & Val(JISYFDW2(36, i))
                        米 = 米 & ",J0372 = " & Val(JISYFDW2(37, i))
                        米 = 米 & ",J0376 = " & Val(JISYFDW2(38, i))
                        米 = 米 & ",J0377 = " & Val(JISYFDW2(39, i))
                        米 = 米 & ",J0051 = " & Val(JISYFDW2(40, i))
                        米 = 米 & ",J0052 = " & Val(JISYFDW2(41, i))
                        米 = 米 & ",J0056 = " & Val(JISYFDW2(42, i))
                        米 = 米 & ",J0057 = " & Val(JISYFDW2(43, i))
                        米 = 米 & ",J0151 = " & Val(JISYFDW2(44, i))
                        米 = 米 & ",J0152 = " & Val(JISYFDW2(45, i))
                        米 = 米 & ",J0601 = " & Val(JISYFDW2(46, i))
                        米 = 米 & ",J0606 = " & Val(JISYFDW2(47, i))
                        米 = 米 & ",J0607 = " & Val(JISYFDW2(48, i))
                        米 = 米 & ",J0602 = " & Val(JISYFDW2(49, i))
                        米 = 米 & ",J0061 = " & Val(JISYFDW2(50, i))
                        米 = 米 & ",J0062 = " & Val(JISYFDW2(51, i))
                        米 = 米 & ",J0064 = " & Val(JISYFDW2(52, i))
                        米 = 米 & ",J0065 = " & Val(JISYFDW2(53, i))
                        米 = 米 & ",J0071 = " & Val(JISYFDW2(54, i))
                        米 = 米 & ",J0072 = " & Val(JISYFDW2(55, i))
                        米 = 米 & ",J0073 = " & Val(JISYFDW2(56, i))
                        米 = 米 & ",J0075 = " & Val(JISYFDW2(57, i))
                        米 = 米 & ",J0081 = " & Val(JISYFDW2(58, i))
                        米 = 米 & ",J0082 = " & Val(JISYFDW2(59, i))
                        米 = 米 & ",J0084 = " & Val(JISYFDW2(60, i))
                        米 = 米 & ",J0085 = " & Val(JISYFDW2(61, i))
                        米 = 米 & ",J0224 = " & Val(ary(0)) / 100000
                        米 = 米 & ",J0229 = " & Val(ary(1)) / 100000
                        米 = 米 & ",J0230 = " & Val(ary(2)) / 100000
                        米 = 米 & ",J0233 = " & Val(ary(3)) / 100000
                        米 = 米 & ",J0234 = " & Val(ary(4)) / 100000
                        米 = 米 & ",J0235 = " & Val(ary(5)) / 100000
                        米 = 米 & ",J0236 = " & Val(ary(6)) / 100000
                        米 = 米 & ",J0237 = " & Val(ary(7)) / 100000
                        米 = 米 & ",J0238 = " & Val(ary(8)) / 100000
                        米 = 米 & ",J0807 = " & Val(ary(9)) / 100000
                        米 = 米 & ",J0239 = " & Val(ary(10)) / 100000
                        米 = 米 & ",J0240 = " & Val(ary(11)) / 100000
                        米 = 米 & ",J0226 = " & Val(ary(12)) / 100000
                        米 = 米 & ",J0228 = " & Val(ary(13)) / 100000
                        米 = 米 & ",J0801 = " & Val(ary(14)) / 100000
                        米 = 米 & ",J0804 = " & Val(ary(15)) / 100000
                        米 = 米 & ",J0901 = " & Val(ary(16).Substring(0, 1))
                        米 = 米 & ",J0902 = " & Val(ary(16).Substring(1, 1))
                        米 = 米 & ",J0903 = " & Val(ary(16).Substring(2, 1))
                        米 = 米 & ",J0904 = " & Val(ary(16).Substring(3, 1))
                        米 = 米 & ",J0905 = " & Val(ary(16).Substring(4, 1))
                        米 = 米 & ",J0906 = " & Val(ary(16).Substring(5, 1))
                        米 = 米 & ",J0907 = " & Val(ary(16).Substring(6, 1))
                        米 = 米 & ",J0908 = " & Val(ary(16).Substring(7, 1))
                        米 = 米 & ",J0909 = " & Val(ary(16).Substring(8, 1))
                        米 = 米 & ",J0910 = " & Val(ary(16).Substring(9, 1))
                        米 = 米 & ",J0911 = " & Val(ary(16).Substring(10, 1))
                        米 = 米 & ",J0912 = " & Val(ary(16).Substring(11, 1))
                        米 = 米 & ",J0913 = " & Val(ary(16).Substring(12, 1))
                        米 = 米 & ",J0914 = " & Val(ary(17).Substring(0, 1))
                        米 = 米 & ",J0915 = " & Val(ary(17).Substring(1, 1))
                        米 = 米 & ",J0916 = " & Val(ary(17).Substring(2, 1))
                        米 = 米 & ",J0917 = " & Val(ary(17).Substring(3, 1))
                        米 = 米 & ",J0918 = " & Val(ary(17).Substring(4, 1))
                        米 = 米 & ",J0919 = " & Val(ary(17).Substring(5, 1))
                        米 = 米 & ",SEL = " & "0"
                        米 = 米 & ",CDATE = '" & Date.Today & "'"
                        米 = 米 & " WHERE "
                        米 = 米 & "CHKKEY = '" & wKEY.Replace("'", "''") & "'"

                        ' The UPDATE result is converted to an Integer and read as a row count.
                        ' Zero or less means no row carried this CHKKEY, so the same values are
                        ' inserted as a new row. A positive count skips the insert. The INSERT
                        ' column list and value list must stay in the same order as the UPDATE's
                        ' SET list, from the J0011 to J0085 fields out of rows 8 to 61, through
                        ' the ary-derived columns, to SEL=0 and today's date.
                        If CInt(dbj.ExecuteSql5(米)) <= 0 Then
                            米 = ""
                            米 = 米 & "Insert Into JISY12"
                            米 = 米 & "  ("
                            米 = 米 & "NENDO"
                            米 = 米 & ",TUKI"
                            米 = 米 & ",TCD"
                            米 = 米 & ",HCD"
                            米 = 米 & ",DIV"
                            米 = 米 & ",CHKKEY"
                            米 = 米 & ",J0011"
                            米 = 米 & ",J0012"
                            米 = 米 & ",J0013"
                            米 = 米 & ",J0021"
                            米 = 米 & ",J0023"
                            米 = 米 & ",J0031"
                            米 = 米 & ",J0032"
                            米 = 米 & ",J0033"
                            米 = 米 & ",J0241"
                            米 = 米 & ",J0242"
                            米 = 米 & ",J0251"
                            米 = 米 & ",J0252"
                            米 = 米 & ",J0261"
                            米 = 米 & ",J0262"
                            米 = 米 & ",J0271"
                            米 = 米 & ",J0272"
                            米 = 米 & ",J0281"
                            米 = 米 & ",J0282"
                            米 = 米 & ",J0291"
                            米 = 米 & ",J0292"
                            米 = 米 & ",J0331"
                            米 = 米 & ",J0332"
                            米 = 米 & ",J0341"
                            米 = 米 & ",J0342"
                            米 = 米 & ",J0351"
                            米 = 米 & ",J0352"
                            米 = 米 & ",J0361"
                            米 = 米 & ",J0362"
                            米 = 米 & ",J0371"
                            米 = 米 & ",J0372"
                            米 = 米 & ",J0376"
                            米 = 米 & ",J0377"
                            米 = 米 & ",J0051"
                            米 = 米 & ",J0052"
                            米 = 米 & ",J0056"
                            米 = 米 & ",J0057"
                            米 = 米 & ",J0151"
                            米 = 米 & ",J0152"
                            米 = 米 & ",J0601"
                            米 = 米 & ",J0606"
                            米 = 米 & ",J0607"
                            米 = 米 & ",J0602"
                            米 = 米 & ",J0061"
                            米 = 米 & ",J0062"
                            米 = 米 & ",J0064"
                            米 = 米 & ",J0065"
                            米 = 米 & ",J0071"
                            米 = 米 & ",J0072"
                            米 = 米 & ",J0073"
                            米 = 米 & ",J0075"
                            米 = 米 & ",J0081"
                            米 = 米 & ",J0082"
                            米 = 米 & ",J0084"
                            米 = 米 & ",J0085"
                            米 = 米 & ",J0224"
                            米 = 米 & ",J0229"
                            米 = 米 & ",J0230"
                            米 = 米 & ",J0233"
                            米 = 米 & ",J0234"
                            米 = 米 & ",J0235"
                            米 = 米 & ",J0236"
                            米 = 米 & ",J0237"
                            米 = 米 & ",J0238"
                            米 = 米 & ",J0807"
                            米 = 米 & ",J0239"
                            米 = 米 & ",J0240"
                            米 = 米 & ",J0226"
                            米 = 米 & ",J0228"
                            米 = 米 & ",J0801"
                            米 = 米 & ",J0804"
                            米 = 米 & ",J0901"
                            米 = 米 & ",J0902"
                            米 = 米 & ",J0903"
                            米 = 米 & ",J0904"
                            米 = 米 & ",J0905"
                            米 = 米 & ",J0906"
                            米 = 米 & ",J0907"
                            米 = 米 & ",J0908"
                            米 = 米 & ",J0909"
                            米 = 米 & ",J0910"
                            米 = 米 & ",J0911"
                            米 = 米 & ",J0912"
                            米 = 米 & ",J0913"
                            米 = 米 & ",J0914"
                            米 = 米 & ",J0915"
                            米 = 米 & ",J0916"
                            米 = 米 & ",J0917"
                            米 = 米 & ",J0918"
                            米 = 米 & ",J0919"
                            米 = 米 & ",SEL"
                            米 = 米 & ",CDATE"
                            米 = 米 & ") Values  ("
                            米 = 米 & " '" & WDATETIME & "'"
                            米 = 米 & ", null"
                            米 = 米 & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            米 = 米 & "," & Val(JISYFDW2(2, i)).ToString("000")
                            米 = 米 & "," & "00"
                            米 = 米 & ",'" & wKEY.Replace("'", "''") & "'"
                            米 = 米 & "," & Val(JISYFDW2(8, i))
                            米 = 米 & "," & Val(JISYFDW2(9, i))
                            米 = 米 & "," & Val(JISYFDW2(10, i))
                            米 = 米 & "," & Val(JISYFDW2(11, i))
                            米 = 米 & "," & Val(JISYFDW2(12, i))
                            米 = 米 & "," & Val(JISYFDW2(13, i))
                            米 = 米 & "," & Val(JISYFDW2(14, i))
                            米 = 米 & "," & Val(JISYFDW2(15, i))
                            米 = 米 & "," & Val(JISYFDW2(16, i))
                            米 = 米 & "," & Val(JISYFDW2(17, i))
                            米 = 米 & "," & Val(JISYFDW2(18, i))
                            米 = 米 & "," & Val(JISYFDW2(19, i))
                            米 = 米 & "," & Val(JISYFDW2(20, i))
                            米 = 米 & "," & Val(JISYFDW2(21, i))
                            米 = 米 & "," & Val(JISYFDW2(22, i))
                            米 = 米 & "," & Val(JISYFDW2(23, i))
                            米 = 米 & "," & Val(JISYFDW2(24, i))
                            米 = 米 & "," & Val(JISYFDW2(25, i))
                            米 = 米 & "," & Val(JISYFDW2(26, i))
                            米 = 米 & "," & Val(JISYFDW2(27, i))
                            米 = 米 & "," & Val(JISYFDW2(28, i))
                            米 = 米 & "," & Val(JISYFDW2(29, i))
                            米 = 米 & "," & Val(JISYFDW2(30, i))
                            米 = 米 & "," & Val(JISYFDW2(31, i))
                            米 = 米 & "," & Val(JISYFDW2(32, i))
                            米 = 米 & "," & Val(JISYFDW2(33, i))
                            米 = 米 & "," & Val(JISYFDW2(34, i))
                            米 = 米 & "," & Val(JISYFDW2(35, i))
                            米 = 米 & "," & Val(JISYFDW2(36, i))
                            米 = 米 & "," & Val(JISYFDW2(37, i))
                            米 = 米 & "," & Val(JISYFDW2(38, i))
                            米 = 米 & "," & Val(JISYFDW2(39, i))
                            米 = 米 & "," & Val(JISYFDW2(40, i))
                            米 = 米 & "," & Val(JISYFDW2(41, i))
                            米 = 米 & "," & Val(JISYFDW2(42, i))
                            米 = 米 & "," & Val(JISYFDW2(43, i))
                            米 = 米 & "," & Val(JISYFDW2(44, i))
                            米 = 米 & "," & Val(JISYFDW2(45, i))
                            米 = 米 & "," & Val(JISYFDW2(46, i))
                            米 = 米 & "," & Val(JISYFDW2(47, i))
                            米 = 米 & "," & Val(JISYFDW2(48, i))
                            米 = 米 & "," & Val(JISYFDW2(49, i))
                            米 = 米 & "," & Val(JISYFDW2(50, i))
                            米 = 米 & "," & Val(JISYFDW2(51, i))
                            米 = 米 & "," & Val(JISYFDW2(52, i))
                            米 = 米 & "," & Val(JISYFDW2(53, i))
                            米 = 米 & "," & Val(JISYFDW2(54, i))
                            米 = 米 & "," & Val(JISYFDW2(55, i))
                            米 = 米 & "," & Val(JISYFDW2(56, i))
                            米 = 米 & "," & Val(JISYFDW2(57, i))
                            米 = 米 & "," & Val(JISYFDW2(58, i))
                            米 = 米 & "," & Val(JISYFDW2(59, i))
                            米 = 米 & "," & Val(JISYFDW2(60, i))
                            米 = 米 & "," & Val(JISYFDW2(61, i))
                            米 = 米 & "," & Val(ary(0)) / 100000
                            米 = 米 & "," & Val(ary(1)) / 100000
                            米 = 米 & "," & Val(ary(2)) / 100000
                            米 = 米 & "," & Val(ary(3)) / 100000
                            米 = 米 & "," & Val(ary(4)) / 100000
                            米 = 米 & "," & Val(ary(5)) / 100000
                            米 = 米 & "," & Val(ary(6)) / 100000
                            米 = 米 & "," & Val(ary(7)) / 100000
                            米 = 米 & "," & Val(ary(8)) / 100000
                            米 = 米 & "," & Val(ary(9)) / 100000
                            米 = 米 & "," & Val(ary(10)) / 100000
                            米 = 米 & "," & Val(ary(11)) / 100000
                            米 = 米 & "," & Val(ary(12)) / 100000
                            米 = 米 & "," & Val(ary(13)) / 100000
                            米 = 米 & "," & Val(ary(14)) / 100000
                            米 = 米 & "," & Val(ary(15)) / 100000
                            米 = 米 & "," & Val(ary(16).Substring(0, 1))
                            米 = 米 & "," & Val(ary(16).Substring(1, 1))
                            米 = 米 & "," & Val(ary(16).Substring(2, 1))
                            米 = 米 & "," & Val(ary(16).Substring(3, 1))
                            米 = 米 & "," & Val(ary(16).Substring(4, 1))
                            米 = 米 & "," & Val(ary(16).Substring(5, 1))
                            米 = 米 & "," & Val(ary(16).Substring(6, 1))
                            米 = 米 & "," & Val(ary(16).Substring(7, 1))
                            米 = 米 & "," & Val(ary(16).Substring(8, 1))
                            米 = 米 & "," & Val(ary(16).Substring(9, 1))
                            米 = 米 & "," & Val(ary(16).Substring(10, 1))
                            米 = 米 & "," & Val(ary(16).Substring(11, 1))
                            米 = 米 & "," & Val(ary(16).Substring(12, 1))
                            米 = 米 & "," & Val(ary(17).Substring(0, 1))
                            米 = 米 & "," & Val(ary(17).Substring(1, 1))
                            米 = 米 & "," & Val(ary(17).Substring(2, 1))
                            米 = 米 & "," & Val(ary(17).Substring(3, 1))
                            米 = 米 & "," & Val(ary(17).Substring(4, 1))
                            米 = 米 & "," & Val(ary(17).Substring(5, 1))
                            米 = 米 & "," & "0"
                            米 = 米 & ", '" & Date.Today & "'"
                            米 = 米 & ")"
                            ' The INSERT runs only on the fallback path. Its returned count is
                            ' kept but not checked.
                            WRECCNT = CInt(dbj.ExecuteSql5(米))
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' The original exception stays as InnerException, and its message is prefixed with the
            ' method name so the failing routine shows up in the text.
            Throw New Exception("DJIY1100 " & ex.Message, ex)
        End Try
        ' Reached only after the loop ends without an exception. A run in which no column matched
        ' the filters still returns True.
        DJIY1100 = True
        ' Leaves with the True already stored in the function name.
        Exit Function
    End Function
#End Region

End Class
