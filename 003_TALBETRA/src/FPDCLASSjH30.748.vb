' Reads lifestyle-related result rows from JISY09F22A for a range of fiscal years and one
' prefecture, optionally narrowed to one insurer, and turns each row into a fixed-format output
' record. Records are appended as new columns of the JISYFDW array, with OUTCNT as the column
' index. Neither is declared in the method, so records from earlier calls are kept and each call
' continues numbering after them. Header fields 0 to 6 are filled, then the signed amounts go into
' fields 77 to 84.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports System.Web

Partial Public Class FPDCLASSjH30

#Region "[提供1　国保]　特定健診等基本情報提供(JISY)(１明細目)"

    ''' <summary>
    '''　対象となる生活習慣データ（GNAF)を取得する
    ''' </summary>
    Public Function DJOY08022F04(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays False only until the end. Any failure is rethrown rather than returned, so a
        ' caller that gets a result always gets True.
        DJOY08022F04 = False

        Dim drs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Sql As String = ""

        Sql = "Select "
        Sql &= " tb1.NENDO As tb1_NENDO"

        Sql &= ", tb1.TCD As tb1_TCD"
        Sql &= ", tb1.HCD As tb1_HCD"

        Sql &= ", tb1.J2501 As tb1_J2501"
        Sql &= ", tb1.J2502 As tb1_J2502"
        Sql &= ", tb1.J2503 As tb1_J2503"
        Sql &= ", tb1.J2504 As tb1_J2504"
        Sql &= ", tb1.J2505 As tb1_J2505"
        Sql &= ", tb1.J2506 As tb1_J2506"
        Sql &= ", tb1.J2508 As tb1_J2508"
        Sql &= ", tb1.J2509 As tb1_J2509"

        Sql &= " from JISY09F22A As tb1 "
        ' An empty insurer number selects every insurer in the prefecture. Both branches keep a
        ' row only when the insurer exists in 保険者マスタ, its 報告マスタ J_FPD flag equals 1, and HCD is
        ' outside 901 to 914. The year bounds have single quotes doubled, while TCD is appended
        ' unquoted.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            Sql &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904'" _
                & " and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' " _
                & "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " _
                & "and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the other branch, plus an exact match on the given insurer number.
            Sql &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & "  and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
                & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' " _
                & "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' " _
                & "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " _
                & "and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        Try
            drs = dbj.ExecuteSql2(Sql)

            ' With no matching rows nothing is appended, OUTCNT is unchanged, and the method still
            ' returns True.
            If drs.HasRows = True Then

                Do While drs.Read = True

                    Dim Entry指数 As Date = drs("tb1_NENDO")

                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, which is why records are
                    ' columns indexed by OUTCNT and the 201 field slots stay fixed. OUTCNT is
                    ' incremented first, so a call's first record lands at the previous count plus
                    ' one.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Produces two-digit year, prefecture and three-digit insurer codes; for
                    ' example, TCD 3 gives "03" and HCD 5 gives "005".
                    JISYFDW(0, OUTCNT) = (Date.Parse(drs("tb1_NENDO"))).ToString("yy")      ' ヘッダー(1項目目) :年度   
                    JISYFDW(1, OUTCNT) = (Val(drs("tb1_TCD"))).ToString("00")            ' ヘッダー(2項目目) :実施機関コード（県番号)
                    JISYFDW(2, OUTCNT) = (Val(drs("tb1_HCD"))).ToString("000")           ' ヘッダー(3項目目) :実施機関コード（保険者番号)

                    ''★「04」データ定義番号(２桁)04
                    JISYFDW(3, OUTCNT) = "04"                                                          ' ヘッダー(4項目目) :データ定義番号
                    ' The date field comes from the day the program runs, not from the row, so
                    ' rerunning on another day changes this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                            ' ヘッダー(5項目目) :実施年月日(YYMMDD)

                    '保険者種別②
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & drs("tb1_HCD") & " and TCD=" & drs("tb1_TCD")))).ToString("0")

                    '★「空白」項目数６で作成
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)    ' 空白６項目(47~52項目)  

                    'Entry-------------------------------
                    JISYFDW(77, OUTCNT) = If((drs("tb1_J2501") >= 0), "0" & Math.Abs(Decimal.Parse(drs("tb1_J2501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drs("tb1_J2501"))).ToString("000000000000"))
                    ' Each amount becomes a 13-character field. The sign character is "0" for zero
                    ' or positive and "-" for negative, followed by the absolute value padded to
                    ' 12 digits; for example, -45 gives "-000000000045" and 123 gives
                    ' "0000000000123".
                    JISYFDW(78, OUTCNT) = If((drs("tb1_J2502") >= 0), "0" & Math.Abs(Decimal.Parse(drs("tb1_J2502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drs("tb1_J2502"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If((drs("tb1_J2503") >= 0), "0" & Math.Abs(Decimal.Parse(drs("tb1_J2503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drs("tb1_J2503"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If((drs("tb1_J2504") >= 0), "0" & Math.Abs(Decimal.Parse(drs("tb1_J2504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drs("tb1_J2504"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If((drs("tb1_J2505") >= 0), "0" & Math.Abs(Decimal.Parse(drs("tb1_J2505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drs("tb1_J2505"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If((drs("tb1_J2506") >= 0), "0" & Math.Abs(Decimal.Parse(drs("tb1_J2506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drs("tb1_J2506"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If((drs("tb1_J2508") >= 0), "0" & Math.Abs(Decimal.Parse(drs("tb1_J2508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drs("tb1_J2508"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If((drs("tb1_J2509") >= 0), "0" & Math.Abs(Decimal.Parse(drs("tb1_J2509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drs("tb1_J2509"))).ToString("000000000000"))


                Loop

            End If
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("DJOY08022F04 " & ex.Message, ex)
        Finally
            ' Runs whether reading succeeded or failed, so the reader is disposed even when an
            ' exception is rethrown.
            If drs IsNot Nothing Then
                drs.Dispose()
            End If
        End Try
        ' Reached only after every row has been read and stored.
        DJOY08022F04 = True
    End Function

#End Region

End Class
