' Writes the rows of table JISY08K7 that match a year, a TCD, an HCD choice and a KBN value to a
' CSV file in Windows code page 932 (Japanese Shift-JIS). The file gets one header line, then one
' line per row. JY070311CV builds the SQL text and opens the writer, writes the header, then reads
' the rows returned by DBJ.ExecuteSql2. For each row it looks up a name in 保険者マスタ through Refer
' and passes the finished line through CNM_CUT. The Finally block relies on two values set in the
' body: fn says whether the writer still needs closing, and iCnt decides between deleting a
' header-only file and adding to JISCNT. The SELECT list, the header and the row builder must list
' the J columns in the same order.
Imports System.IO
Imports System.Data.Odbc
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' g選択 selects the HCD filter: 0 matches pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 matches the SEL flag in 保険者マスタ.
    ''' pPATH is overwritten. The function returns True when the export completes; any failure
    ''' inside the Try escapes as an exception whose message begins with the function name.
    ''' </summary>
    Public Function JY070311CV(ByVal g選択 As Integer, ByVal pPATH As String,
                           ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal g区分 As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether the query ever returned a reader
        ' before disposing it.
        Dim RS As OdbcDataReader = Nothing
        Dim rKEY As String = ""
        Dim rCSV As String = ""
        ' fn is True only from the moment the writer opens until the Try body closes it. The
        ' Finally block reads it so the writer is never closed twice.
        Dim fn As Boolean = False
        Dim writer As StreamWriter
        ' Counts the data lines handed to the writer. It stays 0 when the query returns no rows,
        ' and the cleanup uses that to remove the header-only file.
        Dim iCnt As Integer = 0

        ' Every column gets a tb1_ alias, and the row builder reads the columns by those aliases
        ' through RS.Item. Renaming or adding a column here means changing the matching Item call
        ' and header label too.
        rKEY = "SELECT "
        rKEY = rKEY & " tb1.TCD As tb1_TCD"
        rKEY = rKEY & ",tb1.NENDO As tb1_NENDO"
        rKEY = rKEY & ",tb1.HCD As tb1_HCD"
        rKEY = rKEY & ",tb1.J0001 As tb1_J0001"
        rKEY = rKEY & ",tb1.J0011 As tb1_J0011"
        rKEY = rKEY & ",tb1.J0012 As tb1_J0012"
        rKEY = rKEY & ",tb1.J0013 As tb1_J0013"
        rKEY = rKEY & ",tb1.J0015 As tb1_J0015"
        rKEY = rKEY & ",tb1.J0016 As tb1_J0016"
        rKEY = rKEY & ",tb1.J0017 As tb1_J0017"
        rKEY = rKEY & ",tb1.J0018 As tb1_J0018"
        rKEY = rKEY & ",tb1.J0019 As tb1_J0019"
        rKEY = rKEY & ",tb1.J0021 As tb1_J0021"
        rKEY = rKEY & ",tb1.J0022 As tb1_J0022"
        rKEY = rKEY & ",tb1.J0023 As tb1_J0023"
        rKEY = rKEY & ",tb1.J0025 As tb1_J0025"
        rKEY = rKEY & ",tb1.J0026 As tb1_J0026"
        rKEY = rKEY & ",tb1.J0027 As tb1_J0027"
        rKEY = rKEY & ",tb1.J0028 As tb1_J0028"
        rKEY = rKEY & ",tb1.J0029 As tb1_J0029"
        rKEY = rKEY & ",tb1.J0031 As tb1_J0031"
        rKEY = rKEY & ",tb1.J0032 As tb1_J0032"
        rKEY = rKEY & ",tb1.J0033 As tb1_J0033"
        rKEY = rKEY & ",tb1.J0035 As tb1_J0035"
        rKEY = rKEY & ",tb1.J0036 As tb1_J0036"
        rKEY = rKEY & ",tb1.J0037 As tb1_J0037"
        rKEY = rKEY & ",tb1.J0038 As tb1_J0038"
        rKEY = rKEY & ",tb1.J0039 As tb1_J0039"
        rKEY = rKEY & ",tb1.J0041 As tb1_J0041"
        rKEY = rKEY & ",tb1.J0042 As tb1_J0042"
        rKEY = rKEY & ",tb1.J0043 As tb1_J0043"
        rKEY = rKEY & ",tb1.J0045 As tb1_J0045"
        rKEY = rKEY & ",tb1.J0046 As tb1_J0046"
        rKEY = rKEY & ",tb1.J0047 As tb1_J0047"
        rKEY = rKEY & ",tb1.J0048 As tb1_J0048"
        rKEY = rKEY & ",tb1.J0049 As tb1_J0049"
        rKEY = rKEY & ",tb1.J0051 As tb1_J0051"
        rKEY = rKEY & ",tb1.J0052 As tb1_J0052"
        rKEY = rKEY & ",tb1.J0053 As tb1_J0053"
        rKEY = rKEY & ",tb1.J0055 As tb1_J0055"
        rKEY = rKEY & ",tb1.J0056 As tb1_J0056"
        rKEY = rKEY & ",tb1.J0057 As tb1_J0057"
        rKEY = rKEY & ",tb1.J0058 As tb1_J0058"
        rKEY = rKEY & ",tb1.J0059 As tb1_J0059"
        rKEY = rKEY & ",tb1.J0061 As tb1_J0061"
        rKEY = rKEY & ",tb1.J0062 As tb1_J0062"
        rKEY = rKEY & ",tb1.J0063 As tb1_J0063"
        rKEY = rKEY & ",tb1.J0071 As tb1_J0071"
        rKEY = rKEY & ",tb1.J0072 As tb1_J0072"
        rKEY = rKEY & ",tb1.J0073 As tb1_J0073"
        rKEY = rKEY & ",tb1.J0075 As tb1_J0075"
        rKEY = rKEY & ",tb1.J0076 As tb1_J0076"
        rKEY = rKEY & ",tb1.J0078 As tb1_J0078"
        rKEY = rKEY & ",tb1.J0079 As tb1_J0079"
        rKEY = rKEY & ",tb1.J0081 As tb1_J0081"
        rKEY = rKEY & ",tb1.J0082 As tb1_J0082"
        rKEY = rKEY & ",tb1.J0083 As tb1_J0083"
        rKEY = rKEY & ",tb1.J0085 As tb1_J0085"
        rKEY = rKEY & ",tb1.J0086 As tb1_J0086"
        rKEY = rKEY & ",tb1.J0088 As tb1_J0088"
        rKEY = rKEY & ",tb1.J0089 As tb1_J0089"
        rKEY = rKEY & ",tb1.J0091 As tb1_J0091"
        rKEY = rKEY & ",tb1.J0092 As tb1_J0092"
        rKEY = rKEY & ",tb1.J0093 As tb1_J0093"
        rKEY = rKEY & ",tb1.J0095 As tb1_J0095"
        rKEY = rKEY & ",tb1.J0096 As tb1_J0096"
        rKEY = rKEY & ",tb1.J0098 As tb1_J0098"
        rKEY = rKEY & ",tb1.J0099 As tb1_J0099"
        rKEY = rKEY & ",tb1.J0101 As tb1_J0101"
        rKEY = rKEY & ",tb1.J0102 As tb1_J0102"
        rKEY = rKEY & ",tb1.J0103 As tb1_J0103"
        rKEY = rKEY & ",tb1.J0105 As tb1_J0105"
        rKEY = rKEY & ",tb1.J0106 As tb1_J0106"
        rKEY = rKEY & ",tb1.J0108 As tb1_J0108"
        rKEY = rKEY & ",tb1.J0109 As tb1_J0109"
        rKEY = rKEY & ",tb1.J0111 As tb1_J0111"
        rKEY = rKEY & ",tb1.J0112 As tb1_J0112"
        rKEY = rKEY & ",tb1.J0113 As tb1_J0113"
        rKEY = rKEY & ",tb1.J0115 As tb1_J0115"
        rKEY = rKEY & ",tb1.J0116 As tb1_J0116"
        rKEY = rKEY & ",tb1.J0118 As tb1_J0118"
        rKEY = rKEY & ",tb1.J0119 As tb1_J0119"
        rKEY = rKEY & ",tb1.J0121 As tb1_J0121"
        rKEY = rKEY & ",tb1.J0122 As tb1_J0122"
        rKEY = rKEY & ",tb1.J0123 As tb1_J0123"
        rKEY = rKEY & ",tb1.J0131 As tb1_J0131"
        rKEY = rKEY & ",tb1.J0132 As tb1_J0132"
        rKEY = rKEY & ",tb1.J0133 As tb1_J0133"
        rKEY = rKEY & ",tb1.J0135 As tb1_J0135"
        rKEY = rKEY & ",tb1.J0136 As tb1_J0136"
        rKEY = rKEY & ",tb1.J0137 As tb1_J0137"
        rKEY = rKEY & ",tb1.J0138 As tb1_J0138"
        rKEY = rKEY & ",tb1.J0139 As tb1_J0139"
        rKEY = rKEY & ",tb1.J0141 As tb1_J0141"
        rKEY = rKEY & ",tb1.J0142 As tb1_J0142"
        rKEY = rKEY & ",tb1.J0143 As tb1_J0143"
        rKEY = rKEY & ",tb1.J0145 As tb1_J0145"
        rKEY = rKEY & ",tb1.J0146 As tb1_J0146"
        rKEY = rKEY & ",tb1.J0147 As tb1_J0147"
        rKEY = rKEY & ",tb1.J0148 As tb1_J0148"
        rKEY = rKEY & ",tb1.J0149 As tb1_J0149"
        rKEY = rKEY & ",tb1.J0151 As tb1_J0151"
        rKEY = rKEY & ",tb1.J0152 As tb1_J0152"
        rKEY = rKEY & ",tb1.J0161 As tb1_J0161"
        rKEY = rKEY & ",tb1.J0162 As tb1_J0162"
        rKEY = rKEY & ",tb1.J0163 As tb1_J0163"
        rKEY = rKEY & ",tb1.J0165 As tb1_J0165"
        rKEY = rKEY & ",tb1.J0166 As tb1_J0166"
        rKEY = rKEY & ",tb1.J0167 As tb1_J0167"
        rKEY = rKEY & ",tb1.J0168 As tb1_J0168"
        rKEY = rKEY & ",tb1.J0169 As tb1_J0169"
        rKEY = rKEY & ",tb1.J0171 As tb1_J0171"
        rKEY = rKEY & ",tb1.J0172 As tb1_J0172"
        rKEY = rKEY & ",tb1.J0173 As tb1_J0173"
        rKEY = rKEY & ",tb1.J0175 As tb1_J0175"
        rKEY = rKEY & ",tb1.J0176 As tb1_J0176"
        rKEY = rKEY & ",tb1.J0177 As tb1_J0177"
        rKEY = rKEY & ",tb1.J0178 As tb1_J0178"
        rKEY = rKEY & ",tb1.J0179 As tb1_J0179"
        rKEY = rKEY & ",tb1.J0181 As tb1_J0181"
        rKEY = rKEY & ",tb1.J0182 As tb1_J0182"
        rKEY = rKEY & ",tb1.J0191 As tb1_J0191"
        rKEY = rKEY & ",tb1.J0192 As tb1_J0192"
        rKEY = rKEY & ",tb1.J0193 As tb1_J0193"
        ' TCD and HCD are selected even though TCD is not written as its own field; both are
        ' needed for the name lookup in 保険者マスタ.
        rKEY = rKEY & " from JISY08K7 As tb1 "

        ' NENDO and KBN are quoted with single quotes doubled. TCD and HCD pass through Val, so
        ' "013" becomes 13 and non-numeric text becomes 0. g選択 is pasted in as a literal, and AND
        ' binds tighter than OR. With 0 the filter reads "HCD=n and 0=0 or (...)=1 and 0=1",
        ' keeping only HCD n. With 1 it ignores pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and keeps HCDs whose SEL is 1. Any
        ' other value matches nothing. HCD must also fall within 300..887.
        rKEY = rKEY & " where tb1.NENDO='" & pﾈﾝﾄﾞ.Replace("'", "''") &
                                "'  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() &
                                "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "  and  " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1))" &
                                " and tb1.HCD between 300 and 887" &
                                "  and  KBN = '" & g区分.Replace("'", "''") & "'"
        ' Sorting by year and then HCD fixes the line order of the CSV, since rows are written
        ' exactly as the reader returns them.
        rKEY = rKEY & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The return value only becomes True at the very end, after the Finally block has
        ' finished.
        JY070311CV = False

        'エンコード指定
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is truncated and a missing one is created.
        ' The writer is opened before the Try, so a failure to open the path escapes without the
        ' wrapped message and skips the cleanup below.
        writer = New StreamWriter(pPATH, False, enc)
        ' Marks the writer as open, so the Finally block will close it if the Try body does not
        ' get to its own Close.
        fn = True

        Try
            'SELECT（一覧選択）
            rCSV = ""
            ' The first three header fields are fixed quoted labels; each J column name follows,
            ' quoted, in SELECT order. The header is written as built, while data lines also pass
            ' through CNM_CUT.
            rCSV = rCSV & """年度"""
            rCSV = rCSV & ",""保険者番号"""
            rCSV = rCSV & ",""保険者名"""
            rCSV = rCSV & ",""J0001"""
            rCSV = rCSV & ",""J0011"""
            rCSV = rCSV & ",""J0012"""
            rCSV = rCSV & ",""J0013"""
            rCSV = rCSV & ",""J0015"""
            rCSV = rCSV & ",""J0016"""
            rCSV = rCSV & ",""J0017"""
            rCSV = rCSV & ",""J0018"""
            rCSV = rCSV & ",""J0019"""
            rCSV = rCSV & ",""J0021"""
            rCSV = rCSV & ",""J0022"""
            rCSV = rCSV & ",""J0023"""
            rCSV = rCSV & ",""J0025"""
            rCSV = rCSV & ",""J0026"""
            rCSV = rCSV & ",""J0027"""
            rCSV = rCSV & ",""J0028"""
            rCSV = rCSV & ",""J0029"""
            rCSV = rCSV & ",""J0031"""
            rCSV = rCSV & ",""J0032"""
            rCSV = rCSV & ",""J0033"""
            rCSV = rCSV & ",""J0035"""
            rCSV = rCSV & ",""J0036"""
            rCSV = rCSV & ",""J0037"""
            rCSV = rCSV & ",""J0038"""
            rCSV = rCSV & ",""J0039"""
            rCSV = rCSV & ",""J0041"""
            rCSV = rCSV & ",""J0042"""
            rCSV = rCSV & ",""J0043"""
            rCSV = rCSV & ",""J0045"""
            rCSV = rCSV & ",""J0046"""
            rCSV = rCSV & ",""J0047"""
            rCSV = rCSV & ",""J0048"""
            rCSV = rCSV & ",""J0049"""
            rCSV = rCSV & ",""J0051"""
            rCSV = rCSV & ",""J0052"""
            rCSV = rCSV & ",""J0053"""
            rCSV = rCSV & ",""J0055"""
            rCSV = rCSV & ",""J0056"""
            rCSV = rCSV & ",""J0057"""
            rCSV = rCSV & ",""J0058"""
            rCSV = rCSV & ",""J0059"""
            rCSV = rCSV & ",""J0061"""
            rCSV = rCSV & ",""J0062"""
            rCSV = rCSV & ",""J0063"""
            rCSV = rCSV & ",""J0071"""
            rCSV = rCSV & ",""J0072"""
            rCSV = rCSV & ",""J0073"""
            rCSV = rCSV & ",""J0075"""
            rCSV = rCSV & ",""J0076"""
            rCSV = rCSV & ",""J0078"""
            rCSV = rCSV & ",""J0079"""
            rCSV = rCSV & ",""J0081"""
            rCSV = rCSV & ",""J0082"""
            rCSV = rCSV & ",""J0083"""
            rCSV = rCSV & ",""J0085"""
            rCSV = rCSV & ",""J0086"""
            rCSV = rCSV & ",""J0088"""
            rCSV = rCSV & ",""J0089"""
            rCSV = rCSV & ",""J0091"""
            rCSV = rCSV & ",""J0092"""
            rCSV = rCSV & ",""J0093"""
            rCSV = rCSV & ",""J0095"""
            rCSV = rCSV & ",""J0096"""
            rCSV = rCSV & ",""J0098"""
            rCSV = rCSV & ",""J0099"""
            rCSV = rCSV & ",""J0101"""
            rCSV = rCSV & ",""J0102"""
            rCSV = rCSV & ",""J0103"""
            rCSV = rCSV & ",""J0105"""
            rCSV = rCSV & ",""J0106"""
            rCSV = rCSV & ",""J0108"""
            rCSV = rCSV & ",""J0109"""
            rCSV = rCSV & ",""J0111"""
            rCSV = rCSV & ",""J0112"""
            rCSV = rCSV & ",""J0113"""
            rCSV = rCSV & ",""J0115"""
            rCSV = rCSV & ",""J0116"""
            rCSV = rCSV & ",""J0118"""
            rCSV = rCSV & ",""J0119"""
            rCSV = rCSV & ",""J0121"""
            rCSV = rCSV & ",""J0122"""
            rCSV = rCSV & ",""J0123"""
            rCSV = rCSV & ",""J0131"""
            rCSV = rCSV & ",""J0132"""
            rCSV = rCSV & ",""J0133"""
            rCSV = rCSV & ",""J0135"""
            rCSV = rCSV & ",""J0136"""
            rCSV = rCSV & ",""J0137"""
            rCSV = rCSV & ",""J0138"""
            rCSV = rCSV & ",""J0139"""
            rCSV = rCSV & ",""J0141"""
            rCSV = rCSV & ",""J0142"""
            rCSV = rCSV & ",""J0143"""
            rCSV = rCSV & ",""J0145"""
            rCSV = rCSV & ",""J0146"""
            rCSV = rCSV & ",""J0147"""
            rCSV = rCSV & ",""J0148"""
            rCSV = rCSV & ",""J0149"""
            rCSV = rCSV & ",""J0151"""
            rCSV = rCSV & ",""J0152"""
            rCSV = rCSV & ",""J0161"""
            rCSV = rCSV & ",""J0162"""
            rCSV = rCSV & ",""J0163"""
            rCSV = rCSV & ",""J0165"""
            rCSV = rCSV & ",""J0166"""
            rCSV = rCSV & ",""J0167"""
            rCSV = rCSV & ",""J0168"""
            rCSV = rCSV & ",""J0169"""
            rCSV = rCSV & ",""J0171"""
            rCSV = rCSV & ",""J0172"""
            rCSV = rCSV & ",""J0173"""
            rCSV = rCSV & ",""J0175"""
            rCSV = rCSV & ",""J0176"""
            rCSV = rCSV & ",""J0177"""
            rCSV = rCSV & ",""J0178"""
            rCSV = rCSV & ",""J0179"""
            rCSV = rCSV & ",""J0181"""
            rCSV = rCSV & ",""J0182"""
            rCSV = rCSV & ",""J0191"""
            rCSV = rCSV & ",""J0192"""
            rCSV = rCSV & ",""J0193"""

            'CSV出力
            writer.WriteLine(rCSV)

            ' The query runs only after the header line has been written. If the query throws,
            ' iCnt is still 0, so the Finally block deletes the header-only file.
            RS = DBJ.ExecuteSql2(rKEY, -1)
            ' With no rows the loop is skipped entirely. iCnt then stays 0 and the file is removed
            ' in the Finally block.
            If RS.HasRows = True Then
                Do Until RS.Read() = False
                    ' Each row starts from an empty line, so no field carries over from the
                    ' previous record.
                    rCSV = ""
                    ' The year field is GetWareki2's result for NENDO with the format "ggJJ年度",
                    ' wrapped in double quotes.
                    rCSV = rCSV & """" & GetWareki2(RS.Item("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val turns the HCD value into a number, and the "000" format pads it to at
                    ' least three digits, e.g. 45 → "045" and 301 → "301". With the 300..887
                    ' filter, values are normally already three digits. This field is not quoted.
                    rCSV = rCSV & "," & Val(RS.Item("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the row's TCD and HCD: once to test for a name
                    ' and once to use it. A non-empty name is quoted with embedded double quotes
                    ' doubled, e.g. a"b → "a""b". An empty result leaves an empty unquoted field,
                    ' so the field count stays the same.
                    rCSV = rCSV & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS.Item("tb1_HCD")), """", """""") & """", "")
                    ' Multiplying by 10^8, applying Fix and dividing back truncates toward zero at
                    ' eight decimals instead of rounding. For example, 0.123456789 → 12345678.9 →
                    ' 12345678 → "0.12345678", and -0.123456789 → "-0.12345678". The value must
                    ' parse as a Decimal, otherwise the exception is rethrown through the Catch.
                    rCSV = rCSV & "," & (Fix(Decimal.Parse(RS.Item("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' The remaining J columns are appended in their default string form, without
                    ' quotes, escaping or fixed formatting.
                    rCSV = rCSV & "," & RS.Item("tb1_J0011")
                    rCSV = rCSV & "," & RS.Item("tb1_J0012")
                    rCSV = rCSV & "," & RS.Item("tb1_J0013")
                    rCSV = rCSV & "," & RS.Item("tb1_J0015")
                    rCSV = rCSV & "," & RS.Item("tb1_J0016")
                    rCSV = rCSV & "," & RS.Item("tb1_J0017")
                    rCSV = rCSV & "," & RS.Item("tb1_J0018")
                    rCSV = rCSV & "," & RS.Item("tb1_J0019")
                    rCSV = rCSV & "," & RS.Item("tb1_J0021")
                    rCSV = rCSV & "," & RS.Item("tb1_J0022")
                    rCSV = rCSV & "," & RS.Item("tb1_J0023")
                    rCSV = rCSV & "," & RS.Item("tb1_J0025")
                    rCSV = rCSV & "," & RS.Item("tb1_J0026")
                    rCSV = rCSV & "," & RS.Item("tb1_J0027")
                    rCSV = rCSV & "," & RS.Item("tb1_J0028")
                    rCSV = rCSV & "," & RS.Item("tb1_J0029")
                    rCSV = rCSV & "," & RS.Item("tb1_J0031")
                    rCSV = rCSV & "," & RS.Item("tb1_J0032")
                    rCSV = rCSV & "," & RS.Item("tb1_J0033")
                    rCSV = rCSV & "," & RS.Item("tb1_J0035")
                    rCSV = rCSV & "," & RS.Item("tb1_J0036")
                    rCSV = rCSV & "," & RS.Item("tb1_J0037")
                    rCSV = rCSV & "," & RS.Item("tb1_J0038")
                    rCSV = rCSV & "," & RS.Item("tb1_J0039")
                    rCSV = rCSV & "," & RS.Item("tb1_J0041")
                    rCSV = rCSV & "," & RS.Item("tb1_J0042")
                    rCSV = rCSV & "," & RS.Item("tb1_J0043")
                    rCSV = rCSV & "," & RS.Item("tb1_J0045")
                    rCSV = rCSV & "," & RS.Item("tb1_J0046")
                    rCSV = rCSV & "," & RS.Item("tb1_J0047")
                    rCSV = rCSV & "," & RS.Item("tb1_J0048")
                    rCSV = rCSV & "," & RS.Item("tb1_J0049")
                    rCSV = rCSV & "," & RS.Item("tb1_J0051")
                    rCSV = rCSV & "," & RS.Item("tb1_J0052")
                    rCSV = rCSV & "," & RS.Item("tb1_J0053")
                    rCSV = rCSV & "," & RS.Item("tb1_J0055")
                    rCSV = rCSV & "," & RS.Item("tb1_J0056")
                    rCSV = rCSV & "," & RS.Item("tb1_J0057")
                    rCSV = rCSV & "," & RS.Item("tb1_J0058")
                    rCSV = rCSV & "," & RS.Item("tb1_J0059")
                    rCSV = rCSV & "," & RS.Item("tb1_J0061")
                    rCSV = rCSV & "," & RS.Item("tb1_J0062")
                    rCSV = rCSV & "," & RS.Item("tb1_J0063")
                    rCSV = rCSV & "," & RS.Item("tb1_J0071")
                    rCSV = rCSV & "," & RS.Item("tb1_J0072")
                    rCSV = rCSV & "," & RS.Item("tb1_J0073")
                    rCSV = rCSV & "," & RS.Item("tb1_J0075")
                    rCSV = rCSV & "," & RS.Item("tb1_J0076")
                    rCSV = rCSV & "," & RS.Item("tb1_J0078")
                    rCSV = rCSV & "," & RS.Item("tb1_J0079")
                    rCSV = rCSV & "," & RS.Item("tb1_J0081")
                    rCSV = rCSV & "," & RS.Item("tb1_J0082")
                    rCSV = rCSV & "," & RS.Item("tb1_J0083")
                    rCSV = rCSV & "," & RS.Item("tb1_J0085")
                    rCSV = rCSV & "," & RS.Item("tb1_J0086")
                    rCSV = rCSV & "," & RS.Item("tb1_J0088")
                    rCSV = rCSV & "," & RS.Item("tb1_J0089")
                    rCSV = rCSV & "," & RS.Item("tb1_J0091")
                    rCSV = rCSV & "," & RS.Item("tb1_J0092")
                    rCSV = rCSV & "," & RS.Item("tb1_J0093")
                    rCSV = rCSV & "," & RS.Item("tb1_J0095")
                    rCSV = rCSV & "," & RS.Item("tb1_J0096")
                    rCSV = rCSV & "," & RS.Item("tb1_J0098")
                    rCSV = rCSV & "," & RS.Item("tb1_J0099")
                    rCSV = rCSV & "," & RS.Item("tb1_J0101")
                    rCSV = rCSV & "," & RS.Item("tb1_J0102")
                    rCSV = rCSV & "," & RS.Item("tb1_J0103")
                    rCSV = rCSV & "," & RS.Item("tb1_J0105")
                    rCSV = rCSV & "," & RS.Item("tb1_J0106")
                    rCSV = rCSV & "," & RS.Item("tb1_J0108")
                    rCSV = rCSV & "," & RS.Item("tb1_J0109")
                    rCSV = rCSV & "," & RS.Item("tb1_J0111")
                    rCSV = rCSV & "," & RS.Item("tb1_J0112")
                    rCSV = rCSV & "," & RS.Item("tb1_J0113")
                    rCSV = rCSV & "," & RS.Item("tb1_J0115")
                    rCSV = rCSV & "," & RS.Item("tb1_J0116")
                    rCSV = rCSV & "," & RS.Item("tb1_J0118")
                    rCSV = rCSV & "," & RS.Item("tb1_J0119")
                    rCSV = rCSV & "," & RS.Item("tb1_J0121")
                    rCSV = rCSV & "," & RS.Item("tb1_J0122")
                    rCSV = rCSV & "," & RS.Item("tb1_J0123")
                    rCSV = rCSV & "," & RS.Item("tb1_J0131")
                    rCSV = rCSV & "," & RS.Item("tb1_J0132")
                    rCSV = rCSV & "," & RS.Item("tb1_J0133")
                    rCSV = rCSV & "," & RS.Item("tb1_J0135")
                    rCSV = rCSV & "," & RS.Item("tb1_J0136")
                    rCSV = rCSV & "," & RS.Item("tb1_J0137")
                    rCSV = rCSV & "," & RS.Item("tb1_J0138")
                    rCSV = rCSV & "," & RS.Item("tb1_J0139")
                    rCSV = rCSV & "," & RS.Item("tb1_J0141")
                    rCSV = rCSV & "," & RS.Item("tb1_J0142")
                    rCSV = rCSV & "," & RS.Item("tb1_J0143")
                    rCSV = rCSV & "," & RS.Item("tb1_J0145")
                    rCSV = rCSV & "," & RS.Item("tb1_J0146")
                    rCSV = rCSV & "," & RS.Item("tb1_J0147")
                    rCSV = rCSV & "," & RS.Item("tb1_J0148")
                    rCSV = rCSV & "," & RS.Item("tb1_J0149")
                    rCSV = rCSV & "," & RS.Item("tb1_J0151")
                    rCSV = rCSV & "," & RS.Item("tb1_J0152")
                    rCSV = rCSV & "," & RS.Item("tb1_J0161")
                    rCSV = rCSV & "," & RS.Item("tb1_J0162")
                    rCSV = rCSV & "," & RS.Item("tb1_J0163")
                    rCSV = rCSV & "," & RS.Item("tb1_J0165")
                    rCSV = rCSV & "," & RS.Item("tb1_J0166")
                    rCSV = rCSV & "," & RS.Item("tb1_J0167")
                    rCSV = rCSV & "," & RS.Item("tb1_J0168")
                    rCSV = rCSV & "," & RS.Item("tb1_J0169")
                    rCSV = rCSV & "," & RS.Item("tb1_J0171")
                    rCSV = rCSV & "," & RS.Item("tb1_J0172")
                    rCSV = rCSV & "," & RS.Item("tb1_J0173")
                    rCSV = rCSV & "," & RS.Item("tb1_J0175")
                    rCSV = rCSV & "," & RS.Item("tb1_J0176")
                    rCSV = rCSV & "," & RS.Item("tb1_J0177")
                    rCSV = rCSV & "," & RS.Item("tb1_J0178")
                    rCSV = rCSV & "," & RS.Item("tb1_J0179")
                    rCSV = rCSV & "," & RS.Item("tb1_J0181")
                    rCSV = rCSV & "," & RS.Item("tb1_J0182")
                    rCSV = rCSV & "," & RS.Item("tb1_J0191")
                    rCSV = rCSV & "," & RS.Item("tb1_J0192")
                    ' J0193 gets the same eight-decimal truncation as J0001. As the last field it
                    ' is not followed by a comma.
                    rCSV = rCSV & "," & (Fix(Decimal.Parse(RS.Item("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")
                    ' Only data lines pass through CNM_CUT. The counter below rises once per line
                    ' handed to the writer, regardless of what CNM_CUT returns.
                    writer.WriteLine(CNM_CUT(rCSV))
                    '取得データ数加算
                    iCnt += 1
                Loop
            End If
            ' Closing here flushes the buffered lines to disk. Resetting fn then stops the Finally
            ' block from closing the writer a second time.
            writer.Close()
            fn = False
        Catch ex As Exception
            ' Prefixes the message with the function name and keeps the original exception as
            ' InnerException. Because it always rethrows, a failure never reaches the True
            ' assignment at the end.
            Throw New Exception("JY070311CV " & ex.Message, ex)
        Finally
            ' Closes the writer when the Try body stopped before its own Close, e.g. after an
            ' exception in the loop. This releases the file before it may be deleted just below.
            If fn = True Then
                writer.Close()
            End If

            ' Runs on both success and failure. With iCnt at 0 the file holds at most the header
            ' line and is deleted. Otherwise iCnt is added to JISCNT, which accumulates across
            ' calls. A failure after some rows leaves those rows in the file and still adds them
            ' to JISCNT.
            If iCnt = 0 And System.IO.File.Exists(pPATH) Then
                'データがなかった場合で、CSVファイルがある場合は未出力なので、カラのをCSVファイルを削除する
                System.IO.File.Delete(pPATH)
            Else
                'トレース
                JISCNT = JISCNT + iCnt
            End If

            ' RS stays Nothing when the query call itself threw, so it is disposed only if a
            ' reader was actually returned.
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        ' Reached only after the Try block and the cleanup complete without an exception, so
        ' callers see either True or an exception.
        JY070311CV = True

    End Function


End Class
