' Exports JISK04B rows for one prefecture, a range of years and optionally one insurer into a
' Shift-JIS fixed-width text file, with one 1024-character record per row. DJOK04040B builds the
' SQL, reads rows through dbj.ExecuteSql2, fetches extra insurer fields with Refer and Refer2, and
' writes each record as it is read. It uses the class-level counters OUTCNT, which is reset at the
' start, and JISCNT, which accumulates the rows written across calls. If no rows are written, the
' output file is deleted.
Imports TALBETRA.clsCOM
Imports TALBETRA.clsCRY
Imports TALBETRA.clsDB
Imports TALBETRA.clsFPD
Imports TALBETRA.clsPRN
Imports TALBETRA.clsREQ

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True only when the run finishes without error. Any failure is raised as an
    ''' exception, so the caller never receives False.
    ''' </summary>
    Public Function DJOK04040B(ByVal g開始年度 As String, g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        DJOK04040B = False

        Dim jrs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim FILE_4B As System.IO.StreamWriter = Nothing
        Dim SQLs As String = ""
        Dim D As String = ""

        SQLs = "select "
        SQLs += " tb1.NENDO as tb1_NENDO"
        SQLs += ",tb1.TCD as tb1_TCD"
        SQLs += ",tb1.HCD as tb1_HCD"
        SQLs += ",tb1.J0011 as tb1_J0011"
        SQLs += ",tb1.J0012 as tb1_J0012"
        SQLs += ",tb1.J0021 as tb1_J0021"
        SQLs += ",tb1.J0041 as tb1_J0041"
        SQLs += ",tb1.J0042 as tb1_J0042"
        SQLs += ",tb1.J0061 as tb1_J0061"
        SQLs += ",tb1.J0062 as tb1_J0062"
        SQLs += ",tb1.J0071 as tb1_J0071"
        SQLs += ",tb1.J0072 as tb1_J0072"
        SQLs += ",tb1.J0081 as tb1_J0081"
        SQLs += ",tb1.J0082 as tb1_J0082"
        SQLs += ",tb1.J0101 as tb1_J0101"
        SQLs += ",tb1.J0102 as tb1_J0102"

        SQLs += " from JISK04B as tb1 "
        ' An empty insurer code exports every qualifying insurer of the prefecture, and a given
        ' code adds an HCD condition. Both branches keep only insurers found in 保険者マスタ whose J_FPD
        ' in 報告マスタ is 1, and both drop codes 901 to 914. Quotes in the year bounds are doubled,
        ' while the prefecture and insurer codes go through Val, so non-numeric text becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLs += " where " _
                & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " _
                & "  and " _
                & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                & "and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1" _
                & " and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
                SQLs += " where " _
                    & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " _
                    & "  and " _
                    & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                    & "  and " _
                & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                    & "and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                    & "  and " _
                & "  HCD=tb1.HCD)=1" _
                & " and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Records are written grouped by prefecture, then by insurer code.
        SQLs += " ORDER BY TCD ASC , HCD ASC "

        Try

            ' Code page 932 is Shift-JIS. Passing False to the writer overwrites any existing file
            ' at gPATH.
            Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            OUTCNT = 0
            FILE_4B = New System.IO.StreamWriter(gPATH, False, sjisEnc)

            jrs = dbj.ExecuteSql2(SQLs)

            If jrs.HasRows = True Then

                While jrs.Read() = True
                    Dim NENDO As DateTime = jrs!tb1_NENDO

                    ' An OLDHCD of "0" counts as no old code, so the record then carries the row's
                    ' current HCD.
                    Dim hokensya_cd As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & jrs("tb1_HCD") & " and TCD=" & jrs("tb1_TCD"))
                    If hokensya_cd = "0" Then hokensya_cd = ""

                    Dim OLD_HCD As String = IIf(hokensya_cd <> "", hokensya_cd, jrs("tb1_HCD"))

                    ' The header is 16 characters: the two-digit year of NENDO, the two-digit TCD,
                    ' the three-digit insurer code, the fixed "01", today's date as yyMMdd and one
                    ' DIV digit.
                    D = ""
                    D += DateTime.Parse(jrs!tb1_NENDO).ToString("yy")
                    D += Val(jrs!tb1_TCD).ToString("00")
                    D += Val(OLD_HCD).ToString("000")
                    D += "01"
                    D += Date.Today.ToString("yyMMdd")
                    D += Val(Refer2("保険者マスタ", "DIV", "HCD=" & jrs("tb1_HCD") & " and TCD=" & jrs("tb1_TCD"))).ToString("0")

                    ' These 84 spaces pad the header to 100 characters.
                    D += Space(84)

                    ' Each amount takes 13 characters: a sign character ("0" for zero or positive,
                    ' "-" for negative) followed by the absolute value in 12 digits. For example,
                    ' -1500 becomes "-000000001500" and 1500 becomes "0000000001500".
                    D += IIf(jrs!tb1_J0011 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0011)).ToString("000000000000")
                    D += IIf(jrs!tb1_J0012 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0012)).ToString("000000000000")

                    D += IIf(jrs!tb1_J0041 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0041)).ToString("000000000000")
                    D += IIf(jrs!tb1_J0042 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0042)).ToString("000000000000")

                    D += IIf(jrs!tb1_J0061 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0061)).ToString("000000000000")
                    D += IIf(jrs!tb1_J0062 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0062)).ToString("000000000000")

                    D += IIf(jrs!tb1_J0071 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0071)).ToString("000000000000")
                    D += IIf(jrs!tb1_J0072 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0072)).ToString("000000000000")

                    D += IIf(jrs!tb1_J0081 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0081)).ToString("000000000000")
                    D += IIf(jrs!tb1_J0082 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0082)).ToString("000000000000")

                    D += IIf(jrs!tb1_J0101 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0101)).ToString("000000000000")
                    D += IIf(jrs!tb1_J0102 >= 0, 0, "-") & System.Math.Abs(Decimal.Parse(jrs!tb1_J0102)).ToString("000000000000")
                    ' The twelve amounts add 156 characters, bringing the record to 256, and these
                    ' 768 spaces bring it to 1024 before the CRLF.
                    D += Space(16 * 48)

                    D += vbCrLf

                    FILE_4B.Write(D)
                    OUTCNT += 1
                End While
            End If
            FILE_4B.Close()
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOK04040B " + ex.Message, ex)
        Finally

            ' Disposing the writer first releases the file, so it can be deleted below.
            If FILE_4B IsNot Nothing Then FILE_4B.Dispose()
            ' This runs after both success and failure. If no rows were written, the file is
            ' removed. Otherwise OUTCNT is added to JISCNT, even when an exception stopped the
            ' loop after some rows were written.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If jrs IsNot Nothing Then jrs.Dispose()

        End Try

        DJOK04040B = True
    End Function

End Class
