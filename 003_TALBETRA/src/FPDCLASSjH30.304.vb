' Exports rows of the JISNG table to a fixed-width text file, for a span of NENDO values, one
' prefecture code and, optionally, one HCD. DJON0G00 builds a SQL query and reads its rows through
' dbj.ExecuteSql2. It turns each row into a record that is 1024 characters long when every value
' fits its width, adds CRLF, and writes it to gPATH through a code page 932 StreamWriter. Per-row
' lookups through Refer and Refer2 supply the substitute HCD and the DIV digit from 保険者マスタ. OUTCNT
' counts this run's records, and only a run that wrote at least one record adds it to JISCNT; an
' empty run loses its file. Option Strict Off lets the reader's Object values be compared with 0
' and passed to string-taking methods through late binding.
Option Strict Off
Imports System.IO

Partial Public Class FPDCLASSjH30

    '　事業状況報告書①（サービス提供分）
    Public Function DJON0G00(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' SetData holds one record at a time and is written whole, so if formatting throws partway
        ' through a row, none of that row reaches the file.
        Dim SetData As String
        Dim wstrsql As String

        ' Both are declared outside the Try and set to Nothing, so the Finally block can test and
        ' release whichever of them was actually created before a failure.
        Dim rsBody As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ostm As System.IO.StreamWriter = Nothing

        SetData = ""
        wstrsql = ""

        ' The column list fixes the order of the value fields in each record, and the J columns
        ' are read back by these tb1_ aliases. A column added here also needs its own formatting
        ' line below and a matching cut in the trailing filler to keep the record length.
        wstrsql = "select "
        wstrsql &= " tb1.NENDO as tb1_NENDO"
        wstrsql &= ",tb1.TCD as tb1_TCD"
        wstrsql &= ",tb1.HCD as tb1_HCD"
        wstrsql &= ",tb1.J0011 as tb1_J0011"
        wstrsql &= ",tb1.J0012 as tb1_J0012"
        wstrsql &= ",tb1.J0013 as tb1_J0013"
        wstrsql &= ",tb1.J0014 as tb1_J0014"
        wstrsql &= ",tb1.J0015 as tb1_J0015"
        wstrsql &= ",tb1.J0021 as tb1_J0021"
        wstrsql &= ",tb1.J0022 as tb1_J0022"
        wstrsql &= ",tb1.J0023 as tb1_J0023"
        wstrsql &= ",tb1.J0024 as tb1_J0024"
        wstrsql &= ",tb1.J0025 as tb1_J0025"
        wstrsql &= ",tb1.J0031 as tb1_J0031"
        wstrsql &= ",tb1.J0032 as tb1_J0032"
        wstrsql &= ",tb1.J0033 as tb1_J0033"
        wstrsql &= ",tb1.J0034 as tb1_J0034"
        wstrsql &= ",tb1.J0035 as tb1_J0035"
        wstrsql &= ",tb1.J0041 as tb1_J0041"
        wstrsql &= ",tb1.J0042 as tb1_J0042"
        wstrsql &= ",tb1.J0043 as tb1_J0043"
        wstrsql &= ",tb1.J0044 as tb1_J0044"
        wstrsql &= ",tb1.J0045 as tb1_J0045"
        wstrsql &= ",tb1.J0051 as tb1_J0051"
        wstrsql &= ",tb1.J0052 as tb1_J0052"
        wstrsql &= ",tb1.J0053 as tb1_J0053"
        wstrsql &= ",tb1.J0054 as tb1_J0054"
        wstrsql &= ",tb1.J0055 as tb1_J0055"
        wstrsql &= ",tb1.J0061 as tb1_J0061"
        wstrsql &= ",tb1.J0062 as tb1_J0062"
        wstrsql &= ",tb1.J0063 as tb1_J0063"
        wstrsql &= ",tb1.J0064 as tb1_J0064"
        wstrsql &= ",tb1.J0065 as tb1_J0065"
        wstrsql &= ",tb1.J0071 as tb1_J0071"
        wstrsql &= ",tb1.J0072 as tb1_J0072"
        wstrsql &= ",tb1.J0073 as tb1_J0073"
        wstrsql &= ",tb1.J0075 as tb1_J0075"
        wstrsql &= ",tb1.J0082 as tb1_J0082"
        wstrsql &= ",tb1.J0083 as tb1_J0083"
        wstrsql &= ",tb1.J0085 as tb1_J0085"
        wstrsql &= ",tb1.J0091 as tb1_J0091"
        wstrsql &= ",tb1.J0092 as tb1_J0092"
        wstrsql &= ",tb1.J0093 as tb1_J0093"
        wstrsql &= ",tb1.J0095 as tb1_J0095"
        wstrsql &= ",tb1.J0101 as tb1_J0101"
        wstrsql &= ",tb1.J0102 as tb1_J0102"
        wstrsql &= ",tb1.J0103 as tb1_J0103"
        wstrsql &= ",tb1.J0105 as tb1_J0105"
        wstrsql &= ",tb1.J0111 as tb1_J0111"
        wstrsql &= ",tb1.J0112 as tb1_J0112"
        wstrsql &= ",tb1.J0113 as tb1_J0113"
        wstrsql &= ",tb1.J0115 as tb1_J0115"
        wstrsql &= ",tb1.J0121 as tb1_J0121"
        wstrsql &= ",tb1.J0122 as tb1_J0122"
        wstrsql &= ",tb1.J0123 as tb1_J0123"
        wstrsql &= ",tb1.J0125 as tb1_J0125"
        wstrsql &= ",tb1.J0131 as tb1_J0131"
        wstrsql &= ",tb1.J0132 as tb1_J0132"
        wstrsql &= ",tb1.J0133 as tb1_J0133"
        wstrsql &= ",tb1.J0135 as tb1_J0135"
        wstrsql &= " from JISNG as tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every qualifying HCD of the prefecture; otherwise an extra
        ' tb1.HCD condition narrows the export to that one code, and the remaining conditions are
        ' the same in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The NENDO bounds become quoted literals with single quotes doubled, so a quote
            ' inside a bound cannot end the literal early. The codes go in through Val, which
            ' keeps only a leading number: Val("13") gives 13, and a non-numeric string gives 0. A
            ' row qualifies only if its TCD/HCD pair exists in 保険者マスタ, its 報告マスタ entry has J_FPD
            ' equal to 1, and its HCD is not 0, 888 or 999. A pair with no 報告マスタ row yields NULL
            ' from the subquery and is left out.
            wstrsql &= " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            wstrsql &= " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "
        End If
        ' Rows come out grouped by TCD, then by HCD, and that is the record order in the file.
        ' Rows sharing one TCD/HCD pair across several NENDO values follow in whatever order the
        ' database returns them.
        wstrsql &= " ORDER BY TCD ASC , HCD ASC "

        ' Any failure leaves through the rethrow in Catch, so callers see an exception rather than
        ' this False; the function only completes normally with True.
        DJON0G00 = False

        Try

            ' The records are built only from digits, "-" and spaces, so under this encoding each
            ' character is one byte and the byte length of a record equals its character count.
            Dim enc As System.Text.Encoding =
                System.Text.Encoding.GetEncoding(932)
            ' Append is False, so an existing file at gPATH is overwritten from the start rather
            ' than extended.
            ostm = New System.IO.StreamWriter(gPATH, False, enc)

            ' OUTCNT is reset before reading so that the Finally block judges only this run, where
            ' zero means nothing was written.
            OUTCNT = 0

            'Body部読込
            rsBody = dbj.ExecuteSql2(wstrsql)
            ' With no matching rows the loop is skipped, leaving an empty file and OUTCNT at 0, so
            ' the Finally block deletes the file and adds nothing to JISCNT.
            If rsBody.HasRows Then
                ' Read advances to the next row and returns False after the last one, so the loop
                ' body runs once per selected row.
                Do Until rsBody.Read <> True

                    Dim wNENDO As Date = rsBody("tb1_NENDO")

                    ' The lookup is keyed by this row's HCD and TCD. A nonempty OLDHCD replaces
                    ' the current HCD only in the record's code field, while the selection and the
                    ' DIV lookup below still use the current HCD.
                    Dim wK As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & rsBody("tb1_HCD") & " and TCD=" & rsBody("tb1_TCD"))
                    ' A stored "0" is treated like an empty OLDHCD, so a zero never replaces the
                    ' current HCD.
                    If wK = "0" Then wK = ""
                    Dim wHCDX As String
                    ' Example: OLDHCD "0" becomes "", so wHCDX takes tb1_HCD, and an HCD of 7 is
                    ' written as "007". A nonzero OLDHCD such as "12" gives "012" instead.
                    wHCDX = If(wK <> "", wK, rsBody("tb1_HCD"))

                    ' Each record starts with a 100-character header: the two-digit year of NENDO,
                    ' TCD as two digits, the three-digit code, the fixed table number "01",
                    ' today's date as yyMMdd, the one-digit DIV value and 84 spaces
                    ' (2+2+3+2+6+1+84=100). The date comes from the clock at export time, so the
                    ' same data exported on another day differs in those six characters.
                    SetData = ""

                    '年度
                    SetData &= System.DateTime.Parse(rsBody("tb1_NENDO")).ToString("yy")

                    '都道府県 市区町村
                    SetData &= Val(rsBody("tb1_TCD")).ToString("00")

                    '保険者番号
                    SetData &= Val(wHCDX).ToString("000")

                    '表番号
                    SetData &= "01"

                    '作成年月日
                    SetData &= System.DateTime.Today.ToString("yyMMdd")

                    ''' サービス分類
                    SetData &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsBody("tb1_HCD") & " and TCD=" & rsBody("tb1_TCD"))).ToString("0")

                    '空白項目
                    SetData &= New String(" ", 84)

                    '''''''''''''''''' データ値　開始

                    SetData &= If(rsBody("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0011"))).ToString("000000000000"),
                              "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0011"))).ToString("000000000000"))
                    ' Every data field is 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) and then the absolute value padded to 12 digits.
                    ' For example, 567 gives "0000000000567" and -1234 gives "-000000001234". The
                    ' padding never truncates, so a magnitude of 13 or more digits widens the
                    ' field and shifts all later fields. Because the format has no decimal point,
                    ' any fraction is rounded away.
                    SetData &= If(rsBody("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0012"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0012"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0013"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0013"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0014"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0014"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0015"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0015"))).ToString("000000000000"))

                    ' Fields are emitted in exactly the order the query selects them. The first
                    ' six groups, J0011 to J0065, hold five fields each, which gives 30 fields or
                    ' 390 characters.
                    SetData &= If(rsBody("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0021"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0021"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0022"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0022"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0023"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0023"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0024") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0024"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0024"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0025") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0025"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0025"))).ToString("000000000000"))

                    SetData &= If(rsBody("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0031"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0031"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0032"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0032"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0033"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0033"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0034") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0034"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0034"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0035") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0035"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0035"))).ToString("000000000000"))

                    SetData &= If(rsBody("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0041"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0041"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0042"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0042"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0043"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0043"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0044") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0044"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0044"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0045") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0045"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0045"))).ToString("000000000000"))

                    SetData &= If(rsBody("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0051"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0051"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0052"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0052"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0053"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0053"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0054") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0054"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0054"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0055") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0055"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0055"))).ToString("000000000000"))

                    SetData &= If(rsBody("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0061"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0061"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0062"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0062"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0063") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0063"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0063"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0064") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0064"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0064"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0065") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0065"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0065"))).ToString("000000000000"))

                    ' From this group on, the field ending in 4 is absent, so the group
                    ' contributes four fields, or 52 characters.
                    SetData &= If(rsBody("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0071"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0071"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0072"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0072"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0073"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0073"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0075"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0075"))).ToString("000000000000"))

                    ' This group has neither J0081 nor J0084, so it contributes only three fields,
                    ' or 39 characters; the groups from J0091 to J0135 return to four fields each.
                    SetData &= If(rsBody("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0082"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0082"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0083"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0083"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0085"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0085"))).ToString("000000000000"))

                    SetData &= If(rsBody("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0091"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0091"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0092"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0092"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0093"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0093"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0095"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0095"))).ToString("000000000000"))

                    SetData &= If(rsBody("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0101"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0101"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0102"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0102"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0103"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0103"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0105"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0105"))).ToString("000000000000"))

                    SetData &= If(rsBody("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0111"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0111"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0112"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0112"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0113"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0113"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0115"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0115"))).ToString("000000000000"))

                    SetData &= If(rsBody("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0121"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0121"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0122"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0122"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0123") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0123"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0123"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0125") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0125"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0125"))).ToString("000000000000"))

                    SetData &= If(rsBody("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0131"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0131"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0132"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0132"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0133"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0133"))).ToString("000000000000"))
                    SetData &= If(rsBody("tb1_J0135") >= 0, "0" & Math.Abs(Decimal.Parse(rsBody("tb1_J0135"))).ToString("000000000000"),
                                  "-" & Math.Abs(Decimal.Parse(rsBody("tb1_J0135"))).ToString("000000000000"))

                    ' The 183 spaces of filler complete the record before CRLF: 100 header
                    ' characters plus 57 fields of 13 characters (741) plus 183 gives 1024.
                    SetData &= New String(" ", 183)
                    '改行コードを追加する
                    SetData &= vbCrLf
                    'ファイル書き込み
                    ostm.Write(SetData)

                    ' Because the count is raised after Write, OUTCNT counts only records actually
                    ' handed to the writer.
                    OUTCNT += 1

                Loop
            End If

            '通信ファイルを閉じる
            ostm.Close()

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' InnerException.
            ' A failed run keeps neither its file nor its count.
            OUTCNT = 0
            Throw New Exception("DJON0G00 " & ex.Message, ex)
        Finally

            ' The writer is closed here as well, which covers a failure that skipped the Close in
            ' the Try block. Closing it releases the file before the File.Delete below.
            If Not ostm Is Nothing Then
                ostm.Close()
            End If

            ' Besides the failure case, this also removes the empty file left when the query
            ' matched no rows.
            If OUTCNT = 0 And File.Exists(gPATH) = True Then
                File.Delete(gPATH)
            Else
                ' JISCNT is only ever added to here, so it accumulates across calls; for example,
                ' two runs writing 3 and 5 records raise it by 8.
                JISCNT += OUTCNT
            End If

            ' The reader is released last, after the file is settled, whether the loop finished or
            ' stopped on an exception.
            If Not rsBody Is Nothing Then
                rsBody.Dispose()
            End If
        End Try

        ' This is reached whenever the Try block finishes without an exception, including the
        ' no-rows case, so True does not mean a file exists at gPATH.
        DJON0G00 = True

    End Function

End Class
