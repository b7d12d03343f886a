' Exports rows of JISY01 for a range of years and one prefecture code, optionally narrowed to one
' insurer code, as fixed-width text lines in code page 932 at the given path. DJOY0100 builds one
' SQL string, reads rows through dbj.ExecuteSql2, and looks up OLDHCD and DIV in 保険者マスタ for each
' row. It then joins a header, signed 13-character amounts, short code fields and trailing spaces
' into one line per row. It shares the class fields OUTCNT and JISCNT: OUTCNT counts lines written
' by this call, and the Finally block either deletes the file when that count is zero or adds the
' count to JISCNT. Option Strict Off lets reader values be compared with 0 and assigned to Date
' and String without explicit casts, and the field-building code relies on this.
Option Strict Off
Imports System.IO
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30


    '帳票データ 被保険者管理台帳サマリー

    Public Function DJOY0100(ByVal g開始年度 As String,
                         ByVal g終了年度 As String,
                         ByVal gPATH As String,
                         ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim i帳票NO As String
        ' Declared outside the Try so that the Finally block can dispose the reader whether or not
        ' reading succeeded.
        Dim s As OdbcDataReader = Nothing

        Dim SQL1 As String = ""
        ' Holds one output line at a time; it is cleared at the start of every row and written
        ' whole once all fields are appended.
        Dim 出力文字列 As String = ""

        i帳票NO = "DJOY0100"


        SQL1 = ""


        SQL1 = ""

        ' Every selected column gets a tb1_ alias, and the loop below reads the reader only by
        ' these aliases, so renaming one here means renaming it at its read as well.
        SQL1 &= "select "
        SQL1 &= " tb1.NENDO as tb1_NENDO"
        SQL1 &= ",tb1.TCD as tb1_TCD"
        SQL1 &= ",tb1.HCD as tb1_HCD"
        SQL1 &= ",tb1.J0021 as tb1_J0021"
        SQL1 &= ",tb1.J0022 as tb1_J0022"
        SQL1 &= ",tb1.J0023_A as tb1_J0023_A"
        SQL1 &= ",tb1.J0024 as tb1_J0024"
        SQL1 &= ",tb1.J0031 as tb1_J0031"
        SQL1 &= ",tb1.J0032_A as tb1_J0032_A"
        SQL1 &= ",tb1.J0034 as tb1_J0034"
        SQL1 &= ",tb1.J0035_A as tb1_J0035_A"
        SQL1 &= ",tb1.J0036_A as tb1_J0036_A"
        SQL1 &= ",tb1.J0041_A as tb1_J0041_A"
        SQL1 &= ",tb1.J0042_A as tb1_J0042_A"
        SQL1 &= ",tb1.J0043 as tb1_J0043"
        SQL1 &= ",tb1.J0051 as tb1_J0051"
        SQL1 &= ",tb1.J0052 as tb1_J0052"
        SQL1 &= ",tb1.J0053 as tb1_J0053"
        SQL1 &= ",tb1.J0054 as tb1_J0054"
        SQL1 &= ",tb1.J0061 as tb1_J0061"
        SQL1 &= ",tb1.J0062 as tb1_J0062"
        SQL1 &= ",tb1.J0063 as tb1_J0063"
        SQL1 &= ",tb1.J0064 as tb1_J0064"
        SQL1 &= ",tb1.J0065 as tb1_J0065"
        SQL1 &= ",tb1.J0066 as tb1_J0066"
        SQL1 &= ",tb1.J0071 as tb1_J0071"
        SQL1 &= ",tb1.J0072 as tb1_J0072"
        SQL1 &= ",tb1.J0073 as tb1_J0073"
        SQL1 &= ",tb1.J0074 as tb1_J0074"
        SQL1 &= ",tb1.J0081 as tb1_J0081"
        SQL1 &= ",tb1.J0082 as tb1_J0082"
        SQL1 &= ",tb1.J0083 as tb1_J0083"
        SQL1 &= ",tb1.J0084 as tb1_J0084"
        SQL1 &= ",tb1.J0091 as tb1_J0091"
        SQL1 &= ",tb1.J0092 as tb1_J0092"
        SQL1 &= ",tb1.J0093 as tb1_J0093"
        SQL1 &= ",tb1.J0094 as tb1_J0094"
        SQL1 &= ",tb1.J0101 as tb1_J0101"
        SQL1 &= ",tb1.J0111 as tb1_J0111"
        SQL1 &= ",tb1.J0121 as tb1_J0121"
        SQL1 &= ",tb1.J0122 as tb1_J0122"
        SQL1 &= ",tb1.J0123 as tb1_J0123"
        SQL1 &= ",tb1.J0124 as tb1_J0124"
        SQL1 &= ",tb1.J0131 as tb1_J0131"
        SQL1 &= ",tb1.J0132 as tb1_J0132"
        SQL1 &= ",tb1.J0133 as tb1_J0133"
        SQL1 &= ",tb1.J0134 as tb1_J0134"
        SQL1 &= ",tb1.J0136 as tb1_J0136"
        SQL1 &= ",tb1.J0137 as tb1_J0137"
        SQL1 &= ",tb1.J0138 as tb1_J0138"
        SQL1 &= ",tb1.J0139 as tb1_J0139"
        SQL1 &= ",tb1.J0141 as tb1_J0141"
        SQL1 &= ",tb1.J0142 as tb1_J0142"
        SQL1 &= ",tb1.J0143 as tb1_J0143"
        SQL1 &= ",tb1.J0144 as tb1_J0144"
        SQL1 &= ",tb1.J0160 as tb1_J0160"
        SQL1 &= ",tb1.J0171 as tb1_J0171"
        SQL1 &= ",tb1.J0172 as tb1_J0172"
        SQL1 &= ",tb1.J0173 as tb1_J0173"
        SQL1 &= ",tb1.J0174 as tb1_J0174"
        SQL1 &= ",tb1.J0901 as tb1_J0901"

        SQL1 &= " from JISY01 as tb1 "

        ' An empty insurer code selects every insurer of the prefecture; any other value adds an
        ' HCD equality test. Both branches keep the same year range and the same filters.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with embedded single quotes doubled. The prefecture code
            ' goes through Val, so a non-numeric input becomes 0 and matches no TCD of 0 unless
            ' one exists. A row passes only if 保険者マスタ has a matching HCD/TCD and 報告マスタ's J_FPD for
            ' that pair equals 1; a NULL J_FPD fails the test. HCD values 901 through 914 are
            ' excluded.
            SQL1 &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" _
                & " and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"


        Else
            ' Same filter as the prefecture-wide branch, plus tb1.HCD compared with Val of the
            ' insurer code; for example "012" becomes 12.
            SQL1 &= " where " _
               & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" _
               & " and '" & Replace(g終了年度, "'", "''") & "'" _
               & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
               & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
               & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
               & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
               & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Sorting is only by TCD and HCD, so the years of one insurer come out in whatever order
        ' the database returns them.
        SQL1 &= " ORDER BY TCD ASC , HCD ASC "

        ' Starts as False, but a failure is rethrown from the Catch, so a caller sees either True
        ' or an exception.
        DJOY0100 = False
        Dim outFile As StreamWriter = Nothing
        ' OUTCNT is zeroed before the Try so that the count test in Finally has a defined value
        ' even if opening the file throws.
        OUTCNT = 0

        Try
            Dim enc As System.Text.Encoding _
                = System.Text.Encoding.GetEncoding(932)
            ' Append is False, so any existing file at gPATH is overwritten. All output text is
            ' encoded with code page 932.
            outFile = New StreamWriter(gPATH, False, enc)

            OUTCNT = 0
            s = dbj.ExecuteSql2(SQL1)

            ' With no rows, the file has already been created empty, and the Finally block deletes
            ' it because OUTCNT stays 0.
            If s.HasRows = True Then

                While (s.Read())

                    ' NENDO is assigned to a Date through late binding, so the column must hold a
                    ' value convertible to a date.
                    Dim KeyData1 As Date = s("tb1_NENDO")

                    Dim HLD1 As String
                    ' Reads the insurer's OLDHCD through Refer, with HCD and TCD placed unquoted
                    ' into the condition. A returned "0" is treated the same as an empty result.
                    HLD1 = Refer("保険者マスタ", "OLDHCD", "HCD=" & s("tb1_HCD") & " and TCD=" & s("tb1_TCD"))
                    If HLD1 = "0" Then HLD1 = ""

                    Dim Hoken_Ban_str As String
                    ' A non-empty OLDHCD replaces the current HCD in the record's insurer-number
                    ' field. For example, HCD 5 with OLDHCD "123" writes 123, and with OLDHCD "0"
                    ' writes 005.
                    If HLD1 <> "" Then
                        Hoken_Ban_str = HLD1
                    Else
                        Hoken_Ban_str = s("tb1_HCD")
                    End If

                    Dim PosStart As Integer = 1

                    出力文字列 = ""
                    出力文字列 &= KeyData1.Parse(s("tb1_NENDO")).ToString("yy")
                    出力文字列 &= Val(s("tb1_TCD")).ToString("00")
                    出力文字列 &= Val(Hoken_Ban_str).ToString("000")
                    出力文字列 &= "01"
                    出力文字列 &= Date.Today.ToString("yyMMdd")
                    出力文字列 &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & s("tb1_HCD") & " and TCD=" & s("tb1_TCD"))).ToString("0")
                    出力文字列 &= New String(" ", 84)
                    出力文字列 &= "000000"


                    ' Each amount is 13 characters: "0" or "-" for the sign, then the absolute
                    ' value as 12 zero-padded digits, with any fraction rounded by the format. For
                    ' example, 1234 gives "0000000001234" and -1234 gives "-000000001234". A
                    ' magnitude of 10^12 or more produces extra digits and shifts every later
                    ' field.
                    If s("tb1_J0021") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0021"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0021"))).ToString("000000000000")
                    End If

                    If s("tb1_J0022") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0022"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0022"))).ToString("000000000000")
                    End If


                    ' A two-character text field: when modString.LenB reports less than 2, spaces
                    ' are added to make up 2 minus that value, and otherwise the value is written
                    ' unchanged. So a value over 2 by that measure lengthens the line.
                    If modString.LenB(s("tb1_J0023_A")) < 2 Then
                        出力文字列 &= ((s("tb1_J0023_A")) & New String(" ", 2 - modString.LenB(s("tb1_J0023_A"))))

                    Else
                        出力文字列 &= s("tb1_J0023_A")
                    End If

                    If s("tb1_J0024") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0024"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0024"))).ToString("000000000000")
                    End If


                    If s("tb1_J0031") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0031"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0031"))).ToString("000000000000")
                    End If

                    ' The _A columns use the same signed 13-character layout as the plain J
                    ' columns.
                    If s("tb1_J0032_A") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0032_A"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0032_A"))).ToString("000000000000")
                    End If

                    出力文字列 &= Val(s("tb1_J0034")).ToString("0")

                    If s("tb1_J0035_A") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0035_A"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0035_A"))).ToString("000000000000")
                    End If

                    If s("tb1_J0036_A") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0036_A"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0036_A"))).ToString("000000000000")
                    End If

                    If s("tb1_J0041_A") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0041_A"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0041_A"))).ToString("000000000000")
                    End If

                    If s("tb1_J0042_A") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0042_A"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0042_A"))).ToString("000000000000")
                    End If

                    If s("tb1_J0043") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0043"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0043"))).ToString("000000000000")
                    End If

                    If s("tb1_J0051") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0051"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0051"))).ToString("000000000000")
                    End If

                    If s("tb1_J0052") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0052"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0052"))).ToString("000000000000")
                    End If

                    If s("tb1_J0053") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0053"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0053"))).ToString("000000000000")
                    End If


                    If s("tb1_J0054") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0054"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0054"))).ToString("000000000000")
                    End If

                    If s("tb1_J0061") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0061"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0061"))).ToString("000000000000")
                    End If


                    If s("tb1_J0062") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0062"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0062"))).ToString("000000000000")
                    End If

                    If s("tb1_J0063") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0063"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0063"))).ToString("000000000000")
                    End If

                    If s("tb1_J0064") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0064"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0064"))).ToString("000000000000")
                    End If

                    If s("tb1_J0065") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0065"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0065"))).ToString("000000000000")
                    End If


                    If s("tb1_J0066") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0066"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0066"))).ToString("000000000000")
                    End If

                    If s("tb1_J0071") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0071"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0071"))).ToString("000000000000")
                    End If

                    If s("tb1_J0072") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0072"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0072"))).ToString("000000000000")
                    End If

                    If s("tb1_J0073") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0073"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0073"))).ToString("000000000000")
                    End If


                    If s("tb1_J0074") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0074"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0074"))).ToString("000000000000")
                    End If

                    If s("tb1_J0081") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0081"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0081"))).ToString("000000000000")
                    End If


                    If s("tb1_J0082") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0082"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0082"))).ToString("000000000000")
                    End If

                    If s("tb1_J0083") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0083"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0083"))).ToString("000000000000")
                    End If

                    If s("tb1_J0084") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0084"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0084"))).ToString("000000000000")
                    End If

                    If s("tb1_J0091") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0091"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0091"))).ToString("000000000000")
                    End If

                    If s("tb1_J0092") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0092"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0092"))).ToString("000000000000")
                    End If

                    If s("tb1_J0093") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0093"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0093"))).ToString("000000000000")
                    End If

                    If s("tb1_J0094") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0094"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0094"))).ToString("000000000000")
                    End If

                    If s("tb1_J0101") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0101"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0101"))).ToString("000000000000")
                    End If

                    If s("tb1_J0111") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0111"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0111"))).ToString("000000000000")
                    End If

                    If s("tb1_J0121") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0121"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0121"))).ToString("000000000000")
                    End If

                    If s("tb1_J0122") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0122"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0122"))).ToString("000000000000")
                    End If

                    If s("tb1_J0123") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0123"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0123"))).ToString("000000000000")
                    End If

                    If s("tb1_J0124") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0124"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0124"))).ToString("000000000000")
                    End If

                    If s("tb1_J0131") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0131"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0131"))).ToString("000000000000")
                    End If

                    ' J0132 gets the same 2-wide padding rule as J0023_A, so the following amount
                    ' starts at a fixed offset only while this value stays within 2.
                    If modString.LenB(s("tb1_J0132")) < 2 Then
                        出力文字列 &= ((s("tb1_J0132")) & New String(" ", 2 - modString.LenB(s("tb1_J0132"))))

                    Else
                        出力文字列 &= s("tb1_J0132")
                    End If

                    If s("tb1_J0133") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0133"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0133"))).ToString("000000000000")
                    End If

                    If s("tb1_J0134") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0134"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0134"))).ToString("000000000000")
                    End If

                    出力文字列 &= Val(s("tb1_J0136")).ToString("0")

                    If s("tb1_J0137") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0137"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0137"))).ToString("000000000000")
                    End If

                    If s("tb1_J0138") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0138"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0138"))).ToString("000000000000")
                    End If

                    If s("tb1_J0139") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0139"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0139"))).ToString("000000000000")
                    End If

                    If s("tb1_J0141") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0141"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0141"))).ToString("000000000000")
                    End If

                    If s("tb1_J0142") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0142"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0142"))).ToString("000000000000")
                    End If

                    If s("tb1_J0143") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0143"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0143"))).ToString("000000000000")
                    End If

                    If s("tb1_J0144") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0144"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0144"))).ToString("000000000000")
                    End If

                    出力文字列 &= Val(s("tb1_J0160")).ToString("000")

                    ' Last group of signed amounts, in the same 13-character layout, placed after
                    ' the 3-digit J0160 field.
                    If s("tb1_J0171") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0171"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0171"))).ToString("000000000000")
                    End If

                    If s("tb1_J0172") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0172"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0172"))).ToString("000000000000")
                    End If

                    If s("tb1_J0173") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0173"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0173"))).ToString("000000000000")
                    End If

                    If s("tb1_J0174") >= 0 Then
                        出力文字列 &= "0" & Math.Abs(Decimal.Parse(s("tb1_J0174"))).ToString("000000000000")
                    Else
                        出力文字列 &= "-" & Math.Abs(Decimal.Parse(s("tb1_J0174"))).ToString("000000000000")
                    End If


                    出力文字列 &= Val(s("tb1_J0901")).ToString("0")

                    出力文字列 &= New String(" ", 232)



                    出力文字列 &= vbNewLine
                    ' Write rather than WriteLine, because the line already ends with vbNewLine.
                    outFile.Write(出力文字列)


                    ' Counts only complete lines. An exception part-way through a row leaves the
                    ' count at the rows already written.
                    OUTCNT += 1

                End While

            End If

            ' ファイルを閉じる
            outFile.Close()


        Catch ex As Exception
            ' Rethrows with the procedure name prefixed and the original exception kept as the
            ' inner exception, so the Finally block still runs first.
            Throw New Exception("DJOY0100 " & ex.Message, ex)
        Finally

            ' Runs on both success and failure, so the file handle is released before the
            ' existence check and possible delete below.
            If outFile IsNot Nothing Then outFile.Dispose()

            ' A run that wrote no lines leaves no file behind. Otherwise this call's count is
            ' added to JISCNT, which this method never resets, so the total keeps growing across
            ' calls.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If

            ' The reader is disposed last, after the file decision, whether or not the read loop
            ' completed.
            If s IsNot Nothing Then s.Dispose()

        End Try


        ' Reached only when no exception escaped, including the case where no rows matched and the
        ' file was deleted.
        DJOY0100 = True


    End Function


End Class
