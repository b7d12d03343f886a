' Exports the JISNC13 rows for one fiscal year and one prefecture code to a CSV file in code page
' 932. The method builds a SELECT for three key columns and 168 value columns, opens the output
' file, and writes a header line. It then writes one line per row: the formatted year, the
' zero-padded insurer number, the insurer name looked up from 保険者マスタ, and every value column. The
' parameter g選択 chooses between one given insurer and all insurers flagged in 保険者マスタ. In Finally,
' the file is deleted when no data row was written; otherwise the row count is added to the
' class-level counter JISCNT.
Imports TALBETRA.FPDCLASS
Partial Public Class FPDCLASSjcsv

    ' 機能      :  JISNC13csvファイル作成
    ' 返り値    :  True=成功
    ' 機能説明  :  JISNC13データをcsvファイルに書き込む
    Public Function JN0C3CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                        ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader is created inside Try by ExecuteSql2 and disposed in Finally, so it stays
        ' open for the whole read loop and is released on both the normal path and the failure
        ' path.
        Dim objNwRs1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim csv As String = ""
        Dim Enc As System.Text.Encoding
        Dim sw As System.IO.StreamWriter
        ' Set to True only while the StreamWriter is open and not yet closed. Finally checks it so
        ' that the writer is closed exactly once, whether the Try block finished or threw partway.
        Dim file_flg As Boolean = False
        ' Counts data lines written, excluding the header. Finally uses it to decide between
        ' deleting the file (zero) and adding the count to JISCNT.
        Dim i As Integer = 0

        ''SQL文の生成
        strSQL = "SELECT "
        '            tb1は JISNC13自表
        strSQL += " tb1.TCD As tb1_TCD"
        ' Every column gets a tb1_ alias, and the read loop fetches fields by these alias names,
        ' not by position. The CSV column order therefore comes from the header and the
        ' row-building lines, not from the order here. The groups run J1, J6, J2, J7, J3, J5, J4,
        ' each with subcodes 011 to 083, giving 7 × 24 = 168 value columns.
        strSQL += ",tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.HCD As tb1_HCD"
        strSQL += ",tb1.J1011 As tb1_J1011"
        strSQL += ",tb1.J1012 As tb1_J1012"
        strSQL += ",tb1.J1013 As tb1_J1013"
        strSQL += ",tb1.J1021 As tb1_J1021"
        strSQL += ",tb1.J1022 As tb1_J1022"
        strSQL += ",tb1.J1023 As tb1_J1023"
        strSQL += ",tb1.J1031 As tb1_J1031"
        strSQL += ",tb1.J1032 As tb1_J1032"
        strSQL += ",tb1.J1033 As tb1_J1033"
        strSQL += ",tb1.J1041 As tb1_J1041"
        strSQL += ",tb1.J1042 As tb1_J1042"
        strSQL += ",tb1.J1043 As tb1_J1043"
        strSQL += ",tb1.J1051 As tb1_J1051"
        strSQL += ",tb1.J1052 As tb1_J1052"
        strSQL += ",tb1.J1053 As tb1_J1053"
        strSQL += ",tb1.J1061 As tb1_J1061"
        strSQL += ",tb1.J1062 As tb1_J1062"
        strSQL += ",tb1.J1063 As tb1_J1063"
        strSQL += ",tb1.J1071 As tb1_J1071"
        strSQL += ",tb1.J1072 As tb1_J1072"
        strSQL += ",tb1.J1073 As tb1_J1073"
        strSQL += ",tb1.J1081 As tb1_J1081"
        strSQL += ",tb1.J1082 As tb1_J1082"
        strSQL += ",tb1.J1083 As tb1_J1083"
        strSQL += ",tb1.J6011 As tb1_J6011"
        strSQL += ",tb1.J6012 As tb1_J6012"
        strSQL += ",tb1.J6013 As tb1_J6013"
        strSQL += ",tb1.J6021 As tb1_J6021"
        strSQL += ",tb1.J6022 As tb1_J6022"
        strSQL += ",tb1.J6023 As tb1_J6023"
        strSQL += ",tb1.J6031 As tb1_J6031"
        strSQL += ",tb1.J6032 As tb1_J6032"
        strSQL += ",tb1.J6033 As tb1_J6033"
        strSQL += ",tb1.J6041 As tb1_J6041"
        strSQL += ",tb1.J6042 As tb1_J6042"
        strSQL += ",tb1.J6043 As tb1_J6043"
        strSQL += ",tb1.J6051 As tb1_J6051"
        strSQL += ",tb1.J6052 As tb1_J6052"
        strSQL += ",tb1.J6053 As tb1_J6053"
        strSQL += ",tb1.J6061 As tb1_J6061"
        strSQL += ",tb1.J6062 As tb1_J6062"
        strSQL += ",tb1.J6063 As tb1_J6063"
        strSQL += ",tb1.J6071 As tb1_J6071"
        strSQL += ",tb1.J6072 As tb1_J6072"
        strSQL += ",tb1.J6073 As tb1_J6073"
        strSQL += ",tb1.J6081 As tb1_J6081"
        strSQL += ",tb1.J6082 As tb1_J6082"
        strSQL += ",tb1.J6083 As tb1_J6083"
        strSQL += ",tb1.J2011 As tb1_J2011"
        strSQL += ",tb1.J2012 As tb1_J2012"
        strSQL += ",tb1.J2013 As tb1_J2013"
        strSQL += ",tb1.J2021 As tb1_J2021"
        strSQL += ",tb1.J2022 As tb1_J2022"
        strSQL += ",tb1.J2023 As tb1_J2023"
        strSQL += ",tb1.J2031 As tb1_J2031"
        strSQL += ",tb1.J2032 As tb1_J2032"
        strSQL += ",tb1.J2033 As tb1_J2033"
        strSQL += ",tb1.J2041 As tb1_J2041"
        strSQL += ",tb1.J2042 As tb1_J2042"
        strSQL += ",tb1.J2043 As tb1_J2043"
        strSQL += ",tb1.J2051 As tb1_J2051"
        strSQL += ",tb1.J2052 As tb1_J2052"
        strSQL += ",tb1.J2053 As tb1_J2053"
        strSQL += ",tb1.J2061 As tb1_J2061"
        strSQL += ",tb1.J2062 As tb1_J2062"
        strSQL += ",tb1.J2063 As tb1_J2063"
        strSQL += ",tb1.J2071 As tb1_J2071"
        strSQL += ",tb1.J2072 As tb1_J2072"
        strSQL += ",tb1.J2073 As tb1_J2073"
        strSQL += ",tb1.J2081 As tb1_J2081"
        strSQL += ",tb1.J2082 As tb1_J2082"
        strSQL += ",tb1.J2083 As tb1_J2083"
        strSQL += ",tb1.J7011 As tb1_J7011"
        strSQL += ",tb1.J7012 As tb1_J7012"
        strSQL += ",tb1.J7013 As tb1_J7013"
        strSQL += ",tb1.J7021 As tb1_J7021"
        strSQL += ",tb1.J7022 As tb1_J7022"
        strSQL += ",tb1.J7023 As tb1_J7023"
        strSQL += ",tb1.J7031 As tb1_J7031"
        strSQL += ",tb1.J7032 As tb1_J7032"
        strSQL += ",tb1.J7033 As tb1_J7033"
        strSQL += ",tb1.J7041 As tb1_J7041"
        strSQL += ",tb1.J7042 As tb1_J7042"
        strSQL += ",tb1.J7043 As tb1_J7043"
        strSQL += ",tb1.J7051 As tb1_J7051"
        strSQL += ",tb1.J7052 As tb1_J7052"
        strSQL += ",tb1.J7053 As tb1_J7053"
        strSQL += ",tb1.J7061 As tb1_J7061"
        strSQL += ",tb1.J7062 As tb1_J7062"
        strSQL += ",tb1.J7063 As tb1_J7063"
        strSQL += ",tb1.J7071 As tb1_J7071"
        strSQL += ",tb1.J7072 As tb1_J7072"
        strSQL += ",tb1.J7073 As tb1_J7073"
        strSQL += ",tb1.J7081 As tb1_J7081"
        strSQL += ",tb1.J7082 As tb1_J7082"
        strSQL += ",tb1.J7083 As tb1_J7083"
        strSQL += ",tb1.J3011 As tb1_J3011"
        strSQL += ",tb1.J3012 As tb1_J3012"
        strSQL += ",tb1.J3013 As tb1_J3013"
        strSQL += ",tb1.J3021 As tb1_J3021"
        strSQL += ",tb1.J3022 As tb1_J3022"
        strSQL += ",tb1.J3023 As tb1_J3023"
        strSQL += ",tb1.J3031 As tb1_J3031"
        strSQL += ",tb1.J3032 As tb1_J3032"
        strSQL += ",tb1.J3033 As tb1_J3033"
        strSQL += ",tb1.J3041 As tb1_J3041"
        strSQL += ",tb1.J3042 As tb1_J3042"
        strSQL += ",tb1.J3043 As tb1_J3043"
        strSQL += ",tb1.J3051 As tb1_J3051"
        strSQL += ",tb1.J3052 As tb1_J3052"
        strSQL += ",tb1.J3053 As tb1_J3053"
        strSQL += ",tb1.J3061 As tb1_J3061"
        strSQL += ",tb1.J3062 As tb1_J3062"
        strSQL += ",tb1.J3063 As tb1_J3063"
        strSQL += ",tb1.J3071 As tb1_J3071"
        strSQL += ",tb1.J3072 As tb1_J3072"
        strSQL += ",tb1.J3073 As tb1_J3073"
        strSQL += ",tb1.J3081 As tb1_J3081"
        strSQL += ",tb1.J3082 As tb1_J3082"
        strSQL += ",tb1.J3083 As tb1_J3083"
        strSQL += ",tb1.J5011 As tb1_J5011"
        strSQL += ",tb1.J5012 As tb1_J5012"
        strSQL += ",tb1.J5013 As tb1_J5013"
        strSQL += ",tb1.J5021 As tb1_J5021"
        strSQL += ",tb1.J5022 As tb1_J5022"
        strSQL += ",tb1.J5023 As tb1_J5023"
        strSQL += ",tb1.J5031 As tb1_J5031"
        strSQL += ",tb1.J5032 As tb1_J5032"
        strSQL += ",tb1.J5033 As tb1_J5033"
        strSQL += ",tb1.J5041 As tb1_J5041"
        strSQL += ",tb1.J5042 As tb1_J5042"
        strSQL += ",tb1.J5043 As tb1_J5043"
        strSQL += ",tb1.J5051 As tb1_J5051"
        strSQL += ",tb1.J5052 As tb1_J5052"
        strSQL += ",tb1.J5053 As tb1_J5053"
        strSQL += ",tb1.J5061 As tb1_J5061"
        strSQL += ",tb1.J5062 As tb1_J5062"
        strSQL += ",tb1.J5063 As tb1_J5063"
        strSQL += ",tb1.J5071 As tb1_J5071"
        strSQL += ",tb1.J5072 As tb1_J5072"
        strSQL += ",tb1.J5073 As tb1_J5073"
        strSQL += ",tb1.J5081 As tb1_J5081"
        strSQL += ",tb1.J5082 As tb1_J5082"
        strSQL += ",tb1.J5083 As tb1_J5083"
        strSQL += ",tb1.J4011 As tb1_J4011"
        strSQL += ",tb1.J4012 As tb1_J4012"
        strSQL += ",tb1.J4013 As tb1_J4013"
        strSQL += ",tb1.J4021 As tb1_J4021"
        strSQL += ",tb1.J4022 As tb1_J4022"
        strSQL += ",tb1.J4023 As tb1_J4023"
        strSQL += ",tb1.J4031 As tb1_J4031"
        strSQL += ",tb1.J4032 As tb1_J4032"
        strSQL += ",tb1.J4033 As tb1_J4033"
        strSQL += ",tb1.J4041 As tb1_J4041"
        strSQL += ",tb1.J4042 As tb1_J4042"
        strSQL += ",tb1.J4043 As tb1_J4043"
        strSQL += ",tb1.J4051 As tb1_J4051"
        strSQL += ",tb1.J4052 As tb1_J4052"
        strSQL += ",tb1.J4053 As tb1_J4053"
        strSQL += ",tb1.J4061 As tb1_J4061"
        strSQL += ",tb1.J4062 As tb1_J4062"
        strSQL += ",tb1.J4063 As tb1_J4063"
        strSQL += ",tb1.J4071 As tb1_J4071"
        strSQL += ",tb1.J4072 As tb1_J4072"
        strSQL += ",tb1.J4073 As tb1_J4073"
        strSQL += ",tb1.J4081 As tb1_J4081"
        strSQL += ",tb1.J4082 As tb1_J4082"
        strSQL += ",tb1.J4083 As tb1_J4083"

        ' Only JISNC13 is queried here; the insurer master is used only inside the WHERE subquery
        ' and through Refer in the read loop.
        strSQL += " from JISNC13 As tb1 "

        ' NENDO is compared as a quoted string with any single quote doubled. TCD and HCD go
        ' through Val, so non-numeric text becomes 0 and trailing junk is dropped ("13" gives 13,
        ' "12a" gives 12, "x" gives 0). g選択 is pasted in as a literal, so with g選択=0 and insurer
        ' "5" the first branch reads "tb1.HCD=5 and 0=0" and the second branch is false. With
        ' g選択=1, every HCD whose 保険者マスタ SEL is 1 qualifies. Any other value makes both branches
        ' false and yields no rows. AND binds tighter than OR, and the HCD range of 1 to 887
        ' applies to both branches.
        strSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                           "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0" &
                              " or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1))" &
                              " and tb1.HCD between 001 and 887 "


        ' NENDO is fixed to a single value by the WHERE clause, so the effective order of the
        ' output lines is by insurer number ascending.
        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The return value is False only until the final assignment. A failure inside Try is
        ' rethrown rather than returned, so callers see an exception, not False.
        JN0C3CV = False
        ' Both the header and the data lines are encoded with code page 932, including the
        ' Japanese header names and the insurer names.
        Enc = System.Text.Encoding.GetEncoding(932)
        ' Passing False for append overwrites any existing file at pPATH. The file is created
        ' before the query runs and outside Try, so an error here propagates unwrapped and Finally
        ' does not run.
        sw = New System.IO.StreamWriter(pPATH, False, Enc)
        ' Set immediately after the writer is created, so any exception in the Try block below
        ' still leads Finally to close the file.
        file_flg = True

        ''SQL文の実行
        Try

            ' The header has 171 fields: year, insurer number, insurer name, then the 168 value
            ' codes in the same order the read loop appends them. Every header field is wrapped in
            ' double quotes, and the header is written without passing through CNM_CUT.
            csv = ""
            csv += """年度"""
            csv += ",""保険者番号"""
            csv += ",""保険者名"""
            csv += ",""J1011"""
            csv += ",""J1012"""
            csv += ",""J1013"""
            csv += ",""J1021"""
            csv += ",""J1022"""
            csv += ",""J1023"""
            csv += ",""J1031"""
            csv += ",""J1032"""
            csv += ",""J1033"""
            csv += ",""J1041"""
            csv += ",""J1042"""
            csv += ",""J1043"""
            csv += ",""J1051"""
            csv += ",""J1052"""
            csv += ",""J1053"""
            csv += ",""J1061"""
            csv += ",""J1062"""
            csv += ",""J1063"""
            csv += ",""J1071"""
            csv += ",""J1072"""
            csv += ",""J1073"""
            csv += ",""J1081"""
            csv += ",""J1082"""
            csv += ",""J1083"""
            csv += ",""J6011"""
            csv += ",""J6012"""
            csv += ",""J6013"""
            csv += ",""J6021"""
            csv += ",""J6022"""
            csv += ",""J6023"""
            csv += ",""J6031"""
            csv += ",""J6032"""
            csv += ",""J6033"""
            csv += ",""J6041"""
            csv += ",""J6042"""
            csv += ",""J6043"""
            csv += ",""J6051"""
            csv += ",""J6052"""
            csv += ",""J6053"""
            csv += ",""J6061"""
            csv += ",""J6062"""
            csv += ",""J6063"""
            csv += ",""J6071"""
            csv += ",""J6072"""
            csv += ",""J6073"""
            csv += ",""J6081"""
            csv += ",""J6082"""
            csv += ",""J6083"""
            csv += ",""J2011"""
            csv += ",""J2012"""
            csv += ",""J2013"""
            csv += ",""J2021"""
            csv += ",""J2022"""
            csv += ",""J2023"""
            csv += ",""J2031"""
            csv += ",""J2032"""
            csv += ",""J2033"""
            csv += ",""J2041"""
            csv += ",""J2042"""
            csv += ",""J2043"""
            csv += ",""J2051"""
            csv += ",""J2052"""
            csv += ",""J2053"""
            csv += ",""J2061"""
            csv += ",""J2062"""
            csv += ",""J2063"""
            csv += ",""J2071"""
            csv += ",""J2072"""
            csv += ",""J2073"""
            csv += ",""J2081"""
            csv += ",""J2082"""
            csv += ",""J2083"""
            csv += ",""J7011"""
            csv += ",""J7012"""
            csv += ",""J7013"""
            csv += ",""J7021"""
            csv += ",""J7022"""
            csv += ",""J7023"""
            csv += ",""J7031"""
            csv += ",""J7032"""
            csv += ",""J7033"""
            csv += ",""J7041"""
            csv += ",""J7042"""
            csv += ",""J7043"""
            csv += ",""J7051"""
            csv += ",""J7052"""
            csv += ",""J7053"""
            csv += ",""J7061"""
            csv += ",""J7062"""
            csv += ",""J7063"""
            csv += ",""J7071"""
            csv += ",""J7072"""
            csv += ",""J7073"""
            csv += ",""J7081"""
            csv += ",""J7082"""
            csv += ",""J7083"""
            csv += ",""J3011"""
            csv += ",""J3012"""
            csv += ",""J3013"""
            csv += ",""J3021"""
            csv += ",""J3022"""
            csv += ",""J3023"""
            csv += ",""J3031"""
            csv += ",""J3032"""
            csv += ",""J3033"""
            csv += ",""J3041"""
            csv += ",""J3042"""
            csv += ",""J3043"""
            csv += ",""J3051"""
            csv += ",""J3052"""
            csv += ",""J3053"""
            csv += ",""J3061"""
            csv += ",""J3062"""
            csv += ",""J3063"""
            csv += ",""J3071"""
            csv += ",""J3072"""
            csv += ",""J3073"""
            csv += ",""J3081"""
            csv += ",""J3082"""
            csv += ",""J3083"""
            csv += ",""J5011"""
            csv += ",""J5012"""
            csv += ",""J5013"""
            csv += ",""J5021"""
            csv += ",""J5022"""
            csv += ",""J5023"""
            csv += ",""J5031"""
            csv += ",""J5032"""
            csv += ",""J5033"""
            csv += ",""J5041"""
            csv += ",""J5042"""
            csv += ",""J5043"""
            csv += ",""J5051"""
            csv += ",""J5052"""
            csv += ",""J5053"""
            csv += ",""J5061"""
            csv += ",""J5062"""
            csv += ",""J5063"""
            csv += ",""J5071"""
            csv += ",""J5072"""
            csv += ",""J5073"""
            csv += ",""J5081"""
            csv += ",""J5082"""
            csv += ",""J5083"""
            csv += ",""J4011"""
            csv += ",""J4012"""
            csv += ",""J4013"""
            csv += ",""J4021"""
            csv += ",""J4022"""
            csv += ",""J4023"""
            csv += ",""J4031"""
            csv += ",""J4032"""
            csv += ",""J4033"""
            csv += ",""J4041"""
            csv += ",""J4042"""
            csv += ",""J4043"""
            csv += ",""J4051"""
            csv += ",""J4052"""
            csv += ",""J4053"""
            csv += ",""J4061"""
            csv += ",""J4062"""
            csv += ",""J4063"""
            csv += ",""J4071"""
            csv += ",""J4072"""
            csv += ",""J4073"""
            csv += ",""J4081"""
            csv += ",""J4082"""
            csv += ",""J4083"""

            ' The header is written before the query executes, so the file always holds at least
            ' this line until Finally decides whether to keep it.
            sw.WriteLine(csv)

            ' HasRows guards the loop. When nothing matches, i stays 0 and Finally deletes the
            ' header-only file.
            objNwRs1 = DBJ.ExecuteSql2(strSQL, -1)
            If objNwRs1.HasRows Then
                While objNwRs1.Read()
                    csv = ""
                    ' The year field is built by GetWareki2 from the NENDO value with the pattern
                    ' "ggJJ年度" and is the only data field that is always quoted.
                    csv += """" & GetWareki2(objNwRs1("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val then ToString("000") zero-pads the insurer number to at least three
                    ' digits: 5 becomes "005" and 123 stays "123". The field is written unquoted.
                    csv += "," & Val(objNwRs1("tb1_HCD")).ToString("000")
                    ' Refer is called with the condition TCD=…AND HCD=… once to test for an empty
                    ' result and again to get the text. A non-empty name is quoted with embedded
                    ' double quotes doubled, so A"B is written as "A""B". An empty result leaves
                    ' the field empty, which keeps the column count at 171.
                    csv += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & objNwRs1("tb1_TCD") & " AND " & "HCD" & "=" & objNwRs1("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & objNwRs1("tb1_TCD") & " AND " & "HCD" & "=" & objNwRs1("tb1_HCD")), """", """""") & """", "")
                    ' Value fields are appended as they come from the reader, without quoting or
                    ' formatting. The order of these appends must match the header exactly, or the
                    ' columns will shift.
                    csv += "," & objNwRs1("tb1_J1011")
                    csv += "," & objNwRs1("tb1_J1012")
                    csv += "," & objNwRs1("tb1_J1013")
                    csv += "," & objNwRs1("tb1_J1021")
                    csv += "," & objNwRs1("tb1_J1022")
                    csv += "," & objNwRs1("tb1_J1023")
                    csv += "," & objNwRs1("tb1_J1031")
                    csv += "," & objNwRs1("tb1_J1032")
                    csv += "," & objNwRs1("tb1_J1033")
                    csv += "," & objNwRs1("tb1_J1041")
                    csv += "," & objNwRs1("tb1_J1042")
                    csv += "," & objNwRs1("tb1_J1043")
                    csv += "," & objNwRs1("tb1_J1051")
                    csv += "," & objNwRs1("tb1_J1052")
                    csv += "," & objNwRs1("tb1_J1053")
                    csv += "," & objNwRs1("tb1_J1061")
                    csv += "," & objNwRs1("tb1_J1062")
                    csv += "," & objNwRs1("tb1_J1063")
                    csv += "," & objNwRs1("tb1_J1071")
                    csv += "," & objNwRs1("tb1_J1072")
                    csv += "," & objNwRs1("tb1_J1073")
                    csv += "," & objNwRs1("tb1_J1081")
                    csv += "," & objNwRs1("tb1_J1082")
                    csv += "," & objNwRs1("tb1_J1083")
                    csv += "," & objNwRs1("tb1_J6011")
                    csv += "," & objNwRs1("tb1_J6012")
                    csv += "," & objNwRs1("tb1_J6013")
                    csv += "," & objNwRs1("tb1_J6021")
                    csv += "," & objNwRs1("tb1_J6022")
                    csv += "," & objNwRs1("tb1_J6023")
                    csv += "," & objNwRs1("tb1_J6031")
                    csv += "," & objNwRs1("tb1_J6032")
                    csv += "," & objNwRs1("tb1_J6033")
                    csv += "," & objNwRs1("tb1_J6041")
                    csv += "," & objNwRs1("tb1_J6042")
                    csv += "," & objNwRs1("tb1_J6043")
                    csv += "," & objNwRs1("tb1_J6051")
                    csv += "," & objNwRs1("tb1_J6052")
                    csv += "," & objNwRs1("tb1_J6053")
                    csv += "," & objNwRs1("tb1_J6061")
                    csv += "," & objNwRs1("tb1_J6062")
                    csv += "," & objNwRs1("tb1_J6063")
                    csv += "," & objNwRs1("tb1_J6071")
                    csv += "," & objNwRs1("tb1_J6072")
                    csv += "," & objNwRs1("tb1_J6073")
                    csv += "," & objNwRs1("tb1_J6081")
                    csv += "," & objNwRs1("tb1_J6082")
                    csv += "," & objNwRs1("tb1_J6083")
                    csv += "," & objNwRs1("tb1_J2011")
                    csv += "," & objNwRs1("tb1_J2012")
                    csv += "," & objNwRs1("tb1_J2013")
                    csv += "," & objNwRs1("tb1_J2021")
                    csv += "," & objNwRs1("tb1_J2022")
                    csv += "," & objNwRs1("tb1_J2023")
                    csv += "," & objNwRs1("tb1_J2031")
                    csv += "," & objNwRs1("tb1_J2032")
                    csv += "," & objNwRs1("tb1_J2033")
                    csv += "," & objNwRs1("tb1_J2041")
                    csv += "," & objNwRs1("tb1_J2042")
                    csv += "," & objNwRs1("tb1_J2043")
                    csv += "," & objNwRs1("tb1_J2051")
                    csv += "," & objNwRs1("tb1_J2052")
                    csv += "," & objNwRs1("tb1_J2053")
                    csv += "," & objNwRs1("tb1_J2061")
                    csv += "," & objNwRs1("tb1_J2062")
                    csv += "," & objNwRs1("tb1_J2063")
                    csv += "," & objNwRs1("tb1_J2071")
                    csv += "," & objNwRs1("tb1_J2072")
                    csv += "," & objNwRs1("tb1_J2073")
                    csv += "," & objNwRs1("tb1_J2081")
                    csv += "," & objNwRs1("tb1_J2082")
                    csv += "," & objNwRs1("tb1_J2083")
                    csv += "," & objNwRs1("tb1_J7011")
                    csv += "," & objNwRs1("tb1_J7012")
                    csv += "," & objNwRs1("tb1_J7013")
                    csv += "," & objNwRs1("tb1_J7021")
                    csv += "," & objNwRs1("tb1_J7022")
                    csv += "," & objNwRs1("tb1_J7023")
                    csv += "," & objNwRs1("tb1_J7031")
                    csv += "," & objNwRs1("tb1_J7032")
                    csv += "," & objNwRs1("tb1_J7033")
                    csv += "," & objNwRs1("tb1_J7041")
                    csv += "," & objNwRs1("tb1_J7042")
                    csv += "," & objNwRs1("tb1_J7043")
                    csv += "," & objNwRs1("tb1_J7051")
                    csv += "," & objNwRs1("tb1_J7052")
                    csv += "," & objNwRs1("tb1_J7053")
                    csv += "," & objNwRs1("tb1_J7061")
                    csv += "," & objNwRs1("tb1_J7062")
                    csv += "," & objNwRs1("tb1_J7063")
                    csv += "," & objNwRs1("tb1_J7071")
                    csv += "," & objNwRs1("tb1_J7072")
                    csv += "," & objNwRs1("tb1_J7073")
                    csv += "," & objNwRs1("tb1_J7081")
                    csv += "," & objNwRs1("tb1_J7082")
                    csv += "," & objNwRs1("tb1_J7083")
                    csv += "," & objNwRs1("tb1_J3011")
                    csv += "," & objNwRs1("tb1_J3012")
                    csv += "," & objNwRs1("tb1_J3013")
                    csv += "," & objNwRs1("tb1_J3021")
                    csv += "," & objNwRs1("tb1_J3022")
                    csv += "," & objNwRs1("tb1_J3023")
                    csv += "," & objNwRs1("tb1_J3031")
                    csv += "," & objNwRs1("tb1_J3032")
                    csv += "," & objNwRs1("tb1_J3033")
                    csv += "," & objNwRs1("tb1_J3041")
                    csv += "," & objNwRs1("tb1_J3042")
                    csv += "," & objNwRs1("tb1_J3043")
                    csv += "," & objNwRs1("tb1_J3051")
                    csv += "," & objNwRs1("tb1_J3052")
                    csv += "," & objNwRs1("tb1_J3053")
                    csv += "," & objNwRs1("tb1_J3061")
                    csv += "," & objNwRs1("tb1_J3062")
                    csv += "," & objNwRs1("tb1_J3063")
                    csv += "," & objNwRs1("tb1_J3071")
                    csv += "," & objNwRs1("tb1_J3072")
                    csv += "," & objNwRs1("tb1_J3073")
                    csv += "," & objNwRs1("tb1_J3081")
                    csv += "," & objNwRs1("tb1_J3082")
                    csv += "," & objNwRs1("tb1_J3083")
                    csv += "," & objNwRs1("tb1_J5011")
                    csv += "," & objNwRs1("tb1_J5012")
                    csv += "," & objNwRs1("tb1_J5013")
                    csv += "," & objNwRs1("tb1_J5021")
                    csv += "," & objNwRs1("tb1_J5022")
                    csv += "," & objNwRs1("tb1_J5023")
                    csv += "," & objNwRs1("tb1_J5031")
                    csv += "," & objNwRs1("tb1_J5032")
                    csv += "," & objNwRs1("tb1_J5033")
                    csv += "," & objNwRs1("tb1_J5041")
                    csv += "," & objNwRs1("tb1_J5042")
                    csv += "," & objNwRs1("tb1_J5043")
                    csv += "," & objNwRs1("tb1_J5051")
                    csv += "," & objNwRs1("tb1_J5052")
                    csv += "," & objNwRs1("tb1_J5053")
                    csv += "," & objNwRs1("tb1_J5061")
                    csv += "," & objNwRs1("tb1_J5062")
                    csv += "," & objNwRs1("tb1_J5063")
                    csv += "," & objNwRs1("tb1_J5071")
                    csv += "," & objNwRs1("tb1_J5072")
                    csv += "," & objNwRs1("tb1_J5073")
                    csv += "," & objNwRs1("tb1_J5081")
                    csv += "," & objNwRs1("tb1_J5082")
                    csv += "," & objNwRs1("tb1_J5083")
                    csv += "," & objNwRs1("tb1_J4011")
                    csv += "," & objNwRs1("tb1_J4012")
                    csv += "," & objNwRs1("tb1_J4013")
                    csv += "," & objNwRs1("tb1_J4021")
                    csv += "," & objNwRs1("tb1_J4022")
                    csv += "," & objNwRs1("tb1_J4023")
                    csv += "," & objNwRs1("tb1_J4031")
                    csv += "," & objNwRs1("tb1_J4032")
                    csv += "," & objNwRs1("tb1_J4033")
                    csv += "," & objNwRs1("tb1_J4041")
                    csv += "," & objNwRs1("tb1_J4042")
                    csv += "," & objNwRs1("tb1_J4043")
                    csv += "," & objNwRs1("tb1_J4051")
                    csv += "," & objNwRs1("tb1_J4052")
                    csv += "," & objNwRs1("tb1_J4053")
                    csv += "," & objNwRs1("tb1_J4061")
                    csv += "," & objNwRs1("tb1_J4062")
                    csv += "," & objNwRs1("tb1_J4063")
                    csv += "," & objNwRs1("tb1_J4071")
                    csv += "," & objNwRs1("tb1_J4072")
                    csv += "," & objNwRs1("tb1_J4073")
                    csv += "," & objNwRs1("tb1_J4081")
                    csv += "," & objNwRs1("tb1_J4082")
                    csv += "," & objNwRs1("tb1_J4083")

                    ' Each data line passes through CNM_CUT before it is written; the header line
                    ' does not.
                    sw.WriteLine(CNM_CUT(csv))
                    ' Incremented only after a successful write. If an exception occurs partway, i
                    ' still holds the number of lines already in the file.
                    i = i + 1
                End While
            End If
            ' On the normal path the writer is closed here and the flag is cleared, so Finally
            ' does not close it a second time.
            sw.Close()
            file_flg = False
        Catch ex As System.Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception for the caller.
            Throw New System.Exception("JN0C3CV " & ex.Message, ex)
        Finally
            ' Reached with the flag still True only when the Try block threw after the file was
            ' opened, so the partly written file is closed before it is deleted or kept.
            If file_flg Then
                sw.Close()
            End If
            ' When no data line was written, the header-only file is deleted, including after a
            ' failure before the first row. Otherwise the file is kept and its row count is added
            ' to JISCNT. This also applies after a failure that happened after some rows, so a
            ' partial file is kept and counted. And evaluates both operands, so File.Exists is
            ' called even when i is nonzero.
            If i = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + i
            End If
            ' The reader is Nothing when ExecuteSql2 was never reached or did not return, so it is
            ' disposed only when it was actually obtained.
            If Not (objNwRs1 Is Nothing) Then
                objNwRs1.Dispose()
            End If

        End Try
        ' Reached only when the Try block completed without an exception. Every successful run
        ' returns True, even when zero rows were found and the file was deleted.
        JN0C3CV = True
    End Function

End Class
