' Fills table JISY08F11A from the work array JISYFDW2, which must be loaded before DJIY07015F11 is
' called and is indexed as (column, row) with column 0 holding the year. For each category 1 to
' 15, the function walks the array rows and keeps record-01 rows of form Y07015F whose year text
' lies between g開始年度 and g終了年度. It then checks column 2 with ワーク有 before going further. For a kept
' row it fetches companion records 02, 03 and 13 through ワーク参照1, picks the current category's
' ten-field block, and looks up a name through Refer. Each pair of row and category is written by
' running an UPDATE through dbj.ExecuteSql5 on a CHKKEY built from year, caller code, column 2 and
' category, and an INSERT with the same values only when that result is zero or less.
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.EntityFramework
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.Owin.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web
Imports System.Web.UI.HtmlTextWriter
Imports System.Web.HttpContext
Imports System.Web.HttpApplication
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Builds one JISY08F11A row for each category 1 to 15 and each work row of form Y07015F
    ''' whose year falls in the given range. It returns False only when JISYFDW2 is Nothing. Any
    ''' other failure is rethrown, and it returns True after a full pass even when no row
    ''' matched.
    ''' </summary>
    Public Function DJIY07015F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False until the last line of the function. The only route to True is a
        ' run through both loops that raises nothing.
        DJIY07015F11 = False
        ' Everything below, including the Nothing check, is inside the Try. The check leaves
        ' through Exit Function without throwing, so the Catch never sees that case.
        Try
            ' Without the work array there is nothing to read, so the function returns False
            ' before touching the table.
            If JISYFDW2 Is Nothing Then
                ' This repeats the value set on entry, so the early return stays False even if the
                ' initial assignment above is changed.
                DJIY07015F11 = False
                ' Leaving here skips the final True assignment and runs no SQL, so the caller gets
                ' False and the table is untouched.
                Exit Function
            End If

            ' One string is reused for every UPDATE and INSERT. It is cleared before each
            ' statement is built, so no text carries over between rows or categories.
            Dim strsql As String
            strsql = ""
            ' The work array is scanned once per category, so every row is visited fifteen
            ' times. Each matching row produces up to fifteen writes, one per category.
            For divX As Integer = 1 To 15
                ' GetLength(1) is the row count, because the second index selects the row and the
                ' first selects the column. With no blank row in column 0, the loop runs to the
                ' last index.
                For I As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row with an empty column 0 ends the scan for this category.
                    ' Rows after a blank one are never read, and the next category starts
                    ' again from row 0.
                    If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then
                        ' Exit For leaves only this row loop, and no SQL is built for the rows it
                        ' skips. The function still reaches True at the end if nothing throws.
                        Exit For
                    End If
                    ' rec01(k) holds column k + 8, so the array needs at least 88 entries in
                    ' its first dimension. It is built for every row before the form and year
                    ' filter below, so a narrower array fails even on rows that would be
                    ' skipped.
                    Dim jisyf2rec01 As String() = {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I),
                                           JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I), JISYFDW2(27, I),
                                           JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I),
                                           JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I),
                                           JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I),
                                           JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I),
                                           JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I),
                                           JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}

                    ' Column 0 is taken as years after 2000. "18" gives "20180101", and text
                    ' Val cannot read gives "20000101".
                    Dim ymd As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                    ' Assigning a DateTime to a String converts it with the current culture's
                    ' date format. The text of ym, and so of NENDO and of the name lookup,
                    ' depends on the server culture.
                    Dim ym As String = DateTime.Parse(ymd.Substring(0, 4) & "/" & ymd.Substring(4, 2) & "/" & ymd.Substring(6, 2))

                    ' ym and both bounds are compared as text, not as dates. The bounds must
                    ' be written in the same date format as ym for the range test to order
                    ' correctly.
                    If JISYFDW2(7, I) = "Y07015F" And JISYFDW2(3, I) = "01" And ym >= g開始年度 And ym <= g終了年度 Then
                        ' The key and the TCD column use the caller's code, while the
                        ' companion lookups below use column 1 of the row.
                        Dim tcd As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' div stays a String. The comparisons with integers below rely on
                        ' implicit conversion, so "1" to "15" match 1 to 15.
                        Dim div As String = CStr(divX)
                        ' Year 2018, code "13", column 2 "001" and div 5 give "20180000001300105".
                        ' The insurer code goes into the key as three digits, so "5" and "005" give
                        ' the same key.
                        Dim key As String = DateTime.Parse(ym).ToString("yyyy") & "000000" & tcd & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(div).ToString("00")
                        ' Rows for which this check returns False write nothing for this
                        ' category.
                        If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") Then
                            ' The companion records are matched on the row's own NENDO, TCD
                            ' and HCD (columns 0, 1, 2), with the values placed unquoted in
                            ' the filter. All three are fetched for every category even though
                            ' each category reads at most two of them. A Nothing or short
                            ' result fails only when a branch below indexes it.
                            Dim jisyf2rec02() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07015F AND REC=02 AND " &
                                           "NENDO=" & JISYFDW2(0, I) & " AND " &
                                           "TCD=" & JISYFDW2(1, I) & " AND " &
                                           "HCD=" & JISYFDW2(2, I), I + 1)

                            ' rec03 is indexed only for category 15, at block offsets 0 to 9, so
                            ' only that category needs it to hold ten entries.
                            Dim jisyf2rec03() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07015F AND REC=03 AND " &
                                           "NENDO=" & JISYFDW2(0, I) & " AND " &
                                           "TCD=" & JISYFDW2(1, I) & " AND " &
                                           "HCD=" & JISYFDW2(2, I), I + 1)

                            ' If this lookup gives fewer than three entries, categories 13 to 15
                            ' raise an index error that the Catch rethrows. Because categories
                            ' form the outer loop, every row's writes for categories 1 to 12 are
                            ' already made by then.
                            Dim jisyf2rec13() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07015F AND REC=13 AND " &
                                           "NENDO=" & JISYFDW2(0, I) & " AND " &
                                           "TCD=" & JISYFDW2(1, I) & " AND " &
                                           "HCD=" & JISYFDW2(2, I), I + 1)

                            ' Each category owns a block of ten fields. Categories 1 to 7 sit
                            ' in rec01 at offsets 0, 10 … 60, categories 8 to 14 sit in rec02
                            ' at the same offsets, and category 15 is at the start of rec03.
                            ' Offset 0 is the code, and offsets 1 to 9 feed J0011 to J0019.
                            ' For div 3 the code is rec01(20), which is column 28 of the row.
                            ' If() evaluates only the chosen branch, so rec02 is indexed only
                            ' for categories 8 to 14 and rec03 only for 15.
                            Dim shomei As String = If(div = 1, jisyf2rec01(0) _
                               , If(div = 2, jisyf2rec01(10) _
                               , If(div = 3, jisyf2rec01(20) _
                               , If(div = 4, jisyf2rec01(30) _
                               , If(div = 5, jisyf2rec01(40) _
                               , If(div = 6, jisyf2rec01(50) _
                               , If(div = 7, jisyf2rec01(60) _
                               , If(div = 8, jisyf2rec02(0) _
                               , If(div = 9, jisyf2rec02(10) _
                               , If(div = 10, jisyf2rec02(20) _
                               , If(div = 11, jisyf2rec02(30) _
                               , If(div = 12, jisyf2rec02(40) _
                               , If(div = 13, jisyf2rec02(50) _
                               , If(div = 14, jisyf2rec02(60) _
                               , If(div = 15, jisyf2rec03(0) _
                               , " ")))))))))))))))

                            ' Clearing here drops the previous statement, which may be the UPDATE
                            ' or INSERT of the previous row or category.
                            strsql = ""
                            ' The UPDATE sets every column the INSERT sets, including NENDO, TCD,
                            ' HCD and DIV, which are also encoded in CHKKEY. An existing row
                            ' therefore ends up with the same contents a fresh insert would give.
                            strsql &= "UPDATE JISY08F11A"
                            ' Every later column is appended with a leading comma, so NENDO must
                            ' stay first in the list or the commas have to be moved.
                            strsql &= "   SET "
                            ' NENDO gets the quoted date text held in ym, not the two-digit year
                            ' from column 0. A row whose column 0 is "18" stores the text form of
                            ' 1 January 2018.
                            strsql &= "NENDO = '" & ym & "'"
                            ' TUKI is always null for these rows, so the UPDATE clears any value
                            ' an earlier write left in it.
                            strsql &= ",TUKI = null"
                            ' Val drops leading zeros, so TCD holds the number while CHKKEY
                            ' keeps the parameter text unchanged.
                            strsql &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' The zero-padded HCD text is emitted without quotes.
                            strsql &= ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                            ' DIV takes the Integer loop variable 1 to 15, which matches the last
                            ' two digits of CHKKEY. For div 5 the column holds 5 and the key ends
                            ' in 05.
                            strsql &= ",DIV = " & divX
                            ' Doubling single quotes keeps the key a valid SQL literal. Apart from
                            ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, every part of the key comes from numeric or date
                            ' formatting.
                            strsql &= ",CHKKEY = '" & key.Replace("'", "''") & "'"
                            ' J0001 evaluates the block selection again instead of reusing shomei,
                            ' then trims it. The final " " default is not reached while divX runs
                            ' 1 to 15, and Trim would turn it into an empty string anyway.
                            strsql &= ",J0001 = '" & If(div = 1, jisyf2rec01(0) _
                                    , If(div = 2, jisyf2rec01(10) _
                                    , If(div = 3, jisyf2rec01(20) _
                                    , If(div = 4, jisyf2rec01(30) _
                                    , If(div = 5, jisyf2rec01(40) _
                                    , If(div = 6, jisyf2rec01(50) _
                                    , If(div = 7, jisyf2rec01(60) _
                                    , If(div = 8, jisyf2rec02(0) _
                                    , If(div = 9, jisyf2rec02(10) _
                                    , If(div = 10, jisyf2rec02(20) _
                                    , If(div = 11, jisyf2rec02(30) _
                                    , If(div = 12, jisyf2rec02(40) _
                                    , If(div = 13, jisyf2rec02(50) _
                                    , If(div = 14, jisyf2rec02(60) _
                                    , If(div = 15, jisyf2rec03(0) _
                                    , " "))))))))))))))).Trim.Replace("'", "''") & "'"            'J0001事業区分
                            ' A non-blank code shorter than six characters gives shorter or empty
                            ' slices. The slices come from the untrimmed
                            ' text, unlike J0001, so a leading space shifts them. For "010203"
                            ' the three columns get "01", "02" and "03".
                            strsql &= ",J0002 = '" & If(shomei.Trim <> "", Mid(shomei, 1, 2).Trim, "").Replace("'", "''") & "'"
                            ' Mid returns an empty string, not an error, when the start is past
                            ' the end of the text. A code "0102" gives "01", "02" and "" for J0002
                            ' to J0004.
                            strsql &= ",J0003 = '" & If(shomei.Trim <> "", Mid(shomei, 3, 2).Trim, "").Replace("'", "''") & "'"
                            ' Only characters 1 to 6 of shomei reach J0002 to J0004, while J0001
                            ' keeps the whole trimmed code. A code "01020304" gives "01", "02" and
                            ' "03" here.
                            strsql &= ",J0004 = '" & If(shomei.Trim <> "", Mid(shomei, 5, 2).Trim, "").Replace("'", "''") & "'"
                            ' ymd is never empty, since it is a formatted number followed by
                            ' "0101". Only the shomei test decides between the lookup and the
                            ' empty value.
                            If ymd.Trim <> "" And shomei.Trim <> "" Then
                                ' The lookup uses the same ym text that goes into NENDO, with 区分
                                ' fixed at 2 and the trimmed code as CD. Its result is converted
                                ' to text and has its quotes doubled before it is placed in the
                                ' statement.
                                strsql &= ",J0010 = '" & CStr(Refer("附表事業名", "中名称", "NENDO='" & ym & "' AND 区分=2 AND CD='" & shomei.Trim.Replace("'", "''") & "'")).Replace("'", "''") & "'"
                            Else
                                ' With no code there is nothing to look up, so J0010 is written as
                                ' an empty string rather than null.
                                strsql &= ",J0010 = ''"
                            End If
                            ' Val reads the leading numeric part of the text and gives 0 for blank
                            ' or non-numeric text. An empty field stores 0, and "12abc" stores 12.
                            strsql &= ",J0011 = " & If(div = 1, Val(jisyf2rec01(1)) _
                                        , If(div = 2, Val(jisyf2rec01(11)) _
                                        , If(div = 3, Val(jisyf2rec01(21)) _
                                        , If(div = 4, Val(jisyf2rec01(31)) _
                                        , If(div = 5, Val(jisyf2rec01(41)) _
                                        , If(div = 6, Val(jisyf2rec01(51)) _
                                        , If(div = 7, Val(jisyf2rec01(61)) _
                                        , If(div = 8, Val(jisyf2rec02(1)) _
                                        , If(div = 9, Val(jisyf2rec02(11)) _
                                        , If(div = 10, Val(jisyf2rec02(21)) _
                                        , If(div = 11, Val(jisyf2rec02(31)) _
                                        , If(div = 12, Val(jisyf2rec02(41)) _
                                        , If(div = 13, Val(jisyf2rec02(51)) _
                                        , If(div = 14, Val(jisyf2rec02(61)) _
                                        , If(div = 15, Val(jisyf2rec03(1)) _
                                        , 0)))))))))))))))
                            ' J0012 uses block offset 2. For div 9 that is rec02(12), the third
                            ' field of the second block in rec02.
                            strsql &= ",J0012 = " & If(div = 1, Val(jisyf2rec01(2)) _
                                        , If(div = 2, Val(jisyf2rec01(12)) _
                                        , If(div = 3, Val(jisyf2rec01(22)) _
                                        , If(div = 4, Val(jisyf2rec01(32)) _
                                        , If(div = 5, Val(jisyf2rec01(42)) _
                                        , If(div = 6, Val(jisyf2rec01(52)) _
                                        , If(div = 7, Val(jisyf2rec01(62)) _
                                        , If(div = 8, Val(jisyf2rec02(2)) _
                                        , If(div = 9, Val(jisyf2rec02(12)) _
                                        , If(div = 10, Val(jisyf2rec02(22)) _
                                        , If(div = 11, Val(jisyf2rec02(32)) _
                                        , If(div = 12, Val(jisyf2rec02(42)) _
                                        , If(div = 13, Val(jisyf2rec02(52)) _
                                        , If(div = 14, Val(jisyf2rec02(62)) _
                                        , If(div = 15, Val(jisyf2rec03(2)) _
                                        , 0)))))))))))))))
                            ' Val returns a Double, and appending it to the statement turns it
                            ' into text in the current culture's number format, in the same way
                            ' the dates are turned into text.
                            strsql &= ",J0013 = " & If(div = 1, Val(jisyf2rec01(3)) _
                                        , If(div = 2, Val(jisyf2rec01(13)) _
                                        , If(div = 3, Val(jisyf2rec01(23)) _
                                        , If(div = 4, Val(jisyf2rec01(33)) _
                                        , If(div = 5, Val(jisyf2rec01(43)) _
                                        , If(div = 6, Val(jisyf2rec01(53)) _
                                        , If(div = 7, Val(jisyf2rec01(63)) _
                                        , If(div = 8, Val(jisyf2rec02(3)) _
                                        , If(div = 9, Val(jisyf2rec02(13)) _
                                        , If(div = 10, Val(jisyf2rec02(23)) _
                                        , If(div = 11, Val(jisyf2rec02(33)) _
                                        , If(div = 12, Val(jisyf2rec02(43)) _
                                        , If(div = 13, Val(jisyf2rec02(53)) _
                                        , If(div = 14, Val(jisyf2rec02(63)) _
                                        , If(div = 15, Val(jisyf2rec03(3)) _
                                        , 0)))))))))))))))
                            ' J0014 uses block offset 4. For div 1 that is rec01(4), which is
                            ' column 12 of the row, and for div 15 it is rec03(4).
                            strsql &= ",J0014 = " & If(div = 1, Val(jisyf2rec01(4)) _
                                        , If(div = 2, Val(jisyf2rec01(14)) _
                                        , If(div = 3, Val(jisyf2rec01(24)) _
                                        , If(div = 4, Val(jisyf2rec01(34)) _
                                        , If(div = 5, Val(jisyf2rec01(44)) _
                                        , If(div = 6, Val(jisyf2rec01(54)) _
                                        , If(div = 7, Val(jisyf2rec01(64)) _
                                        , If(div = 8, Val(jisyf2rec02(4)) _
                                        , If(div = 9, Val(jisyf2rec02(14)) _
                                        , If(div = 10, Val(jisyf2rec02(24)) _
                                        , If(div = 11, Val(jisyf2rec02(34)) _
                                        , If(div = 12, Val(jisyf2rec02(44)) _
                                        , If(div = 13, Val(jisyf2rec02(54)) _
                                        , If(div = 14, Val(jisyf2rec02(64)) _
                                        , If(div = 15, Val(jisyf2rec03(4)) _
                                        , 0)))))))))))))))
                            ' J0015 uses block offset 5. For div 7 that is rec01(65), column 73 of
                            ' the row.
                            strsql &= ",J0015 = " & If(div = 1, Val(jisyf2rec01(5)) _
                                        , If(div = 2, Val(jisyf2rec01(15)) _
                                        , If(div = 3, Val(jisyf2rec01(25)) _
                                        , If(div = 4, Val(jisyf2rec01(35)) _
                                        , If(div = 5, Val(jisyf2rec01(45)) _
                                        , If(div = 6, Val(jisyf2rec01(55)) _
                                        , If(div = 7, Val(jisyf2rec01(65)) _
                                        , If(div = 8, Val(jisyf2rec02(5)) _
                                        , If(div = 9, Val(jisyf2rec02(15)) _
                                        , If(div = 10, Val(jisyf2rec02(25)) _
                                        , If(div = 11, Val(jisyf2rec02(35)) _
                                        , If(div = 12, Val(jisyf2rec02(45)) _
                                        , If(div = 13, Val(jisyf2rec02(55)) _
                                        , If(div = 14, Val(jisyf2rec02(65)) _
                                        , If(div = 15, Val(jisyf2rec03(5)) _
                                        , 0)))))))))))))))
                            ' J0016 uses block offset 6. For div 12 that is rec02(46), and for div
                            ' 4 it is rec01(36), column 44 of the row.
                            strsql &= ",J0016 = " & If(div = 1, Val(jisyf2rec01(6)) _
                                        , If(div = 2, Val(jisyf2rec01(16)) _
                                        , If(div = 3, Val(jisyf2rec01(26)) _
                                        , If(div = 4, Val(jisyf2rec01(36)) _
                                        , If(div = 5, Val(jisyf2rec01(46)) _
                                        , If(div = 6, Val(jisyf2rec01(56)) _
                                        , If(div = 7, Val(jisyf2rec01(66)) _
                                        , If(div = 8, Val(jisyf2rec02(6)) _
                                        , If(div = 9, Val(jisyf2rec02(16)) _
                                        , If(div = 10, Val(jisyf2rec02(26)) _
                                        , If(div = 11, Val(jisyf2rec02(36)) _
                                        , If(div = 12, Val(jisyf2rec02(46)) _
                                        , If(div = 13, Val(jisyf2rec02(56)) _
                                        , If(div = 14, Val(jisyf2rec02(66)) _
                                        , If(div = 15, Val(jisyf2rec03(6)) _
                                        , 0)))))))))))))))
                            ' J0017 is stored divided by 100000, so a field of "1234567" is
                            ' written as 12.34567.
                            strsql &= ",J0017 = " & If(div = 1, Val(jisyf2rec01(7)) / 100000 _
                                        , If(div = 2, Val(jisyf2rec01(17)) / 100000 _
                                        , If(div = 3, Val(jisyf2rec01(27)) / 100000 _
                                        , If(div = 4, Val(jisyf2rec01(37)) / 100000 _
                                        , If(div = 5, Val(jisyf2rec01(47)) / 100000 _
                                        , If(div = 6, Val(jisyf2rec01(57)) / 100000 _
                                        , If(div = 7, Val(jisyf2rec01(67)) / 100000 _
                                        , If(div = 8, Val(jisyf2rec02(7)) / 100000 _
                                        , If(div = 9, Val(jisyf2rec02(17)) / 100000 _
                                        , If(div = 10, Val(jisyf2rec02(27)) / 100000 _
                                        , If(div = 11, Val(jisyf2rec02(37)) / 100000 _
                                        , If(div = 12, Val(jisyf2rec02(47)) / 100000 _
                                        , If(div = 13, Val(jisyf2rec02(57)) / 100000 _
                                        , If(div = 14, Val(jisyf2rec02(67)) / 100000 _
                                        , If(div = 15, Val(jisyf2rec03(7)) / 100000 _
                                        , 0)))))))))))))))
                            ' J0018 is written unscaled, unlike J0017 before it, so a field of
                            ' "1234567" stores 1234567 here.
                            strsql &= ",J0018 = " & If(div = 1, Val(jisyf2rec01(8)) _
                                        , If(div = 2, Val(jisyf2rec01(18)) _
                                        , If(div = 3, Val(jisyf2rec01(28)) _
                                        , If(div = 4, Val(jisyf2rec01(38)) _
                                        , If(div = 5, Val(jisyf2rec01(48)) _
                                        , If(div = 6, Val(jisyf2rec01(58)) _
                                        , If(div = 7, Val(jisyf2rec01(68)) _
                                        , If(div = 8, Val(jisyf2rec02(8)) _
                                        , If(div = 9, Val(jisyf2rec02(18)) _
                                        , If(div = 10, Val(jisyf2rec02(28)) _
                                        , If(div = 11, Val(jisyf2rec02(38)) _
                                        , If(div = 12, Val(jisyf2rec02(48)) _
                                        , If(div = 13, Val(jisyf2rec02(58)) _
                                        , If(div = 14, Val(jisyf2rec02(68)) _
                                        , If(div = 15, Val(jisyf2rec03(8)) _
                                        , 0)))))))))))))))
                            ' J0019 takes offset 9, the last field of each block. For div 7 that
                            ' is rec01(69), column 77, the highest rec01 index any category reads.
                            strsql &= ",J0019 = " & If(div = 1, Val(jisyf2rec01(9)) _
                                        , If(div = 2, Val(jisyf2rec01(19)) _
                                        , If(div = 3, Val(jisyf2rec01(29)) _
                                        , If(div = 4, Val(jisyf2rec01(39)) _
                                        , If(div = 5, Val(jisyf2rec01(49)) _
                                        , If(div = 6, Val(jisyf2rec01(59)) _
                                        , If(div = 7, Val(jisyf2rec01(69)) _
                                        , If(div = 8, Val(jisyf2rec02(9)) _
                                        , If(div = 9, Val(jisyf2rec02(19)) _
                                        , If(div = 10, Val(jisyf2rec02(29)) _
                                        , If(div = 11, Val(jisyf2rec02(39)) _
                                        , If(div = 12, Val(jisyf2rec02(49)) _
                                        , If(div = 13, Val(jisyf2rec02(59)) _
                                        , If(div = 14, Val(jisyf2rec02(69)) _
                                        , If(div = 15, Val(jisyf2rec03(9)) _
                                        , 0)))))))))))))))
                            ' Only categories 13 to 15 carry a flag, taken from rec13
                            ' positions 0 to 2 in that order. Every other category writes 0.
                            strsql &= ",入力フラグ = " & If(div = 13, Val(jisyf2rec13(0)) _
                                        , If(div = 14, Val(jisyf2rec13(1)) _
                                        , If(div = 15, Val(jisyf2rec13(2)) _
                                        , 0)))
                            ' SEL is reset to 0 on every write, whether the row is updated or
                            ' inserted.
                            strsql &= ",SEL = 0"
                            ' Date.Today is placed into the SQL as culture-formatted text, so
                            ' the database has to accept the server's date format.
                            strsql &= ",CDATE = '" & Date.Today & "'"
                            ' The WHERE keyword carries its own leading and trailing spaces
                            ' because the SET list above ends without one.
                            strsql &= " WHERE "
                            ' The WHERE clause uses the same escaped key text that SET writes to
                            ' CHKKEY, so an update never changes a row's key.
                            strsql &= "CHKKEY = '" & key.Replace("'", "''") & "'"

                            ' The UPDATE matches on CHKKEY alone. A result of zero or less
                            ' sends the same values down the INSERT path, so re-running over
                            ' the same range overwrites rows instead of duplicating them.
                            If CInt(dbj.ExecuteSql5(strsql)) <= 0 Then
                                ' An exception from the UPDATE goes straight to the Catch, and no
                                ' INSERT is tried for that row and category.
                                strsql = ""
                                ' This column list and the values that follow must stay in
                                ' step with the UPDATE above. Any field added or changed there
                                ' has to be repeated here in the same position.
                                strsql &= "Insert Into JISY08F11A"
                                ' The columns run in this order: key columns NENDO to CHKKEY, then
                                ' J0001 to J0004, J0010, J0011 to J0019, and finally the flag, SEL
                                ' and CDATE. That makes twenty-three columns in all.
                                strsql &= "  ("
                                strsql &= "NENDO"
                                strsql &= ",TUKI"
                                strsql &= ",TCD"
                                strsql &= ",HCD"
                                strsql &= ",DIV"
                                strsql &= ",CHKKEY"
                                strsql &= ",J0001"
                                strsql &= ",J0002"
                                strsql &= ",J0003"
                                strsql &= ",J0004"
                                ' J0010 follows J0004 directly. Neither statement writes anything
                                ' for J0005 to J0009.
                                strsql &= ",J0010"
                                strsql &= ",J0011"
                                strsql &= ",J0012"
                                strsql &= ",J0013"
                                strsql &= ",J0014"
                                strsql &= ",J0015"
                                strsql &= ",J0016"
                                strsql &= ",J0017"
                                strsql &= ",J0018"
                                strsql &= ",J0019"
                                ' The flag column sits between J0019 and SEL, the same position
                                ' its value takes in the list below.
                                strsql &= ",入力フラグ"
                                strsql &= ",SEL"
                                ' CDATE is the last column, and its value is the last one before
                                ' the closing parenthesis.
                                strsql &= ",CDATE"
                                ' The values below follow the column order one for one. The
                                ' leading space before the first quote does not change the value.
                                strsql &= ") Values  ("
                                ' NENDO receives the same culture-formatted text as in the
                                ' UPDATE, so both paths store the year identically.
                                strsql &= " '" & ym & "'"
                                ' TUKI gets null on insert as well, the same as in the UPDATE.
                                strsql &= ", null"
                                ' For a caller code "013" this inserts 13. The unchanged text
                                ' "013" goes into the key a few values later.
                                strsql &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                ' HCD gets the three-digit padded text. A column 2 of "5" inserts
                                ' 005, the same digits that sit inside CHKKEY.
                                strsql &= "," & Val(JISYFDW2(2, I)).ToString("000")
                                ' This uses the Integer divX, not the String div, so DIV holds the
                                ' plain number 1 to 15.
                                strsql &= "," & divX
                                ' The key is the same one the UPDATE searched for, so a later run
                                ' over this range finds this row and takes the UPDATE path.
                                strsql &= ",'" & key.Replace("'", "''") & "'"
                                ' This is a third evaluation of the block selection after shomei
                                ' and the UPDATE's J0001, so all three must pick the same block
                                ' offset.
                                strsql &= ", '" & If(div = 1, jisyf2rec01(0) _
                                        , If(div = 2, jisyf2rec01(10) _
                                        , If(div = 3, jisyf2rec01(20) _
                                        , If(div = 4, jisyf2rec01(30) _
                                        , If(div = 5, jisyf2rec01(40) _
                                        , If(div = 6, jisyf2rec01(50) _
                                        , If(div = 7, jisyf2rec01(60) _
                                        , If(div = 8, jisyf2rec02(0) _
                                        , If(div = 9, jisyf2rec02(10) _
                                        , If(div = 10, jisyf2rec02(20) _
                                        , If(div = 11, jisyf2rec02(30) _
                                        , If(div = 12, jisyf2rec02(40) _
                                        , If(div = 13, jisyf2rec02(50) _
                                        , If(div = 14, jisyf2rec02(60) _
                                        , If(div = 15, jisyf2rec03(0) _
                                        , " "))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' J0002 to J0004 use the same Mid slices of the untrimmed shomei
                                ' as the UPDATE, at positions 1, 3 and 5.
                                strsql &= ",'" & If(shomei.Trim <> "", Mid(shomei, 1, 2).Trim, "").Replace("'", "''") & "'"
                                strsql &= ",'" & If(shomei.Trim <> "", Mid(shomei, 3, 2).Trim, "").Replace("'", "''") & "'"
                                strsql &= ",'" & If(shomei.Trim <> "", Mid(shomei, 5, 2).Trim, "").Replace("'", "''") & "'"
                                ' The condition and lookup repeat the UPDATE's. For a row that
                                ' ends up inserted, Refer therefore runs twice with the same
                                ' arguments.
                                If ymd.Trim <> "" And shomei.Trim <> "" Then
                                    strsql &= ", '" & CStr(Refer("附表事業名", "中名称", "NENDO='" & ym & "' AND 区分=2 AND CD='" & shomei.Trim.Replace("'", "''") & "'")).Replace("'", "''") & "'"
                                Else
                                    ' When there is no code, J0010 gets empty text here too, so
                                    ' the INSERT matches the UPDATE.
                                    strsql &= ",''"
                                End If
                                ' The next nine values are J0011 to J0019, at block offsets 1
                                ' to 9. They must keep the order of the column list above.
                                strsql &= "," & If(div = 1, Val(jisyf2rec01(1)) _
                                        , If(div = 2, Val(jisyf2rec01(11)) _
                                        , If(div = 3, Val(jisyf2rec01(21)) _
                                        , If(div = 4, Val(jisyf2rec01(31)) _
                                        , If(div = 5, Val(jisyf2rec01(41)) _
                                        , If(div = 6, Val(jisyf2rec01(51)) _
                                        , If(div = 7, Val(jisyf2rec01(61)) _
                                        , If(div = 8, Val(jisyf2rec02(1)) _
                                        , If(div = 9, Val(jisyf2rec02(11)) _
                                        , If(div = 10, Val(jisyf2rec02(21)) _
                                        , If(div = 11, Val(jisyf2rec02(31)) _
                                        , If(div = 12, Val(jisyf2rec02(41)) _
                                        , If(div = 13, Val(jisyf2rec02(51)) _
                                        , If(div = 14, Val(jisyf2rec02(61)) _
                                        , If(div = 15, Val(jisyf2rec03(1)) _
                                        , 0)))))))))))))))
                                ' This is the J0012 value at block offset 2. For div 15 it reads
                                ' rec03(2).
                                strsql &= "," & If(div = 1, Val(jisyf2rec01(2)) _
                                        , If(div = 2, Val(jisyf2rec01(12)) _
                                        , If(div = 3, Val(jisyf2rec01(22)) _
                                        , If(div = 4, Val(jisyf2rec01(32)) _
                                        , If(div = 5, Val(jisyf2rec01(42)) _
                                        , If(div = 6, Val(jisyf2rec01(52)) _
                                        , If(div = 7, Val(jisyf2rec01(62)) _
                                        , If(div = 8, Val(jisyf2rec02(2)) _
                                        , If(div = 9, Val(jisyf2rec02(12)) _
                                        , If(div = 10, Val(jisyf2rec02(22)) _
                                        , If(div = 11, Val(jisyf2rec02(32)) _
                                        , If(div = 12, Val(jisyf2rec02(42)) _
                                        , If(div = 13, Val(jisyf2rec02(52)) _
                                        , If(div = 14, Val(jisyf2rec02(62)) _
                                        , If(div = 15, Val(jisyf2rec03(2)) _
                                        , 0)))))))))))))))
                                ' This is the J0013 value at block offset 3. For div 2 it reads
                                ' rec01(13), which is column 21 of the row.
                                strsql &= "," & If(div = 1, Val(jisyf2rec01(3)) _
                                        , If(div = 2, Val(jisyf2rec01(13)) _
                                        , If(div = 3, Val(jisyf2rec01(23)) _
                                        , If(div = 4, Val(jisyf2rec01(33)) _
                                        , If(div = 5, Val(jisyf2rec01(43)) _
                                        , If(div = 6, Val(jisyf2rec01(53)) _
                                        , If(div = 7, Val(jisyf2rec01(63)) _
                                        , If(div = 8, Val(jisyf2rec02(3)) _
                                        , If(div = 9, Val(jisyf2rec02(13)) _
                                        , If(div = 10, Val(jisyf2rec02(23)) _
                                        , If(div = 11, Val(jisyf2rec02(33)) _
                                        , If(div = 12, Val(jisyf2rec02(43)) _
                                        , If(div = 13, Val(jisyf2rec02(53)) _
                                        , If(div = 14, Val(jisyf2rec02(63)) _
                                        , If(div = 15, Val(jisyf2rec03(3)) _
                                        , 0)))))))))))))))
                                ' This is the J0014 value at block offset 4. For div 8 it reads
                                ' rec02(4), the fifth field of rec02.
                                strsql &= "," & If(div = 1, Val(jisyf2rec01(4)) _
                                        , If(div = 2, Val(jisyf2rec01(14)) _
                                        , If(div = 3, Val(jisyf2rec01(24)) _
                                        , If(div = 4, Val(jisyf2rec01(34)) _
                                        , If(div = 5, Val(jisyf2rec01(44)) _
                                        , If(div = 6, Val(jisyf2rec01(54)) _
                                        , If(div = 7, Val(jisyf2rec01(64)) _
                                        , If(div = 8, Val(jisyf2rec02(4)) _
                                        , If(div = 9, Val(jisyf2rec02(14)) _
                                        , If(div = 10, Val(jisyf2rec02(24)) _
                                        , If(div = 11, Val(jisyf2rec02(34)) _
                                        , If(div = 12, Val(jisyf2rec02(44)) _
                                        , If(div = 13, Val(jisyf2rec02(54)) _
                                        , If(div = 14, Val(jisyf2rec02(64)) _
                                        , If(div = 15, Val(jisyf2rec03(4)) _
                                        , 0)))))))))))))))
                                ' This is the J0015 value at block offset 5. The 0 after the div
                                ' 15 test is not reached while divX runs 1 to 15.
                                strsql &= "," & If(div = 1, Val(jisyf2rec01(5)) _
                                        , If(div = 2, Val(jisyf2rec01(15)) _
                                        , If(div = 3, Val(jisyf2rec01(25)) _
                                        , If(div = 4, Val(jisyf2rec01(35)) _
                                        , If(div = 5, Val(jisyf2rec01(45)) _
                                        , If(div = 6, Val(jisyf2rec01(55)) _
                                        , If(div = 7, Val(jisyf2rec01(65)) _
                                        , If(div = 8, Val(jisyf2rec02(5)) _
                                        , If(div = 9, Val(jisyf2rec02(15)) _
                                        , If(div = 10, Val(jisyf2rec02(25)) _
                                        , If(div = 11, Val(jisyf2rec02(35)) _
                                        , If(div = 12, Val(jisyf2rec02(45)) _
                                        , If(div = 13, Val(jisyf2rec02(55)) _
                                        , If(div = 14, Val(jisyf2rec02(65)) _
                                        , If(div = 15, Val(jisyf2rec03(5)) _
                                        , 0)))))))))))))))
                                ' This is the J0016 value at block offset 6. A blank field becomes
                                ' 0 through Val, not null.
                                strsql &= "," & If(div = 1, Val(jisyf2rec01(6)) _
                                        , If(div = 2, Val(jisyf2rec01(16)) _
                                        , If(div = 3, Val(jisyf2rec01(26)) _
                                        , If(div = 4, Val(jisyf2rec01(36)) _
                                        , If(div = 5, Val(jisyf2rec01(46)) _
                                        , If(div = 6, Val(jisyf2rec01(56)) _
                                        , If(div = 7, Val(jisyf2rec01(66)) _
                                        , If(div = 8, Val(jisyf2rec02(6)) _
                                        , If(div = 9, Val(jisyf2rec02(16)) _
                                        , If(div = 10, Val(jisyf2rec02(26)) _
                                        , If(div = 11, Val(jisyf2rec02(36)) _
                                        , If(div = 12, Val(jisyf2rec02(46)) _
                                        , If(div = 13, Val(jisyf2rec02(56)) _
                                        , If(div = 14, Val(jisyf2rec02(66)) _
                                        , If(div = 15, Val(jisyf2rec03(6)) _
                                        , 0)))))))))))))))
                                ' Same scaling as J0017 in the UPDATE, so an updated row and
                                ' an inserted row hold the same figure.
                                strsql &= "," & If(div = 1, Val(jisyf2rec01(7)) / 100000 _
                                        , If(div = 2, Val(jisyf2rec01(17)) / 100000 _
                                        , If(div = 3, Val(jisyf2rec01(27)) / 100000 _
                                        , If(div = 4, Val(jisyf2rec01(37)) / 100000 _
                                        , If(div = 5, Val(jisyf2rec01(47)) / 100000 _
                                        , If(div = 6, Val(jisyf2rec01(57)) / 100000 _
                                        , If(div = 7, Val(jisyf2rec01(67)) / 100000 _
                                        , If(div = 8, Val(jisyf2rec02(7)) / 100000 _
                                        , If(div = 9, Val(jisyf2rec02(17)) / 100000 _
                                        , If(div = 10, Val(jisyf2rec02(27)) / 100000 _
                                        , If(div = 11, Val(jisyf2rec02(37)) / 100000 _
                                        , If(div = 12, Val(jisyf2rec02(47)) / 100000 _
                                        , If(div = 13, Val(jisyf2rec02(57)) / 100000 _
                                        , If(div = 14, Val(jisyf2rec02(67)) / 100000 _
                                        , If(div = 15, Val(jisyf2rec03(7)) / 100000 _
                                        , 0)))))))))))))))
                                ' This is the J0018 value at block offset 8, left unscaled as in
                                ' the UPDATE.
                                strsql &= "," & If(div = 1, Val(jisyf2rec01(8)) _
                                        , If(div = 2, Val(jisyf2rec01(18)) _
                                        , If(div = 3, Val(jisyf2rec01(28)) _
                                        , If(div = 4, Val(jisyf2rec01(38)) _
                                        , If(div = 5, Val(jisyf2rec01(48)) _
                                        , If(div = 6, Val(jisyf2rec01(58)) _
                                        , If(div = 7, Val(jisyf2rec01(68)) _
                                        , If(div = 8, Val(jisyf2rec02(8)) _
                                        , If(div = 9, Val(jisyf2rec02(18)) _
                                        , If(div = 10, Val(jisyf2rec02(28)) _
                                        , If(div = 11, Val(jisyf2rec02(38)) _
                                        , If(div = 12, Val(jisyf2rec02(48)) _
                                        , If(div = 13, Val(jisyf2rec02(58)) _
                                        , If(div = 14, Val(jisyf2rec02(68)) _
                                        , If(div = 15, Val(jisyf2rec03(8)) _
                                        , 0)))))))))))))))
                                ' This is the J0019 value at block offset 9, the last numeric
                                ' field of the block. The flag value follows it.
                                strsql &= "," & If(div = 1, Val(jisyf2rec01(9)) _
                                        , If(div = 2, Val(jisyf2rec01(19)) _
                                        , If(div = 3, Val(jisyf2rec01(29)) _
                                        , If(div = 4, Val(jisyf2rec01(39)) _
                                        , If(div = 5, Val(jisyf2rec01(49)) _
                                        , If(div = 6, Val(jisyf2rec01(59)) _
                                        , If(div = 7, Val(jisyf2rec01(69)) _
                                        , If(div = 8, Val(jisyf2rec02(9)) _
                                        , If(div = 9, Val(jisyf2rec02(19)) _
                                        , If(div = 10, Val(jisyf2rec02(29)) _
                                        , If(div = 11, Val(jisyf2rec02(39)) _
                                        , If(div = 12, Val(jisyf2rec02(49)) _
                                        , If(div = 13, Val(jisyf2rec02(59)) _
                                        , If(div = 14, Val(jisyf2rec02(69)) _
                                        , If(div = 15, Val(jisyf2rec03(9)) _
                                        , 0)))))))))))))))
                                ' Same flag rule as the UPDATE: categories 13 to 15 read
                                ' rec13, and all others get 0.
                                strsql &= "," & If(div = 13, Val(jisyf2rec13(0)) _
                                        , If(div = 14, Val(jisyf2rec13(1)) _
                                        , If(div = 15, Val(jisyf2rec13(2)) _
                                        , 0)))
                                ' SEL is inserted as 0, the same value the UPDATE sets.
                                strsql &= "," & 0
                                ' CDATE gets today's date through the same text conversion as the
                                ' UPDATE, so both paths produce identical text.
                                strsql &= ", '" & Date.Today & "'"
                                ' The closing parenthesis ends the list with twenty-three values
                                ' for the twenty-three columns named above.
                                strsql &= ")"
                                ' After the INSERT the loop moves on to the next row in this
                                ' category. No further statement is run for this row and category.
                                Dim ret As Integer = dbj.ExecuteSql5(strsql)
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept
            ' as the inner one. Rows already written before the failure stay written, and
            ' nothing here undoes them.
            Throw New Exception("DJIY07015F11 " & ex.Message, ex)
        End Try
        ' This line runs after the category loop ends, however many writes were made. Exceptions
        ' leave through the Throw in the Catch and never get here.
        DJIY07015F11 = True
    End Function

End Class
