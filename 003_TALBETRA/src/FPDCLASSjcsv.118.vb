' Exports two tables to Shift-JIS CSV files, one function per table: JY09022CV reads JISY102 for
' insurer codes 300–887 with DIV=01, and JY10CV reads JISY11 for codes 001–299. Both follow the
' same steps. They build one SQL filter on year, prefecture code (TCD), and either a single
' insurer code or the SEL flag in 保険者マスタ. They write a quoted header line, then one line per row
' with the year converted by GetWareki2, HCD zero-padded and the insurer name looked up through
' Refer. When no data rows are written the file is deleted; otherwise the row count is added to
' the shared JISCNT total.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.Text
Imports System.Data.Odbc
Imports System.IO.Directory
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' g選択 picks the rows: 0 exports only the insurer whose code is pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 exports
    ''' every insurer flagged SEL=1 in 保険者マスタ. The function returns True whenever it finishes;
    ''' failures reach the caller as exceptions, not as False.
    ''' </summary>
    Public Function JY09022CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        JY09022CV = False

        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Sql As String = ""
        Dim ｓBuf As String = ""
        Dim flg As Boolean = False, cnt As Integer = 0

        Sql = "SELECT "
        Sql &= " tb1.TCD As tb1_TCD"
        Sql &= ",tb1.NENDO As tb1_NENDO"
        Sql &= ",tb1.HCD As tb1_HCD"
        Sql &= ",tb1.J0211 As tb1_J0211"
        Sql &= ",tb1.J0221 As tb1_J0221"
        Sql &= ",tb1.J0231 As tb1_J0231"
        Sql &= ",tb1.J0232 As tb1_J0232"
        Sql &= ",tb1.J0233 As tb1_J0233"
        Sql &= ",tb1.J0311 As tb1_J0311"
        Sql &= ",tb1.J0321 As tb1_J0321"
        Sql &= ",tb1.J0331 As tb1_J0331"
        Sql &= ",tb1.J0332 As tb1_J0332"
        Sql &= ",tb1.J0333 As tb1_J0333"
        Sql &= ",tb1.J0511 As tb1_J0511"
        Sql &= ",tb1.J0521 As tb1_J0521"
        Sql &= ",tb1.J0531 As tb1_J0531"
        Sql &= ",tb1.J0532 As tb1_J0532"
        Sql &= ",tb1.J0533 As tb1_J0533"
        Sql &= ",tb1.J0611 As tb1_J0611"
        Sql &= ",tb1.J0621 As tb1_J0621"
        Sql &= ",tb1.J0631 As tb1_J0631"
        Sql &= ",tb1.J0632 As tb1_J0632"
        Sql &= ",tb1.J0633 As tb1_J0633"

        Sql &= " from JISY102 As tb1 "

        ' The year is quoted with embedded single quotes doubled. TCD and HCD go through Val, so
        ' "13" becomes 13, "12a" becomes 12 and non-numeric text becomes 0.
        Sql &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        Sql &= " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        Sql &= " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "
        ' g選択 is pasted in as a literal, and AND binds tighter than OR. With g選択=0 the clause
        ' reads "(HCD=x and 0=0) or (SEL=1 and 0=1)", so only the HCD branch can match. With 1
        ' only the SEL branch can match, and any other value matches no rows.
        Sql &= " and  " & g選択 & "=0 or "
        ' The subquery is compared as a single value, so it relies on at most one 保険者マスタ row per
        ' TCD/HCD pair.
        Sql &= " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 "
        Sql &= " and  " & g選択 & "=1)) "
        ' This range plus DIV=01 limits the export to codes 300–887; JY10CV covers 001–299.
        Sql &= "and tb1.HCD between 300 and 887 "
        Sql &= " and  tb1.DIV=01 "
        ' Output lines follow this order: by year, then by insurer code.
        Sql &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY09022CV = False
        ' Code page 932 is Shift-JIS, which is needed to encode the Japanese header and insurer
        ' names.
        Dim myEncoding As Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before Try and overwrites any existing file. flg marks that it
        ' still needs closing, so the Finally block can close it after an exception.
        Dim swf As New StreamWriter(pPATH, False, myEncoding)
        flg = True
        Try

            Dim ss As String = ""
            ss &= """年度"""
            ss &= ",""保険者番号"""
            ss &= ",""保険者名"""
            ss &= ",""J0211"""
            ss &= ",""J0221"""
            ss &= ",""J0231"""
            ss &= ",""J0232"""
            ss &= ",""J0233"""
            ss &= ",""J0311"""
            ss &= ",""J0321"""
            ss &= ",""J0331"""
            ss &= ",""J0332"""
            ss &= ",""J0333"""
            ss &= ",""J0511"""
            ss &= ",""J0521"""
            ss &= ",""J0531"""
            ss &= ",""J0532"""
            ss &= ",""J0533"""
            ss &= ",""J0611"""
            ss &= ",""J0621"""
            ss &= ",""J0631"""
            ss &= ",""J0632"""
            ss &= ",""J0633"""
            swf.WriteLine(ss)

            ' The reader obtained here is disposed in the Finally block whether or not the loop
            ' completes.
            rs = DBJ.ExecuteSql2(Sql, -1)
            If rs.HasRows Then
                ' Each row gives the quoted era-year, the HCD padded to three digits (5 becomes
                ' "005"), and the insurer name. The name is quoted with inner double quotes
                ' doubled, or left empty when Refer returns "". J0232, J0332, J0532 and J0632 are
                ' truncated toward zero at eight decimals, not rounded: 0.123456789 times 1e8 is
                ' 12345678.9, Fix gives 12345678, and the result is written as "0.12345678". 1.5
                ' is written as "1.50000000". All other values are appended as read.
                While rs.Read()
                    ｓBuf = ""
                    ｓBuf &= """" & GetWareki2(rs("tb1_NENDO"), "ggJJ年度") & """"
                    ｓBuf &= "," & Val(rs("tb1_HCD")).ToString("000")
                    ｓBuf &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & rs!tb1_TCD & " AND " & "HCD" & "=" & rs!tb1_HCD) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & rs!tb1_TCD & " AND " & "HCD" & "=" & rs!tb1_HCD), """", """""") & """", "")
                    ｓBuf &= "," & rs!tb1_J0211
                    ｓBuf &= "," & rs!tb1_J0221
                    ｓBuf &= "," & rs!tb1_J0231
                    ｓBuf &= "," & (Fix(Decimal.Parse(rs!tb1_J0232) * 100000000) / 100000000).ToString("0.00000000")
                    ｓBuf &= "," & rs!tb1_J0233
                    ｓBuf &= "," & rs!tb1_J0311
                    ｓBuf &= "," & rs!tb1_J0321
                    ｓBuf &= "," & rs!tb1_J0331
                    ｓBuf &= "," & (Fix(Decimal.Parse(rs!tb1_J0332) * 100000000) / 100000000).ToString("0.00000000")
                    ｓBuf &= "," & rs!tb1_J0333
                    ｓBuf &= "," & rs!tb1_J0511
                    ｓBuf &= "," & rs!tb1_J0521
                    ｓBuf &= "," & rs!tb1_J0531
                    ｓBuf &= "," & (Fix(Decimal.Parse(rs!tb1_J0532) * 100000000) / 100000000).ToString("0.00000000")
                    ｓBuf &= "," & rs!tb1_J0533
                    ｓBuf &= "," & rs!tb1_J0611
                    ｓBuf &= "," & rs!tb1_J0621
                    ｓBuf &= "," & rs!tb1_J0631
                    ｓBuf &= "," & (Fix(Decimal.Parse(rs!tb1_J0632) * 100000000) / 100000000).ToString("0.00000000")
                    ｓBuf &= "," & rs!tb1_J0633
                    swf.WriteLine(CNM_CUT(ｓBuf))
                    ' cnt counts data rows only, not the header, and decides below whether the
                    ' file is kept.
                    cnt += 1
                End While
            End If
            swf.Close()
            ' Clearing flg after the normal Close stops the Finally block from closing the writer
            ' a second time.
            flg = False
        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception kept as the
            ' inner exception, so the caller can tell which export failed.
            Throw New Exception("JY09022CV " & ex.Message, ex)
        Finally
            If flg Then
                swf.Close()
            End If
            ' With cnt=0 the file holds at most the header, so it is removed. If an error occurs
            ' after some rows, cnt is above zero, so the partial file stays and its rows still go
            ' into JISCNT. When cnt is 0 and no file exists, the Else branch adds 0.
            If cnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += cnt
            End If

            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        ' Reached only when no exception was thrown.
        JY09022CV = True
    End Function

    ''' <summary>
    ''' Same flow as JY09022CV, but it reads JISY11 for insurer codes 001–299 with no DIV filter.
    ''' Every J column is written as read, without truncation.
    ''' </summary>
    Public Function JY10CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        JY10CV = False

        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Sql As String = ""
        Dim ｓBuf As String = ""
        Dim flg As Boolean = False, cnt As Integer = 0

        Sql = "SELECT "
        Sql &= " tb1.TCD As tb1_TCD"
        Sql &= ",tb1.NENDO As tb1_NENDO"
        Sql &= ",tb1.HCD As tb1_HCD"
        Sql &= ",tb1.J0011 As tb1_J0011"
        Sql &= ",tb1.J0021 As tb1_J0021"
        Sql &= ",tb1.J0031 As tb1_J0031"
        Sql &= ",tb1.J0041 As tb1_J0041"
        Sql &= ",tb1.J0042 As tb1_J0042"
        Sql &= ",tb1.J0201 As tb1_J0201"
        Sql &= ",tb1.J0202 As tb1_J0202"
        Sql &= ",tb1.J0141 As tb1_J0141"
        Sql &= ",tb1.J0142 As tb1_J0142"
        Sql &= ",tb1.J0151 As tb1_J0151"
        Sql &= ",tb1.J0152 As tb1_J0152"
        Sql &= ",tb1.J0051 As tb1_J0051"
        Sql &= ",tb1.J0052 As tb1_J0052"
        Sql &= ",tb1.J0061 As tb1_J0061"
        Sql &= ",tb1.J0062 As tb1_J0062"
        Sql &= ",tb1.J0101 As tb1_J0101"
        Sql &= ",tb1.J0102 As tb1_J0102"
        Sql &= ",tb1.J0111 As tb1_J0111"
        Sql &= ",tb1.J0112 As tb1_J0112"
        Sql &= ",tb1.J0161 As tb1_J0161"
        Sql &= ",tb1.J0162 As tb1_J0162"
        Sql &= ",tb1.J0191 As tb1_J0191"
        Sql &= ",tb1.J0192 As tb1_J0192"
        Sql &= ",tb1.J0171 As tb1_J0171"
        Sql &= ",tb1.J0172 As tb1_J0172"
        Sql &= ",tb1.J0091 As tb1_J0091"
        Sql &= ",tb1.J0092 As tb1_J0092"
        Sql &= ",tb1.J0121 As tb1_J0121"
        Sql &= ",tb1.J0122 As tb1_J0122"
        Sql &= ",tb1.J0131 As tb1_J0131"
        Sql &= ",tb1.J0132 As tb1_J0132"
        Sql &= ",tb1.J0301 As tb1_J0301"
        Sql &= ",tb1.J0302 As tb1_J0302"

        Sql &= " from JISY11 As tb1 "

        Sql &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        Sql &= " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        Sql &= " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "
        ' As in JY09022CV, g選択 0 selects the single HCD branch and 1 selects the SEL=1 branch;
        ' other values return nothing.
        Sql &= " and  " & g選択 & "=0 or "
        Sql &= " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 "
        Sql &= " and  " & g選択 & "=1)) "
        ' The literal 001 is the number 1, so this covers codes 1 through 299. Together with
        ' JY09022CV's 300–887, the two exports do not overlap.
        Sql &= "and tb1.HCD between 001 and 299 "
        Sql &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY10CV = False
        Dim myEncoding As Encoding = System.Text.Encoding.GetEncoding(932)
        ' The file is overwritten in Shift-JIS; flg guards the close in the Finally block in case
        ' an exception occurs.
        Dim swf As New StreamWriter(pPATH, False, myEncoding)
        flg = True
        Try

            Dim ss As String = ""
            ss &= """年度"""
            ss &= ",""保険者番号"""
            ss &= ",""保険者名"""
            ss &= ",""J0011"""
            ss &= ",""J0021"""
            ss &= ",""J0031"""
            ss &= ",""J0041"""
            ss &= ",""J0042"""
            ss &= ",""J0201"""
            ss &= ",""J0202"""
            ss &= ",""J0141"""
            ss &= ",""J0142"""
            ss &= ",""J0151"""
            ss &= ",""J0152"""
            ss &= ",""J0051"""
            ss &= ",""J0052"""
            ss &= ",""J0061"""
            ss &= ",""J0062"""
            ss &= ",""J0101"""
            ss &= ",""J0102"""
            ss &= ",""J0111"""
            ss &= ",""J0112"""
            ss &= ",""J0161"""
            ss &= ",""J0162"""
            ss &= ",""J0191"""
            ss &= ",""J0192"""
            ss &= ",""J0171"""
            ss &= ",""J0172"""
            ss &= ",""J0091"""
            ss &= ",""J0092"""
            ss &= ",""J0121"""
            ss &= ",""J0122"""
            ss &= ",""J0131"""
            ss &= ",""J0132"""
            ss &= ",""J0301"""
            ss &= ",""J0302"""
            swf.WriteLine(ss)

            rs = DBJ.ExecuteSql2(Sql, -1)
            If rs.HasRows Then
                ' The row layout is the same as JY09022CV: quoted era-year, three-digit HCD and
                ' the quoted insurer name, followed by the 34 J columns in the header's order.
                While rs.Read()
                    ｓBuf = ""
                    ｓBuf &= """" & GetWareki2(rs("tb1_NENDO"), "ggJJ年度") & """"
                    ｓBuf &= "," & Val(rs("tb1_HCD")).ToString("000")
                    ｓBuf &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & rs!tb1_TCD & " AND " & "HCD" & "=" & rs!tb1_HCD) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & rs!tb1_TCD & " AND " & "HCD" & "=" & rs!tb1_HCD), """", """""") & """", "")
                    ｓBuf &= "," & rs!tb1_J0011
                    ｓBuf &= "," & rs!tb1_J0021
                    ｓBuf &= "," & rs!tb1_J0031
                    ｓBuf &= "," & rs!tb1_J0041
                    ｓBuf &= "," & rs!tb1_J0042
                    ｓBuf &= "," & rs!tb1_J0201
                    ｓBuf &= "," & rs!tb1_J0202
                    ｓBuf &= "," & rs!tb1_J0141
                    ｓBuf &= "," & rs!tb1_J0142
                    ｓBuf &= "," & rs!tb1_J0151
                    ｓBuf &= "," & rs!tb1_J0152
                    ｓBuf &= "," & rs!tb1_J0051
                    ｓBuf &= "," & rs!tb1_J0052
                    ｓBuf &= "," & rs!tb1_J0061
                    ｓBuf &= "," & rs!tb1_J0062
                    ｓBuf &= "," & rs!tb1_J0101
                    ｓBuf &= "," & rs!tb1_J0102
                    ｓBuf &= "," & rs!tb1_J0111
                    ｓBuf &= "," & rs!tb1_J0112
                    ｓBuf &= "," & rs!tb1_J0161
                    ｓBuf &= "," & rs!tb1_J0162
                    ｓBuf &= "," & rs!tb1_J0191
                    ｓBuf &= "," & rs!tb1_J0192
                    ｓBuf &= "," & rs!tb1_J0171
                    ｓBuf &= "," & rs!tb1_J0172
                    ｓBuf &= "," & rs!tb1_J0091
                    ｓBuf &= "," & rs!tb1_J0092
                    ｓBuf &= "," & rs!tb1_J0121
                    ｓBuf &= "," & rs!tb1_J0122
                    ｓBuf &= "," & rs!tb1_J0131
                    ｓBuf &= "," & rs!tb1_J0132
                    ｓBuf &= "," & rs!tb1_J0301
                    ｓBuf &= "," & rs!tb1_J0302
                    swf.WriteLine(CNM_CUT(ｓBuf))
                    ' Only data rows are counted; the count decides deletion and the JISCNT
                    ' increment.
                    cnt += 1
                End While
            End If
            swf.Close()
            flg = False
        Catch ex As Exception
            Throw New Exception("JY10CV " & ex.Message, ex)
        Finally
            If flg Then
                swf.Close()
            End If
            ' A file holding only the header is deleted. Otherwise this export's row count is
            ' added to JISCNT, including after a partial write that ended in an exception.
            If cnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += cnt
            End If

            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        ' Reached only on success, because errors are rethrown from the Catch block.
        JY10CV = True
    End Function
End Class
