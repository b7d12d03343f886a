' Collects the DIV=8 rows of JISY08F21D for a range of years and one prefecture code (optionally
' one insurer code), and appends each row as one output record to the JISYFDW array, counted by
' OUTCNT. For each main row it runs two follow-up queries keyed by the same NENDO, TCD and HCD:
' the DIV=9 row of JISY08F21D and the row of JISY08F22D, whose values fill a second block of
' columns. Header columns 0 to 6 come from the keys, a fixed record type, today's date and the DIV
' that Refer2 looks up in 保険者マスタ. Numeric columns are written as a sign character plus twelve
' digits. Option Strict Off lets the late-bound comparisons and arithmetic on strings and reader
' values compile, with conversions done at run time.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports System.Web
Imports System.Data.OleDb
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Appends to JISYFDW rather than replacing it, so new records land after whatever OUTCNT
    ''' already counts. Returns True whenever no exception escapes, even if no row matched. Any
    ''' failure is rethrown with the method name prefixed and the original exception kept as the
    ''' inner exception.
    ''' </summary>
    Function DJOY07023F02(ByVal g開始年度 As String, _
                    ByVal g終了年度 As String, _
                    ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                    ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQL As String = ""
        Dim SQL1 As String = ""
        Dim DR As OdbcDataReader = Nothing
        Dim DR1 As OdbcDataReader = Nothing
        'Get Data
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J0001 As tb1_J0001"
        SQL += ", tb1.J0011 As tb1_J0011"
        SQL += ", tb1.J0012 As tb1_J0012"
        SQL += ", tb1.J0013 As tb1_J0013"
        SQL += ", tb1.J0014 As tb1_J0014"
        SQL += ", tb1.J0015 As tb1_J0015"
        SQL += ", tb1.J0016 As tb1_J0016"
        SQL += ", tb1.J0017 As tb1_J0017"
        SQL += ", tb1.J0018 As tb1_J0018"
        SQL += ", tb1.J0019 As tb1_J0019"
        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
        SQL += ", tb1.HCD  As tb1_HCD "
        SQL += " from JISY08F21D As tb1 "
        ' An empty insurer code selects every insurer in the prefecture; otherwise the else branch
        ' adds an HCD equality. Both branches require DIV=8, a matching 保険者マスタ row and 報告マスタ
        ' J_FPD=1, and both exclude HCD 901 through 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL += " where "
            ' The year bounds are compared as quoted literals with single quotes doubled. TCD goes
            ' through Val, so a non-numeric prefecture code is sent as 0.
            SQL += " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQL += "  and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            SQL += "  and  " & " tb1.DIV=8"
            SQL += " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"
            ' The scalar subquery must return at most one row per TCD/HCD pair, or the database
            ' raises an error. A missing 報告マスタ row yields NULL, which fails the =1 test and drops
            ' that insurer.
            SQL += "  and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and  " & " HCD=tb1.HCD)=1"
            SQL += " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQL += " where "
            SQL += " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQL += "  and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            SQL += "  and  " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " "
            SQL += "  and  " & " tb1.DIV=8"
            SQL += " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"
            SQL += "  and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and  " & " HCD=tb1.HCD)=1"
            SQL += " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        DJOY07023F02 = False
        Try
            DR = dbj.ExecuteSql2(SQL)
            '該当データ無し
            If DR.HasRows = False Then
                GoTo SLAND
            End If
            '明細セット----------------------
            While DR.Read

                ' NENDO is parsed as a date and reformatted as yyyy/MM/dd so the follow-up queries
                ' can match it as a string literal in that form.
                Dim g年度 As Date = CDate(DR.Item("tb1_NENDO"))
                SQL1 = ""
                SQL1 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                SQL1 += " FROM JISY08F21D As t1"
                SQL1 += " WHERE " & " t1.NENDO='" & g年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR.Item("tb1_TCD") & " AND t1.HCD=" & DR.Item("tb1_HCD")
                ' DIV=9 selects the companion row for the same year, prefecture and insurer. Its
                ' J0001 and J0011 to J0019 fill the second block of columns.
                SQL1 += " AND t1.DIV=1+8"
                ' The previous follow-up reader is disposed before reuse, so only one follow-up
                ' reader is open alongside DR at any time.
                If DR1 IsNot Nothing Then DR1.Dispose()
                DR1 = dbj.ExecuteSql2(SQL1)
                ''レコード以外の場合
                Dim g1(10) As String
                For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                    g1(k) = "0"
                Next

                ' Only the first matching row is read; any further rows are ignored.
                If DR1.HasRows AndAlso DR1.Read() Then
                    If Not IsDBNull(DR1.Item("t1_J0001")) Then g1(0) = DR1.Item("t1_J0001")
                    If Not IsDBNull(DR1.Item("t1_J0011")) Then g1(1) = DR1.Item("t1_J0011")
                    If Not IsDBNull(DR1.Item("t1_J0012")) Then g1(2) = DR1.Item("t1_J0012")
                    If Not IsDBNull(DR1.Item("t1_J0013")) Then g1(3) = DR1.Item("t1_J0013")
                    If Not IsDBNull(DR1.Item("t1_J0014")) Then g1(4) = DR1.Item("t1_J0014")
                    If Not IsDBNull(DR1.Item("t1_J0015")) Then g1(5) = DR1.Item("t1_J0015")
                    If Not IsDBNull(DR1.Item("t1_J0016")) Then g1(6) = DR1.Item("t1_J0016")
                    If Not IsDBNull(DR1.Item("t1_J0017")) Then g1(7) = DR1.Item("t1_J0017")
                    If Not IsDBNull(DR1.Item("t1_J0018")) Then g1(8) = DR1.Item("t1_J0018")
                    If Not IsDBNull(DR1.Item("t1_J0019")) Then g1(9) = DR1.Item("t1_J0019")
                End If

                SQL1 = ""
                SQL1 += "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                ' JISY08F22D is queried without a DIV condition, again taking only the first row.
                SQL1 += " FROM JISY08F22D As t1"
                SQL1 += " WHERE " & " t1.NENDO='" & g年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR.Item("tb1_TCD") & " AND t1.HCD=" & DR.Item("tb1_HCD")
                If DR1 IsNot Nothing Then DR1.Dispose()
                DR1 = dbj.ExecuteSql2(SQL1)
                Dim g2(8) As String
                ' All eight value slots default to "0" so that a missing row or NULL column
                ' formats as zero.
                For k As Integer = 0 To 7
                    g2(k) = "0"
                Next

                If DR1.HasRows AndAlso DR1.Read() Then
                    If Not IsDBNull(DR1.Item("t1_J1501")) Then g2(0) = DR1.Item("t1_J1501")
                    If Not IsDBNull(DR1.Item("t1_J1502")) Then g2(1) = DR1.Item("t1_J1502")
                    If Not IsDBNull(DR1.Item("t1_J1503")) Then g2(2) = DR1.Item("t1_J1503")
                    If Not IsDBNull(DR1.Item("t1_J1504")) Then g2(3) = DR1.Item("t1_J1504")
                    If Not IsDBNull(DR1.Item("t1_J1505")) Then g2(4) = DR1.Item("t1_J1505")
                    If Not IsDBNull(DR1.Item("t1_J1506")) Then g2(5) = DR1.Item("t1_J1506")
                    If Not IsDBNull(DR1.Item("t1_J1508")) Then g2(6) = DR1.Item("t1_J1508")
                    If Not IsDBNull(DR1.Item("t1_J1509")) Then g2(7) = DR1.Item("t1_J1509")
                End If


                ' The numbered comments give each value's output meaning. vJ0008 carries J0017 and
                ' is later scaled the same way as column 83.
                Dim vJ0001 As String = g1(0) ''1. 事務所名
                Dim vJ0002 As String = g1(1) ''2. 事務所名（ＩＡ）：被保険者数
                Dim vJ0003 As String = g1(2) ''3. 事務所名（ＩＢ）：世帯数
                Dim vJ0004 As String = g1(3) ''4. 事務所名（ＩＣ）：標準報酬総額
                Dim vJ0005 As String = g1(4) ''5. 事務所名（ＩＤ）：標準報酬賞与総額
                Dim vJ0006 As String = g1(5) ''6. 事務所名（ＩＥ）：保険料確定額_一般_介護
                Dim vJ0007 As String = g1(6) ''7. 事務所名（ＩＦ）：保険料確定額_一般_基金
                Dim vJ0008 As String = g1(7) ''8. 事務所名（ＩＧ）：保険料確定額_特料
                Dim vJ0009 As String = g1(8) ''9. 事務所名（ＩＨ）：平均標準報酬月額
                Dim vJ0010 As String = g1(9) ''10. 事務所名（ＩＩ）：平均標準報酬賞与額
                Dim vJ1501 As String = g2(0) ''11. 一般_介護（ＩＪ）_被保険者数
                Dim vJ1502 As String = g2(1) ''12. 一般_介護（ＩＫ）_標準報酬総額
                Dim vJ1503 As String = g2(2) ''13. 一般_介護（ＩＬ）_標準報酬賞与総額
                Dim vJ1504 As String = g2(3) ''14. 一般_介護（ＩＭ）_事業主負担額
                Dim vJ1505 As String = g2(4) ''15. 一般_介護（ＩＮ）_被保険者負担額
                Dim vJ1506 As String = g2(5) ''16. 一般_介護（ＩＯ）_保険料確定額計
                Dim vJ1508 As String = g2(6) ''17. 一般_介護（ＩＰ）_平均標報酬月額
                Dim vJ1509 As String = g2(7) ''18. 一般_介護（ＩＱ）_平均標準報酬賞与額

                ' ReDim Preserve can only grow the last dimension, so records are indexed by the
                ' second subscript and fields (0 to 200) by the first. OUTCNT is incremented
                ' before use, so this record takes the next index after the existing count.
                OUTCNT = OUTCNT + 1
                ReDim Preserve JISYFDW(200, OUTCNT)

                ' The header holds the two-digit year, the prefecture code padded to two digits (7
                ' becomes "07"), the insurer code padded to three (12 becomes "012"), the fixed
                ' record type "02" and today's date as yyMMdd.
                JISYFDW(0, OUTCNT) = Date.Parse(DR.Item("tb1_NENDO")).ToString("yy")
                JISYFDW(1, OUTCNT) = Val(DR.Item("tb1_TCD")).ToString("00")
                JISYFDW(2, OUTCNT) = Val(DR.Item("tb1_HCD")).ToString("000")
                JISYFDW(3, OUTCNT) = "02"
                JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                ' Refer2 receives a table, a column and a condition. Its result passes through
                ' Val, so an empty or non-numeric answer becomes "0".
                JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR.Item("tb1_HCD") & " and TCD=" & DR.Item("tb1_TCD"))).ToString("0")
                ' Column 6 is a filler of 84 spaces.
                JISYFDW(6, OUTCNT) = New String(" ", 84)

                ' LenB counts bytes, so the name is padded to 10 bytes rather than 10 characters.
                ' A longer name is kept whole, not cut.
                JISYFDW(47, OUTCNT) = If(LenB(DR.Item("tb1_J0001")) < 10, DR.Item("tb1_J0001") & New String(" ", 10 - LenB(DR.Item("tb1_J0001"))), DR.Item("tb1_J0001")) ''1. 事務所名（ＨＣ）：事務所名称
                ' Each numeric field becomes a sign character plus twelve digits of the absolute
                ' value: 1234 becomes "0000000001234" and -1234 becomes "-000000001234". The >=
                ' test is late-bound on the raw value. Text that cannot be converted to a number
                ' throws, and the Catch wraps the error.
                JISYFDW(77, OUTCNT) = If(DR.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0011"))).ToString("000000000000"))
                JISYFDW(78, OUTCNT) = If(DR.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0012"))).ToString("000000000000"))
                JISYFDW(79, OUTCNT) = If(DR.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0013"))).ToString("000000000000"))
                JISYFDW(80, OUTCNT) = If(DR.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0014"))).ToString("000000000000"))
                JISYFDW(81, OUTCNT) = If(DR.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0015"))).ToString("000000000000"))
                JISYFDW(82, OUTCNT) = If(DR.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0016"))).ToString("000000000000"))
                ' J0017 is multiplied by 100000 before formatting, so five decimal places become
                ' digits: 1.23456 becomes "0000000123456". Any remaining fraction is rounded away
                ' by the integer format.
                JISYFDW(83, OUTCNT) = If(DR.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                JISYFDW(84, OUTCNT) = If(DR.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0018"))).ToString("000000000000"))
                JISYFDW(85, OUTCNT) = If(DR.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0019"))).ToString("000000000000"))

                ' The second block repeats the same byte padding and sign formatting, using the
                ' DIV=9 row for columns 48 and 86 to 94 and the JISY08F22D row for columns 95 to
                ' 102.
                JISYFDW(48, OUTCNT) = If(LenB(vJ0001) < 10, vJ0001 & New String(" ", 10 - LenB(vJ0001)), vJ0001)
                JISYFDW(86, OUTCNT) = If(vJ0002 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0002)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0002)).ToString("000000000000"))
                JISYFDW(87, OUTCNT) = If(vJ0003 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0003)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0003)).ToString("000000000000"))
                JISYFDW(88, OUTCNT) = If(vJ0004 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0004)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0004)).ToString("000000000000"))
                JISYFDW(89, OUTCNT) = If(vJ0005 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0005)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0005)).ToString("000000000000"))
                JISYFDW(90, OUTCNT) = If(vJ0006 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0006)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0006)).ToString("000000000000"))
                JISYFDW(91, OUTCNT) = If(vJ0007 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0007)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0007)).ToString("000000000000"))
                ' Scaled by 100000 like column 83, because it carries the same J0017 column from
                ' the DIV=9 row.
                JISYFDW(92, OUTCNT) = If(vJ0008 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0008 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0008 * 100000)).ToString("000000000000"))
                JISYFDW(93, OUTCNT) = If(vJ0009 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0009)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0009)).ToString("000000000000"))
                JISYFDW(94, OUTCNT) = If(vJ0010 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0010)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0010)).ToString("000000000000"))
                JISYFDW(95, OUTCNT) = If(vJ1501 >= 0, "0" & Math.Abs(Decimal.Parse(vJ1501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ1501)).ToString("000000000000"))
                JISYFDW(96, OUTCNT) = If(vJ1502 >= 0, "0" & Math.Abs(Decimal.Parse(vJ1502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ1502)).ToString("000000000000"))
                JISYFDW(97, OUTCNT) = If(vJ1503 >= 0, "0" & Math.Abs(Decimal.Parse(vJ1503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ1503)).ToString("000000000000"))
                JISYFDW(98, OUTCNT) = If(vJ1504 >= 0, "0" & Math.Abs(Decimal.Parse(vJ1504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ1504)).ToString("000000000000"))
                JISYFDW(99, OUTCNT) = If(vJ1505 >= 0, "0" & Math.Abs(Decimal.Parse(vJ1505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ1505)).ToString("000000000000"))
                JISYFDW(100, OUTCNT) = If(vJ1506 >= 0, "0" & Math.Abs(Decimal.Parse(vJ1506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ1506)).ToString("000000000000"))
                JISYFDW(101, OUTCNT) = If(vJ1508 >= 0, "0" & Math.Abs(Decimal.Parse(vJ1508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ1508)).ToString("000000000000"))
                JISYFDW(102, OUTCNT) = If(vJ1509 >= 0, "0" & Math.Abs(Decimal.Parse(vJ1509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ1509)).ToString("000000000000"))
            End While
SLAND:
        Catch ex As Exception
            ' Because the exception is rethrown, the False assigned before the Try never reaches
            ' the caller. The prefix identifies this method in the message.
            Throw New Exception("DJOY07023F02 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on every path, including the early jump and exceptions.
            If DR1 IsNot Nothing Then DR1.Dispose()
            If DR IsNot Nothing Then DR.Dispose()
        End Try

        DJOY07023F02 = True
    End Function

End Class
