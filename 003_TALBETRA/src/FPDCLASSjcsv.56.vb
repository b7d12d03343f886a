' Exports one CSV file from table JISY092 for a given year and prefecture code, limited to insurer
' codes 1 through 299 and chosen either by a single insurer number or by the insurer master's SEL
' flag. The query is built as text, and the file is written in code page 932: first a quoted
' header line, then one line per row read from the reader returned by DBJ.ExecuteSql2. The header,
' the SELECT list and the row builder list the J columns in the same order, so adding or removing
' a column means changing all three. In the Finally block a file with no data rows is deleted;
' otherwise the row count is added to JISCNT.
Option Strict Off
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Partial Public Class FPDCLASSjcsv

    '　県WEB向け出力　後期高齢者健診等実態把握・評価分析様式
    Public Function JY07013CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                        pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim R07RD As OdbcDataReader = Nothing
        Dim SQLSTRING, w1buf As String
        Dim CSVSTRING As String
        Dim CSVwork1 As String
        ' SW_OPEN tracks whether the writer still needs closing. It is cleared right after the
        ' normal Close, so the Finally block closes the writer only when an exception left it
        ' open.
        Dim SW_OPEN As Boolean
        ' cnt counts the data lines written. It decides whether the Finally block deletes the file
        ' (zero) or adds the count to JISCNT (non-zero).
        Dim cnt As Integer
        'データエラーの場合、処理させずにFalseを戻して終了
        JY07013CV = False


        CSVSTRING = ""
        CSVwork1 = ""
        SW_OPEN = False
        cnt = 0


        ' Every column gets a tb1_ alias, and the row builder below reads values only by those
        ' alias names. A column renamed here must be renamed in the reader calls as well, or the
        ' lookup by name fails at run time.
        SQLSTRING = "SELECT "
        SQLSTRING += " tb1.TCD As tb1_TCD"
        SQLSTRING += ",tb1.NENDO As tb1_NENDO"
        SQLSTRING += ",tb1.HCD As tb1_HCD"
        SQLSTRING += ",tb1.J0001 As tb1_J0001"
        SQLSTRING += ",tb1.J0011 As tb1_J0011"
        SQLSTRING += ",tb1.J0012 As tb1_J0012"
        SQLSTRING += ",tb1.J0013 As tb1_J0013"
        SQLSTRING += ",tb1.J0015 As tb1_J0015"
        SQLSTRING += ",tb1.J0016 As tb1_J0016"
        SQLSTRING += ",tb1.J0017 As tb1_J0017"
        SQLSTRING += ",tb1.J0018 As tb1_J0018"
        SQLSTRING += ",tb1.J0019 As tb1_J0019"
        SQLSTRING += ",tb1.J0021 As tb1_J0021"
        SQLSTRING += ",tb1.J0022 As tb1_J0022"
        SQLSTRING += ",tb1.J0023 As tb1_J0023"
        SQLSTRING += ",tb1.J0025 As tb1_J0025"
        SQLSTRING += ",tb1.J0026 As tb1_J0026"
        SQLSTRING += ",tb1.J0027 As tb1_J0027"
        SQLSTRING += ",tb1.J0028 As tb1_J0028"
        SQLSTRING += ",tb1.J0029 As tb1_J0029"
        SQLSTRING += ",tb1.J0031 As tb1_J0031"
        SQLSTRING += ",tb1.J0032 As tb1_J0032"
        SQLSTRING += ",tb1.J0033 As tb1_J0033"
        SQLSTRING += ",tb1.J0035 As tb1_J0035"
        SQLSTRING += ",tb1.J0036 As tb1_J0036"
        SQLSTRING += ",tb1.J0037 As tb1_J0037"
        SQLSTRING += ",tb1.J0038 As tb1_J0038"
        SQLSTRING += ",tb1.J0039 As tb1_J0039"
        SQLSTRING += ",tb1.J0041 As tb1_J0041"
        SQLSTRING += ",tb1.J0042 As tb1_J0042"
        SQLSTRING += ",tb1.J0043 As tb1_J0043"
        SQLSTRING += ",tb1.J0045 As tb1_J0045"
        SQLSTRING += ",tb1.J0046 As tb1_J0046"
        SQLSTRING += ",tb1.J0047 As tb1_J0047"
        SQLSTRING += ",tb1.J0048 As tb1_J0048"
        SQLSTRING += ",tb1.J0049 As tb1_J0049"
        SQLSTRING += ",tb1.J0051 As tb1_J0051"
        SQLSTRING += ",tb1.J0052 As tb1_J0052"
        SQLSTRING += ",tb1.J0053 As tb1_J0053"
        SQLSTRING += ",tb1.J0055 As tb1_J0055"
        SQLSTRING += ",tb1.J0056 As tb1_J0056"
        SQLSTRING += ",tb1.J0057 As tb1_J0057"
        SQLSTRING += ",tb1.J0058 As tb1_J0058"
        SQLSTRING += ",tb1.J0059 As tb1_J0059"
        SQLSTRING += ",tb1.J0061 As tb1_J0061"
        SQLSTRING += ",tb1.J0062 As tb1_J0062"
        SQLSTRING += ",tb1.J0071 As tb1_J0071"
        SQLSTRING += ",tb1.J0072 As tb1_J0072"
        SQLSTRING += ",tb1.J0073 As tb1_J0073"
        SQLSTRING += ",tb1.J0075 As tb1_J0075"
        SQLSTRING += ",tb1.J0076 As tb1_J0076"
        SQLSTRING += ",tb1.J0078 As tb1_J0078"
        SQLSTRING += ",tb1.J0079 As tb1_J0079"
        SQLSTRING += ",tb1.J0081 As tb1_J0081"
        SQLSTRING += ",tb1.J0082 As tb1_J0082"
        SQLSTRING += ",tb1.J0083 As tb1_J0083"
        SQLSTRING += ",tb1.J0085 As tb1_J0085"
        SQLSTRING += ",tb1.J0086 As tb1_J0086"
        SQLSTRING += ",tb1.J0088 As tb1_J0088"
        SQLSTRING += ",tb1.J0089 As tb1_J0089"
        SQLSTRING += ",tb1.J0091 As tb1_J0091"
        SQLSTRING += ",tb1.J0092 As tb1_J0092"
        SQLSTRING += ",tb1.J0093 As tb1_J0093"
        SQLSTRING += ",tb1.J0095 As tb1_J0095"
        SQLSTRING += ",tb1.J0096 As tb1_J0096"
        SQLSTRING += ",tb1.J0098 As tb1_J0098"
        SQLSTRING += ",tb1.J0099 As tb1_J0099"
        SQLSTRING += ",tb1.J0101 As tb1_J0101"
        SQLSTRING += ",tb1.J0102 As tb1_J0102"
        SQLSTRING += ",tb1.J0103 As tb1_J0103"
        SQLSTRING += ",tb1.J0105 As tb1_J0105"
        SQLSTRING += ",tb1.J0106 As tb1_J0106"
        SQLSTRING += ",tb1.J0108 As tb1_J0108"
        SQLSTRING += ",tb1.J0109 As tb1_J0109"
        SQLSTRING += ",tb1.J0111 As tb1_J0111"
        SQLSTRING += ",tb1.J0112 As tb1_J0112"
        SQLSTRING += ",tb1.J0113 As tb1_J0113"
        SQLSTRING += ",tb1.J0115 As tb1_J0115"
        SQLSTRING += ",tb1.J0116 As tb1_J0116"
        SQLSTRING += ",tb1.J0118 As tb1_J0118"
        SQLSTRING += ",tb1.J0119 As tb1_J0119"
        SQLSTRING += ",tb1.J0121 As tb1_J0121"
        SQLSTRING += ",tb1.J0122 As tb1_J0122"
        SQLSTRING += ",tb1.J0131 As tb1_J0131"
        SQLSTRING += ",tb1.J0132 As tb1_J0132"
        SQLSTRING += ",tb1.J0133 As tb1_J0133"
        SQLSTRING += ",tb1.J0135 As tb1_J0135"
        SQLSTRING += ",tb1.J0136 As tb1_J0136"
        SQLSTRING += ",tb1.J0137 As tb1_J0137"
        SQLSTRING += ",tb1.J0138 As tb1_J0138"
        SQLSTRING += ",tb1.J0139 As tb1_J0139"
        SQLSTRING += ",tb1.J0141 As tb1_J0141"
        SQLSTRING += ",tb1.J0142 As tb1_J0142"
        SQLSTRING += ",tb1.J0143 As tb1_J0143"
        SQLSTRING += ",tb1.J0145 As tb1_J0145"
        SQLSTRING += ",tb1.J0146 As tb1_J0146"
        SQLSTRING += ",tb1.J0147 As tb1_J0147"
        SQLSTRING += ",tb1.J0148 As tb1_J0148"
        SQLSTRING += ",tb1.J0149 As tb1_J0149"
        SQLSTRING += ",tb1.J0151 As tb1_J0151"
        SQLSTRING += ",tb1.J0152 As tb1_J0152"
        SQLSTRING += ",tb1.J0161 As tb1_J0161"
        SQLSTRING += ",tb1.J0162 As tb1_J0162"
        SQLSTRING += ",tb1.J0163 As tb1_J0163"
        SQLSTRING += ",tb1.J0165 As tb1_J0165"
        SQLSTRING += ",tb1.J0166 As tb1_J0166"
        SQLSTRING += ",tb1.J0167 As tb1_J0167"
        SQLSTRING += ",tb1.J0168 As tb1_J0168"
        SQLSTRING += ",tb1.J0169 As tb1_J0169"
        SQLSTRING += ",tb1.J0171 As tb1_J0171"
        SQLSTRING += ",tb1.J0172 As tb1_J0172"
        SQLSTRING += ",tb1.J0173 As tb1_J0173"
        SQLSTRING += ",tb1.J0175 As tb1_J0175"
        SQLSTRING += ",tb1.J0176 As tb1_J0176"
        SQLSTRING += ",tb1.J0177 As tb1_J0177"
        SQLSTRING += ",tb1.J0178 As tb1_J0178"
        SQLSTRING += ",tb1.J0179 As tb1_J0179"
        SQLSTRING += ",tb1.J0181 As tb1_J0181"
        SQLSTRING += ",tb1.J0182 As tb1_J0182"
        SQLSTRING += ",tb1.J0191 As tb1_J0191"
        SQLSTRING += ",tb1.J0192 As tb1_J0192"
        SQLSTRING += ",tb1.J0193 As tb1_J0193"

        SQLSTRING += " from JISY092 As tb1 "

        ' The year is quoted with single quotes doubled, and the prefecture and insurer numbers
        ' pass through Val, so non-numeric text becomes 0. SQL AND binds tighter than OR, so the
        ' test reads (HCD = given number AND g選択 = 0) OR (master SEL = 1 AND g選択 = 1). With g選択 =
        ' 0 the text becomes "0=0" and "0=1", so only the given insurer matches. With g選択 = 1
        ' every insurer whose master row has SEL = 1 matches, and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored. Any
        ' other g選択 value matches nothing.
        SQLSTRING += " where " &
                  "tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  " and " &
                  " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  " and " &
                  " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                  " and " &
                  " " & g選択 & "=0 or " &
                  " (select SEL from 保険者マスタ where TCD=tb1.TCD " &
                  " and " &
                  " HCD=tb1.HCD)=1 " &
                  " and " &
                  " " & g選択 & "=1)) and tb1.HCD between 001 and 299 "

        ' Rows come out grouped by year and then in ascending insurer code. The CSV lines follow
        ' this order because they are written as they are read.
        SQLSTRING += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        'CSVファイルへ出力
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Code page 932 gives Shift_JIS output, and False overwrites any existing file at pPATH.
        ' The writer is created before the Try, so a failure to open the path propagates without
        ' the function-name prefix and skips the cleanup in Finally.
        Dim sw As StreamWriter = New StreamWriter(pPATH, False, sjis)
        SW_OPEN = True
        Try
            '項目の設定
            w1buf = ""
            ' Only the first three header names are Japanese labels; the J columns use their raw
            ' column names. Each name is wrapped in double quotes by doubling the quote character
            ' inside the VB literal.
            w1buf += """年度"""                         ' 年度
            w1buf += ",""保険者番号"""                 ' 保険者番号
            w1buf += ",""保険者名"""                   ' 保険者名
            ' These J headers follow the same order as the SELECT list and the row builder.
            ' Adding, removing or reordering a column must be done in all three places, or the
            ' values will sit under the wrong headings.
            w1buf += ",""J0001"""
            w1buf += ",""J0011"""
            w1buf += ",""J0012"""
            w1buf += ",""J0013"""
            w1buf += ",""J0015"""
            w1buf += ",""J0016"""
            w1buf += ",""J0017"""
            w1buf += ",""J0018"""
            w1buf += ",""J0019"""
            w1buf += ",""J0021"""
            w1buf += ",""J0022"""
            w1buf += ",""J0023"""
            w1buf += ",""J0025"""
            w1buf += ",""J0026"""
            w1buf += ",""J0027"""
            w1buf += ",""J0028"""
            w1buf += ",""J0029"""
            w1buf += ",""J0031"""
            w1buf += ",""J0032"""
            w1buf += ",""J0033"""
            w1buf += ",""J0035"""
            w1buf += ",""J0036"""
            w1buf += ",""J0037"""
            w1buf += ",""J0038"""
            w1buf += ",""J0039"""
            w1buf += ",""J0041"""
            w1buf += ",""J0042"""
            w1buf += ",""J0043"""
            w1buf += ",""J0045"""
            w1buf += ",""J0046"""
            w1buf += ",""J0047"""
            w1buf += ",""J0048"""
            w1buf += ",""J0049"""
            w1buf += ",""J0051"""
            w1buf += ",""J0052"""
            w1buf += ",""J0053"""
            w1buf += ",""J0055"""
            w1buf += ",""J0056"""
            w1buf += ",""J0057"""
            w1buf += ",""J0058"""
            w1buf += ",""J0059"""
            w1buf += ",""J0061"""
            w1buf += ",""J0062"""
            w1buf += ",""J0071"""
            w1buf += ",""J0072"""
            w1buf += ",""J0073"""
            w1buf += ",""J0075"""
            w1buf += ",""J0076"""
            w1buf += ",""J0078"""
            w1buf += ",""J0079"""
            w1buf += ",""J0081"""
            w1buf += ",""J0082"""
            w1buf += ",""J0083"""
            w1buf += ",""J0085"""
            w1buf += ",""J0086"""
            w1buf += ",""J0088"""
            w1buf += ",""J0089"""
            w1buf += ",""J0091"""
            w1buf += ",""J0092"""
            w1buf += ",""J0093"""
            w1buf += ",""J0095"""
            w1buf += ",""J0096"""
            w1buf += ",""J0098"""
            w1buf += ",""J0099"""
            w1buf += ",""J0101"""
            w1buf += ",""J0102"""
            w1buf += ",""J0103"""
            w1buf += ",""J0105"""
            w1buf += ",""J0106"""
            w1buf += ",""J0108"""
            w1buf += ",""J0109"""
            w1buf += ",""J0111"""
            w1buf += ",""J0112"""
            w1buf += ",""J0113"""
            w1buf += ",""J0115"""
            w1buf += ",""J0116"""
            w1buf += ",""J0118"""
            w1buf += ",""J0119"""
            w1buf += ",""J0121"""
            w1buf += ",""J0122"""
            w1buf += ",""J0131"""
            w1buf += ",""J0132"""
            w1buf += ",""J0133"""
            w1buf += ",""J0135"""
            w1buf += ",""J0136"""
            w1buf += ",""J0137"""
            w1buf += ",""J0138"""
            w1buf += ",""J0139"""
            w1buf += ",""J0141"""
            w1buf += ",""J0142"""
            w1buf += ",""J0143"""
            w1buf += ",""J0145"""
            w1buf += ",""J0146"""
            w1buf += ",""J0147"""
            w1buf += ",""J0148"""
            w1buf += ",""J0149"""
            w1buf += ",""J0151"""
            w1buf += ",""J0152"""
            w1buf += ",""J0161"""
            w1buf += ",""J0162"""
            w1buf += ",""J0163"""
            w1buf += ",""J0165"""
            w1buf += ",""J0166"""
            w1buf += ",""J0167"""
            w1buf += ",""J0168"""
            w1buf += ",""J0169"""
            w1buf += ",""J0171"""
            w1buf += ",""J0172"""
            w1buf += ",""J0173"""
            w1buf += ",""J0175"""
            w1buf += ",""J0176"""
            w1buf += ",""J0177"""
            w1buf += ",""J0178"""
            w1buf += ",""J0179"""
            w1buf += ",""J0181"""
            w1buf += ",""J0182"""
            w1buf += ",""J0191"""
            w1buf += ",""J0192"""
            w1buf += ",""J0193"""


            ' The header is written before the query runs. If the query fails or returns no rows,
            ' cnt stays 0 and the Finally block deletes the header-only file.
            sw.WriteLine(w1buf)
            'SQLの実行 
            R07RD = DBJ.ExecuteSql2(SQLSTRING, -1)
            ' With no rows the loop is skipped entirely and cnt stays 0.
            If R07RD.HasRows Then
                ' Read advances one row per pass and returns False after the last one, which ends
                ' the loop.
                Do Until R07RD.Read = False

                    ' The line buffer is cleared for each row, so no fields carry over from the
                    ' previous row.
                    CSVSTRING = ""

                    ' The year value is formatted by GetWareki2 with the pattern "ggJJ年度" and
                    ' wrapped in double quotes. It is the only data field besides the insurer name
                    ' that is quoted.
                    CSVSTRING += """" & GetWareki2(R07RD("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer code is padded to three digits and left unquoted, for example 7
                    ' becomes "007" and 123 stays "123".
                    CSVSTRING += "," & Val(R07RD("tb1_HCD")).ToString("000")
                    ' The insurer name comes from 保険者マスタ, looked up by the row's TCD and HCD.
                    ' Refer is called once to test for a non-empty result and again to fetch the
                    ' text that gets quoted. An empty result leaves an empty field, but its comma
                    ' is still written, so the column count does not change.
                    CSVSTRING += "," & If(Refer("保険者マスタ", "HNM",
                                                "TCD=" & R07RD("tb1_TCD") &
                                                " AND " & "HCD" & "=" & R07RD("tb1_HCD")) <> "",
                                         """" & Refer("保険者マスタ", "HNM",
                                                      "TCD=" & R07RD("tb1_TCD") &
                                                      " AND " & "HCD" & "=" &
                                                      R07RD("tb1_HCD")) & """", "")
                    ' J0001 is cut, not rounded, to eight decimals. Fix drops the fraction toward
                    ' zero. For example, 12.3456789012 × 100000000 = 1234567890.12, Fix gives
                    ' 1234567890, and dividing by 100000000 gives 12.3456789, which prints as
                    ' "12.34567890". For -1.234567899 the result is -1.23456789. The value is
                    ' parsed with Decimal.Parse, so text that is not a number throws here and
                    ' aborts the export.
                    CSVSTRING += "," & (Fix(Decimal.Parse(R07RD("tb1_J0001")) * 100000000) / 100000000).
                        ToString("0.00000000")
                    ' From here to J0192, values are appended as the reader returns them, with no
                    ' quoting or formatting. Their printed form depends on the default string
                    ' conversion of the column type.
                    CSVSTRING += "," & R07RD("tb1_J0011")
                    CSVSTRING += "," & R07RD("tb1_J0012")
                    CSVSTRING += "," & R07RD("tb1_J0013")
                    CSVSTRING += "," & R07RD("tb1_J0015")
                    CSVSTRING += "," & R07RD("tb1_J0016")
                    CSVSTRING += "," & R07RD("tb1_J0017")
                    CSVSTRING += "," & R07RD("tb1_J0018")
                    CSVSTRING += "," & R07RD("tb1_J0019")
                    CSVSTRING += "," & R07RD("tb1_J0021")
                    CSVSTRING += "," & R07RD("tb1_J0022")
                    CSVSTRING += "," & R07RD("tb1_J0023")
                    CSVSTRING += "," & R07RD("tb1_J0025")
                    CSVSTRING += "," & R07RD("tb1_J0026")
                    CSVSTRING += "," & R07RD("tb1_J0027")
                    CSVSTRING += "," & R07RD("tb1_J0028")
                    CSVSTRING += "," & R07RD("tb1_J0029")
                    CSVSTRING += "," & R07RD("tb1_J0031")
                    CSVSTRING += "," & R07RD("tb1_J0032")
                    CSVSTRING += "," & R07RD("tb1_J0033")
                    CSVSTRING += "," & R07RD("tb1_J0035")
                    CSVSTRING += "," & R07RD("tb1_J0036")
                    CSVSTRING += "," & R07RD("tb1_J0037")
                    CSVSTRING += "," & R07RD("tb1_J0038")
                    CSVSTRING += "," & R07RD("tb1_J0039")
                    CSVSTRING += "," & R07RD("tb1_J0041")
                    CSVSTRING += "," & R07RD("tb1_J0042")
                    CSVSTRING += "," & R07RD("tb1_J0043")
                    CSVSTRING += "," & R07RD("tb1_J0045")
                    CSVSTRING += "," & R07RD("tb1_J0046")
                    CSVSTRING += "," & R07RD("tb1_J0047")
                    CSVSTRING += "," & R07RD("tb1_J0048")
                    CSVSTRING += "," & R07RD("tb1_J0049")
                    CSVSTRING += "," & R07RD("tb1_J0051")
                    CSVSTRING += "," & R07RD("tb1_J0052")
                    CSVSTRING += "," & R07RD("tb1_J0053")
                    CSVSTRING += "," & R07RD("tb1_J0055")
                    CSVSTRING += "," & R07RD("tb1_J0056")
                    CSVSTRING += "," & R07RD("tb1_J0057")
                    CSVSTRING += "," & R07RD("tb1_J0058")
                    CSVSTRING += "," & R07RD("tb1_J0059")
                    CSVSTRING += "," & R07RD("tb1_J0061")
                    CSVSTRING += "," & R07RD("tb1_J0062")
                    CSVSTRING += "," & R07RD("tb1_J0071")
                    CSVSTRING += "," & R07RD("tb1_J0072")
                    CSVSTRING += "," & R07RD("tb1_J0073")
                    CSVSTRING += "," & R07RD("tb1_J0075")
                    CSVSTRING += "," & R07RD("tb1_J0076")
                    CSVSTRING += "," & R07RD("tb1_J0078")
                    CSVSTRING += "," & R07RD("tb1_J0079")
                    CSVSTRING += "," & R07RD("tb1_J0081")
                    CSVSTRING += "," & R07RD("tb1_J0082")
                    CSVSTRING += "," & R07RD("tb1_J0083")
                    CSVSTRING += "," & R07RD("tb1_J0085")
                    CSVSTRING += "," & R07RD("tb1_J0086")
                    CSVSTRING += "," & R07RD("tb1_J0088")
                    CSVSTRING += "," & R07RD("tb1_J0089")
                    CSVSTRING += "," & R07RD("tb1_J0091")
                    CSVSTRING += "," & R07RD("tb1_J0092")
                    CSVSTRING += "," & R07RD("tb1_J0093")
                    CSVSTRING += "," & R07RD("tb1_J0095")
                    CSVSTRING += "," & R07RD("tb1_J0096")
                    CSVSTRING += "," & R07RD("tb1_J0098")
                    CSVSTRING += "," & R07RD("tb1_J0099")
                    CSVSTRING += "," & R07RD("tb1_J0101")
                    CSVSTRING += "," & R07RD("tb1_J0102")
                    CSVSTRING += "," & R07RD("tb1_J0103")
                    CSVSTRING += "," & R07RD("tb1_J0105")
                    CSVSTRING += "," & R07RD("tb1_J0106")
                    CSVSTRING += "," & R07RD("tb1_J0108")
                    CSVSTRING += "," & R07RD("tb1_J0109")
                    CSVSTRING += "," & R07RD("tb1_J0111")
                    CSVSTRING += "," & R07RD("tb1_J0112")
                    CSVSTRING += "," & R07RD("tb1_J0113")
                    CSVSTRING += "," & R07RD("tb1_J0115")
                    CSVSTRING += "," & R07RD("tb1_J0116")
                    CSVSTRING += "," & R07RD("tb1_J0118")
                    CSVSTRING += "," & R07RD("tb1_J0119")
                    CSVSTRING += "," & R07RD("tb1_J0121")
                    CSVSTRING += "," & R07RD("tb1_J0122")
                    CSVSTRING += "," & R07RD("tb1_J0131")
                    CSVSTRING += "," & R07RD("tb1_J0132")
                    CSVSTRING += "," & R07RD("tb1_J0133")
                    CSVSTRING += "," & R07RD("tb1_J0135")
                    CSVSTRING += "," & R07RD("tb1_J0136")
                    CSVSTRING += "," & R07RD("tb1_J0137")
                    CSVSTRING += "," & R07RD("tb1_J0138")
                    CSVSTRING += "," & R07RD("tb1_J0139")
                    CSVSTRING += "," & R07RD("tb1_J0141")
                    CSVSTRING += "," & R07RD("tb1_J0142")
                    CSVSTRING += "," & R07RD("tb1_J0143")
                    CSVSTRING += "," & R07RD("tb1_J0145")
                    CSVSTRING += "," & R07RD("tb1_J0146")
                    CSVSTRING += "," & R07RD("tb1_J0147")
                    CSVSTRING += "," & R07RD("tb1_J0148")
                    CSVSTRING += "," & R07RD("tb1_J0149")
                    CSVSTRING += "," & R07RD("tb1_J0151")
                    CSVSTRING += "," & R07RD("tb1_J0152")
                    CSVSTRING += "," & R07RD("tb1_J0161")
                    CSVSTRING += "," & R07RD("tb1_J0162")
                    CSVSTRING += "," & R07RD("tb1_J0163")
                    CSVSTRING += "," & R07RD("tb1_J0165")
                    CSVSTRING += "," & R07RD("tb1_J0166")
                    CSVSTRING += "," & R07RD("tb1_J0167")
                    CSVSTRING += "," & R07RD("tb1_J0168")
                    CSVSTRING += "," & R07RD("tb1_J0169")
                    CSVSTRING += "," & R07RD("tb1_J0171")
                    CSVSTRING += "," & R07RD("tb1_J0172")
                    CSVSTRING += "," & R07RD("tb1_J0173")
                    CSVSTRING += "," & R07RD("tb1_J0175")
                    CSVSTRING += "," & R07RD("tb1_J0176")
                    CSVSTRING += "," & R07RD("tb1_J0177")
                    CSVSTRING += "," & R07RD("tb1_J0178")
                    CSVSTRING += "," & R07RD("tb1_J0179")
                    CSVSTRING += "," & R07RD("tb1_J0181")
                    CSVSTRING += "," & R07RD("tb1_J0182")
                    CSVSTRING += "," & R07RD("tb1_J0191")
                    CSVSTRING += "," & R07RD("tb1_J0192")
                    ' J0193, the last column, gets the same eight-decimal truncation as J0001. For
                    ' example, 0.123456789 becomes "0.12345678".
                    CSVSTRING += "," & (Fix(Decimal.Parse(R07RD("tb1_J0193")) * 100000000) / 100000000).
                        ToString("0.00000000")

                    ' Each assembled line goes through CNM_CUT before it is written. cnt rises
                    ' only after a successful write, so it counts the lines actually in the file.
                    sw.WriteLine(CNM_CUT(CSVSTRING))
                    cnt += 1
                Loop
            End If

            ' The normal path closes the writer to flush it. Clearing SW_OPEN afterwards stops the
            ' Finally block from closing it a second time.
            sw.Close()
            SW_OPEN = False
        Catch ex As Exception
            ' Any failure is rethrown with the function name put in front of the message, and the
            ' original exception is kept as the inner exception. The function therefore never
            ' returns False: callers see either True or an exception.
            Throw New Exception("JY07013CV " & ex.Message, ex)
        Finally

            ' This close runs only when an exception skipped the normal Close above. It releases
            ' the file before the delete check that follows.
            If SW_OPEN = True Then
                sw.Close()
            End If

            ' A run that wrote no data lines removes its file, whether it found nothing or failed
            ' before the first row. If a failure happens after some rows were written, cnt is
            ' non-zero, so the partial file is kept and counted.
            If cnt = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                ' JISCNT collects the written row counts across calls. It grows here even when the
                ' Try ended in an exception after some rows.
                JISCNT += cnt
            End If

            ' The reader is disposed on every path that obtained one, including when an exception
            ' occurred while rows were being read.
            If R07RD IsNot Nothing Then
                R07RD.Dispose()
            End If
        End Try
        ' This is reached only when the Try finished without an exception. Zero rows still returns
        ' True; the caller can only tell from the deleted file and the unchanged JISCNT.
        JY07013CV = True
    End Function
End Class
