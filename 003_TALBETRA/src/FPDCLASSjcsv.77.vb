' Exports the rows of table JISY08A for one NENDO and one TCD to a Shift_JIS CSV file at pPATH,
' then adds the number of data rows written to the running total JISCNT. The query is built as a
' string, the header row is written, and the reader from DBJ.ExecuteSql2 is read row by row into
' comma-joined lines. Each line gets an insurer name looked up with Refer and is passed through
' CNM_CUT before writing. The Finally block closes the writer if it is still open and deletes a
' file that got no data rows. It also disposes the reader.
Imports System.IO
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    '保険者毎単年度マスタ出力
    Function JY07032CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                  ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Stays Nothing until ExecuteSql2 returns, so the disposal in Finally is skipped when the
        ' failure comes before the query runs.
        Dim dbReader As OdbcDataReader = Nothing
        ' The SQL text is built by concatenation, so the values put into it are escaped or
        ' converted to numbers below rather than sent as parameters.
        Dim sSQL As String = ""
        Dim sDATA As String = ""
        ' True while the writer may still be open; the normal path clears it after Close, so
        ' Finally closes the writer only when an exception skipped that step.
        Dim fDATA As Boolean = False
        ' Counts data rows only, not the header. Finally uses it to decide whether to delete the
        ' file or add to JISCNT.
        Dim nCOUNT As Integer = 0

        '------------
        'SQL文作成
        '------------
        sSQL = "SELECT "
        ' The SELECT list, the header labels and the per-row field list all follow the same column
        ' order, J0001 through J0193. A column added or removed in one list must be changed in the
        ' other two, or CSV values will sit under the wrong headings.
        sSQL += " " & "tb1.TCD As tb1_TCD"
        sSQL += "," & "tb1.NENDO As tb1_NENDO"
        sSQL += "," & "tb1.HCD As tb1_HCD"
        sSQL += "," & "tb1.J0001 As tb1_J0001"
        sSQL += "," & "tb1.J0011 As tb1_J0011"
        sSQL += "," & "tb1.J0012 As tb1_J0012"
        sSQL += "," & "tb1.J0013 As tb1_J0013"
        sSQL += "," & "tb1.J0015 As tb1_J0015"
        sSQL += "," & "tb1.J0016 As tb1_J0016"
        sSQL += "," & "tb1.J0017 As tb1_J0017"
        sSQL += "," & "tb1.J0018 As tb1_J0018"
        sSQL += "," & "tb1.J0019 As tb1_J0019"
        sSQL += "," & "tb1.J0021 As tb1_J0021"
        sSQL += "," & "tb1.J0022 As tb1_J0022"
        sSQL += "," & "tb1.J0023 As tb1_J0023"
        sSQL += "," & "tb1.J0025 As tb1_J0025"
        sSQL += "," & "tb1.J0026 As tb1_J0026"
        sSQL += "," & "tb1.J0027 As tb1_J0027"
        sSQL += "," & "tb1.J0028 As tb1_J0028"
        sSQL += "," & "tb1.J0029 As tb1_J0029"
        sSQL += "," & "tb1.J0031 As tb1_J0031"
        sSQL += "," & "tb1.J0032 As tb1_J0032"
        sSQL += "," & "tb1.J0033 As tb1_J0033"
        sSQL += "," & "tb1.J0035 As tb1_J0035"
        sSQL += "," & "tb1.J0036 As tb1_J0036"
        sSQL += "," & "tb1.J0037 As tb1_J0037"
        sSQL += "," & "tb1.J0038 As tb1_J0038"
        sSQL += "," & "tb1.J0039 As tb1_J0039"
        sSQL += "," & "tb1.J0041 As tb1_J0041"
        sSQL += "," & "tb1.J0042 As tb1_J0042"
        sSQL += "," & "tb1.J0043 As tb1_J0043"
        sSQL += "," & "tb1.J0045 As tb1_J0045"
        sSQL += "," & "tb1.J0046 As tb1_J0046"
        sSQL += "," & "tb1.J0047 As tb1_J0047"
        sSQL += "," & "tb1.J0048 As tb1_J0048"
        sSQL += "," & "tb1.J0049 As tb1_J0049"
        sSQL += "," & "tb1.J0051 As tb1_J0051"
        sSQL += "," & "tb1.J0052 As tb1_J0052"
        sSQL += "," & "tb1.J0053 As tb1_J0053"
        sSQL += "," & "tb1.J0055 As tb1_J0055"
        sSQL += "," & "tb1.J0056 As tb1_J0056"
        sSQL += "," & "tb1.J0057 As tb1_J0057"
        sSQL += "," & "tb1.J0058 As tb1_J0058"
        sSQL += "," & "tb1.J0059 As tb1_J0059"
        sSQL += "," & "tb1.J0061 As tb1_J0061"
        sSQL += "," & "tb1.J0062 As tb1_J0062"
        sSQL += "," & "tb1.J0063 As tb1_J0063"
        sSQL += "," & "tb1.J0071 As tb1_J0071"
        sSQL += "," & "tb1.J0072 As tb1_J0072"
        sSQL += "," & "tb1.J0073 As tb1_J0073"
        sSQL += "," & "tb1.J0075 As tb1_J0075"
        sSQL += "," & "tb1.J0076 As tb1_J0076"
        sSQL += "," & "tb1.J0078 As tb1_J0078"
        sSQL += "," & "tb1.J0079 As tb1_J0079"
        sSQL += "," & "tb1.J0081 As tb1_J0081"
        sSQL += "," & "tb1.J0082 As tb1_J0082"
        sSQL += "," & "tb1.J0083 As tb1_J0083"
        sSQL += "," & "tb1.J0085 As tb1_J0085"
        sSQL += "," & "tb1.J0086 As tb1_J0086"
        sSQL += "," & "tb1.J0088 As tb1_J0088"
        sSQL += "," & "tb1.J0089 As tb1_J0089"
        sSQL += "," & "tb1.J0091 As tb1_J0091"
        sSQL += "," & "tb1.J0092 As tb1_J0092"
        sSQL += "," & "tb1.J0093 As tb1_J0093"
        sSQL += "," & "tb1.J0095 As tb1_J0095"
        sSQL += "," & "tb1.J0096 As tb1_J0096"
        sSQL += "," & "tb1.J0098 As tb1_J0098"
        sSQL += "," & "tb1.J0099 As tb1_J0099"
        sSQL += "," & "tb1.J0101 As tb1_J0101"
        sSQL += "," & "tb1.J0102 As tb1_J0102"
        sSQL += "," & "tb1.J0103 As tb1_J0103"
        sSQL += "," & "tb1.J0105 As tb1_J0105"
        sSQL += "," & "tb1.J0106 As tb1_J0106"
        sSQL += "," & "tb1.J0108 As tb1_J0108"
        sSQL += "," & "tb1.J0109 As tb1_J0109"
        sSQL += "," & "tb1.J0111 As tb1_J0111"
        sSQL += "," & "tb1.J0112 As tb1_J0112"
        sSQL += "," & "tb1.J0113 As tb1_J0113"
        sSQL += "," & "tb1.J0115 As tb1_J0115"
        sSQL += "," & "tb1.J0116 As tb1_J0116"
        sSQL += "," & "tb1.J0118 As tb1_J0118"
        sSQL += "," & "tb1.J0119 As tb1_J0119"
        sSQL += "," & "tb1.J0121 As tb1_J0121"
        sSQL += "," & "tb1.J0122 As tb1_J0122"
        sSQL += "," & "tb1.J0123 As tb1_J0123"
        sSQL += "," & "tb1.J0131 As tb1_J0131"
        sSQL += "," & "tb1.J0132 As tb1_J0132"
        sSQL += "," & "tb1.J0133 As tb1_J0133"
        sSQL += "," & "tb1.J0135 As tb1_J0135"
        sSQL += "," & "tb1.J0136 As tb1_J0136"
        sSQL += "," & "tb1.J0137 As tb1_J0137"
        sSQL += "," & "tb1.J0138 As tb1_J0138"
        sSQL += "," & "tb1.J0139 As tb1_J0139"
        sSQL += "," & "tb1.J0141 As tb1_J0141"
        sSQL += "," & "tb1.J0142 As tb1_J0142"
        sSQL += "," & "tb1.J0143 As tb1_J0143"
        sSQL += "," & "tb1.J0145 As tb1_J0145"
        sSQL += "," & "tb1.J0146 As tb1_J0146"
        sSQL += "," & "tb1.J0147 As tb1_J0147"
        sSQL += "," & "tb1.J0148 As tb1_J0148"
        sSQL += "," & "tb1.J0149 As tb1_J0149"
        sSQL += "," & "tb1.J0151 As tb1_J0151"
        sSQL += "," & "tb1.J0152 As tb1_J0152"
        sSQL += "," & "tb1.J0161 As tb1_J0161"
        sSQL += "," & "tb1.J0162 As tb1_J0162"
        sSQL += "," & "tb1.J0163 As tb1_J0163"
        sSQL += "," & "tb1.J0165 As tb1_J0165"
        sSQL += "," & "tb1.J0166 As tb1_J0166"
        sSQL += "," & "tb1.J0167 As tb1_J0167"
        sSQL += "," & "tb1.J0168 As tb1_J0168"
        sSQL += "," & "tb1.J0169 As tb1_J0169"
        sSQL += "," & "tb1.J0171 As tb1_J0171"
        sSQL += "," & "tb1.J0172 As tb1_J0172"
        sSQL += "," & "tb1.J0173 As tb1_J0173"
        sSQL += "," & "tb1.J0175 As tb1_J0175"
        sSQL += "," & "tb1.J0176 As tb1_J0176"
        sSQL += "," & "tb1.J0177 As tb1_J0177"
        sSQL += "," & "tb1.J0178 As tb1_J0178"
        sSQL += "," & "tb1.J0179 As tb1_J0179"
        sSQL += "," & "tb1.J0181 As tb1_J0181"
        sSQL += "," & "tb1.J0182 As tb1_J0182"
        sSQL += "," & "tb1.J0191 As tb1_J0191"
        sSQL += "," & "tb1.J0192 As tb1_J0192"
        sSQL += "," & "tb1.J0193 As tb1_J0193"
        ' The aliases tb1_xxx are the names the reader indexes by in the loop below, so renaming
        ' an alias breaks the matching dbReader(...) lookup.
        sSQL += " from JISY08A As tb1 "
        ' Single quotes in pﾈﾝﾄﾞ are doubled so it stays one string literal. The two codes go
        ' through Val, so non-numeric text becomes 0 and matches no code other than 0. AND binds
        ' tighter than OR: when g選択 is 0 only the row whose HCD equals Val(pﾎｹﾝｼｬﾊﾞﾝｼﾞｳ)
        ' qualifies. When it is 1, every HCD whose 保険者マスタ SEL is 1 qualifies. Any other g選択 value
        ' selects nothing. The literal 001 is numeric, so the range is 1 to 887.
        sSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                          & " and " _
                          & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                          & " and " _
                          & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " _
                          & " and " & g選択 & "=0 or " _
                          & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
                          & " and " _
                          & " HCD=tb1.HCD)=1 " _
                          & " and " & g選択 & "=1)) and tb1.HCD between 001 and 887 "
        ' Rows come out grouped by year and then by insurer number ascending, and the file keeps
        ' this order.
        sSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Overwritten by the Return True at the end, so the caller always sees True unless an
        ' exception escapes.
        JY07032CV = False


        '出力ファイル
        Dim fileEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened outside the Try with append set to False, so an existing file is overwritten. If
        ' the open itself fails, the exception goes to the caller without the JY07032CV prefix and
        ' the Finally block does not run. Code page 932 is Shift_JIS, the encoding the Japanese
        ' header labels are written in.
        Dim sw As IO.StreamWriter = New IO.StreamWriter(pPATH, False, fileEncode)
        '出力ファイル Open

        fDATA = True
        Try
            ' The first three header labels are Japanese and the rest repeat the column names.
            ' Every label is wrapped in double quotes, while most data values below are written
            ' unquoted.
            sDATA = ""
            sDATA += """年度"""
            sDATA += ",""保険者番号"""
            sDATA += ",""保険者名"""
            sDATA += ",""J0001"""
            sDATA += ",""J0011"""
            sDATA += ",""J0012"""
            sDATA += ",""J0013"""
            sDATA += ",""J0015"""
            sDATA += ",""J0016"""
            sDATA += ",""J0017"""
            sDATA += ",""J0018"""
            sDATA += ",""J0019"""
            sDATA += ",""J0021"""
            sDATA += ",""J0022"""
            sDATA += ",""J0023"""
            sDATA += ",""J0025"""
            sDATA += ",""J0026"""
            sDATA += ",""J0027"""
            sDATA += ",""J0028"""
            sDATA += ",""J0029"""
            sDATA += ",""J0031"""
            sDATA += ",""J0032"""
            sDATA += ",""J0033"""
            sDATA += ",""J0035"""
            sDATA += ",""J0036"""
            sDATA += ",""J0037"""
            sDATA += ",""J0038"""
            sDATA += ",""J0039"""
            sDATA += ",""J0041"""
            sDATA += ",""J0042"""
            sDATA += ",""J0043"""
            sDATA += ",""J0045"""
            sDATA += ",""J0046"""
            sDATA += ",""J0047"""
            sDATA += ",""J0048"""
            sDATA += ",""J0049"""
            sDATA += ",""J0051"""
            sDATA += ",""J0052"""
            sDATA += ",""J0053"""
            sDATA += ",""J0055"""
            sDATA += ",""J0056"""
            sDATA += ",""J0057"""
            sDATA += ",""J0058"""
            sDATA += ",""J0059"""
            sDATA += ",""J0061"""
            sDATA += ",""J0062"""
            sDATA += ",""J0063"""
            sDATA += ",""J0071"""
            sDATA += ",""J0072"""
            sDATA += ",""J0073"""
            sDATA += ",""J0075"""
            sDATA += ",""J0076"""
            sDATA += ",""J0078"""
            sDATA += ",""J0079"""
            sDATA += ",""J0081"""
            sDATA += ",""J0082"""
            sDATA += ",""J0083"""
            sDATA += ",""J0085"""
            sDATA += ",""J0086"""
            sDATA += ",""J0088"""
            sDATA += ",""J0089"""
            sDATA += ",""J0091"""
            sDATA += ",""J0092"""
            sDATA += ",""J0093"""
            sDATA += ",""J0095"""
            sDATA += ",""J0096"""
            sDATA += ",""J0098"""
            sDATA += ",""J0099"""
            sDATA += ",""J0101"""
            sDATA += ",""J0102"""
            sDATA += ",""J0103"""
            sDATA += ",""J0105"""
            sDATA += ",""J0106"""
            sDATA += ",""J0108"""
            sDATA += ",""J0109"""
            sDATA += ",""J0111"""
            sDATA += ",""J0112"""
            sDATA += ",""J0113"""
            sDATA += ",""J0115"""
            sDATA += ",""J0116"""
            sDATA += ",""J0118"""
            sDATA += ",""J0119"""
            sDATA += ",""J0121"""
            sDATA += ",""J0122"""
            sDATA += ",""J0123"""
            sDATA += ",""J0131"""
            sDATA += ",""J0132"""
            sDATA += ",""J0133"""
            sDATA += ",""J0135"""
            sDATA += ",""J0136"""
            sDATA += ",""J0137"""
            sDATA += ",""J0138"""
            sDATA += ",""J0139"""
            sDATA += ",""J0141"""
            sDATA += ",""J0142"""
            sDATA += ",""J0143"""
            sDATA += ",""J0145"""
            sDATA += ",""J0146"""
            sDATA += ",""J0147"""
            sDATA += ",""J0148"""
            sDATA += ",""J0149"""
            sDATA += ",""J0151"""
            sDATA += ",""J0152"""
            sDATA += ",""J0161"""
            sDATA += ",""J0162"""
            sDATA += ",""J0163"""
            sDATA += ",""J0165"""
            sDATA += ",""J0166"""
            sDATA += ",""J0167"""
            sDATA += ",""J0168"""
            sDATA += ",""J0169"""
            sDATA += ",""J0171"""
            sDATA += ",""J0172"""
            sDATA += ",""J0173"""
            sDATA += ",""J0175"""
            sDATA += ",""J0176"""
            sDATA += ",""J0177"""
            sDATA += ",""J0178"""
            sDATA += ",""J0179"""
            sDATA += ",""J0181"""
            sDATA += ",""J0182"""
            sDATA += ",""J0191"""
            sDATA += ",""J0192"""
            sDATA += ",""J0193"""
            ' The header is written as built and does not go through CNM_CUT, unlike the data
            ' rows.
            sw.WriteLine(sDATA)


            ' All reads below go through this reader, which Finally disposes whether or not the
            ' loop finishes.
            dbReader = DBJ.ExecuteSql2(sSQL, -1)

            ' With no rows only the header has been written, nCOUNT stays 0, and Finally deletes
            ' the file.
            If dbReader.HasRows Then

                '---------------------------
                'データ取得
                '---------------------------
                While dbReader.Read
                    ' Cleared each pass so every line holds exactly one record, with fields in
                    ' header order.
                    sDATA = ""
                    '年度
                    sDATA += """" & GetWareki2(dbReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer code is zero-padded to three digits; for example an HCD of 7
                    ' becomes "007" and 123 stays "123".
                    sDATA += "," & Val(dbReader("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same TCD and HCD condition, once to test for
                    ' an empty name and once to write it. A non-empty name has its double quotes
                    ' doubled and is wrapped in quotes, so "A"B becomes """A""B". An empty name
                    ' leaves the field blank between commas.
                    sDATA += "," & If(Refer("保険者マスタ", "HNM", ("TCD=" & dbReader("tb1_TCD") & " AND " & "HCD" & "=" & dbReader("tb1_HCD"))) <> "",
                                      """" & Replace(Refer("保険者マスタ", "HNM", ("TCD=" & dbReader("tb1_TCD") & " AND " & "HCD" & "=" & dbReader("tb1_HCD"))), """", """""") & """", "")
                    ' The value is truncated, not rounded, to eight decimals: 1.234567891 times
                    ' 10^8 is 123456789.1, Fix gives 123456789, and dividing back gives
                    ' "1.23456789". Fix cuts toward zero, so -1.234567891 becomes "-1.23456789".
                    ' The format then pads shorter values, so 2.5 is written as "2.50000000".
                    sDATA += "," & (Fix(Decimal.Parse(dbReader("tb1_J0001")) * 100000000D) / 100000000D).ToString("0.00000000")
                    ' From here to J0192 each value is appended as its own text form with no
                    ' quoting, padding or escaping.
                    sDATA += "," & dbReader("tb1_J0011")
                    sDATA += "," & dbReader("tb1_J0012")
                    sDATA += "," & dbReader("tb1_J0013")
                    sDATA += "," & dbReader("tb1_J0015")
                    sDATA += "," & dbReader("tb1_J0016")
                    sDATA += "," & dbReader("tb1_J0017")
                    sDATA += "," & dbReader("tb1_J0018")
                    sDATA += "," & dbReader("tb1_J0019")
                    sDATA += "," & dbReader("tb1_J0021")
                    sDATA += "," & dbReader("tb1_J0022")
                    sDATA += "," & dbReader("tb1_J0023")
                    sDATA += "," & dbReader("tb1_J0025")
                    sDATA += "," & dbReader("tb1_J0026")
                    sDATA += "," & dbReader("tb1_J0027")
                    sDATA += "," & dbReader("tb1_J0028")
                    sDATA += "," & dbReader("tb1_J0029")
                    sDATA += "," & dbReader("tb1_J0031")
                    sDATA += "," & dbReader("tb1_J0032")
                    sDATA += "," & dbReader("tb1_J0033")
                    sDATA += "," & dbReader("tb1_J0035")
                    sDATA += "," & dbReader("tb1_J0036")
                    sDATA += "," & dbReader("tb1_J0037")
                    sDATA += "," & dbReader("tb1_J0038")
                    sDATA += "," & dbReader("tb1_J0039")
                    sDATA += "," & dbReader("tb1_J0041")
                    sDATA += "," & dbReader("tb1_J0042")
                    sDATA += "," & dbReader("tb1_J0043")
                    sDATA += "," & dbReader("tb1_J0045")
                    sDATA += "," & dbReader("tb1_J0046")
                    sDATA += "," & dbReader("tb1_J0047")
                    sDATA += "," & dbReader("tb1_J0048")
                    sDATA += "," & dbReader("tb1_J0049")
                    sDATA += "," & dbReader("tb1_J0051")
                    sDATA += "," & dbReader("tb1_J0052")
                    sDATA += "," & dbReader("tb1_J0053")
                    sDATA += "," & dbReader("tb1_J0055")
                    sDATA += "," & dbReader("tb1_J0056")
                    sDATA += "," & dbReader("tb1_J0057")
                    sDATA += "," & dbReader("tb1_J0058")
                    sDATA += "," & dbReader("tb1_J0059")
                    sDATA += "," & dbReader("tb1_J0061")
                    sDATA += "," & dbReader("tb1_J0062")
                    sDATA += "," & dbReader("tb1_J0063")
                    sDATA += "," & dbReader("tb1_J0071")
                    sDATA += "," & dbReader("tb1_J0072")
                    sDATA += "," & dbReader("tb1_J0073")
                    sDATA += "," & dbReader("tb1_J0075")
                    sDATA += "," & dbReader("tb1_J0076")
                    sDATA += "," & dbReader("tb1_J0078")
                    sDATA += "," & dbReader("tb1_J0079")
                    sDATA += "," & dbReader("tb1_J0081")
                    sDATA += "," & dbReader("tb1_J0082")
                    sDATA += "," & dbReader("tb1_J0083")
                    sDATA += "," & dbReader("tb1_J0085")
                    sDATA += "," & dbReader("tb1_J0086")
                    sDATA += "," & dbReader("tb1_J0088")
                    sDATA += "," & dbReader("tb1_J0089")
                    sDATA += "," & dbReader("tb1_J0091")
                    sDATA += "," & dbReader("tb1_J0092")
                    sDATA += "," & dbReader("tb1_J0093")
                    sDATA += "," & dbReader("tb1_J0095")
                    sDATA += "," & dbReader("tb1_J0096")
                    sDATA += "," & dbReader("tb1_J0098")
                    sDATA += "," & dbReader("tb1_J0099")
                    sDATA += "," & dbReader("tb1_J0101")
                    sDATA += "," & dbReader("tb1_J0102")
                    sDATA += "," & dbReader("tb1_J0103")
                    sDATA += "," & dbReader("tb1_J0105")
                    sDATA += "," & dbReader("tb1_J0106")
                    sDATA += "," & dbReader("tb1_J0108")
                    sDATA += "," & dbReader("tb1_J0109")
                    sDATA += "," & dbReader("tb1_J0111")
                    sDATA += "," & dbReader("tb1_J0112")
                    sDATA += "," & dbReader("tb1_J0113")
                    sDATA += "," & dbReader("tb1_J0115")
                    sDATA += "," & dbReader("tb1_J0116")
                    sDATA += "," & dbReader("tb1_J0118")
                    sDATA += "," & dbReader("tb1_J0119")
                    sDATA += "," & dbReader("tb1_J0121")
                    sDATA += "," & dbReader("tb1_J0122")
                    sDATA += "," & dbReader("tb1_J0123")
                    sDATA += "," & dbReader("tb1_J0131")
                    sDATA += "," & dbReader("tb1_J0132")
                    sDATA += "," & dbReader("tb1_J0133")
                    sDATA += "," & dbReader("tb1_J0135")
                    sDATA += "," & dbReader("tb1_J0136")
                    sDATA += "," & dbReader("tb1_J0137")
                    sDATA += "," & dbReader("tb1_J0138")
                    sDATA += "," & dbReader("tb1_J0139")
                    sDATA += "," & dbReader("tb1_J0141")
                    sDATA += "," & dbReader("tb1_J0142")
                    sDATA += "," & dbReader("tb1_J0143")
                    sDATA += "," & dbReader("tb1_J0145")
                    sDATA += "," & dbReader("tb1_J0146")
                    sDATA += "," & dbReader("tb1_J0147")
                    sDATA += "," & dbReader("tb1_J0148")
                    sDATA += "," & dbReader("tb1_J0149")
                    sDATA += "," & dbReader("tb1_J0151")
                    sDATA += "," & dbReader("tb1_J0152")
                    sDATA += "," & dbReader("tb1_J0161")
                    sDATA += "," & dbReader("tb1_J0162")
                    sDATA += "," & dbReader("tb1_J0163")
                    sDATA += "," & dbReader("tb1_J0165")
                    sDATA += "," & dbReader("tb1_J0166")
                    sDATA += "," & dbReader("tb1_J0167")
                    sDATA += "," & dbReader("tb1_J0168")
                    sDATA += "," & dbReader("tb1_J0169")
                    sDATA += "," & dbReader("tb1_J0171")
                    sDATA += "," & dbReader("tb1_J0172")
                    sDATA += "," & dbReader("tb1_J0173")
                    sDATA += "," & dbReader("tb1_J0175")
                    sDATA += "," & dbReader("tb1_J0176")
                    sDATA += "," & dbReader("tb1_J0177")
                    sDATA += "," & dbReader("tb1_J0178")
                    sDATA += "," & dbReader("tb1_J0179")
                    sDATA += "," & dbReader("tb1_J0181")
                    sDATA += "," & dbReader("tb1_J0182")
                    sDATA += "," & dbReader("tb1_J0191")
                    sDATA += "," & dbReader("tb1_J0192")
                    ' J0193 gets the same eight-decimal truncation and fixed format as J0001, as
                    ' the last field on the line.
                    sDATA += "," & (Fix(Decimal.Parse(dbReader("tb1_J0193")) * 100000000D) / 100000000D).ToString("0.00000000")


                    ' Each data line is passed through CNM_CUT just before it is written, and the
                    ' header is not.
                    sw.WriteLine(CNM_CUT(sDATA))
                    ' Counted only after the write succeeds. If a later row throws, the rows
                    ' already written stay in the file and are added to JISCNT in Finally.
                    nCOUNT = nCOUNT + 1
                End While
            End If

            ' Closing here flushes the buffered writer before Finally checks the row count and may
            ' delete the file.
            sw.Close()
            fDATA = False

        Catch ex As Exception
            ' Wraps any failure with the method name as a prefix and keeps the original as
            ' InnerException. Finally still runs first and closes, deletes or counts as below.
            Throw New Exception("JY07032CV " & ex.Message, ex)
        Finally
            ' Needed because an exception skips the normal Close, and an open writer would keep
            ' the file locked and block the delete that follows.
            If fDATA = True Then
                sw.Close()
            End If

            ' A run with no data rows leaves no file behind, even though the header was written.
            ' Otherwise the count, including any partial count from a failed run, is added to the
            ' shared JISCNT total.
            If nCOUNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + nCOUNT
            End If

            ' The reader is disposed last, after the file work, on both success and failure.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try

        ' Reached only when no exception escapes, so True means the export finished, whether or
        ' not any rows were found.
        Return True

    End Function

End Class
