' Exports one year's JISK04 rows for one TCD into a Shift-JIS CSV file, and returns True once the
' export has finished. A single query selects the rows and chooses insurer codes in one of two
' modes. A quoted header row is written first, then one line per record, with the insurer name
' looked up in 保険者マスタ and the year and J0004 dates rendered by GetWareki2. If no record was
' written, the file is deleted. Otherwise the number of records written is added to the shared
' counter JISCNT.
Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' g選択 picks the insurer filter: 0 keeps only the HCD given in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every
    ''' HCD whose 保険者マスタ row has SEL=1, ignoring pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Any exception is rethrown with a
    ''' "JK04CV " prefix, so False is never returned to a caller.
    ''' </summary>
    Public Function JK04CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQLSTR As String
        Dim ODR As Odbc.OdbcDataReader = Nothing
        Dim W_STR, w_buf As String
        Dim FLAG As Boolean
        Dim SW As IO.StreamWriter
        ' Code page 932 is Shift-JIS, so the CSV is written in that encoding.
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim ExpCNT As Integer
        SQLSTR = ""
        W_STR = ""
        FLAG = False
        ExpCNT = 0
        SQLSTR = "SELECT " & ""
        SQLSTR &= " tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.HCD As tb1_HCD"
        SQLSTR &= ",tb1.J0011 As tb1_J0011"
        SQLSTR &= ",tb1.J0012 As tb1_J0012"
        SQLSTR &= ",tb1.J0013 As tb1_J0013"
        SQLSTR &= ",tb1.J0014 As tb1_J0014"
        SQLSTR &= ",tb1.J0021 As tb1_J0021"
        SQLSTR &= ",tb1.J0022 As tb1_J0022"
        SQLSTR &= ",tb1.J0023 As tb1_J0023"
        SQLSTR &= ",tb1.J0024 As tb1_J0024"
        SQLSTR &= ",tb1.J0051 As tb1_J0051"
        SQLSTR &= ",tb1.J0052 As tb1_J0052"
        SQLSTR &= ",tb1.J0053 As tb1_J0053"
        SQLSTR &= ",tb1.J0054 As tb1_J0054"
        SQLSTR &= ",tb1.J0081 As tb1_J0081"
        SQLSTR &= ",tb1.J0082 As tb1_J0082"
        SQLSTR &= ",tb1.J0083 As tb1_J0083"
        SQLSTR &= ",tb1.J0084 As tb1_J0084"
        SQLSTR &= ",tb1.J0091 As tb1_J0091"
        SQLSTR &= ",tb1.J0092 As tb1_J0092"
        SQLSTR &= ",tb1.J0093 As tb1_J0093"
        SQLSTR &= ",tb1.J0094 As tb1_J0094"
        SQLSTR &= ",tb1.J0031 As tb1_J0031"
        SQLSTR &= ",tb1.J0032 As tb1_J0032"
        SQLSTR &= ",tb1.J0033 As tb1_J0033"
        SQLSTR &= ",tb1.J0034 As tb1_J0034"
        SQLSTR &= ",tb1.J0061 As tb1_J0061"
        SQLSTR &= ",tb1.J0062 As tb1_J0062"
        SQLSTR &= ",tb1.J0063 As tb1_J0063"
        SQLSTR &= ",tb1.J0064 As tb1_J0064"
        SQLSTR &= ",tb1.J0101 As tb1_J0101"
        SQLSTR &= ",tb1.J0102 As tb1_J0102"
        SQLSTR &= ",tb1.J0103 As tb1_J0103"
        SQLSTR &= ",tb1.J0104 As tb1_J0104"
        SQLSTR &= ",tb1.J0111 As tb1_J0111"
        SQLSTR &= ",tb1.J0112 As tb1_J0112"
        SQLSTR &= ",tb1.J0113 As tb1_J0113"
        SQLSTR &= ",tb1.J0114 As tb1_J0114"
        SQLSTR &= ",tb1.J0041 As tb1_J0041"
        SQLSTR &= ",tb1.J0042 As tb1_J0042"
        SQLSTR &= ",tb1.J0043 As tb1_J0043"
        SQLSTR &= ",tb1.J0044 As tb1_J0044"
        SQLSTR &= ",tb1.J0002 As tb1_J0002"
        SQLSTR &= ",tb1.J0003 As tb1_J0003"
        SQLSTR &= ",tb1.J0004 As tb1_J0004"
        SQLSTR &= ",tb1.J0151 As tb1_J0151"
        SQLSTR &= ",tb1.J0152 As tb1_J0152"
        SQLSTR &= ",tb1.J0153 As tb1_J0153"
        SQLSTR &= ",tb1.J0154 As tb1_J0154"
        SQLSTR &= " from JISK04 As tb1 "

        ' NENDO is compared as a quoted string, and each apostrophe in pﾈﾝﾄﾞ is doubled so it
        ' cannot close the literal.
        SQLSTR &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        ' Val turns the text into a number placed unquoted in the SQL, for example "13" becomes
        ' 13; text with no leading digits becomes 0.
        SQLSTR &= " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        ' AND binds tighter than OR, so this reads (HCD=p AND g=0) OR (SEL=1 AND g=1). For
        ' example, g選択=0 with "5" gives only HCD 5, while a g選択 of 2 matches no rows. Either way,
        ' HCD must be between 1 and 887.
        SQLSTR &= " and " & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 or " & " (select SEL from 保険者マスタ where TCD=tb1.TCD " & " and " & " HCD=tb1.HCD)=1" & "  and  " & g選択 & "=1))" & " and tb1.HCD between 001 and 887 "



        SQLSTR &= " ORDER BY " & "tb1.NENDO ASC , tb1.HCD ASC "
        JK04CV = False
        ' The writer is opened before Try, with append False, so an existing file is overwritten.
        ' FLAG records that it is still open, so Finally can close it after an exception.
        SW = New IO.StreamWriter(pPATH, False, sjis)
        FLAG = True
        Try
            w_buf = ""
            ' The header has 50 quoted names, matching the 50 fields built for each row below; the
            ' J0004 column is headed J0004_5_6.
            w_buf &= """年度"""
            w_buf &= ",""保険者番号"""
            w_buf &= ",""保険者名"""
            w_buf &= ",""J0011"""
            w_buf &= ",""J0012"""
            w_buf &= ",""J0013"""
            w_buf &= ",""J0014"""
            w_buf &= ",""J0021"""
            w_buf &= ",""J0022"""
            w_buf &= ",""J0023"""
            w_buf &= ",""J0024"""
            w_buf &= ",""J0051"""
            w_buf &= ",""J0052"""
            w_buf &= ",""J0053"""
            w_buf &= ",""J0054"""
            w_buf &= ",""J0081"""
            w_buf &= ",""J0082"""
            w_buf &= ",""J0083"""
            w_buf &= ",""J0084"""
            w_buf &= ",""J0091"""
            w_buf &= ",""J0092"""
            w_buf &= ",""J0093"""
            w_buf &= ",""J0094"""
            w_buf &= ",""J0031"""
            w_buf &= ",""J0032"""
            w_buf &= ",""J0033"""
            w_buf &= ",""J0034"""
            w_buf &= ",""J0061"""
            w_buf &= ",""J0062"""
            w_buf &= ",""J0063"""
            w_buf &= ",""J0064"""
            w_buf &= ",""J0101"""
            w_buf &= ",""J0102"""
            w_buf &= ",""J0103"""
            w_buf &= ",""J0104"""
            w_buf &= ",""J0111"""
            w_buf &= ",""J0112"""
            w_buf &= ",""J0113"""
            w_buf &= ",""J0114"""
            w_buf &= ",""J0041"""
            w_buf &= ",""J0042"""
            w_buf &= ",""J0043"""
            w_buf &= ",""J0044"""
            w_buf &= ",""J0002"""
            w_buf &= ",""J0003"""
            w_buf &= ",""J0004_5_6"""
            w_buf &= ",""J0151"""
            w_buf &= ",""J0152"""
            w_buf &= ",""J0153"""
            w_buf &= ",""J0154"""

            SW.WriteLine(w_buf)

            ODR = DBJ.ExecuteSql2(SQLSTR, -1)
            If ODR.HasRows Then
                Do While ODR.Read
                    W_STR = ""
                    ' GetWareki2 formats NENDO with the pattern ggJJ年度, and the result is quoted.
                    W_STR &= """" & GetWareki2(ODR("tb1_NENDO"), "ggJJ年度") & """"     '年度
                    ' The code is padded to three digits, for example 7 becomes "007", and is
                    ' written unquoted.
                    W_STR &= "," & Val(ODR("tb1_HCD")).ToString("000")            '保険者番号	
                    ' Refer is called twice with the same condition: once to test for an empty
                    ' result and once to write the quoted name. An empty name leaves the field
                    ' empty.
                    W_STR &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & ODR("tb1_TCD") & " AND " & "HCD" & "=" & ODR("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & ODR("tb1_TCD") & " AND " & "HCD" & "=" & ODR("tb1_HCD")) & """", "")  '保険者名	
                    ' These J columns are appended as they come from the reader, without quotes.
                    W_STR &= "," & ODR("tb1_J0011")
                    W_STR &= "," & ODR("tb1_J0012")
                    W_STR &= "," & ODR("tb1_J0013")
                    W_STR &= "," & ODR("tb1_J0014")
                    W_STR &= "," & ODR("tb1_J0021")
                    W_STR &= "," & ODR("tb1_J0022")
                    W_STR &= "," & ODR("tb1_J0023")
                    W_STR &= "," & ODR("tb1_J0024")
                    W_STR &= "," & ODR("tb1_J0051")
                    W_STR &= "," & ODR("tb1_J0052")
                    W_STR &= "," & ODR("tb1_J0053")
                    W_STR &= "," & ODR("tb1_J0054")
                    W_STR &= "," & ODR("tb1_J0081")
                    W_STR &= "," & ODR("tb1_J0082")
                    W_STR &= "," & ODR("tb1_J0083")
                    W_STR &= "," & ODR("tb1_J0084")
                    W_STR &= "," & ODR("tb1_J0091")
                    W_STR &= "," & ODR("tb1_J0092")
                    W_STR &= "," & ODR("tb1_J0093")
                    W_STR &= "," & ODR("tb1_J0094")
                    W_STR &= "," & ODR("tb1_J0031")
                    W_STR &= "," & ODR("tb1_J0032")
                    W_STR &= "," & ODR("tb1_J0033")
                    W_STR &= "," & ODR("tb1_J0034")
                    W_STR &= "," & ODR("tb1_J0061")
                    W_STR &= "," & ODR("tb1_J0062")
                    W_STR &= "," & ODR("tb1_J0063")
                    W_STR &= "," & ODR("tb1_J0064")
                    W_STR &= "," & ODR("tb1_J0101")
                    W_STR &= "," & ODR("tb1_J0102")
                    W_STR &= "," & ODR("tb1_J0103")
                    W_STR &= "," & ODR("tb1_J0104")
                    W_STR &= "," & ODR("tb1_J0111")
                    W_STR &= "," & ODR("tb1_J0112")
                    W_STR &= "," & ODR("tb1_J0113")
                    W_STR &= "," & ODR("tb1_J0114")
                    W_STR &= "," & ODR("tb1_J0041")
                    W_STR &= "," & ODR("tb1_J0042")
                    W_STR &= "," & ODR("tb1_J0043")
                    W_STR &= "," & ODR("tb1_J0044")
                    ' Text columns are quoted only when they are non-null and non-empty; otherwise
                    ' the field stays empty between its commas.
                    W_STR &= "," & If(Not IsDBNull(ODR("tb1_J0002")) AndAlso ODR("tb1_J0002").Length > 0, """" & ODR("tb1_J0002") & """", "")
                    W_STR &= "," & If(Not IsDBNull(ODR("tb1_J0003")) AndAlso ODR("tb1_J0003").Length > 0, """" & ODR("tb1_J0003") & """", "")
                    ' A null J0004 is written as a fixed blank date template, so the column always
                    ' holds a quoted value.
                    If Not IsDBNull(ODR("tb1_J0004")) Then
                        W_STR &= ",""" & GetWareki2(ODR("tb1_J0004"), "ggJJ年ZM月ZD日") & """"
                    Else
                        W_STR &= ",""　　  年  月  日"""
                    End If
                    W_STR &= "," & If(Not IsDBNull(ODR("tb1_J0151")) AndAlso ODR("tb1_J0151").Length > 0, """" & ODR("tb1_J0151") & """", "")
                    W_STR &= "," & If(Not IsDBNull(ODR("tb1_J0152")) AndAlso ODR("tb1_J0152").Length > 0, """" & ODR("tb1_J0152") & """", "")
                    W_STR &= "," & If(Not IsDBNull(ODR("tb1_J0153")) AndAlso ODR("tb1_J0153").Length > 0, """" & ODR("tb1_J0153") & """", "")
                    W_STR &= "," & If(Not IsDBNull(ODR("tb1_J0154")) AndAlso ODR("tb1_J0154").Length > 0, """" & ODR("tb1_J0154") & """", "")


                    ' CNM_CUT is applied to data lines only, never to the header.
                    SW.WriteLine(CNM_CUT(W_STR))
                    ExpCNT = ExpCNT + 1
                Loop
            End If
            ' FLAG is cleared after a normal close, so Finally does not close the writer a second
            ' time.
            SW.Close()
            FLAG = False
        Catch ex As Exception
            Throw New Exception("JK04CV " & ex.Message, ex)
        Finally
            If FLAG Then
                SW.Close()
            End If
            ' With zero rows the header-only file is removed. After an exception part-way through,
            ' rows already written stay in the file and are still added to JISCNT.
            If ExpCNT = 0 And IO.File.Exists(pPATH) Then  'N(ゼロ)のときファイルが有れば削除する
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + ExpCNT
            End If
            ' The reader is disposed here on every path, including when the query or a row fails.
            If ODR IsNot Nothing Then ODR.Dispose()
        End Try
        ' This is reached only when no exception was raised, so the result is True on every normal
        ' return, even if the file was deleted.
        JK04CV = True

    End Function
End Class
