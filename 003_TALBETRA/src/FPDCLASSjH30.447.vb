' Turns yearly summary rows of table JISY08F121Z into fixed-width output records with form type
' code "09", and appends them to the shared JISYFDW array. DJOY07011FZ09 selects main rows for a
' year range and a prefecture, and optionally one insurer. It keeps only rows with DIV 45, an
' insurer present in 保険者マスタ, 報告マスタ J_FPD equal to 1, and an HCD outside 901 to 914. For each main
' row it reads one detail row from JISY08F122Z with the same year, TCD and HCD, then fills a new
' record column with header fields, padded text and signed 13-character amounts. OUTCNT counts the
' records and sets the array size, so each call adds to whatever earlier calls already wrote.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds are compared as quoted strings, with any single quote doubled. The
    ''' prefecture and insurer numbers go through ToSqlNumber. The result is True whenever the
    ''' function returns; any failure is rethrown as an exception instead of giving False.
    ''' </summary>
    Public Function DJOY07011FZ09(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim MainDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Sub1Dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlTxt As String = ""
        Dim SubTxt As String = ""

        SqlTxt = "Select "
        SqlTxt += " tb1.NENDO As tb1_NENDO"
        SqlTxt += ", tb1.TCD As tb1_TCD"
        SqlTxt += ", tb1.HCD As tb1_HCD"

        SqlTxt += ", tb1.J0001 As tb1_J0001"
        SqlTxt += ", tb1.J0011 As tb1_J0011"
        SqlTxt += ", tb1.J0012 As tb1_J0012"
        SqlTxt += ", tb1.J0013 As tb1_J0013"
        SqlTxt += ", tb1.J0014 As tb1_J0014"
        SqlTxt += ", tb1.J0015 As tb1_J0015"
        SqlTxt += ", tb1.J0017 As tb1_J0017"
        SqlTxt += ", tb1.J0018 As tb1_J0018"
        SqlTxt += ", tb1.J0019 As tb1_J0019"

        SqlTxt += ", tb1.NENDO  As tb1_NENDO "
        SqlTxt += ", tb1.TCD  As tb1_TCD "

        SqlTxt += " from JISY08F121Z As tb1 "
        ' An empty insurer number selects every qualifying insurer in the prefecture. The Else
        ' branch builds the same filter plus an HCD match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SqlTxt += " where " & _
                " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & _
                " and " & "'" & Replace(g終了年度, "'", "''") & "'" & _
                "  " & _
                " and " & _
                "  tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                " " & _
                " and " & _
                "  tb1.DIV=45" & _
                " and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                " and   HCD=tb1.HCD)=1" & _
                 " and " & _
                 " (tb1.HCD<>" & "'" & "901" & "'" & " and " & "tb1.HCD<>" & "'" & "902" & "'" & " and " & "tb1.HCD<>" & "'" & "903" & "'" & " and " & "tb1.HCD<>" & "'" & "904" & "'" & " and " & "tb1.HCD<>" & "'" & "905" & "'" & " and " & "tb1.HCD<>" & "'" & "906" & "'" & " and " & "tb1.HCD<>" & "'" & "907" & "'" & " and " & "tb1.HCD<>" & "'" & "908" & "'" & " and " & "tb1.HCD<>" & "'" & "909" & "'" & " and " & "tb1.HCD<>" & "'" & "910" & "'" & " and " & "tb1.HCD<>" & "'" & "911" & "'" & " and " & "tb1.HCD<>" & "'" & "912" & "'" & " and " & "tb1.HCD<>" & "'" & "913" & "'" & " and " & "tb1.HCD<>" & "'" & "914" & "'" & ")"
        Else
            SqlTxt += " where " & _
               " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & _
               " and " & "'" & Replace(g終了年度, "'", "''") & "'" & _
               "  " & _
               " and " & _
               "  tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
               "  " & _
               " and " & _
               "  tb1.HCD=" & ToSqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & _
               "  " & _
               " and " & _
               "  tb1.DIV=45" & _
               " and " & _
               "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
               " and " & _
               "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
               " and   HCD=tb1.HCD)=1" & _
                " and " & _
                " (tb1.HCD<>" & "'" & "901" & "'" & " and " & "tb1.HCD<>" & "'" & "902" & "'" & " and " & "tb1.HCD<>" & "'" & "903" & "'" & " and " & "tb1.HCD<>" & "'" & "904" & "'" & " and " & "tb1.HCD<>" & "'" & "905" & "'" & " and " & "tb1.HCD<>" & "'" & "906" & "'" & " and " & "tb1.HCD<>" & "'" & "907" & "'" & " and " & "tb1.HCD<>" & "'" & "908" & "'" & " and " & "tb1.HCD<>" & "'" & "909" & "'" & " and " & "tb1.HCD<>" & "'" & "910" & "'" & " and " & "tb1.HCD<>" & "'" & "911" & "'" & " and " & "tb1.HCD<>" & "'" & "912" & "'" & " and " & "tb1.HCD<>" & "'" & "913" & "'" & " and " & "tb1.HCD<>" & "'" & "914" & "'" & ") "
        End If

        ' This False is only visible if the function is left early. The Catch below always
        ' rethrows, so a normal return ends with True.
        DJOY07011FZ09 = False
        Try

            MainDR = dbj.ExecuteSql2(SqlTxt)

            ' With no matching rows nothing is appended, OUTCNT stays unchanged, and the function
            ' still returns True.
            If MainDR.HasRows = True Then

                While MainDR.Read

                    Dim nendo As Date
                    ' The year is read as a Date so it can be rendered as yyyy/MM/dd for the
                    ' detail query below.
                    nendo = MainDR("tb1_NENDO")

                    SubTxt = ""
                    SubTxt = SubTxt & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    SubTxt = SubTxt & " FROM JISY08F122Z As t1"
                    ' TCD and HCD are concatenated unquoted, exactly as the main row returned
                    ' them, while NENDO is matched through its formatted date text.
                    SubTxt = SubTxt & " WHERE " & _
                        " t1.NENDO=" & "'" & nendo.ToString("yyyy/MM/dd") & "'" & _
                        " AND t1.TCD=" & MainDR("tb1_TCD") & _
                        " AND t1.HCD=" & MainDR("tb1_HCD")

                    ' The previous row's detail reader is released before the next query is
                    ' opened. The last one is released in Finally.
                    If Sub1Dr IsNot Nothing Then Sub1Dr.Dispose()
                    Sub1Dr = dbj.ExecuteSql2(SubTxt)

                    ' Every slot starts as "0", so a missing row or a NULL column still parses as
                    ' a zero amount further down.
                    Dim TALBETRA20 As String() = New String(7) {"0", "0", "0", "0", "0", "0", "0", "0"}

                    ' Only the first detail row is used. With no row, all seven values stay
                    ' "0".
                    If Sub1Dr.HasRows = True AndAlso Sub1Dr.Read() Then
                        If IsDBNull(Sub1Dr("t1_J3501")) = False Then TALBETRA20(0) = Sub1Dr("t1_J3501")
                        If IsDBNull(Sub1Dr("t1_J3502")) = False Then TALBETRA20(1) = Sub1Dr("t1_J3502")
                        If IsDBNull(Sub1Dr("t1_J3503")) = False Then TALBETRA20(2) = Sub1Dr("t1_J3503")
                        If IsDBNull(Sub1Dr("t1_J3504")) = False Then TALBETRA20(3) = Sub1Dr("t1_J3504")
                        If IsDBNull(Sub1Dr("t1_J3505")) = False Then TALBETRA20(4) = Sub1Dr("t1_J3505")
                        If IsDBNull(Sub1Dr("t1_J3508")) = False Then TALBETRA20(5) = Sub1Dr("t1_J3508")
                        If IsDBNull(Sub1Dr("t1_J3509")) = False Then TALBETRA20(6) = Sub1Dr("t1_J3509")
                    End If

                    Dim j1 As String = TALBETRA20(0)
                    Dim j2 As String = TALBETRA20(1)
                    Dim j3 As String = TALBETRA20(2)
                    Dim j4 As String = TALBETRA20(3)
                    Dim ji As String = TALBETRA20(4)
                    Dim j5 As String = TALBETRA20(5)
                    Dim j6 As String = TALBETRA20(6)

                    ' OUTCNT is incremented before writing, so each new record goes into the
                    ' column just past the last one filled.
                    OUTCNT += 1

                    ' ReDim Preserve can only change the last dimension. That is why the field
                    ' index stays fixed at 0 to 200 and OUTCNT selects the record. The whole array
                    ' is copied once for every row read.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' "yy" keeps the last two digits of the year, so a year stored as 2023-04-01
                    ' becomes "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(MainDR("tb1_NENDO")).ToString("yy") '年度
                    ' Val turns the code into a number before padding, so "1" becomes "01". The
                    ' insurer field on the next line uses three digits, so 7 becomes "007".
                    JISYFDW(1, OUTCNT) = Val(MainDR("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(MainDR("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "09" '帳票種類コード
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成年月日
                    ' The insurer's DIV is looked up through Refer2 using this row's HCD and TCD.
                    ' Val yields 0 for non-numeric text, so such a result is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MainDR("tb1_HCD") & " and TCD=" & MainDR("tb1_TCD"))).ToString("0") '保険者種類コード
                    ' Fields between 7 and 46 are left unset by this method.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) 'dummy

                    ' Pads the text with spaces up to 10 units, as measured by LenB. A value
                    ' already 10 or longer is kept whole and is not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(MainDR("tb1_J0001")) < 10, MainDR("tb1_J0001") & New String(" ", 10 - LenB(MainDR("tb1_J0001"))), MainDR("tb1_J0001"))
                    ' Each amount field is a sign character followed by 12 zero-padded digits of
                    ' the absolute value. For example, 56 gives "0000000000056" and -1234 gives
                    ' "-000000001234". The format pads but does not truncate, so a value with more
                    ' than 12 integer digits makes a longer field.
                    JISYFDW(77, OUTCNT) = If(MainDR("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(MainDR("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MainDR("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(MainDR("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(MainDR("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MainDR("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(MainDR("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(MainDR("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MainDR("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(MainDR("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(MainDR("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MainDR("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(MainDR("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(MainDR("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MainDR("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as whole digits. For example, 0.12345 becomes 12345 and is written as
                    ' "0000000012345".
                    JISYFDW(82, OUTCNT) = If(MainDR("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(MainDR("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MainDR("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(MainDR("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(MainDR("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MainDR("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(MainDR("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(MainDR("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MainDR("tb1_J0019"))).ToString("000000000000"))
                    ' j1 to j6 are strings compared with 0 through VB's numeric conversion. When
                    ' no detail row was found, each one holds "0" and is written as
                    ' "0000000000000".
                    JISYFDW(85, OUTCNT) = If(j1 >= 0, "0" & Math.Abs(Decimal.Parse(j1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(j2 >= 0, "0" & Math.Abs(Decimal.Parse(j2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(j3 >= 0, "0" & Math.Abs(Decimal.Parse(j3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(j4 >= 0, "0" & Math.Abs(Decimal.Parse(j4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(ji >= 0, "0" & Math.Abs(Decimal.Parse(ji)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ji)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(j5 >= 0, "0" & Math.Abs(Decimal.Parse(j5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j5)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(j6 >= 0, "0" & Math.Abs(Decimal.Parse(j6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j6)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original error is kept as the
            ' inner exception for callers.
            Throw New Exception("DJOY07011FZ09 " & ex.Message, ex)
        Finally
            ' Both readers are released here whether the loop finished or an exception was thrown.
            If Sub1Dr IsNot Nothing Then Sub1Dr.Dispose()
            If MainDR Is Nothing = False Then MainDR.Dispose()
        End Try
        DJOY07011FZ09 = True
    End Function

End Class
