' Writes one year's rows of table JISY0913 for one prefecture code to a CSV file in code page 932,
' and removes the file again if no data row was written. JY08031CV builds the query text first and
' opens the file. It then writes a quoted header line and reads rows through DBJ.ExecuteSql2,
' turning each row into one CSV line that is passed through CNM_CUT before it is written. Row
' lines are counted, and the count is added to JISCNT, a total kept outside this method that grows
' across calls. The header list, the SELECT list and the row-building list must keep the same
' column order for the file to line up.
Partial Public Class FPDCLASSjcsv

    '-------------------------------------------------------------------------------
    '　医療のみＣＳＶデータ出力
    '
    '　引数　：g選択    O 0:すべての健保 1:選択された健保のみ
    '　　　　：pPATH    I   格納先のパスを指定
    '　　　　：pﾈﾝﾄﾞ    I   年度
    '　　　　：pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    I   都道府県番号
    '　　　　：pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ    I   保険者番号
    '　戻り値：True-正常終了、False-エラー終了
    '-------------------------------------------------------------------------------
    Public Function JY08031CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader starts as Nothing so the Finally block can tell whether the query ever ran
        ' before it disposes the reader.
        Dim cmd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim wrstr As String = ""
        ' sw is True while the StreamWriter is open and not yet closed by the normal path, so
        ' Finally closes it only when an exception left it open.
        Dim sw As Boolean = False
        ' pCNT counts data lines only, not the header; it decides both whether the file is kept
        ' and how much is added to JISCNT.
        Dim pCNT As Integer = 0

        ' Every column gets a tb1_ alias, and the row loop reads values by that alias, so renaming
        ' an alias here means changing the matching cmd("...") lookup below. The J codes are not
        ' contiguous (for example J0014 and J0063 to J0070 are absent), and the header and row
        ' lists repeat exactly this set and order.
        SQL = "SELECT "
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

        SQL = SQL & " from JISY0913 As tb1 "
        ' The year goes in as a quoted literal with single quotes doubled, while the prefecture
        ' and insurer numbers go through Val, so "13" gives 13, "13a" gives 13 and "abc" gives 0.
        ' Because AND binds tighter than OR, the filter means (HCD = given number AND g選択 = 0) OR
        ' (master SEL = 1 AND g選択 = 1). For example, g選択 = 0 with "305" selects only insurer 305,
        ' while g選択 = 1 ignores the insurer argument and takes every insurer whose master row has
        ' SEL = 1. Any other g選択 matches nothing. Insurer numbers outside 300 to 887 are always
        ' excluded.
        SQL = SQL & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                        & " and " _
                        & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                        & " and " _
                        & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                        & " and " _
                        & g選択 & "=0 or " _
                        & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
                        & " and " _
                        & "HCD=tb1.HCD)=1 " _
                        & " and " _
                        & g選択 & "=1)) and tb1.HCD between 300 and 887 "
        ' Rows come out by year and then by insurer number, and the CSV keeps that order.
        SQL = SQL & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The Catch block rethrows, and the writer is created outside the Try, so a caller gets
        ' either True from the end of the method or an exception; this False is never what a
        ' caller receives.
        JY08031CV = False
        'CSVファイルに書き込むときに使うEncoding
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        'CSVファイルに書き込む 
        Dim sr As New System.IO.StreamWriter(pPATH, False, enc)
        ' Set right after the writer opens so that any failure inside the Try still closes the
        ' file in Finally.
        sw = True
        Try

            ' The header has three fixed columns (year, insurer number, insurer name), then one
            ' quoted J code per selected column. Its order must match the value order written per
            ' row.
            wrstr = ""
            wrstr = wrstr & """年度"""
            wrstr = wrstr & ",""保険者番号"""
            wrstr = wrstr & ",""保険者名"""
            wrstr = wrstr & ",""J0001"""
            wrstr = wrstr & ",""J0011"""
            wrstr = wrstr & ",""J0012"""
            wrstr = wrstr & ",""J0013"""
            wrstr = wrstr & ",""J0015"""
            wrstr = wrstr & ",""J0016"""
            wrstr = wrstr & ",""J0017"""
            wrstr = wrstr & ",""J0018"""
            wrstr = wrstr & ",""J0019"""
            wrstr = wrstr & ",""J0021"""
            wrstr = wrstr & ",""J0022"""
            wrstr = wrstr & ",""J0023"""
            wrstr = wrstr & ",""J0025"""
            wrstr = wrstr & ",""J0026"""
            wrstr = wrstr & ",""J0027"""
            wrstr = wrstr & ",""J0028"""
            wrstr = wrstr & ",""J0029"""
            wrstr = wrstr & ",""J0031"""
            wrstr = wrstr & ",""J0032"""
            wrstr = wrstr & ",""J0033"""
            wrstr = wrstr & ",""J0035"""
            wrstr = wrstr & ",""J0036"""
            wrstr = wrstr & ",""J0037"""
            wrstr = wrstr & ",""J0038"""
            wrstr = wrstr & ",""J0039"""
            wrstr = wrstr & ",""J0041"""
            wrstr = wrstr & ",""J0042"""
            wrstr = wrstr & ",""J0043"""
            wrstr = wrstr & ",""J0045"""
            wrstr = wrstr & ",""J0046"""
            wrstr = wrstr & ",""J0047"""
            wrstr = wrstr & ",""J0048"""
            wrstr = wrstr & ",""J0049"""
            wrstr = wrstr & ",""J0051"""
            wrstr = wrstr & ",""J0052"""
            wrstr = wrstr & ",""J0053"""
            wrstr = wrstr & ",""J0055"""
            wrstr = wrstr & ",""J0056"""
            wrstr = wrstr & ",""J0057"""
            wrstr = wrstr & ",""J0058"""
            wrstr = wrstr & ",""J0059"""
            wrstr = wrstr & ",""J0061"""
            wrstr = wrstr & ",""J0062"""
            wrstr = wrstr & ",""J0071"""
            wrstr = wrstr & ",""J0072"""
            wrstr = wrstr & ",""J0073"""
            wrstr = wrstr & ",""J0075"""
            wrstr = wrstr & ",""J0076"""
            wrstr = wrstr & ",""J0078"""
            wrstr = wrstr & ",""J0079"""
            wrstr = wrstr & ",""J0081"""
            wrstr = wrstr & ",""J0082"""
            wrstr = wrstr & ",""J0083"""
            wrstr = wrstr & ",""J0085"""
            wrstr = wrstr & ",""J0086"""
            wrstr = wrstr & ",""J0088"""
            wrstr = wrstr & ",""J0089"""
            wrstr = wrstr & ",""J0091"""
            wrstr = wrstr & ",""J0092"""
            wrstr = wrstr & ",""J0093"""
            wrstr = wrstr & ",""J0095"""
            wrstr = wrstr & ",""J0096"""
            wrstr = wrstr & ",""J0098"""
            wrstr = wrstr & ",""J0099"""
            wrstr = wrstr & ",""J0101"""
            wrstr = wrstr & ",""J0102"""
            wrstr = wrstr & ",""J0103"""
            wrstr = wrstr & ",""J0105"""
            wrstr = wrstr & ",""J0106"""
            wrstr = wrstr & ",""J0108"""
            wrstr = wrstr & ",""J0109"""
            wrstr = wrstr & ",""J0111"""
            wrstr = wrstr & ",""J0112"""
            wrstr = wrstr & ",""J0113"""
            wrstr = wrstr & ",""J0115"""
            wrstr = wrstr & ",""J0116"""
            wrstr = wrstr & ",""J0118"""
            wrstr = wrstr & ",""J0119"""
            wrstr = wrstr & ",""J0121"""
            wrstr = wrstr & ",""J0122"""
            wrstr = wrstr & ",""J0131"""
            wrstr = wrstr & ",""J0132"""
            wrstr = wrstr & ",""J0133"""
            wrstr = wrstr & ",""J0135"""
            wrstr = wrstr & ",""J0136"""
            wrstr = wrstr & ",""J0137"""
            wrstr = wrstr & ",""J0138"""
            wrstr = wrstr & ",""J0139"""
            wrstr = wrstr & ",""J0141"""
            wrstr = wrstr & ",""J0142"""
            wrstr = wrstr & ",""J0143"""
            wrstr = wrstr & ",""J0145"""
            wrstr = wrstr & ",""J0146"""
            wrstr = wrstr & ",""J0147"""
            wrstr = wrstr & ",""J0148"""
            wrstr = wrstr & ",""J0149"""
            wrstr = wrstr & ",""J0151"""
            wrstr = wrstr & ",""J0152"""
            wrstr = wrstr & ",""J0161"""
            wrstr = wrstr & ",""J0162"""
            wrstr = wrstr & ",""J0163"""
            wrstr = wrstr & ",""J0165"""
            wrstr = wrstr & ",""J0166"""
            wrstr = wrstr & ",""J0167"""
            wrstr = wrstr & ",""J0168"""
            wrstr = wrstr & ",""J0169"""
            wrstr = wrstr & ",""J0171"""
            wrstr = wrstr & ",""J0172"""
            wrstr = wrstr & ",""J0173"""
            wrstr = wrstr & ",""J0175"""
            wrstr = wrstr & ",""J0176"""
            wrstr = wrstr & ",""J0177"""
            wrstr = wrstr & ",""J0178"""
            wrstr = wrstr & ",""J0179"""
            wrstr = wrstr & ",""J0181"""
            wrstr = wrstr & ",""J0182"""
            wrstr = wrstr & ",""J0191"""
            wrstr = wrstr & ",""J0192"""
            wrstr = wrstr & ",""J0193"""
            sr.WriteLine(wrstr)


            ' The returned reader is used only forward with Read, so each row must be fully
            ' formatted before the next Read.
            cmd = DBJ.ExecuteSql2(SQL, -1)
            ' With no rows, only the header is written; pCNT stays 0 and Finally deletes the file.
            If (cmd.HasRows) Then
                While (cmd.Read)

                    ' The buffer is cleared per row so each line holds exactly one record.
                    wrstr = ""

                    ' The year column is the text GetWareki2 returns for the stored year with the
                    ' format "ggJJ年度", wrapped in double quotes.
                    wrstr = wrstr & """" & GetWareki2(cmd("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer number is formatted as at least three digits and left unquoted;
                    ' since the filter keeps 300 to 887, it always comes out as three digits, such
                    ' as 305 giving "305".
                    wrstr = wrstr & "," & Val(cmd("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same condition built from the raw TCD and HCD
                    ' values. When it returns a non-empty name, embedded double quotes are doubled
                    ' and the whole name is quoted, so a name like A"B becomes "A""B". An empty
                    ' result leaves the field empty with no quotes.
                    wrstr = wrstr & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & cmd("tb1_TCD") & " AND " & "HCD" & "=" & cmd("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & cmd("tb1_TCD") & " AND " & "HCD" & "=" & cmd("tb1_HCD")), """", """""") & """", "")

                    ' J0001 is cut, not rounded, to eight decimal places using Decimal arithmetic:
                    ' 0.123456789 times 100000000 is 12345678.9, Fix gives 12345678, and dividing
                    ' back gives 0.12345678. Fix truncates toward zero, so -0.123456789 becomes
                    ' -0.12345678. The format always prints eight decimals, so 1.5 is written as
                    ' 1.50000000. Decimal.Parse reads the value's text using the current culture.
                    wrstr = wrstr & "," & (Fix(Decimal.Parse(cmd("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' The middle J columns are appended unquoted in their default string form,
                    ' with no truncation or padding, so their text is whatever the driver's value
                    ' converts to.
                    wrstr = wrstr & "," & cmd("tb1_J0011")
                    wrstr = wrstr & "," & cmd("tb1_J0012")
                    wrstr = wrstr & "," & cmd("tb1_J0013")
                    wrstr = wrstr & "," & cmd("tb1_J0015")
                    wrstr = wrstr & "," & cmd("tb1_J0016")
                    wrstr = wrstr & "," & cmd("tb1_J0017")
                    wrstr = wrstr & "," & cmd("tb1_J0018")
                    wrstr = wrstr & "," & cmd("tb1_J0019")
                    wrstr = wrstr & "," & cmd("tb1_J0021")
                    wrstr = wrstr & "," & cmd("tb1_J0022")
                    wrstr = wrstr & "," & cmd("tb1_J0023")
                    wrstr = wrstr & "," & cmd("tb1_J0025")
                    wrstr = wrstr & "," & cmd("tb1_J0026")
                    wrstr = wrstr & "," & cmd("tb1_J0027")
                    wrstr = wrstr & "," & cmd("tb1_J0028")
                    wrstr = wrstr & "," & cmd("tb1_J0029")
                    wrstr = wrstr & "," & cmd("tb1_J0031")
                    wrstr = wrstr & "," & cmd("tb1_J0032")
                    wrstr = wrstr & "," & cmd("tb1_J0033")
                    wrstr = wrstr & "," & cmd("tb1_J0035")
                    wrstr = wrstr & "," & cmd("tb1_J0036")
                    wrstr = wrstr & "," & cmd("tb1_J0037")
                    wrstr = wrstr & "," & cmd("tb1_J0038")
                    wrstr = wrstr & "," & cmd("tb1_J0039")
                    wrstr = wrstr & "," & cmd("tb1_J0041")
                    wrstr = wrstr & "," & cmd("tb1_J0042")
                    wrstr = wrstr & "," & cmd("tb1_J0043")
                    wrstr = wrstr & "," & cmd("tb1_J0045")
                    wrstr = wrstr & "," & cmd("tb1_J0046")
                    wrstr = wrstr & "," & cmd("tb1_J0047")
                    wrstr = wrstr & "," & cmd("tb1_J0048")
                    wrstr = wrstr & "," & cmd("tb1_J0049")
                    wrstr = wrstr & "," & cmd("tb1_J0051")
                    wrstr = wrstr & "," & cmd("tb1_J0052")
                    wrstr = wrstr & "," & cmd("tb1_J0053")
                    wrstr = wrstr & "," & cmd("tb1_J0055")
                    wrstr = wrstr & "," & cmd("tb1_J0056")
                    wrstr = wrstr & "," & cmd("tb1_J0057")
                    wrstr = wrstr & "," & cmd("tb1_J0058")
                    wrstr = wrstr & "," & cmd("tb1_J0059")
                    wrstr = wrstr & "," & cmd("tb1_J0061")
                    wrstr = wrstr & "," & cmd("tb1_J0062")

                    wrstr = wrstr & "," & cmd("tb1_J0071")
                    wrstr = wrstr & "," & cmd("tb1_J0072")
                    wrstr = wrstr & "," & cmd("tb1_J0073")
                    wrstr = wrstr & "," & cmd("tb1_J0075")
                    wrstr = wrstr & "," & cmd("tb1_J0076")
                    wrstr = wrstr & "," & cmd("tb1_J0078")
                    wrstr = wrstr & "," & cmd("tb1_J0079")
                    wrstr = wrstr & "," & cmd("tb1_J0081")
                    wrstr = wrstr & "," & cmd("tb1_J0082")
                    wrstr = wrstr & "," & cmd("tb1_J0083")
                    wrstr = wrstr & "," & cmd("tb1_J0085")
                    wrstr = wrstr & "," & cmd("tb1_J0086")
                    wrstr = wrstr & "," & cmd("tb1_J0088")
                    wrstr = wrstr & "," & cmd("tb1_J0089")
                    wrstr = wrstr & "," & cmd("tb1_J0091")
                    wrstr = wrstr & "," & cmd("tb1_J0092")
                    wrstr = wrstr & "," & cmd("tb1_J0093")
                    wrstr = wrstr & "," & cmd("tb1_J0095")
                    wrstr = wrstr & "," & cmd("tb1_J0096")
                    wrstr = wrstr & "," & cmd("tb1_J0098")
                    wrstr = wrstr & "," & cmd("tb1_J0099")
                    wrstr = wrstr & "," & cmd("tb1_J0101")
                    wrstr = wrstr & "," & cmd("tb1_J0102")
                    wrstr = wrstr & "," & cmd("tb1_J0103")
                    wrstr = wrstr & "," & cmd("tb1_J0105")
                    wrstr = wrstr & "," & cmd("tb1_J0106")
                    wrstr = wrstr & "," & cmd("tb1_J0108")
                    wrstr = wrstr & "," & cmd("tb1_J0109")
                    wrstr = wrstr & "," & cmd("tb1_J0111")
                    wrstr = wrstr & "," & cmd("tb1_J0112")
                    wrstr = wrstr & "," & cmd("tb1_J0113")
                    wrstr = wrstr & "," & cmd("tb1_J0115")
                    wrstr = wrstr & "," & cmd("tb1_J0116")
                    wrstr = wrstr & "," & cmd("tb1_J0118")
                    wrstr = wrstr & "," & cmd("tb1_J0119")
                    wrstr = wrstr & "," & cmd("tb1_J0121")
                    wrstr = wrstr & "," & cmd("tb1_J0122")

                    wrstr = wrstr & "," & cmd("tb1_J0131")
                    wrstr = wrstr & "," & cmd("tb1_J0132")
                    wrstr = wrstr & "," & cmd("tb1_J0133")
                    wrstr = wrstr & "," & cmd("tb1_J0135")
                    wrstr = wrstr & "," & cmd("tb1_J0136")
                    wrstr = wrstr & "," & cmd("tb1_J0137")
                    wrstr = wrstr & "," & cmd("tb1_J0138")
                    wrstr = wrstr & "," & cmd("tb1_J0139")
                    wrstr = wrstr & "," & cmd("tb1_J0141")
                    wrstr = wrstr & "," & cmd("tb1_J0142")
                    wrstr = wrstr & "," & cmd("tb1_J0143")
                    wrstr = wrstr & "," & cmd("tb1_J0145")
                    wrstr = wrstr & "," & cmd("tb1_J0146")
                    wrstr = wrstr & "," & cmd("tb1_J0147")
                    wrstr = wrstr & "," & cmd("tb1_J0148")
                    wrstr = wrstr & "," & cmd("tb1_J0149")
                    wrstr = wrstr & "," & cmd("tb1_J0151")
                    wrstr = wrstr & "," & cmd("tb1_J0152")
                    wrstr = wrstr & "," & cmd("tb1_J0161")
                    wrstr = wrstr & "," & cmd("tb1_J0162")
                    wrstr = wrstr & "," & cmd("tb1_J0163")
                    wrstr = wrstr & "," & cmd("tb1_J0165")
                    wrstr = wrstr & "," & cmd("tb1_J0166")
                    wrstr = wrstr & "," & cmd("tb1_J0167")
                    wrstr = wrstr & "," & cmd("tb1_J0168")
                    wrstr = wrstr & "," & cmd("tb1_J0169")
                    wrstr = wrstr & "," & cmd("tb1_J0171")
                    wrstr = wrstr & "," & cmd("tb1_J0172")
                    wrstr = wrstr & "," & cmd("tb1_J0173")
                    wrstr = wrstr & "," & cmd("tb1_J0175")
                    wrstr = wrstr & "," & cmd("tb1_J0176")
                    wrstr = wrstr & "," & cmd("tb1_J0177")
                    wrstr = wrstr & "," & cmd("tb1_J0178")
                    wrstr = wrstr & "," & cmd("tb1_J0179")
                    wrstr = wrstr & "," & cmd("tb1_J0181")
                    wrstr = wrstr & "," & cmd("tb1_J0182")
                    wrstr = wrstr & "," & cmd("tb1_J0191")
                    wrstr = wrstr & "," & cmd("tb1_J0192")
                    ' The last column, J0193, gets the same eight-decimal truncation as J0001;
                    ' only these two columns are treated as fixed-precision numbers.
                    wrstr = wrstr & "," & (Fix(Decimal.Parse(cmd("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")

                    ' Row lines pass through CNM_CUT before writing, while the header line does
                    ' not.
                    sr.WriteLine(CNM_CUT(wrstr))
                    ' The count goes up only after a line has been written, so a failure while
                    ' formatting a row does not count that row.
                    pCNT = pCNT + 1
                End While
            End If

            ' The normal path closes the writer here and clears sw so Finally does not close it a
            ' second time.
            sr.Close()
            sw = False

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception for callers.
            Throw New Exception("JY08031CV " & ex.Message, ex)
        Finally
            ' Reached with sw still True only when an exception came before the normal close, so
            ' the file handle is released before any delete.
            If sw = True Then
                sr.Close()
            End If
            ' The file is closed before this check, which lets File.Delete remove an output that
            ' holds only the header. The condition uses And, so both parts are always evaluated.
            ' If an exception came after some rows were written, pCNT is above 0, so the partial
            ' file stays and its rows are still added to JISCNT before the exception continues
            ' upward.
            If pCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is not local, so it keeps a running row total across successive exports.
                JISCNT = JISCNT + pCNT
            End If

            ' The reader is disposed last, after the file work, and only if the query actually
            ' returned one.
            If Not cmd Is Nothing Then
                cmd.Dispose()
            End If

        End Try

        ' Reached only when the Try block completed without an exception, whether or not any data
        ' rows were written.
        JY08031CV = True

    End Function

End Class
