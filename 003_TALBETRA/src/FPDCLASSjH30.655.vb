' Builds one fixed-width record for each matching insurer and year and appends it as a new column
' of the shared JISYFDW string grid. A filtered query on JISY08F31A rows with DIV 35 drives the
' loop. For each row, two follow-up queries by the same year, prefecture code and insurer code
' fetch the DIV 36 row of the same table and the matching JISY08F32A row. Their values are padded
' or sign-formatted into fields 0 to 99. OUTCNT counts the columns and grows with JISYFDW, so
' results add to whatever earlier calls left. Both readers are closed in Finally, and any error is
' rethrown with the function name in front.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '照会対象データ取得（共通）
    Public Function DJOY07035F08(
                        ByVal g開始年度 As String,
                        ByVal g終了年度 As String,
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                        ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' myReader drives the outer loop over the DIV 35 rows. myReader2 is reused for every
        ' follow-up query, so it is disposed before each reassignment and once more in Finally.
        Dim myReader As OdbcDataReader = Nothing
        Dim myReader2 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQL2 As String = ""

        ' Columns are read back only through their tb1_ aliases, so renaming an alias here needs
        ' the same change in the loop below.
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
        SQL += ", tb1.J0017 As tb1_J0017"
        SQL += ", tb1.J0018 As tb1_J0018"
        SQL += ", tb1.J0019 As tb1_J0019"
        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
        SQL += ", tb1.HCD  As tb1_HCD "
        SQL += " from JISY08F31A As tb1 "

        ' An empty insurer number selects every qualifying insurer of the prefecture. Both
        ' branches double single quotes in the year strings and pass the prefecture code through
        ' Val, so "07" becomes 7 and non-numeric text becomes 0. Both also require the insurer to
        ' exist in 保険者マスタ, require J_FPD = 1 in 報告マスタ, and exclude HCD 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL += " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & "  and   tb1.DIV=35" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the other branch, plus tb1.HCD matched against Val of the insurer
            ' number, so "012" is compared as 12.
            SQL += " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                & "  and   tb1.DIV=35" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The False result is visible only if the method returns early. Any failure leaves through
        ' the rethrow in Catch, so a caller sees an exception instead of False.
        DJOY07035F08 = False

        Try
            myReader = dbj.ExecuteSql2(SQL)
            If myReader.HasRows Then
                Dim DW As Date
                ' Each Read moves to the next DIV 35 row, and each row yields exactly one new
                ' JISYFDW column.
                Do Until myReader.Read = False
                    ' The row's NENDO is held as a date and formatted yyyy/MM/dd in both follow-up
                    ' queries, so they match the same year. For example, 2018-04-01 is sent as
                    ' '2018/04/01'.
                    DW = CDate(myReader("tb1_NENDO"))
                    SQL = ""
                    SQL += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQL += " FROM JISY08F31A As t1"
                    SQL += " WHERE  t1.NENDO='" & DW.ToString("yyyy/MM/dd") & "'"
                    SQL += " AND t1.TCD=" & myReader("tb1_TCD")
                    SQL += " AND t1.HCD=" & myReader("tb1_HCD")
                    ' 1+35 evaluates to 36 in SQL, so this fetches the companion DIV 36 row for
                    ' the same year, prefecture and insurer as the current DIV 35 row.
                    SQL += " AND t1.DIV=1+35"

                    ' Disposing the previous follow-up reader first keeps at most one secondary
                    ' reader open alongside myReader.
                    If myReader2 IsNot Nothing Then myReader2.Dispose()
                    myReader2 = dbj.ExecuteSql2(SQL)
                    ' An amount element stays "0" when its column is null or no row came back,
                    ' and is written as zero.
                    Dim J00(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        J00(k) = "0"
                    Next
                    ' Only the first returned row is read, and further matching rows are ignored.
                    ' The columns fill J00 in select-list order, so J0017 lands at index 6 and
                    ' J0018 at index 7.
                    If myReader2.HasRows AndAlso myReader2.Read() Then
                        If IsDBNull(myReader2("t1_J0001")) = False Then
                            J00(0) = myReader2("t1_J0001")
                        End If
                        If IsDBNull(myReader2("t1_J0011")) = False Then
                            J00(1) = myReader2("t1_J0011")
                        End If
                        If IsDBNull(myReader2("t1_J0012")) = False Then
                            J00(2) = myReader2("t1_J0012")
                        End If
                        If IsDBNull(myReader2("t1_J0013")) = False Then
                            J00(3) = myReader2("t1_J0013")
                        End If
                        If IsDBNull(myReader2("t1_J0014")) = False Then
                            J00(4) = myReader2("t1_J0014")
                        End If
                        If IsDBNull(myReader2("t1_J0015")) = False Then
                            J00(5) = myReader2("t1_J0015")
                        End If
                        If IsDBNull(myReader2("t1_J0017")) = False Then
                            J00(6) = myReader2("t1_J0017")
                        End If
                        If IsDBNull(myReader2("t1_J0018")) = False Then
                            J00(7) = myReader2("t1_J0018")
                        End If
                        If IsDBNull(myReader2("t1_J0019")) = False Then
                            J00(8) = myReader2("t1_J0019")
                        End If
                    End If


                    SQL = ""
                    ' The JISY08F32A columns J4501 to J4505, J4508 and J4509 fill J45(0) to J45(6)
                    ' in that order. This table is matched by year, prefecture and insurer only,
                    ' with no DIV condition.
                    SQL += "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    SQL += " FROM JISY08F32A As t1"
                    SQL += " WHERE  t1.NENDO='" & DW.ToString("yyyy/MM/dd") & "'"
                    SQL += " AND t1.TCD=" & myReader("tb1_TCD")
                    SQL += " AND t1.HCD=" & myReader("tb1_HCD")
                    If myReader2 IsNot Nothing Then myReader2.Dispose()
                    myReader2 = dbj.ExecuteSql2(SQL)
                    Dim J45(7) As String
                    ' All seven used elements start as "0", so a missing row or a null column is
                    ' written as zero in fields 93 to 99.
                    For k As Integer = 0 To 6
                        J45(k) = "0"
                    Next
                    If myReader2.HasRows AndAlso myReader2.Read() Then
                        If IsDBNull(myReader2("t1_J4501")) = False Then
                            J45(0) = myReader2("t1_J4501")
                        End If
                        If IsDBNull(myReader2("t1_J4502")) = False Then
                            J45(1) = myReader2("t1_J4502")
                        End If
                        If IsDBNull(myReader2("t1_J4503")) = False Then
                            J45(2) = myReader2("t1_J4503")
                        End If
                        If IsDBNull(myReader2("t1_J4504")) = False Then
                            J45(3) = myReader2("t1_J4504")
                        End If
                        If IsDBNull(myReader2("t1_J4505")) = False Then
                            J45(4) = myReader2("t1_J4505")
                        End If
                        If IsDBNull(myReader2("t1_J4508")) = False Then
                            J45(5) = myReader2("t1_J4508")
                        End If
                        If IsDBNull(myReader2("t1_J4509")) = False Then
                            J45(6) = myReader2("t1_J4509")
                        End If
                    End If

                    Dim SW0001 As String = J00(0)
                    Dim SW0011 As String = J00(1)
                    Dim SW0012 As String = J00(2)
                    Dim SW0013 As String = J00(3)
                    Dim SW0014 As String = J00(4)
                    Dim SW0015 As String = J00(5)
                    ' SW0017 is multiplied by 100000 before formatting into field 90, just as
                    ' J0017 is for field 82, so 1.5 becomes 150000 and is written "0000000150000".
                    ' The J45 values, including J4508 in field 98, are written unscaled.
                    Dim SW0017 As String = J00(6)
                    Dim SW0018 As String = J00(7)
                    Dim SW0019 As String = J00(8)
                    Dim SW4501 As String = J45(0)
                    Dim SW4502 As String = J45(1)
                    Dim SW4503 As String = J45(2)
                    Dim SW4504 As String = J45(3)
                    Dim SW4505 As String = J45(4)
                    Dim SW4508 As String = J45(5)
                    Dim SW4509 As String = J45(6)

                    ' OUTCNT is never reset here, so each call appends after the columns left by
                    ' earlier calls. If OUTCNT starts at 0, the first record lands in column 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, which is why the record
                    ' index is the second subscript. Fields stay fixed at 0 to 200, and existing
                    ' columns keep their contents.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '年度/広連合コード/保険者番号/データ区分
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yy")
                    ' Codes are zero-padded after Val: TCD 7 becomes "07" and HCD 12 becomes
                    ' "012". Field 0 keeps the two-digit year, so 2018 becomes "18", and field 3
                    ' is always "08".
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "08"

                    '調査年月
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    '保険者種別
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0")
                    ' Field 5 takes the insurer's DIV from 保険者マスタ through Refer2, passed through
                    ' Val. Field 6 is a run of 84 spaces, and field 4 is the run date, not a value
                    ' from the data.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    '#保険者名
                    JISYFDW(47, OUTCNT) = If(LenB(myReader("tb1_J0001")) < 10, myReader("tb1_J0001") & New String(" ", 10 - LenB(myReader("tb1_J0001"))), myReader("tb1_J0001"))

                    'H30 現金給付決算額　出産育児一時金 - 直接支払・受取代理方式による出産費等に係るもの
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"))
                    'H30 現金給付決算額　出産育児一時金 - 産科医療補償制度の加入分娩に係る出産費用
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"))
                    'H30 現金給付決算額　出産育児一時金  - その他
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"))
                    '#H30 現金給付決算額　家族出産育児一時金 
                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"))
                    '#H30 現金給付決算額　傷病手当金 
                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"))
                    'H30 現金給付決算額　移送費 
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    'H30 現金給付決算額　葬祭費 
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"))
                    'H30 現金給付決算額　傷病見舞金 
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"))

                    ' As in field 47, the name is right-padded with spaces until LenB reaches 10,
                    ' and a longer value is kept whole, not cut. Every amount field is a sign
                    ' character plus 12 digits: "0" when the value is at least zero, "-"
                    ' otherwise, then the absolute value. So 5000 becomes "0000000005000" and
                    ' -1234 becomes "-000000001234".
                    JISYFDW(48, OUTCNT) = If(LenB(SW0001) < 10, SW0001 & New String(" ", 10 - LenB(SW0001)), SW0001)
                    'H30 現金給付決算額　出産育児一時金 - 直接支払・受取代理方式による出産費等に係るもの
                    JISYFDW(85, OUTCNT) = If(SW0011 >= 0, "0" & Math.Abs(Decimal.Parse(SW0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW0011)).ToString("000000000000"))
                    'H30 現金給付決算額　出産育児一時金 - 産科医療補償制度の加入分娩に係る出産費用
                    JISYFDW(86, OUTCNT) = If(SW0012 >= 0, "0" & Math.Abs(Decimal.Parse(SW0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW0012)).ToString("000000000000"))
                    'H30 現金給付決算額　出産育児一時金  - その他
                    JISYFDW(87, OUTCNT) = If(SW0013 >= 0, "0" & Math.Abs(Decimal.Parse(SW0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW0013)).ToString("000000000000"))
                    '#H30 現金給付決算額　家族出産育児一時金 
                    JISYFDW(88, OUTCNT) = If(SW0014 >= 0, "0" & Math.Abs(Decimal.Parse(SW0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW0014)).ToString("000000000000"))
                    '#H30 現金給付決算額　傷病手当金 
                    JISYFDW(89, OUTCNT) = If(SW0015 >= 0, "0" & Math.Abs(Decimal.Parse(SW0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW0015)).ToString("000000000000"))
                    'H30 現金給付決算額　移送費 
                    JISYFDW(90, OUTCNT) = If(SW0017 >= 0, "0" & Math.Abs(Decimal.Parse(SW0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW0017 * 100000)).ToString("000000000000"))
                    'H30 現金給付決算額　葬祭費 
                    JISYFDW(91, OUTCNT) = If(SW0018 >= 0, "0" & Math.Abs(Decimal.Parse(SW0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW0018)).ToString("000000000000"))
                    'H30 現金給付決算額　傷病見舞金 
                    JISYFDW(92, OUTCNT) = If(SW0019 >= 0, "0" & Math.Abs(Decimal.Parse(SW0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW0019)).ToString("000000000000"))

                    'H30 現金給付決算額　出産育児一時金 - 直接支払・受取代理方式による出産費等に係るもの
                    JISYFDW(93, OUTCNT) = If(SW4501 >= 0, "0" & Math.Abs(Decimal.Parse(SW4501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW4501)).ToString("000000000000"))
                    'H30 現金給付決算額　出産育児一時金 - 産科医療補償制度の加入分娩に係る出産費用
                    JISYFDW(94, OUTCNT) = If(SW4502 >= 0, "0" & Math.Abs(Decimal.Parse(SW4502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW4502)).ToString("000000000000"))
                    'H30 現金給付決算額　出産育児一時金  - その他
                    JISYFDW(95, OUTCNT) = If(SW4503 >= 0, "0" & Math.Abs(Decimal.Parse(SW4503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW4503)).ToString("000000000000"))
                    '#H30 現金給付決算額　家族出産育児一時金 
                    JISYFDW(96, OUTCNT) = If(SW4504 >= 0, "0" & Math.Abs(Decimal.Parse(SW4504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW4504)).ToString("000000000000"))
                    '#H30 現金給付決算額　傷病手当金 
                    JISYFDW(97, OUTCNT) = If(SW4505 >= 0, "0" & Math.Abs(Decimal.Parse(SW4505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW4505)).ToString("000000000000"))
                    'H30 現金給付決算額　移送費 
                    JISYFDW(98, OUTCNT) = If(SW4508 >= 0, "0" & Math.Abs(Decimal.Parse(SW4508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW4508)).ToString("000000000000"))
                    'H30 現金給付決算額　葬祭費 
                    JISYFDW(99, OUTCNT) = If(SW4509 >= 0, "0" & Math.Abs(Decimal.Parse(SW4509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SW4509)).ToString("000000000000"))
                Loop
            End If
            ' Exit Try leaves the block normally. Finally still runs and disposes both readers
            ' before the result is set to True.
            Exit Try
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message is prefixed
            ' with the function name so the failing step can be traced.
            Throw New Exception("DJOY07035F08 " & ex.Message, ex)
        Finally
            ' myReader2 holds the last follow-up reader, or Nothing when the outer query returned
            ' no rows.
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Reached once the loop finishes. An empty outer result also returns True and leaves
        ' OUTCNT and JISYFDW as they were.
        DJOY07035F08 = True
    End Function

End Class
