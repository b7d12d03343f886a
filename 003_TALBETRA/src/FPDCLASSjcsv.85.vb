' Exports one year's rows of table JISY0833 for one TCD to a CSV file. The rows are chosen either
' by a single HCD or by the SEL flag in 保険者マスタ. JY07036CV builds the SELECT and the header line in
' the same column order. It then streams each row through the reader into one CSV line, looking up
' the insurer name per row and truncating two decimal columns. The Finally step closes the file if
' still open, removes a file that received no data rows, adds the written-row count to JISCNT, and
' disposes the reader.
Imports System.IO
Imports System.Security
Imports System.Text
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes the CSV to pPATH, overwriting any existing file, and returns True once the Finally
    ''' step has run without an exception. It never returns False: when it fails, it throws. g選択
    ''' picks the filter: 0 selects the single HCD in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 selects every HCD whose master
    ''' SEL is 1. pﾈﾝﾄﾞ is matched as quoted text. pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go through Val,
    ''' so a non-numeric string such as "" becomes 0 and "13x" becomes 13.
    ''' </summary>
    Function JY07036CV(ByVal g選択 As Integer,
                   ByVal pPATH As String,
                   ByVal pﾈﾝﾄﾞ As String,
                   ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                   ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' Starts as Nothing so the Finally step can tell whether the query ever produced a reader
        ' to dispose.
        Dim WR_Odr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim WW_LINEstr As String = ""
        ' True only while myWriter is open and not yet closed by the normal path, so the Finally
        ' step closes it exactly once.
        Dim WW_FileOpen As Boolean = False
        ' Number of data lines written. It decides whether the file is kept and how much is added
        ' to JISCNT.
        Dim CNT As Integer = 0


        'SQL文作成（Ａ表）
        SQLtxt = "SELECT "

        ' Every column is aliased with a tb1_ prefix, and the row loop reads values back only by
        ' these aliases. A column added here also needs a header entry and a line in the loop, in
        ' the same position, or the CSV columns shift.
        SQLtxt &= " tb1.TCD As tb1_TCD"
        SQLtxt &= ",tb1.NENDO As tb1_NENDO"
        SQLtxt &= ",tb1.HCD As tb1_HCD"

        SQLtxt &= ",tb1.J0001 As tb1_J0001"
        SQLtxt &= ",tb1.J0011 As tb1_J0011"
        SQLtxt &= ",tb1.J0012 As tb1_J0012"
        SQLtxt &= ",tb1.J0013 As tb1_J0013"
        SQLtxt &= ",tb1.J0015 As tb1_J0015"
        SQLtxt &= ",tb1.J0016 As tb1_J0016"
        SQLtxt &= ",tb1.J0017 As tb1_J0017"
        SQLtxt &= ",tb1.J0018 As tb1_J0018"
        SQLtxt &= ",tb1.J0019 As tb1_J0019"
        SQLtxt &= ",tb1.J0021 As tb1_J0021"
        SQLtxt &= ",tb1.J0022 As tb1_J0022"
        SQLtxt &= ",tb1.J0023 As tb1_J0023"
        SQLtxt &= ",tb1.J0025 As tb1_J0025"
        SQLtxt &= ",tb1.J0026 As tb1_J0026"
        SQLtxt &= ",tb1.J0027 As tb1_J0027"
        SQLtxt &= ",tb1.J0028 As tb1_J0028"
        SQLtxt &= ",tb1.J0029 As tb1_J0029"
        SQLtxt &= ",tb1.J0031 As tb1_J0031"
        SQLtxt &= ",tb1.J0032 As tb1_J0032"
        SQLtxt &= ",tb1.J0033 As tb1_J0033"
        SQLtxt &= ",tb1.J0035 As tb1_J0035"
        SQLtxt &= ",tb1.J0036 As tb1_J0036"
        SQLtxt &= ",tb1.J0037 As tb1_J0037"
        SQLtxt &= ",tb1.J0038 As tb1_J0038"
        SQLtxt &= ",tb1.J0039 As tb1_J0039"
        SQLtxt &= ",tb1.J0041 As tb1_J0041"
        SQLtxt &= ",tb1.J0042 As tb1_J0042"
        SQLtxt &= ",tb1.J0043 As tb1_J0043"
        SQLtxt &= ",tb1.J0045 As tb1_J0045"
        SQLtxt &= ",tb1.J0046 As tb1_J0046"
        SQLtxt &= ",tb1.J0047 As tb1_J0047"
        SQLtxt &= ",tb1.J0048 As tb1_J0048"
        SQLtxt &= ",tb1.J0049 As tb1_J0049"
        SQLtxt &= ",tb1.J0051 As tb1_J0051"
        SQLtxt &= ",tb1.J0052 As tb1_J0052"
        SQLtxt &= ",tb1.J0053 As tb1_J0053"
        SQLtxt &= ",tb1.J0055 As tb1_J0055"
        SQLtxt &= ",tb1.J0056 As tb1_J0056"
        SQLtxt &= ",tb1.J0057 As tb1_J0057"
        SQLtxt &= ",tb1.J0058 As tb1_J0058"
        SQLtxt &= ",tb1.J0059 As tb1_J0059"
        SQLtxt &= ",tb1.J0061 As tb1_J0061"
        SQLtxt &= ",tb1.J0062 As tb1_J0062"
        SQLtxt &= ",tb1.J0071 As tb1_J0071"
        SQLtxt &= ",tb1.J0072 As tb1_J0072"
        SQLtxt &= ",tb1.J0073 As tb1_J0073"
        SQLtxt &= ",tb1.J0075 As tb1_J0075"
        SQLtxt &= ",tb1.J0076 As tb1_J0076"
        SQLtxt &= ",tb1.J0078 As tb1_J0078"
        SQLtxt &= ",tb1.J0079 As tb1_J0079"
        SQLtxt &= ",tb1.J0081 As tb1_J0081"
        SQLtxt &= ",tb1.J0082 As tb1_J0082"
        SQLtxt &= ",tb1.J0083 As tb1_J0083"
        SQLtxt &= ",tb1.J0085 As tb1_J0085"
        SQLtxt &= ",tb1.J0086 As tb1_J0086"
        SQLtxt &= ",tb1.J0088 As tb1_J0088"
        SQLtxt &= ",tb1.J0089 As tb1_J0089"
        SQLtxt &= ",tb1.J0091 As tb1_J0091"
        SQLtxt &= ",tb1.J0092 As tb1_J0092"
        SQLtxt &= ",tb1.J0093 As tb1_J0093"
        SQLtxt &= ",tb1.J0095 As tb1_J0095"
        SQLtxt &= ",tb1.J0096 As tb1_J0096"
        SQLtxt &= ",tb1.J0098 As tb1_J0098"
        SQLtxt &= ",tb1.J0099 As tb1_J0099"
        SQLtxt &= ",tb1.J0101 As tb1_J0101"
        SQLtxt &= ",tb1.J0102 As tb1_J0102"
        SQLtxt &= ",tb1.J0103 As tb1_J0103"
        SQLtxt &= ",tb1.J0105 As tb1_J0105"
        SQLtxt &= ",tb1.J0106 As tb1_J0106"
        SQLtxt &= ",tb1.J0108 As tb1_J0108"
        SQLtxt &= ",tb1.J0109 As tb1_J0109"
        SQLtxt &= ",tb1.J0111 As tb1_J0111"
        SQLtxt &= ",tb1.J0112 As tb1_J0112"
        SQLtxt &= ",tb1.J0113 As tb1_J0113"
        SQLtxt &= ",tb1.J0115 As tb1_J0115"
        SQLtxt &= ",tb1.J0116 As tb1_J0116"
        SQLtxt &= ",tb1.J0118 As tb1_J0118"
        SQLtxt &= ",tb1.J0119 As tb1_J0119"
        SQLtxt &= ",tb1.J0121 As tb1_J0121"
        SQLtxt &= ",tb1.J0122 As tb1_J0122"
        SQLtxt &= ",tb1.J0131 As tb1_J0131"
        SQLtxt &= ",tb1.J0132 As tb1_J0132"
        SQLtxt &= ",tb1.J0133 As tb1_J0133"
        SQLtxt &= ",tb1.J0135 As tb1_J0135"
        SQLtxt &= ",tb1.J0136 As tb1_J0136"
        SQLtxt &= ",tb1.J0137 As tb1_J0137"
        SQLtxt &= ",tb1.J0138 As tb1_J0138"
        SQLtxt &= ",tb1.J0139 As tb1_J0139"
        SQLtxt &= ",tb1.J0141 As tb1_J0141"
        SQLtxt &= ",tb1.J0142 As tb1_J0142"
        SQLtxt &= ",tb1.J0143 As tb1_J0143"
        SQLtxt &= ",tb1.J0145 As tb1_J0145"
        SQLtxt &= ",tb1.J0146 As tb1_J0146"
        SQLtxt &= ",tb1.J0147 As tb1_J0147"
        SQLtxt &= ",tb1.J0148 As tb1_J0148"
        SQLtxt &= ",tb1.J0149 As tb1_J0149"
        SQLtxt &= ",tb1.J0151 As tb1_J0151"
        SQLtxt &= ",tb1.J0152 As tb1_J0152"
        SQLtxt &= ",tb1.J0161 As tb1_J0161"
        SQLtxt &= ",tb1.J0162 As tb1_J0162"
        SQLtxt &= ",tb1.J0163 As tb1_J0163"
        SQLtxt &= ",tb1.J0165 As tb1_J0165"
        SQLtxt &= ",tb1.J0166 As tb1_J0166"
        SQLtxt &= ",tb1.J0167 As tb1_J0167"
        SQLtxt &= ",tb1.J0168 As tb1_J0168"
        SQLtxt &= ",tb1.J0169 As tb1_J0169"
        SQLtxt &= ",tb1.J0171 As tb1_J0171"
        SQLtxt &= ",tb1.J0172 As tb1_J0172"
        SQLtxt &= ",tb1.J0173 As tb1_J0173"
        SQLtxt &= ",tb1.J0175 As tb1_J0175"
        SQLtxt &= ",tb1.J0176 As tb1_J0176"
        SQLtxt &= ",tb1.J0177 As tb1_J0177"
        SQLtxt &= ",tb1.J0178 As tb1_J0178"
        SQLtxt &= ",tb1.J0179 As tb1_J0179"
        SQLtxt &= ",tb1.J0181 As tb1_J0181"
        SQLtxt &= ",tb1.J0182 As tb1_J0182"
        SQLtxt &= ",tb1.J0191 As tb1_J0191"
        SQLtxt &= ",tb1.J0192 As tb1_J0192"
        SQLtxt &= ",tb1.J0193 As tb1_J0193"
        ' The where clause that follows puts g選択 into the SQL as a bare number, so one branch
        ' becomes 0=0 or 1=1 and the other becomes false. With g選択=0 and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ="12", only
        ' HCD 12 matches. With g選択=1, the HCD argument is ignored and rows pass when the 保険者マスタ
        ' row for the same TCD and HCD has SEL=1. Any other g選択, such as 2, matches nothing. The
        ' HCD range 001 to 299 holds in both modes.
        SQLtxt &= " from JISY0833 As tb1 "

        '選択区分  0 一覧表示　　1 保険者選択
        SQLtxt &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                         & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                         & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                         & " and  " & g選択 & "=0 or " _
                         & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
                         & " and  HCD=tb1.HCD)=1 " _
                         & " and  " & g選択 & "=1)) " _
                         & "and tb1.HCD between 001 and 299 "


        ' Rows come out sorted by HCD within the single year, so the file lists insurers in
        ' ascending number order.
        SQLtxt &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Stays False through every path that throws. It is set to True only at the end.
        JY07036CV = False

        ' The file is written with code page 932 rather than the StreamWriter default of UTF-8, so
        ' the Japanese header and names are stored in that encoding.
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The append argument is False, so an existing file at pPATH is truncated. The writer is
        ' created before the Try, so an error opening the path propagates without the JY07036CV
        ' prefix and skips the Finally cleanup.
        Dim myWriter As New System.IO.StreamWriter(pPATH, False, myEncoding)
        WW_FileOpen = True

        Try
            'ヘッダー出力
            Dim WW_Head As String = ""
            ' Header names are wrapped in doubled double quotes, which produce one literal quote
            ' each. The first three columns are the year, insurer number and insurer name that the
            ' row loop builds first.
            WW_Head &= """年度"""
            WW_Head &= ",""保険者番号"""
            WW_Head &= ",""保険者名"""

            ' The J column headers follow exactly the SELECT order and the order of the values
            ' appended in the row loop.
            WW_Head &= ",""J0001"""
            WW_Head &= ",""J0011"""
            WW_Head &= ",""J0012"""
            WW_Head &= ",""J0013"""
            WW_Head &= ",""J0015"""
            WW_Head &= ",""J0016"""
            WW_Head &= ",""J0017"""
            WW_Head &= ",""J0018"""
            WW_Head &= ",""J0019"""
            WW_Head &= ",""J0021"""
            WW_Head &= ",""J0022"""
            WW_Head &= ",""J0023"""
            WW_Head &= ",""J0025"""
            WW_Head &= ",""J0026"""
            WW_Head &= ",""J0027"""
            WW_Head &= ",""J0028"""
            WW_Head &= ",""J0029"""
            WW_Head &= ",""J0031"""
            WW_Head &= ",""J0032"""
            WW_Head &= ",""J0033"""
            WW_Head &= ",""J0035"""
            WW_Head &= ",""J0036"""
            WW_Head &= ",""J0037"""
            WW_Head &= ",""J0038"""
            WW_Head &= ",""J0039"""
            WW_Head &= ",""J0041"""
            WW_Head &= ",""J0042"""
            WW_Head &= ",""J0043"""
            WW_Head &= ",""J0045"""
            WW_Head &= ",""J0046"""
            WW_Head &= ",""J0047"""
            WW_Head &= ",""J0048"""
            WW_Head &= ",""J0049"""
            WW_Head &= ",""J0051"""
            WW_Head &= ",""J0052"""
            WW_Head &= ",""J0053"""
            WW_Head &= ",""J0055"""
            WW_Head &= ",""J0056"""
            WW_Head &= ",""J0057"""
            WW_Head &= ",""J0058"""
            WW_Head &= ",""J0059"""
            WW_Head &= ",""J0061"""
            WW_Head &= ",""J0062"""
            WW_Head &= ",""J0071"""
            WW_Head &= ",""J0072"""
            WW_Head &= ",""J0073"""
            WW_Head &= ",""J0075"""
            WW_Head &= ",""J0076"""
            WW_Head &= ",""J0078"""
            WW_Head &= ",""J0079"""
            WW_Head &= ",""J0081"""
            WW_Head &= ",""J0082"""
            WW_Head &= ",""J0083"""
            WW_Head &= ",""J0085"""
            WW_Head &= ",""J0086"""
            WW_Head &= ",""J0088"""
            WW_Head &= ",""J0089"""
            WW_Head &= ",""J0091"""
            WW_Head &= ",""J0092"""
            WW_Head &= ",""J0093"""
            WW_Head &= ",""J0095"""
            WW_Head &= ",""J0096"""
            WW_Head &= ",""J0098"""
            WW_Head &= ",""J0099"""
            WW_Head &= ",""J0101"""
            WW_Head &= ",""J0102"""
            WW_Head &= ",""J0103"""
            WW_Head &= ",""J0105"""
            WW_Head &= ",""J0106"""
            WW_Head &= ",""J0108"""
            WW_Head &= ",""J0109"""
            WW_Head &= ",""J0111"""
            WW_Head &= ",""J0112"""
            WW_Head &= ",""J0113"""
            WW_Head &= ",""J0115"""
            WW_Head &= ",""J0116"""
            WW_Head &= ",""J0118"""
            WW_Head &= ",""J0119"""
            WW_Head &= ",""J0121"""
            WW_Head &= ",""J0122"""
            WW_Head &= ",""J0131"""
            WW_Head &= ",""J0132"""
            WW_Head &= ",""J0133"""
            WW_Head &= ",""J0135"""
            WW_Head &= ",""J0136"""
            WW_Head &= ",""J0137"""
            WW_Head &= ",""J0138"""
            WW_Head &= ",""J0139"""
            WW_Head &= ",""J0141"""
            WW_Head &= ",""J0142"""
            WW_Head &= ",""J0143"""
            WW_Head &= ",""J0145"""
            WW_Head &= ",""J0146"""
            WW_Head &= ",""J0147"""
            WW_Head &= ",""J0148"""
            WW_Head &= ",""J0149"""
            WW_Head &= ",""J0151"""
            WW_Head &= ",""J0152"""
            WW_Head &= ",""J0161"""
            WW_Head &= ",""J0162"""
            WW_Head &= ",""J0163"""
            WW_Head &= ",""J0165"""
            WW_Head &= ",""J0166"""
            WW_Head &= ",""J0167"""
            WW_Head &= ",""J0168"""
            WW_Head &= ",""J0169"""
            WW_Head &= ",""J0171"""
            WW_Head &= ",""J0172"""
            WW_Head &= ",""J0173"""
            WW_Head &= ",""J0175"""
            WW_Head &= ",""J0176"""
            WW_Head &= ",""J0177"""
            WW_Head &= ",""J0178"""
            WW_Head &= ",""J0179"""
            WW_Head &= ",""J0181"""
            WW_Head &= ",""J0182"""
            WW_Head &= ",""J0191"""
            WW_Head &= ",""J0192"""
            WW_Head &= ",""J0193"""
            ' The header is written before the query runs. If no rows follow, the file holds only
            ' this line until the Finally step deletes it.
            myWriter.WriteLine(WW_Head)

            'SQL発行
            WR_Odr = DBJ.ExecuteSql2(SQLtxt, -1)

            ' With no rows, the loop is skipped and CNT stays 0, which leads to the file being
            ' removed.
            If WR_Odr.HasRows = True Then
                '行ループ
                Do Until WR_Odr.Read <> True
                    ' Cleared for each row, because the same buffer is reused across iterations.
                    WW_LINEstr = ""

                    ' The stored NENDO is passed to GetWareki2 with the format "ggJJ年度", and the
                    ' result is quoted as text.
                    WW_LINEstr &= """" & GetWareki2(WR_Odr("tb1_NENDO"), "ggJJ年度") & """"

                    ' The HCD is padded to three digits, so 7 becomes "007" and 123 stays "123".
                    ' It is written without quotes.
                    WW_LINEstr &= "," & Val(WR_Odr("tb1_HCD")).ToString("000")

                    ' The insurer name is fetched from 保険者マスタ by this row's TCD and HCD, and Refer
                    ' is called twice: once to test for an empty result and once for the value. A
                    ' non-empty name has each double quote doubled and is wrapped in quotes, so a
                    ' name like A"B is written as "A""B". An empty result leaves the field empty.
                    WW_LINEstr &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & WR_Odr("tb1_TCD") & " AND " & "HCD" & "=" & WR_Odr("tb1_HCD")) <> "",
                                            """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & WR_Odr("tb1_TCD") & " AND " & "HCD" & "=" & WR_Odr("tb1_HCD")), """", """""") & """", "")


                    ' The decimal is truncated, not rounded, to eight places. For example,
                    ' 0.123456789 × 100000000 = 12345678.9, Fix gives 12345678, and dividing back
                    ' gives 0.12345678. Fix moves toward zero, so -0.123456789 becomes
                    ' -0.12345678. The format always shows eight decimals, so 1.5 is written as
                    ' 1.50000000.
                    WW_LINEstr &= "," & ((Fix(Decimal.Parse(WR_Odr("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000"))
                    ' From here on, most columns are appended as the reader returns them, unquoted
                    ' and in the default string form of their values.
                    WW_LINEstr &= "," & WR_Odr("tb1_J0011")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0012")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0013")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0015")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0016")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0017")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0018")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0019")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0021")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0022")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0023")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0025")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0026")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0027")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0028")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0029")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0031")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0032")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0033")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0035")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0036")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0037")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0038")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0039")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0041")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0042")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0043")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0045")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0046")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0047")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0048")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0049")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0051")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0052")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0053")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0055")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0056")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0057")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0058")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0059")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0061")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0062")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0071")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0072")
                    ' Only this column drops its fractional part, toward zero: 12.7 is written as
                    ' 12 and -3.5 as -3.
                    WW_LINEstr &= "," & Fix(WR_Odr("tb1_J0073"))
                    WW_LINEstr &= "," & WR_Odr("tb1_J0075")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0076")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0078")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0079")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0081")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0082")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0083")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0085")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0086")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0088")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0089")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0091")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0092")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0093")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0095")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0096")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0098")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0099")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0101")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0102")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0103")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0105")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0106")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0108")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0109")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0111")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0112")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0113")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0115")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0116")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0118")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0119")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0121")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0122")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0131")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0132")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0133")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0135")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0136")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0137")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0138")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0139")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0141")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0142")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0143")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0145")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0146")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0147")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0148")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0149")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0151")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0152")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0161")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0162")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0163")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0165")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0166")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0167")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0168")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0169")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0171")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0172")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0173")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0175")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0176")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0177")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0178")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0179")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0181")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0182")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0191")
                    WW_LINEstr &= "," & WR_Odr("tb1_J0192")
                    ' The last column gets the same eight-place truncation and fixed format as
                    ' J0001.
                    WW_LINEstr &= "," & ((Fix(Decimal.Parse(WR_Odr("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000"))

                    ' The whole assembled line, not single fields, passes through CNM_CUT before
                    ' it is written.
                    myWriter.WriteLine(CNM_CUT(WW_LINEstr))

                    ' Counted only after the line has been written, so a row that throws while
                    ' being built is not included.
                    CNT = CNT + 1
                Loop
            End If

            ' On the normal path the writer is closed here, and the flag is cleared so the Finally
            ' step does not close it a second time.
            myWriter.Close()
            WW_FileOpen = False

        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as the inner exception. The Finally step still runs before this propagates.
            Throw New Exception("JY07036CV " & ex.Message, ex)

        Finally
            ' Reached with the flag still set only when an exception left the writer open, so
            ' buffered output is flushed and the file handle is released.
            If WW_FileOpen = True Then
                myWriter.Close()
            End If
            ' A file that received no data rows is deleted, so a run with no matches leaves no
            ' file behind. Otherwise CNT is added to the running total JISCNT. This addition also
            ' happens when an exception stopped the loop after at least one row.
            If CNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + CNT
            End If

            ' The reader exists only if the query call returned, so a failure while writing the
            ' header leaves it Nothing.
            If IsNothing(WR_Odr) = False Then
                WR_Odr.Dispose()
            End If
        End Try
        ' Reached only when neither the body nor the Finally step threw.
        JY07036CV = True
    End Function

End Class
