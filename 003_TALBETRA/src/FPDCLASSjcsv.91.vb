' Exports rows of table JISY093 for one year and one prefecture code to a Shift-JIS CSV file. A
' quoted header line comes first, then one line per result row. JY07043CV builds a single SELECT,
' writes the header and then reads the result row by row. For each row it converts the year with
' GetWareki2, looks up the insurer name in 保険者マスタ through Refer, and passes the finished line
' through CNM_CUT before writing it. The SELECT list, the header labels and the row builder name
' the same J columns in the same order, so adding or removing a column in one place without the
' other two shifts the CSV columns against their headers. The count of data lines written is added
' to JISCNT, and a file that received no data lines is deleted.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True once the export finishes, whether or not any rows matched. A failure inside the
    ''' main block is rethrown, wrapped with the method name, so callers see an exception rather
    ''' than False. g選択 picks the insurer filter: 0 exports only the insurer pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 exports
    ''' every insurer whose SEL is 1 in 保険者マスタ, and any other value matches no row.
    ''' </summary>
    Function JY07043CV(ByVal g選択 As Integer,
              ByVal pPATH As String,
              ByVal pﾈﾝﾄﾞ As String,
              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
              ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays Nothing until the query runs, which lets Finally skip Dispose when the failure
        ' happens earlier.
        Dim RS As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQLw As String = ""
        ' True while the writer is open, so Finally closes it only when the normal path has not
        ' already done so.
        Dim wFileOpen As Boolean = False
        ' Counts data lines written, excluding the header. Finally uses it to decide whether the
        ' file is kept and how much is added to JISCNT.
        Dim wCNT As Integer = 0

        ' TCD is selected only for the insurer-name lookup and is never written to the CSV. Each
        ' column gets a tb1_ alias, and the row builder reads it back by that name.
        SQL = "SELECT "
        SQL &= " tb1.TCD As tb1_TCD"
        SQL &= ",tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.HCD As tb1_HCD"
        SQL &= ",tb1.J0001 As tb1_J0001"
        SQL &= ",tb1.J0011 As tb1_J0011"
        SQL &= ",tb1.J0012 As tb1_J0012"
        SQL &= ",tb1.J0013 As tb1_J0013"
        SQL &= ",tb1.J0015 As tb1_J0015"
        SQL &= ",tb1.J0016 As tb1_J0016"
        SQL &= ",tb1.J0017 As tb1_J0017"
        SQL &= ",tb1.J0018 As tb1_J0018"
        SQL &= ",tb1.J0019 As tb1_J0019"
        SQL &= ",tb1.J0021 As tb1_J0021"
        SQL &= ",tb1.J0022 As tb1_J0022"
        SQL &= ",tb1.J0023 As tb1_J0023"
        SQL &= ",tb1.J0025 As tb1_J0025"
        SQL &= ",tb1.J0026 As tb1_J0026"
        SQL &= ",tb1.J0027 As tb1_J0027"
        SQL &= ",tb1.J0028 As tb1_J0028"
        SQL &= ",tb1.J0029 As tb1_J0029"
        SQL &= ",tb1.J0031 As tb1_J0031"
        SQL &= ",tb1.J0032 As tb1_J0032"
        SQL &= ",tb1.J0033 As tb1_J0033"
        SQL &= ",tb1.J0035 As tb1_J0035"
        SQL &= ",tb1.J0036 As tb1_J0036"
        SQL &= ",tb1.J0037 As tb1_J0037"
        SQL &= ",tb1.J0038 As tb1_J0038"
        SQL &= ",tb1.J0039 As tb1_J0039"
        SQL &= ",tb1.J0041 As tb1_J0041"
        SQL &= ",tb1.J0042 As tb1_J0042"
        SQL &= ",tb1.J0043 As tb1_J0043"
        SQL &= ",tb1.J0045 As tb1_J0045"
        SQL &= ",tb1.J0046 As tb1_J0046"
        SQL &= ",tb1.J0047 As tb1_J0047"
        SQL &= ",tb1.J0048 As tb1_J0048"
        SQL &= ",tb1.J0049 As tb1_J0049"
        SQL &= ",tb1.J0051 As tb1_J0051"
        SQL &= ",tb1.J0052 As tb1_J0052"
        SQL &= ",tb1.J0053 As tb1_J0053"
        SQL &= ",tb1.J0055 As tb1_J0055"
        SQL &= ",tb1.J0056 As tb1_J0056"
        SQL &= ",tb1.J0057 As tb1_J0057"
        SQL &= ",tb1.J0058 As tb1_J0058"
        SQL &= ",tb1.J0059 As tb1_J0059"
        SQL &= ",tb1.J0061 As tb1_J0061"
        SQL &= ",tb1.J0062 As tb1_J0062"
        SQL &= ",tb1.J0071 As tb1_J0071"
        SQL &= ",tb1.J0072 As tb1_J0072"
        SQL &= ",tb1.J0073 As tb1_J0073"
        SQL &= ",tb1.J0075 As tb1_J0075"
        SQL &= ",tb1.J0076 As tb1_J0076"
        SQL &= ",tb1.J0078 As tb1_J0078"
        SQL &= ",tb1.J0079 As tb1_J0079"
        SQL &= ",tb1.J0081 As tb1_J0081"
        SQL &= ",tb1.J0082 As tb1_J0082"
        SQL &= ",tb1.J0083 As tb1_J0083"
        SQL &= ",tb1.J0085 As tb1_J0085"
        SQL &= ",tb1.J0086 As tb1_J0086"
        SQL &= ",tb1.J0088 As tb1_J0088"
        SQL &= ",tb1.J0089 As tb1_J0089"
        SQL &= ",tb1.J0091 As tb1_J0091"
        SQL &= ",tb1.J0092 As tb1_J0092"
        SQL &= ",tb1.J0093 As tb1_J0093"
        SQL &= ",tb1.J0095 As tb1_J0095"
        SQL &= ",tb1.J0096 As tb1_J0096"
        SQL &= ",tb1.J0098 As tb1_J0098"
        SQL &= ",tb1.J0099 As tb1_J0099"
        SQL &= ",tb1.J0101 As tb1_J0101"
        SQL &= ",tb1.J0102 As tb1_J0102"
        SQL &= ",tb1.J0103 As tb1_J0103"
        SQL &= ",tb1.J0105 As tb1_J0105"
        SQL &= ",tb1.J0106 As tb1_J0106"
        SQL &= ",tb1.J0108 As tb1_J0108"
        SQL &= ",tb1.J0109 As tb1_J0109"
        SQL &= ",tb1.J0111 As tb1_J0111"
        SQL &= ",tb1.J0112 As tb1_J0112"
        SQL &= ",tb1.J0113 As tb1_J0113"
        SQL &= ",tb1.J0115 As tb1_J0115"
        SQL &= ",tb1.J0116 As tb1_J0116"
        SQL &= ",tb1.J0118 As tb1_J0118"
        SQL &= ",tb1.J0119 As tb1_J0119"
        SQL &= ",tb1.J0121 As tb1_J0121"
        SQL &= ",tb1.J0122 As tb1_J0122"
        SQL &= ",tb1.J0131 As tb1_J0131"
        SQL &= ",tb1.J0132 As tb1_J0132"
        SQL &= ",tb1.J0133 As tb1_J0133"
        SQL &= ",tb1.J0135 As tb1_J0135"
        SQL &= ",tb1.J0136 As tb1_J0136"
        SQL &= ",tb1.J0137 As tb1_J0137"
        SQL &= ",tb1.J0138 As tb1_J0138"
        SQL &= ",tb1.J0139 As tb1_J0139"
        SQL &= ",tb1.J0141 As tb1_J0141"
        SQL &= ",tb1.J0142 As tb1_J0142"
        SQL &= ",tb1.J0143 As tb1_J0143"
        SQL &= ",tb1.J0145 As tb1_J0145"
        SQL &= ",tb1.J0146 As tb1_J0146"
        SQL &= ",tb1.J0147 As tb1_J0147"
        SQL &= ",tb1.J0148 As tb1_J0148"
        SQL &= ",tb1.J0149 As tb1_J0149"
        SQL &= ",tb1.J0151 As tb1_J0151"
        SQL &= ",tb1.J0152 As tb1_J0152"
        SQL &= ",tb1.J0161 As tb1_J0161"
        SQL &= ",tb1.J0162 As tb1_J0162"
        SQL &= ",tb1.J0163 As tb1_J0163"
        SQL &= ",tb1.J0165 As tb1_J0165"
        SQL &= ",tb1.J0166 As tb1_J0166"
        SQL &= ",tb1.J0167 As tb1_J0167"
        SQL &= ",tb1.J0168 As tb1_J0168"
        SQL &= ",tb1.J0169 As tb1_J0169"
        SQL &= ",tb1.J0171 As tb1_J0171"
        SQL &= ",tb1.J0172 As tb1_J0172"
        SQL &= ",tb1.J0173 As tb1_J0173"
        SQL &= ",tb1.J0175 As tb1_J0175"
        SQL &= ",tb1.J0176 As tb1_J0176"
        SQL &= ",tb1.J0177 As tb1_J0177"
        SQL &= ",tb1.J0178 As tb1_J0178"
        SQL &= ",tb1.J0179 As tb1_J0179"
        SQL &= ",tb1.J0181 As tb1_J0181"
        SQL &= ",tb1.J0182 As tb1_J0182"
        SQL &= ",tb1.J0191 As tb1_J0191"
        SQL &= ",tb1.J0192 As tb1_J0192"
        SQL &= ",tb1.J0193 As tb1_J0193"
        SQL &= " from JISY093 As tb1 "
        ' Only the year is a string literal, so single quotes in it are doubled. Both codes go
        ' through Val, so "abc" becomes 0 and "12abc" becomes 12. AND binds tighter than OR, so
        ' the filter reads (HCD = given code AND g選択=0) OR (master SEL = 1 AND g選択=1). The HCD
        ' range 1 to 299 applies to both branches, and the leading zeros in 001 are numeric with
        ' no effect.
        SQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                " and  " & g選択 & "=0 or " &
                " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1" &
                " and  " & g選択 & "=1)) and tb1.HCD between 001 and 299 "
        ' Sorting by year, then insurer code, fixes the order of lines in the file.
        SQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Set before the file is opened; the only assignment of True is at the exit label.
        JY07043CV = False
        ' Code page 932 is Shift-JIS, so the file uses that encoding instead of the StreamWriter
        ' default of UTF-8.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so any existing file at pPATH is overwritten. This line is outside the
        ' Try, so a bad path throws straight to the caller, without the method-name prefix and
        ' without the Finally clean-up.
        Dim writer As New System.IO.StreamWriter(pPATH, False, enc)
        wFileOpen = True
        Try
            Dim Csv As String = ""
            ' Each header label is wrapped in double quotes. The three leading labels stand for
            ' year, insurer number and insurer name, followed by the J column names in SELECT
            ' order.
            Csv &= """年度"""
            Csv &= ",""保険者番号"""
            Csv &= ",""保険者名"""
            Csv &= ",""J0001"""
            Csv &= ",""J0011"""
            Csv &= ",""J0012"""
            Csv &= ",""J0013"""
            Csv &= ",""J0015"""
            Csv &= ",""J0016"""
            Csv &= ",""J0017"""
            Csv &= ",""J0018"""
            Csv &= ",""J0019"""
            Csv &= ",""J0021"""
            Csv &= ",""J0022"""
            Csv &= ",""J0023"""
            Csv &= ",""J0025"""
            Csv &= ",""J0026"""
            Csv &= ",""J0027"""
            Csv &= ",""J0028"""
            Csv &= ",""J0029"""
            Csv &= ",""J0031"""
            Csv &= ",""J0032"""
            Csv &= ",""J0033"""
            Csv &= ",""J0035"""
            Csv &= ",""J0036"""
            Csv &= ",""J0037"""
            Csv &= ",""J0038"""
            Csv &= ",""J0039"""
            Csv &= ",""J0041"""
            Csv &= ",""J0042"""
            Csv &= ",""J0043"""
            Csv &= ",""J0045"""
            Csv &= ",""J0046"""
            Csv &= ",""J0047"""
            Csv &= ",""J0048"""
            Csv &= ",""J0049"""
            Csv &= ",""J0051"""
            Csv &= ",""J0052"""
            Csv &= ",""J0053"""
            Csv &= ",""J0055"""
            Csv &= ",""J0056"""
            Csv &= ",""J0057"""
            Csv &= ",""J0058"""
            Csv &= ",""J0059"""
            Csv &= ",""J0061"""
            Csv &= ",""J0062"""
            Csv &= ",""J0071"""
            Csv &= ",""J0072"""
            Csv &= ",""J0073"""
            Csv &= ",""J0075"""
            Csv &= ",""J0076"""
            Csv &= ",""J0078"""
            Csv &= ",""J0079"""
            Csv &= ",""J0081"""
            Csv &= ",""J0082"""
            Csv &= ",""J0083"""
            Csv &= ",""J0085"""
            Csv &= ",""J0086"""
            Csv &= ",""J0088"""
            Csv &= ",""J0089"""
            Csv &= ",""J0091"""
            Csv &= ",""J0092"""
            Csv &= ",""J0093"""
            Csv &= ",""J0095"""
            Csv &= ",""J0096"""
            Csv &= ",""J0098"""
            Csv &= ",""J0099"""
            Csv &= ",""J0101"""
            Csv &= ",""J0102"""
            Csv &= ",""J0103"""
            Csv &= ",""J0105"""
            Csv &= ",""J0106"""
            Csv &= ",""J0108"""
            Csv &= ",""J0109"""
            Csv &= ",""J0111"""
            Csv &= ",""J0112"""
            Csv &= ",""J0113"""
            Csv &= ",""J0115"""
            Csv &= ",""J0116"""
            Csv &= ",""J0118"""
            Csv &= ",""J0119"""
            Csv &= ",""J0121"""
            Csv &= ",""J0122"""
            Csv &= ",""J0131"""
            Csv &= ",""J0132"""
            Csv &= ",""J0133"""
            Csv &= ",""J0135"""
            Csv &= ",""J0136"""
            Csv &= ",""J0137"""
            Csv &= ",""J0138"""
            Csv &= ",""J0139"""
            Csv &= ",""J0141"""
            Csv &= ",""J0142"""
            Csv &= ",""J0143"""
            Csv &= ",""J0145"""
            Csv &= ",""J0146"""
            Csv &= ",""J0147"""
            Csv &= ",""J0148"""
            Csv &= ",""J0149"""
            Csv &= ",""J0151"""
            Csv &= ",""J0152"""
            Csv &= ",""J0161"""
            Csv &= ",""J0162"""
            Csv &= ",""J0163"""
            Csv &= ",""J0165"""
            Csv &= ",""J0166"""
            Csv &= ",""J0167"""
            Csv &= ",""J0168"""
            Csv &= ",""J0169"""
            Csv &= ",""J0171"""
            Csv &= ",""J0172"""
            Csv &= ",""J0173"""
            Csv &= ",""J0175"""
            Csv &= ",""J0176"""
            Csv &= ",""J0177"""
            Csv &= ",""J0178"""
            Csv &= ",""J0179"""
            Csv &= ",""J0181"""
            Csv &= ",""J0182"""
            Csv &= ",""J0191"""
            Csv &= ",""J0192"""
            Csv &= ",""J0193"""
            ' The header is written before the query runs. A query failure therefore leaves a
            ' header-only file, which Finally deletes because wCNT is still 0.
            writer.WriteLine(Csv)

            RS = DBJ.ExecuteSql2(SQL, -1)
            ' With no rows the loop is skipped and only the header was written, so wCNT stays 0
            ' and the file is removed in Finally.
            If RS.HasRows Then
                ' Do Until Not Read keeps going while Read returns True, so each row is visited
                ' once and the loop stops after the last one.
                Do Until Not RS.Read
                    ' Reset for each row; despite its name it holds one CSV line, not SQL.
                    SQLw = ""
                    ' The year is converted by GetWareki2 with the format "ggJJ年度" and wrapped in
                    ' double quotes as text.
                    SQLw = SQLw & """" & GetWareki2(RS("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val followed by the "000" format pads the insurer code to three digits, so 7
                    ' becomes 007 and 123 stays 123.
                    SQLw = SQLw & "," & Val(RS("tb1_HCD")).ToString("000")
                    ' The name is looked up by the row's TCD and HCD. A non-empty name is quoted
                    ' with embedded double quotes doubled, so a"b becomes "a""b". An empty result
                    ' leaves the field empty and unquoted. The lookup runs twice per row, once for
                    ' the test and once for the value.
                    SQLw = SQLw & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD")), """", """""") & """", "")
                    ' J0001 is truncated, not rounded, to eight decimals and always printed with
                    ' eight. For example, 0.123456789 times 100000000 is 12345678.9; Fix gives
                    ' 12345678; dividing back gives 0.12345678. Fix truncates toward zero, so
                    ' -0.123456789 becomes -0.12345678.
                    SQLw = SQLw & "," & (Fix(Decimal.Parse(RS("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' The remaining J columns are appended as the reader returns them, converted
                    ' to text by VB's default conversion, with no quoting.
                    SQLw = SQLw & "," & RS("tb1_J0011")
                    SQLw = SQLw & "," & RS("tb1_J0012")
                    SQLw = SQLw & "," & RS("tb1_J0013")
                    SQLw = SQLw & "," & RS("tb1_J0015")
                    SQLw = SQLw & "," & RS("tb1_J0016")
                    SQLw = SQLw & "," & RS("tb1_J0017")
                    SQLw = SQLw & "," & RS("tb1_J0018")
                    SQLw = SQLw & "," & RS("tb1_J0019")
                    SQLw = SQLw & "," & RS("tb1_J0021")
                    SQLw = SQLw & "," & RS("tb1_J0022")
                    SQLw = SQLw & "," & RS("tb1_J0023")
                    SQLw = SQLw & "," & RS("tb1_J0025")
                    SQLw = SQLw & "," & RS("tb1_J0026")
                    SQLw = SQLw & "," & RS("tb1_J0027")
                    SQLw = SQLw & "," & RS("tb1_J0028")
                    SQLw = SQLw & "," & RS("tb1_J0029")
                    SQLw = SQLw & "," & RS("tb1_J0031")
                    SQLw = SQLw & "," & RS("tb1_J0032")
                    SQLw = SQLw & "," & RS("tb1_J0033")
                    SQLw = SQLw & "," & RS("tb1_J0035")
                    SQLw = SQLw & "," & RS("tb1_J0036")
                    SQLw = SQLw & "," & RS("tb1_J0037")
                    SQLw = SQLw & "," & RS("tb1_J0038")
                    SQLw = SQLw & "," & RS("tb1_J0039")
                    SQLw = SQLw & "," & RS("tb1_J0041")
                    SQLw = SQLw & "," & RS("tb1_J0042")
                    SQLw = SQLw & "," & RS("tb1_J0043")
                    SQLw = SQLw & "," & RS("tb1_J0045")
                    SQLw = SQLw & "," & RS("tb1_J0046")
                    SQLw = SQLw & "," & RS("tb1_J0047")
                    SQLw = SQLw & "," & RS("tb1_J0048")
                    SQLw = SQLw & "," & RS("tb1_J0049")
                    SQLw = SQLw & "," & RS("tb1_J0051")
                    SQLw = SQLw & "," & RS("tb1_J0052")
                    SQLw = SQLw & "," & RS("tb1_J0053")
                    SQLw = SQLw & "," & RS("tb1_J0055")
                    SQLw = SQLw & "," & RS("tb1_J0056")
                    SQLw = SQLw & "," & RS("tb1_J0057")
                    SQLw = SQLw & "," & RS("tb1_J0058")
                    SQLw = SQLw & "," & RS("tb1_J0059")
                    SQLw = SQLw & "," & RS("tb1_J0061")
                    SQLw = SQLw & "," & RS("tb1_J0062")
                    SQLw = SQLw & "," & RS("tb1_J0071")
                    SQLw = SQLw & "," & RS("tb1_J0072")
                    ' J0073 alone is cut to its integer part by Fix, so 12.7 becomes 12 and -12.7
                    ' becomes -12.
                    SQLw = SQLw & "," & Fix(RS("tb1_J0073"))
                    SQLw = SQLw & "," & RS("tb1_J0075")
                    SQLw = SQLw & "," & RS("tb1_J0076")
                    SQLw = SQLw & "," & RS("tb1_J0078")
                    SQLw = SQLw & "," & RS("tb1_J0079")
                    SQLw = SQLw & "," & RS("tb1_J0081")
                    SQLw = SQLw & "," & RS("tb1_J0082")
                    SQLw = SQLw & "," & RS("tb1_J0083")
                    SQLw = SQLw & "," & RS("tb1_J0085")
                    SQLw = SQLw & "," & RS("tb1_J0086")
                    SQLw = SQLw & "," & RS("tb1_J0088")
                    SQLw = SQLw & "," & RS("tb1_J0089")
                    SQLw = SQLw & "," & RS("tb1_J0091")
                    SQLw = SQLw & "," & RS("tb1_J0092")
                    SQLw = SQLw & "," & RS("tb1_J0093")
                    SQLw = SQLw & "," & RS("tb1_J0095")
                    SQLw = SQLw & "," & RS("tb1_J0096")
                    SQLw = SQLw & "," & RS("tb1_J0098")
                    SQLw = SQLw & "," & RS("tb1_J0099")
                    SQLw = SQLw & "," & RS("tb1_J0101")
                    SQLw = SQLw & "," & RS("tb1_J0102")
                    SQLw = SQLw & "," & RS("tb1_J0103")
                    SQLw = SQLw & "," & RS("tb1_J0105")
                    SQLw = SQLw & "," & RS("tb1_J0106")
                    SQLw = SQLw & "," & RS("tb1_J0108")
                    SQLw = SQLw & "," & RS("tb1_J0109")
                    SQLw = SQLw & "," & RS("tb1_J0111")
                    SQLw = SQLw & "," & RS("tb1_J0112")
                    SQLw = SQLw & "," & RS("tb1_J0113")
                    SQLw = SQLw & "," & RS("tb1_J0115")
                    SQLw = SQLw & "," & RS("tb1_J0116")
                    SQLw = SQLw & "," & RS("tb1_J0118")
                    SQLw = SQLw & "," & RS("tb1_J0119")
                    SQLw = SQLw & "," & RS("tb1_J0121")
                    SQLw = SQLw & "," & RS("tb1_J0122")
                    SQLw = SQLw & "," & RS("tb1_J0131")
                    SQLw = SQLw & "," & RS("tb1_J0132")
                    SQLw = SQLw & "," & RS("tb1_J0133")
                    SQLw = SQLw & "," & RS("tb1_J0135")
                    SQLw = SQLw & "," & RS("tb1_J0136")
                    SQLw = SQLw & "," & RS("tb1_J0137")
                    SQLw = SQLw & "," & RS("tb1_J0138")
                    SQLw = SQLw & "," & RS("tb1_J0139")
                    SQLw = SQLw & "," & RS("tb1_J0141")
                    SQLw = SQLw & "," & RS("tb1_J0142")
                    SQLw = SQLw & "," & RS("tb1_J0143")
                    SQLw = SQLw & "," & RS("tb1_J0145")
                    SQLw = SQLw & "," & RS("tb1_J0146")
                    SQLw = SQLw & "," & RS("tb1_J0147")
                    SQLw = SQLw & "," & RS("tb1_J0148")
                    SQLw = SQLw & "," & RS("tb1_J0149")
                    SQLw = SQLw & "," & RS("tb1_J0151")
                    SQLw = SQLw & "," & RS("tb1_J0152")
                    SQLw = SQLw & "," & RS("tb1_J0161")
                    SQLw = SQLw & "," & RS("tb1_J0162")
                    SQLw = SQLw & "," & RS("tb1_J0163")
                    SQLw = SQLw & "," & RS("tb1_J0165")
                    SQLw = SQLw & "," & RS("tb1_J0166")
                    SQLw = SQLw & "," & RS("tb1_J0167")
                    SQLw = SQLw & "," & RS("tb1_J0168")
                    SQLw = SQLw & "," & RS("tb1_J0169")
                    SQLw = SQLw & "," & RS("tb1_J0171")
                    SQLw = SQLw & "," & RS("tb1_J0172")
                    SQLw = SQLw & "," & RS("tb1_J0173")
                    SQLw = SQLw & "," & RS("tb1_J0175")
                    SQLw = SQLw & "," & RS("tb1_J0176")
                    SQLw = SQLw & "," & RS("tb1_J0177")
                    SQLw = SQLw & "," & RS("tb1_J0178")
                    SQLw = SQLw & "," & RS("tb1_J0179")
                    SQLw = SQLw & "," & RS("tb1_J0181")
                    SQLw = SQLw & "," & RS("tb1_J0182")
                    SQLw = SQLw & "," & RS("tb1_J0191")
                    SQLw = SQLw & "," & RS("tb1_J0192")
                    ' J0193, the last column, gets the same eight-decimal truncation as J0001.
                    SQLw = SQLw & "," & (Fix(Decimal.Parse(RS("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")
                    ' The line passes through CNM_CUT before it is written, and only lines
                    ' actually written are counted.
                    writer.WriteLine(CNM_CUT(SQLw))
                    wCNT = wCNT + 1
                Loop
            End If

            ' Closing here flushes buffered output. wFileOpen is cleared next so that Finally does
            ' not close the writer a second time.
            writer.Close()

            wFileOpen = False
            ' Leaving the Try by GoTo still runs Finally before control reaches the label.
            GoTo JY07043CV_Exit
        Catch ex As Exception : Throw New Exception("JY07043CV " & ex.Message, ex)
        Finally
            ' True only when an exception left the writer open, so the file is closed before it
            ' may be deleted.
            If wFileOpen = True Then writer.Close()
            ' A file with no data lines is deleted, including after a failure before the first
            ' row. A failure after some rows keeps the partial file and still adds its count. The
            ' delete is skipped if the file does not exist.
            If wCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is not reset here, so it sums the data lines over every call that wrote
                ' at least one.
                JISCNT = JISCNT + wCNT
            End If
            ' Disposed last, after the file handling. RS is still Nothing if the failure came
            ' before the query ran.
            If RS IsNot Nothing Then RS.Dispose()
        End Try
JY07043CV_Exit:
        ' Reached only on the normal path, after Finally, so True also covers an empty export
        ' whose file was deleted.
        JY07043CV = True

    End Function

End Class
