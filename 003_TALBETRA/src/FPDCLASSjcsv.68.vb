' Exports rows of table JISY0822 for one year and one TCD to a CSV file encoded with code page 932
' (Shift_JIS), writing a fixed header line and then one line per row. The SELECT list, the header
' and the per-row line builder walk the same columns in the same order, so they must be edited
' together. Rows come from DBJ.ExecuteSql2, each insurer name is looked up through Refer, and each
' data line passes through CNM_CUT before it is written. The number of data lines is added to the
' shared counter JISCNT, and a file that ends up with no data lines is deleted.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.IO.Directory
Imports System.Text
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports Microsoft.Reporting.WebForms

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes the CSV to pPATH and returns True when it completes; any exception inside the Try is
    ''' rethrown with the method name prefixed, so callers see either True or an exception and never
    ''' False. g選択 picks the filter: 0 exports only the HCD given in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 exports every
    ''' HCD whose 保険者マスタ row has SEL=1, and any other value matches no rows.
    ''' </summary>
    Public Function JY07025CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim cmdODB As OdbcCommand
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened and
        ' needs disposing.
        Dim dr2 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim line As String = ""
        ' True only while the StreamWriter is open and not yet closed by the normal path, so
        ' Finally closes it exactly once on the error path.
        Dim CSV_OPEN_FLG As Boolean = False
        ' Counts data lines actually written; the Finally block uses it to decide between deleting
        ' the file and adding to JISCNT.
        Dim NN As Integer = 0
        ' Every J column is aliased with a tb1_ prefix, and the reader loop below fetches values
        ' by these aliases. Adding or removing a column means matching edits here, in the header
        ' and in the row builder.
        strSQL = "SELECT "
        strSQL &= " tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.HCD As tb1_HCD"
        strSQL &= ",tb1.J0001 As tb1_J0001"
        strSQL &= ",tb1.J0011 As tb1_J0011"
        strSQL &= ",tb1.J0012 As tb1_J0012"
        strSQL &= ",tb1.J0013 As tb1_J0013"
        strSQL &= ",tb1.J0015 As tb1_J0015"
        strSQL &= ",tb1.J0016 As tb1_J0016"
        strSQL &= ",tb1.J0017 As tb1_J0017"
        strSQL &= ",tb1.J0018 As tb1_J0018"
        strSQL &= ",tb1.J0019 As tb1_J0019"
        strSQL &= ",tb1.J0021 As tb1_J0021"
        strSQL &= ",tb1.J0022 As tb1_J0022"
        strSQL &= ",tb1.J0023 As tb1_J0023"
        strSQL &= ",tb1.J0025 As tb1_J0025"
        strSQL &= ",tb1.J0026 As tb1_J0026"
        strSQL &= ",tb1.J0027 As tb1_J0027"
        strSQL &= ",tb1.J0028 As tb1_J0028"
        strSQL &= ",tb1.J0029 As tb1_J0029"
        strSQL &= ",tb1.J0031 As tb1_J0031"
        strSQL &= ",tb1.J0032 As tb1_J0032"
        strSQL &= ",tb1.J0033 As tb1_J0033"
        strSQL &= ",tb1.J0035 As tb1_J0035"
        strSQL &= ",tb1.J0036 As tb1_J0036"
        strSQL &= ",tb1.J0037 As tb1_J0037"
        strSQL &= ",tb1.J0038 As tb1_J0038"
        strSQL &= ",tb1.J0039 As tb1_J0039"
        strSQL &= ",tb1.J0041 As tb1_J0041"
        strSQL &= ",tb1.J0042 As tb1_J0042"
        strSQL &= ",tb1.J0043 As tb1_J0043"
        strSQL &= ",tb1.J0045 As tb1_J0045"
        strSQL &= ",tb1.J0046 As tb1_J0046"
        strSQL &= ",tb1.J0047 As tb1_J0047"
        strSQL &= ",tb1.J0048 As tb1_J0048"
        strSQL &= ",tb1.J0049 As tb1_J0049"
        strSQL &= ",tb1.J0051 As tb1_J0051"
        strSQL &= ",tb1.J0052 As tb1_J0052"
        strSQL &= ",tb1.J0053 As tb1_J0053"
        strSQL &= ",tb1.J0055 As tb1_J0055"
        strSQL &= ",tb1.J0056 As tb1_J0056"
        strSQL &= ",tb1.J0057 As tb1_J0057"
        strSQL &= ",tb1.J0058 As tb1_J0058"
        strSQL &= ",tb1.J0059 As tb1_J0059"
        strSQL &= ",tb1.J0061 As tb1_J0061"
        strSQL &= ",tb1.J0062 As tb1_J0062"
        strSQL &= ",tb1.J0071 As tb1_J0071"
        strSQL &= ",tb1.J0072 As tb1_J0072"
        strSQL &= ",tb1.J0073 As tb1_J0073"
        strSQL &= ",tb1.J0075 As tb1_J0075"
        strSQL &= ",tb1.J0076 As tb1_J0076"
        strSQL &= ",tb1.J0078 As tb1_J0078"
        strSQL &= ",tb1.J0079 As tb1_J0079"
        strSQL &= ",tb1.J0081 As tb1_J0081"
        strSQL &= ",tb1.J0082 As tb1_J0082"
        strSQL &= ",tb1.J0083 As tb1_J0083"
        strSQL &= ",tb1.J0085 As tb1_J0085"
        strSQL &= ",tb1.J0086 As tb1_J0086"
        strSQL &= ",tb1.J0088 As tb1_J0088"
        strSQL &= ",tb1.J0089 As tb1_J0089"
        strSQL &= ",tb1.J0091 As tb1_J0091"
        strSQL &= ",tb1.J0092 As tb1_J0092"
        strSQL &= ",tb1.J0093 As tb1_J0093"
        strSQL &= ",tb1.J0095 As tb1_J0095"
        strSQL &= ",tb1.J0096 As tb1_J0096"
        strSQL &= ",tb1.J0098 As tb1_J0098"
        strSQL &= ",tb1.J0099 As tb1_J0099"
        strSQL &= ",tb1.J0101 As tb1_J0101"
        strSQL &= ",tb1.J0102 As tb1_J0102"
        strSQL &= ",tb1.J0103 As tb1_J0103"
        strSQL &= ",tb1.J0105 As tb1_J0105"
        strSQL &= ",tb1.J0106 As tb1_J0106"
        strSQL &= ",tb1.J0108 As tb1_J0108"
        strSQL &= ",tb1.J0109 As tb1_J0109"
        strSQL &= ",tb1.J0111 As tb1_J0111"
        strSQL &= ",tb1.J0112 As tb1_J0112"
        strSQL &= ",tb1.J0113 As tb1_J0113"
        strSQL &= ",tb1.J0115 As tb1_J0115"
        strSQL &= ",tb1.J0116 As tb1_J0116"
        strSQL &= ",tb1.J0118 As tb1_J0118"
        strSQL &= ",tb1.J0119 As tb1_J0119"
        strSQL &= ",tb1.J0121 As tb1_J0121"
        strSQL &= ",tb1.J0122 As tb1_J0122"
        strSQL &= ",tb1.J0131 As tb1_J0131"
        strSQL &= ",tb1.J0132 As tb1_J0132"
        strSQL &= ",tb1.J0133 As tb1_J0133"
        strSQL &= ",tb1.J0135 As tb1_J0135"
        strSQL &= ",tb1.J0136 As tb1_J0136"
        strSQL &= ",tb1.J0137 As tb1_J0137"
        strSQL &= ",tb1.J0138 As tb1_J0138"
        strSQL &= ",tb1.J0139 As tb1_J0139"
        strSQL &= ",tb1.J0141 As tb1_J0141"
        strSQL &= ",tb1.J0142 As tb1_J0142"
        strSQL &= ",tb1.J0143 As tb1_J0143"
        strSQL &= ",tb1.J0145 As tb1_J0145"
        strSQL &= ",tb1.J0146 As tb1_J0146"
        strSQL &= ",tb1.J0147 As tb1_J0147"
        strSQL &= ",tb1.J0148 As tb1_J0148"
        strSQL &= ",tb1.J0149 As tb1_J0149"
        strSQL &= ",tb1.J0151 As tb1_J0151"
        strSQL &= ",tb1.J0152 As tb1_J0152"
        strSQL &= ",tb1.J0161 As tb1_J0161"
        strSQL &= ",tb1.J0162 As tb1_J0162"
        strSQL &= ",tb1.J0163 As tb1_J0163"
        strSQL &= ",tb1.J0165 As tb1_J0165"
        strSQL &= ",tb1.J0166 As tb1_J0166"
        strSQL &= ",tb1.J0167 As tb1_J0167"
        strSQL &= ",tb1.J0168 As tb1_J0168"
        strSQL &= ",tb1.J0169 As tb1_J0169"
        strSQL &= ",tb1.J0171 As tb1_J0171"
        strSQL &= ",tb1.J0172 As tb1_J0172"
        strSQL &= ",tb1.J0173 As tb1_J0173"
        strSQL &= ",tb1.J0175 As tb1_J0175"
        strSQL &= ",tb1.J0176 As tb1_J0176"
        strSQL &= ",tb1.J0177 As tb1_J0177"
        strSQL &= ",tb1.J0178 As tb1_J0178"
        strSQL &= ",tb1.J0179 As tb1_J0179"
        strSQL &= ",tb1.J0181 As tb1_J0181"
        strSQL &= ",tb1.J0182 As tb1_J0182"
        strSQL &= ",tb1.J0191 As tb1_J0191"
        strSQL &= ",tb1.J0192 As tb1_J0192"
        strSQL &= ",tb1.J0193 As tb1_J0193"
        strSQL &= " from JISY0822 As tb1 "
        ' pﾈﾝﾄﾞ is quoted with its apostrophes doubled, while TCD and HCD go through Val, so
        ' non-numeric text becomes 0. The selector is compared as a literal: with g選択=0 and
        ' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ="12" the first branch reads "tb1.HCD=12 and 0=0". With g選択=1 it reads
        ' "0=1", so only the subquery branch can match, and a missing master row yields NULL,
        ' which excludes the row. Both modes are limited to HCD 1 through 299.
        strSQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & " " & " and" & " " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and" & " " & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and" & " " & g選択 & "=0 or " & " " & "(select SEL from 保険者マスタ where TCD=tb1.TCD " & " " & " and" & " " & " HCD=tb1.HCD)=1" & " " & " and" & " " & g選択 & "=1))" & " " & "and tb1.HCD between 001 and 299 "
        ' Output order is year, then HCD, both ascending.
        strSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Initial result; it is only replaced by True after the Try block finishes without an
        ' exception.
        JY07025CV = False
        ' Code page 932 is Shift_JIS, which the Japanese header labels and insurer names are
        ' written in.
        Dim iEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Passing False for append truncates any existing file at pPATH. This line is outside the
        ' Try, so a failure to open the file propagates unwrapped and skips the Finally cleanup.
        Dim cFile As New System.IO.StreamWriter(pPATH, False, iEncoding)
        CSV_OPEN_FLG = True
        Try
            Dim buf As String = ""
            ' The header quotes every label, while data lines quote only the year and the name
            ' fields. The first three labels stand for NENDO, HCD and the looked-up name, and the
            ' rest repeat the J column codes in SELECT order.
            buf &= """年度"""
            buf &= ",""保険者番号"""
            buf &= ",""保険者名"""
            buf &= ",""J0001"""
            buf &= ",""J0011"""
            buf &= ",""J0012"""
            buf &= ",""J0013"""
            buf &= ",""J0015"""
            buf &= ",""J0016"""
            buf &= ",""J0017"""
            buf &= ",""J0018"""
            buf &= ",""J0019"""
            buf &= ",""J0021"""
            buf &= ",""J0022"""
            buf &= ",""J0023"""
            buf &= ",""J0025"""
            buf &= ",""J0026"""
            buf &= ",""J0027"""
            buf &= ",""J0028"""
            buf &= ",""J0029"""
            buf &= ",""J0031"""
            buf &= ",""J0032"""
            buf &= ",""J0033"""
            buf &= ",""J0035"""
            buf &= ",""J0036"""
            buf &= ",""J0037"""
            buf &= ",""J0038"""
            buf &= ",""J0039"""
            buf &= ",""J0041"""
            buf &= ",""J0042"""
            buf &= ",""J0043"""
            buf &= ",""J0045"""
            buf &= ",""J0046"""
            buf &= ",""J0047"""
            buf &= ",""J0048"""
            buf &= ",""J0049"""
            buf &= ",""J0051"""
            buf &= ",""J0052"""
            buf &= ",""J0053"""
            buf &= ",""J0055"""
            buf &= ",""J0056"""
            buf &= ",""J0057"""
            buf &= ",""J0058"""
            buf &= ",""J0059"""
            buf &= ",""J0061"""
            buf &= ",""J0062"""
            buf &= ",""J0071"""
            buf &= ",""J0072"""
            buf &= ",""J0073"""
            buf &= ",""J0075"""
            buf &= ",""J0076"""
            buf &= ",""J0078"""
            buf &= ",""J0079"""
            buf &= ",""J0081"""
            buf &= ",""J0082"""
            buf &= ",""J0083"""
            buf &= ",""J0085"""
            buf &= ",""J0086"""
            buf &= ",""J0088"""
            buf &= ",""J0089"""
            buf &= ",""J0091"""
            buf &= ",""J0092"""
            buf &= ",""J0093"""
            buf &= ",""J0095"""
            buf &= ",""J0096"""
            buf &= ",""J0098"""
            buf &= ",""J0099"""
            buf &= ",""J0101"""
            buf &= ",""J0102"""
            buf &= ",""J0103"""
            buf &= ",""J0105"""
            buf &= ",""J0106"""
            buf &= ",""J0108"""
            buf &= ",""J0109"""
            buf &= ",""J0111"""
            buf &= ",""J0112"""
            buf &= ",""J0113"""
            buf &= ",""J0115"""
            buf &= ",""J0116"""
            buf &= ",""J0118"""
            buf &= ",""J0119"""
            buf &= ",""J0121"""
            buf &= ",""J0122"""
            buf &= ",""J0131"""
            buf &= ",""J0132"""
            buf &= ",""J0133"""
            buf &= ",""J0135"""
            buf &= ",""J0136"""
            buf &= ",""J0137"""
            buf &= ",""J0138"""
            buf &= ",""J0139"""
            buf &= ",""J0141"""
            buf &= ",""J0142"""
            buf &= ",""J0143"""
            buf &= ",""J0145"""
            buf &= ",""J0146"""
            buf &= ",""J0147"""
            buf &= ",""J0148"""
            buf &= ",""J0149"""
            buf &= ",""J0151"""
            buf &= ",""J0152"""
            buf &= ",""J0161"""
            buf &= ",""J0162"""
            buf &= ",""J0163"""
            buf &= ",""J0165"""
            buf &= ",""J0166"""
            buf &= ",""J0167"""
            buf &= ",""J0168"""
            buf &= ",""J0169"""
            buf &= ",""J0171"""
            buf &= ",""J0172"""
            buf &= ",""J0173"""
            buf &= ",""J0175"""
            buf &= ",""J0176"""
            buf &= ",""J0177"""
            buf &= ",""J0178"""
            buf &= ",""J0179"""
            buf &= ",""J0181"""
            buf &= ",""J0182"""
            buf &= ",""J0191"""
            buf &= ",""J0192"""
            buf &= ",""J0193"""
            ' The header is written as-is and does not pass through CNM_CUT, unlike the data
            ' lines.
            cFile.WriteLine(buf)
            ' The reader is stored in dr2 before any row is read, so Finally can dispose it even
            ' if the loop throws.
            dr2 = DBJ.ExecuteSql2(strSQL, -1)
            ' With no rows, only the header is in the file and NN stays 0, so Finally deletes it.
            If dr2.HasRows = True Then
                While dr2.Read
                    line = ""
                    ' The year value is converted by GetWareki2 using the pattern "ggJJ年度" and
                    ' wrapped in double quotes.
                    line &= """" & GetWareki2(CStr(dr2.Item("tb1_NENDO")), "ggJJ年度") & """"
                    ' HCD is left-padded to three digits and not quoted, for example 7 becomes
                    ' "007" and 123 stays "123".
                    line &= "," & Val(dr2.Item("tb1_HCD")).ToString("000")
                    ' Refer runs twice with the same condition, once to test and once to fetch. A
                    ' non-empty name is quoted with embedded quotes doubled, so a"b becomes
                    ' "a""b"; an empty result leaves the field empty and unquoted.
                    line &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dr2.Item("tb1_TCD") & " AND " & "HCD" & "=" & dr2.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & dr2.Item("tb1_TCD") & " AND " & "HCD" & "=" & dr2.Item("tb1_HCD")), """", """""") & """", "")
                    ' Truncates J0001 toward zero to eight decimals and always prints eight
                    ' places. For example, 1.234567891 times 10^8 is 123456789.1, Fix gives
                    ' 123456789, and dividing back gives "1.23456789". A negative value such as
                    ' -0.123456789 becomes "-0.12345678", not "-0.12345679". The value goes
                    ' through CStr and Decimal.Parse, so it must be text that Decimal.Parse
                    ' accepts.
                    line &= "," & (Fix(Decimal.Parse(CStr(dr2.Item("tb1_J0001"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' Columns J0011 through J0192 are appended in their default string form, with
                    ' no quoting, escaping or number formatting.
                    line &= "," & dr2.Item("tb1_J0011")
                    line &= "," & dr2.Item("tb1_J0012")
                    line &= "," & dr2.Item("tb1_J0013")
                    line &= "," & dr2.Item("tb1_J0015")
                    line &= "," & dr2.Item("tb1_J0016")
                    line &= "," & dr2.Item("tb1_J0017")
                    line &= "," & dr2.Item("tb1_J0018")
                    line &= "," & dr2.Item("tb1_J0019")
                    line &= "," & dr2.Item("tb1_J0021")
                    line &= "," & dr2.Item("tb1_J0022")
                    line &= "," & dr2.Item("tb1_J0023")
                    line &= "," & dr2.Item("tb1_J0025")
                    line &= "," & dr2.Item("tb1_J0026")
                    line &= "," & dr2.Item("tb1_J0027")
                    line &= "," & dr2.Item("tb1_J0028")
                    line &= "," & dr2.Item("tb1_J0029")
                    line &= "," & dr2.Item("tb1_J0031")
                    line &= "," & dr2.Item("tb1_J0032")
                    line &= "," & dr2.Item("tb1_J0033")
                    line &= "," & dr2.Item("tb1_J0035")
                    line &= "," & dr2.Item("tb1_J0036")
                    line &= "," & dr2.Item("tb1_J0037")
                    line &= "," & dr2.Item("tb1_J0038")
                    line &= "," & dr2.Item("tb1_J0039")
                    line &= "," & dr2.Item("tb1_J0041")
                    line &= "," & dr2.Item("tb1_J0042")
                    line &= "," & dr2.Item("tb1_J0043")
                    line &= "," & dr2.Item("tb1_J0045")
                    line &= "," & dr2.Item("tb1_J0046")
                    line &= "," & dr2.Item("tb1_J0047")
                    line &= "," & dr2.Item("tb1_J0048")
                    line &= "," & dr2.Item("tb1_J0049")
                    line &= "," & dr2.Item("tb1_J0051")
                    line &= "," & dr2.Item("tb1_J0052")
                    line &= "," & dr2.Item("tb1_J0053")
                    line &= "," & dr2.Item("tb1_J0055")
                    line &= "," & dr2.Item("tb1_J0056")
                    line &= "," & dr2.Item("tb1_J0057")
                    line &= "," & dr2.Item("tb1_J0058")
                    line &= "," & dr2.Item("tb1_J0059")
                    line &= "," & dr2.Item("tb1_J0061")
                    line &= "," & dr2.Item("tb1_J0062")
                    line &= "," & dr2.Item("tb1_J0071")
                    line &= "," & dr2.Item("tb1_J0072")
                    line &= "," & dr2.Item("tb1_J0073")
                    line &= "," & dr2.Item("tb1_J0075")
                    line &= "," & dr2.Item("tb1_J0076")
                    line &= "," & dr2.Item("tb1_J0078")
                    line &= "," & dr2.Item("tb1_J0079")
                    line &= "," & dr2.Item("tb1_J0081")
                    line &= "," & dr2.Item("tb1_J0082")
                    line &= "," & dr2.Item("tb1_J0083")
                    line &= "," & dr2.Item("tb1_J0085")
                    line &= "," & dr2.Item("tb1_J0086")
                    line &= "," & dr2.Item("tb1_J0088")
                    line &= "," & dr2.Item("tb1_J0089")
                    line &= "," & dr2.Item("tb1_J0091")
                    line &= "," & dr2.Item("tb1_J0092")
                    line &= "," & dr2.Item("tb1_J0093")
                    line &= "," & dr2.Item("tb1_J0095")
                    line &= "," & dr2.Item("tb1_J0096")
                    line &= "," & dr2.Item("tb1_J0098")
                    line &= "," & dr2.Item("tb1_J0099")
                    line &= "," & dr2.Item("tb1_J0101")
                    line &= "," & dr2.Item("tb1_J0102")
                    line &= "," & dr2.Item("tb1_J0103")
                    line &= "," & dr2.Item("tb1_J0105")
                    line &= "," & dr2.Item("tb1_J0106")
                    line &= "," & dr2.Item("tb1_J0108")
                    line &= "," & dr2.Item("tb1_J0109")
                    line &= "," & dr2.Item("tb1_J0111")
                    line &= "," & dr2.Item("tb1_J0112")
                    line &= "," & dr2.Item("tb1_J0113")
                    line &= "," & dr2.Item("tb1_J0115")
                    line &= "," & dr2.Item("tb1_J0116")
                    line &= "," & dr2.Item("tb1_J0118")
                    line &= "," & dr2.Item("tb1_J0119")
                    line &= "," & dr2.Item("tb1_J0121")
                    line &= "," & dr2.Item("tb1_J0122")
                    line &= "," & dr2.Item("tb1_J0131")
                    line &= "," & dr2.Item("tb1_J0132")
                    line &= "," & dr2.Item("tb1_J0133")
                    line &= "," & dr2.Item("tb1_J0135")
                    line &= "," & dr2.Item("tb1_J0136")
                    line &= "," & dr2.Item("tb1_J0137")
                    line &= "," & dr2.Item("tb1_J0138")
                    line &= "," & dr2.Item("tb1_J0139")
                    line &= "," & dr2.Item("tb1_J0141")
                    line &= "," & dr2.Item("tb1_J0142")
                    line &= "," & dr2.Item("tb1_J0143")
                    line &= "," & dr2.Item("tb1_J0145")
                    line &= "," & dr2.Item("tb1_J0146")
                    line &= "," & dr2.Item("tb1_J0147")
                    line &= "," & dr2.Item("tb1_J0148")
                    line &= "," & dr2.Item("tb1_J0149")
                    line &= "," & dr2.Item("tb1_J0151")
                    line &= "," & dr2.Item("tb1_J0152")
                    line &= "," & dr2.Item("tb1_J0161")
                    line &= "," & dr2.Item("tb1_J0162")
                    line &= "," & dr2.Item("tb1_J0163")
                    line &= "," & dr2.Item("tb1_J0165")
                    line &= "," & dr2.Item("tb1_J0166")
                    line &= "," & dr2.Item("tb1_J0167")
                    line &= "," & dr2.Item("tb1_J0168")
                    line &= "," & dr2.Item("tb1_J0169")
                    line &= "," & dr2.Item("tb1_J0171")
                    line &= "," & dr2.Item("tb1_J0172")
                    line &= "," & dr2.Item("tb1_J0173")
                    line &= "," & dr2.Item("tb1_J0175")
                    line &= "," & dr2.Item("tb1_J0176")
                    line &= "," & dr2.Item("tb1_J0177")
                    line &= "," & dr2.Item("tb1_J0178")
                    line &= "," & dr2.Item("tb1_J0179")
                    line &= "," & dr2.Item("tb1_J0181")
                    line &= "," & dr2.Item("tb1_J0182")
                    line &= "," & dr2.Item("tb1_J0191")
                    line &= "," & dr2.Item("tb1_J0192")
                    ' J0193 gets the same eight-decimal truncation toward zero as J0001.
                    line &= "," & (Fix(Decimal.Parse(CStr(dr2.Item("tb1_J0193"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' Each data line passes through CNM_CUT before it is written.
                    cFile.WriteLine(CNM_CUT(line))
                    ' Incremented only after the line is written, so a row that throws while being
                    ' built is not counted.
                    NN += 1
                End While
            End If
            ' Closing here and clearing the flag on the next line stops Finally from closing the
            ' writer a second time.
            cFile.Close()
            CSV_OPEN_FLG = False
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException.
            Throw New Exception("JY07025CV " & ex.Message(), ex)
        Finally
            ' Reached with the flag still set only when an exception interrupted the Try, so the
            ' file handle is released before the file may be deleted.
            If CSV_OPEN_FLG = True Then
                cFile.Close()
            End If
            ' If no data line was written, the header-only file is removed. If an exception struck
            ' after some rows, NN is above 0, so the partial file is kept and JISCNT is still
            ' increased before the exception continues to the caller.
            If NN = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += NN
            End If
            ' The reader is disposed on every path that reached ExecuteSql2, including when the
            ' query returned no rows.
            If dr2 IsNot Nothing Then
                dr2.Dispose()
            End If
        End Try
        ' Only reached when no exception escaped the Try, so True means the file was written, or
        ' deleted because there were no matching rows.
        JY07025CV = True
    End Function


End Class
