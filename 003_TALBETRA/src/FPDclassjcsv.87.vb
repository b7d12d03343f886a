' Exports one table's rows as a Shift_JIS CSV file, picked by year, prefecture number, insurer
' choice and category. JY070411CV builds a SELECT over JISY08K7 and writes a quoted header line.
' It then runs the query through DBJ.ExecuteSql2 and writes one line per returned row. Each line
' gets a converted year, a three-digit insurer number, an insurer name read from 保険者マスタ, and the
' selected J columns. When no data rows are written the file is deleted; otherwise the row count
' is added to the class-level JISCNT total.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True on every normal exit; any failure inside the Try reaches the caller as an
    ''' exception instead of a False result. pPATH is overwritten, not appended to. g選択 selects
    ''' between one insurer (0) and the insurers flagged in 保険者マスタ (1).
    ''' </summary>
    Public Function JY070411CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal g区分 As String) As Boolean

        ' Declared outside the Try and set to Nothing so the Finally block can tell whether a
        ' reader was ever obtained before disposing it.
        Dim drA As System.Data.Odbc.OdbcDataReader = Nothing
        Dim WW_FILE As System.IO.StreamWriter
        Dim WW_SQL As String = ""
        Dim WW_STR As String = ""
        ' True while WW_FILE is open and not yet closed on the normal path; Finally uses it to
        ' close the writer only when an exception skipped the normal Close.
        Dim WW_FLAG As Boolean = False
        ' Counts the data lines written, not including the header; Finally uses it to decide
        ' between deleting the file and adding to JISCNT.
        Dim WW_CNT As Integer = 0

        ' The order of the selected J columns must match both the header fields and the per-row
        ' fields written below; adding or removing a column means editing all three lists the same
        ' way. TCD is selected only for the insurer-name lookup and is not written as its own
        ' field.
        WW_SQL = "SELECT "
        WW_SQL += " tb1.TCD As tb1_TCD"
        WW_SQL += ",tb1.NENDO As tb1_NENDO"
        WW_SQL += ",tb1.HCD As tb1_HCD"
        WW_SQL += ",tb1.J0001 As tb1_J0001"
        WW_SQL += ",tb1.J0011 As tb1_J0011"
        WW_SQL += ",tb1.J0012 As tb1_J0012"
        WW_SQL += ",tb1.J0013 As tb1_J0013"
        WW_SQL += ",tb1.J0015 As tb1_J0015"
        WW_SQL += ",tb1.J0016 As tb1_J0016"
        WW_SQL += ",tb1.J0017 As tb1_J0017"
        WW_SQL += ",tb1.J0018 As tb1_J0018"
        WW_SQL += ",tb1.J0019 As tb1_J0019"
        WW_SQL += ",tb1.J0021 As tb1_J0021"
        WW_SQL += ",tb1.J0022 As tb1_J0022"
        WW_SQL += ",tb1.J0023 As tb1_J0023"
        WW_SQL += ",tb1.J0025 As tb1_J0025"
        WW_SQL += ",tb1.J0026 As tb1_J0026"
        WW_SQL += ",tb1.J0027 As tb1_J0027"
        WW_SQL += ",tb1.J0028 As tb1_J0028"
        WW_SQL += ",tb1.J0029 As tb1_J0029"
        WW_SQL += ",tb1.J0031 As tb1_J0031"
        WW_SQL += ",tb1.J0032 As tb1_J0032"
        WW_SQL += ",tb1.J0033 As tb1_J0033"
        WW_SQL += ",tb1.J0035 As tb1_J0035"
        WW_SQL += ",tb1.J0036 As tb1_J0036"
        WW_SQL += ",tb1.J0037 As tb1_J0037"
        WW_SQL += ",tb1.J0038 As tb1_J0038"
        WW_SQL += ",tb1.J0039 As tb1_J0039"
        WW_SQL += ",tb1.J0041 As tb1_J0041"
        WW_SQL += ",tb1.J0042 As tb1_J0042"
        WW_SQL += ",tb1.J0043 As tb1_J0043"
        WW_SQL += ",tb1.J0045 As tb1_J0045"
        WW_SQL += ",tb1.J0046 As tb1_J0046"
        WW_SQL += ",tb1.J0047 As tb1_J0047"
        WW_SQL += ",tb1.J0048 As tb1_J0048"
        WW_SQL += ",tb1.J0049 As tb1_J0049"
        WW_SQL += ",tb1.J0051 As tb1_J0051"
        WW_SQL += ",tb1.J0052 As tb1_J0052"
        WW_SQL += ",tb1.J0053 As tb1_J0053"
        WW_SQL += ",tb1.J0055 As tb1_J0055"
        WW_SQL += ",tb1.J0056 As tb1_J0056"
        WW_SQL += ",tb1.J0057 As tb1_J0057"
        WW_SQL += ",tb1.J0058 As tb1_J0058"
        WW_SQL += ",tb1.J0059 As tb1_J0059"
        WW_SQL += ",tb1.J0061 As tb1_J0061"
        WW_SQL += ",tb1.J0062 As tb1_J0062"
        WW_SQL += ",tb1.J0063 As tb1_J0063"
        WW_SQL += ",tb1.J0071 As tb1_J0071"
        WW_SQL += ",tb1.J0072 As tb1_J0072"
        WW_SQL += ",tb1.J0073 As tb1_J0073"
        WW_SQL += ",tb1.J0075 As tb1_J0075"
        WW_SQL += ",tb1.J0076 As tb1_J0076"
        WW_SQL += ",tb1.J0078 As tb1_J0078"
        WW_SQL += ",tb1.J0079 As tb1_J0079"
        WW_SQL += ",tb1.J0081 As tb1_J0081"
        WW_SQL += ",tb1.J0082 As tb1_J0082"
        WW_SQL += ",tb1.J0083 As tb1_J0083"
        WW_SQL += ",tb1.J0085 As tb1_J0085"
        WW_SQL += ",tb1.J0086 As tb1_J0086"
        WW_SQL += ",tb1.J0088 As tb1_J0088"
        WW_SQL += ",tb1.J0089 As tb1_J0089"
        WW_SQL += ",tb1.J0091 As tb1_J0091"
        WW_SQL += ",tb1.J0092 As tb1_J0092"
        WW_SQL += ",tb1.J0093 As tb1_J0093"
        WW_SQL += ",tb1.J0095 As tb1_J0095"
        WW_SQL += ",tb1.J0096 As tb1_J0096"
        WW_SQL += ",tb1.J0098 As tb1_J0098"
        WW_SQL += ",tb1.J0099 As tb1_J0099"
        WW_SQL += ",tb1.J0101 As tb1_J0101"
        WW_SQL += ",tb1.J0102 As tb1_J0102"
        WW_SQL += ",tb1.J0103 As tb1_J0103"
        WW_SQL += ",tb1.J0105 As tb1_J0105"
        WW_SQL += ",tb1.J0106 As tb1_J0106"
        WW_SQL += ",tb1.J0108 As tb1_J0108"
        WW_SQL += ",tb1.J0109 As tb1_J0109"
        WW_SQL += ",tb1.J0111 As tb1_J0111"
        WW_SQL += ",tb1.J0112 As tb1_J0112"
        WW_SQL += ",tb1.J0113 As tb1_J0113"
        WW_SQL += ",tb1.J0115 As tb1_J0115"
        WW_SQL += ",tb1.J0116 As tb1_J0116"
        WW_SQL += ",tb1.J0118 As tb1_J0118"
        WW_SQL += ",tb1.J0119 As tb1_J0119"
        WW_SQL += ",tb1.J0121 As tb1_J0121"
        WW_SQL += ",tb1.J0122 As tb1_J0122"
        WW_SQL += ",tb1.J0123 As tb1_J0123"
        WW_SQL += ",tb1.J0131 As tb1_J0131"
        WW_SQL += ",tb1.J0132 As tb1_J0132"
        WW_SQL += ",tb1.J0133 As tb1_J0133"
        WW_SQL += ",tb1.J0135 As tb1_J0135"
        WW_SQL += ",tb1.J0136 As tb1_J0136"
        WW_SQL += ",tb1.J0137 As tb1_J0137"
        WW_SQL += ",tb1.J0138 As tb1_J0138"
        WW_SQL += ",tb1.J0139 As tb1_J0139"
        WW_SQL += ",tb1.J0141 As tb1_J0141"
        WW_SQL += ",tb1.J0142 As tb1_J0142"
        WW_SQL += ",tb1.J0143 As tb1_J0143"
        WW_SQL += ",tb1.J0145 As tb1_J0145"
        WW_SQL += ",tb1.J0146 As tb1_J0146"
        WW_SQL += ",tb1.J0147 As tb1_J0147"
        WW_SQL += ",tb1.J0148 As tb1_J0148"
        WW_SQL += ",tb1.J0149 As tb1_J0149"
        WW_SQL += ",tb1.J0151 As tb1_J0151"
        WW_SQL += ",tb1.J0152 As tb1_J0152"
        WW_SQL += ",tb1.J0161 As tb1_J0161"
        WW_SQL += ",tb1.J0162 As tb1_J0162"
        WW_SQL += ",tb1.J0163 As tb1_J0163"
        WW_SQL += ",tb1.J0165 As tb1_J0165"
        WW_SQL += ",tb1.J0166 As tb1_J0166"
        WW_SQL += ",tb1.J0167 As tb1_J0167"
        WW_SQL += ",tb1.J0168 As tb1_J0168"
        WW_SQL += ",tb1.J0169 As tb1_J0169"
        WW_SQL += ",tb1.J0171 As tb1_J0171"
        WW_SQL += ",tb1.J0172 As tb1_J0172"
        WW_SQL += ",tb1.J0173 As tb1_J0173"
        WW_SQL += ",tb1.J0175 As tb1_J0175"
        WW_SQL += ",tb1.J0176 As tb1_J0176"
        WW_SQL += ",tb1.J0177 As tb1_J0177"
        WW_SQL += ",tb1.J0178 As tb1_J0178"
        WW_SQL += ",tb1.J0179 As tb1_J0179"
        WW_SQL += ",tb1.J0181 As tb1_J0181"
        WW_SQL += ",tb1.J0182 As tb1_J0182"
        WW_SQL += ",tb1.J0191 As tb1_J0191"
        WW_SQL += ",tb1.J0192 As tb1_J0192"
        WW_SQL += ",tb1.J0193 As tb1_J0193"
        ' Every column is aliased with a tb1_ prefix, and the reader loop reads values by those
        ' alias names.
        WW_SQL += " from JISY08K7 As tb1 "
        ' NENDO and KBN are quoted with single quotes doubled, while the prefecture and insurer
        ' numbers go through Val, so non-numeric text becomes 0 and "12abc" becomes 12. SQL AND
        ' binds tighter than OR, so the inner test is (HCD = given insurer AND g選択 = 0) OR
        ' (保険者マスタ.SEL = 1 AND g選択 = 1). For example, g選択 = 0 with insurer "305" gives HCD = 305
        ' only, and any g選択 other than 0 or 1 matches nothing. HCD is further limited to 300
        ' through 887.
        WW_SQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
               & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
               & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
               & " and  " & g選択 & "=0 or " _
               & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
               & " and  HCD=tb1.HCD)=1 " _
               & " and  " & g選択 & "=1)) and tb1.HCD between 300 and 887 " _
               & " and  KBN = '" & Replace(g区分, "'", "''") & "'"
        ' Output lines come out grouped by year and then by ascending insurer number.
        WW_SQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The False set here is never observed by a caller, because every path either reaches the
        ' True assignment at the end or throws.
        JY070411CV = False

        ' Code page 932 is the Windows Japanese (Shift_JIS) encoding, so the Japanese header and
        ' insurer names are written in that encoding rather than UTF-8.
        Dim sjEncoding As Encoding = Encoding.GetEncoding(932)
        ' The writer is opened before the Try, so a failure opening pPATH propagates without the
        ' JY070411CV prefix and without running the Finally block.
        WW_FILE = New System.IO.StreamWriter(pPATH, False, sjEncoding)
        WW_FLAG = True
        Try
            WW_STR = ""
            ' The header fields are all double-quoted, but data lines quote only the year and the
            ' insurer name, so the two kinds of line are quoted differently.
            WW_STR += """" & "年度" & """"
            WW_STR += "," & """" & "保険者番号" & """"
            WW_STR += "," & """" & "保険者名" & """"
            WW_STR += "," & """" & "J0001" & """"
            WW_STR += "," & """" & "J0011" & """"
            WW_STR += "," & """" & "J0012" & """"
            WW_STR += "," & """" & "J0013" & """"
            WW_STR += "," & """" & "J0015" & """"
            WW_STR += "," & """" & "J0016" & """"
            WW_STR += "," & """" & "J0017" & """"
            WW_STR += "," & """" & "J0018" & """"
            WW_STR += "," & """" & "J0019" & """"
            WW_STR += "," & """" & "J0021" & """"
            WW_STR += "," & """" & "J0022" & """"
            WW_STR += "," & """" & "J0023" & """"
            WW_STR += "," & """" & "J0025" & """"
            WW_STR += "," & """" & "J0026" & """"
            WW_STR += "," & """" & "J0027" & """"
            WW_STR += "," & """" & "J0028" & """"
            WW_STR += "," & """" & "J0029" & """"
            WW_STR += "," & """" & "J0031" & """"
            WW_STR += "," & """" & "J0032" & """"
            WW_STR += "," & """" & "J0033" & """"
            WW_STR += "," & """" & "J0035" & """"
            WW_STR += "," & """" & "J0036" & """"
            WW_STR += "," & """" & "J0037" & """"
            WW_STR += "," & """" & "J0038" & """"
            WW_STR += "," & """" & "J0039" & """"
            WW_STR += "," & """" & "J0041" & """"
            WW_STR += "," & """" & "J0042" & """"
            WW_STR += "," & """" & "J0043" & """"
            WW_STR += "," & """" & "J0045" & """"
            WW_STR += "," & """" & "J0046" & """"
            WW_STR += "," & """" & "J0047" & """"
            WW_STR += "," & """" & "J0048" & """"
            WW_STR += "," & """" & "J0049" & """"
            WW_STR += "," & """" & "J0051" & """"
            WW_STR += "," & """" & "J0052" & """"
            WW_STR += "," & """" & "J0053" & """"
            WW_STR += "," & """" & "J0055" & """"
            WW_STR += "," & """" & "J0056" & """"
            WW_STR += "," & """" & "J0057" & """"
            WW_STR += "," & """" & "J0058" & """"
            WW_STR += "," & """" & "J0059" & """"
            WW_STR += "," & """" & "J0061" & """"
            WW_STR += "," & """" & "J0062" & """"
            WW_STR += "," & """" & "J0063" & """"
            WW_STR += "," & """" & "J0071" & """"
            WW_STR += "," & """" & "J0072" & """"
            WW_STR += "," & """" & "J0073" & """"
            WW_STR += "," & """" & "J0075" & """"
            WW_STR += "," & """" & "J0076" & """"
            WW_STR += "," & """" & "J0078" & """"
            WW_STR += "," & """" & "J0079" & """"
            WW_STR += "," & """" & "J0081" & """"
            WW_STR += "," & """" & "J0082" & """"
            WW_STR += "," & """" & "J0083" & """"
            WW_STR += "," & """" & "J0085" & """"
            WW_STR += "," & """" & "J0086" & """"
            WW_STR += "," & """" & "J0088" & """"
            WW_STR += "," & """" & "J0089" & """"
            WW_STR += "," & """" & "J0091" & """"
            WW_STR += "," & """" & "J0092" & """"
            WW_STR += "," & """" & "J0093" & """"
            WW_STR += "," & """" & "J0095" & """"
            WW_STR += "," & """" & "J0096" & """"
            WW_STR += "," & """" & "J0098" & """"
            WW_STR += "," & """" & "J0099" & """"
            WW_STR += "," & """" & "J0101" & """"
            WW_STR += "," & """" & "J0102" & """"
            WW_STR += "," & """" & "J0103" & """"
            WW_STR += "," & """" & "J0105" & """"
            WW_STR += "," & """" & "J0106" & """"
            WW_STR += "," & """" & "J0108" & """"
            WW_STR += "," & """" & "J0109" & """"
            WW_STR += "," & """" & "J0111" & """"
            WW_STR += "," & """" & "J0112" & """"
            WW_STR += "," & """" & "J0113" & """"
            WW_STR += "," & """" & "J0115" & """"
            WW_STR += "," & """" & "J0116" & """"
            WW_STR += "," & """" & "J0118" & """"
            WW_STR += "," & """" & "J0119" & """"
            WW_STR += "," & """" & "J0121" & """"
            WW_STR += "," & """" & "J0122" & """"
            WW_STR += "," & """" & "J0123" & """"
            WW_STR += "," & """" & "J0131" & """"
            WW_STR += "," & """" & "J0132" & """"
            WW_STR += "," & """" & "J0133" & """"
            WW_STR += "," & """" & "J0135" & """"
            WW_STR += "," & """" & "J0136" & """"
            WW_STR += "," & """" & "J0137" & """"
            WW_STR += "," & """" & "J0138" & """"
            WW_STR += "," & """" & "J0139" & """"
            WW_STR += "," & """" & "J0141" & """"
            WW_STR += "," & """" & "J0142" & """"
            WW_STR += "," & """" & "J0143" & """"
            WW_STR += "," & """" & "J0145" & """"
            WW_STR += "," & """" & "J0146" & """"
            WW_STR += "," & """" & "J0147" & """"
            WW_STR += "," & """" & "J0148" & """"
            WW_STR += "," & """" & "J0149" & """"
            WW_STR += "," & """" & "J0151" & """"
            WW_STR += "," & """" & "J0152" & """"
            WW_STR += "," & """" & "J0161" & """"
            WW_STR += "," & """" & "J0162" & """"
            WW_STR += "," & """" & "J0163" & """"
            WW_STR += "," & """" & "J0165" & """"
            WW_STR += "," & """" & "J0166" & """"
            WW_STR += "," & """" & "J0167" & """"
            WW_STR += "," & """" & "J0168" & """"
            WW_STR += "," & """" & "J0169" & """"
            WW_STR += "," & """" & "J0171" & """"
            WW_STR += "," & """" & "J0172" & """"
            WW_STR += "," & """" & "J0173" & """"
            WW_STR += "," & """" & "J0175" & """"
            WW_STR += "," & """" & "J0176" & """"
            WW_STR += "," & """" & "J0177" & """"
            WW_STR += "," & """" & "J0178" & """"
            WW_STR += "," & """" & "J0179" & """"
            WW_STR += "," & """" & "J0181" & """"
            WW_STR += "," & """" & "J0182" & """"
            WW_STR += "," & """" & "J0191" & """"
            WW_STR += "," & """" & "J0192" & """"
            WW_STR += "," & """" & "J0193" & """"
            ' The header is written directly, not passed through CNM_CUT as the data lines are.
            WW_FILE.WriteLine(WW_STR)

            ' The reader returned here is the source of every data line; it is disposed in Finally
            ' whether or not reading succeeded.
            drA = DBJ.ExecuteSql2(WW_SQL, -1) 'DBの処理

            ' When the query returns nothing, only the header is in the file, WW_CNT stays 0 and
            ' Finally deletes the file.
            If drA.HasRows Then

                While drA.Read()

                    WW_STR = ""
                    ' The stored NENDO is converted by GetWareki2 with the "ggJJ年度" pattern and
                    ' double-quoted.
                    WW_STR += """" & GetWareki2(drA("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val turns the insurer number into a Double, and the "000" format pads it to
                    ' three digits. For example, 301 prints as 301 and 5 would print as 005,
                    ' although the WHERE range keeps values between 300 and 887.
                    WW_STR += "," & Val(drA("tb1_HCD")).ToString("000")
                    ' Refer is called twice per row, once to test for a non-empty name and once to
                    ' fetch it. A found name is double-quoted; a missing or empty name leaves an
                    ' empty field, so the column count stays the same.
                    WW_STR += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & drA("tb1_TCD") & " AND " & "HCD" & "=" & drA("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & drA("tb1_TCD") & " AND " & "HCD" & "=" & drA("tb1_HCD")) & """", "")

                    ' Truncates J0001 toward zero at eight decimals and always prints eight. For
                    ' example, 1.234567899 × 100000000 = 123456789.9, Fix gives 123456789, and
                    ' dividing back prints 1.23456789. For -0.123456789 the result is -0.12345678.
                    ' The value must parse as a Decimal, otherwise the exception is wrapped by the
                    ' Catch below.
                    WW_STR += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J0001"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' The columns from here through J0192 are written as the provider returns
                    ' them, with no quoting and no formatting.
                    WW_STR += "," & drA("tb1_J0011")
                    WW_STR += "," & drA("tb1_J0012")
                    WW_STR += "," & drA("tb1_J0013")
                    WW_STR += "," & drA("tb1_J0015")
                    WW_STR += "," & drA("tb1_J0016")
                    WW_STR += "," & drA("tb1_J0017")
                    WW_STR += "," & drA("tb1_J0018")
                    WW_STR += "," & drA("tb1_J0019")
                    WW_STR += "," & drA("tb1_J0021")
                    WW_STR += "," & drA("tb1_J0022")
                    WW_STR += "," & drA("tb1_J0023")
                    WW_STR += "," & drA("tb1_J0025")
                    WW_STR += "," & drA("tb1_J0026")
                    WW_STR += "," & drA("tb1_J0027")
                    WW_STR += "," & drA("tb1_J0028")
                    WW_STR += "," & drA("tb1_J0029")
                    WW_STR += "," & drA("tb1_J0031")
                    WW_STR += "," & drA("tb1_J0032")
                    WW_STR += "," & drA("tb1_J0033")
                    WW_STR += "," & drA("tb1_J0035")
                    WW_STR += "," & drA("tb1_J0036")
                    WW_STR += "," & drA("tb1_J0037")
                    WW_STR += "," & drA("tb1_J0038")
                    WW_STR += "," & drA("tb1_J0039")
                    WW_STR += "," & drA("tb1_J0041")
                    WW_STR += "," & drA("tb1_J0042")
                    WW_STR += "," & drA("tb1_J0043")
                    WW_STR += "," & drA("tb1_J0045")
                    WW_STR += "," & drA("tb1_J0046")
                    WW_STR += "," & drA("tb1_J0047")
                    WW_STR += "," & drA("tb1_J0048")
                    WW_STR += "," & drA("tb1_J0049")
                    WW_STR += "," & drA("tb1_J0051")
                    WW_STR += "," & drA("tb1_J0052")
                    WW_STR += "," & drA("tb1_J0053")
                    WW_STR += "," & drA("tb1_J0055")
                    WW_STR += "," & drA("tb1_J0056")
                    WW_STR += "," & drA("tb1_J0057")
                    WW_STR += "," & drA("tb1_J0058")
                    WW_STR += "," & drA("tb1_J0059")
                    WW_STR += "," & drA("tb1_J0061")
                    WW_STR += "," & drA("tb1_J0062")
                    WW_STR += "," & drA("tb1_J0063")
                    WW_STR += "," & drA("tb1_J0071")
                    WW_STR += "," & drA("tb1_J0072")
                    WW_STR += "," & drA("tb1_J0073")
                    WW_STR += "," & drA("tb1_J0075")
                    WW_STR += "," & drA("tb1_J0076")
                    WW_STR += "," & drA("tb1_J0078")
                    WW_STR += "," & drA("tb1_J0079")
                    WW_STR += "," & drA("tb1_J0081")
                    WW_STR += "," & drA("tb1_J0082")
                    WW_STR += "," & drA("tb1_J0083")
                    WW_STR += "," & drA("tb1_J0085")
                    WW_STR += "," & drA("tb1_J0086")
                    WW_STR += "," & drA("tb1_J0088")
                    WW_STR += "," & drA("tb1_J0089")
                    WW_STR += "," & drA("tb1_J0091")
                    WW_STR += "," & drA("tb1_J0092")
                    WW_STR += "," & drA("tb1_J0093")
                    WW_STR += "," & drA("tb1_J0095")
                    WW_STR += "," & drA("tb1_J0096")
                    WW_STR += "," & drA("tb1_J0098")
                    WW_STR += "," & drA("tb1_J0099")
                    WW_STR += "," & drA("tb1_J0101")
                    WW_STR += "," & drA("tb1_J0102")
                    WW_STR += "," & drA("tb1_J0103")
                    WW_STR += "," & drA("tb1_J0105")
                    WW_STR += "," & drA("tb1_J0106")
                    WW_STR += "," & drA("tb1_J0108")
                    WW_STR += "," & drA("tb1_J0109")
                    WW_STR += "," & drA("tb1_J0111")
                    WW_STR += "," & drA("tb1_J0112")
                    WW_STR += "," & drA("tb1_J0113")
                    WW_STR += "," & drA("tb1_J0115")
                    WW_STR += "," & drA("tb1_J0116")
                    WW_STR += "," & drA("tb1_J0118")
                    WW_STR += "," & drA("tb1_J0119")
                    WW_STR += "," & drA("tb1_J0121")
                    WW_STR += "," & drA("tb1_J0122")
                    WW_STR += "," & drA("tb1_J0123")
                    WW_STR += "," & drA("tb1_J0131")
                    WW_STR += "," & drA("tb1_J0132")
                    WW_STR += "," & drA("tb1_J0133")
                    WW_STR += "," & drA("tb1_J0135")
                    WW_STR += "," & drA("tb1_J0136")
                    WW_STR += "," & drA("tb1_J0137")
                    WW_STR += "," & drA("tb1_J0138")
                    WW_STR += "," & drA("tb1_J0139")
                    WW_STR += "," & drA("tb1_J0141")
                    WW_STR += "," & drA("tb1_J0142")
                    WW_STR += "," & drA("tb1_J0143")
                    WW_STR += "," & drA("tb1_J0145")
                    WW_STR += "," & drA("tb1_J0146")
                    WW_STR += "," & drA("tb1_J0147")
                    WW_STR += "," & drA("tb1_J0148")
                    WW_STR += "," & drA("tb1_J0149")
                    WW_STR += "," & drA("tb1_J0151")
                    WW_STR += "," & drA("tb1_J0152")
                    WW_STR += "," & drA("tb1_J0161")
                    WW_STR += "," & drA("tb1_J0162")
                    WW_STR += "," & drA("tb1_J0163")
                    WW_STR += "," & drA("tb1_J0165")
                    WW_STR += "," & drA("tb1_J0166")
                    WW_STR += "," & drA("tb1_J0167")
                    WW_STR += "," & drA("tb1_J0168")
                    WW_STR += "," & drA("tb1_J0169")
                    WW_STR += "," & drA("tb1_J0171")
                    WW_STR += "," & drA("tb1_J0172")
                    WW_STR += "," & drA("tb1_J0173")
                    WW_STR += "," & drA("tb1_J0175")
                    WW_STR += "," & drA("tb1_J0176")
                    WW_STR += "," & drA("tb1_J0177")
                    WW_STR += "," & drA("tb1_J0178")
                    WW_STR += "," & drA("tb1_J0179")
                    WW_STR += "," & drA("tb1_J0181")
                    WW_STR += "," & drA("tb1_J0182")
                    WW_STR += "," & drA("tb1_J0191")
                    WW_STR += "," & drA("tb1_J0192")
                    ' J0193 gets the same eight-decimal truncation and fixed format as J0001, so
                    ' the first and last J fields are the only formatted numeric fields.
                    WW_STR += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J0193"))) * 100000000) / 100000000).ToString("0.00000000")

                    ' Only data lines are passed through CNM_CUT before writing.
                    WW_FILE.WriteLine(CNM_CUT(WW_STR))

                    ' Counted only after the line is written, so a row that fails while being
                    ' built or written is not included in WW_CNT.
                    WW_CNT = WW_CNT + 1

                End While

            End If

            ' Normal-path close; it flushes the buffered writer so the file is complete on disk
            ' before Finally checks the row count.
            WW_FILE.Close()

            ' Cleared right after the normal Close so that Finally does not close the writer a
            ' second time.
            WW_FLAG = False

        Catch ex As Exception
            ' The new message starts with the function name, and the original exception is kept as
            ' InnerException so its stack trace is still available.
            Throw New Exception("JY070411CV " & ex.Message, ex)
        Finally
            ' Reached only when an exception left the writer open; closing it here releases the
            ' file handle, which the delete below needs.
            If WW_FLAG = True Then
                WW_FILE.Close()
            End If
            ' A header-only file is removed whether the export found no rows or failed before its
            ' first data line. The Exists check keeps the delete from running on a file that is
            ' not there.
            If WW_CNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is a class-level total that grows by this call's line count, so callers
                ' can sum the output of several exports.
                JISCNT = JISCNT + WW_CNT
            End If
            ' The reader stays Nothing if ExecuteSql2 was never reached or threw, so it is
            ' disposed only when one was actually returned.
            If drA IsNot Nothing Then
                drA.Dispose()
            End If
        End Try

        ' Reached only when the Try finished without an exception, because the Catch always
        ' rethrows.
        JY070411CV = True


    End Function


End Class
