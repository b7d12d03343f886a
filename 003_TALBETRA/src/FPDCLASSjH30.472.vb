' Builds report records from database rows. For each JISY08F11A row in the given year range and
' prefecture (and, when one is given, a single insurer), DJOY07015F06 looks up the matching
' JISY08F12A summary row and writes a fixed layout of text fields into one new column of the
' shared two-dimensional array JISYFDW. The row counter OUTCNT is shared class state that each
' output record increments. Nothing here resets it, so repeated calls append after whatever
' earlier calls left. Amounts become 13-character signed, zero-padded strings, and any failure
' surfaces as an exception tagged with the method name.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
	
    ''' <summary>
    ''' Callers get either True or an exception: errors are rethrown rather than returned as False.
    ''' An empty insurer parameter selects every insurer in the prefecture.
    ''' </summary>
    Function DJOY07015F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean   '事業主レコード

        Dim objReader As OdbcDataReader = Nothing
        Dim objReader4 As OdbcDataReader = Nothing


        Dim strSQL As String = ""
        Dim strSQL4 As String = ""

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
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & " from JISY08F11A As tb1 "
        ' Both branches share every filter except tb1.HCD. Codes pass through Val and are embedded
        ' unquoted, so Val("13") gives TCD=13 and a non-numeric value gives 0. Year bounds have
        ' quotes doubled before being embedded. Rows must also exist in 保険者マスタ, have J_FPD = 1 in
        ' 報告マスタ, and have an HCD outside 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " _
                             & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                             & "  and   tb1.DIV=30" & " and   " & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                             & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                             & " and   HCD=tb1.HCD)=1" _
                             & " and " _
                             & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQL = strSQL & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                            & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                            & "   and   tb1.DIV=30" & " and   " & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                            & " and   HCD=tb1.HCD)=1" _
                            & " and " _
                            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07015F06 = False

        Try

            ' When no rows match, JISYFDW and OUTCNT are left unchanged and the method still
            ' returns True.
            objReader = dbj.ExecuteSql2(strSQL)

            If objReader.HasRows Then
                While (objReader.Read())

                    'サマリーデータを集計する
                    Dim w年度 As Date
                    ' NENDO is converted to Date and reformatted as yyyy/MM/dd, so the summary
                    ' query matches the same year key. TCD and HCD are copied from the current
                    ' row.
                    w年度 = objReader("tb1_NENDO")
                    strSQL4 = ""
                    strSQL4 = strSQL4 & "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    strSQL4 = strSQL4 _
                            & " FROM JISY08F12A As t1"
                    strSQL4 = strSQL4 _
                            & " WHERE " _
                            & " t1.NENDO='" & w年度.ToString("yyyy/MM/dd") & "'" _
                            & " AND t1.TCD=" & objReader("tb1_TCD") _
                            & " AND t1.HCD=" & objReader("tb1_HCD")
                    ' The previous row's summary reader is disposed before a new one opens, so at
                    ' most one summary reader is held at a time; the last one is disposed in
                    ' Finally.
                    If objReader4 IsNot Nothing Then objReader4.Dispose()
                    objReader4 = dbj.ExecuteSql2(strSQL4)

                    ' Slots 1 to 8 map in order to J2501–J2506, J2508 and J2509; slots 0 and 9 are
                    ' not used. If several summary rows match, only the first is read.
                    Dim myArray(9) As String
                    For k As Integer = 1 To 8
                        myArray(k) = "0"
                    Next
                    If objReader4.HasRows AndAlso objReader4.Read() Then
                        If IsDBNull(objReader4("t1_J2501")) = False Then
                            myArray(1) = objReader4("t1_J2501")
                        End If
                        If IsDBNull(objReader4("t1_J2502")) = False Then
                            myArray(2) = objReader4("t1_J2502")
                        End If
                        If IsDBNull(objReader4("t1_J2503")) = False Then
                            myArray(3) = objReader4("t1_J2503")
                        End If
                        If IsDBNull(objReader4("t1_J2504")) = False Then
                            myArray(4) = objReader4("t1_J2504")
                        End If
                        If IsDBNull(objReader4("t1_J2505")) = False Then
                            myArray(5) = objReader4("t1_J2505")
                        End If
                        If IsDBNull(objReader4("t1_J2506")) = False Then
                            myArray(6) = objReader4("t1_J2506")
                        End If
                        If IsDBNull(objReader4("t1_J2508")) = False Then
                            myArray(7) = objReader4("t1_J2508")
                        End If
                        If IsDBNull(objReader4("t1_J2509")) = False Then
                            myArray(8) = objReader4("t1_J2509")
                        End If

                    End If
                    Dim w金額37777 As String
                    Dim w金額37878 As String
                    Dim w金額37979 As String
                    Dim w金額38080 As String
                    Dim w金額38181 As String
                    Dim w金額38282 As String
                    Dim w金額38384 As String
                    Dim w金額38485 As String
                    w金額37777 = myArray(1)
                    w金額37878 = myArray(2)
                    w金額37979 = myArray(3)
                    w金額38080 = myArray(4)
                    w金額38181 = myArray(5)
                    w金額38282 = myArray(6)
                    w金額38384 = myArray(7)
                    w金額38485 = myArray(8)

                    ' If OUTCNT was 0 before the first record, that record lands in column 1 and
                    ' column 0 stays empty. ReDim Preserve can only grow the last dimension, so
                    ' the field index range 0 to 200 stays fixed and each record adds one column.
                    OUTCNT = OUTCNT + 1

                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Fields 0 to 5 form the record header. They hold the two-digit year (NENDO
                    ' 2018/04/01 gives "18"), the prefecture code padded to two digits (1 gives
                    ' "01"), the insurer code padded to three (5 gives "005"), the fixed kind
                    ' "06", today's date as yyMMdd, and the DIV for this insurer.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(objReader("tb1_NENDO")).ToString("yy")

                    JISYFDW(1, OUTCNT) = Val(objReader("tb1_TCD")).ToString("00")

                    JISYFDW(2, OUTCNT) = Val(objReader("tb1_HCD")).ToString("000")

                    JISYFDW(3, OUTCNT) = "06"

                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Val turns whatever Refer2 returns into a number, so a non-numeric result is
                    ' written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objReader("tb1_HCD") & " and TCD=" & objReader("tb1_TCD"))).ToString("0")

                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' J0001 is padded with spaces until LenB reaches 10. A value whose LenB is
                    ' already 10 or more is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(objReader("tb1_J0001")) < 10, objReader("tb1_J0001") & New String(" ", 10 - LenB(objReader("tb1_J0001"))), objReader("tb1_J0001"))

                    ' Each amount field is 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative), then the absolute value padded to 12 digits. So
                    ' -1234 gives "-000000001234" and 56 gives "0000000000056". The format rounds
                    ' away any fraction, and a value wider than 12 digits yields a longer field.
                    JISYFDW(77, OUTCNT) = If(objReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0011"))).ToString("000000000000"),
                                                                            "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0011"))).ToString("000000000000"))

                    JISYFDW(78, OUTCNT) = If(objReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0012"))).ToString("000000000000"),
                                                                            "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(objReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0013"))).ToString("000000000000"),
                                                                            "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(objReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0014"))).ToString("000000000000"),
                                                                            "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(objReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0015"))).ToString("000000000000"),
                                                                            "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(objReader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0016"))).ToString("000000000000"),
                                                                            "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so five decimal places survive
                    ' as digits: 0.12345 becomes 12345 and is written "0000000012345".
                    JISYFDW(83, OUTCNT) = If(objReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0017") * 100000)).ToString("000000000000"),
                                                                            "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(objReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0018"))).ToString("000000000000"),
                                                                            "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(objReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0019"))).ToString("000000000000"),
                                                                            "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0019"))).ToString("000000000000"))
                    ' A myArray slot stays "0" when there is no summary row or the column is
                    ' NULL, and is written as zero.
                    JISYFDW(86, OUTCNT) = If(w金額37777 >= 0, "0" & Math.Abs(Decimal.Parse(w金額37777)).ToString("000000000000"),
                                                                      "-" & Math.Abs(Decimal.Parse(w金額37777)).ToString("000000000000"))

                    ' Fields 86 to 93 take the eight summary slots in order, using the same
                    ' 13-character signed layout as fields 77 to 85.
                    JISYFDW(87, OUTCNT) = If(w金額37878 >= 0, "0" & Math.Abs(Decimal.Parse(w金額37878)).ToString("000000000000"),
                                                                      "-" & Math.Abs(Decimal.Parse(w金額37878)).ToString("000000000000"))

                    JISYFDW(88, OUTCNT) = If(w金額37979 >= 0, "0" & Math.Abs(Decimal.Parse(w金額37979)).ToString("000000000000"),
                                                                      "-" & Math.Abs(Decimal.Parse(w金額37979)).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = If(w金額38080 >= 0, "0" & Math.Abs(Decimal.Parse(w金額38080)).ToString("000000000000"),
                                                                      "-" & Math.Abs(Decimal.Parse(w金額38080)).ToString("000000000000"))

                    JISYFDW(90, OUTCNT) = If(w金額38181 >= 0, "0" & Math.Abs(Decimal.Parse(w金額38181)).ToString("000000000000"),
                                                                      "-" & Math.Abs(Decimal.Parse(w金額38181)).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If(w金額38282 >= 0, "0" & Math.Abs(Decimal.Parse(w金額38282)).ToString("000000000000"),
                                                                      "-" & Math.Abs(Decimal.Parse(w金額38282)).ToString("000000000000"))

                    JISYFDW(92, OUTCNT) = If(w金額38384 >= 0, "0" & Math.Abs(Decimal.Parse(w金額38384)).ToString("000000000000"),
                                                                      "-" & Math.Abs(Decimal.Parse(w金額38384)).ToString("000000000000"))

                    JISYFDW(93, OUTCNT) = If(w金額38485 >= 0, "0" & Math.Abs(Decimal.Parse(w金額38485)).ToString("000000000000"),
                                                                      "-" & Math.Abs(Decimal.Parse(w金額38485)).ToString("000000000000"))

                End While
            End If


        Catch ex As Exception

            ' Wrapping keeps the original exception as InnerException and prefixes the method name
            ' to the message. Both readers are still disposed by Finally.
            Throw New Exception("DJOY07015F06 " + ex.Message, ex)

        Finally
            If objReader4 IsNot Nothing Then objReader4.Dispose()


            If Not objReader Is Nothing Then objReader.Dispose()

        End Try


        ' This line is reached only when no exception was thrown.
        DJOY07015F06 = True
    End Function

End Class
