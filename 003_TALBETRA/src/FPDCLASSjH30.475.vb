' Builds fixed-width output fields for a yearly report. It selects summary rows from JISY08F11A
' for a range of years and one prefecture code, and optionally one insurer code. For each summary
' row it fetches the matching detail row from JISY08F12A by year, TCD and HCD. Each summary row
' appends one new column to the shared two-dimensional array JISYFDW, with OUTCNT as the column
' index, so results build up across calls. Amounts become 13-character signed strings, both
' readers are released in Finally, and any error is rethrown with the method name in front.
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30


#Region "事業月報/月報"
    '**********************************************************************
    '       機能：事業情報　  FD用テーブル設定0714
    '    引き数：in g開始年度:年度
    '          ：in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ:都道府県
    '          ：in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ:保険者
    '      返値：True:正常
    '**********************************************************************
    Public Function DJOY07015F09(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rs walks the summary rows. rs3 is reused for one detail lookup per summary row, and it
        ' is kept outside the loop so Finally can release whichever reader is still open.
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim rs3 As Odbc.OdbcDataReader = Nothing
        Dim w_sql, w_sql3 As String
        '全て初期化
        w_sql = ""
        w_sql3 = ""

        w_sql = "Select "
        w_sql = w_sql & " tb1.NENDO As tb1_NENDO"     '年度
        w_sql = w_sql & ", tb1.TCD As tb1_TCD"     '都道府県コード
        w_sql = w_sql & ", tb1.HCD As tb1_HCD"     '保険者
        w_sql = w_sql & ", tb1.J0001 As tb1_J0001"   'フィールドG03  国保事業費納入総額（医療給付費等総額）
        w_sql = w_sql & ", tb1.J0011 As tb1_J0011"   'フィールドG04  国保事業費納入総額（療養給付費等）
        w_sql = w_sql & ", tb1.J0012 As tb1_J0012"   'フィールドG05  国保事業費納入総額（後期高齢者支援金等）
        w_sql = w_sql & ", tb1.J0013 As tb1_J0013"   'フィールドG06  国保事業費納入総額（前期高齢者納付金等）
        w_sql = w_sql & ", tb1.J0014 As tb1_J0014"   'フィールドG07  国保事業費納入総額（老人保健拠出金）
        w_sql = w_sql & ", tb1.J0015 As tb1_J0015"   'フィールドG08  国保事業費納入総額（介護納付金）
        w_sql = w_sql & ", tb1.J0017 As tb1_J0017"   'フィールドG09  国保事業費納入総額（医療給付費分現年課税分所得金額）
        w_sql = w_sql & ", tb1.J0018 As tb1_J0018"   'フィールドG10  国保事業費納入総額（後期高齢者支援金等分所得割額)
        w_sql = w_sql & ", tb1.J0019 As tb1_J0019"   'フィールドG11  国保事業費納入総額（介護納付金分課税所得額）
        w_sql = w_sql & ", tb1.NENDO  As tb1_NENDO "
        w_sql = w_sql & ", tb1.TCD  As tb1_TCD "

        w_sql = w_sql & " from JISY08F11A As tb1 "

        ' An empty insurer code selects every insurer of the prefecture; any other value narrows
        ' the query to one insurer. Both branches keep DIV=45, require the insurer to exist in
        ' 保険者マスタ and to have J_FPD=1 in 報告マスタ, and drop HCD 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then   'FDファイル用

            ' The year bounds are quoted, with apostrophes doubled. TCD goes through Val and is
            ' written unquoted, so "01" becomes 1 and a non-numeric code becomes 0.
            w_sql = w_sql & " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and  " &
                    " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                    "  and  " &
                    " tb1.DIV=45" &
                    "  and  " &
                    " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    "  and  " &
                    " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                    " and  " &
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else

            ' HCD is also passed through Val, so "007" is compared as 7.
            w_sql = w_sql & " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and  " &
                    " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                    "  and  " &
                    " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                    "  and  " &
                    " tb1.DIV=45" &
                    "  and  " &
                    " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    "  and  " &
                    " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                    " and  " &
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        Try
            rs = dbj.ExecuteSql2(w_sql)

            ' With no matching rows nothing is appended to JISYFDW, and the function still returns
            ' True.
            If rs.HasRows Then

                Do Until rs.Read() = False  'レコードNGになるまで

                    ' NENDO is read as a Date to key the detail query. "/" in the custom format is
                    ' replaced by the current culture's date separator, so the key text depends on
                    ' the running culture.
                    Dim wNENDO As Date = rs("tb1_NENDO")

                    w_sql3 = ""
                    w_sql3 = w_sql3 & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    w_sql3 = w_sql3 & " FROM JISY08F12A As t1"

                    ' TCD and HCD are copied unquoted from the summary row, so the detail table is
                    ' matched on the same code values.
                    w_sql3 = w_sql3 & " WHERE " &
                                      " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND " &
                                      "t1.TCD=" & rs("tb1_TCD") &
                                      " AND t1.HCD=" & rs("tb1_HCD")

                    ' The previous row's detail reader is disposed before the next one is opened,
                    ' so at most one detail reader is open beside rs.
                    If rs3 IsNot Nothing Then rs3.Dispose()
                    rs3 = dbj.ExecuteSql2(w_sql3)

                    ' Eight slots, but only 0 to 6 are filled. When there is no detail row, every
                    ' entry keeps its start value.
                    Dim df(7) As String 'FDファイル用
                    For k As Integer = 0 To 6
                        df(k) = "0"
                    Next
                    If rs3.HasRows Then

                        ' Only the first detail row is read; any further rows for the same key are
                        ' ignored.
                        rs3.Read()

                        If Not IsDBNull(rs3("t1_J3501")) Then
                            df(0) = rs3("t1_J3501") 'FDファイル用　年度
                        End If

                        If Not IsDBNull(rs3("t1_J3502")) Then
                            df(1) = rs3("t1_J3502") 'FDファイル用　都道府県コード
                        End If

                        If Not IsDBNull(rs3("t1_J3503")) Then
                            df(2) = rs3("t1_J3503") 'FDファイル用　保険者コード
                        End If

                        If Not IsDBNull(rs3("t1_J3504")) Then
                            df(3) = rs3("t1_J3504") 'FDファイル用　ｼｽﾃﾑコード
                        End If

                        If Not IsDBNull(rs3("t1_J3505")) Then
                            df(4) = rs3("t1_J3505") 'FDファイル用　最終更新日
                        End If

                        If Not IsDBNull(rs3("t1_J3508")) Then
                            df(5) = rs3("t1_J3508")     'FDファイル用　3桁目 ‘1：月報（１月目または１～２月目）、２：２月目報、５：３月以降　のの随時報（FD用）
                        End If

                        If Not IsDBNull(rs3("t1_J3509")) Then
                            df(6) = rs3("t1_J3509")     'FDファイル用　データ種別
                        End If

                    End If

                    '変数に格納
                    Dim w月報Year_JIS As String = df(0)
                    Dim w月報Tdk_JIS As String = df(1)
                    Dim w月報Hcd_JIS As String = df(2)
                    Dim w月報SystemCD_JIS As String = df(3)
                    Dim w月報LastUp_JIS As String = df(4)
                    Dim w月報shubetsu_JIS As String = df(5)
                    Dim w月報Data_JIS As String = df(6)

                    'FDファイル用
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension. The field index therefore
                    ' stays fixed at 0 to 200, and each summary row gets a new column at OUTCNT.
                    ' Because OUTCNT is incremented before use, a run starting from 0 writes its
                    ' first row to column 1 and leaves column 0 unfilled.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    'FDファイル用
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")  '年度 1-2
                    ' TCD 1 is written as "01", and on the next line HCD 7 becomes "007".
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00") '都道府県コード 3-4
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000") '保険者コード    5-7
                    ' "09" is a constant. The next field is the run date, not a date taken from
                    ' the data.
                    JISYFDW(3, OUTCNT) = "09" 'システムＣＤ 8-9
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '最終更新日    10-15
                    ' The division is looked up by HCD and TCD, and is written as a
                    ' single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")  '3桁目 ‘1：月報（１月目または１～２月目）、２：２月目報、５：３月以降　のの随時報（FD用） 16桁目
                    ' Slot 6 is a block of 84 spaces. Slots 7 to 46 and 48 to 76 are never
                    ' assigned here.
                    JISYFDW(6, OUTCNT) = Space(84)  'データ種別　17-16

                    ' A J0001 value that LenB measures at under 10 is padded on the right with
                    ' spaces to 10. Longer values are stored unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & Space(10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001"))

                    ' Every amount field is a sign character ("0" or "-") followed by the absolute
                    ' value padded to 12 digits. For example, 1234 becomes "0000000001234" and
                    ' -1234 becomes "-000000001234". A value with more than 12 integer digits
                    ' prints all of its digits, so the field gets wider.
                    If rs("tb1_J0011") >= 0 Then
                        JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000")
                    Else
                        JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000")
                    End If

                    If rs("tb1_J0012") >= 0 Then
                        JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000")
                    End If

                    If rs("tb1_J0013") >= 0 Then
                        JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000")
                    End If

                    If rs("tb1_J0014") >= 0 Then
                        JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000")
                    End If

                    If rs("tb1_J0015") >= 0 Then
                        JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000")
                    End If

                    ' J0017 is multiplied by 100000 before formatting. So 0.5 becomes 50000,
                    ' written "0000000050000", and any fraction left after scaling is rounded away
                    ' by the integer format.
                    If rs("tb1_J0017") >= 0 Then
                        JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000")
                    End If

                    If rs("tb1_J0018") >= 0 Then
                        JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000")
                    Else
                        JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000")
                    End If

                    If rs("tb1_J0019") >= 0 Then
                        JISYFDW(84, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000")
                    Else
                        JISYFDW(84, OUTCNT) = "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000")
                    End If

                    ' The detail values are strings compared with 0 through implicit conversion
                    ' and then parsed as Decimal. Each must therefore hold numeric text, including
                    ' the last-update value. When there is no detail row they stay "0", and slots
                    ' 85 to 91 become "0000000000000".
                    If w月報Year_JIS >= 0 Then
                        JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w月報Year_JIS)).ToString("000000000000")
                    Else
                        JISYFDW(85, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w月報Year_JIS)).ToString("000000000000")
                    End If

                    If w月報Tdk_JIS >= 0 Then
                        JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w月報Tdk_JIS)).ToString("000000000000")
                    Else
                        JISYFDW(86, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w月報Tdk_JIS)).ToString("000000000000")
                    End If

                    If w月報Hcd_JIS >= 0 Then
                        JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w月報Hcd_JIS)).ToString("000000000000")
                    Else
                        JISYFDW(87, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w月報Hcd_JIS)).ToString("000000000000")
                    End If

                    If w月報SystemCD_JIS >= 0 Then
                        JISYFDW(88, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w月報SystemCD_JIS)).ToString("000000000000")
                    Else
                        JISYFDW(88, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w月報SystemCD_JIS)).ToString("000000000000")
                    End If

                    If w月報LastUp_JIS >= 0 Then
                        JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w月報LastUp_JIS)).ToString("000000000000")
                    Else
                        JISYFDW(89, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w月報LastUp_JIS)).ToString("000000000000")
                    End If

                    If w月報shubetsu_JIS >= 0 Then
                        JISYFDW(90, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w月報shubetsu_JIS)).ToString("000000000000")
                    Else
                        JISYFDW(90, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w月報shubetsu_JIS)).ToString("000000000000")
                    End If

                    If w月報Data_JIS >= 0 Then
                        JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w月報Data_JIS)).ToString("000000000000")
                    Else
                        JISYFDW(91, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w月報Data_JIS)).ToString("000000000000")
                    End If

                Loop

            End If

        Catch ex As Exception

            ' The error is rewrapped with the method name prefixed, and the original exception is
            ' kept as the inner exception.
            Throw New Exception("DJOY07015F09 " & ex.Message, ex)

        Finally
            ' These lines run on both success and failure, releasing the last detail reader and
            ' the summary reader.
            If rs3 IsNot Nothing Then rs3.Dispose()

            If rs IsNot Nothing Then : rs.Dispose() : End If

        End Try

        ' True is set only after the Try block finishes. Failures reach the caller as exceptions,
        ' never as a False result.
        DJOY07015F09 = True

    End Function

#End Region

End Class
