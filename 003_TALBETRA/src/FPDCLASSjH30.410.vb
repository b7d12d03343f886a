' Builds fixed-width item-12 output rows from JISY08KF711 rows with DIV 60, each joined to its
' JISY08KF712 detail row. The main function first builds one header query filtered by year range,
' prefecture code, optional insurer code and KBN. For each header row it then runs a detail query
' keyed by that row's NENDO, TCD, HCD and KBN. Each pair becomes one new column of JISYFDW at
' index OUTCNT; both of these live outside the function and keep growing across calls.
' F12NumericCode checks the codes that are spliced unquoted into the header SQL.
Imports System.Data.Odbc
Imports System.Text.RegularExpressions

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been appended. Any failure is rethrown wrapped with
    ''' the function name, so callers see an exception rather than False. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' selects all insurers of the prefecture.
    ''' </summary>
    Public Function DJOY070111F12(ByVal g開始年度 As String _
                                  , ByVal g終了年度 As String _
                                  , ByVal gKBN As String _
                                  , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                                  , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' rsj walks the header rows while rs3 is reopened for each of them. Both are disposed in
        ' Finally, even when a query throws.
        Dim rsj As OdbcDataReader = Nothing
        Dim rs3 As OdbcDataReader = Nothing

        Dim strSQLj As String = ""
        Dim strSQL3 As String = ""

        strSQLj = "Select "
        strSQLj &= " tb1.NENDO As tb1_NENDO"
        strSQLj &= ", tb1.TCD As tb1_TCD"
        strSQLj &= ", tb1.HCD As tb1_HCD"
        strSQLj &= ", tb1.J0001 As tb1_J0001"
        strSQLj &= ", tb1.J0011 As tb1_J0011"
        strSQLj &= ", tb1.J0012 As tb1_J0012"
        strSQLj &= ", tb1.J0013 As tb1_J0013"
        strSQLj &= ", tb1.J0014 As tb1_J0014"
        strSQLj &= ", tb1.J0015 As tb1_J0015"
        strSQLj &= ", tb1.J0017 As tb1_J0017"
        strSQLj &= ", tb1.J0018 As tb1_J0018"
        strSQLj &= ", tb1.J0019 As tb1_J0019"
        strSQLj &= ", tb1.NENDO  As tb1_NENDO "
        strSQLj &= ", tb1.TCD  As tb1_TCD "
        strSQLj &= ", tb1.HCD  As tb1_HCD "
        strSQLj &= ", tb1.KBN As tb1_KBN"
        strSQLj &= " from JISY08KF711 As tb1 "


        ' The two branches differ only in the HCD equality. Both keep DIV 60, require an insurer
        ' master entry and a report master J_FPD of 1, and exclude HCD '901' to '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQLj &= " where "
            ' The year bounds are quoted with apostrophes doubled, while the prefecture code goes
            ' in unquoted, so it must pass F12NumericCode first.
            strSQLj &= " " & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQLj &= "  and " & "  tb1.TCD=" & F12NumericCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & ""
            strSQLj &= "  and " & "  tb1.DIV=60 and "
            strSQLj &= "  " & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"
            ' When the report master has no row for the TCD/HCD pair, the subquery yields null,
            ' the comparison is not true and the header row is dropped.
            strSQLj &= "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD "
            strSQLj &= "  and " & "  HCD=tb1.HCD)=1 "
            strSQLj &= "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' "
            strSQLj &= "and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' "
            strSQLj &= "and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' "
            strSQLj &= "and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            strSQLj &= "  and " & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        Else
            strSQLj &= " where "
            strSQLj &= " " & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQLj &= "  and " & "  tb1.TCD=" & F12NumericCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " "
            strSQLj &= "  and " & "  tb1.HCD=" & F12NumericCode(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) & " "
            strSQLj &= "  and " & "  tb1.DIV=60 and "
            strSQLj &= "  " & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"
            strSQLj &= "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD "
            strSQLj &= "  and " & "  HCD=tb1.HCD)=1 "
            strSQLj &= "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' "
            strSQLj &= "and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' "
            strSQLj &= "and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' "
            strSQLj &= "and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "


            strSQLj &= "  and " & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If


        DJOY070111F12 = False

        Try


            ' テーブルJISY08KF711表の読み込み　（年度・都道府県・保険者・項目＝60）
            rsj = dbj.ExecuteSql2(strSQLj)

            If rsj.HasRows = True Then
                While rsj.Read
                    ' NENDO is read as a Date so it can be written again as yyyy/MM/dd in the
                    ' detail key below.
                    Dim w_JISY711 As Date

                    w_JISY711 = rsj("tb1_NENDO")

                    strSQL3 = ""

                    strSQL3 &= "SELECT " &
                               "t1.J4501 As t1_J4501," &
                               "t1.J4502 As t1_J4502," &
                               "t1.J4503 As t1_J4503," &
                               "t1.J4504 As t1_J4504," &
                               "t1.J4505 As t1_J4505," &
                               "t1.J4508 As t1_J4508," &
                               "t1.J4509 As t1_J4509"

                    strSQL3 = strSQL3 & " FROM JISY08KF712 As t1"
                    ' TCD and HCD come straight from the header row and are written unquoted. KBN
                    ' is quoted with apostrophes doubled.
                    strSQL3 = strSQL3 & " WHERE " & " " &
                                        "t1.NENDO='" & w_JISY711.ToString("yyyy/MM/dd") & "'" &
                                        " AND " & "t1.TCD=" & rsj("tb1_TCD") &
                                        " AND " & "t1.HCD=" & rsj("tb1_HCD") &
                                        " AND " & "t1.KBN   = '" & Replace(CStr(rsj("tb1_KBN")), "'", "''") & "'"

                    'テーブルJISY08KF712表の読み込み
                    If rs3 IsNot Nothing Then rs3.Dispose()
                    ' The previous row's reader is disposed just before this, so at most one
                    ' detail reader is open at a time.
                    rs3 = dbj.ExecuteSql2(strSQL3)

                    Dim wTBLF() As String
                    ' Eight slots are created and only 0 to 6 are used. A missing detail row or a
                    ' null column leaves "0", which is written as zero.
                    ReDim wTBLF(7)
                    For k As Integer = 0 To 6
                        wTBLF(k) = "0"
                    Next
                    ' Only the first detail row is read, and any further rows for the same key are
                    ' ignored.
                    If rs3.HasRows = True Then
                        rs3.Read()
                        If Not IsDBNull(rs3("t1_J4501")) Then
                            wTBLF(0) = rs3("t1_J4501")
                        End If
                        If Not IsDBNull(rs3("t1_J4502")) Then
                            wTBLF(1) = rs3("t1_J4502")
                        End If
                        If Not IsDBNull(rs3("t1_J4503")) Then
                            wTBLF(2) = rs3("t1_J4503")
                        End If
                        If Not IsDBNull(rs3("t1_J4504")) Then
                            wTBLF(3) = rs3("t1_J4504")
                        End If
                        If Not IsDBNull(rs3("t1_J4505")) Then
                            wTBLF(4) = rs3("t1_J4505")
                        End If
                        If Not IsDBNull(rs3("t1_J4508")) Then
                            wTBLF(5) = rs3("t1_J4508")
                        End If
                        If Not IsDBNull(rs3("t1_J4509")) Then
                            wTBLF(6) = rs3("t1_J4509")
                        End If
                    End If

                    ' Indexes 5 and 6 hold J4508 and J4509, so W_1218 and W_1219 feed output
                    ' fields 90 and 91 below.
                    Dim W_1211 As String = wTBLF(0)
                    Dim W_1212 As String = wTBLF(1)
                    Dim W_1213 As String = wTBLF(2)
                    Dim W_1214 As String = wTBLF(3)
                    Dim W_1215 As String = wTBLF(4)
                    Dim W_1218 As String = wTBLF(5)
                    Dim W_1219 As String = wTBLF(6)


                    'テーブル追加
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT is incremented first, so with OUTCNT at 0 on entry the first row
                    ' lands in column 1. ReDim Preserve can only grow the last dimension, which is
                    ' why the row index is the second one and 0 to 200 are field slots.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '１レコード目　共通項目部
                    JISYFDW(0, OUTCNT) = Date.Parse(rsj("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(rsj("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rsj("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "12"       '項目
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Val turns a non-numeric lookup result into 0, so the DIV field then becomes
                    ' "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsj("tb1_HCD") & " and TCD=" & rsj("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Pads J0001 with spaces up to a LenB of 10. A value already 10 or longer is
                    ' kept as it is, not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(rsj("tb1_J0001")) < 10, rsj("tb1_J0001") & New String(" ", 10 - LenB(rsj("tb1_J0001"))), rsj("tb1_J0001"))        '11：保険者番号
                    ' Each amount becomes 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value in 12 digits with any fraction rounded
                    ' away. For example, -1234 gives "-000000001234" and 56 gives "0000000000056".
                    ' J0016 is not selected, so J0017 follows at field 82.
                    JISYFDW(77, OUTCNT) = If(rsj("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rsj("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rsj("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rsj("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rsj("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rsj("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rsj("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rsj("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rsj("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rsj("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, which keeps five decimal places
                    ' as integer digits: 0.12345 becomes "0000000012345".
                    JISYFDW(82, OUTCNT) = If(rsj("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rsj("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(rsj("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rsj("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rsj("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rsj("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsj("tb1_J0019"))).ToString("000000000000"))
                    ' The detail values are strings, and the ">= 0" test converts them numerically
                    ' to pick the sign. A missing detail row or a null column gives
                    ' "0000000000000".
                    JISYFDW(85, OUTCNT) = If(W_1211 >= 0, "0" & Math.Abs(Decimal.Parse(W_1211)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_1211)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(W_1212 >= 0, "0" & Math.Abs(Decimal.Parse(W_1212)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_1212)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(W_1213 >= 0, "0" & Math.Abs(Decimal.Parse(W_1213)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_1213)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(W_1214 >= 0, "0" & Math.Abs(Decimal.Parse(W_1214)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_1214)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(W_1215 >= 0, "0" & Math.Abs(Decimal.Parse(W_1215)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_1215)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(W_1218 >= 0, "0" & Math.Abs(Decimal.Parse(W_1218)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_1218)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(W_1219 >= 0, "0" & Math.Abs(Decimal.Parse(W_1219)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_1219)).ToString("000000000000"))

                End While
            End If


        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the function name.
            Throw New Exception("DJOY070111F12 " & ex.Message, ex)
        Finally
            If rs3 IsNot Nothing Then rs3.Dispose()
            If rsj IsNot Nothing Then
                rsj.Dispose()
            End If
        End Try

        ' Reached only when no exception was raised, so every matching row has already been
        ' appended to JISYFDW.
        DJOY070111F12 = True

    End Function

    ''' <summary>
    ''' Accepts only digits with optional surrounding whitespace and returns the value unchanged,
    ''' whitespace included, because callers splice it unquoted into SQL. Null or anything else
    ''' throws ArgumentException carrying the function name and the value; for example, " 13 "
    ''' passes and "13a" throws.
    ''' </summary>
    Private Shared Function F12NumericCode(ByVal value As String) As String
        If value Is Nothing OrElse Not Regex.IsMatch(value, "^\s*[0-9]+\s*$") Then
            Throw New ArgumentException("DJOY070111F12 " & value)
        End If
        Return value
    End Function

End Class
