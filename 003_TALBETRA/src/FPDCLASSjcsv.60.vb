' Exports rows of table JISY0812 for one year and one prefecture code to a Shift JIS CSV file, one
' line per insurer code, after a header line. JY07021CV builds the SELECT and opens the file. It
' writes the header, then reads rows through DBJ.ExecuteSql2 and formats each one with GetWareki2,
' Refer lookups into 保険者マスタ and CNM_CUT. The CSV is positional, so the SELECT list, the header and
' the row builder must keep the same columns in the same order. A file that gets no data rows is
' deleted; otherwise the count of rows written is added to JISCNT.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' g選択 chooses the insurer filter. With 0, only the insurer whose number is pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
    ''' exported. With 1, every insurer whose SEL is 1 in 保険者マスタ is exported and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
    ''' ignored. pPATH is overwritten. The function returns True on success; failures reach the
    ''' caller as exceptions, not as False.
    ''' </summary>
    Public Function JY07021CV(ByVal g選択 As Integer, ByVal pPATH As String,
                                ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained
        ' before disposing it.
        Dim DR As OdbcDataReader = Nothing
        Dim SQLStr As String = ""
        ' Holds one output data line, rebuilt from scratch for every row read.
        Dim HDD As String = ""
        ' Stays True from just after the file is opened until Close succeeds on the normal path,
        ' so Finally closes the writer only when that path was cut short.
        Dim FILE_OPEN_ERR As Boolean = False
        ' Counts written data lines only, not the header. Finally uses it to decide between
        ' deleting the file and adding to JISCNT.
        Dim RECCNT As Integer = 0

        ' Every column gets a tb1_ alias, and the loop below reads each value by that alias.
        ' Renaming a column here means changing its DR.Item key too.
        SQLStr = "SELECT "
        SQLStr &= " tb1.TCD As tb1_TCD"
        SQLStr &= ",tb1.NENDO As tb1_NENDO"
        SQLStr &= ",tb1.HCD As tb1_HCD"
        ' The J columns skip some numbers, such as J0014, J0020 and J0074. The header and row
        ' builder list exactly the same codes, in the same order.
        SQLStr &= ",tb1.J0001 As tb1_J0001"
        SQLStr &= ",tb1.J0011 As tb1_J0011"
        SQLStr &= ",tb1.J0012 As tb1_J0012"
        SQLStr &= ",tb1.J0013 As tb1_J0013"
        SQLStr &= ",tb1.J0015 As tb1_J0015"
        SQLStr &= ",tb1.J0016 As tb1_J0016"
        SQLStr &= ",tb1.J0017 As tb1_J0017"
        SQLStr &= ",tb1.J0018 As tb1_J0018"
        SQLStr &= ",tb1.J0019 As tb1_J0019"
        SQLStr &= ",tb1.J0021 As tb1_J0021"
        SQLStr &= ",tb1.J0022 As tb1_J0022"
        SQLStr &= ",tb1.J0023 As tb1_J0023"
        SQLStr &= ",tb1.J0025 As tb1_J0025"
        SQLStr &= ",tb1.J0026 As tb1_J0026"
        SQLStr &= ",tb1.J0027 As tb1_J0027"
        SQLStr &= ",tb1.J0028 As tb1_J0028"
        SQLStr &= ",tb1.J0029 As tb1_J0029"
        SQLStr &= ",tb1.J0031 As tb1_J0031"
        SQLStr &= ",tb1.J0032 As tb1_J0032"
        SQLStr &= ",tb1.J0033 As tb1_J0033"
        SQLStr &= ",tb1.J0035 As tb1_J0035"
        SQLStr &= ",tb1.J0036 As tb1_J0036"
        SQLStr &= ",tb1.J0037 As tb1_J0037"
        SQLStr &= ",tb1.J0038 As tb1_J0038"
        SQLStr &= ",tb1.J0039 As tb1_J0039"
        SQLStr &= ",tb1.J0041 As tb1_J0041"
        SQLStr &= ",tb1.J0042 As tb1_J0042"
        SQLStr &= ",tb1.J0043 As tb1_J0043"
        SQLStr &= ",tb1.J0045 As tb1_J0045"
        SQLStr &= ",tb1.J0046 As tb1_J0046"
        SQLStr &= ",tb1.J0047 As tb1_J0047"
        SQLStr &= ",tb1.J0048 As tb1_J0048"
        SQLStr &= ",tb1.J0049 As tb1_J0049"
        SQLStr &= ",tb1.J0051 As tb1_J0051"
        SQLStr &= ",tb1.J0052 As tb1_J0052"
        SQLStr &= ",tb1.J0053 As tb1_J0053"
        SQLStr &= ",tb1.J0055 As tb1_J0055"
        SQLStr &= ",tb1.J0056 As tb1_J0056"
        SQLStr &= ",tb1.J0057 As tb1_J0057"
        SQLStr &= ",tb1.J0058 As tb1_J0058"
        SQLStr &= ",tb1.J0059 As tb1_J0059"
        SQLStr &= ",tb1.J0061 As tb1_J0061"
        SQLStr &= ",tb1.J0062 As tb1_J0062"
        SQLStr &= ",tb1.J0063 As tb1_J0063"
        SQLStr &= ",tb1.J0071 As tb1_J0071"
        SQLStr &= ",tb1.J0072 As tb1_J0072"
        SQLStr &= ",tb1.J0073 As tb1_J0073"
        SQLStr &= ",tb1.J0075 As tb1_J0075"
        SQLStr &= ",tb1.J0076 As tb1_J0076"
        SQLStr &= ",tb1.J0078 As tb1_J0078"
        SQLStr &= ",tb1.J0079 As tb1_J0079"
        SQLStr &= ",tb1.J0081 As tb1_J0081"
        SQLStr &= ",tb1.J0082 As tb1_J0082"
        SQLStr &= ",tb1.J0083 As tb1_J0083"
        SQLStr &= ",tb1.J0085 As tb1_J0085"
        SQLStr &= ",tb1.J0086 As tb1_J0086"
        SQLStr &= ",tb1.J0088 As tb1_J0088"
        SQLStr &= ",tb1.J0089 As tb1_J0089"
        SQLStr &= ",tb1.J0091 As tb1_J0091"
        SQLStr &= ",tb1.J0092 As tb1_J0092"
        SQLStr &= ",tb1.J0093 As tb1_J0093"
        SQLStr &= ",tb1.J0095 As tb1_J0095"
        SQLStr &= ",tb1.J0096 As tb1_J0096"
        SQLStr &= ",tb1.J0098 As tb1_J0098"
        SQLStr &= ",tb1.J0099 As tb1_J0099"
        SQLStr &= ",tb1.J0101 As tb1_J0101"
        SQLStr &= ",tb1.J0102 As tb1_J0102"
        SQLStr &= ",tb1.J0103 As tb1_J0103"
        SQLStr &= ",tb1.J0105 As tb1_J0105"
        SQLStr &= ",tb1.J0106 As tb1_J0106"
        SQLStr &= ",tb1.J0108 As tb1_J0108"
        SQLStr &= ",tb1.J0109 As tb1_J0109"
        SQLStr &= ",tb1.J0111 As tb1_J0111"
        SQLStr &= ",tb1.J0112 As tb1_J0112"
        SQLStr &= ",tb1.J0113 As tb1_J0113"
        SQLStr &= ",tb1.J0115 As tb1_J0115"
        SQLStr &= ",tb1.J0116 As tb1_J0116"
        SQLStr &= ",tb1.J0118 As tb1_J0118"
        SQLStr &= ",tb1.J0119 As tb1_J0119"
        SQLStr &= ",tb1.J0121 As tb1_J0121"
        SQLStr &= ",tb1.J0122 As tb1_J0122"
        SQLStr &= ",tb1.J0123 As tb1_J0123"
        SQLStr &= ",tb1.J0131 As tb1_J0131"
        SQLStr &= ",tb1.J0132 As tb1_J0132"
        SQLStr &= ",tb1.J0133 As tb1_J0133"
        SQLStr &= ",tb1.J0135 As tb1_J0135"
        SQLStr &= ",tb1.J0136 As tb1_J0136"
        SQLStr &= ",tb1.J0137 As tb1_J0137"
        SQLStr &= ",tb1.J0138 As tb1_J0138"
        SQLStr &= ",tb1.J0139 As tb1_J0139"
        SQLStr &= ",tb1.J0141 As tb1_J0141"
        SQLStr &= ",tb1.J0142 As tb1_J0142"
        SQLStr &= ",tb1.J0143 As tb1_J0143"
        SQLStr &= ",tb1.J0145 As tb1_J0145"
        SQLStr &= ",tb1.J0146 As tb1_J0146"
        SQLStr &= ",tb1.J0147 As tb1_J0147"
        SQLStr &= ",tb1.J0148 As tb1_J0148"
        SQLStr &= ",tb1.J0149 As tb1_J0149"
        SQLStr &= ",tb1.J0151 As tb1_J0151"
        SQLStr &= ",tb1.J0152 As tb1_J0152"
        SQLStr &= ",tb1.J0161 As tb1_J0161"
        SQLStr &= ",tb1.J0162 As tb1_J0162"
        SQLStr &= ",tb1.J0163 As tb1_J0163"
        SQLStr &= ",tb1.J0165 As tb1_J0165"
        SQLStr &= ",tb1.J0166 As tb1_J0166"
        SQLStr &= ",tb1.J0167 As tb1_J0167"
        SQLStr &= ",tb1.J0168 As tb1_J0168"
        SQLStr &= ",tb1.J0169 As tb1_J0169"
        SQLStr &= ",tb1.J0171 As tb1_J0171"
        SQLStr &= ",tb1.J0172 As tb1_J0172"
        SQLStr &= ",tb1.J0173 As tb1_J0173"
        SQLStr &= ",tb1.J0175 As tb1_J0175"
        SQLStr &= ",tb1.J0176 As tb1_J0176"
        SQLStr &= ",tb1.J0177 As tb1_J0177"
        SQLStr &= ",tb1.J0178 As tb1_J0178"
        SQLStr &= ",tb1.J0179 As tb1_J0179"
        SQLStr &= ",tb1.J0181 As tb1_J0181"
        SQLStr &= ",tb1.J0182 As tb1_J0182"
        SQLStr &= ",tb1.J0191 As tb1_J0191"
        SQLStr &= ",tb1.J0192 As tb1_J0192"
        SQLStr &= ",tb1.J0193 As tb1_J0193"
        ' The WHERE clause is appended directly after this FROM, so the trailing space here keeps
        ' the two parts apart.
        SQLStr &= " from JISY0812 As tb1 "
        ' NENDO is compared as quoted text, with each apostrophe doubled so it stays inside the
        ' literal. The prefecture and insurer codes go in through Val, so "13" becomes 13, and
        ' text without leading digits becomes 0. g選択 is inserted as a literal, so the database
        ' evaluates "0=0" or "1=0". With 0, only the first branch can match the given HCD. With 1,
        ' only the subquery branch can match, and it needs SEL=1. Any other value makes both
        ' branches false, which gives an empty file that gets deleted. The BETWEEN limits HCD to 1
        ' through 887, because 001 is read as the number 1.
        SQLStr &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                    " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                    " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                    " and  " & g選択 & "=0 or " &
                    " (select SEL from 保険者マスタ where TCD=tb1.TCD " &
                    " and  HCD=tb1.HCD)=1 " &
                    " and  " & g選択 & "=1))" &
                    " and tb1.HCD between 001 and 887 "
        ' Sorting by year and then insurer code fixes the line order of the CSV.
        SQLStr &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The result stays False unless execution reaches the assignment after the Try block.
        JY07021CV = False

        '******ファイル文字コードは"Shift JIS"*****
        Dim e As System.Text.Encoding =
                   System.Text.Encoding.GetEncoding(932)

        ' Append is False, so an existing file at pPATH is truncated. The open happens before Try,
        ' so a failure here raises the raw exception, without the method-name prefix, and skips
        ' the cleanup and delete logic.
        Dim CSVFILE As New System.IO.StreamWriter(pPATH,
                                                  False, e)

        ' Set immediately after a successful open, so any exception from here on leaves the writer
        ' open for Finally to close.
        FILE_OPEN_ERR = True
        Try
            Dim wrData As String = ""

            ' Header labels are quoted. After the three descriptive columns, each J label repeats
            ' the column code unchanged.
            wrData = ""
            wrData = wrData & """年度"""
            wrData = wrData & ",""保険者番号"""
            wrData = wrData & ",""保険者名"""
            wrData = wrData & ",""J0001"""
            wrData = wrData & ",""J0011"""
            wrData = wrData & ",""J0012"""
            wrData = wrData & ",""J0013"""
            wrData = wrData & ",""J0015"""
            wrData = wrData & ",""J0016"""
            wrData = wrData & ",""J0017"""
            wrData = wrData & ",""J0018"""
            wrData = wrData & ",""J0019"""
            wrData = wrData & ",""J0021"""
            wrData = wrData & ",""J0022"""
            wrData = wrData & ",""J0023"""
            wrData = wrData & ",""J0025"""
            wrData = wrData & ",""J0026"""
            wrData = wrData & ",""J0027"""
            wrData = wrData & ",""J0028"""
            wrData = wrData & ",""J0029"""
            wrData = wrData & ",""J0031"""
            wrData = wrData & ",""J0032"""
            wrData = wrData & ",""J0033"""
            wrData = wrData & ",""J0035"""
            wrData = wrData & ",""J0036"""
            wrData = wrData & ",""J0037"""
            wrData = wrData & ",""J0038"""
            wrData = wrData & ",""J0039"""
            wrData = wrData & ",""J0041"""
            wrData = wrData & ",""J0042"""
            wrData = wrData & ",""J0043"""
            wrData = wrData & ",""J0045"""
            wrData = wrData & ",""J0046"""
            wrData = wrData & ",""J0047"""
            wrData = wrData & ",""J0048"""
            wrData = wrData & ",""J0049"""
            wrData = wrData & ",""J0051"""
            wrData = wrData & ",""J0052"""
            wrData = wrData & ",""J0053"""
            wrData = wrData & ",""J0055"""
            wrData = wrData & ",""J0056"""
            wrData = wrData & ",""J0057"""
            wrData = wrData & ",""J0058"""
            wrData = wrData & ",""J0059"""
            wrData = wrData & ",""J0061"""
            wrData = wrData & ",""J0062"""
            wrData = wrData & ",""J0063"""
            wrData = wrData & ",""J0071"""
            wrData = wrData & ",""J0072"""
            wrData = wrData & ",""J0073"""
            wrData = wrData & ",""J0075"""
            wrData = wrData & ",""J0076"""
            wrData = wrData & ",""J0078"""
            wrData = wrData & ",""J0079"""
            wrData = wrData & ",""J0081"""
            wrData = wrData & ",""J0082"""
            wrData = wrData & ",""J0083"""
            wrData = wrData & ",""J0085"""
            wrData = wrData & ",""J0086"""
            wrData = wrData & ",""J0088"""
            wrData = wrData & ",""J0089"""
            wrData = wrData & ",""J0091"""
            wrData = wrData & ",""J0092"""
            wrData = wrData & ",""J0093"""
            wrData = wrData & ",""J0095"""
            wrData = wrData & ",""J0096"""
            wrData = wrData & ",""J0098"""
            wrData = wrData & ",""J0099"""
            wrData = wrData & ",""J0101"""
            wrData = wrData & ",""J0102"""
            wrData = wrData & ",""J0103"""
            wrData = wrData & ",""J0105"""
            wrData = wrData & ",""J0106"""
            wrData = wrData & ",""J0108"""
            wrData = wrData & ",""J0109"""
            wrData = wrData & ",""J0111"""
            wrData = wrData & ",""J0112"""
            wrData = wrData & ",""J0113"""
            wrData = wrData & ",""J0115"""
            wrData = wrData & ",""J0116"""
            wrData = wrData & ",""J0118"""
            wrData = wrData & ",""J0119"""
            wrData = wrData & ",""J0121"""
            wrData = wrData & ",""J0122"""
            wrData = wrData & ",""J0123"""
            wrData = wrData & ",""J0131"""
            wrData = wrData & ",""J0132"""
            wrData = wrData & ",""J0133"""
            wrData = wrData & ",""J0135"""
            wrData = wrData & ",""J0136"""
            wrData = wrData & ",""J0137"""
            wrData = wrData & ",""J0138"""
            wrData = wrData & ",""J0139"""
            wrData = wrData & ",""J0141"""
            wrData = wrData & ",""J0142"""
            wrData = wrData & ",""J0143"""
            wrData = wrData & ",""J0145"""
            wrData = wrData & ",""J0146"""
            wrData = wrData & ",""J0147"""
            wrData = wrData & ",""J0148"""
            wrData = wrData & ",""J0149"""
            wrData = wrData & ",""J0151"""
            wrData = wrData & ",""J0152"""
            wrData = wrData & ",""J0161"""
            wrData = wrData & ",""J0162"""
            wrData = wrData & ",""J0163"""
            wrData = wrData & ",""J0165"""
            wrData = wrData & ",""J0166"""
            wrData = wrData & ",""J0167"""
            wrData = wrData & ",""J0168"""
            wrData = wrData & ",""J0169"""
            wrData = wrData & ",""J0171"""
            wrData = wrData & ",""J0172"""
            wrData = wrData & ",""J0173"""
            wrData = wrData & ",""J0175"""
            wrData = wrData & ",""J0176"""
            wrData = wrData & ",""J0177"""
            wrData = wrData & ",""J0178"""
            wrData = wrData & ",""J0179"""
            wrData = wrData & ",""J0181"""
            wrData = wrData & ",""J0182"""
            wrData = wrData & ",""J0191"""
            wrData = wrData & ",""J0192"""
            wrData = wrData & ",""J0193"""
            ' The header is written before the query runs, so even a run with no matching rows
            ' creates the file briefly until Finally removes it.
            CSVFILE.WriteLine(wrData)

            ' The query text is passed already complete; no parameters are bound.
            DR = DBJ.ExecuteSql2(SQLStr, -1)
            ' With no rows the loop is skipped and RECCNT stays 0, which leads Finally to delete
            ' the header-only file.
            If DR.HasRows Then
                Do While DR.Read()
                    HDD = ""
                    ' The year is converted by GetWareki2 with the pattern "ggJJ年度" and wrapped in
                    ' double quotes.
                    HDD = HDD & """" & GetWareki2(DR.Item("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer number is written unquoted and zero-padded to three digits, so
                    ' an HCD of 5 becomes "005" and 123 stays "123".
                    HDD = HDD & "," & Val(DR.Item("tb1_HCD")).ToString("000")
                    ' 保険者マスタ is queried twice per row with the same TCD and HCD condition. The
                    ' first call tests for a non-empty name, and the second supplies the value
                    ' that is written in quotes. An empty name leaves the field blank, without
                    ' quotes.
                    HDD = HDD & "," & If(Refer("保険者マスタ",
                                         "HNM",
                                         "TCD=" & DR.Item("tb1_TCD") & " AND " &
                                         "HCD" & "=" & DR.Item("tb1_HCD")) <> "",
                                         """" & Refer("保険者マスタ",
                                         "HNM",
                                         "TCD=" & DR.Item("tb1_TCD") & " AND " &
                                         "HCD" & "=" & DR.Item("tb1_HCD")) & """",
                                         "")
                    ' J0001 is cut, not rounded, to eight decimals. Fix drops the fraction toward
                    ' zero after scaling by 100000000. For example, 0.123456789 becomes
                    ' 12345678.9, then 12345678, then 0.12345678. A negative -0.123456789 likewise
                    ' becomes -0.12345678. The format then pads to exactly eight places, so 1.5 is
                    ' written as 1.50000000.
                    HDD = HDD & "," & (Fix(Decimal.Parse(DR.Item("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' The remaining J values, except the last, are appended as the reader returns
                    ' them: unquoted and with no formatting, so their text depends on the column
                    ' type and the current culture.
                    HDD = HDD & "," & DR.Item("tb1_J0011")
                    HDD = HDD & "," & DR.Item("tb1_J0012")
                    HDD = HDD & "," & DR.Item("tb1_J0013")
                    HDD = HDD & "," & DR.Item("tb1_J0015")
                    HDD = HDD & "," & DR.Item("tb1_J0016")
                    HDD = HDD & "," & DR.Item("tb1_J0017")
                    HDD = HDD & "," & DR.Item("tb1_J0018")
                    HDD = HDD & "," & DR.Item("tb1_J0019")
                    HDD = HDD & "," & DR.Item("tb1_J0021")
                    HDD = HDD & "," & DR.Item("tb1_J0022")
                    HDD = HDD & "," & DR.Item("tb1_J0023")
                    HDD = HDD & "," & DR.Item("tb1_J0025")
                    HDD = HDD & "," & DR.Item("tb1_J0026")
                    HDD = HDD & "," & DR.Item("tb1_J0027")
                    HDD = HDD & "," & DR.Item("tb1_J0028")
                    HDD = HDD & "," & DR.Item("tb1_J0029")
                    HDD = HDD & "," & DR.Item("tb1_J0031")
                    HDD = HDD & "," & DR.Item("tb1_J0032")
                    HDD = HDD & "," & DR.Item("tb1_J0033")
                    HDD = HDD & "," & DR.Item("tb1_J0035")
                    HDD = HDD & "," & DR.Item("tb1_J0036")
                    HDD = HDD & "," & DR.Item("tb1_J0037")
                    HDD = HDD & "," & DR.Item("tb1_J0038")
                    HDD = HDD & "," & DR.Item("tb1_J0039")
                    HDD = HDD & "," & DR.Item("tb1_J0041")
                    HDD = HDD & "," & DR.Item("tb1_J0042")
                    HDD = HDD & "," & DR.Item("tb1_J0043")
                    HDD = HDD & "," & DR.Item("tb1_J0045")
                    HDD = HDD & "," & DR.Item("tb1_J0046")
                    HDD = HDD & "," & DR.Item("tb1_J0047")
                    HDD = HDD & "," & DR.Item("tb1_J0048")
                    HDD = HDD & "," & DR.Item("tb1_J0049")
                    HDD = HDD & "," & DR.Item("tb1_J0051")
                    HDD = HDD & "," & DR.Item("tb1_J0052")
                    HDD = HDD & "," & DR.Item("tb1_J0053")
                    HDD = HDD & "," & DR.Item("tb1_J0055")
                    HDD = HDD & "," & DR.Item("tb1_J0056")
                    HDD = HDD & "," & DR.Item("tb1_J0057")
                    HDD = HDD & "," & DR.Item("tb1_J0058")
                    HDD = HDD & "," & DR.Item("tb1_J0059")
                    HDD = HDD & "," & DR.Item("tb1_J0061")
                    HDD = HDD & "," & DR.Item("tb1_J0062")
                    HDD = HDD & "," & DR.Item("tb1_J0063")
                    HDD = HDD & "," & DR.Item("tb1_J0071")
                    HDD = HDD & "," & DR.Item("tb1_J0072")
                    HDD = HDD & "," & DR.Item("tb1_J0073")
                    HDD = HDD & "," & DR.Item("tb1_J0075")
                    HDD = HDD & "," & DR.Item("tb1_J0076")
                    HDD = HDD & "," & DR.Item("tb1_J0078")
                    HDD = HDD & "," & DR.Item("tb1_J0079")
                    HDD = HDD & "," & DR.Item("tb1_J0081")
                    HDD = HDD & "," & DR.Item("tb1_J0082")
                    HDD = HDD & "," & DR.Item("tb1_J0083")
                    HDD = HDD & "," & DR.Item("tb1_J0085")
                    HDD = HDD & "," & DR.Item("tb1_J0086")
                    HDD = HDD & "," & DR.Item("tb1_J0088")
                    HDD = HDD & "," & DR.Item("tb1_J0089")
                    HDD = HDD & "," & DR.Item("tb1_J0091")
                    HDD = HDD & "," & DR.Item("tb1_J0092")
                    HDD = HDD & "," & DR.Item("tb1_J0093")
                    HDD = HDD & "," & DR.Item("tb1_J0095")
                    HDD = HDD & "," & DR.Item("tb1_J0096")
                    HDD = HDD & "," & DR.Item("tb1_J0098")
                    HDD = HDD & "," & DR.Item("tb1_J0099")
                    HDD = HDD & "," & DR.Item("tb1_J0101")
                    HDD = HDD & "," & DR.Item("tb1_J0102")
                    HDD = HDD & "," & DR.Item("tb1_J0103")
                    HDD = HDD & "," & DR.Item("tb1_J0105")
                    HDD = HDD & "," & DR.Item("tb1_J0106")
                    HDD = HDD & "," & DR.Item("tb1_J0108")
                    HDD = HDD & "," & DR.Item("tb1_J0109")
                    HDD = HDD & "," & DR.Item("tb1_J0111")
                    HDD = HDD & "," & DR.Item("tb1_J0112")
                    HDD = HDD & "," & DR.Item("tb1_J0113")
                    HDD = HDD & "," & DR.Item("tb1_J0115")
                    HDD = HDD & "," & DR.Item("tb1_J0116")
                    HDD = HDD & "," & DR.Item("tb1_J0118")
                    HDD = HDD & "," & DR.Item("tb1_J0119")
                    HDD = HDD & "," & DR.Item("tb1_J0121")
                    HDD = HDD & "," & DR.Item("tb1_J0122")
                    HDD = HDD & "," & DR.Item("tb1_J0123")
                    HDD = HDD & "," & DR.Item("tb1_J0131")
                    HDD = HDD & "," & DR.Item("tb1_J0132")
                    HDD = HDD & "," & DR.Item("tb1_J0133")
                    HDD = HDD & "," & DR.Item("tb1_J0135")
                    HDD = HDD & "," & DR.Item("tb1_J0136")
                    HDD = HDD & "," & DR.Item("tb1_J0137")
                    HDD = HDD & "," & DR.Item("tb1_J0138")
                    HDD = HDD & "," & DR.Item("tb1_J0139")
                    HDD = HDD & "," & DR.Item("tb1_J0141")
                    HDD = HDD & "," & DR.Item("tb1_J0142")
                    HDD = HDD & "," & DR.Item("tb1_J0143")
                    HDD = HDD & "," & DR.Item("tb1_J0145")
                    HDD = HDD & "," & DR.Item("tb1_J0146")
                    HDD = HDD & "," & DR.Item("tb1_J0147")
                    HDD = HDD & "," & DR.Item("tb1_J0148")
                    HDD = HDD & "," & DR.Item("tb1_J0149")
                    HDD = HDD & "," & DR.Item("tb1_J0151")
                    HDD = HDD & "," & DR.Item("tb1_J0152")
                    HDD = HDD & "," & DR.Item("tb1_J0161")
                    HDD = HDD & "," & DR.Item("tb1_J0162")
                    HDD = HDD & "," & DR.Item("tb1_J0163")
                    HDD = HDD & "," & DR.Item("tb1_J0165")
                    HDD = HDD & "," & DR.Item("tb1_J0166")
                    HDD = HDD & "," & DR.Item("tb1_J0167")
                    HDD = HDD & "," & DR.Item("tb1_J0168")
                    HDD = HDD & "," & DR.Item("tb1_J0169")
                    HDD = HDD & "," & DR.Item("tb1_J0171")
                    HDD = HDD & "," & DR.Item("tb1_J0172")
                    HDD = HDD & "," & DR.Item("tb1_J0173")
                    HDD = HDD & "," & DR.Item("tb1_J0175")
                    HDD = HDD & "," & DR.Item("tb1_J0176")
                    HDD = HDD & "," & DR.Item("tb1_J0177")
                    HDD = HDD & "," & DR.Item("tb1_J0178")
                    HDD = HDD & "," & DR.Item("tb1_J0179")
                    HDD = HDD & "," & DR.Item("tb1_J0181")
                    HDD = HDD & "," & DR.Item("tb1_J0182")
                    HDD = HDD & "," & DR.Item("tb1_J0191")
                    HDD = HDD & "," & DR.Item("tb1_J0192")
                    ' The last column, J0193, gets the same eight-decimal cut and padding as
                    ' J0001, so both ends of the data row use fixed-precision text.
                    HDD = HDD & "," & (Fix(Decimal.Parse(DR.Item("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")
                    ' The whole line passes through CNM_CUT just before writing; the header line
                    ' does not.
                    CSVFILE.WriteLine(CNM_CUT(HDD))

                    ' Incremented only after the line has been written, so a failure while
                    ' building a row does not count it.
                    RECCNT = RECCNT + 1
                Loop
            End If
            ' The writer is closed before the flag is cleared. If Close itself throws, Finally
            ' will try to close it once more.
            CSVFILE.Close()
            FILE_OPEN_ERR = False

        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as the
            ' inner one, so callers can see where it came from.
            Throw New Exception("JY07021CV " & ex.Message, ex)
        Finally
            ' Only true when the normal path did not reach the flag reset, which means an
            ' exception occurred after the file was opened.
            If FILE_OPEN_ERR = True Then
                CSVFILE.Close()
            End If
            ' Deletion depends only on RECCNT, not on whether an exception occurred. A failure
            ' before the first data line removes the file. A failure after some lines keeps the
            ' partial file and still adds those lines to JISCNT.
            If RECCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is not local to this method, so this total builds up across every call
                ' made on the same instance or scope.
                JISCNT = JISCNT + RECCNT
            End If
            ' Disposed last, after the file has been closed and possibly deleted. DR is still
            ' Nothing when the failure happened before ExecuteSql2 returned.
            If DR IsNot Nothing Then
                DR.Dispose()
            End If
        End Try

        ' Reached only when the Try block finished without throwing, since the Catch always
        ' rethrows.
        JY07021CV = True

    End Function

End Class
