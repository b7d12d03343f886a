' Exports yearly figures from JISNB as a fixed-width text file, one 1024-character line per
' selected row, encoded in code page 932. DJON0B00 builds a filtered SELECT from a year range, a
' prefecture number and an optional insurer number. It reads the rows in prefecture/insurer order,
' formats each one into a line and writes it to the given path. OUTCNT counts the lines written by
' this call and is added to JISCNT when anything was written. A run that writes nothing, or that
' fails, deletes the output file, so afterwards there is either a populated file or none.
Option Strict Off
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports TALBETRA.CmnMod
Imports TALBETRA.FpdClass

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Takes start and end year strings, compared as text against NENDO, plus the output path, a
    ''' prefecture number and an insurer number. An empty insurer number exports every qualifying
    ''' insurer of the prefecture. Returns True once the file is written. On failure it throws a
    ''' wrapped exception instead of returning, so a caller sees either True or an exception.
    ''' </summary>
    Public Function DJON0B00(ByVal g開始年度 As String, _
                                     ByVal g終了年度 As String, _
                                     ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside Try so that Finally can dispose it even when the query or the
        ' formatting throws.
        Dim DA As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SelK As String = ""
        'SELECT文の設定
        SelK = "select "
        ' The loop reads columns by these tb1_ aliases, so renaming an alias here means renaming
        ' it where the row is read.
        SelK = SelK & " tb1.NENDO as tb1_NENDO"
        SelK = SelK & ",tb1.TCD as tb1_TCD"
        SelK = SelK & ",tb1.HCD as tb1_HCD"
        ' Fifty amount columns, J0011 through J0105, in ten groups of five. The loop emits them in
        ' this same order, and that order fixes their positions in the record.
        SelK = SelK & ",tb1.J0011 as tb1_J0011"
        SelK = SelK & ",tb1.J0012 as tb1_J0012"
        SelK = SelK & ",tb1.J0013 as tb1_J0013"
        SelK = SelK & ",tb1.J0014 as tb1_J0014"
        SelK = SelK & ",tb1.J0015 as tb1_J0015"
        SelK = SelK & ",tb1.J0021 as tb1_J0021"
        SelK = SelK & ",tb1.J0022 as tb1_J0022"
        SelK = SelK & ",tb1.J0023 as tb1_J0023"
        SelK = SelK & ",tb1.J0024 as tb1_J0024"
        SelK = SelK & ",tb1.J0025 as tb1_J0025"
        SelK = SelK & ",tb1.J0031 as tb1_J0031"
        SelK = SelK & ",tb1.J0032 as tb1_J0032"
        SelK = SelK & ",tb1.J0033 as tb1_J0033"
        SelK = SelK & ",tb1.J0034 as tb1_J0034"
        SelK = SelK & ",tb1.J0035 as tb1_J0035"
        SelK = SelK & ",tb1.J0041 as tb1_J0041"
        SelK = SelK & ",tb1.J0042 as tb1_J0042"
        SelK = SelK & ",tb1.J0043 as tb1_J0043"
        SelK = SelK & ",tb1.J0044 as tb1_J0044"
        SelK = SelK & ",tb1.J0045 as tb1_J0045"
        SelK = SelK & ",tb1.J0051 as tb1_J0051"
        SelK = SelK & ",tb1.J0052 as tb1_J0052"
        SelK = SelK & ",tb1.J0053 as tb1_J0053"
        SelK = SelK & ",tb1.J0054 as tb1_J0054"
        SelK = SelK & ",tb1.J0055 as tb1_J0055"
        SelK = SelK & ",tb1.J0061 as tb1_J0061"
        SelK = SelK & ",tb1.J0062 as tb1_J0062"
        SelK = SelK & ",tb1.J0063 as tb1_J0063"
        SelK = SelK & ",tb1.J0064 as tb1_J0064"
        SelK = SelK & ",tb1.J0065 as tb1_J0065"
        SelK = SelK & ",tb1.J0071 as tb1_J0071"
        SelK = SelK & ",tb1.J0072 as tb1_J0072"
        SelK = SelK & ",tb1.J0073 as tb1_J0073"
        SelK = SelK & ",tb1.J0074 as tb1_J0074"
        SelK = SelK & ",tb1.J0075 as tb1_J0075"
        SelK = SelK & ",tb1.J0081 as tb1_J0081"
        SelK = SelK & ",tb1.J0082 as tb1_J0082"
        SelK = SelK & ",tb1.J0083 as tb1_J0083"
        SelK = SelK & ",tb1.J0084 as tb1_J0084"
        SelK = SelK & ",tb1.J0085 as tb1_J0085"
        SelK = SelK & ",tb1.J0091 as tb1_J0091"
        SelK = SelK & ",tb1.J0092 as tb1_J0092"
        SelK = SelK & ",tb1.J0093 as tb1_J0093"
        SelK = SelK & ",tb1.J0094 as tb1_J0094"
        SelK = SelK & ",tb1.J0095 as tb1_J0095"
        SelK = SelK & ",tb1.J0101 as tb1_J0101"
        SelK = SelK & ",tb1.J0102 as tb1_J0102"
        SelK = SelK & ",tb1.J0103 as tb1_J0103"
        SelK = SelK & ",tb1.J0104 as tb1_J0104"
        SelK = SelK & ",tb1.J0105 as tb1_J0105"
        SelK = SelK & " from JISNB as tb1 "
        ' An empty insurer number drops the HCD equality, so all insurers of the prefecture are
        ' selected. Both branches otherwise apply the same filters.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are quoted, with embedded apostrophes doubled. The prefecture number is
            ' concatenated unquoted, so it must be numeric text. A row qualifies only if its
            ' insurer exists in 保険者マスタ and 報告マスタ has J_FPD = 1 for it. When 報告マスタ has no matching
            ' row, the subquery yields NULL and the row is dropped. The literals 000, 888 and 999
            ' compare as numbers, which excludes HCD 0, 888 and 999.
            SelK = SelK + " where " + " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " + " and " + "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " and " + "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " + " and " + "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " + " and " + "  HCD=tb1.HCD)=1" + " and " & _
                                " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            ' Same filter with an extra unquoted HCD equality, so the insurer number must also be
            ' numeric text.
            SelK = SelK + " where " + " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " + " and " + "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + "  " + " and " + "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + " and " + "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " + " and " + "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " + " and " + "  HCD=tb1.HCD)=1" + " and " &
                    " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "

        End If
        ' Sorting by prefecture, then insurer, fixes the line order in the file. Rows sharing both
        ' values come out in whatever order the database returns them.
        SelK += " ORDER BY TCD ASC , HCD ASC "
        DJON0B00 = False
        ' Declared before Try so that Finally can close it whether or not the loop finished.
        Dim sw As System.IO.StreamWriter = Nothing
        Try

            ' Code page 932 is Shift_JIS. Every character written is an ASCII digit, sign or
            ' space, so each takes one byte and each 1024-character line is 1024 bytes plus CRLF.
            Dim objOJT0 = System.Text.Encoding.GetEncoding(932)
            ' Passing False overwrites any existing file at gPATH instead of appending to it.
            sw = New System.IO.StreamWriter(gPATH, False, objOJT0)
            ' Reset before the query so that Finally's delete-or-count decision reflects only this
            ' call.
            OUTCNT = 0
            'SQL実行
            DA = dbj.ExecuteSql2(SelK)

            Dim Str As String = ""
            ' With no rows, the file stays empty, OUTCNT stays 0 and Finally deletes the file.
            If DA.HasRows Then
                While DA.Read()
                    Dim str年度 As Date = DA("tb1_NENDO")
                    ' Looks up the insurer's OLDHCD for this row's HCD and TCD. A value of "0" is
                    ' treated the same as having no old number.
                    Dim ｵｰﾙﾄﾞH保険者 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & DA("tb1_HCD") & " and TCD=" & DA("tb1_TCD"))
                    If ｵｰﾙﾄﾞH保険者 = "0" Then
                        ｵｰﾙﾄﾞH保険者 = ""
                    End If
                    ' An old insurer number, when present, replaces HCD in the record. For
                    ' example, HCD 12 with OLDHCD 305 writes 305, while OLDHCD "0" or empty writes
                    ' 012.
                    Dim 後期ビューhcd As String = If(ｵｰﾙﾄﾞH保険者 <> "", ｵｰﾙﾄﾞH保険者, DA("tb1_HCD"))
                    ' The record header is 16 characters: a 2-digit year, a 2-digit prefecture, a
                    ' 3-digit insurer, the literal 01, today's date as yyMMdd and a 1-digit DIV
                    ' value.
                    Str = ""
                    Str += Date.Parse(DA("tb1_NENDO")).ToString("yy")
                    ' Val returns a number, and "00" pads it, so TCD 1 becomes 01. A value of
                    ' three or more digits widens the field and shifts everything after it.
                    Str += Val(DA("tb1_TCD")).ToString("00")
                    ' Insurer 5 becomes 005. Four or more digits would lengthen the header.
                    Str += Val(後期ビューhcd).ToString("000")
                    Str += "01"
                    ' This is the date of the run, not of the data, so re-running on another day
                    ' changes these six characters.
                    Str += Date.Today.ToString("yyMMdd")
                    ' DIV from 保険者マスタ is formatted to one digit. Val turns non-numeric or empty
                    ' text into 0, and a value of 10 or more widens the header.
                    Str += Val(Refer2("保険者マスタ", "DIV", "HCD=" & DA("tb1_HCD") & " and TCD=" & DA("tb1_TCD"))).ToString("0")
                    ' 84 blanks bring the record to column 100 before the amounts begin.
                    Str += "".PadLeft(84, " ")

                    ' Each amount takes 13 characters: a sign position holding 0 for zero or
                    ' positive and - for negative, then the absolute value padded to 12 digits. So
                    ' -1234 becomes -000000001234 and 56 becomes 0000000000056. The format has no
                    ' decimal point, so fractions are rounded to whole units. A magnitude of 13 or
                    ' more digits lengthens the line.
                    Str += If(DA("tb1_J0011") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0011")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0011")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0012") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0012")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0012")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0013") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0013")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0013")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0014") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0014")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0014")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0015") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0015")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0015")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0021") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0021")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0021")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0022") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0022")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0022")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0023") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0023")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0023")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0024") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0024")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0024")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0025") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0025")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0025")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0031") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0031")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0031")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0032") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0032")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0032")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0033") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0033")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0033")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0034") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0034")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0034")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0035") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0035")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0035")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0041") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0041")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0041")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0042") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0042")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0042")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0043") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0043")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0043")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0044") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0044")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0044")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0045") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0045")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0045")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0051") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0051")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0051")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0052") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0052")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0052")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0053") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0053")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0053")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0054") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0054")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0054")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0055") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0055")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0055")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0061") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0061")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0061")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0062") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0062")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0062")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0063") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0063")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0063")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0064") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0064")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0064")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0065") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0065")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0065")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0071") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0071")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0071")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0072") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0072")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0072")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0073") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0073")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0073")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0074") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0074")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0074")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0075") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0075")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0075")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0081") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0081")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0081")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0082") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0082")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0082")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0083") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0083")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0083")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0084") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0084")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0084")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0085") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0085")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0085")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0091") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0091")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0091")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0092") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0092")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0092")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0093") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0093")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0093")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0094") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0094")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0094")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0095") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0095")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0095")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0101") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0101")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0101")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0102") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0102")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0102")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0103") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0103")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0103")))).ToString("000000000000"))
                    Str += If(DA("tb1_J0104") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0104")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0104")))).ToString("000000000000"))
                    ' The fiftieth amount field starts at column 738 (100 + 49 × 13 + 1) and ends
                    ' at column 750.
                    Str += If(DA("tb1_J0105") >= 0, "0" + (Math.Abs(Decimal.Parse(DA("tb1_J0105")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(DA("tb1_J0105")))).ToString("000000000000"))
                    ' 274 trailing blanks pad the 750 characters used so far to a fixed 1024.
                    Str += "".PadLeft(274, " ")
                    Str += vbCrLf
                    ' Each line is written as soon as its row is read, so a failure mid-loop
                    ' leaves earlier lines in the file until Finally deletes it.
                    sw.Write(Str)
                    ' Counts written lines. A nonzero count is what keeps the file and feeds
                    ' JISCNT.
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' Closing here flushes the file before Finally checks it. The second Close in Finally
            ' does nothing further on an already-closed writer.
            sw.Close()
        Catch ex As Exception
            ' Zeroing the count makes Finally delete a partly written file and keeps a failed run
            ' out of JISCNT.
            OUTCNT = 0
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJON0B00 " + ex.Message, ex)
        Finally
            If sw IsNot Nothing Then
                sw.Close()
            End If
            ' This runs for success, no rows and failure alike. No lines means the file is
            ' removed; otherwise this call's count is added to the running JISCNT total. When
            ' OUTCNT is 0 and no file exists, the Else branch simply adds 0.
            If OUTCNT = 0 And IO.File.Exists(gPATH) Then
                IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' Disposed last, after the file decision, whether or not the read loop completed.
            If DA IsNot Nothing Then
                DA.Dispose()
            End If
        End Try
        ' Reached only when the Try block completed without throwing.
        DJON0B00 = True
    End Function

End Class
