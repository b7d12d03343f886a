' Writes one CSV file for one fiscal year and one prefecture code, using code page 932: a quoted
' header row, then one line per JISY12 row that passes the filter, with the insurer name looked up
' per row. The function builds the SQL first, opens the writer, writes the header, then runs the
' query through DBJ.ExecuteSql2 and appends each row through CNM_CUT while counting it. The
' Finally block always decides the file's fate: it closes the writer if it is still open, deletes
' the file when no data row was written, and otherwise adds the count to JISCNT.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Partial Public Class FPDCLASSjcsv
    '--------------------------------------------------------
    '   JISY11CSV作成
    '--------------------------------------------------------
    Public Function JY11CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays Nothing until the query has run, so the Finally block checks it before disposing;
        ' a failure while writing the header leaves nothing to dispose.
        Dim sqlData As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim wrStr As String = ""
        ' True only while the writer is open and not yet closed on the normal path, so that the
        ' Finally block closes it exactly once.
        Dim openFLAG As Boolean = False
        ' Number of data rows written; zero at the Finally block means the file is deleted and
        ' JISCNT is left unchanged.
        Dim outCNT As Integer = 0
        '*************************************************
        sqlstr = "SELECT "
        ' The order of this column list must match the header block and the row-writing block
        ' below one to one, so adding or moving a J column means editing all three places.
        sqlstr = sqlstr & " tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ",tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ",tb1.HCD As tb1_HCD"
        sqlstr = sqlstr & ",tb1.J0011 As tb1_J0011"
        sqlstr = sqlstr & ",tb1.J0012 As tb1_J0012"
        sqlstr = sqlstr & ",tb1.J0013 As tb1_J0013"
        sqlstr = sqlstr & ",tb1.J0021 As tb1_J0021"
        sqlstr = sqlstr & ",tb1.J0023 As tb1_J0023"
        sqlstr = sqlstr & ",tb1.J0031 As tb1_J0031"
        sqlstr = sqlstr & ",tb1.J0032 As tb1_J0032"
        sqlstr = sqlstr & ",tb1.J0033 As tb1_J0033"
        sqlstr = sqlstr & ",tb1.J0224 As tb1_J0224"
        sqlstr = sqlstr & ",tb1.J0229 As tb1_J0229"
        sqlstr = sqlstr & ",tb1.J0230 As tb1_J0230"
        sqlstr = sqlstr & ",tb1.J0233 As tb1_J0233"
        sqlstr = sqlstr & ",tb1.J0234 As tb1_J0234"
        sqlstr = sqlstr & ",tb1.J0235 As tb1_J0235"
        sqlstr = sqlstr & ",tb1.J0236 As tb1_J0236"
        sqlstr = sqlstr & ",tb1.J0237 As tb1_J0237"
        sqlstr = sqlstr & ",tb1.J0238 As tb1_J0238"
        sqlstr = sqlstr & ",tb1.J0807 As tb1_J0807"
        sqlstr = sqlstr & ",tb1.J0226 As tb1_J0226"
        sqlstr = sqlstr & ",tb1.J0228 As tb1_J0228"
        sqlstr = sqlstr & ",tb1.J0239 As tb1_J0239"
        sqlstr = sqlstr & ",tb1.J0801 As tb1_J0801"
        sqlstr = sqlstr & ",tb1.J0804 As tb1_J0804"
        sqlstr = sqlstr & ",tb1.J0240 As tb1_J0240"
        sqlstr = sqlstr & ",tb1.J0371 As tb1_J0371"
        sqlstr = sqlstr & ",tb1.J0376 As tb1_J0376"
        sqlstr = sqlstr & ",tb1.J0377 As tb1_J0377"
        sqlstr = sqlstr & ",tb1.J0372 As tb1_J0372"
        sqlstr = sqlstr & ",tb1.J0361 As tb1_J0361"
        sqlstr = sqlstr & ",tb1.J0362 As tb1_J0362"
        sqlstr = sqlstr & ",tb1.J0351 As tb1_J0351"
        sqlstr = sqlstr & ",tb1.J0352 As tb1_J0352"
        sqlstr = sqlstr & ",tb1.J0341 As tb1_J0341"
        sqlstr = sqlstr & ",tb1.J0342 As tb1_J0342"
        sqlstr = sqlstr & ",tb1.J0331 As tb1_J0331"
        sqlstr = sqlstr & ",tb1.J0332 As tb1_J0332"
        sqlstr = sqlstr & ",tb1.J0291 As tb1_J0291"
        sqlstr = sqlstr & ",tb1.J0292 As tb1_J0292"
        sqlstr = sqlstr & ",tb1.J0281 As tb1_J0281"
        sqlstr = sqlstr & ",tb1.J0282 As tb1_J0282"
        sqlstr = sqlstr & ",tb1.J0271 As tb1_J0271"
        sqlstr = sqlstr & ",tb1.J0272 As tb1_J0272"
        sqlstr = sqlstr & ",tb1.J0261 As tb1_J0261"
        sqlstr = sqlstr & ",tb1.J0262 As tb1_J0262"
        sqlstr = sqlstr & ",tb1.J0251 As tb1_J0251"
        sqlstr = sqlstr & ",tb1.J0252 As tb1_J0252"
        sqlstr = sqlstr & ",tb1.J0241 As tb1_J0241"
        sqlstr = sqlstr & ",tb1.J0242 As tb1_J0242"
        sqlstr = sqlstr & ",tb1.J0051 As tb1_J0051"
        sqlstr = sqlstr & ",tb1.J0056 As tb1_J0056"
        sqlstr = sqlstr & ",tb1.J0057 As tb1_J0057"
        sqlstr = sqlstr & ",tb1.J0052 As tb1_J0052"
        sqlstr = sqlstr & ",tb1.J0151 As tb1_J0151"
        sqlstr = sqlstr & ",tb1.J0152 As tb1_J0152"
        sqlstr = sqlstr & ",tb1.J0601 As tb1_J0601"
        sqlstr = sqlstr & ",tb1.J0606 As tb1_J0606"
        sqlstr = sqlstr & ",tb1.J0607 As tb1_J0607"
        sqlstr = sqlstr & ",tb1.J0602 As tb1_J0602"
        sqlstr = sqlstr & ",tb1.J0061 As tb1_J0061"
        sqlstr = sqlstr & ",tb1.J0062 As tb1_J0062"
        sqlstr = sqlstr & ",tb1.J0064 As tb1_J0064"
        sqlstr = sqlstr & ",tb1.J0065 As tb1_J0065"
        sqlstr = sqlstr & ",tb1.J0071 As tb1_J0071"
        sqlstr = sqlstr & ",tb1.J0072 As tb1_J0072"
        sqlstr = sqlstr & ",tb1.J0073 As tb1_J0073"
        sqlstr = sqlstr & ",tb1.J0075 As tb1_J0075"
        sqlstr = sqlstr & ",tb1.J0081 As tb1_J0081"
        sqlstr = sqlstr & ",tb1.J0082 As tb1_J0082"
        sqlstr = sqlstr & ",tb1.J0084 As tb1_J0084"
        sqlstr = sqlstr & ",tb1.J0085 As tb1_J0085"

        sqlstr = sqlstr & " from JISY12 As tb1 "
        ' The year is quoted with single quotes doubled, while the prefecture and insurer codes
        ' pass through Val, so "12" gives 12 and "abc" gives 0. g選択 is pasted in as a literal,
        ' which picks one branch. With 0 the row must have the given HCD, e.g. "305" gives HCD=305
        ' and 0=0, and the other branch ends in 0=1. With 1 the row's insurer master entry must
        ' have SEL=1. Any other value makes both branches false and yields no rows.
        sqlstr = sqlstr & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
            & " and " _
            & " tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " _
            & " and " _
            & " (" _
            & "(tb1.HCD=" & CStr(Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) & " " _
            & " and " _
            & " " & CStr(g選択) & "=0 " _
            & "or " _
            & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
            & " and " _
            & " HCD=tb1.HCD)=1 " _
            & " and " _
            & " " & CStr(g選択) & "=1))" _
            & " and tb1.HCD between 300 and 887" _
            & " and tb1.DIV =00"
        ' Rows come out by year, then by ascending insurer number.
        sqlstr = sqlstr & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        '*************************************************

        JY11CV = False

        '文字コードを指定する
        Dim enc As Encoding = Encoding.GetEncoding(932)
        'ファイル書込
        Dim sw As New StreamWriter(pPATH, False, enc)
        ' The writer was opened with append set to False, so any existing file at pPATH has been
        ' truncated; from here on the Finally block is responsible for closing it.
        openFLAG = True
        Try
            '*** タイトル
            wrStr = ""
            ' The file has three leading columns (year, insurer number, insurer name), then one
            ' quoted J column title per selected field, in the same order as the SELECT list.
            wrStr = wrStr & """年度"""
            wrStr = wrStr & ",""保険者番号"""
            wrStr = wrStr & ",""保険者名"""
            wrStr = wrStr & ",""J0011"""
            wrStr = wrStr & ",""J0012"""
            wrStr = wrStr & ",""J0013"""
            wrStr = wrStr & ",""J0021"""
            wrStr = wrStr & ",""J0023"""
            wrStr = wrStr & ",""J0031"""
            wrStr = wrStr & ",""J0032"""
            wrStr = wrStr & ",""J0033"""
            wrStr = wrStr & ",""J0224"""
            wrStr = wrStr & ",""J0229"""
            wrStr = wrStr & ",""J0230"""
            wrStr = wrStr & ",""J0233"""
            wrStr = wrStr & ",""J0234"""
            wrStr = wrStr & ",""J0235"""
            wrStr = wrStr & ",""J0236"""
            wrStr = wrStr & ",""J0237"""
            wrStr = wrStr & ",""J0238"""
            wrStr = wrStr & ",""J0807"""
            wrStr = wrStr & ",""J0226"""
            wrStr = wrStr & ",""J0228"""
            wrStr = wrStr & ",""J0239"""
            wrStr = wrStr & ",""J0801"""
            wrStr = wrStr & ",""J0804"""
            wrStr = wrStr & ",""J0240"""
            wrStr = wrStr & ",""J0371"""
            wrStr = wrStr & ",""J0376"""
            wrStr = wrStr & ",""J0377"""
            wrStr = wrStr & ",""J0372"""
            wrStr = wrStr & ",""J0361"""
            wrStr = wrStr & ",""J0362"""
            wrStr = wrStr & ",""J0351"""
            wrStr = wrStr & ",""J0352"""
            wrStr = wrStr & ",""J0341"""
            wrStr = wrStr & ",""J0342"""
            wrStr = wrStr & ",""J0331"""
            wrStr = wrStr & ",""J0332"""
            wrStr = wrStr & ",""J0291"""
            wrStr = wrStr & ",""J0292"""
            wrStr = wrStr & ",""J0281"""
            wrStr = wrStr & ",""J0282"""
            wrStr = wrStr & ",""J0271"""
            wrStr = wrStr & ",""J0272"""
            wrStr = wrStr & ",""J0261"""
            wrStr = wrStr & ",""J0262"""
            wrStr = wrStr & ",""J0251"""
            wrStr = wrStr & ",""J0252"""
            wrStr = wrStr & ",""J0241"""
            wrStr = wrStr & ",""J0242"""
            wrStr = wrStr & ",""J0051"""
            wrStr = wrStr & ",""J0056"""
            wrStr = wrStr & ",""J0057"""
            wrStr = wrStr & ",""J0052"""
            wrStr = wrStr & ",""J0151"""
            wrStr = wrStr & ",""J0152"""
            wrStr = wrStr & ",""J0601"""
            wrStr = wrStr & ",""J0606"""
            wrStr = wrStr & ",""J0607"""
            wrStr = wrStr & ",""J0602"""
            wrStr = wrStr & ",""J0061"""
            wrStr = wrStr & ",""J0062"""
            wrStr = wrStr & ",""J0064"""
            wrStr = wrStr & ",""J0065"""
            wrStr = wrStr & ",""J0071"""
            wrStr = wrStr & ",""J0072"""
            wrStr = wrStr & ",""J0073"""
            wrStr = wrStr & ",""J0075"""
            wrStr = wrStr & ",""J0081"""
            wrStr = wrStr & ",""J0082"""
            wrStr = wrStr & ",""J0084"""
            wrStr = wrStr & ",""J0085"""
            ' The header is written before the query runs; if no rows follow, the Finally block
            ' deletes the file, header included.
            sw.WriteLine(wrStr)

            ' The reader returned here is the one the Finally block disposes.
            sqlData = DBJ.ExecuteSql2(sqlstr, -1)
            ' An empty result skips the loop, leaving outCNT at 0.
            If sqlData.HasRows Then
                While sqlData.Read
                    wrStr = ""
                    ' The year value is passed to GetWareki2 with the format "ggJJ年度", and the
                    ' result is wrapped in double quotes.
                    wrStr = wrStr & """" & GetWareki2(sqlData("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val then the "000" format pads the insurer number to three digits, so 5
                    ' becomes "005" and 305 stays "305"; this field is not quoted.
                    wrStr = wrStr & "," & Val(sqlData("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same condition; a non-empty name is quoted
                    ' with each inner double quote doubled, so A"B becomes "A""B", and an empty
                    ' result leaves the field empty.
                    wrStr = wrStr & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & sqlData("tb1_TCD") & " AND " & "HCD" & "=" & sqlData("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & sqlData("tb1_TCD") & " AND " & "HCD" & "=" & sqlData("tb1_HCD")), """", """""") & """", "")
                    ' The J values are appended with VB's default conversion and without quoting
                    ' or escaping, so a value containing a comma would shift the later columns.
                    wrStr = wrStr & "," & sqlData("tb1_J0011")
                    wrStr = wrStr & "," & sqlData("tb1_J0012")
                    wrStr = wrStr & "," & sqlData("tb1_J0013")
                    wrStr = wrStr & "," & sqlData("tb1_J0021")
                    wrStr = wrStr & "," & sqlData("tb1_J0023")
                    wrStr = wrStr & "," & sqlData("tb1_J0031")
                    wrStr = wrStr & "," & sqlData("tb1_J0032")
                    wrStr = wrStr & "," & sqlData("tb1_J0033")
                    wrStr = wrStr & "," & sqlData("tb1_J0224")
                    wrStr = wrStr & "," & sqlData("tb1_J0229")
                    wrStr = wrStr & "," & sqlData("tb1_J0230")
                    wrStr = wrStr & "," & sqlData("tb1_J0233")
                    wrStr = wrStr & "," & sqlData("tb1_J0234")
                    wrStr = wrStr & "," & sqlData("tb1_J0235")
                    wrStr = wrStr & "," & sqlData("tb1_J0236")
                    wrStr = wrStr & "," & sqlData("tb1_J0237")
                    wrStr = wrStr & "," & sqlData("tb1_J0238")
                    wrStr = wrStr & "," & sqlData("tb1_J0807")
                    wrStr = wrStr & "," & sqlData("tb1_J0226")
                    wrStr = wrStr & "," & sqlData("tb1_J0228")
                    wrStr = wrStr & "," & sqlData("tb1_J0239")
                    wrStr = wrStr & "," & sqlData("tb1_J0801")
                    wrStr = wrStr & "," & sqlData("tb1_J0804")
                    wrStr = wrStr & "," & sqlData("tb1_J0240")
                    wrStr = wrStr & "," & sqlData("tb1_J0371")
                    wrStr = wrStr & "," & sqlData("tb1_J0376")
                    wrStr = wrStr & "," & sqlData("tb1_J0377")
                    wrStr = wrStr & "," & sqlData("tb1_J0372")
                    wrStr = wrStr & "," & sqlData("tb1_J0361")
                    wrStr = wrStr & "," & sqlData("tb1_J0362")
                    wrStr = wrStr & "," & sqlData("tb1_J0351")
                    wrStr = wrStr & "," & sqlData("tb1_J0352")
                    wrStr = wrStr & "," & sqlData("tb1_J0341")
                    wrStr = wrStr & "," & sqlData("tb1_J0342")
                    wrStr = wrStr & "," & sqlData("tb1_J0331")
                    wrStr = wrStr & "," & sqlData("tb1_J0332")
                    wrStr = wrStr & "," & sqlData("tb1_J0291")
                    wrStr = wrStr & "," & sqlData("tb1_J0292")
                    wrStr = wrStr & "," & sqlData("tb1_J0281")
                    wrStr = wrStr & "," & sqlData("tb1_J0282")
                    wrStr = wrStr & "," & sqlData("tb1_J0271")
                    wrStr = wrStr & "," & sqlData("tb1_J0272")
                    wrStr = wrStr & "," & sqlData("tb1_J0261")
                    wrStr = wrStr & "," & sqlData("tb1_J0262")
                    wrStr = wrStr & "," & sqlData("tb1_J0251")
                    wrStr = wrStr & "," & sqlData("tb1_J0252")
                    wrStr = wrStr & "," & sqlData("tb1_J0241")
                    wrStr = wrStr & "," & sqlData("tb1_J0242")
                    wrStr = wrStr & "," & sqlData("tb1_J0051")
                    wrStr = wrStr & "," & sqlData("tb1_J0056")
                    wrStr = wrStr & "," & sqlData("tb1_J0057")
                    wrStr = wrStr & "," & sqlData("tb1_J0052")
                    wrStr = wrStr & "," & sqlData("tb1_J0151")
                    wrStr = wrStr & "," & sqlData("tb1_J0152")
                    wrStr = wrStr & "," & sqlData("tb1_J0601")
                    wrStr = wrStr & "," & sqlData("tb1_J0606")
                    wrStr = wrStr & "," & sqlData("tb1_J0607")
                    wrStr = wrStr & "," & sqlData("tb1_J0602")
                    wrStr = wrStr & "," & sqlData("tb1_J0061")
                    wrStr = wrStr & "," & sqlData("tb1_J0062")
                    wrStr = wrStr & "," & sqlData("tb1_J0064")
                    wrStr = wrStr & "," & sqlData("tb1_J0065")
                    wrStr = wrStr & "," & sqlData("tb1_J0071")
                    wrStr = wrStr & "," & sqlData("tb1_J0072")
                    ' Fix truncates toward zero, so 12.7 becomes 12 and -3.5 becomes -3; this is
                    ' the only J column altered before output.
                    wrStr = wrStr & "," & Fix(sqlData("tb1_J0073"))
                    wrStr = wrStr & "," & sqlData("tb1_J0075")
                    wrStr = wrStr & "," & sqlData("tb1_J0081")
                    wrStr = wrStr & "," & sqlData("tb1_J0082")
                    wrStr = wrStr & "," & sqlData("tb1_J0084")
                    wrStr = wrStr & "," & sqlData("tb1_J0085")

                    ' Only data lines go through CNM_CUT; the header line is written unchanged.
                    sw.WriteLine(CNM_CUT(wrStr))
                    ' Counted only after the line has been written, so a row that fails partway is
                    ' not counted.
                    outCNT += 1
                End While
            End If
            ' Closed here on success and the flag cleared, so the Finally block does not close it
            ' a second time.
            sw.Close()
            openFLAG = False
        Catch ex As Exception
            ' The message is prefixed with the function name and the original exception is kept as
            ' the inner exception; the Finally block still runs before it propagates.
            Throw New Exception("JY11CV " & ex.Message, ex)
        Finally
            ' Reached with the flag still set only when an exception occurred after the writer
            ' opened.
            If openFLAG = True Then
                sw.Close()
            End If
            ' Deletes the header-only file when no data row was written, whether the query
            ' returned nothing or an exception came before the first row. And evaluates both
            ' sides, but File.Exists has no side effect here.
            If outCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' This branch also runs when outCNT is 0 and the file is already gone, in which
                ' case it adds nothing.
                JISCNT = JISCNT + outCNT
            End If
            ' Disposed after the file has been handled, and only if the query actually returned a
            ' reader.
            If sqlData IsNot Nothing Then
                sqlData.Dispose()
            End If
        End Try
        ' Returned only after the Finally block has closed or removed the file.
        JY11CV = True
    End Function

End Class
