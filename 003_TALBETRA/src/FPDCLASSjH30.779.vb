' Exports yearly result records as a fixed-width text file. DJOY09002 builds one SQL query over
' JISY10 for a range of years and a prefecture, and optionally for one insurer. It reads the rows
' in prefecture-then-insurer order and writes one 1024-character line per row, encoded in code
' page 932. It relies on the class-level counters OUTCNT and JISCNT and on the helpers Refer,
' Refer2 and dbj.ExecuteSql2. When no row is written, the output file is removed. Otherwise the
' number of rows written is added to JISCNT.
Imports System.Math
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    '--------------------------------------------------------------------------------
    Public Function DJOY09002(g開始年度 As String, g終了年度 As String, gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '----------------------------------------------------------------
        'ファイルの作成
        '実 績 情 報 （様式第１－５号）
        '----------------------------------------------------------------
        DJOY09002 = False

        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim wrstr As String = ""

        ' Each column gets a tb1_ alias, and the read loop looks up every value by that alias, so
        ' a renamed alias must also be renamed in the loop.
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0211 as tb1_J0211"
        strSQL &= ",tb1.J0221 as tb1_J0221"
        strSQL &= ",tb1.J0231 as tb1_J0231"
        strSQL &= ",tb1.J0232 as tb1_J0232"
        strSQL &= ",tb1.J0233 as tb1_J0233"
        strSQL &= ",tb1.J0261 as tb1_J0261"
        strSQL &= ",tb1.J0262 as tb1_J0262"
        strSQL &= ",tb1.J0311 as tb1_J0311"
        strSQL &= ",tb1.J0321 as tb1_J0321"
        strSQL &= ",tb1.J0331 as tb1_J0331"
        strSQL &= ",tb1.J0332 as tb1_J0332"
        strSQL &= ",tb1.J0333 as tb1_J0333"
        strSQL &= ",tb1.J0361 as tb1_J0361"
        strSQL &= ",tb1.J0362 as tb1_J0362"
        strSQL &= ",tb1.J0511 as tb1_J0511"
        strSQL &= ",tb1.J0521 as tb1_J0521"
        strSQL &= ",tb1.J0531 as tb1_J0531"
        strSQL &= ",tb1.J0532 as tb1_J0532"
        strSQL &= ",tb1.J0533 as tb1_J0533"
        strSQL &= ",tb1.J0561 as tb1_J0561"
        strSQL &= ",tb1.J0562 as tb1_J0562"



        ' Both branches below apply the same filters: the year range, the prefecture, an existing
        ' insurer master row, a report master J_FPD flag equal to 1, the exclusion of insurer
        ' codes 901 to 914, and DIV equal to 01. They differ only in the insurer filter.
        strSQL &= " from JISY10 as tb1 "
        ' An empty insurer number selects every insurer in the prefecture. The year bounds are
        ' quoted with any single quotes doubled, but the prefecture number is appended without
        ' quotes, so it must be numeric text.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL &= " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and " _
                   & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                   & " and " _
                   & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                   & " tb1.HCD and TCD=tb1.TCD) " _
                   & " and " _
                   & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                   & "  and " _
                   & "  HCD=tb1.HCD)=1" _
                   & " and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                   & "  and " _
                   & "  tb1.DIV=01"

        Else
            ' This branch restricts the query to one insurer. The insurer number is also appended
            ' unquoted, in the same way as the prefecture number.
            strSQL &= " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and " _
                   & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                   & "   and " _
                   & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                   & " and " _
                   & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                   & " tb1.HCD and TCD=tb1.TCD) " _
                   & " and " _
                   & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                   & "  and " _
                   & "  HCD=tb1.HCD)=1" _
                   & " and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                   & "  and " _
                   & "  tb1.DIV=01 "
        End If
        ' Sorting by prefecture and then insurer fixes the order of the lines in the output file.
        strSQL &= " ORDER BY TCD ASC , HCD ASC "


        Dim hfile As StreamWriter = Nothing
        Try
            ' Code page 932 is Windows-31J. Every character written below is ASCII digits, signs
            ' or spaces, so each character takes one byte.
            Const ENC_Windows_31J As Integer = 932
            Dim objEncoding As Encoding = System.Text.Encoding.GetEncoding(ENC_Windows_31J)
            '件数初期化
            OUTCNT = 0
            ' The False argument overwrites any existing file at gPATH instead of appending to it.
            hfile = New StreamWriter(gPATH, False, objEncoding)

            ' The result of ExecuteSql2 is cast to OdbcDataReader. The Finally block disposes the
            ' reader.
            dbReader = CType(dbj.ExecuteSql2(strSQL), OdbcDataReader)
            '該当データあり
            If dbReader.HasRows Then

                While dbReader.Read()
                    Dim w年度 As Date = dbReader("tb1_NENDO")

                    Dim 旧保険者コード As String '20180419144924 @
                    旧保険者コード = Refer("保険者マスタ", "OLDHCD", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD")) '20180419144924 @
                    If 旧保険者コード = "0" Then 旧保険者コード = "" '20180419144924 @

                    Dim wﾎｹﾝｼｬ As String '20180419144924 @
                    wﾎｹﾝｼｬ = If(旧保険者コード <> "", 旧保険者コード, dbReader("tb1_HCD")) '20180419144924 @

                    ' The header is the two-digit year, the two-digit prefecture, the three-digit
                    ' insurer, the literal "01", today's date as yyMMdd and a one-digit DIV value.
                    ' That comes to 2+2+3+2+6+1 = 16 characters.
                    wrstr = ""
                    wrstr &= DateTime.Parse(dbReader("tb1_NENDO")).ToString("yy")
                    ' Val turns the text into a number so the format pads it with zeros. For
                    ' example, TCD "5" becomes "05".
                    wrstr &= Val(dbReader("tb1_TCD")).ToString("00")
                    wrstr &= Val(wﾎｹﾝｼｬ).ToString("000")
                    wrstr &= "01"
                    wrstr &= DateTime.Today.ToString("yyMMdd")
                    ' DIV is read from the insurer master rather than from JISY10. Val yields 0
                    ' when the value is not numeric, which then writes "0".
                    wrstr &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")

                    ' Adding 84 spaces brings the header to exactly 100 characters.
                    wrstr &= New String(" ", 84)

                    ' Each amount is 13 characters: a sign character followed by 12 zero-padded
                    ' digits of the absolute value. Zero and positive values use "0" as the sign
                    ' and negatives use "-". For example, -1234 becomes "-000000001234" and 1234
                    ' becomes "0000000001234".
                    wrstr &= If(dbReader("tb1_J0051") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0051"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0051"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0061") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0061"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0061"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0071") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0071"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0071"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0211") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0211"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0211"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0221") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0221"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0221"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0231") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0231"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0231"))).ToString("000000000000"))
                    ' J0232, J0332 and J0532 are multiplied by 100000000 before formatting. For
                    ' example, 0.5 becomes 50000000, which is written as "0000050000000".
                    wrstr &= If(dbReader("tb1_J0232") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0232") * 100000000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0232") * 100000000)).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0233") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0233"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0233"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0261") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0261"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0261"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0262") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0262"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0262"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0311") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0311"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0311"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0321") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0321"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0321"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0331") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0331"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0331"))).ToString("000000000000"))
                    ' This field uses the same 100000000 scaling as J0232.
                    wrstr &= If(dbReader("tb1_J0332") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0332") * 100000000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0332") * 100000000)).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0333") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0333"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0333"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0361") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0361"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0361"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0362") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0362"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0362"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0511") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0511"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0511"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0521") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0521"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0521"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0531") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0531"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0531"))).ToString("000000000000"))
                    ' This field uses the same 100000000 scaling as J0232.
                    wrstr &= If(dbReader("tb1_J0532") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0532") * 100000000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0532") * 100000000)).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0533") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0533"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0533"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0561") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0561"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0561"))).ToString("000000000000"))
                    wrstr &= If(dbReader("tb1_J0562") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0562"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0562"))).ToString("000000000000"))
                    ' The line is 100 header characters plus 24 amounts of 13 characters (312),
                    ' which makes 412. Adding 612 spaces pads the line to 1024 characters.
                    wrstr &= New String(" ", 612)


                    ' vbNewLine adds CR and LF after the 1024 data characters.
                    wrstr &= vbNewLine
                    hfile.Write(wrstr)
                    ' OUTCNT counts only lines actually written. If an exception occurs partway
                    ' through, the count covers the rows written before it.
                    OUTCNT += 1
                End While
            End If
            ' Close flushes the buffered text before the Finally block checks the file. The later
            ' Dispose call has no further effect.
            hfile.Close()
        Catch ex As System.Exception
            ' The original exception is kept as the inner exception, and the message is prefixed
            ' with the function name so the caller can tell which export failed.
            Throw New Exception("DJOY09002 " & ex.Message, ex)
        Finally
            If hfile IsNot Nothing Then hfile.Dispose()
            ' This also runs when an exception escaped. A failed run with no rows written leaves
            ' no file behind. A run that wrote some rows before failing keeps the file and still
            ' adds those rows to JISCNT.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' The function returns True only when no exception was thrown, including when zero rows
        ' were found and the file was deleted.
        DJOY09002 = True
    End Function

End Class
