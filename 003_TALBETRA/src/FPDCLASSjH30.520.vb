' Reads yearly rows of JISY08F21F for one prefecture code, and optionally one insurer code. Each
' row is paired with eight count columns from JISY08F22F for the same year, prefecture and
' insurer, and becomes one fixed-layout record appended to the shared array JISYFDW. The shared
' counter OUTCNT picks the record column, so records written by earlier calls stay and new ones go
' after them. NumericCode2 checks the codes before they are placed unquoted in the SQL text. Both
' readers come from dbj.ExecuteSql2 and are disposed in the Finally block.
Imports TALBETRA.Common
Imports TALBETRA.CommonDB
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every selected row is written. A failure inside the Try is rethrown, so
    ''' the False set at the start is never returned. Codes rejected by NumericCode2 throw
    ''' ArgumentException while the SQL text is built, before the Try, and are not wrapped.
    ''' </summary>
    Function DJOY07021FZ03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        'SP_国・他法請求と支払の件数
        'SP_国・他法助成と支払の件数

        Dim drSelection As OdbcDataReader = Nothing
        Dim drCount As OdbcDataReader = Nothing

        Dim mySelection As String = ""
        Dim myCount As String = ""

        mySelection = "Select "
        mySelection = mySelection + " tb1.NENDO As tb1_NENDO"
        mySelection = mySelection + ", tb1.TCD As tb1_TCD"
        mySelection = mySelection + ", tb1.HCD As tb1_HCD"
        mySelection = mySelection + ", tb1.J0001 As tb1_J0001"
        mySelection = mySelection + ", tb1.J0011 As tb1_J0011"
        mySelection = mySelection + ", tb1.J0012 As tb1_J0012"
        mySelection = mySelection + ", tb1.J0013 As tb1_J0013"
        mySelection = mySelection + ", tb1.J0014 As tb1_J0014"
        mySelection = mySelection + ", tb1.J0015 As tb1_J0015"
        mySelection = mySelection + ", tb1.J0016 As tb1_J0016"
        mySelection = mySelection + ", tb1.J0017 As tb1_J0017"
        mySelection = mySelection + ", tb1.J0018 As tb1_J0018"
        mySelection = mySelection + ", tb1.J0019 As tb1_J0019"
        mySelection = mySelection + ", tb1.NENDO  As tb1_NENDO "
        mySelection = mySelection + ", tb1.TCD  As tb1_TCD "

        mySelection = mySelection + " from JISY08F21F As tb1 "

        ' A code equal to "" selects every insurer of the prefecture; VB string equality also
        ' treats Nothing as "". A code of only spaces takes the Else branch, where NumericCode2
        ' rejects it. Both branches apply the same filters. A pair with no 報告マスタ row makes the
        ' subquery NULL, so that pair is excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            mySelection = mySelection + " where " _
                                 + " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'" _
                                 + "   and   tb1.TCD=" + NumericCode2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                                 + "  and   tb1.DIV=15" _
                                 + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                 + " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                                 + " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Single quotes in the year bounds are doubled. The codes go in unquoted, which works
            ' because NumericCode2 lets only digits through. Example: prefecture " 13 " and
            ' insurer "7" give TCD=13 and HCD=7.
            mySelection = mySelection + " where " _
                                 + " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'" _
                                 + "   and   tb1.TCD=" + NumericCode2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                                 + "   and   tb1.HCD=" + NumericCode2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                                 + "   and   tb1.DIV=15" _
                                 + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                 + " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                                 + " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07021FZ03 = False

        Try

            ' The outer reader stays open for the whole loop while one count query runs per row.
            drSelection = dbj.ExecuteSql2(mySelection)

            If drSelection.HasRows = True Then
                Do While drSelection.Read()
                    Dim w年度 As Date
                    ' NENDO is read as a Date so it can be written in yyyy/MM/dd form for the
                    ' count query. A value that cannot convert to Date fails the whole call.
                    w年度 = drSelection("tb1_NENDO")

                    myCount = ""
                    myCount = myCount + "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    myCount = myCount + " FROM JISY08F22F As t1"
                    myCount = myCount + " WHERE  t1.NENDO='" + w年度.ToString("yyyy/MM/dd") + "' AND t1.TCD=" & drSelection("tb1_TCD") & " AND t1.HCD=" & drSelection("tb1_HCD")

                    ' Only one count reader is open at a time. The previous row's reader is
                    ' disposed before the next query, and the last one in Finally.
                    If drCount IsNot Nothing Then drCount.Dispose()
                    drCount = dbj.ExecuteSql2(myCount)

                    ' Slots 0 to 7 take the eight count columns. A slot keeps "0" when its
                    ' column is DBNull.
                    Dim D(8) As String
                    For k As Integer = 0 To 7
                        D(k) = "0"
                    Next

                    ' Only the first count row is used. With no row every slot stays "0", so the
                    ' record still gets eight zero count fields.
                    If drCount.HasRows = True AndAlso drCount.Read() Then
                        If IsDBNull(drCount("t1_J1501")) = False Then D(0) = drCount("t1_J1501")
                        If IsDBNull(drCount("t1_J1502")) = False Then D(1) = drCount("t1_J1502")
                        If IsDBNull(drCount("t1_J1503")) = False Then D(2) = drCount("t1_J1503")
                        If IsDBNull(drCount("t1_J1504")) = False Then D(3) = drCount("t1_J1504")
                        If IsDBNull(drCount("t1_J1505")) = False Then D(4) = drCount("t1_J1505")
                        If IsDBNull(drCount("t1_J1506")) = False Then D(5) = drCount("t1_J1506")
                        If IsDBNull(drCount("t1_J1508")) = False Then D(6) = drCount("t1_J1508")
                        If IsDBNull(drCount("t1_J1509")) = False Then D(7) = drCount("t1_J1509")
                    End If
                    Dim DD As String = D(0)
                    Dim DE As String = D(1)
                    Dim DF As String = D(2)
                    Dim DG As String = D(3)
                    Dim DH As String = D(4)
                    Dim DI As String = D(5)
                    Dim DJ As String = D(6)
                    Dim DK As String = D(7)

                    ' OUTCNT is raised before the writes, so the new record takes the column after
                    ' the last one written.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only resize the last dimension. The field dimension
                    ' therefore stays 0 to 200, while the record dimension grows by one per row
                    ' and earlier records keep their values.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year is written as two digits, e.g. a NENDO of 2023/04/01 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(drSelection("tb1_NENDO")).ToString("yy")
                    ' Codes are zero-padded: TCD "1" becomes "01", and HCD "5" becomes "005" on
                    ' the next line.
                    JISYFDW(1, OUTCNT) = Val(drSelection("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(drSelection("tb1_HCD")).ToString("000")

                    JISYFDW(3, OUTCNT) = "03"                                          '順序コードAM3,4
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                 '作成年月日 AM5～10
                    ' Val turns the Refer2 result into a number, so a result with no leading
                    ' digits becomes 0. Format "0" writes it without padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & drSelection("tb1_HCD") & " and TCD=" & drSelection("tb1_TCD"))).ToString("0")           '都道府県内保険者 AM11
                    ' Fields 7 to 46 and 48 to 76 are not set by this method.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                                                          'AM12～95

                    ' J0001 is padded on the right with spaces until LenB gives 10. A value whose
                    ' LenB is 10 or more is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(drSelection("tb1_J0001")) < 10, drSelection("tb1_J0001") & New String(" ", 10 - LenB(drSelection("tb1_J0001"))), drSelection("tb1_J0001"))
                    ' Each amount field is a sign character, "0" for zero or positive and "-" for
                    ' negative, followed by the absolute value in 12 zero-padded digits. Example:
                    ' 1234 gives "0000000001234" and -1234 gives "-000000001234". Any fraction is
                    ' rounded to a whole number by the format. An absolute value longer than 12
                    ' digits is written in full, which widens the field.
                    JISYFDW(77, OUTCNT) = If(drSelection("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(drSelection("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drSelection("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(drSelection("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(drSelection("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drSelection("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(drSelection("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(drSelection("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drSelection("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(drSelection("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(drSelection("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drSelection("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(drSelection("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(drSelection("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drSelection("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(drSelection("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(drSelection("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drSelection("tb1_J0016"))).ToString("000000000000"))
                    ' Only J0017 is scaled by 100000 before the same formatting. A stored 1.23456
                    ' becomes 123456 and is written as "0000000123456"; digits past the fifth
                    ' decimal place are rounded away.
                    JISYFDW(83, OUTCNT) = If(drSelection("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(drSelection("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drSelection("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(drSelection("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(drSelection("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drSelection("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(drSelection("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(drSelection("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drSelection("tb1_J0019"))).ToString("000000000000"))

                    ' The counts use the same sign-plus-12-digit layout in fields 86 to 93, in the
                    ' order J1501 to J1506, then J1508, then J1509. The string is compared with 0
                    ' through VB numeric conversion. A count missing from JISY08F22F is written as
                    ' "0000000000000".
                    JISYFDW(86, OUTCNT) = If(DD >= 0, "0" & Math.Abs(Decimal.Parse(DD)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DD)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(DE >= 0, "0" & Math.Abs(Decimal.Parse(DE)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DE)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(DF >= 0, "0" & Math.Abs(Decimal.Parse(DF)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DF)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(DG >= 0, "0" & Math.Abs(Decimal.Parse(DG)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DG)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(DH >= 0, "0" & Math.Abs(Decimal.Parse(DH)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DH)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(DI >= 0, "0" & Math.Abs(Decimal.Parse(DI)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DI)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(DJ >= 0, "0" & Math.Abs(Decimal.Parse(DJ)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJ)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(DK >= 0, "0" & Math.Abs(Decimal.Parse(DK)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DK)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException and the method name is prefixed to
            ' the message.
            Throw New Exception("DJOY07021FZ03 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure, closing the count reader before the outer one.
            If drCount IsNot Nothing Then drCount.Dispose()
            If drSelection IsNot Nothing Then drSelection.Dispose()
        End Try

        DJOY07021FZ03 = True

    End Function

    ''' <summary>
    ''' After trimming, accepts only text made of ASCII digits 0 to 9 and returns the trimmed text.
    ''' Nothing is treated as empty. Examples: " 13 " returns "13", and "007" keeps its zeros. "", "
    ''' ", "1a", "-1" and full-width digits throw ArgumentException.
    ''' </summary>
    Private Shared Function NumericCode2(ByVal value As String) As String
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then Throw New ArgumentException("数値コードが不正です。")
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("数値コードが不正です。")
        Next
        Return s
    End Function

End Class
