' Exports one fiscal year's rows of JISY08K7 for one prefecture code to a Shift-JIS CSV file,
' either for a single insurer number or for every insurer flagged in 保険者マスタ. JY070221CV builds the
' SQL text and writes a fixed header row. It then reads the result through DBJ.ExecuteSql2 and
' writes one line per row, looking up each insurer name with Refer and formatting the year with
' GetWareki2. The number of data lines decides what happens to the file: with none written the
' file is deleted, otherwise the count is added to JISCNT. Errors are rethrown with the method
' name prefixed to the message.
Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjcsv

    '     JY070221CV保険者毎データ
    Public Function JY070221CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal g区分 As String) As Boolean
        ' Reader over the query result. It stays Nothing if the query call never returns, which is
        ' why the Finally block tests it before disposing.
        Dim fe_DR As OdbcDataReader = Nothing
        Dim rstr As String = ""
        Dim stw As String = ""
        ' True while the StreamWriter is open and the normal path has not yet closed it. The
        ' Finally block uses it to close the file only when an exception skipped the close inside
        ' the Try.
        Dim OCR_flg As Boolean = False
        ' Number of data lines written, not counting the header. Zero makes the Finally block
        ' delete the output file; any other value is added to JISCNT.
        Dim CNT As Integer = 0

        ' The column order here must match the header built below and the order in which each row
        ' is concatenated, so adding or removing a J column means editing all three places in
        ' step. The reader is indexed by the tb1_ aliases.
        rstr = "SELECT "
        rstr += " tb1.TCD As tb1_TCD"
        rstr += ",tb1.NENDO As tb1_NENDO"
        rstr += ",tb1.HCD As tb1_HCD"
        rstr += ",tb1.J0001 As tb1_J0001"
        rstr += ",tb1.J0011 As tb1_J0011"
        rstr += ",tb1.J0012 As tb1_J0012"
        rstr += ",tb1.J0013 As tb1_J0013"
        rstr += ",tb1.J0015 As tb1_J0015"
        rstr += ",tb1.J0016 As tb1_J0016"
        rstr += ",tb1.J0017 As tb1_J0017"
        rstr += ",tb1.J0018 As tb1_J0018"
        rstr += ",tb1.J0019 As tb1_J0019"
        rstr += ",tb1.J0021 As tb1_J0021"
        rstr += ",tb1.J0022 As tb1_J0022"
        rstr += ",tb1.J0023 As tb1_J0023"
        rstr += ",tb1.J0025 As tb1_J0025"
        rstr += ",tb1.J0026 As tb1_J0026"
        rstr += ",tb1.J0027 As tb1_J0027"
        rstr += ",tb1.J0028 As tb1_J0028"
        rstr += ",tb1.J0029 As tb1_J0029"
        rstr += ",tb1.J0031 As tb1_J0031"
        rstr += ",tb1.J0032 As tb1_J0032"
        rstr += ",tb1.J0033 As tb1_J0033"
        rstr += ",tb1.J0035 As tb1_J0035"
        rstr += ",tb1.J0036 As tb1_J0036"
        rstr += ",tb1.J0037 As tb1_J0037"
        rstr += ",tb1.J0038 As tb1_J0038"
        rstr += ",tb1.J0039 As tb1_J0039"
        rstr += ",tb1.J0041 As tb1_J0041"
        rstr += ",tb1.J0042 As tb1_J0042"
        rstr += ",tb1.J0043 As tb1_J0043"
        rstr += ",tb1.J0045 As tb1_J0045"
        rstr += ",tb1.J0046 As tb1_J0046"
        rstr += ",tb1.J0047 As tb1_J0047"
        rstr += ",tb1.J0048 As tb1_J0048"
        rstr += ",tb1.J0049 As tb1_J0049"
        rstr += ",tb1.J0051 As tb1_J0051"
        rstr += ",tb1.J0052 As tb1_J0052"
        rstr += ",tb1.J0053 As tb1_J0053"
        rstr += ",tb1.J0055 As tb1_J0055"
        rstr += ",tb1.J0056 As tb1_J0056"
        rstr += ",tb1.J0057 As tb1_J0057"
        rstr += ",tb1.J0058 As tb1_J0058"
        rstr += ",tb1.J0059 As tb1_J0059"
        rstr += ",tb1.J0061 As tb1_J0061"
        rstr += ",tb1.J0062 As tb1_J0062"
        rstr += ",tb1.J0063 As tb1_J0063"
        rstr += ",tb1.J0071 As tb1_J0071"
        rstr += ",tb1.J0072 As tb1_J0072"
        rstr += ",tb1.J0073 As tb1_J0073"
        rstr += ",tb1.J0075 As tb1_J0075"
        rstr += ",tb1.J0076 As tb1_J0076"
        rstr += ",tb1.J0078 As tb1_J0078"
        rstr += ",tb1.J0079 As tb1_J0079"
        rstr += ",tb1.J0081 As tb1_J0081"
        rstr += ",tb1.J0082 As tb1_J0082"
        rstr += ",tb1.J0083 As tb1_J0083"
        rstr += ",tb1.J0085 As tb1_J0085"
        rstr += ",tb1.J0086 As tb1_J0086"
        rstr += ",tb1.J0088 As tb1_J0088"
        rstr += ",tb1.J0089 As tb1_J0089"
        rstr += ",tb1.J0091 As tb1_J0091"
        rstr += ",tb1.J0092 As tb1_J0092"
        rstr += ",tb1.J0093 As tb1_J0093"
        rstr += ",tb1.J0095 As tb1_J0095"
        rstr += ",tb1.J0096 As tb1_J0096"
        rstr += ",tb1.J0098 As tb1_J0098"
        rstr += ",tb1.J0099 As tb1_J0099"
        rstr += ",tb1.J0101 As tb1_J0101"
        rstr += ",tb1.J0102 As tb1_J0102"
        rstr += ",tb1.J0103 As tb1_J0103"
        rstr += ",tb1.J0105 As tb1_J0105"
        rstr += ",tb1.J0106 As tb1_J0106"
        rstr += ",tb1.J0108 As tb1_J0108"
        rstr += ",tb1.J0109 As tb1_J0109"
        rstr += ",tb1.J0111 As tb1_J0111"
        rstr += ",tb1.J0112 As tb1_J0112"
        rstr += ",tb1.J0113 As tb1_J0113"
        rstr += ",tb1.J0115 As tb1_J0115"
        rstr += ",tb1.J0116 As tb1_J0116"
        rstr += ",tb1.J0118 As tb1_J0118"
        rstr += ",tb1.J0119 As tb1_J0119"
        rstr += ",tb1.J0121 As tb1_J0121"
        rstr += ",tb1.J0122 As tb1_J0122"
        rstr += ",tb1.J0123 As tb1_J0123"
        rstr += ",tb1.J0131 As tb1_J0131"
        rstr += ",tb1.J0132 As tb1_J0132"
        rstr += ",tb1.J0133 As tb1_J0133"
        rstr += ",tb1.J0135 As tb1_J0135"
        rstr += ",tb1.J0136 As tb1_J0136"
        rstr += ",tb1.J0137 As tb1_J0137"
        rstr += ",tb1.J0138 As tb1_J0138"
        rstr += ",tb1.J0139 As tb1_J0139"
        rstr += ",tb1.J0141 As tb1_J0141"
        rstr += ",tb1.J0142 As tb1_J0142"
        rstr += ",tb1.J0143 As tb1_J0143"
        rstr += ",tb1.J0145 As tb1_J0145"
        rstr += ",tb1.J0146 As tb1_J0146"
        rstr += ",tb1.J0147 As tb1_J0147"
        rstr += ",tb1.J0148 As tb1_J0148"
        rstr += ",tb1.J0149 As tb1_J0149"
        rstr += ",tb1.J0151 As tb1_J0151"
        rstr += ",tb1.J0152 As tb1_J0152"
        rstr += ",tb1.J0161 As tb1_J0161"
        rstr += ",tb1.J0162 As tb1_J0162"
        rstr += ",tb1.J0163 As tb1_J0163"
        rstr += ",tb1.J0165 As tb1_J0165"
        rstr += ",tb1.J0166 As tb1_J0166"
        rstr += ",tb1.J0167 As tb1_J0167"
        rstr += ",tb1.J0168 As tb1_J0168"
        rstr += ",tb1.J0169 As tb1_J0169"
        rstr += ",tb1.J0171 As tb1_J0171"
        rstr += ",tb1.J0172 As tb1_J0172"
        rstr += ",tb1.J0173 As tb1_J0173"
        rstr += ",tb1.J0175 As tb1_J0175"
        rstr += ",tb1.J0176 As tb1_J0176"
        rstr += ",tb1.J0177 As tb1_J0177"
        rstr += ",tb1.J0178 As tb1_J0178"
        rstr += ",tb1.J0179 As tb1_J0179"
        rstr += ",tb1.J0181 As tb1_J0181"
        rstr += ",tb1.J0182 As tb1_J0182"
        rstr += ",tb1.J0191 As tb1_J0191"
        rstr += ",tb1.J0192 As tb1_J0192"
        rstr += ",tb1.J0193 As tb1_J0193"
        rstr += " from JISY08K7 As tb1 "
        ' Year and class are wrapped in single quotes with embedded quotes doubled, and the
        ' prefecture and insurer numbers pass through Val, so non-numeric text becomes 0. AND
        ' binds tighter than OR, which lets g選択 choose the mode. With g選択=0 and insurer 301 the
        ' clause reads (HCD=301 and 0=0) or (SEL=1 and 0=1), which keeps only insurer 301. With
        ' g選択=1 the first branch is false, so every insurer whose master row has SEL=1 is kept.
        ' Any other g選択 value matches no row. BETWEEN limits both modes to insurer numbers 300
        ' through 887.
        rstr += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and  " & "((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and  " & g選択 & "=0 or " & " (select SEL from 保険者マスタ where TCD=tb1.TCD " & " and  HCD=tb1.HCD)=1  and  " & g選択 & "=1))" & " and tb1.HCD between 300 and 887 " & " and " & " KBN = '" & Replace(g区分, "'", "''") & "'"
        ' Since only one year passes the filter, lines come out in insurer-number order.
        rstr += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The function is set to True only after the Finally block. Any failure leaves through the
        ' rethrown exception instead, so a caller that gets a result always sees True.
        JY070221CV = False
        ' Code page 932 (Shift-JIS) is the encoding used for the Japanese header labels and
        ' insurer names.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The file is opened with append False, so an existing file at pPATH is overwritten. This
        ' line sits outside the Try, so if opening fails the exception is not wrapped with the
        ' method name and no cleanup runs.
        Dim sw As StreamWriter = New StreamWriter(pPATH, False, enc)
        OCR_flg = True
        Try
            '標題セット

            stw = ""
            ' The header row has three quoted Japanese labels for year, insurer number and name,
            ' then one quoted label per J column in SELECT order. Unlike the data lines, it is
            ' written without CNM_CUT.
            stw += """年度"""
            stw += ",""保険者番号"""
            stw += ",""保険者名"""
            stw += ",""J0001"""
            stw += ",""J0011"""
            stw += ",""J0012"""
            stw += ",""J0013"""
            stw += ",""J0015"""
            stw += ",""J0016"""
            stw += ",""J0017"""
            stw += ",""J0018"""
            stw += ",""J0019"""
            stw += ",""J0021"""
            stw += ",""J0022"""
            stw += ",""J0023"""
            stw += ",""J0025"""
            stw += ",""J0026"""
            stw += ",""J0027"""
            stw += ",""J0028"""
            stw += ",""J0029"""
            stw += ",""J0031"""
            stw += ",""J0032"""
            stw += ",""J0033"""
            stw += ",""J0035"""
            stw += ",""J0036"""
            stw += ",""J0037"""
            stw += ",""J0038"""
            stw += ",""J0039"""
            stw += ",""J0041"""
            stw += ",""J0042"""
            stw += ",""J0043"""
            stw += ",""J0045"""
            stw += ",""J0046"""
            stw += ",""J0047"""
            stw += ",""J0048"""
            stw += ",""J0049"""
            stw += ",""J0051"""
            stw += ",""J0052"""
            stw += ",""J0053"""
            stw += ",""J0055"""
            stw += ",""J0056"""
            stw += ",""J0057"""
            stw += ",""J0058"""
            stw += ",""J0059"""
            stw += ",""J0061"""
            stw += ",""J0062"""
            stw += ",""J0063"""
            stw += ",""J0071"""
            stw += ",""J0072"""
            stw += ",""J0073"""
            stw += ",""J0075"""
            stw += ",""J0076"""
            stw += ",""J0078"""
            stw += ",""J0079"""
            stw += ",""J0081"""
            stw += ",""J0082"""
            stw += ",""J0083"""
            stw += ",""J0085"""
            stw += ",""J0086"""
            stw += ",""J0088"""
            stw += ",""J0089"""
            stw += ",""J0091"""
            stw += ",""J0092"""
            stw += ",""J0093"""
            stw += ",""J0095"""
            stw += ",""J0096"""
            stw += ",""J0098"""
            stw += ",""J0099"""
            stw += ",""J0101"""
            stw += ",""J0102"""
            stw += ",""J0103"""
            stw += ",""J0105"""
            stw += ",""J0106"""
            stw += ",""J0108"""
            stw += ",""J0109"""
            stw += ",""J0111"""
            stw += ",""J0112"""
            stw += ",""J0113"""
            stw += ",""J0115"""
            stw += ",""J0116"""
            stw += ",""J0118"""
            stw += ",""J0119"""
            stw += ",""J0121"""
            stw += ",""J0122"""
            stw += ",""J0123"""
            stw += ",""J0131"""
            stw += ",""J0132"""
            stw += ",""J0133"""
            stw += ",""J0135"""
            stw += ",""J0136"""
            stw += ",""J0137"""
            stw += ",""J0138"""
            stw += ",""J0139"""
            stw += ",""J0141"""
            stw += ",""J0142"""
            stw += ",""J0143"""
            stw += ",""J0145"""
            stw += ",""J0146"""
            stw += ",""J0147"""
            stw += ",""J0148"""
            stw += ",""J0149"""
            stw += ",""J0151"""
            stw += ",""J0152"""
            stw += ",""J0161"""
            stw += ",""J0162"""
            stw += ",""J0163"""
            stw += ",""J0165"""
            stw += ",""J0166"""
            stw += ",""J0167"""
            stw += ",""J0168"""
            stw += ",""J0169"""
            stw += ",""J0171"""
            stw += ",""J0172"""
            stw += ",""J0173"""
            stw += ",""J0175"""
            stw += ",""J0176"""
            stw += ",""J0177"""
            stw += ",""J0178"""
            stw += ",""J0179"""
            stw += ",""J0181"""
            stw += ",""J0182"""
            stw += ",""J0191"""
            stw += ",""J0192"""
            stw += ",""J0193"""
            sw.WriteLine(stw)

            ' The query runs only after the header is written. If it fails, CNT is still zero, so
            ' the Finally block closes the file and then deletes it.
            fe_DR = DBJ.ExecuteSql2(rstr, -1)
            ' An empty result skips the loop, leaving a header-only file that the Finally block
            ' deletes.
            If fe_DR.HasRows = True Then
                Do Until fe_DR.Read = False

                    ' The year is rendered through GetWareki2 with the ggJJ年度 pattern and quoted.
                    ' The insurer number is padded to three digits (5 would give 005, though the
                    ' 300–887 range already has three). The name is fetched from 保険者マスタ by TCD and
                    ' HCD and quoted with embedded double quotes doubled; an empty lookup gives an
                    ' empty, unquoted field. Refer runs twice per row, once for the test and once
                    ' for the value.
                    stw = ""
                    '  年度
                    stw += """" & GetWareki2(CStr(fe_DR.Item("tb1_NENDO")), "ggJJ年度") & """"
                    '  保険者番号
                    stw += "," & Val(fe_DR.Item("tb1_HCD")).ToString("000")
                    '  保険者名称
                    stw += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & fe_DR.Item("tb1_TCD") & " AND " & "HCD" & "=" & fe_DR.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & fe_DR.Item("tb1_TCD") & " AND " & "HCD" & "=" & fe_DR.Item("tb1_HCD")), """", """""") & """", "")
                    ' J0001 is truncated, not rounded, to eight decimals. For example, 1.234567899
                    ' times 100000000 is 123456789.9, Fix gives 123456789, and dividing back
                    ' prints 1.23456789. Fix cuts toward zero, so negative values are truncated
                    ' the same way. The value passes through CStr and Decimal.Parse, so a null or
                    ' non-numeric value raises an error that the Catch wraps.
                    stw += "," & (Fix(Decimal.Parse(CStr(fe_DR.Item("tb1_J0001"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' The remaining J columns are appended as the reader returns them, unquoted
                    ' and unformatted, in the same order as the SELECT and the header.
                    stw += "," & fe_DR.Item("tb1_J0011")
                    stw += "," & fe_DR.Item("tb1_J0012")
                    stw += "," & fe_DR.Item("tb1_J0013")
                    stw += "," & fe_DR.Item("tb1_J0015")
                    stw += "," & fe_DR.Item("tb1_J0016")
                    stw += "," & fe_DR.Item("tb1_J0017")
                    stw += "," & fe_DR.Item("tb1_J0018")
                    stw += "," & fe_DR.Item("tb1_J0019")
                    stw += "," & fe_DR.Item("tb1_J0021")
                    stw += "," & fe_DR.Item("tb1_J0022")
                    stw += "," & fe_DR.Item("tb1_J0023")
                    stw += "," & fe_DR.Item("tb1_J0025")
                    stw += "," & fe_DR.Item("tb1_J0026")
                    stw += "," & fe_DR.Item("tb1_J0027")
                    stw += "," & fe_DR.Item("tb1_J0028")
                    stw += "," & fe_DR.Item("tb1_J0029")
                    stw += "," & fe_DR.Item("tb1_J0031")
                    stw += "," & fe_DR.Item("tb1_J0032")
                    stw += "," & fe_DR.Item("tb1_J0033")
                    stw += "," & fe_DR.Item("tb1_J0035")
                    stw += "," & fe_DR.Item("tb1_J0036")
                    stw += "," & fe_DR.Item("tb1_J0037")
                    stw += "," & fe_DR.Item("tb1_J0038")
                    stw += "," & fe_DR.Item("tb1_J0039")
                    stw += "," & fe_DR.Item("tb1_J0041")
                    stw += "," & fe_DR.Item("tb1_J0042")
                    stw += "," & fe_DR.Item("tb1_J0043")
                    stw += "," & fe_DR.Item("tb1_J0045")
                    stw += "," & fe_DR.Item("tb1_J0046")
                    stw += "," & fe_DR.Item("tb1_J0047")
                    stw += "," & fe_DR.Item("tb1_J0048")
                    stw += "," & fe_DR.Item("tb1_J0049")
                    stw += "," & fe_DR.Item("tb1_J0051")
                    stw += "," & fe_DR.Item("tb1_J0052")
                    stw += "," & fe_DR.Item("tb1_J0053")
                    stw += "," & fe_DR.Item("tb1_J0055")
                    stw += "," & fe_DR.Item("tb1_J0056")
                    stw += "," & fe_DR.Item("tb1_J0057")
                    stw += "," & fe_DR.Item("tb1_J0058")
                    stw += "," & fe_DR.Item("tb1_J0059")
                    stw += "," & fe_DR.Item("tb1_J0061")
                    stw += "," & fe_DR.Item("tb1_J0062")
                    stw += "," & fe_DR.Item("tb1_J0063")
                    stw += "," & fe_DR.Item("tb1_J0071")
                    stw += "," & fe_DR.Item("tb1_J0072")
                    stw += "," & fe_DR.Item("tb1_J0073")
                    stw += "," & fe_DR.Item("tb1_J0075")
                    stw += "," & fe_DR.Item("tb1_J0076")
                    stw += "," & fe_DR.Item("tb1_J0078")
                    stw += "," & fe_DR.Item("tb1_J0079")
                    stw += "," & fe_DR.Item("tb1_J0081")
                    stw += "," & fe_DR.Item("tb1_J0082")
                    stw += "," & fe_DR.Item("tb1_J0083")
                    stw += "," & fe_DR.Item("tb1_J0085")
                    stw += "," & fe_DR.Item("tb1_J0086")
                    stw += "," & fe_DR.Item("tb1_J0088")
                    stw += "," & fe_DR.Item("tb1_J0089")
                    stw += "," & fe_DR.Item("tb1_J0091")
                    stw += "," & fe_DR.Item("tb1_J0092")
                    stw += "," & fe_DR.Item("tb1_J0093")
                    stw += "," & fe_DR.Item("tb1_J0095")
                    stw += "," & fe_DR.Item("tb1_J0096")
                    stw += "," & fe_DR.Item("tb1_J0098")
                    stw += "," & fe_DR.Item("tb1_J0099")
                    stw += "," & fe_DR.Item("tb1_J0101")
                    stw += "," & fe_DR.Item("tb1_J0102")
                    stw += "," & fe_DR.Item("tb1_J0103")
                    stw += "," & fe_DR.Item("tb1_J0105")
                    stw += "," & fe_DR.Item("tb1_J0106")
                    stw += "," & fe_DR.Item("tb1_J0108")
                    stw += "," & fe_DR.Item("tb1_J0109")
                    stw += "," & fe_DR.Item("tb1_J0111")
                    stw += "," & fe_DR.Item("tb1_J0112")
                    stw += "," & fe_DR.Item("tb1_J0113")
                    stw += "," & fe_DR.Item("tb1_J0115")
                    stw += "," & fe_DR.Item("tb1_J0116")
                    stw += "," & fe_DR.Item("tb1_J0118")
                    stw += "," & fe_DR.Item("tb1_J0119")
                    stw += "," & fe_DR.Item("tb1_J0121")
                    stw += "," & fe_DR.Item("tb1_J0122")
                    stw += "," & fe_DR.Item("tb1_J0123")
                    stw += "," & fe_DR.Item("tb1_J0131")
                    stw += "," & fe_DR.Item("tb1_J0132")
                    stw += "," & fe_DR.Item("tb1_J0133")
                    stw += "," & fe_DR.Item("tb1_J0135")
                    stw += "," & fe_DR.Item("tb1_J0136")
                    stw += "," & fe_DR.Item("tb1_J0137")
                    stw += "," & fe_DR.Item("tb1_J0138")
                    stw += "," & fe_DR.Item("tb1_J0139")
                    stw += "," & fe_DR.Item("tb1_J0141")
                    stw += "," & fe_DR.Item("tb1_J0142")
                    stw += "," & fe_DR.Item("tb1_J0143")
                    stw += "," & fe_DR.Item("tb1_J0145")
                    stw += "," & fe_DR.Item("tb1_J0146")
                    stw += "," & fe_DR.Item("tb1_J0147")
                    stw += "," & fe_DR.Item("tb1_J0148")
                    stw += "," & fe_DR.Item("tb1_J0149")
                    stw += "," & fe_DR.Item("tb1_J0151")
                    stw += "," & fe_DR.Item("tb1_J0152")
                    stw += "," & fe_DR.Item("tb1_J0161")
                    stw += "," & fe_DR.Item("tb1_J0162")
                    stw += "," & fe_DR.Item("tb1_J0163")
                    stw += "," & fe_DR.Item("tb1_J0165")
                    stw += "," & fe_DR.Item("tb1_J0166")
                    stw += "," & fe_DR.Item("tb1_J0167")
                    stw += "," & fe_DR.Item("tb1_J0168")
                    stw += "," & fe_DR.Item("tb1_J0169")
                    stw += "," & fe_DR.Item("tb1_J0171")
                    stw += "," & fe_DR.Item("tb1_J0172")
                    stw += "," & fe_DR.Item("tb1_J0173")
                    stw += "," & fe_DR.Item("tb1_J0175")
                    stw += "," & fe_DR.Item("tb1_J0176")
                    stw += "," & fe_DR.Item("tb1_J0177")
                    stw += "," & fe_DR.Item("tb1_J0178")
                    stw += "," & fe_DR.Item("tb1_J0179")
                    stw += "," & fe_DR.Item("tb1_J0181")
                    stw += "," & fe_DR.Item("tb1_J0182")
                    stw += "," & fe_DR.Item("tb1_J0191")
                    stw += "," & fe_DR.Item("tb1_J0192")
                    ' J0193, the last column, is truncated to eight decimals the same way as
                    ' J0001.
                    stw += "," & (Fix(Decimal.Parse(CStr(fe_DR.Item("tb1_J0193"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' Only data lines pass through CNM_CUT before being written; the header line
                    ' does not.
                    sw.WriteLine(CNM_CUT(stw))

                    ' CNT is incremented after the write, so it counts only lines already handed
                    ' to the writer.
                    CNT += 1
                Loop
            End If
            ' Closing here flushes the file before the flag is cleared, so the Finally block does
            ' not close it a second time.
            sw.Close()
            OCR_flg = False                '通った場合解除

        Catch ex As System.Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the method name so the caller can tell which export failed.
            Throw New System.Exception("JY070221CV " & ex.Message, ex)
        Finally
            ' This runs only when an exception skipped the normal close. Closing here releases the
            ' file so the delete below can succeed.
            If OCR_flg = True Then
                sw.Close()
            End If
            ' This runs on success and failure alike. With no data line written, the file holds at
            ' most the header and is removed. Once any line has been written, the file stays and
            ' its count is added to JISCNT, which is held outside this method.
            If CNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += CNT
            End If
            ' The reader is disposed last, after the file is closed and possibly deleted. It is
            ' still Nothing here when the query call itself failed.
            If fe_DR IsNot Nothing Then
                fe_DR.Dispose()
            End If
        End Try
        JY070221CV = True
    End Function
End Class
