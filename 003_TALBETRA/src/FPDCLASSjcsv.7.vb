' Exports one CSV file from the JISK042 table, for a single NENDO and TCD, and for either one HCD
' or every HCD flagged SEL=1 in 保険者マスタ. JK0402CV builds the query text, opens the output file and
' writes a fixed header. It then streams each reader row as one line and, in Finally, either
' deletes a file that got no data rows or adds the row count to JISCNT. JK0402CVNumber
' canonicalises the numeric keys before they are spliced into the SQL text, so a malformed key
' fails before any file is touched.
Imports System.Data.Odbc
Imports System.Globalization
Imports System.Text

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True only when every step completes; any failure is rethrown instead. Zero matching
    ''' rows still returns True, but leaves no file behind.
    ''' </summary>
    Public Function JK0402CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim objDr As OdbcDataReader = Nothing

        Dim S As String = ""
        Dim str As String = ""
        ' True while the writer is open and not yet closed by the normal path, so Finally closes
        ' it exactly once.
        Dim wfs As Boolean = False
        ' Counts data lines written. Finally uses it to decide whether to delete the file or add
        ' the count to JISCNT.
        Dim cnt As Integer = 0

        ' Selects 62 columns: TCD, NENDO, HCD and 59 J columns. Their order must match both the
        ' header and the row builder below, including J008x–J010x placed after J013x.
        S = "SELECT "
        S &= " tb1.TCD As tb1_TCD"
        S &= ",tb1.NENDO As tb1_NENDO"
        S &= ",tb1.HCD As tb1_HCD"
        S &= ",tb1.J0011 As tb1_J0011"
        S &= ",tb1.J0012 As tb1_J0012"
        S &= ",tb1.J0013 As tb1_J0013"
        S &= ",tb1.J0014 As tb1_J0014"
        S &= ",tb1.J0021 As tb1_J0021"
        S &= ",tb1.J0022 As tb1_J0022"
        S &= ",tb1.J0023 As tb1_J0023"
        S &= ",tb1.J0024 As tb1_J0024"
        S &= ",tb1.J0031 As tb1_J0031"
        S &= ",tb1.J0032 As tb1_J0032"
        S &= ",tb1.J0033 As tb1_J0033"
        S &= ",tb1.J0034 As tb1_J0034"
        S &= ",tb1.J0041 As tb1_J0041"
        S &= ",tb1.J0042 As tb1_J0042"
        S &= ",tb1.J0043 As tb1_J0043"
        S &= ",tb1.J0044 As tb1_J0044"
        S &= ",tb1.J0051 As tb1_J0051"
        S &= ",tb1.J0052 As tb1_J0052"
        S &= ",tb1.J0053 As tb1_J0053"
        S &= ",tb1.J0054 As tb1_J0054"
        S &= ",tb1.J0061 As tb1_J0061"
        S &= ",tb1.J0062 As tb1_J0062"
        S &= ",tb1.J0063 As tb1_J0063"
        S &= ",tb1.J0064 As tb1_J0064"
        S &= ",tb1.J0071 As tb1_J0071"
        S &= ",tb1.J0072 As tb1_J0072"
        S &= ",tb1.J0073 As tb1_J0073"
        S &= ",tb1.J0074 As tb1_J0074"
        S &= ",tb1.J0111 As tb1_J0111"
        S &= ",tb1.J0112 As tb1_J0112"
        S &= ",tb1.J0113 As tb1_J0113"
        S &= ",tb1.J0114 As tb1_J0114"
        S &= ",tb1.J0121 As tb1_J0121"
        S &= ",tb1.J0122 As tb1_J0122"
        S &= ",tb1.J0123 As tb1_J0123"
        S &= ",tb1.J0124 As tb1_J0124"
        S &= ",tb1.J0131 As tb1_J0131"
        S &= ",tb1.J0132 As tb1_J0132"
        S &= ",tb1.J0133 As tb1_J0133"
        S &= ",tb1.J0134 As tb1_J0134"
        S &= ",tb1.J0081 As tb1_J0081"
        S &= ",tb1.J0082 As tb1_J0082"
        S &= ",tb1.J0083 As tb1_J0083"
        S &= ",tb1.J0084 As tb1_J0084"
        S &= ",tb1.J0091 As tb1_J0091"
        S &= ",tb1.J0092 As tb1_J0092"
        S &= ",tb1.J0093 As tb1_J0093"
        S &= ",tb1.J0094 As tb1_J0094"
        S &= ",tb1.J0101 As tb1_J0101"
        S &= ",tb1.J0102 As tb1_J0102"
        S &= ",tb1.J0103 As tb1_J0103"
        S &= ",tb1.J0104 As tb1_J0104"
        S &= ",tb1.J0002 As tb1_J0002"
        S &= ",tb1.J0003 As tb1_J0003"
        S &= ",tb1.J0004 As tb1_J0004"
        S &= ",tb1.J0151 As tb1_J0151"
        S &= ",tb1.J0152 As tb1_J0152"
        S &= ",tb1.J0153 As tb1_J0153"
        S &= ",tb1.J0154 As tb1_J0154"
        S &= " from JISK042 As tb1 "

        ' AND binds tighter than OR, so the filter is (HCD = given AND g選択=0) OR (master SEL=1 AND
        ' g選択=1). For example, g選択=1 becomes "1=0 … 1=1" and selects every flagged HCD. Any other
        ' g選択 matches nothing. The HCD argument is parsed even when g選択=1, so it must still be an
        ' integer string. A missing master row makes the subquery NULL, so that row is excluded.
        S &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
             " and  tb1.TCD=" & JK0402CVNumber(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
             " and  ((tb1.HCD=" & JK0402CVNumber(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
             " and  " & g選択 & "=0" &
             " or " &
             " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1" &
             " and  " & g選択 & "=1)) and tb1.HCD between 300 and 887 "

        ' Rows come out grouped by NENDO, then HCD in ascending order.
        S &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        '>>>20190906
        JK0402CV = False
        ' Overwrites any existing file (append = False), using Windows code page 932. It is opened
        ' outside Try, so an open failure propagates unwrapped and Finally does not run.
        Dim 書込み As New System.IO.StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))
        wfs = True
        Try

            'タイトル
            Dim wSTR As String = ""
            ' Header has 62 quoted names: three leading columns and then the J columns. The J0004
            ' column is labelled J0004_5_6.
            wSTR &= """年度"""
            wSTR &= ",""保険者番号"""
            wSTR &= ",""保険者名"""
            wSTR &= ",""J0011"""
            wSTR &= ",""J0012"""
            wSTR &= ",""J0013"""
            wSTR &= ",""J0014"""
            wSTR &= ",""J0021"""
            wSTR &= ",""J0022"""
            wSTR &= ",""J0023"""
            wSTR &= ",""J0024"""
            wSTR &= ",""J0031"""
            wSTR &= ",""J0032"""
            wSTR &= ",""J0033"""
            wSTR &= ",""J0034"""
            wSTR &= ",""J0041"""
            wSTR &= ",""J0042"""
            wSTR &= ",""J0043"""
            wSTR &= ",""J0044"""
            wSTR &= ",""J0051"""
            wSTR &= ",""J0052"""
            wSTR &= ",""J0053"""
            wSTR &= ",""J0054"""
            wSTR &= ",""J0061"""
            wSTR &= ",""J0062"""
            wSTR &= ",""J0063"""
            wSTR &= ",""J0064"""
            wSTR &= ",""J0071"""
            wSTR &= ",""J0072"""
            wSTR &= ",""J0073"""
            wSTR &= ",""J0074"""
            wSTR &= ",""J0111"""
            wSTR &= ",""J0112"""
            wSTR &= ",""J0113"""
            wSTR &= ",""J0114"""
            wSTR &= ",""J0121"""
            wSTR &= ",""J0122"""
            wSTR &= ",""J0123"""
            wSTR &= ",""J0124"""
            wSTR &= ",""J0131"""
            wSTR &= ",""J0132"""
            wSTR &= ",""J0133"""
            wSTR &= ",""J0134"""
            wSTR &= ",""J0081"""
            wSTR &= ",""J0082"""
            wSTR &= ",""J0083"""
            wSTR &= ",""J0084"""
            wSTR &= ",""J0091"""
            wSTR &= ",""J0092"""
            wSTR &= ",""J0093"""
            wSTR &= ",""J0094"""
            wSTR &= ",""J0101"""
            wSTR &= ",""J0102"""
            wSTR &= ",""J0103"""
            wSTR &= ",""J0104"""
            wSTR &= ",""J0002"""
            wSTR &= ",""J0003"""
            wSTR &= ",""J0004_5_6"""
            wSTR &= ",""J0151"""
            wSTR &= ",""J0152"""
            wSTR &= ",""J0153"""
            wSTR &= ",""J0154"""
            書込み.WriteLine(wSTR)

            ' The reader is disposed in Finally even if reading fails midway.
            objDr = DBJ.ExecuteSql2(S, -1)
            If objDr.HasRows = True Then
                Do Until Not objDr.Read()
                    str = ""
                    str &= """" & GetWareki2(CStr(objDr("tb1_NENDO")), "ggJJ年度") & """"
                    ' Val yields a Double, which is formatted to at least three digits without
                    ' quotes; for example 5 → "005" and 301 → "301".
                    str &= "," & Val(objDr("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same arguments. A non-empty result is quoted
                    ' with inner quotes doubled, and an empty result leaves the field blank.
                    str &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & objDr("tb1_TCD") & " AND " & "HCD" & "=" & objDr("tb1_HCD")) <> "", """" & CStr(Refer("保険者マスタ", "HNM", "TCD=" & objDr("tb1_TCD") & " AND " & "HCD" & "=" & objDr("tb1_HCD"))).Replace("""", """""") & """", "")
                    ' The numeric J columns are appended raw, without quoting.
                    str &= "," & objDr("tb1_J0011")
                    str &= "," & objDr("tb1_J0012")
                    str &= "," & objDr("tb1_J0013")
                    str &= "," & objDr("tb1_J0014")
                    str &= "," & objDr("tb1_J0021")
                    str &= "," & objDr("tb1_J0022")
                    str &= "," & objDr("tb1_J0023")
                    str &= "," & objDr("tb1_J0024")
                    str &= "," & objDr("tb1_J0031")
                    str &= "," & objDr("tb1_J0032")
                    str &= "," & objDr("tb1_J0033")
                    str &= "," & objDr("tb1_J0034")
                    str &= "," & objDr("tb1_J0041")
                    str &= "," & objDr("tb1_J0042")
                    str &= "," & objDr("tb1_J0043")
                    str &= "," & objDr("tb1_J0044")
                    str &= "," & objDr("tb1_J0051")
                    str &= "," & objDr("tb1_J0052")
                    str &= "," & objDr("tb1_J0053")
                    str &= "," & objDr("tb1_J0054")
                    str &= "," & objDr("tb1_J0061")
                    str &= "," & objDr("tb1_J0062")
                    str &= "," & objDr("tb1_J0063")
                    str &= "," & objDr("tb1_J0064")
                    str &= "," & objDr("tb1_J0071")
                    str &= "," & objDr("tb1_J0072")
                    str &= "," & objDr("tb1_J0073")
                    str &= "," & objDr("tb1_J0074")
                    str &= "," & objDr("tb1_J0111")
                    str &= "," & objDr("tb1_J0112")
                    str &= "," & objDr("tb1_J0113")
                    str &= "," & objDr("tb1_J0114")
                    str &= "," & objDr("tb1_J0121")
                    str &= "," & objDr("tb1_J0122")
                    str &= "," & objDr("tb1_J0123")
                    str &= "," & objDr("tb1_J0124")
                    str &= "," & objDr("tb1_J0131")
                    str &= "," & objDr("tb1_J0132")
                    str &= "," & objDr("tb1_J0133")
                    str &= "," & objDr("tb1_J0134")
                    str &= "," & objDr("tb1_J0081")
                    str &= "," & objDr("tb1_J0082")
                    str &= "," & objDr("tb1_J0083")
                    str &= "," & objDr("tb1_J0084")
                    str &= "," & objDr("tb1_J0091")
                    str &= "," & objDr("tb1_J0092")
                    str &= "," & objDr("tb1_J0093")
                    str &= "," & objDr("tb1_J0094")
                    str &= "," & objDr("tb1_J0101")
                    str &= "," & objDr("tb1_J0102")
                    str &= "," & objDr("tb1_J0103")
                    str &= "," & objDr("tb1_J0104")

                    ' AndAlso stops .Length being evaluated on DBNull. Null or empty gives a blank
                    ' field; otherwise the value is quoted with inner quotes doubled, e.g. ab"c →
                    ' "ab""c".
                    str &= "," & If(IsDBNull(objDr("tb1_J0002")) = False AndAlso objDr("tb1_J0002").Length > 0, """" & CStr(objDr("tb1_J0002")).Replace("""", """""") & """", "")
                    str &= "," & If(IsDBNull(objDr("tb1_J0003")) = False AndAlso objDr("tb1_J0003").Length > 0, """" & CStr(objDr("tb1_J0003")).Replace("""", """""") & """", "")

                    ' A null J0004 still yields a quoted field, the fixed placeholder text with
                    ' spaces in place of the date parts.
                    If IsDBNull(objDr("tb1_J0004")) = False Then
                        str &= ",""" & GetWareki2(CStr(objDr("tb1_J0004")), "ggJJ年ZM月ZD日") & """"
                    Else
                        str &= ",""　　  年  月  日"""
                    End If

                    ' Same null/empty and quoting rule as J0002/J0003.
                    str &= "," & If(IsDBNull(objDr("tb1_J0151")) = False AndAlso objDr("tb1_J0151").Length > 0, """" & CStr(objDr("tb1_J0151")).Replace("""", """""") & """", "")
                    str &= "," & If(IsDBNull(objDr("tb1_J0152")) = False AndAlso objDr("tb1_J0152").Length > 0, """" & CStr(objDr("tb1_J0152")).Replace("""", """""") & """", "")
                    str &= "," & If(IsDBNull(objDr("tb1_J0153")) = False AndAlso objDr("tb1_J0153").Length > 0, """" & CStr(objDr("tb1_J0153")).Replace("""", """""") & """", "")
                    str &= "," & If(IsDBNull(objDr("tb1_J0154")) = False AndAlso objDr("tb1_J0154").Length > 0, """" & CStr(objDr("tb1_J0154")).Replace("""", """""") & """", "")

                    書込み.WriteLine(CNM_CUT(str))
                    ' Counted only after the line has been written through CNM_CUT.
                    cnt += 1

                Loop

            End If

            書込み.Close()
            ' Cleared after the normal close so Finally does not close the writer again.
            wfs = False
        Catch ex As System.Exception
            ' Prefixes the method name to the message and keeps the original as InnerException.
            Throw New System.Exception("JK0402CV " & ex.Message, ex)
        Finally
            ' Reached only when an exception skipped the normal close.
            If wfs Then
                書込み.Close()
            End If
            ' A file holding only the header is removed. If an exception occurs after some rows,
            ' the partial file is kept, JISCNT is still incremented, and the exception still
            ' propagates.
            If cnt = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += cnt
            End If
            ' objDr stays Nothing if ExecuteSql2 threw, hence the check.
            If objDr IsNot Nothing Then objDr.Dispose()
        End Try

        ' Reached only when nothing was thrown, including the zero-row case.
        JK0402CV = True
        '<<<20190906

    End Function

    ''' <summary>
    ''' NumberStyles.Integer allows surrounding whitespace and a leading sign, so " 013 " → "13".
    ''' Non-integer or out-of-range text throws, and since this runs while S is built, nothing has
    ''' been written yet.
    ''' </summary>
    Private Shared Function JK0402CVNumber(ByVal value As String) As String
        Return Long.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
