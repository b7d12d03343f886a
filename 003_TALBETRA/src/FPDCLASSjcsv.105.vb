' Exports rows of table JISY08B for one NENDO and TCD to a comma-separated text file in code page
' 932. Rows cover either a single HCD or every HCD flagged SEL = 1 in 保険者マスタ. JY08032CV builds the
' SELECT and writes a quoted header line. It then reads rows through DBJ.ExecuteSql2 and writes
' one line per row, looking up each row's name with Refer and passing the line through CNM_CUT.
' The SELECT list, the header and the per-row field list share one column order and must be edited
' together. If no row is written the file is deleted; otherwise the row count is added to JISCNT.
Option Strict Off
Option Explicit On

Imports TALBETRA.CmdClass
Imports TALBETRA.FPDCLASS
Imports TALBETRA.Utility
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv


    '/* --------------------------------------------------------------------------------------- */
    '/*  関 数 名 ： JY08032CV()
    '/*  関数説明 ： 被保険者全情報テーブル
    '/*--------------------------------------------------------------------------------------- */
    Public Function JY08032CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rs stays Nothing until the query runs, so Finally can tell whether there is a reader to
        ' dispose. bolOpen records whether sr still needs closing, and intRecordCount decides at
        ' the end whether the file is kept.
        Dim rs As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strOUT As String = ""
        Dim bolOpen As Boolean = False
        Dim intRecordCount As Integer = 0

        ' Every column gets a tb1_ alias, and the loop reads values only by these aliases. A
        ' column added here needs the same alias in the loop and a matching header cell, in the
        ' same position.
        SQL = "SELECT "
        SQL += " tb1.TCD As tb1_TCD"
        SQL += ",tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.HCD As tb1_HCD"
        SQL += ",tb1.J0001 As tb1_J0001"
        SQL += ",tb1.J0011 As tb1_J0011"
        SQL += ",tb1.J0012 As tb1_J0012"
        SQL += ",tb1.J0013 As tb1_J0013"
        SQL += ",tb1.J0015 As tb1_J0015"
        SQL += ",tb1.J0016 As tb1_J0016"
        SQL += ",tb1.J0017 As tb1_J0017"
        SQL += ",tb1.J0018 As tb1_J0018"
        SQL += ",tb1.J0019 As tb1_J0019"
        SQL += ",tb1.J0021 As tb1_J0021"
        SQL += ",tb1.J0022 As tb1_J0022"
        SQL += ",tb1.J0023 As tb1_J0023"
        SQL += ",tb1.J0025 As tb1_J0025"
        SQL += ",tb1.J0026 As tb1_J0026"
        SQL += ",tb1.J0027 As tb1_J0027"
        SQL += ",tb1.J0028 As tb1_J0028"
        SQL += ",tb1.J0029 As tb1_J0029"
        SQL += ",tb1.J0031 As tb1_J0031"
        SQL += ",tb1.J0032 As tb1_J0032"
        SQL += ",tb1.J0033 As tb1_J0033"
        SQL += ",tb1.J0035 As tb1_J0035"
        SQL += ",tb1.J0036 As tb1_J0036"
        SQL += ",tb1.J0037 As tb1_J0037"
        SQL += ",tb1.J0038 As tb1_J0038"
        SQL += ",tb1.J0039 As tb1_J0039"
        SQL += ",tb1.J0041 As tb1_J0041"
        SQL += ",tb1.J0042 As tb1_J0042"
        SQL += ",tb1.J0043 As tb1_J0043"
        SQL += ",tb1.J0045 As tb1_J0045"
        SQL += ",tb1.J0046 As tb1_J0046"
        SQL += ",tb1.J0047 As tb1_J0047"
        SQL += ",tb1.J0048 As tb1_J0048"
        SQL += ",tb1.J0049 As tb1_J0049"
        SQL += ",tb1.J0051 As tb1_J0051"
        SQL += ",tb1.J0052 As tb1_J0052"
        SQL += ",tb1.J0053 As tb1_J0053"
        SQL += ",tb1.J0055 As tb1_J0055"
        SQL += ",tb1.J0056 As tb1_J0056"
        SQL += ",tb1.J0057 As tb1_J0057"
        SQL += ",tb1.J0058 As tb1_J0058"
        SQL += ",tb1.J0059 As tb1_J0059"
        SQL += ",tb1.J0061 As tb1_J0061"
        SQL += ",tb1.J0062 As tb1_J0062"
        SQL += ",tb1.J0071 As tb1_J0071"
        SQL += ",tb1.J0072 As tb1_J0072"
        SQL += ",tb1.J0073 As tb1_J0073"
        SQL += ",tb1.J0075 As tb1_J0075"
        SQL += ",tb1.J0076 As tb1_J0076"
        SQL += ",tb1.J0078 As tb1_J0078"
        SQL += ",tb1.J0079 As tb1_J0079"
        SQL += ",tb1.J0081 As tb1_J0081"
        SQL += ",tb1.J0082 As tb1_J0082"
        SQL += ",tb1.J0083 As tb1_J0083"
        SQL += ",tb1.J0085 As tb1_J0085"
        SQL += ",tb1.J0086 As tb1_J0086"
        SQL += ",tb1.J0088 As tb1_J0088"
        SQL += ",tb1.J0089 As tb1_J0089"
        SQL += ",tb1.J0091 As tb1_J0091"
        SQL += ",tb1.J0092 As tb1_J0092"
        SQL += ",tb1.J0093 As tb1_J0093"
        SQL += ",tb1.J0095 As tb1_J0095"
        SQL += ",tb1.J0096 As tb1_J0096"
        SQL += ",tb1.J0098 As tb1_J0098"
        SQL += ",tb1.J0099 As tb1_J0099"
        SQL += ",tb1.J0101 As tb1_J0101"
        SQL += ",tb1.J0102 As tb1_J0102"
        SQL += ",tb1.J0103 As tb1_J0103"
        SQL += ",tb1.J0105 As tb1_J0105"
        SQL += ",tb1.J0106 As tb1_J0106"
        SQL += ",tb1.J0108 As tb1_J0108"
        SQL += ",tb1.J0109 As tb1_J0109"
        SQL += ",tb1.J0111 As tb1_J0111"
        SQL += ",tb1.J0112 As tb1_J0112"
        SQL += ",tb1.J0113 As tb1_J0113"
        SQL += ",tb1.J0115 As tb1_J0115"
        SQL += ",tb1.J0116 As tb1_J0116"
        SQL += ",tb1.J0118 As tb1_J0118"
        SQL += ",tb1.J0119 As tb1_J0119"
        SQL += ",tb1.J0121 As tb1_J0121"
        SQL += ",tb1.J0122 As tb1_J0122"
        SQL += ",tb1.J0131 As tb1_J0131"
        SQL += ",tb1.J0132 As tb1_J0132"
        SQL += ",tb1.J0133 As tb1_J0133"
        SQL += ",tb1.J0135 As tb1_J0135"
        SQL += ",tb1.J0136 As tb1_J0136"
        SQL += ",tb1.J0137 As tb1_J0137"
        SQL += ",tb1.J0138 As tb1_J0138"
        SQL += ",tb1.J0139 As tb1_J0139"
        SQL += ",tb1.J0141 As tb1_J0141"
        SQL += ",tb1.J0142 As tb1_J0142"
        SQL += ",tb1.J0143 As tb1_J0143"
        SQL += ",tb1.J0145 As tb1_J0145"
        SQL += ",tb1.J0146 As tb1_J0146"
        SQL += ",tb1.J0147 As tb1_J0147"
        SQL += ",tb1.J0148 As tb1_J0148"
        SQL += ",tb1.J0149 As tb1_J0149"
        SQL += ",tb1.J0151 As tb1_J0151"
        SQL += ",tb1.J0152 As tb1_J0152"
        SQL += ",tb1.J0161 As tb1_J0161"
        SQL += ",tb1.J0162 As tb1_J0162"
        SQL += ",tb1.J0163 As tb1_J0163"
        SQL += ",tb1.J0165 As tb1_J0165"
        SQL += ",tb1.J0166 As tb1_J0166"
        SQL += ",tb1.J0167 As tb1_J0167"
        SQL += ",tb1.J0168 As tb1_J0168"
        SQL += ",tb1.J0169 As tb1_J0169"
        SQL += ",tb1.J0171 As tb1_J0171"
        SQL += ",tb1.J0172 As tb1_J0172"
        SQL += ",tb1.J0173 As tb1_J0173"
        SQL += ",tb1.J0175 As tb1_J0175"
        SQL += ",tb1.J0176 As tb1_J0176"
        SQL += ",tb1.J0177 As tb1_J0177"
        SQL += ",tb1.J0178 As tb1_J0178"
        SQL += ",tb1.J0179 As tb1_J0179"
        SQL += ",tb1.J0181 As tb1_J0181"
        SQL += ",tb1.J0182 As tb1_J0182"
        SQL += ",tb1.J0191 As tb1_J0191"
        SQL += ",tb1.J0192 As tb1_J0192"
        SQL += ",tb1.J0193 As tb1_J0193"
        SQL += " from JISY08B As tb1 "
        ' pﾈﾝﾄﾞ is compared as a string literal with each single quote doubled, so an input of
        ' 20'1 becomes '20''1' inside the SQL.
        SQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        ' Val turns the code text into a number: an empty or non-numeric string gives 0, and text
        ' such as 27abc gives 27.
        SQL += " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        ' g選択 is spliced in as a literal so the database evaluates the switch. AND binds tighter
        ' than OR, so this reads (HCD = pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and g選択 = 0) or (SEL = 1 and g選択 = 1). With 0
        ' only the one HCD is exported; with 1 pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plays no part. Any other value matches
        ' no row and ends with the file deleted.
        SQL += " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "
        SQL += " and  " & g選択 & "=0 "
        ' The subquery reads SEL from the 保険者マスタ row with the same TCD and HCD as the current tb1
        ' row. With no such row it yields NULL, which is not equal to 1, so that tb1 row is left
        ' out when g選択 is 1.
        SQL += " or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 "
        SQL += " and  " & g選択 & "=1)) "
        ' This range applies under both branches, so no HCD outside 300 to 887 ever reaches the
        ' file, even when pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ names one.
        SQL += " and tb1.HCD between 300 and 887 "
        ' Output lines follow this order: by year, then by HCD within a year.
        SQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY08032CV = False

        'テキストファイル生成
        Dim sr As New System.IO.StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))
        ' The writer is created just before Try, with append set to False so any existing file at
        ' pPATH is overwritten. bolOpen is set immediately so that Finally closes the writer if
        ' anything below throws.
        bolOpen = True
        Try
            ' Header cells are always double-quoted. The first three name the year, HCD and name
            ' columns, and the rest repeat the J column names in SELECT order. TCD is selected but
            ' has no column of its own in the file.
            strOUT = ""
            strOUT += """" & "年度" & """"
            strOUT += "," & """" & "保険者番号" & """"
            strOUT += "," & """" & "保険者名" & """"
            strOUT += "," & """" & "J0001" & """"
            strOUT += "," & """" & "J0011" & """"
            strOUT += "," & """" & "J0012" & """"
            strOUT += "," & """" & "J0013" & """"
            strOUT += "," & """" & "J0015" & """"
            strOUT += "," & """" & "J0016" & """"
            strOUT += "," & """" & "J0017" & """"
            strOUT += "," & """" & "J0018" & """"
            strOUT += "," & """" & "J0019" & """"
            strOUT += "," & """" & "J0021" & """"
            strOUT += "," & """" & "J0022" & """"
            strOUT += "," & """" & "J0023" & """"
            strOUT += "," & """" & "J0025" & """"
            strOUT += "," & """" & "J0026" & """"
            strOUT += "," & """" & "J0027" & """"
            strOUT += "," & """" & "J0028" & """"
            strOUT += "," & """" & "J0029" & """"
            strOUT += "," & """" & "J0031" & """"
            strOUT += "," & """" & "J0032" & """"
            strOUT += "," & """" & "J0033" & """"
            strOUT += "," & """" & "J0035" & """"
            strOUT += "," & """" & "J0036" & """"
            strOUT += "," & """" & "J0037" & """"
            strOUT += "," & """" & "J0038" & """"
            strOUT += "," & """" & "J0039" & """"
            strOUT += "," & """" & "J0041" & """"
            strOUT += "," & """" & "J0042" & """"
            strOUT += "," & """" & "J0043" & """"
            strOUT += "," & """" & "J0045" & """"
            strOUT += "," & """" & "J0046" & """"
            strOUT += "," & """" & "J0047" & """"
            strOUT += "," & """" & "J0048" & """"
            strOUT += "," & """" & "J0049" & """"
            strOUT += "," & """" & "J0051" & """"
            strOUT += "," & """" & "J0052" & """"
            strOUT += "," & """" & "J0053" & """"
            strOUT += "," & """" & "J0055" & """"
            strOUT += "," & """" & "J0056" & """"
            strOUT += "," & """" & "J0057" & """"
            strOUT += "," & """" & "J0058" & """"
            strOUT += "," & """" & "J0059" & """"
            strOUT += "," & """" & "J0061" & """"
            strOUT += "," & """" & "J0062" & """"
            strOUT += "," & """" & "J0071" & """"
            strOUT += "," & """" & "J0072" & """"
            strOUT += "," & """" & "J0073" & """"
            strOUT += "," & """" & "J0075" & """"
            strOUT += "," & """" & "J0076" & """"
            strOUT += "," & """" & "J0078" & """"
            strOUT += "," & """" & "J0079" & """"
            strOUT += "," & """" & "J0081" & """"
            strOUT += "," & """" & "J0082" & """"
            strOUT += "," & """" & "J0083" & """"
            strOUT += "," & """" & "J0085" & """"
            strOUT += "," & """" & "J0086" & """"
            strOUT += "," & """" & "J0088" & """"
            strOUT += "," & """" & "J0089" & """"
            strOUT += "," & """" & "J0091" & """"
            strOUT += "," & """" & "J0092" & """"
            strOUT += "," & """" & "J0093" & """"
            strOUT += "," & """" & "J0095" & """"
            strOUT += "," & """" & "J0096" & """"
            strOUT += "," & """" & "J0098" & """"
            strOUT += "," & """" & "J0099" & """"
            strOUT += "," & """" & "J0101" & """"
            strOUT += "," & """" & "J0102" & """"
            strOUT += "," & """" & "J0103" & """"
            strOUT += "," & """" & "J0105" & """"
            strOUT += "," & """" & "J0106" & """"
            strOUT += "," & """" & "J0108" & """"
            strOUT += "," & """" & "J0109" & """"
            strOUT += "," & """" & "J0111" & """"
            strOUT += "," & """" & "J0112" & """"
            strOUT += "," & """" & "J0113" & """"
            strOUT += "," & """" & "J0115" & """"
            strOUT += "," & """" & "J0116" & """"
            strOUT += "," & """" & "J0118" & """"
            strOUT += "," & """" & "J0119" & """"
            strOUT += "," & """" & "J0121" & """"
            strOUT += "," & """" & "J0122" & """"
            strOUT += "," & """" & "J0131" & """"
            strOUT += "," & """" & "J0132" & """"
            strOUT += "," & """" & "J0133" & """"
            strOUT += "," & """" & "J0135" & """"
            strOUT += "," & """" & "J0136" & """"
            strOUT += "," & """" & "J0137" & """"
            strOUT += "," & """" & "J0138" & """"
            strOUT += "," & """" & "J0139" & """"
            strOUT += "," & """" & "J0141" & """"
            strOUT += "," & """" & "J0142" & """"
            strOUT += "," & """" & "J0143" & """"
            strOUT += "," & """" & "J0145" & """"
            strOUT += "," & """" & "J0146" & """"
            strOUT += "," & """" & "J0147" & """"
            strOUT += "," & """" & "J0148" & """"
            strOUT += "," & """" & "J0149" & """"
            strOUT += "," & """" & "J0151" & """"
            strOUT += "," & """" & "J0152" & """"
            strOUT += "," & """" & "J0161" & """"
            strOUT += "," & """" & "J0162" & """"
            strOUT += "," & """" & "J0163" & """"
            strOUT += "," & """" & "J0165" & """"
            strOUT += "," & """" & "J0166" & """"
            strOUT += "," & """" & "J0167" & """"
            strOUT += "," & """" & "J0168" & """"
            strOUT += "," & """" & "J0169" & """"
            strOUT += "," & """" & "J0171" & """"
            strOUT += "," & """" & "J0172" & """"
            strOUT += "," & """" & "J0173" & """"
            strOUT += "," & """" & "J0175" & """"
            strOUT += "," & """" & "J0176" & """"
            strOUT += "," & """" & "J0177" & """"
            strOUT += "," & """" & "J0178" & """"
            strOUT += "," & """" & "J0179" & """"
            strOUT += "," & """" & "J0181" & """"
            strOUT += "," & """" & "J0182" & """"
            strOUT += "," & """" & "J0191" & """"
            strOUT += "," & """" & "J0192" & """"
            strOUT += "," & """" & "J0193" & """"

            ' The header is written before the query runs, so a header-only file exists until
            ' Finally removes it when no data rows follow.
            sr.WriteLine(strOUT)
            ' rs is assigned only here, so if writing the header throws, rs is still Nothing when
            ' Finally runs.
            rs = DBJ.ExecuteSql2(SQL, -1)

            ' With no rows the loop is skipped and intRecordCount stays 0, which makes Finally
            ' delete the file.
            If rs.HasRows = True Then
                While rs.Read()
                    ' Each data line is rebuilt from empty so that no text carries over from the
                    ' previous row.
                    strOUT = ""
                    ' The year is rendered by GetWareki2 with the pattern ggJJ年度 and is quoted.
                    ' HCD follows unquoted, passed through Val and formatted with at least three
                    ' digits, e.g. 305 gives 305.
                    strOUT += """" & GetWareki2(rs.Item("tb1_NENDO"), "ggJJ年度") & """"
                    strOUT += "," & Val(rs.Item("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same TCD and HCD key, once to test for an
                    ' empty result and once to use it. A found HNM has each double quote doubled
                    ' and is wrapped in quotes, so A"B becomes "A""B". An empty result leaves an
                    ' empty, unquoted field, so the column count does not change.
                    strOUT += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & rs.Item("tb1_TCD") & " AND " & "HCD" & "=" & rs.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & rs.Item("tb1_TCD") & " AND " & "HCD" & "=" & rs.Item("tb1_HCD")), """", """""") & """", "")
                    ' J0001 is cut to eight decimal places, not rounded, then shown with exactly
                    ' eight places. For example, 1.234567899 times 100000000 is 123456789.9, Fix
                    ' gives 123456789, and dividing back gives 1.23456789. A whole number 2 prints
                    ' as 2.00000000.
                    strOUT += "," & (Fix(Decimal.Parse(rs.Item("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' The J columns from here to J0192 are written unquoted in their default
                    ' string form. Their order must match the header exactly, because nothing else
                    ' ties a value to its column.
                    strOUT += "," & (rs.Item("tb1_J0011"))
                    strOUT += "," & (rs.Item("tb1_J0012"))
                    strOUT += "," & (rs.Item("tb1_J0013"))
                    strOUT += "," & (rs.Item("tb1_J0015"))
                    strOUT += "," & (rs.Item("tb1_J0016"))
                    strOUT += "," & (rs.Item("tb1_J0017"))
                    strOUT += "," & (rs.Item("tb1_J0018"))
                    strOUT += "," & (rs.Item("tb1_J0019"))
                    strOUT += "," & (rs.Item("tb1_J0021"))
                    strOUT += "," & (rs.Item("tb1_J0022"))
                    strOUT += "," & (rs.Item("tb1_J0023"))
                    strOUT += "," & (rs.Item("tb1_J0025"))
                    strOUT += "," & (rs.Item("tb1_J0026"))
                    strOUT += "," & (rs.Item("tb1_J0027"))
                    strOUT += "," & (rs.Item("tb1_J0028"))
                    strOUT += "," & (rs.Item("tb1_J0029"))
                    strOUT += "," & (rs.Item("tb1_J0031"))
                    strOUT += "," & (rs.Item("tb1_J0032"))
                    strOUT += "," & (rs.Item("tb1_J0033"))
                    strOUT += "," & (rs.Item("tb1_J0035"))
                    strOUT += "," & (rs.Item("tb1_J0036"))
                    strOUT += "," & (rs.Item("tb1_J0037"))
                    strOUT += "," & (rs.Item("tb1_J0038"))
                    strOUT += "," & (rs.Item("tb1_J0039"))
                    strOUT += "," & (rs.Item("tb1_J0041"))
                    strOUT += "," & (rs.Item("tb1_J0042"))
                    strOUT += "," & (rs.Item("tb1_J0043"))
                    strOUT += "," & (rs.Item("tb1_J0045"))
                    strOUT += "," & (rs.Item("tb1_J0046"))
                    strOUT += "," & (rs.Item("tb1_J0047"))
                    strOUT += "," & (rs.Item("tb1_J0048"))
                    strOUT += "," & (rs.Item("tb1_J0049"))
                    strOUT += "," & (rs.Item("tb1_J0051"))
                    strOUT += "," & (rs.Item("tb1_J0052"))
                    strOUT += "," & (rs.Item("tb1_J0053"))
                    strOUT += "," & (rs.Item("tb1_J0055"))
                    strOUT += "," & (rs.Item("tb1_J0056"))
                    strOUT += "," & (rs.Item("tb1_J0057"))
                    strOUT += "," & (rs.Item("tb1_J0058"))
                    strOUT += "," & (rs.Item("tb1_J0059"))
                    strOUT += "," & (rs.Item("tb1_J0061"))
                    strOUT += "," & (rs.Item("tb1_J0062"))
                    strOUT += "," & (rs.Item("tb1_J0071"))
                    strOUT += "," & (rs.Item("tb1_J0072"))
                    strOUT += "," & (rs.Item("tb1_J0073"))
                    strOUT += "," & (rs.Item("tb1_J0075"))
                    strOUT += "," & (rs.Item("tb1_J0076"))
                    strOUT += "," & (rs.Item("tb1_J0078"))
                    strOUT += "," & (rs.Item("tb1_J0079"))
                    strOUT += "," & (rs.Item("tb1_J0081"))
                    strOUT += "," & (rs.Item("tb1_J0082"))
                    strOUT += "," & (rs.Item("tb1_J0083"))
                    strOUT += "," & (rs.Item("tb1_J0085"))
                    strOUT += "," & (rs.Item("tb1_J0086"))
                    strOUT += "," & (rs.Item("tb1_J0088"))
                    strOUT += "," & (rs.Item("tb1_J0089"))
                    strOUT += "," & (rs.Item("tb1_J0091"))
                    strOUT += "," & (rs.Item("tb1_J0092"))
                    strOUT += "," & (rs.Item("tb1_J0093"))
                    strOUT += "," & (rs.Item("tb1_J0095"))
                    strOUT += "," & (rs.Item("tb1_J0096"))
                    strOUT += "," & (rs.Item("tb1_J0098"))
                    strOUT += "," & (rs.Item("tb1_J0099"))
                    strOUT += "," & (rs.Item("tb1_J0101"))
                    strOUT += "," & (rs.Item("tb1_J0102"))
                    strOUT += "," & (rs.Item("tb1_J0103"))
                    strOUT += "," & (rs.Item("tb1_J0105"))
                    strOUT += "," & (rs.Item("tb1_J0106"))
                    strOUT += "," & (rs.Item("tb1_J0108"))
                    strOUT += "," & (rs.Item("tb1_J0109"))
                    strOUT += "," & (rs.Item("tb1_J0111"))
                    strOUT += "," & (rs.Item("tb1_J0112"))
                    strOUT += "," & (rs.Item("tb1_J0113"))
                    strOUT += "," & (rs.Item("tb1_J0115"))
                    strOUT += "," & (rs.Item("tb1_J0116"))
                    strOUT += "," & (rs.Item("tb1_J0118"))
                    strOUT += "," & (rs.Item("tb1_J0119"))
                    strOUT += "," & (rs.Item("tb1_J0121"))
                    strOUT += "," & (rs.Item("tb1_J0122"))
                    strOUT += "," & (rs.Item("tb1_J0131"))
                    strOUT += "," & (rs.Item("tb1_J0132"))
                    strOUT += "," & (rs.Item("tb1_J0133"))
                    strOUT += "," & (rs.Item("tb1_J0135"))
                    strOUT += "," & (rs.Item("tb1_J0136"))
                    strOUT += "," & (rs.Item("tb1_J0137"))
                    strOUT += "," & (rs.Item("tb1_J0138"))
                    strOUT += "," & (rs.Item("tb1_J0139"))
                    strOUT += "," & (rs.Item("tb1_J0141"))
                    strOUT += "," & (rs.Item("tb1_J0142"))
                    strOUT += "," & (rs.Item("tb1_J0143"))
                    strOUT += "," & (rs.Item("tb1_J0145"))
                    strOUT += "," & (rs.Item("tb1_J0146"))
                    strOUT += "," & (rs.Item("tb1_J0147"))
                    strOUT += "," & (rs.Item("tb1_J0148"))
                    strOUT += "," & (rs.Item("tb1_J0149"))
                    strOUT += "," & (rs.Item("tb1_J0151"))
                    strOUT += "," & (rs.Item("tb1_J0152"))
                    strOUT += "," & (rs.Item("tb1_J0161"))
                    strOUT += "," & (rs.Item("tb1_J0162"))
                    strOUT += "," & (rs.Item("tb1_J0163"))
                    strOUT += "," & (rs.Item("tb1_J0165"))
                    strOUT += "," & (rs.Item("tb1_J0166"))
                    strOUT += "," & (rs.Item("tb1_J0167"))
                    strOUT += "," & (rs.Item("tb1_J0168"))
                    strOUT += "," & (rs.Item("tb1_J0169"))
                    strOUT += "," & (rs.Item("tb1_J0171"))
                    strOUT += "," & (rs.Item("tb1_J0172"))
                    strOUT += "," & (rs.Item("tb1_J0173"))
                    strOUT += "," & (rs.Item("tb1_J0175"))
                    strOUT += "," & (rs.Item("tb1_J0176"))
                    strOUT += "," & (rs.Item("tb1_J0177"))
                    strOUT += "," & (rs.Item("tb1_J0178"))
                    strOUT += "," & (rs.Item("tb1_J0179"))
                    strOUT += "," & (rs.Item("tb1_J0181"))
                    strOUT += "," & (rs.Item("tb1_J0182"))
                    strOUT += "," & (rs.Item("tb1_J0191"))
                    strOUT += "," & (rs.Item("tb1_J0192"))
                    ' J0193 uses the same eight-place truncation as J0001. Fix drops the fraction
                    ' toward zero, so -0.123456789 becomes -0.12345678 rather than -0.12345679.
                    strOUT += "," & (Fix(Decimal.Parse(rs.Item("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")

                    ' The finished line goes through CNM_CUT before it is written. Only lines
                    ' written here count toward the keep-or-delete decision and toward JISCNT.
                    sr.WriteLine(CNM_CUT(strOUT))
                    ' The count rises only after a successful write, so after an error it reflects
                    ' the lines already in the file.
                    intRecordCount = intRecordCount + 1
                End While

            End If

            ' Closing here flushes the file on the normal path. Clearing bolOpen stops Finally
            ' from closing the writer a second time.
            sr.Close()
            bolOpen = False

        Catch ex As System.Exception
            ' The message gets the function name as a prefix and the original exception is kept as
            ' the inner one. A failure therefore reaches the caller as an exception, not as a
            ' False result.
            Throw New System.Exception("JY08032CV " & ex.Message, ex)
        Finally
            ' This runs on both paths; after an exception the writer is still open here. Closing
            ' must come before the delete below, because the writer holds the file open.
            If bolOpen = True Then
                sr.Close()
            End If
            ' =============================================================
            ' データが0件だった場合ファイルを削除
            ' =============================================================
            If intRecordCount = 0 And System.IO.File.Exists(pPATH) Then
                ' Zero written rows, whether from an empty result or an error before the first
                ' row, removes the file, so no header-only file is left behind.
                System.IO.File.Delete(pPATH)
            Else
                ' Otherwise the written row count is added to JISCNT. After an error partway
                ' through the loop, the partial file is kept and its partial count is added as
                ' well.
                JISCNT += intRecordCount
            End If
            ' rs is disposed only if the query actually ran. This happens after the file handling,
            ' on both the normal and the error path.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try
        ' Reaching this line means no exception escaped. The function returns True even when no
        ' rows matched and the file was deleted, so callers must check for the file or for a
        ' change in JISCNT to know whether anything was exported.
        Return True
    End Function

End Class
