' Exports rows of table JISY082 for one year (年度) and one prefecture code to a comma-separated
' text file at a path the caller gives. Each insurer row becomes one line, ordered by year and
' then insurer number. JY07015CV builds the SELECT text, opens the output, writes a fixed header
' line, and then reads the result set, writing one line per row. The column list must stay in the
' same order in three places: the SELECT list, the header and the row builder. On success the
' number of data lines is added to the class-level counter JISCNT. When no data line was written
' the file is deleted instead, so no header-only file is left behind.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Imports TALBETRA.FPDCLASS

Partial Public Class FPDCLASSjcsv


    ''' <summary>
    ''' g選択 chooses the insurer filter. With 0, output is limited to the single insurer number
    ''' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With 1, it takes every insurer whose 保険者マスタ row has SEL=1. Any other value
    ''' matches no rows, so the file ends up deleted. The method returns True when the export
    ''' finishes; a failure reaches the caller as an exception rather than as False, because the
    ''' Catch always rethrows.
    ''' </summary>
    Public Function JY07015CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Assigned only after the header is written. The Nothing check in the Finally covers
        ' failures that happen before ExecuteSql2 returns a reader.
        Dim rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Reused for the header and for every data line; it is reset to empty at the start of each
        ' line.
        Dim sLine As String = ""
        ' 複数市町村のファイルを作成すると
        ' 作成したファイルを全て削除しているバグを解消
        Dim bWRITE As Boolean = False
        ' Counts data lines written, not counting the header. In the Finally it decides between
        ' deleting the file (when it is 0) and adding to JISCNT.
        Dim intREC As Integer = 0

        ' Every column is given an alias of the form tb1_XXXX, and the row builder reads values
        ' back by these aliases through rd(...). Renaming or adding a column here needs the same
        ' change in the header and in the row builder.
        strSQL = "SELECT "

        ' TCD and HCD feed the Refer lookup of the insurer name for each row, and NENDO and HCD
        ' form the first two fields of each line.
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
        ' Reads a single table; the insurer name is fetched row by row through Refer rather than
        ' by a join.
        strSQL &= " from JISY082 As tb1 "

        ' The year is embedded as a quoted string literal with any single quotes doubled. The
        ' prefecture and insurer numbers go through Val, which drops leading zeros and stops at
        ' the first non-numeric character. For example, '013' becomes 13 and 'abc' becomes 0.
        strSQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        strSQL &= " and "
        strSQL &= " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        strSQL &= " and "
        ' The two alternatives are switched by writing g選択 into the SQL as a literal comparison.
        ' With g選択=0 and insurer '012' the text reads 'tb1.HCD=12 and 0=0 or (...)=1 and 0=1', so
        ' only the first branch can be true. AND binds tighter than OR in SQL, so each branch
        ' groups as intended inside the outer parentheses.
        strSQL &= " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0"
        strSQL &= " or " & _
                  " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1))"
        ' Applies in both modes and limits rows to insurer numbers 1 through 299. The leading
        ' zeros in the literals do not change the numeric comparison.
        strSQL &= " and tb1.HCD between 001 and 299 "

        ' Sorts by year and then insurer number, which becomes the line order of the output file.
        strSQL &= " ORDER BY "
        strSQL &= "tb1.NENDO ASC"
        strSQL &= " , "
        strSQL &= "tb1.HCD ASC"
        strSQL &= " "

        ' Preset to False, but the only path that leaves the method without an exception sets it
        ' to True at the end.
        JY07015CV = False
        ' Created outside the Try. If the path cannot be opened, the exception reaches the caller
        ' unwrapped, the Finally does not run, and nothing is deleted or counted. Passing False
        ' overwrites any existing file, and code page 932 is used for both the Japanese labels and
        ' the data.
        Dim sw1 As New StreamWriter(pPATH, False, Encoding.GetEncoding(932))
        bWRITE = True
        Try
            ' タイトル行
            sLine = ""
            sLine = sLine & """年度"""
            sLine = sLine & "," & """保険者番号"""
            sLine = sLine & "," & """保険者名"""
            sLine = sLine & "," & """J0001"""
            sLine = sLine & "," & """J0011"""
            sLine = sLine & "," & """J0012"""
            sLine = sLine & "," & """J0013"""
            sLine = sLine & "," & """J0015"""
            sLine = sLine & "," & """J0016"""
            sLine = sLine & "," & """J0017"""
            sLine = sLine & "," & """J0018"""
            sLine = sLine & "," & """J0019"""
            sLine = sLine & "," & """J0021"""
            sLine = sLine & "," & """J0022"""
            sLine = sLine & "," & """J0023"""
            sLine = sLine & "," & """J0025"""
            sLine = sLine & "," & """J0026"""
            sLine = sLine & "," & """J0027"""
            sLine = sLine & "," & """J0028"""
            sLine = sLine & "," & """J0029"""
            sLine = sLine & "," & """J0031"""
            sLine = sLine & "," & """J0032"""
            sLine = sLine & "," & """J0033"""
            sLine = sLine & "," & """J0035"""
            sLine = sLine & "," & """J0036"""
            sLine = sLine & "," & """J0037"""
            sLine = sLine & "," & """J0038"""
            sLine = sLine & "," & """J0039"""
            sLine = sLine & "," & """J0041"""
            sLine = sLine & "," & """J0042"""
            sLine = sLine & "," & """J0043"""
            sLine = sLine & "," & """J0045"""
            sLine = sLine & "," & """J0046"""
            sLine = sLine & "," & """J0047"""
            sLine = sLine & "," & """J0048"""
            sLine = sLine & "," & """J0049"""
            sLine = sLine & "," & """J0051"""
            sLine = sLine & "," & """J0052"""
            sLine = sLine & "," & """J0053"""
            sLine = sLine & "," & """J0055"""
            sLine = sLine & "," & """J0056"""
            sLine = sLine & "," & """J0057"""
            sLine = sLine & "," & """J0058"""
            sLine = sLine & "," & """J0059"""
            sLine = sLine & "," & """J0061"""
            sLine = sLine & "," & """J0062"""
            sLine = sLine & "," & """J0071"""
            sLine = sLine & "," & """J0072"""
            sLine = sLine & "," & """J0073"""
            sLine = sLine & "," & """J0075"""
            sLine = sLine & "," & """J0076"""
            sLine = sLine & "," & """J0078"""
            sLine = sLine & "," & """J0079"""
            sLine = sLine & "," & """J0081"""
            sLine = sLine & "," & """J0082"""
            sLine = sLine & "," & """J0083"""
            sLine = sLine & "," & """J0085"""
            sLine = sLine & "," & """J0086"""
            sLine = sLine & "," & """J0088"""
            sLine = sLine & "," & """J0089"""
            sLine = sLine & "," & """J0091"""
            sLine = sLine & "," & """J0092"""
            sLine = sLine & "," & """J0093"""
            sLine = sLine & "," & """J0095"""
            sLine = sLine & "," & """J0096"""
            sLine = sLine & "," & """J0098"""
            sLine = sLine & "," & """J0099"""
            sLine = sLine & "," & """J0101"""
            sLine = sLine & "," & """J0102"""
            sLine = sLine & "," & """J0103"""
            sLine = sLine & "," & """J0105"""
            sLine = sLine & "," & """J0106"""
            sLine = sLine & "," & """J0108"""
            sLine = sLine & "," & """J0109"""
            sLine = sLine & "," & """J0111"""
            sLine = sLine & "," & """J0112"""
            sLine = sLine & "," & """J0113"""
            sLine = sLine & "," & """J0115"""
            sLine = sLine & "," & """J0116"""
            sLine = sLine & "," & """J0118"""
            sLine = sLine & "," & """J0119"""
            sLine = sLine & "," & """J0121"""
            sLine = sLine & "," & """J0122"""
            sLine = sLine & "," & """J0131"""
            sLine = sLine & "," & """J0132"""
            sLine = sLine & "," & """J0133"""
            sLine = sLine & "," & """J0135"""
            sLine = sLine & "," & """J0136"""
            sLine = sLine & "," & """J0137"""
            sLine = sLine & "," & """J0138"""
            sLine = sLine & "," & """J0139"""
            sLine = sLine & "," & """J0141"""
            sLine = sLine & "," & """J0142"""
            sLine = sLine & "," & """J0143"""
            sLine = sLine & "," & """J0145"""
            sLine = sLine & "," & """J0146"""
            sLine = sLine & "," & """J0147"""
            sLine = sLine & "," & """J0148"""
            sLine = sLine & "," & """J0149"""
            sLine = sLine & "," & """J0151"""
            sLine = sLine & "," & """J0152"""
            sLine = sLine & "," & """J0161"""
            sLine = sLine & "," & """J0162"""
            sLine = sLine & "," & """J0163"""
            sLine = sLine & "," & """J0165"""
            sLine = sLine & "," & """J0166"""
            sLine = sLine & "," & """J0167"""
            sLine = sLine & "," & """J0168"""
            sLine = sLine & "," & """J0169"""
            sLine = sLine & "," & """J0171"""
            sLine = sLine & "," & """J0172"""
            sLine = sLine & "," & """J0173"""
            sLine = sLine & "," & """J0175"""
            sLine = sLine & "," & """J0176"""
            sLine = sLine & "," & """J0177"""
            sLine = sLine & "," & """J0178"""
            sLine = sLine & "," & """J0179"""
            sLine = sLine & "," & """J0181"""
            sLine = sLine & "," & """J0182"""
            sLine = sLine & "," & """J0191"""
            sLine = sLine & "," & """J0192"""
            sLine = sLine & "," & """J0193"""
            ' The header is written before the query runs, so the file exists even when the query
            ' returns nothing. The Finally removes it in that case.
            sw1.WriteLine(sLine)
            ' An exception here still passes through the Finally, where intREC is 0 and the
            ' header-only file is deleted.
            rd = DBJ.ExecuteSql2(strSQL, -1)
            ' With no rows the loop is skipped and intREC stays 0, so the Finally deletes the
            ' file.
            If rd.HasRows Then
                While rd.Read
                    sLine = ""
                    ' The year goes through GetWareki2 with the format 'ggJJ年度' and is wrapped in
                    ' double quotes.
                    sLine = sLine & """" & GetWareki2(rd("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer number is not quoted and is zero-padded to three digits, so HCD
                    ' 7 becomes 007 and HCD 123 stays 123.
                    sLine = sLine & "," & Val(rd("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same condition, once for the empty test and
                    ' once for the value. A non-empty name has any embedded double quotes doubled
                    ' and is then wrapped in quotes, so a name containing a comma stays one field.
                    ' An empty result leaves the field empty, with no quotes.
                    sLine = sLine & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & rd("tb1_TCD") & " AND " & "HCD" & "=" & rd("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & rd("tb1_TCD") & " AND " & "HCD" & "=" & rd("tb1_HCD")), """", """""") & """", "")
                    ' Truncates to eight decimals instead of rounding. For 0.123456789,
                    ' multiplying by 10^8 gives 12345678.9, Fix drops the fraction to 12345678,
                    ' and dividing back gives 0.12345678. Fix moves toward zero, so -0.123456789
                    ' gives -0.12345678. The value must parse as a decimal, or the exception goes
                    ' to the Catch.
                    sLine = sLine & "," & (Fix(Decimal.Parse(rd("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' From here to J0192 the columns are appended with no quoting or formatting,
                    ' in exactly the SELECT order.
                    sLine = sLine & "," & rd("tb1_J0011")
                    sLine = sLine & "," & rd("tb1_J0012")
                    sLine = sLine & "," & rd("tb1_J0013")
                    sLine = sLine & "," & rd("tb1_J0015")
                    sLine = sLine & "," & rd("tb1_J0016")
                    sLine = sLine & "," & rd("tb1_J0017")
                    sLine = sLine & "," & rd("tb1_J0018")
                    sLine = sLine & "," & rd("tb1_J0019")
                    sLine = sLine & "," & rd("tb1_J0021")
                    sLine = sLine & "," & rd("tb1_J0022")
                    sLine = sLine & "," & rd("tb1_J0023")
                    sLine = sLine & "," & rd("tb1_J0025")
                    sLine = sLine & "," & rd("tb1_J0026")
                    sLine = sLine & "," & rd("tb1_J0027")
                    sLine = sLine & "," & rd("tb1_J0028")
                    sLine = sLine & "," & rd("tb1_J0029")
                    sLine = sLine & "," & rd("tb1_J0031")
                    sLine = sLine & "," & rd("tb1_J0032")
                    sLine = sLine & "," & rd("tb1_J0033")
                    sLine = sLine & "," & rd("tb1_J0035")
                    sLine = sLine & "," & rd("tb1_J0036")
                    sLine = sLine & "," & rd("tb1_J0037")
                    sLine = sLine & "," & rd("tb1_J0038")
                    sLine = sLine & "," & rd("tb1_J0039")
                    sLine = sLine & "," & rd("tb1_J0041")
                    sLine = sLine & "," & rd("tb1_J0042")
                    sLine = sLine & "," & rd("tb1_J0043")
                    sLine = sLine & "," & rd("tb1_J0045")
                    sLine = sLine & "," & rd("tb1_J0046")
                    sLine = sLine & "," & rd("tb1_J0047")
                    sLine = sLine & "," & rd("tb1_J0048")
                    sLine = sLine & "," & rd("tb1_J0049")
                    sLine = sLine & "," & rd("tb1_J0051")
                    sLine = sLine & "," & rd("tb1_J0052")
                    sLine = sLine & "," & rd("tb1_J0053")
                    sLine = sLine & "," & rd("tb1_J0055")
                    sLine = sLine & "," & rd("tb1_J0056")
                    sLine = sLine & "," & rd("tb1_J0057")
                    sLine = sLine & "," & rd("tb1_J0058")
                    sLine = sLine & "," & rd("tb1_J0059")
                    sLine = sLine & "," & rd("tb1_J0061")
                    sLine = sLine & "," & rd("tb1_J0062")
                    sLine = sLine & "," & rd("tb1_J0071")
                    sLine = sLine & "," & rd("tb1_J0072")
                    sLine = sLine & "," & rd("tb1_J0073")
                    sLine = sLine & "," & rd("tb1_J0075")
                    sLine = sLine & "," & rd("tb1_J0076")
                    sLine = sLine & "," & rd("tb1_J0078")
                    sLine = sLine & "," & rd("tb1_J0079")
                    sLine = sLine & "," & rd("tb1_J0081")
                    sLine = sLine & "," & rd("tb1_J0082")
                    sLine = sLine & "," & rd("tb1_J0083")
                    sLine = sLine & "," & rd("tb1_J0085")
                    sLine = sLine & "," & rd("tb1_J0086")
                    sLine = sLine & "," & rd("tb1_J0088")
                    sLine = sLine & "," & rd("tb1_J0089")
                    sLine = sLine & "," & rd("tb1_J0091")
                    sLine = sLine & "," & rd("tb1_J0092")
                    sLine = sLine & "," & rd("tb1_J0093")
                    sLine = sLine & "," & rd("tb1_J0095")
                    sLine = sLine & "," & rd("tb1_J0096")
                    sLine = sLine & "," & rd("tb1_J0098")
                    sLine = sLine & "," & rd("tb1_J0099")
                    sLine = sLine & "," & rd("tb1_J0101")
                    sLine = sLine & "," & rd("tb1_J0102")
                    sLine = sLine & "," & rd("tb1_J0103")
                    sLine = sLine & "," & rd("tb1_J0105")
                    sLine = sLine & "," & rd("tb1_J0106")
                    sLine = sLine & "," & rd("tb1_J0108")
                    sLine = sLine & "," & rd("tb1_J0109")
                    sLine = sLine & "," & rd("tb1_J0111")
                    sLine = sLine & "," & rd("tb1_J0112")
                    sLine = sLine & "," & rd("tb1_J0113")
                    sLine = sLine & "," & rd("tb1_J0115")
                    sLine = sLine & "," & rd("tb1_J0116")
                    sLine = sLine & "," & rd("tb1_J0118")
                    sLine = sLine & "," & rd("tb1_J0119")
                    sLine = sLine & "," & rd("tb1_J0121")
                    sLine = sLine & "," & rd("tb1_J0122")
                    sLine = sLine & "," & rd("tb1_J0131")
                    sLine = sLine & "," & rd("tb1_J0132")
                    sLine = sLine & "," & rd("tb1_J0133")
                    sLine = sLine & "," & rd("tb1_J0135")
                    sLine = sLine & "," & rd("tb1_J0136")
                    sLine = sLine & "," & rd("tb1_J0137")
                    sLine = sLine & "," & rd("tb1_J0138")
                    sLine = sLine & "," & rd("tb1_J0139")
                    sLine = sLine & "," & rd("tb1_J0141")
                    sLine = sLine & "," & rd("tb1_J0142")
                    sLine = sLine & "," & rd("tb1_J0143")
                    sLine = sLine & "," & rd("tb1_J0145")
                    sLine = sLine & "," & rd("tb1_J0146")
                    sLine = sLine & "," & rd("tb1_J0147")
                    sLine = sLine & "," & rd("tb1_J0148")
                    sLine = sLine & "," & rd("tb1_J0149")
                    sLine = sLine & "," & rd("tb1_J0151")
                    sLine = sLine & "," & rd("tb1_J0152")
                    sLine = sLine & "," & rd("tb1_J0161")
                    sLine = sLine & "," & rd("tb1_J0162")
                    sLine = sLine & "," & rd("tb1_J0163")
                    sLine = sLine & "," & rd("tb1_J0165")
                    sLine = sLine & "," & rd("tb1_J0166")
                    sLine = sLine & "," & rd("tb1_J0167")
                    sLine = sLine & "," & rd("tb1_J0168")
                    sLine = sLine & "," & rd("tb1_J0169")
                    sLine = sLine & "," & rd("tb1_J0171")
                    sLine = sLine & "," & rd("tb1_J0172")
                    sLine = sLine & "," & rd("tb1_J0173")
                    sLine = sLine & "," & rd("tb1_J0175")
                    sLine = sLine & "," & rd("tb1_J0176")
                    sLine = sLine & "," & rd("tb1_J0177")
                    sLine = sLine & "," & rd("tb1_J0178")
                    sLine = sLine & "," & rd("tb1_J0179")
                    sLine = sLine & "," & rd("tb1_J0181")
                    sLine = sLine & "," & rd("tb1_J0182")
                    sLine = sLine & "," & rd("tb1_J0191")
                    sLine = sLine & "," & rd("tb1_J0192")
                    ' The last column gets the same eight-decimal truncation as J0001, for example
                    ' 1.999999999 becomes 1.99999999.
                    sLine = sLine & "," & (Fix(Decimal.Parse(rd("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")
                    ' Only data lines pass through CNM_CUT; the header line is written exactly as
                    ' built.
                    sw1.WriteLine(CNM_CUT(sLine))
                    ' Incremented only after the line is written, so a row that throws while its
                    ' line is being built is not counted.
                    intREC = intREC + 1
                End While
            End If
            ' Closes the writer on the normal path. Clearing bWRITE right after keeps the Finally
            ' from closing it a second time.
            sw1.Close()
            bWRITE = False
        Catch ex As Exception
            ' Adds the method name as a prefix and keeps the original as InnerException. The
            ' Finally still runs before this exception reaches the caller.
            Throw New Exception("JY07015CV " & ex.Message, ex)
        Finally
            If bWRITE = True Then
                sw1.Close()
            End If
            ' Runs on success and on failure alike. With zero data lines the header-only file is
            ' deleted. Otherwise the count is added to JISCNT; this also happens when an exception
            ' stops the loop after some lines, and the lines already written stay in the file.
            If intREC = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + intREC
            End If
            ' rd is still Nothing when ExecuteSql2 was never reached or did not return, for
            ' example when writing the header failed.
            If Not rd Is Nothing Then
                rd.Dispose()
            End If
        End Try
        ' Reached only when no exception was thrown; the file then either holds at least one data
        ' line or has been deleted.
        JY07015CV = True
        Return JY07015CV
    End Function

End Class
