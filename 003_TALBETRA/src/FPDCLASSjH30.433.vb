' Builds padded text fields for the given year range, prefecture number and optional insurer
' number. DJOY07011F09 selects the matching rows of JISY08F121. For each row it reads the first
' matching JISY08F122 row for the same NENDO, TCD and HCD, then appends one column to the
' two-dimensional JISYFDW array at the position given by the running count OUTCNT. Neither OUTCNT
' nor JISYFDW is declared in the method, and nothing here resets them, so each call appends after
' the columns already there. Numeric fields become a sign character followed by twelve zero-padded
' digits.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True only after normal completion. Every caught error is rethrown, so callers get an
    ''' exception rather than a False result.
    ''' </summary>
    Public Function DJOY07011F09(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
        ) As Boolean

        'データリーダークラス
        Dim RS As OdbcDataReader = Nothing
        Dim RS2 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQLF As String = ""
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & " from JISY08F121 As tb1 "
        ' An empty insurer number selects every insurer in the prefecture; otherwise the query
        ' also requires tb1.HCD to equal Val of that number. Both branches keep DIV=45, require
        ' the insurer to exist in 保険者マスタ with J_FPD=1 in 報告マスタ, and leave out HCD 901 through 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '全部
            SQL = SQL & " where  "
            ' The year bounds are quoted literals with their single quotes doubled, so the input
            ' stays inside the literal. The prefecture number passes through Val, so only its
            ' leading numeric part reaches the SQL, e.g. "13abc" becomes 13.
            SQL = SQL & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   "
            SQL = SQL & "tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and   "
            SQL = SQL & "tb1.DIV=45" & " and   "
            SQL = SQL & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   "
            SQL = SQL & "(select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  "
            SQL = SQL & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            '指定された番号
            SQL = SQL & " where  "
            SQL = SQL & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   "
            SQL = SQL & "tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   "
            ' Val makes the insurer number numeric, so "012" is sent as 12.
            SQL = SQL & "tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and   "
            SQL = SQL & "tb1.DIV=45" & " and   "
            SQL = SQL & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   "
            SQL = SQL & "(select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  "
            SQL = SQL & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        DJOY07011F09 = False
        Try
            '件数の取得
            RS = dbj.ExecuteSql2(SQL)
            If RS.HasRows = True Then
                ' Each selected row yields exactly one appended column, whether or not JISY08F122
                ' has a matching row.
                Do Until RS.Read = False
                    Dim G_NENDO As Date = RS("tb1_NENDO")
                    '収納データ(テーブル１)から該当データを取得
                    SQLF = ""
                    SQLF = SQLF & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    SQLF = SQLF & " FROM JISY08F122 As t1"
                    ' NENDO is turned back into yyyy/MM/dd text, so the match with t1.NENDO
                    ' depends on that text form. TCD and HCD are inserted exactly as the reader
                    ' returns them.
                    SQLF = SQLF & " WHERE  t1.NENDO='" & G_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & RS("tb1_TCD") & " AND t1.HCD=" & RS("tb1_HCD")
                    ' Disposing the previous row's reader before opening the next keeps at most
                    ' one detail reader open; the Finally block disposes the last one.
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(SQLF)
                    ' A slot keeps its start value when JISY08F122 has no row or the column is null.
                    Dim work_j35(7) As String
                    ' Only slots 0 to 6 are used, one for each selected J35 column in query order.
                    For k As Integer = 0 To 6
                        work_j35(k) = "0"
                    Next
                    If RS2.HasRows = True Then
                        ' Only the first JISY08F122 row is read; any further matching rows are
                        ' ignored.
                        RS2.Read()
                        If IsDBNull(RS2("t1_J3501")) = False Then
                            work_j35(0) = RS2("t1_J3501")
                        End If
                        If IsDBNull(RS2("t1_J3502")) = False Then
                            work_j35(1) = RS2("t1_J3502")
                        End If
                        If IsDBNull(RS2("t1_J3503")) = False Then
                            work_j35(2) = RS2("t1_J3503")
                        End If
                        If IsDBNull(RS2("t1_J3504")) = False Then
                            work_j35(3) = RS2("t1_J3504")
                        End If
                        If IsDBNull(RS2("t1_J3505")) = False Then
                            work_j35(4) = RS2("t1_J3505")
                        End If
                        If IsDBNull(RS2("t1_J3508")) = False Then
                            work_j35(5) = RS2("t1_J3508")
                        End If
                        If IsDBNull(RS2("t1_J3509")) = False Then
                            work_j35(6) = RS2("t1_J3509")
                        End If
                    End If
                    Dim wG_J3501 As String = work_j35(0)
                    Dim wG_J3502 As String = work_j35(1)
                    Dim wG_J3503 As String = work_j35(2)
                    Dim wG_J3504 As String = work_j35(3)
                    Dim wG_J3505 As String = work_j35(4)
                    Dim wG_J3508 As String = work_j35(5)
                    Dim wG_J3509 As String = work_j35(6)
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension. That is why the record
                    ' count is the second index and the 201 field slots stay fixed as the first.
                    ' The first column filled is OUTCNT+1.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO, e.g. 2019/04/01 gives "19". TCD and HCD are
                    ' zero-padded to 2 and 3 digits, so TCD 1 becomes "01" and HCD 7 becomes
                    ' "007".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS("tb1_NENDO")).ToString("yy") '年度
                    JISYFDW(1, OUTCNT) = Val(RS("tb1_TCD")).ToString("00") '都道府県
                    JISYFDW(2, OUTCNT) = Val(RS("tb1_HCD")).ToString("000") '保険者try
                    JISYFDW(3, OUTCNT) = "09"
                    ' Today's date as yyMMdd, so the same data gives a different field 4 on
                    ' different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Val of the Refer2 result, formatted with "0": a numeric 3 stays "3", and
                    ' non-numeric text gives "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = New String(" ", 84) 'FILLER DEFのJISY08F133から全体にするためにやっとく
                    '1項目目から・・
                    JISYFDW(47, OUTCNT) = If(LenB(RS("tb1_J0001")) < 10, RS("tb1_J0001") & New String(" ", 10 - LenB(RS("tb1_J0001"))), RS("tb1_J0001"))                  '保険者名
                    ' Each numeric field is a sign character plus 12 digits: 45 becomes
                    ' "0000000000045" and -45 becomes "-000000000045". The sign is tested on the
                    ' raw value and the digits come from its absolute value.
                    JISYFDW(77, OUTCNT) = If(RS("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"))                  '一般被保険者状況　世帯数(12)　前月までの累計
                    JISYFDW(78, OUTCNT) = If(RS("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RS("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"))                  '一般被保険者状況　世帯数(12)　更正増減数当月増減
                    JISYFDW(80, OUTCNT) = If(RS("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"))                  '一般被保険者状況　世帯数(12)　当月までの累計
                    ' J0017 is multiplied by 100000 before formatting, so 1.5 becomes
                    ' "0000000150000"; the other fields use their values unscaled.
                    JISYFDW(82, OUTCNT) = If(RS("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"))                '一般被保険者状況　被保険者数(13)　前月までの累計
                    JISYFDW(83, OUTCNT) = If(RS("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(RS("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"))                  '一般被保険者状況　被保険者数(13)　当月までの累計
                    ' The JISY08F122 values are strings, so the >= 0 test converts them to
                    ' numbers. A slot left at "0" gives "0000000000000".
                    JISYFDW(85, OUTCNT) = If(wG_J3501 >= 0, "0" & Abs(Decimal.Parse(wG_J3501)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wG_J3501)).ToString("000000000000"))                  '退職被保険者状況　世帯数(14)　前月までの累計
                    JISYFDW(86, OUTCNT) = If(wG_J3502 >= 0, "0" & Abs(Decimal.Parse(wG_J3502)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wG_J3502)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wG_J3503 >= 0, "0" & Abs(Decimal.Parse(wG_J3503)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wG_J3503)).ToString("000000000000"))                  '退職被保険者状況　世帯数(14)　当月増減数
                    JISYFDW(88, OUTCNT) = If(wG_J3504 >= 0, "0" & Abs(Decimal.Parse(wG_J3504)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wG_J3504)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wG_J3505 >= 0, "0" & Abs(Decimal.Parse(wG_J3505)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wG_J3505)).ToString("000000000000"))                  '退職被保険者状況　世帯数(14)　当月までの累計
                    JISYFDW(90, OUTCNT) = If(wG_J3508 >= 0, "0" & Abs(Decimal.Parse(wG_J3508)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wG_J3508)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wG_J3509 >= 0, "0" & Abs(Decimal.Parse(wG_J3509)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wG_J3509)).ToString("000000000000"))
                Loop
            End If
            ' Jumps past the Catch to the label that sets the True result; the Finally block still
            ' runs before the jump completes.
            GoTo FIN
        Catch ex As System.Exception
            ' The original exception is kept as InnerException, and the method name is put in
            ' front of its message.
            Throw New System.Exception("DJOY07011F09 " + ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or failed. RS2 stays Nothing
            ' when no row was selected.
            If RS2 IsNot Nothing Then RS2.Dispose()
            '後処理
            If RS Is Nothing Then
            Else
                RS.Dispose()
            End If
        End Try
FIN:
        DJOY07011F09 = True
    End Function
End Class
