' Builds fixed-width export fields from three database reads per matching row. A summary query
' picks JISY08F31 rows with DIV 35 for one prefecture code, and optionally one insurer code, over
' a range of years. It keeps only insurers present in 保険者マスタ whose 報告マスタ J_FPD flag is 1, and it
' drops HCD 901 to 914. For each summary row, the DIV 36 row of the same table and the JISY08F32
' row with the same NENDO, TCD and HCD are read. All values are formatted into the class-level
' array JISYFDW, one new record per summary row, with OUTCNT counting the records.
Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.Security
Imports System.Web.UI
Imports System.Data.Odbc
Imports Microsoft.Win32
Imports System.Globalization

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The two year strings bound NENDO with an inclusive BETWEEN, and an empty insurer number
    ''' drops the HCD filter. The function either returns True or throws, so callers learn of
    ''' failure only through the exception.
    ''' </summary>
    Public Function DJOY07031F08(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim exitFlag As Boolean
        ' adoReader walks the summary rows and stays open for the whole loop. adoReader1 is reused
        ' for every detail query, and the Finally block disposes both.
        Dim adoReader As OdbcDataReader = Nothing
        Dim adoReader1 As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim SQLtxt1 As String = ""

        ' The summary columns, including J0001 to J0019, feed output fields 47 and 77 to 84
        ' directly. Only NENDO, TCD and HCD are used to key the detail reads.
        SQLtxt = "Select "
        SQLtxt &= " tb1.NENDO As tb1_NENDO"
        SQLtxt &= ", tb1.TCD As tb1_TCD"
        SQLtxt &= ", tb1.HCD As tb1_HCD"
        SQLtxt &= ", tb1.J0001 As tb1_J0001"
        SQLtxt &= ", tb1.J0011 As tb1_J0011"
        SQLtxt &= ", tb1.J0012 As tb1_J0012"
        SQLtxt &= ", tb1.J0013 As tb1_J0013"
        SQLtxt &= ", tb1.J0014 As tb1_J0014"
        SQLtxt &= ", tb1.J0015 As tb1_J0015"
        SQLtxt &= ", tb1.J0017 As tb1_J0017"
        SQLtxt &= ", tb1.J0018 As tb1_J0018"
        SQLtxt &= ", tb1.J0019 As tb1_J0019"
        SQLtxt &= ", tb1.NENDO  As tb1_NENDO "
        SQLtxt &= ", tb1.TCD  As tb1_TCD "
        SQLtxt &= ", tb1.HCD  As tb1_HCD "
        SQLtxt &= " from JISY08F31 As tb1 "

        ' With no insurer number, every qualifying insurer of the prefecture in the year range
        ' produces a record.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they cannot end the literal. The
            ' 報告マスタ subquery is compared with 1. If the subquery finds no row it yields NULL, so
            ' the insurer is excluded. It must not find more than one row per TCD and HCD.
            SQLtxt &= " where " _
                     & " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'" _
                     & "   and   tb1.TCD=" & ToSqlNumber3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                     & "  and   tb1.DIV=35" _
                     & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                     & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                     & " and   HCD=tb1.HCD)=1" _
                     & " and  (tb1.HCD<>'901'" _
                     & " and tb1.HCD<>'902'" _
                     & " and tb1.HCD<>'903'" _
                     & " and tb1.HCD<>'904'" _
                     & " and tb1.HCD<>'905'" _
                     & " and tb1.HCD<>'906'" _
                     & " and tb1.HCD<>'907'" _
                     & " and tb1.HCD<>'908'" _
                     & " and tb1.HCD<>'909'" _
                     & " and tb1.HCD<>'910'" _
                     & " and tb1.HCD<>'911'" _
                     & " and tb1.HCD<>'912'" _
                     & " and tb1.HCD<>'913'" _
                     & " and tb1.HCD<>'914')"
        Else
            ' This is the same filter as the branch above, narrowed to a single HCD.
            SQLtxt &= " where " _
                     & " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'" _
                     & "   and   tb1.TCD=" & ToSqlNumber3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                     & "   and   tb1.HCD=" & ToSqlNumber3(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                     & "   and   tb1.DIV=35" _
                     & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                     & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                     & " and   HCD=tb1.HCD)=1" _
                     & " and  (tb1.HCD<>'901'" _
                     & " and tb1.HCD<>'902'" _
                     & " and tb1.HCD<>'903'" _
                     & " and tb1.HCD<>'904'" _
                     & " and tb1.HCD<>'905'" _
                     & " and tb1.HCD<>'906'" _
                     & " and tb1.HCD<>'907'" _
                     & " and tb1.HCD<>'908'" _
                     & " and tb1.HCD<>'909'" _
                     & " and tb1.HCD<>'910'" _
                     & " and tb1.HCD<>'911'" _
                     & " and tb1.HCD<>'912'" _
                     & " and tb1.HCD<>'913'" _
                     & " and tb1.HCD<>'914') "
        End If

        exitFlag = False
        Try
            ' If the summary query matches nothing, no records are added and the function still
            ' returns True.
            adoReader = dbj.ExecuteSql2(SQLtxt)
            If adoReader.HasRows Then
                While adoReader.Read
                    ' NENDO is read as a DateTime so that it can be written back as date text for
                    ' the detail queries.
                    Dim paramNend As DateTime = adoReader("tb1_NENDO")
                    SQLtxt1 = ""
                    SQLtxt1 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQLtxt1 &= " FROM JISY08F31 As t1"
                    ' The detail rows are matched on exactly the NENDO, TCD and HCD of the current
                    ' summary row. The format "yyyy/MM/dd" uses the current culture's date
                    ' separator for "/".
                    SQLtxt1 &= " WHERE " _
                             & " t1.NENDO='" & paramNend.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & adoReader("tb1_TCD") _
                             & " AND t1.HCD=" & adoReader("tb1_HCD")
                    ' The detail query reads DIV 36, which is 1 more than the DIV 35 of the
                    ' summary rows it belongs to.
                    SQLtxt1 &= " AND t1.DIV=1+35"
                    ' The previous detail reader is disposed before the next query, so at most one
                    ' detail reader is open next to the summary reader.
                    If adoReader1 IsNot Nothing Then adoReader1.Dispose()
                    adoReader1 = dbj.ExecuteSql2(SQLtxt1)
                    ' Only slots 0 to 8 are filled. A slot keeps its start value when there is no detail
                    ' row or its column is NULL, and the formatting below expects every slot to
                    ' hold a number.
                    Dim t1(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        t1(k) = "0"
                    Next
                    ' Only the first matching detail row is read, and any further rows with the
                    ' same key are ignored.
                    If adoReader1.HasRows AndAlso adoReader1.Read Then
                        If Not IsDBNull(adoReader1("t1_J0001")) Then
                            t1(0) = adoReader1("t1_J0001")
                        End If
                        If Not IsDBNull(adoReader1("t1_J0011")) Then
                            t1(1) = adoReader1("t1_J0011")
                        End If
                        If Not IsDBNull(adoReader1("t1_J0012")) Then
                            t1(2) = adoReader1("t1_J0012")
                        End If
                        If Not IsDBNull(adoReader1("t1_J0013")) Then
                            t1(3) = adoReader1("t1_J0013")
                        End If
                        If Not IsDBNull(adoReader1("t1_J0014")) Then
                            t1(4) = adoReader1("t1_J0014")
                        End If
                        If Not IsDBNull(adoReader1("t1_J0015")) Then
                            t1(5) = adoReader1("t1_J0015")
                        End If
                        If Not IsDBNull(adoReader1("t1_J0017")) Then
                            t1(6) = adoReader1("t1_J0017")
                        End If
                        If Not IsDBNull(adoReader1("t1_J0018")) Then
                            t1(7) = adoReader1("t1_J0018")
                        End If
                        If Not IsDBNull(adoReader1("t1_J0019")) Then
                            t1(8) = adoReader1("t1_J0019")
                        End If
                    End If
                    SQLtxt1 = ""
                    ' JISY08F32 is filtered by NENDO, TCD and HCD only, with no DIV condition.
                    SQLtxt1 &= "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    SQLtxt1 &= " FROM JISY08F32 As t1"
                    SQLtxt1 &= " WHERE " _
                             & " t1.NENDO='" & paramNend.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & adoReader("tb1_TCD") _
                             & " AND t1.HCD=" & adoReader("tb1_HCD")
                    If adoReader1 IsNot Nothing Then adoReader1.Dispose()
                    adoReader1 = dbj.ExecuteSql2(SQLtxt1)
                    ' Slots 0 to 6 start as "0", so a missing JISY08F32 row or a NULL column
                    ' becomes a zero field in the output.
                    Dim t2(7) As String
                    For k As Integer = 0 To 6
                        t2(k) = "0"
                    Next
                    If adoReader1.HasRows AndAlso adoReader1.Read Then
                        If Not IsDBNull(adoReader1("t1_J4501")) Then
                            t2(0) = adoReader1("t1_J4501")
                        End If
                        If Not IsDBNull(adoReader1("t1_J4502")) Then
                            t2(1) = adoReader1("t1_J4502")
                        End If
                        If Not IsDBNull(adoReader1("t1_J4503")) Then
                            t2(2) = adoReader1("t1_J4503")
                        End If
                        If Not IsDBNull(adoReader1("t1_J4504")) Then
                            t2(3) = adoReader1("t1_J4504")
                        End If
                        If Not IsDBNull(adoReader1("t1_J4505")) Then
                            t2(4) = adoReader1("t1_J4505")
                        End If
                        If Not IsDBNull(adoReader1("t1_J4508")) Then
                            t2(5) = adoReader1("t1_J4508")
                        End If
                        If Not IsDBNull(adoReader1("t1_J4509")) Then
                            t2(6) = adoReader1("t1_J4509")
                        End If
                    End If
                    ' w26 to w34 carry the DIV 36 values to output fields 48 and 85 to 92. w34_1
                    ' to w34_7 carry the JISY08F32 values to fields 93 to 99.
                    Dim w26 As String = t1(0)
                    Dim w27 As String = t1(1)
                    Dim w28 As String = t1(2)
                    Dim w29 As String = t1(3)

                    Dim w30 As String = t1(4)
                    Dim w31 As String = t1(5)
                    Dim w32 As String = t1(6)
                    Dim w33 As String = t1(7)
                    Dim w34 As String = t1(8)
                    Dim w34_1 As String = t2(0)
                    Dim w34_2 As String = t2(1)
                    Dim w34_3 As String = t2(2)
                    Dim w34_4 As String = t2(3)

                    Dim w34_5 As String = t2(4)
                    Dim w34_6 As String = t2(5)
                    Dim w34_7 As String = t2(6)
                    ' The record index is the last dimension because ReDim Preserve can only
                    ' resize the last dimension. Field slots run from 0 to 200. Records from
                    ' earlier calls are kept, since the array only grows.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Header fields, worked through an example: NENDO 2021-04-01 gives "21", TCD 7
                    ' gives "07", HCD 5 gives "005". Field 3 is always "08".
                    JISYFDW(0, OUTCNT) = Date.Parse(adoReader("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(adoReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(adoReader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "08"
                    ' Field 4 holds the run date, so the same data gives different output on
                    ' different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer category is looked up by HCD and TCD and written as a single
                    ' digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & adoReader("tb1_HCD") & " and TCD=" & adoReader("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces. Fields 7 to 46 and 49 to 76 are not set
                    ' here.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' J0001 is space-padded up to 10 as measured by LenB. A longer value is kept
                    ' whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(adoReader("tb1_J0001")) < 10, adoReader("tb1_J0001") & Space(10 - LenB(adoReader("tb1_J0001"))), adoReader("tb1_J0001"))
                    ' Each numeric field is a sign character, "0" or "-", followed by the absolute
                    ' value in 12 digits, 13 characters in all. For example, 1234 gives
                    ' "0000000001234" and -56 gives "-000000000056".
                    JISYFDW(77, OUTCNT) = If(adoReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(adoReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(adoReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(adoReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(adoReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(adoReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(adoReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(adoReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(adoReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(adoReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoReader("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' become whole digits: 0.12345 becomes 12345, written as "0000000012345".
                    ' Fields 77 to 84 follow J0011 to J0015 and then J0017 to J0019.
                    JISYFDW(82, OUTCNT) = If(adoReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(adoReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(adoReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(adoReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(adoReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(adoReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoReader("tb1_J0019"))).ToString("000000000000"))
                    ' The DIV 36 J0001 is padded the same way as field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(w26) < 10, w26 & Space(10 - LenB(w26)), w26)
                    ' These slots are strings, and the >= 0 test converts them to numbers. A
                    ' default "0" therefore takes the "0" sign branch and gives "0000000000000".
                    JISYFDW(85, OUTCNT) = If(w27 >= 0, "0" & Math.Abs(Decimal.Parse(w27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w27)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(w28 >= 0, "0" & Math.Abs(Decimal.Parse(w28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w28)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(w29 >= 0, "0" & Math.Abs(Decimal.Parse(w29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w29)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w30 >= 0, "0" & Math.Abs(Decimal.Parse(w30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w30)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w31 >= 0, "0" & Math.Abs(Decimal.Parse(w31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w31)).ToString("000000000000"))
                    ' The DIV 36 J0017 value gets the same 100000 scaling as field 82.
                    JISYFDW(90, OUTCNT) = If(w32 >= 0, "0" & Math.Abs(Decimal.Parse(w32 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w32 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(w33 >= 0, "0" & Math.Abs(Decimal.Parse(w33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w33)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(w34 >= 0, "0" & Math.Abs(Decimal.Parse(w34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w34)).ToString("000000000000"))
                    ' Fields 93 to 99 take J4501 to J4505, J4508 and J4509, in that order.
                    JISYFDW(93, OUTCNT) = If(w34_1 >= 0, "0" & Math.Abs(Decimal.Parse(w34_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w34_1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(w34_2 >= 0, "0" & Math.Abs(Decimal.Parse(w34_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w34_2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(w34_3 >= 0, "0" & Math.Abs(Decimal.Parse(w34_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w34_3)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(w34_4 >= 0, "0" & Math.Abs(Decimal.Parse(w34_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w34_4)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(w34_5 >= 0, "0" & Math.Abs(Decimal.Parse(w34_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w34_5)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(w34_6 >= 0, "0" & Math.Abs(Decimal.Parse(w34_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w34_6)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(w34_7 >= 0, "0" & Math.Abs(Decimal.Parse(w34_7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w34_7)).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' The error is rethrown with the function name as a prefix, and the original is kept
            ' as the inner exception. Records already written to JISYFDW, and the OUTCNT
            ' increments for them, stay in place when this happens.
            Throw New Exception("DJOY07031F08 " & ex.Message, ex)
        Finally
            ' The Finally block disposes the last detail reader and then the summary reader,
            ' whether the loop finished or threw.
            If adoReader1 IsNot Nothing Then adoReader1.Dispose()
            If adoReader IsNot Nothing Then
                adoReader.Dispose()
            End If
        End Try

        ' This is reached only when the Try block completes, so the False set earlier is never
        ' returned.
        exitFlag = True
        Return exitFlag

    End Function

End Class
