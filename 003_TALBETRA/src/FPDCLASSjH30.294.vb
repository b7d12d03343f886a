' Exports per-insurer values for a range of fiscal years in two steps. DJON0C017 queries JISNC11A
' for the given year range and prefecture code, and optionally one insurer code. It appends each
' result row as a column of the shared two-dimensional string array JISYFDW and counts the rows in
' OUTCNT. DJON0C018 turns every column 0..OUTCNT into one fixed-width line made of a header and a
' record body, using the old insurer code from 保険者マスタ where one is set. It sorts the lines by
' prefecture, insurer and record type and writes them to gPATH in code page 932. DJON0C017 must
' run before DJON0C018, because it only appends and never resets OUTCNT or JISYFDW.
Imports System.Data.Odbc
Imports System.IO
Partial Public Class FPDCLASSjH30

    '[JIS97]
    '----------------------------------------------------------------------------------
    '　機能：JIS CSVファイル作成   FPD 保険者別実施率
    '----------------------------------------------------------------------------------

#Region "DJON0C017 データ取得"
    '********************************************************************************
    '　機能：データ取得(JISNC11A)
    '　引数：String   g開始年度
    '　　　：String   g終了年度　
    '　戻値：True     取得成功
    '　　　：False    取得失敗
    '********************************************************************************
    Function DJON0C017(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Builds the SELECT for the 23 J70xx value columns, runs it through dbj.ExecuteSql2 and
        ' appends one JISYFDW column per result row. Errors are rethrown with the method name in
        ' front, so the caller sees an exception rather than False. When no exception occurs the
        ' result is True, even if no row matched.
        Dim wkDr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        strSQL = ""
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J7011 As tb1_J7011"
        strSQL += ", tb1.J7012 As tb1_J7012"
        strSQL += ", tb1.J7013 As tb1_J7013"
        strSQL += ", tb1.J7016 As tb1_J7016"
        strSQL += ", tb1.J7021 As tb1_J7021"
        strSQL += ", tb1.J7022 As tb1_J7022"
        strSQL += ", tb1.J7023 As tb1_J7023"
        strSQL += ", tb1.J7026 As tb1_J7026"
        strSQL += ", tb1.J7032 As tb1_J7032"
        strSQL += ", tb1.J7033 As tb1_J7033"
        strSQL += ", tb1.J7036 As tb1_J7036"
        strSQL += ", tb1.J7061 As tb1_J7061"
        strSQL += ", tb1.J7062 As tb1_J7062"
        strSQL += ", tb1.J7063 As tb1_J7063"
        strSQL += ", tb1.J7066 As tb1_J7066"
        strSQL += ", tb1.J7081 As tb1_J7081"
        strSQL += ", tb1.J7082 As tb1_J7082"
        strSQL += ", tb1.J7083 As tb1_J7083"
        strSQL += ", tb1.J7086 As tb1_J7086"
        strSQL += ", tb1.J7091 As tb1_J7091"
        strSQL += ", tb1.J7092 As tb1_J7092"
        strSQL += ", tb1.J7093 As tb1_J7093"
        strSQL += ", tb1.J7096 As tb1_J7096"
        strSQL += " from JISNC11A As tb1 "
        ' With an empty insurer code every insurer of the prefecture is taken; otherwise only that
        ' HCD. Both branches keep only insurers present in 保険者マスタ whose 報告マスタ J_FPD flag is 1, and
        ' they drop HCD 000, 888 and 999. Year strings have single quotes doubled. Prefecture and
        ' insurer codes pass through Val, so a non-numeric code becomes 0 and "013" becomes 13.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                "and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                 "and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "

        End If
        ' False is only the starting value; it is replaced by True at the end unless an exception
        ' escapes.
        DJON0C017 = False
        Try
            'SQL文実行
            wkDr = dbj.ExecuteSql2(strSQL)
            If wkDr.HasRows = True Then
                While wkDr.Read
                    Dim dt As Date
                    dt = wkDr("tb1_NENDO")
                    ' OUTCNT is the index of the last filled column and is shared with DJON0C018,
                    ' which treats -1 as no rows, so from that start the first row goes to column
                    ' 0. Rows accumulate across calls because nothing here resets the counter.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, which is why rows are
                    ' stored as columns: the first index (0 to 200) is the field slot and stays
                    ' fixed, and the second is the row. Growing by one per row copies the whole
                    ' array each time.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Slot 0 is the two-digit year of NENDO read as a date, so NENDO 2019-04-01
                    ' gives "19". Slot 1 is TCD padded to two digits and slot 2 is HCD padded to
                    ' three (7 becomes "007"). Slot 3 is the fixed record type "07", which selects
                    ' the body in DJON0C018, and slot 4 is today's date as yyMMdd.
                    JISYFDW(0, OUTCNT) = Date.Parse(wkDr("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(wkDr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(wkDr("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "07"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Slot 5 is the DIV column of the matching 保険者マスタ row, read through Refer2,
                    ' passed through Val and written with at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & wkDr("tb1_HCD") & " and TCD=" & wkDr("tb1_TCD"))).ToString("0")

                    ' Slot 6 holds 84 spaces; DJON0C018 writes its own 84-space filler instead of
                    ' reading this slot.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Slots 77 to 99 each take one J70xx value as 13 characters: a sign character
                    ' ("0" for zero or positive, "-" for negative) followed by the absolute value
                    ' zero-padded to 12 digits. The format has no decimal places, so any fraction
                    ' is rounded to a whole number. For example, 1234 gives "0000000001234" and
                    ' -45 gives "-000000000045". The order of these lines fixes the order of the
                    ' values in the output body.
                    JISYFDW(77, OUTCNT) = If(wkDr("tb1_J7011") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(wkDr("tb1_J7012") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(wkDr("tb1_J7013") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(wkDr("tb1_J7016") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7016"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(wkDr("tb1_J7021") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7021"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(wkDr("tb1_J7022") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7022"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(wkDr("tb1_J7023") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7023"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(wkDr("tb1_J7026") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7026"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(wkDr("tb1_J7032") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7032"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(wkDr("tb1_J7033") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7033"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wkDr("tb1_J7036") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7036"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wkDr("tb1_J7061") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7061"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wkDr("tb1_J7062") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7062"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wkDr("tb1_J7063") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7063"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wkDr("tb1_J7066") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7066"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7066"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(wkDr("tb1_J7081") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7081"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(wkDr("tb1_J7082") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7082"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wkDr("tb1_J7083") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7083"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(wkDr("tb1_J7086") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7086"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wkDr("tb1_J7091") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7091"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wkDr("tb1_J7092") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7092"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wkDr("tb1_J7093") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7093"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wkDr("tb1_J7096") >= 0, "0" & Math.Abs(Decimal.Parse(wkDr("tb1_J7096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wkDr("tb1_J7096"))).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the prefix tells this step
            ' apart from DJON0C018.
            Throw New Exception("DJON0C017 " + ex.Message, ex)
        Finally
            'ＤＢData Close
            If IsNothing(wkDr) = False Then
                ' The reader is disposed both after success and on failure, since Finally runs
                ' before the rethrow leaves the method.
                wkDr.Dispose()
                wkDr = Nothing
            End If
        End Try
        DJON0C017 = True
    End Function
#End Region

#Region "DJON0C018 レコードタイプ順ソート"
    '********************************************************************************
    '　機能：レコードタイプ順にソートする
    '　　　：データは既に取得されている
    '　引数：String   g開始年度
    '　　　：String   g終了年度
    '　　　：String   gPATH
    '　戻値：True     設定成功
    '　　　：False    設定失敗
    '********************************************************************************
    Function DJON0C018(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Besides sorting, this method builds and writes the output lines itself: one line per
        ' JISYFDW column 0..OUTCNT, collected in ary with a sort key in keys0 and then written in
        ' key order. strSQL is reused as the buffer for the current line and holds no SQL here.
        Dim wkDr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        strSQL = ""
        'ここにJISCSVの合体文字を作成する

        'ソート

        'txt出力
        ReDim keys0(0)
        ' The key and line arrays are reset to one element each so that entries from an earlier
        ' call do not carry over; with OUTCNT at -1 they stay at that single element.
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""
        DJON0C018 = False
        Dim writer As StreamWriter = Nothing
        Try
            'ファイル作成
            'テキスト書き込み
            Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' The False argument truncates any existing file at gPATH instead of appending to it.
            writer = New StreamWriter(gPATH, False, encoding)
            For CNT As Integer = 0 To OUTCNT Step 1
                ' The insurer's OLDHCD is looked up in 保険者マスタ, and a result of "0" is treated as
                ' no old code. When an old code exists, it replaces the current HCD in both the
                ' line header and the sort key, so HCD 205 with OLDHCD 112 is written and sorted
                ' as 112. Otherwise the HCD from slot 2 is kept.
                Dim stHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" + JISYFDW(2, CNT) + " and TCD=" + JISYFDW(1, CNT))
                If stHCD = "0" Then stHCD = ""
                Dim S2HCD As String = If(stHCD <> "", stHCD, JISYFDW(2, CNT))
                '01
                Dim JISYFDW001 As String = JISYFDW(77, CNT) & JISYFDW(78, CNT) & JISYFDW(79, CNT) & JISYFDW(80, CNT) & JISYFDW(81, CNT) & JISYFDW(82, CNT) & JISYFDW(83, CNT) & JISYFDW(84, CNT) & JISYFDW(85, CNT) & JISYFDW(86, CNT) &
            JISYFDW(87, CNT) & JISYFDW(88, CNT) & JISYFDW(89, CNT) & JISYFDW(90, CNT) & JISYFDW(91, CNT) & JISYFDW(92, CNT) & JISYFDW(93, CNT) & JISYFDW(94, CNT) & JISYFDW(95, CNT) & JISYFDW(96, CNT) &
            JISYFDW(97, CNT) & JISYFDW(98, CNT) & JISYFDW(99, CNT) & JISYFDW(100, CNT) & JISYFDW(101, CNT) & JISYFDW(102, CNT) & JISYFDW(103, CNT) & JISYFDW(104, CNT) & JISYFDW(105, CNT) & JISYFDW(106, CNT) &
            JISYFDW(107, CNT) & JISYFDW(108, CNT) & JISYFDW(109, CNT) & JISYFDW(110, CNT) & JISYFDW(111, CNT) & JISYFDW(112, CNT) & JISYFDW(113, CNT) & JISYFDW(114, CNT) & JISYFDW(115, CNT) & JISYFDW(116, CNT) &
            JISYFDW(117, CNT) & JISYFDW(118, CNT) & JISYFDW(119, CNT) & JISYFDW(120, CNT) & JISYFDW(121, CNT) & JISYFDW(122, CNT) & JISYFDW(123, CNT)
                ' Each body variant joins the 13-character values of slots 77 to 99 in order, 23 ×
                ' 13 = 299 characters; JISYFDW001 also appends slots 100 to 123.
                Dim JISYFDW002 As String = JISYFDW(77, CNT) & JISYFDW(78, CNT) & JISYFDW(79, CNT) & JISYFDW(80, CNT) & JISYFDW(81, CNT) & JISYFDW(82, CNT) & JISYFDW(83, CNT) & JISYFDW(84, CNT) & JISYFDW(85, CNT) & JISYFDW(86, CNT) &
            JISYFDW(87, CNT) & JISYFDW(88, CNT) & JISYFDW(89, CNT) & JISYFDW(90, CNT) & JISYFDW(91, CNT) & JISYFDW(92, CNT) & JISYFDW(93, CNT) & JISYFDW(94, CNT) & JISYFDW(95, CNT) & JISYFDW(96, CNT) &
            JISYFDW(97, CNT) & JISYFDW(98, CNT) & JISYFDW(99, CNT)
                '02
                Dim JISYFDW110 As String = JISYFDW(77, CNT) & JISYFDW(78, CNT) & JISYFDW(79, CNT) & JISYFDW(80, CNT) & JISYFDW(81, CNT) & JISYFDW(82, CNT) & JISYFDW(83, CNT) & JISYFDW(84, CNT) & JISYFDW(85, CNT) & JISYFDW(86, CNT) &
             JISYFDW(87, CNT) & JISYFDW(88, CNT) & JISYFDW(89, CNT) & JISYFDW(90, CNT) & JISYFDW(91, CNT) & JISYFDW(92, CNT) & JISYFDW(93, CNT) & JISYFDW(94, CNT) & JISYFDW(95, CNT) & JISYFDW(96, CNT) &
             JISYFDW(97, CNT) & JISYFDW(98, CNT) & JISYFDW(99, CNT)
                '03
                Dim JISYFDW111 As String = JISYFDW(77, CNT) & JISYFDW(78, CNT) & JISYFDW(79, CNT) & JISYFDW(80, CNT) & JISYFDW(81, CNT) & JISYFDW(82, CNT) & JISYFDW(83, CNT) & JISYFDW(84, CNT) & JISYFDW(85, CNT) & JISYFDW(86, CNT) &
             JISYFDW(87, CNT) & JISYFDW(88, CNT) & JISYFDW(89, CNT) & JISYFDW(90, CNT) & JISYFDW(91, CNT) & JISYFDW(92, CNT) & JISYFDW(93, CNT) & JISYFDW(94, CNT) & JISYFDW(95, CNT) & JISYFDW(96, CNT) &
             JISYFDW(97, CNT) & JISYFDW(98, CNT) & JISYFDW(99, CNT)
                '04
                Dim JISYFDW112 As String = JISYFDW(77, CNT) & JISYFDW(78, CNT) & JISYFDW(79, CNT) & JISYFDW(80, CNT) & JISYFDW(81, CNT) & JISYFDW(82, CNT) & JISYFDW(83, CNT) & JISYFDW(84, CNT) & JISYFDW(85, CNT) & JISYFDW(86, CNT) &
             JISYFDW(87, CNT) & JISYFDW(88, CNT) & JISYFDW(89, CNT) & JISYFDW(90, CNT) & JISYFDW(91, CNT) & JISYFDW(92, CNT) & JISYFDW(93, CNT) & JISYFDW(94, CNT) & JISYFDW(95, CNT) & JISYFDW(96, CNT) &
             JISYFDW(97, CNT) & JISYFDW(98, CNT) & JISYFDW(99, CNT)
                '05
                Dim JISYFDW113 As String = JISYFDW(77, CNT) & JISYFDW(78, CNT) & JISYFDW(79, CNT) & JISYFDW(80, CNT) & JISYFDW(81, CNT) & JISYFDW(82, CNT) & JISYFDW(83, CNT) & JISYFDW(84, CNT) & JISYFDW(85, CNT) & JISYFDW(86, CNT) &
             JISYFDW(87, CNT) & JISYFDW(88, CNT) & JISYFDW(89, CNT) & JISYFDW(90, CNT) & JISYFDW(91, CNT) & JISYFDW(92, CNT) & JISYFDW(93, CNT) & JISYFDW(94, CNT) & JISYFDW(95, CNT) & JISYFDW(96, CNT) &
             JISYFDW(97, CNT) & JISYFDW(98, CNT) & JISYFDW(99, CNT)
                '07
                Dim JISYFDW115 As String = JISYFDW(77, CNT) & JISYFDW(78, CNT) & JISYFDW(79, CNT) & JISYFDW(80, CNT) & JISYFDW(81, CNT) & JISYFDW(82, CNT) & JISYFDW(83, CNT) & JISYFDW(84, CNT) & JISYFDW(85, CNT) & JISYFDW(86, CNT) &
             JISYFDW(87, CNT) & JISYFDW(88, CNT) & JISYFDW(89, CNT) & JISYFDW(90, CNT) & JISYFDW(91, CNT) & JISYFDW(92, CNT) & JISYFDW(93, CNT) & JISYFDW(94, CNT) & JISYFDW(95, CNT) & JISYFDW(96, CNT) &
             JISYFDW(97, CNT) & JISYFDW(98, CNT) & JISYFDW(99, CNT)

                ' Every body is right-padded with spaces to 924 characters, so a 299-character
                ' body gets 625 spaces. A longer body is left as it is, so line lengths stay fixed
                ' only while the body fits.
                If JISYFDW001.Length < 924 Then JISYFDW001 &= New String(" "c, 924 - JISYFDW001.Length)
                If JISYFDW002.Length < 924 Then JISYFDW002 &= New String(" "c, 924 - JISYFDW002.Length)
                If JISYFDW110.Length < 924 Then JISYFDW110 &= New String(" "c, 924 - JISYFDW110.Length)
                If JISYFDW111.Length < 924 Then JISYFDW111 &= New String(" "c, 924 - JISYFDW111.Length)
                If JISYFDW112.Length < 924 Then JISYFDW112 &= New String(" "c, 924 - JISYFDW112.Length)
                If JISYFDW113.Length < 924 Then JISYFDW113 &= New String(" "c, 924 - JISYFDW113.Length)
                If JISYFDW115.Length < 924 Then JISYFDW115 &= New String(" "c, 924 - JISYFDW115.Length)
                ' The header is year (2), prefecture (2), insurer (3), record type (2), creation
                ' date (6), DIV (1 when a single digit) and 84 spaces. That totals 2+2+3+2+6+1+84
                ' = 100, so with a 924-character body each line is 1024 characters before CRLF.
                strSQL = ""
                strSQL += JISYFDW(0, CNT)
                strSQL += JISYFDW(1, CNT)
                strSQL += Val(S2HCD).ToString("000")
                strSQL += JISYFDW(3, CNT)
                strSQL += JISYFDW(4, CNT)
                strSQL += JISYFDW(5, CNT)
                strSQL += New String(" "c, 84)

                ' The record type in slot 3 chooses the body; rows from DJON0C017 carry "07" and
                ' so get JISYFDW115. A type not in the list gets a header with no body.
                If JISYFDW(3, CNT) = "01" Then
                    strSQL += JISYFDW001
                ElseIf JISYFDW(3, CNT) = "02" Then
                    strSQL += JISYFDW002
                ElseIf JISYFDW(3, CNT) = "03" Then
                    strSQL += JISYFDW110
                ElseIf JISYFDW(3, CNT) = "04" Then
                    strSQL += JISYFDW111
                ElseIf JISYFDW(3, CNT) = "05" Then
                    strSQL += JISYFDW112
                ElseIf JISYFDW(3, CNT) = "06" Then
                    strSQL += JISYFDW113
                ElseIf JISYFDW(3, CNT) = "07" Then
                    strSQL += JISYFDW115

                Else
                    strSQL += ""
                End If
                strSQL += vbCrLf
                ' The key and line arrays grow by one per row, so index CNT matches the JISYFDW
                ' column it came from.
                ReDim Preserve keys0(CNT)
                ReDim Preserve keys1(CNT)
                ReDim Preserve keys2(CNT)
                ReDim Preserve keys3(CNT)
                ReDim Preserve keys4(CNT)
                ReDim Preserve keys5(CNT)
                ReDim Preserve ary(CNT)
                keys1(CNT) = JISYFDW(1, CNT)
                keys2(CNT) = Val(S2HCD).ToString("000")
                keys3(CNT) = JISYFDW(3, CNT)
                ary(CNT) = strSQL
            Next
            'key をJISCSVに追加する

            For CNT As Integer = 0 To OUTCNT Step 1
                ' The sort key is prefecture + insurer + record type, for example "13" + "112" +
                ' "07" = "1311207". keys4 and keys5 receive no values past index 0, so they add
                ' nothing. Array.Sort then sorts keys0 and reorders ary in step with it, so lines
                ' come out by prefecture, then insurer, then type. Lines with equal keys may come
                ' out in any order, since that sort is not stable.
                keys0(CNT) = keys0(CNT) + keys1(CNT)
                keys0(CNT) = keys0(CNT) + keys2(CNT)
                keys0(CNT) = keys0(CNT) + keys3(CNT)
                keys0(CNT) = keys0(CNT) + keys4(CNT)
                keys0(CNT) = keys0(CNT) + keys5(CNT)
            Next
            'まとめて一回で
            Array.Sort(keys0, ary)


            'CSVファイルに書き込むデータを作成
            For CNT As Integer = 0 To OUTCNT Step 1
                'strSQL と keys(cnt)をCSVに書き込む
                If ary(CNT) <> "" Then
                    ' Empty entries are skipped; every built line ends in CRLF, so only an
                    ' unfilled slot matches the check.
                    writer.Write(ary(CNT))
                End If
            Next

            'ファイルクローズ
            writer.Close()
        Catch ex As Exception
            Throw New Exception("DJON0C018 " + ex.Message, ex)

        Finally
            ' The writer is disposed before the file check below, so the file at gPATH is no
            ' longer held open if it has to be deleted.
            If IsNothing(writer) = False Then
                writer.Dispose()
                writer = Nothing
            End If
            'ＤＢData Close
            If OUTCNT = -1 And File.Exists(gPATH) Then
                ' Reached when no row was gathered (OUTCNT = -1), and the empty file just created
                ' is removed. This Finally block also runs when an exception is on its way out.
                File.Delete(gPATH)
            Else
                ' Otherwise the row count OUTCNT + 1 is added to the shared total JISCNT; for
                ' example, OUTCNT 4 adds 5.
                JISCNT += OUTCNT + 1
            End If
            If IsNothing(wkDr) = False Then
                wkDr.Dispose()
                wkDr = Nothing
            End If
        End Try
        ' As in DJON0C017, the result is True whenever no exception escapes.
        DJON0C018 = True
    End Function
#End Region
End Class
