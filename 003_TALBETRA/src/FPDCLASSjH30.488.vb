' Reads summary rows from JISY08F11B for a NENDO range and one TCD, optionally narrowed to one
' HCD, and appends one formatted output row per record to the shared two-dimensional JISYFDW
' array, advancing the shared OUTCNT counter. For each summary row a second query fetches seven
' columns from JISY08F12B with the same NENDO, TCD and HCD. Values from both queries become
' fixed-width text fields. The two private helpers escape or check caller input before it is
' spliced into the SQL text. The method returns True once every row is written, and any failure
' inside the Try is rethrown with the method name prefixed.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '出力用

    Public Function DJOY07016F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Two readers are kept so that a detail reader can be opened for each row while the
        ' summary reader is still being read; Finally disposes whichever is still held.
        Dim SQLcmd As OdbcDataReader = Nothing
        Dim SQLcmd2 As OdbcDataReader = Nothing

        Dim WW_SYUKEI As String = ""
        Dim WW_KEISAN As String = ""

        WW_SYUKEI = "Select "
        WW_SYUKEI += " tb1.NENDO As tb1_NENDO"
        WW_SYUKEI += ", tb1.TCD As tb1_TCD"
        WW_SYUKEI += ", tb1.HCD As tb1_HCD"
        WW_SYUKEI += ", tb1.J0001 As tb1_J0001"
        WW_SYUKEI += ", tb1.J0011 As tb1_J0011"
        WW_SYUKEI += ", tb1.J0012 As tb1_J0012"
        WW_SYUKEI += ", tb1.J0013 As tb1_J0013"
        WW_SYUKEI += ", tb1.J0014 As tb1_J0014"
        WW_SYUKEI += ", tb1.J0015 As tb1_J0015"
        WW_SYUKEI += ", tb1.J0017 As tb1_J0017"
        WW_SYUKEI += ", tb1.J0018 As tb1_J0018"
        WW_SYUKEI += ", tb1.J0019 As tb1_J0019"
        WW_SYUKEI += ", tb1.NENDO  As tb1_NENDO "
        WW_SYUKEI += ", tb1.TCD  As tb1_TCD "

        WW_SYUKEI += " from JISY08F11B As tb1 "

        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD that passes the other filters. Both branches
        ' share DIV=45, an entry for the HCD and TCD in 保険者マスタ, a J_FPD of 1 in 報告マスタ, and an HCD
        ' outside 901 through 914. Only the else branch adds an exact HCD match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '全ての健保計指定の場合
            WW_SYUKEI = WW_SYUKEI & " where " _
                                  & " tb1.NENDO between '" & DJOY07016F09_SqlText(g開始年度) & "' and '" & DJOY07016F09_SqlText(g終了年度) & "' " _
                                  & "  and " _
                                  & "  tb1.TCD=" & DJOY07016F09_SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) _
                                  & " " _
                                  & " and " _
                                  & "  tb1.DIV=45 " _
                                  & " and " _
                                  & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                  & " and " _
                                  & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                                  & "  and   HCD=tb1.HCD)=1" _
                                  & " and " _
                                  & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' The year bounds are escaped and quoted, while the codes must be all digits and are
            ' spliced unquoted. This text is built before the Try, so an ArgumentException from
            ' DJOY07016F09_SqlNumber reaches the caller unwrapped and before any reader is opened.
            WW_SYUKEI = WW_SYUKEI & " where " _
                                  & " tb1.NENDO between '" & DJOY07016F09_SqlText(g開始年度) & "' and '" & DJOY07016F09_SqlText(g終了年度) & "' " _
                                  & "  and " _
                                  & "  tb1.TCD=" & DJOY07016F09_SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) _
                                  & "  " _
                                  & " and " _
                                  & "  tb1.HCD=" & DJOY07016F09_SqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) _
                                  & "  " _
                                  & " and " _
                                  & "  tb1.DIV=45 " _
                                  & " and " _
                                  & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                  & " and " _
                                  & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                                  & "  and   HCD=tb1.HCD)=1" _
                                  & " and " _
                                  & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                                  & " "
        End If

        ' The result starts as False and is set to True only at GetExit; an exception leaves
        ' through the Throw, so the caller sees either True or an exception.
        DJOY07016F09 = False
        Try
            ' SQL実行 
            SQLcmd = Me.dbj.ExecuteSql2(WW_SYUKEI)

            If SQLcmd.HasRows = True Then
                ' Each summary row runs its own detail query and appends exactly one output row.
                Do Until SQLcmd.Read = False

                    ' NENDO is read as a Date so that it can be written back as a yyyy/MM/dd
                    ' literal in the detail query's WHERE clause.
                    Dim WW_NENDO As Date = SQLcmd("tb1_NENDO")

                    WW_KEISAN = ""
                    WW_KEISAN += "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    WW_KEISAN += " FROM JISY08F12B As t1"
                    WW_KEISAN = WW_KEISAN & " WHERE " _
                                          & " t1.NENDO='" & WW_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & SQLcmd("tb1_TCD") & " AND t1.HCD=" & SQLcmd("tb1_HCD")

                    ' SQL実行 
                    SQLcmd2 = Me.dbj.ExecuteSql2(WW_KEISAN)

                    ' An entry keeps its start value when the detail query returns no row or the column is
                    ' NULL.
                    Dim WkCol(7) As String
                    For k As Integer = 0 To 6
                        WkCol(k) = "0"
                    Next

                    ' Only the first detail row is read, and any further matching rows are
                    ' ignored.
                    If SQLcmd2.HasRows = True AndAlso SQLcmd2.Read() Then
                        If IsDBNull(SQLcmd2("t1_J3501")) = False Then
                            WkCol(0) = SQLcmd2("t1_J3501")
                        End If
                        If IsDBNull(SQLcmd2("t1_J3502")) = False Then
                            WkCol(1) = SQLcmd2("t1_J3502")
                        End If
                        If IsDBNull(SQLcmd2("t1_J3503")) = False Then
                            WkCol(2) = SQLcmd2("t1_J3503")
                        End If
                        If IsDBNull(SQLcmd2("t1_J3504")) = False Then
                            WkCol(3) = SQLcmd2("t1_J3504")
                        End If
                        If IsDBNull(SQLcmd2("t1_J3505")) = False Then
                            WkCol(4) = SQLcmd2("t1_J3505")
                        End If
                        If IsDBNull(SQLcmd2("t1_J3508")) = False Then
                            WkCol(5) = SQLcmd2("t1_J3508")
                        End If
                        If IsDBNull(SQLcmd2("t1_J3509")) = False Then
                            WkCol(6) = SQLcmd2("t1_J3509")
                        End If
                    End If
                    ' The detail reader is closed before the next summary row opens another. It is
                    ' then reset to Nothing so that Finally does not dispose it a second time.
                    SQLcmd2.Dispose()
                    SQLcmd2 = Nothing


                    'データ化計算
                    Dim WkJ03 As String = WkCol(0)
                    Dim WkJ13 As String = WkCol(1)
                    Dim WkJ15 As String = WkCol(2)
                    Dim WkJ24 As String = WkCol(3)
                    Dim WkJ25 As String = WkCol(4)
                    Dim WkJ42 As String = WkCol(5)
                    Dim WkJ43 As String = WkCol(6)

                    ' OUTCNT is incremented before use, so the new row sits at the incremented
                    ' index. ReDim Preserve can grow only this last dimension, and the 201 field
                    ' slots (0 to 200) stay fixed. Slots not assigned below remain Nothing.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ''その他
                    JISYFDW(0, OUTCNT) = Date.Parse(SQLcmd("tb1_NENDO")).ToString("yy") '1年度
                    JISYFDW(1, OUTCNT) = (Val(SQLcmd("tb1_TCD")).ToString("00"))
                    JISYFDW(2, OUTCNT) = (Val(SQLcmd("tb1_HCD")).ToString("000"))
                    JISYFDW(3, OUTCNT) = ("09")
                    JISYFDW(4, OUTCNT) = ("" & Date.Today.ToString("yyMMdd"))
                    ' Field 5 is the DIV that Refer2 looks up in 保険者マスタ for this HCD and TCD,
                    ' passed through Val and written without padding. Field 6 is 84 spaces.
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & SQLcmd("tb1_HCD") & " and TCD=" & SQLcmd("tb1_TCD"))).ToString("0"))
                    JISYFDW(6, OUTCNT) = (New String(" ", 84))

                    '07付加給付テーブル
                    JISYFDW(47, OUTCNT) = If(LenB(SQLcmd("tb1_J0001")) < 10, SQLcmd("tb1_J0001") & New String(" ", 10 - LenB(SQLcmd("tb1_J0001"))), SQLcmd("tb1_J0001"))
                    ' Each numeric field is a sign character followed by 12 digits of the absolute
                    ' value, so 56 gives "0000000000056" and -1234 gives "-000000001234". The
                    ' digit format rounds away any fractional part.
                    JISYFDW(77, OUTCNT) = If(SQLcmd("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(SQLcmd("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(SQLcmd("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(SQLcmd("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(SQLcmd("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 0.5 becomes "0000000050000".
                    JISYFDW(82, OUTCNT) = If(SQLcmd("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(SQLcmd("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(SQLcmd("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLcmd("tb1_J0019"))).ToString("000000000000"))

                    ' The detail values are compared and formatted in the same way. An entry left
                    ' at its start value of "0" becomes "0000000000000".
                    JISYFDW(85, OUTCNT) = If(WkJ03 >= 0, "0" & Math.Abs(Decimal.Parse(WkJ03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WkJ03)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(WkJ13 >= 0, "0" & Math.Abs(Decimal.Parse(WkJ13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WkJ13)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(WkJ15 >= 0, "0" & Math.Abs(Decimal.Parse(WkJ15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WkJ15)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(WkJ24 >= 0, "0" & Math.Abs(Decimal.Parse(WkJ24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WkJ24)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(WkJ25 >= 0, "0" & Math.Abs(Decimal.Parse(WkJ25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WkJ25)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(WkJ42 >= 0, "0" & Math.Abs(Decimal.Parse(WkJ42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WkJ42)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(WkJ43 >= 0, "0" & Math.Abs(Decimal.Parse(WkJ43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WkJ43)).ToString("000000000000"))

                Loop
            Else
            End If
            ' GoTo leaves the Try, so Finally disposes the readers before GetExit sets the result
            ' to True.
            GoTo GetExit

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the method name.
            Throw New Exception("DJOY07016F09 " + ex.Message, ex)
        Finally
            If SQLcmd2 IsNot Nothing Then
                SQLcmd2.Dispose()
            End If
            If SQLcmd IsNot Nothing Then
                SQLcmd.Dispose()
            End If
        End Try
GetExit:
        DJOY07016F09 = True
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; Nothing becomes
    ''' an empty string.
    ''' </summary>
    Private Shared Function DJOY07016F09_SqlText(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns the trimmed value only when it is non-empty and made up entirely of the digits 0 to
    ''' 9, e.g. " 13 " gives "13". Anything else, including a sign or a decimal point, throws an
    ''' ArgumentException that shows the original value.
    ''' </summary>
    Private Shared Function DJOY07016F09_SqlNumber(ByVal value As String) As String
        Dim s As String = value.Trim()
        If s.Length = 0 Then
            Throw New ArgumentException("DJOY07016F09 invalid code: " & value)
        End If
        For Each ch As Char In s
            If ch < "0"c OrElse ch > "9"c Then
                Throw New ArgumentException("DJOY07016F09 invalid code: " & value)
            End If
        Next
        Return s
    End Function

End Class
