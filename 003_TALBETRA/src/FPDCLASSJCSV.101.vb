' Exports rows of JISY0912A for one year and prefecture to a Shift-JIS CSV file that starts with a
' quoted header line. JY08022CV builds the query text, writes the header, reads the rows through
' DBJ.ExecuteSql2 and writes one comma-joined line per row, adding the insurer name that Refer
' looks up in 保険者マスタ. The number of data lines written is added to the counter JISCNT, which is
' not declared in this method. A file that ends up with no data lines is deleted. The method
' either returns True or throws an exception whose message starts with its own name.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjcsv

    '''<summary>
    '''事業状況報告書 CSV
    '''</summary>
    Public Function JY08022CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                            pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader for the export query. It is declared outside the Try so that the Finally can
        ' dispose it, and it stays Nothing if the query never ran.
        Dim dpmain1 As System.Data.Odbc.OdbcDataReader = Nothing
        ' SQL text, built piece by piece. The alias given to each column here is the key that the
        ' row loop later passes to dpmain1.Item.
        Dim buf As String = ""
        ' One CSV line, reset to empty for every row before its fields are appended.
        Dim data As String = ""
        ' True while w_sw is open and has not yet been closed on the normal path, so the Finally
        ' closes it at most once.
        Dim fl_open As Boolean = False
        ' Count of data lines written. It decides whether the file is kept and how much is added
        ' to JISCNT.
        Dim wkCnt As Integer = 0

        ' Every selected column gets a tb1_ alias, and the row loop reads it back by that alias. A
        ' column added here needs the same alias in the loop and a matching entry in the header
        ' line.
        buf = "SELECT "
        buf += " tb1.TCD As tb1_TCD"
        buf += ",tb1.NENDO As tb1_NENDO"
        buf += ",tb1.HCD As tb1_HCD"
        buf += ",tb1.J0001 As tb1_J0001"
        buf += ",tb1.J0011 As tb1_J0011"
        buf += ",tb1.J0012 As tb1_J0012"
        buf += ",tb1.J0013 As tb1_J0013"
        buf += ",tb1.J0015 As tb1_J0015"
        buf += ",tb1.J0016 As tb1_J0016"
        buf += ",tb1.J0017 As tb1_J0017"
        buf += ",tb1.J0018 As tb1_J0018"
        buf += ",tb1.J0019 As tb1_J0019"
        buf += ",tb1.J0021 As tb1_J0021"
        buf += ",tb1.J0022 As tb1_J0022"
        buf += ",tb1.J0023 As tb1_J0023"
        buf += ",tb1.J0025 As tb1_J0025"
        buf += ",tb1.J0026 As tb1_J0026"
        buf += ",tb1.J0027 As tb1_J0027"
        buf += ",tb1.J0028 As tb1_J0028"
        buf += ",tb1.J0029 As tb1_J0029"
        buf += ",tb1.J0031 As tb1_J0031"
        buf += ",tb1.J0032 As tb1_J0032"
        buf += ",tb1.J0033 As tb1_J0033"
        buf += ",tb1.J0035 As tb1_J0035"
        buf += ",tb1.J0036 As tb1_J0036"
        buf += ",tb1.J0037 As tb1_J0037"
        buf += ",tb1.J0038 As tb1_J0038"
        buf += ",tb1.J0039 As tb1_J0039"
        buf += ",tb1.J0041 As tb1_J0041"
        buf += ",tb1.J0042 As tb1_J0042"
        buf += ",tb1.J0043 As tb1_J0043"
        buf += ",tb1.J0045 As tb1_J0045"
        buf += ",tb1.J0046 As tb1_J0046"
        buf += ",tb1.J0047 As tb1_J0047"
        buf += ",tb1.J0048 As tb1_J0048"
        buf += ",tb1.J0049 As tb1_J0049"
        buf += ",tb1.J0051 As tb1_J0051"
        buf += ",tb1.J0052 As tb1_J0052"
        buf += ",tb1.J0053 As tb1_J0053"
        buf += ",tb1.J0055 As tb1_J0055"
        buf += ",tb1.J0056 As tb1_J0056"
        buf += ",tb1.J0057 As tb1_J0057"
        buf += ",tb1.J0058 As tb1_J0058"
        buf += ",tb1.J0059 As tb1_J0059"
        buf += ",tb1.J0061 As tb1_J0061"
        buf += ",tb1.J0062 As tb1_J0062"
        buf += ",tb1.J0071 As tb1_J0071"
        buf += ",tb1.J0072 As tb1_J0072"
        buf += ",tb1.J0073 As tb1_J0073"
        buf += ",tb1.J0075 As tb1_J0075"
        buf += ",tb1.J0076 As tb1_J0076"
        buf += ",tb1.J0078 As tb1_J0078"
        buf += ",tb1.J0079 As tb1_J0079"
        buf += ",tb1.J0081 As tb1_J0081"
        buf += ",tb1.J0082 As tb1_J0082"
        buf += ",tb1.J0083 As tb1_J0083"
        buf += ",tb1.J0085 As tb1_J0085"
        buf += ",tb1.J0086 As tb1_J0086"
        buf += ",tb1.J0088 As tb1_J0088"
        buf += ",tb1.J0089 As tb1_J0089"
        buf += ",tb1.J0091 As tb1_J0091"
        buf += ",tb1.J0092 As tb1_J0092"
        buf += ",tb1.J0093 As tb1_J0093"
        buf += ",tb1.J0095 As tb1_J0095"
        buf += ",tb1.J0096 As tb1_J0096"
        buf += ",tb1.J0098 As tb1_J0098"
        buf += ",tb1.J0099 As tb1_J0099"
        buf += ",tb1.J0101 As tb1_J0101"
        buf += ",tb1.J0102 As tb1_J0102"
        buf += ",tb1.J0103 As tb1_J0103"
        buf += ",tb1.J0105 As tb1_J0105"
        buf += ",tb1.J0106 As tb1_J0106"
        buf += ",tb1.J0108 As tb1_J0108"
        buf += ",tb1.J0109 As tb1_J0109"
        buf += ",tb1.J0111 As tb1_J0111"
        buf += ",tb1.J0112 As tb1_J0112"
        buf += ",tb1.J0113 As tb1_J0113"
        buf += ",tb1.J0115 As tb1_J0115"
        buf += ",tb1.J0116 As tb1_J0116"
        buf += ",tb1.J0118 As tb1_J0118"
        buf += ",tb1.J0119 As tb1_J0119"
        buf += ",tb1.J0121 As tb1_J0121"
        buf += ",tb1.J0122 As tb1_J0122"
        buf += ",tb1.J0131 As tb1_J0131"
        buf += ",tb1.J0132 As tb1_J0132"
        buf += ",tb1.J0133 As tb1_J0133"
        buf += ",tb1.J0135 As tb1_J0135"
        buf += ",tb1.J0136 As tb1_J0136"
        buf += ",tb1.J0137 As tb1_J0137"
        buf += ",tb1.J0138 As tb1_J0138"
        buf += ",tb1.J0139 As tb1_J0139"
        buf += ",tb1.J0141 As tb1_J0141"
        buf += ",tb1.J0142 As tb1_J0142"
        buf += ",tb1.J0143 As tb1_J0143"
        buf += ",tb1.J0145 As tb1_J0145"
        buf += ",tb1.J0146 As tb1_J0146"
        buf += ",tb1.J0147 As tb1_J0147"
        buf += ",tb1.J0148 As tb1_J0148"
        buf += ",tb1.J0149 As tb1_J0149"
        buf += ",tb1.J0151 As tb1_J0151"
        buf += ",tb1.J0152 As tb1_J0152"
        buf += ",tb1.J0161 As tb1_J0161"
        buf += ",tb1.J0162 As tb1_J0162"
        buf += ",tb1.J0163 As tb1_J0163"
        buf += ",tb1.J0165 As tb1_J0165"
        buf += ",tb1.J0166 As tb1_J0166"
        buf += ",tb1.J0167 As tb1_J0167"
        buf += ",tb1.J0168 As tb1_J0168"
        buf += ",tb1.J0169 As tb1_J0169"
        buf += ",tb1.J0171 As tb1_J0171"
        buf += ",tb1.J0172 As tb1_J0172"
        buf += ",tb1.J0173 As tb1_J0173"
        buf += ",tb1.J0175 As tb1_J0175"
        buf += ",tb1.J0176 As tb1_J0176"
        buf += ",tb1.J0177 As tb1_J0177"
        buf += ",tb1.J0178 As tb1_J0178"
        buf += ",tb1.J0179 As tb1_J0179"
        buf += ",tb1.J0181 As tb1_J0181"
        buf += ",tb1.J0182 As tb1_J0182"
        buf += ",tb1.J0191 As tb1_J0191"
        buf += ",tb1.J0192 As tb1_J0192"
        buf += ",tb1.J0193 As tb1_J0193"

        buf += " from JISY0912A As tb1 "
        ' NENDO is compared as a quoted string with single quotes doubled. TCD and HCD go through
        ' Val, so a non-numeric code becomes 0. Because AND binds tighter than OR, the bracketed
        ' test reads (HCD = given code AND g選択 = 0) OR (SEL = 1 AND g選択 = 1). With g選択 = 0 only
        ' the given insurer is exported. With 1, every insurer whose 保険者マスタ row for the same TCD
        ' and HCD has SEL = 1 is exported. With any other value no row matches. In every case HCD
        ' must also lie between 300 and 887.
        buf += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
            " and " & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & " " & g選択 & "=0 " & "or " &
            " (select SEL from 保険者マスタ where TCD=tb1.TCD " &
            " and " & " HCD=tb1.HCD)=1 " & " and " & " " & g選択 & "=1)) and tb1.HCD between 300 and 887 "
        ' Rows come out by year and then by insurer code, and this fixes the line order of the
        ' CSV.
        buf += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        '結果
        JY08022CV = False

        ' Code page 932 is the Windows Japanese (Shift-JIS) code page, so the Japanese header
        ' names and insurer names are written in that encoding rather than in UTF-8.
        Dim enc As Encoding = System.Text.Encoding.GetEncoding(932)
        ' The append argument False truncates any existing file at pPATH. The writer is created
        ' before the Try, so a failure to open the path leaves the method unwrapped and the
        ' Finally with its delete does not run.
        Dim w_sw As New StreamWriter(pPATH, False, enc)

        fl_open = True

        ' Everything that queries or writes sits inside this Try, so the Finally can close the
        ' file, remove it when it has no data and dispose the reader whatever happens.
        Try
            'タイトル出力
            Dim wkString As String

            ' Header line, with each name wrapped in double quotes (doubled inside the VB
            ' literal). Its order must match the order in which fields are appended to data in the
            ' row loop, because nothing else links a heading to its values. The first three
            ' headings cover the year, the padded insurer code and the looked-up name.
            wkString = ""
            wkString += """年度"""
            wkString += ",""保険者番号"""
            wkString += ",""保険者名"""
            wkString += ",""J0001"""
            wkString += ",""J0011"""
            wkString += ",""J0012"""
            wkString += ",""J0013"""
            wkString += ",""J0015"""
            wkString += ",""J0016"""
            wkString += ",""J0017"""
            wkString += ",""J0018"""
            wkString += ",""J0019"""
            wkString += ",""J0021"""
            wkString += ",""J0022"""
            wkString += ",""J0023"""
            wkString += ",""J0025"""
            wkString += ",""J0026"""
            wkString += ",""J0027"""
            wkString += ",""J0028"""
            wkString += ",""J0029"""
            wkString += ",""J0031"""
            wkString += ",""J0032"""
            wkString += ",""J0033"""
            wkString += ",""J0035"""
            wkString += ",""J0036"""
            wkString += ",""J0037"""
            wkString += ",""J0038"""
            wkString += ",""J0039"""
            wkString += ",""J0041"""
            wkString += ",""J0042"""
            wkString += ",""J0043"""
            wkString += ",""J0045"""
            wkString += ",""J0046"""
            wkString += ",""J0047"""
            wkString += ",""J0048"""
            wkString += ",""J0049"""
            wkString += ",""J0051"""
            wkString += ",""J0052"""
            wkString += ",""J0053"""
            wkString += ",""J0055"""
            wkString += ",""J0056"""
            wkString += ",""J0057"""
            wkString += ",""J0058"""
            wkString += ",""J0059"""
            wkString += ",""J0061"""
            wkString += ",""J0062"""
            wkString += ",""J0071"""
            wkString += ",""J0072"""
            wkString += ",""J0073"""
            wkString += ",""J0075"""
            wkString += ",""J0076"""
            wkString += ",""J0078"""
            wkString += ",""J0079"""
            wkString += ",""J0081"""
            wkString += ",""J0082"""
            wkString += ",""J0083"""
            wkString += ",""J0085"""
            wkString += ",""J0086"""
            wkString += ",""J0088"""
            wkString += ",""J0089"""
            wkString += ",""J0091"""
            wkString += ",""J0092"""
            wkString += ",""J0093"""
            wkString += ",""J0095"""
            wkString += ",""J0096"""
            wkString += ",""J0098"""
            wkString += ",""J0099"""
            wkString += ",""J0101"""
            wkString += ",""J0102"""
            wkString += ",""J0103"""
            wkString += ",""J0105"""
            wkString += ",""J0106"""
            wkString += ",""J0108"""
            wkString += ",""J0109"""
            wkString += ",""J0111"""
            wkString += ",""J0112"""
            wkString += ",""J0113"""
            wkString += ",""J0115"""
            wkString += ",""J0116"""
            wkString += ",""J0118"""
            wkString += ",""J0119"""
            wkString += ",""J0121"""
            wkString += ",""J0122"""
            wkString += ",""J0131"""
            wkString += ",""J0132"""
            wkString += ",""J0133"""
            wkString += ",""J0135"""
            wkString += ",""J0136"""
            wkString += ",""J0137"""
            wkString += ",""J0138"""
            wkString += ",""J0139"""
            wkString += ",""J0141"""
            wkString += ",""J0142"""
            wkString += ",""J0143"""
            wkString += ",""J0145"""
            wkString += ",""J0146"""
            wkString += ",""J0147"""
            wkString += ",""J0148"""
            wkString += ",""J0149"""
            wkString += ",""J0151"""
            wkString += ",""J0152"""
            wkString += ",""J0161"""
            wkString += ",""J0162"""
            wkString += ",""J0163"""
            wkString += ",""J0165"""
            wkString += ",""J0166"""
            wkString += ",""J0167"""
            wkString += ",""J0168"""
            wkString += ",""J0169"""
            wkString += ",""J0171"""
            wkString += ",""J0172"""
            wkString += ",""J0173"""
            wkString += ",""J0175"""
            wkString += ",""J0176"""
            wkString += ",""J0177"""
            wkString += ",""J0178"""
            wkString += ",""J0179"""
            wkString += ",""J0181"""
            wkString += ",""J0182"""
            wkString += ",""J0191"""
            wkString += ",""J0192"""
            wkString += ",""J0193"""

            ' The header is written before the query runs, so an empty result leaves a header-only
            ' file until the Finally removes it.
            w_sw.WriteLine(wkString)


            'データ出力
            dpmain1 = DBJ.ExecuteSql2(buf, -1)
            ' With no rows the loop is skipped and wkCnt stays 0, which later causes the file to
            ' be deleted.
            If dpmain1.HasRows Then
                While dpmain1.Read

                    '前処理
                    data = ""

                    ' Year field: the raw NENDO value is formatted by GetWareki2 with the pattern
                    ' ggJJ年度 and enclosed in double quotes.
                    data = data & """" & GetWareki2(dpmain1.Item("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val followed by ToString("000") pads the insurer code with zeros to at least
                    ' three digits, so 5 would become 005. With the query's 300 to 887 filter
                    ' every code already has three digits, so the padding only matters if that
                    ' range changes.
                    data = data & "," & Val(dpmain1.Item("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same TCD and HCD condition: first to test for
                    ' a non-empty name, then to fetch it for output. A found name is quoted. A
                    ' missing name leaves the field empty but keeps the comma, so the column count
                    ' stays the same.
                    data = data & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dpmain1.Item("tb1_TCD") & " AND " & "HCD" & "=" & dpmain1.Item("tb1_HCD")) <> "",
                             """" & Refer("保険者マスタ", "HNM", "TCD=" & dpmain1.Item("tb1_TCD") & " AND " & "HCD" & "=" & dpmain1.Item("tb1_HCD")) & """", "")
                    ' J0001 is truncated to eight decimals, not rounded: multiply by 100000000,
                    ' Fix toward zero, divide back, then format with exactly eight places. For
                    ' 0.123456789 this gives 12345678.9, then 12345678, then 0.12345678, and
                    ' -0.123456789 gives -0.12345678. Decimal.Parse needs a value that converts to
                    ' a parseable string; otherwise it throws and the Catch wraps the error.
                    data = data & "," & (Fix(Decimal.Parse(dpmain1.Item("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' The remaining columns are appended as they come from the reader, unquoted
                    ' and unformatted, so their text is whatever the reader's values convert to.
                    data = data & "," & dpmain1.Item("tb1_J0011")
                    data = data & "," & dpmain1.Item("tb1_J0012")
                    data = data & "," & dpmain1.Item("tb1_J0013")
                    data = data & "," & dpmain1.Item("tb1_J0015")
                    data = data & "," & dpmain1.Item("tb1_J0016")
                    data = data & "," & dpmain1.Item("tb1_J0017")
                    data = data & "," & dpmain1.Item("tb1_J0018")
                    data = data & "," & dpmain1.Item("tb1_J0019")
                    data = data & "," & dpmain1.Item("tb1_J0021")
                    data = data & "," & dpmain1.Item("tb1_J0022")
                    data = data & "," & dpmain1.Item("tb1_J0023")
                    data = data & "," & dpmain1.Item("tb1_J0025")
                    data = data & "," & dpmain1.Item("tb1_J0026")
                    data = data & "," & dpmain1.Item("tb1_J0027")
                    data = data & "," & dpmain1.Item("tb1_J0028")
                    data = data & "," & dpmain1.Item("tb1_J0029")
                    data = data & "," & dpmain1.Item("tb1_J0031")
                    data = data & "," & dpmain1.Item("tb1_J0032")
                    data = data & "," & dpmain1.Item("tb1_J0033")
                    data = data & "," & dpmain1.Item("tb1_J0035")
                    data = data & "," & dpmain1.Item("tb1_J0036")
                    data = data & "," & dpmain1.Item("tb1_J0037")
                    data = data & "," & dpmain1.Item("tb1_J0038")
                    data = data & "," & dpmain1.Item("tb1_J0039")
                    data = data & "," & dpmain1.Item("tb1_J0041")
                    data = data & "," & dpmain1.Item("tb1_J0042")
                    data = data & "," & dpmain1.Item("tb1_J0043")
                    data = data & "," & dpmain1.Item("tb1_J0045")
                    data = data & "," & dpmain1.Item("tb1_J0046")
                    data = data & "," & dpmain1.Item("tb1_J0047")
                    data = data & "," & dpmain1.Item("tb1_J0048")
                    data = data & "," & dpmain1.Item("tb1_J0049")
                    data = data & "," & dpmain1.Item("tb1_J0051")
                    data = data & "," & dpmain1.Item("tb1_J0052")
                    data = data & "," & dpmain1.Item("tb1_J0053")
                    data = data & "," & dpmain1.Item("tb1_J0055")
                    data = data & "," & dpmain1.Item("tb1_J0056")
                    data = data & "," & dpmain1.Item("tb1_J0057")
                    data = data & "," & dpmain1.Item("tb1_J0058")
                    data = data & "," & dpmain1.Item("tb1_J0059")
                    data = data & "," & dpmain1.Item("tb1_J0061")
                    data = data & "," & dpmain1.Item("tb1_J0062")
                    data = data & "," & dpmain1.Item("tb1_J0071")
                    data = data & "," & dpmain1.Item("tb1_J0072")
                    data = data & "," & dpmain1.Item("tb1_J0073")
                    data = data & "," & dpmain1.Item("tb1_J0075")
                    data = data & "," & dpmain1.Item("tb1_J0076")
                    data = data & "," & dpmain1.Item("tb1_J0078")
                    data = data & "," & dpmain1.Item("tb1_J0079")
                    data = data & "," & dpmain1.Item("tb1_J0081")
                    data = data & "," & dpmain1.Item("tb1_J0082")
                    data = data & "," & dpmain1.Item("tb1_J0083")
                    data = data & "," & dpmain1.Item("tb1_J0085")
                    data = data & "," & dpmain1.Item("tb1_J0086")
                    data = data & "," & dpmain1.Item("tb1_J0088")
                    data = data & "," & dpmain1.Item("tb1_J0089")
                    data = data & "," & dpmain1.Item("tb1_J0091")
                    data = data & "," & dpmain1.Item("tb1_J0092")
                    data = data & "," & dpmain1.Item("tb1_J0093")
                    data = data & "," & dpmain1.Item("tb1_J0095")
                    data = data & "," & dpmain1.Item("tb1_J0096")
                    data = data & "," & dpmain1.Item("tb1_J0098")
                    data = data & "," & dpmain1.Item("tb1_J0099")
                    data = data & "," & dpmain1.Item("tb1_J0101")
                    data = data & "," & dpmain1.Item("tb1_J0102")
                    data = data & "," & dpmain1.Item("tb1_J0103")
                    data = data & "," & dpmain1.Item("tb1_J0105")
                    data = data & "," & dpmain1.Item("tb1_J0106")
                    data = data & "," & dpmain1.Item("tb1_J0108")
                    data = data & "," & dpmain1.Item("tb1_J0109")
                    data = data & "," & dpmain1.Item("tb1_J0111")
                    data = data & "," & dpmain1.Item("tb1_J0112")
                    data = data & "," & dpmain1.Item("tb1_J0113")
                    data = data & "," & dpmain1.Item("tb1_J0115")
                    data = data & "," & dpmain1.Item("tb1_J0116")
                    data = data & "," & dpmain1.Item("tb1_J0118")
                    data = data & "," & dpmain1.Item("tb1_J0119")
                    data = data & "," & dpmain1.Item("tb1_J0121")
                    data = data & "," & dpmain1.Item("tb1_J0122")
                    data = data & "," & dpmain1.Item("tb1_J0131")
                    data = data & "," & dpmain1.Item("tb1_J0132")
                    data = data & "," & dpmain1.Item("tb1_J0133")
                    data = data & "," & dpmain1.Item("tb1_J0135")
                    data = data & "," & dpmain1.Item("tb1_J0136")
                    data = data & "," & dpmain1.Item("tb1_J0137")
                    data = data & "," & dpmain1.Item("tb1_J0138")
                    data = data & "," & dpmain1.Item("tb1_J0139")
                    data = data & "," & dpmain1.Item("tb1_J0141")
                    data = data & "," & dpmain1.Item("tb1_J0142")
                    data = data & "," & dpmain1.Item("tb1_J0143")
                    data = data & "," & dpmain1.Item("tb1_J0145")
                    data = data & "," & dpmain1.Item("tb1_J0146")
                    data = data & "," & dpmain1.Item("tb1_J0147")
                    data = data & "," & dpmain1.Item("tb1_J0148")
                    data = data & "," & dpmain1.Item("tb1_J0149")
                    data = data & "," & dpmain1.Item("tb1_J0151")
                    data = data & "," & dpmain1.Item("tb1_J0152")
                    data = data & "," & dpmain1.Item("tb1_J0161")
                    data = data & "," & dpmain1.Item("tb1_J0162")
                    data = data & "," & dpmain1.Item("tb1_J0163")
                    data = data & "," & dpmain1.Item("tb1_J0165")
                    data = data & "," & dpmain1.Item("tb1_J0166")
                    data = data & "," & dpmain1.Item("tb1_J0167")
                    data = data & "," & dpmain1.Item("tb1_J0168")
                    data = data & "," & dpmain1.Item("tb1_J0169")
                    data = data & "," & dpmain1.Item("tb1_J0171")
                    data = data & "," & dpmain1.Item("tb1_J0172")
                    data = data & "," & dpmain1.Item("tb1_J0173")
                    data = data & "," & dpmain1.Item("tb1_J0175")
                    data = data & "," & dpmain1.Item("tb1_J0176")
                    data = data & "," & dpmain1.Item("tb1_J0177")
                    data = data & "," & dpmain1.Item("tb1_J0178")
                    data = data & "," & dpmain1.Item("tb1_J0179")
                    data = data & "," & dpmain1.Item("tb1_J0181")
                    data = data & "," & dpmain1.Item("tb1_J0182")
                    data = data & "," & dpmain1.Item("tb1_J0191")
                    data = data & "," & dpmain1.Item("tb1_J0192")
                    ' J0193, the last field, gets the same eight-decimal truncation as J0001, so
                    ' 1.999999999 becomes 1.99999999 and not 2.00000000.
                    data = data & "," & (Fix(Decimal.Parse(dpmain1.Item("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")

                    ' Only data lines pass through CNM_CUT before being written; the header line
                    ' is written exactly as built.
                    w_sw.WriteLine(CNM_CUT(data))
                    ' The count rises only after WriteLine returns, so a row whose write throws is
                    ' not counted.
                    wkCnt += 1
                End While
            End If

            ' Closing on the normal path flushes the buffered lines to disk before the Finally
            ' checks the row count.
            w_sw.Close()
            ' Cleared so that the Finally does not close the writer a second time.
            fl_open = False

        Catch ex As Exception
            ' Wraps any failure with the method name as a prefix and keeps the original as
            ' InnerException. The Finally below still runs before the new exception leaves the
            ' method.
            Throw New Exception("JY08022CV " & ex.Message, ex)

        Finally

            ' This is reached only when an exception left the Try before the normal Close. Closing
            ' here releases the file handle so that the delete below can succeed.
            If fl_open = True Then
                w_sw.Close()
            End If

            ' A file with no data lines, whether header-only or empty, is removed, including when
            ' an exception struck before the first row. Once any row has been written, the file
            ' stays even if a later exception follows.
            If wkCnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT is a running total kept outside this method, so repeated exports add up.
                ' It grows by wkCnt even when the method is about to throw.
                JISCNT = JISCNT + wkCnt
            End If
            ' The reader is still Nothing when the header write failed or the query never
            ' executed, hence the check before Dispose.
            If dpmain1 IsNot Nothing Then
                dpmain1.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so the method returns True even when zero rows
        ' were exported and the file was deleted. Failures reach the caller as exceptions, not as
        ' False.
        JY08022CV = True
    End Function


End Class
