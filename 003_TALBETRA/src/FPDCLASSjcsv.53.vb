' Exports one CSV file of per-insurer rows from table JISY08K7 for a given year, prefecture code
' and KBN value, keeping insurer numbers 300 to 887 only. It builds a SELECT whose aliased columns
' are read back by name in the row loop. It writes a fixed header line first and then one line per
' record, in year and insurer order, looking each insurer's name up in 保険者マスタ. The SELECT list,
' the header and the row builder must list the J columns in the same order, or the values will
' shift under the wrong headings. Afterwards the Finally block closes the writer and deletes a
' file that got no data rows; otherwise it adds the row count to JISCNT.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    '鍼灸急性期及び疾病・傷害別明細書（鍼灸）出力処理
    Public Function JY070111CV(ByVal g選択 As Integer,
                               ByVal pPATH As String,
                               ByVal pﾈﾝﾄﾞ As String,
                               ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String,
                               ByVal g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever ran before it
        ' disposes the reader.
        Dim ds As OdbcDataReader = Nothing
        Dim w_sql As String = ""
        Dim w_reckey As String = ""
        ' True while the StreamWriter still needs closing. The success path closes the writer and
        ' clears this flag, so the Finally block closes it only when an exception cut the loop
        ' short.
        Dim flgOpen As Boolean = False
        ' Counts the data rows written, not the header. The Finally block uses it to choose
        ' between deleting the output file (zero rows) and adding the count to JISCNT.
        Dim ctr As Integer = 0

        ' Every selected column gets a tb1_ alias, and the loop reads the reader by those alias
        ' names. Adding or removing a J column means changing this list, the header line and the
        ' row builder at the same position in each.
        w_sql = "SELECT "
        w_sql = w_sql & " tb1.TCD As tb1_TCD"
        w_sql = w_sql & ",tb1.NENDO As tb1_NENDO"
        w_sql = w_sql & ",tb1.HCD As tb1_HCD"
        w_sql = w_sql & ",tb1.J0001 As tb1_J0001"
        w_sql = w_sql & ",tb1.J0011 As tb1_J0011"
        w_sql = w_sql & ",tb1.J0012 As tb1_J0012"
        w_sql = w_sql & ",tb1.J0013 As tb1_J0013"
        w_sql = w_sql & ",tb1.J0014 As tb1_J0014"
        w_sql = w_sql & ",tb1.J0015 As tb1_J0015"
        w_sql = w_sql & ",tb1.J0016 As tb1_J0016"
        w_sql = w_sql & ",tb1.J0017 As tb1_J0017"
        w_sql = w_sql & ",tb1.J0018 As tb1_J0018"
        w_sql = w_sql & ",tb1.J0019 As tb1_J0019"
        w_sql = w_sql & ",tb1.J0021 As tb1_J0021"
        w_sql = w_sql & ",tb1.J0022 As tb1_J0022"
        w_sql = w_sql & ",tb1.J0023 As tb1_J0023"
        w_sql = w_sql & ",tb1.J0024 As tb1_J0024"
        w_sql = w_sql & ",tb1.J0025 As tb1_J0025"
        w_sql = w_sql & ",tb1.J0026 As tb1_J0026"
        w_sql = w_sql & ",tb1.J0027 As tb1_J0027"
        w_sql = w_sql & ",tb1.J0028 As tb1_J0028"
        w_sql = w_sql & ",tb1.J0029 As tb1_J0029"
        w_sql = w_sql & ",tb1.J0031 As tb1_J0031"
        w_sql = w_sql & ",tb1.J0032 As tb1_J0032"
        w_sql = w_sql & ",tb1.J0033 As tb1_J0033"
        w_sql = w_sql & ",tb1.J0034 As tb1_J0034"
        w_sql = w_sql & ",tb1.J0035 As tb1_J0035"
        w_sql = w_sql & ",tb1.J0036 As tb1_J0036"
        w_sql = w_sql & ",tb1.J0037 As tb1_J0037"
        w_sql = w_sql & ",tb1.J0038 As tb1_J0038"
        w_sql = w_sql & ",tb1.J0039 As tb1_J0039"
        w_sql = w_sql & ",tb1.J0041 As tb1_J0041"
        w_sql = w_sql & ",tb1.J0042 As tb1_J0042"
        w_sql = w_sql & ",tb1.J0043 As tb1_J0043"
        w_sql = w_sql & ",tb1.J0044 As tb1_J0044"
        w_sql = w_sql & ",tb1.J0045 As tb1_J0045"
        w_sql = w_sql & ",tb1.J0046 As tb1_J0046"
        w_sql = w_sql & ",tb1.J0047 As tb1_J0047"
        w_sql = w_sql & ",tb1.J0048 As tb1_J0048"
        w_sql = w_sql & ",tb1.J0049 As tb1_J0049"
        w_sql = w_sql & ",tb1.J0051 As tb1_J0051"
        w_sql = w_sql & ",tb1.J0052 As tb1_J0052"
        w_sql = w_sql & ",tb1.J0053 As tb1_J0053"
        w_sql = w_sql & ",tb1.J0054 As tb1_J0054"
        w_sql = w_sql & ",tb1.J0055 As tb1_J0055"
        w_sql = w_sql & ",tb1.J0056 As tb1_J0056"
        w_sql = w_sql & ",tb1.J0057 As tb1_J0057"
        w_sql = w_sql & ",tb1.J0058 As tb1_J0058"
        w_sql = w_sql & ",tb1.J0059 As tb1_J0059"
        w_sql = w_sql & ",tb1.J0061 As tb1_J0061"
        w_sql = w_sql & ",tb1.J0062 As tb1_J0062"
        w_sql = w_sql & ",tb1.J0063 As tb1_J0063"
        w_sql = w_sql & ",tb1.J0071 As tb1_J0071"
        w_sql = w_sql & ",tb1.J0072 As tb1_J0072"
        w_sql = w_sql & ",tb1.J0073 As tb1_J0073"
        w_sql = w_sql & ",tb1.J0075 As tb1_J0075"
        w_sql = w_sql & ",tb1.J0076 As tb1_J0076"
        w_sql = w_sql & ",tb1.J0078 As tb1_J0078"
        w_sql = w_sql & ",tb1.J0079 As tb1_J0079"
        w_sql = w_sql & ",tb1.J0081 As tb1_J0081"
        w_sql = w_sql & ",tb1.J0082 As tb1_J0082"
        w_sql = w_sql & ",tb1.J0083 As tb1_J0083"
        w_sql = w_sql & ",tb1.J0085 As tb1_J0085"
        w_sql = w_sql & ",tb1.J0086 As tb1_J0086"
        w_sql = w_sql & ",tb1.J0088 As tb1_J0088"
        w_sql = w_sql & ",tb1.J0089 As tb1_J0089"
        w_sql = w_sql & ",tb1.J0091 As tb1_J0091"
        w_sql = w_sql & ",tb1.J0092 As tb1_J0092"
        w_sql = w_sql & ",tb1.J0093 As tb1_J0093"
        w_sql = w_sql & ",tb1.J0095 As tb1_J0095"
        w_sql = w_sql & ",tb1.J0096 As tb1_J0096"
        w_sql = w_sql & ",tb1.J0098 As tb1_J0098"
        w_sql = w_sql & ",tb1.J0099 As tb1_J0099"
        w_sql = w_sql & ",tb1.J0101 As tb1_J0101"
        w_sql = w_sql & ",tb1.J0102 As tb1_J0102"
        w_sql = w_sql & ",tb1.J0103 As tb1_J0103"
        w_sql = w_sql & ",tb1.J0105 As tb1_J0105"
        w_sql = w_sql & ",tb1.J0106 As tb1_J0106"
        w_sql = w_sql & ",tb1.J0108 As tb1_J0108"
        w_sql = w_sql & ",tb1.J0109 As tb1_J0109"
        w_sql = w_sql & ",tb1.J0111 As tb1_J0111"
        w_sql = w_sql & ",tb1.J0112 As tb1_J0112"
        w_sql = w_sql & ",tb1.J0113 As tb1_J0113"
        w_sql = w_sql & ",tb1.J0115 As tb1_J0115"
        w_sql = w_sql & ",tb1.J0116 As tb1_J0116"
        w_sql = w_sql & ",tb1.J0118 As tb1_J0118"
        w_sql = w_sql & ",tb1.J0119 As tb1_J0119"
        w_sql = w_sql & ",tb1.J0121 As tb1_J0121"
        w_sql = w_sql & ",tb1.J0122 As tb1_J0122"
        w_sql = w_sql & ",tb1.J0123 As tb1_J0123"
        w_sql = w_sql & ",tb1.J0131 As tb1_J0131"
        w_sql = w_sql & ",tb1.J0132 As tb1_J0132"
        w_sql = w_sql & ",tb1.J0133 As tb1_J0133"
        w_sql = w_sql & ",tb1.J0134 As tb1_J0134"
        w_sql = w_sql & ",tb1.J0135 As tb1_J0135"
        w_sql = w_sql & ",tb1.J0136 As tb1_J0136"
        w_sql = w_sql & ",tb1.J0137 As tb1_J0137"
        w_sql = w_sql & ",tb1.J0138 As tb1_J0138"
        w_sql = w_sql & ",tb1.J0139 As tb1_J0139"
        w_sql = w_sql & ",tb1.J0141 As tb1_J0141"
        w_sql = w_sql & ",tb1.J0142 As tb1_J0142"
        w_sql = w_sql & ",tb1.J0143 As tb1_J0143"
        w_sql = w_sql & ",tb1.J0144 As tb1_J0144"
        w_sql = w_sql & ",tb1.J0145 As tb1_J0145"
        w_sql = w_sql & ",tb1.J0146 As tb1_J0146"
        w_sql = w_sql & ",tb1.J0147 As tb1_J0147"
        w_sql = w_sql & ",tb1.J0148 As tb1_J0148"
        w_sql = w_sql & ",tb1.J0149 As tb1_J0149"
        w_sql = w_sql & ",tb1.J0151 As tb1_J0151"
        w_sql = w_sql & ",tb1.J0152 As tb1_J0152"
        w_sql = w_sql & ",tb1.J0161 As tb1_J0161"
        w_sql = w_sql & ",tb1.J0162 As tb1_J0162"
        w_sql = w_sql & ",tb1.J0163 As tb1_J0163"
        w_sql = w_sql & ",tb1.J0165 As tb1_J0165"
        w_sql = w_sql & ",tb1.J0166 As tb1_J0166"
        w_sql = w_sql & ",tb1.J0167 As tb1_J0167"
        w_sql = w_sql & ",tb1.J0168 As tb1_J0168"
        w_sql = w_sql & ",tb1.J0169 As tb1_J0169"
        w_sql = w_sql & ",tb1.J0171 As tb1_J0171"
        w_sql = w_sql & ",tb1.J0172 As tb1_J0172"
        w_sql = w_sql & ",tb1.J0173 As tb1_J0173"
        w_sql = w_sql & ",tb1.J0175 As tb1_J0175"
        w_sql = w_sql & ",tb1.J0176 As tb1_J0176"
        w_sql = w_sql & ",tb1.J0177 As tb1_J0177"
        w_sql = w_sql & ",tb1.J0178 As tb1_J0178"
        w_sql = w_sql & ",tb1.J0179 As tb1_J0179"
        w_sql = w_sql & ",tb1.J0181 As tb1_J0181"
        w_sql = w_sql & ",tb1.J0182 As tb1_J0182"
        w_sql = w_sql & ",tb1.J0191 As tb1_J0191"
        w_sql = w_sql & ",tb1.J0192 As tb1_J0192"
        w_sql = w_sql & ",tb1.J0193 As tb1_J0193"
        w_sql = w_sql & " from JISY08K7 As tb1 "
        ' Single quotes in the year and KBN strings are doubled, so 'R5' stays one literal. The
        ' prefecture and insurer numbers pass through Val, so a non-numeric string becomes 0 and
        ' "12a" becomes 12. g選択 is inserted as a bare number, which turns each branch into a
        ' constant test such as 0=0. With g選択 = 0 and insurer "301" the clause reads "tb1.HCD=301
        ' and 0=0 or (...)=1 and 0=1", which keeps only insurer 301. With 1, it keeps every
        ' insurer whose master row has SEL = 1. Any other value makes both branches false, so no
        ' rows come back.
        w_sql = w_sql & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                                          " and " & _
                                          " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                                          " and " & _
                                          " (" & _
                                          "(tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
                                          " and " & _
                                          g選択 & "=0 or " & _
                                          " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                                          " and " & _
                                          "HCD=tb1.HCD)=1 " & _
                                          " and " & _
                                          g選択 & "=1)) and tb1.HCD between 300 and 887 " & _
                                          " and " & _
                                          "KBN = '" & Replace(g区分, "'", "''") & "'"
        ' Sorting by year and then by insurer number fixes the order of the lines in the file.
        ' Within one year, insurers come out in ascending numeric order.
        w_sql = w_sql & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        ' This False is the default value only. Normal completion always passes through EndSub,
        ' which sets True, and every failure leaves as an exception, so a caller never receives
        ' False from a return.
        JY070111CV = False

        Dim utf8enc As System.Text.Encoding
        ' Despite the variable's name, this is code page 932 (Shift_JIS), not UTF-8. The Japanese
        ' header labels and insurer names are written in that encoding.
        utf8enc = System.Text.Encoding.GetEncoding(932)
        ' The second argument False truncates any existing file at pPATH. The writer is opened
        ' before the Try block. If opening fails, the exception escapes unwrapped, the Finally
        ' block never runs and JISCNT is left unchanged.
        Dim file As New System.IO.StreamWriter(pPATH, False, utf8enc)

        ' From here on the writer is open, and the Finally block must close it unless the success
        ' path has already done so.
        flgOpen = True

        Try
            Dim wline As String = ""
            ' In the VB literals, doubled quotes yield quoted CSV headers such as "年度". The three
            ' fixed labels (year, insurer number, insurer name) match the first three fields of
            ' each row. The J codes follow in SELECT order.
            wline = wline & """年度"""
            wline = wline & ",""保険者番号"""
            wline = wline & ",""保険者名"""
            wline = wline & ",""J0001"""
            wline = wline & ",""J0011"""
            wline = wline & ",""J0012"""
            wline = wline & ",""J0013"""
            wline = wline & ",""J0014"""
            wline = wline & ",""J0015"""
            wline = wline & ",""J0016"""
            wline = wline & ",""J0017"""
            wline = wline & ",""J0018"""
            wline = wline & ",""J0019"""
            wline = wline & ",""J0021"""
            wline = wline & ",""J0022"""
            wline = wline & ",""J0023"""
            wline = wline & ",""J0024"""
            wline = wline & ",""J0025"""
            wline = wline & ",""J0026"""
            wline = wline & ",""J0027"""
            wline = wline & ",""J0028"""
            wline = wline & ",""J0029"""
            wline = wline & ",""J0031"""
            wline = wline & ",""J0032"""
            wline = wline & ",""J0033"""
            wline = wline & ",""J0034"""
            wline = wline & ",""J0035"""
            wline = wline & ",""J0036"""
            wline = wline & ",""J0037"""
            wline = wline & ",""J0038"""
            wline = wline & ",""J0039"""
            wline = wline & ",""J0041"""
            wline = wline & ",""J0042"""
            wline = wline & ",""J0043"""
            wline = wline & ",""J0044"""
            wline = wline & ",""J0045"""
            wline = wline & ",""J0046"""
            wline = wline & ",""J0047"""
            wline = wline & ",""J0048"""
            wline = wline & ",""J0049"""
            wline = wline & ",""J0051"""
            wline = wline & ",""J0052"""
            wline = wline & ",""J0053"""
            wline = wline & ",""J0054"""
            wline = wline & ",""J0055"""
            wline = wline & ",""J0056"""
            wline = wline & ",""J0057"""
            wline = wline & ",""J0058"""
            wline = wline & ",""J0059"""
            wline = wline & ",""J0061"""
            wline = wline & ",""J0062"""
            wline = wline & ",""J0063"""
            wline = wline & ",""J0071"""
            wline = wline & ",""J0072"""
            wline = wline & ",""J0073"""
            wline = wline & ",""J0075"""
            wline = wline & ",""J0076"""
            wline = wline & ",""J0078"""
            wline = wline & ",""J0079"""
            wline = wline & ",""J0081"""
            wline = wline & ",""J0082"""
            wline = wline & ",""J0083"""
            wline = wline & ",""J0085"""
            wline = wline & ",""J0086"""
            wline = wline & ",""J0088"""
            wline = wline & ",""J0089"""
            wline = wline & ",""J0091"""
            wline = wline & ",""J0092"""
            wline = wline & ",""J0093"""
            wline = wline & ",""J0095"""
            wline = wline & ",""J0096"""
            wline = wline & ",""J0098"""
            wline = wline & ",""J0099"""
            wline = wline & ",""J0101"""
            wline = wline & ",""J0102"""
            wline = wline & ",""J0103"""
            wline = wline & ",""J0105"""
            wline = wline & ",""J0106"""
            wline = wline & ",""J0108"""
            wline = wline & ",""J0109"""
            wline = wline & ",""J0111"""
            wline = wline & ",""J0112"""
            wline = wline & ",""J0113"""
            wline = wline & ",""J0115"""
            wline = wline & ",""J0116"""
            wline = wline & ",""J0118"""
            wline = wline & ",""J0119"""
            wline = wline & ",""J0121"""
            wline = wline & ",""J0122"""
            wline = wline & ",""J0123"""
            wline = wline & ",""J0131"""
            wline = wline & ",""J0132"""
            wline = wline & ",""J0133"""
            wline = wline & ",""J0134"""
            wline = wline & ",""J0135"""
            wline = wline & ",""J0136"""
            wline = wline & ",""J0137"""
            wline = wline & ",""J0138"""
            wline = wline & ",""J0139"""
            wline = wline & ",""J0141"""
            wline = wline & ",""J0142"""
            wline = wline & ",""J0143"""
            wline = wline & ",""J0144"""
            wline = wline & ",""J0145"""
            wline = wline & ",""J0146"""
            wline = wline & ",""J0147"""
            wline = wline & ",""J0148"""
            wline = wline & ",""J0149"""
            wline = wline & ",""J0151"""
            wline = wline & ",""J0152"""
            wline = wline & ",""J0161"""
            wline = wline & ",""J0162"""
            wline = wline & ",""J0163"""
            wline = wline & ",""J0165"""
            wline = wline & ",""J0166"""
            wline = wline & ",""J0167"""
            wline = wline & ",""J0168"""
            wline = wline & ",""J0169"""
            wline = wline & ",""J0171"""
            wline = wline & ",""J0172"""
            wline = wline & ",""J0173"""
            wline = wline & ",""J0175"""
            wline = wline & ",""J0176"""
            wline = wline & ",""J0177"""
            wline = wline & ",""J0178"""
            wline = wline & ",""J0179"""
            wline = wline & ",""J0181"""
            wline = wline & ",""J0182"""
            wline = wline & ",""J0191"""
            wline = wline & ",""J0192"""
            wline = wline & ",""J0193"""

            ' The header is written before the query runs. A header-only file is still removed
            ' later when ctr stays 0.
            file.WriteLine(wline)

            ' The reader is consumed once, forward only. Its columns are fetched by the tb1_
            ' aliases defined in the SELECT.
            ds = DBJ.ExecuteSql2(w_sql, -1)
            ' When the query returns no rows, the loop is skipped, ctr stays 0, and the Finally
            ' block deletes the file that holds only the header.
            If ds.HasRows = True Then
                While ds.Read()
                    ' The row buffer is reset for each record so that no fields carry over from
                    ' the previous line.
                    w_reckey = ""
                    ' The year value is converted by GetWareki2 using the pattern "ggJJ年度". The
                    ' result is wrapped in double quotes as a text field.
                    w_reckey = w_reckey & """" & GetWareki2(ds("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val followed by the "000" format pads the insurer number to three digits; 45
                    ' would become "045". The WHERE clause already limits numbers to 300 to 887,
                    ' so in practice this yields the plain three-digit number.
                    w_reckey = w_reckey & "," & Val(ds("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same TCD/HCD condition: once to test for a
                    ' non-empty name and once to use it. A found name is quoted with its inner
                    ' double quotes doubled, so A"B becomes "A""B". An empty result leaves an
                    ' empty, unquoted field.
                    w_reckey = w_reckey & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & ds("tb1_TCD") & " AND " & "HCD" & "=" & ds("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & ds("tb1_TCD") & " AND " & "HCD" & "=" & ds("tb1_HCD")), """", """""") & """", "")
                    ' J0001 is truncated, not rounded, to eight decimal places and always printed
                    ' with eight of them. For example, 1.234567891 times 100000000 gives
                    ' 123456789.1, Fix gives 123456789, and dividing back gives 1.23456789. Fix
                    ' cuts toward zero, so -0.123456789 gives -0.12345678. Decimal.Parse reads the
                    ' value using the current culture's number format.
                    w_reckey = w_reckey & "," & (Fix(Decimal.Parse(ds("tb1_J0001")) * CDec(100000000)) / CDec(100000000)).ToString("0.00000000")
                    ' The middle J columns are appended exactly as the reader returns them, with
                    ' no quoting or number formatting. Only J0001 and J0193 get the eight-place
                    ' treatment.
                    w_reckey = w_reckey & "," & ds("tb1_J0011")
                    w_reckey = w_reckey & "," & ds("tb1_J0012")
                    w_reckey = w_reckey & "," & ds("tb1_J0013")
                    w_reckey = w_reckey & "," & ds("tb1_J0014")
                    w_reckey = w_reckey & "," & ds("tb1_J0015")
                    w_reckey = w_reckey & "," & ds("tb1_J0016")
                    w_reckey = w_reckey & "," & ds("tb1_J0017")
                    w_reckey = w_reckey & "," & ds("tb1_J0018")
                    w_reckey = w_reckey & "," & ds("tb1_J0019")
                    w_reckey = w_reckey & "," & ds("tb1_J0021")
                    w_reckey = w_reckey & "," & ds("tb1_J0022")
                    w_reckey = w_reckey & "," & ds("tb1_J0023")
                    w_reckey = w_reckey & "," & ds("tb1_J0024")
                    w_reckey = w_reckey & "," & ds("tb1_J0025")
                    w_reckey = w_reckey & "," & ds("tb1_J0026")
                    w_reckey = w_reckey & "," & ds("tb1_J0027")
                    w_reckey = w_reckey & "," & ds("tb1_J0028")
                    w_reckey = w_reckey & "," & ds("tb1_J0029")
                    w_reckey = w_reckey & "," & ds("tb1_J0031")
                    w_reckey = w_reckey & "," & ds("tb1_J0032")
                    w_reckey = w_reckey & "," & ds("tb1_J0033")
                    w_reckey = w_reckey & "," & ds("tb1_J0034")
                    w_reckey = w_reckey & "," & ds("tb1_J0035")
                    w_reckey = w_reckey & "," & ds("tb1_J0036")
                    w_reckey = w_reckey & "," & ds("tb1_J0037")
                    w_reckey = w_reckey & "," & ds("tb1_J0038")
                    w_reckey = w_reckey & "," & ds("tb1_J0039")
                    w_reckey = w_reckey & "," & ds("tb1_J0041")
                    w_reckey = w_reckey & "," & ds("tb1_J0042")
                    w_reckey = w_reckey & "," & ds("tb1_J0043")
                    w_reckey = w_reckey & "," & ds("tb1_J0044")
                    w_reckey = w_reckey & "," & ds("tb1_J0045")
                    w_reckey = w_reckey & "," & ds("tb1_J0046")
                    w_reckey = w_reckey & "," & ds("tb1_J0047")
                    w_reckey = w_reckey & "," & ds("tb1_J0048")
                    w_reckey = w_reckey & "," & ds("tb1_J0049")
                    w_reckey = w_reckey & "," & ds("tb1_J0051")
                    w_reckey = w_reckey & "," & ds("tb1_J0052")
                    w_reckey = w_reckey & "," & ds("tb1_J0053")
                    w_reckey = w_reckey & "," & ds("tb1_J0054")
                    w_reckey = w_reckey & "," & ds("tb1_J0055")
                    w_reckey = w_reckey & "," & ds("tb1_J0056")
                    w_reckey = w_reckey & "," & ds("tb1_J0057")
                    w_reckey = w_reckey & "," & ds("tb1_J0058")
                    w_reckey = w_reckey & "," & ds("tb1_J0059")
                    w_reckey = w_reckey & "," & ds("tb1_J0061")
                    w_reckey = w_reckey & "," & ds("tb1_J0062")
                    w_reckey = w_reckey & "," & ds("tb1_J0063")
                    w_reckey = w_reckey & "," & ds("tb1_J0071")
                    w_reckey = w_reckey & "," & ds("tb1_J0072")
                    w_reckey = w_reckey & "," & ds("tb1_J0073")
                    w_reckey = w_reckey & "," & ds("tb1_J0075")
                    w_reckey = w_reckey & "," & ds("tb1_J0076")
                    w_reckey = w_reckey & "," & ds("tb1_J0078")
                    w_reckey = w_reckey & "," & ds("tb1_J0079")
                    w_reckey = w_reckey & "," & ds("tb1_J0081")
                    w_reckey = w_reckey & "," & ds("tb1_J0082")
                    w_reckey = w_reckey & "," & ds("tb1_J0083")
                    w_reckey = w_reckey & "," & ds("tb1_J0085")
                    w_reckey = w_reckey & "," & ds("tb1_J0086")
                    w_reckey = w_reckey & "," & ds("tb1_J0088")
                    w_reckey = w_reckey & "," & ds("tb1_J0089")
                    w_reckey = w_reckey & "," & ds("tb1_J0091")
                    w_reckey = w_reckey & "," & ds("tb1_J0092")
                    w_reckey = w_reckey & "," & ds("tb1_J0093")
                    w_reckey = w_reckey & "," & ds("tb1_J0095")
                    w_reckey = w_reckey & "," & ds("tb1_J0096")
                    w_reckey = w_reckey & "," & ds("tb1_J0098")
                    w_reckey = w_reckey & "," & ds("tb1_J0099")
                    w_reckey = w_reckey & "," & ds("tb1_J0101")
                    w_reckey = w_reckey & "," & ds("tb1_J0102")
                    w_reckey = w_reckey & "," & ds("tb1_J0103")
                    w_reckey = w_reckey & "," & ds("tb1_J0105")
                    w_reckey = w_reckey & "," & ds("tb1_J0106")
                    w_reckey = w_reckey & "," & ds("tb1_J0108")
                    w_reckey = w_reckey & "," & ds("tb1_J0109")
                    w_reckey = w_reckey & "," & ds("tb1_J0111")
                    w_reckey = w_reckey & "," & ds("tb1_J0112")
                    w_reckey = w_reckey & "," & ds("tb1_J0113")
                    w_reckey = w_reckey & "," & ds("tb1_J0115")
                    w_reckey = w_reckey & "," & ds("tb1_J0116")
                    w_reckey = w_reckey & "," & ds("tb1_J0118")
                    w_reckey = w_reckey & "," & ds("tb1_J0119")
                    w_reckey = w_reckey & "," & ds("tb1_J0121")
                    w_reckey = w_reckey & "," & ds("tb1_J0122")
                    w_reckey = w_reckey & "," & ds("tb1_J0123")
                    w_reckey = w_reckey & "," & ds("tb1_J0131")
                    w_reckey = w_reckey & "," & ds("tb1_J0132")
                    w_reckey = w_reckey & "," & ds("tb1_J0133")
                    w_reckey = w_reckey & "," & ds("tb1_J0134")
                    w_reckey = w_reckey & "," & ds("tb1_J0135")
                    w_reckey = w_reckey & "," & ds("tb1_J0136")
                    w_reckey = w_reckey & "," & ds("tb1_J0137")
                    w_reckey = w_reckey & "," & ds("tb1_J0138")
                    w_reckey = w_reckey & "," & ds("tb1_J0139")
                    w_reckey = w_reckey & "," & ds("tb1_J0141")
                    w_reckey = w_reckey & "," & ds("tb1_J0142")
                    w_reckey = w_reckey & "," & ds("tb1_J0143")
                    w_reckey = w_reckey & "," & ds("tb1_J0144")
                    w_reckey = w_reckey & "," & ds("tb1_J0145")
                    w_reckey = w_reckey & "," & ds("tb1_J0146")
                    w_reckey = w_reckey & "," & ds("tb1_J0147")
                    w_reckey = w_reckey & "," & ds("tb1_J0148")
                    w_reckey = w_reckey & "," & ds("tb1_J0149")
                    w_reckey = w_reckey & "," & ds("tb1_J0151")
                    w_reckey = w_reckey & "," & ds("tb1_J0152")
                    w_reckey = w_reckey & "," & ds("tb1_J0161")
                    w_reckey = w_reckey & "," & ds("tb1_J0162")
                    w_reckey = w_reckey & "," & ds("tb1_J0163")
                    w_reckey = w_reckey & "," & ds("tb1_J0165")
                    w_reckey = w_reckey & "," & ds("tb1_J0166")
                    w_reckey = w_reckey & "," & ds("tb1_J0167")
                    w_reckey = w_reckey & "," & ds("tb1_J0168")
                    w_reckey = w_reckey & "," & ds("tb1_J0169")
                    w_reckey = w_reckey & "," & ds("tb1_J0171")
                    w_reckey = w_reckey & "," & ds("tb1_J0172")
                    w_reckey = w_reckey & "," & ds("tb1_J0173")
                    w_reckey = w_reckey & "," & ds("tb1_J0175")
                    w_reckey = w_reckey & "," & ds("tb1_J0176")
                    w_reckey = w_reckey & "," & ds("tb1_J0177")
                    w_reckey = w_reckey & "," & ds("tb1_J0178")
                    w_reckey = w_reckey & "," & ds("tb1_J0179")
                    w_reckey = w_reckey & "," & ds("tb1_J0181")
                    w_reckey = w_reckey & "," & ds("tb1_J0182")
                    w_reckey = w_reckey & "," & ds("tb1_J0191")
                    w_reckey = w_reckey & "," & ds("tb1_J0192")
                    ' The last column uses the same truncate-to-eight-decimals rule as J0001. For
                    ' example, 0.999999999 becomes 0.99999999, not 1.00000000.
                    w_reckey = w_reckey & "," & (Fix(Decimal.Parse(ds("tb1_J0193")) * CDec(100000000)) / CDec(100000000)).ToString("0.00000000")

                    ' Each finished line passes through CNM_CUT before it is written. The counter
                    ' is incremented only after a successful write, so it matches the number of
                    ' data lines in the file.
                    file.WriteLine(CNM_CUT(w_reckey))
                    ctr = ctr + 1
                End While
            End If

            ' This is the normal close. Clearing the flag stops the Finally block from closing the
            ' writer a second time.
            file.Close()
            flgOpen = False

            ' The jump leaves the Try block, so the Finally block runs first. Control then reaches
            ' EndSub, which sets the return value to True.
            GoTo EndSub
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the function name is
            ' prefixed to the message. The Finally block still runs before the new exception
            ' propagates.
            Throw New Exception("JY070111CV " & ex.Message, ex)
        Finally
            ' This close only happens when an exception interrupted the loop before the success
            ' path closed the file.
            If flgOpen = True Then
                file.Close()
            End If

            ' A file holding only the header is removed, and JISCNT is left unchanged. Otherwise
            ' ctr is added to JISCNT, which is shared by the class and so totals the rows written
            ' across calls. Rows written before a mid-loop exception are still counted here, and
            ' their file is kept.
            If ctr = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + ctr
            End If

            ' The reader is Nothing only if the exception happened before the query returned.
            ' Otherwise it is disposed on both the success and the failure path.
            If Not ds Is Nothing Then
                ds.Dispose()
            End If
        End Try

EndSub:
        ' The function reaches this line only through the GoTo after a successful export,
        ' including a run that found no rows.
        JY070111CV = True
    End Function

End Class
