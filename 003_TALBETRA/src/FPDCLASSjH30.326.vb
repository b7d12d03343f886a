' Builds a sorted fixed-length text file from JISY07001 rows in two steps that share class-level
' state. DJOY060021 runs the SELECT and stores each matched row as one column of the
' two-dimensional JISYFDW array, counting rows in OUTCNT, where -1 means none. DJOY06001Z5 must
' run after it. It reads JISYFDW up to OUTCNT, turns each row into one CrLf-terminated record,
' sorts the records by prefecture, insurer number and kind using the keys arrays, and writes them
' in Shift_JIS. Both methods report failure only by rethrowing a wrapped exception.
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' JISYFDWの各行を固定長レコードに編集し、都道府県・保険者番号・区分の順に並べ替えてファイルに書き込む。
    ''' </summary>
    Public Function DJOY06001Z5(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String _
                            , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim OdbR As OdbcDataReader = Nothing

        Dim sWHERE As String = ""
        ' Each key array and ary restarts at one empty slot. When OUTCNT is -1 the loops never
        ' run, and Array.Sort still gets two arrays of equal length.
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

        ' The result becomes True only after the Try block completes. Any failure leaves through
        ' the rethrown exception, so callers never actually receive False.
        DJOY06001Z5 = False
        Dim FPDWK As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is the Japanese Shift_JIS encoding. The False argument below makes the
            ' writer overwrite an existing file at gPATH instead of appending.
            Dim ENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            FPDWK = New System.IO.StreamWriter(gPATH, False, ENC)

            ' Reads every row that DJOY060021 stored, from column 0 up to OUTCNT. If OUTCNT is -1,
            ' the loop body never runs.
            For ix As Integer = 0 To OUTCNT Step 1
                ' Looks up an old insurer code for this insurer and prefecture pair. Both values
                ' are written into the condition without quotes, as numbers.
                Dim sHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, ix) & " and TCD=" & JISYFDW(1, ix))
                ' An old code of "0" counts as no old code, so the current code from column 2 is
                ' used instead.
                If sHCD = "0" Then sHCD = ""
                Dim 保険者番号 As String = If(sHCD <> "", sHCD, JISYFDW(2, ix))

                ' Each body string concatenates a fixed sequence of JISYFDW columns for this row.
                ' The record kind in column 3 later picks one of them. szen alone starts with the
                ' date fields in columns 27 and 28. Any column left unassigned adds nothing to the
                ' string.
                Dim szen As String = (JISYFDW(27, ix) + JISYFDW(28, ix) + JISYFDW(47, ix) +
                                             JISYFDW(77, ix) + JISYFDW(78, ix) + JISYFDW(79, ix) +
                                             JISYFDW(80, ix) + JISYFDW(81, ix) + JISYFDW(82, ix) +
                                             JISYFDW(48, ix) + JISYFDW(83, ix) + JISYFDW(84, ix) +
                                             JISYFDW(85, ix) + JISYFDW(86, ix) + JISYFDW(87, ix) +
                                             JISYFDW(88, ix) + JISYFDW(49, ix) + JISYFDW(89, ix) +
                                             JISYFDW(90, ix) + JISYFDW(91, ix) + JISYFDW(92, ix) +
                                             JISYFDW(93, ix) + JISYFDW(94, ix) + JISYFDW(50, ix) +
                                             JISYFDW(95, ix) + JISYFDW(96, ix) + JISYFDW(97, ix) +
                                             JISYFDW(98, ix) + JISYFDW(99, ix) + JISYFDW(100, ix) +
                                             JISYFDW(51, ix) + JISYFDW(101, ix) + JISYFDW(102, ix) +
                                             JISYFDW(103, ix) + JISYFDW(104, ix) + JISYFDW(105, ix) +
                                             JISYFDW(106, ix) + JISYFDW(52, ix) + JISYFDW(107, ix) +
                                             JISYFDW(108, ix) + JISYFDW(109, ix) + JISYFDW(110, ix) +
                                             JISYFDW(111, ix) + JISYFDW(112, ix) + JISYFDW(53, ix) +
                                             JISYFDW(113, ix) + JISYFDW(114, ix) + JISYFDW(115, ix) +
                                             JISYFDW(116, ix) + JISYFDW(117, ix) + JISYFDW(118, ix) +
                                             JISYFDW(54, ix) + JISYFDW(119, ix) + JISYFDW(120, ix) +
                                             JISYFDW(121, ix) + JISYFDW(122, ix) + JISYFDW(123, ix) +
                                             JISYFDW(124, ix) + JISYFDW(55, ix) + JISYFDW(125, ix) +
                                             JISYFDW(126, ix) + JISYFDW(127, ix) + JISYFDW(128, ix) +
                                             JISYFDW(129, ix) + JISYFDW(130, ix))

                ' sni and sho stop at column 117, while swai runs on to column 130. Like szen,
                ' they share one column order.
                Dim sni As String = (JISYFDW(47, ix) +
                                             JISYFDW(77, ix) + JISYFDW(78, ix) + JISYFDW(79, ix) +
                                             JISYFDW(80, ix) + JISYFDW(81, ix) + JISYFDW(82, ix) +
                                             JISYFDW(48, ix) + JISYFDW(83, ix) + JISYFDW(84, ix) +
                                             JISYFDW(85, ix) + JISYFDW(86, ix) + JISYFDW(87, ix) +
                                             JISYFDW(88, ix) + JISYFDW(49, ix) + JISYFDW(89, ix) +
                                             JISYFDW(90, ix) + JISYFDW(91, ix) + JISYFDW(92, ix) +
                                             JISYFDW(93, ix) + JISYFDW(94, ix) + JISYFDW(50, ix) +
                                             JISYFDW(95, ix) + JISYFDW(96, ix) + JISYFDW(97, ix) +
                                             JISYFDW(98, ix) + JISYFDW(99, ix) + JISYFDW(100, ix) +
                                             JISYFDW(51, ix) + JISYFDW(101, ix) + JISYFDW(102, ix) +
                                             JISYFDW(103, ix) + JISYFDW(104, ix) + JISYFDW(105, ix) +
                                             JISYFDW(106, ix) + JISYFDW(52, ix) + JISYFDW(107, ix) +
                                             JISYFDW(108, ix) + JISYFDW(109, ix) + JISYFDW(110, ix) +
                                             JISYFDW(111, ix) + JISYFDW(112, ix) + JISYFDW(113, ix) +
                                             JISYFDW(114, ix) + JISYFDW(115, ix) + JISYFDW(116, ix) +
                                             JISYFDW(117, ix))

                Dim swai As String = (JISYFDW(47, ix) +
                                             JISYFDW(77, ix) + JISYFDW(78, ix) + JISYFDW(79, ix) +
                                             JISYFDW(80, ix) + JISYFDW(81, ix) + JISYFDW(82, ix) +
                                             JISYFDW(48, ix) + JISYFDW(83, ix) + JISYFDW(84, ix) +
                                             JISYFDW(85, ix) + JISYFDW(86, ix) + JISYFDW(87, ix) +
                                             JISYFDW(88, ix) + JISYFDW(49, ix) + JISYFDW(89, ix) +
                                             JISYFDW(90, ix) + JISYFDW(91, ix) + JISYFDW(92, ix) +
                                             JISYFDW(93, ix) + JISYFDW(94, ix) + JISYFDW(50, ix) +
                                             JISYFDW(95, ix) + JISYFDW(96, ix) + JISYFDW(97, ix) +
                                             JISYFDW(98, ix) + JISYFDW(99, ix) + JISYFDW(100, ix) +
                                             JISYFDW(51, ix) + JISYFDW(101, ix) + JISYFDW(102, ix) +
                                             JISYFDW(103, ix) + JISYFDW(104, ix) + JISYFDW(105, ix) +
                                             JISYFDW(106, ix) + JISYFDW(52, ix) + JISYFDW(107, ix) +
                                             JISYFDW(108, ix) + JISYFDW(109, ix) + JISYFDW(110, ix) +
                                             JISYFDW(111, ix) + JISYFDW(112, ix) + JISYFDW(53, ix) +
                                             JISYFDW(113, ix) + JISYFDW(114, ix) + JISYFDW(115, ix) +
                                             JISYFDW(116, ix) + JISYFDW(117, ix) + JISYFDW(118, ix) +
                                             JISYFDW(54, ix) + JISYFDW(119, ix) + JISYFDW(120, ix) +
                                             JISYFDW(121, ix) + JISYFDW(122, ix) + JISYFDW(123, ix) +
                                             JISYFDW(124, ix) + JISYFDW(55, ix) + JISYFDW(125, ix) +
                                             JISYFDW(126, ix) + JISYFDW(127, ix) + JISYFDW(128, ix) +
                                             JISYFDW(129, ix) + JISYFDW(130, ix))

                Dim sho As String = (JISYFDW(47, ix) +
                                             JISYFDW(77, ix) + JISYFDW(78, ix) + JISYFDW(79, ix) +
                                             JISYFDW(80, ix) + JISYFDW(81, ix) + JISYFDW(82, ix) +
                                             JISYFDW(48, ix) + JISYFDW(83, ix) + JISYFDW(84, ix) +
                                             JISYFDW(85, ix) + JISYFDW(86, ix) + JISYFDW(87, ix) +
                                             JISYFDW(88, ix) + JISYFDW(49, ix) + JISYFDW(89, ix) +
                                             JISYFDW(90, ix) + JISYFDW(91, ix) + JISYFDW(92, ix) +
                                             JISYFDW(93, ix) + JISYFDW(94, ix) + JISYFDW(50, ix) +
                                             JISYFDW(95, ix) + JISYFDW(96, ix) + JISYFDW(97, ix) +
                                             JISYFDW(98, ix) + JISYFDW(99, ix) + JISYFDW(100, ix) +
                                             JISYFDW(51, ix) + JISYFDW(101, ix) + JISYFDW(102, ix) +
                                             JISYFDW(103, ix) + JISYFDW(104, ix) + JISYFDW(105, ix) +
                                             JISYFDW(106, ix) + JISYFDW(52, ix) + JISYFDW(107, ix) +
                                             JISYFDW(108, ix) + JISYFDW(109, ix) + JISYFDW(110, ix) +
                                             JISYFDW(111, ix) + JISYFDW(112, ix) + JISYFDW(113, ix) +
                                             JISYFDW(114, ix) + JISYFDW(115, ix) + JISYFDW(116, ix) +
                                             JISYFDW(117, ix))

                ' Each body is padded with spaces to exactly 924 characters when shorter. A longer
                ' body is left unchanged. Example: six 13-character counts plus two 6-character
                ' dates give 90 characters, followed by 834 spaces.
                If szen.Length < 924 Then szen += New String(" ", 924 - szen.Length)
                If sni.Length < 924 Then sni += New String(" ", 924 - sni.Length)
                If swai.Length < 924 Then swai += New String(" ", 924 - swai.Length)
                If sho.Length < 924 Then sho += New String(" ", 924 - sho.Length)

                ' Header layout: 2-character year, 2-digit prefecture, insurer number of at least
                ' 3 digits, 2-character kind, 6-character creation date, DIV digit. With a
                ' one-digit DIV the header is 16 characters. Adding 84 spaces and the
                ' 924-character body gives 1024 characters before CrLf.
                Dim ss As String = ""
                ss = ""
                ss += JISYFDW(0, ix) '年度
                ss += JISYFDW(1, ix) 'ＪコードＪ1
                ' Val drops leading zeros and the "000" format puts them back. Example: "007"
                ' becomes 7, which becomes "007".
                ss += Val(保険者番号).ToString("000") '※ＪコードＪ23
                ss += JISYFDW(3, ix) 'ＪコードＪ4 ＪコードＪ8②
                ss += JISYFDW(4, ix) 'ＪコードＴ1~ ＪコードＴ4①
                ss += JISYFDW(5, ix) 'ＪコードＴ5 ＪコードＴ5

                ss += New String(" ", 84) 'ＪコードＴ6～ ＪコードＴ8 ダミー項目

                ' Kind "01" uses szen, "02" sni, "03" swai and "04" sho. Any other kind gets no
                ' body at all. DJOY060021 always stores "01", so its rows use szen.
                ss += If(JISYFDW(3, ix) = "01", szen,
                        If(JISYFDW(3, ix) = "02", sni,
                        If(JISYFDW(3, ix) = "03", swai,
                        If(JISYFDW(3, ix) = "04", sho, ""))))

                ss += ControlChars.CrLf

                ' ReDim Preserve grows each array by one slot while keeping the earlier entries.
                ' keys0, keys4 and keys5 get no value here, so their new slots stay Nothing.
                ReDim Preserve keys0(ix)
                ReDim Preserve keys1(ix)
                ReDim Preserve keys2(ix)
                ReDim Preserve keys3(ix)
                ReDim Preserve keys4(ix)
                ReDim Preserve keys5(ix)

                ReDim Preserve ary(ix)

                keys1(ix) = JISYFDW(1, ix)
                ' The sort key uses the same three-digit insurer number that was written into the
                ' record. A substituted old code therefore sorts by its own value.
                keys2(ix) = Val(保険者番号).ToString("000")
                keys3(ix) = JISYFDW(3, ix)

                ary(ix) = ss
            Next ix

            ' Concatenating with & treats Nothing as an empty string. keys0 therefore ends up as
            ' prefecture, insurer and kind joined together, for example "13" + "042" + "01" giving
            ' "1304201". Fixed field widths make this string order match field-by-field order.
            For ix As Integer = 0 To OUTCNT Step 1

                keys0(ix) = keys0(ix) & keys1(ix)
                keys0(ix) = keys0(ix) & keys2(ix)
                keys0(ix) = keys0(ix) & keys3(ix)
                keys0(ix) = keys0(ix) & keys4(ix)
                keys0(ix) = keys0(ix) & keys5(ix)

            Next ix

            ' Array.Sort reorders ary in step with keys0. It is not a stable sort, so records with
            ' identical keys keep no guaranteed relative order.
            Array.Sort(keys0, ary)

            For ix As Integer = 0 To OUTCNT Step 1
                ' Empty entries are skipped, such as the one initial slot left when nothing was
                ' read. Each non-empty record already ends with CrLf.
                If ary(ix) <> "" Then FPDWK.Write(ary(ix))
            Next ix

            FPDWK.Close()

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY06001Z5 " & ex.Message, ex)
        Finally
            ' Dispose after Close has no further effect. It is needed on the exception path, where
            ' Close was never reached.
            If FPDWK IsNot Nothing Then
                FPDWK.Dispose()
            End If

            ' This block also runs after an exception. When no rows were loaded, the empty file
            ' just created is removed. Otherwise JISCNT adds OUTCNT + 1, the number of records.
            If OUTCNT = -1 And IO.File.Exists(gPATH) = True Then

                IO.File.Delete(gPATH)

            Else

                JISCNT = JISCNT + OUTCNT + 1

            End If
            If OdbR IsNot Nothing Then
                OdbR.Dispose()
            End If
        End Try

        DJOY06001Z5 = True
    End Function

    ''' <summary>
    ''' Loads the qualifying JISY07001 rows into JISYFDW, one array column per row, for DJOY06001Z5
    ''' to format. It resets OUTCNT and JISYFDW on every call.
    ''' </summary>
    Public Function DJOY060021(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim OdbR As OdbcDataReader = Nothing
        Dim sWHERE As String = ""

        ' OUTCNT holds the index of the last stored row. -1 means no row was found, and
        ' DJOY06001Z5 relies on that value.
        OUTCNT = -1
        ' Rows are the second dimension because ReDim Preserve can resize only the last dimension
        ' of an array. The 201 fields per row form the first dimension.
        ReDim JISYFDW(200, 0)

        sWHERE = "Select "
        sWHERE += " tb1.NENDO As tb1_NENDO"
        sWHERE += ", tb1.TCD As tb1_TCD"
        sWHERE += ", tb1.HCD As tb1_HCD"
        sWHERE += ", tb1.J0011 As tb1_J0011"
        sWHERE += ", tb1.J0012 As tb1_J0012"
        sWHERE += ", tb1.J0015 As tb1_J0015"
        sWHERE += ", tb1.J0019 As tb1_J0019"
        sWHERE += ", tb1.J0022 As tb1_J0022"
        sWHERE += ", tb1.J1212 As tb1_J1212"
        sWHERE += ", tb1.J1217 As tb1_J1217"
        sWHERE += ", tb1.J1218 As tb1_J1218"

        sWHERE += " from JISY07001 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture. Both branches require
        ' the insurer to exist in 保険者マスタ and to have J_FPD = 1 in 報告マスタ. They also exclude codes
        ' 901 to 914 and require DIV = 01.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled before being embedded in the SQL. The
            ' prefecture code goes through Val, so non-numeric text becomes 0.
            sWHERE += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                          & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" _
                          & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                          & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                          & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                          & "  and   tb1.DIV=01"

        Else
            sWHERE += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                          & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " _
                          & " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "" _
                          & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                          & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                          & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                          & "  and   tb1.DIV=01 "

        End If

        DJOY060021 = False
        Try

            OdbR = dbj.ExecuteSql2(sWHERE)

            If OdbR.HasRows = True Then
                '  データあり

                While OdbR.Read()

                    Dim wym As DateTime = CDate(OdbR.Item("tb1_NENDO"))

                    OUTCNT = OUTCNT + 1
                    ' Each row grows the second dimension by one while preserving all earlier
                    ' rows.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the two-digit year of the parsed NENDO value is kept.
                    JISYFDW(0, OUTCNT) = (Date.Parse(OdbR.Item("tb1_NENDO"))).ToString("yy") '年度
                    ' Prefecture and insurer codes are zero-padded to 2 and 3 digits. Example: TCD
                    ' 1 becomes "01" and HCD 7 becomes "007".
                    JISYFDW(1, OUTCNT) = Val(OdbR.Item("tb1_TCD")).ToString("00") 'ＪコードＪ1
                    JISYFDW(2, OUTCNT) = Val(OdbR.Item("tb1_HCD")).ToString("000") '※ＪコードＪ23
                    ' Every row loaded here is marked as kind "01", which selects the szen body
                    ' when the record is built.
                    JISYFDW(3, OUTCNT) = "01" 'ＪコードＪ4 ＪコードＪ8②
                    ' Today's date is used, so the same data produces a different header on a
                    ' different day.
                    JISYFDW(4, OUTCNT) = (Date.Today).ToString("yyMMdd") 'ＪコードＴ1~ ＪコードＴ4①
                    ' The DIV value from 保険者マスタ is reduced by Val to a number and written without
                    ' padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbR.Item("tb1_HCD") & " and TCD=" & OdbR.Item("tb1_TCD"))).ToString("0") 'ＪコードＴ5 ＪコードＴ5

                    ' Column 6 holds the same 84-space filler that DJOY06001Z5 appends directly.
                    JISYFDW(6, OUTCNT) = New String(" ", 84) 'ＪコードＴ6～ ＪコードＴ8 ダミー項目

                    '  被保険者（一般＋退職）の年度内で取得した延べ人数（前期）（単位:人）← JISY07001.J0011
                    If OdbR.Item("tb1_J0011") >= 0 Then JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J0011"))).ToString("000000000000") Else JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J0011"))).ToString("000000000000")

                    ' A date is converted with GetWareki2 in "JJMMdd" form. A NULL date becomes
                    ' "000000", which keeps the field at six characters.
                    If IsDBNull(OdbR("tb1_J0012")) = False Then JISYFDW(27, OUTCNT) = GetWareki2(OdbR.Item("tb1_J0012"), "JJMMdd") Else JISYFDW(27, OUTCNT) = "000000"

                    '  被保険者（一般＋退職）の年度内で資格喪失した延べ人数（前期）（単位:人）← JISY07001.J0015
                    If OdbR.Item("tb1_J0015") >= 0 Then JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J0015"))).ToString("000000000000") Else JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J0015"))).ToString("000000000000")

                    ' Column 28 takes its date from J0012, the same source as column 27.
                    If IsDBNull(OdbR("tb1_J0012")) = False Then JISYFDW(28, OUTCNT) = GetWareki2(OdbR.Item("tb1_J0012"), "JJMMdd") Else JISYFDW(28, OUTCNT) = "000000"

                    If IsDBNull(OdbR("tb1_J0019")) = False Then JISYFDW(29, OUTCNT) = GetWareki2(OdbR.Item("tb1_J0019"), "JJMMdd") Else JISYFDW(29, OUTCNT) = "000000"

                    If OdbR.Item("tb1_J0022") >= 0 Then JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J0022"))).ToString("000000000000") Else JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J0022"))).ToString("000000000000")
                    ' Column 30 repeats the J0019 date stored in column 29.
                    If IsDBNull(OdbR("tb1_J0019")) = False Then JISYFDW(30, OUTCNT) = GetWareki2(OdbR.Item("tb1_J0019"), "JJMMdd") Else JISYFDW(30, OUTCNT) = "000000"
                    If OdbR.Item("tb1_J1212") >= 0 Then JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J1212"))).ToString("000000000000") Else JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J1212"))).ToString("000000000000")
                    If OdbR.Item("tb1_J1217") >= 0 Then JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J1217"))).ToString("000000000000") Else JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J1217"))).ToString("000000000000")

                    If OdbR.Item("tb1_J1218") >= 0 Then JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J1218"))).ToString("000000000000") Else JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbR.Item("tb1_J1218"))).ToString("000000000000")

                End While
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("DJOY060021 " & ex.Message, ex)
        Finally

            ' Runs on success and failure alike, so the reader is released even when a row fails
            ' to convert.
            If OdbR IsNot Nothing Then
                OdbR.Dispose()
            End If

        End Try

        DJOY060021 = True

    End Function

End Class
