' Exports rows of JISY083 for one year and one prefecture code to a CSV file in code page 932, one
' line per insurer, after a header line of fixed titles. JY07016CV builds the SELECT and opens the
' file for overwrite. It then writes the header, reads the rows through DBJ.ExecuteSql2 and
' formats each one, adding the insurer name found through Refer. When no data row is written the
' file is deleted; otherwise the row count is added to the JISCNT counter. Errors are rethrown
' with the method name in front, and the reader and writer are released in Finally.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' g選択 picks the insurer filter. 0 exports only the insurer whose number is pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. 1
    ''' exports every insurer of the prefecture whose SEL flag in 保険者マスタ is 1. Any other value
    ''' matches no row, so no file is left behind. pPATH is overwritten. The function returns True
    ''' when it finishes; on failure it throws instead of returning False.
    ''' </summary>
    Public Function JY07016CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so Finally can dispose it; it stays Nothing if the query throws
        ' before returning a reader.
        Dim dr As OdbcDataReader = Nothing
        ' Holds the whole SELECT text, built up piece by piece before the file is opened.
        Dim SQLSTR As String = ""
        ' Reused for the header and then for each data line; it is reset to empty before each line
        ' is built.
        Dim WPTXT As String = ""
        ' True while the writer is open and the normal path has not yet closed it, so Finally
        ' closes it only in that case.
        Dim FILWRT As Boolean = False
        ' Number of data rows written, not counting the header; Finally uses it to decide whether
        ' the file is deleted or counted.
        Dim WPCNT As Integer = 0

        ' Each column is aliased with the tb1_ prefix, and the read loop fetches values by those
        ' aliases. A column added here also needs a matching header title and a matching read in
        ' the same position.
        SQLSTR = "SELECT "
        SQLSTR &= " tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.HCD As tb1_HCD"
        SQLSTR &= ",tb1.J0001 As tb1_J0001"
        SQLSTR &= ",tb1.J0011 As tb1_J0011"
        SQLSTR &= ",tb1.J0012 As tb1_J0012"
        SQLSTR &= ",tb1.J0013 As tb1_J0013"
        SQLSTR &= ",tb1.J0014 As tb1_J0014"
        SQLSTR &= ",tb1.J0015 As tb1_J0015"
        SQLSTR &= ",tb1.J0016 As tb1_J0016"
        SQLSTR &= ",tb1.J0017 As tb1_J0017"
        SQLSTR &= ",tb1.J0018 As tb1_J0018"
        SQLSTR &= ",tb1.J0019 As tb1_J0019"
        SQLSTR &= ",tb1.J0021 As tb1_J0021"
        SQLSTR &= ",tb1.J0022 As tb1_J0022"
        SQLSTR &= ",tb1.J0023 As tb1_J0023"
        SQLSTR &= ",tb1.J0024 As tb1_J0024"
        SQLSTR &= ",tb1.J0025 As tb1_J0025"
        SQLSTR &= ",tb1.J0026 As tb1_J0026"
        SQLSTR &= ",tb1.J0027 As tb1_J0027"
        SQLSTR &= ",tb1.J0028 As tb1_J0028"
        SQLSTR &= ",tb1.J0029 As tb1_J0029"
        SQLSTR &= ",tb1.J0031 As tb1_J0031"
        SQLSTR &= ",tb1.J0032 As tb1_J0032"
        SQLSTR &= ",tb1.J0033 As tb1_J0033"
        SQLSTR &= ",tb1.J0034 As tb1_J0034"
        SQLSTR &= ",tb1.J0035 As tb1_J0035"
        SQLSTR &= ",tb1.J0036 As tb1_J0036"
        SQLSTR &= ",tb1.J0037 As tb1_J0037"
        SQLSTR &= ",tb1.J0038 As tb1_J0038"
        SQLSTR &= ",tb1.J0039 As tb1_J0039"
        SQLSTR &= ",tb1.J0041 As tb1_J0041"
        SQLSTR &= ",tb1.J0042 As tb1_J0042"
        SQLSTR &= ",tb1.J0043 As tb1_J0043"
        SQLSTR &= ",tb1.J0044 As tb1_J0044"
        SQLSTR &= ",tb1.J0045 As tb1_J0045"
        SQLSTR &= ",tb1.J0046 As tb1_J0046"
        SQLSTR &= ",tb1.J0047 As tb1_J0047"
        SQLSTR &= ",tb1.J0048 As tb1_J0048"
        SQLSTR &= ",tb1.J0049 As tb1_J0049"
        SQLSTR &= ",tb1.J0051 As tb1_J0051"
        SQLSTR &= ",tb1.J0052 As tb1_J0052"
        SQLSTR &= ",tb1.J0053 As tb1_J0053"
        SQLSTR &= ",tb1.J0054 As tb1_J0054"
        SQLSTR &= ",tb1.J0055 As tb1_J0055"
        SQLSTR &= ",tb1.J0056 As tb1_J0056"
        SQLSTR &= ",tb1.J0057 As tb1_J0057"
        SQLSTR &= ",tb1.J0058 As tb1_J0058"
        SQLSTR &= ",tb1.J0059 As tb1_J0059"
        SQLSTR &= ",tb1.J0061 As tb1_J0061"
        SQLSTR &= ",tb1.J0062 As tb1_J0062"
        SQLSTR &= ",tb1.J0071 As tb1_J0071"
        SQLSTR &= ",tb1.J0072 As tb1_J0072"
        SQLSTR &= ",tb1.J0073 As tb1_J0073"
        SQLSTR &= ",tb1.J0075 As tb1_J0075"
        SQLSTR &= ",tb1.J0076 As tb1_J0076"
        SQLSTR &= ",tb1.J0078 As tb1_J0078"
        SQLSTR &= ",tb1.J0079 As tb1_J0079"
        SQLSTR &= ",tb1.J0081 As tb1_J0081"
        SQLSTR &= ",tb1.J0082 As tb1_J0082"
        SQLSTR &= ",tb1.J0083 As tb1_J0083"
        SQLSTR &= ",tb1.J0085 As tb1_J0085"
        SQLSTR &= ",tb1.J0086 As tb1_J0086"
        SQLSTR &= ",tb1.J0088 As tb1_J0088"
        SQLSTR &= ",tb1.J0089 As tb1_J0089"
        SQLSTR &= ",tb1.J0091 As tb1_J0091"
        SQLSTR &= ",tb1.J0092 As tb1_J0092"
        SQLSTR &= ",tb1.J0093 As tb1_J0093"
        SQLSTR &= ",tb1.J0095 As tb1_J0095"
        SQLSTR &= ",tb1.J0096 As tb1_J0096"
        SQLSTR &= ",tb1.J0098 As tb1_J0098"
        SQLSTR &= ",tb1.J0099 As tb1_J0099"
        SQLSTR &= ",tb1.J0101 As tb1_J0101"
        SQLSTR &= ",tb1.J0102 As tb1_J0102"
        SQLSTR &= ",tb1.J0103 As tb1_J0103"
        SQLSTR &= ",tb1.J0105 As tb1_J0105"
        SQLSTR &= ",tb1.J0106 As tb1_J0106"
        SQLSTR &= ",tb1.J0108 As tb1_J0108"
        SQLSTR &= ",tb1.J0109 As tb1_J0109"
        SQLSTR &= ",tb1.J0111 As tb1_J0111"
        SQLSTR &= ",tb1.J0112 As tb1_J0112"
        SQLSTR &= ",tb1.J0113 As tb1_J0113"
        SQLSTR &= ",tb1.J0115 As tb1_J0115"
        SQLSTR &= ",tb1.J0116 As tb1_J0116"
        SQLSTR &= ",tb1.J0118 As tb1_J0118"
        SQLSTR &= ",tb1.J0119 As tb1_J0119"
        SQLSTR &= ",tb1.J0121 As tb1_J0121"
        SQLSTR &= ",tb1.J0122 As tb1_J0122"
        SQLSTR &= ",tb1.J0131 As tb1_J0131"
        SQLSTR &= ",tb1.J0132 As tb1_J0132"
        SQLSTR &= ",tb1.J0133 As tb1_J0133"
        SQLSTR &= ",tb1.J0134 As tb1_J0134"
        SQLSTR &= ",tb1.J0135 As tb1_J0135"
        SQLSTR &= ",tb1.J0136 As tb1_J0136"
        SQLSTR &= ",tb1.J0137 As tb1_J0137"
        SQLSTR &= ",tb1.J0138 As tb1_J0138"
        SQLSTR &= ",tb1.J0139 As tb1_J0139"
        SQLSTR &= ",tb1.J0141 As tb1_J0141"
        SQLSTR &= ",tb1.J0142 As tb1_J0142"
        SQLSTR &= ",tb1.J0143 As tb1_J0143"
        SQLSTR &= ",tb1.J0144 As tb1_J0144"
        SQLSTR &= ",tb1.J0145 As tb1_J0145"
        SQLSTR &= ",tb1.J0146 As tb1_J0146"
        SQLSTR &= ",tb1.J0147 As tb1_J0147"
        SQLSTR &= ",tb1.J0148 As tb1_J0148"
        SQLSTR &= ",tb1.J0149 As tb1_J0149"
        SQLSTR &= ",tb1.J0151 As tb1_J0151"
        SQLSTR &= ",tb1.J0152 As tb1_J0152"
        SQLSTR &= ",tb1.J0161 As tb1_J0161"
        SQLSTR &= ",tb1.J0162 As tb1_J0162"
        SQLSTR &= ",tb1.J0163 As tb1_J0163"
        SQLSTR &= ",tb1.J0165 As tb1_J0165"
        SQLSTR &= ",tb1.J0166 As tb1_J0166"
        SQLSTR &= ",tb1.J0167 As tb1_J0167"
        SQLSTR &= ",tb1.J0168 As tb1_J0168"
        SQLSTR &= ",tb1.J0169 As tb1_J0169"
        SQLSTR &= ",tb1.J0171 As tb1_J0171"
        SQLSTR &= ",tb1.J0172 As tb1_J0172"
        SQLSTR &= ",tb1.J0173 As tb1_J0173"
        SQLSTR &= ",tb1.J0175 As tb1_J0175"
        SQLSTR &= ",tb1.J0176 As tb1_J0176"
        SQLSTR &= ",tb1.J0177 As tb1_J0177"
        SQLSTR &= ",tb1.J0178 As tb1_J0178"
        SQLSTR &= ",tb1.J0179 As tb1_J0179"
        SQLSTR &= ",tb1.J0181 As tb1_J0181"
        SQLSTR &= ",tb1.J0182 As tb1_J0182"
        SQLSTR &= ",tb1.J0191 As tb1_J0191"
        SQLSTR &= ",tb1.J0192 As tb1_J0192"
        SQLSTR &= ",tb1.J0193 As tb1_J0193"
        SQLSTR &= " from JISY083 As tb1 "
        ' The year is compared as a string literal; doubling single quotes keeps any quote in
        ' pﾈﾝﾄﾞ inside the literal.
        SQLSTR &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        ' Val turns the prefecture code into a number from its leading digits only: "13" gives 13,
        ' "13x" gives 13 and an empty string gives 0.
        SQLSTR &= " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " "
        ' AND binds tighter than OR, so this reads as (HCD = given number AND g選択 = 0) OR (SEL in
        ' 保険者マスタ for this TCD and HCD is 1 AND g選択 = 1). With g選択 = 1 the given insurer number has
        ' no effect. Example: g選択 = 0 and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "7" select only HCD 7.
        SQLSTR &= " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " and  " & g選択 & "=" & "0 or  " _
               & "(select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 " _
               & " and  " & g選択 & "=" & "1))"
        ' The bounds are numeric, so 001 is just 1. Only insurer numbers 1 through 299 are
        ' exported, even when g選択 = 0 names one outside that range.
        SQLSTR &= " and tb1.HCD between 001 and 299 "
        ' Rows come out sorted by year, then by insurer number, and that is the line order of the
        ' file.
        SQLSTR &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The return value stays False until the last statement. Every error path throws, so
        ' callers that get a return value only ever see True.
        JY07016CV = False

        ' Code page 932 is Shift_JIS, so the Japanese header titles and insurer names are written
        ' in that encoding.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Created before the Try. If the path cannot be opened, the exception leaves without the
        ' JY07016CV prefix and the Finally block does not run.
        Dim sw As New System.IO.StreamWriter(pPATH, False, enc) ' TRUEだと追加 FALSEだと上書き
        FILWRT = True

        Try

            ' Header line: every title is wrapped in double quotes and follows the same order as
            ' the fields written for each row below.
            WPTXT = ""
            WPTXT &= """年度"""
            WPTXT &= ",""保険者番号"""
            WPTXT &= ",""保険者名"""
            WPTXT &= ",""J0001"""
            WPTXT &= ",""J0011"""
            WPTXT &= ",""J0012"""
            WPTXT &= ",""J0013"""
            WPTXT &= ",""J0014"""
            WPTXT &= ",""J0015"""
            WPTXT &= ",""J0016"""
            WPTXT &= ",""J0017"""
            WPTXT &= ",""J0018"""
            WPTXT &= ",""J0019"""
            WPTXT &= ",""J0021"""
            WPTXT &= ",""J0022"""
            WPTXT &= ",""J0023"""
            WPTXT &= ",""J0024"""
            WPTXT &= ",""J0025"""
            WPTXT &= ",""J0026"""
            WPTXT &= ",""J0027"""
            WPTXT &= ",""J0028"""
            WPTXT &= ",""J0029"""
            WPTXT &= ",""J0031"""
            WPTXT &= ",""J0032"""
            WPTXT &= ",""J0033"""
            WPTXT &= ",""J0034"""
            WPTXT &= ",""J0035"""
            WPTXT &= ",""J0036"""
            WPTXT &= ",""J0037"""
            WPTXT &= ",""J0038"""
            WPTXT &= ",""J0039"""
            WPTXT &= ",""J0041"""
            WPTXT &= ",""J0042"""
            WPTXT &= ",""J0043"""
            WPTXT &= ",""J0044"""
            WPTXT &= ",""J0045"""
            WPTXT &= ",""J0046"""
            WPTXT &= ",""J0047"""
            WPTXT &= ",""J0048"""
            WPTXT &= ",""J0049"""
            WPTXT &= ",""J0051"""
            WPTXT &= ",""J0052"""
            WPTXT &= ",""J0053"""
            WPTXT &= ",""J0054"""
            WPTXT &= ",""J0055"""
            WPTXT &= ",""J0056"""
            WPTXT &= ",""J0057"""
            WPTXT &= ",""J0058"""
            WPTXT &= ",""J0059"""
            WPTXT &= ",""J0061"""
            WPTXT &= ",""J0062"""
            WPTXT &= ",""J0071"""
            WPTXT &= ",""J0072"""
            WPTXT &= ",""J0073"""
            WPTXT &= ",""J0075"""
            WPTXT &= ",""J0076"""
            WPTXT &= ",""J0078"""
            WPTXT &= ",""J0079"""
            WPTXT &= ",""J0081"""
            WPTXT &= ",""J0082"""
            WPTXT &= ",""J0083"""
            WPTXT &= ",""J0085"""
            WPTXT &= ",""J0086"""
            WPTXT &= ",""J0088"""
            WPTXT &= ",""J0089"""
            WPTXT &= ",""J0091"""
            WPTXT &= ",""J0092"""
            WPTXT &= ",""J0093"""
            WPTXT &= ",""J0095"""
            WPTXT &= ",""J0096"""
            WPTXT &= ",""J0098"""
            WPTXT &= ",""J0099"""
            WPTXT &= ",""J0101"""
            WPTXT &= ",""J0102"""
            WPTXT &= ",""J0103"""
            WPTXT &= ",""J0105"""
            WPTXT &= ",""J0106"""
            WPTXT &= ",""J0108"""
            WPTXT &= ",""J0109"""
            WPTXT &= ",""J0111"""
            WPTXT &= ",""J0112"""
            WPTXT &= ",""J0113"""
            WPTXT &= ",""J0115"""
            WPTXT &= ",""J0116"""
            WPTXT &= ",""J0118"""
            WPTXT &= ",""J0119"""
            WPTXT &= ",""J0121"""
            WPTXT &= ",""J0122"""
            WPTXT &= ",""J0131"""
            WPTXT &= ",""J0132"""
            WPTXT &= ",""J0133"""
            WPTXT &= ",""J0134"""
            WPTXT &= ",""J0135"""
            WPTXT &= ",""J0136"""
            WPTXT &= ",""J0137"""
            WPTXT &= ",""J0138"""
            WPTXT &= ",""J0139"""
            WPTXT &= ",""J0141"""
            WPTXT &= ",""J0142"""
            WPTXT &= ",""J0143"""
            WPTXT &= ",""J0144"""
            WPTXT &= ",""J0145"""
            WPTXT &= ",""J0146"""
            WPTXT &= ",""J0147"""
            WPTXT &= ",""J0148"""
            WPTXT &= ",""J0149"""
            WPTXT &= ",""J0151"""
            WPTXT &= ",""J0152"""
            WPTXT &= ",""J0161"""
            WPTXT &= ",""J0162"""
            WPTXT &= ",""J0163"""
            WPTXT &= ",""J0165"""
            WPTXT &= ",""J0166"""
            WPTXT &= ",""J0167"""
            WPTXT &= ",""J0168"""
            WPTXT &= ",""J0169"""
            WPTXT &= ",""J0171"""
            WPTXT &= ",""J0172"""
            WPTXT &= ",""J0173"""
            WPTXT &= ",""J0175"""
            WPTXT &= ",""J0176"""
            WPTXT &= ",""J0177"""
            WPTXT &= ",""J0178"""
            WPTXT &= ",""J0179"""
            WPTXT &= ",""J0181"""
            WPTXT &= ",""J0182"""
            WPTXT &= ",""J0191"""
            WPTXT &= ",""J0192"""
            WPTXT &= ",""J0193"""
            ' The header is written as it stands, while each data line goes through CNM_CUT first.
            sw.WriteLine(WPTXT)

            ' Runs the built query. The loop only runs when the reader has rows, so an empty
            ' result leaves WPCNT at 0.
            dr = DBJ.ExecuteSql2(SQLSTR, -1)
            If dr.HasRows Then
                Do While dr.Read = True
                    ' Each row starts a fresh line, so no field carries over from the previous
                    ' row.
                    WPTXT = ""
                    ' Year column: NENDO converted by GetWareki2 with the format "ggJJ年度",
                    ' enclosed in double quotes.
                    WPTXT &= """" & GetWareki2(dr("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer number is zero-padded to three digits and left unquoted: HCD 7
                    ' gives "007", HCD 123 gives "123".
                    WPTXT &= "," & Val(dr("tb1_HCD")).ToString("000")
                    ' The insurer name is looked up in 保険者マスタ by this row's TCD and HCD. A
                    ' non-empty name is quoted, with embedded double quotes doubled, so a"b
                    ' becomes "a""b". An empty result leaves the field empty. Refer is called once
                    ' for the test and again for the value it writes.
                    WPTXT &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dr("tb1_TCD") & " AND " & "HCD" & "=" & dr("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & dr("tb1_TCD") & " AND " & "HCD" & "=" & dr("tb1_HCD")), """", """""") & """", "")
                    ' Truncates to eight decimals rather than rounding. For 0.123456789, times
                    ' 100000000 is 12345678.9, Fix gives 12345678, and dividing back gives
                    ' 0.12345678, written as "0.12345678". A value of 1.5 is written as
                    ' "1.50000000". Fix cuts toward zero, so negative values are truncated the
                    ' same way.
                    WPTXT &= "," & (Fix(Decimal.Parse(dr("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' The remaining J columns are written unquoted, as the reader's values convert
                    ' to text, with no padding or rounding.
                    WPTXT &= "," & dr("tb1_J0011")
                    WPTXT &= "," & dr("tb1_J0012")
                    WPTXT &= "," & dr("tb1_J0013")
                    WPTXT &= "," & dr("tb1_J0014")
                    WPTXT &= "," & dr("tb1_J0015")
                    WPTXT &= "," & dr("tb1_J0016")
                    WPTXT &= "," & dr("tb1_J0017")
                    WPTXT &= "," & dr("tb1_J0018")
                    WPTXT &= "," & dr("tb1_J0019")
                    WPTXT &= "," & dr("tb1_J0021")
                    WPTXT &= "," & dr("tb1_J0022")
                    WPTXT &= "," & dr("tb1_J0023")
                    WPTXT &= "," & dr("tb1_J0024")
                    WPTXT &= "," & dr("tb1_J0025")
                    WPTXT &= "," & dr("tb1_J0026")
                    WPTXT &= "," & dr("tb1_J0027")
                    WPTXT &= "," & dr("tb1_J0028")
                    WPTXT &= "," & dr("tb1_J0029")
                    WPTXT &= "," & dr("tb1_J0031")
                    WPTXT &= "," & dr("tb1_J0032")
                    WPTXT &= "," & dr("tb1_J0033")
                    WPTXT &= "," & dr("tb1_J0034")
                    WPTXT &= "," & dr("tb1_J0035")
                    WPTXT &= "," & dr("tb1_J0036")
                    WPTXT &= "," & dr("tb1_J0037")
                    WPTXT &= "," & dr("tb1_J0038")
                    WPTXT &= "," & dr("tb1_J0039")
                    WPTXT &= "," & dr("tb1_J0041")
                    WPTXT &= "," & dr("tb1_J0042")
                    WPTXT &= "," & dr("tb1_J0043")
                    WPTXT &= "," & dr("tb1_J0044")
                    WPTXT &= "," & dr("tb1_J0045")
                    WPTXT &= "," & dr("tb1_J0046")
                    WPTXT &= "," & dr("tb1_J0047")
                    WPTXT &= "," & dr("tb1_J0048")
                    WPTXT &= "," & dr("tb1_J0049")
                    WPTXT &= "," & dr("tb1_J0051")
                    WPTXT &= "," & dr("tb1_J0052")
                    WPTXT &= "," & dr("tb1_J0053")
                    WPTXT &= "," & dr("tb1_J0054")
                    WPTXT &= "," & dr("tb1_J0055")
                    WPTXT &= "," & dr("tb1_J0056")
                    WPTXT &= "," & dr("tb1_J0057")
                    WPTXT &= "," & dr("tb1_J0058")
                    WPTXT &= "," & dr("tb1_J0059")
                    WPTXT &= "," & dr("tb1_J0061")
                    WPTXT &= "," & dr("tb1_J0062")
                    WPTXT &= "," & dr("tb1_J0071")
                    WPTXT &= "," & dr("tb1_J0072")
                    ' Fix drops the fractional part toward zero: 12.9 gives 12 and -12.9 gives
                    ' -12.
                    WPTXT &= "," & Fix(dr("tb1_J0073"))
                    WPTXT &= "," & dr("tb1_J0075")
                    WPTXT &= "," & dr("tb1_J0076")
                    WPTXT &= "," & dr("tb1_J0078")
                    WPTXT &= "," & dr("tb1_J0079")
                    WPTXT &= "," & dr("tb1_J0081")
                    WPTXT &= "," & dr("tb1_J0082")
                    WPTXT &= "," & dr("tb1_J0083")
                    WPTXT &= "," & dr("tb1_J0085")
                    WPTXT &= "," & dr("tb1_J0086")
                    WPTXT &= "," & dr("tb1_J0088")
                    WPTXT &= "," & dr("tb1_J0089")
                    WPTXT &= "," & dr("tb1_J0091")
                    WPTXT &= "," & dr("tb1_J0092")
                    WPTXT &= "," & dr("tb1_J0093")
                    WPTXT &= "," & dr("tb1_J0095")
                    WPTXT &= "," & dr("tb1_J0096")
                    WPTXT &= "," & dr("tb1_J0098")
                    WPTXT &= "," & dr("tb1_J0099")
                    WPTXT &= "," & dr("tb1_J0101")
                    WPTXT &= "," & dr("tb1_J0102")
                    WPTXT &= "," & dr("tb1_J0103")
                    WPTXT &= "," & dr("tb1_J0105")
                    WPTXT &= "," & dr("tb1_J0106")
                    WPTXT &= "," & dr("tb1_J0108")
                    WPTXT &= "," & dr("tb1_J0109")
                    WPTXT &= "," & dr("tb1_J0111")
                    WPTXT &= "," & dr("tb1_J0112")
                    WPTXT &= "," & dr("tb1_J0113")
                    WPTXT &= "," & dr("tb1_J0115")
                    WPTXT &= "," & dr("tb1_J0116")
                    WPTXT &= "," & dr("tb1_J0118")
                    WPTXT &= "," & dr("tb1_J0119")
                    WPTXT &= "," & dr("tb1_J0121")
                    WPTXT &= "," & dr("tb1_J0122")
                    WPTXT &= "," & dr("tb1_J0131")
                    WPTXT &= "," & dr("tb1_J0132")
                    WPTXT &= "," & dr("tb1_J0133")
                    WPTXT &= "," & dr("tb1_J0134")
                    WPTXT &= "," & dr("tb1_J0135")
                    WPTXT &= "," & dr("tb1_J0136")
                    WPTXT &= "," & dr("tb1_J0137")
                    WPTXT &= "," & dr("tb1_J0138")
                    WPTXT &= "," & dr("tb1_J0139")
                    WPTXT &= "," & dr("tb1_J0141")
                    WPTXT &= "," & dr("tb1_J0142")
                    WPTXT &= "," & dr("tb1_J0143")
                    WPTXT &= "," & dr("tb1_J0144")
                    WPTXT &= "," & dr("tb1_J0145")
                    WPTXT &= "," & dr("tb1_J0146")
                    WPTXT &= "," & dr("tb1_J0147")
                    WPTXT &= "," & dr("tb1_J0148")
                    WPTXT &= "," & dr("tb1_J0149")
                    WPTXT &= "," & dr("tb1_J0151")
                    WPTXT &= "," & dr("tb1_J0152")
                    WPTXT &= "," & dr("tb1_J0161")
                    WPTXT &= "," & dr("tb1_J0162")
                    WPTXT &= "," & dr("tb1_J0163")
                    WPTXT &= "," & dr("tb1_J0165")
                    WPTXT &= "," & dr("tb1_J0166")
                    WPTXT &= "," & dr("tb1_J0167")
                    WPTXT &= "," & dr("tb1_J0168")
                    WPTXT &= "," & dr("tb1_J0169")
                    WPTXT &= "," & dr("tb1_J0171")
                    WPTXT &= "," & dr("tb1_J0172")
                    WPTXT &= "," & dr("tb1_J0173")
                    WPTXT &= "," & dr("tb1_J0175")
                    WPTXT &= "," & dr("tb1_J0176")
                    WPTXT &= "," & dr("tb1_J0177")
                    WPTXT &= "," & dr("tb1_J0178")
                    WPTXT &= "," & dr("tb1_J0179")
                    WPTXT &= "," & dr("tb1_J0181")
                    WPTXT &= "," & dr("tb1_J0182")
                    WPTXT &= "," & dr("tb1_J0191")
                    WPTXT &= "," & dr("tb1_J0192")
                    ' Same eight-decimal truncation as J0001, so both end columns always show
                    ' exactly eight decimal places.
                    WPTXT &= "," & (Fix(Decimal.Parse(dr("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")
                    ' CNM_CUT is applied to the whole assembled line before it is written.
                    sw.WriteLine(CNM_CUT(WPTXT))
                    ' Counted only after the line is written, so a row that fails while being
                    ' formatted is not counted.
                    WPCNT = WPCNT + 1
                Loop
            End If
            ' Closing here and then clearing FILWRT keeps Finally from closing the writer a second
            ' time.
            sw.Close()
            FILWRT = False

        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original error as
            ' InnerException. Finally still runs before the new exception propagates.
            Throw New Exception("JY07016CV " & ex.Message, ex)
        Finally
            ' FILWRT is still True here only when an exception interrupted the normal path before
            ' the writer was closed.
            If FILWRT = True Then
                sw.Close()
            End If
            ' With no data row written, the header-only file is removed, so callers find no file
            ' for an empty export. This check also runs after an error. Example: g選択 = 2 matches
            ' nothing, so the file is created and then deleted.
            If WPCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' Otherwise the rows written are added to JISCNT, a counter kept outside this
                ' method, including any rows written before an error.
                JISCNT = JISCNT + WPCNT
            End If
            ' The reader is disposed whether the loop finished or threw; it is Nothing if the
            ' query never returned one.
            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If
        End Try

        ' Only reached when no exception escaped, because the Catch block always rethrows.
        JY07016CV = True

    End Function

End Class
