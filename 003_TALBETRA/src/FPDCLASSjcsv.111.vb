' Exports rows from two tables, JISY10A and JISY10B, to CSV files encoded in code page 932
' (Shift_JIS), with one method per table and otherwise identical logic. Each method builds a
' SELECT filtered by year, prefecture code and either one insurer number or every insurer flagged
' in 保険者マスタ. It writes a quoted header line, then streams the reader's rows out as CSV lines
' passed through CNM_CUT. For each row the insurer name is looked up with Refer, and five columns
' are truncated to eight decimals. A file that ends with no data rows is deleted; otherwise its
' row count is added to the shared JISCNT counter.
Option Strict Off
Imports System.IO
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FPDCLASSjcsv

    '共通関数

#Region "市区町村データ(csv)"
    '市区町村データ(介護（保険者分）低所得者利用負担段階)
    Public Function JY09005CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Writes JISY10A rows for year pﾈﾝﾄﾞ and prefecture pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ to pPATH. g選択 = 0
        ' exports only insurer pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and g選択 = 1 exports every insurer whose 保険者マスタ SEL is
        ' 1.
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strItem As String = ""
        ' Stays True while the writer is open but not yet closed on the normal path, so Finally
        ' closes it only after an exception.
        Dim FileOpen As Boolean = False
        ' Counts data rows only, not the header; Finally uses it to decide whether the file is
        ' kept and what is added to JISCNT.
        Dim mcnt As Integer = 0

        ' The tb1_ aliases are the names RS.Item reads below, and the J columns are selected in
        ' the same order as the CSV header.
        strSQL = "SELECT "
        strSQL += " tb1.TCD As tb1_TCD"
        strSQL += ",tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.HCD As tb1_HCD"
        strSQL += ",tb1.J0111 As tb1_J0111"
        strSQL += ",tb1.J0121 As tb1_J0121"
        strSQL += ",tb1.J0131 As tb1_J0131"
        strSQL += ",tb1.J0132 As tb1_J0132"
        strSQL += ",tb1.J0133 As tb1_J0133"
        strSQL += ",tb1.J0211 As tb1_J0211"
        strSQL += ",tb1.J0221 As tb1_J0221"
        strSQL += ",tb1.J0231 As tb1_J0231"
        strSQL += ",tb1.J0232 As tb1_J0232"
        strSQL += ",tb1.J0233 As tb1_J0233"
        strSQL += ",tb1.J0311 As tb1_J0311"
        strSQL += ",tb1.J0321 As tb1_J0321"
        strSQL += ",tb1.J0331 As tb1_J0331"
        strSQL += ",tb1.J0332 As tb1_J0332"
        strSQL += ",tb1.J0333 As tb1_J0333"
        strSQL += ",tb1.J0411 As tb1_J0411"
        strSQL += ",tb1.J0421 As tb1_J0421"
        strSQL += ",tb1.J0431 As tb1_J0431"
        strSQL += ",tb1.J0432 As tb1_J0432"
        strSQL += ",tb1.J0433 As tb1_J0433"
        strSQL += ",tb1.J0511 As tb1_J0511"
        strSQL += ",tb1.J0521 As tb1_J0521"
        strSQL += ",tb1.J0531 As tb1_J0531"
        strSQL += ",tb1.J0532 As tb1_J0532"
        strSQL += ",tb1.J0533 As tb1_J0533"
        strSQL += " from JISY10A As tb1 "

        ' The year is quoted with its single quotes doubled, while the prefecture and insurer
        ' codes go through Val, so "012" becomes 12 and non-numeric text becomes 0. AND binds
        ' tighter than OR, so the inner group reads (HCD = insurer AND g選択 = 0) OR (SEL = 1 AND
        ' g選択 = 1); any other g選択 value matches no rows.
        strSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " & " (" & _
        "(" & "tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & " " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1" & _
        ")" & ")"

        ' 001 is a numeric literal, so this keeps HCD between 1 and 299 in both selection modes.
        strSQL += " and tb1.HCD between 001 and 299 "

        ' Rows come out by year, then by insurer number, which is the order the CSV lines are
        ' written in.
        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Failures are rethrown below, so the only value a caller ever receives is the True set at
        ' the end.
        JY09005CV = False

        Dim objFS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Passing False overwrites any existing file. The writer is created before Try, so a
        ' failure here propagates without the wrapping and cleanup below.
        Dim objSW As New System.IO.StreamWriter(pPATH, False, objFS)
        FileOpen = True

        Try
            strItem = ""
            ' The header has 28 quoted columns: year, insurer number, insurer name, then the 25 J
            ' columns in the same order as each data row.
            strItem += """" & "年度" & """"
            strItem += "," & """" & "保険者番号" & """"
            strItem += "," & """" & "保険者名" & """"
            strItem += "," & """" & "J0111" & """"
            strItem += "," & """" & "J0121" & """"
            strItem += "," & """" & "J0131" & """"
            strItem += "," & """" & "J0132" & """"
            strItem += "," & """" & "J0133" & """"
            strItem += "," & """" & "J0211" & """"
            strItem += "," & """" & "J0221" & """"
            strItem += "," & """" & "J0231" & """"
            strItem += "," & """" & "J0232" & """"
            strItem += "," & """" & "J0233" & """"
            strItem += "," & """" & "J0311" & """"
            strItem += "," & """" & "J0321" & """"
            strItem += "," & """" & "J0331" & """"
            strItem += "," & """" & "J0332" & """"
            strItem += "," & """" & "J0333" & """"
            strItem += "," & """" & "J0411" & """"
            strItem += "," & """" & "J0421" & """"
            strItem += "," & """" & "J0431" & """"
            strItem += "," & """" & "J0432" & """"
            strItem += "," & """" & "J0433" & """"
            strItem += "," & """" & "J0511" & """"
            strItem += "," & """" & "J0521" & """"
            strItem += "," & """" & "J0531" & """"
            strItem += "," & """" & "J0532" & """"
            strItem += "," & """" & "J0533" & """"
            objSW.WriteLine(strItem)

            ' The query runs after the header is written, so if it fails or returns nothing, mcnt
            ' stays 0 and Finally deletes the header-only file.
            RS = DBJ.ExecuteSql2(strSQL, -1)

            If RS.HasRows Then

                ' Repeats until Read returns False, writing one CSV line per row.
                Do Until RS.Read <> True

                    strItem = ""
                    ' The stored year is converted by GetWareki2 with the format ggJJ年度 and
                    ' quoted.
                    strItem += """" & GetWareki2(CStr(RS.Item("tb1_NENDO")), "ggJJ年度") & """"
                    ' The insurer number is written unquoted and zero-padded to three digits, for
                    ' example 12 becomes 012.
                    strItem += "," & Val(RS.Item("tb1_HCD")).ToString("000")
                    ' Refer is called once to test for a name and again to take it. A non-empty
                    ' name is quoted with embedded quotes doubled, so a"b becomes "a""b"; an empty
                    ' result gives an empty unquoted field.
                    strItem += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS.Item("tb1_HCD")), """", """""") & """", "")

                    strItem += "," & RS.Item("tb1_J0111")
                    strItem += "," & RS.Item("tb1_J0121")
                    strItem += "," & RS.Item("tb1_J0131")
                    ' Truncates toward zero at eight decimals instead of rounding: 0.123456789 ×
                    ' 100000000 = 12345678.9, Fix gives 12345678, and dividing back gives
                    ' 0.12345678. The same holds for -0.123456789, which becomes -0.12345678.
                    ' Option Strict Off lets the Object from RS.Item be passed to Decimal.Parse,
                    ' so the value must parse as a decimal, or the exception is wrapped below.
                    strItem += "," & (Fix(Decimal.Parse(RS.Item("tb1_J0132")) * 100000000) / 100000000).ToString("0.00000000")
                    strItem += "," & RS.Item("tb1_J0133")
                    strItem += "," & RS.Item("tb1_J0211")
                    strItem += "," & RS.Item("tb1_J0221")
                    strItem += "," & RS.Item("tb1_J0231")
                    strItem += "," & (Fix(Decimal.Parse(RS.Item("tb1_J0232")) * 100000000) / 100000000).ToString("0.00000000")
                    strItem += "," & RS.Item("tb1_J0233")
                    strItem += "," & RS.Item("tb1_J0311")
                    strItem += "," & RS.Item("tb1_J0321")
                    strItem += "," & RS.Item("tb1_J0331")
                    strItem += "," & (Fix(Decimal.Parse(RS.Item("tb1_J0332")) * 100000000) / 100000000).ToString("0.00000000")
                    strItem += "," & RS.Item("tb1_J0333")
                    strItem += "," & RS.Item("tb1_J0411")
                    strItem += "," & RS.Item("tb1_J0421")
                    strItem += "," & RS.Item("tb1_J0431")
                    strItem += "," & (Fix(Decimal.Parse(RS.Item("tb1_J0432")) * 100000000) / 100000000).ToString("0.00000000")
                    strItem += "," & RS.Item("tb1_J0433")
                    strItem += "," & RS.Item("tb1_J0511")
                    strItem += "," & RS.Item("tb1_J0521")
                    strItem += "," & RS.Item("tb1_J0531")
                    strItem += "," & (Fix(Decimal.Parse(RS.Item("tb1_J0532")) * 100000000) / 100000000).ToString("0.00000000")
                    strItem += "," & RS.Item("tb1_J0533")
                    ' Only data lines pass through CNM_CUT; the header is written as built.
                    objSW.WriteLine(CNM_CUT(strItem))

                    mcnt += 1

                Loop

            End If

            ' Closing here and clearing FileOpen keeps Finally from closing the writer a second
            ' time.
            objSW.Close()
            FileOpen = False

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("JY09005CV " & ex.Message, ex)
        Finally
            If FileOpen = True Then
                objSW.Close()
            End If
            ' This also runs after an exception. With no rows written, the file is removed and
            ' JISCNT is left unchanged. With rows written, the file stays and its row count is
            ' added to the class-level JISCNT.
            If mcnt = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT += mcnt
            End If

            ' RS is still Nothing if the exception occurred before ExecuteSql2 returned.
            If Not (RS Is Nothing) Then
                RS.Dispose()
            End If
        End Try

        JY09005CV = True

    End Function

    '市区町村データ(介護（国保組合）高額医療・高額介護合算制度)
    Public Function JY09006CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Performs the same export as JY09005CV but reads JISY10B. The filter, column layout,
        ' formatting and cleanup match line for line, so a layout change made to only one of them
        ' leaves the two CSVs out of step.
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strItem As String = ""
        Dim FileOpen As Boolean = False
        Dim mcnt As Integer = 0

        strSQL = "SELECT "
        strSQL += " tb1.TCD As tb1_TCD"
        strSQL += ",tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.HCD As tb1_HCD"
        strSQL += ",tb1.J0111 As tb1_J0111"
        strSQL += ",tb1.J0121 As tb1_J0121"
        strSQL += ",tb1.J0131 As tb1_J0131"
        strSQL += ",tb1.J0132 As tb1_J0132"
        strSQL += ",tb1.J0133 As tb1_J0133"
        strSQL += ",tb1.J0211 As tb1_J0211"
        strSQL += ",tb1.J0221 As tb1_J0221"
        strSQL += ",tb1.J0231 As tb1_J0231"
        strSQL += ",tb1.J0232 As tb1_J0232"
        strSQL += ",tb1.J0233 As tb1_J0233"
        strSQL += ",tb1.J0311 As tb1_J0311"
        strSQL += ",tb1.J0321 As tb1_J0321"
        strSQL += ",tb1.J0331 As tb1_J0331"
        strSQL += ",tb1.J0332 As tb1_J0332"
        strSQL += ",tb1.J0333 As tb1_J0333"
        strSQL += ",tb1.J0411 As tb1_J0411"
        strSQL += ",tb1.J0421 As tb1_J0421"
        strSQL += ",tb1.J0431 As tb1_J0431"
        strSQL += ",tb1.J0432 As tb1_J0432"
        strSQL += ",tb1.J0433 As tb1_J0433"
        strSQL += ",tb1.J0511 As tb1_J0511"
        strSQL += ",tb1.J0521 As tb1_J0521"
        strSQL += ",tb1.J0531 As tb1_J0531"
        strSQL += ",tb1.J0532 As tb1_J0532"
        strSQL += ",tb1.J0533 As tb1_J0533"
        ' The source table is the only difference in the query from JY09005CV.
        strSQL += " from JISY10B As tb1 "

        ' Uses the same rule as JY09005CV: g選択 0 selects the single insurer, 1 selects insurers
        ' whose SEL is 1, and any other value selects nothing.
        strSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " & " (" & _
        "(" & "tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & " " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1" & _
        ")" & ")"

        strSQL += " and tb1.HCD between 001 and 299 "

        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY09006CV = False

        Dim objFS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objSW As New System.IO.StreamWriter(pPATH, False, objFS)
        FileOpen = True

        Try
            strItem = ""
            strItem += """" & "年度" & """"
            strItem += "," & """" & "保険者番号" & """"
            strItem += "," & """" & "保険者名" & """"
            strItem += "," & """" & "J0111" & """"
            strItem += "," & """" & "J0121" & """"
            strItem += "," & """" & "J0131" & """"
            strItem += "," & """" & "J0132" & """"
            strItem += "," & """" & "J0133" & """"
            strItem += "," & """" & "J0211" & """"
            strItem += "," & """" & "J0221" & """"
            strItem += "," & """" & "J0231" & """"
            strItem += "," & """" & "J0232" & """"
            strItem += "," & """" & "J0233" & """"
            strItem += "," & """" & "J0311" & """"
            strItem += "," & """" & "J0321" & """"
            strItem += "," & """" & "J0331" & """"
            strItem += "," & """" & "J0332" & """"
            strItem += "," & """" & "J0333" & """"
            strItem += "," & """" & "J0411" & """"
            strItem += "," & """" & "J0421" & """"
            strItem += "," & """" & "J0431" & """"
            strItem += "," & """" & "J0432" & """"
            strItem += "," & """" & "J0433" & """"
            strItem += "," & """" & "J0511" & """"
            strItem += "," & """" & "J0521" & """"
            strItem += "," & """" & "J0531" & """"
            strItem += "," & """" & "J0532" & """"
            strItem += "," & """" & "J0533" & """"
            objSW.WriteLine(strItem)

            ' If this fails, the header-only file is deleted in Finally because mcnt is still 0.
            RS = DBJ.ExecuteSql2(strSQL, -1)

            If RS.HasRows Then

                Do Until RS.Read <> True

                    strItem = ""
                    strItem += """" & GetWareki2(CStr(RS.Item("tb1_NENDO")), "ggJJ年度") & """"
                    strItem += "," & Val(RS.Item("tb1_HCD")).ToString("000")
                    strItem += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS.Item("tb1_HCD")), """", """""") & """", "")

                    strItem += "," & RS.Item("tb1_J0111")
                    strItem += "," & RS.Item("tb1_J0121")
                    strItem += "," & RS.Item("tb1_J0131")
                    ' Uses the same eight-decimal truncation toward zero as in JY09005CV; this
                    ' applies to the five J0xx2 columns.
                    strItem += "," & (Fix(Decimal.Parse(RS.Item("tb1_J0132")) * 100000000) / 100000000).ToString("0.00000000")
                    strItem += "," & RS.Item("tb1_J0133")
                    strItem += "," & RS.Item("tb1_J0211")
                    strItem += "," & RS.Item("tb1_J0221")
                    strItem += "," & RS.Item("tb1_J0231")
                    strItem += "," & (Fix(Decimal.Parse(RS.Item("tb1_J0232")) * 100000000) / 100000000).ToString("0.00000000")
                    strItem += "," & RS.Item("tb1_J0233")
                    strItem += "," & RS.Item("tb1_J0311")
                    strItem += "," & RS.Item("tb1_J0321")
                    strItem += "," & RS.Item("tb1_J0331")
                    strItem += "," & (Fix(Decimal.Parse(RS.Item("tb1_J0332")) * 100000000) / 100000000).ToString("0.00000000")
                    strItem += "," & RS.Item("tb1_J0333")
                    strItem += "," & RS.Item("tb1_J0411")
                    strItem += "," & RS.Item("tb1_J0421")
                    strItem += "," & RS.Item("tb1_J0431")
                    strItem += "," & (Fix(Decimal.Parse(RS.Item("tb1_J0432")) * 100000000) / 100000000).ToString("0.00000000")
                    strItem += "," & RS.Item("tb1_J0433")
                    strItem += "," & RS.Item("tb1_J0511")
                    strItem += "," & RS.Item("tb1_J0521")
                    strItem += "," & RS.Item("tb1_J0531")
                    strItem += "," & (Fix(Decimal.Parse(RS.Item("tb1_J0532")) * 100000000) / 100000000).ToString("0.00000000")
                    strItem += "," & RS.Item("tb1_J0533")
                    ' As in JY09005CV, only data lines pass through CNM_CUT.
                    objSW.WriteLine(CNM_CUT(strItem))

                    mcnt += 1

                Loop

            End If

            objSW.Close()
            FileOpen = False

        Catch ex As Exception
            ' The message prefix names this method, so failures from the two exports can be told
            ' apart.
            Throw New Exception("JY09006CV " & ex.Message, ex)
        Finally
            If FileOpen = True Then
                objSW.Close()
            End If
            ' Uses the same keep-or-delete rule as JY09005CV, and the row count is added to the
            ' JISCNT total that both exports share.
            If mcnt = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT += mcnt
            End If

            If Not (RS Is Nothing) Then
                RS.Dispose()
            End If
        End Try

        ' The result is True whenever the method returns normally, since every failure is
        ' rethrown.
        JY09006CV = True

    End Function

#End Region

End Class
