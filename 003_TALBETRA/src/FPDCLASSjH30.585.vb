' Builds fixed-layout output records of type "06" from report data. One query selects DIV 26 rows
' of JISY08F21B for a year range and prefecture, and optionally one insurer. For each of those
' rows, two follow-up queries fetch the matching DIV 27 row of the same table and the matching
' JISY08F22B row. The three sets of values are written as padded text and signed 13-character
' numbers into a new column of the shared JISYFDW array, whose used width is the shared counter
' OUTCNT. NumericCode5 checks the codes that go into the SQL without quotes.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.DateAndTime
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one JISYFDW column per qualifying row and leaves earlier columns in place, so
    ''' repeated calls keep adding after the previous OUTCNT. The year bounds are compared as quoted
    ''' text, the prefecture code must parse as a whole number, and an empty insurer code means
    ''' every insurer.
    ''' </summary>
    Public Function DJOY07026F06(g開始年度 As String _
                           , g終了年度 As String _
                           , gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                           , gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The main reader stays open for the whole loop while db_reader2 is reopened for each row,
        ' so both are released only in Finally.
        Dim db_reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim db_reader2 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        ' The tb1_ aliases are the names read back through db_reader below, so renaming one here
        ' means changing every lookup that uses it.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        strSQL += " from JISY08F21B As tb1 "
        ' Nothing also equals "" under VB string comparison, so a missing insurer code selects
        ' every insurer of the prefecture. Both branches apply the same filters: DIV 26, the
        ' insurer must exist in 保険者マスタ, 報告マスタ J_FPD must be 1, and HCD 901 to 914 are excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the literal. The
            ' prefecture code goes in unquoted after NumericCode5 checks it. That check runs
            ' before the Try, so a non-numeric code reaches the caller as the bare
            ' ArgumentException, without the method-name prefix.
            strSQL = strSQL + " where " _
                + " tb1.NENDO between " _
                + "'" + Replace(g開始年度, "'", "''") + "'" _
                + " and " _
                + "'" + Replace(g終了年度, "'", "''") + "'" _
                + "  " _
                + " and  " _
                + " tb1.TCD=" + NumericCode5(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
                + " " _
                + " and  " _
                + " tb1.DIV=26 " _
                + "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
                + " and  " _
                + " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                + " and  " _
                + " HCD=tb1.HCD)=1 and " _
                + " (" _
                + "tb1.HCD<>" & "'901' and " _
                + "tb1.HCD<>" & "'902' and " _
                + "tb1.HCD<>" & "'903' and " _
                + "tb1.HCD<>" & "'904' and " _
                + "tb1.HCD<>" & "'905' and " _
                + "tb1.HCD<>" & "'906' and " _
                + "tb1.HCD<>" & "'907' and " _
                + "tb1.HCD<>" & "'908' and " _
                + "tb1.HCD<>" & "'909' and " _
                + "tb1.HCD<>" & "'910' and " _
                + "tb1.HCD<>" & "'911' and " _
                + "tb1.HCD<>" & "'912' and " _
                + "tb1.HCD<>" & "'913' and " _
                + "tb1.HCD<>" & "'914'" _
                + ")"
        Else
            ' Adds an exact HCD match, also unquoted and checked by NumericCode5. The 901 to 914
            ' exclusion still applies, so asking for one of those insurers yields no rows.
            strSQL = strSQL + " where " _
                + " tb1.NENDO between " _
                + "'" + Replace(g開始年度, "'", "''") + "'" _
                + " and " _
                + "'" + Replace(g終了年度, "'", "''") + "'" _
                + "  " _
                + " and  " _
                + " tb1.TCD=" + NumericCode5(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                + "  " _
                + " and  " _
                + " tb1.HCD=" + NumericCode5(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                + "  " _
                + " and  " _
                + " tb1.DIV=26 " _
                + "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
                + " and  " _
                + " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                + " and  " _
                + " HCD=tb1.HCD)=1 and " _
                + " (" _
                + "tb1.HCD<>" & "'901' and " _
                + "tb1.HCD<>" & "'902' and " _
                + "tb1.HCD<>" & "'903' and " _
                + "tb1.HCD<>" & "'904' and " _
                + "tb1.HCD<>" & "'905' and " _
                + "tb1.HCD<>" & "'906' and " _
                + "tb1.HCD<>" & "'907' and " _
                + "tb1.HCD<>" & "'908' and " _
                + "tb1.HCD<>" & "'909' and " _
                + "tb1.HCD<>" & "'910' and " _
                + "tb1.HCD<>" & "'911' and " _
                + "tb1.HCD<>" & "'912' and " _
                + "tb1.HCD<>" & "'913' and " _
                + "tb1.HCD<>" & "'914'" _
                + ") "
        End If


        '作成表示
        DJOY07026F06 = False

        ' The function result stays False until the last statement, and the Catch always rethrows,
        ' so a caller sees either True or an exception.
        Try


            db_reader = dbj.ExecuteSql2(strSQL)

            '地域包括支援事業費情報テーブル検索()
            If db_reader.HasRows = True Then
                ' Each main row produces exactly one output column, even when both follow-up
                ' queries find nothing.
                Do Until db_reader.Read = False

                    'テーブルから値を取得
                    Dim datDateValue As DateTime = db_reader("tb1_NENDO")
                    ' NENDO is read as a DateTime and rewritten as a yyyy/MM/dd literal, so the
                    ' follow-up lookups compare against one fixed text form of the same day.
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT " _
                        & "t1.J0001 As t1_J0001" _
                        & ",t1.J0011 As t1_J0011" _
                        & ",t1.J0012 As t1_J0012" _
                        & ",t1.J0013 As t1_J0013" _
                        & ",t1.J0014 As t1_J0014" _
                        & ",t1.J0015 As t1_J0015" _
                        & ",t1.J0017 As t1_J0017" _
                        & ",t1.J0018 As t1_J0018" _
                        & ",t1.J0019 As t1_J0019"
                    strSQL2 = strSQL2 & " FROM JISY08F21B As t1"
                    ' TCD and HCD are copied straight from the main row without quotes. DIV 1+26
                    ' picks the companion DIV 27 row for the same year, prefecture and insurer.
                    strSQL2 = strSQL2 & " WHERE " _
                             & " t1.NENDO='" & datDateValue.ToString("yyyy/MM/dd") & "'" _
                             & " AND t1.TCD=" & db_reader("tb1_TCD") _
                             & " AND t1.HCD=" & db_reader("tb1_HCD")
                    strSQL2 = strSQL2 & " AND t1.DIV=1+26"

                    ' The previous row's follow-up reader is disposed before reuse, so at most one
                    ' follow-up reader is open at a time.
                    If db_reader2 IsNot Nothing Then db_reader2.Dispose()
                    db_reader2 = dbj.ExecuteSql2(strSQL2)

                    '地域包括支援事業費情報テーブル検索()
                    Dim vntArray(9) As String
                    ' Index 9 is never read. Slots 0 and 6 are not preset, so they keep Nothing
                    ' unless the row supplies them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        vntArray(k) = "0"
                    Next
                    ' Only the first matching row is read. With no row, or a NULL column, an
                    ' amount slot stays "0" and is written as zero.
                    If db_reader2.HasRows = True AndAlso db_reader2.Read Then
                        If IsDBNull(db_reader2("t1_J0001")) = False Then vntArray(0) = db_reader2("t1_J0001")
                        If IsDBNull(db_reader2("t1_J0011")) = False Then vntArray(1) = db_reader2("t1_J0011")
                        If IsDBNull(db_reader2("t1_J0012")) = False Then vntArray(2) = db_reader2("t1_J0012")
                        If IsDBNull(db_reader2("t1_J0013")) = False Then vntArray(3) = db_reader2("t1_J0013")
                        If IsDBNull(db_reader2("t1_J0014")) = False Then vntArray(4) = db_reader2("t1_J0014")
                        If IsDBNull(db_reader2("t1_J0015")) = False Then vntArray(5) = db_reader2("t1_J0015")
                        If IsDBNull(db_reader2("t1_J0017")) = False Then vntArray(6) = db_reader2("t1_J0017")
                        If IsDBNull(db_reader2("t1_J0018")) = False Then vntArray(7) = db_reader2("t1_J0018")
                        If IsDBNull(db_reader2("t1_J0019")) = False Then vntArray(8) = db_reader2("t1_J0019")
                    End If

                    'テーブルから値を取得
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT " _
                        & "t1.J3501 As t1_J3501" _
                        & ",t1.J3502 As t1_J3502" _
                        & ",t1.J3503 As t1_J3503" _
                        & ",t1.J3504 As t1_J3504" _
                        & ",t1.J3505 As t1_J3505" _
                        & ",t1.J3508 As t1_J3508" _
                        & ",t1.J3509 As t1_J3509"
                    strSQL2 = strSQL2 & " FROM JISY08F22B As t1"
                    ' The second table is keyed on the same year, prefecture and insurer but has
                    ' no DIV condition. Again, only its first row is used.
                    strSQL2 = strSQL2 & " WHERE " _
                             & " t1.NENDO='" & datDateValue.ToString("yyyy/MM/dd") & "'" _
                             & " AND t1.TCD=" & db_reader("tb1_TCD") _
                             & " AND t1.HCD=" & db_reader("tb1_HCD")

                    If db_reader2 IsNot Nothing Then db_reader2.Dispose()
                    db_reader2 = dbj.ExecuteSql2(strSQL2)

                    Dim vntArray1(7) As String
                    ' All seven slots start as "0", so a missing row or a NULL column is written
                    ' as a zero field.
                    For k As Integer = 0 To 6
                        vntArray1(k) = "0"
                    Next
                    If db_reader2.HasRows = True AndAlso db_reader2.Read Then
                        If IsDBNull(db_reader2("t1_J3501")) = False Then vntArray1(0) = db_reader2("t1_J3501")
                        If IsDBNull(db_reader2("t1_J3502")) = False Then vntArray1(1) = db_reader2("t1_J3502")
                        If IsDBNull(db_reader2("t1_J3503")) = False Then vntArray1(2) = db_reader2("t1_J3503")
                        If IsDBNull(db_reader2("t1_J3504")) = False Then vntArray1(3) = db_reader2("t1_J3504")
                        If IsDBNull(db_reader2("t1_J3505")) = False Then vntArray1(4) = db_reader2("t1_J3505")
                        If IsDBNull(db_reader2("t1_J3508")) = False Then vntArray1(5) = db_reader2("t1_J3508")
                        If IsDBNull(db_reader2("t1_J3509")) = False Then vntArray1(6) = db_reader2("t1_J3509")
                    End If


                    ' The arrays are unpacked purely by position. Slot n of vntArray follows the
                    ' nth column of the DIV 27 select list, and vntArray1 follows the JISY08F22B
                    ' list, so reordering a select list shifts every field.
                    Dim v0001 As String = vntArray(0)
                    Dim v0011 As String = vntArray(1)
                    Dim v0012 As String = vntArray(2)
                    Dim v0013 As String = vntArray(3)
                    Dim v0014 As String = vntArray(4)
                    Dim v0015 As String = vntArray(5)
                    Dim v0017 As String = vntArray(6)
                    Dim v0018 As String = vntArray(7)
                    Dim v0019 As String = vntArray(8)
                    Dim v3501 As String = vntArray1(0)
                    Dim v3502 As String = vntArray1(1)
                    Dim v3503 As String = vntArray1(2)
                    Dim v3504 As String = vntArray1(3)
                    Dim v3505 As String = vntArray1(4)
                    Dim v3508 As String = vntArray1(5)
                    Dim v3509 As String = vntArray1(6)

                    ' OUTCNT is shared, so the new record lands after any written by earlier
                    ' calls. ReDim Preserve can only grow the last dimension, which is why records
                    ' are columns and fields use the fixed first index 0 to 200. Field indexes not
                    ' assigned below stay Nothing.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the last two digits of NENDO's year are kept.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(db_reader("tb1_NENDO")).ToString("yy")

                    ' Val followed by the "00" format zero-pads, so "7" becomes "07". Text that
                    ' Val cannot read gives "00".
                    JISYFDW(1, OUTCNT) = Val(db_reader("tb1_TCD")).ToString("00")

                    ' Same conversion with three digits, so 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(db_reader("tb1_HCD")).ToString("000")

                    JISYFDW(3, OUTCNT) = "06"

                    ' The creation date is the run date, not the data year.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' This lookup is keyed on HCD and TCD. If it yields empty text, Val gives 0 and
                    ' the field is "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & db_reader("tb1_HCD") & " and TCD=" & db_reader("tb1_TCD"))).ToString("0")

                    ' Field 6 is filler of 84 blanks.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Right-pads J0001 with spaces until LenB reports 10. Longer values are kept
                    ' whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(db_reader("tb1_J0001")) < 10, _
                     db_reader("tb1_J0001") & New String(" "c, 10 - LenB(db_reader("tb1_J0001"))), _
                     db_reader("tb1_J0001"))

                    ' Each amount becomes a sign character plus 12 digits: "0" for zero or
                    ' positive, "-" for negative. So 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234". The format has no decimal point, so any fraction is rounded
                    ' to a whole number.
                    JISYFDW(77, OUTCNT) = If(db_reader("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(db_reader("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(db_reader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(db_reader("tb1_J0012") >= 0, "0" + Math.Abs(Decimal.Parse(db_reader("tb1_J0012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(db_reader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(db_reader("tb1_J0013") >= 0, "0" + Math.Abs(Decimal.Parse(db_reader("tb1_J0013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(db_reader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(db_reader("tb1_J0014") >= 0, "0" + Math.Abs(Decimal.Parse(db_reader("tb1_J0014"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(db_reader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(db_reader("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(db_reader("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(db_reader("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as digits. For example, 0.12345 becomes 12345 and is written
                    ' "0000000012345".
                    JISYFDW(82, OUTCNT) = If(db_reader("tb1_J0017") >= 0, "0" + Math.Abs(Decimal.Parse(db_reader("tb1_J0017") * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(db_reader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(db_reader("tb1_J0018") >= 0, "0" + Math.Abs(Decimal.Parse(db_reader("tb1_J0018"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(db_reader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(db_reader("tb1_J0019") >= 0, "0" + Math.Abs(Decimal.Parse(db_reader("tb1_J0019"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(db_reader("tb1_J0019"))).ToString("000000000000"))


                    ' Fields 48 and 85 to 92 repeat the layouts of 47 and 77 to 84 for the DIV 27
                    ' row, using the "0" defaults where that row gave nothing.
                    JISYFDW(48, OUTCNT) = If(LenB(v0001) < 10, v0001 & New String(" "c, 10 - LenB(v0001)), v0001)
                    JISYFDW(85, OUTCNT) = If(v0011 >= 0, "0" + Math.Abs(Decimal.Parse(v0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(v0012 >= 0, "0" + Math.Abs(Decimal.Parse(v0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(v0013 >= 0, "0" + Math.Abs(Decimal.Parse(v0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(v0014 >= 0, "0" + Math.Abs(Decimal.Parse(v0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(v0015 >= 0, "0" + Math.Abs(Decimal.Parse(v0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v0015)).ToString("000000000000"))
                    ' Same 100000 scaling as field 82. Under Option Strict Off the text value is
                    ' converted to a number by the late-bound multiplication.
                    JISYFDW(90, OUTCNT) = If(v0017 >= 0, "0" + Math.Abs(Decimal.Parse(v0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(v0018 >= 0, "0" + Math.Abs(Decimal.Parse(v0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(v0019 >= 0, "0" + Math.Abs(Decimal.Parse(v0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v0019)).ToString("000000000000"))
                    ' Fields 93 to 99 carry the seven JISY08F22B amounts in select-list order.
                    JISYFDW(93, OUTCNT) = If(v3501 >= 0, "0" + Math.Abs(Decimal.Parse(v3501)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v3501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(v3502 >= 0, "0" + Math.Abs(Decimal.Parse(v3502)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v3502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(v3503 >= 0, "0" + Math.Abs(Decimal.Parse(v3503)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v3503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(v3504 >= 0, "0" + Math.Abs(Decimal.Parse(v3504)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v3504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(v3505 >= 0, "0" + Math.Abs(Decimal.Parse(v3505)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v3505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(v3508 >= 0, "0" + Math.Abs(Decimal.Parse(v3508)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v3508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(v3509 >= 0, "0" + Math.Abs(Decimal.Parse(v3509)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(v3509)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' Prefixes any failure with the method name and keeps the original as InnerException.
            ' The True assignment below is then skipped.
            Throw New Exception("DJOY07026F06 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, releasing the follow-up reader first and then the
            ' main one.
            If db_reader2 IsNot Nothing Then db_reader2.Dispose()
            If Not db_reader Is Nothing Then db_reader.Dispose()
        End Try

        ' Reached only when the Try completes. An empty result set still returns True, with no
        ' records added.
        DJOY07026F06 = True

    End Function

    ''' <summary>
    ''' Accepts text that parses as a 64-bit integer under the invariant culture, allowing
    ''' surrounding spaces and a leading sign, and returns it unchanged rather than trimmed or
    ''' padded. Empty text, a value beyond Long range or any non-numeric text throws
    ''' ArgumentException, which stops the SQL from being built.
    ''' </summary>
    Private Shared Function NumericCode5(value As String) As String
        Dim n As Long
        If Not Long.TryParse(value, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("コードが数値ではありません。")
        End If
        Return value
    End Function


End Class
