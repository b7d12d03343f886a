' Reads rows of JISKT223 for a range of NENDO values, one prefecture code and an optional insurer
' code, and turns each row into fixed-width text fields. Each row becomes a new column of the
' shared array JISYFDW, indexed by the shared counter OUTCNT. Nothing here resets either one, so
' each call appends after any rows already stored. ToNumericLiteral3 checks the codes that are
' placed unquoted into the SQL text. The reader comes from dbj.ExecuteSql2, and this method closes
' it itself.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True whenever it completes normally. Any failure inside the Try comes out as an
    ''' exception rather than as a False result.
    ''' </summary>
    Public Function DJOK2233(ByVal g開始年度 As String, ByVal g終了年度 As String,
                             ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        DJOK2233 = False

        Dim dr As OdbcDataReader = Nothing
        Dim SqlW As String = ""

        ' Every column gets a tb1_ alias, and the reader loop below looks values up by exactly
        ' these alias names.
        SqlW = "Select "
        SqlW = SqlW & " tb1.NENDO As tb1_NENDO"
        SqlW = SqlW & ", tb1.TCD As tb1_TCD"
        SqlW = SqlW & ", tb1.HCD As tb1_HCD"
        SqlW = SqlW & ", tb1.J0841 As tb1_J0841"
        SqlW = SqlW & ", tb1.J0842 As tb1_J0842"
        SqlW = SqlW & ", tb1.J0843 As tb1_J0843"
        SqlW = SqlW & ", tb1.J0851 As tb1_J0851"
        SqlW = SqlW & ", tb1.J0852 As tb1_J0852"
        SqlW = SqlW & ", tb1.J0853 As tb1_J0853"
        SqlW = SqlW & ", tb1.J0861 As tb1_J0861"
        SqlW = SqlW & ", tb1.J0862 As tb1_J0862"
        SqlW = SqlW & ", tb1.J0863 As tb1_J0863"
        SqlW = SqlW & ", tb1.J0871 As tb1_J0871"
        SqlW = SqlW & ", tb1.J0872 As tb1_J0872"
        SqlW = SqlW & ", tb1.J0873 As tb1_J0873"
        SqlW = SqlW & ", tb1.J0881 As tb1_J0881"
        SqlW = SqlW & ", tb1.J0882 As tb1_J0882"
        SqlW = SqlW & ", tb1.J0883 As tb1_J0883"
        SqlW = SqlW & ", tb1.J0891 As tb1_J0891"
        SqlW = SqlW & ", tb1.J0892 As tb1_J0892"
        SqlW = SqlW & ", tb1.J0893 As tb1_J0893"
        SqlW = SqlW & ", tb1.J0901 As tb1_J0901"
        SqlW = SqlW & ", tb1.J0902 As tb1_J0902"
        SqlW = SqlW & ", tb1.J0903 As tb1_J0903"
        SqlW = SqlW & ", tb1.J0911 As tb1_J0911"
        SqlW = SqlW & ", tb1.J0912 As tb1_J0912"
        SqlW = SqlW & ", tb1.J0913 As tb1_J0913"
        SqlW = SqlW & " from JISKT223 As tb1 "
        ' An empty insurer code selects every insurer of the prefecture; otherwise the query also
        ' filters on HCD. Both branches drop HCD 901 to 914 and rows with no match in 保険者マスタ.
        ' Single quotes in the year bounds are doubled. The codes run through ToNumericLiteral3
        ' here, outside the Try, so a bad code raises a plain ArgumentException without the
        ' DJOK2233 prefix.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SqlW += " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
            & " and   tb1.TCD=" & ToNumericLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SqlW += " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
            & " and   tb1.TCD=" & ToNumericLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
            & " and   tb1.HCD=" & ToNumericLiteral3(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
            & " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        Try
            dr = dbj.ExecuteSql2(SqlW)

            ' An empty result leaves OUTCNT and JISYFDW unchanged and still returns True.
            If dr.HasRows Then

                While dr.Read
                    Dim dblNENDO As DateTime
                    dblNENDO = dr("tb1_NENDO")

                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only grow the last dimension, so every row keeps 201
                    ' slots (0 to 200) and the array gains one column per row.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is read back as a date and reduced to a two-digit year; for example,
                    ' 2023-04-01 gives "23".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' Val plus a zero-padded format fixes the widths: TCD 1 gives "01", and HCD 5
                    ' in the next line gives "005".
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"
                    ' Today's date goes into slot 4, so the output depends on the day it runs.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is looked up in 保険者マスタ by this row's HCD and TCD. Val turns a
                    ' non-numeric result into 0, which gives "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")

                    ' Slot 6 is 84 spaces, and slots 7 to 76 are not set by this method.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)    '空

                    ' Each amount becomes a sign character followed by twelve zero-padded digits
                    ' of its absolute value. For example, -1234 gives "-000000001234" and 56 gives
                    ' "0000000000056". A value with more than twelve digits is not cut, so that
                    ' field grows longer.
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J0841") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0841"))).ToString("000000000000")
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J0842") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0842"))).ToString("000000000000")
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J0843") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0843"))).ToString("000000000000")

                    ' Each J08x1 to J08x3 triplet fills the next three slots, so the 24 amounts
                    ' occupy slots 77 to 100 in column order.
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J0851") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0851"))).ToString("000000000000")
                    JISYFDW(81, OUTCNT) = If(dr("tb1_J0852") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0852"))).ToString("000000000000")
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J0853") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0853"))).ToString("000000000000")

                    JISYFDW(83, OUTCNT) = If(dr("tb1_J0861") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0861"))).ToString("000000000000")
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J0862") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0862"))).ToString("000000000000")
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J0863") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0863"))).ToString("000000000000")

                    JISYFDW(86, OUTCNT) = If(dr("tb1_J0871") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0871"))).ToString("000000000000")
                    JISYFDW(87, OUTCNT) = If(dr("tb1_J0872") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0872"))).ToString("000000000000")
                    JISYFDW(88, OUTCNT) = If(dr("tb1_J0873") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0873"))).ToString("000000000000")

                    JISYFDW(89, OUTCNT) = If(dr("tb1_J0881") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0881"))).ToString("000000000000")
                    JISYFDW(90, OUTCNT) = If(dr("tb1_J0882") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0882"))).ToString("000000000000")
                    JISYFDW(91, OUTCNT) = If(dr("tb1_J0883") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0883"))).ToString("000000000000")

                    JISYFDW(92, OUTCNT) = If(dr("tb1_J0891") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0891"))).ToString("000000000000")
                    JISYFDW(93, OUTCNT) = If(dr("tb1_J0892") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0892"))).ToString("000000000000")
                    JISYFDW(94, OUTCNT) = If(dr("tb1_J0893") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0893"))).ToString("000000000000")

                    JISYFDW(95, OUTCNT) = If(dr("tb1_J0901") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0901"))).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = If(dr("tb1_J0902") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0902"))).ToString("000000000000")
                    JISYFDW(97, OUTCNT) = If(dr("tb1_J0903") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0903"))).ToString("000000000000")

                    JISYFDW(98, OUTCNT) = If(dr("tb1_J0911") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0911"))).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = If(dr("tb1_J0912") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0912"))).ToString("000000000000")
                    ' Slot 100 is the last one set here; slots 101 to 200 stay as they were.
                    JISYFDW(100, OUTCNT) = If(dr("tb1_J0913") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0913"))).ToString("000000000000")
                End While
            End If

        Catch ex As Exception
            ' The message gets the method name as a prefix, and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOK2233 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. It is still Nothing if
            ' ExecuteSql2 itself threw.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        DJOK2233 = True
    End Function

    ''' <summary>
    ''' Returns the value unchanged only if it is non-empty and every character lies between "0" and
    ''' "9". This lets the caller place the code into SQL without quotes. For example, "13" passes,
    ''' while "1a", "" or full-width digits throw ArgumentException.
    ''' </summary>
    Private Shared Function ToNumericLiteral3(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then
            Throw New ArgumentException("数値コードが指定されていません。")
        End If
        For Each c As Char In value
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("数値コードが不正です。")
            End If
        Next
        Return value
    End Function

End Class
