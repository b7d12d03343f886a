' Exports one year's rows of table JISY0824 to a Shift_JIS CSV file. JY07045CV builds a SELECT
' filtered by year, TCD and either one HCD or every HCD flagged in 保険者マスタ. It writes a quoted
' header line, then one line per row in HCD order. Each data line is built by hand: the year goes
' through GetWareki2, HCD is zero-padded, the name comes from Refer, J0001 and J0193 are truncated
' to eight decimal places, and the other J columns are copied as they are before CNM_CUT is
' applied. The Finally block closes the writer, disposes the reader, and updates the shared
' counter JISCNT, or deletes the file when no data line was written.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls.Expressions
Imports System.Web.UI
Imports System.Text
Imports System.Web
Imports System.IO

Partial Public Class FPDCLASSjcsv

    '   "JY07045CV(F01004)" ｼｽﾃﾑ情報ﾚｲｱｳﾄⅢ
    Public Function JY07045CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                        ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so that Finally can dispose it. It stays Nothing if the failure
        ' happens before the query runs, for example while writing the header.
        Dim myReader As OdbcDataReader = Nothing
        Dim mySql As String = ""
        Dim stw As String = "" 'CSV書き込み用
        ' True from the moment the writer opens until the normal path closes it. Finally closes
        ' the writer only while this is True, so an exception still releases the file before the
        ' delete check.
        Dim openf As Boolean = False
        ' Counts the data lines written. Finally deletes the file when this is 0 and otherwise
        ' adds it to JISCNT.
        Dim cnt As Integer = 0

        '  DORT SELECT文
        mySql = "SELECT "
        ' The J columns selected here must appear in the same order in the header and in the row
        ' loop, so adding or removing a column needs all three edits. TCD is selected only for the
        ' name lookup and is not written as a CSV field.
        mySql = mySql & " tb1.TCD As tb1_TCD"
        mySql = mySql & ",tb1.NENDO As tb1_NENDO"
        mySql = mySql & ",tb1.HCD As tb1_HCD"
        mySql = mySql & ",tb1.J0001 As tb1_J0001"
        mySql = mySql & ",tb1.J0011 As tb1_J0011"
        mySql = mySql & ",tb1.J0012 As tb1_J0012"
        mySql = mySql & ",tb1.J0013 As tb1_J0013"
        mySql = mySql & ",tb1.J0015 As tb1_J0015"
        mySql = mySql & ",tb1.J0016 As tb1_J0016"
        mySql = mySql & ",tb1.J0017 As tb1_J0017"
        mySql = mySql & ",tb1.J0018 As tb1_J0018"
        mySql = mySql & ",tb1.J0019 As tb1_J0019"
        mySql = mySql & ",tb1.J0021 As tb1_J0021"
        mySql = mySql & ",tb1.J0022 As tb1_J0022"
        mySql = mySql & ",tb1.J0023 As tb1_J0023"
        mySql = mySql & ",tb1.J0025 As tb1_J0025"
        mySql = mySql & ",tb1.J0026 As tb1_J0026"
        mySql = mySql & ",tb1.J0027 As tb1_J0027"
        mySql = mySql & ",tb1.J0028 As tb1_J0028"
        mySql = mySql & ",tb1.J0029 As tb1_J0029"
        mySql = mySql & ",tb1.J0031 As tb1_J0031"
        mySql = mySql & ",tb1.J0032 As tb1_J0032"
        mySql = mySql & ",tb1.J0033 As tb1_J0033"
        mySql = mySql & ",tb1.J0035 As tb1_J0035"
        mySql = mySql & ",tb1.J0036 As tb1_J0036"
        mySql = mySql & ",tb1.J0037 As tb1_J0037"
        mySql = mySql & ",tb1.J0038 As tb1_J0038"
        mySql = mySql & ",tb1.J0039 As tb1_J0039"
        mySql = mySql & ",tb1.J0041 As tb1_J0041"
        mySql = mySql & ",tb1.J0042 As tb1_J0042"
        mySql = mySql & ",tb1.J0043 As tb1_J0043"
        mySql = mySql & ",tb1.J0045 As tb1_J0045"
        mySql = mySql & ",tb1.J0046 As tb1_J0046"
        mySql = mySql & ",tb1.J0047 As tb1_J0047"
        mySql = mySql & ",tb1.J0048 As tb1_J0048"
        mySql = mySql & ",tb1.J0049 As tb1_J0049"
        mySql = mySql & ",tb1.J0051 As tb1_J0051"
        mySql = mySql & ",tb1.J0052 As tb1_J0052"
        mySql = mySql & ",tb1.J0053 As tb1_J0053"
        mySql = mySql & ",tb1.J0055 As tb1_J0055"
        mySql = mySql & ",tb1.J0056 As tb1_J0056"
        mySql = mySql & ",tb1.J0057 As tb1_J0057"
        mySql = mySql & ",tb1.J0058 As tb1_J0058"
        mySql = mySql & ",tb1.J0059 As tb1_J0059"
        mySql = mySql & ",tb1.J0061 As tb1_J0061"
        mySql = mySql & ",tb1.J0062 As tb1_J0062"
        mySql = mySql & ",tb1.J0071 As tb1_J0071"
        mySql = mySql & ",tb1.J0072 As tb1_J0072"
        mySql = mySql & ",tb1.J0073 As tb1_J0073"
        mySql = mySql & ",tb1.J0075 As tb1_J0075"
        mySql = mySql & ",tb1.J0076 As tb1_J0076"
        mySql = mySql & ",tb1.J0078 As tb1_J0078"
        mySql = mySql & ",tb1.J0079 As tb1_J0079"
        mySql = mySql & ",tb1.J0081 As tb1_J0081"
        mySql = mySql & ",tb1.J0082 As tb1_J0082"
        mySql = mySql & ",tb1.J0083 As tb1_J0083"
        mySql = mySql & ",tb1.J0085 As tb1_J0085"
        mySql = mySql & ",tb1.J0086 As tb1_J0086"
        mySql = mySql & ",tb1.J0088 As tb1_J0088"
        mySql = mySql & ",tb1.J0089 As tb1_J0089"
        mySql = mySql & ",tb1.J0091 As tb1_J0091"
        mySql = mySql & ",tb1.J0092 As tb1_J0092"
        mySql = mySql & ",tb1.J0093 As tb1_J0093"
        mySql = mySql & ",tb1.J0095 As tb1_J0095"
        mySql = mySql & ",tb1.J0096 As tb1_J0096"
        mySql = mySql & ",tb1.J0098 As tb1_J0098"
        mySql = mySql & ",tb1.J0099 As tb1_J0099"
        mySql = mySql & ",tb1.J0101 As tb1_J0101"
        mySql = mySql & ",tb1.J0102 As tb1_J0102"
        mySql = mySql & ",tb1.J0103 As tb1_J0103"
        mySql = mySql & ",tb1.J0105 As tb1_J0105"
        mySql = mySql & ",tb1.J0106 As tb1_J0106"
        mySql = mySql & ",tb1.J0108 As tb1_J0108"
        mySql = mySql & ",tb1.J0109 As tb1_J0109"
        mySql = mySql & ",tb1.J0111 As tb1_J0111"
        mySql = mySql & ",tb1.J0112 As tb1_J0112"
        mySql = mySql & ",tb1.J0113 As tb1_J0113"
        mySql = mySql & ",tb1.J0115 As tb1_J0115"
        mySql = mySql & ",tb1.J0116 As tb1_J0116"
        mySql = mySql & ",tb1.J0118 As tb1_J0118"
        mySql = mySql & ",tb1.J0119 As tb1_J0119"
        mySql = mySql & ",tb1.J0121 As tb1_J0121"
        mySql = mySql & ",tb1.J0122 As tb1_J0122"
        mySql = mySql & ",tb1.J0131 As tb1_J0131"
        mySql = mySql & ",tb1.J0132 As tb1_J0132"
        mySql = mySql & ",tb1.J0133 As tb1_J0133"
        mySql = mySql & ",tb1.J0135 As tb1_J0135"
        mySql = mySql & ",tb1.J0136 As tb1_J0136"
        mySql = mySql & ",tb1.J0137 As tb1_J0137"
        mySql = mySql & ",tb1.J0138 As tb1_J0138"
        mySql = mySql & ",tb1.J0139 As tb1_J0139"
        mySql = mySql & ",tb1.J0141 As tb1_J0141"
        mySql = mySql & ",tb1.J0142 As tb1_J0142"
        mySql = mySql & ",tb1.J0143 As tb1_J0143"
        mySql = mySql & ",tb1.J0145 As tb1_J0145"
        mySql = mySql & ",tb1.J0146 As tb1_J0146"
        mySql = mySql & ",tb1.J0147 As tb1_J0147"
        mySql = mySql & ",tb1.J0148 As tb1_J0148"
        mySql = mySql & ",tb1.J0149 As tb1_J0149"
        mySql = mySql & ",tb1.J0151 As tb1_J0151"
        mySql = mySql & ",tb1.J0152 As tb1_J0152"
        mySql = mySql & ",tb1.J0161 As tb1_J0161"
        mySql = mySql & ",tb1.J0162 As tb1_J0162"
        mySql = mySql & ",tb1.J0163 As tb1_J0163"
        mySql = mySql & ",tb1.J0165 As tb1_J0165"
        mySql = mySql & ",tb1.J0166 As tb1_J0166"
        mySql = mySql & ",tb1.J0167 As tb1_J0167"
        mySql = mySql & ",tb1.J0168 As tb1_J0168"
        mySql = mySql & ",tb1.J0169 As tb1_J0169"
        mySql = mySql & ",tb1.J0171 As tb1_J0171"
        mySql = mySql & ",tb1.J0172 As tb1_J0172"
        mySql = mySql & ",tb1.J0173 As tb1_J0173"
        mySql = mySql & ",tb1.J0175 As tb1_J0175"
        mySql = mySql & ",tb1.J0176 As tb1_J0176"
        mySql = mySql & ",tb1.J0177 As tb1_J0177"
        mySql = mySql & ",tb1.J0178 As tb1_J0178"
        mySql = mySql & ",tb1.J0179 As tb1_J0179"
        mySql = mySql & ",tb1.J0181 As tb1_J0181"
        mySql = mySql & ",tb1.J0182 As tb1_J0182"
        mySql = mySql & ",tb1.J0191 As tb1_J0191"
        mySql = mySql & ",tb1.J0192 As tb1_J0192"
        mySql = mySql & ",tb1.J0193 As tb1_J0193"
        mySql = mySql & " from JISY0824 As tb1 "
        ' NENDO is compared as a string with single quotes doubled. TCD and HCD go through Val, so
        ' "13" gives 13 and non-numeric text gives 0. g選択 is inlined as a number. With 0, the test
        ' becomes HCD=value and 0=0, which picks one insurer. With 1, it becomes subquery SEL=1
        ' and 1=1, which picks every HCD flagged for that TCD. Any other value satisfies neither
        ' branch, so no rows are returned. HCD is also limited to 1 through 299 inclusive.
        mySql += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " & " (" &
                 "(tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & " " & g選択 & "=0 or " &
                 " (select SEL from 保険者マスタ where TCD=tb1.TCD " & " and " & " HCD=tb1.HCD)=1 " & " and " & " " & g選択 & "=1))" & " and tb1.HCD between 001 and 299 "

        ' NENDO is fixed by the filter, so in practice the rows, and therefore the CSV lines, come
        ' out in ascending HCD order.
        mySql = mySql & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' This is the default result. The final assignment of True is the only other assignment.
        JY07045CV = False

        ' Code page 932 is Shift_JIS, so the Japanese header labels and names are written in that
        ' encoding.
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is overwritten. The writer is opened
        ' before the Try, so if opening fails, the exception leaves the function without the
        ' Finally cleanup.
        Dim sw As New StreamWriter(pPATH, False, enc)

        ' Set immediately after opening so Finally knows the writer still needs closing.
        openf = True


        Try

            'ﾍｯﾀﾞ項目の書き込み

            stw = ""

            ' Each header label is wrapped in double quotes. There is no TCD column, matching the
            ' data lines, which start with year, "保険者番号" and "保険者名".
            stw = stw & """年度"""

            stw = stw & ",""保険者番号"""
            stw = stw & ",""保険者名"""
            stw = stw & ",""J0001"""
            stw = stw & ",""J0011"""
            stw = stw & ",""J0012"""
            stw = stw & ",""J0013"""
            stw = stw & ",""J0015"""
            stw = stw & ",""J0016"""
            stw = stw & ",""J0017"""
            stw = stw & ",""J0018"""
            stw = stw & ",""J0019"""
            stw = stw & ",""J0021"""
            stw = stw & ",""J0022"""
            stw = stw & ",""J0023"""
            stw = stw & ",""J0025"""
            stw = stw & ",""J0026"""
            stw = stw & ",""J0027"""
            stw = stw & ",""J0028"""
            stw = stw & ",""J0029"""
            stw = stw & ",""J0031"""
            stw = stw & ",""J0032"""
            stw = stw & ",""J0033"""
            stw = stw & ",""J0035"""
            stw = stw & ",""J0036"""
            stw = stw & ",""J0037"""
            stw = stw & ",""J0038"""
            stw = stw & ",""J0039"""
            stw = stw & ",""J0041"""
            stw = stw & ",""J0042"""
            stw = stw & ",""J0043"""
            stw = stw & ",""J0045"""
            stw = stw & ",""J0046"""
            stw = stw & ",""J0047"""
            stw = stw & ",""J0048"""
            stw = stw & ",""J0049"""
            stw = stw & ",""J0051"""
            stw = stw & ",""J0052"""
            stw = stw & ",""J0053"""
            stw = stw & ",""J0055"""
            stw = stw & ",""J0056"""
            stw = stw & ",""J0057"""
            stw = stw & ",""J0058"""
            stw = stw & ",""J0059"""
            stw = stw & ",""J0061"""
            stw = stw & ",""J0062"""
            stw = stw & ",""J0071"""
            stw = stw & ",""J0072"""
            stw = stw & ",""J0073"""
            stw = stw & ",""J0075"""
            stw = stw & ",""J0076"""
            stw = stw & ",""J0078"""
            stw = stw & ",""J0079"""
            stw = stw & ",""J0081"""
            stw = stw & ",""J0082"""
            stw = stw & ",""J0083"""
            stw = stw & ",""J0085"""
            stw = stw & ",""J0086"""
            stw = stw & ",""J0088"""
            stw = stw & ",""J0089"""
            stw = stw & ",""J0091"""
            stw = stw & ",""J0092"""
            stw = stw & ",""J0093"""
            stw = stw & ",""J0095"""
            stw = stw & ",""J0096"""
            stw = stw & ",""J0098"""
            stw = stw & ",""J0099"""
            stw = stw & ",""J0101"""
            stw = stw & ",""J0102"""
            stw = stw & ",""J0103"""
            stw = stw & ",""J0105"""
            stw = stw & ",""J0106"""
            stw = stw & ",""J0108"""
            stw = stw & ",""J0109"""
            stw = stw & ",""J0111"""
            stw = stw & ",""J0112"""
            stw = stw & ",""J0113"""
            stw = stw & ",""J0115"""
            stw = stw & ",""J0116"""
            stw = stw & ",""J0118"""
            stw = stw & ",""J0119"""
            stw = stw & ",""J0121"""
            stw = stw & ",""J0122"""
            stw = stw & ",""J0131"""
            stw = stw & ",""J0132"""
            stw = stw & ",""J0133"""
            stw = stw & ",""J0135"""
            stw = stw & ",""J0136"""
            stw = stw & ",""J0137"""
            stw = stw & ",""J0138"""
            stw = stw & ",""J0139"""
            stw = stw & ",""J0141"""
            stw = stw & ",""J0142"""
            stw = stw & ",""J0143"""
            stw = stw & ",""J0145"""
            stw = stw & ",""J0146"""
            stw = stw & ",""J0147"""
            stw = stw & ",""J0148"""
            stw = stw & ",""J0149"""
            stw = stw & ",""J0151"""
            stw = stw & ",""J0152"""
            stw = stw & ",""J0161"""
            stw = stw & ",""J0162"""
            stw = stw & ",""J0163"""
            stw = stw & ",""J0165"""
            stw = stw & ",""J0166"""
            stw = stw & ",""J0167"""
            stw = stw & ",""J0168"""
            stw = stw & ",""J0169"""
            stw = stw & ",""J0171"""
            stw = stw & ",""J0172"""
            stw = stw & ",""J0173"""
            stw = stw & ",""J0175"""
            stw = stw & ",""J0176"""
            stw = stw & ",""J0177"""
            stw = stw & ",""J0178"""
            stw = stw & ",""J0179"""
            stw = stw & ",""J0181"""
            stw = stw & ",""J0182"""
            stw = stw & ",""J0191"""
            stw = stw & ",""J0192"""
            stw = stw & ",""J0193"""
            'ﾌｧｲﾙへの書き込み
            sw.WriteLine(stw)

            ' The query runs only after the header has been written. If it fails, the file holds
            ' just the header, and Finally deletes it because cnt is still 0.
            myReader = DBJ.ExecuteSql2(mySql, -1)

            ' With no matching rows, nothing beyond the header is written, and the file is removed
            ' later.
            If myReader.HasRows = True Then
                Do While myReader.Read()

                    ' The line buffer is reset for each row, so text from the previous row is not
                    ' carried into the next line.
                    stw = ""

                    ' Only the year and a non-empty name are wrapped in quotes. The number and J
                    ' fields are written unquoted.
                    stw = stw & """" & GetWareki2(myReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val followed by the "000" format zero-pads the code. For example, 7 becomes
                    ' "007" and 123 stays "123".
                    stw = stw & "," & Val(myReader("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same TCD and HCD condition: once to test for
                    ' an empty result and once to fetch the text. Inner double quotes are doubled
                    ' before the text is quoted, so ab"c becomes "ab""c". An empty result leaves
                    ' the field empty, with no quotes.
                    stw = stw & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")), """", """""") & """", "")

                    ' This truncates rather than rounds to eight places. For example, 1.234567899
                    ' times 100000000 is 123456789.9, Fix gives 123456789, and dividing back gives
                    ' 1.23456789. The format then pads to exactly eight digits, so 2 becomes
                    ' 2.00000000. Fix moves toward zero, so -0.123456789 becomes -0.12345678.
                    ' Decimal.Parse reads the value through its string form using the current
                    ' culture.
                    stw = stw & "," & (Fix(Decimal.Parse(myReader("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' From here through J0192, values are appended with plain VB string
                    ' concatenation, without quoting or number formatting.
                    stw = stw & "," & myReader("tb1_J0011")
                    stw = stw & "," & myReader("tb1_J0012")
                    stw = stw & "," & myReader("tb1_J0013")
                    stw = stw & "," & myReader("tb1_J0015")
                    stw = stw & "," & myReader("tb1_J0016")
                    stw = stw & "," & myReader("tb1_J0017")
                    stw = stw & "," & myReader("tb1_J0018")
                    stw = stw & "," & myReader("tb1_J0019")
                    stw = stw & "," & myReader("tb1_J0021")
                    stw = stw & "," & myReader("tb1_J0022")
                    stw = stw & "," & myReader("tb1_J0023")
                    stw = stw & "," & myReader("tb1_J0025")
                    stw = stw & "," & myReader("tb1_J0026")
                    stw = stw & "," & myReader("tb1_J0027")
                    stw = stw & "," & myReader("tb1_J0028")
                    stw = stw & "," & myReader("tb1_J0029")
                    stw = stw & "," & myReader("tb1_J0031")
                    stw = stw & "," & myReader("tb1_J0032")
                    stw = stw & "," & myReader("tb1_J0033")
                    stw = stw & "," & myReader("tb1_J0035")
                    stw = stw & "," & myReader("tb1_J0036")
                    stw = stw & "," & myReader("tb1_J0037")
                    stw = stw & "," & myReader("tb1_J0038")
                    stw = stw & "," & myReader("tb1_J0039")
                    stw = stw & "," & myReader("tb1_J0041")
                    stw = stw & "," & myReader("tb1_J0042")
                    stw = stw & "," & myReader("tb1_J0043")
                    stw = stw & "," & myReader("tb1_J0045")
                    stw = stw & "," & myReader("tb1_J0046")
                    stw = stw & "," & myReader("tb1_J0047")
                    stw = stw & "," & myReader("tb1_J0048")
                    stw = stw & "," & myReader("tb1_J0049")
                    stw = stw & "," & myReader("tb1_J0051")
                    stw = stw & "," & myReader("tb1_J0052")
                    stw = stw & "," & myReader("tb1_J0053")
                    stw = stw & "," & myReader("tb1_J0055")
                    stw = stw & "," & myReader("tb1_J0056")
                    stw = stw & "," & myReader("tb1_J0057")
                    stw = stw & "," & myReader("tb1_J0058")
                    stw = stw & "," & myReader("tb1_J0059")
                    stw = stw & "," & myReader("tb1_J0061")
                    stw = stw & "," & myReader("tb1_J0062")
                    stw = stw & "," & myReader("tb1_J0071")
                    stw = stw & "," & myReader("tb1_J0072")
                    stw = stw & "," & myReader("tb1_J0073")
                    stw = stw & "," & myReader("tb1_J0075")
                    stw = stw & "," & myReader("tb1_J0076")
                    stw = stw & "," & myReader("tb1_J0078")
                    stw = stw & "," & myReader("tb1_J0079")
                    stw = stw & "," & myReader("tb1_J0081")
                    stw = stw & "," & myReader("tb1_J0082")
                    stw = stw & "," & myReader("tb1_J0083")
                    stw = stw & "," & myReader("tb1_J0085")
                    stw = stw & "," & myReader("tb1_J0086")
                    stw = stw & "," & myReader("tb1_J0088")
                    stw = stw & "," & myReader("tb1_J0089")
                    stw = stw & "," & myReader("tb1_J0091")
                    stw = stw & "," & myReader("tb1_J0092")
                    stw = stw & "," & myReader("tb1_J0093")
                    stw = stw & "," & myReader("tb1_J0095")
                    stw = stw & "," & myReader("tb1_J0096")
                    stw = stw & "," & myReader("tb1_J0098")
                    stw = stw & "," & myReader("tb1_J0099")
                    stw = stw & "," & myReader("tb1_J0101")
                    stw = stw & "," & myReader("tb1_J0102")
                    stw = stw & "," & myReader("tb1_J0103")
                    stw = stw & "," & myReader("tb1_J0105")
                    stw = stw & "," & myReader("tb1_J0106")
                    stw = stw & "," & myReader("tb1_J0108")
                    stw = stw & "," & myReader("tb1_J0109")
                    stw = stw & "," & myReader("tb1_J0111")
                    stw = stw & "," & myReader("tb1_J0112")
                    stw = stw & "," & myReader("tb1_J0113")
                    stw = stw & "," & myReader("tb1_J0115")
                    stw = stw & "," & myReader("tb1_J0116")
                    stw = stw & "," & myReader("tb1_J0118")
                    stw = stw & "," & myReader("tb1_J0119")
                    stw = stw & "," & myReader("tb1_J0121")
                    stw = stw & "," & myReader("tb1_J0122")
                    stw = stw & "," & myReader("tb1_J0131")
                    stw = stw & "," & myReader("tb1_J0132")
                    stw = stw & "," & myReader("tb1_J0133")
                    stw = stw & "," & myReader("tb1_J0135")
                    stw = stw & "," & myReader("tb1_J0136")
                    stw = stw & "," & myReader("tb1_J0137")
                    stw = stw & "," & myReader("tb1_J0138")
                    stw = stw & "," & myReader("tb1_J0139")
                    stw = stw & "," & myReader("tb1_J0141")
                    stw = stw & "," & myReader("tb1_J0142")
                    stw = stw & "," & myReader("tb1_J0143")
                    stw = stw & "," & myReader("tb1_J0145")
                    stw = stw & "," & myReader("tb1_J0146")
                    stw = stw & "," & myReader("tb1_J0147")
                    stw = stw & "," & myReader("tb1_J0148")
                    stw = stw & "," & myReader("tb1_J0149")
                    stw = stw & "," & myReader("tb1_J0151")
                    stw = stw & "," & myReader("tb1_J0152")
                    stw = stw & "," & myReader("tb1_J0161")
                    stw = stw & "," & myReader("tb1_J0162")
                    stw = stw & "," & myReader("tb1_J0163")
                    stw = stw & "," & myReader("tb1_J0165")
                    stw = stw & "," & myReader("tb1_J0166")
                    stw = stw & "," & myReader("tb1_J0167")
                    stw = stw & "," & myReader("tb1_J0168")
                    stw = stw & "," & myReader("tb1_J0169")
                    stw = stw & "," & myReader("tb1_J0171")
                    stw = stw & "," & myReader("tb1_J0172")
                    stw = stw & "," & myReader("tb1_J0173")
                    stw = stw & "," & myReader("tb1_J0175")
                    stw = stw & "," & myReader("tb1_J0176")
                    stw = stw & "," & myReader("tb1_J0177")
                    stw = stw & "," & myReader("tb1_J0178")
                    stw = stw & "," & myReader("tb1_J0179")
                    stw = stw & "," & myReader("tb1_J0181")
                    stw = stw & "," & myReader("tb1_J0182")
                    stw = stw & "," & myReader("tb1_J0191")
                    stw = stw & "," & myReader("tb1_J0192")
                    ' J0193 gets the same eight-place truncation as J0001, shown above.
                    stw = stw & "," & (Fix(Decimal.Parse(myReader("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")

                    'ﾌｧｲﾙへの書き込み
                    sw.WriteLine(CNM_CUT(stw))
                    ' Incremented only after a line has actually been written, so cnt equals the
                    ' number of data lines in the file.
                    cnt = cnt + 1

                Loop
            End If

            ' Closing on the normal path flushes the buffered text. Clearing openf keeps Finally
            ' from closing the writer a second time.
            sw.Close()
            openf = False

        Catch ex As Exception
            ' Any failure, including a Parse error, is rethrown with the method name prefixed and
            ' the original kept as the inner exception. The caller therefore gets an exception,
            ' and the final assignment of True is skipped.
            Throw New Exception("JY07045CV" & " " & ex.Message, ex)
        Finally
            ' This is True only on the exception path, where the normal close was never reached.
            If openf Then
                sw.Close()
            End If
            ' This runs on both success and failure. With no data lines, the header-only file is
            ' deleted, so zero matching rows leaves no file at pPATH. If an exception occurs after
            ' some rows were written, cnt is above 0, so the partial file is kept.
            If cnt = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates across calls. For example, exports of 5 and 3 rows raise it
                ' by 8. A failed export that had already written rows still adds them.
                JISCNT = JISCNT + cnt
            End If
            ' Disposed whether or not the loop finished. The check skips disposal when the failure
            ' came before ExecuteSql2 returned a reader.
            If (Not myReader Is Nothing) Then
                myReader.Dispose()
            End If
        End Try

        ' Reached only when the Try block completed without an exception. Zero matching rows still
        ' returns True, even though the file was deleted.
        JY07045CV = True

    End Function

End Class
