' Exports rows from table JISY0814 to a CSV file for one year and one TCD, limited to a single HCD
' or to every HCD flagged in 保険者マスタ, as g選択 selects. JY07041CV builds the SELECT text, opens the
' output file, writes a fixed header line, then reads the results through DBJ.ExecuteSql2 and
' writes one comma-separated line per row. The J column list appears three times: in the SELECT,
' in the header and in the row builder. The three must stay in the same order for the columns to
' line up. On a normal return the file is kept and its data-line count is added to JISCNT, unless
' no data line was written, in which case the file is deleted.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv


    ''' <summary>
    ''' 事業	・事業番号=07
    ''' -----------------------------------------------
    ''' 入力	・計画コード=041
    ''' -----------------------------------------------
    ''' 出力	CSV
    ''' -----------------------------------------------
    ''' 機能・処理名 - JY07041   地域支援事業費等集計CSV出力
    ''' </summary>
    ''' <param name="g選択"></param>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <param name="pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    Public Function JY07041CV(
                               ByVal g選択 As Integer,
                               ByVal pPATH As String,
                               ByVal pﾈﾝﾄﾞ As String,
                               ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
                                ) As Boolean

        ' R holds the reader returned by DBJ.ExecuteSql2. It starts as Nothing so the Finally
        ' block can tell whether a query ever returned a reader before disposing it.
        Dim R As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        ' W is the line buffer for one data row; it is reset at the start of each pass through the
        ' loop.
        Dim W As String = ""
        ' 出力有 is True only while the StreamWriter is open and has not yet been closed on the
        ' normal path. This lets Finally close it exactly once when an exception cuts the loop
        ' short.
        Dim 出力有 As Boolean = False
        ' c_cnt counts data lines written, not including the header. Finally uses it both to
        ' decide whether the file is deleted and to know how much to add to JISCNT.
        Dim c_cnt As Integer = 0

        ' Each column gets an alias with a tb1_ prefix, and the row builder reads values by those
        ' aliases. Adding or renaming a J column here therefore needs the matching alias in R.Item
        ' and a matching header field, at the same position.
        SQLSTR = "SELECT "
        SQLSTR = SQLSTR & " tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.HCD As tb1_HCD"

        SQLSTR = SQLSTR & ",tb1.J0001 As tb1_J0001"
        SQLSTR = SQLSTR & ",tb1.J0011 As tb1_J0011"
        SQLSTR = SQLSTR & ",tb1.J0012 As tb1_J0012"
        SQLSTR = SQLSTR & ",tb1.J0013 As tb1_J0013"
        SQLSTR = SQLSTR & ",tb1.J0015 As tb1_J0015"
        SQLSTR = SQLSTR & ",tb1.J0016 As tb1_J0016"
        SQLSTR = SQLSTR & ",tb1.J0017 As tb1_J0017"
        SQLSTR = SQLSTR & ",tb1.J0018 As tb1_J0018"
        SQLSTR = SQLSTR & ",tb1.J0019 As tb1_J0019"
        SQLSTR = SQLSTR & ",tb1.J0021 As tb1_J0021"
        SQLSTR = SQLSTR & ",tb1.J0022 As tb1_J0022"
        SQLSTR = SQLSTR & ",tb1.J0023 As tb1_J0023"
        SQLSTR = SQLSTR & ",tb1.J0025 As tb1_J0025"
        SQLSTR = SQLSTR & ",tb1.J0026 As tb1_J0026"
        SQLSTR = SQLSTR & ",tb1.J0027 As tb1_J0027"
        SQLSTR = SQLSTR & ",tb1.J0028 As tb1_J0028"
        SQLSTR = SQLSTR & ",tb1.J0029 As tb1_J0029"
        SQLSTR = SQLSTR & ",tb1.J0031 As tb1_J0031"
        SQLSTR = SQLSTR & ",tb1.J0032 As tb1_J0032"
        SQLSTR = SQLSTR & ",tb1.J0033 As tb1_J0033"
        SQLSTR = SQLSTR & ",tb1.J0035 As tb1_J0035"
        SQLSTR = SQLSTR & ",tb1.J0036 As tb1_J0036"
        SQLSTR = SQLSTR & ",tb1.J0037 As tb1_J0037"
        SQLSTR = SQLSTR & ",tb1.J0038 As tb1_J0038"
        SQLSTR = SQLSTR & ",tb1.J0039 As tb1_J0039"
        SQLSTR = SQLSTR & ",tb1.J0041 As tb1_J0041"
        SQLSTR = SQLSTR & ",tb1.J0042 As tb1_J0042"
        SQLSTR = SQLSTR & ",tb1.J0043 As tb1_J0043"
        SQLSTR = SQLSTR & ",tb1.J0045 As tb1_J0045"
        SQLSTR = SQLSTR & ",tb1.J0046 As tb1_J0046"
        SQLSTR = SQLSTR & ",tb1.J0047 As tb1_J0047"
        SQLSTR = SQLSTR & ",tb1.J0048 As tb1_J0048"
        SQLSTR = SQLSTR & ",tb1.J0049 As tb1_J0049"
        SQLSTR = SQLSTR & ",tb1.J0051 As tb1_J0051"
        SQLSTR = SQLSTR & ",tb1.J0052 As tb1_J0052"
        SQLSTR = SQLSTR & ",tb1.J0053 As tb1_J0053"
        SQLSTR = SQLSTR & ",tb1.J0055 As tb1_J0055"
        SQLSTR = SQLSTR & ",tb1.J0056 As tb1_J0056"
        SQLSTR = SQLSTR & ",tb1.J0057 As tb1_J0057"
        SQLSTR = SQLSTR & ",tb1.J0058 As tb1_J0058"
        SQLSTR = SQLSTR & ",tb1.J0059 As tb1_J0059"
        SQLSTR = SQLSTR & ",tb1.J0061 As tb1_J0061"
        SQLSTR = SQLSTR & ",tb1.J0062 As tb1_J0062"
        SQLSTR = SQLSTR & ",tb1.J0063 As tb1_J0063"
        SQLSTR = SQLSTR & ",tb1.J0071 As tb1_J0071"
        SQLSTR = SQLSTR & ",tb1.J0072 As tb1_J0072"
        SQLSTR = SQLSTR & ",tb1.J0073 As tb1_J0073"
        SQLSTR = SQLSTR & ",tb1.J0075 As tb1_J0075"
        SQLSTR = SQLSTR & ",tb1.J0076 As tb1_J0076"
        SQLSTR = SQLSTR & ",tb1.J0078 As tb1_J0078"
        SQLSTR = SQLSTR & ",tb1.J0079 As tb1_J0079"
        SQLSTR = SQLSTR & ",tb1.J0081 As tb1_J0081"
        SQLSTR = SQLSTR & ",tb1.J0082 As tb1_J0082"
        SQLSTR = SQLSTR & ",tb1.J0083 As tb1_J0083"
        SQLSTR = SQLSTR & ",tb1.J0085 As tb1_J0085"
        SQLSTR = SQLSTR & ",tb1.J0086 As tb1_J0086"
        SQLSTR = SQLSTR & ",tb1.J0088 As tb1_J0088"
        SQLSTR = SQLSTR & ",tb1.J0089 As tb1_J0089"
        SQLSTR = SQLSTR & ",tb1.J0091 As tb1_J0091"
        SQLSTR = SQLSTR & ",tb1.J0092 As tb1_J0092"
        SQLSTR = SQLSTR & ",tb1.J0093 As tb1_J0093"
        SQLSTR = SQLSTR & ",tb1.J0095 As tb1_J0095"
        SQLSTR = SQLSTR & ",tb1.J0096 As tb1_J0096"
        SQLSTR = SQLSTR & ",tb1.J0098 As tb1_J0098"
        SQLSTR = SQLSTR & ",tb1.J0099 As tb1_J0099"
        SQLSTR = SQLSTR & ",tb1.J0101 As tb1_J0101"
        SQLSTR = SQLSTR & ",tb1.J0102 As tb1_J0102"
        SQLSTR = SQLSTR & ",tb1.J0103 As tb1_J0103"
        SQLSTR = SQLSTR & ",tb1.J0105 As tb1_J0105"
        SQLSTR = SQLSTR & ",tb1.J0106 As tb1_J0106"
        SQLSTR = SQLSTR & ",tb1.J0108 As tb1_J0108"
        SQLSTR = SQLSTR & ",tb1.J0109 As tb1_J0109"
        SQLSTR = SQLSTR & ",tb1.J0111 As tb1_J0111"
        SQLSTR = SQLSTR & ",tb1.J0112 As tb1_J0112"
        SQLSTR = SQLSTR & ",tb1.J0113 As tb1_J0113"
        SQLSTR = SQLSTR & ",tb1.J0115 As tb1_J0115"
        SQLSTR = SQLSTR & ",tb1.J0116 As tb1_J0116"
        SQLSTR = SQLSTR & ",tb1.J0118 As tb1_J0118"
        SQLSTR = SQLSTR & ",tb1.J0119 As tb1_J0119"
        SQLSTR = SQLSTR & ",tb1.J0121 As tb1_J0121"
        SQLSTR = SQLSTR & ",tb1.J0122 As tb1_J0122"
        SQLSTR = SQLSTR & ",tb1.J0123 As tb1_J0123"
        SQLSTR = SQLSTR & ",tb1.J0131 As tb1_J0131"
        SQLSTR = SQLSTR & ",tb1.J0132 As tb1_J0132"
        SQLSTR = SQLSTR & ",tb1.J0133 As tb1_J0133"
        SQLSTR = SQLSTR & ",tb1.J0135 As tb1_J0135"
        SQLSTR = SQLSTR & ",tb1.J0136 As tb1_J0136"
        SQLSTR = SQLSTR & ",tb1.J0137 As tb1_J0137"
        SQLSTR = SQLSTR & ",tb1.J0138 As tb1_J0138"
        SQLSTR = SQLSTR & ",tb1.J0139 As tb1_J0139"
        SQLSTR = SQLSTR & ",tb1.J0141 As tb1_J0141"
        SQLSTR = SQLSTR & ",tb1.J0142 As tb1_J0142"
        SQLSTR = SQLSTR & ",tb1.J0143 As tb1_J0143"
        SQLSTR = SQLSTR & ",tb1.J0145 As tb1_J0145"
        SQLSTR = SQLSTR & ",tb1.J0146 As tb1_J0146"
        SQLSTR = SQLSTR & ",tb1.J0147 As tb1_J0147"
        SQLSTR = SQLSTR & ",tb1.J0148 As tb1_J0148"
        SQLSTR = SQLSTR & ",tb1.J0149 As tb1_J0149"
        SQLSTR = SQLSTR & ",tb1.J0151 As tb1_J0151"
        SQLSTR = SQLSTR & ",tb1.J0152 As tb1_J0152"
        SQLSTR = SQLSTR & ",tb1.J0161 As tb1_J0161"
        SQLSTR = SQLSTR & ",tb1.J0162 As tb1_J0162"
        SQLSTR = SQLSTR & ",tb1.J0163 As tb1_J0163"
        SQLSTR = SQLSTR & ",tb1.J0165 As tb1_J0165"
        SQLSTR = SQLSTR & ",tb1.J0166 As tb1_J0166"
        SQLSTR = SQLSTR & ",tb1.J0167 As tb1_J0167"
        SQLSTR = SQLSTR & ",tb1.J0168 As tb1_J0168"
        SQLSTR = SQLSTR & ",tb1.J0169 As tb1_J0169"
        SQLSTR = SQLSTR & ",tb1.J0171 As tb1_J0171"
        SQLSTR = SQLSTR & ",tb1.J0172 As tb1_J0172"
        SQLSTR = SQLSTR & ",tb1.J0173 As tb1_J0173"
        SQLSTR = SQLSTR & ",tb1.J0175 As tb1_J0175"
        SQLSTR = SQLSTR & ",tb1.J0176 As tb1_J0176"
        SQLSTR = SQLSTR & ",tb1.J0177 As tb1_J0177"
        SQLSTR = SQLSTR & ",tb1.J0178 As tb1_J0178"
        SQLSTR = SQLSTR & ",tb1.J0179 As tb1_J0179"
        SQLSTR = SQLSTR & ",tb1.J0181 As tb1_J0181"
        SQLSTR = SQLSTR & ",tb1.J0182 As tb1_J0182"
        SQLSTR = SQLSTR & ",tb1.J0191 As tb1_J0191"
        SQLSTR = SQLSTR & ",tb1.J0192 As tb1_J0192"
        SQLSTR = SQLSTR & ",tb1.J0193 As tb1_J0193"


        SQLSTR = SQLSTR & " from JISY0814 As tb1 "


        ' The year is compared as a quoted string. Doubling any single quote keeps the literal
        ' closed: an input O'X becomes 'O''X'.
        SQLSTR = SQLSTR & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "

        ' TCD is compared as a number. Val takes the leading numeric part of the text, so "13"
        ' gives 13, and an empty or non-numeric value gives 0.
        SQLSTR = SQLSTR & " and " _
                        & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "

        ' SQL AND binds tighter than OR, so this reads as (HCD equals the given number AND g選択=0)
        ' OR (the 保険者マスタ SEL for this TCD/HCD is 1 AND g選択=1). With g選択=0 and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ "012",
        ' the text becomes tb1.HCD=12 and 0=0, selecting one HCD. With g選択=1 the HCD argument is
        ' ignored and every HCD whose SEL is 1 qualifies. Any other g選択 value makes both branches
        ' false and yields no rows.
        SQLSTR = SQLSTR & " and " _
                        & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 or " _
                        & " (select SEL from 保険者マスタ" _
                        & " where TCD=tb1.TCD " _
                        & " and  HCD=tb1.HCD)=1 " _
                        & " and  " & g選択 & "=1)) "

        ' The bounds are numeric literals, so 001 is simply 1. HCD values outside 1 to 887 are
        ' excluded even when the condition above would select them.
        SQLSTR = SQLSTR & "and tb1.HCD between 001 and 887 "

        ' Ordering by year and then HCD fixes the line order of the CSV. With a single year per
        ' call, the lines come out in HCD order.
        SQLSTR = SQLSTR & " ORDER BY " _
                        & "tb1.NENDO ASC , " _
                        & "tb1.HCD ASC " _
                        & ""

        ' The function name serves as its return value. It stays False until the Try block
        ' completes, but every caught exception is rethrown, so a normal return always yields
        ' True. That includes the case where no rows were found and the file was deleted.
        JY07041CV = False

        ' Code page 932 is used for every line written, so the header and the data text share one
        ' encoding.
        Dim ENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is overwritten. The writer is created
        ' before the Try, so a failure to open the path propagates without the JY07041CV prefix
        ' and without the Finally cleanup.
        Dim sw As New System.IO.StreamWriter(pPATH, False, ENC)

        出力有 = True

        Try

            ' WORK1 collects the header line. Each field is wrapped in double quotes (the
            ' four-quote literal is one quote character) and joined by commas.
            Dim WORK1 As String = ""

            WORK1 = ""
            ' The first three header fields label the three computed columns that start every data
            ' line. The J headers that follow are the column names without the tb1_ alias prefix.
            WORK1 = WORK1 & """" & "年度" & """"
            WORK1 = WORK1 & "," & """" & "保険者番号" & """"
            WORK1 = WORK1 & "," & """" & "保険者名" & """"

            WORK1 = WORK1 & "," & """" & "J0001" & """"
            WORK1 = WORK1 & "," & """" & "J0011" & """"
            WORK1 = WORK1 & "," & """" & "J0012" & """"
            WORK1 = WORK1 & "," & """" & "J0013" & """"
            WORK1 = WORK1 & "," & """" & "J0015" & """"
            WORK1 = WORK1 & "," & """" & "J0016" & """"
            WORK1 = WORK1 & "," & """" & "J0017" & """"
            WORK1 = WORK1 & "," & """" & "J0018" & """"
            WORK1 = WORK1 & "," & """" & "J0019" & """"
            WORK1 = WORK1 & "," & """" & "J0021" & """"
            WORK1 = WORK1 & "," & """" & "J0022" & """"
            WORK1 = WORK1 & "," & """" & "J0023" & """"
            WORK1 = WORK1 & "," & """" & "J0025" & """"
            WORK1 = WORK1 & "," & """" & "J0026" & """"
            WORK1 = WORK1 & "," & """" & "J0027" & """"
            WORK1 = WORK1 & "," & """" & "J0028" & """"
            WORK1 = WORK1 & "," & """" & "J0029" & """"
            WORK1 = WORK1 & "," & """" & "J0031" & """"
            WORK1 = WORK1 & "," & """" & "J0032" & """"
            WORK1 = WORK1 & "," & """" & "J0033" & """"
            WORK1 = WORK1 & "," & """" & "J0035" & """"
            WORK1 = WORK1 & "," & """" & "J0036" & """"
            WORK1 = WORK1 & "," & """" & "J0037" & """"
            WORK1 = WORK1 & "," & """" & "J0038" & """"
            WORK1 = WORK1 & "," & """" & "J0039" & """"
            WORK1 = WORK1 & "," & """" & "J0041" & """"
            WORK1 = WORK1 & "," & """" & "J0042" & """"
            WORK1 = WORK1 & "," & """" & "J0043" & """"
            WORK1 = WORK1 & "," & """" & "J0045" & """"
            WORK1 = WORK1 & "," & """" & "J0046" & """"
            WORK1 = WORK1 & "," & """" & "J0047" & """"
            WORK1 = WORK1 & "," & """" & "J0048" & """"
            WORK1 = WORK1 & "," & """" & "J0049" & """"
            WORK1 = WORK1 & "," & """" & "J0051" & """"
            WORK1 = WORK1 & "," & """" & "J0052" & """"
            WORK1 = WORK1 & "," & """" & "J0053" & """"
            WORK1 = WORK1 & "," & """" & "J0055" & """"
            WORK1 = WORK1 & "," & """" & "J0056" & """"
            WORK1 = WORK1 & "," & """" & "J0057" & """"
            WORK1 = WORK1 & "," & """" & "J0058" & """"
            WORK1 = WORK1 & "," & """" & "J0059" & """"
            WORK1 = WORK1 & "," & """" & "J0061" & """"
            WORK1 = WORK1 & "," & """" & "J0062" & """"
            WORK1 = WORK1 & "," & """" & "J0063" & """"
            WORK1 = WORK1 & "," & """" & "J0071" & """"
            WORK1 = WORK1 & "," & """" & "J0072" & """"
            WORK1 = WORK1 & "," & """" & "J0073" & """"
            WORK1 = WORK1 & "," & """" & "J0075" & """"
            WORK1 = WORK1 & "," & """" & "J0076" & """"
            WORK1 = WORK1 & "," & """" & "J0078" & """"
            WORK1 = WORK1 & "," & """" & "J0079" & """"
            WORK1 = WORK1 & "," & """" & "J0081" & """"
            WORK1 = WORK1 & "," & """" & "J0082" & """"
            WORK1 = WORK1 & "," & """" & "J0083" & """"
            WORK1 = WORK1 & "," & """" & "J0085" & """"
            WORK1 = WORK1 & "," & """" & "J0086" & """"
            WORK1 = WORK1 & "," & """" & "J0088" & """"
            WORK1 = WORK1 & "," & """" & "J0089" & """"
            WORK1 = WORK1 & "," & """" & "J0091" & """"
            WORK1 = WORK1 & "," & """" & "J0092" & """"
            WORK1 = WORK1 & "," & """" & "J0093" & """"
            WORK1 = WORK1 & "," & """" & "J0095" & """"
            WORK1 = WORK1 & "," & """" & "J0096" & """"
            WORK1 = WORK1 & "," & """" & "J0098" & """"
            WORK1 = WORK1 & "," & """" & "J0099" & """"
            WORK1 = WORK1 & "," & """" & "J0101" & """"
            WORK1 = WORK1 & "," & """" & "J0102" & """"
            WORK1 = WORK1 & "," & """" & "J0103" & """"
            WORK1 = WORK1 & "," & """" & "J0105" & """"
            WORK1 = WORK1 & "," & """" & "J0106" & """"
            WORK1 = WORK1 & "," & """" & "J0108" & """"
            WORK1 = WORK1 & "," & """" & "J0109" & """"
            WORK1 = WORK1 & "," & """" & "J0111" & """"
            WORK1 = WORK1 & "," & """" & "J0112" & """"
            WORK1 = WORK1 & "," & """" & "J0113" & """"
            WORK1 = WORK1 & "," & """" & "J0115" & """"
            WORK1 = WORK1 & "," & """" & "J0116" & """"
            WORK1 = WORK1 & "," & """" & "J0118" & """"
            WORK1 = WORK1 & "," & """" & "J0119" & """"
            WORK1 = WORK1 & "," & """" & "J0121" & """"
            WORK1 = WORK1 & "," & """" & "J0122" & """"
            WORK1 = WORK1 & "," & """" & "J0123" & """"
            WORK1 = WORK1 & "," & """" & "J0131" & """"
            WORK1 = WORK1 & "," & """" & "J0132" & """"
            WORK1 = WORK1 & "," & """" & "J0133" & """"
            WORK1 = WORK1 & "," & """" & "J0135" & """"
            WORK1 = WORK1 & "," & """" & "J0136" & """"
            WORK1 = WORK1 & "," & """" & "J0137" & """"
            WORK1 = WORK1 & "," & """" & "J0138" & """"
            WORK1 = WORK1 & "," & """" & "J0139" & """"
            WORK1 = WORK1 & "," & """" & "J0141" & """"
            WORK1 = WORK1 & "," & """" & "J0142" & """"
            WORK1 = WORK1 & "," & """" & "J0143" & """"
            WORK1 = WORK1 & "," & """" & "J0145" & """"
            WORK1 = WORK1 & "," & """" & "J0146" & """"
            WORK1 = WORK1 & "," & """" & "J0147" & """"
            WORK1 = WORK1 & "," & """" & "J0148" & """"
            WORK1 = WORK1 & "," & """" & "J0149" & """"
            WORK1 = WORK1 & "," & """" & "J0151" & """"
            WORK1 = WORK1 & "," & """" & "J0152" & """"
            WORK1 = WORK1 & "," & """" & "J0161" & """"
            WORK1 = WORK1 & "," & """" & "J0162" & """"
            WORK1 = WORK1 & "," & """" & "J0163" & """"
            WORK1 = WORK1 & "," & """" & "J0165" & """"
            WORK1 = WORK1 & "," & """" & "J0166" & """"
            WORK1 = WORK1 & "," & """" & "J0167" & """"
            WORK1 = WORK1 & "," & """" & "J0168" & """"
            WORK1 = WORK1 & "," & """" & "J0169" & """"
            WORK1 = WORK1 & "," & """" & "J0171" & """"
            WORK1 = WORK1 & "," & """" & "J0172" & """"
            WORK1 = WORK1 & "," & """" & "J0173" & """"
            WORK1 = WORK1 & "," & """" & "J0175" & """"
            WORK1 = WORK1 & "," & """" & "J0176" & """"
            WORK1 = WORK1 & "," & """" & "J0177" & """"
            WORK1 = WORK1 & "," & """" & "J0178" & """"
            WORK1 = WORK1 & "," & """" & "J0179" & """"
            WORK1 = WORK1 & "," & """" & "J0181" & """"
            WORK1 = WORK1 & "," & """" & "J0182" & """"
            WORK1 = WORK1 & "," & """" & "J0191" & """"
            WORK1 = WORK1 & "," & """" & "J0192" & """"
            WORK1 = WORK1 & "," & """" & "J0193" & """"

            ' The header is written before the query runs. An empty result therefore leaves a
            ' header-only file, which Finally deletes because c_cnt is still 0.
            sw.WriteLine(WORK1)


            ' If the result has no rows, the loop is skipped entirely and c_cnt stays 0.
            R = DBJ.ExecuteSql2(SQLSTR, -1)
            If R.HasRows Then
                ' Each pass advances the reader by one row and builds one output line from
                ' scratch; the loop ends when Read returns False at the end of the results.
                Do Until R.Read() = False

                    W = ""

                    ' The year column is the NENDO value formatted by GetWareki2 with the pattern
                    ' ggJJ年度, wrapped in double quotes.
                    W = W & """" & GetWareki2(R.Item("tb1_NENDO"), "ggJJ年度") & """"

                    ' HCD is written unquoted and zero-padded to three digits, so 12 becomes 012
                    ' and 7 becomes 007.
                    W = W & "," & Val(R.Item("tb1_HCD")).ToString("000")
                    ' Refer looks up HNM in 保険者マスタ for this row's TCD and HCD. An empty result
                    ' gives an empty, unquoted field; otherwise the value is wrapped in double
                    ' quotes. The lookup is made twice per row, once for the test and once for the
                    ' value.
                    W = W & "," & If(Refer("保険者マスタ", "HNM",
                                     "TCD=" & R.Item("tb1_TCD") & " AND " _
                                   & "HCD" & "=" & R.Item("tb1_HCD")) = "",
                                   "", """" & Refer("保険者マスタ", "HNM",
                                     "TCD=" & R.Item("tb1_TCD") & " AND " _
                                   & "HCD" & "=" & R.Item("tb1_HCD")) & """")


                    ' J0001 is truncated, not rounded, to eight decimal places. Multiplying by
                    ' 100000000, dropping the fraction with Fix and dividing back turns
                    ' 1.234567891 into 1.23456789. Fix cuts toward zero, so -1.234567891 gives
                    ' -1.23456789. The format then pads to exactly eight decimals, so 0.5 prints
                    ' as 0.50000000.
                    W = W & "," & (Fix(Decimal.Parse(R.Item("tb1_J0001")) * 100000000) / 100000000D).ToString("0.00000000")

                    ' The remaining J columns are appended as the reader returns them. They are
                    ' unquoted and converted to text by VB string concatenation, with no format
                    ' applied.
                    W = W & "," & R.Item("tb1_J0011")
                    W = W & "," & R.Item("tb1_J0012")
                    W = W & "," & R.Item("tb1_J0013")
                    W = W & "," & R.Item("tb1_J0015")
                    W = W & "," & R.Item("tb1_J0016")
                    W = W & "," & R.Item("tb1_J0017")
                    W = W & "," & R.Item("tb1_J0018")
                    W = W & "," & R.Item("tb1_J0019")

                    W = W & "," & R.Item("tb1_J0021")
                    W = W & "," & R.Item("tb1_J0022")
                    W = W & "," & R.Item("tb1_J0023")
                    W = W & "," & R.Item("tb1_J0025")
                    W = W & "," & R.Item("tb1_J0026")
                    W = W & "," & R.Item("tb1_J0027")
                    W = W & "," & R.Item("tb1_J0028")
                    W = W & "," & R.Item("tb1_J0029")

                    W = W & "," & R.Item("tb1_J0031")
                    W = W & "," & R.Item("tb1_J0032")
                    W = W & "," & R.Item("tb1_J0033")
                    W = W & "," & R.Item("tb1_J0035")
                    W = W & "," & R.Item("tb1_J0036")
                    W = W & "," & R.Item("tb1_J0037")
                    W = W & "," & R.Item("tb1_J0038")
                    W = W & "," & R.Item("tb1_J0039")

                    W = W & "," & R.Item("tb1_J0041")
                    W = W & "," & R.Item("tb1_J0042")
                    W = W & "," & R.Item("tb1_J0043")
                    W = W & "," & R.Item("tb1_J0045")
                    W = W & "," & R.Item("tb1_J0046")
                    W = W & "," & R.Item("tb1_J0047")
                    W = W & "," & R.Item("tb1_J0048")
                    W = W & "," & R.Item("tb1_J0049")

                    W = W & "," & R.Item("tb1_J0051")
                    W = W & "," & R.Item("tb1_J0052")
                    W = W & "," & R.Item("tb1_J0053")
                    W = W & "," & R.Item("tb1_J0055")
                    W = W & "," & R.Item("tb1_J0056")
                    W = W & "," & R.Item("tb1_J0057")
                    W = W & "," & R.Item("tb1_J0058")
                    W = W & "," & R.Item("tb1_J0059")

                    W = W & "," & R.Item("tb1_J0061")
                    W = W & "," & R.Item("tb1_J0062")
                    W = W & "," & R.Item("tb1_J0063")

                    W = W & "," & R.Item("tb1_J0071")
                    W = W & "," & R.Item("tb1_J0072")
                    W = W & "," & R.Item("tb1_J0073")

                    W = W & "," & R.Item("tb1_J0075")
                    W = W & "," & R.Item("tb1_J0076")

                    W = W & "," & R.Item("tb1_J0078")
                    W = W & "," & R.Item("tb1_J0079")

                    W = W & "," & R.Item("tb1_J0081")
                    W = W & "," & R.Item("tb1_J0082")
                    W = W & "," & R.Item("tb1_J0083")
                    W = W & "," & R.Item("tb1_J0085")
                    W = W & "," & R.Item("tb1_J0086")
                    W = W & "," & R.Item("tb1_J0088")
                    W = W & "," & R.Item("tb1_J0089")
                    W = W & "," & R.Item("tb1_J0091")
                    W = W & "," & R.Item("tb1_J0092")
                    W = W & "," & R.Item("tb1_J0093")
                    W = W & "," & R.Item("tb1_J0095")
                    W = W & "," & R.Item("tb1_J0096")
                    W = W & "," & R.Item("tb1_J0098")
                    W = W & "," & R.Item("tb1_J0099")
                    W = W & "," & R.Item("tb1_J0101")
                    W = W & "," & R.Item("tb1_J0102")
                    W = W & "," & R.Item("tb1_J0103")
                    W = W & "," & R.Item("tb1_J0105")
                    W = W & "," & R.Item("tb1_J0106")
                    W = W & "," & R.Item("tb1_J0108")
                    W = W & "," & R.Item("tb1_J0109")
                    W = W & "," & R.Item("tb1_J0111")
                    W = W & "," & R.Item("tb1_J0112")
                    W = W & "," & R.Item("tb1_J0113")
                    W = W & "," & R.Item("tb1_J0115")
                    W = W & "," & R.Item("tb1_J0116")
                    W = W & "," & R.Item("tb1_J0118")
                    W = W & "," & R.Item("tb1_J0119")
                    W = W & "," & R.Item("tb1_J0121")
                    W = W & "," & R.Item("tb1_J0122")
                    W = W & "," & R.Item("tb1_J0123")
                    W = W & "," & R.Item("tb1_J0131")
                    W = W & "," & R.Item("tb1_J0132")
                    W = W & "," & R.Item("tb1_J0133")
                    W = W & "," & R.Item("tb1_J0135")
                    W = W & "," & R.Item("tb1_J0136")
                    W = W & "," & R.Item("tb1_J0137")
                    W = W & "," & R.Item("tb1_J0138")
                    W = W & "," & R.Item("tb1_J0139")
                    W = W & "," & R.Item("tb1_J0141")
                    W = W & "," & R.Item("tb1_J0142")
                    W = W & "," & R.Item("tb1_J0143")
                    W = W & "," & R.Item("tb1_J0145")
                    W = W & "," & R.Item("tb1_J0146")
                    W = W & "," & R.Item("tb1_J0147")
                    W = W & "," & R.Item("tb1_J0148")
                    W = W & "," & R.Item("tb1_J0149")
                    W = W & "," & R.Item("tb1_J0151")
                    W = W & "," & R.Item("tb1_J0152")
                    W = W & "," & R.Item("tb1_J0161")
                    W = W & "," & R.Item("tb1_J0162")
                    W = W & "," & R.Item("tb1_J0163")
                    W = W & "," & R.Item("tb1_J0165")
                    W = W & "," & R.Item("tb1_J0166")
                    W = W & "," & R.Item("tb1_J0167")
                    W = W & "," & R.Item("tb1_J0168")
                    W = W & "," & R.Item("tb1_J0169")
                    W = W & "," & R.Item("tb1_J0171")
                    W = W & "," & R.Item("tb1_J0172")
                    W = W & "," & R.Item("tb1_J0173")
                    W = W & "," & R.Item("tb1_J0175")
                    W = W & "," & R.Item("tb1_J0176")
                    W = W & "," & R.Item("tb1_J0177")
                    W = W & "," & R.Item("tb1_J0178")
                    W = W & "," & R.Item("tb1_J0179")
                    W = W & "," & R.Item("tb1_J0181")
                    W = W & "," & R.Item("tb1_J0182")
                    W = W & "," & R.Item("tb1_J0191")
                    W = W & "," & R.Item("tb1_J0192")
                    ' J0193 gets the same eight-decimal truncation and padding as J0001; these two
                    ' are the only J columns formatted this way.
                    W = W & "," & (Fix(Decimal.Parse(R.Item("tb1_J0193")) * 100000000) / 100000000D).ToString("0.00000000")


                    ' The finished line passes through CNM_CUT before it is written. What reaches
                    ' the file is CNM_CUT's result, not W as built.
                    sw.WriteLine(CNM_CUT(W))

                    ' c_cnt is incremented only after WriteLine returns, so it counts completed
                    ' data lines.
                    c_cnt += 1

                Loop
            End If
            ' Closing here flushes the file on the normal path. Setting 出力有 to False right after
            ' stops Finally from closing it a second time.
            sw.Close()
            出力有 = False
        Catch ex As Exception
            ' Any failure inside the Try is rethrown with the function name prefixed to the
            ' message and the original exception as InnerException. Callers therefore get an
            ' exception rather than a False result.
            Throw New Exception("JY07041CV " & ex.Message, ex)
        Finally
            ' This runs on both paths. When an exception left the writer open, it is closed here
            ' before the file is tested or deleted.
            If 出力有 Then sw.Close()
            ' A file with no data lines is removed, whether the result was empty or an exception
            ' came before the first row. Once at least one row is written, the file is kept even
            ' after an exception, and c_cnt is added to JISCNT. Because And evaluates both sides,
            ' File.Exists is called even when c_cnt is not 0.
            If c_cnt = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + c_cnt
            End If
            ' The reader is disposed last, after the file has been handled, and only if
            ' ExecuteSql2 returned one.
            If R IsNot Nothing Then R.Dispose()
        End Try

        ' This line is reached only when the Try block completed without an exception.
        JY07041CV = True
    End Function

End Class
