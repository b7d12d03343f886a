' Exports annual report rows from JISY07021 for one prefecture, a year range and optionally one
' insurer into a Shift_JIS text file of fixed-width records, one record per row. DJOY06021Z builds
' the SQL, reads rows through dbj.ExecuteSql2, and looks up each insurer's old number and DIV in
' 保険者マスタ through Refer and Refer2. Each record is a header block, nine four-field groups and two
' trailing amounts. The method shares the counters OUTCNT and JISCNT with the rest of the class:
' OUTCNT is reset on each call and, when rows were written, added into JISCNT. An output file that
' received no rows is deleted, so callers should expect no file in that case.
Partial Public Class FPDCLASSjH30

    ' 平成23年度以降 事業年報
    ''' <summary>
    ''' 平成23年度以降 事業年報(JOY0602)
    ''' </summary>
    ''' <param name="gPATH">作成ファイルパス</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県</param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">保険者</param>
    Public Function DJOY06021Z( _
                        ByVal g開始年度 As String, _
                        ByVal g終了年度 As String, _
                        ByVal gPATH As String, _
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                        ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                        ) As Boolean
        Dim strSQL As String
        ' The reader and writer are declared outside Try so the Finally block can dispose them
        ' even when opening either one fails.
        Dim OdrDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim DT As System.IO.StreamWriter = Nothing
        Dim strNENDO As String
        Dim strRec1 As String
        strSQL = ""
        ' Selects NENDO, TCD and HCD. For each suffix 01 to 09 it then selects J2001nn, J2041nn,
        ' J2044nn and J2045nn, in the same order the record builder consumes them; the tb1_
        ' aliases are the names read back from the reader.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J200108 as tb1_J200108"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J200109 as tb1_J200109"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"
        ' J2201 and J2205 are read once per row and become the last two signed fields of the
        ' record.
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & " from JISY07021 as tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise the extra HCD
        ' condition narrows the query to one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years are quoted with single quotes doubled, but the prefecture goes through
            ' Val, so "13" becomes 13, "07" becomes 7 and non-numeric text becomes 0. A row must
            ' also exist in 保険者マスタ, have J_FPD = 1 in 報告マスタ, have an HCD outside 901 to 914 and
            ' have DIV = 02.
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and " & "  tb1.DIV=02"
        Else
            ' This is the same filter as the branch above plus tb1.HCD = Val(insurer), so an
            ' insurer given as "012" is matched as 12.
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" & "  and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and " & "  tb1.DIV=02 "
        End If
        ' Sorting by TCD and then HCD fixes the order of the records in the file.
        strSQL = strSQL & " ORDER BY TCD ASC , HCD ASC "

        ' The function either returns True at its end or throws from the Catch block; this False
        ' only holds while the body runs.
        DJOY06021Z = False

        Try
            '対象データカウンタ
            OUTCNT = 0

            ' Code page 932 is Shift_JIS, and every record is encoded with it.
            Dim SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' False opens gPATH for overwrite rather than append, so a rerun replaces the previous
            ' file.
            DT = New System.IO.StreamWriter(gPATH, False, SJIS)

            ' dbj.ExecuteSql2 returns a reader over the query, which stays open until the Finally
            ' block.
            OdrDR = dbj.ExecuteSql2(strSQL)
            ' With no rows the loop is skipped and OUTCNT stays 0, so the Finally block deletes
            ' the file just created.
            If OdrDR.HasRows Then
                ' Read returns False after the last row, which ends the loop.
                Do Until OdrDR.Read = False

                    ' The converted value is not used later, but CDate throws if NENDO cannot be
                    ' read as a date, which ends the export through the Catch block.
                    strNENDO = CDate(OdrDR("tb1_NENDO"))

                    ' 2011/05/13　経過年数が0年の場合設定されていない旧保険者番号にて出力されているため0の場合旧保険者番号を空とする
                    Dim strBuDf As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & OdrDR("tb1_HCD") & " and TCD=" & OdrDR("tb1_TCD"))
                    If strBuDf = "0" Then
                        strBuDf = ""
                    End If

                    ' A present old insurer number replaces HCD in the header. For example, HCD 12
                    ' with OLDHCD 5 writes 005, while an OLDHCD of 0 or empty writes 012.
                    Dim str保険者番号 As String = If(strBuDf <> "", strBuDf, OdrDR("tb1_HCD"))

                    strRec1 = ""
                    ' The header block is 100 characters: a two-digit year from NENDO, TCD as 2
                    ' digits, the insurer as 3 digits, the constant 01, the run day as yyMMdd, DIV
                    ' from 保険者マスタ as one digit, then 84 spaces. For example, year 2012, TCD 13 and
                    ' insurer 5 give a header beginning 121300501.
                    strRec1 = strRec1 &
                                DateTime.Parse(OdrDR("tb1_NENDO")).ToString("yy") &
                                Val(OdrDR("tb1_TCD")).ToString("00") & Val(str保険者番号).ToString("000") &
                                "01" &
                                System.DateTime.Today.ToString("yyMMdd") &
                                Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdrDR("tb1_HCD") & " and TCD=" & OdrDR("tb1_TCD"))).ToString("0") &
                                New String(" ", 84)


                    ' Each of the nine groups is 49 characters: J2001nn padded with spaces to 10
                    ' as measured by LenB, then three 13-character numbers. Longer J2001nn text is
                    ' kept whole rather than cut. A signed number is 0 or - followed by the
                    ' 12-digit absolute value, so 345 becomes 0000000000345 and -345 becomes
                    ' -000000000345. J2044nn is scaled by 100000 and always gets a leading 0, so
                    ' its sign is dropped: 0.12345 gives 0000000012345. Digits beyond 12 are not
                    ' cut, so a larger magnitude lengthens the record.
                    strRec1 = strRec1 &
                                If(LenB(OdrDR("tb1_J200101")) < 10, OdrDR("tb1_J200101") & New String(" ", 10 - LenB(OdrDR("tb1_J200101"))), OdrDR("tb1_J200101")) &
                                If(OdrDR("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204101"))).ToString("000000000000")) &
                                "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204401") * 100000)).ToString("000000000000").ToString &
                                If(OdrDR("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204501"))).ToString("000000000000")) &
                                If(LenB(OdrDR("tb1_J200102")) < 10, OdrDR("tb1_J200102") & New String(" ", 10 - LenB(OdrDR("tb1_J200102"))), OdrDR("tb1_J200102")) &
                                If(OdrDR("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204102"))).ToString("000000000000")) &
                                "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204402") * 100000)).ToString("000000000000").ToString() &
                                If(OdrDR("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204502"))).ToString("000000000000")) &
                                If(LenB(OdrDR("tb1_J200103")) < 10, OdrDR("tb1_J200103") & New String(" ", 10 - LenB(OdrDR("tb1_J200103"))), OdrDR("tb1_J200103")) &
                                If(OdrDR("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204103"))).ToString("000000000000")) &
                                "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204403") * 100000)).ToString("000000000000").ToString() &
                                If(OdrDR("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204503"))).ToString("000000000000")) &
                                If(LenB(OdrDR("tb1_J200104")) < 10, OdrDR("tb1_J200104") & New String(" ", 10 - LenB(OdrDR("tb1_J200104"))), OdrDR("tb1_J200104")) &
                                If(OdrDR("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204104"))).ToString("000000000000")) &
                                "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204404") * 100000)).ToString("000000000000").ToString() &
                                If(OdrDR("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204504"))).ToString("000000000000")) &
                                If(LenB(OdrDR("tb1_J200105")) < 10, OdrDR("tb1_J200105") & New String(" ", 10 - LenB(OdrDR("tb1_J200105"))), OdrDR("tb1_J200105")) &
                                If(OdrDR("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204105"))).ToString("000000000000")) &
                                "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204405") * 100000)).ToString("000000000000").ToString() &
                                If(OdrDR("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204505"))).ToString("000000000000")) &
                                If(LenB(OdrDR("tb1_J200106")) < 10, OdrDR("tb1_J200106") & New String(" ", 10 - LenB(OdrDR("tb1_J200106"))), OdrDR("tb1_J200106")) &
                                If(OdrDR("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204106"))).ToString("000000000000")) &
                                "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204406") * 100000)).ToString("000000000000").ToString() &
                                If(OdrDR("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204506"))).ToString("000000000000")) &
                                If(LenB(OdrDR("tb1_J200107")) < 10, OdrDR("tb1_J200107") & New String(" ", 10 - LenB(OdrDR("tb1_J200107"))), OdrDR("tb1_J200107")) &
                                If(OdrDR("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204107"))).ToString("000000000000")) &
                                "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204407") * 100000)).ToString("000000000000").ToString() &
                                If(OdrDR("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204507"))).ToString("000000000000")) &
                                If(LenB(OdrDR("tb1_J200108")) < 10, OdrDR("tb1_J200108") & New String(" ", 10 - LenB(OdrDR("tb1_J200108"))), OdrDR("tb1_J200108")) &
                                If(OdrDR("tb1_J204108") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204108"))).ToString("000000000000")) &
                                "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204408") * 100000)).ToString("000000000000").ToString() &
                                If(OdrDR("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204508"))).ToString("000000000000")) &
                                If(LenB(OdrDR("tb1_J200109")) < 10, OdrDR("tb1_J200109") & New String(" ", 10 - LenB(OdrDR("tb1_J200109"))), OdrDR("tb1_J200109")) &
                                If(OdrDR("tb1_J204109") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204109"))).ToString("000000000000")) &
                                "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204409") * 100000)).ToString("000000000000").ToString() &
                                If(OdrDR("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J204509"))).ToString("000000000000")) &
                                If(OdrDR("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J2201"))).ToString("000000000000")) &
                                If(OdrDR("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(OdrDR("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrDR("tb1_J2205"))).ToString("000000000000")) &
                                New String(" ", 457) &
                                vbCrLf

                    ' With every field at its nominal width, a record is 100 + 9 × 49 + 2 × 13 +
                    ' 457 = 1024 characters, followed by CRLF.
                    DT.Write(strRec1)
                    ' OUTCNT counts the written records, and the Finally block uses it to decide
                    ' between deleting the file and adding to JISCNT.
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' Close flushes the buffered Shift_JIS text; the Dispose in Finally covers the paths
            ' that do not reach this line.
            DT.Close()
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers can see which export failed.
            Throw New Exception("DJOY06021Z " & ex.Message, ex)
        Finally
            ' This runs on success and on failure alike, so the file handle is released before the
            ' delete below.
            If Not DT Is Nothing Then DT.Dispose()
            ' A run that wrote no records leaves no file behind; otherwise its record count is
            ' added to the running total JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, after the file handling.
            If Not OdrDR Is Nothing Then OdrDR.Dispose()
        End Try

        ' This is reached only when no exception was thrown.
        DJOY06021Z = True

    End Function

End Class
