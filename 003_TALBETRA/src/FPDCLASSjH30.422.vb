' Builds fixed-width statistics records for a range of years: a main query on JISY08KF711 selects
' insured-person counts for one prefecture, one or all insurers, and one KBN value. For each of
' those rows, a second query on JISY08KF712 fetches seven benefit figures using the same year,
' TCD, HCD and KBN. Each combined row is appended as a new column of the shared array JISYFDW, and
' the shared counter OUTCNT is advanced, so callers read results from that state. Option Strict
' Off is relied on for late-bound comparisons such as dr1("tb1_J0011") >= 0 and for
' string-to-number comparisons.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Web
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Web.Security.AntiXss
Imports System.Web.UI.WebControls
Imports System.Web.UI

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' The year strings go into a BETWEEN on NENDO with single quotes doubled. The prefecture and
    ''' insurer numbers pass through Val, so non-numeric text becomes 0. An empty insurer number
    ''' selects every insurer in the prefecture. The function returns True whenever it returns
    ''' normally; failures surface as exceptions, not as False.
    ''' </summary>
    Public Function DJOY070112F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SSQL1 As String, SSQL2 As String
        Dim dr1 As OdbcDataReader = Nothing
        Dim dr2 As OdbcDataReader = Nothing
        SSQL1 = ""
        SSQL2 = ""

        '統計値①（被保険者情報）
        SSQL1 = "Select "
        SSQL1 = SSQL1 & " tb1.NENDO As tb1_NENDO" '年度
        SSQL1 = SSQL1 & ", tb1.TCD As tb1_TCD" '都道府県番号
        SSQL1 = SSQL1 & ", tb1.HCD As tb1_HCD" '保険者番号
        SSQL1 = SSQL1 & ", tb1.J0001 As tb1_J0001" '保険者名
        SSQL1 = SSQL1 & ", tb1.J0011 As tb1_J0011" '被保険者期首数_合計
        SSQL1 = SSQL1 & ", tb1.J0012 As tb1_J0012" '被保険者期首数_男性
        SSQL1 = SSQL1 & ", tb1.J0013 As tb1_J0013" '被保険者期首数_女性
        SSQL1 = SSQL1 & ", tb1.J0014 As tb1_J0014" '被保険者期末数_合計
        SSQL1 = SSQL1 & ", tb1.J0015 As tb1_J0015" '被保険者期末数_男性
        SSQL1 = SSQL1 & ", tb1.J0017 As tb1_J0017" '被保険者増加数_新規適用_前期高齢者資格有_男性
        SSQL1 = SSQL1 & ", tb1.J0018 As tb1_J0018" '被保険者増加数_新規適用_前期高齢者資格有_女性
        SSQL1 = SSQL1 & ", tb1.J0019 As tb1_J0019" '被保険者増加数_新規適用_前期高齢者資格有_合計
        SSQL1 = SSQL1 & ", tb1.NENDO  As tb1_NENDO " '年度
        SSQL1 = SSQL1 & ", tb1.TCD  As tb1_TCD " '都道府県番号
        SSQL1 = SSQL1 & ", tb1.HCD  As tb1_HCD " '保険者番号
        ' KBN is selected so that the per-row benefit query can match on the same value.
        SSQL1 = SSQL1 & ", tb1.KBN As tb1_KBN"
        SSQL1 = SSQL1 & " from JISY08KF711 As tb1 "
        ' The two branches differ only in the HCD condition. Both require DIV=45, an entry in
        ' 保険者マスタ for the same HCD and TCD, and J_FPD=1 in 報告マスタ. Both also exclude HCD 901 through
        ' 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SSQL1 = SSQL1 & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") _
            & "' and '" & Replace(g終了年度, "'", "''") _
            & "' " & " " _
            & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
            & " and   tb1.DIV=45" _
            & " and   EXISTS(SELECT HCD" _
            & " FROM 保険者マスタ" _
            & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ" _
            & " where TCD=tb1.TCD " _
            & "  and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
            & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
            & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
            & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            SSQL1 = SSQL1 & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") _
            & "' and '" & Replace(g終了年度, "'", "''") _
            & "' " & " " _
            & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
            & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
            & "  and   tb1.DIV=45" _
            & " and   EXISTS(SELECT HCD" _
            & " FROM 保険者マスタ" _
            & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ" _
            & " where TCD=tb1.TCD " _
            & "  and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
            & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
            & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
            & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' This False is replaced by True only after the loop and cleanup finish. An exception
        ' leaves through the rethrow instead.
        DJOY070112F09 = False

        Try

            dr1 = dbj.ExecuteSql2(SSQL1)

            If dr1.HasRows Then

                Do While dr1.Read()
                    ' The year value is kept as a DateTime so it can be formatted as yyyy/MM/dd
                    ' for an exact match on t1.NENDO in the inner query.
                    Dim wDATE1 As DateTime = dr1("tb1_NENDO")

                    SSQL2 = ""
                    SSQL2 = SSQL2 & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    SSQL2 = SSQL2 & " FROM JISY08KF712 As t1"
                    SSQL2 = SSQL2 & " WHERE " _
                    & " t1.NENDO='" & wDATE1.ToString("yyyy/MM/dd") & "'" _
                    & " AND t1.TCD=" & dr1("tb1_TCD") _
                     & " AND t1.HCD=" & dr1("tb1_HCD") _
                    & " AND t1.KBN   = '" & dr1("tb1_KBN") & "'"

                    ' One extra query runs per outer row, and only its first row is read. A
                    ' missing row leaves all seven figures at their "0" defaults.
                    dr2 = dbj.ExecuteSql2(SSQL2)

                    ' This has eight slots, of which 0 to 6 are used. A slot stays "0" when
                    ' there is no matching row or the column is NULL, so the formatting below
                    ' always gets a number.
                    Dim w要介護等給付費の状況 = New String(7) {"0", "0", "0", "0", "0", "0", "0", "0"}
                    If dr2.HasRows AndAlso dr2.Read() Then
                        If IsDBNull(dr2("t1_J3501")) = False Then
                            w要介護等給付費の状況(0) = dr2("t1_J3501")
                        End If
                        If IsDBNull(dr2("t1_J3502")) = False Then
                            w要介護等給付費の状況(1) = dr2("t1_J3502")
                        End If
                        If IsDBNull(dr2("t1_J3503")) = False Then
                            w要介護等給付費の状況(2) = dr2("t1_J3503")
                        End If
                        If IsDBNull(dr2("t1_J3504")) = False Then
                            w要介護等給付費の状況(3) = dr2("t1_J3504")
                        End If
                        If IsDBNull(dr2("t1_J3505")) = False Then
                            w要介護等給付費の状況(4) = dr2("t1_J3505")
                        End If
                        If IsDBNull(dr2("t1_J3508")) = False Then
                            w要介護等給付費の状況(5) = dr2("t1_J3508")
                        End If
                        If IsDBNull(dr2("t1_J3509")) = False Then
                            w要介護等給付費の状況(6) = dr2("t1_J3509")
                        End If
                    End If
                    ' The inner reader is closed before the next outer row assigns a new one.
                    ' Finally still disposes the last one.
                    dr2.Close()
                    Dim wVal3501 As String = w要介護等給付費の状況(0)
                    Dim wVal3502 As String = w要介護等給付費の状況(1)
                    Dim wVal3503 As String = w要介護等給付費の状況(2)
                    Dim wVal3504 As String = w要介護等給付費の状況(3)
                    Dim wVal3505 As String = w要介護等給付費の状況(4)
                    Dim wVal3508 As String = w要介護等給付費の状況(5)
                    Dim wVal3509 As String = w要介護等給付費の状況(6)

                    ' OUTCNT is incremented before the ReDim, so each record lands in column
                    ' OUTCNT. For example, OUTCNT 0 becomes 1, the array grows to (200,1), and the
                    ' record fills column 1. ReDim Preserve can only grow the last dimension,
                    ' which is why records are columns and the first dimension stays fixed at 0 to
                    ' 200.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year is cut to two digits, for example 2019 becomes "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(dr1("tb1_NENDO")).ToString("yy")
                    ' Codes are zero-padded after Val: TCD 7 becomes "07", and HCD 5 becomes "005"
                    ' on the next line.
                    JISYFDW(1, OUTCNT) = Val(dr1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr1("tb1_HCD")).ToString("000")
                    ' Every record written by this method carries the fixed code "09".
                    JISYFDW(3, OUTCNT) = "09"
                    ' Today's date is stamped here, so running the export on another day changes
                    ' this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer master is looked up by HCD and TCD as in the
                    ' main query. Val turns an empty or non-numeric result into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr1("tb1_HCD") & " and TCD=" & dr1("tb1_TCD"))).ToString("0")
                    ' Field 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Names with a LenB under 10 are right-padded with spaces up to 10; longer
                    ' names pass through unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(dr1("tb1_J0001")) < 10, dr1("tb1_J0001") & Space(10 - LenB(dr1("tb1_J0001"))), dr1("tb1_J0001"))
                    ' Counts use sign-and-magnitude: a "0" for zero or positive, "-" for negative,
                    ' then the absolute value in 12 digits. For example, 1234 becomes
                    ' "0000000001234" and -56 becomes "-000000000056", 13 characters either way.
                    JISYFDW(77, OUTCNT) = If(dr1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0015"))).ToString("000000000000"))
                    ' Unlike its neighbours, J0017 is multiplied by 100000 before formatting. For
                    ' example, 0.12345 becomes 12345, giving "0000000012345".
                    JISYFDW(82, OUTCNT) = If(dr1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dr1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0019"))).ToString("000000000000"))
                    ' The benefit figures are strings, so >= 0 converts them to numbers through
                    ' late binding. A default "0" formats as "0000000000000".
                    JISYFDW(85, OUTCNT) = If(wVal3501 >= 0, "0" & Math.Abs(Decimal.Parse(wVal3501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wVal3501)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(wVal3502 >= 0, "0" & Math.Abs(Decimal.Parse(wVal3502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wVal3502)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wVal3503 >= 0, "0" & Math.Abs(Decimal.Parse(wVal3503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wVal3503)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wVal3504 >= 0, "0" & Math.Abs(Decimal.Parse(wVal3504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wVal3504)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wVal3505 >= 0, "0" & Math.Abs(Decimal.Parse(wVal3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wVal3505)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wVal3508 >= 0, "0" & Math.Abs(Decimal.Parse(wVal3508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wVal3508)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wVal3509 >= 0, "0" & Math.Abs(Decimal.Parse(wVal3509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wVal3509)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Finally still runs before the caller sees it.
            Throw New Exception("DJOY070112F09 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or failed. dr2 may already be
            ' closed from the last iteration.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If Not dr1 Is Nothing Then
                dr1.Dispose()
            End If
        End Try

        ' This is reached only when the query and every record conversion succeeded.
        DJOY070112F09 = True

    End Function
End Class
