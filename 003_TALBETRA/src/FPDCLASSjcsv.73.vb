' Exports one year of rows from table JISY0813 for a single prefecture code into a CSV file at
' pPATH, encoded with code page 932 (Shift-JIS). The function builds a SELECT with a fixed list of
' J columns and writes a quoted header row in the same order. It then reads the rows through
' DBJ.ExecuteSql2 and writes one line per HCD, taking the name field from 保険者マスタ through Refer.
' The SELECT list, the header block and the per-row append block must keep one column order, so
' adding or removing a column means editing all three. If no data line is written, the file is
' deleted. Otherwise the line count is added to the shared JISCNT counter.
Option Explicit On
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports TALBETRA.DBJ

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 008.病院別情報(J0001～J0193)
    ''' </summary>
    ''' <param name="g選択">0：全件、1：選択保険者のみ</param>
    ''' <param name="pﾈﾝﾄﾞ">年度</param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <param name="pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">保険者番号</param>
    Public Function JY07031CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so that Finally can dispose it; it stays Nothing if an
        ' exception occurs before the query runs, for example while the header is being written.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        ' Built by plain concatenation; the selection values are spliced in as literals rather
        ' than passed as parameters.
        Dim SQL As String = ""
        Dim strWRITE As String = ""
        ' True while the StreamWriter is open and not yet closed on the normal path, so Finally
        ' closes it only when an exception skipped that close.
        Dim pStwri As Boolean = False
        ' Counts data lines actually written; Finally uses it to decide between deleting the file
        ' (zero) and adding it to JISCNT (non-zero).
        Dim l本数 As Integer = 0

        'データ抽出
        SQL = "SELECT "
        ' Each alias tb1_xxx is the exact key the read loop passes to dr(...); renaming an alias
        ' without changing its lookup makes the indexer fail at run time and the whole export is
        ' rethrown as an error.
        SQL &= " tb1.TCD As tb1_TCD"
        SQL &= ",tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.HCD As tb1_HCD"
        ' J0001 is the first J column and, with J0193, one of only two that the loop formats as a
        ' truncated 8-decimal number; the others are written raw.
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
        SQL &= ",tb1.J0063 As tb1_J0063"
        ' The numbering jumps here from J0063 to J0071, and it skips elsewhere as well; only the
        ' listed numbers reach the file, and the header and data blocks skip the same numbers.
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
        SQL &= ",tb1.J0123 As tb1_J0123"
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
        ' Last selected column; the FROM that follows starts with a space, so the concatenated
        ' text stays valid SQL.
        SQL &= ",tb1.J0193 As tb1_J0193"

        SQL &= " from JISY0813 As tb1 "

        '管轄
        SQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
               " and  tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " & _
               " and  ((tb1.HCD=" & CStr(Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) & " " & _
                        " and  " & CStr(g選択) & "=0 or " & _
                       " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                        " and  HCD=tb1.HCD)=1 " & _
                        " and  " & CStr(g選択) & "=1)) and tb1.HCD between 001 and 887 "
        ' The WHERE above keeps rows where NENDO equals pﾈﾝﾄﾞ (single quotes doubled), TCD equals
        ' Val of the prefecture code, and HCD is between 1 and 887. With g選択=0 it also requires
        ' HCD = Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ); with g選択=1 it instead requires SEL=1 in 保険者マスタ for that TCD/HCD
        ' and ignores pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Any other g選択 value matches nothing. Non-numeric codes become
        ' 0 through Val, e.g. "abc" gives TCD=0. Since the year is fixed, the order is effectively
        ' by HCD.
        SQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' On every normal return the result is True; failures are rethrown rather than returned as
        ' False.
        JY07031CV = False

        Dim enc2 As Encoding = Encoding.GetEncoding(932)

        ' Append=False overwrites any existing file. The writer is opened before the Try, so a bad
        ' or locked path throws unwrapped and the Finally cleanup does not run.
        Dim sw As New StreamWriter(pPATH, False, enc2)
        pStwri = True

        ' Everything from the header through the row loop is inside this Try, so any failure is
        ' wrapped with the function name and the Finally decides whether the file is kept.
        Try
            '---------------------------------------------------------------------------
            '項目（タイトル）
            strWRITE = """年度"""
            ' The three leading header names match the three leading data fields (year, HCD,
            ' name); TCD is selected but used only in the name lookup and is not written as a
            ' column.
            strWRITE &= ",""保険者番号"""
            strWRITE &= ",""保険者名"""
            ' Each J header is the literal column name in double quotes, in the same order as the
            ' SELECT list and the data block.
            strWRITE &= ",""J0001"""
            strWRITE &= ",""J0011"""
            strWRITE &= ",""J0012"""
            strWRITE &= ",""J0013"""
            strWRITE &= ",""J0015"""
            strWRITE &= ",""J0016"""
            strWRITE &= ",""J0017"""
            strWRITE &= ",""J0018"""
            strWRITE &= ",""J0019"""
            strWRITE &= ",""J0021"""
            strWRITE &= ",""J0022"""
            strWRITE &= ",""J0023"""
            strWRITE &= ",""J0025"""
            strWRITE &= ",""J0026"""
            strWRITE &= ",""J0027"""
            strWRITE &= ",""J0028"""
            strWRITE &= ",""J0029"""
            strWRITE &= ",""J0031"""
            strWRITE &= ",""J0032"""
            strWRITE &= ",""J0033"""
            strWRITE &= ",""J0035"""
            strWRITE &= ",""J0036"""
            strWRITE &= ",""J0037"""
            strWRITE &= ",""J0038"""
            strWRITE &= ",""J0039"""
            strWRITE &= ",""J0041"""
            strWRITE &= ",""J0042"""
            strWRITE &= ",""J0043"""
            strWRITE &= ",""J0045"""
            strWRITE &= ",""J0046"""
            strWRITE &= ",""J0047"""
            strWRITE &= ",""J0048"""
            strWRITE &= ",""J0049"""
            strWRITE &= ",""J0051"""
            strWRITE &= ",""J0052"""
            strWRITE &= ",""J0053"""
            strWRITE &= ",""J0055"""
            strWRITE &= ",""J0056"""
            strWRITE &= ",""J0057"""
            strWRITE &= ",""J0058"""
            strWRITE &= ",""J0059"""
            strWRITE &= ",""J0061"""
            strWRITE &= ",""J0062"""
            strWRITE &= ",""J0063"""
            strWRITE &= ",""J0071"""
            strWRITE &= ",""J0072"""
            strWRITE &= ",""J0073"""
            strWRITE &= ",""J0075"""
            strWRITE &= ",""J0076"""
            strWRITE &= ",""J0078"""
            strWRITE &= ",""J0079"""
            strWRITE &= ",""J0081"""
            strWRITE &= ",""J0082"""
            strWRITE &= ",""J0083"""
            strWRITE &= ",""J0085"""
            strWRITE &= ",""J0086"""
            strWRITE &= ",""J0088"""
            strWRITE &= ",""J0089"""
            strWRITE &= ",""J0091"""
            strWRITE &= ",""J0092"""
            strWRITE &= ",""J0093"""
            strWRITE &= ",""J0095"""
            strWRITE &= ",""J0096"""
            strWRITE &= ",""J0098"""
            strWRITE &= ",""J0099"""
            strWRITE &= ",""J0101"""
            strWRITE &= ",""J0102"""
            strWRITE &= ",""J0103"""
            strWRITE &= ",""J0105"""
            strWRITE &= ",""J0106"""
            strWRITE &= ",""J0108"""
            strWRITE &= ",""J0109"""
            strWRITE &= ",""J0111"""
            strWRITE &= ",""J0112"""
            strWRITE &= ",""J0113"""
            strWRITE &= ",""J0115"""
            strWRITE &= ",""J0116"""
            strWRITE &= ",""J0118"""
            strWRITE &= ",""J0119"""
            strWRITE &= ",""J0121"""
            strWRITE &= ",""J0122"""
            strWRITE &= ",""J0123"""
            strWRITE &= ",""J0131"""
            strWRITE &= ",""J0132"""
            strWRITE &= ",""J0133"""
            strWRITE &= ",""J0135"""
            strWRITE &= ",""J0136"""
            strWRITE &= ",""J0137"""
            strWRITE &= ",""J0138"""
            strWRITE &= ",""J0139"""
            strWRITE &= ",""J0141"""
            strWRITE &= ",""J0142"""
            strWRITE &= ",""J0143"""
            strWRITE &= ",""J0145"""
            strWRITE &= ",""J0146"""
            strWRITE &= ",""J0147"""
            strWRITE &= ",""J0148"""
            strWRITE &= ",""J0149"""
            strWRITE &= ",""J0151"""
            strWRITE &= ",""J0152"""
            strWRITE &= ",""J0161"""
            strWRITE &= ",""J0162"""
            strWRITE &= ",""J0163"""
            strWRITE &= ",""J0165"""
            strWRITE &= ",""J0166"""
            strWRITE &= ",""J0167"""
            strWRITE &= ",""J0168"""
            strWRITE &= ",""J0169"""
            strWRITE &= ",""J0171"""
            strWRITE &= ",""J0172"""
            strWRITE &= ",""J0173"""
            strWRITE &= ",""J0175"""
            strWRITE &= ",""J0176"""
            strWRITE &= ",""J0177"""
            strWRITE &= ",""J0178"""
            strWRITE &= ",""J0179"""
            strWRITE &= ",""J0181"""
            strWRITE &= ",""J0182"""
            strWRITE &= ",""J0191"""
            strWRITE &= ",""J0192"""
            strWRITE &= ",""J0193"""
            ' The header is written before the query runs, so a file always exists at this point;
            ' if no data line follows, Finally deletes it.
            sw.WriteLine(strWRITE)

            ' Runs after the header is written, so a failing query still reaches the Catch, and
            ' Finally removes the header-only file because l本数 is 0.
            dr = DBJ.ExecuteSql2(SQL, -1)
            ' With no rows the loop is skipped, l本数 stays 0, and the file is deleted in Finally.
            If dr.HasRows Then
                While dr.Read()
                    ' Reset for each row so that no text from the previous line carries over.
                    strWRITE = ""
                    '項目（データ）
                    strWRITE &= """" & GetWareki2(CStr(dr("tb1_NENDO")), "ggJJ年度") & """"
                    ' HCD is written unquoted and zero-padded to three digits: 5 becomes "005" and
                    ' 123 stays "123". Val yields a Double, so a fractional value would be rounded
                    ' by the "000" format.
                    strWRITE &= "," & Val(dr("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same TCD/HCD criteria, once to test for a
                    ' non-empty name and once to output it. A name is quoted with any inner double
                    ' quote doubled, so 山"田 becomes "山""田". An empty result gives an empty,
                    ' unquoted field.
                    strWRITE &= "," & If(Refer("保険者マスタ", "HNM", CStr("TCD=" & dr("tb1_TCD") & " AND " & "HCD" & "=" & dr("tb1_HCD"))) <> "", """" & Replace(Refer("保険者マスタ", "HNM", CStr("TCD=" & dr("tb1_TCD") & " AND " & "HCD" & "=" & dr("tb1_HCD"))), """", """""") & """", "")
                    ' J0001 is parsed as Decimal, scaled by 10^8, truncated toward zero by Fix,
                    ' scaled back and printed with exactly eight decimals. Example: 0.123456789
                    ' gives 12345678.9, then 12345678, then "0.12345678"; 3 gives "3.00000000".
                    ' Decimal.Parse uses the current culture, and an unparsable value throws.
                    strWRITE &= "," & (Fix(Decimal.Parse(CStr(dr("tb1_J0001"))) * 100000000D) / 100000000D).ToString("0.00000000")
                    ' The remaining J columns are appended unquoted, unescaped and without numeric
                    ' formatting, each in the string form the & operator gives the reader value.
                    strWRITE = strWRITE & "," & dr("tb1_J0011")
                    strWRITE = strWRITE & "," & dr("tb1_J0012")
                    strWRITE = strWRITE & "," & dr("tb1_J0013")
                    strWRITE = strWRITE & "," & dr("tb1_J0015")
                    strWRITE = strWRITE & "," & dr("tb1_J0016")
                    strWRITE = strWRITE & "," & dr("tb1_J0017")
                    strWRITE = strWRITE & "," & dr("tb1_J0018")
                    strWRITE = strWRITE & "," & dr("tb1_J0019")
                    strWRITE = strWRITE & "," & dr("tb1_J0021")
                    strWRITE = strWRITE & "," & dr("tb1_J0022")
                    strWRITE = strWRITE & "," & dr("tb1_J0023")
                    strWRITE = strWRITE & "," & dr("tb1_J0025")
                    strWRITE = strWRITE & "," & dr("tb1_J0026")
                    strWRITE = strWRITE & "," & dr("tb1_J0027")
                    strWRITE = strWRITE & "," & dr("tb1_J0028")
                    strWRITE = strWRITE & "," & dr("tb1_J0029")
                    strWRITE = strWRITE & "," & dr("tb1_J0031")
                    strWRITE = strWRITE & "," & dr("tb1_J0032")
                    strWRITE = strWRITE & "," & dr("tb1_J0033")
                    strWRITE = strWRITE & "," & dr("tb1_J0035")
                    strWRITE = strWRITE & "," & dr("tb1_J0036")
                    strWRITE = strWRITE & "," & dr("tb1_J0037")
                    strWRITE = strWRITE & "," & dr("tb1_J0038")
                    strWRITE = strWRITE & "," & dr("tb1_J0039")
                    strWRITE = strWRITE & "," & dr("tb1_J0041")
                    strWRITE = strWRITE & "," & dr("tb1_J0042")
                    strWRITE = strWRITE & "," & dr("tb1_J0043")
                    strWRITE = strWRITE & "," & dr("tb1_J0045")
                    strWRITE = strWRITE & "," & dr("tb1_J0046")
                    strWRITE = strWRITE & "," & dr("tb1_J0047")
                    strWRITE = strWRITE & "," & dr("tb1_J0048")
                    strWRITE = strWRITE & "," & dr("tb1_J0049")
                    strWRITE = strWRITE & "," & dr("tb1_J0051")
                    strWRITE = strWRITE & "," & dr("tb1_J0052")
                    strWRITE = strWRITE & "," & dr("tb1_J0053")
                    strWRITE = strWRITE & "," & dr("tb1_J0055")
                    strWRITE = strWRITE & "," & dr("tb1_J0056")
                    strWRITE = strWRITE & "," & dr("tb1_J0057")
                    strWRITE = strWRITE & "," & dr("tb1_J0058")
                    strWRITE = strWRITE & "," & dr("tb1_J0059")
                    strWRITE = strWRITE & "," & dr("tb1_J0061")
                    strWRITE = strWRITE & "," & dr("tb1_J0062")
                    strWRITE = strWRITE & "," & dr("tb1_J0063")
                    strWRITE = strWRITE & "," & dr("tb1_J0071")
                    strWRITE = strWRITE & "," & dr("tb1_J0072")
                    strWRITE = strWRITE & "," & dr("tb1_J0073")
                    strWRITE = strWRITE & "," & dr("tb1_J0075")
                    strWRITE = strWRITE & "," & dr("tb1_J0076")
                    strWRITE = strWRITE & "," & dr("tb1_J0078")
                    strWRITE = strWRITE & "," & dr("tb1_J0079")
                    strWRITE = strWRITE & "," & dr("tb1_J0081")
                    strWRITE = strWRITE & "," & dr("tb1_J0082")
                    strWRITE = strWRITE & "," & dr("tb1_J0083")
                    strWRITE = strWRITE & "," & dr("tb1_J0085")
                    strWRITE = strWRITE & "," & dr("tb1_J0086")
                    strWRITE = strWRITE & "," & dr("tb1_J0088")
                    strWRITE = strWRITE & "," & dr("tb1_J0089")
                    strWRITE = strWRITE & "," & dr("tb1_J0091")
                    strWRITE = strWRITE & "," & dr("tb1_J0092")
                    strWRITE = strWRITE & "," & dr("tb1_J0093")
                    strWRITE = strWRITE & "," & dr("tb1_J0095")
                    strWRITE = strWRITE & "," & dr("tb1_J0096")
                    strWRITE = strWRITE & "," & dr("tb1_J0098")
                    strWRITE = strWRITE & "," & dr("tb1_J0099")
                    strWRITE = strWRITE & "," & dr("tb1_J0101")
                    strWRITE = strWRITE & "," & dr("tb1_J0102")
                    strWRITE = strWRITE & "," & dr("tb1_J0103")
                    strWRITE = strWRITE & "," & dr("tb1_J0105")
                    strWRITE = strWRITE & "," & dr("tb1_J0106")
                    strWRITE = strWRITE & "," & dr("tb1_J0108")
                    strWRITE = strWRITE & "," & dr("tb1_J0109")
                    strWRITE = strWRITE & "," & dr("tb1_J0111")
                    strWRITE = strWRITE & "," & dr("tb1_J0112")
                    strWRITE = strWRITE & "," & dr("tb1_J0113")
                    strWRITE = strWRITE & "," & dr("tb1_J0115")
                    strWRITE = strWRITE & "," & dr("tb1_J0116")
                    strWRITE = strWRITE & "," & dr("tb1_J0118")
                    strWRITE = strWRITE & "," & dr("tb1_J0119")
                    strWRITE = strWRITE & "," & dr("tb1_J0121")
                    strWRITE = strWRITE & "," & dr("tb1_J0122")
                    strWRITE = strWRITE & "," & dr("tb1_J0123")
                    strWRITE = strWRITE & "," & dr("tb1_J0131")
                    strWRITE = strWRITE & "," & dr("tb1_J0132")
                    strWRITE = strWRITE & "," & dr("tb1_J0133")
                    strWRITE = strWRITE & "," & dr("tb1_J0135")
                    strWRITE = strWRITE & "," & dr("tb1_J0136")
                    strWRITE = strWRITE & "," & dr("tb1_J0137")
                    strWRITE = strWRITE & "," & dr("tb1_J0138")
                    strWRITE = strWRITE & "," & dr("tb1_J0139")
                    strWRITE = strWRITE & "," & dr("tb1_J0141")
                    strWRITE = strWRITE & "," & dr("tb1_J0142")
                    strWRITE = strWRITE & "," & dr("tb1_J0143")
                    strWRITE = strWRITE & "," & dr("tb1_J0145")
                    strWRITE = strWRITE & "," & dr("tb1_J0146")
                    strWRITE = strWRITE & "," & dr("tb1_J0147")
                    strWRITE = strWRITE & "," & dr("tb1_J0148")
                    strWRITE = strWRITE & "," & dr("tb1_J0149")
                    strWRITE = strWRITE & "," & dr("tb1_J0151")
                    strWRITE = strWRITE & "," & dr("tb1_J0152")
                    strWRITE = strWRITE & "," & dr("tb1_J0161")
                    strWRITE = strWRITE & "," & dr("tb1_J0162")
                    strWRITE = strWRITE & "," & dr("tb1_J0163")
                    strWRITE = strWRITE & "," & dr("tb1_J0165")
                    strWRITE = strWRITE & "," & dr("tb1_J0166")
                    strWRITE = strWRITE & "," & dr("tb1_J0167")
                    strWRITE = strWRITE & "," & dr("tb1_J0168")
                    strWRITE = strWRITE & "," & dr("tb1_J0169")
                    strWRITE = strWRITE & "," & dr("tb1_J0171")
                    strWRITE = strWRITE & "," & dr("tb1_J0172")
                    strWRITE = strWRITE & "," & dr("tb1_J0173")
                    strWRITE = strWRITE & "," & dr("tb1_J0175")
                    strWRITE = strWRITE & "," & dr("tb1_J0176")
                    strWRITE = strWRITE & "," & dr("tb1_J0177")
                    strWRITE = strWRITE & "," & dr("tb1_J0178")
                    strWRITE = strWRITE & "," & dr("tb1_J0179")
                    strWRITE = strWRITE & "," & dr("tb1_J0181")
                    strWRITE = strWRITE & "," & dr("tb1_J0182")
                    strWRITE = strWRITE & "," & dr("tb1_J0191")
                    strWRITE = strWRITE & "," & dr("tb1_J0192")
                    ' J0193 uses the same truncation as J0001, so 2.999999999 is written as
                    ' "2.99999999" and not rounded up to 3.
                    strWRITE &= "," & (Fix(Decimal.Parse(CStr(dr("tb1_J0193"))) * 100000000D) / 100000000D).ToString("0.00000000")
                    ' Only data lines pass through CNM_CUT before writing; the header line is
                    ' written as built.
                    sw.WriteLine(CNM_CUT(strWRITE))
                    ' Incremented only after WriteLine returns, so the count matches the lines
                    ' actually written.
                    l本数 = l本数 + 1
                End While
            End If

            ' On the normal path the writer is closed here and the flag cleared, so Finally does
            ' not close it a second time.
            sw.Close()
            pStwri = False
        Catch ex As Exception
            ' The original exception is kept as InnerException, with the function name prefixed to
            ' the message; Finally runs before the caller sees it.
            Throw New Exception("JY07031CV " & ex.Message, ex)
        Finally
            ' Closes the writer left open by an exception; this must happen before the File.Delete
            ' below, which could otherwise fail on a file that is still open.
            If pStwri Then sw.Close()
            ' Zero written lines, whether from no matches or from a failure before the first row,
            ' removes the file, so callers can treat a missing file as no data. If a failure
            ' happens after some rows, the partial file is kept and its count is still added to
            ' JISCNT.
            If l本数 = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                '件数
                JISCNT = JISCNT + l本数
            End If
            ' The reader is disposed last, after the file is closed; it is Nothing when the query
            ' never ran.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Reached only when no exception propagated; the result is True even when no rows matched
        ' and the file was deleted.
        JY07031CV = True
    End Function

End Class
