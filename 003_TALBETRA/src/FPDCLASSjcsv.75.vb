' Exports rows of table JISY08K7 to a Shift_JIS CSV file. JY070321CV builds a SELECT over key
' columns and J columns, filtered by year, prefecture code, category and either one insurer code
' or the SEL flag in 保険者マスタ. It then writes a quoted header line and one line per returned row, in
' year and insurer order. Each row takes its insurer name from 保険者マスタ through Refer and its year
' text from GetWareki2, and passes through CNM_CUT before it is written. A file that ends with no
' data rows is deleted; otherwise the row count is added to the class-level counter JISCNT, which
' several exports can share.
Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' g選択 picks the insurer filter: 0 matches only the code in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 matches every
    ''' insurer whose 保険者マスタ row has SEL=1. pPATH is overwritten. The caller only ever gets True,
    ''' including when nothing matched and the file was removed. Any failure raises an exception
    ''' instead of returning False.
    ''' </summary>
    Public Function JY070321CV(g選択 As Integer, ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a reader
        ' before it disposes it.
        Dim DR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLS As String = ""
        Dim W_TXT As String = ""

        ' True from the moment the writer opens until the normal path closes it. The Finally block
        ' uses it to close the writer only when an exception cut the normal path short.
        Dim boolFlag As Boolean = False
        ' Counts data lines written, not the header. In Finally, zero means the file is deleted,
        ' and any other value is added to JISCNT.
        Dim lngCOUNT As Integer = 0
        ' Every column gets a tb1_ alias, and the row builder reads values by those aliases. The
        ' column order here, the header order and the row order must stay the same, so adding or
        ' removing a J column takes an edit in all three places.
        SQLS = "SELECT "
        SQLS = SQLS & " tb1.TCD As tb1_TCD"
        SQLS = SQLS & ",tb1.NENDO As tb1_NENDO"
        SQLS = SQLS & ",tb1.HCD As tb1_HCD"
        ' J0001 is read back later as a decimal truncated to eight places, unlike most J columns,
        ' which are written as they come.
        SQLS = SQLS & ",tb1.J0001 As tb1_J0001"
        SQLS = SQLS & ",tb1.J0011 As tb1_J0011"
        SQLS = SQLS & ",tb1.J0012 As tb1_J0012"
        SQLS = SQLS & ",tb1.J0013 As tb1_J0013"
        SQLS = SQLS & ",tb1.J0015 As tb1_J0015"
        SQLS = SQLS & ",tb1.J0016 As tb1_J0016"
        SQLS = SQLS & ",tb1.J0017 As tb1_J0017"
        SQLS = SQLS & ",tb1.J0018 As tb1_J0018"
        SQLS = SQLS & ",tb1.J0019 As tb1_J0019"
        SQLS = SQLS & ",tb1.J0021 As tb1_J0021"
        SQLS = SQLS & ",tb1.J0022 As tb1_J0022"
        SQLS = SQLS & ",tb1.J0023 As tb1_J0023"
        SQLS = SQLS & ",tb1.J0025 As tb1_J0025"
        SQLS = SQLS & ",tb1.J0026 As tb1_J0026"
        SQLS = SQLS & ",tb1.J0027 As tb1_J0027"
        SQLS = SQLS & ",tb1.J0028 As tb1_J0028"
        SQLS = SQLS & ",tb1.J0029 As tb1_J0029"
        SQLS = SQLS & ",tb1.J0031 As tb1_J0031"
        SQLS = SQLS & ",tb1.J0032 As tb1_J0032"
        SQLS = SQLS & ",tb1.J0033 As tb1_J0033"
        SQLS = SQLS & ",tb1.J0035 As tb1_J0035"
        SQLS = SQLS & ",tb1.J0036 As tb1_J0036"
        SQLS = SQLS & ",tb1.J0037 As tb1_J0037"
        SQLS = SQLS & ",tb1.J0038 As tb1_J0038"
        SQLS = SQLS & ",tb1.J0039 As tb1_J0039"
        SQLS = SQLS & ",tb1.J0041 As tb1_J0041"
        SQLS = SQLS & ",tb1.J0042 As tb1_J0042"
        SQLS = SQLS & ",tb1.J0043 As tb1_J0043"
        SQLS = SQLS & ",tb1.J0045 As tb1_J0045"
        SQLS = SQLS & ",tb1.J0046 As tb1_J0046"
        SQLS = SQLS & ",tb1.J0047 As tb1_J0047"
        SQLS = SQLS & ",tb1.J0048 As tb1_J0048"
        SQLS = SQLS & ",tb1.J0049 As tb1_J0049"
        SQLS = SQLS & ",tb1.J0051 As tb1_J0051"
        SQLS = SQLS & ",tb1.J0052 As tb1_J0052"
        SQLS = SQLS & ",tb1.J0053 As tb1_J0053"
        SQLS = SQLS & ",tb1.J0055 As tb1_J0055"
        SQLS = SQLS & ",tb1.J0056 As tb1_J0056"
        SQLS = SQLS & ",tb1.J0057 As tb1_J0057"
        SQLS = SQLS & ",tb1.J0058 As tb1_J0058"
        SQLS = SQLS & ",tb1.J0059 As tb1_J0059"
        SQLS = SQLS & ",tb1.J0061 As tb1_J0061"
        SQLS = SQLS & ",tb1.J0062 As tb1_J0062"
        SQLS = SQLS & ",tb1.J0063 As tb1_J0063"
        SQLS = SQLS & ",tb1.J0071 As tb1_J0071"
        SQLS = SQLS & ",tb1.J0072 As tb1_J0072"
        SQLS = SQLS & ",tb1.J0073 As tb1_J0073"
        SQLS = SQLS & ",tb1.J0075 As tb1_J0075"
        SQLS = SQLS & ",tb1.J0076 As tb1_J0076"
        SQLS = SQLS & ",tb1.J0078 As tb1_J0078"
        SQLS = SQLS & ",tb1.J0079 As tb1_J0079"
        SQLS = SQLS & ",tb1.J0081 As tb1_J0081"
        SQLS = SQLS & ",tb1.J0082 As tb1_J0082"
        SQLS = SQLS & ",tb1.J0083 As tb1_J0083"
        SQLS = SQLS & ",tb1.J0085 As tb1_J0085"
        SQLS = SQLS & ",tb1.J0086 As tb1_J0086"
        SQLS = SQLS & ",tb1.J0088 As tb1_J0088"
        SQLS = SQLS & ",tb1.J0089 As tb1_J0089"
        SQLS = SQLS & ",tb1.J0091 As tb1_J0091"
        SQLS = SQLS & ",tb1.J0092 As tb1_J0092"
        SQLS = SQLS & ",tb1.J0093 As tb1_J0093"
        SQLS = SQLS & ",tb1.J0095 As tb1_J0095"
        SQLS = SQLS & ",tb1.J0096 As tb1_J0096"
        SQLS = SQLS & ",tb1.J0098 As tb1_J0098"
        SQLS = SQLS & ",tb1.J0099 As tb1_J0099"
        SQLS = SQLS & ",tb1.J0101 As tb1_J0101"
        SQLS = SQLS & ",tb1.J0102 As tb1_J0102"
        SQLS = SQLS & ",tb1.J0103 As tb1_J0103"
        SQLS = SQLS & ",tb1.J0105 As tb1_J0105"
        SQLS = SQLS & ",tb1.J0106 As tb1_J0106"
        SQLS = SQLS & ",tb1.J0108 As tb1_J0108"
        SQLS = SQLS & ",tb1.J0109 As tb1_J0109"
        SQLS = SQLS & ",tb1.J0111 As tb1_J0111"
        SQLS = SQLS & ",tb1.J0112 As tb1_J0112"
        SQLS = SQLS & ",tb1.J0113 As tb1_J0113"
        SQLS = SQLS & ",tb1.J0115 As tb1_J0115"
        SQLS = SQLS & ",tb1.J0116 As tb1_J0116"
        SQLS = SQLS & ",tb1.J0118 As tb1_J0118"
        SQLS = SQLS & ",tb1.J0119 As tb1_J0119"
        SQLS = SQLS & ",tb1.J0121 As tb1_J0121"
        SQLS = SQLS & ",tb1.J0122 As tb1_J0122"
        SQLS = SQLS & ",tb1.J0123 As tb1_J0123"
        SQLS = SQLS & ",tb1.J0131 As tb1_J0131"
        SQLS = SQLS & ",tb1.J0132 As tb1_J0132"
        SQLS = SQLS & ",tb1.J0133 As tb1_J0133"
        SQLS = SQLS & ",tb1.J0135 As tb1_J0135"
        SQLS = SQLS & ",tb1.J0136 As tb1_J0136"
        SQLS = SQLS & ",tb1.J0137 As tb1_J0137"
        SQLS = SQLS & ",tb1.J0138 As tb1_J0138"
        SQLS = SQLS & ",tb1.J0139 As tb1_J0139"
        SQLS = SQLS & ",tb1.J0141 As tb1_J0141"
        SQLS = SQLS & ",tb1.J0142 As tb1_J0142"
        SQLS = SQLS & ",tb1.J0143 As tb1_J0143"
        SQLS = SQLS & ",tb1.J0145 As tb1_J0145"
        SQLS = SQLS & ",tb1.J0146 As tb1_J0146"
        SQLS = SQLS & ",tb1.J0147 As tb1_J0147"
        SQLS = SQLS & ",tb1.J0148 As tb1_J0148"
        SQLS = SQLS & ",tb1.J0149 As tb1_J0149"
        SQLS = SQLS & ",tb1.J0151 As tb1_J0151"
        SQLS = SQLS & ",tb1.J0152 As tb1_J0152"
        SQLS = SQLS & ",tb1.J0161 As tb1_J0161"
        SQLS = SQLS & ",tb1.J0162 As tb1_J0162"
        SQLS = SQLS & ",tb1.J0163 As tb1_J0163"
        SQLS = SQLS & ",tb1.J0165 As tb1_J0165"
        SQLS = SQLS & ",tb1.J0166 As tb1_J0166"
        SQLS = SQLS & ",tb1.J0167 As tb1_J0167"
        SQLS = SQLS & ",tb1.J0168 As tb1_J0168"
        SQLS = SQLS & ",tb1.J0169 As tb1_J0169"
        SQLS = SQLS & ",tb1.J0171 As tb1_J0171"
        SQLS = SQLS & ",tb1.J0172 As tb1_J0172"
        SQLS = SQLS & ",tb1.J0173 As tb1_J0173"
        SQLS = SQLS & ",tb1.J0175 As tb1_J0175"
        SQLS = SQLS & ",tb1.J0176 As tb1_J0176"
        SQLS = SQLS & ",tb1.J0177 As tb1_J0177"
        SQLS = SQLS & ",tb1.J0178 As tb1_J0178"
        SQLS = SQLS & ",tb1.J0179 As tb1_J0179"
        SQLS = SQLS & ",tb1.J0181 As tb1_J0181"
        SQLS = SQLS & ",tb1.J0182 As tb1_J0182"
        SQLS = SQLS & ",tb1.J0191 As tb1_J0191"
        SQLS = SQLS & ",tb1.J0192 As tb1_J0192"
        ' J0193 is the last column and, like J0001, is later truncated to eight decimal places.
        SQLS = SQLS & ",tb1.J0193 As tb1_J0193"
        ' NENDO and KBN are compared as quoted strings with single quotes doubled, and TCD and HCD
        ' as numbers through Val, so "13" gives tb1.TCD=13 and non-numeric text gives 0. g選択 is
        ' written in as a literal, which turns one branch on. With g選択=0 and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ "301",
        ' the clause reduces to HCD=301. With g選択=1, the subquery must find SEL=1 for the row's
        ' TCD and HCD. Any other g選択 value makes both branches false, so no rows come back. HCD
        ' must also fall between 300 and 887.
        SQLS = SQLS & " from JISY08K7 As tb1 "

        '決算マスタのみ集計コードごとの絞込はしない
        SQLS = SQLS & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
            & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & " and " & " (" _
            & "(tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " and " & g選択 & "=0" _
            & " or " _
            & " (select SEL from 保険者マスタ where TCD=tb1.TCD" & " " _
            & " and " & " HCD=tb1.HCD" & ")=1" & " and " & g選択 & "=1" & ")" _
            & ") and tb1.HCD between 300 and 887 " _
            & " and " & " KBN = '" & Replace(g区分, "'", "''") & "'"

        ' Rows come out by year, then by insurer code. Since the filter fixes a single NENDO, this
        ' is in effect insurer-code order.
        SQLS = SQLS & " ORDER BY tb1.NENDO ASC" _
            & " , tb1.HCD ASC "

        ' Stays False only until the label at the end. An exception leaves the method before that
        ' label, and the normal path sets True there.
        JY070321CV = False

        ' The writer is opened outside Try. If pPATH cannot be opened, that exception leaves the
        ' method without the JY070321CV prefix and without running the Finally block. Passing
        ' False truncates any existing file. Code page 932 is Shift_JIS, which holds the Japanese
        ' header text and insurer names.
        Dim sw As New System.IO.StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))
        ' Set right after opening, so any exception from here on lets Finally close the writer.
        boolFlag = True
        Try

            ' The header is three fixed columns (year, insurer number, insurer name) followed by
            ' the J column names, each in double quotes. Its field count must match the data lines
            ' built below.
            W_TXT = ""
            W_TXT = W_TXT & """" & "年度" & """"
            W_TXT = W_TXT & "," & """" & "保険者番号" & """"
            W_TXT = W_TXT & "," & """" & "保険者名" & """"
            W_TXT = W_TXT & "," & """" & "J0001" & """"
            W_TXT = W_TXT & "," & """" & "J0011" & """"
            W_TXT = W_TXT & "," & """" & "J0012" & """"
            W_TXT = W_TXT & "," & """" & "J0013" & """"
            W_TXT = W_TXT & "," & """" & "J0015" & """"
            W_TXT = W_TXT & "," & """" & "J0016" & """"
            W_TXT = W_TXT & "," & """" & "J0017" & """"
            W_TXT = W_TXT & "," & """" & "J0018" & """"
            W_TXT = W_TXT & "," & """" & "J0019" & """"
            W_TXT = W_TXT & "," & """" & "J0021" & """"
            W_TXT = W_TXT & "," & """" & "J0022" & """"
            W_TXT = W_TXT & "," & """" & "J0023" & """"
            W_TXT = W_TXT & "," & """" & "J0025" & """"
            W_TXT = W_TXT & "," & """" & "J0026" & """"
            W_TXT = W_TXT & "," & """" & "J0027" & """"
            W_TXT = W_TXT & "," & """" & "J0028" & """"
            W_TXT = W_TXT & "," & """" & "J0029" & """"
            W_TXT = W_TXT & "," & """" & "J0031" & """"
            W_TXT = W_TXT & "," & """" & "J0032" & """"
            W_TXT = W_TXT & "," & """" & "J0033" & """"
            W_TXT = W_TXT & "," & """" & "J0035" & """"
            W_TXT = W_TXT & "," & """" & "J0036" & """"
            W_TXT = W_TXT & "," & """" & "J0037" & """"
            W_TXT = W_TXT & "," & """" & "J0038" & """"
            W_TXT = W_TXT & "," & """" & "J0039" & """"
            W_TXT = W_TXT & "," & """" & "J0041" & """"
            W_TXT = W_TXT & "," & """" & "J0042" & """"
            W_TXT = W_TXT & "," & """" & "J0043" & """"
            W_TXT = W_TXT & "," & """" & "J0045" & """"
            W_TXT = W_TXT & "," & """" & "J0046" & """"
            W_TXT = W_TXT & "," & """" & "J0047" & """"
            W_TXT = W_TXT & "," & """" & "J0048" & """"
            W_TXT = W_TXT & "," & """" & "J0049" & """"
            W_TXT = W_TXT & "," & """" & "J0051" & """"
            W_TXT = W_TXT & "," & """" & "J0052" & """"
            W_TXT = W_TXT & "," & """" & "J0053" & """"
            W_TXT = W_TXT & "," & """" & "J0055" & """"
            W_TXT = W_TXT & "," & """" & "J0056" & """"
            W_TXT = W_TXT & "," & """" & "J0057" & """"
            W_TXT = W_TXT & "," & """" & "J0058" & """"
            W_TXT = W_TXT & "," & """" & "J0059" & """"
            W_TXT = W_TXT & "," & """" & "J0061" & """"
            W_TXT = W_TXT & "," & """" & "J0062" & """"
            W_TXT = W_TXT & "," & """" & "J0063" & """"
            W_TXT = W_TXT & "," & """" & "J0071" & """"
            W_TXT = W_TXT & "," & """" & "J0072" & """"
            W_TXT = W_TXT & "," & """" & "J0073" & """"
            W_TXT = W_TXT & "," & """" & "J0075" & """"
            W_TXT = W_TXT & "," & """" & "J0076" & """"
            W_TXT = W_TXT & "," & """" & "J0078" & """"
            W_TXT = W_TXT & "," & """" & "J0079" & """"
            W_TXT = W_TXT & "," & """" & "J0081" & """"
            W_TXT = W_TXT & "," & """" & "J0082" & """"
            W_TXT = W_TXT & "," & """" & "J0083" & """"
            W_TXT = W_TXT & "," & """" & "J0085" & """"
            W_TXT = W_TXT & "," & """" & "J0086" & """"
            W_TXT = W_TXT & "," & """" & "J0088" & """"
            W_TXT = W_TXT & "," & """" & "J0089" & """"
            W_TXT = W_TXT & "," & """" & "J0091" & """"
            W_TXT = W_TXT & "," & """" & "J0092" & """"
            W_TXT = W_TXT & "," & """" & "J0093" & """"
            W_TXT = W_TXT & "," & """" & "J0095" & """"
            W_TXT = W_TXT & "," & """" & "J0096" & """"
            W_TXT = W_TXT & "," & """" & "J0098" & """"
            W_TXT = W_TXT & "," & """" & "J0099" & """"
            W_TXT = W_TXT & "," & """" & "J0101" & """"
            W_TXT = W_TXT & "," & """" & "J0102" & """"
            W_TXT = W_TXT & "," & """" & "J0103" & """"
            W_TXT = W_TXT & "," & """" & "J0105" & """"
            W_TXT = W_TXT & "," & """" & "J0106" & """"
            W_TXT = W_TXT & "," & """" & "J0108" & """"
            W_TXT = W_TXT & "," & """" & "J0109" & """"
            W_TXT = W_TXT & "," & """" & "J0111" & """"
            W_TXT = W_TXT & "," & """" & "J0112" & """"
            W_TXT = W_TXT & "," & """" & "J0113" & """"
            W_TXT = W_TXT & "," & """" & "J0115" & """"
            W_TXT = W_TXT & "," & """" & "J0116" & """"
            W_TXT = W_TXT & "," & """" & "J0118" & """"
            W_TXT = W_TXT & "," & """" & "J0119" & """"
            W_TXT = W_TXT & "," & """" & "J0121" & """"
            W_TXT = W_TXT & "," & """" & "J0122" & """"
            W_TXT = W_TXT & "," & """" & "J0123" & """"
            W_TXT = W_TXT & "," & """" & "J0131" & """"
            W_TXT = W_TXT & "," & """" & "J0132" & """"
            W_TXT = W_TXT & "," & """" & "J0133" & """"
            W_TXT = W_TXT & "," & """" & "J0135" & """"
            W_TXT = W_TXT & "," & """" & "J0136" & """"
            W_TXT = W_TXT & "," & """" & "J0137" & """"
            W_TXT = W_TXT & "," & """" & "J0138" & """"
            W_TXT = W_TXT & "," & """" & "J0139" & """"
            W_TXT = W_TXT & "," & """" & "J0141" & """"
            W_TXT = W_TXT & "," & """" & "J0142" & """"
            W_TXT = W_TXT & "," & """" & "J0143" & """"
            W_TXT = W_TXT & "," & """" & "J0145" & """"
            W_TXT = W_TXT & "," & """" & "J0146" & """"
            W_TXT = W_TXT & "," & """" & "J0147" & """"
            W_TXT = W_TXT & "," & """" & "J0148" & """"
            W_TXT = W_TXT & "," & """" & "J0149" & """"
            W_TXT = W_TXT & "," & """" & "J0151" & """"
            W_TXT = W_TXT & "," & """" & "J0152" & """"
            W_TXT = W_TXT & "," & """" & "J0161" & """"
            W_TXT = W_TXT & "," & """" & "J0162" & """"
            W_TXT = W_TXT & "," & """" & "J0163" & """"
            W_TXT = W_TXT & "," & """" & "J0165" & """"
            W_TXT = W_TXT & "," & """" & "J0166" & """"
            W_TXT = W_TXT & "," & """" & "J0167" & """"
            W_TXT = W_TXT & "," & """" & "J0168" & """"
            W_TXT = W_TXT & "," & """" & "J0169" & """"
            W_TXT = W_TXT & "," & """" & "J0171" & """"
            W_TXT = W_TXT & "," & """" & "J0172" & """"
            W_TXT = W_TXT & "," & """" & "J0173" & """"
            W_TXT = W_TXT & "," & """" & "J0175" & """"
            W_TXT = W_TXT & "," & """" & "J0176" & """"
            W_TXT = W_TXT & "," & """" & "J0177" & """"
            W_TXT = W_TXT & "," & """" & "J0178" & """"
            W_TXT = W_TXT & "," & """" & "J0179" & """"
            W_TXT = W_TXT & "," & """" & "J0181" & """"
            W_TXT = W_TXT & "," & """" & "J0182" & """"
            W_TXT = W_TXT & "," & """" & "J0191" & """"
            W_TXT = W_TXT & "," & """" & "J0192" & """"
            W_TXT = W_TXT & "," & """" & "J0193" & """"
            ' The header is written before the query runs, so the file exists even when no rows
            ' match. In that case Finally deletes it because lngCOUNT is still 0.
            sw.WriteLine(W_TXT)

            ' The reader is kept in DR so the Finally block can dispose it whether or not the loop
            ' finishes.
            DR = DBJ.ExecuteSql2(SQLS, -1)

            ' When the query returns nothing, the loop is skipped and lngCOUNT stays 0, which
            ' leads to the header-only file being deleted.
            If DR.HasRows = True Then
                While DR.Read

                    ' Each record is rebuilt from an empty string. The fields go in the same order
                    ' as the header: year, insurer number, name, then the J columns.
                    W_TXT = ""
                    ' The year column is the result of GetWareki2 for NENDO with format ggJJ年度,
                    ' wrapped in double quotes.
                    W_TXT = W_TXT & """" & GetWareki2(DR("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer number goes through Val and is written unquoted with format
                    ' "000", which pads to at least three digits. Under the 300 to 887 filter, 305
                    ' prints as 305.
                    W_TXT = W_TXT & "," & Val(DR("tb1_HCD")).ToString("000")
                    ' The name is looked up by TCD and HCD in 保険者マスタ, with the same lookup done
                    ' once for the test and once for the value. Embedded double quotes are
                    ' doubled, so A"B becomes "A""B". An empty result gives an empty, unquoted
                    ' field, so the column count does not change.
                    W_TXT = W_TXT & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")), """", """""") & """", "")
                    ' The value is multiplied by 10^8, cut with Fix, then divided back, so it is
                    ' truncated toward zero rather than rounded. 1.234567899 becomes 123456789.9,
                    ' then 123456789, then "1.23456789". -0.123456789 gives "-0.12345678".
                    W_TXT = W_TXT & "," & (Fix(Decimal.Parse(DR("tb1_J0001")) * 100000000D) / 100000000D).ToString("0.00000000")
                    ' From here the J columns are written in their default string form, unquoted
                    ' and without formatting.
                    W_TXT = W_TXT & "," & DR("tb1_J0011")
                    W_TXT = W_TXT & "," & DR("tb1_J0012")
                    W_TXT = W_TXT & "," & DR("tb1_J0013")
                    W_TXT = W_TXT & "," & DR("tb1_J0015")
                    W_TXT = W_TXT & "," & DR("tb1_J0016")
                    W_TXT = W_TXT & "," & DR("tb1_J0017")
                    W_TXT = W_TXT & "," & DR("tb1_J0018")
                    W_TXT = W_TXT & "," & DR("tb1_J0019")
                    W_TXT = W_TXT & "," & DR("tb1_J0021")
                    W_TXT = W_TXT & "," & DR("tb1_J0022")
                    W_TXT = W_TXT & "," & DR("tb1_J0023")
                    W_TXT = W_TXT & "," & DR("tb1_J0025")
                    W_TXT = W_TXT & "," & DR("tb1_J0026")
                    W_TXT = W_TXT & "," & DR("tb1_J0027")
                    W_TXT = W_TXT & "," & DR("tb1_J0028")
                    W_TXT = W_TXT & "," & DR("tb1_J0029")
                    W_TXT = W_TXT & "," & DR("tb1_J0031")
                    W_TXT = W_TXT & "," & DR("tb1_J0032")
                    W_TXT = W_TXT & "," & DR("tb1_J0033")
                    W_TXT = W_TXT & "," & DR("tb1_J0035")
                    W_TXT = W_TXT & "," & DR("tb1_J0036")
                    W_TXT = W_TXT & "," & DR("tb1_J0037")
                    W_TXT = W_TXT & "," & DR("tb1_J0038")
                    W_TXT = W_TXT & "," & DR("tb1_J0039")
                    W_TXT = W_TXT & "," & DR("tb1_J0041")
                    W_TXT = W_TXT & "," & DR("tb1_J0042")
                    W_TXT = W_TXT & "," & DR("tb1_J0043")
                    W_TXT = W_TXT & "," & DR("tb1_J0045")
                    W_TXT = W_TXT & "," & DR("tb1_J0046")
                    W_TXT = W_TXT & "," & DR("tb1_J0047")
                    W_TXT = W_TXT & "," & DR("tb1_J0048")
                    W_TXT = W_TXT & "," & DR("tb1_J0049")
                    W_TXT = W_TXT & "," & DR("tb1_J0051")
                    W_TXT = W_TXT & "," & DR("tb1_J0052")
                    W_TXT = W_TXT & "," & DR("tb1_J0053")
                    W_TXT = W_TXT & "," & DR("tb1_J0055")
                    W_TXT = W_TXT & "," & DR("tb1_J0056")
                    W_TXT = W_TXT & "," & DR("tb1_J0057")
                    W_TXT = W_TXT & "," & DR("tb1_J0058")
                    W_TXT = W_TXT & "," & DR("tb1_J0059")
                    W_TXT = W_TXT & "," & DR("tb1_J0061")
                    W_TXT = W_TXT & "," & DR("tb1_J0062")
                    W_TXT = W_TXT & "," & DR("tb1_J0063")
                    W_TXT = W_TXT & "," & DR("tb1_J0071")
                    W_TXT = W_TXT & "," & DR("tb1_J0072")
                    W_TXT = W_TXT & "," & DR("tb1_J0073")
                    W_TXT = W_TXT & "," & DR("tb1_J0075")
                    W_TXT = W_TXT & "," & DR("tb1_J0076")
                    W_TXT = W_TXT & "," & DR("tb1_J0078")
                    W_TXT = W_TXT & "," & DR("tb1_J0079")
                    W_TXT = W_TXT & "," & DR("tb1_J0081")
                    W_TXT = W_TXT & "," & DR("tb1_J0082")
                    W_TXT = W_TXT & "," & DR("tb1_J0083")
                    W_TXT = W_TXT & "," & DR("tb1_J0085")
                    W_TXT = W_TXT & "," & DR("tb1_J0086")
                    W_TXT = W_TXT & "," & DR("tb1_J0088")
                    W_TXT = W_TXT & "," & DR("tb1_J0089")
                    W_TXT = W_TXT & "," & DR("tb1_J0091")
                    W_TXT = W_TXT & "," & DR("tb1_J0092")
                    W_TXT = W_TXT & "," & DR("tb1_J0093")
                    W_TXT = W_TXT & "," & DR("tb1_J0095")
                    W_TXT = W_TXT & "," & DR("tb1_J0096")
                    W_TXT = W_TXT & "," & DR("tb1_J0098")
                    W_TXT = W_TXT & "," & DR("tb1_J0099")
                    W_TXT = W_TXT & "," & DR("tb1_J0101")
                    W_TXT = W_TXT & "," & DR("tb1_J0102")
                    W_TXT = W_TXT & "," & DR("tb1_J0103")
                    W_TXT = W_TXT & "," & DR("tb1_J0105")
                    W_TXT = W_TXT & "," & DR("tb1_J0106")
                    W_TXT = W_TXT & "," & DR("tb1_J0108")
                    W_TXT = W_TXT & "," & DR("tb1_J0109")
                    W_TXT = W_TXT & "," & DR("tb1_J0111")
                    W_TXT = W_TXT & "," & DR("tb1_J0112")
                    W_TXT = W_TXT & "," & DR("tb1_J0113")
                    W_TXT = W_TXT & "," & DR("tb1_J0115")
                    W_TXT = W_TXT & "," & DR("tb1_J0116")
                    W_TXT = W_TXT & "," & DR("tb1_J0118")
                    W_TXT = W_TXT & "," & DR("tb1_J0119")
                    W_TXT = W_TXT & "," & DR("tb1_J0121")
                    W_TXT = W_TXT & "," & DR("tb1_J0122")
                    W_TXT = W_TXT & "," & DR("tb1_J0123")
                    W_TXT = W_TXT & "," & DR("tb1_J0131")
                    W_TXT = W_TXT & "," & DR("tb1_J0132")
                    W_TXT = W_TXT & "," & DR("tb1_J0133")
                    W_TXT = W_TXT & "," & DR("tb1_J0135")
                    W_TXT = W_TXT & "," & DR("tb1_J0136")
                    W_TXT = W_TXT & "," & DR("tb1_J0137")
                    W_TXT = W_TXT & "," & DR("tb1_J0138")
                    W_TXT = W_TXT & "," & DR("tb1_J0139")
                    W_TXT = W_TXT & "," & DR("tb1_J0141")
                    W_TXT = W_TXT & "," & DR("tb1_J0142")
                    W_TXT = W_TXT & "," & DR("tb1_J0143")
                    W_TXT = W_TXT & "," & DR("tb1_J0145")
                    W_TXT = W_TXT & "," & DR("tb1_J0146")
                    W_TXT = W_TXT & "," & DR("tb1_J0147")
                    W_TXT = W_TXT & "," & DR("tb1_J0148")
                    W_TXT = W_TXT & "," & DR("tb1_J0149")
                    W_TXT = W_TXT & "," & DR("tb1_J0151")
                    W_TXT = W_TXT & "," & DR("tb1_J0152")
                    W_TXT = W_TXT & "," & DR("tb1_J0161")
                    W_TXT = W_TXT & "," & DR("tb1_J0162")
                    W_TXT = W_TXT & "," & DR("tb1_J0163")
                    W_TXT = W_TXT & "," & DR("tb1_J0165")
                    W_TXT = W_TXT & "," & DR("tb1_J0166")
                    W_TXT = W_TXT & "," & DR("tb1_J0167")
                    W_TXT = W_TXT & "," & DR("tb1_J0168")
                    W_TXT = W_TXT & "," & DR("tb1_J0169")
                    W_TXT = W_TXT & "," & DR("tb1_J0171")
                    W_TXT = W_TXT & "," & DR("tb1_J0172")
                    W_TXT = W_TXT & "," & DR("tb1_J0173")
                    W_TXT = W_TXT & "," & DR("tb1_J0175")
                    W_TXT = W_TXT & "," & DR("tb1_J0176")
                    W_TXT = W_TXT & "," & DR("tb1_J0177")
                    W_TXT = W_TXT & "," & DR("tb1_J0178")
                    W_TXT = W_TXT & "," & DR("tb1_J0179")
                    W_TXT = W_TXT & "," & DR("tb1_J0181")
                    W_TXT = W_TXT & "," & DR("tb1_J0182")
                    W_TXT = W_TXT & "," & DR("tb1_J0191")
                    W_TXT = W_TXT & "," & DR("tb1_J0192")
                    ' The last field uses the same eight-place truncation as J0001, and no
                    ' trailing comma follows it.
                    W_TXT = W_TXT & "," & (Fix(Decimal.Parse(DR("tb1_J0193")) * 100000000D) / 100000000D).ToString("0.00000000")
                    ' Only data lines go through CNM_CUT; the header was written as built. The
                    ' count is raised after the write, so it reflects lines actually passed to the
                    ' writer.
                    sw.WriteLine(CNM_CUT(W_TXT))
                    lngCOUNT += 1
                End While
            End If
            ' On the normal path the file is closed here, before Finally checks whether it should
            ' be deleted.
            sw.Close()

            ' Cleared after the close so that Finally does not close the writer a second time.
            boolFlag = False
            ' Jumps to the label after End Try. The Finally block still runs before control
            ' reaches it.
            GoTo Processing_End
        Catch ex As Exception
            Throw New Exception("JY070321CV " & ex.Message, ex)
        Finally
            ' Runs only when an exception left the writer open, so the file handle is released
            ' before the deletion check.
            If boolFlag Then sw.Close()
            ' The file is removed when no data lines were written. This covers an empty result and
            ' also a failure before the first row. The existence check avoids calling Delete on a
            ' missing path.
            If ((lngCOUNT = 0) And (System.IO.File.Exists(pPATH) = True)) Then
                System.IO.File.Delete(pPATH)
            Else
                ' Even when an exception ends the loop after some rows, the partial file is kept
                ' and its row count is still added to JISCNT.
                JISCNT += lngCOUNT
            End If
            ' The reader is disposed last, after the file has been closed and either deleted or
            ' counted.
            If DR IsNot Nothing Then DR.Dispose()
        End Try
' Reached only through the GoTo on the normal path. An exception thrown from Catch leaves the
' method before this point.
Processing_End:
        ' True is returned whether or not any rows were exported. Callers that need to know must
        ' check JISCNT or whether the file exists.
        JY070321CV = True
    End Function

End Class
