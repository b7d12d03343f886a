' Reads the JISY08F31C rows with DIV 35 for a year range and one prefecture, optionally one
' insurer, and turns each into a record of fixed-width text fields appended to the shared JISYFDW
' array. For each main row, two follow-up queries fetch a DIV 36 row from the same table and a row
' from JISY08F32C with the same year, prefecture and insurer. Values missing from those lookups
' fall back to their start values. Each record adds one column to JISYFDW through the shared
' OUTCNT counter, so records from earlier calls are kept and new ones follow them.
Partial Public Class FPDCLASSjH30

    '集計処理
    Public Function DJOY07033F08(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SQL As String = ""
        Dim SQL2 As String = ""
        ' Reader over the main rows; it stays open for the whole loop while both detail queries
        ' run against dbj.
        Dim rsdjH30 As Odbc.OdbcDataReader = Nothing
        ' Shared by both detail queries in each pass; every new query disposes the previous reader
        ' first, and the Finally block disposes whichever one is left.
        Dim rsDtl As Odbc.OdbcDataReader = Nothing

        ' Main query: the DIV 35 values J0001 to J0019, which feed fields 47 and 77 to 84 of each
        ' record.
        SQL = "Select "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ", tb1.TCD As tb1_TCD"
        SQL &= ", tb1.HCD As tb1_HCD"
        SQL &= ", tb1.J0001 As tb1_J0001"
        SQL &= ", tb1.J0011 As tb1_J0011"
        SQL &= ", tb1.J0012 As tb1_J0012"
        SQL &= ", tb1.J0013 As tb1_J0013"
        SQL &= ", tb1.J0014 As tb1_J0014"
        SQL &= ", tb1.J0015 As tb1_J0015"
        SQL &= ", tb1.J0017 As tb1_J0017"
        SQL &= ", tb1.J0018 As tb1_J0018"
        SQL &= ", tb1.J0019 As tb1_J0019"
        SQL &= ", tb1.NENDO  As tb1_NENDO "
        SQL &= ", tb1.TCD  As tb1_TCD "
        SQL &= ", tb1.HCD  As tb1_HCD "
        SQL &= " from JISY08F31C As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise the two
        ' branches differ only by the added HCD condition.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL &= " where "
            ' Years are compared as quoted text, with single quotes doubled so a quote in the
            ' input stays inside the literal.
            SQL &= " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            ' Val turns the prefecture number into a number placed unquoted in the SQL; text that
            ' does not start with digits becomes 0.
            SQL &= "   and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            SQL &= "  and  " & " tb1.DIV=35"
            SQL &= " and "
            ' Keeps only insurers listed in 保険者マスタ for the same prefecture whose 報告マスタ J_FPD is 1;
            ' when the subquery finds no row its result is NULL and the row is dropped.
            SQL &= "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD)"
            SQL &= "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1"
            ' Insurer codes 901 through 914 are excluded, compared as text.
            SQL &= " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQL &= " where "
            SQL &= " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            SQL &= "   and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' The insurer number also goes through Val, so leading zeros are dropped before the
            ' numeric comparison, e.g. "012" becomes 12.
            SQL &= "   and  " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            SQL &= "   and  " & " tb1.DIV=35"
            SQL &= " and "
            SQL &= "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD)"
            SQL &= "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1"
            SQL &= " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " "
        End If

        ' The result stays False until the loop ends; any failure goes to the Catch and is
        ' rethrown, so callers see either True or an exception.
        DJOY07033F08 = False

        Try
            rsdjH30 = dbj.ExecuteSql2(SQL)
            ' With no matching rows the loop is skipped, nothing is added to JISYFDW and the
            ' function still returns True.
            If rsdjH30.HasRows = True Then
                Do Until rsdjH30.Read = False
                    ' NENDO is converted to a Date so the lookups below can write it in one fixed
                    ' yyyy/MM/dd form.
                    Dim 年度 As Date
                    年度 = rsdjH30("tb1_NENDO")
                    SQL2 = ""
                    SQL2 &= "SELECT "
                    SQL2 &= " t1.J0001 As t1_J0001"
                    SQL2 &= ",t1.J0011 As t1_J0011"
                    SQL2 &= ",t1.J0012 As t1_J0012"
                    SQL2 &= ",t1.J0013 As t1_J0013"
                    SQL2 &= ",t1.J0014 As t1_J0014"
                    SQL2 &= ",t1.J0015 As t1_J0015"
                    SQL2 &= ",t1.J0017 As t1_J0017"
                    SQL2 &= ",t1.J0018 As t1_J0018"
                    SQL2 &= ",t1.J0019 As t1_J0019"
                    SQL2 &= " FROM JISY08F31C As t1"
                    SQL2 &= " WHERE "
                    ' The detail lookups match NENDO by that text, e.g. 2018/04/01.
                    SQL2 &= " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "'"
                    SQL2 &= " AND t1.TCD=" & rsdjH30("tb1_TCD")
                    SQL2 &= " AND t1.HCD=" & rsdjH30("tb1_HCD")
                    ' DIV 36 supplies the detail values for fields 48 and 85 to 92.
                    SQL2 &= " AND t1.DIV=1+35"
                    ' Disposes the previous pass's reader before replacing it.
                    If rsDtl IsNot Nothing Then rsDtl.Dispose()
                    rsDtl = dbj.ExecuteSql2(SQL2)

                    ' Elements keep their start value when no detail row exists or a column is NULL.
                    Dim vsdjH30(9) As String
                    ' Only indices 1 to 5, 7 and 8 start at "0"; index 0 (J0001) and index 6
                    ' (J0017) start as Nothing, and index 9 is not used.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        vsdjH30(k) = "0"
                    Next

                    ' Only the first detail row is read; any further rows for the same key are
                    ' ignored.
                    If rsDtl.HasRows = True Then
                        rsDtl.Read()
                        If IsDBNull(rsDtl("t1_J0001")) = False Then
                            vsdjH30(0) = rsDtl("t1_J0001")
                        End If
                        If IsDBNull(rsDtl("t1_J0011")) = False Then
                            vsdjH30(1) = rsDtl("t1_J0011")
                        End If
                        If IsDBNull(rsDtl("t1_J0012")) = False Then
                            vsdjH30(2) = rsDtl("t1_J0012")
                        End If
                        If IsDBNull(rsDtl("t1_J0013")) = False Then
                            vsdjH30(3) = rsDtl("t1_J0013")
                        End If
                        If IsDBNull(rsDtl("t1_J0014")) = False Then
                            vsdjH30(4) = rsDtl("t1_J0014")
                        End If
                        If IsDBNull(rsDtl("t1_J0015")) = False Then
                            vsdjH30(5) = rsDtl("t1_J0015")
                        End If
                        If IsDBNull(rsDtl("t1_J0017")) = False Then
                            vsdjH30(6) = rsDtl("t1_J0017")
                        End If
                        If IsDBNull(rsDtl("t1_J0018")) = False Then
                            vsdjH30(7) = rsDtl("t1_J0018")
                        End If
                        If IsDBNull(rsDtl("t1_J0019")) = False Then
                            vsdjH30(8) = rsDtl("t1_J0019")
                        End If

                    End If
                    SQL2 = ""
                    SQL2 &= "SELECT "
                    SQL2 &= " t1.J4501 As t1_J4501"
                    SQL2 &= ",t1.J4502 As t1_J4502"
                    SQL2 &= ",t1.J4503 As t1_J4503"
                    SQL2 &= ",t1.J4504 As t1_J4504"
                    SQL2 &= ",t1.J4505 As t1_J4505"
                    SQL2 &= ",t1.J4508 As t1_J4508"
                    SQL2 &= ",t1.J4509 As t1_J4509"
                    ' JISY08F32C is matched on year, prefecture and insurer only, with no DIV
                    ' condition, and its values feed fields 93 to 99.
                    SQL2 &= " FROM JISY08F32C As t1"
                    SQL2 &= " WHERE "
                    SQL2 &= " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "'"
                    SQL2 &= " AND t1.TCD=" & rsdjH30("tb1_TCD")
                    SQL2 &= " AND t1.HCD=" & rsdjH30("tb1_HCD")
                    If rsDtl IsNot Nothing Then rsDtl.Dispose()
                    rsDtl = dbj.ExecuteSql2(SQL2)

                    ' Elements keep their start value when JISY08F32C has no row for this year and insurer
                    ' or a column is NULL.
                    Dim vsdjH30_2(7) As String
                    ' All seven used elements start at "0"; index 7 is not used.
                    For k As Integer = 0 To 6
                        vsdjH30_2(k) = "0"
                    Next
                    If rsDtl.HasRows = True Then
                        rsDtl.Read()
                        If IsDBNull(rsDtl("t1_J4501")) = False Then
                            vsdjH30_2(0) = rsDtl("t1_J4501")
                        End If
                        If IsDBNull(rsDtl("t1_J4502")) = False Then
                            vsdjH30_2(1) = rsDtl("t1_J4502")
                        End If
                        If IsDBNull(rsDtl("t1_J4503")) = False Then
                            vsdjH30_2(2) = rsDtl("t1_J4503")
                        End If
                        If IsDBNull(rsDtl("t1_J4504")) = False Then
                            vsdjH30_2(3) = rsDtl("t1_J4504")
                        End If
                        If IsDBNull(rsDtl("t1_J4505")) = False Then
                            vsdjH30_2(4) = rsDtl("t1_J4505")
                        End If
                        If IsDBNull(rsDtl("t1_J4508")) = False Then
                            vsdjH30_2(5) = rsDtl("t1_J4508")
                        End If
                        If IsDBNull(rsDtl("t1_J4509")) = False Then
                            vsdjH30_2(6) = rsDtl("t1_J4509")
                        End If

                    End If

                    ' Copies the array elements into one named local per source column for the
                    ' formatting below.
                    Dim v0001 As String = vsdjH30(0)
                    Dim v0011 As String = vsdjH30(1)
                    Dim v0012 As String = vsdjH30(2)
                    Dim v0013 As String = vsdjH30(3)
                    Dim v0014 As String = vsdjH30(4)
                    Dim v0015 As String = vsdjH30(5)
                    Dim v0017 As String = vsdjH30(6)
                    Dim v0018 As String = vsdjH30(7)
                    Dim v0019 As String = vsdjH30(8)

                    Dim v4501 As String = vsdjH30_2(0)
                    Dim v4502 As String = vsdjH30_2(1)
                    Dim v4503 As String = vsdjH30_2(2)
                    Dim v4504 As String = vsdjH30_2(3)
                    Dim v4505 As String = vsdjH30_2(4)
                    Dim v4508 As String = vsdjH30_2(5)
                    Dim v4509 As String = vsdjH30_2(6)

                    ' OUTCNT lives outside this method and is not reset here, so each call appends
                    ' after the records already collected; a run's first record lands at column
                    ' OUTCNT + 1.
                    OUTCNT += 1
                    ' Preserve can only grow the last dimension, so the record number is the
                    ' second index and the 201 field slots (0 to 200) are the first.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO, e.g. 2018/04/01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(rsdjH30("tb1_NENDO")).ToString("yy")                                        'Ｈ年度

                    ' Zero-padded codes: TCD 7 becomes "07", HCD 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(rsdjH30("tb1_TCD")).ToString("00")                               '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(rsdjH30("tb1_HCD")).ToString("000")                               '保険者番号
                    JISYFDW(3, OUTCNT) = "08"                                                                                '給付区分
                    ' Today's date as yyMMdd, so the same data run on different days yields
                    ' different records.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                                                                '集計年月
                    ' Refer2 looks up DIV in 保険者マスタ for this insurer and prefecture; Val and
                    ' format "0" write it as a whole number without leading zeros.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsdjH30("tb1_HCD") & " and TCD=" & rsdjH30("tb1_TCD"))).ToString("0")                '保険者区分
                    ' Field 6 is 84 spaces; fields 7 to 46, 49 to 76 and 100 to 200 are not set in
                    ' this method.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Pads J0001 on the right with spaces until LenB reaches 10, e.g. a LenB of 4
                    ' adds 6 spaces; values with LenB of 10 or more are left as they are.
                    JISYFDW(47, OUTCNT) = If(LenB(rsdjH30("tb1_J0001")) < 10, rsdjH30("tb1_J0001") & New String(" "c, 10 - LenB(rsdjH30("tb1_J0001"))), rsdjH30("tb1_J0001"))        '資格年度始めから
                    ' Signed 13-character number: "0" plus 12 zero-padded digits when zero or
                    ' positive, "-" plus the digits of the absolute value when negative, e.g. 1234
                    ' gives "0000000001234" and -56 gives "-000000000056"; the integer format
                    ' rounds away fractions, and a magnitude above 12 digits makes the field
                    ' longer.
                    JISYFDW(77, OUTCNT) = If(rsdjH30("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rsdjH30("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rsdjH30("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rsdjH30("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rsdjH30("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, keeping five decimal places as
                    ' digits, e.g. 0.12345 becomes "0000000012345".
                    JISYFDW(82, OUTCNT) = If(rsdjH30("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(rsdjH30("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rsdjH30("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsdjH30("tb1_J0019"))).ToString("000000000000"))

                    ' Same padding and number formats as fields 47 and 77 to 84, applied to the
                    ' DIV 36 values; a column with no row or NULL goes through as its start value.
                    JISYFDW(48, OUTCNT) = If(LenB(v0001) < 10, v0001 & New String(" "c, 10 - LenB(v0001)), v0001)        '被保険者＿数＿総数
                    JISYFDW(85, OUTCNT) = If(v0011 >= 0, "0" & Math.Abs(Decimal.Parse(v0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(v0012 >= 0, "0" & Math.Abs(Decimal.Parse(v0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(v0013 >= 0, "0" & Math.Abs(Decimal.Parse(v0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(v0014 >= 0, "0" & Math.Abs(Decimal.Parse(v0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(v0015 >= 0, "0" & Math.Abs(Decimal.Parse(v0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v0015)).ToString("000000000000"))
                    ' Scaled by 100000 like field 82.
                    JISYFDW(90, OUTCNT) = If(v0017 >= 0, "0" & Math.Abs(Decimal.Parse(v0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(v0018 >= 0, "0" & Math.Abs(Decimal.Parse(v0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(v0019 >= 0, "0" & Math.Abs(Decimal.Parse(v0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v0019)).ToString("000000000000"))

                    ' Fields 93 to 99 use the same signed format for the JISY08F32C values; when
                    ' that table had no row they are all "0000000000000".
                    JISYFDW(93, OUTCNT) = If(v4501 >= 0, "0" & Math.Abs(Decimal.Parse(v4501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v4501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(v4502 >= 0, "0" & Math.Abs(Decimal.Parse(v4502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v4502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(v4503 >= 0, "0" & Math.Abs(Decimal.Parse(v4503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v4503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(v4504 >= 0, "0" & Math.Abs(Decimal.Parse(v4504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v4504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(v4505 >= 0, "0" & Math.Abs(Decimal.Parse(v4505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v4505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(v4508 >= 0, "0" & Math.Abs(Decimal.Parse(v4508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v4508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(v4509 >= 0, "0" & Math.Abs(Decimal.Parse(v4509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v4509)).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as the inner
            ' exception.
            Throw New Exception("DJOY07033F08 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, releasing both readers.
            If rsDtl IsNot Nothing Then rsDtl.Dispose()
            If rsdjH30 IsNot Nothing Then
                rsdjH30.Dispose()
            End If
        End Try

        ' Reached only when the loop finished without an exception.
        DJOY07033F08 = True
    End Function
End Class
