' Builds fixed-width report records for one survey type by reading rows of JISY08KF721 that match
' a fiscal-year range, prefecture code, KBN value and, optionally, one insurer. Each qualifying
' row is a main record with DIV 26. For each one, the code reads a companion row with DIV 27 from
' the same table and a row from JISY08KF722 under the same NENDO, TCD, HCD and KBN keys. The three
' sets of values are formatted into text fields and appended as one new column of the shared
' JISYFDW array, with OUTCNT advanced first. ToNumericCode2 checks that the prefecture and insurer
' codes are all digits, because both are placed unquoted into the SQL text.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every qualifying row has been written, including when no row qualifies;
    ''' any failure during the queries or formatting is rethrown with the method name prefixed.
    ''' </summary>
    Public Function DJOY070221F06(ByVal g開始年度 As String,
                                  ByVal g終了年度 As String,
                                  ByVal gKBN As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim wSql As String
        Dim wRs1 As OdbcDataReader = Nothing
        Dim wRs2 As OdbcDataReader = Nothing
        Dim wSql2 As String = ""

        ' Year bounds are quoted with apostrophes doubled, so a value such as O'X cannot end the
        ' literal early; the database compares them inside BETWEEN.
        wSql = ""
        wSql = wSql & "Select "
        wSql = wSql & " tb1.NENDO As tb1_NENDO"
        wSql = wSql & ", tb1.TCD As tb1_TCD"
        wSql = wSql & ", tb1.HCD As tb1_HCD"
        wSql = wSql & ", tb1.J0001 As tb1_J0001"
        wSql = wSql & ", tb1.J0011 As tb1_J0011"
        wSql = wSql & ", tb1.J0012 As tb1_J0012"
        wSql = wSql & ", tb1.J0013 As tb1_J0013"
        wSql = wSql & ", tb1.J0014 As tb1_J0014"
        wSql = wSql & ", tb1.J0015 As tb1_J0015"
        wSql = wSql & ", tb1.J0017 As tb1_J0017"
        wSql = wSql & ", tb1.J0018 As tb1_J0018"
        wSql = wSql & ", tb1.J0019 As tb1_J0019"
        wSql = wSql & ", tb1.NENDO  As tb1_NENDO "
        wSql = wSql & ", tb1.TCD  As tb1_TCD "
        wSql = wSql & ", tb1.HCD  As tb1_HCD "
        wSql = wSql & ", tb1.KBN  As tb1_KBN "
        wSql = wSql & ", tb1.KBN As tb1_KBN"

        ' The main query reads only DIV 26 rows, while the companion query further down reads DIV
        ' 27 rows under the same keys.
        wSql = wSql & " from JISY08KF721 As tb1 "

        ' This runs before the Try block, so a blank or non-digit prefecture code raises
        ' ArgumentException unwrapped and no query is sent.
        Dim wTCD As String = ToNumericCode2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ")

        ' An empty insurer number selects every insurer in the prefecture; in VB a Nothing string
        ' also equals "", so it takes this branch too. Insurer codes 901 to 914 are excluded, and
        ' an insurer must exist in 保険者マスタ and have J_FPD = 1 in 報告マスタ.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            wSql = wSql & " where " &
                          " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                          "  and   tb1.TCD=" & wTCD & " " &
                          " and   tb1.DIV=26 and  " &
                          " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                          " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
                          " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and" &
                          " tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and" &
                          " tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                          " and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' This is the same filter with an added HCD condition; the insurer code is validated
            ' here, still outside the Try, so bad input is never wrapped.
            wSql = wSql & " where " &
                          " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                          "  and   tb1.TCD=" & wTCD & " " &
                          "  and   tb1.HCD=" & ToNumericCode2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ") &
                          "   and   tb1.DIV=26 and  " &
                          " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                          " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
                          " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and" &
                          " tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and" &
                          " tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                          " and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' This is replaced by the Return True at the end, and an exception leaves the method by
        ' throwing instead of returning.
        DJOY070221F06 = False
        Try

            wRs1 = dbj.ExecuteSql2(wSql)
            If wRs1.HasRows() Then

                ' One output record is appended for each qualifying main row, and each record
                ' costs two further queries.
                While wRs1.Read()

                    ' These arrays are declared inside the loop, so every row starts with the
                    ' amount slots at "0" and values from the previous insurer never carry over.
                    Dim Y1Datas(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        Y1Datas(k) = "0"
                    Next
                    Dim Y2Datas(7) As String
                    For k As Integer = 0 To 6
                        Y2Datas(k) = "0"
                    Next
                    Dim wNENDO As Date

                    ' The reader value is converted to Date by late binding, so it can be
                    ' formatted again below as the key for the two companion queries.
                    wNENDO = wRs1("tb1_NENDO")

                    wSql2 = ""
                    wSql2 = wSql2 & "SELECT" _
                          & " t1.J0001 As t1_J0001" _
                          & ",t1.J0011 As t1_J0011" _
                          & ",t1.J0012 As t1_J0012" _
                          & ",t1.J0013 As t1_J0013" _
                          & ",t1.J0014 As t1_J0014" _
                          & ",t1.J0015 As t1_J0015" _
                          & ",t1.J0017 As t1_J0017" _
                          & ",t1.J0018 As t1_J0018" _
                          & ",t1.J0019 As t1_J0019"
                    wSql2 = wSql2 & " FROM JISY08KF721 As t1"
                    ' In the format, "/" is the current culture's date separator, so the NENDO
                    ' text must match what the database accepts under that culture.
                    wSql2 = wSql2 & " WHERE " _
                            & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND" _
                            & " t1.TCD=" & wRs1("tb1_TCD") & " AND" _
                            & " t1.HCD=" & wRs1("tb1_HCD") & " AND" _
                            & " t1.KBN   = '" & wRs1("tb1_KBN") & "'"
                    ' The database evaluates 1+26 to 27, which selects the companion row rather
                    ' than the main DIV 26 row.
                    wSql2 = wSql2 & " AND t1.DIV=1+26"


                    ' wRs2 is reused for both lookups of every row, so the previous reader is
                    ' disposed before a new one is opened.
                    If wRs2 IsNot Nothing Then wRs2.Dispose()
                    wRs2 = dbj.ExecuteSql2(wSql2)

                    ' Only the first matching row is used; if there is none, every slot keeps its
                    ' default.
                    If wRs2.HasRows() AndAlso wRs2.Read() Then

                        If IsDBNull(wRs2("t1_J0001")) = False Then Y1Datas(0) = wRs2("t1_J0001")
                        If IsDBNull(wRs2("t1_J0011")) = False Then Y1Datas(1) = wRs2("t1_J0011")
                        If IsDBNull(wRs2("t1_J0012")) = False Then Y1Datas(2) = wRs2("t1_J0012")
                        If IsDBNull(wRs2("t1_J0013")) = False Then Y1Datas(3) = wRs2("t1_J0013")
                        If IsDBNull(wRs2("t1_J0014")) = False Then Y1Datas(4) = wRs2("t1_J0014")
                        If IsDBNull(wRs2("t1_J0015")) = False Then Y1Datas(5) = wRs2("t1_J0015")
                        If IsDBNull(wRs2("t1_J0017")) = False Then Y1Datas(6) = wRs2("t1_J0017")
                        If IsDBNull(wRs2("t1_J0018")) = False Then Y1Datas(7) = wRs2("t1_J0018")
                        If IsDBNull(wRs2("t1_J0019")) = False Then Y1Datas(8) = wRs2("t1_J0019")

                    End If

                    wSql2 = ""
                    wSql2 = wSql2 & "SELECT" _
                          & " t1.J3501 As t1_J3501" _
                          & ",t1.J3502 As t1_J3502" _
                          & ",t1.J3503 As t1_J3503" _
                          & ",t1.J3504 As t1_J3504" _
                          & ",t1.J3505 As t1_J3505" _
                          & ",t1.J3508 As t1_J3508" _
                          & ",t1.J3509 As t1_J3509"
                    ' This lookup has no DIV condition, so the first row under the four keys is
                    ' taken whatever its DIV.
                    wSql2 = wSql2 & " FROM JISY08KF722 As t1"
                    wSql2 = wSql2 & " WHERE " _
                            & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND" _
                            & " t1.TCD=" & wRs1("tb1_TCD") & " AND" _
                            & " t1.HCD=" & wRs1("tb1_HCD") & " AND" _
                            & " t1.KBN   = '" & wRs1("tb1_KBN") & "'"

                    If wRs2 IsNot Nothing Then wRs2.Dispose()
                    wRs2 = dbj.ExecuteSql2(wSql2)

                    If wRs2.HasRows() AndAlso wRs2.Read() Then

                        If IsDBNull(wRs2("t1_J3501")) = False Then Y2Datas(0) = wRs2("t1_J3501")
                        If IsDBNull(wRs2("t1_J3502")) = False Then Y2Datas(1) = wRs2("t1_J3502")
                        If IsDBNull(wRs2("t1_J3503")) = False Then Y2Datas(2) = wRs2("t1_J3503")
                        If IsDBNull(wRs2("t1_J3504")) = False Then Y2Datas(3) = wRs2("t1_J3504")
                        If IsDBNull(wRs2("t1_J3505")) = False Then Y2Datas(4) = wRs2("t1_J3505")
                        If IsDBNull(wRs2("t1_J3508")) = False Then Y2Datas(5) = wRs2("t1_J3508")
                        If IsDBNull(wRs2("t1_J3509")) = False Then Y2Datas(6) = wRs2("t1_J3509")

                    End If

                    ' These copies hold the same values as the arrays and feed the formatting of
                    ' fields 48 and 85 to 99.
                    Dim Y1data0 As String = Y1Datas(0)
                    Dim Y1data1 As String = Y1Datas(1)
                    Dim Y1data2 As String = Y1Datas(2)
                    Dim Y1data3 As String = Y1Datas(3)
                    Dim Y1data4 As String = Y1Datas(4)
                    Dim Y1data5 As String = Y1Datas(5)
                    Dim Y1data6 As String = Y1Datas(6)
                    Dim Y1data7 As String = Y1Datas(7)
                    Dim Y1data8 As String = Y1Datas(8)

                    Dim Y2data0 As String = Y2Datas(0)
                    Dim Y2data1 As String = Y2Datas(1)
                    Dim Y2data2 As String = Y2Datas(2)
                    Dim Y2data3 As String = Y2Datas(3)
                    Dim Y2data4 As String = Y2Datas(4)
                    Dim Y2data5 As String = Y2Datas(5)
                    Dim Y2data6 As String = Y2Datas(6)

                    ' The record is stored at the incremented index, so the first record from this
                    ' call lands one past the OUTCNT value on entry.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can resize only the last dimension, so the field dimension
                    ' stays at 201 slots (0 to 200) while the record dimension grows by one.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The two-digit year comes from the main row's NENDO, for example 2023/04/01
                    ' becomes "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(wRs1("tb1_NENDO")).ToString("yy")                                       '①年度
                    ' Val drops the code to a number and "00" pads it back, so "1" becomes "01".
                    JISYFDW(1, OUTCNT) = Val(wRs1("tb1_TCD")).ToString("00")                                                '②都道府県コード
                    ' The insurer number is padded to three digits, so "7" becomes "007".
                    JISYFDW(2, OUTCNT) = Val(wRs1("tb1_HCD")).ToString("000")                                              '③保険者番号
                    JISYFDW(3, OUTCNT) = "06"                                                                                         '④調査票種別

                    ' The answer date is today's date in yyMMdd form, not a value from the
                    ' database.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                    '⑤回答日
                    ' The insurer type is the DIV that Refer2 returns for this row's HCD and TCD
                    ' in 保険者マスタ. Val turns text with no leading number into 0, so that case is
                    ' written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & wRs1("tb1_HCD") & " and TCD=" & wRs1("tb1_TCD"))).ToString("0")                        '⑥保険者区分
                    ' Of the record, this method fills only indexes 0 to 6, 47, 48 and 77 to 99.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                                                  '予備  ANS   85      to      168    84BYTE

                    '-------------------------------------------------------------------------------------------------------------------------------

                    JISYFDW(47, OUTCNT) = If(LenB(wRs1("tb1_J0001")) < 10, wRs1("tb1_J0001") & New String(" ", 10 - LenB(wRs1("tb1_J0001"))), wRs1("tb1_J0001"))
                    ' With Option Strict Off, the reader value is compared with 0 by late binding.
                    ' Each amount becomes one sign character and 12 zero-padded digits, 13
                    ' characters in all: 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234".
                    JISYFDW(77, OUTCNT) = If(wRs1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(wRs1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wRs1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(wRs1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(wRs1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wRs1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(wRs1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(wRs1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wRs1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(wRs1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(wRs1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wRs1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(wRs1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(wRs1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wRs1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before padding, so 1.5 becomes 150000 and is
                    ' written "0000000150000"; a fraction left after scaling would be rounded by
                    ' the "0" format.
                    JISYFDW(82, OUTCNT) = If(wRs1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(wRs1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wRs1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(wRs1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(wRs1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wRs1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(wRs1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(wRs1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wRs1("tb1_J0019"))).ToString("000000000000"))

                    '-------------------------------------------------------------------------------------------------------------------------------

                    JISYFDW(48, OUTCNT) = If(LenB(Y1data0) < 10, Y1data0 & New String(" ", 10 - LenB(Y1data0)), Y1data0)
                    ' A slot not filled because there was no companion row or the column was null
                    ' is still "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If(Y1data1 >= 0, "0" & Math.Abs(Decimal.Parse(Y1data1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y1data1)).ToString("000000000000"))
                    ' Each companion amount uses the same sign-plus-12-digit layout as fields 77
                    ' to 84, so each field lines up with the main row's field at the index eight
                    ' lower.
                    JISYFDW(86, OUTCNT) = If(Y1data2 >= 0, "0" & Math.Abs(Decimal.Parse(Y1data2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y1data2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(Y1data3 >= 0, "0" & Math.Abs(Decimal.Parse(Y1data3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y1data3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(Y1data4 >= 0, "0" & Math.Abs(Decimal.Parse(Y1data4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y1data4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(Y1data5 >= 0, "0" & Math.Abs(Decimal.Parse(Y1data5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y1data5)).ToString("000000000000"))
                    ' The string is multiplied by late binding, which converts it to a number
                    ' first, so the companion J0017 is scaled exactly like field 82.
                    JISYFDW(90, OUTCNT) = If(Y1data6 >= 0, "0" & Math.Abs(Decimal.Parse(Y1data6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y1data6 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(Y1data7 >= 0, "0" & Math.Abs(Decimal.Parse(Y1data7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y1data7)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(Y1data8 >= 0, "0" & Math.Abs(Decimal.Parse(Y1data8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y1data8)).ToString("000000000000"))

                    '-------------------------------------------------------------------------------------------------------------------------------

                    JISYFDW(93, OUTCNT) = If(Y2data0 >= 0, "0" & Math.Abs(Decimal.Parse(Y2data0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y2data0)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(Y2data1 >= 0, "0" & Math.Abs(Decimal.Parse(Y2data1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y2data1)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(Y2data2 >= 0, "0" & Math.Abs(Decimal.Parse(Y2data2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y2data2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(Y2data3 >= 0, "0" & Math.Abs(Decimal.Parse(Y2data3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y2data3)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(Y2data4 >= 0, "0" & Math.Abs(Decimal.Parse(Y2data4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y2data4)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(Y2data5 >= 0, "0" & Math.Abs(Decimal.Parse(Y2data5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y2data5)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(Y2data6 >= 0, "0" & Math.Abs(Decimal.Parse(Y2data6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y2data6)).ToString("000000000000"))


                End While

            End If

        Catch ex As Exception
            ' Records written before the failure stay in JISYFDW and OUTCNT keeps its increments,
            ' so a caller that retries must reset them itself.
            Throw New Exception("DJOY070221F06 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw, and wRs2 is disposed
            ' before wRs1.
            If wRs2 IsNot Nothing Then wRs2.Dispose()
            If wRs1 IsNot Nothing Then wRs1.Dispose()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Validates a code that will be placed unquoted into SQL and returns it trimmed, for example "
    ''' 13 " returns "13".
    ''' </summary>
    Private Shared Function ToNumericCode2(ByVal value As String, ByVal name As String) As String
        ' A null value is treated as empty, so it fails the length check below rather than
        ' throwing NullReferenceException.
        Dim wValue As String = If(value, "").Trim()
        If wValue.Length = 0 Then Throw New ArgumentException("Numeric code required.", name)
        For Each c As Char In wValue
            ' Only the ASCII digits 0 to 9 pass, so signs, decimal points, inner spaces and
            ' full-width digits all raise ArgumentException naming the parameter.
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("Numeric code required.", name)
        Next
        ' Leading zeros are kept, so "013" comes back as "013" and the database reads it as the
        ' number 13.
        Return wValue
    End Function

End Class
