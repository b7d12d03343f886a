' Exports rows of table JISY08K7 for one NENDO value, one TCD and one KBN code into a CSV file
' encoded with code page 932. JY070112CV builds a SELECT whose insurer filter depends on g選択 and
' writes a header line. It then reads the result row by row: the year goes through GetWareki2, HCD
' is padded to three digits, the insurer name comes from 保険者マスタ via Refer, and J0001 and J0193 are
' cut to eight decimals. An empty result deletes the file; otherwise the row count is added to the
' class-level JISCNT. Exceptions inside the write phase are rethrown wrapped with the method name.
Partial Public Class FPDCLASSjcsv

    '
    '   JY070112CV
    '
    Public Function JY070112CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before it calls Dispose; an exception thrown before the query runs leaves it
        ' Nothing.
        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim MySql As String = ""
        ' Reused buffer for one CSV line at a time: first the header, then each data row. It is
        ' reset to an empty string before each line is built.
        Dim OutputText As String = ""
        ' True only while the StreamWriter is open and not yet closed by the normal path. The
        ' Finally block uses it to close the writer exactly once, whether or not an exception cut
        ' the loop short.
        Dim FileOpenFlg As Boolean = False
        ' Counts the data rows actually written. The Finally block uses it to decide between
        ' deleting the output file (zero rows) and adding the count to JISCNT.
        Dim RECCNT = 0

        '       =============================================================
        MySql = "SELECT "
        ' Each column is aliased with a tb1_ prefix, and the read loop fetches values by those
        ' alias names rather than by position. Renaming an alias means changing the matching
        ' OdbcReader("tb1_...") lookup as well.
        MySql = MySql & " tb1.TCD As tb1_TCD"
        MySql = MySql & ",tb1.NENDO As tb1_NENDO"
        MySql = MySql & ",tb1.HCD As tb1_HCD"
        ' The J column codes are not contiguous; groups skip codes, for example J0001 then J0011.
        ' The header list and the read list below skip the same codes in the same order, which
        ' keeps every CSV column under its header.
        MySql = MySql & ",tb1.J0001 As tb1_J0001"
        MySql = MySql & ",tb1.J0011 As tb1_J0011"
        MySql = MySql & ",tb1.J0012 As tb1_J0012"
        MySql = MySql & ",tb1.J0013 As tb1_J0013"
        MySql = MySql & ",tb1.J0015 As tb1_J0015"
        MySql = MySql & ",tb1.J0016 As tb1_J0016"
        MySql = MySql & ",tb1.J0017 As tb1_J0017"
        MySql = MySql & ",tb1.J0018 As tb1_J0018"
        MySql = MySql & ",tb1.J0019 As tb1_J0019"
        MySql = MySql & ",tb1.J0021 As tb1_J0021"
        MySql = MySql & ",tb1.J0022 As tb1_J0022"
        MySql = MySql & ",tb1.J0023 As tb1_J0023"
        MySql = MySql & ",tb1.J0025 As tb1_J0025"
        MySql = MySql & ",tb1.J0026 As tb1_J0026"
        MySql = MySql & ",tb1.J0027 As tb1_J0027"
        MySql = MySql & ",tb1.J0028 As tb1_J0028"
        MySql = MySql & ",tb1.J0029 As tb1_J0029"
        MySql = MySql & ",tb1.J0031 As tb1_J0031"
        MySql = MySql & ",tb1.J0032 As tb1_J0032"
        MySql = MySql & ",tb1.J0033 As tb1_J0033"
        MySql = MySql & ",tb1.J0035 As tb1_J0035"
        MySql = MySql & ",tb1.J0036 As tb1_J0036"
        MySql = MySql & ",tb1.J0037 As tb1_J0037"
        MySql = MySql & ",tb1.J0038 As tb1_J0038"
        MySql = MySql & ",tb1.J0039 As tb1_J0039"
        MySql = MySql & ",tb1.J0041 As tb1_J0041"
        MySql = MySql & ",tb1.J0042 As tb1_J0042"
        MySql = MySql & ",tb1.J0043 As tb1_J0043"
        MySql = MySql & ",tb1.J0045 As tb1_J0045"
        MySql = MySql & ",tb1.J0046 As tb1_J0046"
        MySql = MySql & ",tb1.J0047 As tb1_J0047"
        MySql = MySql & ",tb1.J0048 As tb1_J0048"
        MySql = MySql & ",tb1.J0049 As tb1_J0049"
        MySql = MySql & ",tb1.J0051 As tb1_J0051"
        MySql = MySql & ",tb1.J0052 As tb1_J0052"
        MySql = MySql & ",tb1.J0053 As tb1_J0053"
        MySql = MySql & ",tb1.J0055 As tb1_J0055"
        MySql = MySql & ",tb1.J0056 As tb1_J0056"
        MySql = MySql & ",tb1.J0057 As tb1_J0057"
        MySql = MySql & ",tb1.J0058 As tb1_J0058"
        MySql = MySql & ",tb1.J0059 As tb1_J0059"
        MySql = MySql & ",tb1.J0061 As tb1_J0061"
        MySql = MySql & ",tb1.J0062 As tb1_J0062"
        MySql = MySql & ",tb1.J0063 As tb1_J0063"
        ' After J0063 the list jumps to J0071. Any column added here needs a header entry and a
        ' data entry at the same relative position, or every later field shifts one column.
        MySql = MySql & ",tb1.J0071 As tb1_J0071"
        MySql = MySql & ",tb1.J0072 As tb1_J0072"
        MySql = MySql & ",tb1.J0073 As tb1_J0073"
        MySql = MySql & ",tb1.J0075 As tb1_J0075"
        MySql = MySql & ",tb1.J0076 As tb1_J0076"
        MySql = MySql & ",tb1.J0078 As tb1_J0078"
        MySql = MySql & ",tb1.J0079 As tb1_J0079"
        MySql = MySql & ",tb1.J0081 As tb1_J0081"
        MySql = MySql & ",tb1.J0082 As tb1_J0082"
        MySql = MySql & ",tb1.J0083 As tb1_J0083"
        MySql = MySql & ",tb1.J0085 As tb1_J0085"
        MySql = MySql & ",tb1.J0086 As tb1_J0086"
        MySql = MySql & ",tb1.J0088 As tb1_J0088"
        MySql = MySql & ",tb1.J0089 As tb1_J0089"
        MySql = MySql & ",tb1.J0091 As tb1_J0091"
        MySql = MySql & ",tb1.J0092 As tb1_J0092"
        MySql = MySql & ",tb1.J0093 As tb1_J0093"
        MySql = MySql & ",tb1.J0095 As tb1_J0095"
        MySql = MySql & ",tb1.J0096 As tb1_J0096"
        MySql = MySql & ",tb1.J0098 As tb1_J0098"
        MySql = MySql & ",tb1.J0099 As tb1_J0099"
        MySql = MySql & ",tb1.J0101 As tb1_J0101"
        MySql = MySql & ",tb1.J0102 As tb1_J0102"
        MySql = MySql & ",tb1.J0103 As tb1_J0103"
        MySql = MySql & ",tb1.J0105 As tb1_J0105"
        MySql = MySql & ",tb1.J0106 As tb1_J0106"
        MySql = MySql & ",tb1.J0108 As tb1_J0108"
        MySql = MySql & ",tb1.J0109 As tb1_J0109"
        MySql = MySql & ",tb1.J0111 As tb1_J0111"
        MySql = MySql & ",tb1.J0112 As tb1_J0112"
        MySql = MySql & ",tb1.J0113 As tb1_J0113"
        MySql = MySql & ",tb1.J0115 As tb1_J0115"
        MySql = MySql & ",tb1.J0116 As tb1_J0116"
        MySql = MySql & ",tb1.J0118 As tb1_J0118"
        MySql = MySql & ",tb1.J0119 As tb1_J0119"
        MySql = MySql & ",tb1.J0121 As tb1_J0121"
        MySql = MySql & ",tb1.J0122 As tb1_J0122"
        MySql = MySql & ",tb1.J0123 As tb1_J0123"
        ' From J0123 the list jumps to J0131, and later J0152 to J0161 and J0182 to J0191. These
        ' gaps also appear in the header and data lists.
        MySql = MySql & ",tb1.J0131 As tb1_J0131"
        MySql = MySql & ",tb1.J0132 As tb1_J0132"
        MySql = MySql & ",tb1.J0133 As tb1_J0133"
        MySql = MySql & ",tb1.J0135 As tb1_J0135"
        MySql = MySql & ",tb1.J0136 As tb1_J0136"
        MySql = MySql & ",tb1.J0137 As tb1_J0137"
        MySql = MySql & ",tb1.J0138 As tb1_J0138"
        MySql = MySql & ",tb1.J0139 As tb1_J0139"
        MySql = MySql & ",tb1.J0141 As tb1_J0141"
        MySql = MySql & ",tb1.J0142 As tb1_J0142"
        MySql = MySql & ",tb1.J0143 As tb1_J0143"
        MySql = MySql & ",tb1.J0145 As tb1_J0145"
        MySql = MySql & ",tb1.J0146 As tb1_J0146"
        MySql = MySql & ",tb1.J0147 As tb1_J0147"
        MySql = MySql & ",tb1.J0148 As tb1_J0148"
        MySql = MySql & ",tb1.J0149 As tb1_J0149"
        MySql = MySql & ",tb1.J0151 As tb1_J0151"
        MySql = MySql & ",tb1.J0152 As tb1_J0152"
        MySql = MySql & ",tb1.J0161 As tb1_J0161"
        MySql = MySql & ",tb1.J0162 As tb1_J0162"
        MySql = MySql & ",tb1.J0163 As tb1_J0163"
        MySql = MySql & ",tb1.J0165 As tb1_J0165"
        MySql = MySql & ",tb1.J0166 As tb1_J0166"
        MySql = MySql & ",tb1.J0167 As tb1_J0167"
        MySql = MySql & ",tb1.J0168 As tb1_J0168"
        MySql = MySql & ",tb1.J0169 As tb1_J0169"
        MySql = MySql & ",tb1.J0171 As tb1_J0171"
        MySql = MySql & ",tb1.J0172 As tb1_J0172"
        MySql = MySql & ",tb1.J0173 As tb1_J0173"
        MySql = MySql & ",tb1.J0175 As tb1_J0175"
        MySql = MySql & ",tb1.J0176 As tb1_J0176"
        MySql = MySql & ",tb1.J0177 As tb1_J0177"
        MySql = MySql & ",tb1.J0178 As tb1_J0178"
        MySql = MySql & ",tb1.J0179 As tb1_J0179"
        MySql = MySql & ",tb1.J0181 As tb1_J0181"
        MySql = MySql & ",tb1.J0182 As tb1_J0182"
        MySql = MySql & ",tb1.J0191 As tb1_J0191"
        MySql = MySql & ",tb1.J0192 As tb1_J0192"
        MySql = MySql & ",tb1.J0193 As tb1_J0193"
        ' The table is aliased tb1 so that the subquery in the WHERE clause can refer to the outer
        ' row's TCD and HCD as a correlated lookup.
        MySql = MySql & " from JISY08K7 As tb1 "
        ' The year string has single quotes doubled before being embedded, so O'x becomes O''x.
        ' TCD and HCD go through Long.Parse and back to text, which normalises them: "0013"
        ' becomes 13. A non-numeric value throws FormatException here, before any file is created.
        ' g選択 is spliced in as a literal, so g選択=0 yields (HCD=x and 0=0 or (select SEL ...)=1 and
        ' 0=1). Because AND binds tighter than OR, that keeps only HCD=x. With g選択=1 it keeps rows
        ' whose insurer has SEL=1, and any other value matches nothing. Under either branch HCD
        ' must also lie between 300 and 887 inclusive. For example, HCD 5 with g選択=0 returns no
        ' rows.
        MySql = MySql & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                        " and  tb1.TCD=" & Long.Parse(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & " " &
                        " and  " &
                        "((tb1.HCD=" & Long.Parse(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & "  and  " & g選択 & "=0 " & "or " &
                        " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 " &
                        " and  " & g選択 & "=1)) " & "and tb1.HCD between 300 and 887  and  KBN = '" & Replace(g区分, "'", "''") & "'"

        ' Sorting by NENDO and then HCD makes the CSV rows come out in ascending insurer-number
        ' order within each year.
        MySql = MySql & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Default result. The function only reaches the later True assignment when nothing throws,
        ' and every failure path raises an exception, so callers never actually receive this
        ' False.
        JY070112CV = False

        '   Shift_JIS で書き込む
        Dim utf8EncodingN As System.Text.Encoding =
                System.Text.Encoding.GetEncoding(932)

        '書き込むファイルが既に存在している場合は、上書きする
        Dim sw As New System.IO.StreamWriter(pPATH, False, utf8EncodingN)

        ' The writer was created just above, outside the Try, so a failure to open the path
        ' propagates unwrapped and the Finally cleanup never runs for it.
        FileOpenFlg = True
        Try
            OutputText = ""
            ' Header fields are wrapped in double quotes. The first three are Japanese labels, and
            ' the remaining fields repeat the J column codes, one per selected column and in the
            ' same order.
            OutputText = OutputText & """年度"""                                'J_0000 年度
            OutputText = OutputText & ",""保険者番号"""                         'J_0002 保険者番号
            ' The insurer name has no column in the SELECT. Its value is looked up separately for
            ' each row in the read loop.
            OutputText = OutputText & ",""保険者名"""                           ''00L 保険者名
            ' From here on, each header label is the column code itself. The trailing comment
            ' gives what the column holds.
            OutputText = OutputText & ",""J0001"""              'J_000L 法定負担率
            OutputText = OutputText & ",""J0011"""              'J_000L 実支給率
            OutputText = OutputText & ",""J0012"""              'J_000L 実支給率の折半額に対する率
            OutputText = OutputText & ",""J0013"""              'J_000L 実支給額に対する標準報酬総額
            OutputText = OutputText & ",""J0015"""              'J_000L 資格決定数（内数）
            OutputText = OutputText & ",""J0016"""              'J_000L 資格確認申請数（内数）
            OutputText = OutputText & ",""J0017"""              'J_000L 資格確認届数（内数）
            OutputText = OutputText & ",""J0018"""              'J_000L 扶養認定数（内数）
            OutputText = OutputText & ",""J0019"""              'J_000L 扶養家族数
            OutputText = OutputText & ",""J0021"""              'J_000L 最高限度額区分
            OutputText = OutputText & ",""J0022"""              'J_000L 標準報酬月額
            OutputText = OutputText & ",""J0023"""              'J_000L 被保険者数（内数）
            OutputText = OutputText & ",""J0025"""              'J_000L 世帯主数（内数）
            OutputText = OutputText & ",""J0026"""              'J_000L 扶養家族のある世帯主数（内数）
            OutputText = OutputText & ",""J0027"""              'J_000L 扶養家族数
            OutputText = OutputText & ",""J0028"""              'J_000L 片親権　被保険者数（内数）
            OutputText = OutputText & ",""J0029"""              'J_000L 片親権　世帯主数（内数）
            OutputText = OutputText & ",""J0031"""              'J_000L 受診件数
            OutputText = OutputText & ",""J0032"""              'J_000L 受診延数
            OutputText = OutputText & ",""J0033"""              'J_000L 受診延数のうち日数に掛算されている数値
            OutputText = OutputText & ",""J0035"""              'J_000L 資格ありを除く件数
            OutputText = OutputText & ",""J0036"""              'J_000L 資格ありを除く延数
            OutputText = OutputText & ",""J0037"""              'J_000L 資格ありを除く延数のうち日数に掛算する数値
            OutputText = OutputText & ",""J0038"""              'J_000L 高額療養費算定額の件数（内数）
            OutputText = OutputText & ",""J0039"""              'J_000L 高額療養費算定額
            OutputText = OutputText & ",""J0041"""              'J_000L 　入院時食事療養費の支払の原因となる食事療養費に要した費用の額合計
            OutputText = OutputText & ",""J0042"""              'J_000L 　標準負担額（訂正申請分）
            OutputText = OutputText & ",""J0043"""              'J_000L 受診件数
            OutputText = OutputText & ",""J0045"""              'J_000L 　保険者番号
            OutputText = OutputText & ",""J0046"""              'J_000L 　（Ｆ）公費負担者番号　国</法以外の公費>  　
            OutputText = OutputText & ",""J0047"""              'J_000L 　（Ｆ）公費負担者番号　国</法の公費>       
            OutputText = OutputText & ",""J0048"""              'J_000L 　（Ｆ）公費負担者番号　地方</法の公費> 
            OutputText = OutputText & ",""J0049"""              'J_000L 　（Ｆ）公費負担者番号　地方</法以外の公費>  
            OutputText = OutputText & ",""J0051"""              'J_000L 　分掲あり対象人員
            OutputText = OutputText & ",""J0052"""              'J_000L 　分掲あり件数
            OutputText = OutputText & ",""J0053"""              'J_000L 　分掲あり金額
            OutputText = OutputText & ",""J0055"""              'J_000L       通院療養費数
            OutputText = OutputText & ",""J0056"""              'J_000L    　 診療費数
            OutputText = OutputText & ",""J0057"""              'J_000L    　 柔道整復師の施術にかかる療養費数
            OutputText = OutputText & ",""J0058"""              'J_000L    　 あんま、鍼きゅうの施術にかかる療養費数
            OutputText = OutputText & ",""J0059"""              'J_000L    　 移送費数
            OutputText = OutputText & ",""J0061"""              'J_000L       通院療養費の額
            OutputText = OutputText & ",""J0062"""              'J_000L    　 診療費の額
            OutputText = OutputText & ",""J0063"""              'J_000L    　 柔道整復師の施術にかかる療養費の額
            OutputText = OutputText & ",""J0071"""              'J_000L 　人員
            OutputText = OutputText & ",""J0072"""              'J_000L 　件数
            OutputText = OutputText & ",""J0073"""              'J_000L 　金額
            OutputText = OutputText & ",""J0075"""              'J_000L 　人員
            OutputText = OutputText & ",""J0076"""              'J_000L 　件数
            OutputText = OutputText & ",""J0078"""              'J_000L 　人員
            OutputText = OutputText & ",""J0079"""              'J_000L 　保険金額
            OutputText = OutputText & ",""J0081"""              'J_000L 件数
            OutputText = OutputText & ",""J0082"""              'J_000L 金額（食事の自己負担額は除く）
            OutputText = OutputText & ",""J0083"""              'J_000L 　食事の自己負担額
            OutputText = OutputText & ",""J0085"""              'J_000L 　件数
            OutputText = OutputText & ",""J0086"""              'J_000L 　金額
            OutputText = OutputText & ",""J0088"""              'J_000L 　件数
            OutputText = OutputText & ",""J0089"""              'J_000L 　金額
            OutputText = OutputText & ",""J0091"""              'J_000L 　人員
            OutputText = OutputText & ",""J0092"""              'J_000L 　件数
            OutputText = OutputText & ",""J0093"""              'J_000L 　金額
            OutputText = OutputText & ",""J0095"""              'J_000L 　件数
            OutputText = OutputText & ",""J0096"""              'J_000L 　金額
            OutputText = OutputText & ",""J0098"""              'J_000L 　件数
            OutputText = OutputText & ",""J0099"""              'J_000L 　金額
            OutputText = OutputText & ",""J0101"""              'J_000L 　人員
            OutputText = OutputText & ",""J0102"""              'J_000L 　件数
            OutputText = OutputText & ",""J0103"""              'J_000L 　金額
            OutputText = OutputText & ",""J0105"""              'J_000L 　人員
            OutputText = OutputText & ",""J0106"""              'J_000L 　件数
            OutputText = OutputText & ",""J0108"""              'J_000L 　人員
            OutputText = OutputText & ",""J0109"""              'J_000L 　保険金額
            OutputText = OutputText & ",""J0111"""              'J_000L 　人員
            OutputText = OutputText & ",""J0112"""              'J_000L 　件数
            OutputText = OutputText & ",""J0113"""              'J_000L 　金額
            OutputText = OutputText & ",""J0115"""              'J_000L 　件数
            OutputText = OutputText & ",""J0116"""              'J_000L 　金額
            OutputText = OutputText & ",""J0118"""              'J_000L 　人員
            OutputText = OutputText & ",""J0119"""              'J_000L 　保険金額
            OutputText = OutputText & ",""J0121"""              'J_000L 　　件数
            OutputText = OutputText & ",""J0122"""              'J_000L 　　金額
            OutputText = OutputText & ",""J0123"""              'J_000L 　　金額（食事の自己負担額は除く）　　　　　　　　　　
            OutputText = OutputText & ",""J0131"""              'J_000L 　件数
            OutputText = OutputText & ",""J0132"""              'J_000L 　金額
            OutputText = OutputText & ",""J0133"""              'J_000L 　金額（食事の自己負担額は除く）
            OutputText = OutputText & ",""J0135"""              'J_000L 　人員
            OutputText = OutputText & ",""J0136"""              'J_000L 　件数
            OutputText = OutputText & ",""J0137"""              'J_000L 　食事の自己負担額
            OutputText = OutputText & ",""J0138"""              'J_000L 　金額（療養の自己負担額に対する率は除く）
            OutputText = OutputText & ",""J0139"""              'J_000L 　（A）療養の給付の自己負担額に対する率
            OutputText = OutputText & ",""J0141"""              'J_000L 　件数
            OutputText = OutputText & ",""J0142"""              'J_000L 　金額（食事の自己負担額は除く）
            OutputText = OutputText & ",""J0143"""              'J_000L 　食事の自己負担額
            OutputText = OutputText & ",""J0145"""              'J_000L 　件数
            OutputText = OutputText & ",""J0146"""              'J_000L 　食事の自己負担額を除く療養の給付の金額
            OutputText = OutputText & ",""J0147"""              'J_000L 　（同上）の本人の一部負担相当額
            OutputText = OutputText & ",""J0148"""              'J_000L 　（同上）の家族の一部負担相当額
            OutputText = OutputText & ",""J0149"""              'J_000L 　（D）食事療養標準負担額
            OutputText = OutputText & ",""J0151"""              'J_000L 　件数
            OutputText = OutputText & ",""J0152"""              'J_000L 　金額
            OutputText = OutputText & ",""J0161"""              'J_000L 　　被保険者　　人員
            OutputText = OutputText & ",""J0162"""              'J_000L 　　被保険者　　件数
            OutputText = OutputText & ",""J0163"""              'J_000L 　　被保険者　　金額
            OutputText = OutputText & ",""J0165"""              'J_000L 　　被扶養者　　人員
            OutputText = OutputText & ",""J0166"""              'J_000L 　　被扶養者　　件数
            OutputText = OutputText & ",""J0167"""              'J_000L 　　被扶養者　　金額
            OutputText = OutputText & ",""J0168"""              'J_000L 　　計　　　　　人員
            OutputText = OutputText & ",""J0169"""              'J_000L 　　計　　　　　件数
            OutputText = OutputText & ",""J0171"""              'J_000L 　　被保険者　　人員
            OutputText = OutputText & ",""J0172"""              'J_000L 　　被保険者　　件数
            OutputText = OutputText & ",""J0173"""              'J_000L 　　被保険者　　金額
            OutputText = OutputText & ",""J0175"""              'J_000L 　　被扶養者　　人員
            OutputText = OutputText & ",""J0176"""              'J_000L 　　被扶養者　　件数
            OutputText = OutputText & ",""J0177"""              'J_000L 　　被扶養者　　金額
            OutputText = OutputText & ",""J0178"""              'J_000L 　　計　　　　　人員
            OutputText = OutputText & ",""J0179"""              'J_000L 　　計　　　　　件数
            OutputText = OutputText & ",""J0181"""              'J_000L 　　被保険者　　人員
            OutputText = OutputText & ",""J0182"""              'J_000L 　　被保険者　　件数
            OutputText = OutputText & ",""J0191"""              'J_000L 　　被扶養者　　人員
            OutputText = OutputText & ",""J0192"""              'J_000L 　　被扶養者　　件数
            OutputText = OutputText & ",""J0193"""              'J_000L 　（E）食事療養標準負担額
            ' The header is written before the query executes. If the query returns nothing, the
            ' Finally block deletes the file, so a header-only file is never left behind.
            sw.WriteLine(OutputText)

            ' データベースへ接続
            OdbcReader = DBJ.ExecuteSql2(MySql, -1)

            ' Skips the loop entirely on an empty result, which leaves RECCNT at 0 and triggers
            ' deletion of the file in Finally.
            If OdbcReader.HasRows = True Then
                ' Loops until Read returns False, so each row is processed once, in the ORDER BY
                ' sequence.
                Do Until OdbcReader.Read <> True

                    OutputText = ""
                    ' The year is converted through GetWareki2 with the format string shown and
                    ' wrapped in double quotes. It and the insurer name are the only data fields
                    ' that are quoted.
                    OutputText = OutputText & """" & GetWareki2(OdbcReader("tb1_NENDO"), "ggJJ年度") & """"         'J_0000 年度
                    ' Val turns the HCD value into a number, and the "000" format pads it to three
                    ' digits, so 45 becomes "045". Within the 300 to 887 filter, values are
                    ' already three digits.
                    OutputText = OutputText & "," & Val(OdbcReader("tb1_HCD")).ToString("000")                       'J_0002 保険者番号
                    ' The lookup criterion is built as text, for example TCD=13 AND HCD=312. Refer
                    ' is called once to test for an empty result and again to obtain the value. A
                    ' non-empty name is wrapped in double quotes; an empty one leaves the field
                    ' blank, keeping the comma count unchanged.
                    OutputText = OutputText & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & OdbcReader("tb1_TCD") _
                                                                    & " AND " & "HCD" & "=" & OdbcReader("tb1_HCD")) <> "", """" _
                                                                    & Refer("保険者マスタ", "HNM", "TCD=" & OdbcReader("tb1_TCD") _
                                                                    & " AND " & "HCD" & "=" & OdbcReader("tb1_HCD")) & """", "")                   ''00L 保険者名
                    ' Truncates toward zero to eight decimal places and then prints exactly eight
                    ' decimals. For example, 0.123456789 times 100000000 is 12345678.9, Fix gives
                    ' 12345678, and dividing back gives "0.12345678"; -0.123456789 gives
                    ' "-0.12345678". Decimal.Parse follows the current culture's number format.
                    OutputText = OutputText & "," & (Fix(Decimal.Parse(OdbcReader("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")              'J_000L 法定負担率
                    ' Ordinary J columns are appended as the reader value's default text
                    ' conversion, with no quoting, padding or rounding. Whatever the driver
                    ' returns is written as-is.
                    OutputText = OutputText & "," & OdbcReader("tb1_J0011")              'J_000L 実支給率
                    OutputText = OutputText & "," & OdbcReader("tb1_J0012")              'J_000L 実支給率の折半額に対する率
                    OutputText = OutputText & "," & OdbcReader("tb1_J0013")              'J_000L 実支給額に対する標準報酬総額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0015")              'J_000L 資格決定数（内数）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0016")              'J_000L 資格確認申請数（内数）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0017")              'J_000L 資格確認届数（内数）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0018")              'J_000L 扶養認定数（内数）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0019")              'J_000L 扶養家族数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0021")              'J_000L 最高限度額区分
                    OutputText = OutputText & "," & OdbcReader("tb1_J0022")              'J_000L 標準報酬月額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0023")              'J_000L 被保険者数（内数）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0025")              'J_000L 世帯主数（内数）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0026")              'J_000L 扶養家族のある世帯主数（内数）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0027")              'J_000L 扶養家族数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0028")              'J_000L 片親権　被保険者数（内数）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0029")              'J_000L 片親権　世帯主数（内数）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0031")              'J_000L 受診件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0032")              'J_000L 受診延数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0033")              'J_000L 受診延数のうち日数に掛算されている数値
                    OutputText = OutputText & "," & OdbcReader("tb1_J0035")              'J_000L 資格ありを除く件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0036")              'J_000L 資格ありを除く延数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0037")              'J_000L 資格ありを除く延数のうち日数に掛算する数値
                    OutputText = OutputText & "," & OdbcReader("tb1_J0038")              'J_000L 高額療養費算定額の件数（内数）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0039")              'J_000L 高額療養費算定額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0041")              'J_000L 　入院時食事療養費の支払の原因となる食事療養費に要した費用の額合計
                    OutputText = OutputText & "," & OdbcReader("tb1_J0042")              'J_000L 　標準負担額（訂正申請分）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0043")              'J_000L 受診件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0045")              'J_000L 　保険者番号
                    ' Like the other plain columns, these four fields are copied without quotes.
                    ' The CSV position of each is fixed only by its place in this sequence, which
                    ' matches the header.
                    OutputText = OutputText & "," & OdbcReader("tb1_J0046")              'J_000L 　（Ｆ）公費負担者番号　国</法以外の公費>  　
                    OutputText = OutputText & "," & OdbcReader("tb1_J0047")              'J_000L 　（Ｆ）公費負担者番号　国</法の公費>       
                    OutputText = OutputText & "," & OdbcReader("tb1_J0048")              'J_000L 　（Ｆ）公費負担者番号　地方</法の公費> 
                    OutputText = OutputText & "," & OdbcReader("tb1_J0049")              'J_000L 　（Ｆ）公費負担者番号　地方</法以外の公費>  
                    OutputText = OutputText & "," & OdbcReader("tb1_J0051")              'J_000L 　分掲あり対象人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0052")              'J_000L 　分掲あり件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0053")              'J_000L 　分掲あり金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0055")              'J_000L       通院療養費数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0056")              'J_000L    　 診療費数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0057")              'J_000L    　 柔道整復師の施術にかかる療養費数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0058")              'J_000L    　 あんま、鍼きゅうの施術にかかる療養費数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0059")              'J_000L    　 移送費数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0061")              'J_000L       通院療養費の額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0062")              'J_000L    　 診療費の額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0063")              'J_000L    　 柔道整復師の施術にかかる療養費の額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0071")              'J_000L 　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0072")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0073")              'J_000L 　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0075")              'J_000L 　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0076")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0078")              'J_000L 　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0079")              'J_000L 　保険金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0081")              'J_000L 件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0082")              'J_000L 金額（食事の自己負担額は除く）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0083")              'J_000L 　食事の自己負担額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0085")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0086")              'J_000L 　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0088")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0089")              'J_000L 　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0091")              'J_000L 　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0092")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0093")              'J_000L 　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0095")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0096")              'J_000L 　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0098")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0099")              'J_000L 　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0101")              'J_000L 　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0102")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0103")              'J_000L 　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0105")              'J_000L 　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0106")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0108")              'J_000L 　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0109")              'J_000L 　保険金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0111")              'J_000L 　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0112")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0113")              'J_000L 　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0115")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0116")              'J_000L 　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0118")              'J_000L 　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0119")              'J_000L 　保険金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0121")              'J_000L 　　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0122")              'J_000L 　　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0123")              'J_000L 　　金額（食事の自己負担額は除く）　　　　　　　　　　
                    OutputText = OutputText & "," & OdbcReader("tb1_J0131")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0132")              'J_000L 　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0133")              'J_000L 　金額（食事の自己負担額は除く）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0135")              'J_000L 　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0136")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0137")              'J_000L 　食事の自己負担額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0138")              'J_000L 　金額（療養の自己負担額に対する率は除く）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0139")              'J_000L 　（A）療養の給付の自己負担額に対する率
                    OutputText = OutputText & "," & OdbcReader("tb1_J0141")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0142")              'J_000L 　金額（食事の自己負担額は除く）
                    OutputText = OutputText & "," & OdbcReader("tb1_J0143")              'J_000L 　食事の自己負担額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0145")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0146")              'J_000L 　食事の自己負担額を除く療養の給付の金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0147")              'J_000L 　（同上）の本人の一部負担相当額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0148")              'J_000L 　（同上）の家族の一部負担相当額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0149")              'J_000L 　（D）食事療養標準負担額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0151")              'J_000L 　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0152")              'J_000L 　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0161")              'J_000L 　　被保険者　　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0162")              'J_000L 　　被保険者　　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0163")              'J_000L 　　被保険者　　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0165")              'J_000L 　　被扶養者　　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0166")              'J_000L 　　被扶養者　　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0167")              'J_000L 　　被扶養者　　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0168")              'J_000L 　　計　　　　　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0169")              'J_000L 　　計　　　　　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0171")              'J_000L 　　被保険者　　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0172")              'J_000L 　　被保険者　　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0173")              'J_000L 　　被保険者　　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0175")              'J_000L 　　被扶養者　　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0176")              'J_000L 　　被扶養者　　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0177")              'J_000L 　　被扶養者　　金額
                    OutputText = OutputText & "," & OdbcReader("tb1_J0178")              'J_000L 　　計　　　　　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0179")              'J_000L 　　計　　　　　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0181")              'J_000L 　　被保険者　　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0182")              'J_000L 　　被保険者　　件数
                    OutputText = OutputText & "," & OdbcReader("tb1_J0191")              'J_000L 　　被扶養者　　人員
                    OutputText = OutputText & "," & OdbcReader("tb1_J0192")              'J_000L 　　被扶養者　　件数
                    ' The last column gets the same eight-decimal truncation as J0001: 1.999999999
                    ' becomes 199999999.9, Fix gives 199999999, and the result prints as
                    ' "1.99999999".
                    OutputText = OutputText & "," & (Fix(Decimal.Parse(OdbcReader("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")              'J_000L 　（E）食事療養標準負担額

                    ' Data lines pass through CNM_CUT before being written, while the header line
                    ' above was written directly. The same function is applied to every row.
                    sw.WriteLine(CNM_CUT(OutputText))
                    ' Incremented only after the line has been handed to the writer, so a failure
                    ' while building a row leaves that row uncounted.
                    RECCNT = RECCNT + 1

                Loop
            End If
            ' Normal-path close flushes the buffered output to disk. Clearing the flag right after
            ' stops Finally from closing the writer a second time.
            sw.Close()
            FileOpenFlg = False
        Catch ex As System.Exception
            ' Wraps any failure from the header write, the query or the row loop, prefixing the
            ' method name and keeping the original exception as InnerException for diagnosis.
            Throw New Exception("JY070112CV " & ex.Message, ex)
        Finally
            ' Reached with the flag still set only when an exception left the writer open. Closing
            ' here releases the file handle so that the delete below can succeed.
            If FileOpenFlg = True Then
                sw.Close()
            End If
            ' Zero written rows removes the file, including its header. Otherwise the rows written
            ' are added to the class-level JISCNT. If an exception stops the loop after some rows,
            ' the partial file stays and those rows are still counted. And evaluates both sides,
            ' which is harmless here because File.Exists has no side effect.
            If RECCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + RECCNT
            End If
            ' The reader stays Nothing when the query never ran, so the check avoids calling
            ' Dispose on Nothing. Otherwise the reader is released on both the success and failure
            ' paths.
            If OdbcReader IsNot Nothing Then
                OdbcReader.Dispose()
            End If
        End Try
        ' Reached only when the Try block completed without an exception, since the Catch always
        ' rethrows. An empty export also returns True, with its file already deleted in Finally.
        JY070112CV = True
    End Function

End Class
