' Builds a fixed-width text export from table JISY11 for one TCD and a range of NENDO values,
' optionally narrowed to one HCD, and writes it to gPATH in code page 932. DJOY1000 first
' assembles the SELECT text, then runs it through dbj.ExecuteSql2 and turns each returned row into
' one line. Each line is a 100-character header followed by 33 signed 13-character amount fields
' and 495 spaces. The header holds the year, the TCD, the HCD (or its OLDHCD from 保険者マスタ), the run
' date and the DIV value. The class-level counters OUTCNT and JISCNT are shared with the rest of
' the partial class: OUTCNT is reset and counts the lines of this call, and JISCNT accumulates
' them across calls. A call that writes no lines leaves no file behind.
Option Explicit On

Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True once the file has been written, and failures reach the caller as an exception
    ''' rather than as False. g開始年度 and g終了年度 are compared with NENDO as quoted strings.
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are pasted into the SQL as unquoted literals, so they must
    ''' be valid numeric literals. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every qualifying HCD of the TCD.
    ''' </summary>
    Public Function DJOY1000(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so the Finally block can dispose it; it stays Nothing if the
        ' query never ran.
        Dim readRecs2 As OdbcDataReader = Nothing

        Dim s As String
        ' buf accumulates one complete output line before a single Write, and obuf holds one
        ' signed amount field at a time.
        Dim buf As String

        Dim obuf As String

        '---------------------------------------------------------------------------
        '   対象データの取得

        s = ""
        ' The select list gives every column a tb1_ alias, and the reader is indexed by those
        ' aliases below. The order of the J columns here does not decide the file layout; the
        ' order of the formatting blocks further down does.
        s = "select "
        s &= " tb1.NENDO as tb1_NENDO"
        s &= ",tb1.TCD as tb1_TCD"
        s &= ",tb1.HCD as tb1_HCD"
        s &= ",tb1.J0011 as tb1_J0011"
        s &= ",tb1.J0021 as tb1_J0021"
        s &= ",tb1.J0031 as tb1_J0031"
        s &= ",tb1.J0041 as tb1_J0041"
        s &= ",tb1.J0042 as tb1_J0042"
        s &= ",tb1.J0051 as tb1_J0051"
        s &= ",tb1.J0052 as tb1_J0052"
        s &= ",tb1.J0061 as tb1_J0061"
        s &= ",tb1.J0062 as tb1_J0062"
        s &= ",tb1.J0091 as tb1_J0091"
        s &= ",tb1.J0092 as tb1_J0092"
        s &= ",tb1.J0141 as tb1_J0141"
        s &= ",tb1.J0142 as tb1_J0142"
        s &= ",tb1.J0151 as tb1_J0151"
        s &= ",tb1.J0152 as tb1_J0152"
        s &= ",tb1.J0101 as tb1_J0101"
        s &= ",tb1.J0102 as tb1_J0102"
        s &= ",tb1.J0111 as tb1_J0111"
        s &= ",tb1.J0112 as tb1_J0112"
        s &= ",tb1.J0161 as tb1_J0161"
        s &= ",tb1.J0162 as tb1_J0162"
        s &= ",tb1.J0191 as tb1_J0191"
        s &= ",tb1.J0192 as tb1_J0192"
        s &= ",tb1.J0171 as tb1_J0171"
        s &= ",tb1.J0172 as tb1_J0172"
        s &= ",tb1.J0121 as tb1_J0121"
        s &= ",tb1.J0122 as tb1_J0122"
        s &= ",tb1.J0131 as tb1_J0131"
        s &= ",tb1.J0132 as tb1_J0132"
        s &= ",tb1.J0201 as tb1_J0201"
        s &= ",tb1.J0202 as tb1_J0202"
        s &= ",tb1.J0301 as tb1_J0301"
        s &= ",tb1.J0302 as tb1_J0302"
        s &= " from JISY11 as tb1 "

        ' Both branches share the same filters and differ only in the extra HCD equality. A row
        ' qualifies when NENDO lies in the range, the HCD/TCD pair exists in 保険者マスタ, its 報告マスタ row
        ' has J_FPD = 1, and the HCD is none of 901 to 914 (compared as text).
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year strings are doubled so they stay inside their quoted
            ' literals, while the TCD value is appended as is.
            s = s & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") &
                "'   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            s = s & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") &
                "'   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Sorting by TCD then HCD fixes the line order of the file.
        s &= " ORDER BY TCD ASC , HCD ASC "

        ' Set before the Try and changed to True only after the Try completes without an
        ' exception.
        DJOY1000 = False

        ' Declared outside the Try so Finally can dispose the writer even when a later step fails.
        Dim sw As StreamWriter = Nothing
        Try

            'SJISでファイルを作成
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' OUTCNT is reset before anything is written, so the Finally block sees only this
            ' call's count.
            OUTCNT = 0
            ' Passing False overwrites any existing file at gPATH instead of appending to it.
            sw = New StreamWriter(gPATH, False, enc)

            ' The returned reader is read forward only, and each row produces one output line.
            readRecs2 = dbj.ExecuteSql2(s)
            ' With no rows the loop is skipped and the empty file is closed. The Finally block
            ' then deletes it because OUTCNT stays 0.
            If readRecs2.HasRows = True Then

                While readRecs2.Read = True

                    Dim tmp_NENDO As Date

                    tmp_NENDO = readRecs2.Item("tb1_NENDO")

                    Dim xxxHCD As String
                    ' Looks up OLDHCD for the row's HCD/TCD pair in 保険者マスタ, with both values
                    ' concatenated unquoted; a result of "0" is treated as having no old code.
                    xxxHCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & readRecs2.Item("tb1_HCD") & " and TCD=" & readRecs2.Item("tb1_TCD"))
                    If xxxHCD = "0" Then
                        xxxHCD = ""
                    End If

                    Dim xu_HCD As String
                    ' The old code, when present, replaces the current HCD in the output. The DIV
                    ' lookup below still uses the current HCD.
                    xu_HCD = If(xxxHCD <> "", xxxHCD, readRecs2.Item("tb1_HCD"))

                    buf = ""

                    ' The header is 100 characters when each numeric part fits its width: 2-digit
                    ' year, 2-digit TCD, 3-digit HCD, the constant "01", the run date as yyMMdd,
                    ' the 1-digit DIV and 84 spaces. NENDO is parsed as a date, so a NENDO of
                    ' 2023-04-01 gives "23".
                    buf &= DateTime.Parse(readRecs2("tb1_NENDO")).ToString("yy")
                    ' Val keeps the leading number, and the "00" format pads to at least two
                    ' digits, so TCD 7 gives "07". A value of 100 or more would widen the line.
                    buf &= Val(readRecs2("tb1_TCD")).ToString("00")

                    ' HCD 12 becomes "012", and because Val is used, a non-numeric code yields
                    ' "000".
                    buf &= Val(xu_HCD).ToString("000")
                    buf &= "01"

                    ' This is the run date, not a value from the row, so the same data exported on
                    ' different days gives different lines.
                    buf &= Date.Today.ToString("yyMMdd")

                    '保険者分類
                    '２：保険組合
                    '２：国民健康保険組合
                    '３：船員
                    '４：共済
                    '５：国民健康保険
                    '６：総括

                    buf &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & readRecs2.Item("tb1_HCD") & " and TCD=" & readRecs2.Item("tb1_TCD"))).ToString("0")
                    ' Pads the header to 100 characters: 2+2+3+2+6+1 = 16 characters of data plus
                    ' these 84 spaces.
                    buf &= New String(" "c, 84)

                    ' Each of the 33 amount columns becomes a 13-character field: a sign character
                    ' ("0" for zero or positive, "-" for negative) followed by the absolute value
                    ' padded to 12 digits. For example, 567 gives "0000000000567" and -1234 gives
                    ' "-000000001234". The format has no decimal places, so fractions are rounded
                    ' to a whole number, and a value with more than 12 digits widens the field.
                    If readRecs2.Item("tb1_J0011") >= 0 Then
                        ' Decimal.Parse reads the column's text form, so every amount must parse
                        ' as a number in the current culture or the whole export fails.
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0011"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0011"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0021") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0021"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0021"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0031") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0031"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0031"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0041") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0041"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0041"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0042") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0042"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0042"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0051") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0051"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0051"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0052") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0052"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0052"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0061") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0061"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0061"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0062") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0062"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0062"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0091") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0091"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0091"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0092") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0092"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0092"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0141") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0141"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0141"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0142") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0142"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0142"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0151") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0151"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0151"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0152") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0152"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0152"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    ' The field order jumps from the J015x pair back to J010x here, following the
                    ' order of these blocks rather than the column numbers.
                    If readRecs2.Item("tb1_J0101") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0101"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0101"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0102") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0102"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0102"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0111") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0111"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0111"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0112") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0112"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0112"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0161") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0161"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0161"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0162") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0162"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0162"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0191") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0191"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0191"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0192") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0192"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0192"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0171") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0171"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0171"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0172") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0172"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0172"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0121") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0121"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0121"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0122") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0122"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0122"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0131") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0131"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0131"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0132") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0132"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0132"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0201") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0201"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0201"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0202") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0202"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0202"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    If readRecs2.Item("tb1_J0301") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0301"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0301"))).ToString("000000000000")
                    End If
                    buf &= obuf
                    ' This is the last of the 33 amount fields. Together the amounts take 33 × 13
                    ' = 429 characters, so the data ends at position 529 before the trailing
                    ' padding.
                    If readRecs2.Item("tb1_J0302") >= 0 Then
                        obuf = "0" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0302"))).ToString("000000000000")
                    Else
                        obuf = "-" + Math.Abs(Decimal.Parse(readRecs2.Item("tb1_J0302"))).ToString("000000000000")
                    End If
                    buf &= obuf

                    ' Trailing padding brings each line to 100 + 429 + 495 = 1024 characters
                    ' before the line break, provided every field kept its nominal width.
                    buf &= New String(" "c, 495)
                    ' CrLf is added explicitly because the line is written with Write, not
                    ' WriteLine.
                    buf &= ControlChars.CrLf

                    ' OUTCNT is raised only after the whole line is written, so it counts
                    ' completed lines.
                    sw.Write(buf)

                    '書き込み
                    OUTCNT = OUTCNT + 1

                End While

            End If

            '閉じる
            sw.Close()

        Catch e As Exception            'Tryで発生した例外はここでキャッチする

            ' Prefixes the method name to the message and keeps the original as the inner
            ' exception. The Finally block still runs before the exception propagates.
            Throw New Exception("DJOY1000 " & e.Message, e)

        Finally                             'エラー有無に係らず最後に実行する処理
            ' Disposing after the Close in the Try does no harm, and it releases the file when an
            ' exception skipped Close. It must run before the delete below, which needs the file
            ' closed.
            If sw IsNot Nothing Then sw.Dispose()

            ' A run that produced no lines removes its file, so callers can treat a missing file
            ' as no data. If a failure happens after lines were written, OUTCNT is above 0, so the
            ' partial file is kept and its lines are added to JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else

                ' JISCNT is not reset here and grows across calls; for example, two calls writing
                ' 3 and 5 lines leave it 8 higher than before.
                JISCNT = JISCNT + OUTCNT

            End If

            ' The reader is disposed last, after the file handling above.
            If readRecs2 IsNot Nothing Then
                readRecs2.Dispose()
            End If

        End Try

        ' Reached only when the Try finished without an exception, because the Catch always
        ' rethrows.
        DJOY1000 = True

    End Function

End Class
