' Builds rows for a fixed-layout file from the system tables. One query picks qualifying
' JISY08F21F records for a year range and prefecture, optionally narrowed to one insurer. For each
' record, a second query fetches the matching JISY08F22F detail row. Each qualifying record
' becomes a new column of the shared JISYFDW array, counted by OUTCNT, and each slot in that
' column holds one fixed-width text field. The function uses dbj, Refer2, ToSqlInteger, LenB,
' OUTCNT and JISYFDW from elsewhere in the class, and it appends to JISYFDW without clearing it.
Option Strict Off
Option Explicit On
Partial Public Class FPDCLASSjH30

    '--------------------------------------------------------------------------------
    '   ｼｽﾃﾑﾃｰﾌﾞﾙ(JISY08F21F)読込み・・国保連汎用FDﾌｧｲﾙの内容を提示する為
    ' 
    '   引数  g開始年度       : (  I) 会計年度
    '         gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : (  I) 都道府県CD
    '         gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ    : (  I) 保険者CD
    '
    '   返り値                : ( O) True=正常   False=異常
    '
    '   機能：  ｼｽﾃﾑﾃｰﾌﾞﾙ(JISY08F21F)から指定された条件と一致するレコードを読み込む
    '
    '--------------------------------------------------------------------------------
    Public Function DJOY07021FZ06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim RS2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim WHERE_Renamed As String = ""
        ' A null becomes an empty string and single quotes are doubled, because both year values
        ' are pasted inside quoted SQL literals.
        Dim s開始年度 As String = If(g開始年度, "").Replace("'", "''")
        Dim s終了年度 As String = If(g終了年度, "").Replace("'", "''")

        ''SQL文の設定
        SQL = "Select "
        ' The tb1_ aliases are the names the loop below uses to read each row from the reader.
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ", tb1.TCD As tb1_TCD"
        SQL &= ", tb1.HCD As tb1_HCD"

        SQL &= ", tb1.J0001 As tb1_J0001"
        SQL &= ", tb1.J0011 As tb1_J0011"
        SQL &= ", tb1.J0012 As tb1_J0012"
        SQL &= ", tb1.J0013 As tb1_J0013"
        SQL &= ", tb1.J0014 As tb1_J0014"
        SQL &= ", tb1.J0015 As tb1_J0015"
        SQL &= ", tb1.J0016 As tb1_J0016"
        SQL &= ", tb1.J0017 As tb1_J0017"
        SQL &= ", tb1.J0018 As tb1_J0018"
        SQL &= ", tb1.J0019 As tb1_J0019"

        SQL &= ", tb1.NENDO  As tb1_NENDO "
        SQL &= ", tb1.TCD  As tb1_TCD "


        SQL &= " from JISY08F21F As tb1 "

        ' An empty insurer code selects every insurer of the prefecture. Otherwise HCD is also
        ' pinned. Both branches keep only DIV=30 rows whose insurer exists in 保険者マスタ and whose
        ' 報告マスタ J_FPD is 1, and both exclude HCD values 901 through 914.
        If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "") Then
            SQL = SQL & " where  " & "tb1.NENDO between '" & s開始年度 & "' and '" & s終了年度 & "' " & _
            "  and " & "  tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
            "  and " & "  tb1.DIV=30 and " & _
            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
            "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
            " and " & "  HCD=tb1.HCD)=1 and " & _
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQL = SQL & " where  " & "tb1.NENDO between '" & s開始年度 & "' and '" & s終了年度 & "' " & _
            "  and " & "  tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
            "  and " & "  tb1.HCD=" & ToSqlInteger(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
            "  and " & "  tb1.DIV=30 and " & _
            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
            "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
            " and " & "  HCD=tb1.HCD)=1 and " & _
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Stays False only until the Try block finishes; any failure leaves through the rethrown
        ' exception instead.
        DJOY07021FZ06 = False

        Try
            ''一覧取得
            RS = dbj.ExecuteSql2(SQL)

            ' With no matching rows, nothing is appended and the function still returns True.
            If RS.HasRows = True Then
                While RS.Read
                    ' The NENDO value must convert to Date here; it is reformatted as yyyy/MM/dd
                    ' to match the detail table's NENDO.
                    Dim g年度 As Date = RS("tb1_NENDO")

                    WHERE_Renamed = ""
                    WHERE_Renamed &= "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    WHERE_Renamed &= " FROM JISY08F22F As t1"
                    ' TCD and HCD are concatenated unquoted, straight from the outer row, so the
                    ' detail lookup uses the same keys as the summary record.
                    WHERE_Renamed = WHERE_Renamed & " WHERE  t1.NENDO='" & g年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & RS("tb1_TCD") & " AND t1.HCD=" & RS("tb1_HCD")

                    ' Releases the previous row's detail reader before opening the next, so only
                    ' the latest one is left for Finally to dispose.
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(WHERE_Renamed)

                    ' The array has nine slots, but only 0 to 7 are used. Each starts as "0", so a
                    ' missing detail row or a null column is written as zero. For example, with no
                    ' JISY08F22F row, slots 86 to 93 all become "0000000000000".
                    Dim dbFields(8) As String
                    For k As Integer = 0 To 7
                        dbFields(k) = "0"
                    Next

                    ' Only the first detail row is read; any further rows for the same keys are
                    ' ignored.
                    If RS2.HasRows = True AndAlso RS2.Read() Then
                        If Not IsDBNull(RS2("t1_J2501")) Then
                            dbFields(0) = RS2("t1_J2501")
                        End If
                        If Not IsDBNull(RS2("t1_J2502")) Then
                            dbFields(1) = RS2("t1_J2502")
                        End If
                        If Not IsDBNull(RS2("t1_J2503")) Then
                            dbFields(2) = RS2("t1_J2503")
                        End If
                        If Not IsDBNull(RS2("t1_J2504")) Then
                            dbFields(3) = RS2("t1_J2504")
                        End If
                        If Not IsDBNull(RS2("t1_J2505")) Then
                            dbFields(4) = RS2("t1_J2505")
                        End If
                        If Not IsDBNull(RS2("t1_J2506")) Then
                            dbFields(5) = RS2("t1_J2506")
                        End If
                        If Not IsDBNull(RS2("t1_J2508")) Then
                            dbFields(6) = RS2("t1_J2508")
                        End If
                        If Not IsDBNull(RS2("t1_J2509")) Then
                            dbFields(7) = RS2("t1_J2509")
                        End If
                    End If

                    Dim g費用額計 As String = dbFields(0)
                    Dim g費用額給付額 As String = dbFields(1)
                    Dim g費用額自己負担額入院 As String = dbFields(2)
                    Dim g費用額自己負担額外来 As String = dbFields(3)
                    Dim g費用額食事療養標準負担額 As String = dbFields(4)
                    Dim g費用額生活療養標準負担額 As String = dbFields(5)
                    Dim g回数 As String = dbFields(6)
                    Dim g日数 As String = dbFields(7)

                    ' OUTCNT is not reset here, so each call adds columns after whatever earlier
                    ' calls left. The first row of a fresh run lands in column 1 when OUTCNT
                    ' starts at 0.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve may only grow the last dimension, which is why records are
                    ' columns and the 201 field slots are the fixed first dimension.
                    ReDim Preserve JISYFDW(0 To 200, 0 To OUTCNT)

                    ' Slot 0 is the last two digits of the year. Slot 1 pads the prefecture code
                    ' to two digits, so 1 becomes "01". Slot 2 pads the insurer code to three
                    ' digits, so 5 becomes "005".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS("tb1_NENDO")).ToString("yy") '年度            1 ( 2)
                    JISYFDW(1, OUTCNT) = Val(RS("tb1_TCD")).ToString("00") '都道府県           3 ( 2)
                    JISYFDW(2, OUTCNT) = Val(RS("tb1_HCD")).ToString("000") '保険者            5 ( 3)
                    JISYFDW(3, OUTCNT) = "06" 'データ区分        8 ( 2)
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成年月日      10 ( 6)
                    ' Refer2 looks up the insurer's DIV in 保険者マスタ. Val turns an empty or
                    ' non-numeric result into 0, and the result is written as one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0") '1:老link,2:老長寿,3:老県,0:老以外16 ( 1)
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84) '空白              17 (84)

                    ' When LenB reports fewer than 10, spaces are appended up to 10; longer values
                    ' pass through unchanged. For example, a LenB of 6 gets 4 spaces.
                    JISYFDW(47, OUTCNT) = If(LenB(RS("tb1_J0001")) < 10, RS("tb1_J0001") & New String(CChar(" "), 10 - LenB(RS("tb1_J0001"))), RS("tb1_J0001")) '請求都道府県      901 (10)

                    ' Each amount becomes 13 characters: a sign character, then the absolute value
                    ' as 12 zero-padded digits. For example, 1500 becomes "0000000001500" and
                    ' -1500 becomes "-000000001500". With Option Strict Off, the >= 0 test
                    ' converts the field to a number at run time.
                    JISYFDW(77, OUTCNT) = If(RS("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(RS("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RS("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RS("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(RS("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0016"))).ToString("000000000000"))


                    ' J0017 is scaled by 100000 before formatting, so 0.5 is written as
                    ' "0000000050000".
                    JISYFDW(83, OUTCNT) = If(RS("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"))

                    JISYFDW(84, OUTCNT) = If(RS("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(RS("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"))
                    ' The string values from the detail table are compared with 0 numerically
                    ' through late binding; a default "0" yields thirteen zeros.
                    JISYFDW(86, OUTCNT) = If(g費用額計 >= 0, "0" & Math.Abs(Decimal.Parse(g費用額計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g費用額計)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(g費用額給付額 >= 0, "0" & Math.Abs(Decimal.Parse(g費用額給付額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g費用額給付額)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(g費用額自己負担額入院 >= 0, "0" & Math.Abs(Decimal.Parse(g費用額自己負担額入院)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g費用額自己負担額入院)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(g費用額自己負担額外来 >= 0, "0" & Math.Abs(Decimal.Parse(g費用額自己負担額外来)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g費用額自己負担額外来)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(g費用額食事療養標準負担額 >= 0, "0" & Math.Abs(Decimal.Parse(g費用額食事療養標準負担額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g費用額食事療養標準負担額)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(g費用額生活療養標準負担額 >= 0, "0" & Math.Abs(Decimal.Parse(g費用額生活療養標準負担額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g費用額生活療養標準負担額)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(g回数 >= 0, "0" & Math.Abs(Decimal.Parse(g回数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g回数)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(g日数 >= 0, "0" & Math.Abs(Decimal.Parse(g日数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g日数)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' Wraps the error with the method name as a prefix and keeps the original exception as
            ' the inner exception.
            Throw New Exception("DJOY07021FZ06 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw.
            If RS2 IsNot Nothing Then RS2.Dispose()
            ''復旧
            If RS IsNot Nothing Then RS.Dispose()
        End Try
        ' Reached only when no exception occurred, so callers see either True or an exception.
        DJOY07021FZ06 = True
    End Function

End Class
