' Builds fixed-layout output records for one prefecture, and optionally one insurer, across a
' range of NENDO dates. A summary query selects qualifying DIV 38 rows from JISY09F21B. For each
' summary row, two follow-up queries on the same NENDO, TCD and HCD fetch a DIV 39 row from
' JISY09F21B and a row from JISY09F22B. The three sources are formatted into one new record column
' of the shared JISYFDW array, and OUTCNT grows by one for each summary row. Every reader comes
' from dbj.ExecuteSql2 and is disposed by the end of the call.
Option Explicit On 

Imports System.Web
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports TALBETRA.modString

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' JIS版データフォーマット作成（県単一）
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DJOY08021FZ06(ByVal g開始年度 As String,
                                  ByVal g終了年度 As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rec walks the summary rows. reci is reused for each detail query and disposed before it
        ' is replaced, so at most one detail reader is open beside rec.
        Dim rec As OdbcDataReader = Nothing
        Dim reci As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSQLi As String = ""

        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "
        strSQL &= " from JISY09F21B As tb1 "
        ' Without an insurer number the query covers every insurer of the prefecture; with one it
        ' adds an HCD match. Both branches require DIV=38, an HCD/TCD pair present in 保険者マスタ,
        ' J_FPD=1 in 報告マスタ for that pair, and HCD outside 901 to 914. Year bounds are embedded
        ' with single quotes doubled. The prefecture number passes through Val, so "13" gives
        ' TCD=13 and non-numeric text gives TCD=0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL &= " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                    & " and  " _
                    & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                    & " and  " _
                    & " tb1.DIV=38 and  " _
                    & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and  " _
                    & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                    & " and  " _
                    & " HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Val turns the insurer number into a number before it is embedded, so "012" gives
            ' HCD=12.
            strSQL &= " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                    & " and  " _
                    & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " _
                    & " and  " _
                    & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " _
                    & " and  " _
                    & " tb1.DIV=38 and  " _
                    & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and  " _
                    & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                    & " and  " _
                    & " HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result becomes True only after the loop finishes, and any failure is rethrown. A
        ' caller therefore sees either True or an exception, and gets True even when no rows
        ' match.
        DJOY08021FZ06 = False
        Try
            rec = dbj.ExecuteSql2(strSQL)
            ' With no matching rows nothing is appended and OUTCNT is left unchanged.
            If rec.HasRows = True Then
                While (rec.Read)
                    ' NENDO is read as a date so it can be rewritten in yyyy/MM/dd form for the
                    ' exact-match detail queries below. The "/" in that format is replaced by the
                    ' current culture's date separator.
                    Dim なし年度 As Date = CDate(rec("tb1_NENDO"))

                    strSQLi = ""
                    ' These nine columns match those of the summary query but are read from the
                    ' detail row.
                    strSQLi &= "SELECT t1.J0001 As t1_J0001" _
                            & ",t1.J0011 As t1_J0011" _
                            & ",t1.J0012 As t1_J0012" _
                            & ",t1.J0013 As t1_J0013" _
                            & ",t1.J0014 As t1_J0014" _
                            & ",t1.J0015 As t1_J0015" _
                            & ",t1.J0017 As t1_J0017" _
                            & ",t1.J0018 As t1_J0018" _
                            & ",t1.J0019 As t1_J0019"
                    strSQLi &= " FROM JISY09F21B As t1"
                    strSQLi &= " WHERE " _
                        & " t1.NENDO='" & なし年度.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & rec("tb1_TCD") _
                        & " AND t1.HCD=" & rec("tb1_HCD")
                    ' The detail row is the DIV 39 companion of the DIV 38 summary row. Only its
                    ' first row is read if several match.
                    strSQLi &= " AND t1.DIV=1+38"
                    If reci IsNot Nothing Then reci.Dispose()
                    reci = dbj.ExecuteSql2(strSQLi)
                    ' Slots 0 to 8 are used. An amount slot keeps "0" when no detail row
                    ' exists or its column is NULL.
                    Dim 商品売上額計(9) As String
                    For k As Integer = 0 To 8
                        ' Only k from 1 to 8 are preset, because 0 Mod 10 is 0. Slot 0 stays
                        ' Nothing unless the detail row supplies a non-NULL J0001.
                        If k Mod 10 <> 0 Then 商品売上額計(k) = "0"
                    Next
                    ' HasRows is checked before Read, so an empty result leaves every preset
                    ' default in place.
                    If reci.HasRows = True AndAlso reci.Read() Then
                        If IsDBNull(reci("t1_J0001")) = False Then
                            商品売上額計(0) = reci("t1_J0001")
                        End If
                        If IsDBNull(reci("t1_J0011")) = False Then
                            商品売上額計(1) = reci("t1_J0011")
                        End If
                        If IsDBNull(reci("t1_J0012")) = False Then
                            商品売上額計(2) = reci("t1_J0012")
                        End If
                        If IsDBNull(reci("t1_J0013")) = False Then
                            商品売上額計(3) = reci("t1_J0013")
                        End If
                        If IsDBNull(reci("t1_J0014")) = False Then
                            商品売上額計(4) = reci("t1_J0014")
                        End If
                        If IsDBNull(reci("t1_J0015")) = False Then
                            商品売上額計(5) = reci("t1_J0015")
                        End If
                        If IsDBNull(reci("t1_J0017")) = False Then
                            商品売上額計(6) = reci("t1_J0017")
                        End If
                        If IsDBNull(reci("t1_J0018")) = False Then
                            商品売上額計(7) = reci("t1_J0018")
                        End If
                        If IsDBNull(reci("t1_J0019")) = False Then
                            商品売上額計(8) = reci("t1_J0019")
                        End If
                    End If

                    strSQLi = ""
                    strSQLi &= "SELECT t1.J3501 As t1_J3501" _
                            & ",t1.J3502 As t1_J3502" _
                            & ",t1.J3503 As t1_J3503" _
                            & ",t1.J3504 As t1_J3504" _
                            & ",t1.J3505 As t1_J3505" _
                            & ",t1.J3508 As t1_J3508" _
                            & ",t1.J3509 As t1_J3509"
                    ' This second source has no DIV condition, so the first row the reader returns
                    ' for the NENDO/TCD/HCD key fills the slots.
                    strSQLi &= " FROM JISY09F22B As t1"
                    strSQLi &= " WHERE " _
                            & " t1.NENDO='" & なし年度.ToString("yyyy/MM/dd") & "'" _
                            & " AND t1.TCD=" & rec("tb1_TCD") _
                            & " AND t1.HCD=" & rec("tb1_HCD")
                    ' The first detail reader is finished with at this point, so it is disposed
                    ' before the reader for JISY09F22B replaces it.
                    If reci IsNot Nothing Then reci.Dispose()
                    reci = dbj.ExecuteSql2(strSQLi)
                    ' Slots 0 to 6 are used, with the same "0" rule as the array above.
                    Dim 全品売上額計(7) As String
                    For k As Integer = 0 To 6
                        全品売上額計(k) = "0"
                    Next
                    If reci.HasRows = True AndAlso reci.Read() Then
                        If IsDBNull(reci("t1_J3501")) = False Then
                            全品売上額計(0) = reci("t1_J3501")
                        End If
                        If IsDBNull(reci("t1_J3502")) = False Then
                            全品売上額計(1) = reci("t1_J3502")
                        End If
                        If IsDBNull(reci("t1_J3503")) = False Then
                            全品売上額計(2) = reci("t1_J3503")
                        End If
                        If IsDBNull(reci("t1_J3504")) = False Then
                            全品売上額計(3) = reci("t1_J3504")
                        End If
                        If IsDBNull(reci("t1_J3505")) = False Then
                            全品売上額計(4) = reci("t1_J3505")
                        End If
                        If IsDBNull(reci("t1_J3508")) = False Then
                            全品売上額計(5) = reci("t1_J3508")
                        End If
                        If IsDBNull(reci("t1_J3509")) = False Then
                            全品売上額計(6) = reci("t1_J3509")
                        End If
                    End If

                    ' These names map slots 0 to 8 of the first array and slots 0 to 6 of the
                    ' second onto the output fields written below.
                    Dim 在宅患者 As String = 商品売上額計(0)
                    Dim 福祉機器1件 As String = 商品売上額計(1)
                    Dim 福祉機器2件 As String = 商品売上額計(2)
                    Dim 福祉機器福小0件 As String = 商品売上額計(3)
                    Dim 福祉機器福小1件 As String = 商品売上額計(4)
                    Dim 福祉機器福小2件 As String = 商品売上額計(5)
                    Dim その他0件 As String = 商品売上額計(6)
                    Dim その他1件 As String = 商品売上額計(7)
                    Dim その他2件 As String = 商品売上額計(8)
                    Dim 福祉機器受取件数 As String = 全品売上額計(0)
                    Dim 福祉機器福小受取件数 As String = 全品売上額計(1)
                    Dim その他受取件数 As String = 全品売上額計(2)
                    Dim 費用総額 As String = 全品売上額計(3)
                    Dim 福祉機器療養費 As String = 全品売上額計(4)
                    Dim 福祉機器福小療養費 As String = 全品売上額計(5)
                    Dim その他療養費 As String = 全品売上額計(6)

                    OUTCNT += 1
                    ' ReDim Preserve can resize only the last dimension of a multi-dimensional
                    ' array, so records run along the second index and the 201 field slots run
                    ' along the first. OUTCNT is incremented before writing, so the column at its
                    ' previous value is left as it was.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' For example, NENDO 2019/04/01, TCD 7 and HCD 5 give "19", "07" and "005".
                    ' Index 3 holds the fixed code "06" and index 4 holds today's date as yyMMdd.
                    JISYFDW(0, OUTCNT) = Date.Parse(rec("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(rec("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rec("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "06"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The condition passed to Refer2 names HCD and TCD. The result
                    ' is written as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rec("tb1_HCD") & " and TCD=" & rec("tb1_TCD"))).ToString("0")
                    ' Index 6 is a blank filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' J0001 is right-padded with spaces until LenB reaches 10. A value already at
                    ' 10 or above is kept as it stands and is not cut.
                    JISYFDW(47, OUTCNT) =
                        If(LenB(rec("tb1_J0001")) < 10, rec("tb1_J0001") & Space(10 - LenB(rec("tb1_J0001"))), rec("tb1_J0001"))

                    ' Each amount becomes 13 characters: a sign character, "0" for zero or
                    ' positive and "-" for negative, followed by the absolute value in 12
                    ' zero-padded digits. For example, 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234".
                    JISYFDW(77, OUTCNT) =
                        If(rec("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0011")))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0011")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) =
                        If(rec("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0012")))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0012")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) =
                        If(rec("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0013")))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0013")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) =
                        If(rec("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0014")))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0014")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) =
                        If(rec("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0015")))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0015")))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 1.5 becomes 150000 and
                    ' is written "0000000150000". The format has no decimal places, so any
                    ' fraction left after scaling is not kept.
                    JISYFDW(82, OUTCNT) =
                        If(rec("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0017") * 100000))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) =
                        If(rec("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0018")))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0018")))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) =
                        If(rec("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0019")))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(rec("tb1_J0019")))).ToString("000000000000"))
                    ' From here the fields come from the detail arrays and use the same padding
                    ' and sign rules as the summary fields. The sign test uses CDbl, while the
                    ' digits come from Decimal.Parse of the string.
                    JISYFDW(48, OUTCNT) =
                        If(LenB(在宅患者) < 10, 在宅患者 & Space(10 - LenB(在宅患者)), 在宅患者)
                    JISYFDW(85, OUTCNT) =
                        If(CDbl(福祉機器1件) >= 0, "0" & Math.Abs(Decimal.Parse(福祉機器1件)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(福祉機器1件)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) =
                        If(CDbl(福祉機器2件) >= 0, "0" & Math.Abs(Decimal.Parse(福祉機器2件)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(福祉機器2件)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) =
                        If(CDbl(福祉機器福小0件) >= 0, "0" & Math.Abs(Decimal.Parse(福祉機器福小0件)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(福祉機器福小0件)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) =
                        If(CDbl(福祉機器福小1件) >= 0, "0" & Math.Abs(Decimal.Parse(福祉機器福小1件)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(福祉機器福小1件)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) =
                        If(CDbl(福祉機器福小2件) >= 0, "0" & Math.Abs(Decimal.Parse(福祉機器福小2件)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(福祉機器福小2件)).ToString("000000000000"))
                    ' その他0件 gets the same 100000 scaling as J0017, so "0.25" becomes 25000 and is
                    ' written "0000000025000".
                    JISYFDW(90, OUTCNT) =
                        If(CDbl(その他0件) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(その他0件) * 100000))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(CDbl(その他0件) * 100000))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) =
                        If(CDbl(その他1件) >= 0, "0" & Math.Abs(Decimal.Parse(その他1件)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(その他1件)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) =
                        If(CDbl(その他2件) >= 0, "0" & Math.Abs(Decimal.Parse(その他2件)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(その他2件)).ToString("000000000000"))
                    ' Indices 93 to 99 take the seven JISY09F22B values in order. When the row or
                    ' column is missing, the preset "0" is written as thirteen zeros.
                    JISYFDW(93, OUTCNT) =
                        If(CDbl(福祉機器受取件数) >= 0, "0" & Math.Abs(Decimal.Parse(福祉機器受取件数)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(福祉機器受取件数)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) =
                        If(CDbl(福祉機器福小受取件数) >= 0, "0" & Math.Abs(Decimal.Parse(福祉機器福小受取件数)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(福祉機器福小受取件数)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) =
                        If(CDbl(その他受取件数) >= 0, "0" & Math.Abs(Decimal.Parse(その他受取件数)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(その他受取件数)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) =
                        If(CDbl(費用総額) >= 0, "0" & Math.Abs(Decimal.Parse(費用総額)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(費用総額)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) =
                        If(CDbl(福祉機器療養費) >= 0, "0" & Math.Abs(Decimal.Parse(福祉機器療養費)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(福祉機器療養費)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) =
                        If(CDbl(福祉機器福小療養費) >= 0, "0" & Math.Abs(Decimal.Parse(福祉機器福小療養費)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(福祉機器福小療養費)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) =
                        If(CDbl(その他療養費) >= 0, "0" & Math.Abs(Decimal.Parse(その他療養費)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(その他療養費)).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name.
            Throw New Exception("DJOY08021FZ06 " & ex.Message, ex)
        Finally
            ' Both readers are disposed here, whether the loop finished or threw.
            If reci IsNot Nothing Then reci.Dispose()
            If Not rec Is Nothing Then
                rec.Dispose()
            End If
        End Try

        DJOY08021FZ06 = True

    End Function

End Class
