' Reads yearly amount rows from JISY09F42 for one prefecture code, a range of years and an
' optional insurer code. It appends each row to the shared JISYFDW array as a fixed-layout record
' of type "06", and advances the shared OUTCNT counter. A row is taken only if its insurer exists
' in the insurer master, has J_FPD=1 in the report master and its HCD is not one of 901 to 914.
' Any failure is rethrown with the method name in front of the message.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.Odbc
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been written to JISYFDW; errors surface as
    ''' exceptions rather than a False result.
    ''' </summary>
    Public Function DJOY0804F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rsB As System.Data.Odbc.OdbcDataReader = Nothing
        Dim selSQL As String = ""
        selSQL = "Select "
        selSQL += " tb1.NENDO As tb1_NENDO"
        selSQL += ", tb1.TCD As tb1_TCD"
        selSQL += ", tb1.HCD As tb1_HCD"
        selSQL += ", tb1.J3501 As tb1_J3501"
        selSQL += ", tb1.J3502 As tb1_J3502"
        selSQL += ", tb1.J3503 As tb1_J3503"
        selSQL += ", tb1.J3504 As tb1_J3504"
        selSQL += ", tb1.J3505 As tb1_J3505"
        selSQL += ", tb1.J3508 As tb1_J3508"
        selSQL += ", tb1.J3509 As tb1_J3509"
        selSQL += " from JISY09F42 As tb1 "
        ' An empty insurer code selects every insurer of the prefecture; otherwise the query is
        ' narrowed to that HCD. Single quotes in the year strings are doubled so they stay inside
        ' the SQL literal, and Val turns the codes into bare numbers, so "013" becomes 13.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            selSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                        "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                        "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " " & _
                        "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                        " and   HCD=tb1.HCD)=1" & _
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            selSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                        "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                        "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & _
                        "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " " & _
                        "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                        " and   HCD=tb1.HCD)=1" & _
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY0804F06 = False
        Try
            rsB = dbj.ExecuteSql2(selSQL)

            If rsB.HasRows = True Then
                'データセットされている場合、帳票の埋め込み処理を行う
                While rsB.Read()
                    Dim changeDate_tb1_NENDO As Date = rsB("tb1_NENDO")

                    ' ReDim Preserve can only grow the last dimension, so OUTCNT is the record
                    ' index and 0 to 200 are the field slots of one record; earlier records are
                    ' kept.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the two-digit year is kept, e.g. a NENDO of 2018/04/01 gives "18".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rsB("tb1_NENDO")).ToString("yy")
                    ' Codes are zero-padded to fixed width: TCD 1 gives "01", and HCD 5 gives
                    ' "005" on the next line.
                    JISYFDW(1, OUTCNT) = Val(rsB("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rsB("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "06" 'レコード区分

                    ' The creation date is the day the export runs, not a value from the table.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成年月日

                    '2019/04/01 新しくなった保険者マスタの「DIV」を使って帳票の種類を表示する
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsB("tb1_HCD") & " and TCD=" & rsB("tb1_TCD"))).ToString("0") '帳票種別
                    '2019/04/01 End

                    JISYFDW(6, OUTCNT) = Space(84) 'フィラー

                    ' Each amount becomes a sign character plus 12 zero-padded digits of its
                    ' absolute value: 1234 gives "0000000001234", -1234 gives "-000000001234", and
                    ' zero takes the "0" branch. A value with more than 12 digits yields a longer
                    ' field.
                    JISYFDW(77, OUTCNT) = If(rsB("tb1_J3501") >= 0, "0" & Abs(Decimal.Parse(rsB("tb1_J3501"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsB("tb1_J3501"))).ToString("000000000000")) '(１)一般診療費（診療所（無床診療所を除く））
                    JISYFDW(78, OUTCNT) = If(rsB("tb1_J3502") >= 0, "0" & Abs(Decimal.Parse(rsB("tb1_J3502"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsB("tb1_J3502"))).ToString("000000000000")) '(２)一般診療費（診療所（無床診療所）
                    JISYFDW(79, OUTCNT) = If(rsB("tb1_J3503") >= 0, "0" & Abs(Decimal.Parse(rsB("tb1_J3503"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsB("tb1_J3503"))).ToString("000000000000")) '(３)一般診療費（病院（有床））
                    JISYFDW(80, OUTCNT) = If(rsB("tb1_J3504") >= 0, "0" & Abs(Decimal.Parse(rsB("tb1_J3504"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsB("tb1_J3504"))).ToString("000000000000")) '(４)治療用装具等
                    JISYFDW(81, OUTCNT) = If(rsB("tb1_J3505") >= 0, "0" & Abs(Decimal.Parse(rsB("tb1_J3505"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsB("tb1_J3505"))).ToString("000000000000")) '(５)高額療養費
                    JISYFDW(82, OUTCNT) = If(rsB("tb1_J3508") >= 0, "0" & Abs(Decimal.Parse(rsB("tb1_J3508"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsB("tb1_J3508"))).ToString("000000000000")) '(６)訪問看護療養費（特別訪問看護費を除く）
                    JISYFDW(83, OUTCNT) = If(rsB("tb1_J3509") >= 0, "0" & Abs(Decimal.Parse(rsB("tb1_J3509"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rsB("tb1_J3509"))).ToString("000000000000")) '(７)移送費
                End While
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception, so the cause stays available
            ' to the caller.
            Throw New Exception("DJOY0804F06 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw, and is skipped when
            ' ExecuteSql2 failed before assigning it.
            If Not rsB Is Nothing Then
                rsB.Dispose()
            End If
        End Try

        DJOY0804F06 = True
    End Function
End Class
