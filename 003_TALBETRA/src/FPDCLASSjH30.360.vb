' Selects rows from JISY07012 for a range of years, one prefecture and one DIV value, and
' optionally one insurer number, then appends one fixed-layout text record per row to the shared
' two-dimensional array JISYFDW. Each new row raises the shared counter OUTCNT by one, so records
' from earlier calls stay in place and new ones follow them. SqlStringLiteral quotes the year
' bounds for the query. The function returns True once all rows are written; any failure is
' rethrown with the method name prefixed.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Globalization

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Wraps the text in single quotes and doubles any quote inside it, so "ab'c" becomes 'ab''c';
    ''' Nothing becomes the empty literal ''.
    ''' </summary>
    Private Shared Function SqlStringLiteral(ByVal value As String) As String
        Return "'" & If(value, "").Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' 次世代　情報を作成する
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ" ></param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ" ></param>
    ''' <param name="gDIV" ></param>
    ''' <returns></returns>
    Public Function DJOY06011111(ByVal g開始年度 As String,
                                  ByVal g終了年度 As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String,
                                  ByVal gDIV As Integer) As Boolean

        Dim hDIgyQi As Date

        Dim OdrReader As OdbcDataReader = Nothing
        Dim SqlCmb As String = Nothing

        '対象者抽出
        SqlCmb = ""
        ' The tb1_ aliases are the names the reader looks up below, so renaming an alias here
        ' means changing the matching OdrReader(...) lookup too.
        SqlCmb = SqlCmb & "Select "
        SqlCmb = SqlCmb & " tb1.NENDO As tb1_NENDO"                '年度
        SqlCmb = SqlCmb & ", tb1.TCD As tb1_TCD"                   '都道府県番号
        SqlCmb = SqlCmb & ", tb1.HCD As tb1_HCD"                   '保険者番号
        ' The amount columns from here to J3815 fill record slots 77 to 97 in the order listed.
        ' Each becomes "0" for zero or positive and "-" for negative, followed by the absolute
        ' value padded to 12 digits: 500 gives "0000000000500" and -1234 gives "-000000001234".
        SqlCmb = SqlCmb & ", tb1.J3621 As tb1_J3621"               'KG令和05年度−−最高-610101
        SqlCmb = SqlCmb & ", tb1.J3631 As tb1_J3631"               'KG令和05年度−−最高超−610102
        SqlCmb = SqlCmb & ", tb1.J364101 As tb1_J364101"           'KG令和05年度−−継続1-610400
        SqlCmb = SqlCmb & ", tb1.J364501 As tb1_J364501"           'KG令和05年度−−継続1超-610403
        SqlCmb = SqlCmb & ", tb1.J364102 As tb1_J364102"           'KG令和05年度−−継続2-610405
        SqlCmb = SqlCmb & ", tb1.J364502 As tb1_J364502"           'KG令和05年度−−継続2超-610408
        SqlCmb = SqlCmb & ", tb1.J364103 As tb1_J364103"           'KG令和05年度−−継続3-610410
        SqlCmb = SqlCmb & ", tb1.J364503 As tb1_J364503"           'KG令和05年度−−継続3超-610413
        SqlCmb = SqlCmb & ", tb1.J364104 As tb1_J364104"           'KG令和05年度−−継続4-610415
        SqlCmb = SqlCmb & ", tb1.J364504 As tb1_J364504"           'KG令和05年度−−継続4超-610418
        SqlCmb = SqlCmb & ", tb1.J364105 As tb1_J364105"           'KG令和05年度−−継続5-610420
        SqlCmb = SqlCmb & ", tb1.J364505 As tb1_J364505"           'KG令和05年度−−継続5超-610423
        SqlCmb = SqlCmb & ", tb1.J364106 As tb1_J364106"           'KG令和05年度−−継続6-610425
        SqlCmb = SqlCmb & ", tb1.J364506 As tb1_J364506"           'KG令和05年度−−継続6超-610428
        SqlCmb = SqlCmb & ", tb1.J364107 As tb1_J364107"           'KG令和05年度−−継続7-610430
        SqlCmb = SqlCmb & ", tb1.J364507 As tb1_J364507"           'KG令和05年度−−継続7超-610433
        SqlCmb = SqlCmb & ", tb1.J3791 As tb1_J3791"               'KG令和05年度−−患者調整-610901
        SqlCmb = SqlCmb & ", tb1.J3801 As tb1_J3801"               'KG令和05年度−−福祉見直-610902
        SqlCmb = SqlCmb & ", tb1.J3805 As tb1_J3805"               'KG令和05年度−−将来見直-610903
        SqlCmb = SqlCmb & ", tb1.J3811 As tb1_J3811"               'KG令和05年度−−その他計1-610906
        SqlCmb = SqlCmb & ", tb1.J3815 As tb1_J3815"               'KG令和05年度−−その他計2-610908

        ' The WHERE text that follows is built in two near-identical forms, so any change to the
        ' shared conditions must be made in both branches.
        SqlCmb = SqlCmb & " from JISY07012 As tb1 "

        ' An empty insurer number selects every insurer in the prefecture; otherwise the extra
        ' tb1.HCD condition keeps only that insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' NENDO is compared against the quoted bounds, and the insurer must exist in 保険者マスタ
            ' under the same TCD. 報告マスタ must give J_FPD = 1 for the pair; if it has no row, the
            ' subquery yields NULL and the row is dropped. HCD values 901 to 914 are excluded, and
            ' gDIV is placed directly into the text as an integer.
            SqlCmb = SqlCmb & " where " _
                    & " tb1.NENDO between " & SqlStringLiteral(g開始年度) & " and " & SqlStringLiteral(g終了年度) & " " _
                    & "  and " _
                    & "  tb1.TCD=" & SqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                       & "and " _
                       & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                       & " and " _
                       & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                       & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " _
                       & "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " _
                       & "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                    & "  and " _
                    & "  tb1.DIV=" & gDIV
        Else
            SqlCmb = SqlCmb & " where " _
                    & " tb1.NENDO between " & SqlStringLiteral(g開始年度) & " and " & SqlStringLiteral(g終了年度) & " " _
                    & "  and " _
                    & "  tb1.TCD=" & SqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                       & "  and " _
                       & "  tb1.HCD=" & SqlIntegerLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                       & " and " _
                         & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                       & " and " _
                       & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                       & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " _
                       & "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " _
                       & "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                    & "  and " _
                    & "  tb1.DIV=" & gDIV
        End If


        DJOY06011111 = False

        Try

            '対象者をセット
            OdrReader = dbj.ExecuteSql2(SqlCmb)

            ' With no matching rows nothing is appended, OUTCNT stays unchanged, and the function
            ' still returns True.
            If OdrReader.HasRows = True Then
                '１行ずつ
                While OdrReader.Read = True

                    ' With Option Strict Off this assignment converts NENDO to a Date, so a value
                    ' that cannot convert throws here and goes to the Catch below.
                    hDIgyQi = OdrReader("tb1_NENDO")

                    ' OUTCNT is not reset here, so each call adds its records after those already
                    ' in JISYFDW.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, so the slot count per
                    ' record is fixed at 0 to 200 and only the record count grows.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year is parsed as a date and reduced to two digits, so a NENDO that
                    ' parses to a date in 2023 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(OdrReader("tb1_NENDO")).ToString("yy")       '年度
                    ' Val then the "00" format zero-pads the number, so TCD 1 becomes "01".
                    JISYFDW(1, OUTCNT) = Val(OdrReader("tb1_TCD")).ToString("00") '都道府県番号
                    ' Likewise padded to three digits, so HCD 7 becomes "007".
                    JISYFDW(2, OUTCNT) = Val(OdrReader("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "11"                                    'レコード番号
                    ' The creation date is the run date as yyMMdd, not a value from the table.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")           '作成年月日
                    ' Refer2 is called with 保険者マスタ, DIV and a condition built from this row's HCD
                    ' and TCD. Its result passes through Val, which gives 0 for text that does not
                    ' start with a number, and is formatted without padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdrReader("tb1_HCD") & " and TCD=" & OdrReader("tb1_TCD"))).ToString("0")    '事業者区分

                    ' Slots 7 to 76 are not written by this method; only 0 to 6 and 77 to 97 are
                    ' set for each record.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                                    '空白（開発用）
                    '-----------------------------------------------------------------------------------------------
                    'IMG令和05年度−−最高-610101
                    JISYFDW(77, OUTCNT) = If(OdrReader("tb1_J3621") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J3621"))).ToString("000000000000")
                    'IMG令和05年度−−最高超−610102
                    JISYFDW(78, OUTCNT) = If(OdrReader("tb1_J3631") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J3631"))).ToString("000000000000")
                    'IMG令和05年度−−継続1-610400
                    JISYFDW(79, OUTCNT) = If(OdrReader("tb1_J364101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364101"))).ToString("000000000000")
                    'IMG令和05年度−−継続1超-610403
                    JISYFDW(80, OUTCNT) = If(OdrReader("tb1_J364501") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364501"))).ToString("000000000000")
                    'IMG令和05年度−−継続2-610405
                    JISYFDW(81, OUTCNT) = If(OdrReader("tb1_J364102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364102"))).ToString("000000000000")
                    'IMG令和05年度−−継続2超-610408
                    JISYFDW(82, OUTCNT) = If(OdrReader("tb1_J364502") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364502"))).ToString("000000000000")
                    'IMG令和05年度−−継続3-610410
                    JISYFDW(83, OUTCNT) = If(OdrReader("tb1_J364103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364103"))).ToString("000000000000")
                    'IMG令和05年度−−継続3超-610413
                    JISYFDW(84, OUTCNT) = If(OdrReader("tb1_J364503") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364503"))).ToString("000000000000")
                    'IMG令和05年度−−継続4-610415
                    JISYFDW(85, OUTCNT) = If(OdrReader("tb1_J364104") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364104"))).ToString("000000000000")
                    'IMG令和05年度−−継続4超-610418
                    JISYFDW(86, OUTCNT) = If(OdrReader("tb1_J364504") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364504"))).ToString("000000000000")
                    'IMG令和05年度−−継続5-610420
                    JISYFDW(87, OUTCNT) = If(OdrReader("tb1_J364105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364105"))).ToString("000000000000")
                    'IMG令和05年度−−継続5超-610423
                    JISYFDW(88, OUTCNT) = If(OdrReader("tb1_J364505") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364505"))).ToString("000000000000")
                    'IMG令和05年度−−継続6-610425
                    JISYFDW(89, OUTCNT) = If(OdrReader("tb1_J364106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364106"))).ToString("000000000000")
                    'IMG令和05年度−−継続6超-610428
                    JISYFDW(90, OUTCNT) = If(OdrReader("tb1_J364506") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364506"))).ToString("000000000000")
                    'IMG令和05年度−−継続7-610430
                    JISYFDW(91, OUTCNT) = If(OdrReader("tb1_J364107") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364107"))).ToString("000000000000")
                    'IMG令和05年度−−継続7超-610433
                    JISYFDW(92, OUTCNT) = If(OdrReader("tb1_J364507") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J364507"))).ToString("000000000000")
                    'IMG令和05年度−−患者調整-610901
                    JISYFDW(93, OUTCNT) = If(OdrReader("tb1_J3791") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J3791"))).ToString("000000000000")
                    'IMG令和05年度−−福祉見直-610902
                    JISYFDW(94, OUTCNT) = If(OdrReader("tb1_J3801") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J3801"))).ToString("000000000000")
                    'IMG令和05年度−−将来見直-610903
                    JISYFDW(95, OUTCNT) = If(OdrReader("tb1_J3805") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J3805"))).ToString("000000000000")
                    'IMG令和05年度−−その他計1-610906
                    JISYFDW(96, OUTCNT) = If(OdrReader("tb1_J3811") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J3811"))).ToString("000000000000")
                    'IMG令和05年度−−その他計2-610908
                    JISYFDW(97, OUTCNT) = If(OdrReader("tb1_J3815") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdrReader("tb1_J3815"))).ToString("000000000000")
                End While
            End If
        Catch ex As Exception
            ' The inner exception is kept as InnerException. Records appended before the failure
            ' stay in JISYFDW, and OUTCNT stays advanced.
            Throw New Exception("DJOY06011111 " & ex.Message, ex)
        Finally
            ' The check is needed because ExecuteSql2 can fail before the reader is assigned. The
            ' reader is disposed on both the normal path and the error path.
            If OdrReader IsNot Nothing Then
                OdrReader.Dispose()
            End If
        End Try

        ' Reached only when the query and every row complete, since every failure leaves through
        ' the rethrow above.
        DJOY06011111 = True
    End Function

End Class
