' Exports the rows of table JISY0834 for one year and one TCD value to a Shift_JIS CSV file at a
' path the caller gives: a quoted header line first, then one line per row, ordered by year and
' HCD. The filter picks either a single HCD or every HCD whose 保険者マスタ row has SEL equal to 1, and
' in both cases keeps HCD within 1 to 299. For each row the year is reformatted by GetWareki2, the
' name is looked up in 保険者マスタ through Refer, and the finished line is passed through CNM_CUT
' before it is written. The number of rows written is added to the shared counter JISCNT, and a
' run that writes no rows deletes the file it created. Errors are rethrown with the function name
' prefixed. Option Strict Off is what lets the loop concatenate and Fix the untyped reader values
' through late binding.
Option Strict Off

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Parameters: g選択 chooses the filter mode (0 for one HCD, 1 for the SEL flag), pPATH is the
    ''' output file and is overwritten, pﾈﾝﾄﾞ is compared as text with NENDO, and the other two are
    ''' turned into numbers with Val. A normal return is True even when no rows matched and the file
    ''' was deleted, so a caller that needs to know whether anything was exported must check the
    ''' file or JISCNT.
    ''' </summary>
    Function JY07046CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside Try so that Finally can test it. It stays Nothing if anything fails
        ' before ExecuteSql2 returns.
        Dim cmd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wSQL As String = ""
        ' One buffer is reused, first for the header and then for each data line. It is reset to
        ' empty at the start of every row.
        Dim wNAIYOU As String = ""

        'StreamWriterクラスのインスタンスを作成する
        Dim wFILE As Boolean = False
        ' Counts data lines only, not the header. Finally uses it to decide between deleting the
        ' file and adding to JISCNT.
        Dim wFILECNT As Integer = 0

        'SELECT文の生成
        wSQL = "SELECT "
        ' Every column gets a tb1_ alias, and the row loop reads each value back by that alias. A
        ' column added here must also be added to the header list and to the row loop at the same
        ' position, or the fields will not line up with their headings. Each list holds 119 J
        ' columns, so every line has 122 fields.
        wSQL = wSQL & " tb1.TCD As tb1_TCD"
        wSQL = wSQL & ",tb1.NENDO As tb1_NENDO"
        wSQL = wSQL & ",tb1.HCD As tb1_HCD"
        wSQL = wSQL & ",tb1.J0001 As tb1_J0001"
        wSQL = wSQL & ",tb1.J0011 As tb1_J0011"
        wSQL = wSQL & ",tb1.J0012 As tb1_J0012"
        wSQL = wSQL & ",tb1.J0013 As tb1_J0013"
        wSQL = wSQL & ",tb1.J0015 As tb1_J0015"
        wSQL = wSQL & ",tb1.J0016 As tb1_J0016"
        wSQL = wSQL & ",tb1.J0017 As tb1_J0017"
        wSQL = wSQL & ",tb1.J0018 As tb1_J0018"
        wSQL = wSQL & ",tb1.J0019 As tb1_J0019"
        wSQL = wSQL & ",tb1.J0021 As tb1_J0021"
        wSQL = wSQL & ",tb1.J0022 As tb1_J0022"
        wSQL = wSQL & ",tb1.J0023 As tb1_J0023"
        wSQL = wSQL & ",tb1.J0025 As tb1_J0025"
        wSQL = wSQL & ",tb1.J0026 As tb1_J0026"
        wSQL = wSQL & ",tb1.J0027 As tb1_J0027"
        wSQL = wSQL & ",tb1.J0028 As tb1_J0028"
        wSQL = wSQL & ",tb1.J0029 As tb1_J0029"
        wSQL = wSQL & ",tb1.J0031 As tb1_J0031"
        wSQL = wSQL & ",tb1.J0032 As tb1_J0032"
        wSQL = wSQL & ",tb1.J0033 As tb1_J0033"
        wSQL = wSQL & ",tb1.J0035 As tb1_J0035"
        wSQL = wSQL & ",tb1.J0036 As tb1_J0036"
        wSQL = wSQL & ",tb1.J0037 As tb1_J0037"
        wSQL = wSQL & ",tb1.J0038 As tb1_J0038"
        wSQL = wSQL & ",tb1.J0039 As tb1_J0039"
        wSQL = wSQL & ",tb1.J0041 As tb1_J0041"
        wSQL = wSQL & ",tb1.J0042 As tb1_J0042"
        wSQL = wSQL & ",tb1.J0043 As tb1_J0043"
        wSQL = wSQL & ",tb1.J0045 As tb1_J0045"
        wSQL = wSQL & ",tb1.J0046 As tb1_J0046"
        wSQL = wSQL & ",tb1.J0047 As tb1_J0047"
        wSQL = wSQL & ",tb1.J0048 As tb1_J0048"
        wSQL = wSQL & ",tb1.J0049 As tb1_J0049"
        wSQL = wSQL & ",tb1.J0051 As tb1_J0051"
        wSQL = wSQL & ",tb1.J0052 As tb1_J0052"
        wSQL = wSQL & ",tb1.J0053 As tb1_J0053"
        wSQL = wSQL & ",tb1.J0055 As tb1_J0055"
        wSQL = wSQL & ",tb1.J0056 As tb1_J0056"
        wSQL = wSQL & ",tb1.J0057 As tb1_J0057"
        wSQL = wSQL & ",tb1.J0058 As tb1_J0058"
        wSQL = wSQL & ",tb1.J0059 As tb1_J0059"
        wSQL = wSQL & ",tb1.J0061 As tb1_J0061"
        wSQL = wSQL & ",tb1.J0062 As tb1_J0062"
        wSQL = wSQL & ",tb1.J0071 As tb1_J0071"
        wSQL = wSQL & ",tb1.J0072 As tb1_J0072"
        wSQL = wSQL & ",tb1.J0073 As tb1_J0073"
        wSQL = wSQL & ",tb1.J0075 As tb1_J0075"
        wSQL = wSQL & ",tb1.J0076 As tb1_J0076"
        wSQL = wSQL & ",tb1.J0078 As tb1_J0078"
        wSQL = wSQL & ",tb1.J0079 As tb1_J0079"
        wSQL = wSQL & ",tb1.J0081 As tb1_J0081"
        wSQL = wSQL & ",tb1.J0082 As tb1_J0082"
        wSQL = wSQL & ",tb1.J0083 As tb1_J0083"
        wSQL = wSQL & ",tb1.J0085 As tb1_J0085"
        wSQL = wSQL & ",tb1.J0086 As tb1_J0086"
        wSQL = wSQL & ",tb1.J0088 As tb1_J0088"
        wSQL = wSQL & ",tb1.J0089 As tb1_J0089"
        wSQL = wSQL & ",tb1.J0091 As tb1_J0091"
        wSQL = wSQL & ",tb1.J0092 As tb1_J0092"
        wSQL = wSQL & ",tb1.J0093 As tb1_J0093"
        wSQL = wSQL & ",tb1.J0095 As tb1_J0095"
        wSQL = wSQL & ",tb1.J0096 As tb1_J0096"
        wSQL = wSQL & ",tb1.J0098 As tb1_J0098"
        wSQL = wSQL & ",tb1.J0099 As tb1_J0099"
        wSQL = wSQL & ",tb1.J0101 As tb1_J0101"
        wSQL = wSQL & ",tb1.J0102 As tb1_J0102"
        wSQL = wSQL & ",tb1.J0103 As tb1_J0103"
        wSQL = wSQL & ",tb1.J0105 As tb1_J0105"
        wSQL = wSQL & ",tb1.J0106 As tb1_J0106"
        wSQL = wSQL & ",tb1.J0108 As tb1_J0108"
        wSQL = wSQL & ",tb1.J0109 As tb1_J0109"
        wSQL = wSQL & ",tb1.J0111 As tb1_J0111"
        wSQL = wSQL & ",tb1.J0112 As tb1_J0112"
        wSQL = wSQL & ",tb1.J0113 As tb1_J0113"
        wSQL = wSQL & ",tb1.J0115 As tb1_J0115"
        wSQL = wSQL & ",tb1.J0116 As tb1_J0116"
        wSQL = wSQL & ",tb1.J0118 As tb1_J0118"
        wSQL = wSQL & ",tb1.J0119 As tb1_J0119"
        wSQL = wSQL & ",tb1.J0121 As tb1_J0121"
        wSQL = wSQL & ",tb1.J0122 As tb1_J0122"
        wSQL = wSQL & ",tb1.J0131 As tb1_J0131"
        wSQL = wSQL & ",tb1.J0132 As tb1_J0132"
        wSQL = wSQL & ",tb1.J0133 As tb1_J0133"
        wSQL = wSQL & ",tb1.J0135 As tb1_J0135"
        wSQL = wSQL & ",tb1.J0136 As tb1_J0136"
        wSQL = wSQL & ",tb1.J0137 As tb1_J0137"
        wSQL = wSQL & ",tb1.J0138 As tb1_J0138"
        wSQL = wSQL & ",tb1.J0139 As tb1_J0139"
        wSQL = wSQL & ",tb1.J0141 As tb1_J0141"
        wSQL = wSQL & ",tb1.J0142 As tb1_J0142"
        wSQL = wSQL & ",tb1.J0143 As tb1_J0143"
        wSQL = wSQL & ",tb1.J0145 As tb1_J0145"
        wSQL = wSQL & ",tb1.J0146 As tb1_J0146"
        wSQL = wSQL & ",tb1.J0147 As tb1_J0147"
        wSQL = wSQL & ",tb1.J0148 As tb1_J0148"
        wSQL = wSQL & ",tb1.J0149 As tb1_J0149"
        wSQL = wSQL & ",tb1.J0151 As tb1_J0151"
        wSQL = wSQL & ",tb1.J0152 As tb1_J0152"
        wSQL = wSQL & ",tb1.J0161 As tb1_J0161"
        wSQL = wSQL & ",tb1.J0162 As tb1_J0162"
        wSQL = wSQL & ",tb1.J0163 As tb1_J0163"
        wSQL = wSQL & ",tb1.J0165 As tb1_J0165"
        wSQL = wSQL & ",tb1.J0166 As tb1_J0166"
        wSQL = wSQL & ",tb1.J0167 As tb1_J0167"
        wSQL = wSQL & ",tb1.J0168 As tb1_J0168"
        wSQL = wSQL & ",tb1.J0169 As tb1_J0169"
        wSQL = wSQL & ",tb1.J0171 As tb1_J0171"
        wSQL = wSQL & ",tb1.J0172 As tb1_J0172"
        wSQL = wSQL & ",tb1.J0173 As tb1_J0173"
        wSQL = wSQL & ",tb1.J0175 As tb1_J0175"
        wSQL = wSQL & ",tb1.J0176 As tb1_J0176"
        wSQL = wSQL & ",tb1.J0177 As tb1_J0177"
        wSQL = wSQL & ",tb1.J0178 As tb1_J0178"
        wSQL = wSQL & ",tb1.J0179 As tb1_J0179"
        wSQL = wSQL & ",tb1.J0181 As tb1_J0181"
        wSQL = wSQL & ",tb1.J0182 As tb1_J0182"
        wSQL = wSQL & ",tb1.J0191 As tb1_J0191"
        wSQL = wSQL & ",tb1.J0192 As tb1_J0192"
        wSQL = wSQL & ",tb1.J0193 As tb1_J0193"
        wSQL = wSQL & " from JISY0834 As tb1 "
        ' NENDO is quoted text with single quotes doubled. TCD and HCD are inserted through Val,
        ' so "013" becomes 13 and text that is not numeric becomes 0. g選択 is written as a literal:
        ' with 0 the test "0=0" enables the single-HCD branch, and with 1 the test "1=1" enables
        ' the subquery on 保険者マスタ.SEL. Any other value, such as 2, makes both branches false and
        ' returns no rows. AND binds tighter than OR, so each mode keeps its own condition. The
        ' range 001 to 299 reads as the numbers 1 and 299.
        wSQL = wSQL & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1)) and tb1.HCD between 001 and 299 "
        ' Rows come out by year first and then by HCD, and the CSV lines keep this order.
        wSQL = wSQL & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The function value stays False until the Try block has completed.
        JY07046CV = False

        ' Code page 932 is Shift_JIS, so the Japanese header labels and the names are written as
        ' Shift_JIS bytes.
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False means an existing file at pPATH is replaced, not appended to. The writer is
        ' created before Try, so a failure to open the path is not wrapped with the function name
        ' and does not reach the Finally cleanup.
        Dim sw As New System.IO.StreamWriter(pPATH, False, sjis)

        ' The flag marks that the writer is still open. Finally closes it only while the flag is
        ' True, so the writer is not closed a second time on the normal path.
        wFILE = True
        Try
            wNAIYOU = ""
            ' Every header field is quoted. The three Japanese labels stand for year, number and
            ' name, and the J names follow in the same order as the SELECT list. TCD is selected
            ' but never output.
            wNAIYOU = wNAIYOU & """" & "年度" & """"
            wNAIYOU = wNAIYOU & "," & """" & "保険者番号" & """"
            wNAIYOU = wNAIYOU & "," & """" & "保険者名" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0001" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0011" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0012" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0013" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0015" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0016" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0017" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0018" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0019" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0021" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0022" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0023" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0025" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0026" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0027" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0028" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0029" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0031" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0032" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0033" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0035" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0036" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0037" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0038" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0039" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0041" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0042" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0043" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0045" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0046" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0047" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0048" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0049" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0051" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0052" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0053" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0055" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0056" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0057" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0058" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0059" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0061" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0062" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0071" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0072" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0073" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0075" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0076" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0078" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0079" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0081" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0082" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0083" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0085" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0086" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0088" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0089" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0091" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0092" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0093" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0095" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0096" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0098" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0099" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0101" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0102" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0103" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0105" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0106" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0108" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0109" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0111" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0112" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0113" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0115" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0116" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0118" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0119" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0121" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0122" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0131" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0132" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0133" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0135" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0136" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0137" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0138" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0139" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0141" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0142" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0143" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0145" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0146" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0147" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0148" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0149" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0151" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0152" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0161" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0162" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0163" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0165" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0166" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0167" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0168" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0169" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0171" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0172" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0173" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0175" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0176" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0177" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0178" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0179" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0181" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0182" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0191" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0192" & """"
            wNAIYOU = wNAIYOU & "," & """" & "J0193" & """"
            ' The header is written before the query runs, so the file exists even if the query
            ' fails or returns nothing. In those cases Finally removes it because the count is
            ' zero.
            sw.WriteLine(wNAIYOU)

            ' DBJ.ExecuteSql2 runs the statement and returns the reader that the loop consumes.
            ' The reader is released in Finally.
            cmd = DBJ.ExecuteSql2(wSQL, -1)
            ' When the result is empty the loop is skipped and wFILECNT stays 0, which leads to
            ' the file being deleted.
            If cmd.HasRows Then
                While cmd.Read()
                    wNAIYOU = ""
                    ' NENDO is converted to a string and reformatted by GetWareki2 with the
                    ' pattern "ggJJ年度". This field and the name are the only data fields wrapped
                    ' in quotes.
                    wNAIYOU = wNAIYOU & """" & GetWareki2(CStr(cmd.Item("tb1_NENDO")), "ggJJ年度") & """"
                    ' HCD is padded to three digits: 7 becomes "007" and 123 stays "123". The
                    ' query already limits HCD to 1 to 299, so whole-number values always give
                    ' exactly three digits.
                    wNAIYOU = wNAIYOU & "," & Val(cmd.Item("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same table, column HNM and condition: once to
                    ' test for an empty result and once to get the value. An empty name gives an
                    ' empty, unquoted field. Any other name has its inner double quotes doubled
                    ' and is wrapped in quotes, so ab"c is written as "ab""c".
                    wNAIYOU = wNAIYOU & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & cmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & cmd.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & cmd.Item("tb1_TCD") & " AND " & "HCD" & "=" & cmd.Item("tb1_HCD")), """", """""") & """", "")
                    ' The value is truncated, not rounded, to eight decimal places and then
                    ' printed with exactly eight. For example 0.123456789 × 100000000 =
                    ' 12345678.9, Fix gives 12345678, dividing gives 0.12345678, and the output is
                    ' "0.12345678". Fix moves toward zero, so -1.234567899 becomes -1.23456789,
                    ' and 2 prints as "2.00000000". Decimal.Parse reads the string with the
                    ' current culture.
                    wNAIYOU = wNAIYOU & "," & (Fix(Decimal.Parse(CStr(cmd.Item("tb1_J0001"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' From here on, each value is appended exactly as the reader returns it
                    ' converted to text, with no quoting or formatting, except J0073 and J0193.
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0011")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0012")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0013")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0015")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0016")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0017")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0018")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0019")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0021")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0022")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0023")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0025")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0026")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0027")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0028")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0029")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0031")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0032")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0033")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0035")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0036")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0037")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0038")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0039")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0041")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0042")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0043")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0045")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0046")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0047")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0048")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0049")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0051")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0052")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0053")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0055")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0056")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0057")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0058")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0059")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0061")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0062")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0071")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0072")
                    ' Only this column has its fraction dropped, toward zero: 12.9 is written as
                    ' 12 and -12.9 as -12. The call is late-bound on the reader's Object value.
                    wNAIYOU = wNAIYOU & "," & Fix(cmd.Item("tb1_J0073"))
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0075")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0076")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0078")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0079")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0081")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0082")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0083")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0085")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0086")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0088")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0089")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0091")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0092")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0093")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0095")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0096")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0098")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0099")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0101")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0102")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0103")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0105")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0106")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0108")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0109")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0111")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0112")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0113")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0115")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0116")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0118")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0119")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0121")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0122")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0131")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0132")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0133")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0135")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0136")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0137")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0138")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0139")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0141")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0142")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0143")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0145")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0146")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0147")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0148")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0149")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0151")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0152")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0161")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0162")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0163")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0165")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0166")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0167")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0168")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0169")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0171")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0172")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0173")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0175")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0176")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0177")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0178")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0179")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0181")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0182")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0191")
                    wNAIYOU = wNAIYOU & "," & cmd.Item("tb1_J0192")
                    ' The last field gets the same eight-decimal truncation as J0001, and no comma
                    ' follows it.
                    wNAIYOU = wNAIYOU & "," & (Fix(Decimal.Parse(CStr(cmd.Item("tb1_J0193"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' CNM_CUT is applied to data lines only. The header line is written unchanged.
                    sw.WriteLine(CNM_CUT(wNAIYOU))

                    ' The count goes up only after the line has been written, so a row that fails
                    ' partway is not counted.
                    wFILECNT = wFILECNT + 1
                End While
            End If

            ' Closing here flushes the buffered text to the file. Clearing wFILE stops Finally
            ' from closing the writer again.
            sw.Close()
            wFILE = False
        Catch ex As System.Exception
            ' The original exception is kept as InnerException, and the message becomes "JY07046CV
            ' " followed by the original text.
            Throw New System.Exception("JY07046CV " & ex.Message, ex)
        Finally
            ' On the exception path the writer is still open and still holds the file. It has to
            ' be closed before the delete below can remove the file.
            If wFILE = True Then
                sw.Close()
            End If
            ' The file is deleted only when no data line was written, which covers an empty result
            ' and a failure before the first row. This also runs during an exception, so a failure
            ' after some rows keeps the partial file and still adds its count to JISCNT. Both
            ' sides of And are evaluated, and neither can fail.
            If wFILECNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is a running total kept on the class. This function only adds to it and
                ' never resets it.
                JISCNT = JISCNT + wFILECNT
            End If
            ' The reader is disposed after the writer is closed. It is skipped when the query
            ' never returned a reader.
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try
        ' This is reached only when the Try block completes without an exception, including the
        ' case where no rows matched and the file was deleted.
        JY07046CV = True

    End Function

End Class
