' Builds record type "09" rows in the shared array JISYFDW, one column per settlement row returned
' for the given year range and prefecture, and counts them in the shared OUTCNT. The outer query
' over JISY08F21F is run through dbj.ExecuteSql2. For each row it returns, a second query reads
' the matching expense amounts from JISY08F22F, and missing values count as zero. Each new column
' gets a header in slots 0 to 6, a name in slot 47 and signed fixed-width amounts in slots 77 to
' 91. Because the array is grown with ReDim Preserve at index OUTCNT, columns from earlier calls
' are kept, and the counter must match the array's current size before the call.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30
#Region "審査支払データ作成"
    ''' <summary>
    ''' Appends one settlement record per matching row of JISY08F21F for the year range and
    ''' prefecture. The row must have DIV 45, exist in 保険者マスタ and have J_FPD = 1 in 報告マスタ, and
    ''' provider codes 901 to 914 are excluded. Failures surface as exceptions; a normal return is
    ''' True.
    ''' </summary>
    Public Function DJOY07021FZ09(ByVal g開始年度 As String,
                           ByVal g終了年度 As String,
                           ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                           ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' JICSQL07 holds the outer settlement reader for the whole loop, and reader is replaced
        ' once per settlement row.
        Dim JICSQL07 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim reader As System.Data.Odbc.OdbcDataReader = Nothing
        ' strSQL is built once for the outer query, while strSQL2 is rebuilt from scratch inside
        ' the loop for each row.
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        ' Holds one row's expense amounts as text; ReDim r(7) gives indexes 0 to 7, but only 0 to
        ' 6 are filled and read.
        Dim r() As String

        strSQL = "Select "

        '決算状況テーブル
        strSQL += " tb1.NENDO As tb1_NENDO"
        ' TCD and HCD are selected so each row can key both the expense query and the 保険者マスタ
        ' lookup for the header.
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        ' J0001 supplies the name text for slot 47, and J0011 to J0019 (J0016 is not selected)
        ' supply the amounts for slots 77 to 84.
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"


        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "

        ' The aliases selected above are the keys that the loop reads back through JICSQL07.Item.
        strSQL += " from JISY08F21F As tb1 "

        ' An empty provider number selects every provider in the prefecture; otherwise only that
        ' one provider is selected.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes are doubled so the year text stays inside its literal.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                  "  and   tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                  " and   tb1.DIV=45 " & _
                  "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE " & _
                  "HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                  " " & _
            "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
         "and  (" & _
                 "tb1.HCD<>'901'" & _
                 " and tb1.HCD<>'902'" & _
                 " and tb1.HCD<>'903'" & _
                 " and tb1.HCD<>'904'" & _
                 " and tb1.HCD<>'905'" & _
                 " and tb1.HCD<>'906'" & _
                 " and tb1.HCD<>'907'" & _
                 " and tb1.HCD<>'908'" & _
                 " and tb1.HCD<>'909'" & _
                 " and tb1.HCD<>'910'" & _
                 " and tb1.HCD<>'911'" & _
                 " and tb1.HCD<>'912'" & _
                 " and tb1.HCD<>'913'" & _
                 " and tb1.HCD<>'914'" & _
                 ")"

        Else
            ' This branch adds a single HCD equality and keeps the same year, prefecture, DIV,
            ' master-table and 901-to-914 filters as the branch above.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                      "  and   tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                      "  and   tb1.HCD=" & ToSqlInteger(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
                      "  and   tb1.DIV=45 " & _
                      "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE " & _
                      "HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                      " " & _
                      "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
        "and  (" & _
                "tb1.HCD<>'901'" & _
                " and tb1.HCD<>'902'" & _
                " and tb1.HCD<>'903'" & _
                " and tb1.HCD<>'904'" & _
                " and tb1.HCD<>'905'" & _
                " and tb1.HCD<>'906'" & _
                " and tb1.HCD<>'907'" & _
                " and tb1.HCD<>'908'" & _
                " and tb1.HCD<>'909'" & _
                " and tb1.HCD<>'910'" & _
                " and tb1.HCD<>'911'" & _
                " and tb1.HCD<>'912'" & _
                " and tb1.HCD<>'913'" & _
                " and tb1.HCD<>'914'" & _
                ") "
        End If
        ' The function result is False until the very end, but any failure leaves through the
        ' rethrow in Catch, so a caller sees either True or an exception.
        DJOY07021FZ09 = False

        Try

            '実行
            JICSQL07 = dbj.ExecuteSql2(strSQL)
            '抽出結果

            If JICSQL07.HasRows = True Then


                'データを読込む
                Do While JICSQL07.Read

                    ' The year column is read as a Date and reformatted as yyyy/MM/dd to key the
                    ' expense query.
                    Dim strW0X0 As Date = JICSQL07.Item("tb1_NENDO")
                    ' Clearing the text here stops the previous row's WHERE clause from carrying
                    ' over into the next row's query.
                    strSQL2 = ""

                    ' The seven aliases map in order to r(0) through r(6), and from there to slots
                    ' 85 to 91.
                    strSQL2 += "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    strSQL2 += " FROM JISY08F22F As t1"
                    ' The expense row is matched on the same year, prefecture and provider as the
                    ' current settlement row.
                    strSQL2 += " WHERE " & _
                          " t1.NENDO" & "='" & strW0X0.ToString("yyyy/MM/dd") & "'" & " AND " & _
                          "t1.TCD" & "=" & JICSQL07.Item("tb1_TCD") & " AND " & _
                          "t1.HCD" & "=" & JICSQL07.Item("tb1_HCD")
                    ' The previous row's reader is disposed before a new one is opened, so at most
                    ' one expense reader is open next to the outer reader.
                    If reader IsNot Nothing Then reader.Dispose()
                    reader = dbj.ExecuteSql2(strSQL2)

                    ' Slots 0 to 6 start as "0", and a NULL column leaves its slot at "0".
                    ReDim r(7)
                    ' Defaulting to "0" means that a provider with no expense row still produces a
                    ' complete record, with zero in each of slots 85 to 91.
                    For k As Integer = 0 To 6
                        r(k) = "0"
                    Next

                    ' Only the first matching expense row is used, and any further matches for the
                    ' same key are ignored.
                    If reader.HasRows = True AndAlso reader.Read() Then

                        ' Under Option Strict Off the column value is converted to String when it
                        ' is stored in r.
                        If IsDBNull(reader("t1_J3501")) = False Then
                            r(0) = reader("t1_J3501")
                        End If
                        If IsDBNull(reader("t1_J3502")) = False Then
                            r(1) = reader("t1_J3502")
                        End If
                        If IsDBNull(reader("t1_J3503")) = False Then
                            r(2) = reader("t1_J3503")
                        End If
                        If IsDBNull(reader("t1_J3504")) = False Then
                            r(3) = reader("t1_J3504")
                        End If
                        If IsDBNull(reader("t1_J3505")) = False Then
                            r(4) = reader("t1_J3505")
                        End If
                        If IsDBNull(reader("t1_J3508")) = False Then
                            r(5) = reader("t1_J3508")
                        End If
                        If IsDBNull(reader("t1_J3509")) = False Then
                            r(6) = reader("t1_J3509")
                        End If

                    End If

                    ' These named copies are what the sign checks below compare and format.
                    Dim w1_J3501 As String = r(0)
                    Dim w1_J3502 As String = r(1)
                    Dim w1_J3503 As String = r(2)
                    Dim w1_J3504 As String = r(3)
                    Dim w1_J3505 As String = r(4)
                    Dim w1_J3508 As String = r(5)
                    ' Next, OUTCNT goes up by one and the new column gets its header. The year
                    ' becomes two digits (a 2023 date gives "23"), TCD 5 becomes "05" and HCD 12
                    ' becomes "012". Slot 5 comes from the DIV looked up through Refer2, and slot
                    ' 47 is space-padded to 10 by modString.LenB's count, with longer names kept
                    ' as they are.
                    Dim w1_J3509 As String = r(6)

                    '件数に１加算
                    OUTCNT = OUTCNT + 1
                    '
                    'データセット
                    '
                    '件数によって配列の数を設定
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    'ヘッダーレコード
                    '年度
                    JISYFDW(0, OUTCNT) = _
                        System.DateTime.Parse(JICSQL07.Item("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(JICSQL07.Item("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(JICSQL07.Item("tb1_HCD")).ToString("000")
                    'レコード種別
                    JISYFDW(3, OUTCNT) = "09"
                    '作成年月日
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    '作成区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & JICSQL07.Item("tb1_HCD") & " and TCD=" & JICSQL07.Item("tb1_TCD"))).ToString("0")
                    '余白
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    '９－１／９－２レコード
                    '交付団体名
                    JISYFDW(47, OUTCNT) = If(modString.LenB(JICSQL07.Item("tb1_J0001")) < 10, JICSQL07.Item("tb1_J0001") & New String(" "c, 10 - modString.LenB(JICSQL07.Item("tb1_J0001"))), JICSQL07.Item("tb1_J0001"))


                    ' Each amount is 13 characters: "0" for zero or positive, "-" for negative,
                    ' then the absolute value in 12 zero-padded digits. For example, -1234 gives
                    ' "-000000001234". Fractions are rounded away by the integer format, and
                    ' values over 12 digits make the field longer.
                    If JICSQL07.Item("tb1_J0011") >= 0 Then
                        ' Zero takes this branch too, so 0 gives "0000000000000" and 1234 gives
                        ' "0000000001234".
                        JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0011")))).ToString("000000000000")
                    Else
                        ' The sign goes into the first character, which is why the digits use the
                        ' absolute value; without Math.Abs the format would add a second minus
                        ' sign.
                        JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0011")))).ToString("000000000000")
                    End If
                    If JICSQL07.Item("tb1_J0012") >= 0 Then
                        ' The same sign-plus-12-digit layout is repeated for every amount slot, so
                        ' the slot number is the only thing that changes between blocks.
                        JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0012")))).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0012")))).ToString("000000000000")
                    End If
                    If JICSQL07.Item("tb1_J0013") >= 0 Then
                        JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0013")))).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0013")))).ToString("000000000000")
                    End If
                    If JICSQL07.Item("tb1_J0014") >= 0 Then
                        JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0014")))).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0014")))).ToString("000000000000")
                    End If
                    If JICSQL07.Item("tb1_J0015") >= 0 Then
                        JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0015")))).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0015")))).ToString("000000000000")
                    End If
                    If JICSQL07.Item("tb1_J0017") >= 0 Then
                        ' J0017 is scaled by 100000 before formatting, giving five implied
                        ' decimals. For example, 1.23456 becomes "0000000123456".
                        JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0017") * 100000))).ToString("000000000000")
                    Else
                        ' A negative rate is scaled the same way as a positive one, so -0.5
                        ' becomes -50000 and gives "-000000050000".
                        JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0017") * 100000))).ToString("000000000000")
                    End If
                    If JICSQL07.Item("tb1_J0018") >= 0 Then
                        ' Slot 83 takes J0018 and slot 84 takes J0019, so the settlement amounts
                        ' fill slots 77 to 84 with no gap.
                        JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0018")))).ToString("000000000000")
                    Else
                        JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0018")))).ToString("000000000000")
                    End If
                    If JICSQL07.Item("tb1_J0019") >= 0 Then
                        JISYFDW(84, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0019")))).ToString("000000000000")
                    Else
                        JISYFDW(84, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(JICSQL07.Item("tb1_J0019")))).ToString("000000000000")
                    End If
                    ' Under Option Strict Off this string is compared numerically, so it must hold
                    ' numeric text.
                    If w1_J3501 >= 0 Then
                        ' An expense value left at its default "0" compares as 0 and gives
                        ' "0000000000000".
                        JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(w1_J3501))).ToString("000000000000")

                    Else
                        ' Decimal.Parse reads the text back from the string slot, so a non-numeric
                        ' value stored from the expense row raises an exception, which the Catch
                        ' block rethrows.
                        JISYFDW(85, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(w1_J3501))).ToString("000000000000")
                    End If
                    If w1_J3502 >= 0 Then
                        ' Slots 86 to 91 follow the same order as the expense query's column list:
                        ' J3502, J3503, J3504, J3505, J3508, J3509.
                        JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(w1_J3502))).ToString("000000000000")
                    Else
                        JISYFDW(86, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(w1_J3502))).ToString("000000000000")
                    End If
                    If w1_J3503 >= 0 Then
                        JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(w1_J3503))).ToString("000000000000")
                    Else
                        JISYFDW(87, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(w1_J3503))).ToString("000000000000")
                    End If
                    If w1_J3504 >= 0 Then
                        JISYFDW(88, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(w1_J3504))).ToString("000000000000")
                    Else
                        JISYFDW(88, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(w1_J3504))).ToString("000000000000")
                    End If
                    If w1_J3505 >= 0 Then
                        JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(w1_J3505))).ToString("000000000000")
                    Else
                        JISYFDW(89, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(w1_J3505))).ToString("000000000000")
                    End If
                    If w1_J3508 >= 0 Then
                        JISYFDW(90, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(w1_J3508))).ToString("000000000000")
                    Else
                        JISYFDW(90, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(w1_J3508))).ToString("000000000000")
                    End If
                    If w1_J3509 >= 0 Then
                        JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CStr(w1_J3509))).ToString("000000000000")
                    Else
                        JISYFDW(91, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CStr(w1_J3509))).ToString("000000000000")
                    End If
                Loop

            End If

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY07021FZ09 " & ex.Message, ex)
        Finally
            ' Only the last expense reader can still be open here, because each earlier one was
            ' disposed inside the loop before being replaced.
            If reader IsNot Nothing Then reader.Dispose()
            ' The readers are disposed here, whether or not an exception occurred.
            If JICSQL07 IsNot Nothing Then JICSQL07.Dispose()
        End Try

        ' This point is reached with no rows too: when HasRows is false, nothing is added, OUTCNT
        ' is unchanged and the result is still True.
        DJOY07021FZ09 = True
        Exit Function

    End Function

#End Region


End Class
