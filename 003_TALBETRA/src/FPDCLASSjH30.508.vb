' Builds output rows for statistical table "03" from yearly checkup totals. A main query picks
' summary rows from JISY08F221 for a range of years and one prefecture, optionally narrowed to a
' single insurer. For each of those rows, a second query fetches the matching detail row from
' JISY08F222. Each pair becomes fixed-width text fields appended as a new column of the shared
' array JISYFDW, counted by the shared OUTCNT, so repeated calls keep adding to the same array.
' Database reads go through dbj.ExecuteSql2 and Refer2.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    '-----------------------------------------------------------------------
    '機能：国保健診検診
    '
    '引数：none
    '
    '戻値：なし
    '
    '備考：
    '-----------------------------------------------------------------------
    Public Function DJOY07021F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim EXTRCTSQL As String
        Dim EXTRCSBSQL As String = ""

        '検索用ＳＲ定義
        Dim EXTRCTSR As OdbcDataReader = Nothing
        Dim EXTRCSBSR As OdbcDataReader = Nothing


        'SQL文の編集
        EXTRCTSQL = ""

        ' The main query reads year, prefecture, insurer, the J0001 label and the nine J0011 to
        ' J0019 totals that become fields 77 to 85 of each output column.
        EXTRCTSQL = "Select "

        EXTRCTSQL = EXTRCTSQL & " tb1.NENDO As tb1_NENDO"
        EXTRCTSQL = EXTRCTSQL & ", tb1.TCD As tb1_TCD"
        EXTRCTSQL = EXTRCTSQL & ", tb1.HCD As tb1_HCD"
        EXTRCTSQL = EXTRCTSQL & ", tb1.J0001 As tb1_J0001"
        EXTRCTSQL = EXTRCTSQL & ", tb1.J0011 As tb1_J0011"
        EXTRCTSQL = EXTRCTSQL & ", tb1.J0012 As tb1_J0012"
        EXTRCTSQL = EXTRCTSQL & ", tb1.J0013 As tb1_J0013"
        EXTRCTSQL = EXTRCTSQL & ", tb1.J0014 As tb1_J0014"
        EXTRCTSQL = EXTRCTSQL & ", tb1.J0015 As tb1_J0015"
        EXTRCTSQL = EXTRCTSQL & ", tb1.J0016 As tb1_J0016"
        EXTRCTSQL = EXTRCTSQL & ", tb1.J0017 As tb1_J0017"
        EXTRCTSQL = EXTRCTSQL & ", tb1.J0018 As tb1_J0018"
        EXTRCTSQL = EXTRCTSQL & ", tb1.J0019 As tb1_J0019"

        EXTRCTSQL = EXTRCTSQL & ", tb1.NENDO  As tb1_NENDO "

        EXTRCTSQL = EXTRCTSQL & ", tb1.TCD  As tb1_TCD "

        ' Both branches below apply the same filters, except that the second also matches a single
        ' insurer. Rows must have DIV=15 and an insurer present in 保険者マスタ. The 報告マスタ entry must
        ' have J_FPD equal to 1, and HCD codes 901 to 914 are left out.
        EXTRCTSQL = EXTRCTSQL & " from JISY08F221 As tb1 "

        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the string
            ' literals. The prefecture number goes through Val, so only a number reaches the SQL;
            ' for example, "13" becomes 13, and text with no leading digits becomes 0.
            EXTRCTSQL = EXTRCTSQL & " where " & _
                                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                                    "  and " & _
                                    " " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                                    " and " & _
                                    " " & " tb1.DIV=15" & _
                                    " and " & _
                                    " " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                                    " and " & _
                                    " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                                    " and " & _
                                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' The insurer number is also passed through Val. A value such as "012" is therefore
            ' compared as 12 against tb1.HCD.
            EXTRCTSQL = EXTRCTSQL & " where " & _
                                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                                   "  and " & _
                                   " " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                                    "  and " & _
                                    " " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & _
                                    "  and " & _
                                    " " & " tb1.DIV=15" & _
                                    " and " & _
                                    " " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                                    " and " & _
                                    " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                                    " and " & _
                                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Every path that leaves the function normally reaches the True assignment at the end, and
        ' failures leave by rethrowing. Callers therefore see True or an exception, and True also
        ' covers a run that found no rows.
        DJOY07021F03 = False

        Try
            'データを得る

            EXTRCTSR = dbj.ExecuteSql2(EXTRCTSQL)
            If EXTRCTSR.HasRows = True Then

                ' Each main row adds exactly one column to JISYFDW, whether or not a detail row
                ' exists.
                Do While EXTRCTSR.Read = True

                    'データ格納
                    Dim w_JISY_NENDO_Y As Date = EXTRCTSR.Item("tb1_NENDO")

                    EXTRCSBSQL = ""
                    EXTRCSBSQL = EXTRCSBSQL & "SELECT " &
                                              "t1.J1501 As t1_J1501," &
                                              "t1.J1502 As t1_J1502," &
                                              "t1.J1503 As t1_J1503," &
                                              "t1.J1504 As t1_J1504," &
                                              "t1.J1505 As t1_J1505," &
                                              "t1.J1506 As t1_J1506," &
                                              "t1.J1508 As t1_J1508," &
                                              "t1.J1509 As t1_J1509"

                    EXTRCSBSQL = EXTRCSBSQL & " FROM JISY08F222 As t1"

                    ' The detail row is matched by the year written as yyyy/MM/dd and by the
                    ' prefecture and insurer codes of the current main row, inserted unquoted.
                    EXTRCSBSQL = EXTRCSBSQL & " WHERE " & _
                                              " t1.NENDO='" & w_JISY_NENDO_Y.ToString("yyyy/MM/dd") & "'" & _
                                              " AND " & _
                                              "t1.TCD=" & EXTRCTSR.Item("tb1_TCD") & _
                                              " AND " & _
                                              "t1.HCD=" & EXTRCTSR.Item("tb1_HCD")


                    ' Only one detail reader variable exists, so the reader from the previous loop
                    ' pass is disposed before a new one replaces it. The last one is released in
                    ' Finally.
                    If EXTRCSBSR IsNot Nothing Then EXTRCSBSR.Dispose()
                    EXTRCSBSR = dbj.ExecuteSql2(EXTRCSBSQL)

                    ' Slots 0 to 7 hold the eight detail columns. An entry keeps its start value when
                    ' there is no detail row or when its column is NULL.
                    Dim in_arrayList(8) As String
                    For k As Integer = 0 To 7
                        in_arrayList(k) = "0"
                    Next
                    ' Only the first detail row is used, even if the query returns more than one.
                    If EXTRCSBSR.HasRows = True AndAlso EXTRCSBSR.Read = True Then

                        If IsDBNull(EXTRCSBSR.Item("t1_J1501")) = False Then in_arrayList(0) = EXTRCSBSR.Item("t1_J1501")
                        If IsDBNull(EXTRCSBSR.Item("t1_J1502")) = False Then in_arrayList(1) = EXTRCSBSR.Item("t1_J1502")
                        If IsDBNull(EXTRCSBSR.Item("t1_J1503")) = False Then in_arrayList(2) = EXTRCSBSR.Item("t1_J1503")
                        If IsDBNull(EXTRCSBSR.Item("t1_J1504")) = False Then in_arrayList(3) = EXTRCSBSR.Item("t1_J1504")
                        If IsDBNull(EXTRCSBSR.Item("t1_J1505")) = False Then in_arrayList(4) = EXTRCSBSR.Item("t1_J1505")
                        If IsDBNull(EXTRCSBSR.Item("t1_J1506")) = False Then in_arrayList(5) = EXTRCSBSR.Item("t1_J1506")
                        If IsDBNull(EXTRCSBSR.Item("t1_J1508")) = False Then in_arrayList(6) = EXTRCSBSR.Item("t1_J1508")
                        If IsDBNull(EXTRCSBSR.Item("t1_J1509")) = False Then in_arrayList(7) = EXTRCSBSR.Item("t1_J1509")
                    End If
                    Dim w_J1501 As String = in_arrayList(0)
                    Dim w_J1502 As String = in_arrayList(1)
                    Dim w_J1503 As String = in_arrayList(2)
                    Dim w_J1504 As String = in_arrayList(3)
                    Dim w_J1505 As String = in_arrayList(4)
                    Dim w_J1506 As String = in_arrayList(5)
                    Dim w_J1508 As String = in_arrayList(6)
                    Dim w_J1509 As String = in_arrayList(7)


                    'ワーク１行目
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension. Each row is therefore a
                    ' column OUTCNT of 201 field slots (0 to 200), and earlier columns are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the two-digit year of NENDO, for example a date in 2023 gives
                    ' "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(EXTRCTSR.Item("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(EXTRCTSR.Item("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(EXTRCTSR.Item("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "03" '統計表番号
                    ' The creation date is the day the function runs, so the same data yields a
                    ' different field 4 on another day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成日付
                    ' Refer2 is given the table, the DIV column and a condition built from the
                    ' current row's HCD and TCD. Its result goes through Val, so the field is
                    ' numeric text.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & EXTRCTSR.Item("tb1_HCD") & " and TCD=" & EXTRCTSR.Item("tb1_TCD"))).ToString("0") '種別　1:共済組合、2:健保組合、3:船員、4:国保組合、5:国保、 6:市町村、8:政管け
                    JISYFDW(6, OUTCNT) = New String(" ", 84) 'ｽﾍﾟｰｽ

                    ' The label is padded on the right with spaces until LenB reports 10. If LenB
                    ' already reports 10 or more, the label is left as it is; for example, a LenB
                    ' of 6 gains four spaces.
                    JISYFDW(47, OUTCNT) = If(LenB(EXTRCTSR.Item("tb1_J0001")) < 10, EXTRCTSR.Item("tb1_J0001") & New String(" ", 10 - LenB(EXTRCTSR.Item("tb1_J0001"))), EXTRCTSR.Item("tb1_J0001"))
                    'データ格納
                    JISYFDW(77, OUTCNT) = If(EXTRCTSR.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0011"))).ToString("000000000000")) '1号j受診者数
                    JISYFDW(78, OUTCNT) = If(EXTRCTSR.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0012"))).ToString("000000000000")) '1号j受診者数
                    JISYFDW(79, OUTCNT) = If(EXTRCTSR.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0013"))).ToString("000000000000")) '2号j受診者数
                    JISYFDW(80, OUTCNT) = If(EXTRCTSR.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0014"))).ToString("000000000000")) '2号j受診者数

                    JISYFDW(81, OUTCNT) = If(EXTRCTSR.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0015"))).ToString("000000000000")) '3号j受診者数
                    JISYFDW(82, OUTCNT) = If(EXTRCTSR.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0016"))).ToString("000000000000")) '3号j受診者数

                    ' J0017 is scaled by 100000 before formatting, so a fractional value is
                    ' written as an integer. For example, 0.1234 becomes 12340, written
                    ' "0000000012340".
                    JISYFDW(83, OUTCNT) = If(EXTRCTSR.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0017") * 100000)).ToString("000000000000")) '4号j受診者数
                    JISYFDW(84, OUTCNT) = If(EXTRCTSR.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0018"))).ToString("000000000000")) '4号j受診者数

                    JISYFDW(85, OUTCNT) = If(EXTRCTSR.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EXTRCTSR.Item("tb1_J0019"))).ToString("000000000000")) '4号j受診者数

                    ' Detail values use the same 13-character signed layout. Values that were
                    ' missing or NULL still hold the start value "0" and are written as
                    ' "0000000000000".
                    JISYFDW(86, OUTCNT) = If(CDbl(w_J1501) >= 0, "0" & Math.Abs(Decimal.Parse(w_J1501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J1501)).ToString("000000000000")) '2号h受診者数
                    JISYFDW(87, OUTCNT) = If(CDbl(w_J1502) >= 0, "0" & Math.Abs(Decimal.Parse(w_J1502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J1502)).ToString("000000000000")) '2号h受診者数
                    JISYFDW(88, OUTCNT) = If(CDbl(w_J1503) >= 0, "0" & Math.Abs(Decimal.Parse(w_J1503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J1503)).ToString("000000000000")) '2号h受診者数
                    JISYFDW(89, OUTCNT) = If(CDbl(w_J1504) >= 0, "0" & Math.Abs(Decimal.Parse(w_J1504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J1504)).ToString("000000000000")) '3号h受診者数
                    JISYFDW(90, OUTCNT) = If(CDbl(w_J1505) >= 0, "0" & Math.Abs(Decimal.Parse(w_J1505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J1505)).ToString("000000000000")) '3号h受診者数
                    JISYFDW(91, OUTCNT) = If(CDbl(w_J1506) >= 0, "0" & Math.Abs(Decimal.Parse(w_J1506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J1506)).ToString("000000000000")) '3号h受診者数
                    JISYFDW(92, OUTCNT) = If(CDbl(w_J1508) >= 0, "0" & Math.Abs(Decimal.Parse(w_J1508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J1508)).ToString("000000000000")) '4号h受診者数
                    JISYFDW(93, OUTCNT) = If(CDbl(w_J1509) >= 0, "0" & Math.Abs(Decimal.Parse(w_J1509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_J1509)).ToString("000000000000")) '4号h受診者数

                    '次のデータを読む
                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the function name so the failing step can be found.
            Throw New Exception("DJOY07021F03 " + ex.Message, ex)
        Finally
            ' Both readers are released here on success and on failure. The detail reader may
            ' still be Nothing if no main row was read.
            If EXTRCSBSR IsNot Nothing Then EXTRCSBSR.Dispose()
            If Not EXTRCTSR Is Nothing Then
                EXTRCTSR.Dispose()
            End If
        End Try

        DJOY07021F03 = True
        Exit Function
    End Function
End Class
