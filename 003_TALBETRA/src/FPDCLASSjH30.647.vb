' Writes a fixed-width text file with three 1024-character records, typed 01, 02 and 03, for each
' row of JISY0823 that matches a range of years, one prefecture code and, optionally, one insurer
' code. DJOY07035 builds one SELECT. DJOY07035SqlText quotes the year bounds and
' DJOY07035SqlNumber checks the codes before they go into it. The query runs through
' dbj.ExecuteSql2, and for each row Refer and Refer2 look up header values before the records are
' appended. Every numeric field uses one 13-character form: a sign character followed by twelve
' zero-padded digits. The method shares state with the rest of the class through OUTCNT, reset per
' call and counting rows written, and JISCNT, to which that count is added. An empty result leaves
' no file behind, and failures surface as exceptions rather than as a False return.
Partial Public Class FPDCLASSjH30

    '２５．分割共同リスクファイル作成
    Public Function DJOY07035(g開始年度 As String, g終了年度 As String, gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so Finally can dispose it after any failure; it stays Nothing
        ' if ExecuteSql2 throws, which the Nothing check in Finally allows for.
        Dim reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' OTXT collects all three records of one row, CRLFs included. It is cleared at the start
        ' of each row, so a single Write call emits the whole row.
        Dim OTXT As String = ""

        ' The reader below is indexed by these tb1_ alias names, so an alias renamed here without
        ' the matching reader("...") call fails at run time on the first row.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.NENDO  as tb1_NENDO "
        ' Columns J0011 to J0062 feed record 01, J0071 to J0122 feed record 02, and J0131 to J0193
        ' feed record 03, each in the order it is written below.
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0025 as tb1_J0025"
        strSQL += ",tb1.J0026 as tb1_J0026"
        strSQL += ",tb1.J0027 as tb1_J0027"
        strSQL += ",tb1.J0028 as tb1_J0028"
        strSQL += ",tb1.J0029 as tb1_J0029"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0036 as tb1_J0036"
        strSQL += ",tb1.J0037 as tb1_J0037"
        strSQL += ",tb1.J0038 as tb1_J0038"
        strSQL += ",tb1.J0039 as tb1_J0039"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0046 as tb1_J0046"
        strSQL += ",tb1.J0047 as tb1_J0047"
        strSQL += ",tb1.J0048 as tb1_J0048"
        strSQL += ",tb1.J0049 as tb1_J0049"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0055 as tb1_J0055"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0057 as tb1_J0057"
        strSQL += ",tb1.J0058 as tb1_J0058"
        strSQL += ",tb1.J0059 as tb1_J0059"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0075 as tb1_J0075"
        strSQL += ",tb1.J0076 as tb1_J0076"
        strSQL += ",tb1.J0078 as tb1_J0078"
        strSQL += ",tb1.J0079 as tb1_J0079"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0085 as tb1_J0085"
        strSQL += ",tb1.J0086 as tb1_J0086"
        strSQL += ",tb1.J0088 as tb1_J0088"
        strSQL += ",tb1.J0089 as tb1_J0089"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0095 as tb1_J0095"
        strSQL += ",tb1.J0096 as tb1_J0096"
        strSQL += ",tb1.J0098 as tb1_J0098"
        strSQL += ",tb1.J0099 as tb1_J0099"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0105 as tb1_J0105"
        strSQL += ",tb1.J0106 as tb1_J0106"
        strSQL += ",tb1.J0108 as tb1_J0108"
        strSQL += ",tb1.J0109 as tb1_J0109"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0115 as tb1_J0115"
        strSQL += ",tb1.J0116 as tb1_J0116"
        strSQL += ",tb1.J0118 as tb1_J0118"
        strSQL += ",tb1.J0119 as tb1_J0119"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0135 as tb1_J0135"
        strSQL += ",tb1.J0136 as tb1_J0136"
        strSQL += ",tb1.J0137 as tb1_J0137"
        strSQL += ",tb1.J0138 as tb1_J0138"
        strSQL += ",tb1.J0139 as tb1_J0139"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0145 as tb1_J0145"
        strSQL += ",tb1.J0146 as tb1_J0146"
        strSQL += ",tb1.J0147 as tb1_J0147"
        strSQL += ",tb1.J0148 as tb1_J0148"
        strSQL += ",tb1.J0149 as tb1_J0149"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0161 as tb1_J0161"
        strSQL += ",tb1.J0162 as tb1_J0162"
        strSQL += ",tb1.J0163 as tb1_J0163"
        strSQL += ",tb1.J0165 as tb1_J0165"
        strSQL += ",tb1.J0166 as tb1_J0166"
        strSQL += ",tb1.J0167 as tb1_J0167"
        strSQL += ",tb1.J0168 as tb1_J0168"
        strSQL += ",tb1.J0169 as tb1_J0169"
        strSQL += ",tb1.J0171 as tb1_J0171"
        strSQL += ",tb1.J0172 as tb1_J0172"
        strSQL += ",tb1.J0173 as tb1_J0173"
        strSQL += ",tb1.J0175 as tb1_J0175"
        strSQL += ",tb1.J0176 as tb1_J0176"
        strSQL += ",tb1.J0177 as tb1_J0177"
        strSQL += ",tb1.J0178 as tb1_J0178"
        strSQL += ",tb1.J0179 as tb1_J0179"
        strSQL += ",tb1.J0181 as tb1_J0181"
        strSQL += ",tb1.J0182 as tb1_J0182"
        strSQL += ",tb1.J0191 as tb1_J0191"
        strSQL += ",tb1.J0192 as tb1_J0192"
        strSQL += ",tb1.J0193 as tb1_J0193"
        ' JISY0823 is the only table in FROM, so the unqualified TCD and HCD in the ORDER BY below
        ' resolve to its columns.
        strSQL += " from JISY0823 as tb1 "



        ' An empty insurer code selects every insurer of the prefecture, and so does Nothing,
        ' because VB's = treats Nothing as equal to "". Any other value narrows the query to that
        ' one HCD. Both branches carry the same remaining conditions, so a change to one must be
        ' copied to the other. The year bounds go in as quoted string literals, so BETWEEN
        ' compares NENDO against text.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " &
                    " tb1.NENDO between " & DJOY07035SqlText(g開始年度) & " and " & DJOY07035SqlText(g終了年度) & " " &
                    "  and " &
                    "  tb1.TCD=" & DJOY07035SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                    "and " &
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and " &
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' DJOY07035SqlNumber runs here, while the SQL is built before the Try, so a bad
            ' prefecture or insurer code raises ArgumentException before any file is opened and
            ' without the DJOY07035 prefix. A pair with no 報告マスタ row makes the subquery NULL,
            ' which fails =1 and drops the row. Codes 901 to 914 are excluded in both branches, so
            ' asking for one of them yields no rows and no file.
            strSQL = strSQL & " where " &
                   " tb1.NENDO between " & DJOY07035SqlText(g開始年度) & " and " & DJOY07035SqlText(g終了年度) & " " &
                   "  and " &
                   "  tb1.TCD=" & DJOY07035SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " &
                   "and " &
                   "  tb1.HCD=" & DJOY07035SqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                   "and " &
                   "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                   " and " &
                   "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
                   " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Rows come out by prefecture, then insurer. Several years of the same insurer follow in
        ' whatever order the database returns, since NENDO is not part of the ORDER BY.
        strSQL = strSQL & " ORDER BY TCD ASC , HCD ASC "
        Dim Flag As Boolean = False

        ' Declared before the Try so Finally can dispose it; it stays Nothing if the constructor
        ' throws, for example on a bad path.
        Dim strstream As System.IO.StreamWriter = Nothing
        Try

            ' Every character written below is a digit, the '-' sign, a space or CRLF, each one
            ' byte in code page 932, so the character counts used for padding are also byte counts
            ' in the file.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Finally reads OUTCNT to decide whether to keep the file and how much to add to
            ' JISCNT, so it is reset before anything inside the Try can throw.
            OUTCNT = 0
            ' False truncates any existing file at gPATH. The file is created before the query
            ' runs, which is why Finally deletes it when no row was written.
            strstream = New System.IO.StreamWriter(gPATH, False, enc)

            ' The reader is read forward once, and every column of a row is consumed in the same
            ' loop pass.
            reader = dbj.ExecuteSql2(strSQL)
            ' With no rows the loop is skipped, OUTCNT stays 0, and Finally removes the empty file
            ' just created.
            If reader.HasRows Then


                ' SYMD first gets NENDO through CDate, so a NENDO that cannot be read as a date
                ' makes the whole run fail before this row is written.
                Dim SYMD As Date
                ' Each pass reads one row and builds all three of its records before moving on.
                Do Until reader.Read = False

                    'Hコード
                    SYMD = CDate(reader("tb1_NENDO"))
                    ' Two-digit year of NENDO; a NENDO read as a date in 2023 gives "23".
                    ' Date.Parse uses the current culture, so NENDO must be in a form that culture
                    ' accepts.
                    Dim tai_nen As String = Date.Parse(reader("tb1_NENDO")).ToString("yy")
                    ' Val takes the leading number of TCD and "00" pads it: 5 gives "05" and 13
                    ' stays "13". A code of 100 or more would widen this field to three characters
                    ' and shift every later column of all three records.
                    Dim tsyubetu As String = Val(reader("tb1_TCD")).ToString("00")
                    ' Looks up OLDHCD for the row's own HCD and TCD, which are spliced into the
                    ' condition as they come from the reader.
                    Dim hcode As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))
                    ' A result of "0" counts as no old code, the same as an empty result.
                    If hcode = "0" Then
                        hcode = ""
                    End If
                    ' The old code is used when one exists; otherwise the row's own HCD becomes
                    ' the insurer number written in the header.
                    Dim hokensya As String = If(hcode = "", reader("tb1_HCD"), hcode)
                    ' Pads to three digits, so 7 gives "007". Non-numeric text makes Val return 0
                    ' and gives "000".
                    Dim hokensya_bangou As String = Val(hokensya).ToString("000")
                    ' The date stamped in records 1, 2 and 3 is the run date, taken once per row.
                    SYMD = Date.Today
                    ' Six digits of run date, two each for year, month and day. It is the same in
                    ' all three records of the row.
                    Dim S_nennn As String = SYMD.ToString("yyMMdd")
                    ' DIV is written as a single character: 2 gives "2", and non-numeric text
                    ' gives "0". A DIV of 10 or more would give two characters and push the rest
                    ' of the record one place right.
                    Dim taisyou_syubetu As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))).ToString("0")

                    ' The rate is looked up per row by that row's NENDO, so rows of different
                    ' years can carry different rates. The 09 goes into the condition unquoted.
                    Dim D_ritu As Decimal = Refer2("基礎率", "率", "年度='" & reader("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09")
                    ' Scales the rate by 10^8 into a whole number with eight implied decimals:
                    ' 0.01234567 becomes 1234567 and is written at the end of the record 01 header
                    ' as "0000001234567". Digits beyond the eighth decimal are rounded away by the
                    ' format. S_ritu is a String, and it is parsed back with the same culture that
                    ' produced it, so the decimal separator matches.
                    Dim S_ritu As String = D_ritu * 100000000D + 0D
                    '①レコード
                    ' Hコード
                    OTXT = ""
                    ' Record 1 builds its header inline, except S_nennn, while records 2 and 3
                    ' reuse tai_nen, tsyubetu, hokensya_bangou, S_nennn and taisyou_syubetu. Both
                    ' forms must stay identical so the three records of a row share one key.
                    OTXT = OTXT & Date.Parse(reader("tb1_NENDO")).ToString("yy")
                    OTXT = OTXT & Val(reader("tb1_TCD")).ToString("00")
                    OTXT = OTXT & Val(hokensya).ToString("000")

                    ' Header layout, shared by all three records except for this type code: year
                    ' in characters 1-2, prefecture 3-4, insurer 5-7, record type 8-9, run date
                    ' 10-15, DIV 16, and spaces 17-100.
                    OTXT = OTXT & "01"
                    OTXT = OTXT & S_nennn
                    ' This is a second DIV lookup for the same row; its text matches
                    ' taisyou_syubetu, which records 02 and 03 use, only while the master row
                    ' stays the same between the two calls.
                    OTXT = OTXT & Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))).ToString("0")
                    ' These 84 spaces fill the header out to exactly 100 characters.
                    OTXT = OTXT & Space(84)
                    ' Every numeric field after this one uses the same pattern: '0' for zero or
                    ' positive, '-' for negative, then the absolute value in twelve zero-padded
                    ' digits. So 45 gives "0000000000045" and -45 gives "-000000000045". Fractions
                    ' are rounded to whole numbers by the format, and a magnitude of 10^12 or more
                    ' widens the field. The sign tests compare reader values through late binding,
                    ' and a NULL column is not handled, so it raises an exception and ends the
                    ' run.
                    OTXT = OTXT & If(CDbl(S_ritu) >= 0, "0", "-") & Math.Abs(Decimal.Parse(S_ritu)).ToString("000000000000")

                    '基礎率

                    '前年度末被保険者数
                    OTXT = OTXT & If(reader("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0011"))).ToString("000000000000")
                    '新規認定者数
                    OTXT = OTXT & If(reader("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0012"))).ToString("000000000000")
                    '合計数①
                    OTXT = OTXT & If(reader("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0013"))).ToString("000000000000")
                    '資格喪失数
                    OTXT = OTXT & If(reader("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0015"))).ToString("000000000000")
                    '介護給付受給認定者数（６５歳～６９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0016"))).ToString("000000000000")
                    '介護給付受給認定者数（６５歳～６９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0017"))).ToString("000000000000")
                    '介護給付受給認定者数（７０歳～７４歳）－男
                    OTXT = OTXT & If(reader("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0018"))).ToString("000000000000")
                    '介護給付受給認定者数（７０歳～７４歳）－女
                    OTXT = OTXT & If(reader("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0019"))).ToString("000000000000")

                    '介護給付受給認定者数（７５歳～７９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0021"))).ToString("000000000000")
                    '介護給付受給認定者数（７５歳～７９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0022") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0022"))).ToString("000000000000")
                    '介護給付受給認定者数（８０歳～８４歳）－男
                    OTXT = OTXT & If(reader("tb1_J0023") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0023"))).ToString("000000000000")
                    '介護給付受給認定者数（８０歳～８４歳）－女
                    OTXT = OTXT & If(reader("tb1_J0025") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0025"))).ToString("000000000000")
                    '介護給付受給認定者数（８５歳～８９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0026") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0026"))).ToString("000000000000")
                    '介護給付受給認定者数（８５歳～８９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0027") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0027"))).ToString("000000000000")
                    '介護給付受給認定者数（９０歳～９４歳）－男
                    OTXT = OTXT & If(reader("tb1_J0028") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0028"))).ToString("000000000000")
                    '介護給付受給認定者数（９０歳～９４歳）－女
                    OTXT = OTXT & If(reader("tb1_J0029") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0029"))).ToString("000000000000")
                    '介護給付受給認定者数（９５歳～９９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0031"))).ToString("000000000000")
                    '介護給付受給認定者数（９５歳～９９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0032") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0032"))).ToString("000000000000")
                    '介護給付受給認定者数（１００歳～）－男
                    OTXT = OTXT & If(reader("tb1_J0033") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0033"))).ToString("000000000000")
                    '介護給付受給認定者数（１００歳～）－女
                    OTXT = OTXT & If(reader("tb1_J0035") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0035"))).ToString("000000000000")
                    '予防給付受給認定者数（６５歳～６９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0036") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0036"))).ToString("000000000000")
                    '予防給付受給認定者数（６５歳～６９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0037") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0037"))).ToString("000000000000")
                    '予防給付受給認定者数（７０歳～７４歳）－男
                    OTXT = OTXT & If(reader("tb1_J0038") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0038"))).ToString("000000000000")
                    '予防給付受給認定者数（７０歳～７４歳）－女
                    OTXT = OTXT & If(reader("tb1_J0039") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0039"))).ToString("000000000000")
                    '予防給付受給認定者数（７５歳～７９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0041") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0041"))).ToString("000000000000")
                    '予防給付受給認定者数（７５歳～７９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0042") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0042"))).ToString("000000000000")
                    '予防給付受給認定者数（８０歳～８４歳）－男
                    OTXT = OTXT & If(reader("tb1_J0043") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0043"))).ToString("000000000000")
                    '予防給付受給認定者数（８０歳～８４歳）－女
                    OTXT = OTXT & If(reader("tb1_J0045") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0045"))).ToString("000000000000")
                    '予防給付受給認定者数（８５歳～８９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0046") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0046"))).ToString("000000000000")
                    '予防給付受給認定者数（８５歳～８９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0047") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0047"))).ToString("000000000000")
                    '予防給付受給認定者数（９０歳～９４歳）－男
                    OTXT = OTXT & If(reader("tb1_J0048") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0048"))).ToString("000000000000")
                    '予防給付受給認定者数（９０歳～９４歳）－女
                    OTXT = OTXT & If(reader("tb1_J0049") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0049"))).ToString("000000000000")
                    '予防給付受給認定者数（９５歳～９９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0051") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0051"))).ToString("000000000000")
                    '予防給付受給認定者数（９５歳～９９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0052") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0052"))).ToString("000000000000")
                    '予防給付受給認定者数（１００歳～）－男
                    OTXT = OTXT & If(reader("tb1_J0053") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0053"))).ToString("000000000000")
                    '予防給付受給認定者数（１００歳～）－女
                    OTXT = OTXT & If(reader("tb1_J0055") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0055"))).ToString("000000000000")
                    '要介護１－男
                    OTXT = OTXT & If(reader("tb1_J0056") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0056"))).ToString("000000000000")
                    '要介護１－女
                    OTXT = OTXT & If(reader("tb1_J0057") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0057"))).ToString("000000000000")
                    '要介護２－男
                    OTXT = OTXT & If(reader("tb1_J0058") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0058"))).ToString("000000000000")
                    '要介護２－女
                    OTXT = OTXT & If(reader("tb1_J0059") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0059"))).ToString("000000000000")
                    '要介護３－男
                    OTXT = OTXT & If(reader("tb1_J0061") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0061"))).ToString("000000000000")
                    '要介護３－女
                    OTXT = OTXT & If(reader("tb1_J0062") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0062"))).ToString("000000000000")
                    ' Record 01 is the 100-character header plus 43 fields of 13 characters (the
                    ' base rate and J0011 to J0062), making 659, and these 365 spaces bring it to
                    ' 1024. Adding or removing a field means taking 13 from or adding 13 to this
                    ' padding.
                    OTXT = OTXT & Space(365)
                    ' CRLF ends the record; the next record of the same row is appended to the
                    ' same OTXT.
                    OTXT = OTXT & vbCrLf


                    '②レコード
                    ' Hコード
                    OTXT = OTXT & tai_nen
                    OTXT = OTXT & tsyubetu
                    OTXT = OTXT & hokensya_bangou

                    ' Type 02 is the only header value not reused from the per-row variables
                    ' computed above.
                    OTXT = OTXT & "02"
                    OTXT = OTXT & S_nennn
                    OTXT = OTXT & taisyou_syubetu
                    OTXT = OTXT & Space(84)

                    '要介護４－男
                    OTXT = OTXT & If(reader("tb1_J0071") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0071"))).ToString("000000000000")
                    '要介護４－女
                    OTXT = OTXT & If(reader("tb1_J0072") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0072"))).ToString("000000000000")
                    '要介護５－男
                    OTXT = OTXT & If(reader("tb1_J0073") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0073"))).ToString("000000000000")
                    '要介護５－女
                    OTXT = OTXT & If(reader("tb1_J0075") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0075"))).ToString("000000000000")
                    '支援１－男
                    OTXT = OTXT & If(reader("tb1_J0076") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0076"))).ToString("000000000000")
                    '支援１－女
                    OTXT = OTXT & If(reader("tb1_J0078") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0078"))).ToString("000000000000")
                    '支援２－男
                    OTXT = OTXT & If(reader("tb1_J0079") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0079"))).ToString("000000000000")
                    '支援２－女
                    OTXT = OTXT & If(reader("tb1_J0081") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0081"))).ToString("000000000000")
                    '要介護１－男再掲
                    OTXT = OTXT & If(reader("tb1_J0082") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0082"))).ToString("000000000000")
                    '要介護１－女再掲
                    OTXT = OTXT & If(reader("tb1_J0083") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0083"))).ToString("000000000000")
                    '要介護１－男重複
                    OTXT = OTXT & If(reader("tb1_J0085") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0085"))).ToString("000000000000")
                    '要介護１－女重複
                    OTXT = OTXT & If(reader("tb1_J0086") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0086"))).ToString("000000000000")
                    '要介護２－男再掲
                    OTXT = OTXT & If(reader("tb1_J0088") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0088"))).ToString("000000000000")
                    '要介護２－女再掲
                    OTXT = OTXT & If(reader("tb1_J0089") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0089"))).ToString("000000000000")
                    '要介護２－男重複
                    OTXT = OTXT & If(reader("tb1_J0091") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0091"))).ToString("000000000000")
                    '要介護２－女重複
                    OTXT = OTXT & If(reader("tb1_J0092") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0092"))).ToString("000000000000")
                    '要介護３－男再掲
                    OTXT = OTXT & If(reader("tb1_J0093") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0093"))).ToString("000000000000")
                    '要介護３－女再掲
                    OTXT = OTXT & If(reader("tb1_J0095") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0095"))).ToString("000000000000")
                    '要介護３－男重複
                    OTXT = OTXT & If(reader("tb1_J0096") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0096"))).ToString("000000000000")
                    '要介護３－女重複
                    OTXT = OTXT & If(reader("tb1_J0098") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0098"))).ToString("000000000000")
                    '要介護４－男再掲
                    OTXT = OTXT & If(reader("tb1_J0099") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0099"))).ToString("000000000000")
                    '要介護４－女再掲
                    OTXT = OTXT & If(reader("tb1_J0101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0101"))).ToString("000000000000")
                    '要介護４－男重複
                    OTXT = OTXT & If(reader("tb1_J0102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0102"))).ToString("000000000000")

                    '要介護４－女重複
                    OTXT = OTXT & If(reader("tb1_J0103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0103"))).ToString("000000000000")

                    '要介護５－男再掲
                    OTXT = OTXT & If(reader("tb1_J0105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0105"))).ToString("000000000000")

                    '要介護５－女再掲
                    OTXT = OTXT & If(reader("tb1_J0106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0106"))).ToString("000000000000")

                    '要介護５－男重複
                    OTXT = OTXT & If(reader("tb1_J0108") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0108"))).ToString("000000000000")

                    '要介護５－女重複
                    OTXT = OTXT & If(reader("tb1_J0109") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0109"))).ToString("000000000000")

                    '要支援１_男－再掲
                    OTXT = OTXT & If(reader("tb1_J0111") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0111"))).ToString("000000000000")

                    '要支援１_女－再掲
                    OTXT = OTXT & If(reader("tb1_J0112") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0112"))).ToString("000000000000")

                    '要支援１_男－重複
                    OTXT = OTXT & If(reader("tb1_J0113") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0113"))).ToString("000000000000")

                    '要支援１_女－重複
                    OTXT = OTXT & If(reader("tb1_J0115") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0115"))).ToString("000000000000")

                    '要支援２_男－再掲
                    OTXT = OTXT & If(reader("tb1_J0116") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0116"))).ToString("000000000000")

                    '要支援２_女－再掲
                    OTXT = OTXT & If(reader("tb1_J0118") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0118"))).ToString("000000000000")

                    '要支援２_男－重複
                    OTXT = OTXT & If(reader("tb1_J0119") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0119"))).ToString("000000000000")

                    '要支援２_女－重複
                    OTXT = OTXT & If(reader("tb1_J0121") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0121"))).ToString("000000000000")

                    '支援事業対象者
                    OTXT = OTXT & If(reader("tb1_J0122") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0122"))).ToString("000000000000")
                    ' Record 02 is 100 header characters plus 37 fields of 13 (J0071 to J0122),
                    ' making 581, and these 443 spaces bring it to 1024.
                    OTXT = OTXT & Space(443)
                    OTXT = OTXT & vbCrLf

                    ' ③レコード
                    ' Hコード
                    OTXT = OTXT & tai_nen
                    OTXT = OTXT & tsyubetu
                    OTXT = OTXT & hokensya_bangou
                    ' Type 03 in characters 8-9; the rest of the header matches record 02.
                    OTXT = OTXT & "03"
                    OTXT = OTXT & S_nennn
                    OTXT = OTXT & taisyou_syubetu
                    OTXT = OTXT & Space(84)

                    ' J0131 and J0132 open the record 03 body in the same sign-and-twelve-digit
                    ' form as every other field.
                    OTXT = OTXT & If(reader("tb1_J0131") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0131"))).ToString("000000000000")

                    OTXT = OTXT & If(reader("tb1_J0132") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0132"))).ToString("000000000000")


                    '第１号被保険者数_男
                    OTXT = OTXT & If(reader("tb1_J0133") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0133"))).ToString("000000000000")


                    '第１号被保険者数_女
                    OTXT = OTXT & If(reader("tb1_J0135") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0135"))).ToString("000000000000")

                    '新規認定者数_男
                    OTXT = OTXT & If(reader("tb1_J0136") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0136"))).ToString("000000000000")

                    '新規認定者数_女
                    OTXT = OTXT & If(reader("tb1_J0137") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0137"))).ToString("000000000000")


                    '資格喪失数_男
                    OTXT = OTXT & If(reader("tb1_J0138") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0138"))).ToString("000000000000")


                    '資格喪失数_女
                    OTXT = OTXT & If(reader("tb1_J0139") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0139"))).ToString("000000000000")

                    'Ｈ２５基礎率計算人数_男
                    OTXT = OTXT & If(reader("tb1_J0141") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0141"))).ToString("000000000000")

                    'Ｈ２５基礎率計算人数_女
                    OTXT = OTXT & If(reader("tb1_J0142") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0142"))).ToString("000000000000")


                    '介護給付_男
                    OTXT = OTXT & If(reader("tb1_J0143") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0143"))).ToString("000000000000")


                    '介護給付_女
                    OTXT = OTXT & If(reader("tb1_J0145") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0145"))).ToString("000000000000")

                    'Ｈ２６基礎率乗率_男
                    OTXT = OTXT & If(reader("tb1_J0146") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0146"))).ToString("000000000000")

                    'Ｈ２６基礎率乗率_女
                    OTXT = OTXT & If(reader("tb1_J0147") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0147"))).ToString("000000000000")


                    '予防給付_男
                    OTXT = OTXT & If(reader("tb1_J0148") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0148"))).ToString("000000000000")

                    '予防給付_女
                    OTXT = OTXT & If(reader("tb1_J0149") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0149"))).ToString("000000000000")


                    '再差額
                    OTXT = OTXT & If(reader("tb1_J0151") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0151"))).ToString("000000000000")


                    '再国庫負担額
                    OTXT = OTXT & If(reader("tb1_J0152") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0152"))).ToString("000000000000")


                    '人数（６５歳～６９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0161") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0161"))).ToString("000000000000")


                    '人数（６５歳～６９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0162") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0162"))).ToString("000000000000")

                    '月額（６５歳～６９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0163") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0163"))).ToString("000000000000")

                    '月額（６５歳～６９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0165") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0165"))).ToString("000000000000")

                    '人数（７０歳～７４歳）－男
                    OTXT = OTXT & If(reader("tb1_J0166") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0166"))).ToString("000000000000")


                    '人数（７０歳～７４歳）－女
                    OTXT = OTXT & If(reader("tb1_J0167") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0167"))).ToString("000000000000")

                    '月額（７０歳～７４歳）－男
                    OTXT = OTXT & If(reader("tb1_J0168") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0168"))).ToString("000000000000")

                    '月額（７０歳～７４歳）－女
                    OTXT = OTXT & If(reader("tb1_J0169") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0169"))).ToString("000000000000")

                    '人数（７５歳～７９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0171") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0171"))).ToString("000000000000")


                    '人数（７５歳～７９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0172") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0172"))).ToString("000000000000")

                    '月額（７５歳～７９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0173") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0173"))).ToString("000000000000")

                    '月額（７５歳～７９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0175") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0175"))).ToString("000000000000")


                    '人数（８０歳～８４歳）－男
                    OTXT = OTXT & If(reader("tb1_J0176") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0176"))).ToString("000000000000")


                    '人数（８０歳～８４歳）－女
                    OTXT = OTXT & If(reader("tb1_J0177") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0177"))).ToString("000000000000")

                    '月額（８０歳～８４歳）－男
                    OTXT = OTXT & If(reader("tb1_J0178") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0178"))).ToString("000000000000")

                    '月額（８０歳～８４歳）－女
                    OTXT = OTXT & If(reader("tb1_J0179") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0179"))).ToString("000000000000")


                    '人数（８５歳～８９歳）－男
                    OTXT = OTXT & If(reader("tb1_J0181") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0181"))).ToString("000000000000")


                    '人数（８５歳～８９歳）－女
                    OTXT = OTXT & If(reader("tb1_J0182") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0182"))).ToString("000000000000")

                    '人数（９０歳～９４歳）－男
                    OTXT = OTXT & If(reader("tb1_J0191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0191"))).ToString("000000000000")


                    '人数（９０歳～９４歳）－女
                    OTXT = OTXT & If(reader("tb1_J0192") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0192"))).ToString("000000000000")

                    ' J0193 alone is scaled by 10^8 before formatting, like the base rate in
                    ' record 01: 0.5 becomes 50000000 and is written as "0000050000000". The sign
                    ' test uses the unscaled value, which has the same sign.
                    OTXT = OTXT & If(reader("tb1_J0193") >= 0, "0", "-") & Math.Abs(Decimal.Parse(reader("tb1_J0193") * 100000000)).ToString("000000000000")

                    ' Record 03 is 100 header characters plus 39 fields of 13 (J0131 to J0193),
                    ' making 607, and these 417 spaces bring it to 1024.
                    OTXT = OTXT & Space(417)
                    OTXT = OTXT & vbCrLf

                    ' One Write per row carries all three records. A row that fails while being
                    ' built writes nothing, but rows already written stay in the file.
                    strstream.Write(OTXT)

                    ' Counts rows, not records: each count stands for three lines in the file.
                    OUTCNT += 1
                Loop

            End If


            ' Close flushes the buffered text on the normal path; the Dispose in Finally covers
            ' the exception path and is harmless after Close.
            strstream.Close()
        Catch ee As Exception
            ' Any failure inside the Try is rethrown with the method name prefixed and the
            ' original exception kept as InnerException.
            Throw New Exception("DJOY07035 " & ee.Message, ee)

        Finally
            ' The writer is released before the delete below, so the file is no longer held open
            ' by this method when it is removed.
            If strstream IsNot Nothing Then strstream.Dispose()

            ' The file is removed only when no row was written, whether the query was empty or the
            ' first row failed. Once a row has been written, the file stays even if a later row
            ' threw. And does not short-circuit, so File.Exists is evaluated every time.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' Runs after an exception too, so JISCNT includes the rows of a partly written
                ' file. When the file is missing and OUTCNT is 0, this adds nothing.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is released last, after the file has been handled.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
        ' Reached only when no exception escapes, so every return is True, including an empty
        ' result that leaves no file.
        Flag = True
        Return Flag
    End Function

    ''' <summary>
    ''' Builds a SQL string literal: it wraps the value in single quotes and doubles any quote
    ''' inside, so ab'c becomes 'ab''c', and Nothing becomes ''. It is used for the two year bounds.
    ''' </summary>
    Private Shared Function DJOY07035SqlText(value As String) As String
        Return "'" & If(value, "").Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Accepts only text that Long.TryParse reads as an integer under invariant culture, which
    ''' allows surrounding white space and a leading sign, and throws ArgumentException for anything
    ''' else, including an empty string. It returns the original text, not the parsed number, so "
    ''' 012" goes into the SQL exactly as given.
    ''' </summary>
    Private Shared Function DJOY07035SqlNumber(value As String) As String
        Dim n As Long
        If Not Long.TryParse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("DJOY07035 invalid code: " & value)
        End If
        Return value
    End Function


End Class
