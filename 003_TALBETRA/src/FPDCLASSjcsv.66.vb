' Exports one fiscal year's rows from JISY0923 for one prefecture code to a Shift_JIS CSV file.
' Insurers are chosen either by a single insurer number or by the SEL flag in 保険者マスタ. JY07024CV
' builds the whole query first, then opens the file and writes a quoted header row. It then turns
' each reader row into a CSV line with an era-style year, a three-digit insurer number, the
' insurer name looked up per row, and two columns truncated to eight decimals. Numeric filter
' values pass through SqlIntegerLiteral before they are spliced into the SQL. After the loop, a
' file with no data rows is deleted; otherwise the row count is added to JISCNT.
Partial Public Class FPDCLASSjcsv

    '----------------------------------------------------------------------
    '　関数名　：JY07024CV
    '　関数説明：マスタ検診所見
    '　戻り値　：True  = 成功
    '　　　　　：False = 失敗
    '----------------------------------------------------------------------
    Public Function JY07024CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader stays Nothing until ExecuteSql2 returns, so the Finally block disposes it
        ' only when the query actually ran.
        Dim RS找 As Odbc.OdbcDataReader = Nothing

        ' The whole statement, including the SqlIntegerLiteral parsing, is built before the output
        ' file is opened, so a non-integer prefecture or insurer number throws before any file is
        ' created or overwritten.
        Dim SQL As String = ""
        ' Holds one data line at a time and is reset at the start of each row.
        Dim W_TEXT As String = ""

        ' True only between opening the writer and its normal close, which lets the Finally block
        ' close the writer on the exception path.
        Dim f_open As Boolean = False  '2006/03/24
        ' Counts data rows written, not the header; zero makes the Finally block delete the file,
        ' and any other value is added to JISCNT.
        Dim n_Renban As Integer = 0
        ' Used only for the header line.
        Dim strOUT1 As String = "" '出力バッファ

        'SELECT文の生成
        SQL = "SELECT "
        ' Every column gets a tb1_ alias, and the row code reads items by those aliases, so
        ' renaming or dropping a column here must be matched below. The J codes are not contiguous
        ' (J0014 and J0020 are absent, for example), and the header and row code repeat exactly
        ' this sequence in this order.
        SQL = SQL & " tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.HCD As tb1_HCD"
        SQL = SQL & ",tb1.J0001 As tb1_J0001"
        SQL = SQL & ",tb1.J0011 As tb1_J0011"
        SQL = SQL & ",tb1.J0012 As tb1_J0012"
        SQL = SQL & ",tb1.J0013 As tb1_J0013"
        SQL = SQL & ",tb1.J0015 As tb1_J0015"
        SQL = SQL & ",tb1.J0016 As tb1_J0016"
        SQL = SQL & ",tb1.J0017 As tb1_J0017"
        SQL = SQL & ",tb1.J0018 As tb1_J0018"
        SQL = SQL & ",tb1.J0019 As tb1_J0019"
        SQL = SQL & ",tb1.J0021 As tb1_J0021"
        SQL = SQL & ",tb1.J0022 As tb1_J0022"
        SQL = SQL & ",tb1.J0023 As tb1_J0023"
        SQL = SQL & ",tb1.J0025 As tb1_J0025"
        SQL = SQL & ",tb1.J0026 As tb1_J0026"
        SQL = SQL & ",tb1.J0027 As tb1_J0027"
        SQL = SQL & ",tb1.J0028 As tb1_J0028"
        SQL = SQL & ",tb1.J0029 As tb1_J0029"
        SQL = SQL & ",tb1.J0031 As tb1_J0031"
        SQL = SQL & ",tb1.J0032 As tb1_J0032"
        SQL = SQL & ",tb1.J0033 As tb1_J0033"
        SQL = SQL & ",tb1.J0035 As tb1_J0035"
        SQL = SQL & ",tb1.J0036 As tb1_J0036"
        SQL = SQL & ",tb1.J0037 As tb1_J0037"
        SQL = SQL & ",tb1.J0038 As tb1_J0038"
        SQL = SQL & ",tb1.J0039 As tb1_J0039"
        SQL = SQL & ",tb1.J0041 As tb1_J0041"
        SQL = SQL & ",tb1.J0042 As tb1_J0042"
        SQL = SQL & ",tb1.J0043 As tb1_J0043"
        SQL = SQL & ",tb1.J0045 As tb1_J0045"
        SQL = SQL & ",tb1.J0046 As tb1_J0046"
        SQL = SQL & ",tb1.J0047 As tb1_J0047"
        SQL = SQL & ",tb1.J0048 As tb1_J0048"
        SQL = SQL & ",tb1.J0049 As tb1_J0049"
        SQL = SQL & ",tb1.J0051 As tb1_J0051"
        SQL = SQL & ",tb1.J0052 As tb1_J0052"
        SQL = SQL & ",tb1.J0053 As tb1_J0053"
        SQL = SQL & ",tb1.J0055 As tb1_J0055"
        SQL = SQL & ",tb1.J0056 As tb1_J0056"
        SQL = SQL & ",tb1.J0057 As tb1_J0057"
        SQL = SQL & ",tb1.J0058 As tb1_J0058"
        SQL = SQL & ",tb1.J0059 As tb1_J0059"
        SQL = SQL & ",tb1.J0061 As tb1_J0061"
        SQL = SQL & ",tb1.J0062 As tb1_J0062"
        SQL = SQL & ",tb1.J0071 As tb1_J0071"
        SQL = SQL & ",tb1.J0072 As tb1_J0072"
        SQL = SQL & ",tb1.J0073 As tb1_J0073"
        SQL = SQL & ",tb1.J0075 As tb1_J0075"
        SQL = SQL & ",tb1.J0076 As tb1_J0076"
        SQL = SQL & ",tb1.J0078 As tb1_J0078"
        SQL = SQL & ",tb1.J0079 As tb1_J0079"
        SQL = SQL & ",tb1.J0081 As tb1_J0081"
        SQL = SQL & ",tb1.J0082 As tb1_J0082"
        SQL = SQL & ",tb1.J0083 As tb1_J0083"
        SQL = SQL & ",tb1.J0085 As tb1_J0085"
        SQL = SQL & ",tb1.J0086 As tb1_J0086"
        SQL = SQL & ",tb1.J0088 As tb1_J0088"
        SQL = SQL & ",tb1.J0089 As tb1_J0089"
        SQL = SQL & ",tb1.J0091 As tb1_J0091"
        SQL = SQL & ",tb1.J0092 As tb1_J0092"
        SQL = SQL & ",tb1.J0093 As tb1_J0093"
        SQL = SQL & ",tb1.J0095 As tb1_J0095"
        SQL = SQL & ",tb1.J0096 As tb1_J0096"
        SQL = SQL & ",tb1.J0098 As tb1_J0098"
        SQL = SQL & ",tb1.J0099 As tb1_J0099"
        SQL = SQL & ",tb1.J0101 As tb1_J0101"
        SQL = SQL & ",tb1.J0102 As tb1_J0102"
        SQL = SQL & ",tb1.J0103 As tb1_J0103"
        SQL = SQL & ",tb1.J0105 As tb1_J0105"
        SQL = SQL & ",tb1.J0106 As tb1_J0106"
        SQL = SQL & ",tb1.J0108 As tb1_J0108"
        SQL = SQL & ",tb1.J0109 As tb1_J0109"
        SQL = SQL & ",tb1.J0111 As tb1_J0111"
        SQL = SQL & ",tb1.J0112 As tb1_J0112"
        SQL = SQL & ",tb1.J0113 As tb1_J0113"
        SQL = SQL & ",tb1.J0115 As tb1_J0115"
        SQL = SQL & ",tb1.J0116 As tb1_J0116"
        SQL = SQL & ",tb1.J0118 As tb1_J0118"
        SQL = SQL & ",tb1.J0119 As tb1_J0119"
        SQL = SQL & ",tb1.J0121 As tb1_J0121"
        SQL = SQL & ",tb1.J0122 As tb1_J0122"
        SQL = SQL & ",tb1.J0131 As tb1_J0131"
        SQL = SQL & ",tb1.J0132 As tb1_J0132"
        SQL = SQL & ",tb1.J0133 As tb1_J0133"
        SQL = SQL & ",tb1.J0135 As tb1_J0135"
        SQL = SQL & ",tb1.J0136 As tb1_J0136"
        SQL = SQL & ",tb1.J0137 As tb1_J0137"
        SQL = SQL & ",tb1.J0138 As tb1_J0138"
        SQL = SQL & ",tb1.J0139 As tb1_J0139"
        SQL = SQL & ",tb1.J0141 As tb1_J0141"
        SQL = SQL & ",tb1.J0142 As tb1_J0142"
        SQL = SQL & ",tb1.J0143 As tb1_J0143"
        SQL = SQL & ",tb1.J0145 As tb1_J0145"
        SQL = SQL & ",tb1.J0146 As tb1_J0146"
        SQL = SQL & ",tb1.J0147 As tb1_J0147"
        SQL = SQL & ",tb1.J0148 As tb1_J0148"
        SQL = SQL & ",tb1.J0149 As tb1_J0149"
        SQL = SQL & ",tb1.J0151 As tb1_J0151"
        SQL = SQL & ",tb1.J0152 As tb1_J0152"
        SQL = SQL & ",tb1.J0161 As tb1_J0161"
        SQL = SQL & ",tb1.J0162 As tb1_J0162"
        SQL = SQL & ",tb1.J0163 As tb1_J0163"
        SQL = SQL & ",tb1.J0165 As tb1_J0165"
        SQL = SQL & ",tb1.J0166 As tb1_J0166"
        SQL = SQL & ",tb1.J0167 As tb1_J0167"
        SQL = SQL & ",tb1.J0168 As tb1_J0168"
        SQL = SQL & ",tb1.J0169 As tb1_J0169"
        SQL = SQL & ",tb1.J0171 As tb1_J0171"
        SQL = SQL & ",tb1.J0172 As tb1_J0172"
        SQL = SQL & ",tb1.J0173 As tb1_J0173"
        SQL = SQL & ",tb1.J0175 As tb1_J0175"
        SQL = SQL & ",tb1.J0176 As tb1_J0176"
        SQL = SQL & ",tb1.J0177 As tb1_J0177"
        SQL = SQL & ",tb1.J0178 As tb1_J0178"
        SQL = SQL & ",tb1.J0179 As tb1_J0179"
        SQL = SQL & ",tb1.J0181 As tb1_J0181"
        SQL = SQL & ",tb1.J0182 As tb1_J0182"
        SQL = SQL & ",tb1.J0191 As tb1_J0191"
        SQL = SQL & ",tb1.J0192 As tb1_J0192"
        SQL = SQL & ",tb1.J0193 As tb1_J0193"

        ' Only JISY0923 is read here; the insurer name is fetched separately for each row through
        ' Refer rather than by a join.
        SQL = SQL & " from JISY0923 As tb1 "
        ' Single quotes in the year are doubled, and Nothing becomes an empty string. g選択 is
        ' inlined as a bare number, so the database compares constants such as 1=0. Because AND
        ' binds tighter than OR, the condition is (HCD = given number AND g選択=0) OR (SEL=1 AND
        ' g選択=1). With g選択=1 the first branch is false, so every insurer whose 保険者マスタ SEL is 1 is
        ' included; pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must still parse as an integer. Any other g選択 value matches no
        ' rows.
        SQL = SQL & " where tb1.NENDO='" & If(pﾈﾝﾄﾞ, "").Replace("'", "''") & "' " _
       & " and " & " tb1.TCD=" & SqlIntegerLiteral(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
       & " and " & " (" _
       & "(tb1.HCD=" & SqlIntegerLiteral(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 or " _
       & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
       & " and " & " HCD=tb1.HCD)=1  and  " & g選択 & "=1)) and" _
       & " tb1.HCD between 001 and 299 "
        ' With a single year in the filter, this effectively orders the rows by insurer number.
        SQL = SQL & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The preset False is overwritten only at the end. A normal return is always True, and
        ' failures reach the caller as exceptions.
        JY07024CV = False
        ' Code page 932 is Shift_JIS; the Japanese header labels and insurer names are written in
        ' it.
        Dim ENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' The False argument overwrites any existing file. The writer is opened outside the Try,
        ' so an open failure propagates without the JY07024CV prefix, and the Finally block does
        ' not run for it.
        Dim ioFile As New System.IO.StreamWriter(pPATH, False, ENC)
        f_open = True

        Try

            ' Header fields are each wrapped in double quotes: three Japanese labels, then the J
            ' codes in SELECT order. Data rows quote only the year and the name.
            strOUT1 = ""
            'ヘッダー出力
            strOUT1 = strOUT1 & """" & "年度" & """"
            strOUT1 = strOUT1 & "," & """" & "保険者番号" & """"
            strOUT1 = strOUT1 & "," & """" & "保険者名" & """"
            strOUT1 = strOUT1 & "," & """" & "J0001" & """"
            strOUT1 = strOUT1 & "," & """" & "J0011" & """"
            strOUT1 = strOUT1 & "," & """" & "J0012" & """"
            strOUT1 = strOUT1 & "," & """" & "J0013" & """"
            strOUT1 = strOUT1 & "," & """" & "J0015" & """"
            strOUT1 = strOUT1 & "," & """" & "J0016" & """"
            strOUT1 = strOUT1 & "," & """" & "J0017" & """"
            strOUT1 = strOUT1 & "," & """" & "J0018" & """"
            strOUT1 = strOUT1 & "," & """" & "J0019" & """"
            strOUT1 = strOUT1 & "," & """" & "J0021" & """"
            strOUT1 = strOUT1 & "," & """" & "J0022" & """"
            strOUT1 = strOUT1 & "," & """" & "J0023" & """"
            strOUT1 = strOUT1 & "," & """" & "J0025" & """"
            strOUT1 = strOUT1 & "," & """" & "J0026" & """"
            strOUT1 = strOUT1 & "," & """" & "J0027" & """"
            strOUT1 = strOUT1 & "," & """" & "J0028" & """"
            strOUT1 = strOUT1 & "," & """" & "J0029" & """"
            strOUT1 = strOUT1 & "," & """" & "J0031" & """"
            strOUT1 = strOUT1 & "," & """" & "J0032" & """"
            strOUT1 = strOUT1 & "," & """" & "J0033" & """"
            strOUT1 = strOUT1 & "," & """" & "J0035" & """"
            strOUT1 = strOUT1 & "," & """" & "J0036" & """"
            strOUT1 = strOUT1 & "," & """" & "J0037" & """"
            strOUT1 = strOUT1 & "," & """" & "J0038" & """"
            strOUT1 = strOUT1 & "," & """" & "J0039" & """"
            strOUT1 = strOUT1 & "," & """" & "J0041" & """"
            strOUT1 = strOUT1 & "," & """" & "J0042" & """"
            strOUT1 = strOUT1 & "," & """" & "J0043" & """"
            strOUT1 = strOUT1 & "," & """" & "J0045" & """"
            strOUT1 = strOUT1 & "," & """" & "J0046" & """"
            strOUT1 = strOUT1 & "," & """" & "J0047" & """"
            strOUT1 = strOUT1 & "," & """" & "J0048" & """"
            strOUT1 = strOUT1 & "," & """" & "J0049" & """"
            strOUT1 = strOUT1 & "," & """" & "J0051" & """"
            strOUT1 = strOUT1 & "," & """" & "J0052" & """"
            strOUT1 = strOUT1 & "," & """" & "J0053" & """"
            strOUT1 = strOUT1 & "," & """" & "J0055" & """"
            strOUT1 = strOUT1 & "," & """" & "J0056" & """"
            strOUT1 = strOUT1 & "," & """" & "J0057" & """"
            strOUT1 = strOUT1 & "," & """" & "J0058" & """"
            strOUT1 = strOUT1 & "," & """" & "J0059" & """"
            strOUT1 = strOUT1 & "," & """" & "J0061" & """"
            strOUT1 = strOUT1 & "," & """" & "J0062" & """"
            strOUT1 = strOUT1 & "," & """" & "J0071" & """"
            strOUT1 = strOUT1 & "," & """" & "J0072" & """"
            strOUT1 = strOUT1 & "," & """" & "J0073" & """"
            strOUT1 = strOUT1 & "," & """" & "J0075" & """"
            strOUT1 = strOUT1 & "," & """" & "J0076" & """"
            strOUT1 = strOUT1 & "," & """" & "J0078" & """"
            strOUT1 = strOUT1 & "," & """" & "J0079" & """"
            strOUT1 = strOUT1 & "," & """" & "J0081" & """"
            strOUT1 = strOUT1 & "," & """" & "J0082" & """"
            strOUT1 = strOUT1 & "," & """" & "J0083" & """"
            strOUT1 = strOUT1 & "," & """" & "J0085" & """"
            strOUT1 = strOUT1 & "," & """" & "J0086" & """"
            strOUT1 = strOUT1 & "," & """" & "J0088" & """"
            strOUT1 = strOUT1 & "," & """" & "J0089" & """"
            strOUT1 = strOUT1 & "," & """" & "J0091" & """"
            strOUT1 = strOUT1 & "," & """" & "J0092" & """"
            strOUT1 = strOUT1 & "," & """" & "J0093" & """"
            strOUT1 = strOUT1 & "," & """" & "J0095" & """"
            strOUT1 = strOUT1 & "," & """" & "J0096" & """"
            strOUT1 = strOUT1 & "," & """" & "J0098" & """"
            strOUT1 = strOUT1 & "," & """" & "J0099" & """"
            strOUT1 = strOUT1 & "," & """" & "J0101" & """"
            strOUT1 = strOUT1 & "," & """" & "J0102" & """"
            strOUT1 = strOUT1 & "," & """" & "J0103" & """"
            strOUT1 = strOUT1 & "," & """" & "J0105" & """"
            strOUT1 = strOUT1 & "," & """" & "J0106" & """"
            strOUT1 = strOUT1 & "," & """" & "J0108" & """"
            strOUT1 = strOUT1 & "," & """" & "J0109" & """"
            strOUT1 = strOUT1 & "," & """" & "J0111" & """"
            strOUT1 = strOUT1 & "," & """" & "J0112" & """"
            strOUT1 = strOUT1 & "," & """" & "J0113" & """"
            strOUT1 = strOUT1 & "," & """" & "J0115" & """"
            strOUT1 = strOUT1 & "," & """" & "J0116" & """"
            strOUT1 = strOUT1 & "," & """" & "J0118" & """"
            strOUT1 = strOUT1 & "," & """" & "J0119" & """"
            strOUT1 = strOUT1 & "," & """" & "J0121" & """"
            strOUT1 = strOUT1 & "," & """" & "J0122" & """"
            strOUT1 = strOUT1 & "," & """" & "J0131" & """"
            strOUT1 = strOUT1 & "," & """" & "J0132" & """"
            strOUT1 = strOUT1 & "," & """" & "J0133" & """"
            strOUT1 = strOUT1 & "," & """" & "J0135" & """"
            strOUT1 = strOUT1 & "," & """" & "J0136" & """"
            strOUT1 = strOUT1 & "," & """" & "J0137" & """"
            strOUT1 = strOUT1 & "," & """" & "J0138" & """"
            strOUT1 = strOUT1 & "," & """" & "J0139" & """"
            strOUT1 = strOUT1 & "," & """" & "J0141" & """"
            strOUT1 = strOUT1 & "," & """" & "J0142" & """"
            strOUT1 = strOUT1 & "," & """" & "J0143" & """"
            strOUT1 = strOUT1 & "," & """" & "J0145" & """"
            strOUT1 = strOUT1 & "," & """" & "J0146" & """"
            strOUT1 = strOUT1 & "," & """" & "J0147" & """"
            strOUT1 = strOUT1 & "," & """" & "J0148" & """"
            strOUT1 = strOUT1 & "," & """" & "J0149" & """"
            strOUT1 = strOUT1 & "," & """" & "J0151" & """"
            strOUT1 = strOUT1 & "," & """" & "J0152" & """"
            strOUT1 = strOUT1 & "," & """" & "J0161" & """"
            strOUT1 = strOUT1 & "," & """" & "J0162" & """"
            strOUT1 = strOUT1 & "," & """" & "J0163" & """"
            strOUT1 = strOUT1 & "," & """" & "J0165" & """"
            strOUT1 = strOUT1 & "," & """" & "J0166" & """"
            strOUT1 = strOUT1 & "," & """" & "J0167" & """"
            strOUT1 = strOUT1 & "," & """" & "J0168" & """"
            strOUT1 = strOUT1 & "," & """" & "J0169" & """"
            strOUT1 = strOUT1 & "," & """" & "J0171" & """"
            strOUT1 = strOUT1 & "," & """" & "J0172" & """"
            strOUT1 = strOUT1 & "," & """" & "J0173" & """"
            strOUT1 = strOUT1 & "," & """" & "J0175" & """"
            strOUT1 = strOUT1 & "," & """" & "J0176" & """"
            strOUT1 = strOUT1 & "," & """" & "J0177" & """"
            strOUT1 = strOUT1 & "," & """" & "J0178" & """"
            strOUT1 = strOUT1 & "," & """" & "J0179" & """"
            strOUT1 = strOUT1 & "," & """" & "J0181" & """"
            strOUT1 = strOUT1 & "," & """" & "J0182" & """"
            strOUT1 = strOUT1 & "," & """" & "J0191" & """"
            strOUT1 = strOUT1 & "," & """" & "J0192" & """"
            strOUT1 = strOUT1 & "," & """" & "J0193" & """"
            ' The header is written before the query runs. If the query then fails, the Finally
            ' block finds n_Renban at 0 and deletes the header-only file.
            ioFile.WriteLine(strOUT1)

            ' ExecuteSql2 receives the finished SQL and -1; the returned reader is walked forward
            ' once.
            RS找 = DBJ.ExecuteSql2(SQL, -1)
            ' When the result is empty, the loop is skipped and n_Renban stays 0, so the file is
            ' removed in Finally.
            If RS找.HasRows Then
                While RS找.Read()
                    ' Each line starts with the year rendered by GetWareki2 with the pattern
                    ' ggJJ年度, in quotes. Next comes the insurer number from Val, formatted "000":
                    ' 7 gives 007 and 1234 stays 1234. The name is looked up twice through Refer
                    ' for the same TCD and HCD. It is quoted only when non-empty; an empty result
                    ' leaves an empty, unquoted field.
                    W_TEXT = ""

                    '年度 tb1_NENDO
                    W_TEXT = W_TEXT & """" & GetWareki2(RS找.Item("tb1_NENDO"), "ggJJ年度") & """"

                    '保険者番号 tb1_HCD
                    W_TEXT = W_TEXT _
                    & "," _
                    & (Val(RS找.Item("tb1_HCD"))).ToString("000")

                    '保険者名
                    W_TEXT = W_TEXT _
                    & "," _
                    & If(Refer("保険者マスタ", "HNM", "TCD=" & RS找.Item("tb1_TCD") _
                    & " AND " & "HCD" & "=" & RS找.Item("tb1_HCD")) = "", "", """" _
                    & Refer("保険者マスタ", "HNM", "TCD=" & RS找.Item("tb1_TCD") _
                    & " AND " & "HCD" & "=" & RS找.Item("tb1_HCD")) & """")

                    ' Truncates J0001 to eight decimals instead of rounding. For example,
                    ' 1.234567891 times 100000000 is 123456789.1; Fix gives 123456789, and
                    ' dividing back gives 1.23456789. Fix truncates toward zero, so -0.123456789
                    ' becomes -0.12345678. Decimal.Parse uses the current culture.
                    W_TEXT = W_TEXT _
                    & "," _
                    & (Fix(Decimal.Parse(RS找.Item("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' The remaining J columns are appended as the reader returns them, unquoted
                    ' and unformatted, in header order.
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0011")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0012")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0013")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0015")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0016")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0017")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0018")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0019")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0021")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0022")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0023")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0025")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0026")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0027")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0028")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0029")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0031")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0032")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0033")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0035")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0036")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0037")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0038")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0039")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0041")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0042")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0043")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0045")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0046")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0047")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0048")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0049")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0051")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0052")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0053")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0055")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0056")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0057")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0058")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0059")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0061")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0062")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0071")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0072")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0073")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0075")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0076")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0078")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0079")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0081")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0082")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0083")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0085")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0086")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0088")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0089")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0091")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0092")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0093")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0095")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0096")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0098")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0099")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0101")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0102")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0103")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0105")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0106")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0108")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0109")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0111")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0112")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0113")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0115")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0116")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0118")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0119")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0121")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0122")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0131")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0132")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0133")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0135")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0136")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0137")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0138")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0139")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0141")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0142")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0143")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0145")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0146")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0147")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0148")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0149")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0151")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0152")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0161")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0162")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0163")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0165")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0166")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0167")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0168")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0169")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0171")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0172")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0173")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0175")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0176")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0177")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0178")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0179")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0181")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0182")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0191")
                    W_TEXT = W_TEXT & "," & RS找.Item("tb1_J0192")
                    ' J0193 gets the same eight-decimal truncation as J0001; these are the only
                    ' two formatted J columns.
                    W_TEXT = W_TEXT _
                    & "," _
                    & (Fix(Decimal.Parse(RS找.Item("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")

                    ' CNM_CUT is applied to the whole assembled line just before it is written;
                    ' WriteLine adds the line break.
                    ioFile.WriteLine(CNM_CUT(W_TEXT))

                    ' Incremented only after a line is written, so it equals the number of data
                    ' lines in the file.
                    n_Renban = n_Renban + 1
                End While

            End If

            ' Closing flushes the buffered text. Clearing f_open afterwards keeps the Finally
            ' block from closing the writer a second time.
            ioFile.Close()
            f_open = False
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message gains the method
            ' name. Finally still runs before the new exception leaves the method.
            Throw New Exception("JY07024CV " & ex.Message, ex)
        Finally
            ' On the exception path the writer is still open. Closing it here releases the file
            ' handle before the delete below tries to remove the file.
            If f_open = True Then ioFile.Close()
            ' A run with no data rows leaves only the header, so the file is deleted. This also
            ' runs after an exception. For example, if row four throws, n_Renban is 3, so the
            ' partial file stays and 3 is added to JISCNT.
            If n_Renban = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates data-row counts across calls rather than being reset here.
                JISCNT = JISCNT + n_Renban
            End If
            ' RS找 is still Nothing if building the header or executing the query threw first.
            If Not RS找 Is Nothing Then
                RS找.Dispose()
            End If
        End Try
        ' Reached only when the Try block finished without throwing.
        JY07024CV = True
    End Function

    ''' <summary>
    ''' Turns a numeric string into a canonical integer literal, so only digits and an optional
    ''' minus sign reach the SQL text.
    ''' </summary>
    Private Shared Function SqlIntegerLiteral(value As String) As String
        ' NumberStyles.Integer allows surrounding whitespace and a leading sign, so " 013 "
        ' becomes 13. Nothing throws ArgumentNullException, non-digits throw FormatException, and
        ' values outside the Long range throw OverflowException.
        Return Long.Parse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture) _
            .ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
