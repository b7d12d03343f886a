' Exports rows of table JISY081 for one year and one TCD value to a CSV file in code page 932
' (Shift_JIS). The g選択 flag picks the rows: either one HCD, or every HCD whose 保険者マスタ SEL flag is
' 1. The method builds the SELECT, writes a quoted header line, runs the query through
' DBJ.ExecuteSql2, and writes one line per row. Each line holds the formatted year, the padded
' HCD, the name from Refer, and the J columns in header order. The Finally block closes the writer
' if needed and deletes a file that got no data rows; otherwise it adds the row count to the
' class-level JISCNT. Errors are rethrown wrapped with the method name, so every normal return
' yields True.
Imports System.IO

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' デフォルトＣＳＶ作成
    ''' </summary>
    ''' <param name="pPATH">ＰＡＴＨ</param>
    Function JY07011CV(ByVal g選択 As Integer, ByVal pPATH As String,
                       ByVal pﾈﾝﾄﾞ As String,
                       ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                       ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays Nothing until ExecuteSql2 returns, so the Finally block disposes it only when the
        ' query actually ran.
        Dim Reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlSTR As String = ""
        ' Reused for the header line and then rebuilt from empty for each data row.
        Dim CSVREC As String = ""
        ' Counts data rows only; the header is not counted. The Finally block uses it both to
        ' decide deletion and to update JISCNT.
        Dim WW_LINECNT As Integer

        ' The column order of this SELECT, the header list and the per-row field list must stay
        ' identical. Adding, removing or reordering a J column means changing all three at the
        ' same position, or values will land under the wrong header.
        SqlSTR = "SELECT "
        ' TCD is selected only to build the per-row name lookup condition; it is not written as a
        ' CSV column.
        SqlSTR = SqlSTR & " tb1.TCD As tb1_TCD"
        SqlSTR = SqlSTR & ",tb1.NENDO As tb1_NENDO"
        SqlSTR = SqlSTR & ",tb1.HCD As tb1_HCD"
        SqlSTR = SqlSTR & ",tb1.J0001 As tb1_J0001"
        SqlSTR = SqlSTR & ",tb1.J0011 As tb1_J0011"
        SqlSTR = SqlSTR & ",tb1.J0012 As tb1_J0012"
        SqlSTR = SqlSTR & ",tb1.J0013 As tb1_J0013"
        SqlSTR = SqlSTR & ",tb1.J0014 As tb1_J0014"
        SqlSTR = SqlSTR & ",tb1.J0015 As tb1_J0015"
        SqlSTR = SqlSTR & ",tb1.J0016 As tb1_J0016"
        SqlSTR = SqlSTR & ",tb1.J0017 As tb1_J0017"
        SqlSTR = SqlSTR & ",tb1.J0018 As tb1_J0018"
        SqlSTR = SqlSTR & ",tb1.J0019 As tb1_J0019"
        SqlSTR = SqlSTR & ",tb1.J0021 As tb1_J0021"
        SqlSTR = SqlSTR & ",tb1.J0022 As tb1_J0022"
        SqlSTR = SqlSTR & ",tb1.J0023 As tb1_J0023"
        SqlSTR = SqlSTR & ",tb1.J0024 As tb1_J0024"
        SqlSTR = SqlSTR & ",tb1.J0025 As tb1_J0025"
        SqlSTR = SqlSTR & ",tb1.J0026 As tb1_J0026"
        SqlSTR = SqlSTR & ",tb1.J0027 As tb1_J0027"
        SqlSTR = SqlSTR & ",tb1.J0028 As tb1_J0028"
        SqlSTR = SqlSTR & ",tb1.J0029 As tb1_J0029"
        SqlSTR = SqlSTR & ",tb1.J0031 As tb1_J0031"
        SqlSTR = SqlSTR & ",tb1.J0032 As tb1_J0032"
        SqlSTR = SqlSTR & ",tb1.J0033 As tb1_J0033"
        SqlSTR = SqlSTR & ",tb1.J0034 As tb1_J0034"
        SqlSTR = SqlSTR & ",tb1.J0035 As tb1_J0035"
        SqlSTR = SqlSTR & ",tb1.J0036 As tb1_J0036"
        SqlSTR = SqlSTR & ",tb1.J0037 As tb1_J0037"
        SqlSTR = SqlSTR & ",tb1.J0038 As tb1_J0038"
        SqlSTR = SqlSTR & ",tb1.J0039 As tb1_J0039"
        SqlSTR = SqlSTR & ",tb1.J0041 As tb1_J0041"
        SqlSTR = SqlSTR & ",tb1.J0042 As tb1_J0042"
        SqlSTR = SqlSTR & ",tb1.J0043 As tb1_J0043"
        SqlSTR = SqlSTR & ",tb1.J0044 As tb1_J0044"
        SqlSTR = SqlSTR & ",tb1.J0045 As tb1_J0045"
        SqlSTR = SqlSTR & ",tb1.J0046 As tb1_J0046"
        SqlSTR = SqlSTR & ",tb1.J0047 As tb1_J0047"
        SqlSTR = SqlSTR & ",tb1.J0048 As tb1_J0048"
        SqlSTR = SqlSTR & ",tb1.J0049 As tb1_J0049"
        SqlSTR = SqlSTR & ",tb1.J0051 As tb1_J0051"
        SqlSTR = SqlSTR & ",tb1.J0052 As tb1_J0052"
        SqlSTR = SqlSTR & ",tb1.J0053 As tb1_J0053"
        SqlSTR = SqlSTR & ",tb1.J0054 As tb1_J0054"
        SqlSTR = SqlSTR & ",tb1.J0055 As tb1_J0055"
        SqlSTR = SqlSTR & ",tb1.J0056 As tb1_J0056"
        SqlSTR = SqlSTR & ",tb1.J0057 As tb1_J0057"
        SqlSTR = SqlSTR & ",tb1.J0058 As tb1_J0058"
        SqlSTR = SqlSTR & ",tb1.J0059 As tb1_J0059"
        SqlSTR = SqlSTR & ",tb1.J0061 As tb1_J0061"
        SqlSTR = SqlSTR & ",tb1.J0062 As tb1_J0062"
        SqlSTR = SqlSTR & ",tb1.J0063 As tb1_J0063"
        SqlSTR = SqlSTR & ",tb1.J0071 As tb1_J0071"
        SqlSTR = SqlSTR & ",tb1.J0072 As tb1_J0072"
        SqlSTR = SqlSTR & ",tb1.J0073 As tb1_J0073"
        SqlSTR = SqlSTR & ",tb1.J0075 As tb1_J0075"
        SqlSTR = SqlSTR & ",tb1.J0076 As tb1_J0076"
        SqlSTR = SqlSTR & ",tb1.J0078 As tb1_J0078"
        SqlSTR = SqlSTR & ",tb1.J0079 As tb1_J0079"
        SqlSTR = SqlSTR & ",tb1.J0081 As tb1_J0081"
        SqlSTR = SqlSTR & ",tb1.J0082 As tb1_J0082"
        SqlSTR = SqlSTR & ",tb1.J0083 As tb1_J0083"
        SqlSTR = SqlSTR & ",tb1.J0085 As tb1_J0085"
        SqlSTR = SqlSTR & ",tb1.J0086 As tb1_J0086"
        SqlSTR = SqlSTR & ",tb1.J0088 As tb1_J0088"
        SqlSTR = SqlSTR & ",tb1.J0089 As tb1_J0089"
        SqlSTR = SqlSTR & ",tb1.J0091 As tb1_J0091"
        SqlSTR = SqlSTR & ",tb1.J0092 As tb1_J0092"
        SqlSTR = SqlSTR & ",tb1.J0093 As tb1_J0093"
        SqlSTR = SqlSTR & ",tb1.J0095 As tb1_J0095"
        SqlSTR = SqlSTR & ",tb1.J0096 As tb1_J0096"
        SqlSTR = SqlSTR & ",tb1.J0098 As tb1_J0098"
        SqlSTR = SqlSTR & ",tb1.J0099 As tb1_J0099"
        SqlSTR = SqlSTR & ",tb1.J0101 As tb1_J0101"
        SqlSTR = SqlSTR & ",tb1.J0102 As tb1_J0102"
        SqlSTR = SqlSTR & ",tb1.J0103 As tb1_J0103"
        SqlSTR = SqlSTR & ",tb1.J0105 As tb1_J0105"
        SqlSTR = SqlSTR & ",tb1.J0106 As tb1_J0106"
        SqlSTR = SqlSTR & ",tb1.J0108 As tb1_J0108"
        SqlSTR = SqlSTR & ",tb1.J0109 As tb1_J0109"
        SqlSTR = SqlSTR & ",tb1.J0111 As tb1_J0111"
        SqlSTR = SqlSTR & ",tb1.J0112 As tb1_J0112"
        SqlSTR = SqlSTR & ",tb1.J0113 As tb1_J0113"
        SqlSTR = SqlSTR & ",tb1.J0115 As tb1_J0115"
        SqlSTR = SqlSTR & ",tb1.J0116 As tb1_J0116"
        SqlSTR = SqlSTR & ",tb1.J0118 As tb1_J0118"
        SqlSTR = SqlSTR & ",tb1.J0119 As tb1_J0119"
        SqlSTR = SqlSTR & ",tb1.J0121 As tb1_J0121"
        SqlSTR = SqlSTR & ",tb1.J0122 As tb1_J0122"
        SqlSTR = SqlSTR & ",tb1.J0123 As tb1_J0123"
        SqlSTR = SqlSTR & ",tb1.J0131 As tb1_J0131"
        SqlSTR = SqlSTR & ",tb1.J0132 As tb1_J0132"
        SqlSTR = SqlSTR & ",tb1.J0133 As tb1_J0133"
        SqlSTR = SqlSTR & ",tb1.J0134 As tb1_J0134"
        SqlSTR = SqlSTR & ",tb1.J0135 As tb1_J0135"
        SqlSTR = SqlSTR & ",tb1.J0136 As tb1_J0136"
        SqlSTR = SqlSTR & ",tb1.J0137 As tb1_J0137"
        SqlSTR = SqlSTR & ",tb1.J0138 As tb1_J0138"
        SqlSTR = SqlSTR & ",tb1.J0139 As tb1_J0139"
        SqlSTR = SqlSTR & ",tb1.J0141 As tb1_J0141"
        SqlSTR = SqlSTR & ",tb1.J0142 As tb1_J0142"
        SqlSTR = SqlSTR & ",tb1.J0143 As tb1_J0143"
        SqlSTR = SqlSTR & ",tb1.J0144 As tb1_J0144"
        SqlSTR = SqlSTR & ",tb1.J0145 As tb1_J0145"
        SqlSTR = SqlSTR & ",tb1.J0146 As tb1_J0146"
        SqlSTR = SqlSTR & ",tb1.J0147 As tb1_J0147"
        SqlSTR = SqlSTR & ",tb1.J0148 As tb1_J0148"
        SqlSTR = SqlSTR & ",tb1.J0149 As tb1_J0149"
        SqlSTR = SqlSTR & ",tb1.J0151 As tb1_J0151"
        SqlSTR = SqlSTR & ",tb1.J0152 As tb1_J0152"
        SqlSTR = SqlSTR & ",tb1.J0161 As tb1_J0161"
        SqlSTR = SqlSTR & ",tb1.J0162 As tb1_J0162"
        SqlSTR = SqlSTR & ",tb1.J0163 As tb1_J0163"
        SqlSTR = SqlSTR & ",tb1.J0165 As tb1_J0165"
        SqlSTR = SqlSTR & ",tb1.J0166 As tb1_J0166"
        SqlSTR = SqlSTR & ",tb1.J0167 As tb1_J0167"
        SqlSTR = SqlSTR & ",tb1.J0168 As tb1_J0168"
        SqlSTR = SqlSTR & ",tb1.J0169 As tb1_J0169"
        SqlSTR = SqlSTR & ",tb1.J0171 As tb1_J0171"
        SqlSTR = SqlSTR & ",tb1.J0172 As tb1_J0172"
        SqlSTR = SqlSTR & ",tb1.J0173 As tb1_J0173"
        SqlSTR = SqlSTR & ",tb1.J0175 As tb1_J0175"
        SqlSTR = SqlSTR & ",tb1.J0176 As tb1_J0176"
        SqlSTR = SqlSTR & ",tb1.J0177 As tb1_J0177"
        SqlSTR = SqlSTR & ",tb1.J0178 As tb1_J0178"
        SqlSTR = SqlSTR & ",tb1.J0179 As tb1_J0179"
        SqlSTR = SqlSTR & ",tb1.J0181 As tb1_J0181"
        SqlSTR = SqlSTR & ",tb1.J0182 As tb1_J0182"
        SqlSTR = SqlSTR & ",tb1.J0191 As tb1_J0191"
        SqlSTR = SqlSTR & ",tb1.J0192 As tb1_J0192"
        SqlSTR = SqlSTR & ",tb1.J0193 As tb1_J0193"
        ' Each column is aliased with a tb1_ prefix, and rows are read back by those alias names,
        ' so an alias change must be mirrored in the Reader.Item calls.
        SqlSTR = SqlSTR & " from JISY081 As tb1 "
        ' NENDO is embedded as a quoted literal with single quotes doubled, so O'X becomes 'O''X'.
        ' TCD and HCD go through Val and enter as numbers: "12a" gives 12 and non-numeric text
        ' gives 0. AND binds tighter than OR, so the group reads (HCD = given AND g選択=0) OR (SEL=1
        ' AND g選択=1). With 0 the query returns the one requested HCD; with 1 it returns every HCD
        ' with SEL=1 for that TCD and ignores pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Any other value matches nothing. Both
        ' modes keep HCD within 1..887.
        SqlSTR = SqlSTR & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                        " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                        " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                        " and  " & g選択 & "=0 or " &
                        " (select SEL from 保険者マスタ where TCD=tb1.TCD " &
                        " and  HCD=tb1.HCD)=1 " &
                        " and  " & g選択 & "=1)) and tb1.HCD between 001 and 887 "


        ' Sorting by year and then HCD fixes the line order in the file, for example HCD 3 before
        ' HCD 12 within the same year.
        SqlSTR = SqlSTR & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Every failure below leaves the method by an exception, so this False is never what a
        ' caller receives. A normal return always ends with True.
        JY07011CV = False
        ' Code page 932 is Shift_JIS, so the Japanese header text and names are written in that
        ' encoding rather than UTF-8.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim RTN As StreamWriter
        ' With append set to False, an existing file at pPATH is overwritten. The writer is opened
        ' before the Try, so a failure to open the path propagates unwrapped, and the cleanup in
        ' Finally does not run for it.
        RTN = New StreamWriter(pPATH, False, enc)

        ' Stays True until the writer is closed normally inside the Try. The Finally block relies
        ' on it to close the writer exactly once when an exception skipped that close.
        Dim WW_DELCRT As Boolean = True
        ' Reset before the Try so the Finally block sees 0 if the header write or the query fails.
        WW_LINECNT = 0
        Try

            CSVREC = ""
            ' The header fields are wrapped in double quotes. Data fields are quoted only for the
            ' year and a non-empty name; numbers are written bare.
            CSVREC = CSVREC & """年度"""
            CSVREC = CSVREC & ",""保険者番号"""
            CSVREC = CSVREC & ",""保険者名"""
            ' From here each header name matches a selected J column, in the same order as the
            ' SELECT and the row builder below.
            CSVREC = CSVREC & ",""J0001"""
            CSVREC = CSVREC & ",""J0011"""
            CSVREC = CSVREC & ",""J0012"""
            CSVREC = CSVREC & ",""J0013"""
            CSVREC = CSVREC & ",""J0014"""
            CSVREC = CSVREC & ",""J0015"""
            CSVREC = CSVREC & ",""J0016"""
            CSVREC = CSVREC & ",""J0017"""
            CSVREC = CSVREC & ",""J0018"""
            CSVREC = CSVREC & ",""J0019"""
            CSVREC = CSVREC & ",""J0021"""
            CSVREC = CSVREC & ",""J0022"""
            CSVREC = CSVREC & ",""J0023"""
            CSVREC = CSVREC & ",""J0024"""
            CSVREC = CSVREC & ",""J0025"""
            CSVREC = CSVREC & ",""J0026"""
            CSVREC = CSVREC & ",""J0027"""
            CSVREC = CSVREC & ",""J0028"""
            CSVREC = CSVREC & ",""J0029"""
            CSVREC = CSVREC & ",""J0031"""
            CSVREC = CSVREC & ",""J0032"""
            CSVREC = CSVREC & ",""J0033"""
            CSVREC = CSVREC & ",""J0034"""
            CSVREC = CSVREC & ",""J0035"""
            CSVREC = CSVREC & ",""J0036"""
            CSVREC = CSVREC & ",""J0037"""
            CSVREC = CSVREC & ",""J0038"""
            CSVREC = CSVREC & ",""J0039"""
            CSVREC = CSVREC & ",""J0041"""
            CSVREC = CSVREC & ",""J0042"""
            CSVREC = CSVREC & ",""J0043"""
            CSVREC = CSVREC & ",""J0044"""
            CSVREC = CSVREC & ",""J0045"""
            CSVREC = CSVREC & ",""J0046"""
            CSVREC = CSVREC & ",""J0047"""
            CSVREC = CSVREC & ",""J0048"""
            CSVREC = CSVREC & ",""J0049"""
            CSVREC = CSVREC & ",""J0051"""
            CSVREC = CSVREC & ",""J0052"""
            CSVREC = CSVREC & ",""J0053"""
            CSVREC = CSVREC & ",""J0054"""
            CSVREC = CSVREC & ",""J0055"""
            CSVREC = CSVREC & ",""J0056"""
            CSVREC = CSVREC & ",""J0057"""
            CSVREC = CSVREC & ",""J0058"""
            CSVREC = CSVREC & ",""J0059"""
            CSVREC = CSVREC & ",""J0061"""
            CSVREC = CSVREC & ",""J0062"""
            CSVREC = CSVREC & ",""J0063"""
            CSVREC = CSVREC & ",""J0071"""
            CSVREC = CSVREC & ",""J0072"""
            CSVREC = CSVREC & ",""J0073"""
            CSVREC = CSVREC & ",""J0075"""
            CSVREC = CSVREC & ",""J0076"""
            CSVREC = CSVREC & ",""J0078"""
            CSVREC = CSVREC & ",""J0079"""
            CSVREC = CSVREC & ",""J0081"""
            CSVREC = CSVREC & ",""J0082"""
            CSVREC = CSVREC & ",""J0083"""
            CSVREC = CSVREC & ",""J0085"""
            CSVREC = CSVREC & ",""J0086"""
            CSVREC = CSVREC & ",""J0088"""
            CSVREC = CSVREC & ",""J0089"""
            CSVREC = CSVREC & ",""J0091"""
            CSVREC = CSVREC & ",""J0092"""
            CSVREC = CSVREC & ",""J0093"""
            CSVREC = CSVREC & ",""J0095"""
            CSVREC = CSVREC & ",""J0096"""
            CSVREC = CSVREC & ",""J0098"""
            CSVREC = CSVREC & ",""J0099"""
            CSVREC = CSVREC & ",""J0101"""
            CSVREC = CSVREC & ",""J0102"""
            CSVREC = CSVREC & ",""J0103"""
            CSVREC = CSVREC & ",""J0105"""
            CSVREC = CSVREC & ",""J0106"""
            CSVREC = CSVREC & ",""J0108"""
            CSVREC = CSVREC & ",""J0109"""
            CSVREC = CSVREC & ",""J0111"""
            CSVREC = CSVREC & ",""J0112"""
            CSVREC = CSVREC & ",""J0113"""
            CSVREC = CSVREC & ",""J0115"""
            CSVREC = CSVREC & ",""J0116"""
            CSVREC = CSVREC & ",""J0118"""
            CSVREC = CSVREC & ",""J0119"""
            CSVREC = CSVREC & ",""J0121"""
            CSVREC = CSVREC & ",""J0122"""
            CSVREC = CSVREC & ",""J0123"""
            CSVREC = CSVREC & ",""J0131"""
            CSVREC = CSVREC & ",""J0132"""
            CSVREC = CSVREC & ",""J0133"""
            CSVREC = CSVREC & ",""J0134"""
            CSVREC = CSVREC & ",""J0135"""
            CSVREC = CSVREC & ",""J0136"""
            CSVREC = CSVREC & ",""J0137"""
            CSVREC = CSVREC & ",""J0138"""
            CSVREC = CSVREC & ",""J0139"""
            CSVREC = CSVREC & ",""J0141"""
            CSVREC = CSVREC & ",""J0142"""
            CSVREC = CSVREC & ",""J0143"""
            CSVREC = CSVREC & ",""J0144"""
            CSVREC = CSVREC & ",""J0145"""
            CSVREC = CSVREC & ",""J0146"""
            CSVREC = CSVREC & ",""J0147"""
            CSVREC = CSVREC & ",""J0148"""
            CSVREC = CSVREC & ",""J0149"""
            CSVREC = CSVREC & ",""J0151"""
            CSVREC = CSVREC & ",""J0152"""
            CSVREC = CSVREC & ",""J0161"""
            CSVREC = CSVREC & ",""J0162"""
            CSVREC = CSVREC & ",""J0163"""
            CSVREC = CSVREC & ",""J0165"""
            CSVREC = CSVREC & ",""J0166"""
            CSVREC = CSVREC & ",""J0167"""
            CSVREC = CSVREC & ",""J0168"""
            CSVREC = CSVREC & ",""J0169"""
            CSVREC = CSVREC & ",""J0171"""
            CSVREC = CSVREC & ",""J0172"""
            CSVREC = CSVREC & ",""J0173"""
            CSVREC = CSVREC & ",""J0175"""
            CSVREC = CSVREC & ",""J0176"""
            CSVREC = CSVREC & ",""J0177"""
            CSVREC = CSVREC & ",""J0178"""
            CSVREC = CSVREC & ",""J0179"""
            CSVREC = CSVREC & ",""J0181"""
            CSVREC = CSVREC & ",""J0182"""
            CSVREC = CSVREC & ",""J0191"""
            CSVREC = CSVREC & ",""J0192"""
            CSVREC = CSVREC & ",""J0193"""
            ' The header is written before the query runs, so a query that returns no rows still
            ' produces a header-only file, which the Finally block then deletes.
            RTN.WriteLine(CSVREC)

            ' The query text and the argument -1 are passed unchanged to DBJ.ExecuteSql2. The
            ' returned reader is walked forward once.
            Reader = DBJ.ExecuteSql2(SqlSTR, -1)


            ' When there are no rows, the loop is skipped and WW_LINECNT stays 0, which leads to
            ' the file being deleted in Finally.
            If Reader.HasRows Then

                While Reader.Read

                    CSVREC = ""
                    ' The year column is the result of GetWareki2 with the pattern ggJJ年度, wrapped
                    ' in double quotes.
                    CSVREC = CSVREC & """" & GetWareki2(Reader.Item("tb1_NENDO"), "ggJJ年度") & """"
                    ' HCD is zero-padded to three digits, so 7 becomes 007 and 125 stays 125.
                    CSVREC = CSVREC & "," & Val(Reader.Item("tb1_HCD")).ToString("000")
                    ' Refer is called with the same table, column and condition twice: once to
                    ' test for an empty name and once to take its value. A non-empty name is
                    ' quoted with embedded double quotes doubled, so A"B becomes "A""B". An empty
                    ' result leaves the field blank.
                    CSVREC = CSVREC & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & Reader.Item("tb1_TCD") & " AND " & "HCD" & "=" & Reader.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & Reader.Item("tb1_TCD") & " AND " & "HCD" & "=" & Reader.Item("tb1_HCD")), """", """""") & """", "")
                    ' Truncates toward zero at eight decimals and always prints eight places. For
                    ' example, 1.234567891 times 1e8 gives 123456789.1, Fix gives 123456789, and
                    ' dividing back prints 1.23456789. Likewise -0.123456789 prints -0.12345678,
                    ' because Fix never rounds away from zero.
                    CSVREC = CSVREC & "," & (Fix(Decimal.Parse(Reader.Item("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' These J columns are appended exactly as the reader returns them, with no
                    ' quoting or number formatting.
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0011")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0012")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0013")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0014")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0015")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0016")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0017")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0018")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0019")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0021")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0022")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0023")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0024")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0025")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0026")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0027")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0028")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0029")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0031")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0032")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0033")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0034")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0035")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0036")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0037")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0038")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0039")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0041")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0042")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0043")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0044")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0045")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0046")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0047")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0048")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0049")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0051")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0052")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0053")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0054")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0055")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0056")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0057")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0058")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0059")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0061")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0062")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0063")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0071")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0072")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0073")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0075")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0076")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0078")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0079")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0081")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0082")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0083")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0085")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0086")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0088")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0089")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0091")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0092")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0093")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0095")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0096")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0098")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0099")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0101")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0102")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0103")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0105")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0106")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0108")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0109")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0111")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0112")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0113")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0115")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0116")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0118")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0119")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0121")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0122")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0123")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0131")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0132")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0133")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0134")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0135")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0136")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0137")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0138")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0139")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0141")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0142")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0143")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0144")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0145")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0146")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0147")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0148")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0149")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0151")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0152")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0161")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0162")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0163")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0165")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0166")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0167")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0168")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0169")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0171")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0172")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0173")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0175")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0176")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0177")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0178")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0179")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0181")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0182")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0191")
                    CSVREC = CSVREC & "," & Reader.Item("tb1_J0192")
                    ' J0193 gets the same eight-decimal truncation as J0001. These are the only
                    ' two J columns formatted this way.
                    CSVREC = CSVREC & "," & (Fix(Decimal.Parse(Reader.Item("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")

                    ' The line passes through CNM_CUT before being written. The counter is raised
                    ' only after a successful write, so a failing row is not counted.
                    RTN.WriteLine(CNM_CUT(CSVREC))
                    WW_LINECNT = WW_LINECNT + 1

                End While

            End If

            ' A normal close flushes the buffered text to disk. The flag is cleared only after
            ' this succeeds, so the Finally block does not close the writer a second time.
            RTN.Close()
            WW_DELCRT = False

        Catch ex As Exception
            ' Wraps the error with the method name prefixed to the message and keeps the original
            ' exception as the inner exception. The Finally block still runs before the exception
            ' leaves.
            Throw New Exception("JY07011CV " & ex.Message, ex)

        Finally

            ' Reached only when the Try ended before its normal close, for example when the query
            ' or a row conversion threw.
            If WW_DELCRT = True Then
                RTN.Close()
            End If

            ' A run with no data rows deletes the file, whether it ended normally or by an
            ' exception. An exception after some rows leaves the partial file in place and still
            ' adds those rows to JISCNT.
            If WW_LINECNT = 0 And
               File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT is a class-level field, so repeated calls add up their row counts rather
                ' than replacing them.
                JISCNT = JISCNT + WW_LINECNT
            End If

            ' Disposed last, after the file handling, and only if the query returned a reader.
            If Reader IsNot Nothing Then
                Reader.Dispose()
            End If

        End Try

        '正常終了 
        JY07011CV = True

    End Function

End Class
