' Writes a Shift_JIS CSV file from rows of table JISY08K7, chosen by year, TCD, KBN and either one
' HCD or the set of HCDs flagged SEL=1 in 保険者マスタ. JY070211CV builds the SQL text, writes a quoted
' header row, runs the query through DBJ.ExecuteSql2, and turns each result row into one CSV line.
' In that line the year goes through GetWareki2, the HCD is zero-padded, the name is looked up
' with Refer, and the remaining columns are copied in select-list order. Each line goes through
' CNM_CUT before it is written. When no data row is written the file is deleted; otherwise the row
' count is added to the shared JISCNT counter.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.IO

Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' g選択 selects the filter mode: 0 keeps only the HCD given in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every
    ''' HCD whose 保険者マスタ row has SEL=1. pPATH is the output file and is overwritten if it exists.
    ''' pﾈﾝﾄﾞ is matched as text against NENDO. pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass through Val, so
    ''' non-numeric text becomes 0. g区分 is matched against KBN. Errors surface as wrapped
    ''' exceptions, so a normal return always yields True, even when no rows matched.
    ''' </summary>
    Public Function JY070211CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal g区分 As String) As Boolean
        'CSVファイルを作成

        Dim objReader As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""
        ' Tracks whether objFile still needs closing, so the Finally block closes it only when the
        ' Try body ended before its own Close.
        Dim blnFileOpen As Boolean = False
        ' Counts the data rows written. The Finally block uses it both to decide whether to delete
        ' the file and as the amount added to JISCNT.
        Dim intREC As Integer = 0

        ' The select list is the column contract for the CSV. Each tb1_ alias is read back by name
        ' in the row loop, and the header must list the J columns in the same order the loop
        ' appends them. Adding or removing a column means changing the select list, the header and
        ' the row loop together.
        strSQL = "SELECT "
        strSQL += " tb1.TCD As tb1_TCD"
        strSQL += ",tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.HCD As tb1_HCD"
        strSQL += ",tb1.J0001 As tb1_J0001"
        strSQL += ",tb1.J0011 As tb1_J0011"
        strSQL += ",tb1.J0012 As tb1_J0012"
        strSQL += ",tb1.J0013 As tb1_J0013"
        strSQL += ",tb1.J0014 As tb1_J0014"
        strSQL += ",tb1.J0015 As tb1_J0015"
        strSQL += ",tb1.J0016 As tb1_J0016"
        strSQL += ",tb1.J0017 As tb1_J0017"
        strSQL += ",tb1.J0018 As tb1_J0018"
        strSQL += ",tb1.J0019 As tb1_J0019"
        strSQL += ",tb1.J0021 As tb1_J0021"
        strSQL += ",tb1.J0022 As tb1_J0022"
        strSQL += ",tb1.J0023 As tb1_J0023"
        strSQL += ",tb1.J0024 As tb1_J0024"
        strSQL += ",tb1.J0025 As tb1_J0025"
        strSQL += ",tb1.J0026 As tb1_J0026"
        strSQL += ",tb1.J0027 As tb1_J0027"
        strSQL += ",tb1.J0028 As tb1_J0028"
        strSQL += ",tb1.J0029 As tb1_J0029"
        strSQL += ",tb1.J0031 As tb1_J0031"
        strSQL += ",tb1.J0032 As tb1_J0032"
        strSQL += ",tb1.J0033 As tb1_J0033"
        strSQL += ",tb1.J0034 As tb1_J0034"
        strSQL += ",tb1.J0035 As tb1_J0035"
        strSQL += ",tb1.J0036 As tb1_J0036"
        strSQL += ",tb1.J0037 As tb1_J0037"
        strSQL += ",tb1.J0038 As tb1_J0038"
        strSQL += ",tb1.J0039 As tb1_J0039"
        strSQL += ",tb1.J0041 As tb1_J0041"
        strSQL += ",tb1.J0042 As tb1_J0042"
        strSQL += ",tb1.J0043 As tb1_J0043"
        strSQL += ",tb1.J0044 As tb1_J0044"
        strSQL += ",tb1.J0045 As tb1_J0045"
        strSQL += ",tb1.J0046 As tb1_J0046"
        strSQL += ",tb1.J0047 As tb1_J0047"
        strSQL += ",tb1.J0048 As tb1_J0048"
        strSQL += ",tb1.J0049 As tb1_J0049"
        strSQL += ",tb1.J0051 As tb1_J0051"
        strSQL += ",tb1.J0052 As tb1_J0052"
        strSQL += ",tb1.J0053 As tb1_J0053"
        strSQL += ",tb1.J0054 As tb1_J0054"
        strSQL += ",tb1.J0055 As tb1_J0055"
        strSQL += ",tb1.J0056 As tb1_J0056"
        strSQL += ",tb1.J0057 As tb1_J0057"
        strSQL += ",tb1.J0058 As tb1_J0058"
        strSQL += ",tb1.J0059 As tb1_J0059"
        strSQL += ",tb1.J0061 As tb1_J0061"
        strSQL += ",tb1.J0062 As tb1_J0062"
        strSQL += ",tb1.J0063 As tb1_J0063"
        strSQL += ",tb1.J0071 As tb1_J0071"
        strSQL += ",tb1.J0072 As tb1_J0072"
        strSQL += ",tb1.J0073 As tb1_J0073"
        strSQL += ",tb1.J0075 As tb1_J0075"
        strSQL += ",tb1.J0076 As tb1_J0076"
        strSQL += ",tb1.J0078 As tb1_J0078"
        strSQL += ",tb1.J0079 As tb1_J0079"
        strSQL += ",tb1.J0081 As tb1_J0081"
        strSQL += ",tb1.J0082 As tb1_J0082"
        strSQL += ",tb1.J0083 As tb1_J0083"
        strSQL += ",tb1.J0085 As tb1_J0085"
        strSQL += ",tb1.J0086 As tb1_J0086"
        strSQL += ",tb1.J0088 As tb1_J0088"
        strSQL += ",tb1.J0089 As tb1_J0089"
        strSQL += ",tb1.J0091 As tb1_J0091"
        strSQL += ",tb1.J0092 As tb1_J0092"
        strSQL += ",tb1.J0093 As tb1_J0093"
        strSQL += ",tb1.J0095 As tb1_J0095"
        strSQL += ",tb1.J0096 As tb1_J0096"
        strSQL += ",tb1.J0098 As tb1_J0098"
        strSQL += ",tb1.J0099 As tb1_J0099"
        strSQL += ",tb1.J0101 As tb1_J0101"
        strSQL += ",tb1.J0102 As tb1_J0102"
        strSQL += ",tb1.J0103 As tb1_J0103"
        strSQL += ",tb1.J0105 As tb1_J0105"
        strSQL += ",tb1.J0106 As tb1_J0106"
        strSQL += ",tb1.J0108 As tb1_J0108"
        strSQL += ",tb1.J0109 As tb1_J0109"
        strSQL += ",tb1.J0111 As tb1_J0111"
        strSQL += ",tb1.J0112 As tb1_J0112"
        strSQL += ",tb1.J0113 As tb1_J0113"
        strSQL += ",tb1.J0115 As tb1_J0115"
        strSQL += ",tb1.J0116 As tb1_J0116"
        strSQL += ",tb1.J0118 As tb1_J0118"
        strSQL += ",tb1.J0119 As tb1_J0119"
        strSQL += ",tb1.J0121 As tb1_J0121"
        strSQL += ",tb1.J0122 As tb1_J0122"
        strSQL += ",tb1.J0123 As tb1_J0123"
        strSQL += ",tb1.J0131 As tb1_J0131"
        strSQL += ",tb1.J0132 As tb1_J0132"
        strSQL += ",tb1.J0133 As tb1_J0133"
        strSQL += ",tb1.J0134 As tb1_J0134"
        strSQL += ",tb1.J0135 As tb1_J0135"
        strSQL += ",tb1.J0136 As tb1_J0136"
        strSQL += ",tb1.J0137 As tb1_J0137"
        strSQL += ",tb1.J0138 As tb1_J0138"
        strSQL += ",tb1.J0139 As tb1_J0139"
        strSQL += ",tb1.J0141 As tb1_J0141"
        strSQL += ",tb1.J0142 As tb1_J0142"
        strSQL += ",tb1.J0143 As tb1_J0143"
        strSQL += ",tb1.J0144 As tb1_J0144"
        strSQL += ",tb1.J0145 As tb1_J0145"
        strSQL += ",tb1.J0146 As tb1_J0146"
        strSQL += ",tb1.J0147 As tb1_J0147"
        strSQL += ",tb1.J0148 As tb1_J0148"
        strSQL += ",tb1.J0149 As tb1_J0149"
        strSQL += ",tb1.J0151 As tb1_J0151"
        strSQL += ",tb1.J0152 As tb1_J0152"
        strSQL += ",tb1.J0161 As tb1_J0161"
        strSQL += ",tb1.J0162 As tb1_J0162"
        strSQL += ",tb1.J0163 As tb1_J0163"
        strSQL += ",tb1.J0165 As tb1_J0165"
        strSQL += ",tb1.J0166 As tb1_J0166"
        strSQL += ",tb1.J0167 As tb1_J0167"
        strSQL += ",tb1.J0168 As tb1_J0168"
        strSQL += ",tb1.J0169 As tb1_J0169"
        strSQL += ",tb1.J0171 As tb1_J0171"
        strSQL += ",tb1.J0172 As tb1_J0172"
        strSQL += ",tb1.J0173 As tb1_J0173"
        strSQL += ",tb1.J0175 As tb1_J0175"
        strSQL += ",tb1.J0176 As tb1_J0176"
        strSQL += ",tb1.J0177 As tb1_J0177"
        strSQL += ",tb1.J0178 As tb1_J0178"
        strSQL += ",tb1.J0179 As tb1_J0179"
        strSQL += ",tb1.J0181 As tb1_J0181"
        strSQL += ",tb1.J0182 As tb1_J0182"
        strSQL += ",tb1.J0191 As tb1_J0191"
        strSQL += ",tb1.J0192 As tb1_J0192"
        strSQL += ",tb1.J0193 As tb1_J0193"
        strSQL += " from JISY08K7 As tb1 "
        ' SQL AND binds tighter than OR, so the inner test reads (HCD = given code AND g選択=0) OR
        ' (SEL=1 AND g選択=1). g選択 is pasted in as a literal. With 0 the text becomes "0=0" and
        ' "0=1", so only the single HCD passes; with 1 only HCDs whose master row has SEL=1 pass;
        ' any other value matches nothing. Text parameters are escaped by doubling single quotes,
        ' and numeric ones by Val. HCD is further limited to 300 through 887.
        strSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1)) and tb1.HCD between 300 and 887  and  KBN = '" & Replace(g区分, "'", "''") & "'"
        ' Rows come out grouped by year, then by HCD, and that is the line order of the CSV.
        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Set before any work and overwritten with True only at the very end. An exception skips
        ' that final assignment.
        JY070211CV = False
        ' Code page 932 is Japanese Shift_JIS. The Japanese header labels and names are written in
        ' that encoding.
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened with append False, so an existing file at pPATH is replaced. This runs outside
        ' the Try, so a failure to open propagates unwrapped and the Finally cleanup does not run.
        Dim objFile As New System.IO.StreamWriter(pPATH, False, myEncoding)
        blnFileOpen = True

        Try
            'ヘッダ行を作成
            Dim strCSV As String = ""
            ' The header has three fixed labels, then one quoted label per J column in the same
            ' order as the select list and the row loop. Every header label is quoted, unlike most
            ' data fields.
            strCSV += """年度"""
            strCSV += ",""保険者番号"""
            strCSV += ",""保険者名"""
            strCSV += ",""J0001"""
            strCSV += ",""J0011"""
            strCSV += ",""J0012"""
            strCSV += ",""J0013"""
            strCSV += ",""J0014"""
            strCSV += ",""J0015"""
            strCSV += ",""J0016"""
            strCSV += ",""J0017"""
            strCSV += ",""J0018"""
            strCSV += ",""J0019"""
            strCSV += ",""J0021"""
            strCSV += ",""J0022"""
            strCSV += ",""J0023"""
            strCSV += ",""J0024"""
            strCSV += ",""J0025"""
            strCSV += ",""J0026"""
            strCSV += ",""J0027"""
            strCSV += ",""J0028"""
            strCSV += ",""J0029"""
            strCSV += ",""J0031"""
            strCSV += ",""J0032"""
            strCSV += ",""J0033"""
            strCSV += ",""J0034"""
            strCSV += ",""J0035"""
            strCSV += ",""J0036"""
            strCSV += ",""J0037"""
            strCSV += ",""J0038"""
            strCSV += ",""J0039"""
            strCSV += ",""J0041"""
            strCSV += ",""J0042"""
            strCSV += ",""J0043"""
            strCSV += ",""J0044"""
            strCSV += ",""J0045"""
            strCSV += ",""J0046"""
            strCSV += ",""J0047"""
            strCSV += ",""J0048"""
            strCSV += ",""J0049"""
            strCSV += ",""J0051"""
            strCSV += ",""J0052"""
            strCSV += ",""J0053"""
            strCSV += ",""J0054"""
            strCSV += ",""J0055"""
            strCSV += ",""J0056"""
            strCSV += ",""J0057"""
            strCSV += ",""J0058"""
            strCSV += ",""J0059"""
            strCSV += ",""J0061"""
            strCSV += ",""J0062"""
            strCSV += ",""J0063"""
            strCSV += ",""J0071"""
            strCSV += ",""J0072"""
            strCSV += ",""J0073"""
            strCSV += ",""J0075"""
            strCSV += ",""J0076"""
            strCSV += ",""J0078"""
            strCSV += ",""J0079"""
            strCSV += ",""J0081"""
            strCSV += ",""J0082"""
            strCSV += ",""J0083"""
            strCSV += ",""J0085"""
            strCSV += ",""J0086"""
            strCSV += ",""J0088"""
            strCSV += ",""J0089"""
            strCSV += ",""J0091"""
            strCSV += ",""J0092"""
            strCSV += ",""J0093"""
            strCSV += ",""J0095"""
            strCSV += ",""J0096"""
            strCSV += ",""J0098"""
            strCSV += ",""J0099"""
            strCSV += ",""J0101"""
            strCSV += ",""J0102"""
            strCSV += ",""J0103"""
            strCSV += ",""J0105"""
            strCSV += ",""J0106"""
            strCSV += ",""J0108"""
            strCSV += ",""J0109"""
            strCSV += ",""J0111"""
            strCSV += ",""J0112"""
            strCSV += ",""J0113"""
            strCSV += ",""J0115"""
            strCSV += ",""J0116"""
            strCSV += ",""J0118"""
            strCSV += ",""J0119"""
            strCSV += ",""J0121"""
            strCSV += ",""J0122"""
            strCSV += ",""J0123"""
            strCSV += ",""J0131"""
            strCSV += ",""J0132"""
            strCSV += ",""J0133"""
            strCSV += ",""J0134"""
            strCSV += ",""J0135"""
            strCSV += ",""J0136"""
            strCSV += ",""J0137"""
            strCSV += ",""J0138"""
            strCSV += ",""J0139"""
            strCSV += ",""J0141"""
            strCSV += ",""J0142"""
            strCSV += ",""J0143"""
            strCSV += ",""J0144"""
            strCSV += ",""J0145"""
            strCSV += ",""J0146"""
            strCSV += ",""J0147"""
            strCSV += ",""J0148"""
            strCSV += ",""J0149"""
            strCSV += ",""J0151"""
            strCSV += ",""J0152"""
            strCSV += ",""J0161"""
            strCSV += ",""J0162"""
            strCSV += ",""J0163"""
            strCSV += ",""J0165"""
            strCSV += ",""J0166"""
            strCSV += ",""J0167"""
            strCSV += ",""J0168"""
            strCSV += ",""J0169"""
            strCSV += ",""J0171"""
            strCSV += ",""J0172"""
            strCSV += ",""J0173"""
            strCSV += ",""J0175"""
            strCSV += ",""J0176"""
            strCSV += ",""J0177"""
            strCSV += ",""J0178"""
            strCSV += ",""J0179"""
            strCSV += ",""J0181"""
            strCSV += ",""J0182"""
            strCSV += ",""J0191"""
            strCSV += ",""J0192"""
            strCSV += ",""J0193"""
            ' The header is written before the query runs, so the file exists even if the query
            ' fails. The Finally block then removes it because intREC is still 0.
            objFile.WriteLine(strCSV)

            ' The reader is held in the outer variable so the Finally block can dispose it even if
            ' reading fails midway.
            objReader = DBJ.ExecuteSql2(strSQL, -1)

            ' With no rows nothing follows the header, intREC stays 0, and the file is deleted in
            ' the Finally block.
            If objReader.HasRows Then
                While (objReader.Read)

                    strOUT = ""
                    ' The year is the only field passed through GetWareki2, using the format
                    ' string shown. The result is wrapped in double quotes without doubling any
                    ' quotes inside it.
                    strOUT += """" & GetWareki2(objReader!tb1_NENDO, "ggJJ年度") & """"
                    ' HCD is written unquoted and padded to three digits through Val and the "000"
                    ' format, for example 312 becomes "312". Since the query limits HCD to 300
                    ' through 887, the padding only shows if that range changes.
                    strOUT += "," & Val(objReader!tb1_HCD).ToString("000")
                    ' Looks up HNM in 保険者マスタ for this row's TCD and HCD through Refer, calling it
                    ' once for the emptiness test and again for the value. A non-empty name is
                    ' quoted with embedded double quotes doubled, so A"B becomes "A""B". An empty
                    ' result leaves the field empty and unquoted.
                    strOUT += "," & If(Refer("保険者マスタ", "HNM", "" & "TCD=" & objReader!tb1_TCD & " AND " & "HCD" & "=" & objReader!tb1_HCD) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "" & "TCD=" & objReader!tb1_TCD & " AND " & "HCD" & "=" & objReader!tb1_HCD), """", """""") & """", "")
                    ' Truncates to eight decimals rather than rounding. For example, 1.234567899 ×
                    ' 100000000 = 123456789.9, Fix gives 123456789, and dividing back gives
                    ' 1.23456789. Fix cuts toward zero, so -0.123456789 becomes -0.12345678.
                    ' Decimal.Parse throws on text that is not a number, and the Catch wraps that
                    ' error.
                    strOUT += "," & (Fix((Decimal.Parse(objReader!tb1_J0001) * 100000000)) / 100000000).ToString("0.00000000")
                    ' These columns are copied as they are and unquoted. Appending an empty string
                    ' turns a database null into an empty field. Values containing commas or
                    ' quotes are not escaped here, so the field count of a line depends on the
                    ' data.
                    strOUT += "," & objReader!tb1_J0011 & ""
                    strOUT += "," & objReader!tb1_J0012 & ""
                    strOUT += "," & objReader!tb1_J0013 & ""
                    strOUT += "," & objReader!tb1_J0014 & ""
                    strOUT += "," & objReader!tb1_J0015 & ""
                    strOUT += "," & objReader!tb1_J0016 & ""
                    strOUT += "," & objReader!tb1_J0017 & ""
                    strOUT += "," & objReader!tb1_J0018 & ""
                    strOUT += "," & objReader!tb1_J0019 & ""
                    strOUT += "," & objReader!tb1_J0021 & ""
                    strOUT += "," & objReader!tb1_J0022 & ""
                    strOUT += "," & objReader!tb1_J0023 & ""
                    strOUT += "," & objReader!tb1_J0024 & ""
                    strOUT += "," & objReader!tb1_J0025 & ""
                    strOUT += "," & objReader!tb1_J0026 & ""
                    strOUT += "," & objReader!tb1_J0027 & ""
                    strOUT += "," & objReader!tb1_J0028 & ""
                    strOUT += "," & objReader!tb1_J0029 & ""
                    strOUT += "," & objReader!tb1_J0031 & ""
                    strOUT += "," & objReader!tb1_J0032 & ""
                    strOUT += "," & objReader!tb1_J0033 & ""
                    strOUT += "," & objReader!tb1_J0034 & ""
                    strOUT += "," & objReader!tb1_J0035 & ""
                    strOUT += "," & objReader!tb1_J0036 & ""
                    strOUT += "," & objReader!tb1_J0037 & ""
                    strOUT += "," & objReader!tb1_J0038 & ""
                    strOUT += "," & objReader!tb1_J0039 & ""
                    strOUT += "," & objReader!tb1_J0041 & ""
                    strOUT += "," & objReader!tb1_J0042 & ""
                    strOUT += "," & objReader!tb1_J0043 & ""
                    strOUT += "," & objReader!tb1_J0044 & ""
                    strOUT += "," & objReader!tb1_J0045 & ""
                    strOUT += "," & objReader!tb1_J0046 & ""
                    strOUT += "," & objReader!tb1_J0047 & ""
                    strOUT += "," & objReader!tb1_J0048 & ""
                    strOUT += "," & objReader!tb1_J0049 & ""
                    strOUT += "," & objReader!tb1_J0051 & ""
                    strOUT += "," & objReader!tb1_J0052 & ""
                    strOUT += "," & objReader!tb1_J0053 & ""
                    strOUT += "," & objReader!tb1_J0054 & ""
                    strOUT += "," & objReader!tb1_J0055 & ""
                    strOUT += "," & objReader!tb1_J0056 & ""
                    strOUT += "," & objReader!tb1_J0057 & ""
                    strOUT += "," & objReader!tb1_J0058 & ""
                    strOUT += "," & objReader!tb1_J0059 & ""
                    strOUT += "," & objReader!tb1_J0061 & ""
                    strOUT += "," & objReader!tb1_J0062 & ""
                    strOUT += "," & objReader!tb1_J0063 & ""
                    strOUT += "," & objReader!tb1_J0071 & ""
                    strOUT += "," & objReader!tb1_J0072 & ""
                    strOUT += "," & objReader!tb1_J0073 & ""
                    strOUT += "," & objReader!tb1_J0075 & ""
                    strOUT += "," & objReader!tb1_J0076 & ""
                    strOUT += "," & objReader!tb1_J0078 & ""
                    strOUT += "," & objReader!tb1_J0079 & ""
                    strOUT += "," & objReader!tb1_J0081 & ""
                    strOUT += "," & objReader!tb1_J0082 & ""
                    strOUT += "," & objReader!tb1_J0083 & ""
                    strOUT += "," & objReader!tb1_J0085 & ""
                    strOUT += "," & objReader!tb1_J0086 & ""
                    strOUT += "," & objReader!tb1_J0088 & ""
                    strOUT += "," & objReader!tb1_J0089 & ""
                    strOUT += "," & objReader!tb1_J0091 & ""
                    strOUT += "," & objReader!tb1_J0092 & ""
                    strOUT += "," & objReader!tb1_J0093 & ""
                    strOUT += "," & objReader!tb1_J0095 & ""
                    strOUT += "," & objReader!tb1_J0096 & ""
                    strOUT += "," & objReader!tb1_J0098 & ""
                    strOUT += "," & objReader!tb1_J0099 & ""
                    strOUT += "," & objReader!tb1_J0101 & ""
                    strOUT += "," & objReader!tb1_J0102 & ""
                    strOUT += "," & objReader!tb1_J0103 & ""
                    strOUT += "," & objReader!tb1_J0105 & ""
                    strOUT += "," & objReader!tb1_J0106 & ""
                    strOUT += "," & objReader!tb1_J0108 & ""
                    strOUT += "," & objReader!tb1_J0109 & ""
                    strOUT += "," & objReader!tb1_J0111 & ""
                    strOUT += "," & objReader!tb1_J0112 & ""
                    strOUT += "," & objReader!tb1_J0113 & ""
                    strOUT += "," & objReader!tb1_J0115 & ""
                    strOUT += "," & objReader!tb1_J0116 & ""
                    strOUT += "," & objReader!tb1_J0118 & ""
                    strOUT += "," & objReader!tb1_J0119 & ""
                    strOUT += "," & objReader!tb1_J0121 & ""
                    strOUT += "," & objReader!tb1_J0122 & ""
                    strOUT += "," & objReader!tb1_J0123 & ""
                    strOUT += "," & objReader!tb1_J0131 & ""
                    strOUT += "," & objReader!tb1_J0132 & ""
                    strOUT += "," & objReader!tb1_J0133 & ""
                    strOUT += "," & objReader!tb1_J0134 & ""
                    strOUT += "," & objReader!tb1_J0135 & ""
                    strOUT += "," & objReader!tb1_J0136 & ""
                    strOUT += "," & objReader!tb1_J0137 & ""
                    strOUT += "," & objReader!tb1_J0138 & ""
                    strOUT += "," & objReader!tb1_J0139 & ""
                    strOUT += "," & objReader!tb1_J0141 & ""
                    strOUT += "," & objReader!tb1_J0142 & ""
                    strOUT += "," & objReader!tb1_J0143 & ""
                    strOUT += "," & objReader!tb1_J0144 & ""
                    strOUT += "," & objReader!tb1_J0145 & ""
                    strOUT += "," & objReader!tb1_J0146 & ""
                    strOUT += "," & objReader!tb1_J0147 & ""
                    strOUT += "," & objReader!tb1_J0148 & ""
                    strOUT += "," & objReader!tb1_J0149 & ""
                    strOUT += "," & objReader!tb1_J0151 & ""
                    strOUT += "," & objReader!tb1_J0152 & ""
                    strOUT += "," & objReader!tb1_J0161 & ""
                    strOUT += "," & objReader!tb1_J0162 & ""
                    strOUT += "," & objReader!tb1_J0163 & ""
                    strOUT += "," & objReader!tb1_J0165 & ""
                    strOUT += "," & objReader!tb1_J0166 & ""
                    strOUT += "," & objReader!tb1_J0167 & ""
                    strOUT += "," & objReader!tb1_J0168 & ""
                    strOUT += "," & objReader!tb1_J0169 & ""
                    strOUT += "," & objReader!tb1_J0171 & ""
                    strOUT += "," & objReader!tb1_J0172 & ""
                    strOUT += "," & objReader!tb1_J0173 & ""
                    strOUT += "," & objReader!tb1_J0175 & ""
                    strOUT += "," & objReader!tb1_J0176 & ""
                    strOUT += "," & objReader!tb1_J0177 & ""
                    strOUT += "," & objReader!tb1_J0178 & ""
                    strOUT += "," & objReader!tb1_J0179 & ""
                    strOUT += "," & objReader!tb1_J0181 & ""
                    strOUT += "," & objReader!tb1_J0182 & ""
                    strOUT += "," & objReader!tb1_J0191 & ""
                    strOUT += "," & objReader!tb1_J0192 & ""
                    ' The last column gets the same eight-decimal truncation as J0001, so both
                    ' ends of the row share that format.
                    strOUT += "," & (Fix((Decimal.Parse(objReader!tb1_J0193) * 100000000)) / 100000000).ToString("0.00000000")
                    ' The assembled line passes through CNM_CUT before writing, so the file holds
                    ' CNM_CUT's result rather than strOUT itself.
                    objFile.WriteLine(CNM_CUT(strOUT))
                    ' Counted only after the line has been written, so a row that throws while
                    ' being built is not counted.
                    intREC += 1
                End While
            End If
            ' Closing inside the Try flushes the writer on success. Clearing blnFileOpen stops the
            ' Finally block from closing it a second time.
            objFile.Close()
            blnFileOpen = False
        Catch ex As Exception
            ' Prefixes the message with the function name and keeps the original as the inner
            ' exception. The Finally block still runs before this propagates to the caller.
            Throw New Exception("JY070211CV " + ex.Message, ex)
        Finally
            ' blnFileOpen is still True here only when an exception interrupted the Try, so the
            ' partly written file is released before the delete check below.
            If blnFileOpen = True Then
                objFile.Close()
            End If
            ' With zero data rows the header-only file is removed, so a missing file means no
            ' matching data. Otherwise the count is added to JISCNT, which accumulates across
            ' calls. This also happens when an exception stopped the loop after some rows were
            ' written, and in that case the partial file is kept. When intREC is 0 and the file is
            ' already gone, the Else branch adds 0.
            If intREC = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + intREC
            End If
            ' Disposed last, after the file decision, whether or not reading succeeded.
            If Not objReader Is Nothing Then objReader.Dispose()
        End Try

        ' Reached only when nothing threw, including the zero-row case where the file was deleted.
        JY070211CV = True
    End Function
End Class
