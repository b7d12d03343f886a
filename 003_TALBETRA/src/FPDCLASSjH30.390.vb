' Exports rows of JISY07032 into fixed-width text fields, one array column per database row. The
' rows are selected for a year range and a TCD value, and optionally for a single HCD value. Each
' row is appended to the class-level array JISYFDW at index OUTCNT, so successive calls keep
' adding columns after earlier ones. Numbers become signed, zero-padded strings, and DIV is looked
' up separately through Refer2. Option Strict Off is what lets the reader's Object values be
' compared with 0 and passed to Date.Parse and Decimal.Parse without casts.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 bound NENDO inclusively, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ filters TCD. An empty
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD for that TCD. The function returns True once all rows are
    ''' read, and any failure reaches the caller as a wrapped exception.
    ''' </summary>
    Public Function DJOY060316(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim OdbcReader As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        ' Each column gets a tb1_ alias, and the reader loop below fetches values by exactly these
        ' names, so renaming one here means renaming it there too.
        SQLtxt = "Select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ", tb1.TCD As tb1_TCD"
        SQLtxt = SQLtxt & ", tb1.HCD As tb1_HCD"

        SQLtxt = SQLtxt & ", tb1.J4201 As tb1_J4201"
        SQLtxt = SQLtxt & ", tb1.J4202 As tb1_J4202"
        SQLtxt = SQLtxt & ", tb1.J4205 As tb1_J4205"
        SQLtxt = SQLtxt & ", tb1.J4207 As tb1_J4207"
        SQLtxt = SQLtxt & ", tb1.J4208 As tb1_J4208"
        SQLtxt = SQLtxt & ", tb1.J4211 As tb1_J4211"
        SQLtxt = SQLtxt & ", tb1.J4212 As tb1_J4212"
        SQLtxt = SQLtxt & ", tb1.J4215 As tb1_J4215"
        SQLtxt = SQLtxt & ", tb1.J4217 As tb1_J4217"
        SQLtxt = SQLtxt & ", tb1.J4218 As tb1_J4218"
        SQLtxt = SQLtxt & ", tb1.J5191 As tb1_J5191"
        SQLtxt = SQLtxt & ", tb1.J5211 As tb1_J5211"
        SQLtxt = SQLtxt & ", tb1.J5212 As tb1_J5212"
        SQLtxt = SQLtxt & ", tb1.J5213 As tb1_J5213"
        SQLtxt = SQLtxt & ", tb1.J5215 As tb1_J5215"
        SQLtxt = SQLtxt & ", tb1.J5217 As tb1_J5217"
        SQLtxt = SQLtxt & ", tb1.J5218 As tb1_J5218"
        SQLtxt = SQLtxt & ", tb1.J5219 As tb1_J5219"
        SQLtxt = SQLtxt & ", tb1.J5220 As tb1_J5220"
        SQLtxt = SQLtxt & " from JISY07032 As tb1 "

        ' Both branches share the same filters: NENDO in range, a matching row in 保険者マスタ, J_FPD =
        ' 1 in 報告マスタ, HCD not 901 through 914, and DIV = 00. Only the year strings get their
        ' apostrophes doubled. TCD and HCD are pasted in unquoted, so they must already be numeric
        ' text.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLtxt = SQLtxt & " where" & " " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & " and  " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & "" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and  " & " tb1.DIV=00"
        Else
            ' Same filter with an added HCD equality, restricting output to one HCD.
            SQLtxt = SQLtxt & " where" & " " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & " and  " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " & " and  " & " tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & "" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and  " & " tb1.DIV=00 "
        End If

        DJOY060316 = False
        Try
            ' The reader comes from dbj.ExecuteSql2 and is released in the Finally block whether
            ' or not the loop fails.
            OdbcReader = dbj.ExecuteSql2(SQLtxt)
            If OdbcReader.HasRows Then
                Do Until OdbcReader.Read = False
                    Dim tb1_NENDO As Date = OdbcReader("tb1_NENDO")
                    ' OUTCNT is incremented before use, so if it starts at 0 the first row lands
                    ' in column 1 and column 0 is never written here.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why rows are
                    ' columns and the field dimension stays fixed at indices 0 to 200. Every row
                    ' reallocates and copies the whole array.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO; for example, 2019-04-01 becomes "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(OdbcReader("tb1_NENDO")).ToString("yy")
                    ' Val strips the value to a number before padding; a TCD of 1 becomes "01",
                    ' and an HCD of 7 becomes "007" on the next line.
                    JISYFDW(1, OUTCNT) = Val(OdbcReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(OdbcReader("tb1_HCD")).ToString("000")
                    ' The same literal "06" is written for every row.
                    JISYFDW(3, OUTCNT) = "06"
                    ' Today's date as yyMMdd, so identical data exported on different days differs
                    ' in this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is read from 保険者マスタ by HCD and TCD and formatted as one digit. Val turns
                    ' a non-numeric or empty result into "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcReader("tb1_HCD") & " and TCD=" & OdbcReader("tb1_TCD"))).ToString("0")
                    ' Slot 6 is 84 spaces of filler. Slots this method never assigns keep whatever
                    ' ReDim leaves in them.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Signed 13-character encoding: "0" for values of zero or more, "-" for
                    ' negatives, followed by 12 zero-padded digits of the absolute value. For
                    ' example, 1234 becomes "0000000001234" and -1234 becomes "-000000001234". Any
                    ' fraction is rounded away by the integer format, and values wider than 12
                    ' digits are not truncated.
                    JISYFDW(77, OUTCNT) = If(OdbcReader("tb1_J4201") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4201"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(OdbcReader("tb1_J4202") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4202"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(OdbcReader("tb1_J4205") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4205"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(OdbcReader("tb1_J4207") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4207"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(OdbcReader("tb1_J4208") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4208"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(OdbcReader("tb1_J4211") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4211"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(OdbcReader("tb1_J4212") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4212"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(OdbcReader("tb1_J4215") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4215"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(OdbcReader("tb1_J4217") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4217"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4217"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(OdbcReader("tb1_J4218") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4218"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J4218"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(OdbcReader("tb1_J5191") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5191"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(OdbcReader("tb1_J5211") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5211"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(OdbcReader("tb1_J5212") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5212"))).ToString("000000000000"))
                    ' J5213, J5218 and J5220 go to slots 67 to 69 rather than continuing the 77 to
                    ' 92 run. They are scaled by 1000 and padded to 10 digits, giving 11
                    ' characters; for example, 1.234 becomes "00000001234".
                    JISYFDW(67, OUTCNT) = If(OdbcReader("tb1_J5213") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5213") * 1000)).ToString("0000000000").ToString, "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5213") * 1000)).ToString("0000000000").ToString)
                    JISYFDW(90, OUTCNT) = If(OdbcReader("tb1_J5215") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5215"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(OdbcReader("tb1_J5217") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5217"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5217"))).ToString("000000000000"))
                    JISYFDW(68, OUTCNT) = If(OdbcReader("tb1_J5218") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5218") * 1000)).ToString("0000000000").ToString, "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5218") * 1000)).ToString("0000000000").ToString)
                    JISYFDW(92, OUTCNT) = If(OdbcReader("tb1_J5219") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5219"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5219"))).ToString("000000000000"))
                    JISYFDW(69, OUTCNT) = If(OdbcReader("tb1_J5220") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5220") * 1000)).ToString("0000000000").ToString, "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J5220") * 1000)).ToString("0000000000").ToString)
                Loop
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers can see which export step failed.
            Throw New Exception("DJOY060316 " & ex.Message, ex)
        Finally
            If OdbcReader IsNot Nothing Then
                OdbcReader.Dispose()
            End If
        End Try
        ' This is reached only when no exception was thrown; a query that matches no rows still
        ' returns True and leaves OUTCNT unchanged.
        Return True
    End Function
End Class
