' Exports national health insurance benefit rows from JISY10 for a year range and one prefecture,
' optionally narrowed to one insurer, into a fixed-width text file in code page 932. DJOY09004
' builds the query, walks the reader row by row, looks up a replacement insurer number and a
' division digit in the insurer master for each row, and writes one line per row. It shares two
' counters with the rest of the partial class: OUTCNT, the lines written by this call, and JISCNT,
' a running total that this call adds to. A run that writes no lines deletes the output file.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Text
Imports System.Data.Odbc
Imports System.IO
Imports System.IO.Compression
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30
    '-------------------------------------------------------------------------------
    '　機能：国保（給付）
    '　引数：g開始年度,g終了年度
    '　戻値：True-成功、False-失敗
    '-------------------------------------------------------------------------------
    Public Function DJOY09004(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                             ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader is declared outside the Try so that the Finally block can dispose of it even
        ' when the query or a row fails.
        Dim cmd As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim OutString As String = ""

        ' All fifteen J columns are given tb1_ aliases, and the row loop reads them by those
        ' aliases in the same order as the output layout.
        SQL = "select "
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.J0211 as tb1_J0211"
        SQL += ",tb1.J0221 as tb1_J0221"
        SQL += ",tb1.J0231 as tb1_J0231"
        SQL += ",tb1.J0232 as tb1_J0232"
        SQL += ",tb1.J0233 as tb1_J0233"
        SQL += ",tb1.J0311 as tb1_J0311"
        SQL += ",tb1.J0321 as tb1_J0321"
        SQL += ",tb1.J0331 as tb1_J0331"
        SQL += ",tb1.J0332 as tb1_J0332"
        SQL += ",tb1.J0333 as tb1_J0333"
        SQL += ",tb1.J0511 as tb1_J0511"
        SQL += ",tb1.J0521 as tb1_J0521"
        SQL += ",tb1.J0531 as tb1_J0531"
        SQL += ",tb1.J0532 as tb1_J0532"
        SQL += ",tb1.J0533 as tb1_J0533"
        SQL += " from JISY10 as tb1 "

        ' The two branches differ only in the extra insurer filter; an empty insurer number
        ' selects every insurer of the prefecture.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Apostrophes in the year bounds are doubled so that the values stay inside their SQL
            ' string literals.
            SQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' Val turns the prefecture code into a number, so non-numeric input becomes 0 and
            ' matches no prefecture.
            SQL &= "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' Rows are kept only when the insurer exists in the insurer master and its
            ' report-master J_FPD flag equals 1.
            SQL &= " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SQL &= " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            SQL &= " and   HCD=tb1.HCD)=1"
            ' Insurer codes 901 through 914 are left out of the export.
            SQL &= " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'"
            SQL &= " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'"
            SQL &= " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            SQL &= "  and   tb1.DIV=03"
        Else
            SQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQL &= "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' The insurer filter also goes through Val, so "012" and "12" select the same insurer.
            SQL &= "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            SQL &= " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SQL &= " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            SQL &= " and   HCD=tb1.HCD)=1"
            SQL &= " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'"
            SQL &= " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'"
            SQL &= " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            SQL &= "  and   tb1.DIV=03 "
        End If
        ' The sort is by prefecture and then insurer, which sets the line order of the output
        ' file.
        SQL &= " ORDER BY TCD ASC , HCD ASC "

        ' This is the default result; the normal path sets True only after the Try block finishes.
        DJOY09004 = False

        Dim outFile As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is the Shift_JIS encoding, which is used for the whole file.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is reset for each call so that the Finally block can tell whether this run
            ' wrote anything.
            OUTCNT = 0
            ' Passing False as the append flag overwrites any existing file at gPATH.
            outFile = New System.IO.StreamWriter(gPATH, False, enc)

            Dim 和年度 As Date
            Dim HCD As String

            cmd = dbj.ExecuteSql2(SQL)

            If cmd.HasRows = True Then
                While cmd.Read

                    和年度 = cmd.Item("tb1_NENDO")

                    ' When the insurer master gives a nonzero OLDHCD, it replaces the row's own
                    ' insurer code in the output.
                    HCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & cmd.Item("tb1_HCD") & " and TCD=" & cmd.Item("tb1_TCD"))
                    ' A value of "0" means no old code, so it is treated the same as an empty
                    ' lookup and falls back to tb1_HCD.
                    If HCD = "0" Then
                        HCD = ""
                    End If
                    If HCD <> "" Then
                        HCD = HCD
                    Else
                        HCD = cmd.Item("tb1_HCD")
                    End If
                    OutString = ""

                    ' The year column is parsed as a date and only its two-digit year is written.
                    OutString &= Date.Parse(cmd.Item("tb1_NENDO")).ToString("yy") '年度yy

                    OutString &= Val(cmd.Item("tb1_TCD")).ToString("00")      '都道府県番号2
                    ' The insurer number is zero-padded to three digits, so "12" becomes "012".
                    OutString &= Val(HCD).ToString("000")   '保険者番号3

                    OutString &= "01"                               '事業所番号2
                    OutString &= Date.Today.ToString("yyMMdd")      '処理日付yymmdd
                    ' The division digit from the insurer master takes one character when it is
                    ' between 0 and 9; an empty lookup becomes "0" through Val.
                    OutString &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & cmd.Item("tb1_HCD") & " and TCD=" & cmd.Item("tb1_TCD"))).ToString("0")
                    ' The header is 2+2+3+2+6+1+84 = 100 characters.
                    OutString &= New String(" "c, 84)

                    '1件1件
                    '症状詳記
                    If cmd.Item("tb1_J0211") >= 0 Then
                        ' Each amount field is 13 characters: a sign character ("0" for zero or
                        ' positive values, "-" for negative ones) and then the absolute value
                        ' padded to twelve digits. For example, -42 is written as "-000000000042".
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0211"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0211"))).ToString("000000000000")
                    End If

                    '患者申出
                    If cmd.Item("tb1_J0221") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0221"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0221"))).ToString("000000000000")
                    End If

                    '審査
                    If cmd.Item("tb1_J0231") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0231"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0231"))).ToString("000000000000")
                    End If
                    '----部数
                    If cmd.Item("tb1_J0232") >= 0 Then
                        ' The 部数 column is scaled by 10^8 before padding, so 1.5 is written as
                        ' "0000150000000"; this keeps eight implied decimal places.
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0232") * 100000000)).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0232") * 100000000)).ToString("000000000000")
                    End If
                    '----点数金額
                    If cmd.Item("tb1_J0233") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0233"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0233"))).ToString("000000000000")
                    End If

                    '再審査（再審）
                    If cmd.Item("tb1_J0311") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0311"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0311"))).ToString("000000000000")
                    End If
                    '----療受付件数
                    If cmd.Item("tb1_J0321") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0321"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0321"))).ToString("000000000000")
                    End If
                    '----療部数
                    If cmd.Item("tb1_J0331") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0331"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0331"))).ToString("000000000000")
                    End If
                    '----療点数
                    If cmd.Item("tb1_J0332") >= 0 Then
                        ' The 療点数 columns of both review stages get the same 10^8 scaling as 部数.
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0332") * 100000000)).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0332") * 100000000)).ToString("000000000000")
                    End If
                    '----療金額
                    If cmd.Item("tb1_J0333") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0333"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0333"))).ToString("000000000000")
                    End If

                    '再々審査（再審）
                    If cmd.Item("tb1_J0511") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0511"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0511"))).ToString("000000000000")
                    End If
                    '----療受付件数
                    If cmd.Item("tb1_J0521") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0521"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0521"))).ToString("000000000000")
                    End If
                    '----療部数
                    If cmd.Item("tb1_J0531") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0531"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0531"))).ToString("000000000000")
                    End If
                    '----療点数
                    If cmd.Item("tb1_J0532") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0532") * 100000000)).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0532") * 100000000)).ToString("000000000000")
                    End If
                    '----療金額
                    If cmd.Item("tb1_J0533") >= 0 Then
                        OutString = OutString + "0" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0533"))).ToString("000000000000")
                    Else
                        OutString = OutString + "-" + Math.Abs(Decimal.Parse(cmd.Item("tb1_J0533"))).ToString("000000000000")
                    End If
                    ' Fifteen fields of 13 characters make 195 characters, and 100 + 195 + 729
                    ' gives a 1024-character record before the line break.
                    OutString &= New String(" "c, 729)

                    OutString &= vbCrLf

                    ' The line ending is written as part of the record, so each row becomes
                    ' exactly one line.
                    outFile.Write(OutString)

                    ' OUTCNT counts only the lines that were fully built and written.
                    OUTCNT += 1


                End While
            End If

            ' The file is closed before the jump, so the Finally block's Dispose and its delete
            ' check act on a file that is already flushed.
            outFile.Close()
            ' The jump leaves the Try block, and the Finally block still runs before L0 is
            ' reached.
            GoTo L0
        Catch ex As Exception
            ' The method name is added to the front of the message, and the original exception is
            ' kept as the inner exception.
            Throw New Exception("DJOY09004 " & ex.Message, ex)
        Finally
            ' Dispose runs even after Close or after a failure, so the file handle is released
            ' before any delete is attempted.
            If outFile IsNot Nothing Then outFile.Dispose()
            ' A run with no lines, whether from an empty result or from a failure before the first
            ' write, removes the file. Otherwise the lines written are added to JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' The reader is disposed last, after the file has been handled.
            If cmd IsNot Nothing Then cmd.Dispose()

        End Try
L0:
        ' This is reached only on the normal path, because failures are rethrown from the Catch
        ' block.
        DJOY09004 = True

    End Function

    
End Class
