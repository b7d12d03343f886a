Imports System.IO
Imports System.Data.SqlClient
Imports System.Web
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes one yearly checklist export to pPATH as CSV: a quoted header line, then one line per
    ''' insurer of prefecture pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ for year pﾈﾝﾄﾞ. With g選択 0 only insurer pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
    ''' exported; with 1, all insurers whose SEL is 1. It returns True or throws. The file is
    ''' deleted when no row matched, and the number of lines written is added to JISCNT.
    ''' </summary>
    Function JY07022CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim MyRed As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim MySUM As String = ""
        Dim iFlg As Boolean = False
        Dim iCnt As Integer = 0
            ' The SELECT list, the header line and the data line must list the J columns in the
            ' same order. Adding or removing a column means editing all three together, or the
            ' header and the data drift apart.
            SQL = "SELECT "
            SQL = SQL & " tb1.TCD As tb1_TCD"
            SQL = SQL & ",tb1.NENDO As tb1_NENDO"
            SQL = SQL & ",tb1.HCD As tb1_HCD"
            SQL = SQL & ",tb1.J0001 As tb1_J0001"            'J0001	保険証発行率
            SQL = SQL & ",tb1.J0011 As tb1_J0011"            'J0011	【総括】項目数	件数
            SQL = SQL & ",tb1.J0012 As tb1_J0012"            'J0012	【総括】実施項目数	件数
            SQL = SQL & ",tb1.J0013 As tb1_J0013"            'J0013	【総括】未実施項目数	件数
            SQL = SQL & ",tb1.J0015 As tb1_J0015"            'J0015	【総括】うち要対策項目数	件数
            SQL = SQL & ",tb1.J0016 As tb1_J0016"            'J0016	【総括】うち未実施項目数	件数
            SQL = SQL & ",tb1.J0017 As tb1_J0017"            'J0017	【総括】うち未実施要対策項目数	件数
            SQL = SQL & ",tb1.J0018 As tb1_J0018"            'J0018	【総括】対象者数	人数
            SQL = SQL & ",tb1.J0019 As tb1_J0019"            'J0019	【総括】実施調査対象者数	人数
            SQL = SQL & ",tb1.J0021 As tb1_J0021"            'J0021	【目的】項目数	件数
            SQL = SQL & ",tb1.J0022 As tb1_J0022"            'J0022	【目的】実施項目数	件数
            SQL = SQL & ",tb1.J0023 As tb1_J0023"            'J0023	【目的】未実施項目数	件数
            SQL = SQL & ",tb1.J0025 As tb1_J0025"            'J0025	【目的】うち要対策項目数	件数
            SQL = SQL & ",tb1.J0026 As tb1_J0026"            'J0026	【目的】うち未実施項目数	件数
            SQL = SQL & ",tb1.J0027 As tb1_J0027"            'J0027	【目的】うち未実施要対策項目数	件数
            SQL = SQL & ",tb1.J0028 As tb1_J0028"            'J0028	【目的】対象者数	人数
            SQL = SQL & ",tb1.J0029 As tb1_J0029"            'J0029	【目的】実施調査対象者数	人数
            SQL = SQL & ",tb1.J0031 As tb1_J0031"            'J0031	【実施体制】項目数	件数
            SQL = SQL & ",tb1.J0032 As tb1_J0032"            'J0032	【実施体制】実施項目数	件数
            SQL = SQL & ",tb1.J0033 As tb1_J0033"            'J0033	【実施体制】未実施項目数	件数
            SQL = SQL & ",tb1.J0035 As tb1_J0035"            'J0035	【実施体制】うち要対策項目数	件数
            SQL = SQL & ",tb1.J0036 As tb1_J0036"            'J0036	【実施体制】うち未実施項目数	件数
            SQL = SQL & ",tb1.J0037 As tb1_J0037"            'J0037	【実施体制】うち未実施要対策項目数	件数
            SQL = SQL & ",tb1.J0038 As tb1_J0038"            'J0038	【実施体制】対象者数	人数
            SQL = SQL & ",tb1.J0039 As tb1_J0039"            'J0039	【実施体制】実施調査対象者数	人数
            SQL = SQL & ",tb1.J0041 As tb1_J0041"            'J0041	【平成２０年度実績】項目数	件数
            SQL = SQL & ",tb1.J0042 As tb1_J0042"            'J0042	【平成２０年度実績】実施項目数	件数
            SQL = SQL & ",tb1.J0043 As tb1_J0043"            'J0043	【平成２０年度実績】未実施項目数	件数
            SQL = SQL & ",tb1.J0045 As tb1_J0045"            'J0045	【平成２０年度実績】うち要対策項目数	件数
            SQL = SQL & ",tb1.J0046 As tb1_J0046"            'J0046	【平成２０年度実績】うち未実施項目数	件数
            SQL = SQL & ",tb1.J0047 As tb1_J0047"            'J0047	【平成２０年度実績】うち未実施要対策項目数	件数
            SQL = SQL & ",tb1.J0048 As tb1_J0048"            'J0048	【平成２０年度実績】対象者数	人数
            SQL = SQL & ",tb1.J0049 As tb1_J0049"            'J0049	【平成２０年度実績】実施調査対象者数	人数
            SQL = SQL & ",tb1.J0051 As tb1_J0051"            'J0051	【平成２１年度実績】項目数	件数
            SQL = SQL & ",tb1.J0052 As tb1_J0052"            'J0052	【平成２１年度実績】実施項目数	件数
            SQL = SQL & ",tb1.J0053 As tb1_J0053"            'J0053	【平成２１年度実績】未実施項目数	件数
            SQL = SQL & ",tb1.J0055 As tb1_J0055"            'J0055	【平成２１年度実績】うち要対策項目数	件数
            SQL = SQL & ",tb1.J0056 As tb1_J0056"            'J0056	【平成２１年度実績】うち未実施項目数	件数
            SQL = SQL & ",tb1.J0057 As tb1_J0057"            'J0057	【平成２１年度実績】うち未実施要対策項目数	件数
            SQL = SQL & ",tb1.J0058 As tb1_J0058"            'J0058	【平成２１年度実績】対象者数	人数
            SQL = SQL & ",tb1.J0059 As tb1_J0059"            'J0059	【平成２１年度実績】実施調査対象者数	人数
            SQL = SQL & ",tb1.J0061 As tb1_J0061"            'J0061	【平成２２年度実績】項目数	件数
            SQL = SQL & ",tb1.J0062 As tb1_J0062"            'J0062	【平成２２年度実績】実施項目数	件数
            SQL = SQL & ",tb1.J0063 As tb1_J0063"            'J0063	【平成２２年度実績】未実施項目数	件数
            SQL = SQL & ",tb1.J0071 As tb1_J0071"            'J0071	（再掲）がん実施率	胃がん	肺がん	大腸がん	子宮がん	乳がん	前立腺がん	％
            SQL = SQL & ",tb1.J0072 As tb1_J0072"            'J0072	（再掲）健診案内率	胃がん	肺がん	大腸がん	子宮がん	乳がん	前立腺がん	％
            SQL = SQL & ",tb1.J0073 As tb1_J0073"            'J0073	（再掲）胃がん	有効回答数	件数
            SQL = SQL & ",tb1.J0075 As tb1_J0075"            'J0075	（再掲）肺がん	有効回答数	件数
            SQL = SQL & ",tb1.J0076 As tb1_J0076"            'J0076	（再掲）大腸がん	有効回答数	件数
            SQL = SQL & ",tb1.J0078 As tb1_J0078"            'J0078	（再掲）子宮がん	有効回答数	件数
            SQL = SQL & ",tb1.J0079 As tb1_J0079"            'J0079	（再掲）乳がん	有効回答数	件数
            SQL = SQL & ",tb1.J0081 As tb1_J0081"            'J0081	（再掲）前立腺がん	有効回答数	件数
            SQL = SQL & ",tb1.J0082 As tb1_J0082"            'J0082	（再掲）胃がん	有効割合	％
            SQL = SQL & ",tb1.J0083 As tb1_J0083"            'J0083	（再掲）肺がん	有効割合	％
            SQL = SQL & ",tb1.J0085 As tb1_J0085"            'J0085	（再掲）大腸がん	有効割合	％
            SQL = SQL & ",tb1.J0086 As tb1_J0086"            'J0086	（再掲）子宮がん	有効割合	％
            SQL = SQL & ",tb1.J0088 As tb1_J0088"            'J0088	（再掲）乳がん	有効割合	％
            SQL = SQL & ",tb1.J0089 As tb1_J0089"            'J0089	（再掲）前立腺がん	有効割合	％
            SQL = SQL & ",tb1.J0091 As tb1_J0091"            'J0091	（再掲）胃がん	有効割合(部分点)	％
            SQL = SQL & ",tb1.J0092 As tb1_J0092"            'J0092	（再掲）肺がん	有効割合(部分点)	％
            SQL = SQL & ",tb1.J0093 As tb1_J0093"            'J0093	（再掲）大腸がん	有効割合(部分点)	％
            SQL = SQL & ",tb1.J0095 As tb1_J0095"            'J0095	（再掲）子宮がん	有効割合(部分点)	％
            SQL = SQL & ",tb1.J0096 As tb1_J0096"            'J0096	（再掲）乳がん	有効割合(部分点)	％
            SQL = SQL & ",tb1.J0098 As tb1_J0098"            'J0098	（再掲）前立腺がん	有効割合(部分点)	％
            SQL = SQL & ",tb1.J0099 As tb1_J0099"            'J0099	（再掲）胃がん	検診項目数	件数
            SQL = SQL & ",tb1.J0101 As tb1_J0101"            'J0101	（再掲）肺がん	検診項目数	件数
            SQL = SQL & ",tb1.J0102 As tb1_J0102"            'J0102	（再掲）大腸がん	検診項目数	件数
            SQL = SQL & ",tb1.J0103 As tb1_J0103"            'J0103	（再掲）子宮がん	検診項目数	件数
            SQL = SQL & ",tb1.J0105 As tb1_J0105"            'J0105	（再掲）乳がん	検診項目数	件数
            SQL = SQL & ",tb1.J0106 As tb1_J0106"            'J0106	（再掲）前立腺がん	検診項目数	件数
            SQL = SQL & ",tb1.J0108 As tb1_J0108"            'J0108	（再掲）特定健診	実施項目数	件数
            SQL = SQL & ",tb1.J0109 As tb1_J0109"            'J0109	（再掲）特定健診	未実施項目数	件数
            SQL = SQL & ",tb1.J0111 As tb1_J0111"            'J0111	（再掲）胃がん検診	実施項目数	件数
            SQL = SQL & ",tb1.J0112 As tb1_J0112"            'J0112	（再掲）胃がん検診	未実施項目数	件数
            SQL = SQL & ",tb1.J0113 As tb1_J0113"            'J0113	（再掲）肺がん検診	実施項目数	件数
            SQL = SQL & ",tb1.J0115 As tb1_J0115"            'J0115	（再掲）肺がん検診	未実施項目数	件数
            SQL = SQL & ",tb1.J0116 As tb1_J0116"            'J0116	（再掲）大腸がん検診	実施項目数	件数
            SQL = SQL & ",tb1.J0118 As tb1_J0118"            'J0118	（再掲）大腸がん検診	未実施項目数	件数
            SQL = SQL & ",tb1.J0119 As tb1_J0119"            'J0119	（再掲）子宮がん検診	実施項目数	件数
            SQL = SQL & ",tb1.J0121 As tb1_J0121"            'J0121	（再掲）子宮がん検診	未実施項目数	件数
            SQL = SQL & ",tb1.J0122 As tb1_J0122"            'J0122	（再掲）乳がん検診	実施項目数	件数
            SQL = SQL & ",tb1.J0123 As tb1_J0123"            'J0123	（再掲）乳がん検診	未実施項目数	件数
            SQL = SQL & ",tb1.J0131 As tb1_J0131"            'J0131	（再掲）前立腺がん検診	実施項目数	件数
            SQL = SQL & ",tb1.J0132 As tb1_J0132"            'J0132	（再掲）前立腺がん検診	未実施項目数	件数
            SQL = SQL & ",tb1.J0133 As tb1_J0133"            'J0133	（再掲）肝炎ウイルス検診	実施項目数	件数
            SQL = SQL & ",tb1.J0135 As tb1_J0135"            'J0135	（再掲）肝炎ウイルス検診	未実施項目数	件数
            SQL = SQL & ",tb1.J0136 As tb1_J0136"            'J0136	（再掲）骨粗しょう症検診	実施項目数	件数
            SQL = SQL & ",tb1.J0137 As tb1_J0137"            'J0137	（再掲）骨粗しょう症検診	未実施項目数	件数
            SQL = SQL & ",tb1.J0138 As tb1_J0138"            'J0138	（再掲）後期高齢者医療健診	実施項目数	件数
            SQL = SQL & ",tb1.J0139 As tb1_J0139"            'J0139	（再掲）後期高齢者医療健診	未実施項目数	件数
            SQL = SQL & ",tb1.J0141 As tb1_J0141"            'J0141	（再掲）特定健診	対象者数	人数
            SQL = SQL & ",tb1.J0142 As tb1_J0142"            'J0142	（再掲）特定健診	実施者数	人数
            SQL = SQL & ",tb1.J0143 As tb1_J0143"            'J0143	（再掲）胃がん検診	対象者数	人数
            SQL = SQL & ",tb1.J0145 As tb1_J0145"            'J0145	（再掲）肺がん検診	対象者数	人数
            SQL = SQL & ",tb1.J0146 As tb1_J0146"            'J0146	（再掲）大腸がん検診	対象者数	人数
            SQL = SQL & ",tb1.J0147 As tb1_J0147"            'J0147	（再掲）子宮がん検診	対象者数	人数
            SQL = SQL & ",tb1.J0148 As tb1_J0148"            'J0148	（再掲）乳がん検診	対象者数	人数
            SQL = SQL & ",tb1.J0149 As tb1_J0149"            'J0149	（再掲）前立腺がん検診	対象者数	人数
            SQL = SQL & ",tb1.J0151 As tb1_J0151"            'J0151	（再掲）肝炎ウイルス検診	対象者数	人数
            SQL = SQL & ",tb1.J0152 As tb1_J0152"            'J0152	（再掲）骨粗しょう症検診	対象者数	人数
            SQL = SQL & ",tb1.J0161 As tb1_J0161"            'J0161	療養給付費等（療養諸費）の適正化	本体入力項目数	件数
            SQL = SQL & ",tb1.J0162 As tb1_J0162"            'J0162	療養給付費等（療養諸費）の適正化	実入力項目数	件数
            SQL = SQL & ",tb1.J0163 As tb1_J0163"            'J0163	療養給付費等（療養諸費）の適正化	未入力項目数	件数
            SQL = SQL & ",tb1.J0165 As tb1_J0165"            'J0165	療養給付費等（療養諸費）の適正化	うち要対策項目数	件数
            SQL = SQL & ",tb1.J0166 As tb1_J0166"            'J0166	療養給付費等（療養諸費）の適正化	うち未実施項目数	件数
            SQL = SQL & ",tb1.J0167 As tb1_J0167"            'J0167	療養給付費等（療養諸費）の適正化	うち未実施要対策項目数	件数
            SQL = SQL & ",tb1.J0168 As tb1_J0168"            'J0168	療養給付費等（療養諸費）の適正化	対象者数	人数
            SQL = SQL & ",tb1.J0169 As tb1_J0169"            'J0169	療養給付費等（療養諸費）の適正化	実施調査対象者数	人数
            SQL = SQL & ",tb1.J0171 As tb1_J0171"            'J0171	療養給付費等（療養費給付）の適正化	本体入力項目数	件数
            SQL = SQL & ",tb1.J0172 As tb1_J0172"            'J0172	療養給付費等（療養費給付）の適正化	実入力項目数	件数
            SQL = SQL & ",tb1.J0173 As tb1_J0173"            'J0173	療養給付費等（療養費給付）の適正化	未入力項目数	件数
            SQL = SQL & ",tb1.J0175 As tb1_J0175"            'J0175	療養給付費等（療養費給付）の適正化	うち要対策項目数	件数
            SQL = SQL & ",tb1.J0176 As tb1_J0176"            'J0176	療養給付費等（療養費給付）の適正化	うち未実施項目数	件数
            SQL = SQL & ",tb1.J0177 As tb1_J0177"            'J0177	療養給付費等（療養費給付）の適正化	うち未実施要対策項目数	件数
            SQL = SQL & ",tb1.J0178 As tb1_J0178"            'J0178	療養給付費等（療養費給付）の適正化	対象者数	人数
            SQL = SQL & ",tb1.J0179 As tb1_J0179"            'J0179	療養給付費等（療養費給付）の適正化	実施調査対象者数	人数
            SQL = SQL & ",tb1.J0181 As tb1_J0181"            'J0181	療養給付費等（訪問看護療養費）の適正化	本体入力項目数	件数
            SQL = SQL & ",tb1.J0182 As tb1_J0182"            'J0182	療養給付費等（訪問看護療養費）の適正化	実入力項目数	件数
            SQL = SQL & ",tb1.J0191 As tb1_J0191"            'J0191	療養給付費等（訪問看護療養費）の適正化	うち要対策項目数	件数
            SQL = SQL & ",tb1.J0192 As tb1_J0192"            'J0192	療養給付費等（訪問看護療養費）の適正化	うち未実施項目数	件数
            SQL = SQL & ",tb1.J0193 As tb1_J0193"            'J0193	療養給付費等（訪問看護療養費）の適正化	うち未実施要対策項目数	件数
            SQL = SQL & " from JISY0812A As tb1 "
            ' g選択 is written into the statement as a literal and picks one of the two branches.
            ' With 0, only insurer pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1, every insurer whose SEL in 保険者マスタ
            ' is 1 is kept, and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ has no effect. Any other value matches no row. AND
            ' binds tighter than OR, so each branch pairs its own test with its own g選択 check. The
            ' year is quoted with single quotes doubled. The prefecture and insurer numbers go
            ' through Val, which reads only leading digits, so "013" becomes 13 and non-numeric
            ' text becomes 0. The SEL subquery is compared as a single value, so it relies on one
            ' master row per TCD and HCD. The range 001 to 887 compares numbers, so the leading
            ' zeros change nothing, and insurers outside 1 to 887 are left out even when selected.
            SQL = SQL & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                      & " and " _
                      & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                      & " and " _
                      & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                      & " and " _
                      & " " & g選択 & "=0" _
                      & " or " _
                      & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
                      & " and " _
                      & " HCD=tb1.HCD)=1 " _
                      & " and " _
                      & " " & g選択 & "=1)) and tb1.HCD between 001 and 887 "
            ' NENDO is fixed by the WHERE, so in practice the lines come out in insurer-number
            ' order.
            SQL = SQL & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
            JY07022CV = False
            Dim SW As System.IO.StreamWriter
            ' Code page 932 is Shift-JIS, so the whole file is written in that encoding.
            ' Characters it cannot represent are replaced by the encoding's default fallback.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Opened before the Try and with append set to False, so an existing file at pPATH is
            ' overwritten. If the file cannot be opened, the exception leaves as it is, without
            ' the JY07022CV prefix and before any cleanup.
            SW = New System.IO.StreamWriter(pPATH, False, enc)
            ' iFlg is True while the writer is open. It tells the Finally block that the writer
            ' still has to be closed.
            iFlg = True
            Try
                Dim tmpData As String = ""
                ' The field names are enclosed in double quotes, written as doubled quotes inside
                ' the VB literal. The first three columns use Japanese labels and the rest use the
                ' J codes themselves.
                tmpData = tmpData & """年度"""                                                      '"年度"
                tmpData = tmpData & ",""保険者番号"""                                                     '"保険者番号"
                tmpData = tmpData & ",""保険者名"""                                                       '"保険者名"
                tmpData = tmpData & ",""J0001"""            'J0001	保険証発行率
                tmpData = tmpData & ",""J0011"""            'J0011	【総括】項目数	件数
                tmpData = tmpData & ",""J0012"""            'J0012	【総括】実施項目数	件数
                tmpData = tmpData & ",""J0013"""            'J0013	【総括】未実施項目数	件数
                tmpData = tmpData & ",""J0015"""            'J0015	【総括】うち要対策項目数	件数
                tmpData = tmpData & ",""J0016"""            'J0016	【総括】うち未実施項目数	件数
                tmpData = tmpData & ",""J0017"""            'J0017	【総括】うち未実施要対策項目数	件数
                tmpData = tmpData & ",""J0018"""            'J0018	【総括】対象者数	人数
                tmpData = tmpData & ",""J0019"""            'J0019	【総括】実施調査対象者数	人数
                tmpData = tmpData & ",""J0021"""            'J0021	【目的】項目数	件数
                tmpData = tmpData & ",""J0022"""            'J0022	【目的】実施項目数	件数
                tmpData = tmpData & ",""J0023"""            'J0023	【目的】未実施項目数	件数
                tmpData = tmpData & ",""J0025"""            'J0025	【目的】うち要対策項目数	件数
                tmpData = tmpData & ",""J0026"""            'J0026	【目的】うち未実施項目数	件数
                tmpData = tmpData & ",""J0027"""            'J0027	【目的】うち未実施要対策項目数	件数
                tmpData = tmpData & ",""J0028"""            'J0028	【目的】対象者数	人数
                tmpData = tmpData & ",""J0029"""            'J0029	【目的】実施調査対象者数	人数
                tmpData = tmpData & ",""J0031"""            'J0031	【実施体制】項目数	件数
                tmpData = tmpData & ",""J0032"""            'J0032	【実施体制】実施項目数	件数
                tmpData = tmpData & ",""J0033"""            'J0033	【実施体制】未実施項目数	件数
                tmpData = tmpData & ",""J0035"""            'J0035	【実施体制】うち要対策項目数	件数
                tmpData = tmpData & ",""J0036"""            'J0036	【実施体制】うち未実施項目数	件数
                tmpData = tmpData & ",""J0037"""            'J0037	【実施体制】うち未実施要対策項目数	件数
                tmpData = tmpData & ",""J0038"""            'J0038	【実施体制】対象者数	人数
                tmpData = tmpData & ",""J0039"""            'J0039	【実施体制】実施調査対象者数	人数
                tmpData = tmpData & ",""J0041"""            'J0041	【平成２０年度実績】項目数	件数
                tmpData = tmpData & ",""J0042"""            'J0042	【平成２０年度実績】実施項目数	件数
                tmpData = tmpData & ",""J0043"""            'J0043	【平成２０年度実績】未実施項目数	件数
                tmpData = tmpData & ",""J0045"""            'J0045	【平成２０年度実績】うち要対策項目数	件数
                tmpData = tmpData & ",""J0046"""            'J0046	【平成２０年度実績】うち未実施項目数	件数
                tmpData = tmpData & ",""J0047"""            'J0047	【平成２０年度実績】うち未実施要対策項目数	件数
                tmpData = tmpData & ",""J0048"""            'J0048	【平成２０年度実績】対象者数	人数
                tmpData = tmpData & ",""J0049"""            'J0049	【平成２０年度実績】実施調査対象者数	人数
                tmpData = tmpData & ",""J0051"""            'J0051	【平成２１年度実績】項目数	件数
                tmpData = tmpData & ",""J0052"""            'J0052	【平成２１年度実績】実施項目数	件数
                tmpData = tmpData & ",""J0053"""            'J0053	【平成２１年度実績】未実施項目数	件数
                tmpData = tmpData & ",""J0055"""            'J0055	【平成２１年度実績】うち要対策項目数	件数
                tmpData = tmpData & ",""J0056"""            'J0056	【平成２１年度実績】うち未実施項目数	件数
                tmpData = tmpData & ",""J0057"""            'J0057	【平成２１年度実績】うち未実施要対策項目数	件数
                tmpData = tmpData & ",""J0058"""            'J0058	【平成２１年度実績】対象者数	人数
                tmpData = tmpData & ",""J0059"""            'J0059	【平成２１年度実績】実施調査対象者数	人数
                tmpData = tmpData & ",""J0061"""            'J0061	【平成２２年度実績】項目数	件数
                tmpData = tmpData & ",""J0062"""            'J0062	【平成２２年度実績】実施項目数	件数
                tmpData = tmpData & ",""J0063"""            'J0063	【平成２２年度実績】未実施項目数	件数
                tmpData = tmpData & ",""J0071"""            'J0071	（再掲）がん実施率	胃がん	肺がん	大腸がん	子宮がん	乳がん	前立腺がん	％
                tmpData = tmpData & ",""J0072"""            'J0072	（再掲）健診案内率	胃がん	肺がん	大腸がん	子宮がん	乳がん	前立腺がん	％
                tmpData = tmpData & ",""J0073"""            'J0073	（再掲）胃がん	有効回答数	件数
                tmpData = tmpData & ",""J0075"""            'J0075	（再掲）肺がん	有効回答数	件数
                tmpData = tmpData & ",""J0076"""            'J0076	（再掲）大腸がん	有効回答数	件数
                tmpData = tmpData & ",""J0078"""            'J0078	（再掲）子宮がん	有効回答数	件数
                tmpData = tmpData & ",""J0079"""            'J0079	（再掲）乳がん	有効回答数	件数
                tmpData = tmpData & ",""J0081"""            'J0081	（再掲）前立腺がん	有効回答数	件数
                tmpData = tmpData & ",""J0082"""            'J0082	（再掲）胃がん	有効割合	％
                tmpData = tmpData & ",""J0083"""            'J0083	（再掲）肺がん	有効割合	％
                tmpData = tmpData & ",""J0085"""            'J0085	（再掲）大腸がん	有効割合	％
                tmpData = tmpData & ",""J0086"""            'J0086	（再掲）子宮がん	有効割合	％
                tmpData = tmpData & ",""J0088"""            'J0088	（再掲）乳がん	有効割合	％
                tmpData = tmpData & ",""J0089"""            'J0089	（再掲）前立腺がん	有効割合	％
                tmpData = tmpData & ",""J0091"""            'J0091	（再掲）胃がん	有効割合(部分点)	％
                tmpData = tmpData & ",""J0092"""            'J0092	（再掲）肺がん	有効割合(部分点)	％
                tmpData = tmpData & ",""J0093"""            'J0093	（再掲）大腸がん	有効割合(部分点)	％
                tmpData = tmpData & ",""J0095"""            'J0095	（再掲）子宮がん	有効割合(部分点)	％
                tmpData = tmpData & ",""J0096"""            'J0096	（再掲）乳がん	有効割合(部分点)	％
                tmpData = tmpData & ",""J0098"""            'J0098	（再掲）前立腺がん	有効割合(部分点)	％
                tmpData = tmpData & ",""J0099"""            'J0099	（再掲）胃がん	検診項目数	件数
                tmpData = tmpData & ",""J0101"""            'J0101	（再掲）肺がん	検診項目数	件数
                tmpData = tmpData & ",""J0102"""            'J0102	（再掲）大腸がん	検診項目数	件数
                tmpData = tmpData & ",""J0103"""            'J0103	（再掲）子宮がん	検診項目数	件数
                tmpData = tmpData & ",""J0105"""            'J0105	（再掲）乳がん	検診項目数	件数
                tmpData = tmpData & ",""J0106"""            'J0106	（再掲）前立腺がん	検診項目数	件数
                tmpData = tmpData & ",""J0108"""            'J0108	（再掲）特定健診	実施項目数	件数
                tmpData = tmpData & ",""J0109"""            'J0109	（再掲）特定健診	未実施項目数	件数
                tmpData = tmpData & ",""J0111"""            'J0111	（再掲）胃がん検診	実施項目数	件数
                tmpData = tmpData & ",""J0112"""            'J0112	（再掲）胃がん検診	未実施項目数	件数
                tmpData = tmpData & ",""J0113"""            'J0113	（再掲）肺がん検診	実施項目数	件数
                tmpData = tmpData & ",""J0115"""            'J0115	（再掲）肺がん検診	未実施項目数	件数
                tmpData = tmpData & ",""J0116"""            'J0116	（再掲）大腸がん検診	実施項目数	件数
                tmpData = tmpData & ",""J0118"""            'J0118	（再掲）大腸がん検診	未実施項目数	件数
                tmpData = tmpData & ",""J0119"""            'J0119	（再掲）子宮がん検診	実施項目数	件数
                tmpData = tmpData & ",""J0121"""            'J0121	（再掲）子宮がん検診	未実施項目数	件数
                tmpData = tmpData & ",""J0122"""            'J0122	（再掲）乳がん検診	実施項目数	件数
                tmpData = tmpData & ",""J0123"""            'J0123	（再掲）乳がん検診	未実施項目数	件数
                tmpData = tmpData & ",""J0131"""            'J0131	（再掲）前立腺がん検診	実施項目数	件数
                tmpData = tmpData & ",""J0132"""            'J0132	（再掲）前立腺がん検診	未実施項目数	件数
                tmpData = tmpData & ",""J0133"""            'J0133	（再掲）肝炎ウイルス検診	実施項目数	件数
                tmpData = tmpData & ",""J0135"""            'J0135	（再掲）肝炎ウイルス検診	未実施項目数	件数
                tmpData = tmpData & ",""J0136"""            'J0136	（再掲）骨粗しょう症検診	実施項目数	件数
                tmpData = tmpData & ",""J0137"""            'J0137	（再掲）骨粗しょう症検診	未実施項目数	件数
                tmpData = tmpData & ",""J0138"""            'J0138	（再掲）後期高齢者医療健診	実施項目数	件数
                tmpData = tmpData & ",""J0139"""            'J0139	（再掲）後期高齢者医療健診	未実施項目数	件数
                tmpData = tmpData & ",""J0141"""            'J0141	（再掲）特定健診	対象者数	人数
                tmpData = tmpData & ",""J0142"""            'J0142	（再掲）特定健診	実施者数	人数
                tmpData = tmpData & ",""J0143"""            'J0143	（再掲）胃がん検診	対象者数	人数
                tmpData = tmpData & ",""J0145"""            'J0145	（再掲）肺がん検診	対象者数	人数
                tmpData = tmpData & ",""J0146"""            'J0146	（再掲）大腸がん検診	対象者数	人数
                tmpData = tmpData & ",""J0147"""            'J0147	（再掲）子宮がん検診	対象者数	人数
                tmpData = tmpData & ",""J0148"""            'J0148	（再掲）乳がん検診	対象者数	人数
                tmpData = tmpData & ",""J0149"""            'J0149	（再掲）前立腺がん検診	対象者数	人数
                tmpData = tmpData & ",""J0151"""            'J0151	（再掲）肝炎ウイルス検診	対象者数	人数
                tmpData = tmpData & ",""J0152"""            'J0152	（再掲）骨粗しょう症検診	対象者数	人数
                tmpData = tmpData & ",""J0161"""            'J0161	療養給付費等（療養諸費）の適正化	本体入力項目数	件数
                tmpData = tmpData & ",""J0162"""            'J0162	療養給付費等（療養諸費）の適正化	実入力項目数	件数
                tmpData = tmpData & ",""J0163"""            'J0163	療養給付費等（療養諸費）の適正化	未入力項目数	件数
                tmpData = tmpData & ",""J0165"""            'J0165	療養給付費等（療養諸費）の適正化	うち要対策項目数	件数
                tmpData = tmpData & ",""J0166"""            'J0166	療養給付費等（療養諸費）の適正化	うち未実施項目数	件数
                tmpData = tmpData & ",""J0167"""            'J0167	療養給付費等（療養諸費）の適正化	うち未実施要対策項目数	件数
                tmpData = tmpData & ",""J0168"""            'J0168	療養給付費等（療養諸費）の適正化	対象者数	人数
                tmpData = tmpData & ",""J0169"""            'J0169	療養給付費等（療養諸費）の適正化	実施調査対象者数	人数
                tmpData = tmpData & ",""J0171"""            'J0171	療養給付費等（療養費給付）の適正化	本体入力項目数	件数
                tmpData = tmpData & ",""J0172"""            'J0172	療養給付費等（療養費給付）の適正化	実入力項目数	件数
                tmpData = tmpData & ",""J0173"""            'J0173	療養給付費等（療養費給付）の適正化	未入力項目数	件数
                tmpData = tmpData & ",""J0175"""            'J0175	療養給付費等（療養費給付）の適正化	うち要対策項目数	件数
                tmpData = tmpData & ",""J0176"""            'J0176	療養給付費等（療養費給付）の適正化	うち未実施項目数	件数
                tmpData = tmpData & ",""J0177"""            'J0177	療養給付費等（療養費給付）の適正化	うち未実施要対策項目数	件数
                tmpData = tmpData & ",""J0178"""            'J0178	療養給付費等（療養費給付）の適正化	対象者数	人数
                tmpData = tmpData & ",""J0179"""            'J0179	療養給付費等（療養費給付）の適正化	実施調査対象者数	人数
                tmpData = tmpData & ",""J0181"""            'J0181	療養給付費等（訪問看護療養費）の適正化	本体入力項目数	件数
                tmpData = tmpData & ",""J0182"""            'J0182	療養給付費等（訪問看護療養費）の適正化	実入力項目数	件数
                tmpData = tmpData & ",""J0191"""            'J0191	療養給付費等（訪問看護療養費）の適正化	うち要対策項目数	件数
                tmpData = tmpData & ",""J0192"""            'J0192	療養給付費等（訪問看護療養費）の適正化	うち未実施項目数	件数
                tmpData = tmpData & ",""J0193"""            'J0193	療養給付費等（訪問看護療養費）の適正化	うち未実施要対策項目数	件数
                ' The header is written before the query runs, so the file exists even if the
                ' query then fails. The Finally block deletes it again when no data line follows.
                SW.WriteLine(tmpData)
                Dim MyValue As String = ""
                ' The query runs inside the Try, so a query error still goes through the Catch and
                ' the Finally cleanup.
                MyRed = DBJ.ExecuteSql2(SQL, -1)
                ' With no matching rows the loop is skipped and iCnt stays 0, which later removes
                ' the file.
                If MyRed.HasRows Then
                    Do Until MyRed.Read() = False
                        MyValue = ""
                        ' The year column is quoted text produced by GetWareki2 with the ggJJ年度
                        ' pattern. The insurer number after it is written without quotes.
                        MyValue = MyValue & """" & GetWareki2(CStr(MyRed.Item("tb1_NENDO")), "ggJJ年度") & """" '年度
                        ' Val followed by ToString("000") pads the insurer number to three digits:
                        ' 7 becomes 007 and 45 becomes 045. The WHERE range keeps HCD at most 887,
                        ' so the value never needs a fourth digit.
                        MyValue = MyValue & "," & Val(MyRed.Item("tb1_HCD")).ToString("000")                   '保険者番号
                        ' An empty name is written as an empty field with no quotes. Any other
                        ' name is wrapped in double quotes, with any quote inside it doubled.
                        MyValue = MyValue & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & MyRed.Item("tb1_TCD") & " AND " & "HCD" & "=" & MyRed.Item("tb1_HCD")) = "", "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & MyRed.Item("tb1_TCD") & " AND " & "HCD" & "=" & MyRed.Item("tb1_HCD")), """", """""") & """")  '保険者名
                        ' Truncates toward zero at eight decimals instead of rounding, then pads
                        ' to exactly eight places. For example, 0.123456789 times 100000000 is
                        ' 12345678.9, Fix gives 12345678, and the output is 0.12345678; 0.5 is
                        ' written as 0.50000000. A NULL in J0001 makes CStr fail, which ends the
                        ' export through the Catch below.
                        MyValue = MyValue & "," & (Fix(Decimal.Parse(CStr(MyRed.Item("tb1_J0001"))) * 100000000) / 100000000).ToString("0.00000000")              'J0001	保険証発行率
                        ' From here on, each column is written as the reader returns it, without
                        ' quotes or formatting, in the same order as the header.
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0011")       'J0011	【総括】項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0012")       'J0012	【総括】実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0013")       'J0013	【総括】未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0015")       'J0015	【総括】うち要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0016")       'J0016	【総括】うち未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0017")       'J0017	【総括】うち未実施要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0018")       'J0018	【総括】対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0019")       'J0019	【総括】実施調査対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0021")       'J0021	【目的】項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0022")       'J0022	【目的】実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0023")       'J0023	【目的】未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0025")       'J0025	【目的】うち要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0026")       'J0026	【目的】うち未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0027")       'J0027	【目的】うち未実施要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0028")       'J0028	【目的】対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0029")       'J0029	【目的】実施調査対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0031")       'J0031	【実施体制】項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0032")       'J0032	【実施体制】実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0033")       'J0033	【実施体制】未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0035")       'J0035	【実施体制】うち要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0036")       'J0036	【実施体制】うち未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0037")       'J0037	【実施体制】うち未実施要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0038")       'J0038	【実施体制】対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0039")       'J0039	【実施体制】実施調査対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0041")       'J0041	【平成２０年度実績】項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0042")       'J0042	【平成２０年度実績】実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0043")       'J0043	【平成２０年度実績】未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0045")       'J0045	【平成２０年度実績】うち要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0046")       'J0046	【平成２０年度実績】うち未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0047")       'J0047	【平成２０年度実績】うち未実施要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0048")       'J0048	【平成２０年度実績】対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0049")       'J0049	【平成２０年度実績】実施調査対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0051")       'J0051	【平成２１年度実績】項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0052")       'J0052	【平成２１年度実績】実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0053")       'J0053	【平成２１年度実績】未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0055")       'J0055	【平成２１年度実績】うち要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0056")       'J0056	【平成２１年度実績】うち未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0057")       'J0057	【平成２１年度実績】うち未実施要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0058")       'J0058	【平成２１年度実績】対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0059")       'J0059	【平成２１年度実績】実施調査対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0061")       'J0061	【平成２２年度実績】項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0062")       'J0062	【平成２２年度実績】実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0063")       'J0063	【平成２２年度実績】未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0071")       'J0071	（再掲）がん実施率	胃がん	肺がん	大腸がん	子宮がん	乳がん	前立腺がん	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0072")       'J0072	（再掲）健診案内率	胃がん	肺がん	大腸がん	子宮がん	乳がん	前立腺がん	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0073")       'J0073	（再掲）胃がん	有効回答数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0075")       'J0075	（再掲）肺がん	有効回答数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0076")       'J0076	（再掲）大腸がん	有効回答数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0078")       'J0078	（再掲）子宮がん	有効回答数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0079")       'J0079	（再掲）乳がん	有効回答数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0081")       'J0081	（再掲）前立腺がん	有効回答数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0082")       'J0082	（再掲）胃がん	有効割合	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0083")       'J0083	（再掲）肺がん	有効割合	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0085")       'J0085	（再掲）大腸がん	有効割合	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0086")       'J0086	（再掲）子宮がん	有効割合	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0088")       'J0088	（再掲）乳がん	有効割合	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0089")       'J0089	（再掲）前立腺がん	有効割合	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0091")       'J0091	（再掲）胃がん	有効割合(部分点)	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0092")       'J0092	（再掲）肺がん	有効割合(部分点)	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0093")       'J0093	（再掲）大腸がん	有効割合(部分点)	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0095")       'J0095	（再掲）子宮がん	有効割合(部分点)	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0096")       'J0096	（再掲）乳がん	有効割合(部分点)	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0098")       'J0098	（再掲）前立腺がん	有効割合(部分点)	％
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0099")       'J0099	（再掲）胃がん	検診項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0101")       'J0101	（再掲）肺がん	検診項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0102")       'J0102	（再掲）大腸がん	検診項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0103")       'J0103	（再掲）子宮がん	検診項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0105")       'J0105	（再掲）乳がん	検診項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0106")       'J0106	（再掲）前立腺がん	検診項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0108")       'J0108	（再掲）特定健診	実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0109")       'J0109	（再掲）特定健診	未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0111")       'J0111	（再掲）胃がん検診	実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0112")       'J0112	（再掲）胃がん検診	未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0113")       'J0113	（再掲）肺がん検診	実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0115")       'J0115	（再掲）肺がん検診	未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0116")       'J0116	（再掲）大腸がん検診	実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0118")       'J0118	（再掲）大腸がん検診	未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0119")       'J0119	（再掲）子宮がん検診	実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0121")       'J0121	（再掲）子宮がん検診	未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0122")       'J0122	（再掲）乳がん検診	実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0123")       'J0123	（再掲）乳がん検診	未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0131")       'J0131	（再掲）前立腺がん検診	実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0132")       'J0132	（再掲）前立腺がん検診	未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0133")       'J0133	（再掲）肝炎ウイルス検診	実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0135")       'J0135	（再掲）肝炎ウイルス検診	未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0136")       'J0136	（再掲）骨粗しょう症検診	実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0137")       'J0137	（再掲）骨粗しょう症検診	未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0138")       'J0138	（再掲）後期高齢者医療健診	実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0139")       'J0139	（再掲）後期高齢者医療健診	未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0141")       'J0141	（再掲）特定健診	対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0142")       'J0142	（再掲）特定健診	実施者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0143")       'J0143	（再掲）胃がん検診	対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0145")       'J0145	（再掲）肺がん検診	対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0146")       'J0146	（再掲）大腸がん検診	対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0147")       'J0147	（再掲）子宮がん検診	対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0148")       'J0148	（再掲）乳がん検診	対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0149")       'J0149	（再掲）前立腺がん検診	対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0151")       'J0151	（再掲）肝炎ウイルス検診	対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0152")       'J0152	（再掲）骨粗しょう症検診	対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0161")       'J0161	療養給付費等（療養諸費）の適正化	本体入力項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0162")       'J0162	療養給付費等（療養諸費）の適正化	実入力項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0163")       'J0163	療養給付費等（療養諸費）の適正化	未入力項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0165")       'J0165	療養給付費等（療養諸費）の適正化	うち要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0166")       'J0166	療養給付費等（療養諸費）の適正化	うち未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0167")       'J0167	療養給付費等（療養諸費）の適正化	うち未実施要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0168")       'J0168	療養給付費等（療養諸費）の適正化	対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0169")       'J0169	療養給付費等（療養諸費）の適正化	実施調査対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0171")       'J0171	療養給付費等（療養費給付）の適正化	本体入力項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0172")       'J0172	療養給付費等（療養費給付）の適正化	実入力項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0173")       'J0173	療養給付費等（療養費給付）の適正化	未入力項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0175")       'J0175	療養給付費等（療養費給付）の適正化	うち要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0176")       'J0176	療養給付費等（療養費給付）の適正化	うち未実施項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0177")       'J0177	療養給付費等（療養費給付）の適正化	うち未実施要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0178")       'J0178	療養給付費等（療養費給付）の適正化	対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0179")       'J0179	療養給付費等（療養費給付）の適正化	実施調査対象者数	人数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0181")       'J0181	療養給付費等（訪問看護療養費）の適正化	本体入力項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0182")       'J0182	療養給付費等（訪問看護療養費）の適正化	実入力項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0191")       'J0191	療養給付費等（訪問看護療養費）の適正化	うち要対策項目数	件数
                        MyValue = MyValue & "," & MyRed.Item("tb1_J0192")       'J0192	療養給付費等（訪問看護療養費）の適正化	うち未実施項目数	件数
                        ' Goes through the same eight-decimal truncation as J0001, so even a whole
                        ' number is written with decimals: 3 becomes 3.00000000. A NULL here ends
                        ' the export the same way.
                        MyValue = MyValue & "," & (Fix(Decimal.Parse(CStr(MyRed.Item("tb1_J0193"))) * 100000000) / 100000000).ToString("0.00000000")              'J0193	療養給付費等（訪問看護療養費）の適正化	うち未実施要対策項目数	件数
                        ' Each data line passes through CNM_CUT before it is written; the header
                        ' line does not.
                        SW.WriteLine(CNM_CUT(MyValue))
                        ' Counted only after the line is written, so iCnt equals the number of
                        ' data lines in the file.
                        iCnt = iCnt + 1
                    Loop
                End If
                SW.Close()
                ' Cleared only after a normal close, so Finally closes the writer only when an
                ' exception skipped this point.
                iFlg = False
            Catch ex As Exception
                ' Prefixes the function name and keeps the original exception as the inner one.
                ' Finally still runs before this exception leaves, so the file cleanup and the
                ' reader disposal below always happen.
                Throw New Exception("JY07022CV " & ex.Message, ex)
            Finally
                ' Only the exception path gets here with iFlg still True.
                If iFlg = True Then SW.Close()
                ' Runs after success and after failure alike. When no data line was written, the
                ' file holding only the header is removed. Because the writer was opened without
                ' append, an earlier file at pPATH is also gone in that case.
                If iCnt = 0 And System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                Else
                    ' Reached whenever at least one row was written, even if a later row then
                    ' failed. In that case the partial file stays on disk, and its rows are still
                    ' added to JISCNT.
                    JISCNT = JISCNT + iCnt
                End If
                ' MyRed stays Nothing when the query itself failed, hence the check before
                ' Dispose.
                If Not MyRed Is Nothing Then MyRed.Dispose()
            End Try
            ' Reached only when nothing threw, so every completed run returns True, including a
            ' run with no rows. Failures reach the caller as exceptions.
            JY07022CV = True
        End Function

    End Class
