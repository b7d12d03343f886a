' Exports rows of table JISY0912 for one year and one prefecture code to a CSV file at a path the
' caller gives, ordered by year and insurer number. The method builds a SELECT and writes a quoted
' header line. It then runs the query through DBJ.ExecuteSql2 and appends one comma-joined line
' per row, looking up each insurer's name in 保険者マスタ through Refer. The selection code chooses
' between one requested insurer (0) and every insurer flagged SEL=1 in the master (1). When no
' data line is written the file is deleted; otherwise the line count is added to the class-level
' JISCNT, which this method reads and adds to but never resets.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjcsv


    '*******************************************************************************
    '
    '　処理名　: JISY0912 CSV出力
    '
    'Parameters  : g選択    IN      選択区分
    '              pPATH    IN      作成ファイル
    '              pﾈﾝﾄﾞ       IN      年度
    '              pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    IN      都道府県番号
    '              pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ     IN      保険者番号
    '
    'Returns     : True(正常)、False(異常)
    '
    '*******************************************************************************
    Public Function JY08021CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim dbRT As Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim sWORK As String = ""
        ' Counts data lines written, not the header; the Finally block uses it to decide whether
        ' the file is deleted and how much to add to JISCNT.
        Dim wCNTALL As Integer = 0

        ' TCD, NENDO and HCD are selected for the name lookup and the year and number fields. The
        ' J columns after them must match the header list and the per-row field list in order and
        ' content, because fields are written by position, so adding a column means editing all
        ' three lists.
        sSQL = "SELECT "
        sSQL = sSQL & " tb1.TCD As tb1_TCD"                 '都道府県番号
        sSQL = sSQL & ",tb1.NENDO As tb1_NENDO"             '年度
        sSQL = sSQL & ",tb1.HCD As tb1_HCD"                 '保険者番号
        sSQL = sSQL & ",tb1.J0001 As tb1_J0001"
        sSQL = sSQL & ",tb1.J0011 As tb1_J0011"
        sSQL = sSQL & ",tb1.J0012 As tb1_J0012"
        sSQL = sSQL & ",tb1.J0013 As tb1_J0013"
        sSQL = sSQL & ",tb1.J0015 As tb1_J0015"
        sSQL = sSQL & ",tb1.J0016 As tb1_J0016"
        sSQL = sSQL & ",tb1.J0017 As tb1_J0017"
        sSQL = sSQL & ",tb1.J0018 As tb1_J0018"
        sSQL = sSQL & ",tb1.J0019 As tb1_J0019"
        sSQL = sSQL & ",tb1.J0021 As tb1_J0021"
        sSQL = sSQL & ",tb1.J0022 As tb1_J0022"
        sSQL = sSQL & ",tb1.J0023 As tb1_J0023"
        sSQL = sSQL & ",tb1.J0025 As tb1_J0025"
        sSQL = sSQL & ",tb1.J0026 As tb1_J0026"
        sSQL = sSQL & ",tb1.J0027 As tb1_J0027"
        sSQL = sSQL & ",tb1.J0028 As tb1_J0028"
        sSQL = sSQL & ",tb1.J0029 As tb1_J0029"
        sSQL = sSQL & ",tb1.J0031 As tb1_J0031"
        sSQL = sSQL & ",tb1.J0032 As tb1_J0032"
        sSQL = sSQL & ",tb1.J0033 As tb1_J0033"
        sSQL = sSQL & ",tb1.J0035 As tb1_J0035"
        sSQL = sSQL & ",tb1.J0036 As tb1_J0036"
        sSQL = sSQL & ",tb1.J0037 As tb1_J0037"
        sSQL = sSQL & ",tb1.J0038 As tb1_J0038"
        sSQL = sSQL & ",tb1.J0039 As tb1_J0039"
        sSQL = sSQL & ",tb1.J0041 As tb1_J0041"
        sSQL = sSQL & ",tb1.J0042 As tb1_J0042"
        sSQL = sSQL & ",tb1.J0043 As tb1_J0043"
        sSQL = sSQL & ",tb1.J0045 As tb1_J0045"
        sSQL = sSQL & ",tb1.J0046 As tb1_J0046"
        sSQL = sSQL & ",tb1.J0047 As tb1_J0047"
        sSQL = sSQL & ",tb1.J0048 As tb1_J0048"
        sSQL = sSQL & ",tb1.J0049 As tb1_J0049"
        sSQL = sSQL & ",tb1.J0051 As tb1_J0051"
        sSQL = sSQL & ",tb1.J0052 As tb1_J0052"
        sSQL = sSQL & ",tb1.J0053 As tb1_J0053"
        sSQL = sSQL & ",tb1.J0055 As tb1_J0055"
        sSQL = sSQL & ",tb1.J0056 As tb1_J0056"
        sSQL = sSQL & ",tb1.J0057 As tb1_J0057"
        sSQL = sSQL & ",tb1.J0058 As tb1_J0058"
        sSQL = sSQL & ",tb1.J0059 As tb1_J0059"
        sSQL = sSQL & ",tb1.J0061 As tb1_J0061"
        sSQL = sSQL & ",tb1.J0062 As tb1_J0062"
        sSQL = sSQL & ",tb1.J0071 As tb1_J0071"
        sSQL = sSQL & ",tb1.J0072 As tb1_J0072"
        sSQL = sSQL & ",tb1.J0073 As tb1_J0073"
        sSQL = sSQL & ",tb1.J0075 As tb1_J0075"
        sSQL = sSQL & ",tb1.J0076 As tb1_J0076"
        sSQL = sSQL & ",tb1.J0078 As tb1_J0078"
        sSQL = sSQL & ",tb1.J0079 As tb1_J0079"
        sSQL = sSQL & ",tb1.J0081 As tb1_J0081"
        sSQL = sSQL & ",tb1.J0082 As tb1_J0082"
        sSQL = sSQL & ",tb1.J0083 As tb1_J0083"
        sSQL = sSQL & ",tb1.J0085 As tb1_J0085"
        sSQL = sSQL & ",tb1.J0086 As tb1_J0086"
        sSQL = sSQL & ",tb1.J0088 As tb1_J0088"
        sSQL = sSQL & ",tb1.J0089 As tb1_J0089"
        sSQL = sSQL & ",tb1.J0091 As tb1_J0091"
        sSQL = sSQL & ",tb1.J0092 As tb1_J0092"
        sSQL = sSQL & ",tb1.J0093 As tb1_J0093"
        sSQL = sSQL & ",tb1.J0095 As tb1_J0095"
        sSQL = sSQL & ",tb1.J0096 As tb1_J0096"
        sSQL = sSQL & ",tb1.J0098 As tb1_J0098"
        sSQL = sSQL & ",tb1.J0099 As tb1_J0099"
        sSQL = sSQL & ",tb1.J0101 As tb1_J0101"
        sSQL = sSQL & ",tb1.J0102 As tb1_J0102"
        sSQL = sSQL & ",tb1.J0103 As tb1_J0103"
        sSQL = sSQL & ",tb1.J0105 As tb1_J0105"
        sSQL = sSQL & ",tb1.J0106 As tb1_J0106"
        sSQL = sSQL & ",tb1.J0108 As tb1_J0108"
        sSQL = sSQL & ",tb1.J0109 As tb1_J0109"
        sSQL = sSQL & ",tb1.J0111 As tb1_J0111"
        sSQL = sSQL & ",tb1.J0112 As tb1_J0112"
        sSQL = sSQL & ",tb1.J0113 As tb1_J0113"
        sSQL = sSQL & ",tb1.J0115 As tb1_J0115"
        sSQL = sSQL & ",tb1.J0116 As tb1_J0116"
        sSQL = sSQL & ",tb1.J0118 As tb1_J0118"
        sSQL = sSQL & ",tb1.J0119 As tb1_J0119"
        sSQL = sSQL & ",tb1.J0121 As tb1_J0121"
        sSQL = sSQL & ",tb1.J0122 As tb1_J0122"
        sSQL = sSQL & ",tb1.J0131 As tb1_J0131"
        sSQL = sSQL & ",tb1.J0132 As tb1_J0132"
        sSQL = sSQL & ",tb1.J0133 As tb1_J0133"
        sSQL = sSQL & ",tb1.J0135 As tb1_J0135"
        sSQL = sSQL & ",tb1.J0136 As tb1_J0136"
        sSQL = sSQL & ",tb1.J0137 As tb1_J0137"
        sSQL = sSQL & ",tb1.J0138 As tb1_J0138"
        sSQL = sSQL & ",tb1.J0139 As tb1_J0139"
        sSQL = sSQL & ",tb1.J0141 As tb1_J0141"
        sSQL = sSQL & ",tb1.J0142 As tb1_J0142"
        sSQL = sSQL & ",tb1.J0143 As tb1_J0143"
        sSQL = sSQL & ",tb1.J0145 As tb1_J0145"
        sSQL = sSQL & ",tb1.J0146 As tb1_J0146"
        sSQL = sSQL & ",tb1.J0147 As tb1_J0147"
        sSQL = sSQL & ",tb1.J0148 As tb1_J0148"
        sSQL = sSQL & ",tb1.J0149 As tb1_J0149"
        sSQL = sSQL & ",tb1.J0151 As tb1_J0151"
        sSQL = sSQL & ",tb1.J0152 As tb1_J0152"
        sSQL = sSQL & ",tb1.J0161 As tb1_J0161"
        sSQL = sSQL & ",tb1.J0162 As tb1_J0162"
        sSQL = sSQL & ",tb1.J0163 As tb1_J0163"
        sSQL = sSQL & ",tb1.J0165 As tb1_J0165"
        sSQL = sSQL & ",tb1.J0166 As tb1_J0166"
        sSQL = sSQL & ",tb1.J0167 As tb1_J0167"
        sSQL = sSQL & ",tb1.J0168 As tb1_J0168"
        sSQL = sSQL & ",tb1.J0169 As tb1_J0169"
        sSQL = sSQL & ",tb1.J0171 As tb1_J0171"
        sSQL = sSQL & ",tb1.J0172 As tb1_J0172"
        sSQL = sSQL & ",tb1.J0173 As tb1_J0173"
        sSQL = sSQL & ",tb1.J0175 As tb1_J0175"
        sSQL = sSQL & ",tb1.J0176 As tb1_J0176"
        sSQL = sSQL & ",tb1.J0177 As tb1_J0177"
        sSQL = sSQL & ",tb1.J0178 As tb1_J0178"
        sSQL = sSQL & ",tb1.J0179 As tb1_J0179"
        sSQL = sSQL & ",tb1.J0181 As tb1_J0181"
        sSQL = sSQL & ",tb1.J0182 As tb1_J0182"
        sSQL = sSQL & ",tb1.J0191 As tb1_J0191"
        sSQL = sSQL & ",tb1.J0192 As tb1_J0192"
        sSQL = sSQL & ",tb1.J0193 As tb1_J0193"

        sSQL = sSQL & " from JISY0912 As tb1 "

        ' The year is compared as a quoted string literal, so any single quote in it is doubled
        ' before it is placed in the SQL.
        sSQL = sSQL & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        sSQL = sSQL & " and "
        ' Val turns the prefecture code into a number, so only a numeric value reaches the SQL; a
        ' non-numeric input such as "ab" yields 0, and the query then matches only rows whose TCD
        ' is 0.
        sSQL = sSQL & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        ' The next clause embeds g選択 as a literal so the database picks the branch. With 0 it
        ' reads "(HCD=n and 0=0 or (...)=1 and 0=1)", and because AND binds tighter than OR only
        ' the HCD=n branch can be true. With 1 only the SEL=1 branch can be true, and any other
        ' value makes both false, which returns no rows and leads to the file being deleted.
        sSQL = sSQL & " and "
        '保険者LOOP
        sSQL = sSQL & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 or "
        ' The correlated subquery reads SEL from 保険者マスタ for the same TCD and HCD; a row with no
        ' master entry gives NULL there and fails the =1 test. In either branch HCD must lie
        ' between 300 and 887 inclusive, so a requested insurer number outside that range produces
        ' an empty export.
        sSQL = sSQL & " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1)) and tb1.HCD between 300 and 887 "

        ' Sets the line order in the file; with a single year in the filter, the lines come out in
        ' HCD order.
        sSQL = sSQL & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Set before any work and replaced by True at the end. Every failure inside the Try leaves
        ' by being rethrown, so callers get an exception, not False.
        JY08021CV = False

        '出力ファイルオープン
        Dim objSw As IO.StreamWriter
        ' Code page 932 is the Japanese Windows encoding, so the kanji header and insurer names
        ' are written in that code page, not UTF-8.
        Dim objEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is overwritten. This open is outside the
        ' Try, so a failure here reaches the caller without the JY08021CV prefix and without the
        ' cleanup in Finally.
        objSw = New IO.StreamWriter(pPATH, False, objEncode)

        ' Stays True until the writer is closed at the end of the Try; if an exception skips that
        ' close, Finally closes it instead, so the writer is closed once either way.
        Dim bOpenFlg As Boolean = True
        Try

            ' Each header field is wrapped in double quotes, written doubled inside the literal.
            ' The first three name the year, insurer number and insurer name, which the row
            ' builder takes from NENDO, HCD and the master lookup, not from TCD.
            Dim sCSV見出し As String = ""
            sCSV見出し = sCSV見出し & """年度"""
            sCSV見出し = sCSV見出し & ",""保険者番号"""
            sCSV見出し = sCSV見出し & ",""保険者名"""
            sCSV見出し = sCSV見出し & ",""J0001"""
            sCSV見出し = sCSV見出し & ",""J0011"""
            sCSV見出し = sCSV見出し & ",""J0012"""
            sCSV見出し = sCSV見出し & ",""J0013"""
            sCSV見出し = sCSV見出し & ",""J0015"""
            sCSV見出し = sCSV見出し & ",""J0016"""
            sCSV見出し = sCSV見出し & ",""J0017"""
            sCSV見出し = sCSV見出し & ",""J0018"""
            sCSV見出し = sCSV見出し & ",""J0019"""
            sCSV見出し = sCSV見出し & ",""J0021"""
            sCSV見出し = sCSV見出し & ",""J0022"""
            sCSV見出し = sCSV見出し & ",""J0023"""
            sCSV見出し = sCSV見出し & ",""J0025"""
            sCSV見出し = sCSV見出し & ",""J0026"""
            sCSV見出し = sCSV見出し & ",""J0027"""
            sCSV見出し = sCSV見出し & ",""J0028"""
            sCSV見出し = sCSV見出し & ",""J0029"""
            sCSV見出し = sCSV見出し & ",""J0031"""
            sCSV見出し = sCSV見出し & ",""J0032"""
            sCSV見出し = sCSV見出し & ",""J0033"""
            sCSV見出し = sCSV見出し & ",""J0035"""
            sCSV見出し = sCSV見出し & ",""J0036"""
            sCSV見出し = sCSV見出し & ",""J0037"""
            sCSV見出し = sCSV見出し & ",""J0038"""
            sCSV見出し = sCSV見出し & ",""J0039"""
            sCSV見出し = sCSV見出し & ",""J0041"""
            sCSV見出し = sCSV見出し & ",""J0042"""
            sCSV見出し = sCSV見出し & ",""J0043"""
            sCSV見出し = sCSV見出し & ",""J0045"""
            sCSV見出し = sCSV見出し & ",""J0046"""
            sCSV見出し = sCSV見出し & ",""J0047"""
            sCSV見出し = sCSV見出し & ",""J0048"""
            sCSV見出し = sCSV見出し & ",""J0049"""
            sCSV見出し = sCSV見出し & ",""J0051"""
            sCSV見出し = sCSV見出し & ",""J0052"""
            sCSV見出し = sCSV見出し & ",""J0053"""
            sCSV見出し = sCSV見出し & ",""J0055"""
            sCSV見出し = sCSV見出し & ",""J0056"""
            sCSV見出し = sCSV見出し & ",""J0057"""
            sCSV見出し = sCSV見出し & ",""J0058"""
            sCSV見出し = sCSV見出し & ",""J0059"""
            sCSV見出し = sCSV見出し & ",""J0061"""
            sCSV見出し = sCSV見出し & ",""J0062"""
            sCSV見出し = sCSV見出し & ",""J0071"""
            sCSV見出し = sCSV見出し & ",""J0072"""
            sCSV見出し = sCSV見出し & ",""J0073"""
            sCSV見出し = sCSV見出し & ",""J0075"""
            sCSV見出し = sCSV見出し & ",""J0076"""
            sCSV見出し = sCSV見出し & ",""J0078"""
            sCSV見出し = sCSV見出し & ",""J0079"""
            sCSV見出し = sCSV見出し & ",""J0081"""
            sCSV見出し = sCSV見出し & ",""J0082"""
            sCSV見出し = sCSV見出し & ",""J0083"""
            sCSV見出し = sCSV見出し & ",""J0085"""
            sCSV見出し = sCSV見出し & ",""J0086"""
            sCSV見出し = sCSV見出し & ",""J0088"""
            sCSV見出し = sCSV見出し & ",""J0089"""
            sCSV見出し = sCSV見出し & ",""J0091"""
            sCSV見出し = sCSV見出し & ",""J0092"""
            sCSV見出し = sCSV見出し & ",""J0093"""
            sCSV見出し = sCSV見出し & ",""J0095"""
            sCSV見出し = sCSV見出し & ",""J0096"""
            sCSV見出し = sCSV見出し & ",""J0098"""
            sCSV見出し = sCSV見出し & ",""J0099"""
            sCSV見出し = sCSV見出し & ",""J0101"""
            sCSV見出し = sCSV見出し & ",""J0102"""
            sCSV見出し = sCSV見出し & ",""J0103"""
            sCSV見出し = sCSV見出し & ",""J0105"""
            sCSV見出し = sCSV見出し & ",""J0106"""
            sCSV見出し = sCSV見出し & ",""J0108"""
            sCSV見出し = sCSV見出し & ",""J0109"""
            sCSV見出し = sCSV見出し & ",""J0111"""
            sCSV見出し = sCSV見出し & ",""J0112"""
            sCSV見出し = sCSV見出し & ",""J0113"""
            sCSV見出し = sCSV見出し & ",""J0115"""
            sCSV見出し = sCSV見出し & ",""J0116"""
            sCSV見出し = sCSV見出し & ",""J0118"""
            sCSV見出し = sCSV見出し & ",""J0119"""
            sCSV見出し = sCSV見出し & ",""J0121"""
            sCSV見出し = sCSV見出し & ",""J0122"""
            sCSV見出し = sCSV見出し & ",""J0131"""
            sCSV見出し = sCSV見出し & ",""J0132"""
            sCSV見出し = sCSV見出し & ",""J0133"""
            sCSV見出し = sCSV見出し & ",""J0135"""
            sCSV見出し = sCSV見出し & ",""J0136"""
            sCSV見出し = sCSV見出し & ",""J0137"""
            sCSV見出し = sCSV見出し & ",""J0138"""
            sCSV見出し = sCSV見出し & ",""J0139"""
            sCSV見出し = sCSV見出し & ",""J0141"""
            sCSV見出し = sCSV見出し & ",""J0142"""
            sCSV見出し = sCSV見出し & ",""J0143"""
            sCSV見出し = sCSV見出し & ",""J0145"""
            sCSV見出し = sCSV見出し & ",""J0146"""
            sCSV見出し = sCSV見出し & ",""J0147"""
            sCSV見出し = sCSV見出し & ",""J0148"""
            sCSV見出し = sCSV見出し & ",""J0149"""
            sCSV見出し = sCSV見出し & ",""J0151"""
            sCSV見出し = sCSV見出し & ",""J0152"""
            sCSV見出し = sCSV見出し & ",""J0161"""
            sCSV見出し = sCSV見出し & ",""J0162"""
            sCSV見出し = sCSV見出し & ",""J0163"""
            sCSV見出し = sCSV見出し & ",""J0165"""
            sCSV見出し = sCSV見出し & ",""J0166"""
            sCSV見出し = sCSV見出し & ",""J0167"""
            sCSV見出し = sCSV見出し & ",""J0168"""
            sCSV見出し = sCSV見出し & ",""J0169"""
            sCSV見出し = sCSV見出し & ",""J0171"""
            sCSV見出し = sCSV見出し & ",""J0172"""
            sCSV見出し = sCSV見出し & ",""J0173"""
            sCSV見出し = sCSV見出し & ",""J0175"""
            sCSV見出し = sCSV見出し & ",""J0176"""
            sCSV見出し = sCSV見出し & ",""J0177"""
            sCSV見出し = sCSV見出し & ",""J0178"""
            sCSV見出し = sCSV見出し & ",""J0179"""
            sCSV見出し = sCSV見出し & ",""J0181"""
            sCSV見出し = sCSV見出し & ",""J0182"""
            sCSV見出し = sCSV見出し & ",""J0191"""
            sCSV見出し = sCSV見出し & ",""J0192"""
            sCSV見出し = sCSV見出し & ",""J0193"""
            ' The header is written before the query runs; if no rows follow, wCNTALL stays 0 and
            ' Finally deletes the file, header included.
            objSw.WriteLine(sCSV見出し)


            ' Any error from the query is caught below and rethrown with the method name as a
            ' prefix.
            dbRT = DBJ.ExecuteSql2(sSQL, -1)
            ' When HasRows is False the loop is skipped, leaving only the header in the file.
            If dbRT.HasRows Then
                Do While dbRT.Read

                    ' Each line is built from an empty string for every row, and its field order
                    ' must match the header exactly.
                    Dim CSVWORK As String = ""
                    ' The year is turned into text by GetWareki2 with the pattern ggJJ年度 and
                    ' wrapped in double quotes.
                    CSVWORK = CSVWORK & """" & GetWareki2(dbRT("tb1_NENDO"), "ggJJ年度") & """"		'年度
                    ' Val followed by the "000" format pads to three digits, so 5 would become
                    ' 005. Because the WHERE clause limits HCD to 300–887, every value here
                    ' already has three digits, and the padding only matters if that range
                    ' changes.
                    CSVWORK = CSVWORK & "," & Val(dbRT("tb1_HCD")).ToString("000")	'保険者番号
                    ' Refer looks up HNM for this row's TCD and HCD. A non-empty name is quoted
                    ' with inner double quotes doubled, so A"B becomes "A""B", and an empty result
                    ' leaves the field blank. For a non-empty name Refer is called twice, once for
                    ' the test and once for the value.
                    CSVWORK = CSVWORK & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dbRT("tb1_TCD") & " AND " & "HCD" & "=" & dbRT("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & dbRT("tb1_TCD") & " AND " & "HCD" & "=" & dbRT("tb1_HCD")), """", """""") & """", "")	'保険者名
                    ' J0001 is cut, not rounded, to eight decimals and always shows eight:
                    ' 1.234567891 becomes 123456789.1 after scaling, Fix gives 123456789, and
                    ' dividing back gives 1.23456789. Fix cuts toward zero, so -0.000000019 gives
                    ' -0.00000001. With Option Strict Off the reader value is turned into a string
                    ' before Decimal.Parse, which parses it by the current culture.
                    CSVWORK = CSVWORK & "," & (Fix(Decimal.Parse(dbRT("tb1_J0001")) * CDec(100000000)) / CDec(100000000)).ToString("0.00000000")
                    ' The J columns from here through J0192 are appended with Visual Basic's
                    ' default conversion to string, with no quoting, rounding or fixed decimals.
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0011")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0012")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0013")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0015")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0016")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0017")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0018")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0019")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0021")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0022")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0023")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0025")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0026")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0027")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0028")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0029")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0031")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0032")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0033")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0035")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0036")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0037")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0038")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0039")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0041")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0042")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0043")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0045")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0046")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0047")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0048")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0049")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0051")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0052")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0053")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0055")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0056")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0057")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0058")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0059")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0061")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0062")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0071")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0072")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0073")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0075")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0076")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0078")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0079")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0081")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0082")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0083")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0085")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0086")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0088")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0089")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0091")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0092")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0093")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0095")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0096")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0098")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0099")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0101")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0102")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0103")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0105")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0106")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0108")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0109")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0111")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0112")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0113")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0115")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0116")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0118")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0119")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0121")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0122")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0131")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0132")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0133")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0135")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0136")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0137")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0138")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0139")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0141")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0142")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0143")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0145")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0146")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0147")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0148")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0149")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0151")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0152")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0161")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0162")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0163")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0165")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0166")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0167")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0168")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0169")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0171")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0172")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0173")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0175")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0176")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0177")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0178")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0179")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0181")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0182")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0191")
                    CSVWORK = CSVWORK & "," & dbRT("tb1_J0192")
                    ' J0193 gets the same eight-decimal cut as J0001.
                    CSVWORK = CSVWORK & "," & (Fix(Decimal.Parse(dbRT("tb1_J0193")) * CDec(100000000)) / CDec(100000000)).ToString("0.00000000")
                    ' CNM_CUT is applied to each data line before it is written, but not to the
                    ' header line.
                    objSw.WriteLine(CNM_CUT(CSVWORK))

                    ' Incremented only after the line has been written, so a failure while
                    ' building a row does not count that row.
                    wCNTALL = wCNTALL + 1

                Loop
            End If

            ' Closing here flushes buffered output; clearing bOpenFlg keeps Finally from closing
            ' the writer a second time.
            objSw.Close()
            bOpenFlg = False

        Catch ex As Exception
            ' Wraps any failure with the method name and keeps the original as InnerException;
            ' Finally still runs before the exception leaves.
            Throw New Exception("JY08021CV " & ex.Message, ex)
        Finally

            ' Closes the writer when an exception skipped the normal close, so the file is
            ' released before it may be deleted below.
            If bOpenFlg = True Then
                objSw.Close()
            End If

            ' Runs on success and on failure alike. With no data lines the file is deleted; if an
            ' exception comes after some lines were written, the partial file is kept and those
            ' lines are still added to JISCNT.
            If wCNTALL = 0 And File.Exists(pPATH) Then
                '出力データがない場合ファイル削除
                File.Delete(pPATH)
            Else
                ' JISCNT keeps a running total across calls: two calls that write 5 and 3 lines
                ' add 8.
                JISCNT += wCNTALL
            End If

            ' The reader is disposed after the file handling; it is still Nothing if ExecuteSql2
            ' threw before returning.
            If dbRT IsNot Nothing Then dbRT.Dispose()

        End Try

        ' Reached only when the Try block finished without an exception.
        JY08021CV = True

    End Function

End Class
