' Builds fixed-width report records for one prefecture, and for one insurer or for all of them, by
' reading header rows from JISY08F121Z and then one matching detail row from JISY08F122Z for each
' header row. Each header row adds one record column to the shared JISYFDW array, and the shared
' counter OUTCNT gives that column its index, so records from earlier calls are kept and appended
' to. Header fields fill slots 0–6, 47 and 77–84, and detail fields fill slots 85–91. Every
' numeric slot uses the same 13-character signed, zero-padded layout. Any failure is rethrown with
' the method name added to the front of its message.
Partial Public Class FPDCLASSjH30

    Public Function DJOY07011FZ12(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rsSELECTt1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim rsSELECTt2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLs As String = ""
        Dim SQL As String = ""

        'レコードデータ（ヘッダー）
        SQLs = "Select "
        SQLs += " tb1.NENDO As tb1_NENDO"
        SQLs += ", tb1.TCD As tb1_TCD"
        SQLs += ", tb1.HCD As tb1_HCD"
        SQLs += ", tb1.J0001 As tb1_J0001"
        SQLs += ", tb1.J0011 As tb1_J0011"
        SQLs += ", tb1.J0012 As tb1_J0012"
        SQLs += ", tb1.J0013 As tb1_J0013"
        SQLs += ", tb1.J0014 As tb1_J0014"
        SQLs += ", tb1.J0015 As tb1_J0015"
        SQLs += ", tb1.J0017 As tb1_J0017"
        SQLs += ", tb1.J0018 As tb1_J0018"
        SQLs += ", tb1.J0019 As tb1_J0019"
        SQLs += ", tb1.NENDO  As tb1_NENDO "
        SQLs += ", tb1.TCD  As tb1_TCD "
        SQLs += " from JISY08F121Z As tb1 "
        ' An empty insurer code selects every insurer in the prefecture, and the branch below
        ' limits the query to one insurer. Both branches keep only DIV 60 rows whose insurer
        ' exists in 保険者マスタ and whose 報告マスタ J_FPD is 1, and both leave out insurer codes 901
        ' through 914. Year bounds are quoted with single quotes doubled, while the codes pass
        ' through Val, so a non-numeric code becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLs = SQLs & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and   tb1.DIV=60 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQLs = SQLs & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.DIV=60 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07011FZ12 = False

        Try

            ' The header reader stays open for the whole loop, and the detail queries run while it
            ' is open.
            rsSELECTt1 = dbj.ExecuteSql2(SQLs)
            If rsSELECTt1.HasRows Then
                Do Until rsSELECTt1.Read = False

                    'レコードデータ（明細）
                    Dim JISY_NENDO As Date
                    JISY_NENDO = rsSELECTt1("tb1_NENDO")
                    SQL = ""
                    SQL = SQL & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    SQL = SQL & " FROM JISY08F122Z As t1"

                    ' The header year is read as a Date and written as yyyy/MM/dd so it matches
                    ' the detail table's NENDO. TCD and HCD are inserted without quotes.
                    SQL = SQL & " WHERE  t1.NENDO='" & JISY_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rsSELECTt1("tb1_TCD") & " AND t1.HCD=" & rsSELECTt1("tb1_HCD")

                    ' Releases the previous header row's detail reader before a new one replaces
                    ' it.
                    If rsSELECTt2 IsNot Nothing Then rsSELECTt2.Dispose()
                    rsSELECTt2 = dbj.ExecuteSql2(SQL)
                    ' All seven detail values start as "0", so a missing detail row or a NULL
                    ' column is written as zero rather than failing the numeric formatting below.
                    Dim JISYW(7) As String
                    For k As Integer = 0 To 6
                        JISYW(k) = "0"
                    Next
                    ' Only the first detail row is used, and any further rows for the same key are
                    ' ignored.
                    If rsSELECTt2.HasRows = True AndAlso rsSELECTt2.Read() Then
                        If Not IsDBNull(rsSELECTt2("t1_J4501")) Then JISYW(0) = rsSELECTt2("t1_J4501")
                        If Not IsDBNull(rsSELECTt2("t1_J4502")) Then JISYW(1) = rsSELECTt2("t1_J4502")
                        If Not IsDBNull(rsSELECTt2("t1_J4503")) Then JISYW(2) = rsSELECTt2("t1_J4503")
                        If Not IsDBNull(rsSELECTt2("t1_J4504")) Then JISYW(3) = rsSELECTt2("t1_J4504")
                        If Not IsDBNull(rsSELECTt2("t1_J4505")) Then JISYW(4) = rsSELECTt2("t1_J4505")
                        If Not IsDBNull(rsSELECTt2("t1_J4508")) Then JISYW(5) = rsSELECTt2("t1_J4508")
                        If Not IsDBNull(rsSELECTt2("t1_J4509")) Then JISYW(6) = rsSELECTt2("t1_J4509")
                    End If
                    Dim JKNG As String = JISYW(0)
                    Dim JKZG As String = JISYW(1)
                    Dim JNOU As String = JISYW(2)
                    Dim YOU As String = JISYW(3)
                    Dim gw As String = JISYW(4)
                    Dim JHZI As String = JISYW(5)
                    Dim JHZK As String = JISYW(6)
                    '集計レコードに書き込み
                    OUTCNT = OUTCNT + 1
                    ' Preserve can grow only the last dimension, so OUTCNT is the record index and
                    ' the first index is the field slot.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year goes through a string and back into a date, and only its two-digit
                    ' year is kept.
                    JISYFDW(0, OUTCNT) = Date.Parse(rsSELECTt1("tb1_NENDO")).ToString("yy")
                    ' Val followed by a padded format gives fixed widths, so TCD 5 becomes "05"
                    ' and HCD 7 becomes "007".
                    JISYFDW(1, OUTCNT) = Val(rsSELECTt1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rsSELECTt1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "12"
                    ' Today's date is used as yyMMdd, so the same data produces different records
                    ' on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is looked up by insurer and prefecture codes.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsSELECTt1("tb1_HCD") & " and TCD=" & rsSELECTt1("tb1_TCD"))).ToString("0")
                    ' Slot 6 is filled with 84 spaces as blank filler.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    '地方区分名
                    JISYFDW(47, OUTCNT) = If(LenB(rsSELECTt1("tb1_J0001")) < 10, rsSELECTt1("tb1_J0001") & New String(" "c, 10 - LenB(rsSELECTt1("tb1_J0001"))), rsSELECTt1("tb1_J0001"))
                    '制度未着手世帯数
                    JISYFDW(77, OUTCNT) = If(rsSELECTt1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0011"))).ToString("000000000000"))
                    '未着手世帯1か月以上
                    JISYFDW(78, OUTCNT) = If(rsSELECTt1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0012"))).ToString("000000000000"))
                    '未着手世帯2か月以上
                    JISYFDW(79, OUTCNT) = If(rsSELECTt1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0013"))).ToString("000000000000"))
                    '未着手世帯4か月以上
                    JISYFDW(80, OUTCNT) = If(rsSELECTt1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0014"))).ToString("000000000000"))
                    '未着手世帯6か月以上
                    JISYFDW(81, OUTCNT) = If(rsSELECTt1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0015"))).ToString("000000000000"))

                    '未着手世帯（下段）金額
                    JISYFDW(82, OUTCNT) = If(rsSELECTt1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0017") * 100000)).ToString("000000000000"))
                    '未着手世帯（下段）1ヶ月以上
                    JISYFDW(83, OUTCNT) = If(rsSELECTt1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0018"))).ToString("000000000000"))
                    '未着手世帯（下段）6ヶ月以上
                    JISYFDW(84, OUTCNT) = If(rsSELECTt1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSELECTt1("tb1_J0019"))).ToString("000000000000"))

                    ' The detail values are strings, so the >= 0 test converts them to numbers.
                    ' Non-numeric text makes the comparison throw, and the catch below then wraps
                    ' that error.
                    JISYFDW(85, OUTCNT) = If(JKNG >= 0, "0" & Math.Abs(Decimal.Parse(JKNG)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JKNG)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(JKZG >= 0, "0" & Math.Abs(Decimal.Parse(JKZG)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JKZG)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(JNOU >= 0, "0" & Math.Abs(Decimal.Parse(JNOU)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JNOU)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(YOU >= 0, "0" & Math.Abs(Decimal.Parse(YOU)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(YOU)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(gw >= 0, "0" & Math.Abs(Decimal.Parse(gw)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gw)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(JHZI >= 0, "0" & Math.Abs(Decimal.Parse(JHZI)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JHZI)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(JHZK >= 0, "0" & Math.Abs(Decimal.Parse(JHZK)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JHZK)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the prefix shows which method
            ' failed.
            Throw New Exception("DJOY07011FZ12 " & ex.Message, ex)
        Finally
            ' Both readers are closed here whether the loop finished or threw an error.
            If rsSELECTt2 IsNot Nothing Then rsSELECTt2.Dispose()
            If Not rsSELECTt1 Is Nothing Then
                rsSELECTt1.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped, and an empty header result also
        ' returns True.
        DJOY07011FZ12 = True

    End Function

End Class
