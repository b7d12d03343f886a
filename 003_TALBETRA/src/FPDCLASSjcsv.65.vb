' Exports the rows of table JISY0922 for one year and one TCD to a text file in code page 932
' (Shift_JIS), as comma-separated values. The file has a header line and then one line per row.
' JY07023CV builds a SELECT whose row filter depends on g選択, writes the header, reads rows through
' DBJ.ExecuteSql2 and formats each row with GetWareki2, Refer and CNM_CUT from elsewhere in the
' partial class. The SELECT list, the header and the row builder name the same columns in the same
' order, so a column added to one must go at the same position in the other two. If no data line
' is written the file is deleted; otherwise the written count is added to the class-level JISCNT.
Imports System.Data.Odbc
Imports System.IO
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' g選択 chooses the row filter: 0 exports only the HCD given in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 exports
    ''' every HCD whose 保険者マスタ row has SEL = 1. pPATH is overwritten. The function returns True when
    ''' it completes; any failure inside the Try reaches the caller as an exception, so the False
    ''' set below is never the value returned.
    ''' </summary>
    Public Function JY07023CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether the query ever ran before
        ' disposing the reader.
        Dim MyData As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim w出力データ As String = ""

        Dim MyOUTFILE As StreamWriter
        ' True only while the writer is open and not yet closed by the normal path, so Finally
        ' closes it only when the body was left early.
        Dim blnTxtFileMake As Boolean = False

        ' Counts data lines only, not the header. Finally uses it to decide between deleting the
        ' file and adding to JISCNT.
        Dim i出力データ数 As Integer = 0

        ' Every column gets a tb1_ alias, and the row builder reads each value by that alias, so
        ' renaming an alias here breaks the matching MyData!tb1_... read.
        SQLSTR = "SELECT "
        SQLSTR += " tb1.TCD As tb1_TCD"
        SQLSTR += ",tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.HCD As tb1_HCD"
        SQLSTR += ",tb1.J0001 As tb1_J0001"
        SQLSTR += ",tb1.J0011 As tb1_J0011"
        SQLSTR += ",tb1.J0012 As tb1_J0012"
        SQLSTR += ",tb1.J0013 As tb1_J0013"
        SQLSTR += ",tb1.J0015 As tb1_J0015"
        SQLSTR += ",tb1.J0016 As tb1_J0016"
        SQLSTR += ",tb1.J0017 As tb1_J0017"
        SQLSTR += ",tb1.J0018 As tb1_J0018"
        SQLSTR += ",tb1.J0019 As tb1_J0019"
        SQLSTR += ",tb1.J0021 As tb1_J0021"
        SQLSTR += ",tb1.J0022 As tb1_J0022"
        SQLSTR += ",tb1.J0023 As tb1_J0023"
        SQLSTR += ",tb1.J0025 As tb1_J0025"
        SQLSTR += ",tb1.J0026 As tb1_J0026"
        SQLSTR += ",tb1.J0027 As tb1_J0027"
        SQLSTR += ",tb1.J0028 As tb1_J0028"
        SQLSTR += ",tb1.J0029 As tb1_J0029"
        SQLSTR += ",tb1.J0031 As tb1_J0031"
        SQLSTR += ",tb1.J0032 As tb1_J0032"
        SQLSTR += ",tb1.J0033 As tb1_J0033"
        SQLSTR += ",tb1.J0035 As tb1_J0035"
        SQLSTR += ",tb1.J0036 As tb1_J0036"
        SQLSTR += ",tb1.J0037 As tb1_J0037"
        SQLSTR += ",tb1.J0038 As tb1_J0038"
        SQLSTR += ",tb1.J0039 As tb1_J0039"
        SQLSTR += ",tb1.J0041 As tb1_J0041"
        SQLSTR += ",tb1.J0042 As tb1_J0042"
        SQLSTR += ",tb1.J0043 As tb1_J0043"
        SQLSTR += ",tb1.J0045 As tb1_J0045"
        SQLSTR += ",tb1.J0046 As tb1_J0046"
        SQLSTR += ",tb1.J0047 As tb1_J0047"
        SQLSTR += ",tb1.J0048 As tb1_J0048"
        SQLSTR += ",tb1.J0049 As tb1_J0049"
        SQLSTR += ",tb1.J0051 As tb1_J0051"
        SQLSTR += ",tb1.J0052 As tb1_J0052"
        SQLSTR += ",tb1.J0053 As tb1_J0053"
        SQLSTR += ",tb1.J0055 As tb1_J0055"
        SQLSTR += ",tb1.J0056 As tb1_J0056"
        SQLSTR += ",tb1.J0057 As tb1_J0057"
        SQLSTR += ",tb1.J0058 As tb1_J0058"
        SQLSTR += ",tb1.J0059 As tb1_J0059"
        SQLSTR += ",tb1.J0061 As tb1_J0061"
        SQLSTR += ",tb1.J0062 As tb1_J0062"
        SQLSTR += ",tb1.J0071 As tb1_J0071"
        SQLSTR += ",tb1.J0072 As tb1_J0072"
        SQLSTR += ",tb1.J0073 As tb1_J0073"
        SQLSTR += ",tb1.J0075 As tb1_J0075"
        SQLSTR += ",tb1.J0076 As tb1_J0076"
        SQLSTR += ",tb1.J0078 As tb1_J0078"
        SQLSTR += ",tb1.J0079 As tb1_J0079"
        SQLSTR += ",tb1.J0081 As tb1_J0081"
        SQLSTR += ",tb1.J0082 As tb1_J0082"
        SQLSTR += ",tb1.J0083 As tb1_J0083"
        SQLSTR += ",tb1.J0085 As tb1_J0085"
        SQLSTR += ",tb1.J0086 As tb1_J0086"
        SQLSTR += ",tb1.J0088 As tb1_J0088"
        SQLSTR += ",tb1.J0089 As tb1_J0089"
        SQLSTR += ",tb1.J0091 As tb1_J0091"
        SQLSTR += ",tb1.J0092 As tb1_J0092"
        SQLSTR += ",tb1.J0093 As tb1_J0093"
        SQLSTR += ",tb1.J0095 As tb1_J0095"
        SQLSTR += ",tb1.J0096 As tb1_J0096"
        SQLSTR += ",tb1.J0098 As tb1_J0098"
        SQLSTR += ",tb1.J0099 As tb1_J0099"
        SQLSTR += ",tb1.J0101 As tb1_J0101"
        SQLSTR += ",tb1.J0102 As tb1_J0102"
        SQLSTR += ",tb1.J0103 As tb1_J0103"
        SQLSTR += ",tb1.J0105 As tb1_J0105"
        SQLSTR += ",tb1.J0106 As tb1_J0106"
        SQLSTR += ",tb1.J0108 As tb1_J0108"
        SQLSTR += ",tb1.J0109 As tb1_J0109"
        SQLSTR += ",tb1.J0111 As tb1_J0111"
        SQLSTR += ",tb1.J0112 As tb1_J0112"
        SQLSTR += ",tb1.J0113 As tb1_J0113"
        SQLSTR += ",tb1.J0115 As tb1_J0115"
        SQLSTR += ",tb1.J0116 As tb1_J0116"
        SQLSTR += ",tb1.J0118 As tb1_J0118"
        SQLSTR += ",tb1.J0119 As tb1_J0119"
        SQLSTR += ",tb1.J0121 As tb1_J0121"
        SQLSTR += ",tb1.J0122 As tb1_J0122"
        SQLSTR += ",tb1.J0131 As tb1_J0131"
        SQLSTR += ",tb1.J0132 As tb1_J0132"
        SQLSTR += ",tb1.J0133 As tb1_J0133"
        SQLSTR += ",tb1.J0135 As tb1_J0135"
        SQLSTR += ",tb1.J0136 As tb1_J0136"
        SQLSTR += ",tb1.J0137 As tb1_J0137"
        SQLSTR += ",tb1.J0138 As tb1_J0138"
        SQLSTR += ",tb1.J0139 As tb1_J0139"
        SQLSTR += ",tb1.J0141 As tb1_J0141"
        SQLSTR += ",tb1.J0142 As tb1_J0142"
        SQLSTR += ",tb1.J0143 As tb1_J0143"
        SQLSTR += ",tb1.J0145 As tb1_J0145"
        SQLSTR += ",tb1.J0146 As tb1_J0146"
        SQLSTR += ",tb1.J0147 As tb1_J0147"
        SQLSTR += ",tb1.J0148 As tb1_J0148"
        SQLSTR += ",tb1.J0149 As tb1_J0149"
        SQLSTR += ",tb1.J0151 As tb1_J0151"
        SQLSTR += ",tb1.J0152 As tb1_J0152"
        SQLSTR += ",tb1.J0161 As tb1_J0161"
        SQLSTR += ",tb1.J0162 As tb1_J0162"
        SQLSTR += ",tb1.J0163 As tb1_J0163"
        SQLSTR += ",tb1.J0165 As tb1_J0165"
        SQLSTR += ",tb1.J0166 As tb1_J0166"
        SQLSTR += ",tb1.J0167 As tb1_J0167"
        SQLSTR += ",tb1.J0168 As tb1_J0168"
        SQLSTR += ",tb1.J0169 As tb1_J0169"
        SQLSTR += ",tb1.J0171 As tb1_J0171"
        SQLSTR += ",tb1.J0172 As tb1_J0172"
        SQLSTR += ",tb1.J0173 As tb1_J0173"
        SQLSTR += ",tb1.J0175 As tb1_J0175"
        SQLSTR += ",tb1.J0176 As tb1_J0176"
        SQLSTR += ",tb1.J0177 As tb1_J0177"
        SQLSTR += ",tb1.J0178 As tb1_J0178"
        SQLSTR += ",tb1.J0179 As tb1_J0179"
        SQLSTR += ",tb1.J0181 As tb1_J0181"
        SQLSTR += ",tb1.J0182 As tb1_J0182"
        SQLSTR += ",tb1.J0191 As tb1_J0191"
        SQLSTR += ",tb1.J0192 As tb1_J0192"
        SQLSTR += ",tb1.J0193 As tb1_J0193"
        SQLSTR += " from JISY0922 As tb1 "

        ' AND binds tighter than OR, so the filter is (HCD match AND g選択=0) OR (SEL=1 AND g選択=1).
        ' g選択 is inserted as a literal: with 0 the SQL contains "0=0" and "0=1", so only the first
        ' branch can match. A value other than 0 or 1 matches no row. Val turns the codes into
        ' numbers, so "13" gives 13, "005" gives 5 and "" gives 0. Doubling apostrophes keeps
        ' pﾈﾝﾄﾞ inside its string literal. The BETWEEN limits are the numbers 1 and 299,
        ' inclusive.
        SQLSTR += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "  and  " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1)) and tb1.HCD between 001 and 299 "

        ' Rows come out by year, then by HCD, and the file keeps this order.
        SQLSTR += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY07023CV = False
        ' Code page 932 is Shift_JIS, so the header labels and names are written in that encoding
        ' rather than UTF-8.
        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' False means overwrite, not append. The writer is opened before the Try, so a failure
        ' here reaches the caller without the "JY07023CV " prefix, and the Finally cleanup does
        ' not run.
        MyOUTFILE = New StreamWriter(pPATH, False, sjisEnc)

        ' Set right after the open succeeds, so from here on Finally knows the writer needs
        ' closing if the body does not finish.
        blnTxtFileMake = True
        Try

            ' Each header label is wrapped in double quotes. The first three labels stand for
            ' NENDO, HCD and the name looked up later, and the J labels follow the SELECT order.
            ' Unlike the data lines, the header is not passed through CNM_CUT.
            Dim strHeader As String = ""
            strHeader += """" & "年度" & """"
            strHeader += "," & """" & "保険者番号" & """"
            strHeader += "," & """" & "保険者名" & """"
            strHeader += "," & """" & "J0001" & """"
            strHeader += "," & """" & "J0011" & """"
            strHeader += "," & """" & "J0012" & """"
            strHeader += "," & """" & "J0013" & """"
            strHeader += "," & """" & "J0015" & """"
            strHeader += "," & """" & "J0016" & """"
            strHeader += "," & """" & "J0017" & """"
            strHeader += "," & """" & "J0018" & """"
            strHeader += "," & """" & "J0019" & """"

            strHeader += "," & """" & "J0021" & """"
            strHeader += "," & """" & "J0022" & """"
            strHeader += "," & """" & "J0023" & """"
            strHeader += "," & """" & "J0025" & """"
            strHeader += "," & """" & "J0026" & """"
            strHeader += "," & """" & "J0027" & """"
            strHeader += "," & """" & "J0028" & """"
            strHeader += "," & """" & "J0029" & """"

            strHeader += "," & """" & "J0031" & """"
            strHeader += "," & """" & "J0032" & """"
            strHeader += "," & """" & "J0033" & """"
            strHeader += "," & """" & "J0035" & """"
            strHeader += "," & """" & "J0036" & """"
            strHeader += "," & """" & "J0037" & """"
            strHeader += "," & """" & "J0038" & """"
            strHeader += "," & """" & "J0039" & """"

            strHeader += "," & """" & "J0041" & """"
            strHeader += "," & """" & "J0042" & """"
            strHeader += "," & """" & "J0043" & """"
            strHeader += "," & """" & "J0045" & """"
            strHeader += "," & """" & "J0046" & """"
            strHeader += "," & """" & "J0047" & """"
            strHeader += "," & """" & "J0048" & """"
            strHeader += "," & """" & "J0049" & """"

            strHeader += "," & """" & "J0051" & """"
            strHeader += "," & """" & "J0052" & """"
            strHeader += "," & """" & "J0053" & """"
            strHeader += "," & """" & "J0055" & """"
            strHeader += "," & """" & "J0056" & """"
            strHeader += "," & """" & "J0057" & """"
            strHeader += "," & """" & "J0058" & """"
            strHeader += "," & """" & "J0059" & """"

            strHeader += "," & """" & "J0061" & """"
            strHeader += "," & """" & "J0062" & """"
            strHeader += "," & """" & "J0071" & """"
            strHeader += "," & """" & "J0072" & """"
            strHeader += "," & """" & "J0073" & """"
            strHeader += "," & """" & "J0075" & """"
            strHeader += "," & """" & "J0076" & """"
            strHeader += "," & """" & "J0078" & """"

            strHeader += "," & """" & "J0079" & """"
            strHeader += "," & """" & "J0081" & """"
            strHeader += "," & """" & "J0082" & """"
            strHeader += "," & """" & "J0083" & """"
            strHeader += "," & """" & "J0085" & """"
            strHeader += "," & """" & "J0086" & """"
            strHeader += "," & """" & "J0088" & """"
            strHeader += "," & """" & "J0089" & """"

            strHeader += "," & """" & "J0091" & """"
            strHeader += "," & """" & "J0092" & """"
            strHeader += "," & """" & "J0093" & """"
            strHeader += "," & """" & "J0095" & """"
            strHeader += "," & """" & "J0096" & """"
            strHeader += "," & """" & "J0098" & """"
            strHeader += "," & """" & "J0099" & """"
            strHeader += "," & """" & "J0101" & """"

            strHeader += "," & """" & "J0102" & """"
            strHeader += "," & """" & "J0103" & """"
            strHeader += "," & """" & "J0105" & """"
            strHeader += "," & """" & "J0106" & """"
            strHeader += "," & """" & "J0108" & """"
            strHeader += "," & """" & "J0109" & """"
            strHeader += "," & """" & "J0111" & """"
            strHeader += "," & """" & "J0112" & """"

            strHeader += "," & """" & "J0113" & """"
            strHeader += "," & """" & "J0115" & """"
            strHeader += "," & """" & "J0116" & """"
            strHeader += "," & """" & "J0118" & """"
            strHeader += "," & """" & "J0119" & """"
            strHeader += "," & """" & "J0121" & """"
            strHeader += "," & """" & "J0122" & """"
            strHeader += "," & """" & "J0131" & """"

            strHeader += "," & """" & "J0132" & """"
            strHeader += "," & """" & "J0133" & """"
            strHeader += "," & """" & "J0135" & """"
            strHeader += "," & """" & "J0136" & """"
            strHeader += "," & """" & "J0137" & """"
            strHeader += "," & """" & "J0138" & """"
            strHeader += "," & """" & "J0139" & """"
            strHeader += "," & """" & "J0141" & """"

            strHeader += "," & """" & "J0142" & """"
            strHeader += "," & """" & "J0143" & """"
            strHeader += "," & """" & "J0145" & """"
            strHeader += "," & """" & "J0146" & """"
            strHeader += "," & """" & "J0147" & """"
            strHeader += "," & """" & "J0148" & """"
            strHeader += "," & """" & "J0149" & """"
            strHeader += "," & """" & "J0151" & """"

            strHeader += "," & """" & "J0152" & """"
            strHeader += "," & """" & "J0161" & """"
            strHeader += "," & """" & "J0162" & """"
            strHeader += "," & """" & "J0163" & """"
            strHeader += "," & """" & "J0165" & """"
            strHeader += "," & """" & "J0166" & """"
            strHeader += "," & """" & "J0167" & """"
            strHeader += "," & """" & "J0168" & """"

            strHeader += "," & """" & "J0169" & """"
            strHeader += "," & """" & "J0171" & """"
            strHeader += "," & """" & "J0172" & """"
            strHeader += "," & """" & "J0173" & """"
            strHeader += "," & """" & "J0175" & """"
            strHeader += "," & """" & "J0176" & """"
            strHeader += "," & """" & "J0177" & """"
            strHeader += "," & """" & "J0178" & """"

            strHeader += "," & """" & "J0179" & """"
            strHeader += "," & """" & "J0181" & """"
            strHeader += "," & """" & "J0182" & """"
            strHeader += "," & """" & "J0191" & """"
            strHeader += "," & """" & "J0192" & """"
            strHeader += "," & """" & "J0193" & """"

            ' The header is written before the query runs, so a query that returns nothing leaves
            ' a header-only file, which Finally then deletes.
            MyOUTFILE.WriteLine(strHeader)

            ' The reader is kept in MyData so Finally can dispose it whether or not reading
            ' finishes.
            MyData = DBJ.ExecuteSql2(SQLSTR, -1)

            ' With no rows the loop is skipped and the count stays 0, which leads Finally to
            ' delete the file.
            If MyData.HasRows = True Then
                Do While MyData.Read
                    ' The line is reset for each row; all fields are appended to it and it is
                    ' written once at the end.
                    w出力データ = ""

                    ' The year is passed through GetWareki2 with the "ggJJ年度" format and written
                    ' in double quotes.
                    w出力データ = w出力データ & """" & GetWareki2(CStr(MyData!tb1_NENDO), "ggJJ年度") & """"

                    ' Val then the "000" format pads HCD to three digits: 7 becomes "007" and 123
                    ' stays "123". Together with the 1–299 filter this always gives three digits.
                    w出力データ = w出力データ & "," & Val(MyData!tb1_HCD).ToString("000")

                    ' Refer is called twice with the same condition: once to test for an empty
                    ' result and once to get the value. An empty name gives an empty, unquoted
                    ' field. Otherwise inner double quotes are doubled and the name is wrapped in
                    ' quotes, so a"b is written as "a""b". TCD and HCD go into the condition
                    ' unquoted, as read.
                    w出力データ = w出力データ & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & MyData!tb1_TCD & " AND " & "HCD" & "=" & MyData!tb1_HCD) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & MyData!tb1_TCD & " AND " & "HCD" & "=" & MyData!tb1_HCD), """", """""") & """", "")
                    ' Truncates J0001 to eight decimals, toward zero. For example, 0.123456789 ×
                    ' 100000000 = 12345678.9, Fix gives 12345678, and dividing back gives
                    ' "0.12345678"; -0.123456789 gives "-0.12345678". The format also pads to
                    ' eight places, so 1.5 gives "1.50000000".
                    w出力データ = w出力データ & "," & (Fix(Decimal.Parse(CStr(MyData!tb1_J0001)) * 100000000D) / 100000000D).ToString("0.00000000")

                    ' Every J column between J0001 and J0193 is appended exactly as read, unquoted
                    ' and unformatted, in the same order as the header.
                    w出力データ = w出力データ & "," & MyData!tb1_J0011
                    w出力データ = w出力データ & "," & MyData!tb1_J0012
                    w出力データ = w出力データ & "," & MyData!tb1_J0013

                    w出力データ = w出力データ & "," & MyData!tb1_J0015
                    w出力データ = w出力データ & "," & MyData!tb1_J0016
                    w出力データ = w出力データ & "," & MyData!tb1_J0017
                    w出力データ = w出力データ & "," & MyData!tb1_J0018
                    w出力データ = w出力データ & "," & MyData!tb1_J0019


                    w出力データ = w出力データ & "," & MyData!tb1_J0021
                    w出力データ = w出力データ & "," & MyData!tb1_J0022
                    w出力データ = w出力データ & "," & MyData!tb1_J0023

                    w出力データ = w出力データ & "," & MyData!tb1_J0025
                    w出力データ = w出力データ & "," & MyData!tb1_J0026
                    w出力データ = w出力データ & "," & MyData!tb1_J0027
                    w出力データ = w出力データ & "," & MyData!tb1_J0028
                    w出力データ = w出力データ & "," & MyData!tb1_J0029

                    w出力データ = w出力データ & "," & MyData!tb1_J0031
                    w出力データ = w出力データ & "," & MyData!tb1_J0032
                    w出力データ = w出力データ & "," & MyData!tb1_J0033

                    w出力データ = w出力データ & "," & MyData!tb1_J0035
                    w出力データ = w出力データ & "," & MyData!tb1_J0036
                    w出力データ = w出力データ & "," & MyData!tb1_J0037
                    w出力データ = w出力データ & "," & MyData!tb1_J0038
                    w出力データ = w出力データ & "," & MyData!tb1_J0039

                    w出力データ = w出力データ & "," & MyData!tb1_J0041
                    w出力データ = w出力データ & "," & MyData!tb1_J0042
                    w出力データ = w出力データ & "," & MyData!tb1_J0043

                    w出力データ = w出力データ & "," & MyData!tb1_J0045
                    w出力データ = w出力データ & "," & MyData!tb1_J0046
                    w出力データ = w出力データ & "," & MyData!tb1_J0047
                    w出力データ = w出力データ & "," & MyData!tb1_J0048
                    w出力データ = w出力データ & "," & MyData!tb1_J0049

                    w出力データ = w出力データ & "," & MyData!tb1_J0051
                    w出力データ = w出力データ & "," & MyData!tb1_J0052
                    w出力データ = w出力データ & "," & MyData!tb1_J0053

                    w出力データ = w出力データ & "," & MyData!tb1_J0055
                    w出力データ = w出力データ & "," & MyData!tb1_J0056
                    w出力データ = w出力データ & "," & MyData!tb1_J0057
                    w出力データ = w出力データ & "," & MyData!tb1_J0058
                    w出力データ = w出力データ & "," & MyData!tb1_J0059

                    w出力データ = w出力データ & "," & MyData!tb1_J0061
                    w出力データ = w出力データ & "," & MyData!tb1_J0062

                    w出力データ = w出力データ & "," & MyData!tb1_J0071
                    w出力データ = w出力データ & "," & MyData!tb1_J0072
                    w出力データ = w出力データ & "," & MyData!tb1_J0073

                    w出力データ = w出力データ & "," & MyData!tb1_J0075
                    w出力データ = w出力データ & "," & MyData!tb1_J0076

                    w出力データ = w出力データ & "," & MyData!tb1_J0078
                    w出力データ = w出力データ & "," & MyData!tb1_J0079
                    w出力データ = w出力データ & "," & MyData!tb1_J0081
                    w出力データ = w出力データ & "," & MyData!tb1_J0082
                    w出力データ = w出力データ & "," & MyData!tb1_J0083

                    w出力データ = w出力データ & "," & MyData!tb1_J0085
                    w出力データ = w出力データ & "," & MyData!tb1_J0086

                    w出力データ = w出力データ & "," & MyData!tb1_J0088
                    w出力データ = w出力データ & "," & MyData!tb1_J0089
                    w出力データ = w出力データ & "," & MyData!tb1_J0091
                    w出力データ = w出力データ & "," & MyData!tb1_J0092
                    w出力データ = w出力データ & "," & MyData!tb1_J0093

                    w出力データ = w出力データ & "," & MyData!tb1_J0095
                    w出力データ = w出力データ & "," & MyData!tb1_J0096

                    w出力データ = w出力データ & "," & MyData!tb1_J0098
                    w出力データ = w出力データ & "," & MyData!tb1_J0099
                    w出力データ = w出力データ & "," & MyData!tb1_J0101
                    w出力データ = w出力データ & "," & MyData!tb1_J0102
                    w出力データ = w出力データ & "," & MyData!tb1_J0103

                    w出力データ = w出力データ & "," & MyData!tb1_J0105
                    w出力データ = w出力データ & "," & MyData!tb1_J0106

                    w出力データ = w出力データ & "," & MyData!tb1_J0108
                    w出力データ = w出力データ & "," & MyData!tb1_J0109
                    w出力データ = w出力データ & "," & MyData!tb1_J0111
                    w出力データ = w出力データ & "," & MyData!tb1_J0112
                    w出力データ = w出力データ & "," & MyData!tb1_J0113

                    w出力データ = w出力データ & "," & MyData!tb1_J0115
                    w出力データ = w出力データ & "," & MyData!tb1_J0116

                    w出力データ = w出力データ & "," & MyData!tb1_J0118
                    w出力データ = w出力データ & "," & MyData!tb1_J0119
                    w出力データ = w出力データ & "," & MyData!tb1_J0121
                    w出力データ = w出力データ & "," & MyData!tb1_J0122

                    w出力データ = w出力データ & "," & MyData!tb1_J0131
                    w出力データ = w出力データ & "," & MyData!tb1_J0132
                    w出力データ = w出力データ & "," & MyData!tb1_J0133

                    w出力データ = w出力データ & "," & MyData!tb1_J0135
                    w出力データ = w出力データ & "," & MyData!tb1_J0136
                    w出力データ = w出力データ & "," & MyData!tb1_J0137
                    w出力データ = w出力データ & "," & MyData!tb1_J0138
                    w出力データ = w出力データ & "," & MyData!tb1_J0139

                    w出力データ = w出力データ & "," & MyData!tb1_J0141
                    w出力データ = w出力データ & "," & MyData!tb1_J0142
                    w出力データ = w出力データ & "," & MyData!tb1_J0143

                    w出力データ = w出力データ & "," & MyData!tb1_J0145
                    w出力データ = w出力データ & "," & MyData!tb1_J0146
                    w出力データ = w出力データ & "," & MyData!tb1_J0147
                    w出力データ = w出力データ & "," & MyData!tb1_J0148
                    w出力データ = w出力データ & "," & MyData!tb1_J0149

                    w出力データ = w出力データ & "," & MyData!tb1_J0151
                    w出力データ = w出力データ & "," & MyData!tb1_J0152

                    w出力データ = w出力データ & "," & MyData!tb1_J0161
                    w出力データ = w出力データ & "," & MyData!tb1_J0162
                    w出力データ = w出力データ & "," & MyData!tb1_J0163
                    w出力データ = w出力データ & "," & MyData!tb1_J0165
                    w出力データ = w出力データ & "," & MyData!tb1_J0166
                    w出力データ = w出力データ & "," & MyData!tb1_J0167
                    w出力データ = w出力データ & "," & MyData!tb1_J0168
                    w出力データ = w出力データ & "," & MyData!tb1_J0169

                    w出力データ = w出力データ & "," & MyData!tb1_J0171
                    w出力データ = w出力データ & "," & MyData!tb1_J0172
                    w出力データ = w出力データ & "," & MyData!tb1_J0173
                    w出力データ = w出力データ & "," & MyData!tb1_J0175
                    w出力データ = w出力データ & "," & MyData!tb1_J0176
                    w出力データ = w出力データ & "," & MyData!tb1_J0177
                    w出力データ = w出力データ & "," & MyData!tb1_J0178
                    w出力データ = w出力データ & "," & MyData!tb1_J0179

                    w出力データ = w出力データ & "," & MyData!tb1_J0181
                    w出力データ = w出力データ & "," & MyData!tb1_J0182

                    w出力データ = w出力データ & "," & MyData!tb1_J0191
                    w出力データ = w出力データ & "," & MyData!tb1_J0192

                    ' J0193, the last column, gets the same eight-decimal truncation and padding
                    ' as J0001.
                    w出力データ = w出力データ & "," & (Fix(Decimal.Parse(CStr(MyData!tb1_J0193)) * 100000000D) / 100000000D).ToString("0.00000000")

                    ' CNM_CUT is applied to the whole assembled line just before it is written.
                    MyOUTFILE.WriteLine(CNM_CUT(w出力データ))

                    ' The count goes up only after the line is written, so it equals the number of
                    ' data lines in the file.
                    i出力データ数 = i出力データ数 + 1
                Loop
            End If

            ' The normal close flushes the file. The flag is then cleared so Finally does not
            ' close it a second time.
            MyOUTFILE.Close()
            blnTxtFileMake = False

        Catch ex As Exception
            ' The original exception is kept as the inner exception. The message gets the method
            ' name in front so callers can tell which export failed.
            Throw New Exception("JY07023CV " & ex.Message, ex)
        Finally

            ' Reached with the flag still True only when an exception left the Try before the
            ' normal close.
            If blnTxtFileMake = True Then
                MyOUTFILE.Close()
            End If
            ' Runs after success and after failure. With zero data lines the file, header
            ' included, is removed, so an empty export leaves no file. If a failure comes after
            ' some lines were written, the file keeps those lines and they are still added to
            ' JISCNT.
            If i出力データ数 = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                ' JISCNT keeps a running total across calls. Each call adds only the lines it
                ' wrote, including 0 if pPATH did not exist.
                JISCNT += i出力データ数
            End If

            ' Skipped when the query was never reached; otherwise the reader is released on every
            ' exit path.
            If MyData IsNot Nothing Then
                MyData.Dispose()
            End If

        End Try

        ' Reached only when the Try finished without an exception, so a completed call always
        ' returns True.
        JY07023CV = True
        Exit Function
    End Function

End Class
