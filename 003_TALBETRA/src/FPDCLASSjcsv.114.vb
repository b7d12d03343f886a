' Exports one fiscal year of JISY101 rows for one prefecture code to a CSV file encoded with code
' page 932 (Japanese Shift-JIS). The header line is written first, then the query result, one line
' per row in year and insurer-number order. g選択 chooses the rows: 0 takes a single insurer number,
' and 1 takes the insurers flagged in 保険者マスタ. After the loop, a file with no data rows is deleted;
' otherwise the row count is added to JISCNT.
Option Strict Off
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True when it completes. Any failure comes back as an exception whose message starts
    ''' with the method name, so the caller never gets False.
    ''' </summary>
    Public Function JY09011CV(g選択 As Integer,
                              pPATH As String,
                              pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim S As String = ""
        Dim ofs As Boolean = False
        Dim CNT As Integer = 0

        SQL = "SELECT "
        SQL += " tb1.TCD As tb1_TCD"
        SQL += ",tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.HCD As tb1_HCD"
        SQL += ",tb1.J0111 As tb1_J0111"
        SQL += ",tb1.J0121 As tb1_J0121"
        SQL += ",tb1.J0131 As tb1_J0131"
        SQL += ",tb1.J0132 As tb1_J0132"
        SQL += ",tb1.J0133 As tb1_J0133"
        SQL += ",tb1.J0211 As tb1_J0211"
        SQL += ",tb1.J0221 As tb1_J0221"
        SQL += ",tb1.J0231 As tb1_J0231"
        SQL += ",tb1.J0232 As tb1_J0232"
        SQL += ",tb1.J0233 As tb1_J0233"
        SQL += ",tb1.J0311 As tb1_J0311"
        SQL += ",tb1.J0321 As tb1_J0321"
        SQL += ",tb1.J0331 As tb1_J0331"
        SQL += ",tb1.J0332 As tb1_J0332"
        SQL += ",tb1.J0333 As tb1_J0333"
        SQL += ",tb1.J0411 As tb1_J0411"
        SQL += ",tb1.J0421 As tb1_J0421"
        SQL += ",tb1.J0431 As tb1_J0431"
        SQL += ",tb1.J0432 As tb1_J0432"
        SQL += ",tb1.J0433 As tb1_J0433"
        SQL += ",tb1.J0511 As tb1_J0511"
        SQL += ",tb1.J0521 As tb1_J0521"
        SQL += ",tb1.J0531 As tb1_J0531"
        SQL += ",tb1.J0532 As tb1_J0532"
        SQL += ",tb1.J0533 As tb1_J0533"
        SQL += ",tb1.J0051 As tb1_J0051"
        SQL += ",tb1.J0061 As tb1_J0061"
        SQL += ",tb1.J0071 As tb1_J0071"
        SQL += " from JISY101 As tb1 "
        SQL += " where "
        ' The year is quoted with any single quotes doubled. The prefecture and insurer numbers
        ' pass through Val, so "12x" becomes 12 and text with no leading digits becomes 0.
        SQL += "tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        SQL += " and "
        SQL += " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        SQL += " and "
        ' AND binds tighter than OR, so exactly one branch applies. With g選択=0 and insurer "301",
        ' only HCD 301 matches. With g選択=1, insurers whose SEL is 1 match. Any other g選択 matches
        ' nothing. Every row must also have HCD from 300 to 887 and DIV 0.
        SQL += " (" _
            & "(tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
            & " and  " _
            & g選択 & "=0 " _
            & "or " _
            & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
            & " and " _
            & " HCD=tb1.HCD)=1 " _
            & " and  " _
            & g選択 & "=1))" _
            & " and " _
        & "tb1.HCD between 300 and 887 " _
            & " and " _
            & " tb1.DIV=00 "
        SQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY09011CV = False

        Dim ENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opening with append False overwrites an existing file. ofs marks the writer as still
        ' open so Finally can close it if an exception occurs first.
        Dim sw As New StreamWriter(pPATH, False, ENC)
        ofs = True
        Try
            S = ""
            S += """年度"""
            S += ",""保険者番号"""
            S += ",""保険者名"""
            S += ",""J0111"""
            S += ",""J0121"""
            S += ",""J0131"""
            S += ",""J0132"""
            S += ",""J0133"""
            S += ",""J0211"""
            S += ",""J0221"""
            S += ",""J0231"""
            S += ",""J0232"""
            S += ",""J0233"""
            S += ",""J0311"""
            S += ",""J0321"""
            S += ",""J0331"""
            S += ",""J0332"""
            S += ",""J0333"""
            S += ",""J0411"""
            S += ",""J0421"""
            S += ",""J0431"""
            S += ",""J0432"""
            S += ",""J0433"""
            S += ",""J0511"""
            S += ",""J0521"""
            S += ",""J0531"""
            S += ",""J0532"""
            S += ",""J0533"""
            S += ",""J0051"""
            S += ",""J0061"""
            S += ",""J0071"""
            ' The header has 31 quoted names, in the same column order as each data line below.
            sw.WriteLine(S)

            RS = DBJ.ExecuteSql2(SQL, -1)
            If RS.HasRows Then
                Do Until Not RS.Read
                    S = ""
                    ' The year field is whatever GetWareki2 returns for the "ggJJ年度" format,
                    ' wrapped in quotes.
                    S += """" & GetWareki2(RS("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer number is padded to three digits, for example 5 becomes "005".
                    S += "," & Val(RS("tb1_HCD")).ToString("000")
                    ' A blank name leaves the field empty. Otherwise the name is quoted with inner
                    ' quotes doubled, so a"b is written as "a""b".
                    S += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD")), """", """""") & """", "")
                    S += "," & RS("tb1_J0111")
                    S += "," & RS("tb1_J0121")
                    S += "," & RS("tb1_J0131")
                    ' The value is cut, not rounded, to eight decimals by scaling, Fix and
                    ' unscaling. For example, 1.234567891 becomes 1.23456789, and -0.123456789
                    ' becomes -0.12345678. The same rule applies to the other four columns
                    ' formatted this way.
                    S += "," & (Fix(Decimal.Parse(RS("tb1_J0132")) * 100000000) / 100000000).ToString("0.00000000")
                    S += "," & RS("tb1_J0133")
                    S += "," & RS("tb1_J0211")
                    S += "," & RS("tb1_J0221")
                    S += "," & RS("tb1_J0231")
                    S += "," & (Fix(Decimal.Parse(RS("tb1_J0232")) * 100000000) / 100000000).ToString("0.00000000")
                    S += "," & RS("tb1_J0233")
                    S += "," & RS("tb1_J0311")
                    S += "," & RS("tb1_J0321")
                    S += "," & RS("tb1_J0331")
                    S += "," & (Fix(Decimal.Parse(RS("tb1_J0332")) * 100000000) / 100000000).ToString("0.00000000")
                    S += "," & RS("tb1_J0333")
                    S += "," & RS("tb1_J0411")
                    S += "," & RS("tb1_J0421")
                    S += "," & RS("tb1_J0431")
                    S += "," & (Fix(Decimal.Parse(RS("tb1_J0432")) * 100000000) / 100000000).ToString("0.00000000")
                    S += "," & RS("tb1_J0433")
                    S += "," & RS("tb1_J0511")
                    S += "," & RS("tb1_J0521")
                    S += "," & RS("tb1_J0531")
                    S += "," & (Fix(Decimal.Parse(RS("tb1_J0532")) * 100000000) / 100000000).ToString("0.00000000")
                    S += "," & RS("tb1_J0533")
                    S += "," & RS("tb1_J0051")
                    S += "," & RS("tb1_J0061")
                    S += "," & RS("tb1_J0071")
                    sw.WriteLine(CNM_CUT(S))

                    CNT += 1
                Loop
            End If
            ' Closing here and clearing ofs stops Finally from closing the writer a second time.
            sw.Close()
            ofs = False

        Catch ex As Exception
            ' The original exception is kept as the inner exception.
            Throw New Exception("JY09011CV " & ex.Message, ex)

        Finally
            If ofs Then sw.Close()
            ' This also runs after an exception. A file with no data rows, even with its header,
            ' is removed. A partly written file with rows is kept and still counted.
            If CNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += CNT
            End If
            ' The reader is disposed whether or not the export succeeded.
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        JY09011CV = True
    End Function

End Class
