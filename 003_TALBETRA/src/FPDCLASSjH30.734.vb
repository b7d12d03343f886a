' Collects, for a range of fiscal years and one prefecture (optionally one insurer), the DIV 53
' rows of JISY09F21. Each row becomes a record of fixed-width text fields appended to the
' class-level JISYFDW array. A row qualifies only if its insurer exists in 保険者マスタ, its 報告マスタ J_FPD
' is 1, and its HCD is not one of 901 to 914. For each qualifying row, two follow-up queries fetch
' the DIV 54 row of JISY09F21 and the JISY09F22 row for the same NENDO, TCD and HCD, and their
' values join the main row's in the same record. Option Strict Off is what lets reader values be
' assigned to String and DateTime and compared with 0 without explicit casts.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 保険者拡張統計表情報
    ''' </summary>
    Public Function DJOY08021F08(
                ByVal g開始年度 As String,
                ByVal g終了年度 As String,
                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' myReader1 walks the main DIV 53 rows, while myReader2 is reused and replaced twice for
        ' each main row.
        Dim myReader1 As OdbcDataReader = Nothing
        Dim myReader2 As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        ' Holds the current main row's NENDO so both follow-up queries can match it by the same
        ' date text.
        Dim 年度 As DateTime

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"

        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "

        ' In both branches a row needs DIV 53, a matching 保険者マスタ entry, a 報告マスタ J_FPD of 1 and an
        ' HCD outside 901–914.
        strSQL = strSQL & " from JISY09F21 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise the query is
        ' narrowed to that one HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with single quotes doubled, and TCD goes through Val, so
            ' only a number reaches the SQL text: "13" gives tb1.TCD=13 and a non-numeric value
            ' gives tb1.TCD=0. An insurer with no 報告マスタ row makes the subquery NULL, so the =1
            ' test leaves it out.
            strSQL = strSQL & " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                    "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()) &
                    "  and   tb1.DIV=53" &
                    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                    " and " & _
         " (tb1.HCD<>'901' and " & _
         "tb1.HCD<>'902' and " & _
         "tb1.HCD<>'903' and " & _
         "tb1.HCD<>'904' and " & _
         "tb1.HCD<>'905' and " & _
         "tb1.HCD<>'906' and " & _
         "tb1.HCD<>'907' and " & _
         "tb1.HCD<>'908' and " & _
         "tb1.HCD<>'909' and " & _
         "tb1.HCD<>'910' and " & _
         "tb1.HCD<>'911' and " & _
         "tb1.HCD<>'912' and " & _
         "tb1.HCD<>'913' and " & _
         "tb1.HCD<>'914')"
        Else
            ' The insurer number also goes through Val, so "013" becomes tb1.HCD=13 and is
            ' compared as a number, while the 901–914 exclusions stay text literals.
            strSQL = strSQL & " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                    "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()) &
                    "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()) &
                    "   and   tb1.DIV=53" &
                    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                    " and " & _
         " (tb1.HCD<>'901' and " & _
         "tb1.HCD<>'902' and " & _
         "tb1.HCD<>'903' and " & _
         "tb1.HCD<>'904' and " & _
         "tb1.HCD<>'905' and " & _
         "tb1.HCD<>'906' and " & _
         "tb1.HCD<>'907' and " & _
         "tb1.HCD<>'908' and " & _
         "tb1.HCD<>'909' and " & _
         "tb1.HCD<>'910' and " & _
         "tb1.HCD<>'911' and " & _
         "tb1.HCD<>'912' and " & _
         "tb1.HCD<>'913' and " & _
         "tb1.HCD<>'914') "
        End If

        ' The result starts as False, but the Catch always rethrows, so a caller sees either True
        ' or an exception.
        DJOY08021F08 = False
        Try

            ' The reader returned here is disposed in the Finally block.
            myReader1 = dbj.ExecuteSql2(strSQL)
            ' With no matching rows nothing is appended and the method still returns True.
            If myReader1.HasRows = True Then

                ' Each main row yields exactly one record, even when both follow-up queries find
                ' nothing.
                Do While myReader1.Read

                    年度 = myReader1("tb1_NENDO")
                    ' First follow-up: the DIV 54 row (1+53 evaluated by the database) for the
                    ' same NENDO, TCD and HCD, with the same nine columns as the main row.
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQL2 = strSQL2 & " FROM JISY09F21 As t1"
                    ' NENDO is written back as yyyy/MM/dd; a / in a .NET format string becomes the
                    ' current culture's date separator, so the match depends on that culture. TCD
                    ' and HCD are inserted unquoted, straight from the main row.
                    strSQL2 = strSQL2 & " WHERE  t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & myReader1("tb1_TCD") & " AND t1.HCD=" & myReader1("tb1_HCD")
                    strSQL2 = strSQL2 & " AND t1.DIV=1+53"

                    ' The previous reader is disposed before reassignment, because the Finally
                    ' block only reaches the last one.
                    If myReader2 IsNot Nothing Then myReader2.Dispose()
                    myReader2 = dbj.ExecuteSql2(strSQL2)
                    ' A slot keeps its start value ("0" for the amounts) when the row is absent or
                    ' the column is NULL.
                    Dim EditJSET1(9) As String
                    ' Slots 0 (J0001) and 6 (J0017) are not in this list and start as Nothing;
                    ' slot 9 is never used.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        EditJSET1(k) = "0"
                    Next
                    ' Only the first row is read; any further rows are ignored.
                    If myReader2.HasRows = True AndAlso myReader2.Read() Then
                        If IsDBNull(myReader2("t1_J0001")) = False Then EditJSET1(0) = myReader2("t1_J0001")
                        If IsDBNull(myReader2("t1_J0011")) = False Then EditJSET1(1) = myReader2("t1_J0011")
                        If IsDBNull(myReader2("t1_J0012")) = False Then EditJSET1(2) = myReader2("t1_J0012")
                        If IsDBNull(myReader2("t1_J0013")) = False Then EditJSET1(3) = myReader2("t1_J0013")
                        If IsDBNull(myReader2("t1_J0014")) = False Then EditJSET1(4) = myReader2("t1_J0014")
                        If IsDBNull(myReader2("t1_J0015")) = False Then EditJSET1(5) = myReader2("t1_J0015")
                        If IsDBNull(myReader2("t1_J0017")) = False Then EditJSET1(6) = myReader2("t1_J0017")
                        If IsDBNull(myReader2("t1_J0018")) = False Then EditJSET1(7) = myReader2("t1_J0018")
                        If IsDBNull(myReader2("t1_J0019")) = False Then EditJSET1(8) = myReader2("t1_J0019")
                    End If

                    ' Second follow-up: the JISY09F22 row for the same NENDO, TCD and HCD, with no
                    ' DIV condition.
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    strSQL2 = strSQL2 & " FROM JISY09F22 As t1"
                    strSQL2 = strSQL2 & " WHERE  t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & myReader1("tb1_TCD") & " AND t1.HCD=" & myReader1("tb1_HCD")

                    If myReader2 IsNot Nothing Then myReader2.Dispose()
                    myReader2 = dbj.ExecuteSql2(strSQL2)
                    ' Seven values use slots 0 to 6, all preset to "0"; slot 7 is not used.
                    Dim EditJSET2(7) As String
                    For k As Integer = 0 To 6
                        EditJSET2(k) = "0"
                    Next
                    ' As above, only the first row counts and NULL columns keep "0".
                    If myReader2.HasRows = True AndAlso myReader2.Read() Then
                        If IsDBNull(myReader2("t1_J4501")) = False Then EditJSET2(0) = myReader2("t1_J4501")
                        If IsDBNull(myReader2("t1_J4502")) = False Then EditJSET2(1) = myReader2("t1_J4502")
                        If IsDBNull(myReader2("t1_J4503")) = False Then EditJSET2(2) = myReader2("t1_J4503")
                        If IsDBNull(myReader2("t1_J4504")) = False Then EditJSET2(3) = myReader2("t1_J4504")
                        If IsDBNull(myReader2("t1_J4505")) = False Then EditJSET2(4) = myReader2("t1_J4505")
                        If IsDBNull(myReader2("t1_J4508")) = False Then EditJSET2(5) = myReader2("t1_J4508")
                        If IsDBNull(myReader2("t1_J4509")) = False Then EditJSET2(6) = myReader2("t1_J4509")
                    End If

                    ' DSEC to NSEC come from the DIV 54 row and PSEC to VSEC from JISY09F22.
                    Dim DSEC As String = EditJSET1(0)
                    Dim FSEC As String = EditJSET1(1)
                    Dim GSEC As String = EditJSET1(2)
                    Dim HSEC As String = EditJSET1(3)
                    Dim ISEC As String = EditJSET1(4)
                    Dim JSEC As String = EditJSET1(5)
                    Dim KSEC As String = EditJSET1(6)
                    Dim MSEC As String = EditJSET1(7)
                    Dim NSEC As String = EditJSET1(8)
                    Dim PSEC As String = EditJSET2(0)
                    Dim QSEC As String = EditJSET2(1)
                    Dim RSEC As String = EditJSET2(2)
                    Dim SSEC As String = EditJSET2(3)
                    Dim TSEC As String = EditJSET2(4)
                    Dim USEC As String = EditJSET2(5)
                    Dim VSEC As String = EditJSET2(6)

                    ' OUTCNT is not reset here, so new records go after those already in JISYFDW.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may change only the last dimension, so the first bound must
                    ' stay 200 wherever JISYFDW is resized, or the call throws.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO, e.g. 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader1("tb1_NENDO")).ToString("yy")
                    ' TCD as two digits and HCD as three, e.g. 1 gives "01" and 23 gives "023".
                    JISYFDW(1, OUTCNT) = Val(myReader1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(myReader1("tb1_HCD")).ToString("000")
                    ' A constant "08", then today's date as yyMMdd.
                    JISYFDW(3, OUTCNT) = "08"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The DIV lookup is by HCD and TCD. Val makes a missing or non-numeric result
                    ' "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader1("tb1_HCD") & " and TCD=" & myReader1("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 blanks; fields 7–46, 49–76 and 100–200 are not set by this
                    ' method.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' J0001 is right-padded with spaces to a LenB of 10; a longer value is kept
                    ' whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(myReader1("tb1_J0001")) < 10, myReader1("tb1_J0001") & Space(10 - LenB(myReader1("tb1_J0001"))), myReader1("tb1_J0001"))
                    ' Each amount becomes a sign character ("0" for zero or positive, "-" for
                    ' negative) plus the absolute value in at least 12 digits: 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234". A value of 10^12 or more
                    ' gives a longer field, and the format rounds away any fraction.
                    JISYFDW(77, OUTCNT) = If(myReader1("tb1_J0011") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0011"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0011"))).ToString("000000000000")))
                    JISYFDW(78, OUTCNT) = If(myReader1("tb1_J0012") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0012"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0012"))).ToString("000000000000")))
                    JISYFDW(79, OUTCNT) = If(myReader1("tb1_J0013") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0013"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0013"))).ToString("000000000000")))
                    JISYFDW(80, OUTCNT) = If(myReader1("tb1_J0014") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0014"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0014"))).ToString("000000000000")))
                    JISYFDW(81, OUTCNT) = If(myReader1("tb1_J0015") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0015"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0015"))).ToString("000000000000")))
                    ' J0017 is multiplied by 100000 first, so five decimal places become integer
                    ' digits: 0.12345 gives 12345, then "0000000012345".
                    JISYFDW(82, OUTCNT) = If(myReader1("tb1_J0017") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0017") * 100000)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0017") * 100000)).ToString("000000000000")))
                    ' Fields 77 to 84 hold J0011–J0015 then J0017–J0019; J0016 is never read.
                    JISYFDW(83, OUTCNT) = If(myReader1("tb1_J0018") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0018"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0018"))).ToString("000000000000")))
                    JISYFDW(84, OUTCNT) = If(myReader1("tb1_J0019") >= 0, "0" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0019"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(myReader1("tb1_J0019"))).ToString("000000000000")))

                    ' The DIV 54 row's J0001 is padded the same way as field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(DSEC) < 10, DSEC & Space(10 - LenB(DSEC)), DSEC)
                    ' A supplementary value not filled is still "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If(FSEC >= 0, "0" & (Math.Abs(Decimal.Parse(FSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(FSEC)).ToString("000000000000")))
                    JISYFDW(86, OUTCNT) = If(GSEC >= 0, "0" & (Math.Abs(Decimal.Parse(GSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(GSEC)).ToString("000000000000")))
                    JISYFDW(87, OUTCNT) = If(HSEC >= 0, "0" & (Math.Abs(Decimal.Parse(HSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(HSEC)).ToString("000000000000")))
                    JISYFDW(88, OUTCNT) = If(ISEC >= 0, "0" & (Math.Abs(Decimal.Parse(ISEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(ISEC)).ToString("000000000000")))
                    JISYFDW(89, OUTCNT) = If(JSEC >= 0, "0" & (Math.Abs(Decimal.Parse(JSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(JSEC)).ToString("000000000000")))
                    ' KSEC gets the same ×100000 scaling as field 82.
                    JISYFDW(90, OUTCNT) = If(KSEC >= 0, "0" & (Math.Abs(Decimal.Parse(KSEC * 100000)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(KSEC * 100000)).ToString("000000000000")))
                    JISYFDW(91, OUTCNT) = If(MSEC >= 0, "0" & (Math.Abs(Decimal.Parse(MSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(MSEC)).ToString("000000000000")))
                    JISYFDW(92, OUTCNT) = If(NSEC >= 0, "0" & (Math.Abs(Decimal.Parse(NSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(NSEC)).ToString("000000000000")))
                    ' Fields 93 to 99 take the JISY09F22 values in query order: J4501–J4505,
                    ' J4508, J4509.
                    JISYFDW(93, OUTCNT) = If(PSEC >= 0, "0" & (Math.Abs(Decimal.Parse(PSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(PSEC)).ToString("000000000000")))
                    JISYFDW(94, OUTCNT) = If(QSEC >= 0, "0" & (Math.Abs(Decimal.Parse(QSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(QSEC)).ToString("000000000000")))
                    JISYFDW(95, OUTCNT) = If(RSEC >= 0, "0" & (Math.Abs(Decimal.Parse(RSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RSEC)).ToString("000000000000")))
                    JISYFDW(96, OUTCNT) = If(SSEC >= 0, "0" & (Math.Abs(Decimal.Parse(SSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(SSEC)).ToString("000000000000")))
                    JISYFDW(97, OUTCNT) = If(TSEC >= 0, "0" & (Math.Abs(Decimal.Parse(TSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(TSEC)).ToString("000000000000")))
                    JISYFDW(98, OUTCNT) = If(USEC >= 0, "0" & (Math.Abs(Decimal.Parse(USEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(USEC)).ToString("000000000000")))
                    JISYFDW(99, OUTCNT) = If(VSEC >= 0, "0" & (Math.Abs(Decimal.Parse(VSEC)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(VSEC)).ToString("000000000000")))


                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("DJOY08021F08 " + ex.Message, ex)
        Finally
            ' Both readers are disposed on success and failure alike.
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            If myReader1 IsNot Nothing Then myReader1.Dispose()
        End Try

        ' Reached only when no exception escaped, whether or not any row was found.
        DJOY08021F08 = True
    End Function

End Class
