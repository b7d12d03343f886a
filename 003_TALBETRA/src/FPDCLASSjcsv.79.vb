' Exports one prefecture's yearly summary rows from table JISY0932 to a comma-separated text file
' in Japanese code page 932. JY07033CV builds one SELECT whose filter depends on the selection
' mode and writes a quoted header row. It then streams each result row into the file through
' GetWareki2 for the year, Refer for the insurer name, and CNM_CUT on the finished line. The
' Finally block deletes the file when no data row was written; otherwise it adds the written row
' count to JISCNT, which is shared with the rest of the class. The SELECT list, the header and the
' data row are built separately, so their column order must be kept aligned by hand.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv
    '**********************************************************************************
    '　機能：健保組合―都道府県サマリデータ　マスタメンテナンス作成
    '　戻値：成功=true、失敗=false
    '**********************************************************************************
    Public Function JY07033CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim cmd As OdbcCommand
        Dim da As OdbcDataAdapter
        Dim ds As DataSet
        ' rd starts as Nothing so the Finally block can tell whether the query ever produced a
        ' reader before disposing it.
        Dim rd As OdbcDataReader = Nothing
        Dim SQLcmd As String = ""
        Dim strWork As String = ""
        Dim strOutput As String = ""
        ' True while the writer is open and not yet closed by the normal path; Finally uses it to
        ' close the file when an exception interrupts writing.
        Dim bInTran As Boolean = False
        Dim SW As IO.StreamWriter
        ' Counts data rows written, excluding the header; zero at the end means the output file is
        ' deleted.
        Dim wrec As Integer = 0

        ' Every column is aliased as tb1_<name>, and the reader lookups below use these aliases,
        ' so adding or renaming a column needs a matching alias, a header entry and a data entry.
        SQLcmd = "SELECT "
        SQLcmd &= " tb1.TCD As tb1_TCD"
        SQLcmd &= ",tb1.NENDO As tb1_NENDO"
        SQLcmd &= ",tb1.HCD As tb1_HCD"
        SQLcmd &= ",tb1.J0001 As tb1_J0001"
        SQLcmd &= ",tb1.J0011 As tb1_J0011"
        SQLcmd &= ",tb1.J0012 As tb1_J0012"
        SQLcmd &= ",tb1.J0013 As tb1_J0013"
        SQLcmd &= ",tb1.J0015 As tb1_J0015"
        SQLcmd &= ",tb1.J0016 As tb1_J0016"
        SQLcmd &= ",tb1.J0017 As tb1_J0017"
        SQLcmd &= ",tb1.J0018 As tb1_J0018"
        SQLcmd &= ",tb1.J0019 As tb1_J0019"
        SQLcmd &= ",tb1.J0021 As tb1_J0021"
        SQLcmd &= ",tb1.J0022 As tb1_J0022"
        SQLcmd &= ",tb1.J0023 As tb1_J0023"
        SQLcmd &= ",tb1.J0025 As tb1_J0025"
        SQLcmd &= ",tb1.J0026 As tb1_J0026"
        SQLcmd &= ",tb1.J0027 As tb1_J0027"
        SQLcmd &= ",tb1.J0028 As tb1_J0028"
        SQLcmd &= ",tb1.J0029 As tb1_J0029"
        SQLcmd &= ",tb1.J0031 As tb1_J0031"
        SQLcmd &= ",tb1.J0032 As tb1_J0032"
        SQLcmd &= ",tb1.J0033 As tb1_J0033"
        SQLcmd &= ",tb1.J0035 As tb1_J0035"
        SQLcmd &= ",tb1.J0036 As tb1_J0036"
        SQLcmd &= ",tb1.J0037 As tb1_J0037"
        SQLcmd &= ",tb1.J0038 As tb1_J0038"
        SQLcmd &= ",tb1.J0039 As tb1_J0039"
        SQLcmd &= ",tb1.J0041 As tb1_J0041"
        SQLcmd &= ",tb1.J0042 As tb1_J0042"
        SQLcmd &= ",tb1.J0043 As tb1_J0043"
        SQLcmd &= ",tb1.J0045 As tb1_J0045"
        SQLcmd &= ",tb1.J0046 As tb1_J0046"
        SQLcmd &= ",tb1.J0047 As tb1_J0047"
        SQLcmd &= ",tb1.J0048 As tb1_J0048"
        SQLcmd &= ",tb1.J0049 As tb1_J0049"
        SQLcmd &= ",tb1.J0051 As tb1_J0051"
        SQLcmd &= ",tb1.J0052 As tb1_J0052"
        SQLcmd &= ",tb1.J0053 As tb1_J0053"
        SQLcmd &= ",tb1.J0055 As tb1_J0055"
        SQLcmd &= ",tb1.J0056 As tb1_J0056"
        SQLcmd &= ",tb1.J0057 As tb1_J0057"
        SQLcmd &= ",tb1.J0058 As tb1_J0058"
        SQLcmd &= ",tb1.J0059 As tb1_J0059"
        SQLcmd &= ",tb1.J0061 As tb1_J0061"
        SQLcmd &= ",tb1.J0062 As tb1_J0062"
        SQLcmd &= ",tb1.J0071 As tb1_J0071"
        SQLcmd &= ",tb1.J0072 As tb1_J0072"
        SQLcmd &= ",tb1.J0073 As tb1_J0073"
        SQLcmd &= ",tb1.J0075 As tb1_J0075"
        SQLcmd &= ",tb1.J0076 As tb1_J0076"
        SQLcmd &= ",tb1.J0078 As tb1_J0078"
        SQLcmd &= ",tb1.J0079 As tb1_J0079"
        SQLcmd &= ",tb1.J0081 As tb1_J0081"
        SQLcmd &= ",tb1.J0082 As tb1_J0082"
        SQLcmd &= ",tb1.J0083 As tb1_J0083"
        SQLcmd &= ",tb1.J0085 As tb1_J0085"
        SQLcmd &= ",tb1.J0086 As tb1_J0086"
        SQLcmd &= ",tb1.J0088 As tb1_J0088"
        SQLcmd &= ",tb1.J0089 As tb1_J0089"
        SQLcmd &= ",tb1.J0091 As tb1_J0091"
        SQLcmd &= ",tb1.J0092 As tb1_J0092"
        SQLcmd &= ",tb1.J0093 As tb1_J0093"
        SQLcmd &= ",tb1.J0095 As tb1_J0095"
        SQLcmd &= ",tb1.J0096 As tb1_J0096"
        SQLcmd &= ",tb1.J0098 As tb1_J0098"
        SQLcmd &= ",tb1.J0099 As tb1_J0099"
        SQLcmd &= ",tb1.J0101 As tb1_J0101"
        SQLcmd &= ",tb1.J0102 As tb1_J0102"
        SQLcmd &= ",tb1.J0103 As tb1_J0103"
        SQLcmd &= ",tb1.J0105 As tb1_J0105"
        SQLcmd &= ",tb1.J0106 As tb1_J0106"
        SQLcmd &= ",tb1.J0108 As tb1_J0108"
        SQLcmd &= ",tb1.J0109 As tb1_J0109"
        SQLcmd &= ",tb1.J0111 As tb1_J0111"
        SQLcmd &= ",tb1.J0112 As tb1_J0112"
        SQLcmd &= ",tb1.J0113 As tb1_J0113"
        SQLcmd &= ",tb1.J0115 As tb1_J0115"
        SQLcmd &= ",tb1.J0116 As tb1_J0116"
        SQLcmd &= ",tb1.J0118 As tb1_J0118"
        SQLcmd &= ",tb1.J0119 As tb1_J0119"
        SQLcmd &= ",tb1.J0121 As tb1_J0121"
        SQLcmd &= ",tb1.J0122 As tb1_J0122"
        SQLcmd &= ",tb1.J0131 As tb1_J0131"
        SQLcmd &= ",tb1.J0132 As tb1_J0132"
        SQLcmd &= ",tb1.J0133 As tb1_J0133"
        SQLcmd &= ",tb1.J0135 As tb1_J0135"
        SQLcmd &= ",tb1.J0136 As tb1_J0136"
        SQLcmd &= ",tb1.J0137 As tb1_J0137"
        SQLcmd &= ",tb1.J0138 As tb1_J0138"
        SQLcmd &= ",tb1.J0139 As tb1_J0139"
        SQLcmd &= ",tb1.J0141 As tb1_J0141"
        SQLcmd &= ",tb1.J0142 As tb1_J0142"
        SQLcmd &= ",tb1.J0143 As tb1_J0143"
        SQLcmd &= ",tb1.J0145 As tb1_J0145"
        SQLcmd &= ",tb1.J0146 As tb1_J0146"
        SQLcmd &= ",tb1.J0147 As tb1_J0147"
        SQLcmd &= ",tb1.J0148 As tb1_J0148"
        SQLcmd &= ",tb1.J0149 As tb1_J0149"
        SQLcmd &= ",tb1.J0151 As tb1_J0151"
        SQLcmd &= ",tb1.J0152 As tb1_J0152"
        SQLcmd &= ",tb1.J0161 As tb1_J0161"
        SQLcmd &= ",tb1.J0162 As tb1_J0162"
        SQLcmd &= ",tb1.J0163 As tb1_J0163"
        SQLcmd &= ",tb1.J0165 As tb1_J0165"
        SQLcmd &= ",tb1.J0166 As tb1_J0166"
        SQLcmd &= ",tb1.J0167 As tb1_J0167"
        SQLcmd &= ",tb1.J0168 As tb1_J0168"
        SQLcmd &= ",tb1.J0169 As tb1_J0169"
        SQLcmd &= ",tb1.J0171 As tb1_J0171"
        SQLcmd &= ",tb1.J0172 As tb1_J0172"
        SQLcmd &= ",tb1.J0173 As tb1_J0173"
        SQLcmd &= ",tb1.J0175 As tb1_J0175"
        SQLcmd &= ",tb1.J0176 As tb1_J0176"
        SQLcmd &= ",tb1.J0177 As tb1_J0177"
        SQLcmd &= ",tb1.J0178 As tb1_J0178"
        SQLcmd &= ",tb1.J0179 As tb1_J0179"
        SQLcmd &= ",tb1.J0181 As tb1_J0181"
        SQLcmd &= ",tb1.J0182 As tb1_J0182"
        SQLcmd &= ",tb1.J0191 As tb1_J0191"
        SQLcmd &= ",tb1.J0192 As tb1_J0192"
        SQLcmd &= ",tb1.J0193 As tb1_J0193"
        SQLcmd &= " from JISY0932 As tb1 "
        ' The year is embedded as a quoted literal with single quotes doubled. The prefecture and
        ' insurer numbers go through Val, so non-numeric text becomes 0 and only leading digits
        ' count ("13a" gives 13). g選択 is pasted in as a literal. With 0, the first branch reads
        ' "0=0" and only the given insurer number matches. With 1, the second branch reads "1=1"
        ' and keeps every insurer whose 保険者マスタ row has SEL=1. Any other value makes both branches
        ' false, so no rows come back.
        SQLcmd &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & " " & g選択 & "=0 or " & " " & "(select SEL from 保険者マスタ where TCD=tb1.TCD " & " and " & " HCD=tb1.HCD)=1 " & " and " & " " & g選択 & "=1)) and tb1.HCD between 001 and 299 "
        ' Rows are ordered by year, then by ascending insurer number, and appear in the file in
        ' that order; in both modes only insurer numbers 1 to 299 pass the filter.
        SQLcmd &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The result starts as False, but every exit either throws or reaches the final assignment
        ' to True, so callers detect failure by catching the exception rather than by a False
        ' result.
        JY07033CV = False

        Const SEPARATOR_CHAR As String = ControlChars.Tab
        ' Code page 932 is the Japanese Shift-JIS encoding, so the file is written in that
        ' encoding rather than UTF-8.
        Dim EncordType = System.Text.Encoding.GetEncoding(932)

        ' The second argument False overwrites any existing file at pPATH. The writer is opened
        ' before the Try block, so if the path cannot be opened the exception escapes without the
        ' method-name prefix and the Finally cleanup does not run.
        SW = New IO.StreamWriter(pPATH, False, EncordType)
        ' Set only after the writer exists, so the Finally block never tries to close a writer
        ' that was never opened.
        bInTran = True

        Try

            '見出し行作成


            strOutput = ""
            ' Header fields are all wrapped in double quotes; the first three label the year,
            ' insurer number and insurer name data fields, and the rest repeat the J column names
            ' in SELECT order.
            strOutput &= """年度"""
            strOutput &= ",""保険者番号"""
            strOutput &= ",""保険者名"""
            strOutput &= ",""J0001"""
            strOutput &= ",""J0011"""
            strOutput &= ",""J0012"""
            strOutput &= ",""J0013"""
            strOutput &= ",""J0015"""
            strOutput &= ",""J0016"""
            strOutput &= ",""J0017"""
            strOutput &= ",""J0018"""
            strOutput &= ",""J0019"""
            strOutput &= ",""J0021"""
            strOutput &= ",""J0022"""
            strOutput &= ",""J0023"""
            strOutput &= ",""J0025"""
            strOutput &= ",""J0026"""
            strOutput &= ",""J0027"""
            strOutput &= ",""J0028"""
            strOutput &= ",""J0029"""
            strOutput &= ",""J0031"""
            strOutput &= ",""J0032"""
            strOutput &= ",""J0033"""
            strOutput &= ",""J0035"""
            strOutput &= ",""J0036"""
            strOutput &= ",""J0037"""
            strOutput &= ",""J0038"""
            strOutput &= ",""J0039"""
            strOutput &= ",""J0041"""
            strOutput &= ",""J0042"""
            strOutput &= ",""J0043"""
            strOutput &= ",""J0045"""
            strOutput &= ",""J0046"""
            strOutput &= ",""J0047"""
            strOutput &= ",""J0048"""
            strOutput &= ",""J0049"""
            strOutput &= ",""J0051"""
            strOutput &= ",""J0052"""
            strOutput &= ",""J0053"""
            strOutput &= ",""J0055"""
            strOutput &= ",""J0056"""
            strOutput &= ",""J0057"""
            strOutput &= ",""J0058"""
            strOutput &= ",""J0059"""
            strOutput &= ",""J0061"""
            strOutput &= ",""J0062"""
            strOutput &= ",""J0071"""
            strOutput &= ",""J0072"""
            strOutput &= ",""J0073"""
            strOutput &= ",""J0075"""
            strOutput &= ",""J0076"""
            strOutput &= ",""J0078"""
            strOutput &= ",""J0079"""
            strOutput &= ",""J0081"""
            strOutput &= ",""J0082"""
            strOutput &= ",""J0083"""
            strOutput &= ",""J0085"""
            strOutput &= ",""J0086"""
            strOutput &= ",""J0088"""
            strOutput &= ",""J0089"""
            strOutput &= ",""J0091"""
            strOutput &= ",""J0092"""
            strOutput &= ",""J0093"""
            strOutput &= ",""J0095"""
            strOutput &= ",""J0096"""
            strOutput &= ",""J0098"""
            strOutput &= ",""J0099"""
            strOutput &= ",""J0101"""
            strOutput &= ",""J0102"""
            strOutput &= ",""J0103"""
            strOutput &= ",""J0105"""
            strOutput &= ",""J0106"""
            strOutput &= ",""J0108"""
            strOutput &= ",""J0109"""
            strOutput &= ",""J0111"""
            strOutput &= ",""J0112"""
            strOutput &= ",""J0113"""
            strOutput &= ",""J0115"""
            strOutput &= ",""J0116"""
            strOutput &= ",""J0118"""
            strOutput &= ",""J0119"""
            strOutput &= ",""J0121"""
            strOutput &= ",""J0122"""
            strOutput &= ",""J0131"""
            strOutput &= ",""J0132"""
            strOutput &= ",""J0133"""
            strOutput &= ",""J0135"""
            strOutput &= ",""J0136"""
            strOutput &= ",""J0137"""
            strOutput &= ",""J0138"""
            strOutput &= ",""J0139"""
            strOutput &= ",""J0141"""
            strOutput &= ",""J0142"""
            strOutput &= ",""J0143"""
            strOutput &= ",""J0145"""
            strOutput &= ",""J0146"""
            strOutput &= ",""J0147"""
            strOutput &= ",""J0148"""
            strOutput &= ",""J0149"""
            strOutput &= ",""J0151"""
            strOutput &= ",""J0152"""
            strOutput &= ",""J0161"""
            strOutput &= ",""J0162"""
            strOutput &= ",""J0163"""
            strOutput &= ",""J0165"""
            strOutput &= ",""J0166"""
            strOutput &= ",""J0167"""
            strOutput &= ",""J0168"""
            strOutput &= ",""J0169"""
            strOutput &= ",""J0171"""
            strOutput &= ",""J0172"""
            strOutput &= ",""J0173"""
            strOutput &= ",""J0175"""
            strOutput &= ",""J0176"""
            strOutput &= ",""J0177"""
            strOutput &= ",""J0178"""
            strOutput &= ",""J0179"""
            strOutput &= ",""J0181"""
            strOutput &= ",""J0182"""
            strOutput &= ",""J0191"""
            strOutput &= ",""J0192"""
            strOutput &= ",""J0193"""
            ' The header is written before the query runs, so a header-only file exists briefly
            ' when nothing matches; the Finally block removes it.
            SW.WriteLine(strOutput)

            'データ行作成
            rd = DBJ.ExecuteSql2(SQLcmd, -1)
            ' With no rows the loop is skipped and wrec stays 0, which leads to the file's
            ' deletion in Finally.
            If (rd.HasRows) Then
                Do While rd.Read()

                    ' strOutput is reset for each row so no text carries over from the previous
                    ' line.
                    strOutput = ""
                    ' The year column is converted by GetWareki2 with the format "ggJJ年度" and
                    ' enclosed in double quotes.
                    strOutput &= """" & GetWareki2(rd("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer number is zero-padded to three digits, e.g. 5 becomes "005" and
                    ' 123 stays "123".
                    strOutput &= "," & Val(rd("tb1_HCD")).ToString("000")
                    ' The name comes from 保険者マスタ for the row's TCD and HCD, and the same Refer
                    ' lookup runs twice: once to test for an empty result and once to take the
                    ' value. A non-empty name is quoted with embedded double quotes doubled, so
                    ' a"b becomes "a""b". An empty result leaves the field empty with no quotes.
                    strOutput &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & rd("tb1_TCD") & " AND " & "HCD" & "=" & rd("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & rd("tb1_TCD") & " AND " & "HCD" & "=" & rd("tb1_HCD")), """", """""") & """", "")

                    ' J0001 is truncated, not rounded, to eight decimal places. For 0.123456789,
                    ' multiplying by 100000000 gives 12345678.9, Fix drops the fraction to
                    ' 12345678, and dividing back gives 0.12345678. The format pads to exactly
                    ' eight digits, so 1.5 prints as 1.50000000. Fix truncates toward zero, so
                    ' -0.123456789 gives -0.12345678.
                    strOutput &= "," & (Fix(Decimal.Parse(rd("tb1_J0001")) * 100000000D) / 100000000D).ToString("0.00000000")
                    ' Most J columns are written as the reader returns them, without quoting or
                    ' reformatting, so their text follows the default string conversion of each
                    ' column's type.
                    strOutput &= "," & rd("tb1_J0011")
                    strOutput &= "," & rd("tb1_J0012")
                    strOutput &= "," & rd("tb1_J0013")
                    strOutput &= "," & rd("tb1_J0015")
                    strOutput &= "," & rd("tb1_J0016")
                    strOutput &= "," & rd("tb1_J0017")
                    strOutput &= "," & rd("tb1_J0018")
                    strOutput &= "," & rd("tb1_J0019")
                    strOutput &= "," & rd("tb1_J0021")
                    strOutput &= "," & rd("tb1_J0022")
                    strOutput &= "," & rd("tb1_J0023")
                    strOutput &= "," & rd("tb1_J0025")
                    strOutput &= "," & rd("tb1_J0026")
                    strOutput &= "," & rd("tb1_J0027")
                    strOutput &= "," & rd("tb1_J0028")
                    strOutput &= "," & rd("tb1_J0029")
                    strOutput &= "," & rd("tb1_J0031")
                    strOutput &= "," & rd("tb1_J0032")
                    strOutput &= "," & rd("tb1_J0033")
                    strOutput &= "," & rd("tb1_J0035")
                    strOutput &= "," & rd("tb1_J0036")
                    strOutput &= "," & rd("tb1_J0037")
                    strOutput &= "," & rd("tb1_J0038")
                    strOutput &= "," & rd("tb1_J0039")
                    strOutput &= "," & rd("tb1_J0041")
                    strOutput &= "," & rd("tb1_J0042")
                    strOutput &= "," & rd("tb1_J0043")
                    strOutput &= "," & rd("tb1_J0045")
                    strOutput &= "," & rd("tb1_J0046")
                    strOutput &= "," & rd("tb1_J0047")
                    strOutput &= "," & rd("tb1_J0048")
                    strOutput &= "," & rd("tb1_J0049")
                    strOutput &= "," & rd("tb1_J0051")
                    strOutput &= "," & rd("tb1_J0052")
                    strOutput &= "," & rd("tb1_J0053")
                    strOutput &= "," & rd("tb1_J0055")
                    strOutput &= "," & rd("tb1_J0056")
                    strOutput &= "," & rd("tb1_J0057")
                    strOutput &= "," & rd("tb1_J0058")
                    strOutput &= "," & rd("tb1_J0059")
                    strOutput &= "," & rd("tb1_J0061")
                    strOutput &= "," & rd("tb1_J0062")
                    strOutput &= "," & rd("tb1_J0071")
                    strOutput &= "," & rd("tb1_J0072")
                    ' J0073 alone is cut to its integer part, toward zero: 12.7 gives 12 and -12.7
                    ' gives -12.
                    strOutput &= "," & Fix(rd("tb1_J0073"))
                    strOutput &= "," & rd("tb1_J0075")
                    strOutput &= "," & rd("tb1_J0076")
                    strOutput &= "," & rd("tb1_J0078")
                    strOutput &= "," & rd("tb1_J0079")
                    strOutput &= "," & rd("tb1_J0081")
                    strOutput &= "," & rd("tb1_J0082")
                    strOutput &= "," & rd("tb1_J0083")
                    strOutput &= "," & rd("tb1_J0085")
                    strOutput &= "," & rd("tb1_J0086")
                    strOutput &= "," & rd("tb1_J0088")
                    strOutput &= "," & rd("tb1_J0089")
                    strOutput &= "," & rd("tb1_J0091")
                    strOutput &= "," & rd("tb1_J0092")
                    strOutput &= "," & rd("tb1_J0093")
                    strOutput &= "," & rd("tb1_J0095")
                    strOutput &= "," & rd("tb1_J0096")
                    strOutput &= "," & rd("tb1_J0098")
                    strOutput &= "," & rd("tb1_J0099")
                    strOutput &= "," & rd("tb1_J0101")
                    strOutput &= "," & rd("tb1_J0102")
                    strOutput &= "," & rd("tb1_J0103")
                    strOutput &= "," & rd("tb1_J0105")
                    strOutput &= "," & rd("tb1_J0106")
                    strOutput &= "," & rd("tb1_J0108")
                    strOutput &= "," & rd("tb1_J0109")
                    strOutput &= "," & rd("tb1_J0111")
                    strOutput &= "," & rd("tb1_J0112")
                    strOutput &= "," & rd("tb1_J0113")
                    strOutput &= "," & rd("tb1_J0115")
                    strOutput &= "," & rd("tb1_J0116")
                    strOutput &= "," & rd("tb1_J0118")
                    strOutput &= "," & rd("tb1_J0119")
                    strOutput &= "," & rd("tb1_J0121")
                    strOutput &= "," & rd("tb1_J0122")
                    strOutput &= "," & rd("tb1_J0131")
                    strOutput &= "," & rd("tb1_J0132")
                    strOutput &= "," & rd("tb1_J0133")
                    strOutput &= "," & rd("tb1_J0135")
                    strOutput &= "," & rd("tb1_J0136")
                    strOutput &= "," & rd("tb1_J0137")
                    strOutput &= "," & rd("tb1_J0138")
                    strOutput &= "," & rd("tb1_J0139")
                    strOutput &= "," & rd("tb1_J0141")
                    strOutput &= "," & rd("tb1_J0142")
                    strOutput &= "," & rd("tb1_J0143")
                    strOutput &= "," & rd("tb1_J0145")
                    strOutput &= "," & rd("tb1_J0146")
                    strOutput &= "," & rd("tb1_J0147")
                    strOutput &= "," & rd("tb1_J0148")
                    strOutput &= "," & rd("tb1_J0149")
                    strOutput &= "," & rd("tb1_J0151")
                    strOutput &= "," & rd("tb1_J0152")
                    strOutput &= "," & rd("tb1_J0161")
                    strOutput &= "," & rd("tb1_J0162")
                    strOutput &= "," & rd("tb1_J0163")
                    strOutput &= "," & rd("tb1_J0165")
                    strOutput &= "," & rd("tb1_J0166")
                    strOutput &= "," & rd("tb1_J0167")
                    strOutput &= "," & rd("tb1_J0168")
                    strOutput &= "," & rd("tb1_J0169")
                    strOutput &= "," & rd("tb1_J0171")
                    strOutput &= "," & rd("tb1_J0172")
                    strOutput &= "," & rd("tb1_J0173")
                    strOutput &= "," & rd("tb1_J0175")
                    strOutput &= "," & rd("tb1_J0176")
                    strOutput &= "," & rd("tb1_J0177")
                    strOutput &= "," & rd("tb1_J0178")
                    strOutput &= "," & rd("tb1_J0179")
                    strOutput &= "," & rd("tb1_J0181")
                    strOutput &= "," & rd("tb1_J0182")
                    strOutput &= "," & rd("tb1_J0191")
                    strOutput &= "," & rd("tb1_J0192")
                    ' J0193, the last column, gets the same eight-decimal truncation as J0001.
                    strOutput &= "," & (Fix(Decimal.Parse(rd("tb1_J0193")) * 100000000D) / 100000000D).ToString("0.00000000")
                    ' Each data line passes through CNM_CUT before being written; the header line
                    ' does not.
                    SW.WriteLine(CNM_CUT(strOutput))
                    ' Incremented only after the write, so wrec equals the number of data lines in
                    ' the file.
                    wrec += 1
                Loop
            End If
            ' Closing here flushes the file; clearing bInTran afterwards stops the Finally block
            ' from closing it a second time.
            SW.Close()
            bInTran = False
        Catch ex As Exception
            ' Any failure inside the Try is rethrown with the method name prefixed to the message,
            ' and the original exception is kept as the inner exception.
            Throw New Exception("JY07033CV " & ex.Message, ex)
        Finally
            ' True here only when an exception left the writer open; closing it releases the file
            ' before the delete check below.
            If (bInTran) Then
                SW.Close()
            End If
            ' This check runs on both the normal and the exception path. A header-only file (wrec
            ' = 0) is removed; otherwise the row count is added to JISCNT, including rows written
            ' before an exception.
            If wrec = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT += wrec
            End If

            ' Disposed only if the query ran; when ExecuteSql2 was never reached or threw, rd is
            ' still Nothing.
            If (rd IsNot Nothing) Then
                rd.Dispose()
            End If
        End Try
        ' Reached only when no exception propagated, so True means the rows were written, or, when
        ' none matched, the empty file was removed.
        JY07033CV = True
    End Function
End Class
